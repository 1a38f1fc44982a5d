Public Class frmAfrPoor

    Private Sub frmAfrPoor_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' As frmAfrRecord: the state kept here is the one FrmShow restores from minimised.
        If Not FrmAfrPoor_Load_Over Or Me.WindowState = FormWindowState.Minimized Then Exit Sub
        frm.frmAfrPoor = Me.WindowState
        proDgvSetup(Dgv_AFR_Poor, Me, Tsp)
    End Sub

    Private Sub frmAfrPoor_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Hidden, not closed: the corrections and the row/column headers stay in the grid.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    Private Sub frmAfrPoor_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        proLogin(e, Me)
    End Sub

    Private Sub tspBtnRun_Click(sender As Object, e As EventArgs) Handles tspBtnRun.Click
        proAFR_Run()
    End Sub

    Private Sub Dgv_AFR_Poor_KeyDown(sender As Object, e As KeyEventArgs) Handles Dgv_AFR_Poor.KeyDown
        ' The corrections are typed in as in the tables of FrmMain.
        proKeyIn(Dgv_AFR_Poor, e)
    End Sub

    Private Sub Dgv_AFR_Poor_MouseDown(sender As Object, e As MouseEventArgs) Handles Dgv_AFR_Poor.MouseDown
        proDgvMouseDown(Dgv_AFR_Poor)
    End Sub

    Private Sub Dgv_AFR_Poor_MouseMove(sender As Object, e As MouseEventArgs) Handles Dgv_AFR_Poor.MouseMove
        proDgvMove(Dgv_AFR_Poor, e)
    End Sub

    Private Sub Dgv_AFR_Poor_MouseClick(sender As Object, e As MouseEventArgs) Handles Dgv_AFR_Poor.MouseClick
        proDgvMouseClick(Dgv_AFR_Poor, e)
    End Sub

    Private Sub Dgv_AFR_Poor_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Dgv_AFR_Poor.ColumnHeaderMouseClick
        proColumnHeaderMouseClick(Dgv_AFR_Poor, e)
    End Sub

End Class
