''' <summary>
''' Lays out the main form: it sizes and positions grids, group boxes, check boxes, toolbars and
''' labels from shared layout values such as myWidth, GroupBoxWidth, GrpStartTop, DGV_TOP and
''' DGV_HIGHT, with a different arrangement wherever __IsA15() is true. ____SetupAndInfo_Place first
''' derives GroupBoxWidth and InfoTop. It then places each group box through ____ResSetInfoGrp,
''' which stacks a box under the box passed as its upper neighbour and places that box's child
''' controls, so boxes must be placed top to bottom. proDgv sets a grid's position, height and
''' column widths, splitting the width evenly with __ColumnWidthReckon and giving the leftover to
''' column 0. Toolbar helpers line strips up just above DGV_TOP, a key filter limits text input to
''' numbers plus shortcut keys, and MatchFontSize picks the largest tab font whose five-digit sample
''' fits one column.
''' </summary>
Module Control_Place
    Public FrmMain_Reset_Over As Boolean = False
    Public FrmMain_Load_Over As Boolean = False
    Public FrmAfrRecord_Load_Over As Boolean = False
    Public FrmAfrPoor_Load_Over As Boolean = False
    ''' <summary>
    ''' Pixels taken off column 0 after proDgv has sized the other columns, leaving a margin inside
    ''' the grid's client width.
    ''' </summary>
    Public WidthPoorColumns0 As Byte = 3

