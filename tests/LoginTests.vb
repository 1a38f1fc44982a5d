Imports norteRen

''' <summary>
''' Each test leaves BLogin at 0 and, where it connected an ECU, disconnects it. The next test
''' depends on that.
''' </summary>
Public Class LoginTests
    ''' <summary>The open window titled t other than old, once it shows.</summary>
    Private Function Dialog(t As String, Optional old As Form = Nothing) As Form
        Dim f As Form = Nothing
        ' The result of Ui.WaitFor is ignored: when no window shows in time, Dialog returns
        ' Nothing, and the caller fails when it uses it.
        Ui.WaitFor(Function()
                       ' LastOrDefault takes the most recently opened matching window. old
                       ' excludes a box of the same title that may still be listed as visible
                       ' after its OK.
                       f = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Text = t AndAlso x.Visible AndAlso x IsNot old)
                       Return f IsNot Nothing
                   End Function, 10)
        Return f
    End Function

    ''' <summary>Types s into an input box, presses OK and returns what the box held before.</summary>
    Private Function Answer(f As Form, s As String) As String
        Return Ui.Run(Function()
                          ' Only the form's direct controls are searched; the first TextBox found
                          ' is the one filled.
                          Dim t = f.Controls.OfType(Of TextBox).First
                          Dim was = t.Text
                          t.Text = s
                          f.AcceptButton.PerformClick()
                          ' Returning the earlier text lets a caller read what the program put in
                          ' the box, such as the calculator's code.
                          Return was
                      End Function)
    End Function

    Private Function Login() As frmLogin
        Return Application.OpenForms("frmLogin")
    End Function

    Private Function ComShown() As Boolean
        Dim f = Application.OpenForms("frmCOM")
        Return f IsNot Nothing AndAlso f.Visible
    End Function

    <Fact>
    Public Sub F8WithoutEcuSaysNotConnected()
        ' F8 opens frmLogin and disables the main menu until the form closes.
        Ui.Run(Sub() proFormKeyDown(New KeyEventArgs(Keys.F8), Ui.Main))
        Assert.False(Ui.Run(Function() Ui.Main.MenuStrip.Enabled))
        Dim hint = Ui.Run(Function()
                              ' With no ECU connected, any entry gives the hint asserted below,
                              ' and the level stays 0.
                              Login.txtInputPassword.Text = "0000"
                              Login.btnOK.PerformClick()
                              Return Login.lblTishi.Text
                          End Function)
        Ui.Run(Sub() Login.btnCancel.PerformClick())
        Assert.Equal("还不连接ECU", hint)
        Assert.Equal(0, Ui.Run(Function() BLogin))
        Assert.True(Ui.Run(Function() Login() Is Nothing AndAlso Ui.Main.MenuStrip.Enabled))
    End Sub

    <Fact>
    Public Sub F12RefusesAMasterPasswordGuess()
        ' The F12 handler waits on its own input box, so it is started through Later. ended is
        ' handed to Ui.WaitFor and becomes true once the handler has returned.
        Dim ended = Later(Sub() proFormKeyDown(New KeyEventArgs(Keys.F12), Ui.Main))
        Answer(Dialog("F12"), "88888888")
        Assert.True(Ui.WaitFor(ended, 10))
        Assert.Equal(0, Ui.Run(Function() BLogin))
    End Sub

    <Fact>
    Public Sub LogoutReturnsToLevel0AndTheLoginCaption()
        Dim inCaption = Ui.Run(Function()
                                   ' At level 1 the logout item shows the logout caption; clicking
                                   ' it drops to 0, restores the login caption and hides picRtDat.
                                   OverLogin(1)
                                   Return Ui.Main.mnuLoginExit.Text
                               End Function)
        Ui.Run(Sub() Ui.Main.mnuLoginExit.PerformClick())
        Assert.Equal("退出登陆", inCaption)
        Assert.Equal(0, Ui.Run(Function() BLogin))
        Assert.Equal("登陆", Ui.Run(Function() Ui.Main.mnuLoginExit.Text))
        Assert.False(Ui.Run(Function() picRtDat.Visible))
    End Sub

    ''' <summary>The calculator (level 2, the test's own call) encodes digits; its code decodes back.</summary>
    <Fact>
    Public Sub CalculatorCodeDecodesBackToThePassword()
        Try
            Assert.True(Ui.Run(Function()
                                   OverLogin(2)
                                   Return Ui.Main.menuReckonPassword.Available
                               End Function))
            Later(Sub() Ui.Main.menuReckonPassword.PerformClick())
            Dim box = Dialog("计算密码")
            ' The first box takes the digits. The second shows the code in its text box, and
            ' Answer returns it.
            Answer(box, "2468")
            Dim box2 = Dialog("计算密码", box)
            Dim code = Answer(box2, "")
            Later(Sub() Ui.Main.menuReckonPassword.PerformClick())
            box = Dialog("计算密码", box2)
            ' Feeding the code back through a second run of the calculator must give the digits
            ' 2468 again, while the code itself differs from them.
            Answer(box, code)
            box2 = Dialog("计算密码", box)
            Assert.NotEqual("2468", code)
            Assert.Equal("2468", Answer(box2, ""))
        Finally
            Ui.Run(Sub() OverLogin(0))
        End Try
    End Sub

    ''' <summary>Enters s in the open frmLogin, presses OK and returns lblTishi (Nothing once it closed).</summary>
    Private Function Enter(s As String) As String
        Return Ui.Run(Function()
                          Login.txtInputPassword.Text = s
                          Login.btnOK.PerformClick()
                          ' A closed frmLogin means the entry was accepted, so Nothing signals
                          ' success and any text is the refusal hint.
                          Return If(Login() Is Nothing, Nothing, Login.lblTishi.Text)
                      End Function)
    End Function

    <Fact>
    Public Sub EcuPasswordLogsInAtLevel1()
        Assert.True(Ecu.Connect())
        Try
            ' At level 0 this item opens frmLogin, the same form F8 opens.
            Ui.Run(Sub() Ui.Main.mnuLoginExit.PerformClick())
            Assert.Null(Enter("0000"))
            Assert.Equal(1, Ui.Run(Function() BLogin))
            Assert.True(Ui.Run(Function() picRtDat.Visible AndAlso Ui.Main.mnuChangePassword.Available AndAlso Ui.Main.MenuStrip.Enabled))
            Assert.Equal("退出登陆", Ui.Run(Function() Ui.Main.mnuLoginExit.Text))
        Finally
            Ui.Run(Sub() OverLogin(0))
            Ecu.Disconnect()
        End Try
    End Sub

    <Fact>
    Public Sub WrongOrEmptyEntryIsShownInTheHint()
        Assert.True(Ecu.Connect())
        Try
            Ui.Run(Sub() proFormKeyDown(New KeyEventArgs(Keys.F8), Ui.Main))
            ' The empty entry and the wrong entry each leave the form open with their own hint.
            Assert.Equal("请输入密码", Enter(""))
            Assert.Equal("密码错误", Enter("1234"))
            Assert.Equal(0, Ui.Run(Function() BLogin))
        Finally
            Ui.Run(Sub() If Login() IsNot Nothing Then Login.btnCancel.PerformClick())
            Ecu.Disconnect()
        End Try
    End Sub

    ''' <summary>Opens frmChangePassword with F7 (logged in at level 1) and fills it.</summary>
    Private Function Change(old As String, pw As String, again As String) As frmChangePassword
        Return Ui.Run(Function()
                          ' Level 1 is set before F7, and F7 opens frmChangePassword. The three
                          ' boxes take the old password, the new one and its repeat.
                          OverLogin(1)
                          proFormKeyDown(New KeyEventArgs(Keys.F7), Ui.Main)
                          Dim f As frmChangePassword = Application.OpenForms("frmChangePassword")
                          f.TextBox1.Text = old : f.TextBox2.Text = pw : f.TextBox3.Text = again
                          Return f
                      End Function)
    End Function

    <Fact>
    Public Sub ChangedPasswordReachesTheEcuAndLogsIn()
        Assert.True(Ecu.Connect())
        Try
            Dim f = Change("0000", "4321", "4321")
            ' Frames sent with this byte string are counted before OK, and exactly one more must
            ' follow.
            Dim n = Ecu.Sent("CD B0 04 03 02 01 00 00")
            Ui.Run(Sub() f.btnOK.PerformClick())
            Assert.True(Ui.WaitFor(Function() Ecu.Sent("CD B0 04 03 02 01 00 00") = n + 1, 10))
            ' frmCOM ends the transfer; the new password comes back in the ECU's identity.
            Ui.WaitFor(Function() Not ComShown(), 5)
            Ui.Run(Sub() OverLogin(0))
            Ecu.Disconnect()
            Assert.True(Ecu.Connect())
            Ui.Run(Sub() Ui.Main.mnuLoginExit.PerformClick())
            Assert.Null(Enter("4321"))
            Assert.Equal(1, Ui.Run(Function() BLogin))
        Finally
            Ui.Run(Sub()
                       OverLogin(0)
                       ' Both password variables are reset to "0000", the entry the other tests
                       ' log in with.
                       Password_ECU = "0000" : Password_PC = "0000"
                       If ComShown() Then Application.OpenForms("frmCOM").Hide()
                   End Sub)
            Ecu.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub MismatchedNewEntriesAreRefused()
        Assert.True(Ecu.Connect())
        Try
            Dim f = Change("0000", "1111", "2222")
            ' Frames matching "CD" are counted. The same count after the refusal shows nothing
            ' went to the ECU.
            Dim n = Ecu.Sent("CD")
            ' OK blocks on the "Exclamation" box, so it runs through Later and ended is awaited
            ' only after that box is closed.
            Dim ended = Later(Sub() f.btnOK.PerformClick())
            Dim box = Dialog("Exclamation")
            Ui.Run(Sub() box.Close())
            Assert.True(Ui.WaitFor(ended, 10))
            Assert.Equal(n, Ecu.Sent("CD"))
            Ui.Run(Sub() f.btnCancel.PerformClick())
            ' Cancel disposes the form and re-enables the main menu.
            Assert.True(Ui.Run(Function() f.IsDisposed AndAlso Ui.Main.MenuStrip.Enabled))
        Finally
            Ui.Run(Sub() OverLogin(0))
            Ecu.Disconnect()
        End Try
    End Sub
End Class
