''' <summary>
''' Handles ECU-side data. It builds a four-character-group password from received bytes and
''' compares it with the PC password, forcing a logout on a mismatch while logged in. It also builds
''' a programming frame from the spare grid row, clamping each value to one byte, before calling the
''' password send routine.
''' </summary>
Module UartDat


    '读取ECU显示密码
    Public Sub proReadPassword()
        '======================================================================
        Dim numPage As Integer
        Dim readPasswordTem(4) As Byte
        Dim str As String = ""
        '======================================================================
        For numPage = 0 To 3
            ' Bytes at indexes 35 through 38 of the receive buffer are converted and joined in
            ' that order, so their order in the buffer fixes the password string.
            str = str & StringSwitch.String10To16(UartDatRx.RdByte1(35 + numPage))
        Next
        ModelPassword.Password_ECU = str
        '====================================================================== 如果还发布 则仍然强制下线
        If ModelPassword.Password_ECU <> ModelPassword.Password_PC Then
            If TypeDefModule.BLogin = 1 Then
                CommonModule.OverLogin(0)
            End If
        End If
        '===================================================================================
        proShowPasswords()

    End Sub


    Public Sub proShowPasswords()
        '===================================================================================
        FrmMain.Label1.Text = ModelPassword.Password_ECU & " " & ModelPassword.Password_PC
    End Sub


    '发生MSM电子狗编程
    Public Sub programSpaceOut()
        Dim OneEven As Integer
        Dim StdForm As FrmMain = FrmMain

        '============================================================================
        TypeDefModule.TxString = TypeDefModule.TxString & UartDatRx.to1HEX(ModelCheckBox.proCheckOnly())
        For pgrnum = 1 To ____AddControls.Dgv_Spare_Built_in.ColumnCount - 1
            ' Each grid cell is divided by 5 and stored in an Integer, which rounds. For example,
            ' a cell of 1280 gives 256, which is then clamped to 255 so it fits one byte.
            OneEven = ____AddControls.Dgv_Spare_Built_in(pgrnum, 0).Value / 5
            If OneEven > 255 Then
                OneEven = 255
            End If
            TypeDefModule.TxString = TypeDefModule.TxString & UartDatRx.to1HEX(OneEven)
        Next
        '======================================================================================
        StdForm = Nothing
        ModelPassword.proUartPassword() '===========验证码 发送
    End Sub


End Module
