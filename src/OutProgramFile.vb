''' <summary>
''' Turns the main form's calibration grids into C source text: `const u8`/`u16` array declarations
''' whose cells are converted from display units into controller byte values. A table is built in a
''' fixed order. `Tab_Dgv_Start` resets the shared `AllString` buffer and writes the declaration
''' header. `Tab_Dgv_Dat` appends one grid's rows; it is called once per grid, so four numbered
''' grids share one array. `Tab_Dgv_Stop` closes the braces and hands the buffer to `AddStringFile`.
''' When `Chk103K` is checked, the `__Is103*` filters drop rows and columns, the `*Sum` functions
''' shrink the declared dimensions to match, and only the first grid of each group is written. The
''' unit converters clamp results to 0..255 before they are written.
''' </summary>
Module OutProgramFile
    ''' <summary>
    ''' `ChgSub` has the same value as the angle offset that `AngleToDat` subtracts and adds.
    ''' `vFullSub` and `VoltageSub` are the voltage offsets removed before scaling in
    ''' `proDgvChgUnit`: column 7 uses `vFullSub`, other columns use `VoltageSub`.
    ''' </summary>
    Public Const ChgSub As Single = 28.125F
    Public Const vFullSub As Single = 13.8F
    Public Const VoltageSub As Single = 14.8F

    Public Function __Is103Rpm(ByVal n As Integer) As Boolean
        ' Outside 103 mode every column is kept. In 103 mode, columns 1 to 3 are always kept,
        ' columns above 25 are always dropped, and the rest depend on `Gb(n, 0)`.
        If Chk103K.Checked Then
            If n > 25 Then Return False
            If n <= 3 Then Return True
            If Gb(n, 0) Then Return True Else Return False
        Else
            Return True
        End If
    End Function
    Public Function __Is103Tps(ByVal n As Integer) As Boolean
        If Chk103K.Checked Then
            If (n <= 3) Then Return True
            If Gb(n, 0) Then Return True Else Return False
        Else
            Return True
        End If
    End Function
    Public Function __Is103Ect(ByVal n As Integer) As Boolean
        ' In 103 mode only rows 0, 5 and 10 survive, so an 11-row grid shrinks to 3 rows. This
        ' matches `__Is103TpsSum(11)`, which returns 3.
        If Chk103K.Checked Then
            If n = 0 Or n = 10 Or n = 5 Then Return True Else Return False
        Else
            Return True
        End If
    End Function

    Public Function __Is103RpmSum(ByVal n As Integer) As Integer
        ' Gives the declared dimension that matches the filtered output: in 103 mode 30 becomes 14
        ' and 14 becomes 9. Any other size, or any size outside 103 mode, is returned unchanged.
        If n = 30 Then
            If Chk103K.Checked Then Return (14) Else Return n
        ElseIf n = 14 Then
            If Chk103K.Checked Then Return (9) Else Return n
        Else
            Return n
        End If
    End Function
    Public Function __Is103TpsSum(ByVal n As Integer) As Integer
        ' Row counterpart of `__Is103RpmSum`: in 103 mode 14 rows are declared as 9 and 11 rows as
        ' 3.
        If n = 14 Then
            If Chk103K.Checked Then Return (9) Else Return n
        ElseIf n = 11 Then
            If Chk103K.Checked Then Return (3) Else Return n
        Else
            Return n
        End If
    End Function

    Public Function RpmToUs(ByVal i As Integer) As Integer
        ' Period in microseconds is 30,000,000 / rpm, for example 3000 rpm gives 10000. A zero
        ' input returns 0 instead of dividing by zero.
        If i = 0 Then Return 0 Else Return Math.Round(30000000 / i)
    End Function
    Public Function UsToRPM(ByVal i As Integer) As Integer
        ' The formula is its own inverse, so this is the same computation as `RpmToUs`; 10000 µs
        ' gives back 3000 rpm.
        If i = 0 Then Return 0 Else Return (Math.Round(30000000 / i))
    End Function
    ' 第一章，曲线表1
    Public Sub Tab_Speed_pro()
        Dim dat As Single
        Dim I As Integer
        ' Row 0 columns 1 to 30 are read; column 0 of the grid is never emitted.
        Dim RpmSum As Integer = 30
        AllString = "  "
        For I = 1 To RpmSum
            ' Stored as rpm / 20, so 6000 rpm is written as 300.
            dat = FrmMain.Dgv_Rpm_Option(I, 0).Value / 20
            If __Is103Rpm(I) Then Wr5Number(Math.Round(dat), ",")
        Next
        addString("};")
        ' The header is prepended only after the values are collected, because the declared length
        ' comes from `__Is103RpmSum(30)`: 14 in 103 mode, 30 otherwise.
        AddStringFile("const u16 TAB_RPM[" & __Is103RpmSum(RpmSum) & "] = {\" & vbCrLf & AllString & vbCrLf)
    End Sub
    Public Sub Tab_CntTPS_Pro()
        ' Stamps the build date as six `yyMMdd` characters taken from the current clock.
        AddStringFile("const u8  TAB_DATE[6] = " & Chr(34) & Format(Now, "yyMMdd") & Chr(34) & ";" & vbCrLf)
        AllString = "{"
        Dim I As Integer
        Dim dat As Single
        ' Thirteen evenly spaced points from 0 to 200. For example, I = 1 gives 16.67, which
        ' rounds to 17, and I = 12 gives 200.
        For I = 0 To 12 : dat = CInt(I * 200 / 12)
            ' Only the last value closes the initialiser, so the header added afterwards needs
            ' just the opening brace already held in `AllString`.
            If I = 12 Then Wr5Number(Math.Round(dat), "};") Else Wr5Number(Math.Round(dat), ",")
        Next
        AddStringFile("const u8  TAB_V_TPS[13] = " & AllString & vbCrLf)
    End Sub
    Public Sub Tab_Option_Pro()
        ' `AllString` is cleared here because this table does not go through `Tab_Dgv_Start`.
        AllString = ""
        With FrmMain
            Dim I As Integer, n As Byte = 17
            ' There are 18 entries (0 to 17), which matches the declared size n + 1.
            For I = 0 To n : Wr5Number(proOptionToProgram(.Dgv_Option, I), ",") : Next
            Call addString("};")
            AddStringFile("const u8  DGV_OPTION[" & n + 1 & "] = {" & AllString & vbCrLf)
        End With
    End Sub
    Public Sub Tab_IdleLimit_Start(ByVal Obj As DataGridView, ByVal IfBit8 As Boolean)
        AllString = ""
        ' Drops the trailing grid number and uppercases the rest, so `Dgv_Idle_Limit1` becomes
        ' `DGV_IDLE_LIMIT`.
        Dim tName As String = Mid(Obj.Name, 1, Obj.Name.Length - 1).ToUpper
        If Chk103K.Checked Then
            ' A single 12-entry array in 103 mode, otherwise four rows of 12, one per idle-limit
            ' grid written by `Tab_IdleLimit`.
            AllString = "const u16 " & tName & "[" & 12 & "] = { "
        Else
            AllString = "const u16 " & tName & "[4][" & 12 & "] = { "
        End If
    End Sub

    Public Sub Tab_Dgv_Program_Option(ByVal Obj As DataGridView)
        addString("\" & vbCrLf & "  ")
        Call addString("/* " & Mid(Obj.Name, 5, Obj.Name.Length - 5) & " No." & Mid(Obj.Name, Obj.Name.Length) & " */ ")
        Dim I As Integer, n As Byte = 11
        ' Always writes indices 0 to 11, the 12 entries the header in `Tab_IdleLimit_Start`
        ' declares.
        For I = 0 To n : Wr6Number(proOptionToProgram(Obj, I), ",") : Next
    End Sub
    Public Sub Tab_IdleLimit()
        With FrmMain
            ' The header must come first because it replaces the whole buffer. Each grid written
            ' after it adds one row of the array.
            Call Tab_IdleLimit_Start(.Dgv_Idle_Limit1, True)
            Tab_Dgv_Program_Option(.Dgv_Idle_Limit1)
            If Not Chk103K.Checked Then
                Tab_Dgv_Program_Option(.Dgv_Idle_Limit2)
                Tab_Dgv_Program_Option(.Dgv_Idle_Limit3)
                Tab_Dgv_Program_Option(.Dgv_Idle_Limit4)
            End If
            Call Tab_Dgv_Stop()
        End With
    End Sub


    Public Sub Tab_AutoShift()
        Call Tab_Dgv_Start(____AddControls.Dgv_AutoShift(1), True)
        Dim I As Integer
        ' In 103 mode the loop exits after the first grid, leaving a single-table array.
        For I = 1 To 4 : Call Tab_Dgv_Dat(____AddControls.Dgv_AutoShift(I)) : If Chk103K.Checked Then Exit For
        Next
        Call Tab_Dgv_Stop()
        ' The spare tables are written only outside 103 mode, as a separate array built by a fresh
        ' Start/Stop pair.
        If Not Chk103K.Checked Then
            Call Tab_Dgv_Start(____AddControls.Dgv_Four_Spare(1), True)
            For I = 1 To 4 : Call Tab_Dgv_Dat(____AddControls.Dgv_Four_Spare(I)) : If Chk103K.Checked Then Exit For
            Next
            Call Tab_Dgv_Stop()
        End If
    End Sub
    Public Sub Tab_Ect_Motor_Pro() '空档时发动机...
        With FrmMain
            Call Tab_Dgv_Start(.Dgv_Ect_Motor, True)
            Call Tab_Dgv_Dat(.Dgv_Ect_Motor)
            Call Tab_Dgv_Stop()
        End With
    End Sub
    Public Sub Tab_EctStrt_Add_Pro()
        With FrmMain
            Call Tab_Dgv_Start(.Dgv_EctStrt_Add, True)
            Call Tab_Dgv_Dat(.Dgv_EctStrt_Add)
            Call Tab_Dgv_Stop()
        End With
    End Sub
    Public Function proDgvUnit(ByVal Obj As Object, ByVal Dat As Single, ByVal curRow As Integer) As String
        With FrmMain
            Dim BName As String = ObjName(Obj)
            ' String `Select Case` takes the first matching branch. Every branch except
            ' `Dgv_Oil_Time1` falls through to the 0..255 clamp at the end.
            Select Case BName
                Case ObjName(.Dgv_Oil_Time1)
                    Dat = OilTab_PcToEcu(Dat, B_True)
                    ' Returns the converted value straight away, without the clamp below.
                    Return Dat
                Case ObjName(.Dgv_Ign_Time1), ObjName(.Dgv_IAT_INJ)
                    Dat = Oil_PcToEcu(Dat, True)
                Case ObjName(.Dgv_Oil_Angle1)
                    Dat = CInt(OilAngle_TrueOrFalse(Dat / 2, True, False))
                Case ObjName(.Dgv_Ign_Angle1)
                    Dat = CInt(Ign_PcToEcu(Dat, B_True))
                Case ObjName(.Dgv_ECT_IGN) '点火曲线温度补偿  值：00到FF 步长：2度
                    Dat = CInt(Ign_PcToEcu(Dat, True))
                Case ObjName(.Dgv_AFR_Dat1)
                    Dat = CInt(Dat * 10)
                Case ObjName(.Dgv_IAT_INJ)
                    If Dat < 0 Then Dat = 0
                    Dat = CInt(Time_TrueOrFalse(Dat, True, False) * 10)
                Case ObjName(.Dgv_ECT_INJ) '喷油时间温度补正
                    If Dat < 0 Then Dat = 0
                    Dat = CInt(PCT_TrueOrFalse(Dat, True, False))
                Case ObjName(.Dgv_Map_Motor) '发动机转速映射   范围：0到255  步长:50RPM
                    If Dat < 0 Then Dat = 0
                    Dat = CInt(Dat)
                Case ObjName(.Dgv_MAP_INJ) '进气压力补偿   范围：0到255 步长:0.1fas
                    ' Shifts by 10 before scaling, so -2.5 becomes 7.5 and is written as 75.
                    Dat += 10
                    If Dat < 0 Then Dat = 0
                    Dat = CInt(Dat * 10)
                Case ObjName(.Dgv_Ect_Motor)
                    ' `curRow` decides the conversion. Row 0 uses the injection-time conversion;
                    ' other rows depend on `__IsMotorSolenoid`.
                    If curRow = 0 Then
                        If Dat < 0 Then Dat = 0
                        Dat = Oil_PcToEcu(Dat, True)
                    Else
                        If __IsMotorSolenoid() Then
                            Dat = CInt(Dat / 2)
                        Else
                            Dat = Second_Or_200ms(Dat, False)
                        End If
                    End If
                Case ObjName(.Dgv_EctStrt_Add)
                    If curRow = 2 Then
                        Dat = Second_Or_200ms(Dat, False)
                        ' Row 2 has a floor of 1 rather than 0.
                        If Dat < 1 Then Dat = 1
                    Else
                        If Dat < 0 Then Dat = 0
                        Dat = Oil_PcToEcu(Dat, True)
                    End If
                Case ObjName(.Dgv_EX_ADJ) '怠速油量补正   范围：-128——+127  步长:1%
                    If curRow = 1 Then
                        ' Row 1 maps a percentage onto a signed byte centred on 128, so 50% gives
                        ' 64 + 128 = 192. Other rows just add 128, so -128..127 becomes 0..255.
                        Dat = (Dat * 128 / 100) + 128
                    Else
                        Dat += 128
                    End If
                Case ObjName(.Dgv_vECT), ObjName(.Dgv_vAFR), ObjName(.Dgv_vIAT), ObjName(.Dgv_vMAP)
                    Dat = CInt(VoltageToNumber(Dat) / 4)
                Case ObjName(.Dgv_Tps_Option)
                    If curRow = 0 Then
                        ' Row 0 divides the voltage by 4 before conversion. The other rows are
                        ' simply doubled.
                        Dat = VoltageToNumber(Dat / 4)
                    Else
                        Dat = CInt(Dat * 2)
                    End If
            End Select
            ' Final clamp keeps every value that reaches this point inside one byte.
            If Dat < 0 Then Dat = 0
            If Dat > 255 Then Dat = 255
            Return Dat
        End With
    End Function
    Public Function AngleToDat(ByVal Dat As Double, ByVal IsAngle As Boolean) As Double '角度与发送单片机的数值()
        ' When going from degrees to counts, anything at or below 28.125° becomes 0. For example,
        ' 45.7° becomes (45.7 − 28.125) × 1024 / 180 = 99.98, which rounds to 100.
        If Not IsAngle Then
            '度到十六进制: 十六进制/1024*180 = 度数
            If Dat > 28.125 Then
                Dat -= 28.125
            Else
                Dat = 0
            End If
            Return CInt(1024 * Dat / 180)
        Else
            ' The reverse turns 100 back into 180 × 100 / 1024 + 28.125 = 45.70°.
            Return Math.Round(180 * Dat / 1024 + 28.125, 2)
        End If
    End Function
    Public Function __AutoShiftTimeToDat(ByVal Dat As Double, ByVal IsTimer As Boolean) As Double ' //自动换挡完成时间 范围：0到5120ms，步长：5ms
        If Not IsTimer Then
            ' Milliseconds are stored in 5 ms steps, so 250 ms becomes 50 and converts back to
            ' 250.
            Return CInt(Dat / 5)
        Else
            Return Math.Round(Dat * 5, 2)
        End If
    End Function
    Public Function UartDatEven(ByVal Dat As Single) As Integer
        ' Rounds, then clamps, so every return value fits in one byte.
        Dat = CInt(Dat)
        If Dat < 0 Then Dat = 0
        If Dat > 255 Then Dat = (255)
        Return Dat
    End Function
    Private Function VoltageBT(ByVal Dat As Single, ByVal IsVoltage As Boolean) As Single
        If Not IsVoltage Then
            ' Volts to counts at 1024 per 25 V: 1 V gives 40.96, which rounds to 41. The reverse
            ' gives 41 × 25 / 1024 = 1.00 V.
            Return CInt(Dat * 1024 / 25)
        Else
            Return Math.Round(Dat * 25 / 1024, 2)
        End If
    End Function
    Private Function ChgRpm(ByVal Dat As Single, ByVal IsRpm As Boolean) As Single '换挡曲线
        If Dat = 0 Then Return 0
        ' Equals 250000 / `Dat`, a reciprocal, so the same line converts rpm to counts and counts
        ' to rpm. Only the rounding differs: on the rpm side, results are rounded to the nearest
        ' 10.
        Dat = (5000000 / Dat / 20)
        If Not IsRpm Then Return CInt(Dat) Else Return CInt(Dat / 10) * 10
    End Function
    ''' <summary>
    ''' When `PcToDat` is true, returns the byte for the controller and writes the round-tripped
    ''' display value into row 0 of `Column`, so the grid shows what the byte really represents.
    ''' When it is false, returns the display value and leaves the grid alone.
    ''' </summary>
    Public Function proDgvChgUnit(ByVal Obj As Object, ByVal Dat As Single, ByVal Column As Integer, ByVal PcToDat As Boolean) As String
        Dim DgvName As String = ObjName(Obj)
        Dim Val As Double
        Select Case Column
            Case 1, 2, 3 '换挡曲线
                If PcToDat Then
                    ' Example: 800 rpm gives 312, which `UartDatEven` clamps to 255. The grid then
                    ' shows 250000 / 255 ≈ 980.4, rounded to 980.
                    If Dat < 800 Then Dat = 800
                    Dat = UartDatEven((ChgRpm(Dat, False)))
                    Val = Math.Round(ChgRpm(Dat, True), 2)
                Else
                    Return (ChgRpm(Dat, True))
                End If
            Case 4, 5, 6 '  切角1 - 切角1
                If PcToDat Then
                    Dat = (UartDatEven(AngleToDat(Dat, False)))
                    Val = (AngleToDat(Dat, True))
                Else
                    Return (AngleToDat(Dat, True))
                End If
            Case 7 '换挡TPS
                If PcToDat Then
                    ' Example: 14.8 V minus 13.8 leaves 1.0, which becomes 41 counts. The grid
                    ' then shows 1.00 + 13.8 = 14.80.
                    If Dat > vFullSub Then
                        Dat -= vFullSub
                    Else : Dat = 0 : End If
                    Dat = (UartDatEven(VoltageBT(Dat, 0)))
                    Val = Math.Round(VoltageBT(Dat, True) + vFullSub, 2)
                Else
                    Return VoltageBT(Dat, True) + vFullSub
                End If
            ' Column 0 and columns above 7 use the 14.8 V offset.
            Case Else
                If PcToDat Then
                    If Dat > VoltageSub Then
                        Dat -= VoltageSub
                    Else
                        Dat = 0
                    End If
                    Dat = (UartDatEven(VoltageBT(Dat, 0)))
                    Val = Math.Round(VoltageBT(Dat, True) + VoltageSub, 2)
                Else
                    Return VoltageBT(Dat, True) + VoltageSub
                End If
        End Select
        ' Late-bound indexer `(column, row)`, so the write always goes to the first row.
        Obj(Column, 0).Value = (Val)
        If Dat < 0 Then Dat = 0
        If Dat > 255 Then Dat = 255
        Return Dat
    End Function

    Public Function proDgvAutoShift(ByVal Obj As Object, ByVal Dat As Single, ByVal Column As Integer, ByVal CurIsPc As Boolean) As String
        Dim Name1 As String = ObjName(Obj)
        Dim Val As Double
        ' Only columns 2 to 4 are converted. Other columns pass through unchanged, apart from the
        ' clamp or rounding below.
        Select Case Column
            Case 2
                Dat = __RpmDiv50(Dat, CurIsPc)
            Case 3
                Dat = __PCT_Switch(Dat, CurIsPc)
            Case 4
                Dat = __Datum_Switch(Dat, CurIsPc)
            Case 5, 6, 7, 8, 9
        End Select
        ' When `CurIsPc` is true the result is a controller byte clamped to 0..255. Otherwise it
        ' is a display value rounded to two decimals.
        If CurIsPc Then
            If Dat < 0 Then Dat = 0
            If Dat > 255 Then Dat = 255
            Return Dat
        Else
            Return Math.Round(Dat, 2)
        End If
    End Function

    Public Function TabDgvName(ByVal s As String) As String
        s = "/* " & s
        s = Left(s & "                ", 12)
        Return s & " */  "
    End Function
    Public Sub Tab_Dgv_Dat(ByVal Obj As DataGridView)
        ' The last row and column indexes drive both the loops and the filter choice. Only 14-row,
        ' 11-row and 31-column grids are filtered in 103 mode.
        Dim RowI As Byte = Obj.RowCount - 1, ColumnI As Byte = Obj.ColumnCount - 1
        With FrmMain
            Dim dat As String
            If proIfDat8(Obj) Then
                addString("\" & vbCrLf)
                If Obj.ColumnCount - 1 > 13 Then
                    addString("  /* " & Mid(Obj.Name, 5, Obj.Name.Length - 5) & " No." & Mid(Obj.Name, Obj.Name.Length) & " */ \" & vbCrLf & "  ")
                Else
                    addString("  /* " & Mid(Obj.Name, 5, Obj.Name.Length - 5) & " No." & Mid(Obj.Name, Obj.Name.Length) & " */  ")
                End If
                If ObjName(Obj) = ObjName(.Dgv_EctStrt_Add) Or ObjName(Obj) = ObjName(.Dgv_Ect_Motor) Then addString("  \" & vbCrLf & "  ")
            Else
                ' Single-table grids start a new continued line only when they have more than one
                ' row. A few named grids also get a fixed-width label from `TabDgvName`.
                If RowI <> 0 Then addString("\" & vbCrLf & "  ")
                Select Case ObjName(Obj)
                    Case ObjName(.Dgv_vAFR), ObjName(.Dgv_vECT), ObjName(.Dgv_vIAT), ObjName(.Dgv_vMAP), ObjName(.Dgv_IAT_INJ), ObjName(.Dgv_Map_Motor)
                        addString(TabDgvName(Mid(Obj.Name, 5)))
                End Select
            End If
            For I As Integer = 0 To RowI
                If I <> 0 Then
                    If RowI = 13 Then
                        ' `I` is the output position, counted from the bottom row. Position 0 is
                        ' always written, and the filters decide the rest, so in 103 mode a 14-row
                        ' grid yields `__Is103TpsSum(14)` = 9 rows.
                        If Not __Is103Tps(I) Then Continue For
                    ElseIf RowI = 10 Then
                        If Not __Is103Ect(I) Then Continue For
                    End If

                    addString("\" & vbCrLf & "  ")
                End If
                For J As Integer = 1 To ColumnI
                    If ColumnI = 30 Then
                        ' Column 0 is never emitted. In a 31-column grid, columns are kept by
                        ' `__Is103Rpm`, giving the 14 entries that `Tab_Dgv_Start` declares in 103
                        ' mode.
                        If Not __Is103Rpm(J) Then Continue For
                    End If

                    ' Reads row `RowI - I`, so the grid's bottom row is written first and the
                    ' table comes out upside down relative to the screen.
                    dat = proReadDgvDat(Obj, J, RowI - I)
                    If ObjName(Obj) = ObjName(.Dgv_Oil_Time1) Then
                        dat = OilTab_PcToEcu(dat, B_True)
                        If Chk103K.Checked Then
                            ' In 103 mode the injection value is divided by 32 so it fits one
                            ' byte.
                            dat = CByte(dat / 32)
                            Wr5Number(dat, ",")
                        Else
                            Wr5Number(dat, ",")
                        End If
                    Else
                        Dim nn As String = ObjName(Obj)
                        Select Case True
                            Case nn = ObjName(.Dgv_Chg)
                                Wr5Number(proDgvChgUnit(Obj, dat, J, True), ",")
                            Case nn = ObjName(____AddControls.Dgv_AutoShift(1))
                                Wr5Number(proDgvAutoShift(Obj, dat, J, True), ",")
                            Case nn = ObjName(.Dgv_Tps_Option)
                                If Chk103K.Checked Then
                                    ' `proDgvUnit` receives `I`, the bottom-up output position, as
                                    ' its row argument, not the grid row index.
                                    If J < 5 Or Not Gb(J, 0) Then Wr5Number(proDgvUnit(Obj, dat, I), ",")
                                Else
                                    Wr5Number(proDgvUnit(Obj, dat, I), ",")
                                End If
                            Case Else : Wr5Number(proDgvUnit(Obj, dat, I), ",")
                        End Select
                    End If
                Next J
            Next I
        End With
    End Sub
    Public Sub Tab_TPS_Dat() ' 第二章 TPS 表
        With FrmMain
            For I As Integer = 0 To 13
                Dim dat As String
                ' Appends 14 values to whatever table is currently open in `AllString`, without
                ' writing a header of its own.
                dat = CInt(VoltageToNumber(RunTpsCntVoltage("V", I)) / 4)
                Wr5Number(dat, ",")
            Next
        End With
    End Sub
    Public Function proIfDat8(ByVal Obj As DataGridView) As Boolean
        If Chk103K.Checked Then Return False
        ' A grid counts as grouped only outside 103 mode, and only when the last character of its
        ' name is a digit.
        If IsNumeric(Mid(Obj.Name, Obj.Name.Length)) Then Return True Else Return False
    End Function
    Public Sub Tab_Dgv_Start(ByVal Obj As DataGridView, ByVal IfBit8 As Boolean) ' 开始组态
        Dim Row As Byte = Obj.RowCount
        ' The declared column count excludes grid column 0, matching `Tab_Dgv_Dat`, which starts
        ' at column 1.
        Dim Column As Byte = Obj.ColumnCount - 1
        Dim tName As String
        If proIfDat8(Obj) Then
            ' In both modes a trailing grid digit is removed, so `Dgv_Oil_Time1` declares
            ' `DGV_OIL_TIME`; names without a trailing digit are only uppercased.
            tName = Mid(Obj.Name, 1, Obj.Name.Length - 1).ToUpper
        Else
            If Chk103K.Checked Then
                If IsNumeric(Mid(Obj.Name, Obj.Name.Length)) Then
                    tName = Mid(Obj.Name, 1, Obj.Name.Length - 1).ToUpper
                Else
                    tName = Obj.Name.ToUpper
                End If
            Else
                tName = Obj.Name.ToUpper
            End If
        End If
        ' Resetting the buffer here is why every table must start with this call and finish with
        ' `Tab_Dgv_Stop` before the next one begins.
        AllString = ""
        Dim dat8 As String
        If IfBit8 Then dat8 = "u8 " Else dat8 = "u16"
        If Row > 1 Then
            If proIfDat8(Obj) Then
                ' Four grouped grids are stacked into one array, so the row dimension is `Row ×
                ' 4`.
                addString("const " & dat8 & " " & tName & "[" & Row * 4 & "][" & Column & "] = { ")
            Else
                ' Example: a 14-row, 31-column grid in 103 mode declares `[9][14]`, matching the
                ' rows and columns `Tab_Dgv_Dat` keeps.
                addString("const " & dat8 & " " & tName & "[" & __Is103TpsSum(Row) & "][" & __Is103RpmSum(Column) & "] = { ")
            End If
        Else
            If proIfDat8(Obj) Then
                ' A single-row grouped grid becomes `[4][Column]`, one row per grid.
                AllString = "const " & dat8 & " " & tName & "[" & 4 & "][" & Column & "] = { "
            Else
                AllString = "const " & dat8 & " " & tName & "[" & __Is103RpmSum(Column) & "] = { "
            End If

        End If
    End Sub
    Public Sub Tab_Dgv_Stop()
        addString("};")
        ' Writes the whole buffered table, header included, in one call.
        AddStringFile(AllString & vbCrLf)
    End Sub
    '油量脉宽表
    Public Sub Tab_Oil_Tim_Pro()
        With FrmMain
            Call Tab_Dgv_Start(.Dgv_Oil_Time1, True)
            Call Tab_Dgv_Dat(.Dgv_Oil_Time1)
            ' Grids 2 to 4 continue the same array after grid 1. Skipping them in 103 mode matches
            ' the undoubled dimensions declared by `Tab_Dgv_Start`.
            If Not Chk103K.Checked Then
                Call Tab_Dgv_Dat(.Dgv_Oil_Time2)
                Call Tab_Dgv_Dat(.Dgv_Oil_Time3)
                Call Tab_Dgv_Dat(.Dgv_Oil_Time4)
            End If

            Tab_Dgv_Stop()
        End With
    End Sub
    '空燃比表AFR
    Public Sub Tab_A_F_Pro()
        With FrmMain
            Call Tab_Dgv_Start(.Dgv_AFR_Dat1, True)
            Call Tab_Dgv_Dat(.Dgv_AFR_Dat1)
            ' Same four-grid layout as the injection table; the values are multiplied by 10 in
            ' `proDgvUnit`.
            If Not Chk103K.Checked Then
                Call Tab_Dgv_Dat(.Dgv_AFR_Dat2)
                Call Tab_Dgv_Dat(.Dgv_AFR_Dat3)
                Call Tab_Dgv_Dat(.Dgv_AFR_Dat4)
            End If
            Call Tab_Dgv_Stop()
        End With
    End Sub
    ' 点火提前角 Pro
    Public Sub Tab_Ign_Angle_Pro()
        With FrmMain
            Call Tab_Dgv_Start(.Dgv_Ign_Angle1, True)
            Call Tab_Dgv_Dat(.Dgv_Ign_Angle1)
            ' The ignition angle grids follow the same grouped Start, Dat × 4, Stop sequence.
            If Not Chk103K.Checked Then
                Call Tab_Dgv_Dat(.Dgv_Ign_Angle2)
                Call Tab_Dgv_Dat(.Dgv_Ign_Angle3)
                Call Tab_Dgv_Dat(.Dgv_Ign_Angle4)
            End If
            Call Tab_Dgv_Stop()
        End With
    End Sub
    ' 点火信号脉宽
    Public Sub Tab_Ign_Tim_Pro()
        With FrmMain
            Call Tab_Dgv_Start(.Dgv_Ign_Time1, True)
            Call Tab_Dgv_Dat(.Dgv_Ign_Time1)
            ' The ignition time grids use the injection-time conversion in `proDgvUnit`.
            If Not Chk103K.Checked Then
                Call Tab_Dgv_Dat(.Dgv_Ign_Time2)
                Call Tab_Dgv_Dat(.Dgv_Ign_Time3)
                Call Tab_Dgv_Dat(.Dgv_Ign_Time4)
            End If
            Call Tab_Dgv_Stop()
        End With
    End Sub

    Public Sub Tab_Oil_Angle_Pro()
        With FrmMain
            Call Tab_Dgv_Start(.Dgv_Oil_Angle1, True)
            Call Tab_Dgv_Dat(.Dgv_Oil_Angle1)
            ' The injection angle values are halved before `OilAngle_TrueOrFalse` converts them in
            ' `proDgvUnit`.
            If Not Chk103K.Checked Then
                Call Tab_Dgv_Dat(.Dgv_Oil_Angle2)
                Call Tab_Dgv_Dat(.Dgv_Oil_Angle3)
                Call Tab_Dgv_Dat(.Dgv_Oil_Angle4)
            End If
            Call Tab_Dgv_Stop()
        End With
    End Sub
End Module