#Region "Dgv"
    ''' <summary>
    ''' Returns without changes for .Dgv_No; every other grid gets wrap mode, font, left and width
    ''' from its parent, top from which grid it is, height from its row count, and finally column
    ''' and row sizes.
    ''' </summary>
    Public Sub proDgv(iDgv As DataGridView, iParent As Object)

        Dim nColumns As Integer, iStartTop As Integer
        Dim B As Integer
        Dim e As Integer
        With FrmMain

            If ObjName(iDgv) = ObjName(.Dgv_No) Then Exit Sub
            If iDgv.Name = Dgv_Four_Spare(1).Name Then
                B = 2
            End If

            iDgv.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            iDgv.Font = Font_Tab

            Dim iObj As Object
            ''---Width +??
            If IsNothing(iParent) = False Then
                iObj = iParent
                Select Case ObjName(iObj)
                    Case ObjName(Grp_Spare_Built_in), Grp_One_Spare.Name
                        iDgv.Left = 10
                        iDgv.Width = iParent.Width - 20

                    Case Else
                        iDgv.Left = 0
                        iDgv.Width = DgvWidth
                End Select
            Else
                iDgv.Width = DgvWidth
                iDgv.Left = 1
            End If

            ''--Height
            If __IsA15_Voltage(iDgv) Then
                iDgv.Top = DGV_HIGHT + 0

            Else
                Select Case ObjName(iDgv)
                    Case ObjName(.Dgv_Chg),
                    ObjName(Dgv_AutoShift(1)),
                    ObjName(Dgv_Four_Spare(1)),
                    ObjName(Dgv_One_Spare),
                    ObjName(Dgv_Spare_Built_in)
                        If __IsA15() Then
                            iDgv.Top = 0
                        Else
                            iDgv.Top = GrpStartTop
                        End If

                    Case Else
                        If __IsTransparentObj(iDgv) Then
                            iDgv.Top = 0
                        Else
                            iDgv.Top = DGV_TOP
                        End If
                End Select
            End If

            ' Height is one DGV_HIGHT per row plus one for the header plus 2 pixels: 5 rows at 20
            ' gives 20*6+2=122. Dgv_Tps_Option gets one row less to match its hidden second row,
            ' so it needs at least two rows.
            Select Case ObjName(iDgv)
                Case ObjName(.Dgv_Tps_Option)
                    iDgv.Height = DGV_HIGHT * iDgv.RowCount + 2
                    .Dgv_Tps_Option.Rows(1).Visible = False

                Case Else
                    iDgv.Height = DGV_HIGHT * (iDgv.RowCount + 1) + 2
            End Select

        End With

        ' On Dgv_AutoShift(1), column 1 is shown only when BLogin is 3; otherwise evenly sized
        ' columns start at index 2 and __ColumnWidthReckon divides over one column fewer.
        If ObjName(iDgv) = ObjName(Dgv_AutoShift(1)) Then
            If BLogin = 3 Then
                iDgv.Columns(1).Visible = True
                nColumns = 1
                B = __ColumnWidthReckon(iDgv, 0)
            Else
                iDgv.Columns(1).Visible = False
                nColumns = 2
                B = __ColumnWidthReckon(iDgv, 1)
            End If
        Else
            nColumns = 1
            B = __ColumnWidthReckon(iDgv, 0)
        End If

        ' Each column from nColumns on gets width B and e sums them; column 0 takes what is left.
        ' Example: 4 columns, client width 400, so B=100, columns 1-3 use 300 and column 0 gets
        ' 400-300-3=97.
        e = 0
        For i = nColumns To iDgv.ColumnCount - 1
            iDgv.Columns(i).Width = B
            e += B
        Next

        iDgv.Columns(0).Width = iDgv.ClientSize.Width - e - WidthPoorColumns0
        iDgv.ColumnHeadersHeight = DGV_HIGHT

        ' Each row is forced to DGV_HIGHT so the rows fill exactly the height computed above.
        For i = 0 To iDgv.RowCount - 1
            iDgv.Rows(i).Height = DGV_HIGHT
        Next

    End Sub
    ''' <summary>
    ''' Even share of the client width over ColumnCount minus iSub, with the divisor floored at 1 so
    ''' a grid without columns never divides by zero. Dgv_EctStrt_Add and Dgv_EX_ADJ divide by one
    ''' more, which leaves column 0 a double share: client 500 with 4 columns gives 500/5=100, and
    ''' proDgv then gives column 0 500-300-3=197.
    ''' </summary>
    Public Function __ColumnWidthReckon(iDgv As DataGridView, iSub As Integer) As Integer
        Dim nColunm As Integer = iDgv.ColumnCount - iSub
        If nColunm < 1 Then nColunm = 1

        With FrmMain
            Select Case ObjName(iDgv)

                Case ObjName(.Dgv_EctStrt_Add), ObjName(.Dgv_EX_ADJ)
                    nColunm += 1

            End Select
        End With

        Return Int(iDgv.ClientSize.Width / nColunm)

    End Function
#End Region

#Region "FormResize"
    ''' <summary>
    ''' GroupBoxWidth is half of myWidth less 60 when that half is above 600, less 10 when above 10,
    ''' else 2: myWidth 1400 gives 640, and myWidth 800 gives 390.
    ''' </summary>
    Public Sub ____SetupAndInfo_Place()
        Dim B As Integer

        B = myWidth / 2
        If B > 600 Then
            GroupBoxWidth = B - 60
        ElseIf B > 10 Then
            GroupBoxWidth = B - 10
        Else
            GroupBoxWidth = 2
        End If

        ' InfoTop is the height of one line of digits in Font_Tab; proGroupBoxHeight uses it as a
        ' line height.
        Using g As Graphics = FrmMain.CreateGraphics
            InfoTop = g.MeasureString("88888", Font_Tab).Height
        End Using

        With FrmMain
            ' Each call stacks a box under its iGrpUp, so GrpSetup comes before GrpAFR_Setup,
            ' which comes before the spare boxes and, on A15, GrpSoftSettings.
            ____ResSetInfoGrp(.GrpSetup, Nothing, Nothing, 3, True)

            ____ResSetInfoGrp(.GrpAFR_Setup, .GrpSetup, Nothing, 2, True)

            If __IsA15() Then
                ____ResSetInfoGrp(.GrpSoftSettings, .GrpAFR_Setup, Nothing, 3, True)
            Else
                ____ResSetInfoGrp(.GrpSoftSettings, Nothing, Nothing, 3, False)
            End If
            ____ResSetInfoGrp(Grp_Spare_Built_in, .GrpAFR_Setup, Dgv_Spare_Built_in, 0, True)
            ____ResSetInfoGrp(Grp_One_Spare, Grp_Spare_Built_in, Dgv_One_Spare, 0, True)

            ____ResSetInfoGrp(.GrpInfo, Nothing, Nothing, 3, False)

            ' This later call sets GrpInfo's final top: DGV_TOP on A15, under GrpSoftSettings
            ' otherwise. ____ResSetInfoGrp stretches its height down to boxes already placed
            ' above.
            If __IsA15() Then
                ____ResSetInfoGrp(.GrpInfo, Nothing, Nothing, 3, False)
            Else
                ____ResSetInfoGrp(.GrpInfo, .GrpSoftSettings, Nothing, 3, False)
            End If


            ' All four config boxes stack under the same box, GrpAutoShift on A15 or
            ' Grp_Four_Spare otherwise, so they share one top; iHeight 2 makes each
            ' GrpStartTop*3.5 tall.
            For i = 1 To 4
                If __IsA15() Then
                    ____ResSetInfoGrp(GrpFourConfig(i), GrpAutoShift, Nothing, 2, True)
                Else
                    ____ResSetInfoGrp(GrpFourConfig(i), Grp_Four_Spare, Nothing, 2, True)
                End If
            Next
        End With

    End Sub
    ''' <summary>
    ''' Rows are GrpStartTop apart, starting one GrpStartTop down below the caption, so row 2 lands
    ''' at 3*GrpStartTop. Any IsLeft text other than "Left" puts the control in the right half, 10
    ''' pixels past GroupBoxWidth/2.
    ''' </summary>
    Public Sub proPlaceChk(ByVal obj As Object, ByVal nTop As Single, ByVal IsLeft As String)

        obj.top = nTop * GrpStartTop + GrpStartTop
        If IsLeft = "Left" Then
            obj.left = 10
        Else
            obj.left = (GroupBoxWidth / 2) + 10
        End If

    End Sub
    ''' <summary>
    ''' Divides GrpFourConfig(1)'s width into sixths and centres the control on column nColumn:
    ''' width 600 gives 100-pixel steps, so column 2.5 centres at 250. rdoLimitIgn(1) is offset by
    ''' half of rdoLimitInj(1)'s width rather than its own. Top has no caption offset, unlike
    ''' proPlaceChk.
    ''' </summary>
    Public Sub proPlaceConfigChk(iObj As Object, nRow As Single, nColumn As Single)
        Dim nWidth As Integer = (GrpFourConfig(1).Width / 6)

        iObj.top = nRow * GrpStartTop
        If ObjName(iObj) = ObjName(rdoLimitIgn(1)) Then
            iObj.left = nColumn * nWidth - rdoLimitInj(1).Width / 2
        Else
            iObj.left = nColumn * nWidth - (iObj.width / 2)
        End If

    End Sub
    ''' <summary>
    ''' Two boxes of GroupBoxWidth share the client width with three equal gaps: client 1300 and
    ''' GroupBoxWidth 500 give gaps of 100, so the left box sits at 100 and the right box at
    ''' 200+500=700.
    ''' </summary>
    Public Sub proGroupBoxReset(iGrp As GroupBox, IsLeft As Boolean)
        Dim left As Integer

        iGrp.Width = GroupBoxWidth
        left = (FrmMain.ClientSize.Width - GroupBoxWidth * 2) / 3
        If IsLeft = True Then
            iGrp.Left = left
        Else
            iGrp.Left = left * 2 + GroupBoxWidth
        End If

    End Sub
    ''' <summary>
    ''' Sets the font, puts the box 5 pixels below iGrpUp's bottom or at DGV_TOP without one, then
    ''' sets width, left and height, and places the child controls of the boxes it recognises.
    ''' </summary>
    Public Sub ____ResSetInfoGrp(iGrp As GroupBox, iGrpUp As GroupBox, iDgv As DataGridView, iHeight As Integer, IsLeft As Boolean)
        Dim left As Integer

        With FrmMain

            iGrp.Font = Font_Tab
            If IsNothing(iGrpUp) Then
                iGrp.Top = DGV_TOP
            Else
                iGrp.Top = iGrpUp.Top + iGrpUp.Height + 5
            End If

            ' GrpFourConfig(1) spans the form width with a 2-pixel margin each side instead of
            ' using the two-column layout.
            If ObjName(iGrp) = ObjName(GrpFourConfig(1)) Then
                iGrp.Left = 2
                iGrp.Width = myWidth - 4
            Else
                left = (FrmMain.ClientSize.Width - GroupBoxWidth * 2) / 3
                iGrp.Width = GroupBoxWidth
                If IsLeft = True Then
                    iGrp.Left = left
                Else
                    iGrp.Left = left * 2 + GroupBoxWidth
                End If
            End If

            ' GrpInfo ignores iHeight. Its bottom is aligned with GrpSoftSettings on A15 or
            ' Grp_One_Spare otherwise, so that box must already have its final top and height.
            If iGrp.Name = FrmMain.GrpInfo.Name Then
                If __IsA15() Then
                    FrmMain.GrpInfo.Height = .GrpSoftSettings.Top + .GrpSoftSettings.Height - .GrpInfo.Top
                Else
                    FrmMain.GrpInfo.Height = Grp_One_Spare.Top + Grp_One_Spare.Height - .GrpInfo.Top
                End If
            Else
                ' A box holding a grid matches proDgv's rows-plus-header height plus 1.5
                ' GrpStartTop for caption and margin; otherwise it is iHeight rows of GrpStartTop
                ' plus 1.5. With GrpStartTop 20 and iHeight 3, that is 20*4.5=90.
                If IsNothing(iDgv) = False Then
                    iGrp.Height = DGV_HIGHT * (iDgv.RowCount + 1) + GrpStartTop * 1.5
                Else
                    iGrp.Height = GrpStartTop * (iHeight + 1.5)
                End If
            End If

            Select Case ObjName(iGrp)
                Case ObjName(.GrpSetup)
                    If __IsA15() Then
                        iGrp.BackColor = A15_HeadersBackcolor
                    End If

                    proPlaceChk(.ChkMaxPower, 0, "Right")
                    proPlaceChk(.chkSpare, 1, "Right")
                    proPlaceChk(.ChkPassword, 0, "Left")
                    proPlaceChk(.ChkOnlyAngle, 1, "Left")
                    proPlaceChk(.ChkNoMap, 2, "Left")

                Case ObjName(.GrpSoftSettings)
                    If __IsA15() Then
                        iGrp.BackColor = A15_HeadersBackcolor
                    End If

                    proPlaceChk(.ChkTpsVoltage, 0, "Left")
                    proPlaceChk(.ChkMapVoltage, 1, "Left")
                    proPlaceChk(.ChkGwVoltage, 2, "Left")

                    proPlaceChk(.ChkA_FVoltage, 0, "Right")
                    proPlaceChk(.Chk_Color, 1, "Right")
                    proPlaceChk(.Chk_TrueFalse, 2, "Right")

                Case ObjName(.GrpAFR_Setup)
                    If __IsA15() Then
                        iGrp.BackColor = A15_HeadersBackcolor
                    End If

                    proPlaceChk(.rdoOG, 0, "Right")
                    proPlaceChk(.rdoEx, 1, "Right")
                    ' The picture is two GrpStartTop tall, with its width scaled by the O2S_ON
                    ' image's aspect ratio. The label is centred on it vertically and starts 1
                    ' pixel inside its right edge.
                    .picOpenCloseAFR.Height = GrpStartTop * 2
                    .picOpenCloseAFR.Width = (GrpStartTop * 2 * My.Resources.O2S_ON.Width) / My.Resources.O2S_ON.Height
                    .picOpenCloseAFR.BackgroundImageLayout = ImageLayout.Zoom
                    .picOpenCloseAFR.Top = GrpStartTop * 1
                    .picOpenCloseAFR.Left = 10
                    .lblAfrControl.Top = .picOpenCloseAFR.Top + (.picOpenCloseAFR.Height / 2) - (.lblAfrControl.Height / 2)
                    .lblAfrControl.Left = .picOpenCloseAFR.Left + .picOpenCloseAFR.Width - 1

                Case ObjName(.GrpInfo)
                    If __IsA15() Then
                        iGrp.BackColor = A15_HeadersBackcolor
                    End If

                    __InfoNeedPassword_Place()

                    ' GrpInfo is split into nine rows. Items 1-3 use rows 1-3, items 4-6 use rows
                    ' 6-8, and items from 7 on use rows from 4 up (item 7 at row 4). Check boxes
                    ' always use the item index as the row.
                    Dim nInfoHeight As Integer = .GrpInfo.Height / 9
                    For i As Integer = 1 To N_INFO_LABEL
                        If i < 4 Then
                            ___InfoPlace(InfoTxt(i), i, nInfoHeight, "TXT")
                            ___InfoPlace(InfoLbl(i), i, nInfoHeight, "LBL")
                        ElseIf i < 7 Then
                            ___InfoPlace(InfoTxt(i), i + 2, nInfoHeight, "TXT")
                            ___InfoPlace(InfoLbl(i), i + 2, nInfoHeight, "LBL")
                        Else
                            ___InfoPlace(InfoTxt(i), i - 3, nInfoHeight, "TXT")
                            ___InfoPlace(InfoLbl(i), i - 3, nInfoHeight, "LBL")
                        End If
                        ___InfoPlace(InfoChk(i), i, nInfoHeight, "CHK")
                    Next

                Case ObjName(GrpFourConfig(1))
                    ' A15 puts both limit radios side by side on row 1.5 and the spare checks on
                    ' row 6. Otherwise the radios stack in column 1 and the checks sit on row 1.5
                    ' in columns 2-5.
                    For i = 1 To 4
                        If __IsA15() Then
                            proPlaceConfigChk(rdoLimitInj(i), 1.5, 2.5)
                            proPlaceConfigChk(rdoLimitIgn(i), 1.5, 3.5)

                            proPlaceConfigChk(chk_1Spare(i), 6, 2)
                            proPlaceConfigChk(chk_2Spare(i), 6, 3)
                            proPlaceConfigChk(chk_3Spare(i), 6, 4)
                            proPlaceConfigChk(chk_4Spare(i), 6, 5)
                        Else
                            proPlaceConfigChk(rdoLimitInj(i), 1, 1)
                            proPlaceConfigChk(rdoLimitIgn(i), 2, 1)

                            proPlaceConfigChk(chk_1Spare(i), 1.5, 2)
                            proPlaceConfigChk(chk_2Spare(i), 1.5, 3)
                            proPlaceConfigChk(chk_3Spare(i), 1.5, 4)
                            proPlaceConfigChk(chk_4Spare(i), 1.5, 5)
                        End If
                    Next

            End Select
        End With

    End Sub
#End Region

#Region "transformation"
    ''' <summary>
    ''' Enter clicks send, and control codes 5, 18 and 20 (Ctrl+E, Ctrl+R, Ctrl+T) click read,
    ''' read-all and send-all. Codes 22 and 3 (Ctrl+V, Ctrl+C) pass through. Otherwise only digits,
    ''' backspace (8) and one '.' get through; a '.' is blocked when sender.Text already holds one.
    ''' </summary>
    Public Sub proTxtOnlyNumber(e As KeyPressEventArgs, ByVal sender As Object)
        Dim Tep As String = e.KeyChar

        With FrmMain
            If e.KeyChar = vbCr Then
                .tspBtnSend.PerformClick()
            ElseIf AscW(e.KeyChar) = 5 Then
                .tspBtnRead.PerformClick()
            ElseIf AscW(e.KeyChar) = 18 Then
                .tspBtnReadAll.PerformClick()
            ElseIf AscW(e.KeyChar) = 20 Then
                .tspBtnSendAll.PerformClick()
            ElseIf AscW(e.KeyChar) = 22 Or AscW(e.KeyChar) = 3 Then
                e.Handled = False
            Else
                If Char.IsDigit(e.KeyChar) Or AscW(e.KeyChar) = 8 Or e.KeyChar = "." Then
                    If e.KeyChar = "." And InStr(sender.Text, ".") > 0 Then
                        e.Handled = True
                    Else
                        e.Handled = False
                    End If
                Else
                    e.Handled = True
                End If
            End If
        End With

    End Sub
