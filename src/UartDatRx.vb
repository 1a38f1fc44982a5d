' Runs a serial link to an ECU: it polls the port, turns received bytes into hex text, checks each
' frame and handles it according to the connection state, and builds outgoing write frames from
' grid tables. proUartTim is the timer entry point. proUartDat waits until the pending byte count
' stops changing, copies the bytes into Uart.Dat as "HH " triplets and returns a status code.
' RxShuDat then routes the frame by Uart.CurState to the online handshake, live-data decoding,
' bulk-read checks or write acknowledgements. Outgoing bytes are collected in TxString by to1HEX
' and to2HEX, which also keep the running sum in txOneEven that proUartSendToEcu appends as check
' bytes. Every checked frame must have its first and last bytes add up to 0xFF, and its
' second-to-last byte must equal the sum, modulo 256, of all bytes before it.
Imports System.Math
Imports norteRen.TypeDef_My


Module UartDatRx
    Public myEcuVer As Single
    ''' <summary>
    ''' Byte count of a full live-data frame. After the 9-byte short frame has been ruled out,
    ''' proRTuart rejects any other length.
    ''' </summary>
    Private Const COM_SUM_RT As Byte = 53
    ''' <summary>
    ''' proOverDisable compares this with B_EX_RECORD_OVER, so the toolbar is only changed when the
    ''' value changes. 11 marks the short AFR-record frame and 22 a full live frame. RxShuDat sets
    ''' the OVER value back to 88 outside RT mode, so the next RT frame applies the state again.
    ''' </summary>
    Public B_EX_RECORD As Integer = 99
    Public B_EX_RECORD_OVER As Integer = 88

    ''' <summary>
    ''' Reports a connection whenever the state is anything but CLOSE. Unlike proComNormal, it shows
    ''' no message.
    ''' </summary>
    Public Function pro_if_Connect() As Boolean
        If Uart.CurState = COM_UART.Mode.CLOSE Then
            Return False
        End If
        Return True
    End Function

    Sub TiShiNoConnect()
        MsgBox(Lng(116), vbExclamation, "Exclamation")
    End Sub

    ''' <summary>
    ''' Does the same state test as pro_if_Connect, but warns the user before returning False, so
    ''' callers can use it directly as a guard.
    ''' </summary>
    Function proComNormal() As Boolean
        If Uart.CurState = COM_UART.Mode.CLOSE Then
            TiShiNoConnect()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Refills the port combo box, and the A15 copy when __IsA15 is true, with the current serial
    ''' port names and selects the last one. With no ports, Count - 1 is -1, which leaves nothing
    ''' selected.
    ''' </summary>
    Sub AddSwComItems()
        With FrmMain.SwCom
            If __IsA15() Then A15_SwCom.Items.Clear()
            .Items.Clear()
            Dim s As String
            For Each s In IO.Ports.SerialPort.GetPortNames()
                .Items.Add(s)
                If __IsA15() Then A15_SwCom.Items.Add(s)

            Next
            .SelectedIndex = .Items.Count - 1
            .DropDownStyle = ComboBoxStyle.DropDownList
            If __IsA15() Then
                A15_SwCom.SelectedIndex = .Items.Count - 1
                A15_SwCom.DropDownStyle = ComboBoxStyle.DropDownList
            End If
        End With
    End Sub

    ''' <summary>
    ''' Holds the displayed OilAfr at zero after B_INJ_ADJ_MODE changes. A change zeroes OilAfr,
    ''' arms RT.switchDelay with 50 and records the new mode. The function returns True only once
    ''' switchDelay reads zero, and it never lowers switchDelay itself.
    ''' </summary>
    Function __ShowSwitchOk() As Boolean
        __ShowSwitchOk = False
        If B_INJ_ADJ_MODE_LAST <> B_INJ_ADJ_MODE Then
            RT.OilAfr = 0
            RT.switchDelay = 50
            B_INJ_ADJ_MODE_LAST = B_INJ_ADJ_MODE
        ElseIf RT.switchDelay <> 0 Then
            RT.OilAfr = 0
        Else
            __ShowSwitchOk = True
        End If
    End Function

    ''' <summary>
    ''' Decodes a 53-byte live frame in Uart.Dat into RT fields by fixed offsets. Two-byte fields
    ''' read through Rd2Byte are big-endian, with the high byte at the given offset. TPS combines
    ''' byte 1 as the upper part with byte 47 as the low two bits: byte 1 = 100 and byte 47 = 3 give
    ''' 403.
    ''' </summary>
    Sub proRT_Dat()
        Dim N As Integer
        N = UartByte1(1) * 4 + UartByte1(47)
        RT.vTps = NumberToVoltage(N)
        Dim Z As Single
        Z = Tps_V_To_Cnt(RT.vTps)
        ' Below 10 counts, TPS is rounded to the nearest half count: Z = 3.7 rounds to 3.7,
        ' doubles to 7.4, CInt gives 7, and halving gives 3.5. At 10 or more it is rounded to a
        ' whole count.
        If Z < 10 Then
            Z = CInt(Round(Z, 1) * 2) / 2
            RT.TpsCnt = Round(Z, 1)
        Else
            RT.TpsCnt = CInt(Z)
        End If
        N = UartByte1(2)
        ' ECT and IAT arrive as single bytes. Multiplying by 4 puts them on the same counter scale
        ' as the TPS value before NumberToVoltage.
        RT.vEct = NumberToVoltage(N * 4)
        RT.GW = proEct_VoltageToTemp(RT.vEct)

        N = UartByte1(3)
        RT.vIat = NumberToVoltage(N * 4)
        RT.IAT = proReckonIAT(RT.vIat)

        N = Rd2Byte(4)
        RT.vMap = NumberToVoltage(N)
        RT.MAP = proReckonMAP(RT.vMap)

        N = Rd2Byte(6)
        RT.RPM = N

        N = Rd2Byte(8)
        ' The ECU sends injection angle in half units, injection times in 1/32 units and ignition
        ' values in 1/8 units. Each raw value is divided by that factor before conversion.
        RT.OilAngle = OilAngle_EcuToPc(N / 2)

        N = Rd2Byte(10)
        RT.IgnTime = Oil_EcuToPc(N / 32, True)

        N = Rd2Byte(12)
        RT.AFR = proAFR_VoltageToDat(N)

        N = Rd2Byte(14)
        RT.OilSum = Oil_EcuToPc(N / 32, B_True)

        N = Rd2Byte(16)
        RT.OilTab = Oil_EcuToPc(N / 32, B_True)

        N = Rd2Byte(18)
        RT.OilEct = Oil_EcuToPc(N / 32, True)

        N = Rd2Byte(20)
        RT.OilIat = Oil_EcuToPc(N / 32, True)

        N = Rd2Byte(22)
        RT.OilMap = Oil_EcuToPc(N / 32, True)

        N = Rd2Byte(24)
        ' In injection-adjust mode, OilAfr = (N - 2000) * 2 / 1000, so N = 2250 gives 0.5.
        ' Otherwise N is centred on 128 and becomes a share of OilTab: N = 153 and OilTab = 4 give
        ' 4 * 25 * 25 / 128 / 100 ≈ 0.195.
        If B_INJ_ADJ_MODE = True Then
            If __ShowSwitchOk() Then RT.OilAfr = (N - 2000) * 2 / 1000
        Else
            If __ShowSwitchOk() Then
                N -= 128
                RT.OilAfr = RT.OilTab * N * 25 / 128 / 100
                B_INJ_ADJ_MODE_LAST = B_INJ_ADJ_MODE
            End If
        End If

        N = Rd2Byte(26)
        ' Refit_Datum is the zero point of the raw correction. The offset from it, divided by 128,
        ' scales OilTab.
        RT.OilAdj = RT.OilTab * (N - Refit_Datum) / 128

        N = Rd2Byte(28)
        RT.IgnAngle = TrueFalse.Ign_EcuToPc(N / 8, B_True)

        N = Rd2Byte(30)
        RT.IgnTab = TrueFalse.Ign_EcuToPc(N / 8, B_True)

        N = Rd2Byte(32)
        RT.IgnEct = TrueFalse.Ign_EcuToPc(N / 8, True)

        N = Rd2Byte(34)
        RT.IgnAFR = TrueFalse.Ign_EcuToPc(N / 8, True)

        N = Rd2Byte(36)
        RT.IgnAdj = TrueFalse.Ign_TrueOrFalse(N - Refit_Datum, True, B_True)

        N = UartByte1(38)
        RT.MotorSum = N * 2
        N = UartByte1(39)
        RT.MotorTab = N * 2


        N = UartByte1(40)
        ' The raw byte is centred on 128 to give a signed value, so 120 becomes -8.
        RT.MotorAuto = N - 128
        N = UartByte1(41)
        RT.MotorMap = N

        ' Battery voltage is decoded only when Uart.B_SHOW_vBT is set, and the flag is cleared
        ' right away, so each request yields one update. The factor 110 / 10 multiplies the sensed
        ' voltage by 11.
        If Uart.B_SHOW_vBT Then
            N = Rd2Byte(42)
            RT.vBt = NumberToVoltage(N) * 110 / 10
            Uart.B_SHOW_vBT = False
        End If

    End Sub

    ''' <summary>
    ''' Runs only when B_EX_RECORD has changed since the last call. The value 11, set for the short
    ''' AFR frame, disables the read, write, reset, TPS-learn and injector-test commands and enables
    ''' reading the AFR record. Any other value reverses both.
    ''' </summary>
    Sub proOverDisable()
        If B_EX_RECORD <> B_EX_RECORD_OVER Then
            Dim b As Boolean
            If B_EX_RECORD = 11 Then
                b = False
            Else
                b = True
            End If
            With FrmMain
                .tspBtnRead.Enabled = b
                .tspBtnSend.Enabled = b
                .tspBtnSendAll.Enabled = b
                .tspBtnReadAll.Enabled = b
                .tspBtnReset.Enabled = b
                .menuRdCur.Enabled = b
                .menuWrCur.Enabled = b
                .menuReadAll.Enabled = b
                .menuWrAll.Enabled = b
                .menuReset.Enabled = b
                .menuStudyTPS.Enabled = b
                .menuTestInj.Enabled = b
            End With
            With frmAfrRecord
                .tspBtnRecond.Enabled = b
                .tspBtnReadAfrRecord.Enabled = Not b
            End With
            B_EX_RECORD_OVER = B_EX_RECORD
        End If
    End Sub

    ''' <summary>
    ''' Checks a reply received in RT mode and acts on it. A 9-byte frame while Uart.B_AFR is set
    ''' switches to AFR-record mode and clears both ECU ids. Any other frame must be exactly
    ''' COM_SUM_RT bytes long. A first byte of 162 is accepted with no decoding, and only 161
    ''' carries data. Flag byte 50 then drives idle, injection-adjust, password, O2-sensor and
    ''' live/record state. The __CircleBack routines are called only on transitions.
    ''' </summary>
    Function proRTuart() As Boolean
        ' Uart.Dat holds three characters per byte, so Length / 3 is the byte count. Frames under
        ' 8 bytes are rejected.
        If Uart.Dat.Length / 3 < 8 Then Return False
        Dim nCom As Integer, i As Integer, bk As Integer
        Dim c As Byte, flags As Integer
        nCom = CInt(Uart.Dat.Length / 3)
        If RdByte1(0) + RdByte1(nCom - 1) <> &HFF Then Return False
        bk = 0
        For i = 0 To nCom - 3
            bk = bk + RdByte1(i)
            bk = bk Mod 256
        Next
        If bk <> RdByte1(nCom - 2) Then Return False
        If Uart.B_AFR And nCom = 9 Then
            ECU_ID = 0
            ECU_ID_PC = 0
            B_EX_RECORD = 11
            proOverDisable()
            Return True
        End If
        If Uart.Dat.Length / 3 <> COM_SUM_RT Then Return False
        B_EX_RECORD = 22
        proOverDisable()
        c = UartByte1(0)
        If c = 162 Then Return True
        If UartByte1(0) <> 161 Then Return False

        flags = UartByte1(50)
        If Gb(flags, 0) Then
            If Not B_IDLE Then
                B_IDLE = True
                __CircleBackTps()
            End If
        Else
            If B_IDLE Then
                B_IDLE = False
                __CircleBackTps()
            End If
        End If
        If Gb(flags, 5) Then
            B_INJ_ADJ_MODE = True
        Else
            B_INJ_ADJ_MODE = False
        End If
        If Gb(flags, 4) Then
            InfoNeedPassword.Checked = True
        Else
            InfoNeedPassword.Checked = False
        End If
        If Gb(flags, 3) Then
            If Not B_EX_O2S Then
                B_EX_O2S = True
                __CircleBackAfr()
            End If
        Else
            If B_EX_O2S Then
                B_EX_O2S = False
                __CircleBackAfr()
            End If
            If B_AFR_Record Then proNoAfrRecord()
        End If
        ' When bit 2 is clear, the frame is live data and the ECU id is at byte 49. When it is
        ' set, the frame is an AFR-record frame and the id is at byte 30. Record frames are
        ' skipped until RecAfr_StartNo has climbed past 2.
        If Gb(flags, 2) = False Then
            proRT_Dat()
            frmAfrRecord.PicRT.Visible = False
            ECU_ID = UartByte1(49)
        Else
            If RecAfr_StartNo > 2 Then
                proRecordAFR()
            Else
                RecAfr_StartNo += 1
            End If
            ECU_ID = UartByte1(30)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns bit n of x, where 0 is the least significant bit. It formats x as a 16-character
    ''' binary string and reads position 16 - n. For x = 5 ("...0101"), n = 0 reads position 16,
    ''' which is '1', so True; n = 1 reads position 15, which is '0'. Valid for n from 0 to 15.
    ''' </summary>
    Public Function Gb(x As Integer, n As Integer) As Boolean
        Dim bit16 As String, y As String
        bit16 = Right("0000000000000000" & Convert.ToString(x, 2), 16)
        y = Mid(bit16, 16 - n, 1)
        If y = "1" Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Handles the handshake reply, using the same framing and sum checks as proRTuart. A 9-byte
    ''' reply only sets Uart.B_AFR and counts as success, so RxShuDat still moves to RT. A full
    ''' reply must start with the Online command and pass proGuestOk. It then fills the info boxes:
    ''' bytes 1 to 16 hold the name, 17 to 20 the version, 21 to 26 a six-character date, 27 the
    ''' maker and mode, and 28 eight option bits. A 41-byte reply also carries the password.
    ''' </summary>
    Function proRxOnLine() As Boolean
        If Uart.Dat.Length / 3 < 8 Then Return False
        Dim nCom As Integer
        Dim bk As Integer
        Dim i As Integer
        nCom = CInt(Uart.Dat.Length / 3)
        If RdByte1(0) + RdByte1(nCom - 1) <> &HFF Then Return False
        bk = 0
        For i = 0 To nCom - 3
            bk = bk + RdByte1(i)
            bk = bk Mod 256
        Next
        If bk <> RdByte1(nCom - 2) Then Return False
        If nCom = 9 Then
            Uart.B_AFR = True
            Return True
        End If
        Uart.B_AFR = False

        If UartByte1(0) <> COM_UART.Mode.Online Then Return False
        If Not proGuestOk() Then Return False
        Dim s0 As String, c As Integer

        c = UartByte1(32)
        s0 = ""
        For i = 1 To 16
            s0 = s0 & Chr(UartByte1(i))
        Next
        ' The displayed name stops before the first '-'. Without a dash, all 16 characters are
        ' shown.
        i = InStr(1, s0, "-")
        If i > 0 Then
            InfoTxt(2).Text = Mid(s0, 1, i - 1)
        Else
            InfoTxt(2).Text = s0
        End If
        Dim s2 As String, s3 As String
        s2 = ""
        For i = 17 To 20
            s2 = s2 & Chr(UartByte1(i))
        Next

        ' The version text is converted to a number, so "10.3" becomes 10.3. CheckData and
        ' proUartSendToEcu compare against it to choose frame layouts.
        myEcuVer = s2
        InfoTxt(7).Text = "Ver " & s2

        s3 = ""
        For i = 21 To 26
            s3 = s3 & Chr(UartByte1(i))
        Next
        ' Six characters "abcdef" are shown as "20ab-cd-ef".
        InfoTxt(8).Text = "20" & Mid(s3, 1, 2) & "-" & Mid(s3, 3, 2) & "-" & Mid(s3, 5)
        ' The low four bits choose the maker label. Values 0 to 4 have names, and 5 to 15 fall
        ' back to "Other". The high four bits go to __EcuMode below, so byte 0x23 means maker 3
        ' and mode 2.
        Select Case UartByte1(27) And &HF
            Case 0
                InfoTxt(1).Text = "HONDA"
            Case 1
                InfoTxt(1).Text = "YAMAHA"
            Case 2
                InfoTxt(1).Text = "Suzuki"
            Case 3
                InfoTxt(1).Text = "Benelli"
            Case 4
                InfoTxt(1).Text = "PIAGGIO"
            Case Else
                InfoTxt(1).Text = "Other"
        End Select

        For i = 0 To 7
            If Gb(UartByte1(28), i) Then
                InfoChk(i + 1).Checked = True
            Else
                InfoChk(i + 1).Checked = False
            End If
        Next
        InfoTxt(4).Text = UartByte1(29)
        ' These two counts arrive zero-based and are shown one-based.
        InfoTxt(5).Text = UartByte1(30) + 1
        InfoTxt(6).Text = UartByte1(31) + 1
        __EcuMode(Int(UartByte1(27) / 16))
        proFormName(InfoTxt(2).Text & "_" & InfoTxt(3).Text)
        proChangeSerial(UartByte1(33))
        ECU_ID = UartByte1(34)
        ' Making the two ids equal stops the RT handler in RxShuDat from reopening the port on the
        ' first live frame.
        ECU_ID_PC = ECU_ID
        If nCom = 41 Then proReadPassword()

        Return True
    End Function

    ''' <summary>
    ''' Closes the port if it is open and ignores any exception from Close.
    ''' </summary>
    Sub PositiveCloseUart()
        Try
            If FrmMain.ESP.IsOpen Then FrmMain.ESP.Close()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Combines the page, the hex value of the last character of SwObjFun's name, with twice the
    ''' decimal last digit of SwObjNumber's name. Names ending in "A" and "3" give 10 * 16 + 6 =
    ''' 166.
    ''' </summary>
    Function RetPageNumber() As Integer
        Dim page As Integer, number As Integer
        page = RetPage()
        page = page * 16
        number = RetNumber()
        RetPageNumber = page + number
    End Function

    Function RetNumber() As Integer
        Dim n As Byte
        n = Convert.ToInt32(Mid(SwObjNumber.name, SwObjNumber.name.length))
        RetNumber = n * 2
    End Function

    Function RetPage() As Integer
        Dim n As Byte
        n = Convert.ToInt32(Mid(SwObjFun.name, SwObjFun.name.length), 16)
        RetPage = n
    End Function

    ''' <summary>
    ''' Returns the last digit of SwObjNumber's name, plus 128 while AFR recording is active.
    ''' </summary>
    Function proSwitchNum() As Integer
        Dim N As Integer = Convert.ToInt32(Mid(SwObjNumber.name, SwObjNumber.name.length))
        If B_AFR_Record Then
            Return N + 128
        Else
            Return N
        End If
    End Function

    ''' <summary>
    ''' Appends one grid's cells to TxString. If the grid name ends in a digit, its hex value must
    ''' equal Int(n / 2), otherwise nothing is sent: n = 5 selects only the grid ending in "2". Rows
    ''' go from the bottom up (row nAmount - j) and columns start at 1. Dgv_Chg and the AutoShift
    ''' grids use their own converters.
    ''' </summary>
    Sub proUartDgvNum(
                Obj As DataGridView,
                n As Integer)
        Dim nAmount As Integer,
            s1 As String
        Dim i As Integer, j As Integer
        Dim s0 As String = Mid(Obj.Name, Obj.Name.Length)

        If IsNumeric(s0) Then
            If Convert.ToInt32(s0, 16) <> Int(n / 2) Then Exit Sub
        End If
        nAmount = Obj.RowCount - 1

        Dim zBegin As Byte,
            zEnd As Byte

        ' For the Oil_Time grids, bit 0 of n chooses which half of the rows is sent: an even n
        ' sends the first half and an odd n the second. This is why RxShuDat follows an even
        ' page-1 write with the next odd number. Cells in these grids are sent as two bytes each;
        ' all other grids use one byte.
        If ObjName(Obj) = ObjName(FrmMain.Dgv_Oil_Time1) Then
            If Gb(n, 0) = False Then
                zBegin = 0
                zEnd = (nAmount - 1) / 2
            Else
                zBegin = (nAmount + 1) / 2
                zEnd = nAmount
            End If
        Else
            zBegin = 0
            zEnd = nAmount
        End If
        With FrmMain
            For j = zBegin To zEnd
                For i = 1 To Obj.ColumnCount - 1
                    s1 = proReadDgvDat(Obj, i, nAmount - j)
                    If ObjName(Obj) = ObjName(.Dgv_Oil_Time1) Then
                        TxString = TxString & to2HEX(proDgvUnit(Obj, CType(s1, Single), j))
                    ElseIf Obj.Name = .Dgv_Chg.Name Then
                        TxString = TxString & to1HEX(proDgvChgUnit(Obj, CType(s1, Single), i, True))
                    ElseIf ObjName(Obj) = ObjName(Dgv_AutoShift(1)) Then
                        TxString = TxString & to1HEX(proDgvAutoShift(Obj, CType(s1, Single), i, True))
                    Else
                        TxString = TxString & to1HEX(proDgvUnit(Obj, CType(s1, Single), j))
                    End If
                Next
            Next
        End With

    End Sub

    ''' <summary>
    ''' Sends three values per row, indexes 0 to RowCount * 3 - 1, through proOptionToProgram.
    ''' Dgv_Option uses one byte per value and every other grid two bytes. This matches the order in
    ''' which proEcuToDgvOption reads them back. The grid-name filter is the same as in
    ''' proUartDgvNum.
    ''' </summary>
    Sub proUartDgvNumOption(
                Obj As DataGridView,
                n As Integer)
        Dim Amount As Byte, i As Integer, s1 As Single
        Dim s0 As String = Mid(Obj.Name, Obj.Name.Length)

        If IsNumeric(s0) Then
            If Convert.ToInt32(s0, 16) <> Int(n / 2) Then Exit Sub
        End If

        Amount = Obj.RowCount * 3 - 1

        For i = 0 To Amount
            s1 = proOptionToProgram(Obj, i)
            If Obj.Name = FrmMain.Dgv_Option.Name Then
                ' For firmware below 9, the last Dgv_Option slot carries the checkbox byte from
                ' ModelCheckBox instead of the grid value.
                If i = Obj.RowCount * 3 - 1 Then
                    If proFirmware() < 9 Then
                        TxString = TxString & to1HEX(ModelCheckBox.proCheckOnly)
                    Else
                        TxString = TxString & to1HEX(s1)
                    End If
                Else
                    TxString = TxString & to1HEX(s1)
                End If
            Else
                TxString = TxString & to2HEX(s1)
            End If

        Next
    End Sub


    ''' <summary>
    ''' Builds a write frame for s, whose high nibble is the page and low nibble the number. The
    ''' frame is: the Wr command, s, the page payload, 0xFF minus the sum, the sum, and a length
    ''' byte. For s = 0x23, page 2 sends the injection-angle grids, and only the one ending in "1"
    ''' matches, since 3 \ 2 = 1. txOneEven is reset first so the sum covers the frame from the
    ''' command byte on. Setting Uart.B_READY_TX marks the frame as ready.
    ''' </summary>
    Function proUartSendToEcu(s As Integer) As Boolean
        Dim sendPageNo As Integer, sendNumber As Integer
        sendPageNo = Int(s / 16)
        sendNumber = s Mod 16
        Dim Ex_Length As Integer
        Dim i As Integer
        txOneEven = 0
        TxString = ""
        TxString = TxString & to1HEX(COM_UART.Mode.Wr)
        TxString = TxString & to1HEX(s)
        With FrmMain
            Select Case sendPageNo
                Case 1
                    proUartDgvNum(.Dgv_Oil_Time1, sendNumber)
                    proUartDgvNum(.Dgv_Oil_Time2, sendNumber)
                    proUartDgvNum(.Dgv_Oil_Time3, sendNumber)
                    proUartDgvNum(.Dgv_Oil_Time4, sendNumber)

                Case 2
                    proUartDgvNum(.Dgv_Oil_Angle1, sendNumber)
                    proUartDgvNum(.Dgv_Oil_Angle2, sendNumber)
                    proUartDgvNum(.Dgv_Oil_Angle3, sendNumber)
                    proUartDgvNum(.Dgv_Oil_Angle4, sendNumber)

                Case 3
                    proUartDgvNum(.Dgv_Ign_Angle1, sendNumber)
                    proUartDgvNum(.Dgv_Ign_Angle2, sendNumber)
                    proUartDgvNum(.Dgv_Ign_Angle3, sendNumber)
                    proUartDgvNum(.Dgv_Ign_Angle4, sendNumber)

                Case 4
                    proUartDgvNum(.Dgv_Ign_Time1, sendNumber)
                    proUartDgvNum(.Dgv_Ign_Time2, sendNumber)
                    proUartDgvNum(.Dgv_Ign_Time3, sendNumber)
                    proUartDgvNum(.Dgv_Ign_Time4, sendNumber)

                Case 5
                    proUartDgvNum(.Dgv_AFR_Dat1, sendNumber)
                    proUartDgvNum(.Dgv_AFR_Dat2, sendNumber)
                    proUartDgvNum(.Dgv_AFR_Dat3, sendNumber)
                    proUartDgvNum(.Dgv_AFR_Dat4, sendNumber)

                Case 6
                    proUartDgvNumOption(.Dgv_Idle_Limit1, sendNumber)
                    proUartDgvNumOption(.Dgv_Idle_Limit2, sendNumber)
                    proUartDgvNumOption(.Dgv_Idle_Limit3, sendNumber)
                    proUartDgvNumOption(.Dgv_Idle_Limit4, sendNumber)

                    For i = 1 To 4
                        proUartDgvNum(Dgv_AutoShift(i), sendNumber)
                    Next

                    For i = 1 To 4
                        proUartDgvNum(Dgv_Four_Spare(i), sendNumber)
                    Next


                Case 7
                    proUartDgvNum(.Dgv_ECT_INJ, sendNumber)

                Case 8
                    proUartDgvNum(.Dgv_ECT_IGN, sendNumber)

                Case 9
                    proUartDgvNum(.Dgv_MAP_INJ, sendNumber)

                Case 10
                    proUartDgvNumVoltage(sendNumber)
                    proUartDgvNumOption(.Dgv_Option, sendNumber)
                    proUartDgvNum(.Dgv_Ect_Motor, sendNumber)
                    proUartDgvNum(.Dgv_EctStrt_Add, sendNumber)
                    proUartDgvNum(Dgv_One_Spare, sendNumber)
                    proUartDgvNum(.Dgv_EX_ADJ, sendNumber)
                    ' Dgv_Chg is sent only above version 10.2. That is the same boundary at which
                    ' CheckData expects the longer full read.
                    If myEcuVer > 10.2 Then proUartDgvNum(.Dgv_Chg, sendNumber)
                    PasswordPcToEcu()
                Case 11
                    proUartPassword()
                    ' After the password, page 11 adds two zero bytes.
                    TxString = TxString & to1HEX(0)
                    TxString = TxString & to1HEX(0)
                    PasswordPcToEcu()
            End Select
        End With


        ' bk is the byte sum modulo 256 taken before the check bytes are added. The length byte
        ' counts every byte including itself: after 10 bytes (30 characters), Int(31 / 3 + 1) =
        ' 11.
        Dim bk As Integer
        bk = txOneEven Mod 256
        TxString = TxString & to1HEX(&HFF - bk)
        TxString = TxString & to1HEX(bk)
        Ex_Length = Int((TxString.Length + 1) / 3 + 1) Mod 256
        TxString = TxString & to1HEX(Ex_Length)
        Uart.B_READY_TX = True
    End Function

    ''' <summary>
    ''' Sends the voltage section in a fixed order: the TPS grid, 30 RPM breakpoints divided by 20
    ''' as two bytes each, the sensor grids, then programSpaceOut. For example, 6000 rpm is sent as
    ''' 300, which is " 01 2C". __UartToDgvTpsRpm multiplies by 20 again when reading.
    ''' </summary>
    Sub proUartDgvNumVoltage(ByVal n As Integer)
        With FrmMain
            proUartDgvNum(.Dgv_Tps_Option, n)
            Dim tmp As String
            Dim i As Integer
            For i = 1 To 30
                tmp = Int(.Dgv_Rpm_Option(i, 0).Value / 20)
                TxString = TxString & to2HEX(tmp)
            Next
            proUartDgvNum(.Dgv_vAFR, n)
            proUartDgvNum(.Dgv_vECT, n)
            proUartDgvNum(.Dgv_vIAT, n)
            proUartDgvNum(.Dgv_vMAP, n)
            proUartDgvNum(.Dgv_IAT_INJ, n)
            proUartDgvNum(.Dgv_Map_Motor, n)
            programSpaceOut()
        End With
        Tab_Dgv_Stop()
    End Sub


    ''' <summary>
    ''' Parses space-separated hex text, as built by to1HEX, into bytes and writes them. It then
    ''' discards pending input and zeroes both length counters so proUartDat starts a fresh reply.
    ''' The single leading space is removed first, because Split would otherwise produce an empty
    ''' first item. A value above 255 fails in the byte assignment and the function returns False.
    ''' </summary>
    Public Function ComTxString(s As String) As Boolean
        proResetNoUart()
        If Mid(s, 1, 1) = " " Then s = Mid(s, 2)
        Dim a1() As String, i As Integer,
        a() As Byte
        a1 = Split(s, " ")
        ReDim a(a1.Length - 1)
        Try
            For i = 0 To a1.Length - 1
                a(i) = Val("&h" + a1(i))
            Next
            If FrmMain.ESP.IsOpen = False Then Return False
            FrmMain.ESP.Write(a, 0, a.Length)
            FrmMain.ESP.DiscardInBuffer()
            Uart.lastLength1 = 0
            Uart.lastLength2 = 0
            ComTxString = True
        Catch ex As Exception
            ComTxString = False
        End Try
    End Function

    ''' <summary>
    ''' Below 0x12, indexes map in groups of three: the high nibble is i \ 3 + 2 and the low nibble
    ''' is i mod 3 + 1. So i = 0 gives 0x21, i = 4 gives 0x32 and i = 17 gives 0x73. From 0x12 to
    ''' 0x16 the code lists each result, and anything higher gives 0xB1.
    ''' </summary>
    Function a_b(i As Integer) As Integer
        If i < &H12 Then
            a_b = (Int(i / 3) + 2) * 16 + i Mod 3 + 1

        ElseIf i = &H12 Then
            a_b = &H81
        ElseIf i = &H13 Then
            a_b = &H82
        ElseIf i = &H14 Then
            a_b = &H91
        ElseIf i = &H15 Then
            a_b = &H92
        ElseIf i = &H16 Then
            a_b = &HA1
        Else
            a_b = &HB1
        End If

    End Function

    ''' <summary>
    ''' Emits i as two big-endian bytes and adds both to txOneEven. For example, 300 becomes " 01
    ''' 2C" and adds 1 + 44. Right keeps only the last two hex digits of each part.
    ''' </summary>
    Function to2HEX(i As Integer) As String
        txOneEven = txOneEven + Int(i / 256)
        txOneEven = txOneEven + (i Mod 256)
        txOneEven = txOneEven Mod 256
        to2HEX = " " & Right("00" & Hex(i \ 256), 2) & " " & Right("00" & Hex(i Mod 256), 2)
    End Function

    ''' <summary>
    ''' Emits the low byte of i with a leading space and adds i to the running sum modulo 256. For
    ''' non-negative i this is the same as adding the low byte.
    ''' </summary>
    Function to1HEX(i As Integer) As String

        txOneEven = txOneEven + i
        txOneEven = txOneEven Mod 256
        to1HEX = " " & Right("00" & Hex(i Mod 256), 2)
    End Function

    ''' <summary>
    ''' Returns the same two digits as to1HEX but with no leading space, and it does not touch
    ''' txOneEven.
    ''' </summary>
    Function toHEX(i As Integer) As String
        toHEX = Right("00" & Hex(i Mod 256), 2)
    End Function

    ''' <summary>
    ''' Sets Uart.nByte to i + 1, so repeated calls of RdByte1(Uart.nByte) walk through the frame
    ''' one byte at a time. An index past the end returns 0.
    ''' </summary>
    Function RdByte1(i As Integer) As Integer
        Uart.nByte = i + 1
        If Uart.Dat.Length / 3 - 1 < i Then Return 0
        RdByte1 = Convert.ToInt32(Mid(Uart.Dat, i * 3 + 1, 2), 16)
    End Function

    ''' <summary>
    ''' Advances Uart.nByte by 2 whatever i is, so calls with i = Uart.nByte read consecutive
    ''' big-endian 16-bit values. There is no bounds check here.
    ''' </summary>
    Function RdByte2(i As Integer) As Integer
        Uart.nByte += 2
        RdByte2 = Convert.ToInt32(Mid(Uart.Dat, i * 3 + 1, 2) & Mid(Uart.Dat, (i + 1) * 3 + 1, 2), 16)
    End Function

    ''' <summary>
    ''' Reads the byte at a fixed offset without moving Uart.nByte. proRT_Dat and the handshake
    ''' decoding use it.
    ''' </summary>
    Function UartByte1(i As Integer) As Integer
        UartByte1 = Convert.ToInt32(Mid(Uart.Dat, i * 3 + 1, 2), 16)
    End Function

    ''' <summary>
    ''' Gives the same big-endian value as Rd2Byte, and neither one moves the cursor.
    ''' </summary>
    Function UartByte2(i As Integer) As Integer
        UartByte2 = Convert.ToInt32(Mid(Uart.Dat, i * 3 + 1, 2) & Mid(Uart.Dat, (i + 1) * 3 + 1, 2), 16)
    End Function

    Function Rd2Byte(i As Integer) As Integer
        Dim tmp As String
        tmp = Mid(Uart.Dat, i * 3 + 1, 2) & Mid(Uart.Dat, (i + 1) * 3 + 1, 2)

        Rd2Byte = Convert.ToInt32(tmp, 16)
    End Function

    ''' <summary>
    ''' Time 3000 is the zero point. The divisor is microseconds per degree at the column's speed,
    ''' (Column + 1) * SPEED_STEP. If RpmToUs returns 36000, the divisor is 100 and t = 3500 gives 5
    ''' degrees. AngleToTim reverses this, turning 5 degrees back into 3500.
    ''' </summary>
    Function TimToAngle(t As Integer, Column As Integer) As Single
        Dim a As Single
        a = RpmToUs((Column + 1) * SPEED_STEP) / 360
        TimToAngle = (t - 3000) / a
    End Function

    Function AngleToTim(i As Single, Column As Integer) As Integer
        AngleToTim = 3000 + RpmToUs((Column + 1) * SPEED_STEP) / 360 * i
    End Function

    ''' <summary>
    ''' Drops one trailing digit so numbered grids compare equal: "Dgv_Oil_Time3" becomes
    ''' "Dgv_Oil_Time". Only the last character is removed. An empty name returns "".
    ''' </summary>
    Function ObjName(Obj As Object) As String
        Dim s0 As String, s1 As String
        s0 = Obj.Name
        If s0 = "" Then
            s1 = Obj.text
            ObjName = ""
            Exit Function
        End If
        If IsNumeric(Mid(s0, s0.Length)) Then
            ObjName = Mid(s0, 1, s0.Length - 1)
        Else
            ObjName = s0
        End If
    End Function

    ''' <summary>
    ''' Row 0 converts with a factor of 64 / 1000: ECU 500 becomes 32 on the PC, and 32 goes back as
    ''' 500. Other rows are doubled toward the PC if __IsMotorSolenoid is true, and otherwise go
    ''' through Second_Or_200ms. Toward the ECU they are always halved.
    ''' </summary>
    Function __EctMotor_EcuPc(Dat As Single, IsNotRow0 As Boolean, IsToEcu As Boolean) As Single
        If IsToEcu = False Then
            If IsNotRow0 = False Then
                __EctMotor_EcuPc = Round(Dat * 64 / 1000, 2)
            Else
                If __IsMotorSolenoid() Then
                    __EctMotor_EcuPc = Dat * 2
                Else
                    __EctMotor_EcuPc = Second_Or_200ms(Dat, True)
                End If

            End If
        Else
            If IsNotRow0 = False Then
                __EctMotor_EcuPc = CInt(Dat * 1000 / 64)
            Else
                __EctMotor_EcuPc = CInt(Dat / 2)
            End If
        End If
    End Function

    ''' <summary>
    ''' Uses the same scaling as __EctMotor_EcuPc, but rows 0 and 1 both use the 64 / 1000 factor
    ''' and other rows always use Second_Or_200ms.
    ''' </summary>
    Function __StrtAdd_EcuPc(Dat As Single, iRow As Byte, IsToEcu As Boolean) As Single
        If IsToEcu = False Then
            If iRow = 0 Or iRow = 1 Then
                __StrtAdd_EcuPc = Round(Dat * 64 / 1000, 2)
            Else
                __StrtAdd_EcuPc = Second_Or_200ms(Dat, True)
            End If
        Else
            If iRow = 0 Or iRow = 1 Then
                __StrtAdd_EcuPc = CInt(Dat * 1000 / 64)
            Else
                __StrtAdd_EcuPc = CInt(Dat / 2)
            End If
        End If
    End Function

    ''' <summary>
    ''' Reads an option grid from Uart.Dat at the cursor in Uart.nByte, in the order
    ''' proUartDgvNumOption sends it. During a single read, a hidden Idle_Limit grid is skipped
    ''' without moving the cursor.
    ''' </summary>
    Sub proEcuToDgvOption(Obj As DataGridView)
        If Uart.CurState = COM_UART.Mode.Rd Then
            If ObjName(FrmMain.Dgv_Idle_Limit1) = ObjName(Obj) Then
                If Not Obj.Visible Then Exit Sub
            End If
        End If
        Dim i As Integer
        ' Each RdByte1 or RdByte2 call advances Uart.nByte. The loop order and byte widths
        ' therefore have to match the sender's layout exactly, or every later field is misread.
        For i = 0 To Obj.RowCount * 3 - 1

            If Obj.Name = FrmMain.Dgv_Option.Name Then
                If i = Obj.RowCount * 3 - 1 Then
                    If proFirmware() < 9 Then
                        UartToChecked(RdByte1(Uart.nByte))
                    Else

                        proWrDgvOption(Obj, i, RdByte1(Uart.nByte))
                    End If
                Else

                    proWrDgvOption(Obj, i, RdByte1(Uart.nByte))
                End If
            Else

                proSetupProgramToDgv2(Obj, i, RdByte2(Uart.nByte))
            End If
        Next
        With FrmMain
            If Obj.Name = .Dgv_Option.Name Then
                proEctVoltage(.Dgv_Option(OpenFs_Column, OpenFs_Row).Value)
            End If
        End With

    End Sub
    ''' <summary>
    ''' Returns True when i differs from the last length seen. Outside RT mode, a second, older
    ''' length is also compared, so a count has to repeat before the function returns False.
    ''' </summary>
    Function proUartChange(i As Integer) As Boolean
        If Uart.lastLength1 <> i Then
            Uart.lastLength1 = i
            Return True
        Else
            If Uart.CurState <> COM_UART.Mode.RT Then
                If Uart.lastLength2 <> i Then
                    Uart.lastLength2 = i
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If

        End If

    End Function

    ''' <summary>
    ''' Returns one of four codes: 0 if the port is closed or an exception occurs; 2 if nothing is
    ''' waiting or nothing was read; 3 if the byte count changed since either of the last two polls,
    ''' meaning data is still arriving; and 1 once a frame is stored in Uart.Dat. Both counters are
    ''' reset to zero after a read, so a new frame normally needs the same count on three successive
    ''' polls.
    ''' </summary>
    Public Function proUartDat() As Byte
        Dim ck As Byte
        Dim Dat() As Byte
        Dim n As Integer, czBuf As Integer
        Dim ComPort As System.IO.Ports.SerialPort

        Try
            ComPort = FrmMain.ESP

            If ComPort.IsOpen = False Then
                Uart.lastLength1 = 0
                Return 0
            End If


            czBuf = ComPort.BytesToRead

            If czBuf = 0 Then
                Uart.lastLength1 = 0
                Return 2
            End If

            If Uart.lastLength1 <> czBuf Then
                Uart.lastLength1 = czBuf
                Return 3
            End If

            If Uart.lastLength2 <> czBuf Then
                Uart.lastLength2 = czBuf
                Return 3
            End If

            ReDim Dat(ComPort.BytesToRead - 1) '创建足够空间
            n = ComPort.Read(Dat, 0, Dat.Length)

            If n = 0 Then Return 2

            ' Each byte becomes two hex digits and a space, so bytes 0xA1 and 0x05 give "A1 05 ".
            ' This is the form the RdByte and UartByte helpers index into.
            Uart.Dat = ""

            For Each ck In Dat

                Uart.Dat = Uart.Dat & Right(("00" & Hex(ck)), 2) & " "

            Next
            Uart.lastLength1 = 0
            Uart.lastLength2 = 0
            ComPort.DiscardInBuffer()
            Return 1
        Catch
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Reads the voltage section in the same order that proUartDgvNumVoltage sends it, using the
    ''' cursor in Uart.nByte.
    ''' </summary>
    Sub proUartToDgvVoltage()
        With FrmMain

            __UartToDgvTpsRpm()
            UartToDgv(.Dgv_vAFR)
            UartToDgv(.Dgv_vECT)
            UartToDgv(.Dgv_vIAT)
            UartToDgv(.Dgv_vMAP)
            UartToDgv(.Dgv_IAT_INJ)
            UartToDgv(.Dgv_Map_Motor)
            UartToDgv_Config_PW()
        End With

    End Sub
    ''' <summary>
    ''' Reads 11 bytes at the cursor. Byte 0 sets the checkboxes, later bytes times 5 fill the spare
    ''' grid columns, and bytes 7 to 10 are converted and joined into the password. PC and ECU
    ''' passwords are then set equal.
    ''' </summary>
    Sub UartToDgv_Config_PW()
        Dim Temp_ConfigPW(11) As Byte, string0 As String
        Dim i As Integer
        For i = 0 To 10
            Temp_ConfigPW(i) = RdByte1(Uart.nByte)
        Next
        UartToChecked(Temp_ConfigPW(0))
        With FrmMain
            For i = 1 To Dgv_Spare_Built_in.ColumnCount - 1
                Dgv_Spare_Built_in(i, 0).Value = Int(Temp_ConfigPW(i + 1) * 5).ToString
            Next
        End With
        string0 = ""
        For i = 7 To 10
            string0 = string0 + StringSwitch.String10To16(Temp_ConfigPW(i))
        Next
        Password_ECU = string0
        Password_PC = Password_ECU
        proShowPasswords()
    End Sub
    ''' <summary>
    ''' Reads 14 bytes twice and keeps only the second set, halving each value for the TPS grid. It
    ''' then reads 30 two-byte RPM values and multiplies them by 20.
    ''' </summary>
    Sub __UartToDgvTpsRpm()
        Dim temp_tps(14) As Integer, temp_rpm(30) As Integer
        Dim j As Byte, i As Integer, k As Integer, temp As Byte
        For i = 0 To 1
            For j = 0 To 13
                temp = RdByte1(Uart.nByte)
                If i = 1 Then temp_tps(j) = temp
            Next
        Next
        For i = 0 To 29
            temp_rpm(i) = RdByte2(Uart.nByte)
        Next

        With FrmMain
            For k = 0 To 13

                .Dgv_Tps_Option(k + 1, 0).Value = temp_tps(k) / 2
            Next
            For k = 0 To 29
                .Dgv_Rpm_Option(k + 1, 0).Value = temp_rpm(k) * 20
                __RefreshRpm(k + 1, temp_rpm(k) * 20)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Requires at least 20 bytes, correct framing and a correct sum, plus checks for the current
    ''' mode. In STUDY_TPS the first byte must be STUDY_TPS. In Rd it must equal Uart.ComandEven. In
    ''' RdAll or RESET the length must be exactly 9958 bytes before version 10.3 and 9966 from 10.3
    ''' on. An AFR-record read must be 3364 bytes and is loaded straight away.
    ''' </summary>
    Function CheckData() As Boolean
        Dim Dat_length As Integer, i As Integer, EvenAndCheck As Integer, sign As Byte

        With FrmMain
            If Uart.Dat.Length / 3 < 20 Then Return False
            Dat_length = CInt(Uart.Dat.Length / 3)
            If Uart.CurState = COM_UART.Mode.STUDY_TPS Then
                If RdByte1(0) <> COM_UART.Mode.STUDY_TPS Then Return False
            End If
            If RdByte1(0) + RdByte1(Dat_length - 1) <> &HFF Then Return False
            If Uart.CurState = COM_UART.Mode.Rd Then
                If Uart.ComandEven <> RdByte1(0) Then Return False
            ElseIf Uart.CurState = COM_UART.Mode.RdAll Or Uart.CurState = COM_UART.Mode.RESET Then
                sign = RdByte1(0)
                If myEcuVer < 10.3 Then
                    If Dat_length <> 9958 Then Return False

                Else
                    If Dat_length <> 9966 Then Return False
                End If


                ' With And evaluating both sides, the frame is rejected only when the first byte
                ' matches neither Uart.ComandEven nor NoSpiRd.
                If sign <> Uart.ComandEven And RdByte1(0) <> COM_UART.Mode.NoSpiRd Then Return False
            End If

            EvenAndCheck = 0
            For i = 0 To Dat_length - 3
                EvenAndCheck = EvenAndCheck + RdByte1(i)
                EvenAndCheck = EvenAndCheck Mod 256
            Next
            If EvenAndCheck <> RdByte1(Dat_length - 2) Then Return False

            If Uart.CurState = COM_UART.Mode.Rd_AfrRecord Then
                If Dat_length <> 3364 Then Return False
                ReadAfrRecord()
            End If
            Return True
        End With
    End Function

    Sub proUartModeChange(i As String)
    End Sub

    ''' <summary>
    ''' Treats a reply as a write acknowledgement when its last two bytes are the Wr command and the
    ''' page number just written. No sum check is made. Uart.Dat shorter than 4 characters means
    ''' fewer than two bytes.
    ''' </summary>
    Function RxWrOkOrErr() As Boolean
        Dim Dat_length As Integer
        If Uart.Dat.Length < 4 Then
            Return False
        End If

        Dat_length = CInt(Uart.Dat.Length / 3)
        If RdByte1(Dat_length - 2) = COM_UART.Mode.Wr And RdByte1(Dat_length - 1) = Uart.WrNumPage Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Handles one captured frame according to Uart.CurState.
    ''' </summary>
    Sub RxShuDat()
        Dim b As Integer
        If Uart.CurState <> COM_UART.Mode.RT Then B_EX_RECORD_OVER = 88
        Select Case Uart.CurState

            ' A good handshake switches to RT mode, clears the missed-reply count and requests the
            ' first live frame.
            Case COM_UART.Mode.CLOSE, COM_UART.Mode.OPEN, COM_UART.Mode.Online
                If proRxOnLine() Then
                    Uart.CurState = COM_UART.Mode.RT
                    Uart.nNoRT = 0
                    proStatusBar("NORM")
                    Call proTxCommand(COM_UART.Mode.RT)
                End If


            Case COM_UART.Mode.RT
                Uart.nNoRT = 0
                If proRTuart() Then
                    If Not Uart.SwitchMode Then
                        ' If the live frame's ECU id differs from the one recorded at handshake,
                        ' the port is reopened instead of polling again.
                        If ECU_ID <> ECU_ID_PC Then
                            ComOpenClose("OPEN")
                        Else
                            Call proTxCommand(COM_UART.Mode.RT)
                        End If
                        __DrawRefresh()
                    End If

                End If


            Case COM_UART.Mode.TEST_INJ
                Uart.nNoRT = 0
                ' As in case 105, a command queued meanwhile (stop: 0x5A) is not overwritten.
                If proRTuart() Then If Not Uart.SwitchMode Then Call proTxCommand(COM_UART.Mode.TEST_INJ)


            Case COM_UART.Mode.Rd_AfrRecord, COM_UART.Mode.RESET, COM_UART.Mode.Rd, COM_UART.Mode.RdAll
                If CheckData() Then Uart.BOK = True

            Case COM_UART.Mode.STUDY_TPS
                If CheckData() Then
                    Uart.BOK = False
                    proUartRxDat()
                    AllRowHeader()
                    proDgv_Color()
                    OverLogin(BLogin)
                    frmStudyTps.Close()
                    EnableMainKey(True)
                    proIntoRT()
                End If

            ' An even number on page 1 sends only half of each Oil_Time grid, so the next odd
            ' number is written straight after it: 0x14 leads to 0x15, and an acknowledged 0x15
            ' sets BOK.
            Case COM_UART.Mode.Wr
                If RxWrOkOrErr() Then
                    If Int(Uart.WrNumPage / 16) = 1 And Gb(Uart.WrNumPage, 0) = False Then
                        proDgvEnter(True, Uart.WrNumPage + 1)
                        Guage = Guage Mod 20
                    Else
                        Uart.BOK = True
                    End If
                End If


            ' Chooses the next frame of a full write. Pages 7 to 10 send number 0 once each and
            ' then move on. In PC1 mode, page 1 runs up to number 5 and each later page sends only
            ' number 4. Otherwise page 1 steps by one and later pages by two until 10, then the
            ' next page starts at 2: 0x28 leads to 0x32. Once the page passes 10, BOK is set.
            Case COM_UART.Mode.WrAll
                If RxWrOkOrErr()  Then
                    Dim t1 As Integer, t2 As Integer
                    t1 = Int(Uart.WrNumPage / 16)
                    t2 = Uart.WrNumPage Mod 16
                    If t1 >= 7 And t1 <= 10 Then
                        t1 += 1
                        t2 = 0
                        GoTo lp1
                    End If
                    If ECU_MODE = ecuMode.ECU_PC1 Then
                        t2 += 1
                        If t1 = 1 And t2 <= 5 Then
                        Else
                            t1 += 1
                            t2 = 4
                        End If
                    Else
                        If t1 = 1 Then
                            t2 += 1
                        Else
                            t2 += 2
                        End If
                        If t2 >= 10 Then
                            t1 += 1
                            t2 = 2
                        End If
                    End If
lp1:
                    Guage = Guage Mod 20
                    If t1 > 10 Then
                        Uart.BOK = True
                        Exit Sub
                    End If
                    b = t1 * 16 + t2
                    proDgvEnter(False, b)
                End If

        End Select
    End Sub
    ''' <summary>
    ''' Counts polls with no data. After more than 250 / Interval ticks (five ticks at a 50 ms
    ''' interval), it resets the count. In the connecting states it sends a new handshake. In RT it
    ''' resends the live request once, and a second timeout in a row returns to the handshake.
    ''' </summary>
    Sub ComNoDat()
        With FrmMain
            Uart.tNoRx += 1
            If Uart.tNoRx <= 250 / .tmrRxCom.Interval Then
            Else
                proResetNoUart()
                Select Case Uart.CurState
                    Case COM_UART.Mode.CLOSE, COM_UART.Mode.OPEN, COM_UART.Mode.Online
                        proIntoOnline()

                    Case COM_UART.Mode.RT
                        Uart.nNoRT += 1
                        If Uart.nNoRT >= 2 Then
                            proIntoOnline()
                        Else
                            proTxCommand(COM_UART.Mode.RT)
                        End If

                End Select
            End If
        End With
    End Sub

    ''' <summary>
    ''' Moves back to the handshake: sets the state to OPEN, shows the check status, clears the live
    ''' data and sends the Online command.
    ''' </summary>
    Sub proIntoOnline()
        Uart.CurState = COM_UART.Mode.OPEN
        proStatusBar("CHECK")
        ResetRT()
        proTxCommand(COM_UART.Mode.Online)
    End Sub

    ''' <summary>
    ''' Parses the number after "Ver " in the version box that proRxOnLine fills, so "Ver 10.3"
    ''' gives 10.3.
    ''' </summary>
    Function proFirmware() As Single
        Dim i1 As String, tmp As Single
        i1 = InfoTxt(7).Text
        tmp = Mid(i1, 4)
        proFirmware = tmp
    End Function

    Sub proResetNoUart()
        Uart.tNoRx = 0
    End Sub


    ''' <summary>
    ''' Timer entry point that acts on proUartDat's code. Code 3 also resets the no-data counter,
    ''' because bytes are still arriving.
    ''' </summary>
    Public Sub proUartTim()
        Dim tmp As String
        tmp = proUartDat()

        Select Case tmp
            Case 1                    '有读取到数据
                proResetNoUart()
                RxShuDat()
            Case 0                     '串口未连接
                If Uart.CurState <> COM_UART.Mode.CLOSE Then
                    Uart.CurState = COM_UART.Mode.CLOSE
                    proStatusBar("ERROR")
                End If
            Case 2               '无数据可读
                ComNoDat()
            Case Else                     '载入了字节
                proResetNoUart()
                Guage = Guage Mod 20
        End Select
    End Sub


End Module
