Imports System.Reflection
Imports norteRen

''' <summary>
''' The AFR record and AFR adjust windows (frmAfrRecord, frmAfrPoor): window keys, applying the
''' corrections, recording from the ECU stand-in and reading the AFR recorder.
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

    <Fact>
    Public Sub CorrectionsAppliedTwiceChangeTheFuelTableOnce()
        Dim r = Ui.Run(Function()
                           Dim fuel = Ui.Main.Dgv_Oil_Time1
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
End Class