#End Region

#Region "main form info about place"
    Public Sub proGrpInfoHeight()

    End Sub
    ''' <summary>
    ''' Gives the bottom edge of Obj plus a 10-pixel gap. Obj is late bound and must expose Top and
    ''' Height.
    ''' </summary>
    Public Function RetHeight(ByVal Obj) As Integer
        RetHeight = Obj.Top + Obj.Height + 10

    End Function
    ''' <summary>
    ''' Gives n lines of InfoTop plus 10, so ____SetupAndInfo_Place must have set InfoTop first.
    ''' </summary>
    Public Function proGroupBoxHeight(n As Integer) As Integer
        proGroupBoxHeight = InfoTop * n + 10

    End Function
#End Region

#Region "main form toolbar"
    ''' <summary>
    ''' Sums the widths of tspFunction items m through 10, so the strip needs at least 11 items; an
    ''' m above 10 gives 0.
    ''' </summary>
    Public Function ReadMyLeftA(m As Integer) As Integer
        ReadMyLeftA = 0
        With FrmMain
            For i = m To 10
                ReadMyLeftA += .tspFunction.Items(i).Width
            Next
        End With

    End Function
    ''' <summary>
    ''' Keeps a running width of items 0-10 and returns as soon as it passes myWidth-2; otherwise it
    ''' returns the total of all eleven.
    ''' </summary>
    Public Function ReadMyLeft() As Integer
        ReadMyLeft = 0
        With FrmMain
            For i As Integer = 0 To 10
                ReadMyLeft += .tspFunction.Items(i).Width
                If ReadMyLeft > myWidth - 2 Then
                    Return ReadMyLeft
                End If
            Next
        End With
    End Function
    Public Sub Place_TspAddSubB()


        With FrmMain
            ResFixedSize(.txtInput, 50, 33)
            ResFixedSize(.tspSub, CSng(.tspSub.Width), 33)
            ResFixedSize(.tspAdd, CSng(.tspAdd.Width), 33)
            ResFixedSize(.cboUnit, 50, 35)

            Dim j As Integer = 0, i As Integer, nCheck As Boolean = False, nB As Integer
            ' Mimics wrapping items 0-11 within myWidth-3. On overflow the running width restarts
            ' at the overflowing item's width and nCheck records the wrap, so j ends as the width
            ' used on the last row.
            For i = 0 To 11
                nB = .tspFunction.Items(i).Width
                j += .tspFunction.Items(i).Width
                If j > myWidth - 3 Then
                    j = nB
                    nCheck = True
                End If

            Next

            ' tspAddSub sits just above DGV_TOP, centred on myWidth, unless wrapped items reach
            ' within 5 pixels of that position; then it goes 5 pixels after them. With myWidth
            ' 1000 and a strip 200 wide, the centre is 400, and a last row of 450 moves it to 455.
            If __IsA15() = False Then
                With .tspAddSub
                    .AutoSize = True
                    .Top = DGV_TOP - .Height
                    i = (myWidth - .Width) / 2
                    If nCheck = False Then
                        .Left = i
                    Else
                        If j < i - 5 Then
                            .Left = i
                        Else
                            .Left = j + 5
                        End If
                    End If
                End With
            End If

        End With
    End Sub
    ''' <summary>
    ''' Right-aligns tspNumber just above the grids, then places picSecond and picFirst to its left.
    ''' picSecond must come first because picFirst's left is taken from it.
    ''' </summary>
    Public Sub Place_tspNumber()

        With FrmMain.tspNumber
            .Top = DGV_TOP - .Height
            .Left = FrmMain.ClientSize.Width - .Width
        End With

        With FrmMain
            __TwinComSetup(.picSecond)
            __TwinComSetup(.picFirst)
        End With
    End Sub
    ''' <summary>
    ''' Makes a 40-pixel square with its bottom at DGV_TOP, placed 10 pixels left of tspNumber for
    ''' picSecond, or else 10 pixels left of picSecond.
    ''' </summary>
    Public Sub __TwinComSetup(Obj As PictureBox)
        With Obj
            Dim nWidth As Integer = 40

            .Width = nWidth
            .Height = nWidth
            .BackColor = Color.Transparent
            .BackgroundImageLayout = ImageLayout.Zoom
            .Top = DGV_TOP - .Height - 0
            If Obj.Name = FrmMain.picSecond.Name Then
                .Left = FrmMain.tspNumber.Left - .Width - 10
            Else
                .Left = FrmMain.picSecond.Left - .Width - 10
            End If

        End With
    End Sub
    ''' <summary>
    ''' Stores i in iTwin and shows the Yes image on picFirst when i is 1; any other value shows it
    ''' on picSecond.
    ''' </summary>
    Public Sub __Twin(i As Integer)
        With FrmMain
            iTwin = i
            If i = 1 Then
                .picFirst.BackgroundImage = My.Resources.Twin1Yes
                .picSecond.BackgroundImage = My.Resources.Twin2No
            Else
                .picFirst.BackgroundImage = My.Resources.Twin1No
                .picSecond.BackgroundImage = My.Resources.Twin2Yes
            End If
        End With

    End Sub
    ''' <summary>
    ''' Centres tspAFR_Tab in the gap between tspAddSub's right edge and tspNumber's left edge, so
    ''' both must be placed first. Edges 600 and 1000 with width 100 give 600+200-50=750. Nothing
    ''' moves on A15.
    ''' </summary>
    Public Sub Place_tspAFR_Tab()
        If __IsA15() = False Then
            Dim i As Integer
            With FrmMain
                i = .tspAddSub.Left + .tspAddSub.Width
                With .tspAFR_Tab
                    .Top = DGV_TOP - .Height
                    .Left = i + (FrmMain.tspNumber.Left - i) / 2 - (.Width / 2)
                End With
            End With
        End If
    End Sub
