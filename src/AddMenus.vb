' Builds the file-import submenu, gives it translated captions, and turns a click on one of its
' items into a call to proImportFile with a source grid and a target grid. AddMenuInjTime must run
' first: it creates every item under FrmMain.menuImp through myAddMenu, which names each item and
' attaches proImport_Click. AddMenuLanguage and DisVisibleAllMenuAdd then set text and visibility
' on those same module-level items. On a click, proImport_Click picks the grid that belongs to the
' item, and proImpDgvTo stores it in ImpDgvForm. proImpDgvTo also stores the chosen target in
' ImpDgvTo, and the two shared fields are then handed to the import routine.
Imports norteRen.AddControlsTypeDef
Imports norteRen.LanguageSetup
Module AddMenus


    ''' <summary>
    ''' Sets ImpDgvForm to the given grid and ImpDgvTo to the grid that should receive the import.
    ''' For the seven numbered families, the target is the member picked by the current SwObjNumber
    ''' selection; any other grid is its own target.
    ''' </summary>
    Public Sub proImpDgvTo(ByVal iDgv As DataGridView)
        ' Mid with start equal to the length returns only the last character of SwObjNumber's
        ' name, which is converted to Byte, so that name must end in a digit. For example, a name
        ' ending in "3" gives m = 3.
        Dim m As Byte = Mid(SwObjNumber.name, SwObjNumber.name.length)
        With FrmMain
            ' Must be set before the Select, because proImport_Click later passes this field to
            ' proImportFile as the source.
            ImpDgvForm = iDgv
            ' A family matches only when ObjName gives the same value for the argument as for that
            ' family's first grid (number 1, or Dgv_AutoShift(1)); the first matching Case wins.
            Select Case ObjName(iDgv)
                Case ObjName(.Dgv_Oil_Time1)
                    Select Case m
                        Case 1
                            ImpDgvTo = .Dgv_Oil_Time1
                        Case 2
                            ImpDgvTo = .Dgv_Oil_Time2
                        Case 3
                            ImpDgvTo = .Dgv_Oil_Time3
                        ' Any m other than 1, 2 or 3, such as 0 or 7, selects member 4.
                        Case Else
                            ImpDgvTo = .Dgv_Oil_Time4
                    End Select
                Case ObjName(.Dgv_Oil_Angle1)
                    Select Case m
                        Case 1
                            ImpDgvTo = .Dgv_Oil_Angle1
                        Case 2
                            ImpDgvTo = .Dgv_Oil_Angle2
                        Case 3
                            ImpDgvTo = .Dgv_Oil_Angle3
                        Case Else
                            ImpDgvTo = .Dgv_Oil_Angle4
                    End Select
                Case ObjName(.Dgv_Ign_Angle1)
                    Select Case m
                        Case 1
                            ImpDgvTo = .Dgv_Ign_Angle1
                        Case 2
                            ImpDgvTo = .Dgv_Ign_Angle2
                        Case 3
                            ImpDgvTo = .Dgv_Ign_Angle3
                        Case Else
                            ImpDgvTo = .Dgv_Ign_Angle4
                    End Select
                Case ObjName(.Dgv_Ign_Time1)
                    Select Case m
                        Case 1
                            ImpDgvTo = .Dgv_Ign_Time1
                        Case 2
                            ImpDgvTo = .Dgv_Ign_Time2
                        Case 3
                            ImpDgvTo = .Dgv_Ign_Time3
                        Case Else
                            ImpDgvTo = .Dgv_Ign_Time4
                    End Select
                Case ObjName(.Dgv_AFR_Dat1)
                    Select Case m
                        Case 1
                            ImpDgvTo = .Dgv_AFR_Dat1
                        Case 2
                            ImpDgvTo = .Dgv_AFR_Dat2
                        Case 3
                            ImpDgvTo = .Dgv_AFR_Dat3
                        Case Else
                            ImpDgvTo = .Dgv_AFR_Dat4
                    End Select
                Case ObjName(.Dgv_Idle_Limit1)
                    Select Case m
                        Case 1
                            ImpDgvTo = .Dgv_Idle_Limit1
                        Case 2
                            ImpDgvTo = .Dgv_Idle_Limit2
                        Case 3
                            ImpDgvTo = .Dgv_Idle_Limit3
                        Case Else
                            ImpDgvTo = .Dgv_Idle_Limit4
                    End Select
                ' The auto-shift grids are held in the ____AddControls array, at indices 1 to 4,
                ' instead of as fields on FrmMain.
                Case ObjName(____AddControls.Dgv_AutoShift(1))
                    Select Case m
                        Case 1
                            ImpDgvTo = ____AddControls.Dgv_AutoShift(1)
                        Case 2
                            ImpDgvTo = ____AddControls.Dgv_AutoShift(2)
                        Case 3
                            ImpDgvTo = ____AddControls.Dgv_AutoShift(3)
                        Case Else
                            ImpDgvTo = ____AddControls.Dgv_AutoShift(4)
                    End Select
                ' Grids with a single instance, such as Dgv_Ect_Motor, and anything unmatched
                ' import into themselves.
                Case Else
                    ImpDgvTo = iDgv
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Upper-casing makes menu-item name comparisons in proImport_Click ignore letter case.
    ''' </summary>
    Public Function ObjNameFull(ByVal obj) As String
        Return obj.name.ToUpper
    End Function
    ''' <summary>
    ''' Click handler shared by every item that myAddMenu creates; Obj is the clicked item. The item
    ''' fixes the source grid, and proImpDgvTo picks the target.
    ''' </summary>
    Public Sub proImport_Click(Obj As ToolStripMenuItem, e As EventArgs)
        Dim s As String = Obj.Name
        Dim m As Integer = Mid(SwObjNumber.name, SwObjNumber.name.length)
        With FrmMain
            ' Compares the clicked item's name with each stored item's name. Because
            ' AddMenuInjTime gives every item a distinct name, at most one Case can match. For
            ' example, "ImpIgnTime2" selects Dgv_Ign_Time2 as source, and with SwObjNumber ending
            ' in 4 the target becomes Dgv_Ign_Time4.
            Select Case ObjNameFull(Obj)
                Case ObjNameFull(ImpInjTime(1))
                    proImpDgvTo(.Dgv_Oil_Time1)
                Case ObjNameFull(ImpInjTime(2))
                    proImpDgvTo(.Dgv_Oil_Time2)
                Case ObjNameFull(ImpInjTime(3))
                    proImpDgvTo(.Dgv_Oil_Time3)
                Case ObjNameFull(ImpInjTime(4))
                    proImpDgvTo(.Dgv_Oil_Time4)
                Case ObjNameFull(ImpInjAngle(1))
                    proImpDgvTo(.Dgv_Oil_Angle1)
                Case ObjNameFull(ImpInjAngle(2))
                    proImpDgvTo(.Dgv_Oil_Angle2)
                Case ObjNameFull(ImpInjAngle(3))
                    proImpDgvTo(.Dgv_Oil_Angle3)
                Case ObjNameFull(ImpInjAngle(4))
                    proImpDgvTo(.Dgv_Oil_Angle4)
                Case ObjNameFull(ImpIgnTime(1))
                    proImpDgvTo(.Dgv_Ign_Time1)
                Case ObjNameFull(ImpIgnTime(2))
                    proImpDgvTo(.Dgv_Ign_Time2)
                Case ObjNameFull(ImpIgnTime(3))
                    proImpDgvTo(.Dgv_Ign_Time3)
                Case ObjNameFull(ImpIgnTime(4))
                    proImpDgvTo(.Dgv_Ign_Time4)
                Case ObjNameFull(ImpIgnAngle(1))
                    proImpDgvTo(.Dgv_Ign_Angle1)
                Case ObjNameFull(ImpIgnAngle(2))
                    proImpDgvTo(.Dgv_Ign_Angle2)
                Case ObjNameFull(ImpIgnAngle(3))
                    proImpDgvTo(.Dgv_Ign_Angle3)
                Case ObjNameFull(ImpIgnAngle(4))
                    proImpDgvTo(.Dgv_Ign_Angle4)
                Case ObjNameFull(ImpAfr(1))
                    proImpDgvTo(.Dgv_AFR_Dat1)
                Case ObjNameFull(ImpAfr(2))
                    proImpDgvTo(.Dgv_AFR_Dat2)
                Case ObjNameFull(ImpAfr(3))
                    proImpDgvTo(.Dgv_AFR_Dat3)
                Case ObjNameFull(ImpAfr(4))
                    proImpDgvTo(.Dgv_AFR_Dat4)
                Case ObjNameFull(ImpIdleLimit(1))
                    proImpDgvTo(.Dgv_Idle_Limit1)
                Case ObjNameFull(ImpIdleLimit(2))
                    proImpDgvTo(.Dgv_Idle_Limit2)
                Case ObjNameFull(ImpIdleLimit(3))
                    proImpDgvTo(.Dgv_Idle_Limit3)
                Case ObjNameFull(ImpIdleLimit(4))
                    proImpDgvTo(.Dgv_Idle_Limit4)
                ' These four are routed the same way as the FrmMain grids, using the matching
                ' ____AddControls.Dgv_AutoShift element as source.
                Case ObjNameFull(ImpAutoShift(1))
                    proImpDgvTo(____AddControls.Dgv_AutoShift(1))
                Case ObjNameFull(ImpAutoShift(2))
                    proImpDgvTo(____AddControls.Dgv_AutoShift(2))
                Case ObjNameFull(ImpAutoShift(3))
                    proImpDgvTo(____AddControls.Dgv_AutoShift(3))
                Case ObjNameFull(ImpAutoShift(4))
                    proImpDgvTo(____AddControls.Dgv_AutoShift(4))
                Case ObjNameFull(ImpEctMotor)
                    proImpDgvTo(.Dgv_Ect_Motor)
                Case ObjNameFull(ImpEctStar)
                    proImpDgvTo(.Dgv_EctStrt_Add)
                Case ObjNameFull(ImpEctInj)
                    proImpDgvTo(.Dgv_ECT_INJ)
                Case ObjNameFull(ImpEctIgn)
                    proImpDgvTo(.Dgv_ECT_IGN)
                Case ObjNameFull(ImpMapInj)
                    proImpDgvTo(.Dgv_MAP_INJ)
                Case ObjNameFull(ImpOption)
                    proImpDgvTo(.Dgv_Option)
                Case ObjNameFull(ImpMapMotor)
                    proImpDgvTo(.Dgv_Map_Motor)
                Case ObjNameFull(ImpIatInj)
                    proImpDgvTo(.Dgv_IAT_INJ)
                Case ObjNameFull(ImpExAdj)
                    proImpDgvTo(.Dgv_EX_ADJ)
                Case ObjNameFull(ImpV_Afr)
                    proImpDgvTo(.Dgv_vAFR)
                Case ObjNameFull(ImpV_Ect)
                    proImpDgvTo(.Dgv_vECT)
                Case ObjNameFull(ImpV_Iat)
                    proImpDgvTo(.Dgv_vIAT)
                Case ObjNameFull(ImpV_Map)
                    proImpDgvTo(.Dgv_vMAP)
                ' The spare item maps to a grid from ____AddControls, and the next three map to
                ' option and Chg grids on FrmMain; all of these import into themselves.
                Case ObjNameFull(ImpOne1Spare)
                    proImpDgvTo(____AddControls.Dgv_Spare_Built_in)
                Case ObjNameFull(ImpTpsOption)
                    proImpDgvTo(FrmMain.Dgv_Tps_Option)
                Case ObjNameFull(ImpRpmOption)
                    proImpDgvTo(FrmMain.Dgv_Rpm_Option)
                Case ObjNameFull(ImpChg)
                    proImpDgvTo(FrmMain.Dgv_Chg)
                ' An unrecognised item returns before the import, so ImpDgvForm and ImpDgvTo keep
                ' their previous values.
                Case Else
                    Exit Sub
            End Select
        End With
        ' Reads the two fields that proImpDgvTo has just set.
        proImportFile(ImpDgvForm, ImpDgvTo)
    End Sub

    ''' <summary>
    ''' Attaches Obj under ObjUp, uses s as both name and first caption, and wires the click to
    ''' proImport_Click. The name is what proImport_Click later matches on, so s must be unique
    ''' among the items.
    ''' </summary>
    Public Sub myAddMenu(Obj As ToolStripMenuItem, ObjUp As ToolStripMenuItem, s As String)
        With FrmMain
            ObjUp.DropDownItems.Add(Obj)
            ' The caption set here stays visible until AddMenuLanguage replaces it.
            Obj.Name = s
            Obj.Text = s
            ' The handler takes a ToolStripMenuItem as its first parameter, and the event's sender
            ' is this item. Each call adds one more handler, so calling it twice for the same item
            ' would import twice per click.
            AddHandler Obj.Click, New EventHandler(AddressOf proImport_Click)
        End With
    End Sub
    ''' <summary>
    ''' Hides every item AddMenuInjTime created; each must already exist, or setting Visible on a
    ''' Nothing element fails.
    ''' </summary>
    Public Sub DisVisibleAllMenuAdd()
        ' The numbered arrays are used only at indices 1 to 4 throughout this module.
        For i As Integer = 1 To 4
            ImpInjTime(i).Visible = False
            ImpInjAngle(i).Visible = False
            ImpIgnTime(i).Visible = False
            ImpIgnAngle(i).Visible = False
            ImpAfr(i).Visible = False
            ImpIdleLimit(i).Visible = False
            ImpAutoShift(i).Visible = False
        Next
        ' The single-instance items are hidden individually; none of them sits in an array.
        ImpTpsOption.Visible = False
        ImpRpmOption.Visible = False
        ImpChg.Visible = False
        ImpEctMotor.Visible = False
        ImpEctStar.Visible = False
        ImpEctInj.Visible = False
        ImpEctIgn.Visible = False
        ImpMapInj.Visible = False
        ImpOption.Visible = False
        ImpMapMotor.Visible = False
        ImpIatInj.Visible = False
        ImpExAdj.Visible = False
        ImpV_Afr.Visible = False
        ImpV_Ect.Visible = False
        ImpV_Iat.Visible = False
        ImpV_Map.Visible = False
        ImpOne1Spare.Visible = False
    End Sub

    '----------------------------------------------
    Public Sub AddMenuLanguage()
        ' Numbered captions combine a Lng entry with the member number, for example Lng(30) & "
        ' No." & 2 gives the text of entry 30 followed by " No.2". Needs AddMenuInjTime to have
        ' run, or the array elements are Nothing.
        For i As Integer = 1 To 4
            ImpInjTime(i).Text = Lng(30) & " No." & i
            ImpInjAngle(i).Text = Lng(31) & " No." & i
            ImpIgnTime(i).Text = Lng(33) & " No." & i
            ImpIgnAngle(i).Text = Lng(32) & " No." & i
            ImpAfr(i).Text = Lng(34) & " No." & i
            ImpIdleLimit(i).Text = Lng(38) & " No." & i
            ImpAutoShift(i).Text = Lng(130) & " No." & i
        Next
        ' Single-instance items take their Lng text unchanged. ImpTpsOption, ImpRpmOption and
        ' ImpChg are not set here, so they keep the caption myAddMenu gave them.
        ImpEctMotor.Text = Lng(44)
        ImpEctStar.Text = Lng(94)
        ImpEctInj.Text = Lng(35)
        ImpEctIgn.Text = Lng(36)
        ImpMapInj.Text = Lng(37)
        ImpOption.Text = Lng(39)

        ImpMapMotor.Text = Lng(43)
        ImpIatInj.Text = Lng(49)
        ImpExAdj.Text = Lng(51)

        ImpV_Afr.Text = Lng(48)
        ImpV_Ect.Text = Lng(45)
        ImpV_Iat.Text = Lng(46)
        ImpV_Map.Text = Lng(47)
        ImpOne1Spare.Text = Lng(50)
        Exit Sub

    End Sub

    '----------------------------------------------
    Public Sub AddMenuInjTime()
        ' Creates every item and appends it to FrmMain.menuImp, so the order of these calls is the
        ' order in the menu. Running it again would append a second set and replace the
        ' module-level references, leaving the first set in the menu.
        With FrmMain
            For i As Integer = 1 To 4
                ' Each element gets a fresh item before myAddMenu attaches it, and the name ends
                ' in i so it matches the number that proImport_Click checks.
                ImpInjTime(i) = New ToolStripMenuItem
                myAddMenu(ImpInjTime(i), .menuImp, "ImpInjTime" & i)
            Next
            For i As Integer = 1 To 4
                ImpInjAngle(i) = New ToolStripMenuItem
                myAddMenu(ImpInjAngle(i), .menuImp, "ImpInjAngle" & i)
            Next
            For i As Integer = 1 To 4
                ImpIgnTime(i) = New ToolStripMenuItem
                myAddMenu(ImpIgnTime(i), .menuImp, "ImpIgnTime" & i)
            Next
            For i As Integer = 1 To 4
                ImpIgnAngle(i) = New ToolStripMenuItem
                myAddMenu(ImpIgnAngle(i), .menuImp, "ImpIgnAngle" & i)
            Next
            For i As Integer = 1 To 4
                ImpAfr(i) = New ToolStripMenuItem
                myAddMenu(ImpAfr(i), .menuImp, "ImpAfr" & i)
            Next
            For i As Integer = 1 To 4
                ImpIdleLimit(i) = New ToolStripMenuItem
                myAddMenu(ImpIdleLimit(i), .menuImp, "ImpIdleLimit" & i)
            Next
            For i As Integer = 1 To 4
                ImpAutoShift(i) = New ToolStripMenuItem
                myAddMenu(ImpAutoShift(i), .menuImp, "ImpAutoShift" & i)
            Next
            ' Items with one instance each are created after the seven numbered groups, so they
            ' appear below them in the menu.
            ImpTpsOption = New ToolStripMenuItem
            myAddMenu(ImpTpsOption, .menuImp, "ImpTpsOption")

            ImpRpmOption = New ToolStripMenuItem
            myAddMenu(ImpRpmOption, .menuImp, "ImpRpmOption")

            ImpChg = New ToolStripMenuItem
            myAddMenu(ImpChg, .menuImp, "ImpChg")
            ImpOption = New ToolStripMenuItem
            myAddMenu(ImpOption, .menuImp, "ImpOption")

            ImpEctMotor = New ToolStripMenuItem
            myAddMenu(ImpEctMotor, .menuImp, "ImpEctMotor")

            ImpEctStar = New ToolStripMenuItem
            myAddMenu(ImpEctStar, .menuImp, "ImpEctStar")

            ImpMapInj = New ToolStripMenuItem
            myAddMenu(ImpMapInj, .menuImp, "ImpMapInj")

            ImpMapMotor = New ToolStripMenuItem
            myAddMenu(ImpMapMotor, .menuImp, "ImpMapMotor")

            ImpEctInj = New ToolStripMenuItem
            myAddMenu(ImpEctInj, .menuImp, "ImpEctInj")

            ImpEctIgn = New ToolStripMenuItem
            myAddMenu(ImpEctIgn, .menuImp, "ImpEctIgn")

            ImpIatInj = New ToolStripMenuItem
            myAddMenu(ImpIatInj, .menuImp, "ImpIatInj")
            ImpExAdj = New ToolStripMenuItem
            myAddMenu(ImpExAdj, .menuImp, "ImpExAdj")

            ImpV_Afr = New ToolStripMenuItem
            myAddMenu(ImpV_Afr, .menuImp, "ImpV_Afr")
            ImpV_Ect = New ToolStripMenuItem
            myAddMenu(ImpV_Ect, .menuImp, "ImpV_Ect")
            ImpV_Iat = New ToolStripMenuItem
            myAddMenu(ImpV_Iat, .menuImp, "ImpV_Iat")
            ImpV_Map = New ToolStripMenuItem
            myAddMenu(ImpV_Map, .menuImp, "ImpV_Map")
            ImpOne1Spare = New ToolStripMenuItem
            myAddMenu(ImpOne1Spare, .menuImp, "ImpOne1Spare")

        End With
    End Sub
End Module
