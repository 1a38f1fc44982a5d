''' <summary>
''' Lists the twelve colour-setup categories, the four colour roles used as the first index of
''' __ColorArray, and NameColorSetup for display names.
''' </summary>
Module TypeDef_ColorSetup
    Public Enum ColorSetup
        INJ_VE
        INJ_Degree
        IGN_Degree
        IGN_Time
        Air_Fuel_Ratio
        Ect_Comp_INJ
        Ect_Comp_IGN
        Map_Comp_INJ
        Idle_And_Limit
        Options
        Parameter
        Set_And_Info
    End Enum
    Public nColorSetup As Byte = 12
    ''' <summary>
    ''' Sized once from the initial 12: 5 by 13, covering the EnumColorArray and ColorSetup indexes.
    ''' </summary>
    Public __ColorArray(4, nColorSetup) As Single
    Public Enum EnumColorArray
        HeadersBack
        HeadersFore
        DgvBack
        DgvFore
    End Enum

    Public Function NameColorSetup(ByVal test As ColorSetup) As String
        ' For example, Air_Fuel_Ratio becomes "Air Fuel Ratio".
        Return test.ToString.Replace("_"c, " "c)
    End Function

End Module
