Imports System.Reflection
Imports norteRen

''' <summary>
''' The AFR record and AFR adjust windows (frmAfrRecord, frmAfrPoor): recording from the ECU
''' stand-in, reading the AFR recorder, applying the corrections, the window keys.
''' </summary>
Public Class AfrTests
    Private Shared ReadOnly Property Rec As frmAfrRecord
        Get
            Return norteRen.My.MyProject.Forms.frmAfrRecord
        End Get
    End Property
    Private Shared ReadOnly Property Poor As frmAfrPoor
        Get
            Return norteRen.My.MyProject.Forms.frmAfrPoor
        End Get
    End Property

    ''' <summary>A key pressed on a window, through the window's own KeyDown.</summary>
    Private Shared Sub Key(f As Form, k As Keys)
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {New KeyEventArgs(k)})
    End Sub

    ''' <summary>Sets Dgv_Option items 0/1 (TPS 0 % and 100 % volts) and Dgv_vAFR columns 1-10 (the
    ''' volts of AFR 18 ... 9); returns the old values.</summary>
    Private Shared Function Calibrate(v As Object()) As Object()
        Dim g = Ui.Main, old(11) As Object
        For i = 0 To 11
            Dim c = If(i < 2, g.Dgv_Option(1, i), g.Dgv_vAFR(i - 1, 0))
            old(i) = c.Value
            c.Value = v(i)
        Next
        Return old
    End Function
    Private Shared ReadOnly Cal As Object() = {0.5, 4.5, 4.5, 4.0, 3.5, 3.0, 2.5, 2.0, 1.5, 1.0, 0.5, 0.0}

    ''' <summary>The filled cells of the record grid: "column,row=value".</summary>
    Private Shared Function Filled() As List(Of String)
        Dim l As New List(Of String), g = Rec.Dgv_AFR_Record
        For c = 1 To g.ColumnCount - 1
            For r = 0 To g.RowCount - 1
                If CSng(g(c, r).Value) <> 0 Then l.Add(c & "," & r & "=" & CStr(g(c, r).Value))
            Next
        Next
        Return l
    End Function

    <Fact>
    Public Sub RecordingFillsTheCellsOfItsFramesUntilPaused()
        Assert.True(Ecu.Connect())
        Dim old As Object() = Nothing
        Try
            Ui.Run(Sub()
                       old = Calibrate(Cal)
                       Key(Ui.Main, Keys.F9)
                       Rec.tspBtnRecond.PerformClick()
                   End Sub)
            Assert.True(Ui.WaitFor(Function() Filled().Count >= 4 And Rec.PicRT.Visible, 20))
            Dim atPause = Ui.Run(Function()
                                     Key(Rec, Keys.Pause)
                                     Return Filled()
                                 End Function)
            Dim n = Ecu.Sent("69 01")
            Assert.True(Ui.WaitFor(Function() Ecu.Sent("69 01") > n + 2 And Not Rec.PicRT.Visible, 10))
            Assert.Equal(atPause, Ui.Run(Function() Filled()))
            ' The cells are those of the RPM/TPS of the stand-in's record frames (flag bits 2 and 3),
            ' each with the mean AFR (AFR adc 100: 0.49 V, 9.98 by Cal), shaded red (rich).
            Dim cells = Ui.Run(Function()
                                   Dim l As New List(Of String)
                                   For Each ln In Ecu.Log().Split(vbLf(0)).Where(Function(x) x.Contains("ECU>PC (53) A1"))
                                       Dim b = ln.Substring(ln.IndexOf(")") + 2).Split(" "c).Select(Function(h) Convert.ToInt32(h, 16)).ToArray
                                       If (b(50) And 12) <> 12 Then Continue For
                                       For k = 0 To 3
                                           Dim t = Tps_V_To_Cnt(Math.Round(NumberToVoltage(b(5 * k + 3)), 2) * 4)
                                           l.Add(proN_RPM(b(5 * k + 1) * 256 + b(5 * k + 2)) + 1 & "," & 13 - proN_TPS(t, False) & "=9.98")
                                       Next
                                   Next
                                   Return l
                               End Function)
            Assert.Empty(atPause.Except(cells))
            For Each x In atPause
                Dim cr = x.Split("="c)(0).Split(","c)
                Dim col = Ui.Run(Function() Rec.Dgv_AFR_Record.Rows(CInt(cr(1))).Cells(CInt(cr(0))).Style.BackColor)
                Assert.True(col.R = 255 And col.G < 200, col.ToString)
            Next
        Finally
            Ui.Run(Sub()
                       If B_AFR_Record Then proKeyRecordPause(Nothing)
                       If old IsNot Nothing Then Calibrate(old)
                       Rec.Hide()
                   End Sub)
            Ecu.Disconnect()
        End Try
    End Sub

    <Fact>
    Public Sub ReadingTheAfrRecorderFillsTheRecordGrid()
        Assert.True(Ecu.Connect("--afr"))
        Dim old As Object() = Nothing
        Try
            ' The recorder's 9-byte frames give the read button and take the table commands.
            Assert.True(Ui.WaitFor(Function() Rec.tspBtnReadAfrRecord.Enabled And Not Ui.Main.tspBtnReadAll.Enabled, 5))
            Ui.Run(Sub()
                       old = Calibrate(Cal)
                       For Each r As DataGridViewRow In Rec.Dgv_AFR_Record.Rows
                           For c = 1 To 30 : r.Cells(c).Value = Nothing : Next
                       Next
                       Rec.tspBtnReadAfrRecord.PerformClick()
                   End Sub)
            Assert.True(Ui.WaitFor(Function() Uart.BOK, 10))
            Assert.Equal(1, Ecu.Sent("48 48 6F 90 05"))
            ' Every dump cell holds one sample of AFR adc 300 (1.46 V: 11.93 by Cal); the mean of the
            ' 500 rpm column (448 rpm) is too low to show.
            Dim cols = Ui.Run(Function() Rec.Dgv_AFR_Record.Rows.Cast(Of DataGridViewRow).Select(
                                  Function(r) If(r.Cells(1).Value, "-") & "|" & String.Join(" ", Enumerable.Range(2, 29).Select(Function(c) r.Cells(c).Value))).Distinct.ToArray)
            Assert.Equal({"-|" & String.Join(" ", Enumerable.Repeat("11.93", 29))}, cols)
        Finally
            ' frmCOM is still a skeleton (issue 4): the end of a 0x48 transfer is done here.
            Ui.Run(Sub()
                       norteRen.My.MyProject.Forms.frmCOM.Hide()
                       EnableMainKey(True)
                       proIntoRT()
                       If old IsNot Nothing Then Calibrate(old)
                       Rec.Hide()
                   End Sub)
            ' An ECU's live frames give the table commands back.
            Ecu.Connect()
            Ecu.Disconnect()
        End Try
    End Sub

    <Fact>
    Public Sub CorrectionsAppliedTwiceChangeTheFuelTableOnce()
        Dim r = Ui.Run(Function()
                           ' The fuel table of the selected No., which proAFR_Run corrects.
                           Dim fuel = __DgvNo(Ui.Main.Dgv_Oil_Time1, CInt(Right(SwObjNumber.Name, 1)))
                           Dim before = CSng(fuel(3, 5).Value)
                           Poor.Dgv_AFR_Poor(3, 5).Value = 0.5
                           Poor.tspBtnRun.PerformClick()
                           Poor.tspBtnRun.PerformClick()
                           Dim once = CSng(fuel(3, 5).Value) - before
                           ' A new correction replaces the old one; 0 takes the table back.
                           Poor.Dgv_AFR_Poor(3, 5).Value = -0.25
                           Poor.tspBtnRun.PerformClick()
                           Dim replaced = CSng(fuel(3, 5).Value) - before
                           Poor.Dgv_AFR_Poor(3, 5).Value = 0
                           Poor.tspBtnRun.PerformClick()
                           Return {once, replaced, CSng(fuel(3, 5).Value) - before}
                       End Function)
        Assert.Equal({0.5F, -0.25F, 0F}, r)
    End Sub

    <Fact>
    Public Sub QWESwitchWindowsAndClosingHides()
        Try
            Assert.True(Ui.Run(Function()
                                   Key(Ui.Main, Keys.Q)
                                   Return Rec.Visible And Not Poor.Visible
                               End Function))
            Assert.True(Ui.Run(Function()
                                   Key(Rec, Keys.W)
                                   Return Poor.Visible And Poor.ContainsFocus
                               End Function))
            Assert.True(Ui.Run(Function()
                                   Key(Poor, Keys.E)
                                   Return Ui.Main.ContainsFocus And Not Poor.ContainsFocus
                               End Function))
            ' Closing only hides: the same window (and its grid) comes back with F9.
            Assert.True(Ui.Run(Function()
                                   Dim f = Rec
                                   f.Close()
                                   Dim hidden = Not f.Visible And Not f.IsDisposed
                                   Key(Ui.Main, Keys.F9)
                                   Return hidden And Rec Is f And f.Visible And f.Dgv_AFR_Record.RowCount = 14
                               End Function))
        Finally
            Ui.Run(Sub()
                       Rec.Hide()
                       Poor.Hide()
                   End Sub)
        End Try
    End Sub
End Class
