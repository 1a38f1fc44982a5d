''' <summary>
''' Builds the main form's runtime control tree and wires up its event handlers. __PicAdd creates
''' the top-level picture boxes on FrmMain and fills picBackLowest with the dial panels, the square
''' panels and the real-time data labels, in an order the later steps depend on. The other __Add
''' routines create group boxes of grids, check boxes and radio buttons. Every control created here
''' is stored in shared module-level fields and arrays that other modules paint and read. The Name*
''' helpers turn enum values into control names.
''' </summary>
Module ____DrawAddControl
    ''' <summary>
    ''' Returns the enum member's name. Callers pass a loop Integer, which converts to the enum, so
    ''' an index with no named member gives its digits instead of a name.
    ''' </summary>
    Function NameSquareBack(ByVal test As ____DrawTypeDef.SquareBack) As String
        NameSquareBack = test.ToString
    End Function
    Function NameSquareRt(ByVal test As ____DrawTypeDef.SquareRt) As String
        NameSquareRt = test.ToString
    End Function
    Function NameSquareRtNo(ByVal test As ____DrawTypeDef.SquareRtNo) As String
        NameSquareRtNo = test.ToString
    End Function
    Function NameCircleBack(ByVal test As ____DrawTypeDef.CircleBack) As String
        NameCircleBack = test.ToString
    End Function
    Function NameCircleRt(ByVal iCircleRt As ____DrawTypeDef.CircleRt) As String
        NameCircleRt = iCircleRt.ToString
    End Function

    ''' <summary>
    ''' __AddSquareControl must run before __AddGrpRtDat, because it creates picRtDat, which
    ''' __AddGrpRtDat then fills with labels. Both circle and square containers need picBackLowest
    ''' to exist already. picRT_Block starts hidden.
    ''' </summary>
    Public Sub __PicAdd()
        picRT_Block = New PictureBox
        FrmMain.Controls.Add(picRT_Block)
        picRT_Block.Visible = False
        picBackLowest = New PictureBox
        FrmMain.Controls.Add(picBackLowest)
        TspDownJpg = New PictureBox
        FrmMain.Controls.Add(TspDownJpg)
        ' The called routines add their containers to picBackLowest themselves; the With only
        ' scopes the logo and back colour lines.
        With picBackLowest
            Call __AddCirCleControl()
            Call __AddSquareControl()
            Call __AddGrpRtDat()
            IS_picRT_SHOW = False

            picLogo = New PictureBox
            .Controls.Add(picLogo)
            ' Pins the logo at the top-left corner with height JPG_HEIGHT and leaves its width
            ' unchanged.
            Call ResPicturePlace(picLogo)
            .BackColor = Color.FromArgb(35, 35, 35)
        End With
    End Sub
    ''' <summary>
    ''' Creates four identical configuration groups at indices 1 to 4; index 0 of each array is not
    ''' touched here. Every radio and check box raises the same __AutoShift_Chk_Click handler, and
    ''' each name carries the group index as a suffix, e.g. chk_2Spare3 for group 3.
    ''' </summary>
    Public Sub __Add_FourConfig()
        For i = 1 To 4
            GrpFourConfig(i) = New GroupBox
            Call __Add_Control_Comm(GrpFourConfig(i), FrmMain, "GrpFourConfig" & i, "Configuration Selection", False)

            ' Both radio buttons share one group box, so WinForms keeps them mutually exclusive
            ' within each group; Limit No Inj starts selected.
            rdoLimitInj(i) = New RadioButton
            Call __Add_Control_Comm(rdoLimitInj(i), GrpFourConfig(i), "rdoLimitInj" & i, "Limit No Inj", True)
            rdoLimitInj(i).Checked = True
            rdoLimitIgn(i) = New RadioButton
            Call __Add_Control_Comm(rdoLimitIgn(i), GrpFourConfig(i), "rdoLimitIgn" & i, "Limit No Ign", True)
            chk_1Spare(i) = New CheckBox
            Call __Add_Control_Comm(chk_1Spare(i), GrpFourConfig(i), "chk_1Spare" & i, "Spare 1", True)
            chk_2Spare(i) = New CheckBox
            Call __Add_Control_Comm(chk_2Spare(i), GrpFourConfig(i), "chk_2Spare" & i, "Spare 2", True)
            chk_3Spare(i) = New CheckBox
            Call __Add_Control_Comm(chk_3Spare(i), GrpFourConfig(i), "chk_3Spare" & i, "Spare 3", True)
            chk_4Spare(i) = New CheckBox
            Call __Add_Control_Comm(chk_4Spare(i), GrpFourConfig(i), "chk_4Spare" & i, "Spare 4", True)
            lbl_Spare(i) = New Label
            Call __Add_Control_Comm(lbl_Spare(i), GrpFourConfig(i), "lbl_Spare" & i, "lbl_Spare 3", True)
            AddHandler rdoLimitInj(i).Click, AddressOf __AutoShift_Chk_Click
            AddHandler rdoLimitIgn(i).Click, AddressOf __AutoShift_Chk_Click
            AddHandler chk_1Spare(i).Click, AddressOf __AutoShift_Chk_Click
            AddHandler chk_2Spare(i).Click, AddressOf __AutoShift_Chk_Click
            AddHandler chk_3Spare(i).Click, AddressOf __AutoShift_Chk_Click
            AddHandler chk_4Spare(i).Click, AddressOf __AutoShift_Chk_Click

        Next i
    End Sub
    ''' <summary>
    ''' The parameters are Object, so the members are resolved late-bound at run time: any parent
    ''' with a Controls collection works, and a wrong member fails only when called. The control is
    ''' parented before it is named. AutoSize is only ever turned on, never reset to False.
    ''' </summary>
    Public Sub __Add_Control_Comm(ByVal iObj As Object, ByVal ObjParent As Object, ByVal iName As String, ByVal iText As String, ByVal IsAutoSize As Boolean)
        ObjParent.controls.add(iObj)
        iObj.name = iName
        iObj.text = iText
        If IsAutoSize Then iObj.AutoSize = True
    End Sub
    ''' <summary>
    ''' Four grids and two check boxes per index, 1 to 4, all sit in one group box. The check boxes
    ''' share the click handler used by the configuration groups.
    ''' </summary>
    Public Sub __Add_AutoShift()
        GrpAutoShift = New GroupBox : FrmMain.Controls.Add(GrpAutoShift)
        GrpAutoShift.Name = "GrpAutoShift" : GrpAutoShift.Text = "自动换档"
        For i = 1 To 4
            Dgv_AutoShift(i) = New DataGridView
            GrpAutoShift.Controls.Add(Dgv_AutoShift(i))
            Dgv_AutoShift(i).Name = "Dgv_AutoShift" & i

            AutoShift_ChkIgn(i) = New CheckBox
            GrpAutoShift.Controls.Add(AutoShift_ChkIgn(i))
            AddHandler AutoShift_ChkIgn(i).Click, AddressOf __AutoShift_Chk_Click
            AutoShift_ChkIgn(i).Text = "IGN degree" : AutoShift_ChkIgn(i).Name = "AutoShift_ChkIgn" & i
            AutoShift_ChkIgn(i).BackColor = Color.Transparent : AutoShift_ChkIgn(i).AutoSize = True

            AutoShift_ChkInj(i) = New CheckBox
            GrpAutoShift.Controls.Add(AutoShift_ChkInj(i))
            AddHandler AutoShift_ChkInj(i).Click, AddressOf __AutoShift_Chk_Click
            AutoShift_ChkInj(i).Name = "AutoShift_ChkInj" & i : AutoShift_ChkInj(i).Text = "INJ VE"
            AutoShift_ChkInj(i).BackColor = Color.Transparent : AutoShift_ChkInj(i).AutoSize = True
        Next
    End Sub
    ''' <summary>
    ''' Builds three separate spare group boxes: one holds four grids at indices 1 to 4, and the
    ''' other two hold a single grid each.
    ''' </summary>
    Public Sub __Add_Spare()
        Grp_Four_Spare = New GroupBox : FrmMain.Controls.Add(Grp_Four_Spare)
        Grp_Four_Spare.Name = "Grp_Four_Spare" : Grp_Four_Spare.Text = "备用"
        For i = 1 To 4
            Dgv_Four_Spare(i) = New DataGridView
            Grp_Four_Spare.Controls.Add(Dgv_Four_Spare(i))
            Dgv_Four_Spare(i).Name = "Dgv_Four_Spare" & i
            Dgv_Four_Spare(i).Visible = True
        Next

        Grp_Spare_Built_in = New GroupBox : FrmMain.Controls.Add(Grp_Spare_Built_in)
        Grp_Spare_Built_in.Name = "Grp_Spare_Built_in" : Grp_Spare_Built_in.Text = "备用"

        Dgv_Spare_Built_in = New DataGridView
        Grp_Spare_Built_in.Controls.Add(Dgv_Spare_Built_in)
        Dgv_Spare_Built_in.Name = "Dgv_Spare_Built_in" : Dgv_Spare_Built_in.Visible = True

        Grp_One_Spare = New GroupBox : FrmMain.Controls.Add(Grp_One_Spare)
        Grp_One_Spare.Name = "Grp_One_Spare" : Grp_One_Spare.Text = "备用"

        Dgv_One_Spare = New DataGridView
        Grp_One_Spare.Controls.Add(Dgv_One_Spare)
        Dgv_One_Spare.Name = "Dgv_One_Spare" : Dgv_One_Spare.Visible = True
    End Sub

    ''' <summary>
    ''' Depends on picRtDat from __AddSquareControl. Creates one summary label plus NumRT name/value
    ''' label pairs at indices 0 to NumRT-1, but leaves their placement to routines such as
    ''' __PlaceHowMuchRT. Labels that don't set their own colour or font take picRtDat's white fore
    ''' colour and font.
    ''' </summary>
    Public Sub __AddGrpRtDat()
        With picRtDat
            .ForeColor = Color.White : .Top = 0 : .Font = FontSize12
            NameSumRt = New Label
            .Controls.Add(NameSumRt)
            For i = 0 To NumRT - 1
                NameRT(i) = New Label
                .Controls.Add(NameRT(i))
                HowMuchRT(i) = New Label
                .Controls.Add(HowMuchRT(i))
            Next
        End With
    End Sub

    Sub ResPicturePlace(ByVal Obj As Object)
        Obj.Top = 0
        Obj.Left = 0
        Obj.Height = JPG_HEIGHT
    End Sub
    ''' <summary>
    ''' Splits the usable height (Height - 6) into eighths and starts row 0 at 1.5 slots. Each label
    ''' is raised by its own height so its bottom sits on the row line, then lowered by a 3 px half
    ''' margin. Example: Height 166, i = 1, iHeight 20 gives 2.5 * 160 / 8 - 20 + 3 = 33.
    ''' </summary>
    Sub __PlaceHowMuchRT(ByVal Obj As Label, ByVal i As Integer, ByVal iLeft As Integer, ByVal iHeight As Integer)
        Dim iMargin As Byte = 6
        Obj.Top = (i + 1.5) * (picRtDat.Height - iMargin) / 8 - iHeight + iMargin / 2
        Obj.Left = iLeft + 0
        Obj.TextAlign = ContentAlignment.MiddleLeft
        Obj.AutoSize = True : Obj.Visible = True
        Obj.BackColor = Color.Transparent
    End Sub
    ''' <summary>
    ''' Paint can fire while the form is still loading; these events are skipped until
    ''' FrmMain_Load_Over is set. The anti-alias mode applies only to this event's Graphics.
    ''' </summary>
    Private Sub picRtDat_Paint(sender As Object, e As PaintEventArgs)
        If Not FrmMain_Load_Over Then Exit Sub
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Call ____DrawRtDat.__picRT_Dat()
    End Sub
    ''' <summary>
    ''' Six square panels, indices 0 to 5, each nested three deep: Rt inside back, RtNo inside Rt.
    ''' Moving or hiding a back panel therefore carries its children. Only the back and Rt levels
    ''' get Paint handlers.
    ''' </summary>
    Sub __AddSquareControl()
        picAllBackSquare = New PictureBox
        picBackLowest.Controls.Add(picAllBackSquare)
        picRtDat = New PictureBox
        picAllBackSquare.Controls.Add(picRtDat)

        AddHandler picRtDat.Paint, AddressOf picRtDat_Paint
        For i = 0 To 5
            picSquareBack(i) = New PictureBox
            picAllBackSquare.Controls.Add(picSquareBack(i))

            picSquareRt(i) = New PictureBox
            picSquareBack(i).Controls.Add(picSquareRt(i))

            picSquareRtNo(i) = New PictureBox
            picSquareRt(i).Controls.Add(picSquareRtNo(i))

            picSquareBack(i).Name = NameSquareBack(i)
            picSquareRt(i).Name = NameSquareRt(i)
            picSquareRtNo(i).Name = NameSquareRtNo(i)

            AddHandler picSquareBack(i).Paint, AddressOf ____DrawPaint.__picSquareBack_Paint
            AddHandler picSquareRt(i).Paint, AddressOf ____DrawPaint.__picSquareRt_Paint
        Next
    End Sub
    ''' <summary>
    ''' __A15Add runs after picBackCircle exists and before the three dial panels are created. Each
    ''' of the dials 0 to 2 is a back panel holding an Rt panel, and both levels get their own paint
    ''' handler.
    ''' </summary>
    Sub __AddCirCleControl()
        picBackCircle = New PictureBox
        picBackLowest.Controls.Add(picBackCircle)

        Call ____A15_DrawAddControl.__A15Add()
        For i = 0 To 2
            picCircleBack(i) = New PictureBox
            picBackCircle.Controls.Add(picCircleBack(i))

            picCircleRt(i) = New PictureBox
            picCircleBack(i).Controls.Add(picCircleRt(i))

            picCircleBack(i).Name = NameCircleBack(i)
            picCircleRt(i).Name = NameCircleRt(i)

            AddHandler picCircleBack(i).Paint, AddressOf ____DrawPaint.picCircleBack_Paint
            AddHandler picCircleRt(i).Paint, AddressOf ____DrawPaint.picCircleRt_Paint
        Next

    End Sub

End Module
