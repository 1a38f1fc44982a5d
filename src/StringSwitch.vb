''' <summary>
''' Small string helpers for changing a number between hexadecimal and decimal text and for checking
''' that text is all digits. CheckNumber0To9 tests one character at a time through Number_0_9.
''' </summary>
Module StringSwitch
    '＝＝＝＝＝＝函数:String16To10;＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝
    '16to10；
    Function String16To10(s As String) As String
        ' The Integer result is turned back into a String, so "1F" gives "31". Text that is not
        ' hexadecimal throws.
        Return Convert.ToInt32(s, 16)
    End Function
    '＝＝＝＝＝＝函数:String10To16;＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝
    '10to16；
    Function String10To16(s As String) As String
        ' Hex converts the text to a number first, so "255" gives "FF".
        Return Hex(s)
    End Function
    '数字字符串0-9
    Function Number_0_9(s As String) As Boolean
        Dim str As String = "0123456789"
        ' IndexOf searches for a substring, so a run of digits such as "23" also passes.
        If (str.IndexOf(s) = -1) Then Return False
        Return True
    End Function

    Function CheckNumber0To9(s As String) As Boolean
        ' Empty input is rejected here, because the loop below would otherwise return True.
        If s = "" Then Return False
        Dim iLen As Integer = s.Length
        For i As Integer = 1 To iLen
            ' Mid is 1-based, which is why i runs from 1 to iLen.
            If Number_0_9(Mid(s, i, 1)) = False Then Return False
        Next
        Return True
    End Function

End Module
