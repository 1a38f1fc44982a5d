Imports norteRen

''' <summary>
''' ECU transfers from the main window (read/write current, read/write all, reset, study TPS, test
''' injector) and frmCOM, against the ECU stand-in (tests/Ecu.vb). Each test starts a fresh
''' stand-in (factory image) and leaves the port closed, the grids and the page as they were.
''' </summary>
Public Class TransferTests
    Implements IDisposable

    ''' <summary>
    ''' Snapshot of every grid's cell values taken in the constructor and written back in Dispose;
    ''' each array is indexed (column, row) like the grid indexer, and only values are kept, so
    ''' restoring assumes the row and column counts have not changed.
    ''' </summary>
    Private ReadOnly Saved As New Dictionary(Of DataGridView, Object(,))
    ''' <summary>
    ''' The page (two tool-strip objects) and the login value that are current before the test;
    ''' Dispose passes them back to proToolStripPage and OverLogin.
    ''' </summary>
    Private ReadOnly Page As Object(), Login As Byte

    Public Sub New()
        ' Runs on the program's thread because the grids belong to the FrmMain that Ui runs there.
        Ui.Run(Sub()
                   For Each g In Grids(Ui.Main)
                       Dim v(g.ColumnCount - 1, g.RowCount - 1) As Object
                       For c = 0 To g.ColumnCount - 1
                           For r = 0 To g.RowCount - 1 : v(c, r) = g(c, r).Value : Next
                       Next
                       Saved(g) = v
                   Next
               End Sub)
        Page = Ui.Run(Function() New Object() {SwObjFun, SwObjNumber})
        Login = Ui.Run(Function() BLogin)
        ' Each test needs a connected Ecu; if Connect fails, the test fails here before any step
        ' runs.
        Assert.True(Ecu.Connect())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stops the Ecu first, so the port is closed before the windows a test left open are
        ' closed.
        Ecu.Stop()
        Ui.Run(Sub()
                   ' ToList copies the matching forms first, because closing a form removes it
                   ' from Application.OpenForms while the loop would still be walking it.
                   For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) {"frmCOM", "frmStudyTps", "frmTestInj"}.Contains(x.Name)).ToList
                       f.Close()
                   Next
                   For Each g In Saved.Keys
                       For c = 0 To g.ColumnCount - 1
                           For r = 0 To g.RowCount - 1 : g(c, r).Value = Saved(g)(c, r) : Next
                       Next
                   Next
                   ' Re-enables the main controls, then restores login and page, and redraws row
                   ' headers and colours after all grid values are back.
                   EnableMainKey(True)
                   OverLogin(Login)
                   proToolStripPage(Page(0), Page(1))
                   AllRowHeader()
                   proDgv_Color()
               End Sub)
    End Sub

    Private Shared Function Grids(c As Control) As IEnumerable(Of DataGridView)
        ' Searches child controls recursively but stops at each DataGridView, returning the grid
        ' itself instead of descending into its own children.
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) If(TypeOf x Is DataGridView, {DirectCast(x, DataGridView)}, Grids(x)))
    End Function

    ''' <summary>Waits for the open message box and presses its button named b ("Close": its close box).</summary>
    Private Shared Sub Press(b As String)
        Dim f As Form = Nothing
        Assert.True(Ui.WaitFor(Function()
                                   ' Takes the first visible open form whose type name is
                                   ' MessageBoxForm; if none appears within 10 seconds, the assert
                                   ' fails.
                                   f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.GetType.Name = "MessageBoxForm" AndAlso x.Visible)
                                   Return f IsNot Nothing
                               End Function, 10))
        Ui.Run(Sub()
                   ' Ampersands are removed so that a caption such as "&Yes" matches "Yes"; First
                   ' throws if no button has the wanted text.
                   If b = "Close" Then f.Close() Else f.Controls.OfType(Of Button).First(Function(x) x.Text.Replace("&", "") = b).PerformClick()
               End Sub)
    End Sub

    ''' <summary>Waits until the transfer window has closed and the main window is back.</summary>
    Private Shared Function Done(Optional ended As Func(Of Boolean) = Nothing) As Boolean
        ' Also needs the optional ended flag from Later, so a step that opened a modal box has
        ' fully returned; the limit is 30 seconds.
        Return Ui.WaitFor(Function() (ended Is Nothing OrElse ended()) AndAlso Application.OpenForms("frmCOM") Is Nothing AndAlso
                              Ui.Main.tspMain.Enabled AndAlso Uart.CurState = 105, 30)
    End Function

    ''' <summary>
    ''' The grid is passed as a function and evaluated inside Ui.Run, so the control is reached only
    ''' on the program's thread.
    ''' </summary>
    Private Shared Function Cell(g As Func(Of DataGridView), Optional c As Integer = 1, Optional r As Integer = 0) As Single
        Return Ui.Run(Function() CSng(g()(c, r).Value))
    End Function

    Private Shared Sub SetCell(g As Func(Of DataGridView), v As Object, Optional c As Integer = 1, Optional r As Integer = 0)
        Ui.Run(Sub() g()(c, r).Value = v)
    End Sub

    <Fact>
    Public Sub ReadCurrentFillsTheShownGrid()
        ' Puts 1 in column 30, row 13, so the 5 expected afterwards can only come from the read.
        SetCell(Function() Ui.Main.Dgv_Oil_Time1, 1, 30, 13)
        Assert.True(Ui.Run(Function()
                               ' Clicks and checks in one Invoke, so the transfer window and the
                               ' disabled tool strip are seen before the transfer can end.
                               Ui.Main.menuRdCur.PerformClick()
                               Return Application.OpenForms("frmCOM") IsNot Nothing AndAlso Not Ui.Main.tspMain.Enabled
                           End Function))
        Assert.True(Done())
        ' Exactly one such request must have reached the Ecu.
        Assert.Equal(1, Ecu.Sent("9A 12"))
        Assert.Equal(5.0F, Cell(Function() Ui.Main.Dgv_Oil_Time1, 30, 13))
    End Sub

    <Fact>
    Public Sub WriteCurrentThenReadCurrentReturnsTheEdit()
        Ui.Run(Sub() proToolStripPage(Ui.Main.tspBtnIgnTime4, Ui.Main.TspNo2))
        Ui.Run(Sub() Ui.Main.tspBtnRead.PerformClick())
        Assert.True(Done())
        SetCell(Function() Ui.Main.Dgv_Ign_Time2, 3.52, 5)
        Ui.Run(Sub() Ui.Main.tspBtnSend.PerformClick())
        Assert.True(Done())
        Assert.Equal(1, Ecu.Sent("CD 44"))
        SetCell(Function() Ui.Main.Dgv_Ign_Time2, 0, 5)
        Ui.Run(Sub() Ui.Main.tspBtnRead.PerformClick())
        Assert.True(Done())
        Assert.Equal(3.52F, Cell(Function() Ui.Main.Dgv_Ign_Time2, 5))
        ' The neighbouring column still reads 3.2, so the edit changed only the cell that was set.
        Assert.Equal(3.2F, Cell(Function() Ui.Main.Dgv_Ign_Time2, 6))
    End Sub

    <Fact>
    Public Sub ReadAllFillsTheTablesOfAllFourSets()
        ' One table from each of the four sets gets 1 in column 1, row 0; the read must replace
        ' each value.
        For Each g As Func(Of DataGridView) In {Function() Ui.Main.Dgv_Oil_Time1, Function() Ui.Main.Dgv_Oil_Time4, Function() Ui.Main.Dgv_Ign_Time3, Function() Ui.Main.Dgv_AFR_Dat2}
            SetCell(g, 1)
        Next
        ' The click goes through Later because read-all opens a modal confirmation box, and a
        ' plain Run would block until that box closed; Press must come after it.
        Dim ended = Later(Sub() Ui.Main.tspBtnReadAll.PerformClick())
        Press("Yes")
        Assert.True(Done(ended))
        Assert.Equal(5.0F, Cell(Function() Ui.Main.Dgv_Oil_Time1))
        Assert.Equal(5.0F, Cell(Function() Ui.Main.Dgv_Oil_Time4))
        Assert.Equal(3.2F, Cell(Function() Ui.Main.Dgv_Ign_Time3))
        Assert.Equal(14.7F, Cell(Function() Ui.Main.Dgv_AFR_Dat2))
        ' Checks that read-all also fills the TPS option grid, not just the four sets.
        Assert.Equal(100.0F, Cell(Function() Ui.Main.Dgv_Tps_Option, 14))
    End Sub

    <Fact>
    Public Sub WriteAllWalksEveryPageAndTheEcuKeepsTheValues()
        SetCell(Function() Ui.Main.Dgv_Ign_Time3, 3.52, 7)
        SetCell(Function() Ui.Main.Dgv_Oil_Time4, 6, 2, 3)
        ' Option 11 (0 to 25 in steps of 25/128): 12.5 is stored as 64.
        Ui.Run(Sub() WrDgvIdleLimit(Ui.Main.Dgv_Option, 11, 1, "12.5"))
        Dim ended = Later(Sub() Ui.Main.menuWrAll.PerformClick())
        Press("Yes")
        Assert.True(Done(ended))
        ' From each logged PC-to-ECU write, takes the two characters that follow "CD ".
        Dim pages = Ecu.Log.Split(CChar(vbLf)).Where(Function(l) l.Contains("PC>ECU (") AndAlso l.Contains(") CD ")).
            Select(Function(l) l.Substring(l.IndexOf(") CD ") + 5, 2))
        ' Both the set of pages and their order are compared, so any skipped, repeated or
        ' reordered page fails.
        Assert.Equal("12 13 14 15 16 17 18 19 22 24 26 28 32 34 36 38 42 44 46 48 52 54 56 58 62 64 66 68 72 80 90 A0", String.Join(" ", pages))
        ' Clears the three edits locally so that only the Ecu can bring them back in the read-all.
        SetCell(Function() Ui.Main.Dgv_Ign_Time3, 0, 7)
        SetCell(Function() Ui.Main.Dgv_Oil_Time4, 0, 2, 3)
        Ui.Run(Sub() WrDgvIdleLimit(Ui.Main.Dgv_Option, 11, 1, "0"))
        ended = Later(Sub() Ui.Main.tspBtnReadAll.PerformClick())
        Press("Yes")
        Assert.True(Done(ended))
        Assert.Equal(3.52F, Cell(Function() Ui.Main.Dgv_Ign_Time3, 7))
        Assert.Equal(6.0F, Cell(Function() Ui.Main.Dgv_Oil_Time4, 2, 3))
        Assert.Equal(12.5F, Ui.Run(Function() CSng(proRdDgv3(Ui.Main.Dgv_Option, 11))))
    End Sub

    <Fact>
    Public Sub ResetBringsBackTheFactoryImage()
        ' Selects page TspNo1 and reads it before editing, so the send writes this page.
        Ui.Run(Sub() proToolStripPage(Ui.Main.tspBtnIgnTime4, Ui.Main.TspNo1))
        Ui.Run(Sub() Ui.Main.tspBtnRead.PerformClick())
        Assert.True(Done())
        SetCell(Function() Ui.Main.Dgv_Ign_Time1, 3.52)
        SetCell(Function() Ui.Main.Dgv_Oil_Time2, 1)
        Ui.Run(Sub() Ui.Main.tspBtnSend.PerformClick())
        Assert.True(Done())
        Dim ended = Later(Sub() Ui.Main.menuReset.PerformClick())
        ' Closing the box cancels the reset: no 8B may reach the Ecu, and no transfer window
        ' opens, so only the click's end is awaited.
        Press("Close")
        Assert.True(Ui.WaitFor(ended))
        Assert.Equal(0, Ecu.Sent("8B"))
        ended = Later(Sub() Ui.Main.menuReset.PerformClick())
        Press("Yes")
        Assert.True(Done(ended))
        Assert.Equal(1, Ecu.Sent("8B 8B"))
        ' The values edited and sent before the reset are back at 3.2 and 5.
        Assert.Equal(3.2F, Cell(Function() Ui.Main.Dgv_Ign_Time1))
        Assert.Equal(5.0F, Cell(Function() Ui.Main.Dgv_Oil_Time2))
    End Sub

    <Fact>
    Public Sub StudyTpsUpdatesTheTpsOptionGrid()
        ' Preset to 1, so the 100 checked later must come from the study reply.
        SetCell(Function() Ui.Main.Dgv_Tps_Option, 1, 14)
        SetCell(Function() Ui.Main.Dgv_EX_ADJ, 7, 3)
        Assert.True(Ui.Run(Function()
                               Ui.Main.menuStudyTPS.PerformClick()
                               Return Application.OpenForms("frmStudyTps") IsNot Nothing AndAlso Not Ui.Main.MenuStrip.Enabled
                           End Function))
        ' Uses the default 20 seconds for the study window to close.
        Assert.True(Ui.WaitFor(Function() Application.OpenForms("frmStudyTps") Is Nothing AndAlso Ui.Main.MenuStrip.Enabled))
        Assert.Equal(1, Ecu.Sent("77 77"))
        Assert.Equal(100.0F, Cell(Function() Ui.Main.Dgv_Tps_Option, 14))
        ' The reply's EX ADJ block leaves the grid as it was.
        Assert.Equal(7.0F, Cell(Function() Ui.Main.Dgv_EX_ADJ, 3))
    End Sub

    <Fact>
    Public Sub TestInjectorSendsDcUntilStopped()
        Ui.Run(Sub() Ui.Main.menuTestInj.PerformClick())
        Dim f = Ui.Run(Function() DirectCast(Application.OpenForms("frmTestInj"), frmTestInj))
        Assert.False(Ui.Run(Function() Ui.Main.MenuStrip.Enabled))
        Ui.Run(Sub() f.btnStart.PerformClick())
        ' At least three DC 01 sends show that the request repeats while the test runs.
        Assert.True(Ui.WaitFor(Function() Ecu.Sent("DC 01") >= 3, 10))
        ' Counts the 5A sends made so far, so the wait after Stop can detect a new one.
        Dim ids = Ecu.Sent("5A")
        Ui.Run(Sub() f.btnStop.PerformClick())
        Assert.True(Ui.WaitFor(Function() Ecu.Sent("5A") > ids AndAlso Uart.CurState = 105, 10))
        Dim n = Ecu.Sent("DC")
        ' Half a second with no new DC after Stop shows that the sending has ended.
        Threading.Thread.Sleep(500)
        Assert.Equal(n, Ecu.Sent("DC"))
        Ui.Run(Sub() f.btnClose.PerformClick())
        Assert.True(Ui.Run(Function() Application.OpenForms("frmTestInj") Is Nothing AndAlso Ui.Main.MenuStrip.Enabled))
    End Sub

    <Fact>
    Public Sub WriteIsRefusedWithANonNumericCell()
        For Each g As Func(Of DataGridView) In {Function() Ui.Main.Dgv_Ign_Time3, Function() Ui.Main.Dgv_AFR_Dat2}
            Dim was = Ui.Run(Function() g()(4, 0).Value)
            SetCell(g, "x", 4)
            Dim ended = Later(Sub() Ui.Main.tspBtnSend.PerformClick())
            Press("OK")
            Assert.True(Ui.WaitFor(ended, 10))
            ' No write may reach the Ecu; the refusal comes before any transfer starts.
            Assert.Equal(0, Ecu.Sent("CD"))
            Assert.True(Ui.Run(Function() Application.OpenForms("frmCOM") Is Nothing AndAlso Ui.Main.tspMain.Enabled))
            SetCell(g, was, 4)
        Next
    End Sub

    <Fact>
    Public Sub TransferWindowGivesUpWhenTheEcuStopsAnswering()
        Ecu.Start("--silent")
        Ecu.Open()
        Assert.True(Ui.WaitFor(Function() Uart.CurState <> 0))
        Ui.Run(Sub() Ui.Main.tspBtnRead.PerformClick())
        Assert.True(Ui.Run(Function() Application.OpenForms("frmCOM") IsNot Nothing))
        Press("OK")
        Assert.True(Ui.Run(Function() Application.OpenForms("frmCOM") Is Nothing AndAlso Ui.Main.tspMain.Enabled))
        ' Either of these two state values is accepted after the failed transfer.
        Assert.Contains(Ui.Run(Function() Uart.CurState), {1, 90})
    End Sub
End Class
