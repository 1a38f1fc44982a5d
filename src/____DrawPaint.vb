''' <summary>
''' Paint handlers of the square and circle gauges.
''' </summary>
Module ____DrawPaint
    Public Sub __picSquareBack_Paint(sender As Object, e As PaintEventArgs)
    End Sub

    Public Sub __picSquareRt_Paint(sender As Object, e As PaintEventArgs)
    End Sub

    Public Sub picCircleBack_Paint(sender As Object, e As PaintEventArgs)
    End Sub

    Public Sub picCircleRt_Paint(sender As Object, e As PaintEventArgs)
    End Sub

    Public Sub __DrawCenterStringRedleo(ByVal e As Graphics, ByVal y As Integer, ByVal iWidth As Integer, ByVal s As String)
    End Sub
End Module
