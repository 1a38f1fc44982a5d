Module LoginModule
    ''' <summary>
    ''' b enables or disables the No.1-4 labels for the ECU mode; Obj is the number that is then
    ''' shown (No.2 for a PC ECU, No.1 for OEM, the current one for the four-data modes).
    ''' </summary>
    Public Sub proNoEnable(ByVal b As Boolean, ByVal Obj As Object)
        With FrmMain
            .TspNo1.Enabled = b
            .TspNo2.Enabled = b
            .TspNo3.Enabled = b
            .TspNo4.Enabled = b
        End With
        If SwObjNumber.Name <> Obj.Name Then proToolStripPage(SwObjFun, Obj)
    End Sub

    Public Sub pro_mnuLoginExitName()
        ' mnuLoginExit logs in at level 0 and out above it (proLoginUser).
        If BLogin = 0 Then
            FrmMain.mnuLoginExit.Text = "登陆"
        Else
            FrmMain.mnuLoginExit.Text = "退出登陆"
        End If
    End Sub

    Public Sub proCheckSOLRIVIA()
        ' F12: the factory password, checked by TeltariaDll alone.
        Dim s As String = InputBox("Factory password", "F12")
        If SysPc.IsFtcPassword(s) = True Then OverLogin(3)
    End Sub

    Public Sub proReckonPassword()
        ' Digits are encoded; anything else is taken as a code and decoded back to its digits.
        Dim s As String = InputBox("Password or code", "计算密码")
        If s = "" Then Exit Sub
        If CheckNumber0To9(s) Then
            s = proEncoding(s)
        Else
            s = proDecoding(s)
        End If
        InputBox("Password or code", "计算密码", s)
    End Sub
End Module
