Public Class frmAfrRecord

    Private Sub frmAfrRecord_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The grid takes the keys and mouse as FrmMain's grids do, so the selection stays in step.
        __AddControlsCom(Dgv_AFR_Record)
    End Sub

    Private Sub frmAfrRecord_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Until start-up is over proInitializeDataGridView sizes the grid. The state kept here is
        ' the one FrmShow restores from minimised.
        If Not FrmAfrRecord_Load_Over Or Me.WindowState = FormWindowState.Minimized Then Exit Sub
        FrmLastState.frmAfrRecord = Me.WindowState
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
        proFormKeyDown(e, Me)
    End Sub

    Private Sub tspBtnRecond_Click(sender As Object, e As EventArgs) Handles tspBtnRecond.Click
        proKeyRecordPause(e)
    End Sub

    Private Sub tspBtnReadAfrRecord_Click(sender As Object, e As EventArgs) Handles tspBtnReadAfrRecord.Click
        If Not proComNormal() Then Exit Sub
        proTxCommand(COM_UART.Mode.Rd_AfrRecord)
        proShowComForm()
    End Sub

End Class
