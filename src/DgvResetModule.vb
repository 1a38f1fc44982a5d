' Sets up the tuning tables shown as DataGridViews on the main form and moves data between the
' four numbered sets of each table. InitializeDataGridView builds a grid's columns, rows, colours
' and zeroed cells. The set routines rely on the family naming that __DgvNo resolves, where a
' grid's base name plus a digit from 1 to 4 names one set. The current set number is read from the
' last character of SwObjNumber's name by both proMenuIfEnable and proCopyDgvTo. proCopyDgvTo and
' proAutoReckonEight write through the grids' own helpers, such as proWriteDgvDat, WrDgvIdleLimit
' and proAddNum, rather than setting cells directly.
Imports System.Math

Module DgvResetModule
    Public ColumnDgv As Integer
    Public RowDgv As Integer
    Public Const MaxOilAngle As Integer = 420
    Public nStartColumn As Byte
    Public nStartRow As Byte

    ''' <summary>
    ''' Builds nColumn+1 columns, where column 0 holds row labels headed by s, and nRow rows. It
    ''' styles the grid as a fixed, read-only table with no scroll bars, colours it according to
    ''' which form grid it is, and fills every data cell with 0. Obj is identified by comparing
    ''' names through ObjName or ObjNameFull against known grids, so a grid that matches none of
    ''' them gets the default colours.
    ''' </summary>
    Public Sub InitializeDataGridView(Obj As DataGridView, nColumn As Integer, nRow As Integer, s As String)
        Dim DGV_Height As Integer = DGV_HIGHT
        With Obj
            .BorderStyle = BorderStyle.FixedSingle
            Dim biSingle As DataGridViewCellBorderStyle = DataGridViewCellBorderStyle.Single
            .ColumnHeadersBorderStyle = biSingle
            .RowHeadersBorderStyle = biSingle
            .CellBorderStyle = biSingle
            .GridColor = Customer.myGridColor
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            .ReadOnly = True
            .AutoSize = False
            .Top = DGV_TOP
            .Left = 1
            .Width = myWidth
            .EditMode = DataGridViewEditMode.EditProgrammatically
            .AllowUserToAddRows = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .AllowUserToOrderColumns = False
            .RowTemplate.Height = DGV_Height
            .EnableHeadersVisualStyles = False
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .ColumnHeadersHeight = DGV_Height
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .RowHeadersVisible = False
            .MultiSelect = True
            .ScrollBars = ScrollBars.None

            Dim strName As String
            ' The loop runs to nColumn inclusive, so nColumn counts data columns only. Data
            ' headers are plain indices for the TPS and RPM option grids and multiples of 500
            ' otherwise; for example, i = 3 gives "1500".
            For i As Integer = 0 To nColumn
                If i = 0 Then
                    strName = s
                Else
                    If (ObjNameFull(Obj) = ObjNameFull(FrmMain.Dgv_Tps_Option) Or (ObjNameFull(Obj) = ObjNameFull(FrmMain.Dgv_Rpm_Option))) Then
                        strName = i.ToString()
                    Else
                        strName = (500.0 * i).ToString()
                    End If
                End If
                ' The index also becomes the column name, so columns are named "0", "1" and so on.
                ' Columns(i) below looks columns up by position.
                .Columns.Add(i, strName)
                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            For i As Integer = 0 To nRow - 1
                .Rows.Add()
                .Rows(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next

            ' Body colours are set only for Evvirio. Other builds keep the grid's default colours.
            If __IsEvvirio() = True Then
                ' ObjName is the base that __DgvNo extends with a set digit, so this comparison
                ' matches a whole grid family rather than a single grid.
                If ObjName(Obj) = ObjName(FrmMain.Dgv_Oil_Time1) Or ObjName(Obj) = ObjName(FrmMain.Dgv_Ign_Angle1) Then
                    .ForeColor = ColorTab_ForeColor
                    .DefaultCellStyle.BackColor = ColorTab_BackColor

                ElseIf ObjNameFull(Obj) = frmAfrRecord.Dgv_AFR_Record.Name.ToUpper Or ObjNameFull(Obj) = frmAfrPoor.Dgv_AFR_Poor.Name.ToUpper Or ObjName(Obj) = ObjName(FrmMain.Dgv_AFR_Dat1) Then
                    .ForeColor = AFR_ForeColor
                    .DefaultCellStyle.BackColor = AFR_BackColor
                Else
                    .ForeColor = txtForeColor
                    .DefaultCellStyle.BackColor = txtBackColor
                End If
            End If

            ' Column 0 and the header row share one colour pair chosen for each grid. The
            ' selection colours equal the normal ones, so selecting a label cell shows no
            ' highlight.
            .Columns(0).ReadOnly = True
            If ObjNameFull(Obj) = frmAfrRecord.Dgv_AFR_Record.Name.ToUpper Then
                .ColumnHeadersDefaultCellStyle.BackColor = Color.DarkBlue
                .ColumnHeadersDefaultCellStyle.ForeColor = Color.White
                .Columns(0).DefaultCellStyle.BackColor = Color.DarkBlue
                .Columns(0).DefaultCellStyle.ForeColor = Color.White
                .Columns(0).DefaultCellStyle.SelectionBackColor = Color.DarkBlue
                .Columns(0).DefaultCellStyle.SelectionForeColor = Color.White
            ElseIf ObjNameFull(Obj) = frmAfrPoor.Dgv_AFR_Poor.Name.ToUpper Then
                .ColumnHeadersDefaultCellStyle.BackColor = Color.Red
                .ColumnHeadersDefaultCellStyle.ForeColor = Color.Black
                .Columns(0).DefaultCellStyle.BackColor = Color.Red
                .Columns(0).DefaultCellStyle.ForeColor = Color.Black
                .Columns(0).DefaultCellStyle.SelectionBackColor = Color.Red
                .Columns(0).DefaultCellStyle.SelectionForeColor = Color.Black
            Else
                If __IsA15_Voltage(Obj) Then
                    .ColumnHeadersDefaultCellStyle.BackColor = A15_HeadersBackcolor
                    .ColumnHeadersDefaultCellStyle.ForeColor = A15_HeadersForeColor
                    .Columns(0).DefaultCellStyle.BackColor = A15_HeadersBackcolor
                    .Columns(0).DefaultCellStyle.ForeColor = A15_HeadersForeColor
                    .Columns(0).DefaultCellStyle.SelectionBackColor = A15_HeadersBackcolor
                    .Columns(0).DefaultCellStyle.SelectionForeColor = A15_HeadersForeColor
                Else
                    .ColumnHeadersDefaultCellStyle.BackColor = Customer.HeadersBackColor
                    .ColumnHeadersDefaultCellStyle.ForeColor = Customer.HeadersForeColor
                    .Columns(0).DefaultCellStyle.BackColor = Customer.HeadersBackColor
                    .Columns(0).DefaultCellStyle.ForeColor = Customer.HeadersForeColor
                    .Columns(0).DefaultCellStyle.SelectionBackColor = Customer.HeadersBackColor
                    .Columns(0).DefaultCellStyle.SelectionForeColor = Customer.HeadersForeColor
                End If
            End If

            ' Only 14-row grids get the IDLE label, on their last row (index 13). The green
            ' highlight applies only when not Evvirio.
            If nRow = 14 Then
                If __IsEvvirio() <> True Then
                    .Rows(13).Cells(0).Style.BackColor = Color.LimeGreen
                    .Rows(13).Cells(0).Style.SelectionBackColor = Color.LimeGreen ''doi mau
                End If
                ' The DataGridView indexer takes the column first, so this is column 0 of row 13.
                Obj(0, 13).Value = "IDLE"
            End If
            ' Zeroing starts at column 1, which leaves row labels such as IDLE in place.
            For i As Integer = 0 To Obj.RowCount - 1
                For j As Integer = 1 To Obj.ColumnCount - 1
                    Obj(j, i).Value = 0
                Next
            Next
        End With
    End Sub

    Public Sub proEctVoltage(a As Single)
        ' The parameter is reassigned, but it is passed ByVal, so the caller's value is unchanged.
        ' The temperature goes through proEct_TempToVoltage and then NumberToVoltage, and the
        ' result is scaled by 4 before display.
        a = NumberToVoltage(proEct_TempToVoltage(a)) * 4
        FrmMain.lbl_Open_vFan.Text = To4String(a) + "V"
    End Sub

    Public Sub proMenuIfEnable(Obj As ToolStripMenuItem)
        Dim s As String : s = Obj.Name
        ' Mid starting at the name's length returns its last character, the set digit. The entry
        ' whose digit matches the current set is disabled, and all others are enabled.
        If Mid(Obj.Name, Obj.Name.Length) = Mid(SwObjNumber.name, SwObjNumber.name.length) Then
            Obj.Enabled = False
        Else
            Obj.Enabled = True
        End If
    End Sub

    Public Sub proAutoReckonEight()   ' For Evvirio auto
        With FrmMain
            ' Nothing is written unless B_True is set; otherwise the message is shown and the
            ' routine returns.
            If B_True = False Then LanguageModule.proMsgBox("Please select true data.") : Exit Sub
            ' Sets 2, 3 and 4 get offsets that grow by one step per set: 0.1, 0.2 and 0.3 for oil
            ' time, 0.03, 0.06 and 0.09 for ignition time, and 1 to 3 for ignition angle. Only the
            ' ignition-time calls pass True as the last argument.
            proAddNum(.Dgv_Oil_Time2, 0.1F, False) ''dtr
            proAddNum(.Dgv_Oil_Time3, 0.2F, False)
            proAddNum(.Dgv_Oil_Time4, 0.3F, False)


            proAddNum(.Dgv_Ign_Time2, 0.03F, True) ''dtr
            proAddNum(.Dgv_Ign_Time3, 0.06F, True)
            proAddNum(.Dgv_Ign_Time4, 0.09F, True)

            proAddNum(.Dgv_Ign_Angle2, 1.0F, False) ''dtr
            proAddNum(.Dgv_Ign_Angle3, 2.0F, False)
            proAddNum(.Dgv_Ign_Angle4, 3.0F, False)
            ' Index 3 of each idle-limit grid gets a fixed value: 10500 for set 1 and 14500 for
            ' sets 2 to 4.
            WrDgvIdleLimit(.Dgv_Idle_Limit1, 3, 1, 10500)
            WrDgvIdleLimit(.Dgv_Idle_Limit2, 3, 1, 14500)
            WrDgvIdleLimit(.Dgv_Idle_Limit3, 3, 1, 14500)
            WrDgvIdleLimit(.Dgv_Idle_Limit4, 3, 1, 14500)
        End With
    End Sub

    ''' <summary>
    ''' The grid of Obj's numbered family (Dgv_Oil_Time1..4, Dgv_AFR_Dat1..4, Dgv_Idle_Limit1..4...) for
    ''' set n; Nothing for a grid outside the families.
    ''' </summary>
    Public Function __DgvNo(Obj As DataGridView, n As Integer) As DataGridView
        ' The search is recursive through nested containers. If several controls share the name,
        ' the first one found is returned.
        Dim Found() As Control = FrmMain.Controls.Find(ObjName(Obj) & n, True)
        If Found.Length = 0 Then Return Nothing
        Return Found(0)
    End Function

    ''' <summary>
    ''' Current Data Copy to No.n (0: every other No.): the shown table, or the Idle grid on the Idle
    ''' page, goes to set n through the grids' own read and write routines.
    ''' </summary>
    Public Sub proCopyDgvTo(n As Integer)
        ' The current set digit is converted implicitly from the name's last character to Integer.
        Dim m As Integer = Mid(SwObjNumber.name, SwObjNumber.name.length)
        Dim Obj As DataGridView = ShowDgv
        ' On the Idle page, the source is the current set's Idle grid instead of the shown grid.
        If proIfDgvIdle() Then Obj = __DgvNo(DgvPageIdle, m)
        For k As Integer = 1 To 4
            ' For example, with current set m = 2, n = 0 copies to sets 1, 3 and 4, and n = 3
            ' copies only to set 3. With n = 2, nothing is copied, but the grids are still
            ' recoloured.
            If k <> m And (n = 0 Or n = k) Then
                Dim ObjTo As DataGridView = __DgvNo(Obj, k)
                ' A missing target ends the whole routine, so later sets are not copied and
                ' proDgv_Color is skipped.
                If ObjTo Is Nothing Then Exit Sub
                If proIfDgvIdle() Then
                    ' Idle data is addressed as three values per row, so a grid of r rows is
                    ' copied as indices 0 to 3r-1 through proRdDgv3.
                    For i As Integer = 0 To Obj.RowCount * 3 - 1
                        WrDgvIdleLimit(ObjTo, i, 1, proRdDgv3(Obj, i))
                    Next
                Else
                    ' Column 0 is skipped, so the target's row labels stay as they were built.
                    For i As Integer = 0 To Obj.RowCount - 1
                        For j As Integer = 1 To Obj.ColumnCount - 1
                            proWriteDgvDat(ObjTo, j, i, proReadDgvDat(Obj, j, i))
                        Next
                    Next
                End If
            End If
        Next
        ' Recolouring runs after every target has been written.
        proDgv_Color()
    End Sub
End Module
