''' <summary>
''' Keyboard entry into the grids and their colours.
''' </summary>
Module Color_Moude
    Public Sub proKeyIn(ByVal dgv As DataGridView, ByVal e As KeyEventArgs)
    End Sub

    Public Sub proDgvMov(ByVal dgv As DataGridView, ByVal iCol As Integer, ByVal iRow As Integer, ByVal Value As Single)
    End Sub

    Public Sub proDgv_Color_B(ByVal dgv As DataGridView)
    End Sub

    Public Sub proAddNum(ByVal dgv As DataGridView, ByVal Num As Single, ByVal B_Time As Boolean)
    End Sub
End Module
