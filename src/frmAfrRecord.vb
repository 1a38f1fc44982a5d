Public Class frmAfrRecord

    Private Sub frmAfrRecord_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Until start-up is over proInilitizeDataGridView sizes the grid. The state kept here is
        ' the one FrmShow restores from minimised.
        If Not FrmAfrRecord_Load_Over Or Me.WindowState = FormWindowState.Minimized Then Exit Sub
        frm.frmAfrRecord = Me.WindowState
        proDgvSetup(Dgv_AFR_Record, Me, Tsp)
    End Sub

    Private Sub frmAfrRecord_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Hidden, not closed: recording and the row/column headers keep writing into the grid.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    Private Sub frmAfrRecord_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Pause Then proKeyRecordPause(e)
        proLogin(e, Me)
    End Sub

    Private Sub tspBtnRecond_Click(sender As Object, e As EventArgs) Handles tspBtnRecond.Click
        proKeyRecordPause(e)
    End Sub

    Private Sub tspBtnReadAfrRecord_Click(sender As Object, e As EventArgs) Handles tspBtnReadAfrRecord.Click
        If Not proComNormal() Then Exit Sub
        proTxCommand(&H48)
        isLoaded()
    End Sub

    Private Sub Dgv_AFR_Record_MouseDown(sender As Object, e As MouseEventArgs) Handles Dgv_AFR_Record.MouseDown
        proDgvMouseDown(Dgv_AFR_Record)
    End Sub

    Private Sub Dgv_AFR_Record_MouseMove(sender As Object, e As MouseEventArgs) Handles Dgv_AFR_Record.MouseMove
        proDgvMove(Dgv_AFR_Record, e)
    End Sub

    Private Sub Dgv_AFR_Record_MouseClick(sender As Object, e As MouseEventArgs) Handles Dgv_AFR_Record.MouseClick
        proDgvMouseClick(Dgv_AFR_Record, e)
    End Sub

    Private Sub Dgv_AFR_Record_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Dgv_AFR_Record.ColumnHeaderMouseClick
        proColumnHeaderMouseClick(Dgv_AFR_Record, e)
    End Sub

End Class
