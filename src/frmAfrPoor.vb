Public Class frmAfrPoor

    Private Sub frmAfrPoor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The grid takes the keys and mouse as FrmMain's grids do, so the selection stays in step.
        __AddControlsCom(Dgv_AFR_Poor)
    End Sub

    Private Sub frmAfrPoor_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' As frmAfrRecord: the state kept here is the one FrmShow restores from minimised.
        If Not FrmAfrPoor_Load_Over Or Me.WindowState = FormWindowState.Minimized Then Exit Sub
        FrmLastState.frmAfrPoor = Me.WindowState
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
        proFormKeyDown(e, Me)
    End Sub

    Private Sub tspBtnRun_Click(sender As Object, e As EventArgs) Handles tspBtnRun.Click
        proAFR_Run()
    End Sub

End Class
