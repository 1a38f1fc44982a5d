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

    Private Sub tspBtnRead_Click(sender As Object, e As EventArgs) Handles tspBtnRead.Click
        Call proKeyRdCur()
    End Sub

    Private Sub tspBtnSend_Click(sender As Object, e As EventArgs) Handles tspBtnSend.Click
        Call proKeyWrCur()
    End Sub

    Private Sub tspBtnReadAll_Click(sender As Object, e As EventArgs) Handles tspBtnReadAll.Click
        Call proKeyReadAll()
    End Sub

    Private Sub tspBtnSendAll_Click(sender As Object, e As EventArgs) Handles tspBtnSendAll.Click
        Call proKeyWriterAll()
    End Sub

    Private Sub tspBtnReset_Click(sender As Object, e As EventArgs) Handles tspBtnReset.Click
        Call proKeyReset()
    End Sub

    Private Sub menuRdCur_Click(sender As Object, e As EventArgs) Handles menuRdCur.Click
        tspBtnRead.PerformClick()
    End Sub

    Private Sub menuWrCur_Click(sender As Object, e As EventArgs) Handles menuWrCur.Click
        tspBtnSend.PerformClick()
    End Sub

    Private Sub menuReadAll_Click(sender As Object, e As EventArgs) Handles menuReadAll.Click
        tspBtnReadAll.PerformClick()
    End Sub

    Private Sub menuWrAll_Click(sender As Object, e As EventArgs) Handles menuWrAll.Click
        tspBtnSendAll.PerformClick()
    End Sub

    Private Sub menuReset_Click(sender As Object, e As EventArgs) Handles menuReset.Click
        tspBtnReset.PerformClick()
    End Sub

    Private Sub SwCom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SwCom.SelectedIndexChanged
        ' A new port chosen while the link is open is opened in its place.
        If ESP.IsOpen Then ComOpenClose("OPEN")
    End Sub

    Private Sub menuStudyTPS_Click(sender As Object, e As EventArgs) Handles menuStudyTPS.Click
        ' RxShuDat case 119 or the form's cancel picture gives the main window back.
        If Not proComNormal() Then Exit Sub
        proTxCommand(&H77)
        CloseMainKey(False)
        frmStudyTps.Show()
    End Sub

    Private Sub menuTestInj_Click(sender As Object, e As EventArgs) Handles menuTestInj.Click
        If Not proComNormal() Then Exit Sub
        CloseMainKey(False)
        frmTestInj.Show()
    End Sub

    '---------- Pages, gauges and switches ----------

    '---------- Tune files ----------

    '---------- Editing the tables ----------

    '---------- AFR windows ----------

    '---------- Login and passwords ----------

    '---------- Language, colours and Help ----------

End Class
