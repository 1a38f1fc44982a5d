''' <summary>
''' Paint handlers of the square and circle gauges. The picture's Name (SquareBack, SquareRt,
''' CircleBack and CircleRt members) picks the gauge; the back layer draws the face, the Rt layer
''' on top of it the live value.
''' </summary>
Module ____DrawPaint
    Public Sub __picSquareBack_Paint(sender As Object, e As PaintEventArgs)
        ' Paints that arrive before form load has finished draw nothing.
        If Not FrmMain_Load_Over Then Exit Sub
        If __IsEvvirio() Then
            Call __SquareBackGroupRedleo(e.Graphics, sender.Name)
        Else
            Call __SquareBackGroup(e.Graphics, sender.Name)
        End If
    End Sub

    Public Sub __picSquareRt_Paint(sender As Object, e As PaintEventArgs)
        If Not FrmMain_Load_Over Then Exit Sub
        ' Evvirio shows the value with the RtNo picture's height (__SquareRtNoSize) instead.
        If __IsEvvirio() Then Exit Sub
        Call __SquareRtGroup(e.Graphics, sender.Name)
    End Sub

    Public Sub picCircleBack_Paint(sender As Object, e As PaintEventArgs)
        If Not FrmMain_Load_Over Then Exit Sub
        ' Evvirio's dial faces are pictures.
        If __IsEvvirio() Then Exit Sub
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Select Case sender.Name
            Case NameCircleBack(CircleBack.RPM) : Call __DrawCircleRPM(e.Graphics, False, sender)
            Case NameCircleBack(CircleBack.TPS) : Call __DrawCircleTPS(e.Graphics, False, sender)
            Case NameCircleBack(CircleBack.AFR) : Call __DrawCircleAFR(e.Graphics, False, sender)
        End Select
    End Sub

    Public Sub picCircleRt_Paint(sender As Object, e As PaintEventArgs)
        If Not FrmMain_Load_Over Then Exit Sub
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' Evvirio's pointer is the rotated image (___UpdateCircle); only the readout is drawn.
        If __IsEvvirio() Then
            Call __CircleRT_Redleo(e.Graphics, sender)
            Exit Sub
        End If
        Select Case sender.Name
            Case NameCircleRt(CircleRt.RPM) : Call __DrawCircleRPM(e.Graphics, True, sender)
            Case NameCircleRt(CircleRt.TPS) : Call __DrawCircleTPS(e.Graphics, True, sender)
            Case NameCircleRt(CircleRt.AFR) : Call __DrawCircleAFR(e.Graphics, True, sender)
        End Select
    End Sub

    ''' <summary>
    ''' As __DrawCenterStringEvvirio, in the Redleo text colour; draws in the current transform.
    ''' </summary>
    Public Sub __DrawCenterStringRedleo(ByVal e As Graphics, ByVal y As Integer, ByVal iWidth As Integer, ByVal s As String)
        Dim sf As New System.Drawing.StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        e.DrawString(s, Font_Tab, brushStringRedleo, New Rectangle(0, y, iWidth, 20), sf)
    End Sub
End Module
