''' <summary>
''' Shows and reads numbered parameters in grids laid out as groups of three columns, with the value
''' in the middle column, converting between ECU raw numbers and displayed units. proWrDgvOption
''' converts values for Dgv_Option and proSetupProgramToDgv2 for the other grid, and both write
''' through WrDgvIdleLimit. proOptionToProgram reads a cell back through proRdDgv3, which uses the
''' same index layout, and applies the opposite conversion for the same index. When a case is added
''' or changed on one side, its partner must change too, or values drift on each round trip.
''' </summary>
Module ModelDgvSetup
    Public Sub proWrDgvOption(Obj As DataGridView, i As Integer, Dat As Single)
        With FrmMain
            Select Case i
                Case 9
                    WrDgvIdleLimit(Obj, i, 1, To4String(Second_Or_200ms(Dat, True)))
                Case 0, 1, 8
                    WrDgvIdleLimit(Obj, i, 1, To4String(NumberToVoltage(Dat) * 4))
                Case 10, 12
                    WrDgvIdleLimit(Obj, i, 1, To4String(__RpmDiv50(Dat, False)))
                Case 11
                    WrDgvIdleLimit(Obj, i, 1, To4String(__100To128(Dat, False)))
                Case 4
                    ' The raw value gets 64 added here, and Ign_EcuToPc starts by taking 64 away.
                    ' The matching case in proOptionToProgram subtracts 64 after Ign_PcToEcu.
                    Dat = Ign_EcuToPc(Dat + 64, True)
                    WrDgvIdleLimit(Obj, i, 1, Dat)
                Case 2, 3, 5
                    Dat = Oil_EcuToPc(Dat, True)
                    WrDgvIdleLimit(Obj, i, 1, Dat)
                Case 6, 13, 14, 15
                    ' Shown doubled; proOptionToProgram halves these indexes when reading them
                    ' back.
                    Dat *= 2
                    WrDgvIdleLimit(Obj, i, 1, Dat)
                Case 7
                    ' Unlike cases 0, 1 and 8, the raw number is multiplied by 4 before the
                    ' voltage conversion, and the voltage is then turned into a temperature.
                    Dat = NumberToVoltage(Dat * 4)
                    Dat = proEct_VoltageToTemp(Dat)
                    WrDgvIdleLimit(Obj, i, 1, Dat)
                Case Else
                    ' Any index without a case is shown as 0.
                    WrDgvIdleLimit(Obj, i, 1, 0)
            End Select
        End With
    End Sub
    Public Sub proSetupProgramToDgv2(Obj As DataGridView, i As Integer, Dat As Single)
        With FrmMain
            Select Case i
                Case 0, 1, 3, 4, 5, 7
                    ' These indexes are rounded to whole numbers. Index 6 is converted from ECU
                    ' form to PC form by PCT_TrueOrFalse.
                    WrDgvIdleLimit(Obj, i, 1, CInt(Dat))
                Case 6
                    WrDgvIdleLimit(Obj, i, 1, PCT_TrueOrFalse(Dat, False, True))
                Case Else
                    WrDgvIdleLimit(Obj, i, 1, Dat)
            End Select
        End With
    End Sub
    Public Sub WrDgvIdleLimit(Obj As DataGridView, i As Byte, DatType As Byte, s As String)
        Dim RowCnt As Byte = Obj.RowCount
        ' Index i falls in group i \ RowCnt, which starts at column group*3, and in row i Mod
        ' RowCnt. For example, with 8 rows, i = 11 gives ColIdx 3 and RowIdx 3. RowCount must be
        ' nonzero, and every index must fit in a Byte.
        Dim ColIdx As Byte = Int(i / RowCnt) * 3
        Dim RowIdx As Byte = Int(i Mod RowCnt)
        ' DatType picks the column within the group: 0, 1 or 2. Any other value writes nothing.
        Select Case DatType
            Case 0
                Obj(ColIdx + 0, RowIdx).Value = s
            Case 1
                ' Dgv_Option values pass through To4String once more here, so callers get the same
                ' formatting whatever they pass in.
                If ObjName(Obj) = ObjName(FrmMain.Dgv_Option) Then s = To4String(s)
                Obj(ColIdx + 1, RowIdx).Value = s
            Case 2
                Obj(ColIdx + 2, RowIdx).Value = s
        End Select
    End Sub
    Public Function proRdDgv3(Obj As DataGridView, nSet As Byte) As String
        ' Reads the value column, using the same layout as WrDgvIdleLimit.
        Dim ColIdx As Byte = Int(nSet / Obj.RowCount) * 3 + 1
        Dim RowIdx As Byte = Int(nSet Mod Obj.RowCount)
        Return Obj(ColIdx, RowIdx).Value
    End Function
    Public Function proOptionToProgram(Obj As Object, i As Integer) As Integer
        ' Convert.ToSingle throws if the cell text is not numeric.
        Dim Dat As Single = Convert.ToSingle(proRdDgv3(Obj, i))
        If Obj.name = FrmMain.Dgv_Option.Name Then
            Select Case i
                Case 9
                    Dat = CInt(Second_Or_200ms(Dat, False))
                    ' Capped at 255.
                    If Dat > 255 Then Dat = 255
                    Return Dat
                Case 0, 1, 8
                    ' Returns at once. The Single is narrowed to Integer with rounding.
                    Return VoltageToNumber(Dat) / 4
                Case 10, 12
                    ' Cases 10, 11, 12 and 7, and Case Else, fall through to the Return after the
                    ' Select.
                    Dat = __RpmDiv50(Dat, True)
                Case 11
                    Dat = __100To128(Dat, True)
                Case 4
                    ' Negative entries are raised to 0 before conversion.
                    If Dat < 0 Then Dat = 0
                    Dat = Ign_PcToEcu(Dat, True) - 64
                    Return Dat
                Case 2, 3, 5
                    If Dat < 0 Then Dat = 0
                    Dat = Oil_PcToEcu(Dat, True)
                    Return Dat
                Case 6, 13, 14, 15
                    If Dat < 0 Then Dat = 0
                    Return Dat / 2
                Case 7
                    Dat = proEct_TempToVoltage(Dat)
                Case Else
                    Dat *= 2
            End Select
            Return Dat
        Else
            Select Case i
                Case 0, 1, 3, 4, 5, 7
                    Dat = CInt(Dat)
                Case 6
                    Dat = PCT_TrueOrFalse(Dat, True, False)
            End Select
            ' A value above 65535 becomes 0 rather than being capped.
            If Dat > 65535 Then Dat = 0
            Return Dat
        End If
    End Function
End Module
