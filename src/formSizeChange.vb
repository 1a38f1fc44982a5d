''' <summary>
''' Re-lays out the main form's toolstrips, group boxes and data grids after the window size
''' changes. proChangeSize is the entry point: it returns early until loading and resetting are done
''' and the window is not minimized, repositions the toolstrips, then calls SetupDgvSize.
''' SetupDgvSize derives the table font, the header band height GrpStartTop and the RT_WIDTH unit,
''' then stacks the group boxes top to bottom. Each ResetGrp call places its group just below the
''' ObjUp control and reads that control's current Top and Height, so the calls must run in stacking
''' order. Spacing and heights differ by whether __IsA15 or __IsEvvirio returns True.
''' </summary>
Module formSizeChange
    Public DrawRtDatCount As Integer = 0

    Public Sub proChangeSize()
        ' Resize events raised while the form is still loading or resetting are ignored.
        If Not (FrmMain_Load_Over And FrmMain_Reset_Over) Then Exit Sub
        With FrmMain
            ' A minimized window has no usable client area, so the layout is kept as it was.
            If .WindowState = FormWindowState.Minimized Then Exit Sub
            ' ____SizeReset returning False stops the layout here, before any control is moved.
            If Not (____SizeReset()) Then Exit Sub
            If __IsA15() Then
                __PlaceDraw_A15()
            Else
                picTop = 0
            End If
            __DrawPlaceReset()
            Res_tspFunction()
            Place_tspNumber()
            Place_TspAddSubB()
            Place_tspAFR_Tab()
            proPlaceVer()
            proPlaceGuestB()
            SetupDgvSize()
            Dim SwitchObjName As String = ObjName(SwObjFun)
            ' The condition is true when the active function button is the idle limit, option,
            ' parameter or info button. Clicking it again re-runs that button's handler against
            ' the new sizes.
            If Not (SwitchObjName <> ObjName(.tspBtnIdleLimit6) AndAlso SwitchObjName <> ObjName(.tspBtnOptionA) AndAlso SwitchObjName <> ObjName(.tspBtnParameterA)) OrElse SwitchObjName = ObjName(.tspBtnInfoA) Then SwObjFun.PerformClick()
            Dim iH As Integer = 0
            For Each MyItems In .tspMain.Items
                iH += MyItems.width
            Next
        End With
        proShowEctV()
        __TspBackImageAll()
        ' The lowest picture box is repainted last, after the toolstrip backgrounds have been
        ' redrawn.
        picBackLowest.Refresh()
    End Sub

    ''' <summary>
    ''' Returns a Top that vertically centres iObj1 on iObj2, pushed down 2 px. Example: iObj2 Top
    ''' 10 and Height 30, iObj1 Height 20 gives 10 + 15 - 10 + 2 = 17. The arguments are late-bound,
    ''' so any object with Top and Height works.
    ''' </summary>
    Public Function RetCenterTop(iObj1 As Object, iObj2 As Object) As Integer
        Return iObj2.top + iObj2.height / 2 - iObj1.height / 2 + 2
    End Function

    Public Sub SetupDgvSize()
        With FrmMain
            ' RT_WIDTH is myWidth divided by 31 and truncated, e.g. 620 gives 20.
            RT_WIDTH = Int(myWidth / 31)
            .Dgv_Oil_Time1.Width = myWidth
            Font_Tab = MatchFontSize(.Dgv_Oil_Time1)
            Using g As Graphics = .CreateGraphics
                ' GrpStartTop is the height of five digits in the table font plus 10%, e.g. 20 px
                ' gives 22. Later group heights and InfoNeedPassword use it as the header band.
                GrpStartTop = CInt(g.MeasureString("88888", Font_Tab).Height * 1.1)
            End Using
            ' The options group goes first because its name matches GrpOtherOptions, which pins it
            ' to DGV_TOP.
            ResetGrp2(.GrpOtherOptions, .Dgv_Option, .Dgv_Option)
            __Reset_TspVoltage()
            ResetGrp_New(.GrpIdleLimit, Nothing, .Dgv_Idle_Limit1)
            __Reset_tspOtherDown()
            ResetDgvDat()
            ____SetupAndInfo_Place()
            Dim ACtrl As Object
            ' Only top-level grids and grids directly inside a top-level GroupBox are passed to
            ' proDgv, with the containing group or Nothing. Grids nested deeper are not visited.
            For Each ACtrl In .Controls
                If TypeOf ACtrl Is DataGridView Then
                    proDgv(ACtrl, Nothing)
                ElseIf TypeOf ACtrl Is GroupBox Then
                    For Each InnerCtrl In ACtrl.Controls
                        If TypeOf InnerCtrl Is DataGridView Then
                            proDgv(InnerCtrl, ACtrl)
                        End If
                    Next
                End If
            Next
            ' The limit grids are sized after the proDgv pass, using the Font_Tab measured above.
            __SetupDgvLimit()
            __A15_Place_lbl_Center()
        End With
    End Sub

    Public Sub __InfoNeedPassword_Place()
        With FrmMain
            ' On A15 the label sits at the bottom of GrpInfo with a margin of 10% of its own
            ' height. Otherwise it is centred in the GrpStartTop header band.
            If __IsA15() Then
                InfoNeedPassword.Top = CInt(.GrpInfo.Height - InfoNeedPassword.Height * 1.1)
            Else
                InfoNeedPassword.Top = CInt(GrpStartTop / 2 - InfoNeedPassword.Height / 2)
            End If
        End With
        ' Right-aligned inside GrpInfo with a 1 px gap.
        InfoNeedPassword.Left = FrmMain.GrpInfo.Width - InfoNeedPassword.Width - 1
    End Sub

    Public Sub ResetDgvDat()
        With FrmMain
            .Dgv_Ign_Time1.Item(0, 0).Value = "TIME"
            .Dgv_Ign_Time2.Item(0, 0).Value = "TIME"
            .Dgv_Ign_Time3.Item(0, 0).Value = "TIME"
            .Dgv_Ign_Time4.Item(0, 0).Value = "TIME"
            ResetGrp_New(.GrpEctMotor, TspDown, .Dgv_Ect_Motor)
            ResetGrp_New(.GrpStrtAdd, TspDown, .Dgv_EctStrt_Add)
            proRes_vAFR()
            ' Order matters: GrpAutoShift is placed under GrpIdleLimit, and Grp_Four_Spare under
            ' GrpAutoShift. On A15 the option groups hang from TspDown, otherwise from TspVoltage,
            ' and GrpChg hangs from GrpVAFR.
            If __IsA15() Then
                ResetGrp_New(.GrpTpsOption, TspDown, .Dgv_Tps_Option)
                ResetGrp_New(.GrpRpmOption, TspDown, .Dgv_Rpm_Option)
                ResetGrp_New(.GrpChg, TspDown, .Dgv_Chg)
                ResetGrp_NewA15(GrpAutoShift, .GrpIdleLimit, Dgv_AutoShift(1))
                ResetGrp_NewA15(Grp_Four_Spare, GrpAutoShift, Dgv_Four_Spare(1))
            Else
                ResetGrp_New(.GrpTpsOption, TspVoltage, .Dgv_Tps_Option)
                ResetGrp_New(.GrpRpmOption, TspVoltage, .Dgv_Rpm_Option)
                ResetGrp_New(.GrpChg, .GrpVAFR, .Dgv_Chg)
                ResetGrp_New(GrpAutoShift, .GrpIdleLimit, Dgv_AutoShift(1))
                ResetGrp_New(Grp_Four_Spare, GrpAutoShift, Dgv_Four_Spare(1))
            End If
            proRes_Map_Motor()
            proResDgvIatInj()
            proResDgv_ExAdj()
            proRes_vIat()
            proRes_vEct()
            proRes_vMap()
            proRes_DgvChg()
            If Not (__IsEvvirio()) Then proColorIdleLimit()
        End With
    End Sub

    Public Sub ResetGrp2(Obj1 As GroupBox, ObjUp As Object, ObjDgv As Object)
        Dim iGrp As GroupBox = Obj1
        With FrmMain
            iGrp.Text = ""
            ' GrpOtherOptions is pinned to DGV_TOP, and any other group goes 6 px below ObjUp.
            If iGrp.Name = .GrpOtherOptions.Name Then
                iGrp.Top = DGV_TOP
            Else
                iGrp.Top = ObjUp.Top + ObjUp.Height + 6
            End If
            iGrp.Width = DgvWidth
            iGrp.Left = 1
            ' No header row is counted: with 5 rows and DGV_HIGHT 20 the group is 102 px tall.
            iGrp.Height = DGV_HIGHT * (ObjDgv.RowCount + 0) + 2
            ObjDgv.top = 0
        End With
    End Sub

    Public Sub ResetGrp_New(iGrp As GroupBox, ObjUp As Object, iDgv As Object)
        With FrmMain
            If Not (IsNothing(ObjUp)) Then
                ' Below a toolstrip, A15 offsets by the TspDownJpg image height instead of the
                ' strip's own height. Other layouts leave a 1 px gap. Any other anchor gets 6 px,
                ' and no anchor means DGV_TOP + 1.
                Select Case ObjName(ObjUp)
                    Case ObjName(TspVoltage), ObjName(TspDown)
                        If __IsA15() Then
                            iGrp.Top = ObjUp.Top + TspDownJpg.Height + 0
                        Else
                            iGrp.Top = ObjUp.Top + ObjUp.Height + 1
                        End If
                    Case Else
                        iGrp.Top = ObjUp.Top + ObjUp.Height + 6
                End Select
            Else
                iGrp.Top = DGV_TOP + 1
            End If
            ' Colours are left untouched when __IsEvvirio is True. A transparent group also loses
            ' its caption.
            If Not (__IsEvvirio()) Then
                If __IsTransparentObj(iGrp) Then
                    iGrp.BackColor = Color.Transparent
                    iGrp.Text = ""
                Else
                    iGrp.BackColor = FontColor_Back
                End If
            End If
            iGrp.Width = DgvWidth
            iGrp.Left = 1
            If Not (IsNothing(iDgv)) Then
                ' The group height is the grid's rows plus an optional header row, plus
                ' GrpStartTop for captioned groups. Example: GrpAutoShift with 1 row, DGV_HIGHT 20
                ' and GrpStartTop 22 gives 20 * 2 + 22 + 2 = 64.
                Select Case ObjName(iGrp)
                    Case .GrpChg.Name
                        If __IsA15() Then
                            iGrp.Height = DGV_HIGHT * (iDgv.RowCount + 1) + 2
                        Else
                            iGrp.Height = (DGV_HIGHT * (iDgv.RowCount + 1)) + GrpStartTop + 2
                        End If
                    Case GrpAutoShift.Name, Grp_Four_Spare.Name, Grp_One_Spare.Name
                        iGrp.Height = (DGV_HIGHT * (iDgv.RowCount + 1)) + GrpStartTop + 2
                    Case ObjName(.GrpIdleLimit), ObjName(.GrpTpsOption)
                        iGrp.Height = (DGV_HIGHT * (iDgv.RowCount + 0)) + 2
                    Case Else
                        iGrp.Height = (DGV_HIGHT * (iDgv.RowCount + 1)) + 2
                End Select
            Else
                ' Without a grid the group is sized for three rows.
                iGrp.Height = DGV_HIGHT * 3 + 2
            End If
            Dim nChkTop = -2
            ' The four Ign check boxes are right-aligned 10 px from the group edge, each Inj box
            ' sits 5 px to its left, and both overlap the caption at Top -2.
            If iGrp.Name = GrpAutoShift.Name Then
                Dim nIgnLeft As Integer = iGrp.Width - AutoShift_ChkIgn(1).Width - 10
                Dim nInjLeft As Integer = nIgnLeft - AutoShift_ChkIgn(1).Width - 5
                For i As Integer = 1 To 4
                    AutoShift_ChkIgn(i).top = nChkTop
                    AutoShift_ChkIgn(i).left = nIgnLeft
                    AutoShift_ChkInj(i).top = nChkTop
                    AutoShift_ChkInj(i).left = nInjLeft
                    Dgv_AutoShift(i).Item(0, 0).Value = "Data"
                    Dgv_AutoShift(i).Columns(0).HeaderCell.Value = "Name"
                Next
                ' Column headers come from EnumAutoShift values in order (column ICol uses value
                ' ICol - 1), with underscores turned into spaces. Indices 2, 3 and 4–8 get a unit
                ' suffix. Grid 1's column count sets the headers of all four grids.
                For ICol As Integer = 1 To Dgv_AutoShift(1).ColumnCount - 1
                    Dim sName As String = [Enum].Parse(GetType(EnumAutoShift), ICol - 1).ToString.Replace("_"c, " ")
                    Select Case ICol - 1
                        Case 2
                            sName += "(PCT)"
                        Case 3
                            sName += "(°)"
                        Case 4 To 8
                            sName += "(Some)"
                    End Select
                    For iRow As Integer = 1 To 4
                        Dgv_AutoShift(iRow).Columns(ICol).HeaderCell.Value = sName
                    Next
                Next
            End If
        End With
    End Sub

    Public Sub ResetGrp_NewA15(iGrp As GroupBox, ObjUp As Object, iDgv As Object)
        With FrmMain
            If Not (IsNothing(ObjUp)) Then
                ' A15 groups always hang 18 px below ObjUp, always get a transparent background
                ' and no caption, and their height counts two rows beyond RowCount.
                iGrp.Top = ObjUp.Top + ObjUp.Height + 18
            Else
                iGrp.Top = DGV_TOP + 1
            End If
            iGrp.BackColor = Color.Transparent
            iGrp.Text = ""
            iGrp.Width = DgvWidth
            iGrp.Left = 1
            iGrp.Height = DGV_HIGHT * (iDgv.RowCount + 2) + 2
            ' LL is one row height, so the check boxes' bottoms line up with the first row line.
            ' The font is set first so the Height read afterwards matches it.
            Dim LL As Integer = DGV_HIGHT
            If iGrp.Name = GrpAutoShift.Name Then
                Dim nIgnLeft As Integer = iGrp.Width - AutoShift_ChkIgn(1).Width - 20
                Dim nInjLeft As Integer = nIgnLeft - AutoShift_ChkIgn(1).Width - 5
                For i As Integer = 1 To 4
                    __A15_SetTabFont(AutoShift_ChkIgn(i))
                    __A15_SetTabFont(AutoShift_ChkInj(i))
                    AutoShift_ChkIgn(i).top = LL - AutoShift_ChkIgn(i).Height
                    AutoShift_ChkIgn(i).left = nIgnLeft
                    AutoShift_ChkInj(i).top = LL - AutoShift_ChkIgn(i).Height
                    AutoShift_ChkInj(i).left = nInjLeft
                    Dgv_AutoShift(i).Item(0, 0).Value = "Data"
                    Dgv_AutoShift(i).Columns(0).HeaderCell.Value = "Name"
                Next
                For ICol As Integer = 1 To Dgv_AutoShift(1).ColumnCount - 1
                    Dim sName As String = [Enum].Parse(GetType(EnumAutoShift), ICol - 1).ToString.Replace("_"c, " ")
                    Select Case ICol - 1
                        Case 2
                            sName += "(PCT)"
                        Case 3
                            sName += "(°)"
                        Case 4 To 8
                            sName += "(Some)"
                    End Select
                    For iRow As Integer = 1 To 4
                        Dgv_AutoShift(iRow).Columns(ICol).HeaderCell.Value = sName
                    Next
                Next
            End If
        End With
    End Sub

    Public Sub proRes_Map_Motor()
        With FrmMain
            Dim iDgv As DataGridView = .Dgv_Map_Motor
            ResetGrp_New(.GrpMapMotor, TspDown, iDgv)
            ' Column 0 holds the row label, and columns 1–11 are headed with
            ' CommonModule.proReckon(1, 0, 11, 120, ICol) rounded to a whole number plus " KPa".
            For ICol As Integer = 0 To 11
                If ICol = 0 Then
                    iDgv.Columns(ICol).HeaderCell.Value = "MAP"
                    iDgv.Item(0, 0).Value = "Motor(±STEP)"
                Else
                    iDgv.Columns(ICol).HeaderCell.Value = Math.Round(CommonModule.proReckon(1, 0, 11, 120, ICol), 0).ToString & " KPa"
                End If
            Next
        End With
    End Sub

    Private Sub __SetupDgvLimit()
        ' The two narrow columns are sized to fit six and eight digits in the table font.
        Dim Width1 = __MyStringWidth("888888", Font_Tab)
        Dim Width2 = __MyStringWidth("88888888", Font_Tab)
        With FrmMain
            setupDgv_SetupC(.Dgv_Option, Width1, Width2)
            setupDgv_SetupC(.Dgv_Idle_Limit1, Width1, Width2)
            setupDgv_SetupC(.Dgv_Idle_Limit2, Width1, Width2)
            setupDgv_SetupC(.Dgv_Idle_Limit3, Width1, Width2)
            setupDgv_SetupC(.Dgv_Idle_Limit4, Width1, Width2)
        End With
    End Sub

    ''' <summary>
    ''' Width1 and Width2 are Byte, so measured widths above 255 fail when they are converted at the
    ''' call.
    ''' </summary>
    Private Sub setupDgv_SetupC(Obj As DataGridView, Width1 As Byte, Width2 As Byte)
        Dim iW As Integer
        Dim iRow As Integer
        Dim iCol As Integer
        With Obj
            .Font = Font_Tab
            For iRow = 0 To .RowCount - 1
                .Rows(iRow).Height = DGV_HIGHT
            Next
            .Left = 0
            .Width = DgvWidth
            .Height = .RowCount * DGV_HIGHT + 4
            ' Columns repeat in threes: wide, Width1, Width2. Example: Width 600, Width1 40 and
            ' Width2 50 give iW = 200 - 90 = 110.
            iW = Int(.Width / 3) - Width1 - Width2
            For iCol = 0 To Obj.ColumnCount - 1
                Select Case iCol Mod 3
                    Case 0
                        .Columns(iCol).Width = iW
                    Case 1
                        Obj.Columns(iCol).Width = Width1
                    Case 2
                        Obj.Columns(iCol).Width = Width2
                End Select

            Next
            ' Column 0 takes the leftover client width. With ClientSize.Width 596 in the example
            ' above: 596 + 110 - 600 = 106, minus WidthPoorColumns0.
            Obj.Columns(0).Width = Obj.ClientSize.Width + iW - (iW + Width1 + Width2) * 3 - WidthPoorColumns0
        End With
    End Sub
End Module
