''' <summary>
''' Accumulates live engine samples into a throttle-by-RPM grid of mean air-fuel readings and shows
''' them in the AFR record form. proRecordAFR decodes four samples per UART frame, fills the RT
''' real-time values and places the PicRT overlay. Each sample above 600 rpm goes through
''' proAddSumRecord, which skips transients via CheckTransient, picks the nearest cell with proN_TPS
''' and proN_RPM, and updates that cell's sums and means; proReckonCellAfr then blends estimates
''' from neighbouring cells and writes the result to the grid. The sum and mean arrays, the
''' bIdle/vLast history and B_AFR_Record are shared module state that proKeyRecordPause resets when
''' a recording starts, while proAFR_Run separately adds the AFR poor grid onto one selected
''' fuel-time grid.
''' </summary>
Module AfrRecord_Model
    ''' <summary>
    ''' Three samples in a row must stay within this many volts of each other, otherwise
    ''' CheckTransient treats them as a transient.
    ''' </summary>
    Private Const RecV_Change As Single = 0.5 'AFR测量等待时间
    ''' <summary>
    ''' Three-deep history for CheckTransient, index 0 newest; it is shared by every sample index n
    ''' and never reset here, so each call compares against the previous two samples regardless of
    ''' which n they came from.
    ''' </summary>
    Public bIdle(3) As Boolean
    Public vLast(3) As Single
    ''' <summary>
    ''' UP/TPS and DOWN/RPM share values 0 and 1. They are read as two separate flags in
    ''' proReckonAfrAtBreakpoint, not as one set.
    ''' </summary>
    Enum Record
        UP = 0
        DOWN = 1
        TPS = 0
        RPM = 1
    End Enum
