' Converts between sensor voltages, raw sample numbers and engine values using the calibration
' rows of FrmMain's grids, and checks the editable grids before their data is used. Each
' conversion reads row 0 of one grid as a list of voltages, finds the first column that matches
' the input, and passes that column and the one before it to proReckonA. The checks are chained by
' proCheckData in a fixed order; each stops at the first bad table, after __ErrorTishi has shown
' one message. The TPS and RPM checks also round the cells they read and write them back.
Imports norteRen.CommonModule
Imports norteRen.TypeDefModule
Imports norteRen.ModelDgvSetup

Module macroReckon
    ''' <summary>
    ''' The ECT, IAT and MAP axes below each span ten steps from Min to Max: -14 + 10 × 14 = 126,
    ''' -14 + 10 × 7 = 56 and 0 + 10 × 12 = 120.
    ''' </summary>
    Public Const TPS_CNT100 = 100
    Public Const Ect_Step As Single = 14

    Public Const EctMin As Single = -14
    Public Const EctMax As Single = 126

    Public Const IatMin As Single = -14
    Public Const Iat_Step As Single = 7
    Public Const IatMax As Single = 56

    Public Const MapMin As Single = 0
    Public Const Map_Step As Single = 12
    Public Const MapMax As Single = 120

    Public Const IgnMinTab As Single = -10   '点火角度最小值
    Public Const IgnMaxTab As Single = 60    '点火角度最大值

    Public Const InjMinTab As Single = 0    '喷油下限 ; 喷软油
    Public Const InjMaxTab As Single = 16    '喷油上限

    Public Const BtMin As Single = 0    '喷油下限
    Public Const BtMax As Single = 16    '喷油上限

    Public Const MapMaxVoltage = 14.0F
    Public Const MapMinValue = 0.0F
    Public Const MapMinVoltage As Single = 1.2F

    Public Function proReckonMAP(i As Single) As Integer
        Dim MapVoltage As Single
        With FrmMain
            ' Voltages must rise from column to column, because the match is the first column at
            ' or above the input. Column n stands for a MAP of (n - 1) × Map_Step, so column 1 is
            ' 0 and column 2 is 12.
            For n = 2 To .Dgv_vMAP.ColumnCount - 1
                MapVoltage = .Dgv_vMAP.Item(n, 0).Value
                If i <= .Dgv_vMAP.Item(n, 0).Value Then
                    Return (CommonModule.proReckonA(.Dgv_vMAP.Item(n - 1, 0).Value, (n - 2) * Map_Step, .Dgv_vMAP.Item(n, 0).Value, (n - 1) * Map_Step, i))
                End If
            Next

            ' Above every voltage the result is the axis end, e.g. 12 columns give (12 - 2) × 12 =
            ' 120.
            Return (.Dgv_vMAP.ColumnCount - 2) * Map_Step
        End With
    End Function
    '把传感器电压转换成真实的MAP
    Public Function MapToVoltage(i As Single) As Single
        ' The two points passed are (0, 1.2) and (120, 14.0), since Map_Step × 10 is 120; the
        ' result is rounded to two decimals.
        Return (Math.Round(proReckonA(MapMinValue, MapMinVoltage, Map_Step * 10, MapMaxVoltage, i), 2))
    End Function

    Public Function HowMuchEct(i As Integer) As Single
        ' Maps a column index to its temperature: 0 gives -14, 5 gives 56, 10 gives 126.
        Return (EctMin + (i * Ect_Step))
    End Function
    '把传感器电压转换成真实的温度
    Public Function proEct_VoltageToTemp(i As Single) As Integer
        ' Voltages must fall from column to column, because the match is the first column at or
        ' below the input. Column n stands for HowMuchEct(n - 1). Below every voltage the
        ' result is EctMax.
        Dim Ect_Valtage As Single
        With FrmMain
            For n = 2 To .Dgv_vECT.ColumnCount - 1
                Ect_Valtage = .Dgv_vECT.Item(n, 0).Value
                If i >= .Dgv_vECT.Item(n, 0).Value Then
                    Return (proReckonA(.Dgv_vECT.Item(n - 1, 0).Value, HowMuchEct(n - 2), .Dgv_vECT.Item(n, 0).Value, HowMuchEct(n - 1), i))
                End If
            Next
            Return (EctMax)
        End With
    End Function

    '把真实的温度转换成传感器的电压值

    Public Function proEct_TempToVoltage(i As Single) As Integer
        Dim EctTemp As Single
        With FrmMain
            ' Finds the first column whose temperature, HowMuchEct(n - 1), is at or above the
            ' input, then pairs that temperature and the one before it with the voltages of the
            ' same two columns.
            For n = 2 To .Dgv_vECT.ColumnCount - 1
                EctTemp = HowMuchEct(n - 1)
                If i <= EctTemp Then
                    '再判断寻最接近 i的两个表格数
                    Dim NewDat = proReckonA(HowMuchEct(n - 2), .Dgv_vECT.Item(n - 1, 0).Value, HowMuchEct(n - 1), .Dgv_vECT.Item(n - 0, 0).Value, i)
                    ' Converts volts to a 10-bit number and divides by 4, so 2.5 V gives 512 / 4 =
                    ' 128.
                    NewDat = CInt(VoltageToNumber(NewDat) / 4)
                    Return (NewDat)
                End If
            Next

            ' A temperature above the last column's own value takes that column's voltage, scaled
            ' the same way.
            Return (VoltageToNumber(.Dgv_vECT.Item(.Dgv_vECT.ColumnCount - 1, 0).Value) / 4)
        End With
    End Function

    Public Function proReckonIAT(i As Single) As Integer
        Dim IAT_Valtage As Single
        With FrmMain
            ' Same search as proEct_VoltageToTemp, with falling voltages and HowMuchIat giving
            ' each column's temperature; below every voltage the result is IatMax.
            For n = 2 To .Dgv_vIAT.ColumnCount - 1
                IAT_Valtage = .Dgv_vIAT.Item(n, 0).Value
                If i >= .Dgv_vIAT.Item(n, 0).Value Then
                    Return (proReckonA(.Dgv_vIAT.Item(n - 1, 0).Value, HowMuchIat(n - 2), .Dgv_vIAT.Item(n, 0).Value, HowMuchIat(n - 1), i))
                End If
            Next
            Return (IatMax)
        End With

    End Function

    '电压转数据
    Public Function AFR_VoltageToDat(v As Single) As Single
        With FrmMain
            ' Column n stands for the value 19 - n, so column 1 is 18 and column 2 is 17. Voltages
            ' must fall, because columns are skipped while the input is below the next one, and
            ' the first column pair that brackets the input is used.
            For n = 1 To .Dgv_vAFR.ColumnCount - 2
                Dim Curr As Single = .Dgv_vAFR.Item(n, 0).Value
                Dim Next1 As Single = .Dgv_vAFR.Item(n + 1, 0).Value
                If v < Next1 Then Continue For
                Return proReckonA(Curr, 19 - n, Next1, 18 - n, v)
            Next
            Return 9 '保险起见给最大值9
        End With
    End Function

    ' 根据采样到的数据 RT.vAFR 转换成浓度
    Public Function proAFR_VoltageToDat(Dat As Integer) As Single
        ' Both branches store the input's voltage in RT.vAFR as a side effect before converting
        ' it.
        If B_EX_O2S = False Then
            Dim cVoltage As Single = NumberToVoltage(Dat)
            RT.vAFR = cVoltage

            ' The last column's voltage is the pivot that stands for 14.7; an input above it is
            ' paired with (1.2, 9), one at or below it with (0.1, 18).
            Dim s As Single = FrmMain.Dgv_vAFR.Item(FrmMain.Dgv_vAFR.ColumnCount - 1, 0).Value

            If cVoltage > s Then
                '输入增大浓度增大
                Return proReckonA(s, 14.7, MapMinVoltage, 9, cVoltage)
            Else
                Return proReckonA(s, 14.7, 0.1, 18, cVoltage)
            End If
        Else
            RT.vAFR = NumberToVoltage(Dat)
            Return AFR_VoltageToDat(RT.vAFR)
        End If
    End Function
    '浓度转电压
    Public Function A_F_To_Voltage(i As Single) As Single
        Dim ua, ub As Single
        With FrmMain
            ' Only columns 1 to 10 are read. The first and tenth voltages choose the search
            ' direction: falling tables match the first column at or below the input, rising ones
            ' the first column at or above it.
            If Convert.ToSingle(.Dgv_vAFR.Item(1, 0).Value) > Convert.ToSingle(.Dgv_vAFR.Item(10, 0).Value) Then
                For n = 2 To 10
                    ua = .Dgv_vAFR.Item(n, 0).Value
                    If i >= Convert.ToSingle(.Dgv_vAFR.Item(n, 0).Value) Then Return proReckonA(.Dgv_vAFR.Item(n - 1, 0).Value, .Dgv_vAFR.Item(n - 1, 0).Value, .Dgv_vAFR.Item(n, 0).Value, .Dgv_vAFR.Item(n, 0).Value, i)
                Next
            Else
                For n = 2 To 10
                    If i <= Convert.ToSingle(.Dgv_vAFR.Item(n, 0).Value) Then Return proReckonA(.Dgv_vAFR.Item(n - 1, 0).Value, .Dgv_vAFR.Item(n - 1, 0).Value, .Dgv_vAFR.Item(n, 0).Value, .Dgv_vAFR.Item(n, 0).Value, i)
                Next
            End If
            ' An input beyond every column falls back to columns 9 and 10.
            Return proReckonA(.Dgv_vAFR.Item(9, 0).Value, .Dgv_vAFR.Item(9, 0).Value, .Dgv_vAFR.Item(10, 0).Value, .Dgv_vAFR.Item(10, 0).Value, i)
        End With
    End Function

    '电压转数值
    Public Function VoltageToNumber(i As Single) As Single
        ' Scales 0-5 V onto 0-1024, so 2.5 V gives 512; NumberToVoltage is its inverse.
        Return (i * 1024 / 5)
    End Function

    '数值转电压
    Public Function NumberToVoltage(i As Single) As Single
        Return (i * 5 / 1024)
    End Function
    '检查喷油时间
    Public Function proCheckInjTime() As Boolean
        With FrmMain
            ' Each of these table groups checks its four tables in order and stops at the first
            ' failure, so only one message is shown.
            If Not proCheckDgv(.Dgv_Oil_Time1) Then Return False
            If Not proCheckDgv(.Dgv_Oil_Time2) Then Return False
            If Not proCheckDgv(.Dgv_Oil_Time3) Then Return False
            If Not proCheckDgv(.Dgv_Oil_Time4) Then Return False
            Return True
        End With
    End Function
    '检查喷油角度
    Public Function proCheckInjAngle() As Boolean
        With FrmMain
            If Not proCheckDgv(.Dgv_Oil_Angle1) Then Return False
            If Not proCheckDgv(.Dgv_Oil_Angle2) Then Return False
            If Not proCheckDgv(.Dgv_Oil_Angle3) Then Return False
            If Not proCheckDgv(.Dgv_Oil_Angle4) Then Return False
            Return True
        End With
    End Function
    '检查点火角度
    Public Function proCheckIgnAngle() As Boolean
        With FrmMain
            If Not proCheckDgv(.Dgv_Ign_Angle1) Then Return False
            If Not proCheckDgv(.Dgv_Ign_Angle2) Then Return False
            If Not proCheckDgv(.Dgv_Ign_Angle3) Then Return False
            If Not proCheckDgv(.Dgv_Ign_Angle4) Then Return False
            Return True
        End With
    End Function
    '检查点火时间
    Public Function proCheckIgnTime() As Boolean
        With FrmMain
            If Not proCheckDgv(.Dgv_Ign_Time1) Then Return False
            If Not proCheckDgv(.Dgv_Ign_Time2) Then Return False
            If Not proCheckDgv(.Dgv_Ign_Time3) Then Return False
            If Not proCheckDgv(.Dgv_Ign_Time4) Then Return False
            Return True
        End With
    End Function
    '检查混合比
    Public Function proCheckAFR_Dat() As Boolean
        With FrmMain
            If Not proCheckDgv(.Dgv_AFR_Dat1) Then Return False
            If Not proCheckDgv(.Dgv_AFR_Dat2) Then Return False
            If Not proCheckDgv(.Dgv_AFR_Dat3) Then Return False
            If Not proCheckDgv(.Dgv_AFR_Dat4) Then Return False
            Return True
        End With
    End Function

    '检查数据表里面的字符。
    Public Function proCheckDgv(obj As DataGridView) As Boolean
        ' Column 0 is never checked. A cell with no value or text that IsNumeric rejects fails the
        ' table. A table with no rows passes.
        For r As Integer = 0 To obj.RowCount - 1               '行数
            For i As Integer = 1 To obj.ColumnCount - 1      '列数
                Dim Str As String = obj.Item(i, r).Value
                If Not IsNumeric(Str) Then
                    __ErrorTishi(obj)
                    Return False
                End If
            Next
        Next
        Return True
    End Function
    '检查TPS选项
    Public Function proCheckTpsOption(Obj As DataGridView) As Boolean
        Dim Fdats, Bdats As Single
        For i As Integer = 1 To Obj.ColumnCount - 1     '列数
            ' Column 1 is forced to 0 before it is checked, so the first point always starts at 0.
            If i = 1 Then Obj.Item(i, 0).Value = 0
            Dim Str As String = Obj.Item(i, 0).Value
            If Not IsNumeric(Str) Then
                __ErrorTishi(Obj)
                Return False
            End If
            ' Values of 10 or more are rounded to whole numbers and smaller ones to the nearest
            ' half: 3.3 gives CInt(6.6) / 2 = 3.5. CInt rounds halves to even, so 3.25 gives 3.0.
            If Str >= 10 Then
                Str = CInt(Str)
            Else
                Str = CInt(Str * 2) / 2
            End If

            ' The rounded value is written back before the range check, so cells before a failing
            ' one keep their rounded values.
            Obj.Item(i, 0).Value = Str
            If Str < 0 Or Str > 100 Then
                __ErrorTishi(Obj)
                Return False
            End If
            Fdats = Bdats
            Bdats = CSng(Str)
            ' Values must rise strictly; an equal neighbour fails.
            If i <> 1 And Bdats <= Fdats Then
                __ErrorTishi(Obj)
                Return False
            End If
            With FrmMain
                Dim s1 As Single = proRdDgv3(.Dgv_Option, 0)
                Dim s2 As Single = proRdDgv3(.Dgv_Option, 1)
                Dim s3 As Single = s2 - s1
                ' Row 1 gets a value scaled between the first two Dgv_Option values: with 0.5 and
                ' 4.5, an entry of 50 gives 0.5 + 4 / 100 × 50 = 2.5.
                Obj.Item(i, 1).Value = Math.Round(s1 + (s3 / 100 * Str), 2)
            End With
        Next
        Return True
    End Function
    '检查变速条件
    Public Function proCheckChg(Obj As DataGridView) As Boolean
        ' Columns 1 to 3 and columns 4 to 6 must each be non-decreasing; equal neighbours pass.
        If Obj.Item(1, 0).Value > Obj.Item(2, 0).Value Or
        Obj.Item(2, 0).Value > Obj.Item(3, 0).Value Or
        Obj.Item(4, 0).Value > Obj.Item(5, 0).Value Or
        Obj.Item(5, 0).Value > Obj.Item(6, 0).Value Then

            Dim a As Single = Obj.Item(1, 0).Value
            Dim b As Single = Obj.Item(2, 0).Value
            Dim c As Single = Obj.Item(3, 0).Value
            __ErrorTishi(Obj)
            Return False
        Else
            Return True
        End If

    End Function
    '检查转速选项
    Public Function proCheckRpmOption(Obj As DataGridView) As Boolean
        Dim Fdats, Bdats As Single
        For i As Integer = 1 To Obj.ColumnCount - 1     '列数
            Dim Str As String = Obj.Item(i, 0).Value
            If Not IsNumeric(Str) Then
                __ErrorTishi(Obj)
                Return False
            End If
            ' Rounds to a multiple of 20 before the checks: 1234 gives 1240, and 1250 gives
            ' CInt(62.5) × 20 = 1240 because halves round to even.
            Str = CInt(Str / 20) * 20
            Obj.Item(i, 0).Value = Str
            Fdats = Bdats
            Bdats = CSng(Str)
            ' The range and strictly-rising tests use the rounded value, which is already written
            ' back.
            If Str < 500 Or Str > 15000 Then
                __ErrorTishi(Obj)
                Return False
            End If
            If i <> 1 And Bdats <= Fdats Then
                __ErrorTishi(Obj)
                Return False
            End If
        Next
        Return True
    End Function
    '错误提示
    Public Sub __ErrorTishi(Obj As DataGridView)
        Dim Buttons As MsgBoxStyle = vbExclamation
        ' The grid's name, with underscores turned into spaces, begins the message, so Dgv_Chg
        ' reads "Dgv Chg Data error...". The box is modal and its answer is ignored.
        Dim Message As String = Obj.Name.Replace("_"c, " "c) & " Data error, please check......"
        Dim Title As String = "Exclamation"
        Dim Response As MsgBoxResult = MsgBox(Message, Buttons, Title)
    End Sub

    Public Function proCheckOption(Obj As DataGridView) As Boolean
        ' Reads three values per row through proRdDgv3, so a grid with 2 rows is checked at
        ' indexes 0 to 5.
        For i As Integer = 0 To Obj.RowCount * 3 - 1
            Dim Str As String = proRdDgv3(Obj, i)
            If Not IsNumeric(Str) Then
                __ErrorTishi(Obj)
                Return False
            End If
        Next
        Return True
    End Function

    '检查常规数据表的字符串
    Public Function proCheckData() As Boolean
        With FrmMain

            ' Tables are checked in this order and the first failure returns False, leaving later
            ' tables unchecked; the TPS and RPM checks may already have rewritten their cells.
            If Not proCheckInjTime() Then Return False '检查喷油时间
            If Not proCheckInjAngle() Then Return False '检查喷油角度
            If Not proCheckIgnAngle() Then Return False '检查点火角度
            If Not proCheckIgnTime() Then Return False '检查点火时间
            If Not proCheckAFR_Dat() Then Return False '检查混合比

            If Not proCheckDgv(.Dgv_ECT_INJ) Then Return False  '检查水温喷油表
            If Not proCheckDgv(.Dgv_MAP_INJ) Then Return False  '检查进气压力表
            If Not proCheckTpsOption(.Dgv_Tps_Option) Then
                Return False  '检查TPS选项
            End If
            If Not proCheckRpmOption(.Dgv_Rpm_Option) Then Return False  '检查转速选项
            If Not proCheckChg(.Dgv_Chg) Then   '检查变速条件
                Return False
            End If

            If Not proCheckDgv(.Dgv_ECT_IGN) Then Return False  '检查水温点火提前量表
            If Not proCheckOption(.Dgv_Idle_Limit1) Then Return False '检查怠速供油表
            If Not proCheckOption(.Dgv_Idle_Limit2) Then Return False '检查怠速供油表
            If Not proCheckOption(.Dgv_Idle_Limit3) Then Return False '检查怠速供油表
            If Not proCheckOption(.Dgv_Idle_Limit4) Then Return False '检查怠速供油表
            If Not proCheckOption(.Dgv_Option) Then   '检查选项
                Return False
            End If
            Return True
        End With
    End Function

End Module
