' Handles password entry, login and password change for the PC tool and the ECU. Passwords are
' compared as four-character strings padded with F. Password_PC and Password_ECU are module-wide
' copies that PasswordPcToEcu and PasswordEcuToPc copy in either direction. frmLoginEnter calls
' CheckLogin, which leaves the guest-check result in PasswordError so that ErrLogin can choose a
' message. On success it logs in, takes the ECU password when connected and re-enables the main
' keys. proUartPassword appends the PC password to TxString, and proEncoding and proDecoding wrap
' TDEA.
Imports System.Security.Cryptography
Module ModelPassword
    ''' <summary>
    ''' The values are NoDat 0, Wrong 1, OK 2 and NoConnect 3. CheckGuestPassword returns them as
    ''' numeric strings, which are compared against the enum by implicit conversion.
    ''' </summary>
    Public Enum myPassword
        NoDat
        Wrong
        OK
        NoConnect
    End Enum
    Public wrong As String = "Wrong password, please re-enter!"
    Public B_NEED_PASSWORD As Boolean = False
    Public Password_ECU As String = "0000"
    Public Password_PC As String = "0000"
    Public NumFire As Int32
    Public PasswordError As String = 0
    Public iniConfigPath As String = ""

    Public Function proEncoding(ByVal s As String) As String
        proEncoding = TDEA.EncryptData(s)
    End Function

    Public Function proDecoding(ByVal s As String) As String
        Try
            Dim s2 As String = TDEA.DecryptData(s)
            Dim aa As String = ""
            ' Keeps decrypted characters while Number_0_9 accepts them and stops at the first it
            ' rejects. The loop bound is the length of the encrypted input, not of s2.
            For i = 1 To s.Length
                Dim a As String = Mid(s2, i, 1)
                If Number_0_9(a) Then
                    aa = aa + a
                Else
                    Exit For
                End If
            Next
            proDecoding = aa
        Catch ex As CryptographicException
            MsgBox("Invalid data.")
        End Try
    End Function
    Public Sub proUartPassword()
        ' Each of the first four password characters goes through String16To10 and to1HEX and is
        ' appended in order to TxString.
        For i = 1 To 4
            Dim s As String = Mid(Password_PC, i, 1)
            Dim j As Integer = String16To10(s)
            TxString += to1HEX(j)
        Next
    End Sub
    Public Sub proLoginUser()
        ' A user who is already logged in gets OverLogin(0); otherwise the login form opens.
        If BLogin <> 0 Then
            OverLogin(0)
        Else
            frmLogin.Show()
        End If
    End Sub
    Public Function ifCheckNeedPassword() As Boolean
        ' A login is required only when InfoNeedPassword is checked.
        If InfoNeedPassword.Checked Then
            If BLogin <> 0 Then
                Return True
            Else
                Dim s As MsgBoxResult = MsgBox("需要登陆才可以此操作。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Exclamation")
                Return False
            End If
        Else
            Return True
        End If
    End Function
    Public Sub proChangePassword()
        If Not proComNormal() Then Exit Sub
        frmChangePassword.Show()
    End Sub
    Public Function CheckGuestPassword(s As String) As String
        ' The checks run in this order: connection, empty input, digits only, then the padded
        ' value against Password_ECU. For example, "12" becomes "12FF" and does not match "1234",
        ' while "12345" is cut to "1234" and matches.
        If pro_if_Connect() = False Then
            Return myPassword.NoConnect
        ElseIf s = "" Then
            Return myPassword.NoDat
        ElseIf CheckNumber0To9(s) = False Then
            Return myPassword.Wrong
        ElseIf Password_4Bit(s) <> Password_ECU Then
            Return myPassword.Wrong
        Else
            Return myPassword.OK
        End If
    End Function
    ''' <summary>
    ''' Returns 0 on failure, 1 for the ECU password, and 2 or 3 for the SysPc checks. Those checks
    ''' run even when the guest check failed for lack of a connection, and PasswordError keeps the
    ''' guest result.
    ''' </summary>
    Public Function CheckLogin(s As String) As String
        PasswordError = CheckGuestPassword(s)
        If PasswordError = myPassword.OK Then
            Return 1
        ElseIf SysPc.IsNaitoPassword(s) = True Then
            Return 2
        ElseIf SysPc.IsFtcPassword(s) = True Then
            Return 3
        End If
        Return 0
    End Function
    Public Sub proPasswordModify()
        Dim s As String
        With frmChangePassword
            s = .TextBox1.Text
            ' The old password in TextBox1 is verified through CheckLogin, so any nonzero login
            ' type allows the change.
            If .TextBox2.Text <> .TextBox3.Text Then
                proMsgBox("两次输入的密码不一样")
            ElseIf .TextBox2.Text = "" Then
                proMsgBox("密码不能为空")
            ElseIf CheckLogin(s) <> 0 Then
                ' The new password is padded or cut to four characters before it is stored.
                Password_PC = Password_4Bit(.TextBox3.Text)
                proDgvEnter(True, 176)
                proCloseFrm(frmChangePassword)
            Else
                proMsgBox("The old password is wrong.")
            End If
        End With
    End Sub
    Public Function Password_4Bit(s As String) As String
        ' For example, "7" gives "7FFF" and "123456" gives "1234".
        Password_4Bit = Left(s + "FFFF", 4)
    End Function
    Public Sub PasswordPcToEcu()
        Password_ECU = Password_PC
        proShowPasswords()
    End Sub
    Public Sub PasswordEcuToPc()
        Password_PC = Password_ECU
        proShowPasswords()
    End Sub
    Public Sub frmLoginEnter()
        Dim LoginType As String = CheckLogin(frmLogin.txtInputPassword.Text)
        If LoginType = 0 Then
            ErrLogin()
        Else
            OverLogin(LoginType)
            ' Once logged in, the ECU password overwrites the PC copy when a connection exists.
            If pro_if_Connect() Then
                PasswordEcuToPc()
            End If
            EnableMainKey(True)
            frmLogin.Close()
        End If
    End Sub

    Public Sub ErrLogin()
        frmLogin.txtInputPassword.Text = ""
        ' PasswordError holds only the guest-check result, so the message describes why that check
        ' failed.
        Select Case PasswordError
            Case myPassword.NoConnect
                LoginLeft("还不连接ECU")
            Case myPassword.NoDat
                LoginLeft("请输入密码")
            Case myPassword.Wrong
                LoginLeft("密码错误")
        End Select
        frmLogin.txtInputPassword.Focus()
    End Sub
    Public Sub LoginLeft(s As String)
        With frmLogin.lblTishi
            .Font = FontSize14
            .Text = s
            ' Centres the label using its current width, so this must come after the font and text
            ' are set.
            .Left = (frmLogin.Width - frmLogin.lblTishi.Width) / 2
        End With
    End Sub

    Public Sub proCloseFrm(iForm As Form)
        ' The main keys are re-enabled before the form closes.
        EnableMainKey(True)
        iForm.Close()
    End Sub
End Module
