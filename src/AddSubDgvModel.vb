''' <summary>
''' Shifts each selected numeric cell of a visible grid, skipping the first column, up or down by
''' the amount in the main form's input box. With the first unit selected, the amount is added or
''' subtracted as typed; otherwise it is a percentage of that cell's own value. Each result is
''' rounded to two decimals and passed to Color_Module.proDgvMov with the cell's column and row.
''' </summary>
Module AddSubDgvModel
    Public Sub proAddSub(ByVal Obj As DataGridView, ByVal Add_Sub As Boolean)
        Dim iname As String, Value_Input As Single, Value_Dgv As Single, Value_after As Single, IAddSub As Single
        iname = Obj.Name
        If Not Obj.Visible Then Exit Sub
        With FrmMain
            If Not IsNumeric(FrmMain.txtInput.Text) Then Exit Sub '读出增加或减少的数据
            Value_Input = .txtInput.Text
        End With
        If Not IsNumeric(Value_Input) Then Exit Sub
        For i As Integer = 0 To Obj.RowCount - 1
            For j As Integer = 1 To Obj.ColumnCount - 1 '除第一列外（标题列），
                If Obj(j, i).Selected Then
                    If IsNumeric(Obj(j, i).Value) Then
                        Value_Dgv = Obj(j, i).Value
                        If FrmMain.cboUnit.SelectedIndex = 0 Then
                            IAddSub = Value_Input
                        Else
                            ' For example, a cell holding 20 with an input of 5 gives 20 / 100 * 5
                            ' = 1, so adding stores 21 and subtracting stores 19.
                            IAddSub = Value_Dgv / 100 * Value_Input
                        End If
                        If Add_Sub Then
                            Value_after = Math.Round(Value_Dgv + IAddSub, 2)
                        Else
                            Value_after = Math.Round(Value_Dgv - IAddSub, 2)
                        End If
                        Color_Module.proDgvMov(Obj, j, i, Value_after)
                    End If
                End If
            Next
        Next
    End Sub
End Module
