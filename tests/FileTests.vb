Imports System.IO
Imports System.Text.RegularExpressions
Imports norteRen

''' <summary>
''' Tune files: open, save, import, C export and the wait window, through the routines the File
''' commands call (their dialogs are replaced by a temp path).
''' </summary>
Public Class FileTests
    ''' <summary>
    ''' xUnit builds a new instance of the test class for every test, so this runs before each one.
    ''' The field is non-public and is found by name through reflection: if GetField returns
    ''' Nothing, SetValue throws and every test in the class fails here, before its body runs.
    ''' </summary>
    Public Sub New()
        ' The program writes My.Application.Info.Version, that of the entry assembly: norteRen.exe
        ' when started, xunit's console here. Give it the program's own, as at its start.
        Ui.Run(Sub() GetType(ApplicationServices.ApplicationBase).GetField("m_AssemblyInfo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                   .SetValue(norteRen.My.MyProject.Application, New ApplicationServices.AssemblyInfo(GetType(norteRen.FrmMain).Assembly)))
    End Sub

    ''' <summary>
    ''' The GUID in "N" form is 32 hex digits with no hyphens, so each call gives a fresh name in
    ''' the temp folder. The caller picks the extension, and every test deletes its file in Finally.
    ''' </summary>
    Private Shared Function TempFile(ext As String) As String
        Return Path.Combine(Path.GetTempPath(), "norteRen-" & Guid.NewGuid().ToString("N") & ext)
    End Function

    ''' <summary>Waits until the wait window has closed itself and the main window is back.</summary>
    Private Shared Sub WaitFileWindowGone()
        ' Both conditions must hold together: frmFile is gone from OpenForms and tspMain is
        ' enabled again. The assertion fails the test if that does not happen within the wait that
        ' Ui.WaitFor is given.
        Assert.True(Ui.WaitFor(Function() Application.OpenForms("frmFile") Is Nothing AndAlso Ui.Main.tspMain.Enabled, 10))
    End Sub

    ''' <summary>
    ''' Opens a file as tspBtnOpen does after its dialog. False when it ends in the error box, which
    ''' is closed here.
    ''' </summary>
    Private Shared Function OpenFile(f As String) As Boolean
        ' BeginInvoke posts proReadFile to the main window's thread and returns at once. That
        ' leaves this thread free to look for, and close, a modal box that the read may raise
        ' while it waits in that box.
        Ui.Main.BeginInvoke(Sub() proReadFile(f))
        Dim box As Form = Nothing
        Assert.True(Ui.WaitFor(Function()
                                   ' Any modal form other than Ui.Main counts as the error box. It
                                   ' is kept in box so it can be closed after the wait.
                                   box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x IsNot Ui.Main AndAlso x.Modal)
                                   ' The wait ends on either outcome: a box appeared, or the read
                                   ' ran to its end with the wait window closed and the toolbar
                                   ' enabled.
                                   Return box IsNot Nothing OrElse (Application.OpenForms("frmFile") Is Nothing AndAlso Ui.Main.tspMain.Enabled)
                               End Function, 10))
        ' No box appeared, so the read finished without an error.
        If box Is Nothing Then Return True
        Dim kind = Ui.Run(Function() box.GetType().Name)
        ' The box is closed before its kind is asserted, so a failing assertion still does not
        ' leave a modal window blocking later tests.
        Ui.Run(Sub() box.Close())
        Assert.Contains("MessageBox", kind)
        ' Closing the box only lets proReadFile go on; it still has to close the wait window and
        ' re-enable the toolbar before the next step may touch the window.
        WaitFileWindowGone()
        Return False
    End Function

    <Fact>
    Public Sub SaveThenOpenRestoresTablesAndConfigBits()
        Dim f = TempFile(".garleNix")
        ' Ui.Main is shared by every test, so the touched cells and the checkbox are recorded here
        ' and written back in Finally.
        Dim old = Ui.Run(Function() New Object() {Ui.Main.Dgv_Oil_Time1.Item(1, 0).Value, Ui.Main.Dgv_Ign_Angle1.Item(2, 3).Value,
                                                  Ui.Main.Dgv_Option.Item(1, 2).Value, Ui.Main.ChkNoMap.Checked})
        Try
            Ui.Run(Sub()
                       With Ui.Main
                           proWriteDgvDat(.Dgv_Oil_Time1, 1, 0, 2.5)
                           proWriteDgvDat(.Dgv_Ign_Angle1, 2, 3, 12.8)
                           proWriteDgvDat(.Dgv_Option, 1, 2, 77)
                           .ChkNoMap.Checked = True
                           ' Only the saves that pass True are followed by WaitFileWindowGone; the
                           ' ones that pass False go on at once.
                           proSaveFile(f, True)
                       End With
                   End Sub)
            WaitFileWindowGone()
            ' Different values are written after the save, so the read-back below can only pass if
            ' the file restored the saved ones.
            Ui.Run(Sub()
                       With Ui.Main
                           proWriteDgvDat(.Dgv_Oil_Time1, 1, 0, 4)
                           proWriteDgvDat(.Dgv_Ign_Angle1, 2, 3, 20)
                           proWriteDgvDat(.Dgv_Option, 1, 2, 55)
                           .ChkNoMap.Checked = False
                       End With
                   End Sub)
            Assert.True(OpenFile(f))
            Dim now = Ui.Run(Function() New Object() {CSng(Ui.Main.Dgv_Oil_Time1.Item(1, 0).Value), CSng(Ui.Main.Dgv_Ign_Angle1.Item(2, 3).Value),
                                                      CSng(Ui.Main.Dgv_Option.Item(1, 2).Value), Ui.Main.ChkNoMap.Checked, FileVer})
            ' Object arrays are compared element by element with Equals, so each value must be a
            ' Single of the same amount: hence CSng on the cells. FileVer must read as 10.0F for a
            ' file the program has just written.
            Assert.Equal(New Object() {2.5F, 12.8F, 77.0F, True, 10.0F}, now)
        Finally
            Ui.Run(Sub()
                       With Ui.Main
                           ' The old values go straight into the cells, not through
                           ' proWriteDgvDat, so the grid holds exactly what it held before the
                           ' test.
                           .Dgv_Oil_Time1.Item(1, 0).Value = old(0)
                           .Dgv_Ign_Angle1.Item(2, 3).Value = old(1)
                           .Dgv_Option.Item(1, 2).Value = old(2)
                           .ChkNoMap.Checked = old(3)
                       End With
                   End Sub)
            File.Delete(f)
        End Try
    End Sub

    <Fact>
    Public Sub FileOfAnotherCustomerIsRefusedBelowLevelTwo()
        Dim f = TempFile(".garleNix")
        Dim old = Ui.Run(Function() Ui.Main.Dgv_Ign_Time1.Item(1, 0).Value)
        Try
            Ui.Run(Sub()
                       Ui.Main.Dgv_Ign_Time1.Item(1, 0).Value = 7
                       ' After the save, FileString holds the written text; that text is rewritten
                       ' to the file with a different Guest field. If Customer.Name did not appear
                       ' after "Guest:", Replace would change nothing, and the refusal below would
                       ' not happen.
                       proSaveFile(f, False)
                       File.WriteAllText(f, FileString.Replace("Guest:" & Customer.Name, "Guest:SOMEONE"))
                       ' 9 differs from the saved 7, so an open that loads nothing can be told
                       ' apart from one that loads the file.
                       Ui.Main.Dgv_Ign_Time1.Item(1, 0).Value = 9
                   End Sub)
            ' At the level the tests start from, the foreign file ends in the error box, and the
            ' cell keeps 9.
            Assert.False(OpenFile(f))
            Assert.Equal(9.0F, Ui.Run(Function() CSng(Ui.Main.Dgv_Ign_Time1.Item(1, 0).Value)))

            ' At level 3 the same file is accepted and its 7 is loaded.
            Ui.Run(Sub() OverLogin(3))
            Assert.True(OpenFile(f))
            Assert.Equal(7.0F, Ui.Run(Function() CSng(Ui.Main.Dgv_Ign_Time1.Item(1, 0).Value)))
        Finally
            Ui.Run(Sub()
                       ' Tests return the login level to 0, the level the other tests expect at
                       ' their start.
                       OverLogin(0)
                       Ui.Main.Dgv_Ign_Time1.Item(1, 0).Value = old
                   End Sub)
            File.Delete(f)
        End Try
    End Sub

    <Fact>
    Public Sub ImportCopiesOneTableIntoTheCurrentNumber()
        Dim f = TempFile(".garleNix")
        ' The import switches the shown page and set, so SwObjFun and SwObjNumber are kept along
        ' with the cells.
        Dim old = Ui.Run(Function() New Object() {Ui.Main.Dgv_Oil_Time1.Item(3, 2).Value, Ui.Main.Dgv_Oil_Time2.Item(3, 2).Value,
                                                  Ui.Main.Dgv_Ign_Time1.Item(3, 0).Value, SwObjFun, SwObjNumber})
        Try
            Ui.Run(Sub()
                       With Ui.Main
                           proWriteDgvDat(.Dgv_Oil_Time2, 3, 2, 1.5)
                           proWriteDgvDat(.Dgv_Ign_Time1, 3, 0, 6)
                           ' The file holds 1.5 in injection time No.2 and 6 in ignition time
                           ' No.1.
                           proSaveFile(f, False)
                           ' The new values differ from the file's in all three tables, so the
                           ' assertion can tell which ones the import wrote.
                           proWriteDgvDat(.Dgv_Oil_Time1, 3, 2, 3)
                           proWriteDgvDat(.Dgv_Oil_Time2, 3, 2, 3.5)
                           proWriteDgvDat(.Dgv_Ign_Time1, 3, 0, 8)
                           ' File > import > injection time No.2 while No.1 is shown, as
                           ' proImport_Click and proImportFile do once the dialog gave the file.
                           proToolStripPage(.tspBtnOilTime1, .TspNo1)
                           proImpDgvTo(.Dgv_Oil_Time2)
                           __ReadFileString(f)
                           FileVer = ReadFileVer()
                           ' Expected: the file's No.2 value 1.5 lands in the shown table No.1.
                           ' Oil_Time2 keeps 3.5 and Ign_Time1 keeps 8, so only the current
                           ' number's table of the chosen kind is overwritten.
                           proReadFileToDgv(False)
                       End With
                   End Sub)
            ' The cell values are converted to Single implicitly as the array is built.
            Dim now = Ui.Run(Function() New Single() {Ui.Main.Dgv_Oil_Time1.Item(3, 2).Value, Ui.Main.Dgv_Oil_Time2.Item(3, 2).Value,
                                                      Ui.Main.Dgv_Ign_Time1.Item(3, 0).Value})
            Assert.Equal(New Single() {1.5F, 3.5F, 8.0F}, now)
        Finally
            Ui.Run(Sub()
                       With Ui.Main
                           .Dgv_Oil_Time1.Item(3, 2).Value = old(0)
                           .Dgv_Oil_Time2.Item(3, 2).Value = old(1)
                           .Dgv_Ign_Time1.Item(3, 0).Value = old(2)
                       End With
                       ' Restores the page and set that were shown before the test.
                       proToolStripPage(old(3), old(4))
                   End Sub)
            File.Delete(f)
        End Try
    End Sub

    <Fact>
    Public Sub CodeExportWritesTheSumOfItsValues()
        Dim f = TempFile(".c")
        Try
            ' What tspBtnCoad does after its dialog.
            Ui.Run(Sub()
                       ' The wait window is shown before the export and closed after it with
                       ' tExport and "CODE". Only after that can WaitFileWindowGone see it gone.
                       proFrmFileIfShow(True, 0, "")
                       exportModuleTAB(f)
                       proFrmFileIfShow(False, tExport, "CODE")
                   End Sub)
            WaitFileWindowGone()
            Dim text = File.ReadAllText(f)
            ' The match needs exactly four uppercase hex digits after 0x; group 1 is the checksum
            ' the export wrote.
            Dim even = Regex.Match(text, "DGV_EVEN\[1\] = \{0x([0-9A-F]{4}),\};")
            Assert.True(even.Success)
            ' The values: every number inside the arrays, leaving out comments, the date and sizes.
            Dim body = Regex.Replace(text.Substring(even.Index + even.Length), "/\*.*?\*/|TAB_DATE.*|const[^{]*\{", "")
            ' Every signed integer left is added as Long. For example, values 100, -20 and 65500
            ' sum to 65580; 65580 Mod 65536 = 44, so the export must show 0x002C.
            Dim sum = Regex.Matches(body, "-?\d+").Cast(Of Match)().Sum(Function(m) CLng(m.Value))
            ' A positive sum is required first, so an export with no values cannot pass with a
            ' 0000 checksum.
            Assert.True(sum > 0)
            Assert.Equal(sum Mod 65536, Convert.ToInt64(even.Groups(1).Value, 16))
        Finally
            File.Delete(f)
        End Try
    End Sub

    <Fact>
    Public Sub FileSavedWithNoEcuOpensOnTheSetShown()
        Dim f = TempFile(".garleNix")
        ' The mode text, ECU_MODE and the shown page and set all change here and are put back in
        ' Finally.
        Dim old = Ui.Run(Function() New Object() {InfoTxt(3).Text, ECU_MODE, SwObjFun, SwObjNumber})
        Try
            ' No ECU: the mode field is saved empty.
            Ui.Run(Sub()
                       InfoTxt(3).Text = ""
                       ECU_MODE = 2
                       proToolStripPage(Ui.Main.tspBtnOilTime1, Ui.Main.TspNo3)
                       ' The file is saved with an empty mode field while ECU_MODE is 2 and set
                       ' No.3 is shown.
                       proSaveFile(f, True)
                   End Sub)
            WaitFileWindowGone()
            Assert.True(OpenFile(f))
            ' Opening that file must leave ECU_MODE at 2 and keep set No.3 shown. The sets are
            ' compared by Name.
            Assert.Equal(New Object() {2, Ui.Main.TspNo3.Name}, Ui.Run(Function() New Object() {ECU_MODE, SwObjNumber.Name}))
        Finally
            Ui.Run(Sub()
                       InfoTxt(3).Text = old(0)
                       ECU_MODE = old(1)
                       proToolStripPage(old(2), old(3))
                   End Sub)
            File.Delete(f)
        End Try
    End Sub

    <Fact>
    Public Sub OpeningAFileThatIsNoTuneFileEndsInTheErrorBox()
        Dim f = TempFile(".garleNix")
        ' The text holds none of the tune file's fields, so the read must end in the error box,
        ' and OpenFile returns False.
        File.WriteAllText(f, "This is not a tune file." & vbCrLf)
        Try
            Assert.False(OpenFile(f))
        Finally
            File.Delete(f)
        End Try
    End Sub
End Class
