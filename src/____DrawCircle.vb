' Draws the round RPM, TPS and AFR gauges with GDI+. Each gauge routine runs in one of two passes
' chosen by IsDat. With False it paints the static face: ring, ticks, numbered labels and caption.
' With True it paints only the needle and the live readings from RT. Both passes start with
' __DrawCircleCom, which moves the origin to the dial centre so tick and needle angles are plain
' polar coordinates. They end with __DrawCenterStringGeneric, which resets that transform, so
' centred text must be drawn last.
Imports System.Math

Module ____DrawCircle
    ''' <summary>
    ''' Ticks are 3.6 degrees apart, starting at RPM_START_ANGLE. Every RPM_UNIT-th tick is long and
    ''' numbered i / RPM_UNIT; e.g. with RPM_UNIT 5, tick 10 is labelled 2. Ticks from index 50
    ''' onward use the second pen set.
    ''' </summary>
    Public Sub __DrawCircleRPM(ByVal e As Graphics, ByVal IsDat As Boolean, ByVal Obj As PictureBox)
        Dim Angle As Single
        __DrawCircleCom(e, 0, BackColorRPM, IsDat)
        If Not IsDat Then
            Dim BasicAngle As Single = 3.6
            For i = 0 To RPM_SUM_UNIT
                Angle = i * BasicAngle + RPM_START_ANGLE
                If i < 50 Then
                    If i Mod RPM_UNIT = 0 Then
                        __DrawCircleUnit(e, Angle, RpmScaleBig, penScaleLong1, RadiusUnit)
                        __DrawCircleString(e, Angle, RpmString, penScaleLong1, RadiusUnit, i / RPM_UNIT)
                    Else
                        __DrawCircleUnit(e, Angle, RpmScaleLittle, penScaleShort1, RadiusUnit)
                    End If
                Else
                    If i Mod RPM_UNIT = 0 Then
                        __DrawCircleUnit(e, Angle, RpmScaleBig, penScaleLong2, RadiusUnit)
                        __DrawCircleString(e, Angle, RpmString, penScaleLong1, RadiusUnit, i / RPM_UNIT)
                    Else
                        __DrawCircleUnit(e, Angle, RpmScaleLittle, penScaleShort2, RadiusUnit)
                    End If
                End If
            Next
            Call ____DrawCircle.__DrawCenterStringGeneric(e, JPG_HEIGHT * 1.352 / 2, Obj.Width, "RPM")
        Else
            ' The needle angle is linear in RPM: RPM_PER_DEGREE revolutions per degree past the
            ' start angle. Passing PointerLength as both radius and length makes the line run from
            ' the tip to the exact centre.
            Angle = RT.RPM / RPM_PER_DEGREE + RPM_START_ANGLE
            __DrawCircleUnit(e, Angle, PointerLength, penPointer, PointerLength)
            Call ____DrawCircle.__DrawCenterStringGeneric(e, JPG_HEIGHT * 1.496 / 2, Obj.Width, RT.RPM)
        End If
    End Sub
    ''' <summary>
    ''' B_IDLE swaps the face fill to the idle brush. Ticks are 2.4 degrees apart, and labels count
    ''' i / TPS_UNIT.
    ''' </summary>
    Public Sub __DrawCircleTPS(ByVal g As Graphics, ByVal IsDat As Boolean, ByVal Obj As PictureBox)
        Dim tBackColorIdle As Brush
        If B_IDLE Then tBackColorIdle = BackColorIdle Else tBackColorIdle = BackColorTPS
        __DrawCircleCom(g, 0, tBackColorIdle, IsDat)
        Dim Angle As Single
        If Not IsDat Then
            Dim BasicAngle As Single = 2.4
            For i = 0 To TPS_SUM_UNIT
                Angle = i * BasicAngle + TPS_START_ANGLE
                If i Mod TPS_UNIT = 0 Then
                    __DrawCircleUnit(g, Angle, 10, penScaleLong1, RadiusUnit)
                    __DrawCircleString(g, Angle, 20, penScaleLong1, RadiusUnit, i / TPS_UNIT)
                Else
                    __DrawCircleUnit(g, Angle, 6, penScaleShort1, RadiusUnit)
                End If
            Next
            Call ____DrawCircle.__DrawCenterStringGeneric(g, JPG_HEIGHT * 0.64, Obj.Width, "TPS")
        Else
            Angle = proReckonA(100, 240, 0, 0, RT.TpsCnt) + TPS_START_ANGLE
            __DrawCircleUnit(g, Angle, PointerLength, penPointer, PointerLength)
            ' The percentage is rounded to one decimal place. The line below it shows the sensor
            ' voltage, 0.072 * JPG_HEIGHT lower.
            Call ____DrawCircle.__DrawCenterStringGeneric(g, JPG_HEIGHT * 0.712, Obj.Width, Math.Round(RT.TpsCnt, 1) & "%")
            Call ____DrawCircle.__DrawCenterStringGeneric(g, JPG_HEIGHT * 0.784, Obj.Width, To4String(RT.vTps) & "V ")
        End If

    End Sub
    ''' <summary>
    ''' B_EX_O2S picks both the caption and the face colour. Face labels are offset by NumAfrMin so
    ''' the first tick reads the minimum ratio. The needle uses the same offset: (AFR - NumAfrMin) /
    ''' A_F_PER_DEGREE degrees past A_F_START_ANGLE.
    ''' </summary>
    Public Sub __DrawCircleAFR(ByVal e As Graphics, ByVal IsDat As Boolean, ByVal Obj As PictureBox)
        Dim Str As String, tBackColorInAFR As Brush
        If Not B_EX_O2S Then
            Str = "OG AFR" : tBackColorInAFR = BackColorInAFR
        Else
            Str = "Refit AFR" : tBackColorInAFR = BackColorExAFR
        End If
        __DrawCircleCom(e, 0, tBackColorInAFR, IsDat)
        Dim Angle As Single

        If Not IsDat Then
            Dim DisAngle As Single = 2.6666667F
            For i = 0 To A_F_SUM_UNIT
                Angle = DisAngle * i + A_F_START_ANGLE
                If i Mod A_F_UNIT = 0 Then
                    __DrawCircleUnit(e, Angle, 10, penScaleLong1, RadiusUnit)
                    __DrawCircleString(e, Angle, 20, penScaleLong1, RadiusUnit, i / A_F_UNIT + NumAfrMin)
                Else
                    __DrawCircleUnit(e, Angle, 6, penScaleShort1, RadiusUnit)
                End If
            Next
            If Not B_EX_O2S Then
                Str = "OG AFR"
            Else
                Str = "Refit AFR"
            End If
            Call ____DrawCircle.__DrawCenterStringGeneric(e, JPG_HEIGHT * 1.352 / 2, Obj.Width, Str)
        Else
            Angle = (RT.AFR - NumAfrMin) / A_F_PER_DEGREE + A_F_START_ANGLE
            __DrawCircleUnit(e, Angle, PointerLength, penPointer, PointerLength)

            ' The ChkA_FVoltage check box on the main form switches the readout between the sensor
            ' voltage and the ratio.
            If FrmMain.ChkA_FVoltage.Checked Then
                Str = To4String(RT.vAFR) & "V"
            Else
                Str = To4String(RT.AFR)
            End If
            Call ____DrawCircle.__DrawCenterStringGeneric(e, JPG_HEIGHT * 1.496 / 2, Obj.Width, Str)
        End If

    End Sub
    Public Sub DrawCircle(ByVal e As Graphics, ByVal cp As Point, ByVal tRadius As Integer, ByVal Color As Brush)
        e.FillEllipse(Color, cp.X - tRadius, cp.Y - tRadius, 2 * tRadius, 2 * tRadius)
    End Sub
    Public Sub DrawEmptyCircle(ByVal e As Graphics, ByVal myPen As Pen, ByVal Zeropoint As Point, ByVal R As Single)
        e.DrawEllipse(myPen, Zeropoint.X - R, Zeropoint.Y - R, 2 * R, 2 * R)
    End Sub

    ''' <summary>
    ''' Always resets the transform and recentres it on (JPG_HEIGHT / 2, JPG_HEIGHT / 2), so each
    ''' dial fills a square of side JPG_HEIGHT. The face is painted only when IsDat is False. While
    ''' the UART is in the no-port or port-listing state, the fill uses BackColorNoOpen instead of
    ''' nColor.
    ''' </summary>
    Public Sub __DrawCircleCom(ByVal g As Graphics, ByVal i As Integer, ByVal nColor As Brush, ByVal IsDat As Boolean)
        g.ResetTransform()
        g.TranslateTransform(JPG_HEIGHT / 2, JPG_HEIGHT / 2)
        If Not IsDat Then
            ' Layers are painted in order, each over the last: a customer-colour disc to radius +
            ' 3, the fill to radius - 3, a red hub of radius 10, then an outline at radius - 2.
            Using backBrush As New SolidBrush(Customer.PicBackColor1)
                Call DrawCircle(g, ZeroPoint, RadiusInstrument + 3, backBrush)
            End Using
            If (Uart.CurState = EuartCmdReply.uart_NoneRs232) Or (Uart.CurState = EuartCmdReply.uart_GetPortList) Then
                Call DrawCircle(g, ZeroPoint, RadiusInstrument - 3, BackColorNoOpen)
            Else
                Call DrawCircle(g, ZeroPoint, RadiusInstrument - 3, nColor)
            End If
            Call DrawCircle(g, ZeroPoint, 10, Brush_RED)
            Call DrawEmptyCircle(g, PenExCircle, ZeroPoint, RadiusInstrument - 2)
        End If
    End Sub
    ''' <summary>
    ''' Draws a radial segment from myRadius inward by myLength at myAngle degrees. Screen y grows
    ''' downward, so larger angles turn clockwise. Ends are rounded to whole pixels. Example: angle
    ''' 0, radius 100, length 10 gives (100, 0) to (90, 0) from the centre.
    ''' </summary>
    Public Sub __DrawCircleUnit(ByVal e As Graphics, ByVal myAngle As Single, ByVal myLength As Integer, ByVal myPen As Pen, ByVal myRadius As Integer)
        Dim x0 As Single = CInt(myRadius * Cos(myAngle * CSng(PI) / 180))
        Dim y0 As Single = CInt(myRadius * Sin(myAngle * CSng(PI) / 180))

        Dim x1 As Single = CInt((myRadius - myLength) * Cos(myAngle * CSng(PI) / 180))
        Dim y1 As Single = CInt((myRadius - myLength) * Sin(myAngle * CSng(PI) / 180))
        e.DrawLine(myPen, x0, y0, x1, y1)
    End Sub

    ''' <summary>
    ''' Rounds s to a whole number and centres it in a 30 by 20 box whose left edge is at x 0 and
    ''' whose middle is at myY.
    ''' </summary>
    Public Sub __DrawScaleNumber(ByVal e As Graphics, ByVal myY As Integer, ByVal myPen As Pen, ByVal myRadius As Integer, ByVal s As Single)
        s = Math.Round(s, 0)
        Dim X As Integer = 0
        Dim Y As Integer = myY

        Dim sf As New System.Drawing.StringFormat
        sf.LineAlignment = StringAlignment.Center
        sf.Alignment = StringAlignment.Center
        e.DrawString(s, FontSize10, Brushes.Red, New Rectangle(X, Y - 10, 30, 20), sf)
        sf.Dispose()
    End Sub
    ''' <summary>
    ''' Centres the label in a 100 by 20 box at the point myLength inside myRadius along the angle,
    ''' so labels sit inside the tick ring.
    ''' </summary>
    Public Sub __DrawCircleString(ByVal e As Graphics, ByVal myAngle As Single, ByVal myLength As Integer, ByVal myPen As Pen, ByVal myRadius As Integer, ByVal s As String)
        Dim x1 As Integer = CInt((myRadius - myLength) * Cos(myAngle * CSng(PI) / 180))
        Dim y1 As Integer = CInt((myRadius - myLength) * Sin(myAngle * CSng(PI) / 180))
        Dim sf As New System.Drawing.StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        e.DrawString(s, Font_Tab, Brush_STRING, New Rectangle(x1 - 50, y1 - 10, 100, 20), sf)
        sf.Dispose()
    End Sub

    ''' <summary>
    ''' Keeps whatever transform is current. Text is centred across iWidth and vertically around y +
    ''' 10, not around y.
    ''' </summary>
    Public Sub __DrawCenterStringEvvirio(ByVal e As Graphics, ByVal y As Integer, ByVal iWidth As Integer, ByVal s As String)
        Dim sf As New System.Drawing.StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        e.DrawString(s, Font_Tab, Brushes.White, New Rectangle(0, y, iWidth, 20), sf)
        sf.Dispose()
    End Sub
    ''' <summary>
    ''' Clears any dial transform and shifts one pixel right, so y is measured from the control's
    ''' top. Later drawing on the same Graphics keeps this shifted origin.
    ''' </summary>
    Public Sub __DrawCenterStringGeneric(ByVal e As Graphics, ByVal y As Integer, ByVal iWidth As Integer, ByVal s As String)
        Dim sf As New System.Drawing.StringFormat
        e.ResetTransform()
        e.TranslateTransform(1, 0)
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        e.DrawString(s, Font_Tab, Brushes.White, New Rectangle(0, y, iWidth, 20), sf)
        sf.Dispose()
    End Sub

End Module
