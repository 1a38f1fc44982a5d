''' <summary>
''' Lays out and switches the main form's tool strips, number labels and data grids. Res_tspFunction
''' derives DGV_TOP and DGV_HIGHT from the space above the status strip, and __Reset_tspOtherDown
''' and __Reset_TspVoltage position their strips from those values, so it has to run first.
''' proToolStripPage is the page switch: it stores the chosen page and number, then passes the
''' clicked object to every page handler, and each handler shows its controls when the name matches
''' its button and hides them otherwise. proADgv decides which grid receives typed input, and
''' ShowDgv decides which map grid AllDgvShow leaves visible. The To*String helpers shorten numeric
''' text, and __RefreshTps and __RefreshRpm write one axis label into every map grid.
''' </summary>
Module proToolBar
    ''' <summary>
    ''' These are Byte constants, so any new value must stay within 0 to 255.
    ''' </summary>
    Public Const ToolHeight As Byte = 33
    Public Const ToolNoHeight As Byte = 22
    Public Const ToolWidth As Byte = 140
    Public Const ToolNoWidth As Byte = 50
    Public Const ToolNoWidthEvvirio As Byte = 60
    Public Const ToolNoHeightEvvirio As Byte = 33

    Sub __Reset_tspOtherDown()
        With TspDown
            .Dock = DockStyle.None
            .AutoSize = True
            ' The gap below GrpOtherOptions is a quarter of the row height, clamped to 4..25 px.
            ' With DGV_HIGHT in the 5..55 range that Res_tspFunction produces, the quotient is 1
            ' to 14. For example, 5 gives 1, which is raised to 4, and 55 gives 13.75, which
            ' rounds to 14, so the upper clamp only matters for larger heights.
            Dim i As Integer = DGV_HIGHT / 4
            If i < 4 Then
                i = 4
            Else
                If i > 25 Then
                    i = 25
                End If
            End If
            .Top = FrmMain.GrpOtherOptions.Top + FrmMain.GrpOtherOptions.Height + i
            .Left = picBackLowest.Left
            ' Under the A15 skin, TspDownJpg is laid over TspDown at the same position. Its height
            ' comes from the A15_Fun_Bak image height divided by iiBei.
            If __IsA15() Then
                With TspDownJpg
                    .Top = TspDown.Top
                    .Left = TspDown.Left
                    .Height = My.Resources.A15_Fun_Bak.Height / iiBei
                    .Width = myWidth
                    .BackColor = Color.Transparent
                End With
            End If
        End With
    End Sub

    Sub __Reset_TspVoltage()
        With TspVoltage
            .Dock = DockStyle.None
            .LayoutStyle = ToolStripLayoutStyle.Flow
            .BackColor = Color.Transparent
            .RenderMode = ToolStripRenderMode.System
            .AutoSize = True
            ' DGV_TOP must already be set by Res_tspFunction, or the strip lands at a stale
            ' position.
            .Top = DGV_TOP
            .Left = picBackLowest.Left
        End With

        With FrmMain
            ' Each voltage or option group is passed to ResetGrp2 together with TspVoltage and the
            ' grid it contains, so the groups are placed relative to the strip positioned just
            ' above.
            ResetGrp2(.GrpVAFR, TspVoltage, .Dgv_vAFR)
            ResetGrp2(.GrpVIat, TspVoltage, .Dgv_vIAT)
            ResetGrp2(.GrpVEct, TspVoltage, .Dgv_vECT)
            ResetGrp2(.GrpVMap, TspVoltage, .Dgv_vMAP)
            ResetGrp2(.GrpTpsOption, TspVoltage, .Dgv_Tps_Option)
            ResetGrp2(.GrpRpmOption, TspVoltage, .Dgv_Rpm_Option)
        End With
    End Sub

    Sub Res_tspFunction()
        With FrmMain.tspFunction
            .AutoSize = False
            .Dock = DockStyle.None
            .Top = picBackLowest.Top + JPG_HEIGHT + 0
            .Left = picBackLowest.Left
            .Width = picBackLowest.Width
            .Height = 68
            ' A15 grids start 5 px below picBackLowest itself. Other skins start 5 px below this
            ' 68 px function strip.
            If __IsA15() Then
                DGV_TOP = picBackLowest.Top + picBackLowest.Height + 5
            Else
                DGV_TOP = .Top + .Height + 5
            End If
            ' The row height is the free height down to StuState divided by 15, and Int floors it.
            ' Example: StuState.Top 600 and DGV_TOP 150 give (600-150-2)/15 = 29.87, so DGV_HIGHT
            ' is 29, which is then kept within 5..55.
            DGV_HIGHT = Int((FrmMain.StuState.Top - DGV_TOP - 2) / 15)
            If DGV_HIGHT < 5 Then
                DGV_HIGHT = 5
            ElseIf DGV_HIGHT > 55 Then
                DGV_HIGHT = 55
            End If
            ' Row spacing adds a quarter of the row height, e.g. 29 + 7.25. picRT_Block is made 3
            ' px shorter than a row.
            DGV_IntervalHeight = DGV_HIGHT + DGV_HIGHT / 4
            picRT_Block.Height = DGV_HIGHT - 3
        End With
    End Sub

    Sub ResTspNumber()
        With FrmMain
            ResTspNo(.TspNo1)
            ResTspNo(.TspNo2)
            ResTspNo(.TspNo3)
            ResTspNo(.TspNo4)
        End With

        With FrmMain.tspNumber
            .LayoutStyle = ToolStripLayoutStyle.Flow
            .Dock = DockStyle.None
            .AutoSize = True
        End With

        With FrmMain.tspAFR_Tab
            .Renderer = New DgvDoubleBuffered.CustomRenderer
            .LayoutStyle = ToolStripLayoutStyle.Flow
            .Dock = DockStyle.None
            .AutoSize = True
        End With
    End Sub

    Sub ResTspAddSub()
        With FrmMain.tspAddSub
            .LayoutStyle = ToolStripLayoutStyle.Flow
            .Dock = DockStyle.None
            .AutoSize = True
        End With

        With FrmMain.cboUnit
            ' SelectedIndex 0 needs cboUnit to hold at least one item; on an empty list the
            ' assignment throws ArgumentOutOfRangeException.
            .SelectedIndex = 0
            .DropDownStyle = ComboBoxStyle.DropDownList
        End With
    End Sub

    ''' <summary>
    ''' The members are bound late, so any object without AutoSize, Width and Height fails at run
    ''' time rather than at compile time.
    ''' </summary>
    Sub ResFixedSize(Obj As Object, iWidth As Integer, iHeight As Integer)
        Obj.AutoSize = False
        Obj.Width = iWidth
        Obj.Height = iHeight
    End Sub

    Sub __SetupSizeToolStripLabelOne(Obj As ToolStripLabel)
        Obj.AutoSize = True
        ' The width is read while AutoSize is still True, so it is the width that fits the text,
        ' and 8 px are added. Switching AutoSize off afterwards freezes that width. The height
        ' always follows the FunNoMidEvvirio image, whatever the skin.
        Dim i As Integer = Obj.Width + 8
        Obj.AutoSize = False
        Obj.Height = My.Resources.FunNoMidEvvirio.Height
        Obj.Width = i
        If __IsEvvirio() Then __TspBackImage(Obj)
    End Sub

    Sub ResTspNo(sender As ToolStripLabel)
        sender.AutoSize = False
        ' The Evvirio skin uses the taller, wider size: 60x33 instead of 50x22.
        If __IsEvvirio() = False Then
            sender.Height = ToolNoHeight
            sender.Width = ToolNoWidth
        Else
            sender.Height = ToolHeight
            sender.Width = ToolNoWidthEvvirio
        End If
        sender.TextAlign = ContentAlignment.BottomCenter
    End Sub

    Sub proShow(sender As Object)
        sender.Visible = True
    End Sub

    Sub proUnShow(sender As Object)
        sender.Visible = False
    End Sub

    ''' <summary>
    ''' Rounds to two decimals, adds 0.001 so whole values still print decimals, then keeps four
    ''' characters. Examples: "3" becomes 3.001 and then "3.00"; "12.345" becomes 12.35, then
    ''' 12.351, then "12.3". "123.4" is cut to "123.", and the trailing separator is dropped to give
    ''' "123". Non-numeric text is returned unchanged.
    ''' </summary>
    Function To4String(s As String) As String
        If IsNumeric(s) Then
            Dim t As Single = Math.Round(CSng(s), 2)
            t = t + 0.001
            Dim c As String = CStr(t)
            c = Left(c, 4)
            ' CStr formats with the current culture, so the decimal separator may be a comma.
            ' After Left(c, 4), Mid(c, 4) is just the fourth character.
            If Mid(c, 4) = "." Or Mid(c, 4) = "," Then
                c = Mid(c, 1, 3)
            End If
            Return c
        Else
            Return s
        End If
    End Function

    ''' <summary>
    ''' Same scheme with three decimals and five characters. "2.5" becomes 2.5001 and then "2.500";
    ''' "12.3456" becomes 12.346, then 12.3461, then "12.34".
    ''' </summary>
    Function To5String(s As String) As String
        If IsNumeric(s) Then
            Dim t As Single = Math.Round(CSng(s), 3)
            t = t + 0.0001
            Dim c As String = CStr(t)
            c = Left(c, 5)
            If Mid(c, 5) = "." Or Mid(c, 5) = "," Then
                c = Mid(c, 1, 4)
            End If
            Return c
        Else
            Return s
        End If
    End Function

    ''' <summary>
    ''' Cuts numeric text to four characters without rounding, e.g. "12.345" to "12.3". Non-numeric
    ''' text is returned unchanged.
    ''' </summary>
    Function To4StringMax(s As String) As String
        If IsNumeric(s) Then
            If s.Length <= 4 Then
                Return s
            Else
                Return Left(s, 4)
            End If
        Else
            Return s
        End If
    End Function

    ''' <summary>
    ''' The five-character form of To4StringMax, e.g. "1.23456" becomes "1.234".
    ''' </summary>
    Function To5StringMax(s As String) As String
        If IsNumeric(s) Then
            If s.Length <= 5 Then
                Return s
            Else
                Return Left(s, 5)
            End If
        Else
            Return s
        End If
    End Function

    ''' <summary>
    ''' Row 13 is labelled IDLE. Every other row i reads the TPS table at index 14 - i, so the rows
    ''' run in reverse: row 0 shows entry 14 and row 12 shows entry 2. ChkTpsVoltage chooses between
    ''' a percent count and a voltage shortened by To4String.
    ''' </summary>
    Sub __RefreshTps(i As Integer)
        Dim r As String

        With FrmMain
            If i = 13 Then
                r = "IDLE"
            Else
                If .ChkTpsVoltage.Checked = False Then
                    r = RunTpsCntVoltage("CNT", 14 - i) & "%"
                Else
                    r = To4String(RunTpsCntVoltage("V", 14 - i)) & "V"
                End If
            End If
            ' The same label goes into row i of every fuel, angle and AFR grid, and of the record
            ' and poor grids, so their rows stay aligned.
            .Dgv_Oil_Time1(0, i).Value = r
            .Dgv_Oil_Time2(0, i).Value = r
            .Dgv_Oil_Time3(0, i).Value = r
            .Dgv_Oil_Time4(0, i).Value = r

            .Dgv_Oil_Angle1(0, i).Value = r
            .Dgv_Oil_Angle2(0, i).Value = r
            .Dgv_Oil_Angle3(0, i).Value = r
            .Dgv_Oil_Angle4(0, i).Value = r

            .Dgv_Ign_Angle1(0, i).Value = r
            .Dgv_Ign_Angle2(0, i).Value = r
            .Dgv_Ign_Angle3(0, i).Value = r
            .Dgv_Ign_Angle4(0, i).Value = r

            .Dgv_AFR_Dat1(0, i).Value = r
            .Dgv_AFR_Dat2(0, i).Value = r
            .Dgv_AFR_Dat3(0, i).Value = r
            .Dgv_AFR_Dat4(0, i).Value = r
            frmAfrRecord.Dgv_AFR_Record(0, i).Value = r
            frmAfrPoor.Dgv_AFR_Poor(0, i).Value = r

            If .chkExAdjTPS.Checked Then
                ' The EX ADJ grid uses columns rather than rows, at the forward index i + 1, and
                ' always shows the percent form whatever ChkTpsVoltage says. For i = 13 that is
                ' column 14 with entry 14.
                .Dgv_EX_ADJ.Columns(i + 1).HeaderCell.Value = RunTpsCntVoltage("CNT", i + 1) & "%"
            End If
        End With
    End Sub

    Sub ____HeaderCell(Obj As DataGridView, Column As Integer, s As String)
        Obj.Columns(Column).HeaderCell.Value = s
    End Sub

    ''' <summary>
    ''' Dat reaches each header as a string converted with the current culture, so the decimal
    ''' separator follows the system settings. Column i is written in every map grid, including the
    ''' ignition-time grids that __RefreshTps does not touch.
    ''' </summary>
    Sub __RefreshRpm(i As Integer, Dat As Single)
        '修改Header列表
        Dim Ta As Single = Dat
        With FrmMain
            ____HeaderCell(.Dgv_Oil_Time1, i, Ta)
            ____HeaderCell(.Dgv_Oil_Time2, i, Ta)
            ____HeaderCell(.Dgv_Oil_Time3, i, Ta)
            ____HeaderCell(.Dgv_Oil_Time4, i, Ta)

            ____HeaderCell(.Dgv_Oil_Angle1, i, Ta)
            ____HeaderCell(.Dgv_Oil_Angle2, i, Ta)
            ____HeaderCell(.Dgv_Oil_Angle3, i, Ta)
            ____HeaderCell(.Dgv_Oil_Angle4, i, Ta)

            ____HeaderCell(.Dgv_Ign_Angle1, i, Ta)
            ____HeaderCell(.Dgv_Ign_Angle2, i, Ta)
            ____HeaderCell(.Dgv_Ign_Angle3, i, Ta)
            ____HeaderCell(.Dgv_Ign_Angle4, i, Ta)

            ____HeaderCell(.Dgv_Ign_Time1, i, Ta)
            ____HeaderCell(.Dgv_Ign_Time2, i, Ta)
            ____HeaderCell(.Dgv_Ign_Time3, i, Ta)
            ____HeaderCell(.Dgv_Ign_Time4, i, Ta)

            ____HeaderCell(.Dgv_AFR_Dat1, i, Ta)
            ____HeaderCell(.Dgv_AFR_Dat2, i, Ta)
            ____HeaderCell(.Dgv_AFR_Dat3, i, Ta)
            ____HeaderCell(.Dgv_AFR_Dat4, i, Ta)

            ____HeaderCell(.Dgv_ECT_INJ, i, Ta)
            ____HeaderCell(.Dgv_ECT_IGN, i, Ta)
            ____HeaderCell(.Dgv_MAP_INJ, i, Ta)
        End With

        ____HeaderCell(frmAfrPoor.Dgv_AFR_Poor, i, Ta)
        ____HeaderCell(frmAfrRecord.Dgv_AFR_Record, i, Ta)
    End Sub

    Sub proChkVoltage()
        '刷新电压
        For i = 0 To 13
            __RefreshTps(i)
        Next
    End Sub

    Sub __tspFunInfo(obj As Object)
        With FrmMain
            ' The Info page appears when the clicked object's name matches tspBtnInfoA. Dgv_No
            ' becomes the input target, and proToolStripPage hides it again at the end.
            If obj.Name = .tspBtnInfoA.Name Then
                AllNumberShow(False)
                proADgv(.Dgv_No)
                proShow(.ChkGwVoltage)
                proShow(.GrpSoftSettings)
                proShow(.GrpAFR_Setup)
                proSelect(.tspBtnInfoA, True)
                If __IsA15() = False Then proShow(Grp_One_Spare)
                proShow(.GrpSetup)
                proShow(.GrpInfo)
                ' Grp_Spare_Built_in needs NewFunction or BLogin 2 or 3, and it never appears
                ' under A15. The hide branch hides it unconditionally.
                If (Customer.NewFunction = True) _
                Or (BLogin = 3) _
                Or (BLogin = 2) Then
                    If __IsA15() = False Then
                        proShow(Grp_Spare_Built_in)
                    End If
                End If
                ImpOne1Spare.Visible = True
            Else
                proUnShow(.GrpAFR_Setup)
                proUnShow(.GrpSoftSettings)
                proUnShow(.GrpInfo)
                proUnShow(.GrpSetup)
                proUnShow(.ChkGwVoltage)
                proUnShow(Grp_Spare_Built_in)
                proUnShow(Grp_One_Spare)
                proSelect(.tspBtnInfoA, False)
            End If
        End With
    End Sub

    Sub __tspFunEct_Inj(obj As Object, obj2 As Object)
        With FrmMain
            If obj.Name = obj2.Name Then
                proSelect(obj2, True)
                AllNumberShow(False)
                ' Setting ShowDgv lets the later AllDgvShow(True) pass show this grid while the
                ' False pass hides the rest.
                ShowDgv = .Dgv_ECT_INJ
                proADgv(.Dgv_ECT_INJ)
                ImpEctInj.Visible = True
            Else
                proSelect(obj2, False)
            End If
        End With
    End Sub

    Sub __tspFunEct_Ign(obj As Object, obj2 As Object)
        With FrmMain
            If obj.Name = obj2.Name Then
                proSelect(obj2, True)
                AllNumberShow(False)
                proADgv(.Dgv_ECT_IGN)
                ShowDgv = .Dgv_ECT_IGN
                ImpEctIgn.Visible = True
            Else
                proSelect(obj2, False)
            End If
        End With
    End Sub

    Sub proADgv(Obj As Object)
        RtDgv = Obj
        ' picRT_Block is moved into the newly active grid.
        picRT_Block.Parent = RtDgv
        ' The checks run in order: idle, then option, then voltage. The first one that holds
        ' redirects typed input to its page grid instead of Obj. Clearing sInput drops any
        ' half-typed entry left from the previous grid.
        If proIfDgvIdle() Then
            InputDgv = DgvPageIdle
        ElseIf proIfDgvOption() Then
            InputDgv = DgvPageOption
        ElseIf proIfDgvVoltage() Then
            InputDgv = DgvPageVoltage
        Else
            InputDgv = Obj
        End If
        sInput = ""
        InputDgv.Focus()
    End Sub

    Sub __tspFunCompMap(obj As Object)
        With FrmMain
            If obj.Name = .tspBtnCompMap9.Name Then
                proSelect(.tspBtnCompMap9, True)
                AllNumberShow(False)
                ' Dgv_MAP_INJ is not in the AllDgvShow list, so this handler shows and hides it
                ' directly.
                proShow(.Dgv_MAP_INJ)
                proADgv(.Dgv_MAP_INJ)
                ImpMapInj.Visible = True
            Else
                proSelect(.tspBtnCompMap9, False)
                proUnShow(.Dgv_MAP_INJ)
            End If
        End With
    End Sub

    Sub __ShowExAdjTpsOrRpm(i As Boolean)
        With FrmMain
            .chkExAdjTPS.Visible = i
            .chkExAdjRPM.Visible = i
        End With
    End Sub

    Sub __tspFunOption(obj As Object)
        With FrmMain
            If obj.Name = .tspBtnOptionA.Name Then
                proSelect(.tspBtnOptionA, True)
                AllNumberShow(False)
                ' A15 shows the image strip TspDownJpg; other skins show TspDown.
                If __IsA15() = True Then
                    proShow(TspDownJpg)
                Else
                    proShow(TspDown)
                End If
                proShow(.GrpOtherOptions)
                proADgv(.Dgv_IAT_INJ)
                If (Customer.NewFunction = True) _
                Or (BLogin = 3) _
                Or (BLogin = 2) Then
                    proShow(.GrpExAdj)
                End If
                ' Only logins 2 and 3 get the fan label and the ECT voltage controls.
                If (BLogin = 2) Or (BLogin = 3) Then
                    proShow(.lbl_Open_vFan)
                    proShowEctV()
                End If
                ' This restores the sub-button last chosen on this page, held in SwObjOtherDown.
                proTSP_OtherDown(SwObjOtherDown)
                ImpOption.Visible = True
                ImpMapMotor.Visible = True
                ImpIatInj.Visible = True
                ImpExAdj.Visible = True
                ImpEctStar.Visible = True
                ImpEctMotor.Visible = True
            Else
                proSelect(.tspBtnOptionA, False)
                ' Leaving the page also hides groups that its sub-buttons may have opened, such as
                ' GrpMapMotor, GrpIatInj and GrpEctMotor.
                proUnShow(.GrpVEct)
                proUnShow(TspDown)
                proUnShow(.GrpTpsOption)
                proUnShow(.GrpRpmOption)
                proUnShow(.GrpChg)
                If __IsA15() = True Then
                    proUnShow(TspDownJpg)
                End If
                proUnShow(.GrpOtherOptions)
                __ShowExAdjTpsOrRpm(False)
                proUnShow(.lbl_Open_vFan)
                proUnShow(.GrpMapMotor)
                proUnShow(.GrpIatInj)
                proUnShow(.GrpExAdj)
                proUnShow(.GrpEctMotor)
                proUnShow(.GrpStrtAdd)
            End If
        End With
    End Sub

    Sub __tspFunParameter(obj As Object)
        With FrmMain
            If obj.Name = .tspBtnParameterA.Name Then
                proSelect(.tspBtnParameterA, True)
                AllNumberShow(False)
                proShow(TspVoltage)
                ' Top is set again here because TspVoltage may have been laid out before DGV_TOP
                ' last changed. __iTspbtn restores the remembered sub-selection in SwiTspbtn.
                TspVoltage.Top = DGV_TOP
                __iTspbtn(SwiTspbtn)
                If __IsA15() = False Then
                    If (BLogin = 2) Or (BLogin = 3) Then proShow(.GrpChg)
                End If
                ImpV_Afr.Visible = True
                ImpV_Ect.Visible = True
                ImpV_Iat.Visible = True
                ImpV_Map.Visible = True
                If (BLogin = 2) Or (BLogin = 3) Then
                    ImpTpsOption.Visible = True
                    ImpRpmOption.Visible = True
                    ImpChg.Visible = True
                End If
            Else
                proSelect(.tspBtnParameterA, False)
                proUnShow(TspVoltage)
                proUnShow(.GrpVAFR)
                proUnShow(.GrpVEct)
                proUnShow(.GrpVIat)
                proUnShow(.GrpVMap)
                If __IsA15() = False Then
                    proUnShow(.GrpTpsOption)
                    proUnShow(.GrpRpmOption)
                    proUnShow(.GrpChg)
                End If
            End If
        End With
    End Sub

    Sub AllNumberShow(i As Boolean)
        With FrmMain
            ' A15 delegates to its own number display; other skins toggle the four number labels.
            If __IsA15() Then
                __A15_Number_Show(i)
            Else
                If i = False Then
                    proUnShow(.TspNo1)
                    proUnShow(.TspNo2)
                    proUnShow(.TspNo3)
                    proUnShow(.TspNo4)

                Else
                    proShow(.TspNo1)
                    proShow(.TspNo2)
                    proShow(.TspNo3)
                    proShow(.TspNo4)
                End If
            End If
        End With
    End Sub

    Sub DgvIfShow(obj As Object, i As Boolean)
        ' The True pass shows and activates only the grid named by ShowDgv. The False pass hides
        ' every other grid and leaves that one alone. When ShowDgv is Dgv_No, which is not in the
        ' list, nothing is shown and every grid is hidden.
        If i = True Then
            If obj.name = ShowDgv.Name Then
                proShow(obj)
                proADgv(obj)
            End If
        Else
            If obj.name <> ShowDgv.Name Then
                proUnShow(obj)
            End If
        End If
    End Sub

    Sub AllDgvShow(i As Boolean)
        Dim All As String = ShowDgv.Name
        With FrmMain
            DgvIfShow(.Dgv_Oil_Time1, i)
            DgvIfShow(.Dgv_Oil_Time2, i)
            DgvIfShow(.Dgv_Oil_Time3, i)
            DgvIfShow(.Dgv_Oil_Time4, i)

            DgvIfShow(.Dgv_Oil_Angle1, i)
            DgvIfShow(.Dgv_Oil_Angle2, i)
            DgvIfShow(.Dgv_Oil_Angle3, i)
            DgvIfShow(.Dgv_Oil_Angle4, i)

            DgvIfShow(.Dgv_Ign_Angle1, i)
            DgvIfShow(.Dgv_Ign_Angle2, i)
            DgvIfShow(.Dgv_Ign_Angle3, i)
            DgvIfShow(.Dgv_Ign_Angle4, i)

            DgvIfShow(.Dgv_Ign_Time1, i)
            DgvIfShow(.Dgv_Ign_Time2, i)
            DgvIfShow(.Dgv_Ign_Time3, i)
            DgvIfShow(.Dgv_Ign_Time4, i)

            DgvIfShow(.Dgv_AFR_Dat1, i)
            DgvIfShow(.Dgv_AFR_Dat2, i)
            DgvIfShow(.Dgv_AFR_Dat3, i)
            DgvIfShow(.Dgv_AFR_Dat4, i)

            DgvIfShow(.Dgv_ECT_IGN, i)
            DgvIfShow(.Dgv_ECT_INJ, i)
        End With
    End Sub

    Sub proSW2_Select(Obj1 As Object, Obj2 As Object, Obj3 As Object)
        ' Obj1 is the clicked object, Obj2 the button and Obj3 the group it controls. On a
        ' mismatch the button is cleared, the group is hidden and the method returns.
        If Obj1.name <> Obj2.name Then
            proSelect(Obj2, False)
            proUnShow(Obj3)
            Exit Sub
        Else
            proSelect(Obj2, True)
            proShow(Obj3)
        End If

        With FrmMain
            ' The group is mapped to the grid that should take input. Groups with no case here,
            ' such as GrpTpsOption, leave the current input grid unchanged.
            Select Case Obj3.name
                Case .GrpEctMotor.Name
                    proADgv(.Dgv_Ect_Motor)
                Case .GrpStrtAdd.Name
                    proADgv(.Dgv_EctStrt_Add)
                Case .GrpIatInj.Name
                    proADgv(.Dgv_IAT_INJ)
                Case .GrpVAFR.Name
                    proADgv(.Dgv_vAFR)
                Case .GrpVIat.Name
                    proADgv(.Dgv_vIAT)
                Case .GrpVEct.Name
                    proADgv(.Dgv_vECT)
                Case .GrpVMap.Name
                    proADgv(.Dgv_vMAP)
            End Select
        End With
    End Sub

    Sub proToolStripPage(Obj As Object, ObjNumber As Object)
        SwObjFun = Obj
        SwObjNumber = ObjNumber
        sInput = ""
        ' Order matters here. The page state and the number highlight are set first, then ShowDgv
        ' is reset to Dgv_No, so only the handler for the chosen page can name a grid.
        DisVisibleAllMenuAdd()
        proToolStripNumber(ObjNumber)
        With FrmMain
            __HowMuchDgv(Obj)
            ShowDgv = .Dgv_No
            ' Every handler receives the same clicked object. The matching one shows its controls
            ' and all the others hide theirs, so switching pages needs no record of the previous
            ' page.
            __tspFunIdleLimit(SwObjFun, .tspBtnIdleLimit6)
            __tspFunOilTime(SwObjFun, .tspBtnOilTime1)
            __tspFunOilAngle(SwObjFun, .tspBtnOilAngle2)
            __tspFunIgnAngle(SwObjFun, .tspBtnIgnAngle3)
            __tspFunIgnTime(SwObjFun, .tspBtnIgnTime4)
            __tspFunAFR(SwObjFun, .tspBtnAFR5)
            __tspFunEct_Inj(SwObjFun, .tspBtnCompEctInj7)
            __tspFunEct_Ign(SwObjFun, .tspBtnCompEctIgn8)
            __tspFunCompMap(SwObjFun)
            __tspFunInfo(SwObjFun)
            __tspFunOption(SwObjFun)
            __tspFunParameter(SwObjFun)

            ' The True pass runs before the False pass, so the chosen grid is shown and activated
            ' and then every other grid is hidden.
            AllDgvShow(True)
            AllDgvShow(False)

            ' Dgv_No is hidden here whatever page was chosen, even when the Info handler made it
            ' the input target.
            .Dgv_No.Visible = False
        End With

        proDgv_Color()
        AllRowHeader()
    End Sub

    Sub proToolStripNumber(obj As Object)
        With FrmMain
            Sw_Number(obj, .TspNo1)
            Sw_Number(obj, .TspNo2)
            Sw_Number(obj, .TspNo3)
            Sw_Number(obj, .TspNo4)
        End With
    End Sub

    Sub Sw_Number(Obj1 As Object, Obj2 As Object)
        ' Labels are matched by Name, so exactly the label passed in is highlighted and the other
        ' three are cleared.
        If Obj1.name = Obj2.name Then
            proSelectNumberLabel(Obj2, True)
        Else
            proSelectNumberLabel(Obj2, False)
        End If
    End Sub
    Public Sub __SetupSizeToolStripLabel()
        For Each Item In FrmMain.tspFunction.Items
            ' Only ToolStripLabel items are resized; items of other kinds keep their size.
            If TypeOf Item Is ToolStripLabel Then __SetupSizeToolStripLabelOne(Item)
        Next
    End Sub
End Module
