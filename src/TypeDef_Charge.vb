''' <summary>
''' Declares two enumerations whose members take implicit consecutive values starting at zero.
''' </summary>
Module TypeDef_Charge
    Public Enum EnumAutoShift
        Config
        Strt_RPM
        Inj_Ve_Adj
        Ign_Ingle_Adj

        ''' <summary>
        ''' Value 4: the blank line does not restart numbering, so RPM_12000 is 8.
        ''' </summary>
        RPM_4000
        RPM_6000
        RPM_8000
        RPM_10000
        RPM_12000
    End Enum

    Public Enum EnumChgSet
        Min_Current_RPM
        Mid_Current_RPM
        Max_Current_RPM

        Min_Current
        Mid_Current
        Max_Current
        Full_Voltage
        Fault_Voltage
    End Enum

End Module