#Region "程序"
    '开始记录标志位B_AFR_Record = False 
    '点击Pause界面暂停
    Sub proNoAfrRecord()
        Dim objFrm = frmAfrRecord
        B_AFR_Record = False
        objFrm.tspBtnRecond.Text = Lng(119) 'AFR记录
        objFrm.tspBtnRecond.Image = My.Resources.AFR_Record
    End Sub
    '键盘Key.Pause触发事件AfrTimerPause  
    '并在Pause图标变更为Record图标  
    Sub proKeyRecordPause(ByVal e As System.Object)
        Dim objFrm = frmAfrRecord
        ' Starting a recording wipes all accumulated cells, so every run begins empty; pausing
        ' through proNoAfrRecord keeps the collected data on screen.
        If B_AFR_Record = False Then
            RecAfr_StartNo = 0
            B_AFR_Record = True
            objFrm.tspBtnRecond.Text = Lng(120) 'AFR暂停
            objFrm.tspBtnRecond.Image = My.Resources.AFR_Pause
            proClrRecordAFR()
        Else
            proNoAfrRecord()
        End If
    End Sub
    '清除表格背景颜色，并将表格内容数据清零
    Sub proClrRecordAFR()
        Dim dgv_Record = frmAfrRecord.Dgv_AFR_Record
        Dim dgv_Poor = frmAfrPoor.Dgv_AFR_Poor
        ' Column 0 holds the row labels, so data columns start at 1 and map to array index cTps -
        ' 1; Dgv_AFR_Poor must be at least as large as the record grid. Zeroing AfrPoorCache does
        ' not touch the fuel grids, so amounts proAFR_Run1 already added there stay applied.
        For cTps = 1 To dgv_Record.ColumnCount - 1
            For RPM = 0 To dgv_Record.RowCount - 1
                AfrRecord(RPM, cTps - 1) = 0
                AfrPoorCache(RPM, cTps - 1) = 0
                dgv_Record.Item(cTps, RPM).Value = 0
                dgv_Poor.Item(cTps, RPM).Value = 0
                dgv_Record.Rows.Item(RPM).Cells(cTps).Style.BackColor = Color.FromArgb(255, 255, 255)
            Next
        Next
        ' The accumulators are cleared over a fixed 14 TPS by 30 RPM range, independent of the
        ' grid's size.
        For cRPM = 0 To 29
            For cTps = 0 To 13
                sumTps(cTps, cRPM) = 0
                nAfrAdd(cTps, cRPM) = 0
                sumRpm(cTps, cRPM) = 0
                sumAfr(cTps, cRPM) = 0
                meanTps(cTps, cRPM) = 0
                meanRpm(cTps, cRPM) = 0
                meanAfr(cTps, cRPM) = 0
            Next
        Next
    End Sub
    '清零图片显示变量
    Sub ClrRtRpmTpsAfr()
        ' Clears six slots although proRecordAFR fills only indices 0 to 3, so unused slots read
        ' as zero.
        For i = 0 To 5
            RecRpm(i) = 0
            RecTpsV(i) = 0
            RecAfr(i) = 0
        Next
    End Sub
    Sub proDgvAfrRecord_MovAndColor(ByVal Rpm As Byte, ByVal Tps As Byte, ByVal Dat As Single)
        Dim objFrm = frmAfrRecord
        Dim rowTps As Integer
        Dim colRpm As Integer
        Dim dgv_Record = objFrm.Dgv_AFR_Record
        ' Rows are flipped so TPS cell 0 sits on the bottom row: with 14 rows, Tps 0 lands on row
        ' 13 and Tps 13 on row 0; RPM cells shift right by one past the label column.
        rowTps = dgv_Record.RowCount - Tps - 1
        colRpm = Rpm + 1
        '表格显示该AFR值
        dgv_Record.Item(colRpm, rowTps).Value = Math.Round(Dat, 2)
        '根据AFR的值让背景颜色渐变
        ColorAfrRecord(dgv_Record, rowTps, colRpm, Dat)
    End Sub
    'TPS与Rpm取平均值，取高于或等于的两个数据推出_行与列的AFR。
    'iTps:= 1~12  iRpm:= 0~29
    'UP_DOWN：= "0" up data  UP_DOWN:= "1" down data
    'TPS_RPM：= "0" tps pass    "1" rpm pass
    Function proReckonAfrAtBreakpoint(ByVal iTps As Byte, ByVal iRpm As Byte, ByVal UP_DOWN As Byte, ByVal TPS_RPM As Byte) As Single
        Dim new_iTps As Byte
        Dim new_iRpm As Byte
        Dim iAFR As Single
        Dim afr1 As Single
        Dim tpsV1 As Single
        Dim rpm1 As Single
        Dim tpsV2 As Single
        Dim rpm2 As Single
        Dim newAfr As Single
        iAFR = meanAfr(iTps, iRpm)
        ' The idle row and the lowest RPM cell return their plain mean; this also keeps the Byte
        ' subtractions below from going under zero.
        If iTps = 0 Or iRpm = 0 Then
            Return iAFR
        End If
        ' Picks the neighbouring cell along one axis: one step up or down, except at the top edge
        ' (TPS 13 or RPM 29), where it always steps down.
        If TPS_RPM = 0 Then
            new_iRpm = iRpm
            If iTps = 13 Then
                new_iTps = iTps - 1
            ElseIf UP_DOWN = 0 Then 'TPS pass data uped
                new_iTps = iTps + 1
            Else
                new_iTps = iTps - 1
            End If
        Else
            new_iTps = iTps
            If iRpm = 29 Then
                new_iRpm = iRpm - 1
            ElseIf UP_DOWN = 0 Then
                new_iRpm = iRpm + 1
            Else
                new_iRpm = iRpm - 1
            End If
        End If
        ' Cells only ever receive samples above 600 rpm, so a mean below 600 means the neighbour
        ' is still empty and the cell's own mean is returned unchanged.
        If meanRpm(new_iTps, new_iRpm) < 600 Then
            Return iAFR
        End If
        tpsV1 = meanTps(iTps, iRpm)
        rpm1 = meanRpm(iTps, iRpm)
        afr1 = meanAfr(new_iTps, new_iRpm)
        tpsV2 = meanTps(new_iTps, new_iRpm)
        rpm2 = meanRpm(new_iTps, new_iRpm)
        ' Both cells' mean positions and AFRs go to proReckon together with the target breakpoint:
        ' pro_nCnt(iTps) on the TPS axis, (iRpm + 1) * SPEED_STEP on the RPM axis.
        If TPS_RPM = 0 Then
            newAfr = proReckon(tpsV1, iAFR, tpsV2, afr1, pro_nCnt(iTps))
        Else
            newAfr = proReckon(rpm1, iAFR, rpm2, afr1, (iRpm + 1) * SPEED_STEP)
        End If
        Return newAfr
    End Function
    '两次测量的电压值之差大于一定值或拨片状态改变返回真
    Function CheckTransient(ByVal n As Integer) As Boolean
        ' Shifts the history before storing the newest idle flag and TPS voltage for sample n.
        bIdle(2) = bIdle(1)
        bIdle(1) = bIdle(0)
        If Gb(idle_Byte, n) Then bIdle(0) = True _
            Else bIdle(0) = False
        vLast(2) = vLast(1)
        vLast(1) = vLast(0)
        vLast(0) = RecTpsV(n)
        ' Reports a transient when the idle flag differs in any of the last three samples or the
        ' newest voltage is more than RecV_Change from either earlier one; e.g. 2.0 V after 2.3 V
        ' and 2.6 V gives a 0.6 V gap, so the sample is rejected.
        If bIdle(0) <> bIdle(1) Or bIdle(0) <> bIdle(2) _
            Or Math.Abs(vLast(0) - vLast(1)) > RecV_Change _
            Or Math.Abs(vLast(0) - vLast(2)) > RecV_Change Then
            Return True
        End If
        Return False
    End Function
    Sub proReckonCellAfr(ByVal nTps As Byte, ByVal nRpm As Byte)
        Dim freeAfr1 As Single
        Dim freeAfr2 As Single
        Dim iAFR As Single
        Dim rpmAfr As Single
        ' Row 0 uses its raw mean, row 1 always looks at the row above and row 13 at the row
        ' below; other rows look down when their mean count exceeds the row's breakpoint
        ' pro_nCnt(nTps), otherwise up.
        If nTps = 0 Then
            iAFR = meanAfr(nTps, nRpm)
        ElseIf nTps = 1 Then
            iAFR = proReckonAfrAtBreakpoint(nTps, nRpm, Record.UP, Record.TPS)
        ElseIf nTps = 13 Then
            iAFR = proReckonAfrAtBreakpoint(nTps, nRpm, Record.DOWN, Record.TPS)
        Else
            If meanTps(nTps, nRpm) > pro_nCnt(nTps) Then
                iAFR = proReckonAfrAtBreakpoint(nTps, nRpm, Record.DOWN, Record.TPS)
            Else
                iAFR = proReckonAfrAtBreakpoint(nTps, nRpm, Record.UP, Record.TPS)
            End If
        End If
        If meanRpm(nTps, nRpm) > (nRpm + 1) * SPEED_STEP Then 'rpm>(nRpm+1)*500
            rpmAfr = proReckonAfrAtBreakpoint(nTps, nRpm, Record.DOWN, Record.RPM)
        Else
            rpmAfr = proReckonAfrAtBreakpoint(nTps, nRpm, Record.UP, Record.RPM)
        End If
        ' Averages the TPS-axis and RPM-axis estimates while still in volts, then converts once
        ' with AFR_VoltageToDat before display.
        freeAfr1 = (iAFR + rpmAfr) / 2 'AFR电压值
        freeAfr2 = Math.Round(AFR_VoltageToDat(freeAfr1), 2)
        proDgvAfrRecord_MovAndColor(nRpm, nTps, freeAfr2)
    End Sub
    '添加Tps RPM 表格平均数
    '调用 Sub proAddSumRecord(ByVal n As Integer)
    'List_Tps_Cnt  
    Sub proAddSumRecord(ByVal n As Integer)
        Dim tRpm As Single          '转速
        Dim tTps As Single          '位置
        Dim tAFR As Single          '空燃比
        Dim nTps As Byte                    '位置量 0~14
        Dim nRpm As Byte                    '转速量 0~30
        Dim Add As Integer                  '添加数量
        ' Transient samples are dropped entirely, contributing to neither sums nor counts.
        If Not CheckTransient(n) Then
            tRpm = RecRpm(n)
            tTps = Tps_V_To_Cnt(RecTpsV(n))
            tAFR = RecAfr(n)
            nTps = proN_TPS(tTps, Gb(idle_Byte, n))
            nRpm = proN_RPM(RecRpm(n))
            Add = nAfrAdd(nTps, nRpm)
            ' Once a cell holds MAX_ADD_NUMBER samples it is frozen: further samples neither
            ' change its mean nor redraw it.
            If Add < MAX_ADD_NUMBER Then
                sumTps(nTps, nRpm) += tTps
                sumRpm(nTps, nRpm) += tRpm
                sumAfr(nTps, nRpm) += tAFR
                nAfrAdd(nTps, nRpm) += 1
                ' Means are recomputed from the running sums on every added sample, so they always
                ' reflect all accepted samples in that cell.
                meanTps(nTps, nRpm) = sumTps(nTps, nRpm) / nAfrAdd(nTps, nRpm)
                meanRpm(nTps, nRpm) = sumRpm(nTps, nRpm) / nAfrAdd(nTps, nRpm)
                meanAfr(nTps, nRpm) = sumAfr(nTps, nRpm) / nAfrAdd(nTps, nRpm)
                proReckonCellAfr(nTps, nRpm)
            End If
        End If
    End Sub
    '计算与列表List_Tps_Cnt对应的N值，N：0~12
    Function proN_TPS(ByVal tpsCnt As Single, ByVal bIdle As Boolean) As Integer
        Dim N As Integer
        Dim a As Integer
        Dim b As Integer
        ' Idle always maps to row 0 whatever the count.
        If bIdle Then
            Return 0
        End If
        For N = 1 To 12
            a = pro_nCnt(N + 1)
            b = pro_nCnt(N + 2)
            ' A count at or below pro_nCnt(N + 1) returns N; between that and pro_nCnt(N + 2) it
            ' goes to the nearer one, ties going to N + 1. With hypothetical breakpoints 20 and
            ' 30, 24 gives N and 26 gives N + 1.
            If tpsCnt <= a Then
                Return N
            ElseIf tpsCnt <= b Then
                If tpsCnt - a < b - tpsCnt Then
                    Return N
                Else
                    Return N + 1
                End If
            End If
        Next
        ' After the loop N is 13, so a count above every checked breakpoint lands in row 13.
        Return N
    End Function
    '计算与DgvRpm.Dgv.Cells(0, N + 1).Value 对应的N值，N：0~28
    Function proN_RPM(ByVal myRpm As Integer) As Integer
        With FrmMain
            Dim N As Integer
            Dim a As Integer
            Dim b As Integer
            Dim v1 As Integer
            Dim v2 As Integer
            ' Below 500 rpm the sample goes to cell 0 without looking at the breakpoint row.
            If myRpm < 500 Then
                Return 0
            Else
                For N = 0 To 28
                    a = .Dgv_Rpm_Option(N + 1, 0).Value
                    b = .Dgv_Rpm_Option(N + 2, 0).Value
                    ' Between two breakpoints the nearer one wins, ties going to N + 1: with 1000
                    ' and 1500, 1200 rpm gives v1 = 200 < v2 = 300 and returns N.
                    If myRpm >= a And myRpm <= b Then
                        v1 = myRpm - a
                        v2 = b - myRpm
                        If v1 < v2 Then
                            Return N + 0
                        Else
                            Return N + 1
                        End If
                    End If
                Next
                ' Reached when no pair brackets the speed; N is then 29.
                Return N
            End If
        End With
    End Function
    Function __RtSpeedRecord() As Integer
        Dim v1 As Integer
        Dim v2 As Integer
        Dim P1 As Integer
        Dim P2 As Integer
        Dim GetX As Integer
        Dim dgv_Record = frmAfrRecord.Dgv_AFR_Record
        Dim dgv_Rpm = FrmMain.Dgv_Rpm_Option
        Try
            ' Finds the first RPM breakpoint column above RT.RPM, or column 30 on the last pass,
            ' and passes the two bracketing breakpoint values and the X positions of the matching
            ' record-grid columns to proReckonA for a pixel X.
            For i = 2 To 30
                If RT.RPM < dgv_Rpm.Item(i, 0).Value Or i > 29 Then
                    v1 = dgv_Rpm.Item(i - 1, 0).Value
                    v2 = dgv_Rpm.Item(i - 0, 0).Value
                    P1 = dgv_Record.GetCellDisplayRectangle(i - 1, 0, False).X
                    P2 = dgv_Record.GetCellDisplayRectangle(i - 0, 0, False).X
                    GetX = proReckonA(v1, P1, v2, P2, RT.RPM)
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
        Return GetX
    End Function
    Function Tps_V_To_Cnt(ByVal Voltage As Single) As Single
        ' Two values from Dgv_Option anchor the count scale at 0 and 100 in the proReckonA call;
        ' the result is rounded to one decimal.
        Dim Y1 As Single = proRdDgv3(FrmMain.Dgv_Option, 0)
        Dim Y2 As Single = proRdDgv3(FrmMain.Dgv_Option, 1)
        Return Math.Round(proReckonA(Y1, 0, Y2, 100, Voltage), 1)
    End Function
    Sub proRecordAFR()
        ' Nothing is decoded, drawn or accumulated unless an external O2 sensor is flagged and
        ' recording is active.
        If B_EX_O2S = False Then Exit Sub
        If B_AFR_Record = False Then Exit Sub
        Dim mRpm As Single
        Dim mTpsV As Single
        Dim mAfr As Single
        Dim pointX As Integer
        Dim pointY1 As Integer
        Dim pointY2 As Integer
        Dim width As Integer
        Dim pointx0 As Integer
        Dim n As Integer                    '表格显示点数量
        mRpm = 0
        mTpsV = 0
        mAfr = 0
        idle_Byte = UartByte1(49)
        ClrRtRpmTpsAfr()
        ' Four samples sit five bytes apart in the frame; the displayed RT values take the first
        ' non-zero RPM, TPS voltage and AFR among them.
        For n = 0 To 3 'MAX= 4
            RecRpm(n) = UartByte2(n * 5 + 1)
            RecTpsV(n) = Math.Round(NumberToVoltage(UartByte1(n * 5 + 3)), 2) * 4
            RecAfr(n) = Math.Round(NumberToVoltage(UartByte2(n * 5 + 4)), 2)
            If mRpm = 0 Then mRpm = RecRpm(n)
            If mTpsV = 0 Then mTpsV = RecTpsV(n)
            If mAfr = 0 Then mAfr = RecAfr(n)
            ' Samples at or below 600 rpm are displayed but never accumulated, which is what lets
            ' proReckonAfrAtBreakpoint treat a mean under 600 as empty.
            If RecRpm(n) > 600 Then proAddSumRecord(n)
        Next
        '显示调校卡数据
        RT.vTps = mTpsV
        RT.TpsCnt = Tps_V_To_Cnt(RT.vTps)
        RT.RPM = mRpm
        RT.vAFR = mAfr
        RT.AFR = AFR_VoltageToDat(RT.vAFR)
        RT.OilSum = Oil_EcuToPc(UartByte2(45) / 32, B_True)
        RT.OilTab = 0
        RT.OilEct = 0
        RT.OilIat = 0
        RT.OilMap = 0
        RT.OilAfr = 0
        RT.OilAdj = 0
        RT.IgnAngle = Ign_EcuToPc(UartByte2(47) / 8, B_True)
        RT.IgnTab = 0
        RT.IgnEct = 0
        RT.IgnAFR = 0
        RT.IgnAdj = 0
        RT.vEct = NumberToVoltage(UartByte1(21) * 4)
        RT.GW = proEct_VoltageToTemp(RT.vEct)
        RT.vIat = NumberToVoltage(UartByte1(22) * 4)
        RT.IAT = proReckonIAT(RT.vIat)
        RT.IgnTime = 0
        RT.OilAngle = 0
        RT.vMap = NumberToVoltage(Rd2Byte(26))
        RT.MAP = proReckonMAP(RT.vMap)
        RT.MotorSum = UartByte1(28) * 2
        ' Battery voltage is refreshed only when Uart.B_SHOW_vBT is set, and the flag is cleared
        ' so the next update needs it set again.
        If Uart.B_SHOW_vBT Then
            RT.vBt = NumberToVoltage(Rd2Byte(24)) * 110 / 10
            Uart.B_SHOW_vBT = False
        End If
        RT.MotorTab = 0
        RT.MotorAuto = 0
        RT.MotorMap = 0
        With frmAfrRecord.Dgv_AFR_Record
            pointX = .GetCellDisplayRectangle(1, .RowCount - 1, False).X
            pointY1 = .GetCellDisplayRectangle(1, .RowCount - 1, False).Y
            width = .GetCellDisplayRectangle(1, .RowCount - 1, False).Width
            pointx0 = .GetCellDisplayRectangle(.ColumnCount - 1, 0, False).X
            ' At idle the overlay sits at the bottom row's top; otherwise proPictureTps places it
            ' from the TPS count.
            If B_IDLE Then
                pointY2 = .GetCellDisplayRectangle(0, .RowCount - 1, False).Y
            Else
                pointY2 = proPictureTps(frmAfrRecord.Dgv_AFR_Record, RT.TpsCnt)
            End If
            pointX = __RtSpeedRecord()
        End With
        With frmAfrRecord.PicRT
            ' The overlay shows only above 500 rpm and is centred horizontally on the X from
            ' __RtSpeedRecord using the first data cell's width.
            If RT.RPM > 500 Then
                .Visible = True
                .Width = RetDgvWidth(frmAfrRecord.Dgv_AFR_Record) * 0.8
                .Height = RetDgvHeight(frmAfrRecord.Dgv_AFR_Record)
                .Top = pointY2
                .Left = pointX + Int((width - .Width) / 2)
                .BackColor = Color.FromArgb(128, Color.Green)
            Else
                .Visible = False
            End If
        End With
    End Sub
    Sub proAFR_Run1(ByVal Obj1 As DataGridView)
        '显示DgvOilTimeA1等的值
        For R = 0 To Obj1.RowCount - 1
            For C = 1 To Obj1.ColumnCount - 1
                Dim CacheData As Single
                Dim AfrDat As Single
                ' AfrPoorCache holds the amount already added to each target cell; an unchanged
                ' value is skipped, otherwise the old amount is taken out before the new one is
                ' added. E.g. base 10 with poor 2 becomes 12; if poor then turns 3, 12 - 2 + 3
                ' gives 13, so repeated calls do not stack.
                CacheData = Math.Round(AfrPoorCache(R, C - 1), 2)
                AfrDat = Math.Round(Convert.ToDouble(frmAfrPoor.Dgv_AFR_Poor.Item(C, R).Value), 2)
                If CacheData = AfrDat Then Continue For
                If CacheData <> 0 Then
                    Obj1.Item(C, R).Value += (-CacheData)
                End If
                AfrPoorCache(R, C - 1) = AfrDat
                Dim BeforeData As Single = Obj1.Item(C, R).Value
                Obj1.Item(C, R).Value = Math.Round(BeforeData + AfrDat, 2)
            Next
        Next
    End Sub
    '**************************************
    Sub proAFR_Run()
        With FrmMain
            ' The active switch selects which fuel-time grid receives the poor values; any name
            ' other than the first three goes to Dgv_Oil_Time4.
            Select Case SwObjNumber.name '开关num
                Case .TspNo1.Name '开关num1
                    proAFR_Run1(.Dgv_Oil_Time1)
                Case .TspNo2.Name
                    proAFR_Run1(.Dgv_Oil_Time2) '开关num2
                Case .TspNo3.Name
                    proAFR_Run1(.Dgv_Oil_Time3)    '开关num3
                Case Else
                    proAFR_Run1(.Dgv_Oil_Time4)    '开关num4
            End Select
        End With
    End Sub
#End Region
End Module