#End Region

    ''' <summary>
    ''' The version text uses the first six characters of ReturnVersions(). On A15 the label,
    ''' Chk103K and __picCode_A15 stack downward under __picMenu_A15(10) on picBackLowest, each
    ''' aligned to the label's left. Otherwise the label is right-aligned and centred on tspMain,
    ''' lblLng sits left of menuLng, and Chk103K sits at picLogo's top-right over translucent black.
    ''' </summary>
    Public Sub proPlaceVer()
        With FrmMain
            If __IsA15() Then
                .lblVer.Parent = picBackLowest
                .lblVer.Text = String.Format("Ver {0}", Left(ReturnVersions(), 6))
                .lblVer.Left = __picMenu_A15(10).Left + (__picMenu_A15(10).Width - .lblVer.Width) / 2
                .lblVer.Top = __picMenu_A15(10).Top + __picMenu_A15(10).Height + 5

                Chk103K.ForeColor = Color.White
                Chk103K.BackColor = Color.Transparent
                Chk103K.AutoSize = True
                Chk103K.Parent = picBackLowest
                Chk103K.Left = .lblVer.Left
                Chk103K.Top = .lblVer.Top + .lblVer.Height

                __picCode_A15.Width = 100
                __picCode_A15.Height = 36
                __picCode_A15.BackgroundImage = My.Resources.textcsrc_A15
                __picCode_A15.Top = Chk103K.Top + Chk103K.Height
                __picCode_A15.Left = Chk103K.Left

            Else
                .lblVer.Parent = FrmMain
                .lblVer.Text = String.Format("Versions {0}", Left(ReturnVersions(), 6))
                .lblVer.Left = .ClientSize.Width - .lblVer.Width - 2
                .lblVer.Top = .tspMain.Top + .tspMain.Height / 2 - .lblVer.Height / 2
                .lblLng.Top = .MenuStrip.Top + .MenuStrip.Height / 2 - .lblLng.Height / 2
                .lblLng.Left = .MenuStrip.Width - .menuLng.Width - .lblLng.Width - 2
                .lblLng.BackColor = Color.Transparent

                Chk103K.Parent = picLogo
                Chk103K.AutoSize = True
                Chk103K.Left = picLogo.Width - Chk103K.Width
                Chk103K.BackColor = Color.FromArgb(102, Color.Black)
                Chk103K.ForeColor = Color.White
                Chk103K.Top = 0
            End If
        End With
    End Sub
    ''' <summary>
    ''' The label is hidden when s matches Customer.Name ignoring case and shown otherwise. Its text
    ''' is set either way, then it is repositioned from its current width.
    ''' </summary>
    Public Sub proPlaceGuest(s As String)
        With FrmMain

            If s.ToUpper = Customer.Name.ToUpper Then
                .lblEcuGuest.Visible = False
            Else
                .lblEcuGuest.Visible = True
            End If

            .lblEcuGuest.Text = s
            proPlaceGuestB()

        End With

    End Sub
    ''' <summary>
    ''' Puts lblEcuGuest on lblVer's row, 5 pixels to its left, so proPlaceVer must run first.
    ''' Label3 sits 100 pixels left of lblEcuGuest's left edge.
    ''' </summary>
    Public Sub proPlaceGuestB()
        With FrmMain
            .lblEcuGuest.Top = .lblVer.Top
            .lblEcuGuest.Left = .lblVer.Left - .lblEcuGuest.Width - 5

            .Label3.Top = .lblEcuGuest.Top
            .Label3.Left = .lblEcuGuest.Left - 100
            .Label3.BackColor = Color.Green
        End With

    End Sub

