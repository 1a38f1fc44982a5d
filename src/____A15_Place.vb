''' <summary>
''' Sizes and places parts of the A15 screen from the main form's width. __A15_Size_Reset derives
''' the scale factor iiBei and the number height, then picks a font for that height through
''' __FontRtA15. __FontRtA15 tries sizes on the form's test label through MatchFontSize_A15. The
''' placement routines reparent and position labels, tool strips and check boxes against their
''' containers or the function buttons. A15_FunBtn must therefore hold placed boxes before
''' __A15_tspAddSub_AFR_Place runs.
''' </summary>
Module ____A15_Place
    'A15的重置尺寸
    Public Sub __A15_Size_Reset()
        ' The factor shrinks as the width grows. At a width of 1908 it is 2.35, which gives a
        ' JPG_HEIGHT of 888/2.35, about 378, and a number height of 60/2.35, about 25.
        ____DrawReset.iiBei = 1908 / myWidth * 2.35

        Dim HZ_CircleRtWidth As Integer = ____DrawReset.iiBei * 350
        '正方形与滑块的中心宽度(保持的宽度)

        ____DrawReset.JPG_HEIGHT = 888 / ____DrawReset.iiBei
        '主图的总高度，则可以算出内容区域的高 + 底部功能区的高

        sCircleRtHeight = 60 / ____DrawReset.iiBei
        '取数字的高度
        TypeDef_Font.FontCircleRT = __FontRtA15(sCircleRtHeight)

    End Sub

    Public Function __FontRtA15(iHeight As Integer) As Font
        Dim iFont As Font

        ' Sizes are tried from largest to smallest, so the first size that fits is the biggest
        ' one. If none from 20 down to 8 passes, a 7-point font is returned.
        For I = 20 To 8 Step -1
            iFont = New Font("Microsoft YaHei UI", I, FontStyle.Regular)
            If MatchFontSize_A15(iFont, 0, iHeight:=iHeight) Then Return iFont
        Next I

        Return New Font("Microsoft YaHei UI", 7, FontStyle.Regular)
    End Function

    Public Function MatchFontSize_A15(iFont As Font, iWidth As Integer, iHeight As Integer) As Boolean
        Dim S As SizeF
        Using g As Graphics = FrmMain.CreateGraphics
            S = g.MeasureString("88888", iFont)
        End Using

        Dim lblHeight, lblWidth As Integer
        With FrmMain.lblFontTest
            .Font = iFont
            lblHeight = .ClientSize.Height
            lblWidth = .ClientSize.Width
        End With

        ' A zero argument skips its check. With iHeight 25, a font passes when the label's client
        ' height is at most 30 (25 × 1.2). The test label keeps the last font tried.
        If iWidth Then If lblWidth <= iWidth * 1.1 Then Return True
        If iHeight Then If lblHeight <= iHeight * 1.2 Then Return True
        Return False
    End Function

    Public Sub __A15_Place_lbl_CenterA(lbl As Label, iDgv As Object)
        __A15_SetTabFont(lbl)
        ' AutoSize is set before Width and Height are read, so the centering uses the size of the
        ' label's text.
        lbl.AutoSize = True
        lbl.BackColor = Color.Transparent

        ' iDgv is late-bound Object, so any container with a width works. For example, a width of
        ' 200 and a label of 60 give a Left of 70.
        lbl.Left = iDgv.width / 2 - (lbl.Width / 2)

        ' Bottom-aligns the label to DGV_HIGHT.
        lbl.Top = DGV_HIGHT - lbl.Height - 0
    End Sub

    Public Sub __A15_SetTabFont(iObj As Object)
        iObj.Font = TypeDef_Font.Font_Tab
        iObj.ForeColor = Color.White
    End Sub

    Public Sub __A15_Place_lbl_Center()
        With FrmMain
            __A15_Place_lbl_CenterA(____AddControls.A15_lbl_vAFR, .GrpVAFR)
            __A15_Place_lbl_CenterA(____AddControls.A15_lbl_vEct, .GrpVEct)
            __A15_Place_lbl_CenterA(____AddControls.A15_lbl_vIat, .GrpVIat)
            __A15_Place_lbl_CenterA(____AddControls.A15_lbl_vMap, .GrpVMap)

            __A15_Place_lbl_CenterA(____AddControls.A15_lbl_AutoClutch, GrpAutoShift)

            __A15_Place_lbl_CenterA(____AddControls.A15_lbl_Back, Grp_Four_Spare)

            For I = 1 To 4
                __A15_Place_lbl_CenterA(lbl_Spare(I), GrpFourConfig(I))
            Next I

        End With
    End Sub

    Public Sub __A15_tspAddSub_AFR_Place()
        With FrmMain
            .tspAddSub.Parent = ____DrawTypeDef.picBackLowest
            '往上移动，盖在A15A层上面 

            .tspAFR_Tab.Parent = ____DrawTypeDef.picBackLowest


            ' AutoSize comes before the Height reads below, so both strips sit 2 px above the
            ' first function button.
            .tspAddSub.AutoSize = True

            .tspAddSub.Top = A15_FunBtn(0).Top - .tspAddSub.Height - 2
            .tspAddSub.Left = (TypeDefModule.myWidth - .tspAddSub.Width) / 2

            .tspAFR_Tab.Top = A15_FunBtn(0).Top - .tspAFR_Tab.Height - 2
            ' Index 4 is EnumFunBtn_A15.AFR, so the AFR strip is centered over that button.
            .tspAFR_Tab.Left = A15_FunBtn(4).Left + (A15_FunBtn(4).Width - .tspAFR_Tab.Width) / 2

        End With
    End Sub

    '显示隐藏数字框
    Public Sub __A15_Number_Show(IsShow As Boolean)
        For I = 0 To 3
            If IsShow = False Then proUnShow(A15_Number(I))
            If IsShow = True Then proShow(A15_Number(I))
        Next I
    End Sub

    Public Sub __PlaceExAdj_TpsOrRpm()
        With FrmMain
            .chkExAdjTPS.Parent = TypeDef_ControlsName.TspDownJpg
            .chkExAdjRPM.Parent = TypeDef_ControlsName.TspDownJpg

            .chkExAdjRPM.BackColor = Color.Transparent
            .chkExAdjRPM.ForeColor = Color.White
            .chkExAdjTPS.BackColor = Color.Transparent
            .chkExAdjTPS.ForeColor = Color.White

            ' Both boxes are bottom-aligned to TspDownJpg. RPM's Left must be set before TPS's,
            ' because TPS is placed relative to it.
            .chkExAdjTPS.Top = TspDownJpg.Height - .chkExAdjTPS.Height + 0
            .chkExAdjRPM.Top = .chkExAdjTPS.Top

            ' RPM is right aligned with a 10 px margin, and TPS is placed to its left using its own
            ' width plus 10 px.
            .chkExAdjRPM.Left = TspDownJpg.Width - .chkExAdjRPM.Width - 10
            .chkExAdjTPS.Left = .chkExAdjRPM.Left - .chkExAdjTPS.Width - 10
        End With
    End Sub

End Module
