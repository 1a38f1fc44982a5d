''' <summary>
''' Keeps the language choice and a 4 × nColorSetup table of colour values in a settings file whose
''' path CheckSOLRIVIA_Path builds in the startup folder. Reading loads the whole file into the
''' shared FileString and walks it with NumberStart and NumberEnd, taking each value between an
''' &amp; and the next *, so label lines without an &amp; are skipped. Any read failure resets all
''' values to defaults and rewrites the file. Saving produces the same layout the reader expects.
''' </summary>
Module ____iniFile

    Public iniLng As Integer
    Public Sub __ReadIniConfig()

        Try
            Dim iniReader As New System.IO.StreamReader(ModelPassword.iniConfigPath)
            FileString = iniReader.ReadToEnd()
            iniReader.Close()

            NumberStart = 1
            NumberEnd = 1


            ' A missing or non-numeric value comes back as "Error", and CInt or CSng on it throws,
            ' which sends the whole read to the reset.
            iniLng = CInt(____iniReadString())

            For nRow = 0 To 3
                For nCol = 0 To nColorSetup - 1
                    TypeDef_ColorSetup.__ColorArray(nRow, nCol) = CSng(____iniReadString())
                Next
            Next

        Catch ex As Exception
            __ResetIniConfig()
            __SaveIniConfig()
            Exit Sub
        End Try
    End Sub
    Public Sub __SaveIniConfig()

        FileString = ""
        CommonModule.AddStringFile("Lang:  &" + CStr(iniLng) + "*" + vbCrLf)


        For nRow = 0 To 3
            Select Case nRow
                Case 0
                    CommonModule.AddStringFile("ColorHeadersBack" + vbCrLf)
                Case 1
                    CommonModule.AddStringFile("ColorHeadersFore" + vbCrLf)
                Case 2
                    CommonModule.AddStringFile("ColorDgvBack" + vbCrLf)
                Case 3
                    CommonModule.AddStringFile("ColorDgvFore" + vbCrLf)
            End Select

            For nCol = 0 To nColorSetup - 1
                Dim colorValue As Double = TypeDef_ColorSetup.__ColorArray(nRow, nCol)
                ' Each entry is padded to 16 characters, e.g. "&-14869219*" followed by five
                ' spaces.
                CommonModule.AddStringFile(Left("&" + colorValue.ToString() + "*                ", 16))
            Next
            CommonModule.AddStringFile(vbCrLf)
        Next


        Dim writer As New System.IO.StreamWriter(ModelPassword.iniConfigPath)
        writer.Write(FileString)
        writer.Close()
        Exit Sub
    End Sub

    Public Sub __ResetIniConfig()

        iniLng = 0
        For nRow = 0 To 3
            For nCol = 0 To nColorSetup - 1
                Select Case nRow
                    Case 0
                        ' ToArgb gives a signed 32-bit value, stored here as Single: (29, 29, 29)
                        ' is 0xFF1D1D1D, i.e. -14869219, which Single's 24-bit precision holds
                        ' exactly. Every column of a row gets the same default.
                        TypeDef_ColorSetup.__ColorArray(nRow, nCol) = CSng(Color.FromArgb(29, 29, 29).ToArgb().ToString())
                    Case 1
                        TypeDef_ColorSetup.__ColorArray(nRow, nCol) = CSng(Color.FromArgb(241, 241, 241).ToArgb().ToString())
                    Case 2
                        TypeDef_ColorSetup.__ColorArray(nRow, nCol) = CSng(Color.FromArgb(206, 206, 206).ToArgb().ToString())
                    Case Else
                        TypeDef_ColorSetup.__ColorArray(nRow, nCol) = CSng(Color.FromArgb(20, 20, 20).ToArgb().ToString())
                End Select
            Next
        Next
        Exit Sub
    End Sub
    Public Sub CheckSOLRIVIA_Path()

        ModelPassword.iniConfigPath = Application.StartupPath & "\" & "TeltariaConfig.dll"
        Exit Sub
    End Sub
    Public Function ____iniCheckString(ByVal nStart As Integer, ByVal s As String) As String

        Try
            Dim nFind As Integer
            ' InStr is 1-based. For & the position after it is returned, and for * the position of
            ' the * itself, so Mid takes exactly the value. In "Lang:  &0*" the & is at 8, giving
            ' start 9, and the * is at 10, giving length 1 and the value "0".
            nFind = InStr(nStart, FileString, s)
            If nFind > 0 Then
                If s = "*" Then
                    Return CStr(nFind)
                Else
                    Return CStr(nFind + 1)
                End If
            End If
        Catch ex As Exception
            Return "Error"
        End Try

        Return "Error"
    End Function

    Public Function ____iniReadString() As String

        Dim strDat As String
        Try

            NumberStart = CInt(____iniCheckString(NumberStart, "&"))
            NumberEnd = CInt(____iniCheckString(NumberStart, "*"))
            strDat = Mid(FileString, NumberStart, NumberEnd - NumberStart)

            If IsNumeric(strDat) = True Then
                Return strDat
            End If
            Return "Error"
        Catch ex As Exception
            Return "Error"
        End Try
    End Function
End Module
