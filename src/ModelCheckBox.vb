''' <summary>
''' Translates between the main form's option controls and one configuration byte, and scales values
''' between screen units and the byte range kept in the ECU file. proCheckOnly adds 2^n for each
''' checked option n. UartToChecked calls Gb with positions 0 to 7 for the same controls, so
''' position n lines up with weight 2^n, and the two must be changed together. The byte opens the
''' AutoPWD record and fills the EcuConfigBit record.
''' </summary>
Module ModelCheckBox

    Public Sub proCheckedIF(ByVal Obj As Object, ByVal m As Integer, ByVal nBit As Integer)
        With FrmMain
            ' rdoEx and rdoOG are handled as one pair, whichever of them is passed in: a true Gb
            ' result checks rdoEx and clears rdoOG, and a false one does the reverse.
            If Obj.name = .rdoEx.Name Or Obj.name = .rdoOG.Name Then
                If Gb(m, nBit) Then
                    Obj.Checked = True
                    .rdoEx.Checked = True
                    .rdoOG.Checked = False
                Else
                    .rdoEx.Checked = False
                    .rdoOG.Checked = True
                End If
            Else
                If Gb(m, nBit) Then Obj.Checked = True Else Obj.Checked = False
            End If
        End With
    End Sub
    ''' <summary>
    ''' CInt rounds halves to the even number, so 1275 gives 26 and 1225 gives 24. 13000 gives 260,
    ''' which is capped at 255 and reads back as 12750.
    ''' </summary>
    Public Function __RpmDiv50(ByVal Dat As Single, ByVal bPcToFile As Boolean) As Single
        If bPcToFile Then
            Dat = CInt(Dat / 50)
            If Dat > 255 Then Dat = 255
        Else
            Dat = Dat * 50
        End If
        Return Dat
    End Function
    ''' <summary>
    ''' Maps 0 to 25 on screen onto 0 to 127 in the file. For example, 12.5 becomes 64, and 25
    ''' becomes 128, which is capped at 127 and reads back as 24.8. Read back to one decimal, every
    ''' stored value saves unchanged.
    ''' </summary>
    Public Function __100To128(ByVal Dat As Single, ByVal bPcToFile As Boolean) As Single
        If bPcToFile = True Then
            Dat = CInt(128 * Dat / 25)
            If Dat >= 128 Then Dat = 127
        Else
            Dat = Math.Round(25 * Dat / 128, 1)
            If Dat > 25 Then Dat = 25
        End If
        Return Dat
    End Function
    ''' <summary>
    ''' Same scheme as __RpmDiv50 with a factor of 5: 1280 becomes 256, is capped at 255 and reads
    ''' back as 1275.
    ''' </summary>
    Public Function proAutoClutchDelayChange(ByVal Dat As Single, ByVal bPcToFile As Boolean) As Single
        If bPcToFile = True Then
            Dat = CInt(Dat / 5)
            If Dat > 255 Then Dat = 255
        Else
            Dat = Dat * 5
        End If
        Return Dat
    End Function
    Public Sub programAutoClutchPWD()
        With FrmMain
            addString(TabDgvName("AutoPWD"))
            Wr5Number(proCheckOnly, ",")
            With Dgv_Spare_Built_in
                Dim s As String
                Dim Dat As Integer
                ' Column 0 is skipped. Each later cell of row 0 gets the scaling of
                ' proAutoClutchDelayChange, so 640 is written as 128.
                For i As Integer = 1 To .ColumnCount - 1
                    s = .Item(i, 0).Value
                    Dat = s / 5
                    If Dat > 255 Then Dat = 255
                    Wr5Number(Dat, ",")
                Next
            End With
            For i As Integer = 7 To 10
                Wr5Number(0, ",")
            Next
        End With
    End Sub
    Public Sub proWrFilePassword()
        With FrmMain
            AddStringFile("EcuPassword" & vbCrLf)
            For i As Integer = 1 To 4
                Dim tmp As String = String16To10(Mid(Password_ECU, i, 1))
                ' Each field is "&" followed by the value padded with spaces to five characters,
                ' so "12" becomes "&12   "; longer values are cut to five.
                AddStringFile("&" & Left(tmp & "      ", 5))
            Next
            AddStringFile(vbNewLine)
        End With
    End Sub
    Public Sub proWrFileConfig()
        AddStringFile("EcuConfigBit" & vbCrLf)
        Dim m As Integer = proCheckOnly()
        AddStringFile("&" & Left(m & "      ", 5))
        ' The same byte is repeated on the same line as eight binary digits, so 37 writes "&37
        ' &00100101". Eight digits suffice because proCheckOnly never exceeds 255.
        AddStringFile("&" & Right("00000000" & Convert.ToString(m, 2), 8) & vbNewLine)
    End Sub

    Public Sub proIfPassword()
        With FrmMain
            If .ChkPassword.Checked Then
                B_NEED_PASSWORD = True
            Else
                B_NEED_PASSWORD = False
            End If
        End With
    End Sub
    Public Sub UartToChecked(ByVal m As Integer)
        With FrmMain
            If Gb(m, 0) Then
                proAFR_CONTROL_1(True)
            Else
                proAFR_CONTROL_1(False)
            End If
            proCheckedIF(.ChkOnlyAngle, m, 1)
            proCheckedIF(.ChkNoMap, m, 2)
            proCheckedIF(.ChkPassword, m, 3)
            proCheckedIF(.ChkMaxPower, m, 4)

            ' Position 5 does not go through proCheckedIF. It selects which of the two adjustment
            ' controls proExAdjChange receives, matching the weight 32 that proCheckOnly reads
            ' from chkExAdjTPS.
            If Gb(m, 5) Then
                proExAdjChange(.chkExAdjTPS)
            Else
                proExAdjChange(.chkExAdjRPM)
            End If

            proCheckedIF(.chkSpare, m, 6)
            proCheckedIF(.rdoEx, m, 7)
        End With
    End Sub
    ''' <summary>
    ''' For example, with only ChkOnlyAngle, chkExAdjTPS and rdoEx checked and B_AFR_CONTROL_NO
    ''' false, the result is 2 + 32 + 128 = 162.
    ''' </summary>
    Public Function proCheckOnly() As Integer   '用於3Byte 或 4Byte 加總
        Dim x(8) As Byte
        For i As Integer = 0 To 7
            x(i) = 0
        Next
        With FrmMain
            If B_AFR_CONTROL_NO Then x(0) = 1
            If .ChkOnlyAngle.Checked Then x(1) = 2
            If .ChkNoMap.Checked Then x(2) = 4
            If .ChkPassword.Checked Then x(3) = 8
            If .ChkMaxPower.Checked Then x(4) = 16
            If .chkExAdjTPS.Checked Then x(5) = 32
            If .chkSpare.Checked Then x(6) = 64
            If .rdoEx.Checked Then x(7) = 128
        End With
        Dim m As Integer = 0
        For i As Integer = 0 To 7
            m = m + x(i)
        Next
        Return m
    End Function

End Module
