' A GroupBox that paints itself as a rounded frame with its caption on the top edge. The fill
' comes from ActualBackColor and the frame line from BackColor, which the constructor sets to
' Transparent. OnPaint lays the frame out on the whole client area, lowered by half the caption
' height, and builds its outline with CreatePath.
Imports System.Drawing.Drawing2D

Public Class myGroupBox : Inherits GroupBox
    ''' <summary>
    ''' Fill colour used by OnPaint; it stays Transparent until ActualBackColor is set.
    ''' </summary>
    Private m_backColor As Color = Color.Transparent
    Public Sub New()
        MyBase.BackColor = Color.Transparent
    End Sub

    ''' <summary>
    ''' Hidden from the designer's property grid. OnPaint uses this value only as the colour of the
    ''' frame line.
    ''' </summary>
    <System.ComponentModel.Browsable(False)>
    Public Overrides Property BackColor As Color
        Get
            Return MyBase.BackColor
        End Get
        Set(ByVal Value As Color)
            MyBase.BackColor = Value
        End Set
    End Property
    ''' <summary>
    ''' Colour used to fill the inside of the rounded frame.
    ''' </summary>
    Public Property ActualBackColor As Color
        Get
            Return m_backColor
        End Get
        Set(ByVal Value As Color)
            m_backColor = Value
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' The caption's size sets how far the frame is pushed down.
        Dim tSize As Size = TextRenderer.MeasureText(Text, Font)
        ' The frame is laid out on the whole control, whatever part of it is being repainted.
        Dim rect As Rectangle = ClientRectangle
        ' The top edge is lowered by half the caption height so it runs through the caption. For a
        ' caption 14 pixels high, Y becomes 7 and Height shrinks by 7.
        rect.Y = CInt(rect.Y + tSize.Height / 2)
        rect.Height = CInt(rect.Height - tSize.Height / 2)
        ' All four corners are rounded with radius 5. Width - 1 and Height - 1 keep the right and
        ' bottom lines inside the control.
        Using gPath As GraphicsPath = CreatePath(0, rect.Y, Width - 1, rect.Height - 1, 5, True, True, True, True),
              fillBrush As New SolidBrush(ActualBackColor), borderPen As New Pen(BackColor)
            e.Graphics.FillPath(fillBrush, gPath)
            e.Graphics.DrawPath(borderPen, gPath)
        End Using
        ' The caption starts 6 pixels in from the left and 7 pixels above the frame's top edge.
        rect.X += 6
        rect.Y -= 7
        Using textBrush As New SolidBrush(ForeColor)
            e.Graphics.DrawString(Text, Font, textBrush, rect)
        End Using
    End Sub

    ''' <summary>
    ''' Builds a clockwise outline starting at the top-left corner. Each rounded corner is a
    ''' 90-degree arc in a 2×radius square, and each square corner is two lines meeting at the
    ''' corner point. For x = 0, y = 7, width = 99 and radius = 5, the top side runs from (5, 7) to
    ''' (94, 7).
    ''' </summary>
    Public Function CreatePath(ByVal x As Single, ByVal y As Single, width As Single, height As Single, radius As Single, RoundTopLeft As Boolean, RoundTopRight As Boolean, RoundBottomRight As Boolean, RoundBottomLeft As Boolean) As GraphicsPath
        Dim xw As Single = x + width
        Dim yh As Single = y + height
        Dim xwr As Single = xw - radius
        Dim yhr As Single = yh - radius
        Dim xr As Single = x + radius
        Dim yr As Single = y + radius
        Dim r2 As Single = radius * 2
        Dim xwr2 As Single = xw - r2
        Dim yhr2 As Single = yh - r2

        Dim p As New GraphicsPath
        p.StartFigure()

        'Top Left Corner
        If RoundTopLeft Then
            ' The arc sweeps from 180 to 270 degrees and ends at (xr, y), where the top side
            ' begins.
            p.AddArc(x, y, r2, r2, 180, 90)
        Else
            ' A square corner goes up the left edge to the corner and then along the top, matching
            ' the ends a rounded corner would have.
            p.AddLine(x, yr, x, y)
            p.AddLine(x, y, xr, y)
        End If

        'Top Side
        p.AddLine(xr, y, xwr, y)

        'Top Right Corner
        If RoundTopRight Then
            p.AddArc(xwr2, y, r2, r2, 270, 90)
        Else
            p.AddLine(xwr, y, xw, y)
            p.AddLine(xw, y, xw, yr)
        End If

        'Right Side
        p.AddLine(xw, yr, xw, yhr)

        'Bottom Right Corner
        If RoundBottomRight Then
            p.AddArc(xwr2, yhr2, r2, r2, 0, 90)
        Else
            p.AddLine(xw, yhr, xw, yh)
            p.AddLine(xw, yh, xwr, yh)
        End If

        'Bottom Side
        p.AddLine(xwr, yh, xr, yh)

        'Bottom Left Corner
        If RoundBottomLeft Then
            p.AddArc(x, yhr2, r2, r2, 90, 90)
        Else
            p.AddLine(xr, yh, x, yh)
            p.AddLine(x, yh, x, yhr)
        End If

        'Left Side
        p.AddLine(x, yhr, x, yr)

        ' Closing the figure joins the last left-side point back to the first corner.
        p.CloseFigure()
        Return p
    End Function

End Class
