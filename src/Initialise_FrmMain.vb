''' <summary>
''' Brings the main form and its two AFR forms to their starting state in one fixed sequence.
''' Transmission is blocked first. The menu style is then chosen by theme before controls are added,
''' language, fonts, grids and colours are set up, the three load-finished flags are raised and the
''' icons are drawn. Theme backgrounds come last, and grid events are attached only at the very end.
''' </summary>
Module Initialise_FrmMain
    Sub Reset_FrmMain()
        With FrmMain
            ' Transmission readiness is cleared before any setup call runs.
            Uart.B_READY_TX = False
            Call CheckSOLRIVIA_Path()
            If __IsEvvirio() Then
                .MenuStrip.RenderMode = ToolStripRenderMode.System

            ElseIf __IsA15() Then
                ' The A15 layout hides the menu, the main toolbar and the language label instead
                ' of restyling them.
                .MenuStrip.Visible = False
                .tspMain.Visible = False
                .lblLng.Visible = False
            Else
                .MenuStrip.RenderMode = ToolStripRenderMode.ManagerRenderMode
            End If

            Call proTspNoWhile()
            Call proAddControls()
            Call LanguageSetup.ResetLanguage()
            Call proDgvDoublebuffered()
            Call TypeDef_Guest.proGuest()
            Call ResFrmMain()
            Call ResFrmAfr(frmAfrRecord)
            Call ResFrmAfr(frmAfrPoor)
            Call ResFont()
            ' The current selection starts at TspNo1 and tspBtnOilTime1 before the toolbars are
            ' reset.
            SwObjNumber = .TspNo1
            SwObjFun = .tspBtnOilTime1
            Call Initialise_Res1.ResToolStripMain()
            Call AddSwComItems()
            .SwCom.Width = 70
            proFormName("")
            ' The UART state goes back to 0 and the status bar to "OFF" before ResetRT and the
            ' number strips are set up.
            Uart.CurState = 0
            proStatusBar("OFF")
            Call ResetRT()
            Call ResTspNumber()
            Call ResTspAddSub()
            Call Place_TspAddSubB()
            Call proInitializeDataGridView()
            Call AllRowHeader()
            SwObjOtherDown = TspBtnDown(0)
            Call OverLogin(0)
            Call ReadSystemLanguage()
            Call proDgv_Color()
            proSetupOpenFanLabel()
            Call proGuestEvvirio()
            Call LanguageSetup.SetupLanguage()
            ' The three load-finished flags are raised only after language setup, so the calls
            ' from proExAdj_TpsOrRpm onward run with them True.
            FrmMain_Load_Over = True
            FrmAfrRecord_Load_Over = True
            FrmAfrPoor_Load_Over = True
            Call proExAdj_TpsOrRpm()
            Call proAFR_CONTROL_1(False)
            ' Toolbar icons are set after language setup, so the theme's images are the last ones
            ' applied.
            Call ____SetGuestIcon()
            '-------
            FrmMain.BackgroundImageLayout = ImageLayout.Tile
            If __IsEvvirio() Then
                .StuState.BackgroundImage = Customer.picBackImg
                .tspLblUart.BackgroundImage = Customer.picBackImg
                .BackgroundImage = Customer.picBackImg
                .MenuStrip.BackgroundImage = My.Resources.imgMenuBg
                .tspMain.BackgroundImage = My.Resources.imgTspMainBg
            Else
                If __IsA15() = False Then
                    .GrpAFR_Setup.BackgroundImage = My.Resources.Background_AFR
                End If
            End If
        End With
        '---------
        If __IsEvvirio() Then
            ' Grid colours are set up only for Evvirio, after the With block has finished with the
            ' form.
            Call __DgvColor_Setup()
        End If
        ' Grid event handlers are attached last, once proInitializeDataGridView and the colour
        ' setup have run.
        Call __AddDgvEvent()
    End Sub
End Module
