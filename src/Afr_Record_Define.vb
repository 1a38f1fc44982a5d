' Holds the shared AFR-recording state: per-cell tables indexed 0–14 by 0–30 with sums, means and
' an add counter for TPS, RPM and AFR, seven-slot sample buffers, and the three forms' window
' states.
Partial Module Afr_Record_Define
    Public B_AFR_Record As Boolean = False
    Public Const MAX_ADD_NUMBER = 10000
    Public AfrPoorCache(14, 30) As Single
    Public AfrRecord(14, 30) As Single
    Public sumTps(14, 30) As Single
    Public meanTps(14, 30) As Single

    Public sumRpm(14, 30) As Single
    Public meanRpm(14, 30) As Single

    Public sumAfr(14, 30) As Single
    Public meanAfr(14, 30) As Single

    Public nAfrAdd(14, 30) As Integer
    Public RecRpm(6) As Single
    Public RecTpsV(6) As Single
    Public RecAfr(6) As Single
    Public RecAfr_StartNo As Byte
    Public idle_Byte As Byte
    Public REC As AfrRecordDefine
    Public FrmLastState As FormWindowStates
    ''' <summary>
    ''' One AFR record sample: RPM, TPS voltage and AFR.
    ''' </summary>
    Public Structure AfrRecordDefine
        Public Rpm As Single
        Public TpsV As Single
        Public Afr As Single
    End Structure
    Public Structure FormWindowStates
        Public frmMain As Byte
        Public frmAfrRecord As Byte
        Public frmAfrPoor As Byte
        ''' <summary>
        ''' Nested MaxMin numbers Max 0, Min 1 and Normal 2.
        ''' </summary>
        Enum MaxMin
            Max
            Min
            Normal
        End Enum

    End Structure

End Module
