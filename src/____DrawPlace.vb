''' <summary>
''' Lays out the main window's gauge strip: a background band, a live-data text panel, three
''' circular gauges, six square gauges and a logo, all sized from JPG_HEIGHT, SquareLength and
''' myWidth. __DrawPlaceReset runs __DrawPlaceCom first to set shared sizes such as picRtDat's 93 px
''' width, picAllBackSquare's width and picBackCircle's width. It then runs one skin-specific
''' layout, and that layout positions controls from those sizes. The Evvirio layout puts circles on
''' the right and the logo on the left, while the generic layout runs left to right: circles, then
''' squares, then the data panel, then the logo. The smaller helpers place single PictureBoxes, swap
''' Evvirio gauge faces and toggle the visibility of data rows.
''' </summary>
Module ____DrawPlace
    Public B_REFRESH_CIRCLE As Boolean = False

    ''' <summary>
    ''' The order matters: the skin layouts read widths that __DrawPlaceCom sets, and the Evvirio
    ''' background merge needs picAllBackSquare.Width to be set already.
    ''' </summary>
    Sub __DrawPlaceReset()

        Call __DrawPlaceCom()

        If __IsEvvirio() Then
            Call __DrawPlaceEvvirio()
        Else
            Call __DrawPlaceGeneric()
        End If

        ' The Evvirio layout refreshes its circles itself, so a refresh is only needed here for
        ' A15.
        If __IsA15() Then
            Call ___UpdateCircle()
        End If

    End Sub

    Sub __SquareBackPlace(ByVal Obj As PictureBox, ByVal iLeft As Integer, ByVal iImg As System.Drawing.Image)
        With Obj
            .Top = 0
            ' In the Evvirio skin, squares are shifted right by picRtDat's width while the
            ' live-data panel is shown. That matches the extra 93 added to picAllBackSquare's
            ' width in ___picAllBackSquareCom.
            If __IsEvvirio() = True Then
                If IS_picRT_SHOW = True Then
                    .Left = iLeft + picRtDat.Width
                Else
                    .Left = iLeft
                End If
                .Width = SquareLength
            Else
                .Left = iLeft + 1
                .Width = SquareLength
                .BackColor = Color.Transparent
            End If
            .Height = JPG_HEIGHT
            ' A null image gives a solid Customer.PicBackColor square. The generic layout always
            ' passes Nothing, so its Transparent setting above is overwritten here.
            If Not IsNothing(iImg) Then
                .BackColor = Color.Transparent
                .BackgroundImage = iImg
            Else
                .BackColor = Customer.PicBackColor
            End If
            .BackgroundImageLayout = ImageLayout.Zoom
        End With
    End Sub


    Sub __picSquareRtNoPlace(ByVal Obj As PictureBox, ByVal iLeft As Integer, ByVal iImg As System.Drawing.Image)
        With Obj
            .Top = 0
            .Left = 0
            .Width = SquareLength
            .Height = JPG_HEIGHT
            .BackColor = Color.Transparent
            ' When iImg is Nothing the box's current Image is kept rather than cleared.
            If Not IsNothing(iImg) Then .Image = iImg
        End With
    End Sub

    Sub __picSquareRtPlace(ByVal Obj As PictureBox)
        With Obj
            .Top = 0
            .Left = 0
            .Width = SquareLength + 0
            .Height = JPG_HEIGHT
            .BackColor = Color.Transparent
        End With
    End Sub


    Sub __SquarePlaceDD(ByVal Obj As PictureBox)
        With Obj
            .Top = 0
            .Left = 0
            .Width = SquareLength
            .Height = JPG_HEIGHT
            .BackColor = Color.Green
        End With
    End Sub

    Sub __CirclePlace(ByVal Obj As PictureBox)
        With Obj
            .Top = 0
            .Left = 0
            .Width = JPG_HEIGHT
            .Height = JPG_HEIGHT
            .BackColor = Color.Transparent
        End With
    End Sub

    Sub __CircleBackPlace(ByVal Obj As PictureBox, ByVal iLeft As Integer, ByVal iPic As System.Drawing.Image)
        With Obj
            .Top = 0
            ' Circles are placed JPG_HEIGHT apart, plus a 2 px offset. Callers pass 0, JPG_HEIGHT
            ' and 2*JPG_HEIGHT, so with JPG_HEIGHT = 100 the lefts are 2, 102 and 202.
            .Left = iLeft + 2
            .Width = JPG_HEIGHT
            .Height = JPG_HEIGHT
            .BackColor = Color.Transparent
            .Image = iPic
        End With
    End Sub
    Sub __CircleBackPlaceCom(ByVal Obj As PictureBox, ByVal iLeft As Integer)
        With Obj
            .Top = 0
            .Left = iLeft + 2
            .Width = JPG_HEIGHT
            .Height = JPG_HEIGHT
            .BackColor = Color.Transparent
            ' Only the geometry changes here and no image is assigned, so the box is repainted at
            ' once with its new bounds.
            .Refresh()
        End With
    End Sub


