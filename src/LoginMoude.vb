Module LoginMoude
    Public Sub proNoEnable(ByVal b As Boolean, ByVal Obj As Object)
    End Sub

    Public Sub pro_mnuLoginExitName()
    End Sub

    Public Sub proCheckSOLRIVIA()
    End Sub
End Module
