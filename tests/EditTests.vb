Imports System.Reflection

''' <summary>
''' Editing the tables: typed values, step keys and menus, +/-, auto smooth, copy to No.n, First Reckon
''' Eight. Each test puts back the cells (value and colours) and the settings it changes.
''' </summary>
Public Class EditTests
    ''' <summary>
    ''' Records every cell of the given grids, row by row, as {grid, column, row, value, back
    ''' colour, fore colour}, so Restore can put back both the numbers and the shading a test
    ''' changes.
    ''' </summary>
    Private Shared Function Snap(ParamArray gs() As DataGridView) As List(Of Object())
        Dim s As New List(Of Object())
        For Each g In gs
            For i = 0 To g.RowCount - 1
                For j = 0 To g.ColumnCount - 1
                    s.Add(New Object() {g, j, i, g(j, i).Value, g(j, i).Style.BackColor, g(j, i).Style.ForeColor})
                Next
            Next
        Next
        Return s
    End Function

    ''' <summary>
    ''' Writes each recorded value and colour back to its cell and clears the grid's selection. A
    ''' later Fuel call therefore starts with no cells selected, and norteRen.sInput is emptied
    ''' last.
    ''' </summary>
    Private Shared Sub Restore(s As List(Of Object()))
        For Each c In s
            Dim g As DataGridView = c(0)
            g(c(1), c(2)).Value = c(3)
            g(c(1), c(2)).Style.BackColor = c(4)
            g(c(1), c(2)).Style.ForeColor = c(5)
            g.ClearSelection()
        Next
        norteRen.sInput = ""
    End Sub

    ''' <summary>The fuel table shown at start, with cells (3,2) and (5,4) selected and set to v.</summary>
    Private Shared Function Fuel(v As Single) As DataGridView
        ' Fails early unless the grid shown at start is the fuel table and is also
        ' norteRen.InputDgv. Key presses sent to it then edit the same cells the test reads.
        Dim g = norteRen.ShowDgv
        Assert.Equal("Dgv_Oil_Time", norteRen.ObjName(g))
        Assert.Same(g, norteRen.InputDgv)
        g.ClearSelection()
        ' Both cells get v before they are selected, so a test knows the starting value of the
        ' whole selection.
        g(3, 2).Value = v : g(5, 4).Value = v
        g(3, 2).Selected = True : g(5, 4).Selected = True
        Return g
    End Function

    ''' <summary>
    ''' Calls the program's shared grid KeyDown handler directly, one KeyEventArgs per key and in
    ''' the given order, without needing focus or a message loop.
    ''' </summary>
    Private Shared Sub Key(g As DataGridView, ParamArray ks() As Keys)
        For Each k In ks
            norteRen.____ControlsEvent.iDgv_KeyDown(g, New KeyEventArgs(k))
        Next
    End Sub

    <Fact>
    Public Sub TypedValueLandsInEverySelectedCellWithinTheLimit()
        ' Each body runs on the UI thread through Ui.Run. The snapshot is taken before any change
        ' and restored in Finally even when an assertion fails.
        Ui.Run(Sub()
                   Dim g = norteRen.ShowDgv, s = Snap(g)
                   Try
                       Fuel(1)
                       ' Cell (4,2) lies between the two selected cells but is not selected.
                       ' Setting it to 1 shows that typed digits reach only the selected cells.
                       g(4, 2).Value = 1.0F
                       ' The digit, decimal and digit keys build "4.5", which lands in both
                       ' selected cells.
                       Key(g, Keys.D4, Keys.Decimal, Keys.D5)
                       Assert.Equal(4.5F, CSng(g(3, 2).Value))
                       Assert.Equal(4.5F, CSng(g(5, 4).Value))
                       Assert.Equal(1.0F, CSng(g(4, 2).Value))
                       If Ui.Main.Chk_Color.Checked Then Assert.NotEqual(Color.Empty, g(3, 2).Style.BackColor)
                       ' Enter ends the entry; the next digits start a new one, held at InjMax.
                       Key(g, Keys.Enter, Keys.D9, Keys.D9)
                       ' Compared to 2 decimal places: after Enter, "99" starts a new entry and is
                       ' held at InjMax.
                       Assert.Equal(norteRen.InjMax, CSng(g(3, 2).Value), 2)
                       Assert.Equal(norteRen.InjMax, CSng(g(5, 4).Value), 2)
                   Finally
                       Restore(s)
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub StepKeysAndDataMenuChangeTheSelectionByTheirStep()
        Ui.Run(Sub()
                   Dim g = norteRen.ShowDgv, s = Snap(g)
                   Try
                       Fuel(5)
                       ' Keys come in pairs sharing one step, picked by st(n \ 2). F1 and A add 1,
                       ' F2 and Z subtract 1, F3 and S add 0.1, and so on. For example, n = 3 (Z)
                       ' uses st(1) = -1.
                       Dim ks = {Keys.F1, Keys.A, Keys.F2, Keys.Z, Keys.F3, Keys.S, Keys.F4, Keys.X, Keys.F5, Keys.D, Keys.F6, Keys.C}
                       Dim ms = {Ui.Main.menuF1, Ui.Main.menuF2, Ui.Main.menuF3, Ui.Main.menuF4, Ui.Main.menuF5, Ui.Main.menuF6}
                       Dim st = {1.0F, -1.0F, 0.1F, -0.1F, 0.01F, -0.01F}
                       For n = 0 To 11
                           Dim b = CSng(g(3, 2).Value)
                           Key(g, ks(n))
                           ' Both selected cells move by the step; 3 decimals allow for rounding
                           ' as 0.01 steps pile up.
                           Assert.Equal(b + st(n \ 2), CSng(g(3, 2).Value), 3)
                           Assert.Equal(b + st(n \ 2), CSng(g(5, 4).Value), 3)
                       Next
                       ' Menu items F1 to F6 apply the same steps as the F keys, one step per
                       ' item.
                       For n = 0 To 5
                           Dim b = CSng(g(5, 4).Value)
                           ms(n).PerformClick()
                           Assert.Equal(b + st(n), CSng(g(5, 4).Value), 3)
                       Next
                   Finally
                       Restore(s)
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub AddSubWithPercentScalesTheSelection()
        Ui.Run(Sub()
                   Dim g = norteRen.ShowDgv, s = Snap(g), unit = Ui.Main.cboUnit.SelectedIndex
                   Try
                       Fuel(5)
                       ' With the value 10 and cboUnit at index 1, Add scales by percent: 5 × 1.1
                       ' = 5.5. Sub then takes 10 % of 5.5 and gives 4.95, not 5.
                       Ui.Main.txtInput.Text = "10"
                       Ui.Main.cboUnit.SelectedIndex = 1
                       Ui.Main.tspAdd.PerformClick()
                       Assert.Equal(5.5F, CSng(g(3, 2).Value), 3)
                       Ui.Main.tspSub.PerformClick()
                       Assert.Equal(4.95F, CSng(g(5, 4).Value), 3)
                   Finally
                       Ui.Main.txtInput.Text = "1"
                       Ui.Main.cboUnit.SelectedIndex = unit
                       Restore(s)
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub AutoSmoothFillsTheInnerCellsFromTheEdges()
        Ui.Run(Sub()
                   Dim g = norteRen.ShowDgv, s = Snap(g)
                   Try
                       ' Block rows 2-4, columns 3-6; its edges lie on the plane 2 + 0.5c + 0.25r.
                       For Each act In New Action() {Sub() Key(g, Keys.I), Sub() Ui.Main.menuI.PerformClick()}
                           g.ClearSelection()
                           For r = 2 To 4
                               For c = 3 To 6
                                   ' Only (4,3) and (5,3) are inner cells. They start at 9, so a
                                   ' passing result proves they were rewritten.
                                   g(c, r).Value = If(r = 3 And c > 3 And c < 6, 9.0F, 2 + 0.5F * c + 0.25F * r)
                                   g(c, r).Selected = True
                               Next
                           Next
                           act()
                           Assert.Equal(4.75F, CSng(g(4, 3).Value), 3)
                           Assert.Equal(5.25F, CSng(g(5, 3).Value), 3)
                           ' Edge cell (4,2) keeps its plane value 2 + 2 + 0.5 = 4.5.
                           Assert.Equal(4.5F, CSng(g(4, 2).Value), 3)
                       Next
                   Finally
                       Restore(s)
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub CopyToNo3CopiesTheShownAfrTableWithItsGreyCells()
        Ui.Run(Sub()
                   ' The shown function and number are kept so Finally can return to that page
                   ' after switching to AFR No.1.
                   Dim m = Ui.Main, fun = norteRen.SwObjFun, num = norteRen.SwObjNumber
                   Dim a1 = m.Dgv_AFR_Dat1, a2 = m.Dgv_AFR_Dat2, a3 = m.Dgv_AFR_Dat3
                   Dim s = Snap(a1, a2, a3)
                   Try
                       norteRen.proToolStripPage(m.tspBtnAFR5, m.TspNo1)
                       Assert.Same(a1, norteRen.ShowDgv)
                       ' Opening Copy To disables the item of the shown No. (1) and leaves No.3
                       ' enabled.
                       m.menuCopyTo.PerformClick()
                       Assert.False(m.menuCopyTo1.Enabled)
                       Assert.True(m.menuCopyTo3.Enabled)
                       For r = 0 To a1.RowCount - 1
                           For c = 1 To a1.ColumnCount - 1
                               ' Fills No.1 through proWriteDgvDat with 12.0 to 12.4, repeating
                               ' every 5 columns. Two cells are then set off pattern, to 5 and 20,
                               ' so their copies can be checked.
                               norteRen.proWriteDgvDat(a1, c, r, 12 + (c Mod 5) * 0.1F)
                           Next
                       Next
                       norteRen.proWriteDgvDat(a1, 2, 1, 5)
                       norteRen.proWriteDgvDat(a1, 4, 3, 20)
                       Dim before2 = a2(2, 1).Value
                       m.menuCopyTo3.PerformClick()
                       For r = 0 To a1.RowCount - 1
                           For c = 1 To a1.ColumnCount - 1
                               Assert.Equal(norteRen.proReadDgvDat(a1, c, r), norteRen.proReadDgvDat(a3, c, r), 3)
                           Next
                       Next
                       Assert.Equal(5.0F, norteRen.proReadDgvDat(a3, 2, 1), 3)
                       ' The copy of the cell holding 20 carries No.1's Color_AfrNo shading, while
                       ' No.2 stays untouched.
                       Assert.Equal(norteRen.Color_AfrNo, a3(4, 3).Style.BackColor)
                       Assert.Equal(before2, a2(2, 1).Value)
                   Finally
                       Restore(s)
                       norteRen.proToolStripPage(fun, num)
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub FirstReckonEightGivesTables2To4TheOffsetsOfTable1()
        Ui.Run(Sub()
                   Dim m = Ui.Main
                   Dim oil = {m.Dgv_Oil_Time1, m.Dgv_Oil_Time2, m.Dgv_Oil_Time3, m.Dgv_Oil_Time4}
                   Dim ign = {m.Dgv_Ign_Time1, m.Dgv_Ign_Time2, m.Dgv_Ign_Time3, m.Dgv_Ign_Time4}
                   Dim ang = {m.Dgv_Ign_Angle1, m.Dgv_Ign_Angle2, m.Dgv_Ign_Angle3, m.Dgv_Ign_Angle4}
                   ' The Idle_Limit grids are in the snapshot as well, so any change the menu
                   ' makes there is undone.
                   Dim s = Snap(oil.Concat(ign).Concat(ang).Concat({m.Dgv_Idle_Limit1, m.Dgv_Idle_Limit2, m.Dgv_Idle_Limit3, m.Dgv_Idle_Limit4}).ToArray())
                   ' Login, B_True, InjMax and IgnMax are saved here because OverLogin(1) and
                   ' proTrueFalse(True) are called before the menu. They are put back in Finally.
                   Dim login = norteRen.BLogin, bTrue = norteRen.B_True, inj = norteRen.InjMax, ig = norteRen.IgnMax
                   Try
                       norteRen.OverLogin(1)
                       norteRen.proTrueFalse(True)
                       For c = 1 To 30
                           oil(0)(c, 5).Value = 4 + c * 0.01F
                           ign(0)(c, 0).Value = 3.2F
                           ang(0)(c, 7).Value = 15.5F
                       Next
                       m.menuFirstAutoEight.PerformClick()
                       For n = 1 To 3
                           For c = 1 To 30
                               ' Table n gets table 1's values plus 0.1·n for fuel, 0.03·n for
                               ' ignition time and n for angle. For example, table 3, column 10: 4
                               ' + 0.1 + 0.3 = 4.4.
                               Assert.Equal(4 + c * 0.01F + 0.1F * n, CSng(oil(n)(c, 5).Value), 3)
                               Assert.Equal(3.2F + 0.03F * n, CSng(ign(n)(c, 0).Value), 3)
                               Assert.Equal(15.5F + n, CSng(ang(n)(c, 7).Value), 3)
                           Next
                       Next
                   Finally
                       norteRen.B_True = bTrue : norteRen.InjMax = inj : norteRen.IgnMax = ig
                       Restore(s)
                       norteRen.OverLogin(login)
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub NonNumericEntryIsRefused()
        Ui.Run(Sub()
                   Dim g = norteRen.ShowDgv, s = Snap(g)
                   ' OnKeyPress is invoked on the TextBox inside txtInput, so the program's
                   ' KeyPress handling sees the characters as if they were typed.
                   Dim press = GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
                   Try
                       Fuel(5)
                       Dim x As New KeyPressEventArgs("x"c), d As New KeyPressEventArgs("5"c)
                       press.Invoke(Ui.Main.txtInput.TextBox, {x})
                       press.Invoke(Ui.Main.txtInput.TextBox, {d})
                       ' 'x' is marked handled and so refused, while '5' passes through.
                       Assert.True(x.Handled)
                       Assert.False(d.Handled)
                       ' Text already holding "1x" makes Add leave the selected cells at 5.
                       Ui.Main.txtInput.Text = "1x"
                       Ui.Main.tspAdd.PerformClick()
                       Assert.Equal(5.0F, CSng(g(3, 2).Value))
                   Finally
                       Ui.Main.txtInput.Text = "1"
                       Restore(s)
                   End Try
               End Sub)
    End Sub
End Class
