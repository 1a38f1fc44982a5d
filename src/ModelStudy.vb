Module ModelStudy


    Structure STUDY_STATE
        Dim nMin As Integer
        Dim nMax As Integer
        Dim jam As Integer

        Dim vMin As Single
        Dim vMax As Single
        Dim vLast As Single
        Dim vOk As Single

        Dim lastMaxMin As Boolean
    End Structure
    ''' <summary>
    ''' Names for lastMaxMin values; a freshly created STUDY_STATE holds False, which reads as Max.
    ''' </summary>
    Const Max As Boolean = False
    Const Min As Boolean = True
    Const STUDY_OK_SUM As Byte = 2

    Public Study As STUDY_STATE

End Module
