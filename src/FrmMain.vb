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

    Private Sub tspBtnOpen_Click(sender As Object, e As EventArgs) Handles tspBtnOpen.Click
        With odlg
            .Filter = "ECU Data File (*.garleNix)|*.garleNix"
            .InitialDirectory = FileDirectory
            .FileName = ""
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
            Call proReadFile(.FileName)
        End With
        Call proSaveFileDialog(odlg)
    End Sub

    Private Sub menuOpen_Click(sender As Object, e As EventArgs) Handles menuOpen.Click
        tspBtnOpen.PerformClick()
    End Sub

    Private Sub tspBtnSave_Click(sender As Object, e As EventArgs) Handles tspBtnSave.Click
        With sdlg
            .Filter = "ECU Data File (*.garleNix)|*.garleNix"
            .InitialDirectory = FileDirectory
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

    '---------- AFR windows ----------

    '---------- Login and passwords ----------

    '---------- Language, colours and Help ----------

End Class
