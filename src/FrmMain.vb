''' <summary>
''' The main window's events: thin handlers that call the module routines.
''' </summary>
Public Class FrmMain

    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Reset_FrmMain()
        iiiiiiiii = True
        Call proChangeSize()
        Call proToolStrip2(SwObjFun, SwObjNumber)
    End Sub

    Private Sub FrmMain_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        Call proChangeSize()
    End Sub

    Private Sub FrmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Call PositiveCloseUart()
    End Sub

    Private Sub FrmMain_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Call proLogin(e, Me)
    End Sub

    '---------- ECU link: timers and the ECU button ----------

    Private Sub tmrRxCom_Tick(sender As Object, e As EventArgs) Handles tmrRxCom.Tick
        Call proUartTim()
    End Sub

    Private Sub tmrTx100ms_Tick(sender As Object, e As EventArgs) Handles tmrTx100ms.Tick
        Call proTx100ms()
    End Sub

    Private Sub tspBtnOpenClose_Click(sender As Object, e As EventArgs) Handles tspBtnOpenClose.Click
        If ESP.IsOpen Then
            Uart.CurState = 0
            Call ComOpenClose("CLOSE")
        Else
            Call ComOpenClose("OPEN")
        End If
    End Sub

    '---------- ECU transfers ----------

    '---------- Pages, gauges and switches ----------

    '---------- Tune files ----------

    '---------- Editing the tables ----------

    '---------- AFR windows ----------

    '---------- Login and passwords ----------

    Private Sub mnuLoginExit_Click(sender As Object, e As EventArgs) Handles mnuLoginExit.Click
        Call proLoginUser()
    End Sub

    Private Sub mnuChangePassword_Click(sender As Object, e As EventArgs) Handles mnuChangePassword.Click
        Call proChangePassword()
    End Sub

    Private Sub menuReckonPassword_Click(sender As Object, e As EventArgs) Handles menuReckonPassword.Click
        Call proReckonPassword()
    End Sub

    '---------- Language, colours and Help ----------

End Class
