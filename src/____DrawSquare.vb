' Draws vertical bar-gauge images for live engine values, in a JPG style and a Redleo style. For
' each gauge the caller passes a name, and a Select Case on that name picks the range
' (EctMin/EctMax and so on) and the text from RT. __SquareBackGroup draws the static scale and the
' name label. __SquareRtGroup then paints the red bar and the value text on the same surface. Each
' group entry first resets the Graphics transform and shifts it 1 pixel right, so the 1-pixel
' offset never stacks over repeated calls. The Redleo variants draw a five-label ruler and
' centered text instead.
Option Explicit On
Imports System.Drawing.Drawing2D

Module ____DrawSquare
    Const SquareRtWidth As Byte = 12                                    '绘制竖文字框的位置变化
    Const SquareLineWidth As Byte = 5                                   '文字框线宽
    ''' <summary>
    ''' The vertical scale line sits at 55% of SquareLength, truncated into an Integer where it is
    ''' used. For example, SquareLength 60 gives x = 33. The ticks extend left from this line and
    ''' the bar frame sits to its right.
    ''' </summary>
    Const xDatumCnt As Single = 0.55                                    '画方框的时候，基准线起始位置（相对于起始坐标的百分比）
    ''' <summary>
    ''' Top and bottom margin of the scale inside the red band, as a fraction of JPG_HEIGHT. For
    ''' example, JPG_HEIGHT 400 gives 24 pixels. Callers store the result in a Byte, so JPG_HEIGHT
    ''' must stay low enough that 6% of it fits in 0..255.
    ''' </summary>
    Const SquareTopCnt As Single = 0.06                                 '黄色文字框比例。

    ''' <summary>
    ''' Derived once, at module load, from JPG_HEIGHT: three image heights plus 2 pixels.
    ''' </summary>
    Public picEctStartX As Integer = (JPG_HEIGHT * 3) + 2               '背景方框右侧文字Jrt的现在比例D1

    ''' <summary>
    ''' Draws the static part of one gauge: background, ticks, scale numbers and the name row. It
    ''' does not draw the live value. A name that matches no case exits before anything is drawn, so
    ''' the surface is left untouched.
    ''' </summary>
    Public Sub __SquareBackGroup(g As Graphics, iObjName As String)
        ' Resetting first makes the 1-pixel translation absolute rather than added to whatever
        ' transform the surface already had.
        g.ResetTransform()                                              '1）初始化Grahpics类
        g.TranslateTransform(1, 0)

        Dim yMin, yMax As Double                                        '数字区域的下界。
        Dim Dat As Single                                               '代入文字区域的实数据
        Dim UnitStr, RtNameStr As String                                '单位字符串

        Select Case iObjName                                            '以传进的名称作为筛选条件。
            Case SquareBack.ECT.ToString
                yMin = EctMin
                yMax = EctMax
                RtNameStr = "ECT"
                ' One check box switches both ECT and IAT between volts and degrees; MAP has its
                ' own check box.
                If FrmMain.ChkGwVoltage.Checked Then
                    Dat = To4String(RT.vEct)
                    UnitStr = "V"
                Else
                    Dat = RT.GW.ToString
                    UnitStr = "℃"
                End If
            Case NameSquareBack(SquareBack.IAT)
                yMin = IatMin
                yMax = IatMax
                RtNameStr = "IAT"
                If FrmMain.ChkGwVoltage.Checked Then
                    Dat = To4String(RT.vIat)
                    UnitStr = "V"
                Else
                    Dat = RT.IAT.ToString
                    UnitStr = "℃"
                End If
            Case NameSquareBack(SquareBack.MAP)
                yMin = MapMin
                yMax = MapMax
                RtNameStr = "MAP"
                If FrmMain.ChkMapVoltage.Checked Then
                    Dat = To4String(RT.vMap)
                    UnitStr = "V"
                Else
                    Dat = RT.MAP.ToString
                    UnitStr = "KPa"
                End If
            Case NameSquareBack(SquareBack.IGN)
                yMin = IgnMinTab
                yMax = IgnMaxTab
                RtNameStr = "IGN"
                Dat = To4String(RT.IgnAngle)
                UnitStr = "∠°"
            Case NameSquareBack(SquareBack.INJ)
                yMin = InjMinTab
                yMax = InjMaxTab
                RtNameStr = "INJ"
                Dat = To4String(RT.OilSum)
                UnitStr = "ms"
            Case NameSquareBack(SquareBack.BT)
                yMin = BtMin
                yMax = BtMax
                RtNameStr = "Battery"
                Dat = To4String(RT.vBt)
                UnitStr = "V"
            Case Else
                Exit Sub
        End Select
        ' The red top band is SquareScaleHeight tall. The name goes in the 20-pixel row just below it, at
        ' y = SquareScaleHeight.
        __DrawJpgSquareScale(g, yMin, yMax)                            '绘制方格指针表
        __DrawRectangleString(g, SquareScaleHeight, RtNameStr)                                    '绘制黄色背景上的字符
    End Sub

    ''' <summary>
    ''' Draws the dynamic part of one gauge, the red bar and the value-with-unit row, on top of a
    ''' surface that already holds the scale. It uses the same name matching and ranges as
    ''' __SquareBackGroup, so both must agree for the bar to line up with the numbers.
    ''' </summary>
    Public Sub __SquareRtGroup(g As Graphics, Obj As String)
        Dim yMin As Double = 0
        Dim yMax As Double = 0                                          '数字区域的下界。
        Dim Dat As Single = 0
        Dim BarDat As Single = 0                                           '代入文字区域的实数据

        g.ResetTransform()                                              '1）初始化Grahpics类
        g.TranslateTransform(1, 0)

        Dim UnitStr, RtNameStr As String                                '单位字符串

        Select Case Obj                                                 '以传进的名称作为筛选条件。
            Case SquareBack.ECT.ToString
                yMin = EctMin
                yMax = EctMax
                RtNameStr = "ECT"
                ' BarDat always takes the engineering value, even when the text shows volts, so the
                ' bar stays on the gauge's own scale.
                BarDat = RT.GW
                If FrmMain.ChkGwVoltage.Checked Then
                    Dat = To4String(RT.vEct)
                    UnitStr = "V"
                Else
                    Dat = RT.GW.ToString
                    UnitStr = "℃"
                End If
            Case NameSquareBack(SquareBack.IAT)
                yMin = IatMin
                yMax = IatMax
                RtNameStr = "IAT"
                If FrmMain.ChkGwVoltage.Checked Then
                    Dat = To4String(RT.vIat)
                    UnitStr = "V"
                Else
                    Dat = RT.IAT.ToString
                    UnitStr = "℃"
                End If
                ' For IAT and MAP the bar also uses the engineering value, while the text may show
                ' volts. Battery is the one case whose bar uses a voltage, RT.vBt.
                BarDat = RT.IAT
            Case NameSquareBack(SquareBack.MAP)
                yMin = MapMin
                yMax = MapMax
                RtNameStr = "MAP"
                If FrmMain.ChkMapVoltage.Checked Then
                    Dat = To4String(RT.vMap)
                    UnitStr = "V"
                Else
                    Dat = RT.MAP.ToString
                    UnitStr = "KPa"
                End If
                BarDat = RT.MAP
            Case NameSquareBack(SquareBack.IGN)
                yMin = IgnMinTab
                yMax = IgnMaxTab
                RtNameStr = "IGN"
                Dat = To4String(RT.IgnAngle)
                UnitStr = "∠°"
                BarDat = RT.IgnAngle
            Case NameSquareBack(SquareBack.INJ)
                yMin = InjMinTab
                yMax = InjMaxTab
                RtNameStr = "INJ"
                Dat = To4String(RT.OilSum)
                UnitStr = "ms"
                BarDat = RT.OilSum
            Case NameSquareBack(SquareBack.BT)
                yMin = BtMin
                yMax = BtMax
                RtNameStr = "Battery"
                Dat = To4String(RT.vBt)
                UnitStr = "V"
                BarDat = RT.vBt
            Case Else
                Exit Sub
        End Select
        ' The bar is clipped to the same yMin/yMax range that __DrawJpgSquareScale used for its
        ' labels, so the bar top matches the printed numbers.
        __DrawJpgSquareBar(g, yMin, yMax, BarDat)                            '绘制方格指针表
        ' The value row starts at SquareScaleHeight + 18, overlapping the name row by 2 pixels.
        __DrawRectangleString(g, SquareScaleHeight + 20 - 2, To4String(Dat) & UnitStr)         '绘制黄色背景上的字符
    End Sub

    ''' <summary>
    ''' Centers s horizontally and vertically in a box SquareLength wide and 20 pixels tall, with
    ''' its top at y, in white with fontMain.
    ''' </summary>
    Public Sub __DrawRectangleString(e As Graphics, y As Integer, s As String)
        Dim sf As StringFormat = New StringFormat()
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        '绘制字符串 
        e.DrawString(s,
                fontMain,
                Brushes.White,                                    '文字颜色
                New Rectangle(0, y, SquareLength, 20),    '文字定位线。
                 sf)
        ' The StringFormat is created per call and disposed here, so repeated redraws do not pile
        ' up GDI objects.
        sf.Dispose()
    End Sub

    ''' <summary>
    ''' JPG专用。  绘制一个竖置的方格。最大值在顶部。最小值在底部。
    ''' </summary>
    ''' <param name="e">绘图用的表面。例如父窗口的表面。</param>
    ''' <param name="unitMin">缩放后的数字下界。(相当于拉长或者压缩后的数字下界。)</param>
    ''' <param name="unitMax">缩放后的数字上届。</param>
    Public Sub __DrawJpgSquareScale(e As Graphics, unitMin As Single, unitMax As Single)
        e.SmoothingMode = SmoothingMode.AntiAlias

        Dim SquareTop As Byte = JPG_HEIGHT * SquareTopCnt
        Dim ScaleBack_1 As Pen = New Pen(Color.Black, 1)
        Dim Pen_Y As Pen = New Pen(Color.Red)
        ' The gauge is painted in layers, and the order matters: whole background first, then the
        ' red top band, then the lower panel. Each later fill covers part of the earlier one.
        Dim ScaleRect As Rectangle = New Rectangle(1, 0, SquareLength + 0, JPG_HEIGHT)       '最外面一层框。
        Using backBrush As New SolidBrush(Customer.PicBackColor1)
            e.FillRectangle(backBrush, ScaleRect)            '（先填充背景），整个大的最外面的保护框。
        End Using

        ScaleRect = New Rectangle(2, 0, SquareLength - 4, SquareScaleHeight)               '第二层框， 红色月牙形状
        e.FillRectangle(TypeDef_Color.Brush_ScaleFace, ScaleRect)

        ' The lower panel is inset 1 pixel more on each side than the band. A strip of the outer
        ' background therefore shows along the lower edges.
        ScaleRect = New Rectangle(3, SquareScaleHeight, SquareLength - 6, JPG_HEIGHT)               '第三层框， 下部内嵌设置数字。
        Using backBrush As New SolidBrush(Customer.PicBackColor)
            e.FillRectangle(backBrush, ScaleRect)
        End Using

        Dim rectX_Yellow As Integer = SquareLength * xDatumCnt          '每个小方格的X坐标位置。
        Dim rectTopY As Integer = SquareTop                             '矩形表框的上界Y坐标
        ' The scale runs from SquareTop down to SquareScaleHeight - SquareTop, giving equal
        ' margins at the top and bottom of the red band.
        Dim rectBottomY As Integer = SquareScaleHeight - SquareTop              '矩形表框的下界Y坐标

        e.DrawLine(ScaleBack_1, rectX_Yellow, rectTopY, rectX_Yellow, rectBottomY)        '竖线坐标画标尺（五个值一个长竖线）

        ' Draws 21 ticks, numbered 0 to 20, evenly spaced so that tick 0 lands on rectTopY and
        ' tick 20 on rectBottomY. For example, SquareScaleHeight 300 with SquareTop 24 gives a
        ' span of 252 and a step of 12.6. Each offset is rounded by CInt, so tick 1 sits 13 pixels
        ' down.
        For i As Integer = 0 To 20
            Dim barHeight As Single = CInt(i * (SquareScaleHeight - SquareTop * 2) / 20)
            ' Every fifth tick is a major tick, 8 pixels long, and carries a number. Its value is
            ' unitMin + (unitMax - unitMin) / 4 * (4 - i / 5), so the top shows unitMax and the
            ' bottom unitMin. For example, range 0..100 labels the ticks 100, 75, 50, 25 and 0.
            If i Mod 5 = 0 Then                                         '整数数的长线。
                e.DrawLine(ScaleBack_1, rectX_Yellow, rectTopY + barHeight, rectX_Yellow - 10 + 2, rectTopY + barHeight)  '五的倍数，画一个长一些的横边框
                '标尺的位置的数字。
                __DrawScaleNumber(e, rectTopY + barHeight, TypeDef_Color.penScaleNumber, RadiusUnit, unitMin + (unitMax - unitMin) / 4 * (4 - i / 5))
            Else '长度较短的横格的写法。
                ' Minor ticks are 5 pixels long, shorter than the 8-pixel major ticks.
                e.DrawLine(ScaleBack_1, rectX_Yellow, rectTopY + barHeight, rectX_Yellow - 5 + 0, rectTopY + barHeight)
            End If
        Next

        ' The outline frame spans x+5 to x+17 and ends at SquareScaleHeight - SquareTop. The pointer bar
        ' in __DrawJpgSquareBar is placed to sit inside its 1 px border.
        ScaleRect = New Rectangle(rectX_Yellow + 5, rectTopY, 12, rectBottomY - SquareTop)        '画一个空心大朋友
        e.DrawRectangle(ScaleBack_1, ScaleRect)
        ' Only the pens created here are disposed. The brushes from TypeDef_Color are shared and
        ' left alone.
        ScaleBack_1.Dispose()
        Pen_Y.Dispose()

    End Sub

    '指针型竖方格
    Public Sub __DrawJpgSquareBar(e As Graphics, unitMin As Single, unitMax As Single, Dat As Single)
        e.SmoothingMode = SmoothingMode.AntiAlias
        Dim SquareTop As Byte = JPG_HEIGHT * SquareTopCnt
        Dim rectX_Yellow As Integer = SquareLength * xDatumCnt          '每个小方格的X坐标位置。
        Dim rectTopY As Integer = SquareTop                             '矩形表框的上界Y坐标
        ' One pixel above the outline frame's bottom edge, so the bar's foot does not paint over
        ' the frame border.
        Dim rectBottomY As Integer = SquareScaleHeight - SquareTop - 1      '矩形表框的下界Y坐标

        ' Passes the pairs (unitMax, rectTopY + 1) and (unitMin, rectBottomY), together with Dat,
        ' to proReckonA to get the bar's top edge. Int then truncates the result downward to a
        ' whole pixel.
        Dim PointY As Integer = Int(CommonModule.proReckonA(unitMax, rectTopY + 1, unitMin, rectBottomY, Dat))

        ' x + 6 with width 10 places the fill just inside the frame's left border at x + 5. The
        ' height is whatever remains from PointY down to rectBottomY. Only this red fill is drawn;
        ' the area above PointY is left as it already is on the surface.
        Dim drawRect As Rectangle = New Rectangle(rectX_Yellow + 6, PointY, 10, rectBottomY - PointY)
        e.FillRectangle(Brushes.Red, drawRect)
    End Sub ' DrawRectangle

    '平铺型指针，数字不滚动，但是有单位和格子。
    Public Sub __DrawUnitSquareRedleo(e As Graphics, unitMin As Single, unitMax As Single)

        '绘制表格上的数字。
        Dim rectX_Yellow As Integer = (imgBackSquare.Width - 1) / 2

        '起到画标记线的作用。
        For i As Integer = 0 To 4
            ' Five labels, i = 0..4. The positions come from proReckonA with the pairs (0, 0.872 *
            ' JPG_HEIGHT) and (4, 0.264 * JPG_HEIGHT), and the values from the pairs (0, unitMin)
            ' and (4, unitMax). Each text box is 20 pixels tall, centered on its position, and as
            ' wide as the left half of imgBackSquare.
            Dim barHeight As Integer = CommonModule.proReckonA(0, 0.872 * JPG_HEIGHT, 4, 0.264 * JPG_HEIGHT, i)
            Dim barNumber As Single = CommonModule.proReckonA(0, unitMin, 4, unitMax, i)
            '标尺的位置的数字。
            Dim sf As StringFormat = New StringFormat()
            sf.LineAlignment = StringAlignment.Center
            sf.Alignment = StringAlignment.Center
            ' Math.Round with no mode uses banker's rounding, so a label value of 2.5 prints as 2
            ' and 3.5 prints as 4.
            e.DrawString(Math.Round(barNumber, 0),
            font_Tab,
            brushStringRedleo,
            New Rectangle(0, barHeight - 10, rectX_Yellow, 20),
            sf)
            sf.Dispose()
        Next

    End Sub

    ''' <summary>
    ''' Redleo counterpart of __SquareBackGroup. It draws the ruler, the name and the value with its
    ''' unit in one pass. An unmatched name does not exit here: it falls back to range 20..50 with
    ''' the label "Other".
    ''' </summary>
    Public Sub __SquareBackGroupRedleo(g As Graphics, Obj As String)
        g.ResetTransform()                                              '1）初始化Grahpics类
        g.TranslateTransform(1, 0)

        Dim yMin, yMax As Double                                        '数字区域的下界。
        Dim RtNameStr, UnitStr As String                                '单位字符串

        Dim t1 = GetType(SquareBack)
        Dim Name = [Enum].GetName(GetType(SquareBack), SquareBack.ECT)  'ECT
        Dim v As SquareBack = SquareBack.ECT

        Select Case Obj         '以传进的名称作为筛选条件。
            Case SquareBack.ECT.ToString
                yMin = EctMin
                yMax = EctMax
                RtNameStr = "ECT"
                If FrmMain.ChkGwVoltage.Checked Then
                    ' Here UnitStr carries the formatted value and the unit together, so a single
                    ' text row shows both.
                    UnitStr = To4String(RT.vEct) & "V"
                Else
                    UnitStr = RT.GW.ToString & "℃"
                End If
            Case NameSquareBack(SquareBack.IAT)
                yMin = IatMin
                yMax = IatMax
                RtNameStr = "IAT"
                If FrmMain.ChkGwVoltage.Checked Then
                    UnitStr = To4String(RT.vIat) & "V"
                Else
                    UnitStr = RT.IAT.ToString & "℃"
                End If
            Case NameSquareBack(SquareBack.MAP)
                yMin = MapMin
                yMax = MapMax
                RtNameStr = "MAP"
                If FrmMain.ChkMapVoltage.Checked Then
                    UnitStr = To4String(RT.vMap) & "V"
                Else
                    UnitStr = RT.MAP.ToString & "KPa"
                End If
            Case NameSquareBack(SquareBack.IGN)
                yMin = IgnMinTab
                yMax = IgnMaxTab
                RtNameStr = "IGN"
                UnitStr = To4String(RT.IgnAngle) & "∠°"
            Case NameSquareBack(SquareBack.INJ)
                yMin = InjMinTab
                yMax = InjMaxTab
                RtNameStr = "INJ"
                UnitStr = To4String(RT.OilSum) & "ms"
            Case NameSquareBack(SquareBack.BT)
                yMin = BtMin
                yMax = BtMax
                RtNameStr = "Battery"
                UnitStr = To4String(RT.vBt) & "V"
            Case Else
                yMin = 20
                yMax = 50
                RtNameStr = "Other"
                UnitStr = "ms"
        End Select
        '绘制标尺，与给标尺涂色。
        __DrawUnitSquareRedleo(g, yMin, yMax)       '绘制方格指针表 的标尺。

        '绘制参数名称
        __DrawCenterStringRedleo(g, 0.045 * JPG_HEIGHT, SquareLength, RtNameStr)

        '绘制数值与单位
        __DrawCenterStringRedleo(g, 0.132 * JPG_HEIGHT, SquareLength, UnitStr)

    End Sub


    ''' <summary>
    ''' Draws the centered text under a round gauge, chosen by the PictureBox's Name. TPS gets three
    ''' rows and RPM two. Every other name is treated as the air-fuel ratio and gets two rows.
    ''' </summary>
    Public Sub __CircleRT_Redleo(g As Graphics, Obj As PictureBox)
        g.ResetTransform()                                              '1）初始化Grahpics类
        g.TranslateTransform(1, 0)

        Dim digitalStr_Out As String = ""                               '保存滚动数字
        Dim digitalStr_In As String = ""                               '保存滚动数字

        Select Case Obj.Name                                            '以传进的名称作为筛选条件。
            Case NameCircleRt(CircleRt.TPS)
                digitalStr_Out = Math.Round(RT.TpsCnt, 1) & "%"
                digitalStr_In = To4String(RT.vTps) & "V"
                ' The rows are spaced 0.072 * JPG_HEIGHT apart. The RPM and AFR rows at 1.272/2
                ' and 1.416/2, that is 0.636 and 0.708, keep the same spacing.
                __DrawCenterStringRedleo(g, JPG_HEIGHT * 0.6, Obj.Width, "TPS")
                __DrawCenterStringRedleo(g, JPG_HEIGHT * 0.672, Obj.Width, digitalStr_Out)
                __DrawCenterStringRedleo(g, JPG_HEIGHT * 0.744, Obj.Width, digitalStr_In)
            Case NameCircleRt(CircleRt.RPM)
                ' RT.RPM is assigned to a String directly, so it is shown without To4String
                ' formatting.
                digitalStr_Out = RT.RPM
                __DrawCenterStringRedleo(g, JPG_HEIGHT * 1.272 / 2, Obj.Width, "RPM")
                __DrawCenterStringRedleo(g, JPG_HEIGHT * 1.416 / 2, Obj.Width, digitalStr_Out)

            Case Else                                                   '除此之外，就是空燃比了。
                If FrmMain.ChkA_FVoltage.Checked Then
                    digitalStr_In = To4String(RT.vAFR) & "V"            '-----   用电压形式表示空燃比。
                Else
                    digitalStr_In = To4String(RT.AFR)                   '-----   用常规真实空燃比表示方式。
                End If

                ' The label depends on B_EX_O2S: False shows "OG AFR" and True shows "Refit AFR".
                ' The value row depends independently on ChkA_FVoltage.
                If B_EX_O2S = False Then
                    digitalStr_Out = ("OG AFR")
                Else
                    digitalStr_Out = ("Refit AFR")
                End If

                __DrawCenterStringRedleo(g, JPG_HEIGHT * 1.272 / 2, Obj.Width, digitalStr_Out)
                __DrawCenterStringRedleo(g, JPG_HEIGHT * 1.416 / 2, Obj.Width, digitalStr_In)

        End Select

    End Sub
End Module
