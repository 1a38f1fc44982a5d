Module LoginMoude
    ''' <summary>
    ''' b enables or disables the No.1-4 labels for the ECU mode; Obj is the number that is then
    ''' shown (No.2 for a PC ECU, No.1 for OEM, the current one for the four-data modes).
    ''' </summary>
    Public Sub proNoEnable(ByVal b As Boolean, ByVal Obj As Object)
        With FrmMain
            .TspNo1.Enabled = b
            .TspNo2.Enabled = b
            .TspNo3.Enabled = b
            .TspNo4.Enabled = b
        End With
        If SwObjNumber.Name <> Obj.Name Then proToolStrip2(SwObjFun, Obj)
    End Sub

    Public Sub pro_mnuLoginExitName()
    End Sub

    Public Sub proCheckSOLRIVIA()
    End Sub
End Module
