''' <summary>
''' The main window's events: thin handlers that call the module routines.
''' </summary>
Public Class FrmMain

    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Reset_FrmMain()
        iiiiiiiii = True
        Call proChangeSize()
        Call proToolStrip2(SwObjFun, SwObjNumber)
    End Sub

    Private Sub FrmMain_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        Call proChangeSize()
    End Sub

    Private Sub FrmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Call PositiveCloseUart()
    End Sub

    Private Sub FrmMain_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Call proLogin(e, Me)
    End Sub

    '---------- ECU link: timers and the ECU button ----------

    '---------- ECU transfers ----------

    '---------- Pages, gauges and switches ----------

    '---------- Tune files ----------

    '---------- Editing the tables ----------

    '---------- AFR windows ----------

    '---------- Login and passwords ----------

    '---------- Language, colours and Help ----------

    Private Sub menuLng_SelectedIndexChanged(sender As Object, e As EventArgs) Handles menuLng.SelectedIndexChanged
        ' ReadSystemLanguage selects the saved language during the start; nothing to do then.
        If Not FrmMain_Load_Over Then Exit Sub
        iniLng = menuLng.SelectedIndex
        Call __SaveIniConfig()
        Call LanguageSetup.SetupLanguage()
    End Sub

    Private Sub MnuClolorSetup_Click(sender As Object, e As EventArgs) Handles MnuClolorSetup.Click
        CloseMainKey(False)
        frmColorSetup.Show()
    End Sub

    Private Sub menuHelpFile1_Click(sender As Object, e As EventArgs) Handles menuHelpFile1.Click
        proOpenDocument(IO.Path.Combine(Application.StartupPath, HELP_FILE1))
    End Sub

    Private Sub menuHelpFile2_Click(sender As Object, e As EventArgs) Handles menuHelpFile2.Click
        proOpenDocument(IO.Path.Combine(Application.StartupPath, HELP_FILE2))
    End Sub

    Private Sub menuAbout_Click(sender As Object, e As EventArgs) Handles menuAbout.Click
        proAbout()
    End Sub

    Private Sub menuDownloadsData_Click(sender As Object, e As EventArgs) Handles menuDownloadsData.Click
        proOpenDocument(Customer.URL)
    End Sub

End Class
