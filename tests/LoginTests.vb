Imports norteRen

Public Class LoginTests
    ''' <summary>Starts a step that opens a modal box; the result tells when the step has ended.</summary>
    Private Function Later(a As Action) As Func(Of Boolean)
        Dim done = False
        Ui.Run(Sub() Ui.Main.BeginInvoke(Sub()
                                              a()
                                              done = True
                                          End Sub))
        Return Function() done
    End Function

    ''' <summary>The open window titled t other than old, once it shows.</summary>
    Private Function Dialog(t As String, Optional old As Form = Nothing) As Form
        Dim f As Form = Nothing
        Ui.WaitFor(Function()
                       f = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Text = t AndAlso x.Visible AndAlso x IsNot old)
                       Return f IsNot Nothing
                   End Function, 10)
        Return f
    End Function

    ''' <summary>Types s into an input box, presses OK and returns what the box held before.</summary>
    Private Function Answer(f As Form, s As String) As String
        Return Ui.Run(Function()
                          Dim t = f.Controls.OfType(Of TextBox).First
                          Dim was = t.Text
                          t.Text = s
                          f.AcceptButton.PerformClick()
                          Return was
                      End Function)
    End Function

    Private Function Login() As frmLogin
        Return Application.OpenForms("frmLogin")
    End Function

    <Fact>
    Public Sub F8WithoutEcuSaysNotConnected()
        Ui.Run(Sub() proLogin(New KeyEventArgs(Keys.F8), Ui.Main))
        Assert.False(Ui.Run(Function() Ui.Main.MenuStrip.Enabled))
        Dim hint = Ui.Run(Function()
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
        Dim ended = Later(Sub() proLogin(New KeyEventArgs(Keys.F12), Ui.Main))
        Answer(Dialog("F12"), "88888888")
        Assert.True(Ui.WaitFor(ended, 10))
        Assert.Equal(0, Ui.Run(Function() BLogin))
    End Sub

    <Fact>
    Public Sub LogoutReturnsToLevel0AndTheLoginCaption()
        Dim inCaption = Ui.Run(Function()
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
            Answer(box, "2468")
            Dim box2 = Dialog("计算密码", box)
            Dim code = Answer(box2, "")
            Later(Sub() Ui.Main.menuReckonPassword.PerformClick())
            box = Dialog("计算密码", box2)
            Answer(box, code)
            box2 = Dialog("计算密码", box)
            Assert.NotEqual("2468", code)
            Assert.Equal("2468", Answer(box2, ""))
        Finally
            Ui.Run(Sub() OverLogin(0))
        End Try
    End Sub
End Class
