''' <summary>
''' Builds every data grid on the main and record forms at startup, and switches which of the four
''' numbered tables is current for each function. proInitializeDataGridView first sizes and labels
''' each grid through DgvResetModule. It then runs per-grid setup, the spare-table headers and the
''' units, in that order. Each __tspFun handler compares obj with obj2 by name. On a match,
''' Obj_if_Show or Obj_if_ShowA checks each grid's TspNo button against SwObjNumber to pick or show
''' the matching table, and that function's Imp items become visible. Otherwise, the handler only
''' calls proSelect(obj2, False) and hides its own extras.
''' </summary>
Module Initialise_Dgv
    ''' <summary>
    ''' Converts between seconds and a count of 200 ms steps. When IsSecond is False, i seconds
    ''' become i * 5 steps, rounded by CInt to the nearest integer with ties going to even, so 2.5
    ''' gives 12.5 and then 12. When IsSecond is True, i steps become seconds rounded to one
    ''' decimal, so 7 gives 1.4.
    ''' </summary>
    Public Function Second_Or_200ms(ByVal i As Single, ByVal IsSecond As Boolean) As Single
        If Not IsSecond Then
            Return CInt(i * 1000 / 200)
        Else
            Dim mii As Single = i * 200 / 1000
            Return Math.Round(CDbl(mii), 1)
        End If
    End Function
    ''' <summary>
    ''' Recolors grids according to the function button SwObjFun names: the four Oil_Time grids for
    ''' tspBtnOilTime1 and the four Ign_Angle grids for tspBtnIgnAngle3. The two checks are
    ''' independent, and any other name leaves every grid untouched.
    ''' </summary>
    Public Sub proDgv_Color()

        With FrmMain
            If SwObjFun.name = .tspBtnOilTime1.Name Then
                Color_Module.proDgv_ColorAll(.Dgv_Oil_Time1)
                Color_Module.proDgv_ColorAll(.Dgv_Oil_Time2)
                Color_Module.proDgv_ColorAll(.Dgv_Oil_Time3)
                Color_Module.proDgv_ColorAll(.Dgv_Oil_Time4)
            End If

            If SwObjFun.name = .tspBtnIgnAngle3.Name Then
                Color_Module.proDgv_ColorAll(.Dgv_Ign_Angle1)
                Color_Module.proDgv_ColorAll(.Dgv_Ign_Angle2)
                Color_Module.proDgv_ColorAll(.Dgv_Ign_Angle3)
                Color_Module.proDgv_ColorAll(.Dgv_Ign_Angle4)
            End If
        End With
    End Sub

    ''' <summary>
    ''' 初始化所有数据表格
    ''' </summary>
    Public Sub proInitializeDataGridView()
        With FrmMain
            ' These page references are assigned before the grids are built, and they point at the
            ' same control objects that the calls below initialize.
            DgvPageIdle = .Dgv_Idle_Limit1 : DgvPageOption = .Dgv_Option : DgvPageVoltage = .Dgv_vAFR
            DgvResetModule.InitializeDataGridView(.Dgv_Tps_Option, 14, 2, "TPS Cnt")
            DgvResetModule.InitializeDataGridView(.Dgv_Rpm_Option, NUM_SPEED, 1, "RPM")
            ' Runs only after both option grids above have been created.
            Call __ResetDgvTpsOption()
            ' Grids passed the same counts and label get the same layout, so the AFR record and
            ' poor grids on their own forms match the four-per-function tables.
            DgvResetModule.InitializeDataGridView(frmAfrRecord.Dgv_AFR_Record, NUM_SPEED, 14, "TPS")
            DgvResetModule.InitializeDataGridView(frmAfrPoor.Dgv_AFR_Poor, NUM_SPEED, 14, "TPS")
            DgvResetModule.InitializeDataGridView(.Dgv_Oil_Time1, NUM_SPEED, 14, "TPS")
            DgvResetModule.InitializeDataGridView(.Dgv_Oil_Time2, NUM_SPEED, 14, "TPS")
            DgvResetModule.InitializeDataGridView(.Dgv_Oil_Time3, NUM_SPEED, 14, "TPS")
            DgvResetModule.InitializeDataGridView(.Dgv_Oil_Time4, NUM_SPEED, 14, "TPS")
            DgvResetModule.InitializeDataGridView(.Dgv_Oil_Angle1, NUM_SPEED, 14, "TPS")
            DgvResetModule.InitializeDataGridView(.Dgv_Oil_Angle2, NUM_SPEED, 14, "TPS")
            DgvResetModule.InitializeDataGridView(.Dgv_Oil_Angle3, NUM_SPEED, 14, "TPS")
            DgvResetModule.InitializeDataGridView(.Dgv_Oil_Angle4, NUM_SPEED, 14, "TPS")
            DgvResetModule.InitializeDataGridView(.Dgv_Ign_Angle1, NUM_SPEED, 14, "TPS")
            DgvResetModule.InitializeDataGridView(.Dgv_Ign_Angle2, NUM_SPEED, 14, "TPS")
            DgvResetModule.InitializeDataGridView(.Dgv_Ign_Angle3, NUM_SPEED, 14, "TPS")
            DgvResetModule.InitializeDataGridView(.Dgv_Ign_Angle4, NUM_SPEED, 14, "TPS")
            DgvResetModule.InitializeDataGridView(.Dgv_Ign_Time1, NUM_SPEED, 1, "RPM")
            DgvResetModule.InitializeDataGridView(.Dgv_Ign_Time2, NUM_SPEED, 1, "RPM")
            DgvResetModule.InitializeDataGridView(.Dgv_Ign_Time3, NUM_SPEED, 1, "RPM")
            DgvResetModule.InitializeDataGridView(.Dgv_Ign_Time4, NUM_SPEED, 1, "RPM")
            DgvResetModule.InitializeDataGridView(.Dgv_AFR_Dat1, NUM_SPEED, 14, "TPS")
            DgvResetModule.InitializeDataGridView(.Dgv_AFR_Dat2, NUM_SPEED, 14, "TPS")
            DgvResetModule.InitializeDataGridView(.Dgv_AFR_Dat3, NUM_SPEED, 14, "TPS")
            DgvResetModule.InitializeDataGridView(.Dgv_AFR_Dat4, NUM_SPEED, 14, "TPS")
            DgvResetModule.InitializeDataGridView(.Dgv_Ect_Motor, 11, 2, "ECT")
            DgvResetModule.InitializeDataGridView(.Dgv_EctStrt_Add, 11, 3, "ECT")
            DgvResetModule.InitializeDataGridView(.Dgv_ECT_INJ, NUM_SPEED, 11, "+%PCT")
            DgvResetModule.InitializeDataGridView(.Dgv_ECT_IGN, NUM_SPEED, 11, "±∠°")
            DgvResetModule.InitializeDataGridView(.Dgv_Map_Motor, 11, 1, "MAP")
            DgvResetModule.InitializeDataGridView(.Dgv_IAT_INJ, 11, 1, "MAP")
            DgvResetModule.InitializeDataGridView(.Dgv_EX_ADJ, 15, 2, "ExAdj")
            DgvResetModule.InitializeDataGridView(.Dgv_vAFR, 11, 1, "Point")
            DgvResetModule.InitializeDataGridView(.Dgv_vECT, 11, 1, "MAP")
            DgvResetModule.InitializeDataGridView(.Dgv_vIAT, 11, 1, "MAP")
            DgvResetModule.InitializeDataGridView(.Dgv_vMAP, 11, 1, "MAP")
            DgvResetModule.InitializeDataGridView(____AddControls.Dgv_Spare_Built_in, 6, 1, "Spare")
            DgvResetModule.InitializeDataGridView(.Dgv_Chg, 8, 1, "一体机充电")
            DgvResetModule.InitializeDataGridView(.Dgv_MAP_INJ, NUM_SPEED, 11, "KPa")
            DgvResetModule.InitializeDataGridView(.Dgv_Option, 8, 6, "")
            DgvResetModule.InitializeDataGridView(.Dgv_Idle_Limit1, 8, 4, "IDLE")
            DgvResetModule.InitializeDataGridView(.Dgv_Idle_Limit2, 8, 4, "IDLE")
            DgvResetModule.InitializeDataGridView(.Dgv_Idle_Limit3, 8, 4, "IDLE")
            DgvResetModule.InitializeDataGridView(.Dgv_Idle_Limit4, 8, 4, "IDLE")
            ' The ____AddControls arrays are indexed 1 to 4, lining up with the TspNo1 to TspNo4
            ' buttons that the handlers compare against.
            For i As Integer = 1 To 4
                DgvResetModule.InitializeDataGridView(____AddControls.Dgv_AutoShift(i), 9, 1, "自动换档")
                DgvResetModule.InitializeDataGridView(____AddControls.Dgv_Four_Spare(i), 9, 1, "Spare")
            Next
            DgvResetModule.InitializeDataGridView(____AddControls.Dgv_One_Spare, 9, 1, "Spare")

            ' Extra setup is applied only after these five grids have been initialized above.
            setupDgv_Setup(.Dgv_Option)
            setupDgv_Setup(.Dgv_Idle_Limit1)
            setupDgv_Setup(.Dgv_Idle_Limit2)
            setupDgv_Setup(.Dgv_Idle_Limit3)
            setupDgv_Setup(.Dgv_Idle_Limit4)

            ' Sizing and per-form setup of the record and poor grids follow the initialization of
            ' those same grids.
            formSizeChange.ResetDgvDat()
            proDgvSetup(frmAfrRecord.Dgv_AFR_Record, frmAfrRecord, frmAfrRecord.Tsp)
            proDgvSetup(frmAfrPoor.Dgv_AFR_Poor, frmAfrPoor, frmAfrPoor.Tsp)

            ' The four per-number spare grids share Grp_Four_Spare, so the loop below writes its
            ' caption four times with the same text.
            ___Res_Spare(____AddControls.Dgv_Spare_Built_in, ____AddControls.Grp_Spare_Built_in)
            ___Res_Spare(____AddControls.Dgv_One_Spare, ____AddControls.Grp_One_Spare)
            For i As Integer = 1 To 4
                ___Res_Spare(____AddControls.Dgv_Four_Spare(i), ____AddControls.Grp_Four_Spare)
            Next

            ' Unit reset is the final step, after every grid exists and is labeled.
            Call proResetUnit()
        End With
    End Sub
    ''' <summary>
    ''' Labels a spare grid: it sets the group box caption, names column 0 "Name" with cell (0,0)
    ''' set to "Dat", and gives each other column the header (index + 1) * SPEED_STEP. For example,
    ''' column 1 shows 2 * SPEED_STEP. Obj needs at least one row whenever it has a column, because
    ''' cell (0,0) is always written.
    ''' </summary>
    Public Sub ___Res_Spare(ByVal Obj As DataGridView, ByVal iParent As System.Windows.Forms.GroupBox)
        Dim jj As Integer
        iParent.Text = "Alternate Table"
        For jj = 0 To Obj.ColumnCount - 1
            If jj = 0 Then '对第一列
                Obj.Columns(jj).HeaderCell.Value = "Name"
                Obj.Item(0, 0).Value = "Dat"
            Else '对其他列
                Obj.Columns(jj).HeaderCell.Value = ((jj + 1) * SPEED_STEP).ToString()
            End If
        Next
    End Sub
    '显示/隐藏相应的数据，更新菜单栏，更新当前操作的表格
    Public Sub __tspFunOilTime(ByVal obj, ByVal obj2)
        ' obj and obj2 are late-bound, so any objects with a Name property work. On a match,
        ' ShowDgv becomes the Oil_Time grid whose number button matches SwObjNumber, and the four
        ' ImpInjTime items are shown.
        With FrmMain
            If obj.Name = obj2.Name Then
                Obj_if_Show(.Dgv_Oil_Time1, .TspNo1)
                Obj_if_Show(.Dgv_Oil_Time2, .TspNo2)
                Obj_if_Show(.Dgv_Oil_Time3, .TspNo3)
                Obj_if_Show(.Dgv_Oil_Time4, .TspNo4)
                Call proSelect(obj2, True)
                Call AllNumberShow(True)
                For i As Integer = 1 To 4
                    ImpInjTime(i).Visible = True
                Next
            Else
                Call proSelect(obj2, False)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Shows obj when obj2's name equals SwObjNumber's name and hides it otherwise, so in a set of
    ''' four calls only the control tied to the current number stays visible.
    ''' </summary>
    Public Sub Obj_if_ShowA(ByVal obj As Object, ByVal obj2 As Object)
        If SwObjNumber.name = obj2.name Then
            Call proShow(obj)
        Else
            Call proUnShow(obj)
        End If
    End Sub
    ''' <summary>
    ''' Unlike Obj_if_ShowA, this only assigns ShowDgv on a match and never clears it. If none of
    ''' the four buttons matches, ShowDgv keeps whatever grid it held before.
    ''' </summary>
    Public Sub Obj_if_Show(ByVal obj As Object, ByVal obj2 As Object)
        If SwObjNumber.name = obj2.name Then
            ShowDgv = obj
        End If
    End Sub

    ''' <summary>
    ''' On a match, this handles four per-number sets at once: spare grids, auto-shift grids with
    ''' their ignition and injection check boxes, idle limit grids and config groups. Each set sits
    ''' inside a group box that is shown first.
    ''' </summary>
    Public Sub __tspFunIdleLimit(ByVal obj, ByVal obj2)
        With FrmMain
            If obj.Name = obj2.Name Then
                Call AllNumberShow(True)
                Call proSelect(obj2, True)
                ' The shared spare group is shown only when __IsA15 returns False. The spare grids
                ' inside it are still shown or hidden per number either way.
                If Not __IsA15() Then Call proShow(____AddControls.Grp_Four_Spare)
                Obj_if_ShowA(____AddControls.Dgv_Four_Spare(1), .TspNo1)
                Obj_if_ShowA(____AddControls.Dgv_Four_Spare(2), .TspNo2)
                Obj_if_ShowA(____AddControls.Dgv_Four_Spare(3), .TspNo3)
                Obj_if_ShowA(____AddControls.Dgv_Four_Spare(4), .TspNo4)

                Call proShow(____AddControls.GrpAutoShift)
                Obj_if_ShowA(____AddControls.Dgv_AutoShift(1), .TspNo1)
                Obj_if_ShowA(____AddControls.Dgv_AutoShift(2), .TspNo2)
                Obj_if_ShowA(____AddControls.Dgv_AutoShift(3), .TspNo3)
                Obj_if_ShowA(____AddControls.Dgv_AutoShift(4), .TspNo4)
                Obj_if_ShowA(____AddControls.AutoShift_ChkIgn(1), .TspNo1)
                Obj_if_ShowA(____AddControls.AutoShift_ChkIgn(2), .TspNo2)
                Obj_if_ShowA(____AddControls.AutoShift_ChkIgn(3), .TspNo3)
                Obj_if_ShowA(____AddControls.AutoShift_ChkIgn(4), .TspNo4)
                Obj_if_ShowA(____AddControls.AutoShift_ChkInj(1), .TspNo1)
                Obj_if_ShowA(____AddControls.AutoShift_ChkInj(2), .TspNo2)
                Obj_if_ShowA(____AddControls.AutoShift_ChkInj(3), .TspNo3)
                Obj_if_ShowA(____AddControls.AutoShift_ChkInj(4), .TspNo4)

                Call proShow(.GrpIdleLimit)
                Obj_if_ShowA(.Dgv_Idle_Limit1, .TspNo1)
                Obj_if_ShowA(.Dgv_Idle_Limit2, .TspNo2)
                Obj_if_ShowA(.Dgv_Idle_Limit3, .TspNo3)
                Obj_if_ShowA(.Dgv_Idle_Limit4, .TspNo4)

                Obj_if_ShowA(____AddControls.GrpFourConfig(1), .TspNo1)
                Obj_if_ShowA(____AddControls.GrpFourConfig(2), .TspNo2)
                Obj_if_ShowA(____AddControls.GrpFourConfig(3), .TspNo3)
                Obj_if_ShowA(____AddControls.GrpFourConfig(4), .TspNo4)

                For i As Integer = 1 To 4
                    ImpIdleLimit(i).Visible = True
                Next
                For i As Integer = 1 To 4
                    ImpAutoShift(i).Visible = True
                Next
            Else
                ' Leaving this function hides only the group boxes. The per-number visibility of
                ' their children is left as set and is recomputed on the next match.
                Call proSelect(obj2, False)
                Call proUnShow(.GrpIdleLimit)
                Call proUnShow(____AddControls.GrpAutoShift)
                Call proUnShow(____AddControls.Grp_Four_Spare)
                Call proUnShow(____AddControls.GrpFourConfig(1))
                Call proUnShow(____AddControls.GrpFourConfig(2))
                Call proUnShow(____AddControls.GrpFourConfig(3))
                Call proUnShow(____AddControls.GrpFourConfig(4))
            End If
        End With
    End Sub
    '喷油角度
    Public Sub __tspFunOilAngle(ByVal obj, ByVal obj2)
        With FrmMain
            If obj.Name = obj2.Name Then

                ' Follows the same pattern as the oil time handler, using the Oil_Angle grids and
                ' the ImpInjAngle items.
                Obj_if_Show(.Dgv_Oil_Angle1, .TspNo1)
                Obj_if_Show(.Dgv_Oil_Angle2, .TspNo2)
                Obj_if_Show(.Dgv_Oil_Angle3, .TspNo3)
                Obj_if_Show(.Dgv_Oil_Angle4, .TspNo4)
                Call proSelect(obj2, True)
                Call AllNumberShow(True)
                For i As Integer = 1 To 4
                    ImpInjAngle(i).Visible = True
                Next
            Else
                Call proSelect(obj2, False)
            End If
        End With
    End Sub
    '点火角度
    Public Sub __tspFunIgnAngle(ByVal obj, ByVal obj2)
        With FrmMain
            If obj.Name = obj2.Name Then
                ' Here proSelect and AllNumberShow run before the current grid is chosen, which is
                ' the opposite order from the oil handlers.
                Call proSelect(obj2, True)
                Call AllNumberShow(True)
                Obj_if_Show(.Dgv_Ign_Angle1, .TspNo1)
                Obj_if_Show(.Dgv_Ign_Angle2, .TspNo2)
                Obj_if_Show(.Dgv_Ign_Angle3, .TspNo3)
                Obj_if_Show(.Dgv_Ign_Angle4, .TspNo4)
                For i As Integer = 1 To 4
                    ImpIgnAngle(i).Visible = True
                Next
            Else
                Call proSelect(obj2, False)
            End If
        End With
    End Sub
    '点火时间
    Public Sub __tspFunIgnTime(ByVal obj, ByVal obj2)
        With FrmMain
            If obj.Name = obj2.Name Then
                Call proSelect(obj2, True)
                Call AllNumberShow(True)
                Obj_if_Show(.Dgv_Ign_Time1, .TspNo1)
                Obj_if_Show(.Dgv_Ign_Time2, .TspNo2)
                Obj_if_Show(.Dgv_Ign_Time3, .TspNo3)
                Obj_if_Show(.Dgv_Ign_Time4, .TspNo4)
                For i As Integer = 1 To 4
                    ImpIgnTime(i).Visible = True
                Next
            Else
                Call proSelect(obj2, False)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Besides picking the current AFR_Dat grid, a match shows tspAFR_Tab and a non-match hides it,
    ''' so that tab is visible only while this function is chosen.
    ''' </summary>
    Public Sub __tspFunAFR(ByVal obj, ByVal obj2)
        With FrmMain
            If obj.Name = obj2.Name Then
                Call proSelect(obj2, True)
                Call AllNumberShow(True)
                Obj_if_Show(.Dgv_AFR_Dat1, .TspNo1)
                Obj_if_Show(.Dgv_AFR_Dat2, .TspNo2)
                Obj_if_Show(.Dgv_AFR_Dat3, .TspNo3)
                Obj_if_Show(.Dgv_AFR_Dat4, .TspNo4)
                Call proShow(.tspAFR_Tab)
                For i As Integer = 1 To 4
                    ImpAfr(i).Visible = True
                Next
            Else
                Call proSelect(obj2, False)
                Call proUnShow(.tspAFR_Tab)
            End If
        End With
    End Sub
End Module
