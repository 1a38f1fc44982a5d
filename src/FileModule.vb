' Moves ECU settings between the main form's grids and checkboxes and the text held in the shared
' FileString, and writes that text out as C table source or as a masked binary file. Writers
' append fields through AddStringFile under section names such as EcuInfo and EcuList. Each
' numeric flag is written as "&" plus a five-character field, and each text field as "&text*".
' Readers first find a section with proCheckString, then walk it with the shared NumberStart and
' NumberEnd cursor, so fields must be read in the order they were written. proReadFile and
' proImportFile load FileString through __ReadFileString before any field reader runs.
Imports System.IO
Imports System.Text
Module FileModule
    ''' <summary>
    ''' NumberStart and NumberEnd are the cursor into FileString that every reader shares.
    ''' proCheckString moves NumberStart onto a found marker, or just past a found "&amp;", and
    ''' moves NumberEnd onto a found delimiter.
    ''' </summary>
    Public NumberStart As Integer
    ''' <summary>
    ''' NumberEnd is the 1-based position of the delimiter itself, so Mid(FileString, NumberStart,
    ''' NumberEnd - NumberStart) gives the text between them.
    ''' </summary>
    Public NumberEnd As Integer

    '------------------------------------------------------------------------
    Public Sub Tab_Dgv_Program8(obj As DataGridView)
        ' Both wrappers run the same Tab_Dgv_Start, Tab_Dgv_Dat, Tab_Dgv_Stop sequence on one grid
        ' and differ only in the flag passed to Tab_Dgv_Start: True here, False in
        ' Tab_Dgv_Program16.
        Call Tab_Dgv_Start(obj, True)
        Tab_Dgv_Dat(obj)
        Tab_Dgv_Stop()
    End Sub
    Public Sub Tab_Dgv_Program16(obj As DataGridView)
        Call Tab_Dgv_Start(obj, False)
        Tab_Dgv_Dat(obj)
        Tab_Dgv_Stop()
    End Sub
    '------------------------------------------------------------------------
    Public Function EctToVoltage(obj As DataGridView, x As Single, n As Byte, nStep As Single) As Single
        With FrmMain
            Dim VoltageAFRA, VoltageAFRB, afr_A, afr_B As Single
            ' Scans row n from column 2 rightward and stops at the first cell whose value is at or
            ' below x. Column c stands for voltage (c - 1) * nStep, so columns i - 1 and i, with
            ' their voltages and x, go to proReckonA. With nStep 0.5 and a match at column 4,
            ' columns 3 and 4 stand for 1.0 and 1.5. If no cell qualifies, nothing is assigned and
            ' the function returns 0.
            For i As Integer = 2 To obj.ColumnCount - 1
                afr_A = obj.Item(i, n).Value

                If x >= afr_A Then
                    VoltageAFRA = (i - 2) * nStep
                    VoltageAFRB = (i - 1) * nStep

                    afr_B = obj.Item(i - 1, n).Value
                    afr_A = obj.Item(i, n).Value

                    EctToVoltage = proReckonA(afr_B, VoltageAFRA, afr_A, VoltageAFRB, x)

                    Exit For
                End If
            Next i
        End With
    End Function
    '------------------------------------------------------------------------
    Public Sub Tab_Dgv_AllVoltage()
        ' The header opens a C array, and each backslash before a line break is a C line
        ' continuation, so the six grids and programAutoClutchPWD's output form one initializer.
        ' AllString is assigned directly here, replacing earlier content.
        Const DGV_VOLTAGE = "const u8  DGV_VOLTAGE[7][11] = { \" + vbNewLine
        With FrmMain
            AllString = DGV_VOLTAGE + "  "

            Tab_Dgv_Dat(.Dgv_vAFR)
            addString("\" + vbNewLine + "  ")
            Tab_Dgv_Dat(.Dgv_vECT)
            addString("\" + vbNewLine + "  ")
            Tab_Dgv_Dat(.Dgv_vIAT)
            addString("\" + vbNewLine + "  ")
            Tab_Dgv_Dat(.Dgv_vMAP)
            addString("\" + vbNewLine + "  ")

            Tab_Dgv_Dat(.Dgv_IAT_INJ)

            addString("\" + vbNewLine + "  ")

            Tab_Dgv_Dat(.Dgv_Map_Motor)
            addString("\" + vbNewLine + "  ")

            programAutoClutchPWD()
        End With
        Tab_Dgv_Stop()
    End Sub
    '-------------------------------------------------------------------------
    Public Sub __SaveEcuFile(Path As String)
        ' Deleting first lets FileMode.CreateNew succeed on an existing path.
        If File.Exists(Path) Then File.Delete(Path)
        Dim fs = New FileStream(Path, FileMode.CreateNew)
        Dim bw = New BinaryWriter(fs)

        Dim sBytes = Encoding.UTF8.GetBytes(FileString)
        For i As Integer = 0 To sBytes.Length - 1
            ' Each UTF-8 byte is XORed with 255 - (i Mod 64), a key that repeats every 64 bytes:
            ' byte 0 uses 255 and byte 70 uses 249. Byte Xor Integer yields an Integer, so
            ' BinaryWriter writes four bytes per source byte, which is why __ReadFileString reads
            ' Int32 values.
            bw.Write(sBytes(i) Xor 255 - (i Mod 64))
        Next
        bw.Close()
        fs.Close()
    End Sub
    Public Sub exportModuleTAB(path As String)
        With FrmMain
            ' FileString and EvenProgram are reset so each export starts empty. With Chk103K
            ' checked, the date, the spare table, MAP_INJ, EX_ADJ and the auto-shift block are
            ' left out.
            FileString = ""
            EvenProgram = 0
            If Not TypeDef_ControlsName.Chk103K.Checked Then
                AddStringFile("const u8  TAB_DATE[6] = """ & Format(Now, "yyMMdd") & """;" + vbNewLine)
            End If
            ' Tables are emitted in this fixed order, which sets their order in the C file.
            Tab_Dgv_Program8(.Dgv_Tps_Option)
            Tab_Dgv_AllVoltage()
            Tab_Option_Pro()
            Tab_Speed_pro()

            Tab_Ect_Motor_Pro()
            Tab_EctStrt_Add_Pro()

            If Not TypeDef_ControlsName.Chk103K.Checked Then
                Tab_Dgv_Program8(____AddControls.Dgv_One_Spare)
            End If
            Tab_Dgv_Program8(.Dgv_ECT_INJ)
            Tab_Dgv_Program8(.Dgv_ECT_IGN)

            If Not TypeDef_ControlsName.Chk103K.Checked Then
                Tab_Dgv_Program8(.Dgv_MAP_INJ)
                Tab_Dgv_Program8(.Dgv_EX_ADJ)
            End If
            Tab_Ign_Tim_Pro()
            Tab_IdleLimit()
            If Not TypeDef_ControlsName.Chk103K.Checked Then Tab_AutoShift()
            Tab_Oil_Tim_Pro()
            Tab_Oil_Angle_Pro()
            Tab_Ign_Angle_Pro()
            Tab_A_F_Pro()

            ' Mod 65536 keeps the sum within the u16 DGV_EVEN constant, so 70000 becomes 4464. The
            ' include line and DGV_EVEN are prepended after all tables are built, so they head the
            ' file.
            EvenProgram = EvenProgram Mod 65536
            Dim s As String = vbNewLine + "#include  <System_def.H>" + vbNewLine + vbNewLine
            s = s & "const u16 DGV_EVEN[1] = {" & CommonModule.DecToHex(EvenProgram) & "};" + vbNewLine
            FileString = s & FileString

        End With
        ' Unlike __SaveEcuFile, the export is written as plain text.
        Dim Fs1 As New StreamWriter(path)
        Fs1.Write(FileString)
        Fs1.Close()
    End Sub

    '-------------------------------------------------------------------------
    Public Sub Tab_Dgv_StopCDI(sHead As String)
        ' Emits sHead, the accumulated AllString and a closing brace as one declaration, without
        ' clearing AllString.
        AddStringFile(sHead & AllString & "};" + vbNewLine)
    End Sub
    Public Sub exportModuleChg(path As String)
        With FrmMain
            FileString = ""
            EvenProgram = 0
            AllString = ""

            Tab_Dgv_Dat(.Dgv_Chg)
            ' The same AllString fills both DGV_CHG and DGV_CHG_BAK, sized ColumnCount - 1, so a
            ' 17-column grid gives [16].
            Tab_Dgv_StopCDI("const u8  DGV_CHG[" & .Dgv_Chg.ColumnCount - 1 & "] =     {  ")
            Tab_Dgv_StopCDI("const u8  DGV_CHG_BAK[" & .Dgv_Chg.ColumnCount - 1 & "] = {  ")

            EvenProgram = EvenProgram Mod 65536
            Dim s As String = vbNewLine + "#include  <System_def.H>" + vbNewLine + vbNewLine
            s = s & "const u16 DGV_EVEN[1] = {" & CommonModule.DecToHex(EvenProgram) & "};" + vbNewLine
            FileString = s & FileString
        End With
        Dim Fs1 As New StreamWriter(path)
        Fs1.Write(FileString)
        Fs1.Close()
    End Sub
    Public Sub proTxtWrChk(Obj As Object)
        If Obj.Checked = True Then
            ' Left of the padded literal yields "1" plus four spaces, so each flag takes "&" and
            ' exactly five characters, the width ReadFileNumber consumes.
            AddStringFile("&" & Left("1      ", 5))
        Else
            AddStringFile("&" & Left("0      ", 5))
        End If
    End Sub

    Public Sub proTxtWrBool(B As Boolean)
        ' Same six-character layout as proTxtWrChk, for a plain Boolean.
        If B = True Then
            AddStringFile("&" & Left("1      ", 5))
        Else
            AddStringFile("&" & Left("0      ", 5))
        End If
    End Sub

    Public Sub proFrmFileIfShow(B As Boolean, tWait As Integer, s As String)
        ' True opens the wait window and locks the main keys. False does not close the window
        ' here; it records the mode, sets a wait of tWait / 100 (1500 gives 15) and raises
        ' bFileExit.
        If B = True Then
            EnableMainKey(False)
            bFileExit = False
            frmFile.Show()
        Else
            WaitMode = s
            timeFile = tWait / 100
            bFileExit = True
        End If
    End Sub
    Public Function ReturnFileName() As String
        ' With InfoTxt(2) empty, the name is only a timestamp. Otherwise it is InfoTxt(2), an
        ' underscore, InfoTxt(3) and a space-led timestamp.
        If InfoTxt(2).Text = "" Then
            Return Format(Now, "yyyy-MM-dd HHmmss")
        Else
            Return InfoTxt(2).Text & "_" & InfoTxt(3).Text & Format(Now, " yyyy-MM-dd HHmmss")
        End If

    End Function

    Public Sub OpenNewFile()
        ' For a "Guest:" line, the text after the six-character marker up to the line break is
        ' upper-cased and compared with Customer.Name, unless BLogin is 2 or 3. For "Guest:ABC" at
        ' the file start followed by a line break, k is 1, NumberEnd is 10 and Mid takes 3
        ' characters from position 7.
        If proCheckString(1, "Guest:") Then
            Dim k As Integer = NumberStart
            proCheckString(NumberStart, vbNewLine)
            Dim s As String = Mid(FileString, k + 6, NumberEnd - k - 6).ToUpper
            If BLogin <> 3 And BLogin <> 2 Then
                If (s <> Customer.Name.ToUpper) Then
                    proOpenFileError()
                    Exit Sub
                End If
            End If
        End If
        '-------------------
        VerRT = True
        ' VerRT is raised before loading so that FileRead_EcuList overwrites every info box;
        ' proImportFile does not set it.
        proReadFileToDgv(True)

        ' The option cell at OpenFs_Column, OpenFs_Row is read only after the grids are filled.
        proEctVoltage(FrmMain.Dgv_Option.Item(OpenFs_Column, OpenFs_Row).Value)
    End Sub
    Public Function ReadFileVer() As Single
        If proCheckString(1, VER_DATA) = False Then Return 0
        If proCheckString(NumberStart, vbNewLine) = False Then Return 0
        Dim LEN As Integer
        ' The number is taken from just after the marker up to the first line break after it. A
        ' missing marker or line break, or nothing between them, gives version 0.
        If NumberEnd > NumberStart + VER_DATA.Length Then
            LEN = NumberEnd - NumberStart - VER_DATA.Length
        Else
            Return 0
        End If
        Dim sNumber As String = Mid(FileString, NumberStart + VER_DATA.Length, LEN)

        ' CommaDecimal accepts either a dot or a comma in the version number.
        Return CommaDecimal(sNumber)
    End Function
    '-----------------------------------------------------------------------
    Public Sub proReadFile(path As String)

        ' The wait window opens before reading. Any exception below goes to proOpenFileError,
        ' which closes it and leaves the load unfinished.
        proFrmFileIfShow(True, 0, "")
        Try
            __ReadFileString(path)
            Dim k As String = FileString.Length
            ' FileVer is set before OpenNewFile fills the grids.
            FileVer = ReadFileVer()
            OpenNewFile()
            AllRowHeader()
            proDgv_Color()

            OverLogin(BLogin)
            proFrmFileIfShow(False, TimeOpen, "OPEN")
        Catch ex As Exception
            proOpenFileError()
            Exit Sub
        End Try


    End Sub

    Public Sub proOpenFileError()
        Dim sTitle As String = "Error"
        ' Critical icon with the second button as default. Afterwards the main keys are re-enabled
        ' and the main form is shown again.
        Dim style As MsgBoxStyle = MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2
        Dim response As MsgBoxResult
        ' The always-on-top wait window closes first, so the message is not hidden behind it.
        frmFile.Close()
        response = MsgBox(Lng(98), style, sTitle)
        EnableMainKey(True)
        FrmMain.Show()
    End Sub

    '-----------------------------------------------------------------------
    Public Function proCheckString(nStart As Integer, s As String) As Boolean
        Try
            Dim n As Integer
            ' InStr is 1-based and returns 0 on a miss, which leaves both cursors unchanged. A
            ' start below 1 makes InStr throw, which is caught and returned as False. The cursor
            ' that moves depends on s: "&" puts NumberStart just after it; a space, "*" or a line
            ' break puts NumberEnd on it; any other marker puts NumberStart on its first
            ' character.
            n = InStr(nStart, FileString, s)
            If n > 0 Then
                If s = "&" Then
                    NumberStart = n + 1
                ElseIf s = " " Or s = "*" Or s = vbNewLine Then
                    NumberEnd = n
                Else
                    NumberStart = n
                End If
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    Public Function proCheckVer8(nStart As Integer, s As String) As Boolean
        ' Same as proCheckString, except that a line break counts as a marker and moves
        ' NumberStart, not NumberEnd.
        Try
            Dim n As Integer
            n = InStr(nStart, FileString, s)
            If n > 0 Then
                If s = "&" Then
                    NumberStart = n + 1
                ElseIf s = " " Or s = "*" Then
                    NumberEnd = n
                Else
                    NumberStart = n
                End If
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    Public Function ReadFileString() As String
        Try
            ' Reads the next "&text*" field. For "&ABC*" with "&" at 10, NumberStart becomes 11,
            ' NumberEnd becomes 14 and the result is "ABC". A missing delimiter returns "0" (the
            ' Integer converted to String), and "&*" gives an empty string.
            If proCheckString(NumberStart, "&") = False Then Return 0
            If proCheckString(NumberStart, "*") = False Then Return 0
            ReadFileString = Mid(FileString, NumberStart, NumberEnd - NumberStart)
        Catch ex As Exception
        End Try
    End Function
    '-----------------------------------------------------------------------
    Public Function CommaDecimal(s As String) As Single
        ' Parses with its own rule rather than the culture. A dot wins over a comma, and at most
        ' four fraction digits are kept by padding with zeros and dividing by 10000. Any minus
        ' sign subtracts the fraction from the already negative whole part. "-1,25" gives -1 -
        ' 0.25 = -1.25, and "3.14159" gives 3.1415. With no separator, Convert.ToSingle parses the
        ' whole string.
        s = Trim(s)
        Dim p As Integer
        Dim nPC As Integer
        nPC = InStr(1, s, ".")
        Dim nPCComma As Integer
        nPCComma = InStr(1, s, ",")


        If nPC > 0 Then
            p = nPC
        ElseIf nPCComma > 0 Then
            p = nPCComma
        Else
            Return Convert.ToSingle(s)
        End If
        Dim Number1 As Single = Convert.ToSingle(Left(Mid(s, p + 1) & "0000", 4)) / 10000
        Dim Number2 As Single = Convert.ToSingle(Mid(s, 1, p - 1))
        '------------------
        nPC = InStr(1, s, "-")
        If nPC > 0 Then
            CommaDecimal = Number2 - Number1
        Else
            CommaDecimal = Number2 + Number1
        End If
    End Function

    Public Function ReadFileNumber() As Single
        Try
            ' If the cursor is not right after an "&", it jumps past the next one; then exactly
            ' five characters are read and skipped. With "&1    &0    " and NumberStart 2, the
            ' first call returns 1 and leaves NumberStart on the second "&", which the next call
            ' steps past. Any exception returns 0.
            Dim s As String = Mid(FileString, NumberStart - 1, 1)
            If s <> "&" Then proCheckString(NumberStart, "&")
            Dim sNumber As String = Mid(FileString, NumberStart, 5)
            NumberStart = NumberStart + 5

            ReadFileNumber = CommaDecimal(sNumber)
        Catch ex As Exception
            Exit Function
        End Try
    End Function

    Public Sub proReadOldMotor_3(s As String, obj As DataGridView, nRow As Integer, nColumn As Integer)
        ' nAdc holds nColumn + 1 entries and the interpolation reads indices up to 10, so nColumn
        ' must be at least 10. Each value is an "&value " field of 1 to 10 characters, and a bad
        ' field stops the routine before any cell is written.
        Dim nAdc(nColumn) As Integer

        Try
            If proCheckString(1, s) = False Then Exit Sub
            For j = 0 To nRow - 1
                For i = 0 To nColumn - 1
                    If proCheckString(NumberStart, "&") = False Then Exit Sub
                    If proCheckString(NumberStart, " ") = False Then Exit Sub

                    If (NumberEnd <= NumberStart) Or (NumberEnd - NumberStart > 10) Then Exit Sub
                    nAdc(i) = Mid(FileString, NumberStart, NumberEnd - NumberStart)
                Next i
            Next j

            For i = 0 To nColumn - 1
                ' For each new voltage SetupEctVoltage(i), finds the first old breakpoint above
                ' it. The two neighbouring old breakpoints and their values go to proReckonA, and
                ' the rounded result is stored in row 0, column i + 1.
                For j As Byte = 1 To 10
                    Dim AdcA As Single = SetupEctVoltageOld(j - 1)
                    Dim AdcB As Single = SetupEctVoltageOld(j)
                    If AdcB > SetupEctVoltage(i) Then
                        obj.Item(i + 1, 0).Value = CInt(proReckonA(AdcA, nAdc(j - 1), AdcB, nAdc(j), SetupEctVoltage(i)))
                        Exit For
                    End If
                Next j
            Next i

        Catch ex As Exception

        End Try

    End Sub

    Public Function proReadCheck(Obj As CheckBox) As Single
        Dim k As Single
        k = ReadFileNumber()
        ' A stored 0 clears the box and any other value checks it; the value is also returned.
        If k = "0" Then
            Obj.Checked = False
        Else
            Obj.Checked = True
        End If
        Return k
    End Function
    Public Sub proReadCheckAfrControl()
        Dim k As Single
        k = ReadFileNumber()
        If k = "0" Then
            proAFR_CONTROL_1(False)
        Else
            proAFR_CONTROL_1(True)
        End If
    End Sub
    '------------------------------------------------------------------------------
    Public Sub FileRead_EcuInfo()
        Dim SS(N_INFO_LABEL) As Single
        If proCheckString(1, "EcuInfo") = False Then Exit Sub
        ' Reads the flags back in proWriteChk's order, one ReadFileNumber per InfoChk box.
        For i As Integer = 1 To N_INFO_LABEL
            SS(i) = proReadCheck(InfoChk(i))
        Next i
    End Sub
    '------------------------------------------------------------------------------
    Public Sub FileRead_EcuList()
        Dim s As String
        If proCheckString(1, "EcuList") = False Then Exit Sub

        For i As Integer = 1 To N_INFO_LABEL
            s = ReadFileString()
            If i = 3 Then
                ' A file saved with no ECU has no mode: the current one stays.
                If (VerRT = True Or InfoTxt(i).Text = "") And s <> "" Then
                    __EcuMode(s)
                End If

            Else
                ' When VerRT is False, box 7 keeps its existing text unless it is empty, and every
                ' other box takes the file's value.
                If VerRT = False Then
                    If InfoTxt(i).Text = "" Or Not (i = 7) Then InfoTxt(i).Text = s
                Else
                    InfoTxt(i).Text = s
                End If
            End If

        Next i
    End Sub
    '------------------------------------------------------------------------------
    Public Sub FileRead_EcuConfigBit()
        If proCheckString(1, "EcuConfigBit") = False Then Exit Sub
        ' The number is turned into text for UartToChecked, so 5 becomes "5".
        Dim s As String = ReadFileNumber()
        UartToChecked(s)
    End Sub
    '------------------------------------------------------------------------------
    Public Sub FileRead_EcuPassword()
        Dim k As Integer
        Dim s As String = ""
        If proCheckString(1, "EcuPassword") = False Then Exit Sub


        For i As Integer = 0 To 3
            ' Each number is rounded to Integer, converted by String10To16 and appended in file
            ' order to Password_PC.
            k = ReadFileNumber()
            s = s & String10To16(k)

        Next i
        Password_PC = s
        proShowPasswords()

    End Sub




    '-------------------------------------------------------------------------
    Public Sub proWriteChk()
        With FrmMain
            ' Field order here must match the readers. EcuInfo holds N_INFO_LABEL flags, then
            ' B_AFR_CONTROL_NO and five more checks. EcuList holds one "&text*" per info box, then
            ' a trailing date field that FileRead_EcuList does not reach.
            AddStringFile("EcuInfo" & vbNewLine)
            For i As Integer = 1 To N_INFO_LABEL
                proTxtWrChk(InfoChk(i))
            Next

            proTxtWrBool(B_AFR_CONTROL_NO)

            proTxtWrChk(.ChkOnlyAngle)
            proTxtWrChk(.ChkNoMap)
            proTxtWrChk(.ChkPassword)
            proTxtWrChk(.ChkMaxPower)
            proTxtWrChk(.rdoEx)
            AddStringFile(vbNewLine)
            AddStringFile("EcuList" & vbNewLine)

            For i As Integer = 1 To N_INFO_LABEL
                ' The spaces after "*" are skipped, because ReadFileString searches for the next
                ' "&".
                AddStringFile("&" + InfoTxt(i).Text & "*    ")
            Next
            AddStringFile("&" & Format(Now, "yyyy-MM-dd") & "*  ")

            AddStringFile(vbNewLine)

        End With
    End Sub
    '-----------------------------------------------------------------------
    Public Sub proReadOldOther_3(s As String)
        Dim nAdc(17) As Single

        Try
            If proCheckString(1, s) = False Then Exit Sub
            ' All 18 values are read before any cell is set, so a malformed field leaves the grids
            ' unchanged.
            For i As Integer = 0 To 17
                If proCheckString(NumberStart, "&") = False Then Exit Sub
                If proCheckString(NumberStart, " ") = False Then Exit Sub
                If (NumberEnd <= NumberStart) Or (NumberEnd - NumberStart > 10) Then Exit Sub
                nAdc(i) = Mid(FileString, NumberStart, NumberEnd - NumberStart)
            Next i

            With FrmMain
                ' Old slots map to fixed cells of Dgv_Option columns 1, 4 and 7, and unfilled
                ' cells are zeroed. Cell (7, 1) is slot 0 plus 3000, so 1500 gives 4500.
                .Dgv_Option.Item(1, 0).Value = nAdc(7)
                .Dgv_Option.Item(1, 1).Value = nAdc(6)
                .Dgv_Option.Item(1, 2).Value = nAdc(9)
                .Dgv_Option.Item(1, 3).Value = nAdc(8)
                .Dgv_Option.Item(1, 4).Value = nAdc(15)
                .Dgv_Option.Item(1, 5).Value = nAdc(14)
                .Dgv_Option.Item(1, 6).Value = nAdc(13)
                .Dgv_Option.Item(1, 7).Value = nAdc(12)
                .Dgv_Option.Item(4, 0).Value = nAdc(2)
                .Dgv_Option.Item(4, 1).Value = nAdc(3)
                .Dgv_Option.Item(4, 2).Value = "0"
                .Dgv_Option.Item(4, 3).Value = "0"
                .Dgv_Option.Item(4, 4).Value = "0"
                .Dgv_Option.Item(4, 5).Value = "0"
                .Dgv_Option.Item(4, 6).Value = "0"
                .Dgv_Option.Item(4, 7).Value = "0"

                .Dgv_Option.Item(7, 0).Value = nAdc(0)
                .Dgv_Option.Item(7, 1).Value = nAdc(0) + 3000

                .Dgv_Option.Item(7, 2).Value = nAdc(5)
                .Dgv_Option.Item(7, 3).Value = nAdc(10)
                .Dgv_Option.Item(7, 4).Value = nAdc(11)
                .Dgv_Option.Item(7, 5).Value = "0"
                .Dgv_Option.Item(7, 6).Value = "0"
                .Dgv_Option.Item(7, 7).Value = "0"
                .Dgv_Ect_Motor.Item(12, 0).Value = nAdc(16)
            End With
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub


    Public Sub proImportFile(iForm, Obj)
        With FrmMain.OpenFileDialog2
            .FileName = ""
            .Title = Lng(5)
            .Filter = "ECU Data File (*.garleNix)|*.garleNix"
            If .ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If
        End With

        Try
            ' Unlike proReadFile, import shows no wait window, makes no Guest check and loads with
            ' proReadFileToDgv(False).
            __ReadFileString(FrmMain.OpenFileDialog2.FileName)
            FileVer = ReadFileVer()

            proReadFileToDgv(False)


        Catch ex As Exception
            proOpenFileError()
            Exit Sub
        End Try
    End Sub

    Public Sub __ReadFileString(iPath As String)
        Dim fs = New StreamReader(iPath)
        FileString = fs.ReadToEnd
        fs.Close()

        ' A file whose text has no "EcuInfo" is read as the masked format from __SaveEcuFile.
        ' Every four bytes form one Int32, which is XORed with the same key, 255 - (i Mod 64), to
        ' restore the original byte.
        If proCheckString(1, "EcuInfo") = 0 Then
            Dim sBytes() As Byte
            Using oldFs = New FileStream(iPath, FileMode.Open, FileAccess.Read), br = New BinaryReader(oldFs)


                Dim length As Long = oldFs.Length / 4
                ReDim sBytes(length)
                For i As Long = 0 To length - 1
                    sBytes(i) = br.ReadInt32 Xor 255 - i Mod 64
                Next

            End Using

            FileString = Encoding.UTF8.GetString(sBytes)
        End If
        ' The loaded text is also shown in TextBox2, full width, with its top at Dgv_Oil_Time1 and
        ' vertical scrolling.
        With FrmMain.TextBox2
            .Left = 0
            .Width = myWidth
            .Text = FileString
            .Top = FrmMain.Dgv_Oil_Time1.Top
            .Height = FrmMain.StuState.Top - DGV_TOP
            .ScrollBars = ScrollBars.Vertical

        End With
    End Sub

End Module
