''' <summary>
''' ReadAfrRecord fills meanRpm, meanTps and meanAfr for TPS rows 0–13 and RPM columns 0–29. It
''' computes each cell from sums and a sample count read through RdByte2, then passes only cells
''' with mean RPM above 500 to proReckonCellAfr. A zero count leaves that cell's earlier means in
''' place.
''' </summary>
Module AfrRecord_Read
    Public R_Rpm(14, 30) As Single
    Public R_Tps(14, 30) As Single
    Public R_Afr(14, 30) As Single
    Const OneRpm = 256 \ 32
    Const OneTps = 240
    Public Sub proRead1Dat(ByVal Tps As Integer, ByVal Rpm As Integer)
        Dim a = Tps * OneTps
        Dim b = Rpm * OneRpm
        ' OneRpm is 8, so cell (Tps 2, Rpm 3) starts at 2*240 + 3*8 + 1 = 505: RPM sum at 505, TPS
        ' sum at 507, AFR sum at 509 and count at 511.
        Dim C = a + b + 1
        Dim n As Integer = 0
        Dim Rpm_dat As Integer
        Dim Tps_dat As Single
        Dim AFR_dat As Integer
        Dim nn As Integer
        n = RdByte2(C + 6)
        If n = 0 Then Exit Sub
        nn = RdByte2(C)
        Rpm_dat = nn / n * 64
        nn = RdByte2(C + 2)
        nn = nn * 4
        nn = nn / n
        Dim F_Tps As Single
        F_Tps = NumberToVoltage(nn)
        Tps_dat = Math.Round(Tps_V_To_Cnt(F_Tps), 2)
        AFR_dat = RdByte2(C + 4)
        meanRpm(Tps, Rpm) = Rpm_dat
        meanTps(Tps, Rpm) = Tps_dat
        meanAfr(Tps, Rpm) = NumberToVoltage(AFR_dat / n)
    End Sub
    Public Sub ReadAfrRecordDgv(ByVal Obj As DataGridView)
        Dim nRow As Byte
        nRow = Obj.RowCount - 1
        For i = 0 To 13
            For j = 0 To 29
                If meanRpm(i, j) > 500 Then
                    proReckonCellAfr(i, j)
                End If
            Next j
        Next i
    End Sub
    Public Sub ReadAfrRecord()
        For i = 0 To 13
            For j = 0 To 29
                proRead1Dat(i, j)
            Next j
        Next i
        ReadAfrRecordDgv(frmAfrRecord.Dgv_AFR_Record)
    End Sub
End Module
