Module TPS_Module

    ''' <summary>
    ''' Reads column i of row 0 and rounds it to the nearest 0.5. Example: "12.3" → 24.6 → 25 →
    ''' 12.5. CInt rounds halves to even, so 12.25 gives 12.0. Returns 0 for i &lt;= 0 or
    ''' non-numeric text.
    ''' </summary>
    Public Function pro_nCnt(ByVal i As Integer) As Single
        If i > 0 Then
            Dim A As String = FrmMain.Dgv_Tps_Option.Item(i, 0).Value
            If IsNumeric(A) Then
                Dim B As Single = A
                B = CInt(B * 2) / 2
                Return Math.Round(B, 1)
            End If
        End If
        Return 0
    End Function

    ''' <summary>
    ''' "CNT" returns the percentage itself. Otherwise the percentage is mapped linearly between the
    ''' 0% and 100% values. Example: 0.5, 4.5 and 25 give 1.5.
    ''' </summary>
    Public Function RunTpsCntVoltage(ByVal s As String, ByVal i As Integer) As Single
        Dim nTps As Single = pro_nCnt(i)
        If s = "CNT" Then Return nTps
        With FrmMain
            Dim Cnt0 As Single = proRdDgv3(.Dgv_Option, 0)
            Dim Cnt100 As Single = proRdDgv3(.Dgv_Option, 1)
            Return Math.Round(Cnt0 + (Cnt100 - Cnt0) / 100 * nTps, 2)
        End With
    End Function

    Public Sub proChangeSerial(ByVal i As Integer)
        With FrmMain
            Select Case i
                Case 0
                    ' Switches only when the target is not already the current number. Index 3 or
                    ' more selects TspNo4.
                    If SwObjNumber.name <> .TspNo1.Name Then proToolStripPage(SwObjFun, .TspNo1)
                Case 1
                    If SwObjNumber.name <> .TspNo2.Name Then proToolStripPage(SwObjFun, .TspNo2)
                Case 2
                    If SwObjNumber.name <> .TspNo3.Name Then proToolStripPage(SwObjFun, .TspNo3)
                Case Else
                    If SwObjNumber.name <> .TspNo4.Name Then proToolStripPage(SwObjFun, .TspNo4)
            End Select
        End With
    End Sub

    Public Function proIfOk(ByVal s As String) As Boolean
        ' Yes is the default button. Only Yes goes on: No, Escape and the close box return False.
        If MessageBox.Show(s, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> DialogResult.Yes Then
            proIfOk = False
        Else
            proIfOk = True
        End If
    End Function

    Public Sub proSetupOpenFanLabel()
        With FrmMain
            .lbl_Open_vFan.Parent = .Dgv_Option
            .lbl_Open_vFan.Text = " "
        End With
    End Sub

    Public Sub proShowEctV()
        With FrmMain
            ' Places the label just left of the fan-on cell with a 1 px gap, centred in a row of
            ' DGV_HIGHT.
            .lbl_Open_vFan.Left = .Dgv_Option.GetCellDisplayRectangle(OpenFs_Column, OpenFs_Row, False).X - .lbl_Open_vFan.Width - 1
            .lbl_Open_vFan.Top = .Dgv_Option.GetCellDisplayRectangle(OpenFs_Column, OpenFs_Row, False).Y + (DGV_HIGHT - .lbl_Open_vFan.Height) / 2
        End With
    End Sub

    ''' <summary>
    ''' Walks the breakpoints in row 0 from column 1, pairing column i from 2 on with grid row
    ''' RowCount - i counted up from the bottom. It interpolates at the first breakpoint above
    ''' curCnt. Column 1, the idle point, shares row RowCount - 2 with column 2, so a reading off
    ''' idle never lands on the idle row (the caller places the idle block itself).
    ''' </summary>
    Public Function proPictureTps(ByVal Obj As DataGridView, ByVal curCnt As Integer) As Integer
        With FrmMain
            Dim pH As Single = proReadDgvDat(.Dgv_Tps_Option, 1, 0)
            Dim H1 As Integer = Obj.GetCellDisplayRectangle(0, Obj.RowCount - 2, False).Y
            Dim pH2 As Single
            Dim H2 As Integer

            For i As Integer = 2 To .Dgv_Tps_Option.ColumnCount - 1
                pH2 = proReadDgvDat(.Dgv_Tps_Option, i, 0)
                H2 = Obj.GetCellDisplayRectangle(0, Obj.RowCount - i, False).Y
                If pH2 > curCnt Then
                    Return Math.Round(proReckonA(pH, H1, pH2, H2, curCnt))
                End If
                pH = pH2
                H1 = H2
            Next
            ' No breakpoint above curCnt gives the last row's Y. With two or fewer columns the
            ' loop never runs and 0 is returned.
            Return H2
        End With
    End Function

End Module
