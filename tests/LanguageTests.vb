Imports System.IO
Imports norteRen

''' <summary>
''' These tests keep the config file beside norteRen.exe, not in the test runner's start folder
''' (shared by every run), and read the program's own one back when done.
''' </summary>
Public Class LanguageTests
    Private Shared Sub OwnConfig(a As Action)
        ' The path in use is kept and restored in Finally, whatever a does.
        Dim was As String = Ui.Run(Function() iniConfigPath)
        ' The file is a text file despite its extension; the tests read it with File.ReadAllText.
        Dim path = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(FrmMain).Assembly.Location), "TeltariaConfig.dll")
        Ui.Run(Sub() iniConfigPath = path)
        Try
            a()
        Finally
            Ui.Run(Sub()
                       iniConfigPath = was
                       ' Reading the restored file again brings the language and colours back from
                       ' the program's own config, even when an assertion in a threw.
                       ReadSystemLanguage()
                   End Sub)
        End Try
    End Sub

    Private Shared Function Captions() As String()
        ' The first four captions are fixed words for each language. The status label's text
        ' depends on the connection state, so it is checked by position in a list.
        Return Ui.Run(Function() {Ui.Main.tspBtnOilTime1.Text, Ui.Main.tspBtnOptionA.Text, ImpInjTime(2).Text, ImpEctMotor.Text, Ui.Main.tspLblUart.Text})
    End Function

    <Fact>
    Public Sub ChosenLanguageChangesCaptionsAndSurvivesARestart()
        OwnConfig(Sub()
                      Ui.Run(Sub() Ui.Main.menuLng.SelectedIndex = 0)
                      Dim en = Captions()
                      ' Setting SelectedIndex alone recaptions the window: index 0 gives the
                      ' English words and index 3 the Chinese ones expected below.
                      Ui.Run(Sub() Ui.Main.menuLng.SelectedIndex = 3)
                      Dim cn = Captions()
                      Assert.Equal({"INJ VE", "Options", "INJ VE No.2", "ECT Motor"}, en.Take(4))
                      Assert.Equal({"喷油量", "其它选项", "喷油量 No.2", "缸温马达"}, cn.Take(4))
                      ' The status bar keeps its state in the new language.
                      Dim i = Array.IndexOf({"Off", "Normal", "Checking", "Not connected"}, en(4))
                      Assert.True(i >= 0, en(4))
                      Assert.Equal({"关闭", "正常", "检测", "未接"}(i), cn(4))
                      ' A restart reads the language back from the config file.
                      Assert.Contains("Lang:  &3*", File.ReadAllText(Ui.Run(Function() iniConfigPath)))
                      Ui.Run(Sub()
                                 ' iniLng is cleared first, so a 3 afterwards can only have come
                                 ' from the file.
                                 iniLng = 0
                                 ReadSystemLanguage()
                             End Sub)
                      Assert.Equal({3, 3}, Ui.Run(Function() {iniLng, Ui.Main.menuLng.SelectedIndex}))
                  End Sub)
    End Sub

    <Fact>
    Public Sub MissingOrBrokenConfigIsRewrittenWithDefaults()
        ' ToArgb gives an Integer, stored as Single because that is how __ColorArray values
        ' compare below.
        Dim grey As Single = Color.FromArgb(29, 29, 29).ToArgb()
        OwnConfig(Sub()
                      Dim path As String = Ui.Run(Function() iniConfigPath)
                      File.Delete(path)
                      Ui.Run(Sub() ReadSystemLanguage())
                      ' A missing file is recreated by ReadSystemLanguage, starting with language
                      ' 0.
                      Assert.StartsWith("Lang:  &0*", File.ReadAllText(path))
                      ' Language readable, colours cut short: everything goes back to the defaults.
                      File.WriteAllText(path, "Lang:  &3*" & vbCrLf & "ColorHeadersBack" & vbCrLf & "&-1*  &x*")
                      Ui.Run(Sub() ReadSystemLanguage())
                      ' A broken colour part also resets the language: 3 in the file still gives
                      ' 0.
                      Assert.Equal({0, 0}, Ui.Run(Function() {iniLng, Ui.Main.menuLng.SelectedIndex}))
                      Assert.Equal(grey, Ui.Run(Function() __ColorArray(0, 11)))
                      Dim text = File.ReadAllText(path)
                      Assert.StartsWith("Lang:  &0*", text)
                      ' One & for the language plus 4 × 12 = 48 for colour values shows the full
                      ' default table was written back, not the short one.
                      Assert.Equal(1 + 4 * 12, text.Count(Function(c) c = "&"c))
                  End Sub)
    End Sub

    <Fact>
    Public Sub ColourSetupIsSavedReadBackAndPaintsThePage()
        ' The login level and cloned styles are kept so Finally can put the grid and level back
        ' even if the dialog changed them.
        Dim login As Byte = Ui.Run(Function() BLogin)
        Dim grid As DataGridView = Ui.Run(Function() Ui.Main.Dgv_ECT_INJ)
        Dim headStyle = Ui.Run(Function() grid.ColumnHeadersDefaultCellStyle.Clone())
        Dim colStyles = Ui.Run(Function() grid.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.DefaultCellStyle.Clone()).ToArray())
        Dim c1 = Color.FromArgb(10, 120, 200)
        Try
            OwnConfig(Sub()
                          Ui.Run(Sub()
                                     ' The colour setup menu item is clicked only after the level
                                     ' is raised to 2.
                                     OverLogin(2)
                                     Ui.Main.MnuClolorSetup.PerformClick()
                                 End Sub)
                          Dim f As frmColorSetup = Ui.Run(Function() Application.OpenForms("frmColorSetup"))
                          Assert.NotNull(f)
                          Assert.False(Ui.Run(Function() Ui.Main.MenuStrip.Enabled))
                          ' Page 5 (Ect Comp INJ), headers back.
                          Assert.Equal("Ect Comp INJ", Ui.Run(Function() f.DgvColor.Rows(5).Cells(0).Value))
                          Ui.Run(Sub()
                                     f.DgvColor.Rows(5).Cells(1).Style.BackColor = c1
                                     f.btnOK.PerformClick()
                                 End Sub)
                          Assert.False(Ui.Run(Function() f.Visible))
                          Assert.True(Ui.Run(Function() Ui.Main.MenuStrip.Enabled))
                          ' After OK the chosen colour is on the grid's column headers and in the
                          ' config file as "&" + ARGB + "*".
                          Assert.Equal(c1.ToArgb(), Ui.Run(Function() grid.ColumnHeadersDefaultCellStyle.BackColor.ToArgb()))
                          Assert.Contains("&" & c1.ToArgb() & "*", File.ReadAllText(Ui.Run(Function() iniConfigPath)))
                          Ui.Run(Sub()
                                     ' The entry is zeroed, so only reading the file can give c1
                                     ' back.
                                     __ColorArray(0, 5) = 0
                                     ReadSystemLanguage()
                                 End Sub)
                          Assert.Equal(CSng(c1.ToArgb()), Ui.Run(Function() __ColorArray(0, 5)))
                      End Sub)
        Finally
            Ui.Run(Sub()
                       ' The cloned styles are put back by assignment, undoing the paint whether
                       ' or not the assertions passed.
                       grid.ColumnHeadersDefaultCellStyle = headStyle
                       For i = 0 To colStyles.Length - 1
                           grid.Columns(i).DefaultCellStyle = colStyles(i)
                       Next
                       OverLogin(login)
                   End Sub)
        End Try
    End Sub
End Class
