''' <summary>
''' Writes the whole project as text. The shared FileString buffer is cleared, then a header with
''' the program version and customer name is added, followed by the check, config and password
''' sections and then every grid, in the same control order the loader reads. __SaveEcuFile(path)
''' then receives the result. Each grid becomes a line with its Name followed by its values, each
''' prefixed with &amp; and cut or padded to five characters. B_NO_CHECK_MOVE stays True for the
''' whole save and is cleared only when the sub runs to its end.
''' </summary>
Module ____FileSave

    Public Sub proSaveFile(ByVal path As String, ByVal ifShowSave As Boolean)

        B_NO_CHECK_MOVE = True

        If ifShowSave = True Then
            Call proFrmFileIfShow(True, 0, "")
        End If

        With FrmMain

            FileString = ""
            Dim s As String = CommonModule.ReturnVersions()

            CommonModule.AddStringFile("garleNix Pro Ver  " + s + vbCrLf)
            CommonModule.AddStringFile("Guest:" + Customer.Name + vbCrLf)

            proWriteChk()

            Call proWrFileConfig()
            Call proWrFilePassword()

            For Each con In FrmMain.Controls

                If TypeOf con Is DataGridView Then
                    proWrFileDgv(con)

                ElseIf TypeOf con Is GroupBox Then
                    For Each di In con.Controls
                        If TypeOf di Is DataGridView Then
                            proWrFileDgv(di)
                        End If
                    Next
                End If
            Next

            __SaveEcuFile(path)
        End With

        If ifShowSave = True Then
            Call proFrmFileIfShow(False, tOpenSave, "SAVE")
        End If

        B_NO_CHECK_MOVE = False
    End Sub

    Public Sub proWrFileDgv(ByVal Obj As DataGridView)

        With FrmMain

            Dim s1 As Single

            CommonModule.AddStringFile(Obj.Name + vbCrLf)

            If ObjName(Obj) = ObjName(.Dgv_Option) OrElse ObjName(Obj) = ObjName(.Dgv_Idle_Limit1) Then

                For n As Double = 0 To Obj.RowCount * Int(Obj.ColumnCount / 3) - 1
                    s1 = CSng(RdSetupDgvByIndex(CByte(n), Obj))
                    ' Left pads or truncates to five characters: 3.5 becomes "3.5  " and 1234.56
                    ' becomes "1234.", so any digits past the fifth character are lost.
                    CommonModule.AddStringFile("&" + Left(CStr(s1) + "      ", 5))
                Next
                CommonModule.AddStringFile(vbCrLf)

            Else
                For nRow = 0 To (Obj.RowCount - 1)
                    For nCol = 1 To (Obj.ColumnCount - 1)

                        s1 = proReadDgvDat(Obj, nCol, nRow)
                        Select Case ObjName(Obj)
                            Case ObjName(.Dgv_Oil_Time1)
                                s1 = Time_TrueOrFalse(s1, B_True, True)
                            Case ObjName(.Dgv_Ign_Angle1)
                                s1 = Ign_TrueOrFalse(s1, B_True, True)
                                s1 = CSng(Math.Round(s1, 1))
                            Case ObjName(.Dgv_ECT_IGN)
                                s1 = CSng(Math.Round(s1, 1))
                        End Select

                        s1 = CSng(Math.Round(s1, 2))
                        CommonModule.AddStringFile("&" + Left(CStr(s1) + "      ", 5))
                    Next
                    CommonModule.AddStringFile(vbCrLf)
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Maps a flat index to a cell, filling column 1 row by row, then column 4, then 7, and so on.
    ''' With 4 rows, index 5 gives column Int(5 / 4) × 3 + 1 = 4 and row 5 Mod 4 = 1. Row counts
    ''' above 255 overflow CByte.
    ''' </summary>
    Public Function RdSetupDgvByIndex(ByVal n As Byte, ByVal Obj As DataGridView) As String

        Dim nCol As Byte
        Dim nRow As Byte
        Dim s1 As Single

        Dim n1length As Byte = CByte(Obj.RowCount)
        nCol = CByte(Int(n / n1length) * 3 + 1)
        nRow = CByte(n Mod n1length)

        s1 = CSng(Obj.Item(nCol, nRow).Value)
        RdSetupDgvByIndex = CStr(s1)
    End Function
End Module