#Region "其他区域"
    Sub __DrawPlaceGeneric()
        Dim i As Integer

        With picBackCircle
            .Left = 0
            .BackColor = Color.Transparent
        End With

        If __IsA15() Then
            ' A15 needs a square pointer bitmap of CircleLength on each side. Evvirio instead
            ' builds its pointer from JPG_HEIGHT.
            imgPointer = New Bitmap(My.Resources.A15Pointer, CircleLength, CircleLength)
        End If


        Call __CircleBackPlaceCom(picCircleBack(0), 0 * (JPG_HEIGHT + 0))
        Call __CircleBackPlaceCom(picCircleBack(1), 1 * (JPG_HEIGHT + 0))
        Call __CircleBackPlaceCom(picCircleBack(2), 2 * (JPG_HEIGHT + 0))

        Call __CirclePlace(picCircleRt(0))
        Call __CirclePlace(picCircleRt(1))
        Call __CirclePlace(picCircleRt(2))

        With picAllBackSquare
            ' The squares' container starts right where the circle panel ends, since the generic
            ' circles sit at Left 0.
            .Left = picBackCircle.Left + picBackCircle.Width
            .BackColor = Customer.PicBackColor
        End With

        For i = 0 To 5
            ' Squares step by SquareLength - 3, so neighbours overlap by 3 px. With SquareLength =
            ' 60, the lefts are 1, 58, 115 after the +1 in __SquareBackPlace.
            Call __SquareBackPlace(picSquareBack(i), i * (SquareLength - 3), Nothing)
            Call __picSquareRtPlace(picSquareRt(i))
            Call __picSquareRtNoPlace(picSquareRtNo(i), i * SquareLength, Nothing)
        Next

        ''''以下仅通用模式
        With picRtDat
            ' The live-data panel follows the sixth square with a 2 px gap. Only the generic
            ' layout does this; Evvirio pins it to 0.
            .Left = picSquareBack(5).Left + picSquareBack(5).Width + 2
        End With

        With picLogo
            Dim iWidth As Integer
            Dim iLeft As Integer
            If __IsA15() Then
                .Top = 0
                .Height = A15_SquareBack(0).Top
                iWidth = __picMenu_A15(10).Left - __picMenu_A15(9).Left - __picMenu_A15(9).Width
                .Width = iWidth
                .Left = __picMenu_A15(9).Left + __picMenu_A15(9).Width
                .BackColor = Color.Transparent
                .BackgroundImage = My.Resources.Brand_MB_Performance
                .BackgroundImageLayout = ImageLayout.Zoom
                .Visible = True
            Else
                .Top = 0
                .Height = JPG_HEIGHT
                ' The logo gets whatever width is left to the right of the squares. If that is
                ' under 20 px, the Return leaves picLogo with its earlier size and image.
                iWidth = myWidth - (picAllBackSquare.Left + picAllBackSquare.Width)
                If iWidth < 20 Then Return
                Dim iTmp As Image = ___picScaleZoom(picLogoImg, iWidth, JPG_HEIGHT)
                .Width = iTmp.Width
                ' The logo is right-aligned to the window using the scaled image's actual width,
                ' which may be narrower than iWidth.
                .Left = myWidth - .Width
                .BackgroundImage = iTmp
            End If
        End With


    End Sub

#End Region


#Region "红狮头中区域"


    Sub __DrawPlaceEvvirio()
        '下方方框和背景
        Call ___picAllBackSquareEvvirio()

        With picBackCircle
            ' picBackCircle is right-aligned with a 4 px margin, and the squares sit 1 px to its
            ' left. With myWidth = 1000, a circle width of 300 and a square width of 365, the
            ' circle's Left is 696 and the squares' Left is 330.
            .Left = myWidth - picBackCircle.Width - 4
        End With

        With picAllBackSquare
            .Left = picBackCircle.Left - picAllBackSquare.Width - 1
        End With

        ' The data panel is pinned to the container's left edge here. __SquareBackPlace shifts the
        ' squares right by its width to make room.
        picRtDat.Left = 0

        ''得到一个保证大小一样的照片
        imgPointer = ___picZoom_JPG_HEIGHT(My.Resources.EvvirioImgPointer)


        '背景圆形
        Call __CircleBackPlace(picCircleBack(0), 0 * JPG_HEIGHT, ___picZoom_JPG_HEIGHT(My.Resources.EvvirioImgRPM))
        Call __CircleBackAfr()
        Call __CircleBackTps()

        Call __CirclePlace(picCircleRt(1))
        Call __CirclePlace(picCircleRt(0))
        Call __CirclePlace(picCircleRt(2))

        ' The circle faces are assigned just above, so the circles are redrawn over them in the
        ' same pass.
        Call ___UpdateCircle()

        Dim i As Integer
        For i = 0 To 5
            Call __SquareBackPlace(picSquareBack(i), i * SquareLength, imgBackSquare)
            Call __picSquareRtPlace(picSquareRt(i))
            Call __picSquareRtNoPlace(picSquareRtNo(i), i * SquareLength, imgBackSquareNo)
        Next

        With picLogo
            Dim iTmp As Integer
            ' The logo fills the gap left of both panels. With the numbers above, its width is
            ' 1000 - 300 - 365 = 335.
            iTmp = myWidth - picBackCircle.Width - picAllBackSquare.Width
            .Width = iTmp
            .Left = 0
            .Top = 0
            .Left = 0
            .Height = JPG_HEIGHT
            .BackgroundImageLayout = ImageLayout.Zoom
            .BackgroundImage = picLogoImg
        End With

        ' This shows the width next to two derived sizes. For example, myWidth = 1000 gives
        ' "1000*132*52", since (900*0.44)/3 = 132 and Int((900*0.35)/6) = Int(52.5) = 52.
        FrmMain.Label3.Text = myWidth & "*" & Int(((myWidth - 100) * 0.44) / 3) & "*" & Int(((myWidth - 100) * 0.35) / 6)
    End Sub

    Sub __SquareRtNoSize()
        ' Each bar's height comes from proReckonA. It gets the channel's min and max, paired with
        ' 0.872*JPG_HEIGHT and 0.264*JPG_HEIGHT, plus the current value; with JPG_HEIGHT = 100
        ' those heights are 87.2 and 26.4.
        picSquareRtNo(0).Height = proReckonA(EctMin, 0.872 * JPG_HEIGHT, EctMax, 0.264 * JPG_HEIGHT, RT.GW)
        picSquareRtNo(1).Height = proReckonA(IatMin, 0.872 * JPG_HEIGHT, IatMax, 0.264 * JPG_HEIGHT, RT.IAT)
        picSquareRtNo(2).Height = proReckonA(MapMin, 0.872 * JPG_HEIGHT, MapMax, 0.264 * JPG_HEIGHT, RT.MAP)
        picSquareRtNo(3).Height = proReckonA(IgnMinTab, 0.872 * JPG_HEIGHT, IgnMaxTab, 0.264 * JPG_HEIGHT, RT.IgnAngle)
        picSquareRtNo(4).Height = proReckonA(InjMinTab, 0.872 * JPG_HEIGHT, InjMaxTab, 0.264 * JPG_HEIGHT, RT.OilSum)
        picSquareRtNo(5).Height = proReckonA(BtMin, 0.872 * JPG_HEIGHT, BtMax, 0.264 * JPG_HEIGHT, RT.vBt)
    End Sub

    Sub __PlaceSquareRtA15(ByVal iObj As PictureBox, ByVal SumWidth As Single, ByVal iWitdh As Single)
        iObj.Width = iWitdh
        ' The box is right-aligned to SumWidth. For example, SumWidth 300 and width 50 give Left
        ' 250.
        iObj.Left = SumWidth - iWitdh
        iObj.BackColor = Color.Red
    End Sub
    Sub __CircleBackTps()
        ' Outside the Evvirio skin this does nothing, so call it again after B_IDLE changes.
        If Not __IsEvvirio() Then Return
        If B_IDLE Then
            ' B_IDLE True shows the TPS face and False shows the idle face.
            Call __CircleBackPlace(picCircleBack(1), 1 * JPG_HEIGHT, ___picZoom_JPG_HEIGHT(My.Resources.EvvirioImgTPS))
        Else
            Call __CircleBackPlace(picCircleBack(1), 1 * JPG_HEIGHT, ___picZoom_JPG_HEIGHT(My.Resources.EvvirioImgIdleimg))
        End If
    End Sub
    Sub __CircleBackAfr()
        If Not __IsEvvirio() Then Return
        ' Outside the Evvirio skin this does nothing, so call it again after B_EX_O2S changes to
        ' swap the gauge face.
        If B_EX_O2S Then
            Call __CircleBackPlace(picCircleBack(2), 2 * JPG_HEIGHT, ___picZoom_JPG_HEIGHT(My.Resources.EvvirioImgAFR_Ex))
        Else
            Call __CircleBackPlace(picCircleBack(2), 2 * JPG_HEIGHT, ___picZoom_JPG_HEIGHT(My.Resources.EvvirioImgAFR))
        End If
    End Sub
#End Region

#Region "其他子函数"
    Sub proShowRtRows4To6(ByVal i As Boolean)
        Dim k As Integer
        ' Rows 0–3 are always made visible, and only rows 4–6 follow the flag.
        For k = 0 To 3
            NameRT(k).Visible = True
            HowMuchRT(k).Visible = True
        Next
        NameRT(4).Visible = i
        HowMuchRT(4).Visible = i
        NameRT(5).Visible = i
        HowMuchRT(5).Visible = i
        NameRT(6).Visible = i
        HowMuchRT(6).Visible = i
    End Sub

#End Region

    ''' <summary>
    ''' 这是右边的所有的可以竖起来的背景
    ''' </summary>
    Sub ___picAllBackSquareCom()
        With picAllBackSquare
            .Top = 0
            .Height = JPG_HEIGHT
            If __IsEvvirio() Then
                If Not IS_picRT_SHOW Then
                    ' For Evvirio the widths are Square_Width + 5 without the data panel and + 98
                    ' with it. For generic they are Square_Width - 15 and + 78, so Square_Width =
                    ' 360 gives 365/458 or 345/438.
                    .Width = Square_Width + 5
                Else
                    .Width = Square_Width + 93 + 5
                End If
            Else
                If Not IS_picRT_SHOW Then
                    .Width = Square_Width - 15
                Else
                    .Width = Square_Width + 93 - 15
                End If
            End If
            .BackColor = Color.Transparent
        End With
    End Sub


    Sub ___picAllBackSquareEvvirio()
        ' The three background pieces are scaled by JPG_HEIGHT/202, keeping their proportions. For
        ' example, JPG_HEIGHT = 101 halves each piece.
        Dim d1 As Double = JPG_HEIGHT / 202
        Dim I1 As Image = New Bitmap(My.Resources.EvvirioImgSquareBackLeft, CInt(My.Resources.EvvirioImgSquareBackLeft.Width * d1), CInt(My.Resources.EvvirioImgSquareBackLeft.Height * d1))
        Dim I2 As Image = New Bitmap(My.Resources.EvvirioImgSquareBackMid, CInt(My.Resources.EvvirioImgSquareBackMid.Width * d1), CInt(My.Resources.EvvirioImgSquareBackMid.Height * d1))
        Dim I3 As Image = New Bitmap(My.Resources.EvvirioImgSquareBackRight, CInt(My.Resources.EvvirioImgSquareBackRight.Width * d1), CInt(My.Resources.EvvirioImgSquareBackRight.Height * d1))

        picAllBackSquare.Image = imgMerge.MergeImages(I1, I2, I3, picAllBackSquare.Width)
        ' The pieces are disposed once the merged image has been assigned, so only the merged
        ' image stays on picAllBackSquare.
        I1.Dispose() : I2.Dispose() : I3.Dispose()

    End Sub

    ''' 某一版本的显示区域优化，仅供参考
    Sub __DrawPlaceCom()

        With picBackLowest
            .Left = 1
            If __IsA15() Then
                .Top = 0
            Else
                ' Outside A15 the band starts just below the main toolstrip, while A15 starts it
                ' at 0.
                .Top = FrmMain.tspMain.Top + FrmMain.tspMain.Height
            End If

            .Height = JPG_HEIGHT
            ' With Left 1 and Width myWidth - 2, the band leaves a 1 px margin on each side.
            .Width = myWidth - 2
            If __IsEvvirio() Then
                .BackgroundImage = Customer.picBackImg
                .BackColor = Color.Transparent
            ElseIf __IsA15() Then
                .BackColor = System.Drawing.Color.FromArgb(35, 35, 35)
            Else
                .BackColor = Customer.PicBackColor
            End If

        End With


        With picRtDat
            .Top = picTop
            .Font = FontSize12
            .Width = 93
            .Height = JPG_HEIGHT
            .BackColor = Color.Transparent

            Dim g As Graphics = FrmMain.CreateGraphics
            Dim size As SizeF = g.MeasureString("8888", .Font)
            ' The Graphics object from CreateGraphics is needed only to measure the text, so it is
            ' disposed right away.
            g.Dispose()
            ' Values start at 93 minus the width of "8888", so a four-digit value just fits the
            ' panel's 93 px. Assigning a Single to an Integer rounds it.
            Dim iTmp As Integer = 93 - size.Width
            '支出这是显示的可以有多宽，字体也只支持小字体（包括第一个字体）
            Dim iTop As Integer = size.Height / 2
            ' The header uses index -1, and the loop below places each row's name at x = 2 and its
            ' value at x = iTmp.
            Call __PlaceHowMuchRT(NameSumRt, -1, 2, iTop)


            Dim i As Integer
            For i = 0 To NumRT - 1
                Call __PlaceHowMuchRT(NameRT(i), i, 2, iTop)
                Call __PlaceHowMuchRT(HowMuchRT(i), i, iTmp, iTop)
            Next
        End With

        ' This runs before the skin layouts because they read picAllBackSquare.Width, and the
        ' Evvirio background merge is sized to that width.
        Call ___picAllBackSquareCom()
        With picBackCircle
            .Top = picTop
            .Width = Circle_Width
            .Height = JPG_HEIGHT
        End With

        With picLogo
            .Top = picTop
            .BackgroundImageLayout = ImageLayout.Zoom
        End With
    End Sub


End Module
