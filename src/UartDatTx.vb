''' <summary>
''' Builds command frames for the ECU and sends them from a timer tick. proTxCommand rebuilds the
''' shared TxString and raises B_READY_TX, while proDgvEnter records a pending write mode and hands
''' the page to the send routine. proTx100ms runs on each timer tick and sends TxString once when
''' the flag is up. It applies any pending mode to CurState only at that moment, so a frame must be
''' built before a tick for that tick to send it.
''' </summary>
Module UartDatTx

    Public Sub proIntoRT()
        proTxCommand(COM_UART.Mode.RT)
    End Sub

    '==定时函数发送串口数据到ECU
    Public Sub proTx100ms()
        '======================================计数显示电压
        UartTypeDef.Uart.timShow_vBt += 1

        ' The threshold scales with the timer interval so the voltage display refreshes about
        ' every 300 ms. At 100 ms the threshold is 3, so the flag is set on every third tick.
        If UartTypeDef.Uart.timShow_vBt >= 300 / FrmMain.tmrTx100ms.Interval Then
            UartTypeDef.Uart.timShow_vBt = 0
            UartTypeDef.Uart.B_SHOW_vBT = True
        End If

        '======================================发送
        If TypeDefModule.RT.switchDelay <> 0 Then
            TypeDefModule.RT.switchDelay -= 1
        End If

        ' Sending is one-shot: the flag is cleared after the send, so the same TxString is not
        ' sent again until the flag is raised again.
        If UartTypeDef.Uart.B_READY_TX Then

            ' A mode change requested by proTxCommand or proDgvEnter becomes current only here, at
            ' the moment its frame is actually sent.
            If UartTypeDef.Uart.SwitchMode Then
                UartTypeDef.Uart.CurState = UartTypeDef.Uart.CurStateTem
                UartTypeDef.Uart.SwitchMode = False
            End If

            UartDatRx.ComTxString(TypeDefModule.TxString)
            UartTypeDef.Uart.B_READY_TX = False
        End If
    End Sub


    ' 发送数据到tqmcu
    '=======把命令封装好后发送
    Public Function proTxCommand(ByVal iMode As Integer) As Boolean
        Try
            '=====================================================================
            If iMode <> COM_UART.Mode.RT Then
                UartTypeDef.Uart.SwitchMode = True
                UartTypeDef.Uart.CurStateTem = iMode
            Else
                UartTypeDef.Uart.CurState = COM_UART.Mode.RT
            End If
            '=====================================================================
            TypeDefModule.txOneEven = 0
            TypeDefModule.TxString = ""
            TypeDefModule.TxString = TypeDefModule.TxString & UartDatRx.to1HEX(iMode)
            Select Case iMode

                Case COM_UART.Mode.RT

                    TypeDefModule.TxString = TypeDefModule.TxString & UartDatRx.to1HEX(UartDatRx.proSwitchNum()) '功能选择
                Case COM_UART.Mode.RdAll
                    UartTypeDef.Uart.ComandEven = iMode
                    TypeDefModule.TxString = TypeDefModule.TxString & UartDatRx.to1HEX(iMode) 'ECU告诉我密码
                Case COM_UART.Mode.Rd
                    UartTypeDef.Uart.ComandEven = UartDatRx.RetPageNumber() '去第几页
                    TypeDefModule.TxString = TypeDefModule.TxString & UartDatRx.to1HEX(UartTypeDef.Uart.ComandEven)
                Case COM_UART.Mode.RESET
                    UartTypeDef.Uart.ComandEven = iMode '读电子狗
                    TypeDefModule.TxString = TypeDefModule.TxString & UartDatRx.to1HEX(iMode)
                Case COM_UART.Mode.Online
                    TypeDefModule.TxString = TypeDefModule.TxString & UartDatRx.to1HEX(iMode) '停止测试喷油
                Case COM_UART.Mode.TEST_INJ
                    If TypeDefModule.tTEST_INJ > TypeDefModule.Sum_Test_Inj Then
                        TypeDefModule.TxString = TypeDefModule.TxString & UartDatRx.to1HEX(0) '结束试喷
                    Else
                        TypeDefModule.TxString = TypeDefModule.TxString & UartDatRx.to1HEX(TypeDefModule.Sum_Test_Inj + 1) '增加试喷
                    End If
                Case COM_UART.Mode.Rd_AfrRecord, COM_UART.Mode.STUDY_TPS
                    TypeDefModule.TxString = TypeDefModule.TxString & UartDatRx.to1HEX(iMode) '长通 测试喷油
                ' An unknown mode returns False after TxString has already been reset to hold only
                ' the mode byte, and before B_READY_TX is set.
                Case Else
                    Return False 'ERROR
            End Select
            '====================================求反码 和尾码
            Dim iEven As Integer = TypeDefModule.txOneEven Mod 256
            TypeDefModule.TxString = TypeDefModule.TxString & UartDatRx.to1HEX(255 - iEven)
            TypeDefModule.TxString = TypeDefModule.TxString & UartDatRx.to1HEX(iEven)

            '====================================帧头
            Dim Mylen As Integer = Int((TypeDefModule.TxString.Length + 1) / 3 + 1) Mod 256
            TypeDefModule.TxString = TypeDefModule.TxString & UartDatRx.to1HEX(Mylen)

            '=====================================可以发送
            UartTypeDef.Uart.B_READY_TX = True

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function



    '===================================================================禁止用户选择dgv并发送页数
    Public Sub proDgvEnter(ByVal IfCur As Boolean, ByVal numPage As Integer)

        '=======================================================================
        If UartDatRx.proComNormal() = False Then
            Exit Sub
        End If

        If macroReckon.proCheckData = False Then
            Exit Sub
        End If

        If ModelPassword.ifCheckNeedPassword() = False Then
            Exit Sub
        End If

        '========================================================================
        UartTypeDef.Uart.WrNumPage = numPage

        If IfCur = True Then
            UartTypeDef.Uart.CurStateTem = COM_UART.Mode.Wr
        Else
            UartTypeDef.Uart.CurStateTem = COM_UART.Mode.WrAll
        End If

        UartTypeDef.Uart.SwitchMode = True
        UartOther.proShowComForm()
        ' BOK is cleared before the page is sent to the ECU, so it starts out False for this
        ' write.
        UartTypeDef.Uart.BOK = False
        UartDatRx.proUartSendToEcu(UartTypeDef.Uart.WrNumPage)
    End Sub

End Module
