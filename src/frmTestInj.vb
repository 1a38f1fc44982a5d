''' <summary>
''' The injector test: start asks the ECU to fire the injector (0xDC), stop ends it with 0x5A.
''' </summary>
Public Class frmTestInj

    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        ' With tTEST_INJ not past Sum_Test_Inj the frame asks for Sum_Test_Inj + 1; RxShuDat case
        ' 220 sends it again after each answer until stop.
        tTEST_INJ = 0
        proTxCommand(COM_UART.Mode.TEST_INJ)
        picState.Image = My.Resources.TEST_INJ_WORK
    End Sub

    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        ' The ECU's identity answer to 0x5A brings back live data.
        proTxCommand(COM_UART.Mode.Online)
        picState.Image = My.Resources.TEST_INJ_STOP
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmTestInj_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Closing during a test stops it first.
        If Uart.CurStateTem = COM_UART.Mode.TEST_INJ Then proTxCommand(COM_UART.Mode.Online)
        EnableMainKey(True)
    End Sub

End Class