#Region "text column prefer"
    ''' <summary>
    ''' True when the five-digit sample in myFont is no wider than i pixels, measured on a Graphics
    ''' from the main form that is disposed afterwards.
    ''' </summary>
    Public Function MatchFontSize_B(myFont As Font, i As Integer) As Boolean
        Dim g As Graphics

        g = FrmMain.CreateGraphics
        Using g
            If g.MeasureString("88888", myFont).Width <= i - 0 Then
                Return True
            Else
                Return False
            End If
        End Using

    End Function
    ''' <summary>
    ''' Measures iString in myFont on the main form's graphics; the width is converted to Byte on
    ''' return.
    ''' </summary>
    Public Function __MyStringWidth(iString As String, myFont As Font) As Byte
        Dim g As Graphics

        g = FrmMain.CreateGraphics
        Using g
            Return g.MeasureString(iString, myFont).Width
        End Using

    End Function
    ''' <summary>
    ''' m is the even column share of the grid's client width. Fonts are tried from Font_Tab_16 down
    ''' to Font_Tab_1 and the first whose sample fits m wins, with Font_Tab_0 when none fits. Each
    ''' test creates its own Graphics, so a narrow grid can take up to 16 measurements.
    ''' </summary>
    Public Function MatchFontSize(Obj As DataGridView) As Font
        Dim m As Integer

        m = Int(Obj.ClientSize.Width / Obj.ColumnCount)

        If MatchFontSize_B(Font_Tab_16, m) Then
            Return Font_Tab_16
        ElseIf MatchFontSize_B(Font_Tab_15, m) Then
            Return Font_Tab_15
        ElseIf MatchFontSize_B(Font_Tab_14, m) Then
            Return Font_Tab_14
        ElseIf MatchFontSize_B(Font_Tab_13, m) Then
            Return Font_Tab_13
        ElseIf MatchFontSize_B(Font_Tab_12, m) Then
            Return Font_Tab_12
        ElseIf MatchFontSize_B(Font_Tab_11, m) Then
            Return Font_Tab_11
        ElseIf MatchFontSize_B(Font_Tab_10, m) Then
            Return Font_Tab_10
        ElseIf MatchFontSize_B(Font_Tab_9, m) Then
            Return Font_Tab_9
        ElseIf MatchFontSize_B(Font_Tab_8, m) Then
            Return Font_Tab_8
        ElseIf MatchFontSize_B(Font_Tab_7, m) Then
            Return Font_Tab_7
        ElseIf MatchFontSize_B(Font_Tab_6, m) Then
            Return Font_Tab_6
        ElseIf MatchFontSize_B(Font_Tab_5, m) Then
            Return Font_Tab_5
        ElseIf MatchFontSize_B(Font_Tab_4, m) Then
            Return Font_Tab_4
        ElseIf MatchFontSize_B(Font_Tab_3, m) Then
            Return Font_Tab_3
        ElseIf MatchFontSize_B(Font_Tab_2, m) Then
            Return Font_Tab_2
        ElseIf MatchFontSize_B(Font_Tab_1, m) Then
            Return Font_Tab_1
        Else
            Return Font_Tab_0
        End If
    End Function
#End Region

End Module
