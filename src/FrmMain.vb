''' <summary>
''' The main window's events: thin handlers that call the module routines.
''' </summary>
Public Class FrmMain

    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Reset_FrmMain()
        ' The flag goes up after Reset_FrmMain has built the window and before sizing and the
        ' first page, so OverLogin calls __DrawPlaceReset only once that reset has finished; the
        ' first page shown is whatever SwObjFun and SwObjNumber already hold.
        FrmMain_Reset_Over = True
        Call proChangeSize()
        Call proToolStripPage(SwObjFun, SwObjNumber)
    End Sub

    Private Sub FrmMain_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Every resize goes through the same layout routine that Load runs once after the reset.
        Call proChangeSize()
    End Sub

    Private Sub FrmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The serial link is closed as the window goes; this handler leaves e.Cancel alone.
        Call PositiveCloseUart()
    End Sub

    Private Sub FrmMain_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' The form itself is handed over with the event; proKeyIn leaves Ctrl and Alt combinations
        ' and the sending of a page on Enter to this path.
        Call proFormKeyDown(e, Me)
    End Sub

    '---------- ECU link: timers and the ECU button ----------

    Private Sub tmrRxCom_Tick(sender As Object, e As EventArgs) Handles tmrRxCom.Tick
        ' Each tick hands control to proUartTim, so the timer's interval alone sets how often
        ' incoming data is handled.
        Call proUartTim()
    End Sub

    Private Sub tmrTx100ms_Tick(sender As Object, e As EventArgs) Handles tmrTx100ms.Tick
        ' Periodic sending is kept apart from receiving on its own timer.
        Call proTx100ms()
    End Sub

    Private Sub tspBtnOpenClose_Click(sender As Object, e As EventArgs) Handles tspBtnOpenClose.Click
        ' One button toggles the link: while the port is open it closes, otherwise it opens.
        If ESP.IsOpen Then
            ' The link state is set to CLOSE before the port is shut, so the timers see the link
            ' as closing.
            Uart.CurState = COM_UART.Mode.CLOSE
            Call ComOpenClose("CLOSE")
        Else
            Call ComOpenClose("OPEN")
        End If
    End Sub

    '---------- ECU transfers ----------

    Private Sub tspBtnRead_Click(sender As Object, e As EventArgs) Handles tspBtnRead.Click
        Call proKeyRdCur()
    End Sub

    Private Sub tspBtnSend_Click(sender As Object, e As EventArgs) Handles tspBtnSend.Click
        Call proKeyWrCur()
    End Sub

    Private Sub tspBtnReadAll_Click(sender As Object, e As EventArgs) Handles tspBtnReadAll.Click
        Call proKeyReadAll()
    End Sub

    Private Sub tspBtnSendAll_Click(sender As Object, e As EventArgs) Handles tspBtnSendAll.Click
        Call proKeyWriteAll()
    End Sub

    Private Sub tspBtnReset_Click(sender As Object, e As EventArgs) Handles tspBtnReset.Click
        Call proKeyReset()
    End Sub

    Private Sub menuRdCur_Click(sender As Object, e As EventArgs) Handles menuRdCur.Click
        ' Each menu entry replays its toolbar button, so the button's Click handler is the one
        ' path for that action.
        tspBtnRead.PerformClick()
    End Sub

    Private Sub menuWrCur_Click(sender As Object, e As EventArgs) Handles menuWrCur.Click
        tspBtnSend.PerformClick()
    End Sub

    Private Sub menuReadAll_Click(sender As Object, e As EventArgs) Handles menuReadAll.Click
        tspBtnReadAll.PerformClick()
    End Sub

    Private Sub menuWrAll_Click(sender As Object, e As EventArgs) Handles menuWrAll.Click
        tspBtnSendAll.PerformClick()
    End Sub

    Private Sub menuReset_Click(sender As Object, e As EventArgs) Handles menuReset.Click
        tspBtnReset.PerformClick()
    End Sub

    ''' <summary>
    ''' Only an open link reacts; with the port closed the new choice just waits for the next open.
    ''' </summary>
    Private Sub SwCom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SwCom.SelectedIndexChanged
        ' A new port chosen while the link is open is opened in its place.
        If ESP.IsOpen Then ComOpenClose("OPEN")
    End Sub

    Private Sub menuStudyTPS_Click(sender As Object, e As EventArgs) Handles menuStudyTPS.Click
        ' RxShuDat case 119 or the form's cancel picture gives the main window back.
        If Not proComNormal() Then Exit Sub
        ' The study command goes out only after proComNormal passes, and the main keys are
        ' switched off before the modeless study form appears.
        proTxCommand(COM_UART.Mode.STUDY_TPS)
        EnableMainKey(False)
        frmStudyTps.Show()
    End Sub

    Private Sub menuTestInj_Click(sender As Object, e As EventArgs) Handles menuTestInj.Click
        ' Unlike the TPS study, no command is sent here; the test form is only shown with the main
        ' keys off.
        If Not proComNormal() Then Exit Sub
        EnableMainKey(False)
        frmTestInj.Show()
    End Sub

    '---------- Pages, gauges and switches ----------

    Private Sub tspBtnFun_Click(sender As Object, e As EventArgs) Handles tspBtnOilTime1.Click, tspBtnOilAngle2.Click, tspBtnIgnAngle3.Click, tspBtnIgnTime4.Click, tspBtnAFR5.Click, tspBtnIdleLimit6.Click, tspBtnCompEctInj7.Click, tspBtnCompEctIgn8.Click, tspBtnCompMap9.Click, tspBtnOptionA.Click, tspBtnParameterA.Click, tspBtnInfoA.Click
        ' One handler serves every function button: the clicked button becomes the function page
        ' while the current set number is kept.
        Call proToolStripPage(sender, SwObjNumber)
    End Sub

    Private Sub TspNo_Click(sender As Object, e As EventArgs) Handles TspNo1.Click, TspNo2.Click, TspNo3.Click, TspNo4.Click
        ' The set buttons do the reverse, keeping the function page and changing only the set.
        Call proToolStripPage(SwObjFun, sender)
    End Sub

    Private Sub ChkTpsVoltage_CheckedChanged(sender As Object, e As EventArgs) Handles ChkTpsVoltage.CheckedChanged
        ' Row headers are rebuilt for the new TPS unit before the TPS or RPM adjustment is redone.
        Call AllRowHeader()
        Call proExAdj_TpsOrRpm()
    End Sub

    Private Sub ChkMapVoltage_CheckedChanged(sender As Object, e As EventArgs) Handles ChkMapVoltage.CheckedChanged
        Call proChkMapVoltage()
    End Sub

    Private Sub ChkGwVoltage_CheckedChanged(sender As Object, e As EventArgs) Handles ChkGwVoltage.CheckedChanged
        Call proChkGwVoltage()
    End Sub

    Private Sub ChkA_FVoltage_CheckedChanged(sender As Object, e As EventArgs) Handles ChkA_FVoltage.CheckedChanged
        Call __DrawRefresh()
    End Sub

    Private Sub Chk_Color_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_Color.CheckedChanged
        ' The designer sets it before any page exists; Reset_FrmMain colours the tables itself.
        If Not FrmMain_Load_Over Then Exit Sub
        Call proDgv_Color()
    End Sub

    Private Sub Chk_TrueFalse_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_TrueFalse.CheckedChanged
        ' Table colours are redrawn after the switch because the colour scale's top, InjMax or
        ' IgnMax, follows B_True.
        Call proTrueFalse(Chk_TrueFalse.Checked)
        Call proDgv_Color()
    End Sub

    Private Sub ChkOnlyAngle_CheckedChanged(sender As Object, e As EventArgs) Handles ChkOnlyAngle.CheckedChanged
        ' The same routine both hides the inner rows and restores them, going by the box's state.
        Call OnlyIgnAngle()
    End Sub

    Private Sub ChkPassword_CheckedChanged(sender As Object, e As EventArgs) Handles ChkPassword.CheckedChanged
        Call proIfPassword()
    End Sub

    Private Sub chkExAdj_Click(sender As Object, e As EventArgs) Handles chkExAdjTPS.Click, chkExAdjRPM.Click
        ' The TPS and RPM boxes share one handler; sender tells proExAdjChange which was clicked.
        Call proExAdjChange(sender)
    End Sub

    Private Sub AfrControl_Click(sender As Object, e As EventArgs) Handles picOpenCloseAFR.Click, lblAfrControl.Click
        Call proAFR_CONTROL()
    End Sub

    Private Sub tspBtnAfrYes_Click(sender As Object, e As EventArgs) Handles tspBtnAfrYes.Click
        ' Both AFR buttons act on the grid on show, with True or False choosing the state.
        Call proAFR_OpenClose(ShowDgv, True)
    End Sub

    Private Sub tspBtnAfrNo_Click(sender As Object, e As EventArgs) Handles tspBtnAfrNo.Click
        Call proAFR_OpenClose(ShowDgv, False)
    End Sub

    Private Sub menuOpenParameter_Click(sender As Object, e As EventArgs) Handles menuOpenParameter.Click
        Call OpenCloseParameter()
    End Sub

    Private Sub picFirst_Click(sender As Object, e As EventArgs) Handles picFirst.Click
        Call __Twin(1)
    End Sub

    Private Sub picSecond_Click(sender As Object, e As EventArgs) Handles picSecond.Click
        Call __Twin(2)
    End Sub

    '---------- Tune files ----------

    Private Sub tspBtnOpen_Click(sender As Object, e As EventArgs) Handles tspBtnOpen.Click
        With odlg
            .Filter = "ECU Data File (*.garleNix)|*.garleNix"
            .InitialDirectory = FileDirectory
            .FileName = ""
            ' Cancelling leaves before proSaveFileDialog, so the file name, folder and window
            ' title keep their old values.
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
            Call proReadFile(.FileName)
        End With
        ' The name is taken only after proReadFile has run; odlg is passed late-bound since only
        ' its FileName is read.
        Call proSaveFileDialog(odlg)
    End Sub

    Private Sub menuOpen_Click(sender As Object, e As EventArgs) Handles menuOpen.Click
        tspBtnOpen.PerformClick()
    End Sub

    Private Sub tspBtnSave_Click(sender As Object, e As EventArgs) Handles tspBtnSave.Click
        With sdlg
            .Filter = "ECU Data File (*.garleNix)|*.garleNix"
            .InitialDirectory = FileDirectory
            ' The suggested name comes from ReturnFileName; Save and Save As differ only in which
            ' dialog object is used, both writing through proSaveFile with True.
            .FileName = ReturnFileName()
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
            Call proSaveFile(.FileName, True)
        End With
        Call proSaveFileDialog(sdlg)
    End Sub

    Private Sub menuSave_Click(sender As Object, e As EventArgs) Handles menuSave.Click
        tspBtnSave.PerformClick()
    End Sub

    Private Sub tspBtnSaveAS_Click(sender As Object, e As EventArgs) Handles tspBtnSaveAS.Click
        With sdlgAs
            .Filter = "ECU Data File (*.garleNix)|*.garleNix"
            .InitialDirectory = FileDirectory
            .FileName = ReturnFileName()
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
            Call proSaveFile(.FileName, True)
        End With
        Call proSaveFileDialog(sdlgAs)
    End Sub

    Private Sub menuSaveAS_Click(sender As Object, e As EventArgs) Handles menuSaveAS.Click
        tspBtnSaveAS.PerformClick()
    End Sub

    Private Sub tspBtnCoad_Click(sender As Object, e As EventArgs) Handles tspBtnCoad.Click
        ' The charger table has a C file of its own, exported while its group is shown.
        With sdlgAs
            .Filter = "C Source File (*.c)|*.c"
            .InitialDirectory = FileDirectory
            .FileName = ReturnFileName()
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
            ' The two proFrmFileIfShow calls bracket the export, the second passing tExport and
            ' "CODE".
            Call proFrmFileIfShow(True, 0, "")
            If GrpChg.Visible Then
                Call exportModuleChg(.FileName)
            Else
                Call exportModuleTAB(.FileName)
            End If
            Call proFrmFileIfShow(False, tExport, "CODE")
        End With
    End Sub

    '---------- Editing the tables ----------
    Private Sub menuF1_Click(sender As Object, e As EventArgs) Handles menuF1.Click
        ' The menu builds key arguments with no modifiers, so proKeyIn takes them as the plain F1
        ' key: each selected numeric cell rises by 1 and any typed digits are dropped. A hidden
        ' InputDgv ignores them all.
        Call proKeyIn(InputDgv, New KeyEventArgs(Keys.F1))
    End Sub

    Private Sub menuF2_Click(sender As Object, e As EventArgs) Handles menuF2.Click
        Call proKeyIn(InputDgv, New KeyEventArgs(Keys.F2))
    End Sub

    Private Sub menuF3_Click(sender As Object, e As EventArgs) Handles menuF3.Click
        Call proKeyIn(InputDgv, New KeyEventArgs(Keys.F3))
    End Sub

    Private Sub menuF4_Click(sender As Object, e As EventArgs) Handles menuF4.Click
        ' F4 steps by -0.1 and rounds to two places, so a cell of 12.34 becomes 12.24 before
        ' proDgvMov clamps it to its table's limits.
        Call proKeyIn(InputDgv, New KeyEventArgs(Keys.F4))
    End Sub

    Private Sub menuF5_Click(sender As Object, e As EventArgs) Handles menuF5.Click
        Call proKeyIn(InputDgv, New KeyEventArgs(Keys.F5))
    End Sub

    Private Sub menuF6_Click(sender As Object, e As EventArgs) Handles menuF6.Click
        Call proKeyIn(InputDgv, New KeyEventArgs(Keys.F6))
    End Sub

    Private Sub menuI_Click(sender As Object, e As EventArgs) Handles menuI.Click
        Call proKeyIn(InputDgv, New KeyEventArgs(Keys.I))
    End Sub

    Private Sub tspAdd_Click(sender As Object, e As EventArgs) Handles tspAdd.Click
        ' Add and Sub read txtInput and the unit box; with a unit other than index 0, an input of
        ' 10 on a cell of 20 adds or takes away 2.
        Call proAddSub(InputDgv, True)
    End Sub

    Private Sub tspSub_Click(sender As Object, e As EventArgs) Handles tspSub.Click
        Call proAddSub(InputDgv, False)
    End Sub

    Private Sub txtInput_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtInput.KeyPress
        ' Typing into the input box is filtered there, so proAddSub mostly gets a numeric text.
        Call proTxtOnlyNumber(e, sender)
    End Sub

    Private Sub menuCopyTo_Click(sender As Object, e As EventArgs) Handles menuCopyTo.Click
        ' Opening the menu disables each entry whose name ends with the same character as the
        ' current set button, so on set 2 menuCopyTo2 is greyed out.
        Call proMenuIfEnable(menuCopyTo1)
        Call proMenuIfEnable(menuCopyTo2)
        Call proMenuIfEnable(menuCopyTo3)
        Call proMenuIfEnable(menuCopyTo4)
    End Sub

    Private Sub menuCopyTo1_Click(sender As Object, e As EventArgs) Handles menuCopyTo1.Click
        ' Copies the shown table, or the Idle grid on the Idle page, to set 1; the set on show is
        ' skipped even if its entry is enabled.
        Call proCopyDgvTo(1)
    End Sub

    Private Sub menuCopyTo2_Click(sender As Object, e As EventArgs) Handles menuCopyTo2.Click
        Call proCopyDgvTo(2)
    End Sub

    Private Sub menuCopyTo3_Click(sender As Object, e As EventArgs) Handles menuCopyTo3.Click
        Call proCopyDgvTo(3)
    End Sub

    Private Sub menuCopyTo4_Click(sender As Object, e As EventArgs) Handles menuCopyTo4.Click
        Call proCopyDgvTo(4)
    End Sub

    Private Sub menuCopyToAll_Click(sender As Object, e As EventArgs) Handles menuCopyToAll.Click
        ' 0 means every set but the current one, each written through its own grid's write
        ' routine.
        Call proCopyDgvTo(0)
    End Sub

    Private Sub menuFirstAutoEight_Click(sender As Object, e As EventArgs) Handles menuFirstAutoEight.Click
        ' Nothing changes unless true data is selected; tables 2 to 4 are rebuilt from table 1
        ' plus fixed offsets.
        Call proAutoReckonEight()
    End Sub

    '---------- AFR windows ----------

    Private Sub menuShowAFR_Click(sender As Object, e As EventArgs) Handles menuShowAFR.Click
        Call FrmShow(frmAfrRecord)
    End Sub

    Private Sub menuShowAfrPoor_Click(sender As Object, e As EventArgs) Handles menuShowAfrPoor.Click
        Call FrmShow(frmAfrPoor)
    End Sub

    '---------- Login and passwords ----------

    Private Sub mnuLoginExit_Click(sender As Object, e As EventArgs) Handles mnuLoginExit.Click
        Call proLoginUser()
    End Sub

    Private Sub mnuChangePassword_Click(sender As Object, e As EventArgs) Handles mnuChangePassword.Click
        Call proChangePassword()
    End Sub

    Private Sub menuReckonPassword_Click(sender As Object, e As EventArgs) Handles menuReckonPassword.Click
        Call proReckonPassword()
    End Sub

    '---------- Language, colours and Help ----------

    Private Sub menuLng_SelectedIndexChanged(sender As Object, e As EventArgs) Handles menuLng.SelectedIndexChanged
        ' ReadSystemLanguage selects the saved language during the start; nothing to do then.
        If Not FrmMain_Load_Over Then Exit Sub
        ' The new index is stored and written to the ini before the texts are switched over.
        iniLng = menuLng.SelectedIndex
        Call __SaveIniConfig()
        Call LanguageSetup.SetupLanguage()
    End Sub

    Private Sub MnuClolorSetup_Click(sender As Object, e As EventArgs) Handles MnuClolorSetup.Click
        ' The colour form is modeless, so the main keys are switched off first.
        EnableMainKey(False)
        frmColorSetup.Show()
    End Sub

    Private Sub menuHelpFile1_Click(sender As Object, e As EventArgs) Handles menuHelpFile1.Click
        ' Help files are looked up next to the program, not in the current directory.
        proOpenDocument(IO.Path.Combine(Application.StartupPath, HELP_FILE1))
    End Sub

    Private Sub menuHelpFile2_Click(sender As Object, e As EventArgs) Handles menuHelpFile2.Click
        proOpenDocument(IO.Path.Combine(Application.StartupPath, HELP_FILE2))
    End Sub

    Private Sub menuAbout_Click(sender As Object, e As EventArgs) Handles menuAbout.Click
        proAbout()
    End Sub

    Private Sub menuDownloadsData_Click(sender As Object, e As EventArgs) Handles menuDownloadsData.Click
        ' The customer's web address is opened through the same routine used for the local help
        ' files.
        proOpenDocument(Customer.URL)
    End Sub

End Class
