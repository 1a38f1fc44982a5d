''' <summary>
''' Maps ECU mode names or numbers to the ecuMode value held in ECU_MODE, writes the English mode
''' name back to the InfoTxt(3) box, and enables the numbering controls that suit the mode. It also
''' holds small shared helpers for message boxes, late-bound text output, writing all four
''' idle-limit grids and the serial-status label. prolanguage feeds the box's current text back
''' through __EcuMode. Both name sets are therefore accepted, but the box always ends up showing a
''' first-set English name.
''' </summary>
Module LanguageModule
    Public Const MODE_PC1_CN As String = "电脑版"
    Public Const MODE_PC1_EN As String = "PC ECU"
    Public Const MODE_PC8_CN As String = "电脑版(四数据)"
    Public Const MODE_PC8_EN As String = "PC Four"
    Public Const MODE_PCex8_CN As String = "电脑版(外接四数据)"
    Public Const MODE_PCex8_EN As String = "PC exFour"
    Public Const MODE_OEM_CN As String = "原装"
    Public Const MODE_OEM_EN As String = "OEM"
    Public Const MODE_EIGHT_CN As String = "四数据"
    Public Const MODE_EIGHT_EN As String = "Four"
    Public Const MODE_COMEIGHT_CN As String = "外接四数据"
    Public Const MODE_COMEIGHT_EN As String = "exFour"
    Public Const MODE_Refit_CN As String = "外接改装"
    Public Const MODE_Refit_EN As String = "ECU Refit"

    ''' <summary>
    ''' The second set differs from the first only in the PC8, PCex8, EIGHT and COMEIGHT names.
    ''' __EcuMode lists those four explicitly, while the other three match through the identical
    ''' first-set strings.
    ''' </summary>
    Public Const MODE_PC1_CN7 As String = "电脑版"
    Public Const MODE_PC1_EN7 As String = "PC ECU"
    Public Const MODE_PC8_CN7 As String = "电脑版八角度"
    Public Const MODE_PC8_EN7 As String = "PC EIGHT"
    Public Const MODE_PCex8_CN7 As String = "电脑版外接八角度"
    Public Const MODE_PCex8_EN7 As String = "PC exEIGHT"
    Public Const MODE_OEM_CN7 As String = "原装"
    Public Const MODE_OEM_EN7 As String = "OEM"
    Public Const MODE_EIGHT_CN7 As String = "八角度"
    Public Const MODE_EIGHT_EN7 As String = "EIGHT"
    Public Const MODE_COMEIGHT_CN7 As String = "外接八角度"
    Public Const MODE_COMEIGHT_EN7 As String = "exEIGHT"
    Public Const MODE_Refit_CN7 As String = "外接改装"
    Public Const MODE_Refit_EN7 As String = "ECU Refit"

    ''' <summary>
    ''' Picks the control passed to LoginModule.proNoEnable from ECU_MODE, so ECU_MODE must already
    ''' hold the new mode; only the PC4, exPC4, Eight and exEight modes pass True.
    ''' </summary>
    Public Sub proNumEight()
        With FrmMain
            Select Case ECU_MODE
                Case ecuMode.ECU_PC1  '电脑版
                    LoginModule.proNoEnable(False, .TspNo2)
                Case ecuMode.ECU_PC4, ecuMode.ECU_exPC4, ecuMode.ECU_Eight, ecuMode.ECU_exEight '四数据，电脑外接四数据

                    LoginModule.proNoEnable(True, SwObjNumber)
                Case ecuMode.ECU_OEM  '原装
                    LoginModule.proNoEnable(False, .TspNo1)
                Case Else
                    LoginModule.proNoEnable(False, .TspNo2)
            End Select
        End With
    End Sub

    Public Sub __EcuMode(ByVal s As String)
        Dim i As Integer
        ' A numeric string is taken as the ecuMode value itself; any other text that matches no
        ' mode name falls through to ECU_OEM.
        If IsNumeric(s) = True Then
            i = CShort(s)
        Else
            Select Case s
                Case MODE_PC1_CN, MODE_PC1_EN
                    i = ecuMode.ECU_PC1
                Case MODE_PC8_CN, MODE_PC8_EN, MODE_PC8_CN7, MODE_PC8_EN7
                    i = ecuMode.ECU_PC4
                Case MODE_PCex8_CN, MODE_PCex8_EN, MODE_PCex8_CN7, MODE_PCex8_EN7
                    i = ecuMode.ECU_exPC4
                Case MODE_EIGHT_CN, MODE_EIGHT_EN, MODE_EIGHT_CN7, MODE_EIGHT_EN7
                    i = ecuMode.ECU_Eight
                Case MODE_COMEIGHT_CN, MODE_COMEIGHT_EN, MODE_COMEIGHT_CN7, MODE_COMEIGHT_EN7
                    i = ecuMode.ECU_exEight
                Case MODE_Refit_CN, MODE_Refit_EN
                    i = ecuMode.ECU_Refit
                Case Else
                    i = ecuMode.ECU_OEM
            End Select
        End If
        ' Always writes the English name, so "exEIGHT" or its Chinese forms become ECU_exEight and
        ' the box shows "exFour". A number matching no case leaves the box unchanged but is still
        ' stored below.
        Select Case (i)
            Case ecuMode.ECU_PC1
                OutLanguage(InfoTxt(3), MODE_PC1_EN)
            Case ecuMode.ECU_PC4
                OutLanguage(InfoTxt(3), MODE_PC8_EN)
            Case ecuMode.ECU_exPC4
                OutLanguage(InfoTxt(3), MODE_PCex8_EN)
            Case ecuMode.ECU_OEM
                OutLanguage(InfoTxt(3), MODE_OEM_EN)
            Case ecuMode.ECU_Eight
                OutLanguage(InfoTxt(3), MODE_EIGHT_EN)
            Case ecuMode.ECU_exEight
                OutLanguage(InfoTxt(3), MODE_COMEIGHT_EN)
            Case ecuMode.ECU_Refit
                OutLanguage(InfoTxt(3), MODE_Refit_EN)
        End Select
        ' Stored before proNumEight, which reads ECU_MODE to choose its control.
        ECU_MODE = i
        proNumEight()
    End Sub

    ''' <summary>
    ''' Gate for operations allowed only in the three PC modes; in any other mode the user is told
    ''' and False is returned.
    ''' </summary>
    Public Function proCheckPc() As Boolean
        Select Case ECU_MODE
            Case ecuMode.ECU_PC1, ecuMode.ECU_PC4, ecuMode.ECU_exPC4
                Return True
            Case Else

        End Select
        proMsgBox("This version can only read all.")
        Return False
    End Function
    Public Sub proVerNoUart()
        proMsgBox("This version cannot change the data.")
    End Sub
    Public Sub proMsgBox(ByVal s As String)
        Dim nResult As MsgBoxResult
        ' Owned by the active window, so it stays in front of an always-on-top one (frmChangePassword).
        nResult = MessageBox.Show(Form.ActiveForm, s, "Exclamation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub
    ''' <summary>
    ''' Late-bound, so obj can be any object with a Text property; one without it fails only at run
    ''' time.
    ''' </summary>
    Public Sub OutLanguage(ByVal obj As Object, ByVal sEn As String)
        obj.text = sEn
    End Sub

    ''' <summary>
    ''' Writes the same entry into all four idle-limit grids so the sets stay equal.
    ''' </summary>
    Public Sub WrDgvIdleLimit_Eight(ByVal n As Byte, ByVal nTyte As Byte, ByVal s As String)
        With FrmMain
            WrDgvIdleLimit(.Dgv_Idle_Limit1, n, nTyte, s)
            WrDgvIdleLimit(.Dgv_Idle_Limit2, n, nTyte, s)
            WrDgvIdleLimit(.Dgv_Idle_Limit3, n, nTyte, s)
            WrDgvIdleLimit(.Dgv_Idle_Limit4, n, nTyte, s)
        End With
    End Sub

    Public Sub prolanguage()
        __EcuMode(InfoTxt(3).Text)
    End Sub

    ''硬件提示状态栏
    Public Sub proStatusBar(ByVal s As String)
        With FrmMain.tspLblUart
            .BackColor = Color.Transparent
            Select Case (s)
                Case "OFF"
                    .Text = Lng(111)    '关闭
                Case "NORM"
                    .Text = Lng(112)    '正常
                Case "CHECK"
                    .Text = Lng(113)    '检测
                Case "ERROR"
                    .Text = Lng(114)    '未接
            End Select
        End With
        __tspBtnOpenCloseIcon(s)
    End Sub
End Module
