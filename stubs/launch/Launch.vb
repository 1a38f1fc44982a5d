' Stand-in for Windows' COM port list (Mono never lists COMn): runs norteRen's own start and, once
' FrmMain is up, adds the serial link's COM7 to FrmMain.SwCom's items. Nothing more.
Module Launch
    Sub Main(args As String())
        AddHandler Application.Idle, AddressOf AddCom7
        norteRen.My.MyApplication.Main(args)
    End Sub

    Private Sub AddCom7(sender As Object, e As EventArgs)
        Dim f As norteRen.FrmMain = Application.OpenForms("FrmMain")
        If f Is Nothing OrElse Not norteRen.FrmMain_Load_Over Then Return
        RemoveHandler Application.Idle, AddressOf AddCom7
        f.SwCom.Items.Add("COM7")
    End Sub
End Module
