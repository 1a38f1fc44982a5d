''' <summary>
''' Defines the shared colors, brushes and pens used by drawing and grid-styling code. The Brush and
''' Pen objects are created once, when the module is first accessed, and every caller gets the same
''' instances. Changing a pen's Color or Width, or disposing a brush or pen, therefore affects every
''' later drawing that uses it. Colors are value types, so assigning one copies it.
''' </summary>
Module TypeDef_Color
    ''' <summary>
    ''' FromArgb with three arguments yields a fully opaque color with alpha 255.
    ''' </summary>
    Public txtBackColor As Color = Color.FromArgb(61, 61, 61)
    Public FontColor_BackRedleo As Color = Color.FromArgb(21, 21, 21)
    Public txtForeColor As Color = Color.White
    Public BackColor_NoOpenColor As Color = Color.White
    Public AfrRecordForeColor As Color = Color.FromArgb(255, 255, 255)
    Public AfrRecordBackColor As Color = Color.FromArgb(21, 21, 21)
    Public AFR_ForeColor As Color = Color.FromArgb(15, 15, 15)
    Public AFR_BackColor As Color = Color.Yellow
    Public ColorTab_ForeColor As Color = Color.FromArgb(15, 15, 15)
    Public ColorTab_BackColor As Color = Color.FromArgb(0, 210, 20)
    Public FontColor_Back As Color = Color.SkyBlue
    Public FontColor_lbl As Color = Color.Blue
    Public BackColor_Other1 As Color = Color.GreenYellow

    ''' <summary>
    ''' These fields are typed as the base Brush, so setting Color needs a cast to SolidBrush.
    ''' brushStringRedleo further down is typed SolidBrush directly.
    ''' </summary>
    Public BackColorRPM As Brush = New SolidBrush(Color.MidnightBlue)
    Public BackColorTPS As Brush = New SolidBrush(Color.DarkOrchid)
    Public BackColorExAFR As Brush = New SolidBrush(Color.Blue)
    Public BackColorInAFR As Brush = New SolidBrush(Color.Purple)
    Public BackColorNoOpen As Brush = New SolidBrush(Color.LightSlateGray)
    Public BackColorIdle As Brush = New SolidBrush(Color.Green)
    Public penScaleShort1 As Pen = New Pen(Color.White, 2)
    Public penScaleLong1 As Pen = New Pen(Color.GhostWhite, 3)
    Public penRed As Pen = New Pen(Color.Red, 3)

    Public FontColorSelect As Color = Color.Red
    Public FontColorUnSelect As Color = Color.Honeydew

    Public penScaleNumber As Pen = New Pen(Color.LightSalmon, 2)
    Public brushStringRedleo As SolidBrush = New SolidBrush(Color.FromArgb(240, 240, 240))
    Public penScaleShort2 As Pen = New Pen(Color.LightSalmon, 2)
    Public penScaleLong2 As Pen = New Pen(Color.LightSalmon, 4)
    Public penPointer As Pen = New Pen(Color.Red, 3)
    Public PenCutting As Pen = New Pen(Color.YellowGreen, 4)

    Public Brush_STRINGR_GREEN As Brush = New SolidBrush(Color.Black)
    Public Brush_STRING As Brush = New SolidBrush(Color.Snow)
    Public Brush_STRINGRed As Brush = New SolidBrush(Color.Red)
    Public Brush_RED As Brush = New SolidBrush(Color.Red)
    Public Brush_ScaleFace As Brush = New SolidBrush(Color.White)
    Public Brush_White As Brush = New SolidBrush(Color.White)
    Public PenExCircle As Pen = New Pen(Color.WhiteSmoke, 3)
End Module
