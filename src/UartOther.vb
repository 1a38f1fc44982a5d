' Opens and closes the serial link to the ECU and keeps the status label in step. Opening shows
' "CHECK", sends the Online command and falls back to "ERROR" on failure.
Imports System.IO.Ports
Module UartOther
    ''' <summary>
    ''' Acts only while the COM form is hidden; clears Uart.BOK and disables the main keys before
    ''' showing it.
    ''' </summary>
    Public Sub proShowComForm()
        If frmCOM.Visible = False Then
            EnableMainKey(False)
            Uart.BOK = False
            ResfrmCOM()
            frmCOM.Show()
        End If
    End Sub

    Public Sub ComOpenClose(ByVal s As String)
        Select Case (s)
            Case "OPEN"

                '   ON 打开或者检测未接
                proStatusBar("CHECK")
                proOpenUart()
            Case "CLOSE"
                ''未接 关闭
                PositiveCloseUart()
                proStatusBar("OFF")
            Case "ERROR"
                PositiveCloseUart()
                proStatusBar("ERROR")
        End Select
    End Sub

    Public Sub proOpenUart()
        Try


            With FrmMain.ESP
                PositiveCloseUart()
                Call System.Threading.Thread.Sleep(10)
                Dim strName As String
                strName = FrmMain.SwCom.Text
                ' Names shorter than four characters or not starting with "COM" return quietly,
                ' e.g. "COM3" passes; the port then stays closed and the label keeps its previous
                ' state.
                If strName.Length < 4 Then Exit Sub
                If Mid(strName, 1, 3) <> "COM" Then Exit Sub
                .PortName = strName
                .BaudRate = UART_BAUD
                .Parity = Parity.Even
                .DataBits = 8
                .StopBits = StopBits.Two
                .Encoding = System.Text.Encoding.Unicode
                .Handshake = Handshake.None
                .RtsEnable = True
                Call System.Threading.Thread.Sleep(10)
                .Open()
                proTxCommand(COM_UART.Mode.Online)
                proStatusBar("CHECK")
            End With
        Catch ex As Exception
            ' A busy, missing or refused port shows as not connected.
            proStatusBar("ERROR")
        End Try

    End Sub

End Module
