''' <summary>
''' Loads saved numbers back into the main form's grids. proReadFileToDgv visits every DataGridView
''' placed directly on FrmMain and one level inside each GroupBox, in control order, and hands each
''' grid to proRdFileDgv. proRdFileDgv pulls values one at a time from ReadFileNumber, and its grid
''' order and row-then-column order match what proWrFileDgv writes. With bAll False, only the grid
''' named like ImpDgvForm is read, and its values land in ImpDgvTo. Full reads of file version 9.1
''' or later then load the four ECU sections after all grids.
''' </summary>
Module ____FileRead

    Public Sub proReadFileToDgv(ByVal bAll As Boolean)

        With FrmMain

            For Each con In FrmMain.Controls

                If TypeOf con Is DataGridView Then
                    proRdFileDgv(con, bAll)

                ElseIf TypeOf con Is GroupBox Then
                    For Each di In con.Controls
                        If TypeOf di Is DataGridView Then
                            proRdFileDgv(di, bAll)
                        End If
                    Next
                End If
            Next

            If FileVer >= 9.1 And bAll = True Then
                Call FileModule.FileRead_EcuInfo()
                Call FileModule.FileRead_EcuList()
                Call FileModule.FileRead_EcuConfigBit()
                Call FileModule.FileRead_EcuPassword()
            End If

        End With
    End Sub

    Public Sub proRdFileDgv(ByVal Obj As DataGridView, ByVal bAll As Boolean)

        Dim s1 As Single

        If bAll = False Then
            If Obj.Name <> ImpDgvForm.Name Then
                Exit Sub
            End If
        End If

        With FrmMain

            Dim sName As String

            ' A grid whose own name fails proCheckString is still read if it is one of the four
            ' Dgv_AFR_Dat grids and the matching Dgv_AF_Dat name passes. Any other such grid
            ' returns without consuming a number.
            If proCheckString(1, Obj.Name) = False Then
                sName = ObjNameFull(Obj)
                If sName = ObjNameFull(.Dgv_AFR_Dat1) Then
                    If proCheckString(1, "Dgv_AF_Dat1") = False Then
                        Exit Sub
                    End If

                ElseIf sName = ObjNameFull(.Dgv_AFR_Dat2) Then
                    If proCheckString(1, "Dgv_AF_Dat2") = False Then
                        Exit Sub
                    End If

                ElseIf sName = ObjNameFull(.Dgv_AFR_Dat3) Then
                    If proCheckString(1, "Dgv_AF_Dat3") = False Then
                        Exit Sub
                    End If

                ElseIf sName = ObjNameFull(.Dgv_AFR_Dat4) Then
                    If proCheckString(1, "Dgv_AF_Dat4") = False Then
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            End If


            If ObjName(Obj) = ObjName(.Dgv_Option) OrElse ObjName(Obj) = ObjName(.Dgv_Idle_Limit1) Then


                ' Reads RowCount × floor(ColumnCount / 3) values. For example, 4 rows and 7
                ' columns give 4 × 2 = 8 indexes, 0 to 7, which is the same count proWrFileDgv
                ' writes.
                For n As Double = 0 To Obj.RowCount * Int(Obj.ColumnCount / 3) - 1

                    s1 = ReadFileNumber()
                    s1 = CSng(Math.Round(s1, 2))
                    If bAll = True Then
                        ' For Dgv_Option from files older than 9.2, index 6 is read and dropped,
                        ' and index 8 is written into slot 7, replacing the value index 7 wrote
                        ' just before.
                        If ObjName(Obj) <> ObjName(FrmMain.Dgv_Option) Or FileVer >= 9.2 Then
                            Call WrDgvIdleLimit(Obj, CByte(n), 1, CStr(s1))
                        Else
                            If n = 8 Then
                                Call WrDgvIdleLimit(Obj, 7, 1, CStr(s1))
                            ElseIf n = 6 Then

                            Else
                                Call WrDgvIdleLimit(Obj, CByte(n), 1, CStr(s1))
                            End If
                        End If
                    Else
                        Call WrDgvIdleLimit(ImpDgvTo, CByte(n), 1, CStr(s1))
                    End If
                Next

            Else
                For nRow = 0 To (Obj.RowCount - 1)
                    ' Column 0 is never read or written, so each row consumes ColumnCount − 1
                    ' numbers.
                    For nCol = 1 To (Obj.ColumnCount - 1)

                        s1 = ReadFileNumber()

                        Select Case ObjName(Obj)
                            Case ObjName(.Dgv_Oil_Time1)
                                ' The conversion flags here are True, B_True, the reverse of the
                                ' B_True, True order used when saving.
                                s1 = Time_TrueOrFalse(s1, True, B_True)
                            Case ObjName(.Dgv_Ign_Angle1)
                                s1 = Ign_TrueOrFalse(s1, True, B_True)
                                s1 = CSng(Math.Round(s1, 1))
                            Case ObjName(.Dgv_ECT_IGN)
                                s1 = CSng(Math.Round(s1, 1))
                        End Select
                        s1 = CSng(Math.Round(s1, 2))

                        If bAll = True Then
                            Call proWriteDgvDat(Obj, nCol, nRow, s1)
                        Else
                            Call proWriteDgvDat(ImpDgvTo, nCol, nRow, s1)
                        End If

                        If ObjNameFull(Obj) = ObjNameFull(.Dgv_Rpm_Option) Then
                            proToolBar.__RefreshRpm(nCol, CSng(Obj.Item(nCol, nRow).Value))
                        End If
                    Next
                Next
            End If
        End With
    End Sub

End Module
