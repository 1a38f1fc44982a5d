''' <summary>
''' Fills the main form's data grids from a reply received from the ECU over the serial port.
''' proUartRxDat reads the command byte at index 0 and chooses which grids to read and in which
''' order. Every grid read goes through UartToDgv, which takes bytes from the shared position
''' Uart.nByte, converts each to display units and writes it into the grid. The call sequence in
''' each case is the layout of the reply, so reordering calls or adding a grid shifts every value
''' after it.
''' </summary>
Module UartDatHandled

    Public Sub proUartRxDat()
        With FrmMain
            Dim nCmd As Byte
            ' The command byte decides the layout of the rest of the reply.
            nCmd = RdByte1(0)
            Select Case nCmd
                ' Full read grouped by table kind: all four oil-time grids, then all four
                ' oil-angle grids, and so on. The RdAll case below groups by set instead.
                Case COM_UART.Mode.NoSpiRd   ''读全部
                    ' Restarts reading just after the command byte; proUartToDgvOther sets the
                    ' same position again.
                    Uart.nByte = 1
                    proUartToDgvOther()
                    proUartToDgvComp()
                    UartToDgv(.Dgv_Oil_Time1)
                    UartToDgv(.Dgv_Oil_Time2)
                    UartToDgv(.Dgv_Oil_Time3)
                    UartToDgv(.Dgv_Oil_Time4)
                    UartToDgv(.Dgv_Oil_Angle1)
                    UartToDgv(.Dgv_Oil_Angle2)
                    UartToDgv(.Dgv_Oil_Angle3)
                    UartToDgv(.Dgv_Oil_Angle4)
                    UartToDgv(.Dgv_Ign_Angle1)
                    UartToDgv(.Dgv_Ign_Angle2)
                    UartToDgv(.Dgv_Ign_Angle3)
                    UartToDgv(.Dgv_Ign_Angle4)
                    UartToDgv(.Dgv_Ign_Time1)
                    UartToDgv(.Dgv_Ign_Time2)
                    UartToDgv(.Dgv_Ign_Time3)
                    UartToDgv(.Dgv_Ign_Time4)
                    UartToDgv(.Dgv_AFR_Dat1)
                    UartToDgv(.Dgv_AFR_Dat2)
                    UartToDgv(.Dgv_AFR_Dat3)
                    UartToDgv(.Dgv_AFR_Dat4)
                    proEcuToDgvOption(.Dgv_Idle_Limit1)
                    proEcuToDgvOption(.Dgv_Idle_Limit2)
                    proEcuToDgvOption(.Dgv_Idle_Limit3)
                    proEcuToDgvOption(.Dgv_Idle_Limit4)
                    Dim i As Integer
                    For i = 1 To 4
                        UartToDgv(Dgv_AutoShift(i))
                    Next
                    For i = 1 To 4
                        UartToDgv(Dgv_Four_Spare(i))
                    Next
                    proUartToDgvExAdjChg()
                ' Same grids as the full read but ordered set by set. Set 1 comes first with oil
                ' time, oil angle, ignition angle, ignition time, AFR, idle limit, auto-shift and
                ' spare, then the same for sets 2, 3 and 4.
                Case COM_UART.Mode.RdAll, COM_UART.Mode.RESET   ''只读1
                    Uart.nByte = 1
                    proUartToDgvOther()
                    proUartToDgvComp()
                    UartToDgv(.Dgv_Oil_Time1)
                    UartToDgv(.Dgv_Oil_Angle1)
                    UartToDgv(.Dgv_Ign_Angle1)
                    UartToDgv(.Dgv_Ign_Time1)
                    UartToDgv(.Dgv_AFR_Dat1)
                    proEcuToDgvOption(.Dgv_Idle_Limit1)
                    UartToDgv(Dgv_AutoShift(1))
                    UartToDgv(Dgv_Four_Spare(1))

                    UartToDgv(.Dgv_Oil_Time2)
                    UartToDgv(.Dgv_Oil_Angle2)
                    UartToDgv(.Dgv_Ign_Angle2)
                    UartToDgv(.Dgv_Ign_Time2)
                    UartToDgv(.Dgv_AFR_Dat2)
                    proEcuToDgvOption(.Dgv_Idle_Limit2)
                    UartToDgv(Dgv_AutoShift(2))
                    UartToDgv(Dgv_Four_Spare(2))


                    UartToDgv(.Dgv_Oil_Time3)
                    UartToDgv(.Dgv_Oil_Angle3)
                    UartToDgv(.Dgv_Ign_Angle3)
                    UartToDgv(.Dgv_Ign_Time3)
                    UartToDgv(.Dgv_AFR_Dat3)
                    proEcuToDgvOption(.Dgv_Idle_Limit3)
                    UartToDgv(Dgv_AutoShift(3))
                    UartToDgv(Dgv_Four_Spare(3))


                    UartToDgv(.Dgv_Oil_Time4)
                    UartToDgv(.Dgv_Oil_Angle4)
                    UartToDgv(.Dgv_Ign_Angle4)
                    UartToDgv(.Dgv_Ign_Time4)
                    UartToDgv(.Dgv_AFR_Dat4)
                    proEcuToDgvOption(.Dgv_Idle_Limit4)
                    UartToDgv(Dgv_AutoShift(4))
                    UartToDgv(Dgv_Four_Spare(4))
                    proUartToDgvExAdjChg()
                Case Else
                    Uart.nByte = 1
                    ''EX ADJ 与电量汇总
                    If Int(nCmd / 16) = 10 Or nCmd = COM_UART.Mode.STUDY_TPS Then
                        proUartToDgvOther()
                        proUartToDgvExAdjChg()
                    Else
                        ' Other commands go through UartToPc, so hidden grids are not read here,
                        ' while the idle-limit grids are read whether shown or not.
                        ' proUartToDgvOther is not called in this branch.
                        UartToPc(.Dgv_ECT_INJ) ''装配数据
                        UartToPc(.Dgv_ECT_IGN)
                        UartToPc(.Dgv_MAP_INJ)
                        UartToPc(.Dgv_Oil_Time1) ''暖车
                        UartToPc(.Dgv_Oil_Angle1)
                        UartToPc(.Dgv_Ign_Angle1)
                        UartToPc(.Dgv_Ign_Time1)
                        UartToPc(.Dgv_AFR_Dat1)
                        proEcuToDgvOption(.Dgv_Idle_Limit1)
                        UartToPc(Dgv_AutoShift(1))
                        UartToPc(Dgv_Four_Spare(1))
                        UartToPc(.Dgv_Oil_Time2)   ''1000
                        UartToPc(.Dgv_Oil_Angle2)
                        UartToPc(.Dgv_Ign_Angle2)
                        UartToPc(.Dgv_Ign_Time2)
                        UartToPc(.Dgv_AFR_Dat2)
                        proEcuToDgvOption(.Dgv_Idle_Limit2)
                        UartToPc(Dgv_AutoShift(2))
                        UartToPc(Dgv_Four_Spare(2))

                        UartToPc(.Dgv_Oil_Time3)   ''2000
                        UartToPc(.Dgv_Oil_Angle3)
                        UartToPc(.Dgv_Ign_Angle3)
                        UartToPc(.Dgv_Ign_Time3)
                        UartToPc(.Dgv_AFR_Dat3)
                        proEcuToDgvOption(.Dgv_Idle_Limit3)
                        UartToPc(Dgv_AutoShift(3))
                        UartToPc(Dgv_Four_Spare(3))

                        UartToPc(.Dgv_Oil_Time4)   ''启动
                        UartToPc(.Dgv_Oil_Angle4)
                        UartToPc(.Dgv_Ign_Angle4)
                        UartToPc(.Dgv_Ign_Time4)
                        UartToPc(.Dgv_AFR_Dat4)
                        proEcuToDgvOption(.Dgv_Idle_Limit4)
                        UartToPc(Dgv_AutoShift(4))
                        UartToPc(Dgv_Four_Spare(4))
                    End If
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Resets Uart.nByte to 1 before reading, so it must be the first grid read of a reply; called
    ''' later it would start again at byte 1.
    ''' </summary>
    Public Sub proUartToDgvOther()
        Uart.nByte = 1
        proUartToDgvVoltage()
        proEcuToDgvOption(FrmMain.Dgv_Option)
        UartToDgv(FrmMain.Dgv_Ect_Motor)
        UartToDgv(FrmMain.Dgv_EctStrt_Add)
        UartToDgv(Dgv_One_Spare)
    End Sub
    Public Sub proUartToDgvComp()
        UartToDgv(FrmMain.Dgv_ECT_INJ) ''装配数据
        UartToDgv(FrmMain.Dgv_ECT_IGN)
        UartToDgv(FrmMain.Dgv_MAP_INJ)
    End Sub

    ''' <summary>
    ''' Dgv_Chg is read only when myEcuVer is above 10.2: 10.2 skips it, 10.3 reads it.
    ''' </summary>
    Public Sub proUartToDgvExAdjChg()
        UartToDgv(FrmMain.Dgv_EX_ADJ)
        If myEcuVer > 10.2 Then UartToDgv(FrmMain.Dgv_Chg)    ''新版本
    End Sub
    Public Sub UartToPc(ByVal obj As DataGridView)
        If obj.Visible = True Then
            UartToDgv(obj)
        End If
    End Sub

    ''' <summary>
    ''' Reads one value per cell, filling rows from the bottom of the grid upwards and columns from
    ''' 1 on; column 0 is never written. With three rows, row 2 is filled first, then row 1, then
    ''' row 0. Conversions are chosen by comparing ObjName results, so a grid shares a rule with
    ''' every grid whose ObjName matches.
    ''' </summary>
    Public Sub UartToDgv(ByVal Obj As DataGridView)
        Dim i As Integer, ii As Integer
        Dim nBuf As Integer
        Dim f1 As Single
        Dim nRow As Integer
        nRow = Obj.RowCount - 1
        For i = 0 To Obj.RowCount - 1
            For ii = 1 To Obj.ColumnCount - 1
                With FrmMain
                    ' Only the grid matching Dgv_Oil_Time1 by name takes two-byte values; all
                    ' others take one byte.
                    If ObjName(Obj) = ObjName(.Dgv_Oil_Time1) Then
                        nBuf = RdByte2(Uart.nByte)
                    Else
                        nBuf = RdByte1(Uart.nByte)
                    End If
                    Select Case ObjName(Obj)
                        Case ObjName(.Dgv_Map_Motor)
                            f1 = nBuf
                        Case ObjName(.Dgv_Ect_Motor)
                            ' The flag is False only for the first row read, which lands in the
                            ' bottom row.
                            f1 = __EctMotor_EcuPc(nBuf, i <> 0, False)
                        Case ObjName(.Dgv_EctStrt_Add)
                            f1 = __StrtAdd_EcuPc(nBuf, i, False)

                        Case ObjName(.Dgv_Oil_Time1)
                            f1 = OilTab_EcuToPc(nBuf, B_True)
                        Case ObjName(.Dgv_Oil_Angle1)
                            f1 = OilAngle_EcuToPc(nBuf)
                        Case ObjName(.Dgv_Ign_Angle1)
                            f1 = Math.Round(Ign_EcuToPc(nBuf, B_True), 1)
                        Case ObjName(.Dgv_ECT_IGN)
                            f1 = Math.Round(Ign_EcuToPc(nBuf, True), 1)
                        Case ObjName(.Dgv_AFR_Dat1)
                            ' Stored in tenths: 147 shows as 14.7.
                            f1 = Math.Round(nBuf / 10, 1)
                        Case ObjName(.Dgv_ECT_INJ)
                            f1 = EctInj_EcuToPc(nBuf)
                        Case ObjName(.Dgv_MAP_INJ)
                            ' Offset by 100 and stored in tenths: 125 shows as 2.5, 80 as -2.0.
                            f1 = Math.Round((nBuf - 100) / 10, 1)
                        Case ObjName(.Dgv_Chg)
                            f1 = proDgvChgUnit(Obj, nBuf, ii, False)
                        Case ObjName(Dgv_AutoShift(1))
                            f1 = proDgvAutoShift(Obj, nBuf, ii, False)
                        Case ObjName(.Dgv_vECT), ObjName(.Dgv_vAFR), ObjName(.Dgv_vIAT), ObjName(.Dgv_vMAP)
                            ' Four times the voltage NumberToVoltage gives, to two places.
                            f1 = Math.Round(NumberToVoltage(nBuf) * 4, 2)
                        Case ObjName(.Dgv_EX_ADJ)
                            ' Raw values are centred on 128. The second row read becomes a
                            ' percentage of 128, e.g. 192 gives 64/128*100 = 50 and 64 gives -50.
                            ' Every other row keeps the signed offset.
                            If (Uart.CurState <> COM_UART.Mode.STUDY_TPS) Then

                                nBuf = nBuf - 128
                                If i = 1 Then
                                    f1 = CInt(nBuf / 128 * 100)
                                Else
                                    f1 = nBuf
                                End If
                            Else
                                ' The study TPS reply leaves the cells as they are.
                                f1 = proReadDgvDat(Obj, ii, nRow - i)
                            End If
                        Case ObjName(.Dgv_Ign_Time1), ObjName(.Dgv_IAT_INJ)
                            f1 = Oil_EcuToPc(nBuf, True)
                        Case Else
                            f1 = nBuf
                    End Select
                End With
                ' Every value is rounded to two places as it is written, whichever conversion made
                ' it.
                proWriteDgvDat(Obj, ii, nRow - i, Math.Round(f1, 2))
            Next
        Next
    End Sub
End Module
