''' <summary>
''' Live drawing of the A15 skin.
''' </summary>
Module ____A15Draw
    Public Sub __CircleRT_A15_Paint(sender As Object, e As PaintEventArgs)
    End Sub

    Public Sub __SquareRt_A15()
    End Sub

    Public Sub __CircleRtUpdate_A15()
    End Sub
End Module
