' Lays out the main window, the two Afr windows and many grids on FrmMain, and writes their fixed
' header and label text. Everything is module-level code that reaches the forms through their
' default instances, so it shares state only through those controls and a few globals such as RT,
' FontMain and SPEED_STEP. Many placement steps branch on GuestIcon.__IsA15() and go either to an
' A15 layout routine or to ResetGrp_New. The voltage grids (vECT, vMAP) must be filled before
' proChkGwVoltage and proChkMapVoltage run in voltage mode, because those routines read row 0 of
' those grids back as labels.
Imports Microsoft.VisualBasic.CompilerServices
Imports norteRen.ModelDgvSetup
Imports System.Math
Module Initialise_Res1
    ''' <summary>
    ''' Restores a minimized window to the state kept in FrmLastState for FrmMain, frmAfrRecord or
    ''' frmAfrPoor. Any other form stays minimized after being shown and activated.
    ''' </summary>
    Public Sub FrmShow(ByVal iForm As Form) '重新显示窗口
        iForm.Show()
        iForm.Focus()
        iForm.Activate()
        If iForm.WindowState = FormWindowState.Minimized Then
            Select Case iForm.Name
                Case FrmMain.Name
                    iForm.WindowState = CType(FrmLastState.frmMain, FormWindowState)
                Case frmAfrRecord.Name
                    iForm.WindowState = CType(FrmLastState.frmAfrRecord, FormWindowState)
                Case frmAfrPoor.Name
                    iForm.WindowState = CType(FrmLastState.frmAfrPoor, FormWindowState)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Sets a normal-state size of the working area minus 50 pixels, at least 1024 by 650, centred
    ''' on the primary screen. It then maximizes the window and hides it. Example: a 1000-wide
    ''' working area gives width 1024 and Left = (1000 - 1024) \ 2 = -12.
    ''' </summary>
    Public Sub ResFrmMain()
        With FrmMain
            .ImeMode = ImeMode.Disable
            .AutoSize = False
            .Visible = True
            .WindowState = FormWindowState.Normal
            Dim y As Integer = Screen.PrimaryScreen.WorkingArea.Height
            Dim x As Integer = Screen.PrimaryScreen.WorkingArea.Width
            Dim ix As Integer = x - 50
            Dim iy As Integer = y - 50
            If ix < 1024 Then ix = 1024
            If iy < 650 Then iy = 650
            .Width = ix
            .Left = (x - ix) \ 2
            .Height = iy
            .Top = (y - iy) \ 2
            ' Setting the normal bounds first means un-maximizing later returns to this centred
            ' size.
            .WindowState = FormWindowState.Maximized
            .Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Maximizes the form first so that y and x hold the maximized outer height and client width,
    ''' then computes the restore bounds from those values.
    ''' </summary>
    Public Sub ResFrmAfr(ByVal iForm As Form)
        With iForm
            .Font = FontMain
            .ImeMode = ImeMode.Disable
            .AutoSize = False
            .Visible = True
            .WindowState = FormWindowState.Maximized
            Dim y As Integer = .Height
            Dim x As Integer = .ClientSize.Width
            .WindowState = FormWindowState.Normal
            Dim ix As Integer = x - 50
            If ix < 1024 Then ix = 1024
            ' Half the maximized height. For example, y = 800 gives iy = 400, and a form other
            ' than frmAfrPoor gets Top = 800 - 400 - 10 = 390, so it sits at the bottom and
            ' frmAfrPoor takes the top half.
            Dim iy As Integer = y / 2
            .Width = ix
            .Height = iy
            .Left = (x - .Width) \ 2
            If iForm.Name = frmAfrPoor.Name Then
                .Top = 0
            Else
                .Top = y - iy - 10
            End If
            .WindowState = FormWindowState.Maximized
            .Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Reaches only the direct children of FrmMain, plus grids one level inside a GroupBox. Other
    ''' controls, and grids nested deeper, keep their Enabled state.
    ''' </summary>
    Public Sub EnableMainKey(ByVal IsEnable As Boolean)
        For Each obj As Object In FrmMain.Controls
            If TypeOf (obj) Is DataGridView Then
                obj.Enabled = IsEnable
            ElseIf TypeOf (obj) Is MenuStrip Then
                obj.Enabled = IsEnable
            ElseIf TypeOf (obj) Is ToolStrip Then
                obj.Enabled = IsEnable
            ElseIf TypeOf (obj) Is GroupBox Then '循环组合框里的控件
                For Each obj1 As Object In obj.Controls
                    If TypeOf (obj1) Is DataGridView Then
                        obj1.Enabled = IsEnable
                    End If
                Next
            End If
        Next
    End Sub

    Public Sub ResToolStripMain()
        With FrmMain.tspMain
            .AutoSize = False
            .Height = 31
            .LayoutStyle = ToolStripLayoutStyle.Flow
            .Left = 1
        End With
    End Sub

    ''' <summary>
    ''' Puts every RT field back to its starting value: zero for all of them except AFR = 9 and
    ''' IgnAngle = -15.
    ''' </summary>
    Public Sub ResetRT()
        With RT
            .RPM = 0
            .GW = 0
            .AFR = 9
            .TpsCnt = 0
            .OilSum = 0
            .OilAngle = 0
            .IgnAngle = -15
            .IgnTime = 0
            .IAT = 0
            .MAP = 0
        End With
    End Sub

    ''' <summary>
    ''' Writes the same unit text for index n into all four idle-limit grids, so the four stay
    ''' alike.
    ''' </summary>
    Public Sub proIdleLimitUnit(ByVal n As Integer, ByVal s2 As String)
        With FrmMain
            WrDgvIdleLimit(.Dgv_Idle_Limit1, n, 2, s2)
            WrDgvIdleLimit(.Dgv_Idle_Limit2, n, 2, s2)
            WrDgvIdleLimit(.Dgv_Idle_Limit3, n, 2, s2)
            WrDgvIdleLimit(.Dgv_Idle_Limit4, n, 2, s2)
        End With
    End Sub

    ''' <summary>
    ''' Takes an Object, so the members are resolved at run time. The grid goes to the group's
    ''' starting top at the left edge, and column 0 holds the row titles.
    ''' </summary>
    Public Sub proResetDgvEctMotor(ByVal obj As Object)
        With obj
            .Top = TypeDef_My.GrpStartTop
            .left = 0
            .Columns(0).HeaderCell.Value = "ECT"
            .Item(0, 0).Value = "Step/Time"
            .Item(0, 1).Value = "INJ VE(ms)"
        End With
    End Sub

    Public Sub proResetDgvEctStrtAdd(ByVal Obj As Object)
        With Obj
            .Top = TypeDef_My.GrpStartTop
            .left = 0
            .Columns(0).HeaderCell.Value = "ECT"
            .Item(0, 0).Value = "Delayed(Second)"
            .Item(0, 1).Value = "INJ VE Add(ms)"
            .Item(0, 2).Value = "Not Started Add(ms)"
        End With
    End Sub

    ''' <summary>
    ''' Indices 0 to 15 of Dgv_Option and 0 to 7 of the idle-limit grids each get exactly one unit.
    ''' The calls therefore touch no shared cell, and their order has no effect.
    ''' </summary>
    Public Sub proResetUnit()
        With FrmMain
            '四位 单位
            WrDgvIdleLimit(.Dgv_Option, 8, 2, "V")
            WrDgvIdleLimit(.Dgv_Option, 9, 2, "Second")
            WrDgvIdleLimit(.Dgv_Option, 10, 2, "RPM")
            WrDgvIdleLimit(.Dgv_Option, 12, 2, "RPM")
            WrDgvIdleLimit(.Dgv_Option, 13, 2, "STEP")
            WrDgvIdleLimit(.Dgv_Option, 14, 2, "STEP")
            WrDgvIdleLimit(.Dgv_Option, 15, 2, "STEP")
            WrDgvIdleLimit(.Dgv_Option, 11, 2, "%")
            '四位 单位 COMPLETE = 16
            WrDgvIdleLimit(.Dgv_Option, 0, 2, "V")
            WrDgvIdleLimit(.Dgv_Option, 1, 2, "V")
            WrDgvIdleLimit(.Dgv_Option, 4, 2, "∠°")
            WrDgvIdleLimit(.Dgv_Option, 5, 2, "ms")
            WrDgvIdleLimit(.Dgv_Option, 2, 2, "ms")
            WrDgvIdleLimit(.Dgv_Option, 3, 2, "ms")
            WrDgvIdleLimit(.Dgv_Option, 6, 2, "STEP")
            WrDgvIdleLimit(.Dgv_Option, 7, 2, "°C")

            proIdleLimitUnit(0, "RPM")
            proIdleLimitUnit(1, "RPM")
            proIdleLimitUnit(4, "RPM")
            proIdleLimitUnit(5, "RPM")
            proIdleLimitUnit(3, "RPM")
            proIdleLimitUnit(6, "%")
            proIdleLimitUnit(2, "Level")
            proIdleLimitUnit(7, "RPM")
            proResetDgvEctMotor(.Dgv_Ect_Motor)
            proResetDgvEctStrtAdd(.Dgv_EctStrt_Add)
        End With
    End Sub

    ''' <summary>
    ''' The loop is fixed at columns 0 to 11, so Dgv_IAT_INJ needs at least 12 columns.
    ''' </summary>
    Public Sub proResDgvIatInj()
        With FrmMain
            ResetGrp_New(.GrpIatInj, TypeDef_ControlsName.TspDown, .Dgv_IAT_INJ)
            With .Dgv_IAT_INJ
                For iColumn% = 0 To 11
                    If iColumn% = 0 Then
                        .Columns(iColumn%).HeaderCell.Value = "IAT"
                        .Item(0, 0).Value = "INJ VE(±ms)"
                    Else
                        ' Column c is titled HowMuchIat(c - 1). Column 1 gives -14℃ and column 11
                        ' gives -14 + 10 * 7 = 56℃.
                        .Columns(iColumn%).HeaderCell.Value = HowMuchIat(iColumn% - 1).ToString() & "℃"
                    End If
                Next
            End With
        End With
    End Sub

    Public Sub __ResetDgvTpsOption()
        With FrmMain
            With .Dgv_Tps_Option
                .Columns(0).HeaderCell.Value = "No."
                .Item(0, 0).Value = "TPS(%)"
                For iColumn = 1 To (.ColumnCount - 1)
                    .Columns(iColumn).HeaderCell.Value = "No." & iColumn.ToString
                Next
                ' The fixed TPS breakpoints fill columns 1 to 14, so the grid needs at least 15
                ' columns.
                .Item(1, 0).Value = 0
                .Item(2, 0).Value = 0.5
                .Item(3, 0).Value = 3
                .Item(4, 0).Value = 6
                .Item(5, 0).Value = 12
                .Item(6, 0).Value = 20
                .Item(7, 0).Value = 30
                .Item(8, 0).Value = 40
                .Item(9, 0).Value = 50
                .Item(10, 0).Value = 60
                .Item(11, 0).Value = 70
                .Item(12, 0).Value = 80
                .Item(13, 0).Value = 90
                .Item(14, 0).Value = 100
            End With
            With .Dgv_Rpm_Option
                .Columns(0).HeaderCell.Value = "No."
                .Item(0, 0).Value = "Rpm"
                For iColumn = 1 To (.ColumnCount - 1)
                    .Columns(iColumn).HeaderCell.Value = "No." & iColumn.ToString
                Next
                ' Every row gets column c = c * SPEED_STEP. Column 0 is skipped, so the "Rpm"
                ' title in row 0 is kept.
                For iRow% = 0 To (.RowCount - 1)
                    For iColumn = 1 To (.ColumnCount - 1)
                        .Item(iColumn, iRow%).Value = iColumn * SPEED_STEP
                    Next
                Next
            End With
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the column titles of Dgv_EX_ADJ for the mode chosen by chkExAdjTPS. Invalidate then
    ''' forces the new titles to be repainted.
    ''' </summary>
    Public Sub proExAdj_TpsOrRpm()
        With FrmMain
            With .Dgv_EX_ADJ
                If FrmMain.chkExAdjTPS.Checked Then
                    .Columns(0).HeaderCell.Value = "TPS"
                    .Columns(15).HeaderCell.Value = "ALL"
                    ' The bound comes from Dgv_Tps_Option, not from Dgv_EX_ADJ. With 15 columns
                    ' there, the loop stops at 14 and leaves column 15 as "ALL".
                    For i = 1 To (FrmMain.Dgv_Tps_Option.ColumnCount - 1)
                        Dim ss As String
                        If i = 1 Then
                            ss = "IDLE"
                        Else
                            ' Column 1 is always "IDLE". Later columns show either the count with
                            ' "%" or the four-character voltage with "V", depending on
                            ' ChkTpsVoltage.
                            If Not (FrmMain.ChkTpsVoltage.Checked) Then
                                ss = TPS_Module.RunTpsCntVoltage("CNT", i) & "%"
                            Else
                                ss = To4String(TPS_Module.RunTpsCntVoltage("V", i)) & "V"
                            End If
                        End If
                        .Columns(i).HeaderCell.Value = ss
                    Next
                Else
                    .Columns(0).HeaderCell.Value = "RPM"
                    ' RPM mode writes i * 1000 into columns 1 to 14, and column 15 shows "ALL" as in
                    ' TPS mode.
                    .Columns(15).HeaderCell.Value = "ALL"
                    ' Stops one column short of the end, so the last column keeps its "ALL" title.
                    For i = 1 To (.ColumnCount - 2)
                        Dim ss As String = i * 1000
                        .Columns(i).HeaderCell.Value = ss
                    Next
                End If
                .Invalidate()
            End With
        End With
    End Sub

    ''' <summary>
    ''' Raises a height a quarter of the way toward DGV_IntervalHeight when it is below that value.
    ''' Example: 20 against 30 gives 20 + 2.5 = 22.5, which converts to the Integer 22.
    ''' </summary>
    Public Function RetLblDgvInterval(iHeight As Integer) As Integer
        If (DGV_IntervalHeight > iHeight) Then
            Return iHeight + (DGV_IntervalHeight - iHeight) / 4
        End If
        Return iHeight
    End Function

    ''' <summary>
    ''' Places the group and grid first, then writes the two row titles, and only then fills the
    ''' column titles through proExAdj_TpsOrRpm.
    ''' </summary>
    Public Sub proResDgv_ExAdj()
        With FrmMain
            ResetGrp_New(.GrpExAdj, TypeDef_ControlsName.TspDown, .Dgv_EX_ADJ)
            If GuestIcon.__IsA15() Then
                __PlaceExAdj_TpsOrRpm()
            Else
                ' The check boxes are moved onto the form so they can sit above the group box's
                ' top edge. The TPS box sits left of the RPM box, offset by its own width.
                .chkExAdjTPS.Parent = FrmMain
                .chkExAdjRPM.Parent = FrmMain
                ' Sitting 2 pixels lower than a full check-box height above the group makes the
                ' boxes overlap its top border slightly.
                .chkExAdjTPS.Top = .GrpExAdj.Top - .chkExAdjTPS.Height + 2
                .chkExAdjRPM.Top = .chkExAdjTPS.Top
                .chkExAdjRPM.Left = .GrpExAdj.Width - .chkExAdjRPM.Width - 10
                .chkExAdjTPS.Left = .chkExAdjRPM.Left - .chkExAdjTPS.Width - 10
            End If
            .Dgv_EX_ADJ.Item(0, 0).Value = "Inj Adj[±PCT]"
            .Dgv_EX_ADJ.Item(0, 1).Value = "Ign Adj[±°]"
            proExAdj_TpsOrRpm()
        End With
    End Sub

    ''' <summary>
    ''' On A15 the layout routine is also given GrpVIat. Otherwise the group is placed under the
    ''' voltage toolbar.
    ''' </summary>
    Public Sub proRes_vEct()
        With FrmMain
            If GuestIcon.__IsA15() Then
                ResetGrp_NewA15(.GrpVEct, .GrpVIat, .Dgv_vECT)
            Else
                ResetGrp_New(.GrpVEct, TypeDef_ControlsName.TspVoltage, .Dgv_vECT)
            End If
            For iColumn = 0 To (.Dgv_vECT.ColumnCount - 1)
                If iColumn = 0 Then
                    .Dgv_vECT.Columns(0).HeaderCell.Value = "ECT TEMP"
                    .Dgv_vECT.Item(0, 0).Value = "Voltage"
                Else
                    ' Column c is titled with HowMuchEct(c - 1) converted to an integer.
                    ' proChkGwVoltage uses the same mapping when it labels its ECT rows.
                    .Dgv_vECT.Columns(iColumn).HeaderCell.Value = CInt(HowMuchEct(iColumn - 1)).ToString & " ℃"
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Linear scale of 7 degrees per step starting at -14: 0 gives -14, 5 gives 21.
    ''' </summary>
    Public Function HowMuchIat(ByVal i%) As Single
        Return -14.0! + i% * 7.0!
    End Function

    Public Sub proRes_vIat()
        With FrmMain
            If GuestIcon.__IsA15() Then
                ResetGrp_NewA15(.GrpVIat, .GrpVAFR, .Dgv_vIAT)
            Else
                ResetGrp_New(.GrpVIat, TypeDef_ControlsName.TspVoltage, .Dgv_vIAT)
            End If
            For iColumn = 0 To (.Dgv_vIAT.ColumnCount - 1)
                If iColumn = 0 Then
                    .Dgv_vIAT.Columns(0).HeaderCell.Value = "IAT TEMP"
                    .Dgv_vIAT.Item(0, 0).Value = "Voltage"
                Else
                    .Dgv_vIAT.Columns(iColumn).HeaderCell.Value = HowMuchIat(iColumn - 1).ToString & " ℃"
                End If
            Next
        End With
    End Sub

    Public Sub proRes_vMap()
        With FrmMain
            If GuestIcon.__IsA15() Then
                ResetGrp_NewA15(.GrpVMap, .GrpVEct, .Dgv_vMAP)
            Else
                ResetGrp_New(.GrpVMap, TypeDef_ControlsName.TspVoltage, .Dgv_vMAP)
            End If
            For iColumn = 0 To (.Dgv_vMAP.ColumnCount - 1)
                If iColumn = 0 Then
                    .Dgv_vMAP.Columns(0).HeaderCell.Value = "Pressure"
                    .Dgv_vMAP.Item(0, 0).Value = "Voltage"
                Else
                    ' Column c shows 12 * (c - 1). For example, column 3 gives 24 Kpa.
                    ' proChkMapVoltage pairs its rows with these same columns.
                    .Dgv_vMAP.Columns(iColumn).HeaderCell.Value = 12.0 * (iColumn - 1).ToString() & " Kpa"
                End If
            Next
        End With
    End Sub

    Public Sub proRes_vAFR()
        With FrmMain
            If GuestIcon.__IsA15() Then
                ResetGrp_NewA15(.GrpVAFR, Nothing, .Dgv_vAFR)
            Else
                ResetGrp_New(.GrpVAFR, TypeDef_ControlsName.TspVoltage, .Dgv_vAFR)
            End If
            For iColumn = 0 To (.Dgv_vAFR.ColumnCount - 1)
                If iColumn = 0 Then
                    .Dgv_vAFR.Columns(iColumn).HeaderCell.Value = "AFR"
                    .Dgv_vAFR.Item(0, 0).Value = "Voltage"
                ElseIf iColumn = (.Dgv_vAFR.ColumnCount - 1) Then
                    .Dgv_vAFR.Columns(iColumn).HeaderCell.Value = "Oem Datum"
                Else
                    ' Titles count down toward the right. With 12 columns, column 1 gets 12 - 1 -
                    ' 1 + 8 = 18 and column 10 gets 9, and the last column is "Oem Datum".
                    .Dgv_vAFR.Columns(iColumn).HeaderCell.Value = (.Dgv_vAFR.ColumnCount - 1 - iColumn + 8).ToString
                End If
            Next
        End With
    End Sub

    Public Sub proRes_DgvChg()
        With FrmMain
            .Dgv_Chg.Item(0, 0).Value = "Data"
            .Dgv_Chg.Columns(0).HeaderCell.Value = "Name"
            For iColumn = 1 To (.Dgv_Chg.ColumnCount - 1)
                ' Enum.Parse with a numeric string returns the EnumChgSet member that has that
                ' value, so column c shows the name of value c - 1 with underscores turned into
                ' spaces. If no member has that value, the number itself is shown.
                .Dgv_Chg.Columns(iColumn).HeaderCell.Value = [Enum].Parse(GetType(TypeDef_Charge.EnumChgSet), CStr(iColumn - 1)).ToString().Replace("_"c, " "c)
            Next
        End With
    End Sub

    ''' <summary>
    ''' 添加怠速控制的背景颜色
    ''' </summary>
    Public Sub proColorIdleLimit()
        ' Fixed cell positions: Dgv_vAFR needs at least 12 columns, Dgv_EX_ADJ 16 columns and 2
        ' rows, and Dgv_EctStrt_Add 3 rows.
        With FrmMain
            .Dgv_vAFR.Rows(0).Cells(11).Style.BackColor = TypeDef_Color.BackColor_Other1
            .Dgv_EX_ADJ.Rows(0).Cells(15).Style.BackColor = TypeDef_Color.BackColor_Other1
            .Dgv_EX_ADJ.Rows(1).Cells(15).Style.BackColor = TypeDef_Color.BackColor_Other1
            .Dgv_EctStrt_Add.Rows(2).Cells(0).Style.BackColor = TypeDef_Color.BackColor_Other1
            .Dgv_EctStrt_Add.Rows(2).Cells(0).Style.SelectionBackColor = TypeDef_Color.BackColor_Other1
        End With
    End Sub

    ''' <summary>
    ''' Splits the client area under the toolbar into RowCount + 1 equal bands, one for the header
    ''' and one for each row. Example: height 400 minus a 25-pixel toolbar over 2 rows gives 375 / 3
    ''' = 125 per band.
    ''' </summary>
    Public Sub proDgvSetup(ByVal Obj As DataGridView, ByVal myForm As Form, ByVal myToolbar As ToolStrip)
        Dim iRowHeight As Integer, iColumnWidth As Integer, iWidth As Integer, iHeigth As Integer
        iWidth = myForm.ClientSize.Width - 2
        iHeigth = myForm.ClientSize.Height - myToolbar.Height
        With Obj
            .Top = myToolbar.Top + myToolbar.Height
            .Left = 1
            .Width = iWidth
            'MatchFontSize
            .Font = Control_Place.MatchFontSize(Obj)
            iRowHeight = CInt(Int(iHeigth / (.RowCount + 1)))
            ' On a window too small for one pixel per band, the grid keeps its position and font
            ' but its sizes are left unchanged.
            If iRowHeight < 1 Then Exit Sub

            iColumnWidth = CInt(Int(iWidth / .ColumnCount))
            .Height = iRowHeight * (.RowCount + 1) + 2
            For iColumn = 1 To (.ColumnCount - 1)
                .Columns(iColumn).Width = iColumnWidth
            Next
            ' Column 0 takes what the truncated widths leave. Width 1000 over 12 columns gives 83
            ' each and 1000 - 83 * 11 - 3 = 84 for column 0.
            .Columns(0).Width = iWidth - iColumnWidth * (.ColumnCount - 1) - 3
            .ColumnHeadersHeight = iRowHeight
            For iRow = 0 To (.RowCount - 1)
                .Rows(iRow).Height = iRowHeight
            Next
        End With
    End Sub

    ''' <summary>
    ''' Measures the column-1 cell of the last row. If that cell is not displayed, the returned
    ''' rectangle is empty and the result is 0.
    ''' </summary>
    Public Function RetDgvWidth(ByVal Obj As DataGridView) As Integer
        Return Obj.GetCellDisplayRectangle(1, Obj.RowCount - 1, False).Width
    End Function

    Public Function RetDgvHeight(ByVal Obj As DataGridView) As Integer
        Return Obj.GetCellDisplayRectangle(1, Obj.RowCount - 1, False).Height
    End Function

    ''' <summary>
    ''' Refreshes the row titles of the grids that can show either sensor values or voltages: TPS
    ''' through proToolBar, then MAP, then ECT.
    ''' </summary>
    Public Sub AllRowHeader()
        proToolBar.proChkVoltage()
        proChkMapVoltage()
        proChkGwVoltage()
    End Sub

    ''' <summary>
    ''' Columns repeat in groups of three. Only the middle column of each group is editable; for
    ''' example, of columns 0 to 5, only 1 and 4 accept input. The two outer columns get the header
    ''' colours unless __IsEvvirio() is true.
    ''' </summary>
    Public Sub setupDgv_Setup(ByVal Obj As DataGridView)
        Obj.Font = FontMain
        Obj.MultiSelect = False
        Obj.ColumnHeadersVisible = False
        Dim colorLight As System.Drawing.Color, colorDark As System.Drawing.Color, myFontColor As System.Drawing.Color
        If GuestIcon.__IsA15 Then
            colorLight = ____A15DrawTypeDef.A15_HeadersBackcolor '设置单元格的背景色
            colorDark = Color.GreenYellow
            myFontColor = ____A15DrawTypeDef.A15_HeadersForeColor
        Else
            colorLight = Color.BlanchedAlmond '设置单元格的背景色
            colorDark = Color.GreenYellow
            myFontColor = Color.MediumBlue
        End If
        For i = 0 To (Obj.ColumnCount - 1)
            Select Case i Mod 3
                Case 0, 2
                    Obj.Columns(i).ReadOnly = True
                    If Not GuestIcon.__IsEvvirio() Then
                        Obj.Columns(i).DefaultCellStyle.BackColor = colorLight
                        Obj.Columns(i).DefaultCellStyle.SelectionBackColor = colorLight
                        Obj.Columns(i).DefaultCellStyle.ForeColor = myFontColor
                        Obj.Columns(i).DefaultCellStyle.SelectionForeColor = myFontColor
                    End If
                Case 1
                    Obj.Columns(i).ReadOnly = False
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Places one info control on row Row of GrpInfo. Rows are iHeight apart, starting at
    ''' GrpStartTop, with a tenth of iHeight as top margin; for example, Row 3 with iHeight 30 sits
    ''' 63 pixels below GrpStartTop.
    ''' </summary>
    Public Sub ___InfoPlace(ByVal iObj As Object, ByVal Row As Integer, ByVal iHeight As Integer, ByVal s As String)
        With iObj
            .Height = TypeDefModule.InfoTop
            .Top = (TypeDef_My.GrpStartTop + (Row - 1) * iHeight) + iHeight * 0.1
            Select Case s
                Case "CHK"
                    .AutoSize = True
                    .Width = 120
                    .TextAlign = ContentAlignment.MiddleLeft
                    .AutoCheck = False
                    ' The three kinds form columns around the group's centre. With width 400, the
                    ' text box runs from 120 to 280, the check box starts at 290, and a 50-wide
                    ' label ends at 400 / 2 - 80 - 1 = 119.
                    .Left = FrmMain.GrpInfo.Width / 2 + 80 + 10
                Case "TXT"
                    .AutoSize = False
                    .Width = 160
                    .TextAlign = HorizontalAlignment.Center
                    .ReadOnly = True '不可编辑
                    .ForeColor = System.Drawing.Color.Black
                    .Left = FrmMain.GrpInfo.Width / 2 - .Width / 2
                Case Else
                    .AutoSize = True
                    .TextAlign = ContentAlignment.MiddleRight
                    .Left = FrmMain.GrpInfo.Width / 2 - 80 - .Width - 1
            End Select
        End With
    End Sub

#Region "设置电压查表"
    ''' <summary>
    ''' Scales the index linearly: 4 gives 1.640625.
    ''' </summary>
    Public Function SetupEctVoltage(ByVal i As Integer) As Single
        Return 0.41015625! * i
    End Function

    ''' <summary>
    ''' Scales the index linearly: 0 gives 1 and 4 gives 2.2.
    ''' </summary>
    Public Function SetupEctVoltageOld(ByVal i As Integer) As Single
        Return 1 + 0.3 * i
    End Function
#End Region

    ''' <summary>
    ''' Row i of the ECT grids and column 11 - i of the motor and start-add grids get the label of
    ''' Dgv_vECT column 11 - i. Row 0 therefore pairs with column 11 and row 10 with column 1, so
    ''' the order runs opposite.
    ''' </summary>
    Public Sub proChkGwVoltage()
        Dim sv As Single, s1 As String
        With FrmMain
            For i As Integer = 0 To 10
                If .ChkGwVoltage.Checked Then
                    ' Voltage mode reads the value stored in Dgv_vECT row 0, so that grid must
                    ' already be filled.
                    sv = CSng(.Dgv_vECT.Item(11 - i, 0).Value)
                    s1 = To4String(CStr(sv)) & "V"
                Else
                    sv = HowMuchEct(11 - i - 1)
                    s1 = sv.ToString & "℃"
                End If
                .Dgv_ECT_INJ.Item(0, i).Value = s1
                .Dgv_ECT_IGN.Item(0, i).Value = s1
                .Dgv_Ect_Motor.Columns(10 - i + 1).HeaderCell.Value = s1
                .Dgv_EctStrt_Add.Columns(10 - i + 1).HeaderCell.Value = s1
            Next
        End With
    End Sub

    ''' <summary>
    ''' Row i is paired with Dgv_vMAP column 11 - i, whose title is 12 * (10 - i) Kpa. Row 0 shows
    ''' 120 and row 10 shows 0, or the matching voltages when ChkMapVoltage is checked.
    ''' </summary>
    Public Sub proChkMapVoltage()
        Dim i As Integer, sMap As Single = 12.0!, sText As String
        With FrmMain
            For i = 0 To 10
                sMap = (10 - i) * 12.0!
                If .ChkMapVoltage.Checked Then
                    sMap = CSng(.Dgv_vMAP.Item(11 - i, 0).Value)
                    sText = To4String(CStr(sMap)) & "V"
                Else
                    sText = sMap.ToString & ""
                End If
                .Dgv_MAP_INJ.Item(0, i).Value = sText
            Next
        End With
    End Sub
End Module
