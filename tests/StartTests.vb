Public Class StartTests
    <Fact>
    Public Sub StartShowsTheFuelTable()
        ' The fuel table of the selected No. (the ECU mode decides which, LoginModule.proNoEnable).
        Dim rows = Ui.Run(Function() If(norteRen.ShowDgv.Visible AndAlso norteRen.ObjName(norteRen.ShowDgv) = "Dgv_Oil_Time", norteRen.ShowDgv.RowCount, -1))
        Assert.Null(Ui.StartError)
        Assert.Equal(14, rows)
    End Sub
End Class
