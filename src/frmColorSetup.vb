''' <summary>
''' The 4 colours (rows of __ColorArray: headers back/fore, cells back/fore) of each of the 12 pages
''' (columns of __ColorArray, enum ColorSetup), one grid row per page. A click on a colour cell
''' picks a colour; OK keeps them in the config file and repaints the pages that changed.
''' </summary>
Public Class frmColorSetup

    Private Sub frmColorSetup_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' The window is hidden, not closed, so it is filled again each time it is shown.
        If Me.Visible Then ShowColorArray()
    End Sub

    Private Sub frmColorSetup_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Hidden rather than closed: the instance keeps the icon proGuest gives it.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
            EnableMainKey(True)
        End If
    End Sub

    Private Sub ShowColorArray()
        With DgvColor
            If .RowCount = 0 Then .Rows.Add(nColorSetup)
            For nCol As Integer = 0 To nColorSetup - 1
                .Rows(nCol).Cells(0).Value = NameColorSetup(nCol)
                For nRow As Integer = 0 To 3
                    SetCellColor(.Rows(nCol).Cells(nRow + 1), Color.FromArgb(__ColorArray(nRow, nCol)))
                Next
            Next
        End With
    End Sub

    Private Sub SetCellColor(Cell As DataGridViewCell, iColor As Color)
        Cell.Style.BackColor = iColor
        Cell.Style.SelectionBackColor = iColor
    End Sub

    Private Sub DgvColor_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvColor.CellClick
        If e.RowIndex < 0 Or e.ColumnIndex < 1 Then Exit Sub
        Dim Cell As DataGridViewCell = DgvColor.Rows(e.RowIndex).Cells(e.ColumnIndex)
        dlgColor.Color = Cell.Style.BackColor
        If dlgColor.ShowDialog(Me) = DialogResult.OK Then SetCellColor(Cell, dlgColor.Color)
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim bChanged(nColorSetup - 1) As Boolean
        For nCol As Integer = 0 To nColorSetup - 1
            For nRow As Integer = 0 To 3
                Dim n As Single = DgvColor.Rows(nCol).Cells(nRow + 1).Style.BackColor.ToArgb()
                If n <> __ColorArray(nRow, nCol) Then
                    __ColorArray(nRow, nCol) = n
                    bChanged(nCol) = True
                End If
            Next
        Next
        Call __SaveIniConfig()
        For nCol As Integer = 0 To nColorSetup - 1
            If bChanged(nCol) Then __whichDgvColor_SetupIndex(nCol)
        Next
        Me.Close()
    End Sub

    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        ' __ResetIniConfig also sets the language to 0; the chosen one is kept.
        Dim n As Integer = iniLng
        Call __ResetIniConfig()
        iniLng = n
        Call __SaveIniConfig()
        Call __DgvColor_Setup()
        ShowColorArray()
    End Sub
End Class
