''' <summary>
''' Keyboard entry into the grids and their colours.
''' </summary>
Module Color_Module
    ''' <summary>
    ''' Digits go into sInput and each one writes it to the selected cells; Enter or any other key
    ''' ends the entry (Enter itself sends the page through FrmMain's KeyDown). F1-F6 and A/Z/S/X/D/C
    ''' step the selection by the Data menu's amounts; I smooths it.
    ''' </summary>
    Public Sub proKeyIn(ByVal dgv As DataGridView, ByVal e As KeyEventArgs)
        Dim Stp As Single
        ' Ctrl and Alt keys belong to the form (Ctrl+E, Ctrl+R, Ctrl+T).
        If e.Modifiers <> Keys.None Or Not dgv.Visible Then Exit Sub
        Select Case e.KeyCode
            Case Keys.F1, Keys.A : Stp = 1
            Case Keys.F2, Keys.Z : Stp = -1
            Case Keys.F3, Keys.S : Stp = 0.1
            Case Keys.F4, Keys.X : Stp = -0.1
            Case Keys.F5, Keys.D : Stp = 0.01
            Case Keys.F6, Keys.C : Stp = -0.01
            Case Keys.I
                sInput = ""
                e.Handled = True
                Call proSmooth(dgv)
                Exit Sub
            Case Keys.D0 To Keys.D9 : sInput &= ChrW(e.KeyCode)
            Case Keys.NumPad0 To Keys.NumPad9 : sInput &= ChrW(e.KeyCode - Keys.NumPad0 + Keys.D0)
            Case Keys.OemPeriod, Keys.Decimal : sInput &= "."
            Case Keys.OemMinus, Keys.Subtract : If sInput = "" Then sInput = "-"
            Case Keys.Back : If sInput <> "" Then sInput = Left(sInput, sInput.Length - 1)
            Case Else
                sInput = ""
                Exit Sub
        End Select
        e.Handled = True
        If Stp <> 0 Then sInput = ""
        If Stp = 0 And Not IsNumeric(sInput) Then Exit Sub
        ' As proAddSub: only selected numeric cells outside the heading column 0 change.
        For i As Integer = 0 To dgv.RowCount - 1
            For j As Integer = 1 To dgv.ColumnCount - 1
                If dgv(j, i).Selected And IsNumeric(dgv(j, i).Value) Then
                    If Stp <> 0 Then
                        proDgvMov(dgv, j, i, Math.Round(CSng(dgv(j, i).Value) + Stp, 2))
                    Else
                        proDgvMov(dgv, j, i, CSng(sInput))
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Auto smooth: the inner cells of the selected block become the even steps between its edges
    ''' (the mean of the row and the column steps); a block one or two cells high or wide is smoothed
    ''' along its length only.
    ''' </summary>
    Private Sub proSmooth(ByVal dgv As DataGridView)
        If Not proCheckSelected(dgv) Then Exit Sub
        Dim n As Integer, Sum As Single
        For i As Integer = StartRow To StopRow
            For j As Integer = StartColumn To StopColumn
                n = 0 : Sum = 0
                If j > StartColumn And j < StopColumn And (i > StartRow And i < StopRow Or StopRow - StartRow < 2) Then
                    Sum += proReckonA(StartColumn, Val(dgv(StartColumn, i).Value), StopColumn, Val(dgv(StopColumn, i).Value), j)
                    n += 1
                End If
                If i > StartRow And i < StopRow And (j > StartColumn And j < StopColumn Or StopColumn - StartColumn < 2) Then
                    Sum += proReckonA(StartRow, Val(dgv(j, StartRow).Value), StopRow, Val(dgv(j, StopRow).Value), i)
                    n += 1
                End If
                If n > 0 And IsNumeric(dgv(j, i).Value) Then proDgvMov(dgv, j, i, Math.Round(Sum / n, 2))
            Next
        Next
    End Sub

    ''' <summary>
    ''' Writes one cell the way its grid keeps values: fuel time, ignition and injection angle and AFR
    ''' are held inside the program's limits (InjMax and IgnMax follow B_True); an AFR cell keeps its
    ''' white or grey state; Idle and Option grids take values only in the middle column of each group.
    ''' </summary>
    Public Sub proDgvMov(ByVal dgv As DataGridView, ByVal iCol As Integer, ByVal iRow As Integer, ByVal Value As Single)
        With FrmMain
            Select Case ObjName(dgv)
                Case ObjName(.Dgv_Oil_Time1)
                    Value = Math.Min(Math.Max(Value, InjMinTab), InjMax)
                Case ObjName(.Dgv_Ign_Angle1)
                    Value = Math.Min(Math.Max(Value, Ign_TrueOrFalse(IgnMinTab, True, B_True)), IgnMax)
                Case ObjName(.Dgv_Oil_Angle1)
                    Value = Math.Min(Math.Max(Value, 0), MaxOilAngle)
                Case ObjName(.Dgv_AFR_Dat1)
                    ' The cell's colour says how proReadDgvDat takes the number shown, so it stays.
                    dgv(iCol, iRow).Value = Math.Round(Math.Min(Math.Max(Value, NumAfrMin), NumAfrMax), 2)
                    Exit Sub
                Case ObjName(.Dgv_Idle_Limit1), ObjName(.Dgv_Option)
                    If iCol Mod 3 = 1 Then WrDgvIdleLimit(dgv, Int(iCol / 3) * dgv.RowCount + iRow, 1, Value)
                    Exit Sub
            End Select
        End With
        proWriteDgvDat(dgv, iCol, iRow, Math.Round(Value, 2))
        __CellColor(dgv, iCol, iRow, __ColorMax(dgv))
    End Sub

    Public Sub proDgv_ColorAll(ByVal dgv As DataGridView)
        Dim Max As Single = __ColorMax(dgv)
        For i As Integer = 0 To dgv.RowCount - 1
            For j As Integer = 1 To dgv.ColumnCount - 1
                __CellColor(dgv, j, i, Max)
            Next
        Next
    End Sub

    ''' <summary>
    ''' The top of the colour scale: the limit of a fuel time or ignition angle table, 0 for grids not
    ''' coloured by value.
    ''' </summary>
    Private Function __ColorMax(ByVal dgv As DataGridView) As Single
        Select Case ObjName(dgv)
            Case ObjName(FrmMain.Dgv_Oil_Time1) : Return InjMax
            Case ObjName(FrmMain.Dgv_Ign_Angle1) : Return IgnMax
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' With Chk_Color, light green at 0 through yellow to light red at Max; without it the cell takes
    ''' its column's colours again.
    ''' </summary>
    Private Sub __CellColor(ByVal dgv As DataGridView, ByVal iCol As Integer, ByVal iRow As Integer, ByVal Max As Single)
        If Max = 0 Then Exit Sub
        With dgv(iCol, iRow).Style
            If FrmMain.Chk_Color.Checked Then
                Dim a As Single = proReckonA(0, 0, Max, 2, Val(dgv(iCol, iRow).Value))
                .BackColor = Color.FromArgb(130 + 125 * Math.Min(a, 1), 255 - 125 * Math.Max(a - 1, 0), 130)
                .ForeColor = Color.Black
            Else
                .BackColor = Color.Empty
                .ForeColor = Color.Empty
            End If
        End With
    End Sub

    ''' <summary>
    ''' First Reckon Eight: every cell of dgv (table 2, 3 or 4) becomes table 1's cell plus Num. B_Time
    ''' marks the ignition time tables; they take the offset like the others.
    ''' </summary>
    Public Sub proAddNum(ByVal dgv As DataGridView, ByVal Num As Single, ByVal B_Time As Boolean)
        Dim One As DataGridView = __DgvNo(dgv, 1)
        For i As Integer = 0 To dgv.RowCount - 1
            For j As Integer = 1 To dgv.ColumnCount - 1
                proDgvMov(dgv, j, i, Math.Round(proReadDgvDat(One, j, i) + Num, 2))
            Next
        Next
    End Sub
End Module
