Public Class StartTests
    <Fact>
    Public Sub StartShowsTheFuelTable()
        Dim rows = Ui.Run(Function() If(Ui.Main.Dgv_Oil_Time1.Visible, Ui.Main.Dgv_Oil_Time1.RowCount, -1))
        Assert.Null(Ui.StartError)
        Assert.Equal(14, rows)
    End Sub
End Class
