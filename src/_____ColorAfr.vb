' Colours AFR grid cells and encodes an off state in Dgv_AFR_Dat1. proWriteDgvDat stores
' out-of-range values shifted by 12.8 on a grey background, and proReadDgvDat undoes the shift for
' any cell not painted Color_AfrYes. proAFR_OpenClose repaints the selected data cells white or
' grey and clears the selection, while ColorAfrRecord shades record cells by their AFR value.
Imports System.Drawing
Module _____ColorAfr
    Public Color_AfrNo As Color = Color.FromArgb(175, 175, 175)
    Public Color_AfrYes As Color = Color.White
    Public Color_AfrFore As Color = Color.Black
    Public Sub proAFR_OpenClose(ByVal Obj As DataGridView, ByVal i As Boolean)

        For Colum = 1 To Obj.ColumnCount - 1
            For Row = 0 To Obj.RowCount - 1
                If Obj.Item(Colum, Row).Selected Then
                    If i Then
                        Obj.Rows(Row).Cells(Colum).Style.BackColor = Color_AfrYes
                        Obj.Rows(Row).Cells(Colum).Style.ForeColor = Color_AfrFore
                    Else
                        Obj.Rows(Row).Cells(Colum).Style.BackColor = Color_AfrNo
                    End If
                End If
            Next Row
        Next Colum

        proClearSelect(Obj)
    End Sub
    Public Sub proWriteDgvDat(ByVal Obj As DataGridView, ByVal Column As Integer, ByVal Row As Integer, ByVal Dat As Single)
        Dim FindDgv As String = Obj.Name
        If ObjName(Obj) <> ObjName(FrmMain.Dgv_AFR_Dat1) Then
            Obj.Item(Column, Row).Value = Dat
            ' Column 1 of that AutoShift grid also updates its check state from the integer value.
            If ObjName(Obj) = ObjName(____AddControls.Dgv_AutoShift(1)) And Column = 1 Then
                __AutoShift_DatToChk(Obj, CInt(Dat))
            End If
            Exit Sub
        End If

        ' Values below 9 or above 18 are shifted into the other range and greyed: 5 is stored as
        ' 17.8, and 20 as 7.2.
        If Dat < 900 / 100 Then
            Obj.Item(Column, Row).Value = Math.Round(Dat + 12.8, 2)
            Obj.Rows(Row).Cells(Column).Style.BackColor = Color_AfrNo
        ElseIf Dat > 1800 / 100 Then
            Obj.Rows(Row).Cells(Column).Style.BackColor = Color_AfrNo
            Obj.Item(Column, Row).Value = Math.Round(Dat - 12.8, 2)
        Else
            Obj.Rows(Row).Cells(Column).Style.BackColor = Color_AfrYes
            Obj.Item(Column, Row).Value = Math.Round(Dat, 2)
        End If
    End Sub
    Public Function proReadDgvDat(ByVal Obj As DataGridView, ByVal Column As Integer, ByVal Row As Integer) As Single
        Dim Dat As Single = Convert.ToSingle(Obj.Item(Column, Row).Value)
        If ObjName(Obj) <> ObjName(FrmMain.Dgv_AFR_Dat1) Then
            Return Dat
        End If

        ' Color equality also compares the named state, so only a cell set from Color_AfrYes
        ' itself counts as white. Reading back, grey 17.8 is at least 12.8 and gives 5, while 7.2
        ' gives 20.
        If Obj.Rows(Row).Cells(Column).Style.BackColor <> Color_AfrYes Then
            If Dat >= 12.8 Then Dat = Dat - 12.8 Else Dat = Dat + 12.8
        End If

        Return Dat

    End Function
    ' 根据AFR的值让背景颜色渐变
    ' 14.7 stays white; richer cells shade to red at 9, leaner ones to blue at 18.
    Public Sub ColorAfrRecord(ByVal dgv As DataGridView, ByVal iRow As Integer, ByVal iCol As Integer, ByVal Afr As Single)
        Dim k As Integer
        ' Exactly 14.7 takes the lean branch; FromArgb throws if proReckonA returns a value
        ' outside 0 to 255.
        If Afr < 14.7 Then
            k = proReckonA(14.7, 255, 9, 80, Afr)
            dgv.Rows(iRow).Cells(iCol).Style.BackColor = Color.FromArgb(255, k, k)
        Else
            k = proReckonA(14.7, 255, 18, 80, Afr)
            dgv.Rows(iRow).Cells(iCol).Style.BackColor = Color.FromArgb(k, k, 255)
        End If
    End Sub
End Module
