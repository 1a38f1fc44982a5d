Public Class frmCOM

    Private Sub frmCOM_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' proShowComForm has cleared Uart.BOK and disabled the main window before showing this.
        Label1.Font = FONT_FRM_COM
        Guage = 0
        tmrCom.Enabled = True
    End Sub

    Private Sub tmrCom_Tick(sender As Object, e As EventArgs) Handles tmrCom.Tick
        ' Guage counts ticks; arriving bytes fold it back below 20 (UartDatRx), so it passes 50
        ' only after three to five seconds without a byte from the ECU.
        Guage += 1
        If Uart.BOK Then
            tmrCom.Enabled = False
            Uart.BOK = False
            ' A read is taken into the grids while CurState still names it, as case 119 does.
            Select Case Uart.CurState
                Case COM_UART.Mode.Rd, COM_UART.Mode.RdAll, COM_UART.Mode.RESET
                    proUartRxDat()
                    AllRowHeader()
                    proDgv_Color()
                    OverLogin(BLogin)
            End Select
            EnableMainKey(True)
            Me.Close()
            proIntoRT()
        ElseIf Guage > 50 Then
            tmrCom.Enabled = False
            EnableMainKey(True)
            Me.Close()
            proIntoOnline()
            proMsgBox("The ECU does not answer.")
        Else
            pgbGuage.Value = Guage Mod 20
        End If
    End Sub

End Class
