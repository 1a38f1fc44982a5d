Imports norteRen

''' <summary>
''' Pages, live gauges and the main window's switches, through the program's own handlers.
''' </summary>
Public Class PagesTests
    Private Shared Function Grid(name As String) As DataGridView
        ' Controls.Find searches the whole control tree. Index 0 throws if no control has that
        ' name.
        Return Ui.Main.Controls.Find(name, True)(0)
    End Function

    <Fact>
    Public Sub EachPageButtonShowsItsGridAndNoSwitchesTheSet()
        Dim shown = Ui.Run(Function()
                               Dim m = Ui.Main
                               ' Everything runs in one Ui.Run; the page, set, mode and mode text
                               ' are restored before it returns.
                               Dim wasFun = SwObjFun, wasNo = SwObjNumber, wasMode = ECU_MODE, wasTxt = InfoTxt(3).Text
                               ' A four-data ECU enables all four numbers.
                               __EcuMode("2")
                               m.TspNo3.PerformClick()
                               ' Every grid in the list is checked after each click, so the
                               ' recorded string also catches any second grid left visible.
                               Dim grids = {"Dgv_Oil_Time3", "Dgv_Oil_Angle3", "Dgv_Ign_Angle3", "Dgv_Ign_Time3", "Dgv_AFR_Dat3",
                                   "Dgv_Idle_Limit3", "Dgv_ECT_INJ", "Dgv_ECT_IGN", "Dgv_MAP_INJ", "Dgv_Option", "Dgv_vAFR", "Dgv_Oil_Time1"}
                               Dim pages As ToolStripLabel() = {m.tspBtnOilTime1, m.tspBtnOilAngle2, m.tspBtnIgnAngle3, m.tspBtnIgnTime4, m.tspBtnAFR5,
                                   m.tspBtnIdleLimit6, m.tspBtnCompEctInj7, m.tspBtnCompEctIgn8, m.tspBtnCompMap9, m.tspBtnOptionA, m.tspBtnParameterA}
                               Dim r As New List(Of String)
                               ' Each page button must leave exactly one grid visible. The
                               ' parameter page shows Dgv_vAFR.
                               For Each p In pages
                                   p.PerformClick()
                                   r.Add(String.Join(",", grids.Where(Function(g) Grid(g).Visible)))
                               Next
                               m.tspBtnInfoA.PerformClick()
                               ' The info page shows no grid, giving an empty list before "|True"
                               ' from GrpInfo.
                               r.Add(String.Join(",", grids.Where(Function(g) Grid(g).Visible)) & "|" & m.GrpInfo.Visible)
                               m.tspBtnOilTime1.PerformClick()
                               ' Going back to set No.1 on the same page swaps Dgv_Oil_Time3 for
                               ' Dgv_Oil_Time1.
                               m.TspNo1.PerformClick()
                               r.Add(String.Join(",", grids.Where(Function(g) Grid(g).Visible)))
                               ECU_MODE = wasMode : InfoTxt(3).Text = wasTxt
                               proToolStripPage(wasFun, wasNo)
                               ' proNumEight follows the restore here and in the next test.
                               proNumEight()
                               Return r
                           End Function)
        Assert.Equal({"Dgv_Oil_Time3", "Dgv_Oil_Angle3", "Dgv_Ign_Angle3", "Dgv_Ign_Time3", "Dgv_AFR_Dat3",
                      "Dgv_Idle_Limit3", "Dgv_ECT_INJ", "Dgv_ECT_IGN", "Dgv_MAP_INJ", "Dgv_Option", "Dgv_vAFR", "|True", "Dgv_Oil_Time1"}, shown)
    End Sub

    <Fact>
    Public Sub PcEcuModeLocksTheNumbersOnSetTwo()
        Dim r = Ui.Run(Function()
                           Dim m = Ui.Main
                           Dim wasNo = SwObjNumber, wasMode = ECU_MODE, wasTxt = InfoTxt(3).Text
                           __EcuMode("2")
                           m.TspNo3.PerformClick()
                           ' Switching from mode "2" to mode "1" while set No.3 is shown must move
                           ' the view to TspNo2 and disable No.1 and No.4.
                           __EcuMode("1")
                           Dim res = (SwObjNumber.Name, m.TspNo1.Enabled, m.TspNo4.Enabled)
                           ECU_MODE = wasMode : InfoTxt(3).Text = wasTxt
                           proToolStripPage(SwObjFun, wasNo)
                           proNumEight()
                           Return res
                       End Function)
        Assert.Equal(("TspNo2", False, False), r)
    End Sub

    ''' <summary>RT.RPM, and whether the live-cell marker is shown on the fuel-table column whose
    ''' Dgv_Rpm_Option range holds it; its Left.</summary>
    Private Shared Function Marker() As (Rpm As Integer, OnItsColumn As Boolean, Left As Integer)
        Return Ui.Run(Function()
                          ' The search walks columns 1 to 29, moving on while the next column's
                          ' lower bound in Dgv_Rpm_Option row 0 is at most the RPM value. If
                          ' columns 2 and 3 held 1500 and 2000, an RPM of 1700 would stop at
                          ' column 2.
                          Dim c = 1
                          Do While c < 29 AndAlso Ui.Main.Dgv_Rpm_Option(c + 1, 0).Value <= RT.RPM : c += 1 : Loop
                          Dim x = RtDgv.GetCellDisplayRectangle(c, 0, False)
                          ' The marker counts as on its column when its Left lies inside the
                          ' cell's displayed rectangle, allowing one pixel past the right edge.
                          Return (RT.RPM, picRT_Block.Visible AndAlso picRT_Block.Left >= x.Left AndAlso picRT_Block.Left <= x.Right + 1, picRT_Block.Left)
                      End Function)
    End Function

    <Fact>
    Public Sub LiveFramesFromTheEcuMoveTheGaugeValuesAndTheCellMarker()
        Dim wasFun = Ui.Run(Function() SwObjFun)
        ' The live marker is checked on the first fuel table, so that page is shown before
        ' connecting.
        Ui.Run(Sub() Ui.Main.tspBtnOilTime1.PerformClick())
        Assert.True(Ecu.Connect())
        Try
            Assert.True(Ui.WaitFor(Function() picRT_Block.Visible, 5))
            Dim first = Marker()
            ' The stand-in's RPM moves by 300 a frame: wait until it is two columns on.
            Assert.True(Ui.WaitFor(Function() Math.Abs(RT.RPM - first.Rpm) >= 1000, 10))
            Dim second = Marker()
            Assert.True(first.OnItsColumn, $"marker at {first.Left} for {first.Rpm} rpm")
            Assert.True(second.OnItsColumn, $"marker at {second.Left} for {second.Rpm} rpm")
            Assert.NotEqual(first.Left, second.Left)
        Finally
            Ecu.Disconnect()
            Ui.Run(Sub()
                       ' After the disconnect, the live values are reset and redrawn, and the page
                       ' shown before is restored.
                       ResetRT()
                       __DrawRefresh()
                       proToolStripPage(wasFun, SwObjNumber)
                   End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub TpsVoltageTurnsTheRowHeadersIntoVoltsAndBack()
        Dim r = Ui.Run(Function()
                           Dim m = Ui.Main
                           ' The first row header ends in "%" normally and in "V" while TPS
                           ' voltage is checked; unchecking must give back the identical text.
                           Dim h0 As String = m.Dgv_Oil_Time1(0, 0).Value
                           m.ChkTpsVoltage.Checked = True
                           Dim h1 As String = m.Dgv_Oil_Time1(0, 0).Value
                           m.ChkTpsVoltage.Checked = False
                           Return (h0, h1, CStr(m.Dgv_Oil_Time1(0, 0).Value))
                       End Function)
        Assert.EndsWith("%", r.Item1)
        Assert.EndsWith("V", r.Item2)
        Assert.Equal(r.Item1, r.Item3)
    End Sub

    <Fact>
    Public Sub ExAdjByRpmNumbersItsColumnsAndKeepsAll()
        Dim r = Ui.Run(Function()
                           Dim m = Ui.Main
                           Dim wasTps = m.chkExAdjTPS.Checked
                           ' After switching to RPM, column 0 reads "RPM", columns 1 to 14 run
                           ' from 1000 to 14000, and column 15 reads "ALL".
                           proExAdjChange(m.chkExAdjRPM)
                           Dim h = m.Dgv_EX_ADJ.Columns.Cast(Of DataGridViewColumn).Select(Function(c) CStr(c.HeaderCell.Value)).ToArray
                           ' Passing the box that was checked restores the earlier mode.
                           proExAdjChange(If(wasTps, m.chkExAdjTPS, m.chkExAdjRPM))
                           Return h
                       End Function)
        Assert.Equal({"RPM", "1000", "14000", "ALL"}, {r(0), r(1), r(14), r(15)})
    End Sub

    <Fact>
    Public Sub TrueDataConvertsTheFuelTableAndBack()
        Dim r = Ui.Run(Function()
                           Dim m = Ui.Main
                           Dim was = m.Dgv_Oil_Time1(5, 3).Value
                           ' 5 reads as 6.4 while true data is on and 5.0 after it is off, and
                           ' B_True is False again.
                           m.Dgv_Oil_Time1(5, 3).Value = 5
                           m.Chk_TrueFalse.Checked = True
                           Dim t As Single = m.Dgv_Oil_Time1(5, 3).Value
                           m.Chk_TrueFalse.Checked = False
                           Dim back As Single = m.Dgv_Oil_Time1(5, 3).Value
                           m.Dgv_Oil_Time1(5, 3).Value = was
                           Return (t, back, B_True)
                       End Function)
        Assert.Equal((6.4F, 5.0F, False), r)
    End Sub

    <Fact>
    Public Sub AfrCloseGreysACellAndShiftsItsStoredValue()
        Dim r = Ui.Run(Function()
                           Dim m = Ui.Main
                           Dim wasFun = SwObjFun
                           m.tspBtnAFR5.PerformClick()
                           ' ShowDgv is the grid that the AFR page now shows.
                           Dim g = ShowDgv
                           Dim was = g(3, 4).Value, wasColor = g(3, 4).Style.BackColor
                           proWriteDgvDat(g, 3, 4, 14.7)
                           g(3, 4).Selected = True
                           ' The close and open buttons act on the selected cell, so the cell is
                           ' selected before each click.
                           m.tspBtnAfrNo.PerformClick()
                           ' When closed, the cell takes Color_AfrNo and still displays 14.7, but
                           ' proReadDgvDat returns 1.9 (checked to 3 decimals). Reopening gives
                           ' Color_AfrYes and 14.7.
                           Dim closed = (g(3, 4).Style.BackColor, CSng(g(3, 4).Value), proReadDgvDat(g, 3, 4))
                           g(3, 4).Selected = True
                           m.tspBtnAfrYes.PerformClick()
                           Dim opened = (g(3, 4).Style.BackColor, proReadDgvDat(g, 3, 4))
                           g(3, 4).Value = was : g(3, 4).Style.BackColor = wasColor
                           proToolStripPage(wasFun, SwObjNumber)
                           Return (closed, opened)
                       End Function)
        Assert.Equal(Color_AfrNo, r.Item1.Item1)
        Assert.Equal(14.7F, r.Item1.Item2)
        Assert.Equal(1.9F, r.Item1.Item3, 3)
        Assert.Equal(Color_AfrYes, r.Item2.Item1)
        Assert.Equal(14.7F, r.Item2.Item2, 3)
    End Sub

    ''' <summary>The bytes of the page-A frame (Info/Option/Parameter) as proUartSendToEcu builds it.</summary>
    Private Shared Function PageA() As Byte()
        ' The password and the version text are put back after the frame is built.
        Dim wasPw = Password_ECU, wasVer = InfoTxt(7).Text
        ' The firmware version an ECU's identity leaves there.
        InfoTxt(7).Text = "Ver 10.3"
        ' The frame is built for command &HA0 plus RetNumber(); B_READY_TX is then set False,
        ' leaving the built frame marked not ready.
        proUartSendToEcu(&HA0 + RetNumber())
        Uart.B_READY_TX = False
        Password_ECU = wasPw : InfoTxt(7).Text = wasVer
        ' TxString holds space-separated hex bytes, parsed here into the frame.
        Return TxString.Trim().Split(" "c).Select(Function(x) Convert.ToByte(x, 16)).ToArray()
    End Function

    <Fact>
    Public Sub AfrControlFlipsTheConfigBitPageASends()
        Dim r = Ui.Run(Function()
                           Dim before = PageA()
                           ' What picOpenCloseAFR and lblAfrControl call.
                           proAFR_CONTROL()
                           Dim flipped = PageA()
                           proAFR_CONTROL()
                           Return (before, flipped, PageA())
                       End Function)
        Dim a = r.Item1, b = r.Item2
        Assert.Equal(a.Length, b.Length)
        ' All but the last three bytes are compared; each byte that differs must differ by XOR 1,
        ' so the flip touches only bit 0.
        Dim diff = Enumerable.Range(0, a.Length - 3).Select(Function(i) a(i) Xor b(i)).Where(Function(x) x <> 0).ToList()
        Assert.NotEmpty(diff)
        Assert.All(diff, Sub(x) Assert.Equal(1, x))
        ' A second flip must give the first frame back in full, the last three bytes included.
        Assert.Equal(a, r.Item3)
    End Sub

    <Fact>
    Public Sub SingleAngleFromAReadConfigHidesTheIgnitionRows()
        Dim r = Ui.Run(Function()
                           Dim m = Ui.Main
                           Dim was = proCheckOnly()
                           ' The config byte of a file or ECU read, with bit 1 (single angle) set.
                           UartToChecked(was Or 2)
                           Dim hidden = Not m.Dgv_Ign_Angle1.Rows(5).Visible
                           UartToChecked(was And Not 2)
                           ' proCheckOnly equalling was afterwards shows the round trip left every
                           ' other bit as it was.
                           Return (hidden, m.Dgv_Ign_Angle1.Rows(5).Visible, proCheckOnly() = was)
                       End Function)
        Assert.Equal((True, True, True), r)
    End Sub

    <Fact>
    Public Sub CtrlLHidesAndShowsTheParameterPage()
        Dim r = Ui.Run(Function()
                           Dim m = Ui.Main
                           Dim ctrlL = New KeyEventArgs(Keys.Control Or Keys.L)
                           ' Ctrl+L toggles the parameter page button, so a second press must make
                           ' it visible again.
                           proFormKeyDown(ctrlL, m)
                           Dim hidden = Not m.tspBtnParameterA.Visible
                           proFormKeyDown(ctrlL, m)
                           Return (hidden, m.tspBtnParameterA.Visible)
                       End Function)
        Assert.Equal((True, True), r)
    End Sub
End Class
