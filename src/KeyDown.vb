''' <summary>
''' Routes key presses to commands and runs the guarded serial commands. proFormKeyDown sends keys
''' from the main window to proFrmMainKey and keys from other forms to proFormSwitch, so only the
''' main window gets Ctrl shortcuts and function keys. Keys that proFrmMainKey does not handle
''' without Ctrl fall through to proFormSwitch. The read, write and reset routines check the port,
''' then the data, the PC or the password, then ask for confirmation below level 3, and stop at the
''' first check that fails. The AFR pair keeps B_AFR_CONTROL_NO and the button image in step.
''' </summary>
Module KeyDown
    Public Sub proAFR_CONTROL_1(B As Boolean)
        With FrmMain.picOpenCloseAFR
            ' False clears the flag and shows O2S_ON; True sets it and shows O2S_OFF.
            If B = False Then
                B_AFR_CONTROL_NO = False
                .BackgroundImage = My.Resources.O2S_ON
            Else
                B_AFR_CONTROL_NO = True
                .BackgroundImage = My.Resources.O2S_OFF
            End If
            .BackgroundImageLayout = ImageLayout.Zoom
        End With
    End Sub

    Public Sub proAFR_CONTROL()
        With FrmMain.picOpenCloseAFR
            ' Flips the current state.
            If B_AFR_CONTROL_NO = True Then
                proAFR_CONTROL_1(False)
            Else
                proAFR_CONTROL_1(True)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Q/F9 and W/F10 open the AFR tables and E brings the main window back; any other key is ignored.
    ''' </summary>
    Public Sub proFormSwitch(ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Q, Keys.F9
                FrmMain.menuShowAFR.PerformClick()
            Case Keys.W, Keys.F10
                FrmMain.menuShowAfrPoor.PerformClick()
            Case Keys.E
                Initialise_Res1.FrmShow(FrmMain)
        End Select
    End Sub

    Public Sub proFrmMainKey(ByVal e As System.Windows.Forms.KeyEventArgs)
        With FrmMain
            'e.Modifiers.CompareTo(Keys.Control) = 0 等同上语法
            If e.Modifiers = Keys.Control Then
                ' In txtInput Ctrl+E/R/T also arrive as characters (proTxtOnlyNumber), which act alone.
                If .txtInput.Focused And e.KeyCode <> Keys.L Then Exit Sub
                ' Other Ctrl combinations are ignored.
                Select Case e.KeyCode
                    Case Keys.L
                        OpenCloseParameter()
                    Case Keys.R
                        .tspBtnReadAll.PerformClick()
                    Case Keys.T
                        .tspBtnSendAll.PerformClick()
                    Case Keys.E
                        .tspBtnRead.PerformClick()
                End Select
            Else
                Select Case e.KeyCode
                    Case Keys.Enter
                        ' In txtInput the Enter character sends (proTxtOnlyNumber), so it is not sent twice.
                        If Not .txtInput.Focused Then .tspBtnSend.PerformClick()
                    Case Keys.F7
                        .mnuChangePassword.PerformClick()
                    Case Keys.F8
                        proLoginUser()
                    Case Keys.F11
                        .tspBtnOpenClose.PerformClick()
                    Case Keys.F12
                        ' F12 does nothing at level 3.
                        If BLogin <> 3 Then proCheckSOLRIVIA()
                    Case Else
                        proFormSwitch(e)
                End Select
            End If
        End With
    End Sub

    Public Sub proFormKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs, ByVal iForm As Form)
        ' The main window is recognised by its Name string, so renaming that form sends its keys
        ' to proFormSwitch only.
        If iForm.Name = "FrmMain" Then
            proFrmMainKey(e)
        Else
            proFormSwitch(e)
        End If
    End Sub

    Public Sub OpenCloseParameter()
        With FrmMain
            ' If the parameter page is selected, the oil-time page is clicked first, so the
            ' selected page moves away before its button is hidden.
            If .tspBtnParameterA.Visible Then
                If .tspBtnParameterA.ForeColor = FontColorSelect Then .tspBtnOilTime1.PerformClick()
                .tspBtnParameterA.Visible = False
            Else
                .tspBtnParameterA.Visible = True
                __SetupSizeToolStripLabel()
            End If
        End With
    End Sub

    Public Sub proKeyReadAll()
        If Not proComNormal() Then Exit Sub
        If Not ifCheckNeedPassword() Then Exit Sub
        ' Level 3 skips the confirmation.
        If BLogin <> 3 Then If proIfOk(Lng(110)) = False Then Exit Sub
        proTxCommand(COM_UART.Mode.RdAll)
        proShowComForm()
    End Sub

    Public Sub proKeyWriteAll()
        If Not proComNormal() Then Exit Sub
        If Not proCheckData() Then Exit Sub
        If Not ifCheckNeedPassword() Then Exit Sub
        If BLogin <> 3 Then If proIfOk(Lng(108)) = False Then Exit Sub
        ' Modes below ECU_OEM write from the grids with INJ_UP_DOWN cleared, passing 20 for
        ' ECU_PC1 and 18 for other modes. OEM and higher modes call proVerNoUart and send nothing.
        If ECU_MODE < ecuMode.ECU_OEM Then
            If ECU_MODE = ecuMode.ECU_PC1 Then
                INJ_UP_DOWN = False
                proDgvEnter(False, 20)
            Else
                INJ_UP_DOWN = False
                proDgvEnter(False, 18)
            End If
        Else
            proVerNoUart()
        End If
    End Sub

    Public Sub proKeyRdCur()
        If Not proComNormal() Then Exit Sub
        If Not proCheckPc() Then Exit Sub
        If Not ifCheckNeedPassword() Then Exit Sub
        ' Unlike read-all, no confirmation is asked, and proCheckPc is checked before the
        ' password.
        proTxCommand(COM_UART.Mode.Rd)
        proShowComForm()
    End Sub

    Public Sub proKeyWrCur()
        ' The guards of write-all; proDgvEnter checks the data and the password itself.
        If Not proComNormal() Then Exit Sub
        If ECU_MODE >= ecuMode.ECU_OEM Then
            proVerNoUart()
            Exit Sub
        End If
        ' Passes True and the current page number, where write-all passes False and a fixed count.
        proDgvEnter(True, RetPageNumber())
    End Sub

    Public Sub proKeyReset()
        ' Restores the factory data: the ECU answers with all its tables, as for read-all.
        If Not proComNormal() Then Exit Sub
        If Not ifCheckNeedPassword() Then Exit Sub
        If BLogin <> 3 Then If proIfOk(Lng(109)) = False Then Exit Sub
        proTxCommand(COM_UART.Mode.RESET)
        proShowComForm()
    End Sub

    Public Sub proExAdjChange(ByVal Obj As CheckBox)
        With FrmMain
            ' Keeps exactly one box checked: the TPS box selects TPS, and any other box passed in
            ' selects RPM.
            If Obj.Name = .chkExAdjTPS.Name Then
                .chkExAdjTPS.Checked = True
                .chkExAdjRPM.Checked = False
            Else
                .chkExAdjTPS.Checked = False
                .chkExAdjRPM.Checked = True
            End If
            proExAdj_TpsOrRpm()
        End With
    End Sub

End Module
