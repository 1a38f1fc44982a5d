''' <summary>
''' Handles mouse input on the data grids and mirrors the selection between the first injection
''' grid, the AFR record grid and the AFR poor grid through proDgv3Sync. LastRow and LastColumn are
''' shared by the move, click and header handlers, so a drag resyncs only when the current cell
''' changes. proCheckSelected turns the selection into Start and Stop bounds; the start values must
''' be set before proStopRow and proStopColumn read them.
''' </summary>
Module DgvKeyMouse
    Public LastColumn As Integer = 0
    Public LastRow As Integer = 0
    Public DgvSyncInj As DataGridView
    Public Function proSelectWhichInj() As DataGridView
        With FrmMain
            ' Mid with start equal to the length takes the name's last character; "1" to "3" pick
            ' that grid, and any other digit returns grid 4.
            Select Case Mid(SwObjNumber.name, SwObjNumber.name.length)
                Case 1
                    Return .Dgv_Oil_Time1
                Case 2
                    Return .Dgv_Oil_Time2
                Case 3
                    Return .Dgv_Oil_Time3
                Case Else
                    Return .Dgv_Oil_Time4
            End Select

        End With
    End Function
    ''' <summary>
    ''' Only three grids propagate. Dgv_Oil_Time1 syncs to both AFR grids, and either AFR grid syncs
    ''' to the injection grid from proSelectWhichInj plus the other AFR grid. Any other grid,
    ''' including Dgv_Oil_Time2 to 4, returns unsynced.
    ''' </summary>
    Public Sub proDgv3Sync(ByVal Obj As DataGridView)
        Dim ObjSync1, ObjSync2 As DataGridView
        Select Case ObjName(Obj)
            Case ObjName(FrmMain.Dgv_Oil_Time1)
                ObjSync1 = frmAfrRecord.Dgv_AFR_Record
                ObjSync2 = frmAfrPoor.Dgv_AFR_Poor
            Case ObjName(frmAfrRecord.Dgv_AFR_Record)
                ObjSync1 = proSelectWhichInj()
                ObjSync2 = frmAfrPoor.Dgv_AFR_Poor
            Case ObjName(frmAfrPoor.Dgv_AFR_Poor)
                ObjSync1 = proSelectWhichInj()
                ObjSync2 = frmAfrRecord.Dgv_AFR_Record
            Case Else
                Exit Sub
        End Select
        For Colum = 1 To Obj.ColumnCount - 1
            For Row = 0 To Obj.RowCount - 1
                ObjSync1.Item(Colum, Row).Selected = Obj.Item(Colum, Row).Selected
                ObjSync2.Item(Colum, Row).Selected = Obj.Item(Colum, Row).Selected
            Next Row
        Next Colum
    End Sub
    Public Sub proDgvMouseDown(ByVal Obj As DataGridView)
        sInput = ""
        InputDgv = Obj
    End Sub
    Public Sub proDgvMove(ByVal Obj As DataGridView, ByVal e As MouseEventArgs)
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        If B_NO_CHECK_MOVE Then Exit Sub
        Try
            ' Skipping an unchanged cell keeps a drag from resyncing on every move; any exception,
            ' such as a missing CurrentCell, ends the handler silently.
            If (LastRow = Obj.CurrentCell.RowIndex And LastColumn = Obj.CurrentCell.ColumnIndex) Then
                Exit Sub
            End If

            LastRow = Obj.CurrentCell.RowIndex
            LastColumn = Obj.CurrentCell.ColumnIndex
            proDgv3Sync(Obj)
        Catch ex As Exception
        End Try
    End Sub
    Public Sub proDgvMouseClick(ByVal Obj As DataGridView, ByVal e As MouseEventArgs)
        Try
            LastRow = Obj.CurrentCell.RowIndex
            LastColumn = Obj.CurrentCell.ColumnIndex
            Dim CellRectangle As System.Drawing.Rectangle
            Dim a, B As Integer
            ' Cell (1,0) marks where data begins. A click below its top and left of its left edge
            ' lands in column 0 and selects the whole current row; for example, with the cell at X
            ' 60, Y 22, a click at (10, 50) does so. An off-screen cell yields an empty rectangle,
            ' so no row is selected.
            CellRectangle = Obj.GetCellDisplayRectangle(1, 0, False)
            a = CellRectangle.X
            B = CellRectangle.Y
            If e.Y > B Then
                If ObjName(Obj) = ObjName(FrmMain.Dgv_Option) Then Exit Sub
                If e.X < a Then
                    For Row = 0 To Obj.RowCount - 1
                        For colum = 0 To Obj.ColumnCount - 1
                            If Row <> Obj.CurrentCell.RowIndex Then
                                Obj.Item(colum, Row).Selected = False
                            Else
                                Obj.Item(colum, Row).Selected = True
                            End If
                        Next
                    Next
                End If
            End If

            proDgv3Sync(Obj)
        Catch ex As Exception
        End Try
    End Sub
    Public Sub proColumnHeaderMouseClick(ByVal Obj As DataGridView, ByVal e As DataGridViewCellMouseEventArgs)
        Try
            Dim Row, colum As Integer
            LastColumn = e.ColumnIndex
            LastRow = e.RowIndex

            Dim TALDAREN As String
            TALDAREN = Obj.Name
            ' Column 0 with row -1 is the top-left corner and selects every data column; any other
            ' header selects only its own column and clears the rest.
            If (e.ColumnIndex = 0) And (e.RowIndex = -1) Then
                For colum = 1 To Obj.ColumnCount - 1
                    For Row = 0 To Obj.RowCount - 1
                        Obj.Item(colum, Row).Selected = True
                    Next
                Next
            Else
                For colum = 1 To Obj.ColumnCount - 1
                    For Row = 0 To Obj.RowCount - 1
                        If colum <> e.ColumnIndex Then
                            Obj.Item(colum, Row).Selected = False
                        Else
                            Obj.Item(colum, Row).Selected = True
                        End If
                    Next
                Next
            End If
            proDgv3Sync(Obj)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Finds the first selected data cell row by row and stores it in DgvResetModule; returns False
    ''' when nothing is selected.
    ''' </summary>
    Public Function nStartCheckDgv(ByVal sender As Object) As Boolean
        Dim Obj As DataGridView
        Obj = sender
        Dim Column, Row As Integer
        ' Row-major order makes the result the topmost row, then leftmost data column, of the
        ' selection.
        For Row = 0 To Obj.RowCount - 1
            For Column = 1 To Obj.ColumnCount - 1
                If Obj.Item(Column, Row).Selected = True Then
                    DgvResetModule.nStartColumn = Column
                    DgvResetModule.nStartRow = Row
                    Return True
                End If
            Next Column
        Next Row
        Return False
    End Function
    ''' <summary>
    ''' Walks down StartColumn from StartRow and returns the last selected row: with rows 2 and 3
    ''' selected and row 4 not, it returns 3. If every row to the end is selected, the loop leaves
    ''' Row at RowCount, giving RowCount - 1. proStopColumn does the same along StartRow.
    ''' </summary>
    Public Function proStopRow(ByVal sender As DataGridView) As Integer
        Dim Row As Integer
        For Row = StartRow To sender.RowCount - 1
            If sender.Item(StartColumn, Row).Selected = False Then
                Return Row - 1
            End If
        Next
        Return Row - 1
    End Function
    Public Function proStopColumn(ByVal sender As DataGridView) As Integer
        Dim Column As Integer
        For Column = StartColumn To sender.ColumnCount - 1
            If sender.Item(Column, StartRow).Selected = False Then
                Return Column - 1
            End If
        Next
        Return Column - 1
    End Function

    Public Function proCheckSelected(ByVal sender As DataGridView) As Boolean
        If nStartCheckDgv(sender) = False Then
            Return False
        End If
        ' The stop functions read these globals, so they are set first; on False the previous
        ' bounds stay unchanged.
        StartColumn = DgvResetModule.nStartColumn
        StartRow = DgvResetModule.nStartRow

        StopRow = proStopRow(sender)
        StopColumn = proStopColumn(sender)
        Return True
    End Function
End Module
