''' <summary>
''' Converts ECU raw values to and from displayed units under two display modes, with B_True holding
''' the current mode. Each *_TrueFalse function scales one way or the other by a constant such as
''' T360, InjUnit, OilAngleUnit or ECT_INJ_UNIT. Each *_TrueOrFalse wrapper applies that scaling
''' only when the current mode differs from the target mode. The PcToEcu and EcuToPc functions add
''' fixed factors, offsets and clamps around these. proTrueFalse switches the mode, converting the
''' injection and ignition maxima and rewriting the injection-time and ignition-angle grids.
''' </summary>
Module TrueFalse
    Public Function Time_TrueOrFalse(Dat As Single, NowTrueOrFalse As Boolean, AimTrueOrFalse As Boolean) As Single
        ' No conversion happens when the modes match. Going from true to false calls the scaler
        ' with False, and going from false to true calls it with True.
        If NowTrueOrFalse Then
            If AimTrueOrFalse = False Then Dat = Oil_TrueFalse(Dat, False)
        Else
            If AimTrueOrFalse Then Dat = Oil_TrueFalse(Dat, True)
        End If
        Time_TrueOrFalse = Dat
    End Function
    '-------------Ign--------------'
    Public Function Ign_TrueFalse(Dat As Single, B As Boolean) As Single
        If B Then
            ' Each direction rounds to one decimal place, so a round trip may not return the exact
            ' starting value.
            Ign_TrueFalse = Math.Round(Dat * T360 / 256, 1)
        Else
            Ign_TrueFalse = Math.Round(Dat * 256 / T360, 1)
        End If
    End Function
    Public Function Ign_TrueOrFalse(Dat As Single, NowTrueOrFalse As Boolean, AimTrueOrFalse As Boolean) As Single
        If NowTrueOrFalse Then
            If AimTrueOrFalse = False Then Dat = Ign_TrueFalse(Dat, False)
        Else
            If AimTrueOrFalse Then Dat = Ign_TrueFalse(Dat, True)
        End If
        ' Results of 100 or more become whole numbers; smaller ones keep two decimals, so 12.3456
        ' becomes 12.35.
        If Dat >= 100 Then
            Ign_TrueOrFalse = CInt(Dat)
        Else
            Ign_TrueOrFalse = Math.Round(Dat, 2)
        End If
    End Function
    '------PctToEcu0-----'
    Public Function EctInj_TrueFalse(Dat As Single, B As Boolean) As Single
        If B Then Dat = Dat * 50 / ECT_INJ_UNIT Else Dat = Dat / 50 * ECT_INJ_UNIT
        EctInj_TrueFalse = CInt(Dat)
    End Function
    Public Function PCT_TrueOrFalse(Dat As Single, NowTrueOrFalse As Boolean, AimTrueOrFalse As Boolean) As Single
        If NowTrueOrFalse Then
            If AimTrueOrFalse = False Then Dat = EctInj_TrueFalse(Dat, False)
        Else
            If AimTrueOrFalse Then Dat = EctInj_TrueFalse(Dat, True)
        End If
        PCT_TrueOrFalse = Dat
    End Function

    '-------------PCT-----------'
    Public Function __PCT_Switch(Dat As Single, CurIsPc As Boolean) As Single
        If CurIsPc Then
            ' Maps a 0 to 100 percentage onto a 0 to 128 scale and back: 50 becomes 64, and 64
            ' becomes 50.
            Dat = CInt((Dat * 128) / 100)
        Else
            Dat = CInt((Dat * 100) / 128)
        End If
        __PCT_Switch = Dat
    End Function

    Public Function __Datum_Switch(Dat As Single, CurIsPc As Boolean) As Single
        If CurIsPc Then
            ' Clamps to plus or minus 128, then offsets by 128: -20 becomes 108 and 200 becomes
            ' 256. The opposite direction subtracts 128 without clamping.
            If Dat > 128 Then Dat = 128
            If Dat < -128 Then Dat = -128
            Dat = Dat + 128
        Else
            Dat = Dat - 128
        End If
        __Datum_Switch = Dat
    End Function
    Public Function OilAngle_TrueOrFalse(Dat As Single, NowTrueOrFalse As Boolean, AimTrueOrFalse As Boolean) As Single
        If NowTrueOrFalse Then
            If AimTrueOrFalse = False Then Dat = OilAngle_TrueFalse(Dat, False)
        Else
            If AimTrueOrFalse Then Dat = OilAngle_TrueFalse(Dat, True)
        End If
        If Dat >= 100 Then
            OilAngle_TrueOrFalse = CInt(Dat)
        Else
            OilAngle_TrueOrFalse = Math.Round(Dat, 2)
        End If
    End Function
    Public Function OilAngle_TrueFalse(Dat As Single, B As Boolean) As Single
        If B Then
            OilAngle_TrueFalse = CInt(Dat * T360 / OilAngleUnit)
        Else
            OilAngle_TrueFalse = CInt(Dat * OilAngleUnit / T360)
        End If
    End Function
    Public Function Oil_TrueFalse(Dat As Single, B As Boolean) As Single
        If B Then
            Oil_TrueFalse = Dat * InjUnit / 50
        Else
            Oil_TrueFalse = Dat * 50 / InjUnit
        End If
    End Function
    Public Function Oil_PcToEcu(Dat As Single, B As Boolean) As Single
        If Dat < 0 Then Dat = 0
        ' Converts into the false mode, then multiplies by 20 and rounds.
        Dat = Time_TrueOrFalse(Dat, B, False)
        Oil_PcToEcu = CInt(Dat * 20)
    End Function
    Public Function OilTab_PcToEcu(Dat As Single, B As Boolean) As Single
        If Dat < 0 Then Dat = 0
        ' Unlike Oil_PcToEcu, this converts into the true mode. The result is multiplied by 500
        ' and capped at 8000.
        Dat = Time_TrueOrFalse(Dat, B, True)
        Dat = CInt(Dat * 500)
        If Dat > 8000 Then Dat = 8000
        OilTab_PcToEcu = Dat
    End Function
    Public Function Ign_PcToEcu(Dat As Single, B As Boolean) As Single
        ' Converts into the false mode, multiplies by Ver78_Angle and rounds. Clamping at -64
        ' before adding 64 keeps the result at 0 or above.
        Dat = CInt(Ign_TrueOrFalse(Dat, B, False) * Ver78_Angle)
        If Dat < -64 Then Dat = -64
        Return Dat + 64
    End Function
    Public Function Ign_EcuToPc(Dat As Single, b As Boolean) As Single
        ' Removes the 64 offset and divides by a fixed 4. For example, raw 104 becomes 40 and then
        ' 10 before any mode conversion.
        Dat -= 64
        Dat /= 4
        Dat = Ign_TrueOrFalse(Dat, False, b)
        Ign_EcuToPc = Dat
    End Function
    Public Function Oil_EcuToPc(Dat As Single, B As Boolean) As Single
        ' Divides by 10 and by Ver78_Time. The value is converted into the true mode only when B
        ' is True.
        Dat = Dat / 10 / Ver78_Time
        If B Then
            Dat = Time_TrueOrFalse(Dat, False, B)
        End If
        Oil_EcuToPc = Dat
    End Function
    Public Function OilTab_EcuToPc(Dat As Single, B As Boolean) As Single
        Dat = Dat / (1000 / Ver78_Time)
        ' The value is treated as being in the true mode, matching OilTab_PcToEcu, and is
        ' converted only when B is False.
        If B = False Then Dat = Time_TrueOrFalse(Dat, True, B)
        OilTab_EcuToPc = Dat
    End Function
    Public Function OilAngle_EcuToPc(Dat As Single) As Single
        ' Doubled, converted into the true mode, then rounded to a whole number.
        Dat *= 2
        Dat = CInt(OilAngle_TrueOrFalse(Dat, False, True))
        OilAngle_EcuToPc = Dat
    End Function
    Public Function EctInj_EcuToPc(Dat As Single) As Single
        Dat = PCT_TrueOrFalse(Dat, False, True)
        EctInj_EcuToPc = Dat
    End Function

    Public Sub proTrueFalseObj(Obj As DataGridView)
        Dim Dat As Single
        With FrmMain
            For i As Integer = 0 To Obj.RowCount - 1
                ' Column 0 is skipped. Only the injection time and ignition angle grids, 1 to 4 alike
                ' (ObjName drops the number), are rewritten; other grids are read but left as they
                ' are.
                For k As Integer = 1 To Obj.ColumnCount - 1
                    Dat = Obj(k, i).Value
                    Select Case ObjName(Obj)
                        Case ObjName(.Dgv_Oil_Time1)
                            ' B_True already holds the new mode, so True scales cells into the
                            ' true mode and False scales them back.
                            Obj(k, i).Value = Math.Round(Oil_TrueFalse(Dat, B_True), 2)
                        Case ObjName(.Dgv_Ign_Angle1)
                            Obj(k, i).Value = Math.Round(Ign_TrueFalse(Dat, B_True), 2)
                    End Select
                Next
            Next
        End With
    End Sub
    Public Sub proTrueFalse(Obj As Boolean)
        ' The maxima are converted from the old B_True before it is overwritten. B_True must
        ' change before the grids are rewritten, because proTrueFalseObj reads it. Unlike the
        ' maxima, the grid cells are scaled on every call, whatever the previous mode.
        InjMax = Time_TrueOrFalse(InjMax, B_True, Obj)
        IgnMax = Ign_TrueOrFalse(IgnMax, B_True, Obj)
        B_True = Obj
        With FrmMain
            proTrueFalseObj(.Dgv_Oil_Time1)
            proTrueFalseObj(.Dgv_Oil_Time2)
            proTrueFalseObj(.Dgv_Oil_Time3)
            proTrueFalseObj(.Dgv_Oil_Time4)
            proTrueFalseObj(.Dgv_Ign_Angle1)
            proTrueFalseObj(.Dgv_Ign_Angle2)
            proTrueFalseObj(.Dgv_Ign_Angle3)
            proTrueFalseObj(.Dgv_Ign_Angle4)
        End With
    End Sub
End Module
