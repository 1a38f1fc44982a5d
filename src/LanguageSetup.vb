''' <summary>
''' UI texts of the 8 languages of menuLng.
''' </summary>
Module LanguageSetup
    Public Function Lng(ByVal i As Integer) As String
        Return ""
    End Function

    Public Sub ResetLanguage()
    End Sub

    Public Sub SetupLanguage()
    End Sub

    Public Sub __SetupEvvirioMenuIcon()
    End Sub

    Public Sub ReadSystemLanguage()
    End Sub
End Module
