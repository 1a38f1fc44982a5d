''' <summary>
''' Declares three zero-based enumerations; Enum_ToolDown_A15 keeps Enum_ToolDown's five members at
''' equal values and appends three more.
''' </summary>
Module TypeDef_Controls

    Public Enum Enum_ToolDown
        ECT_MOTOR
        STRT_ADD_INJ
        IAT_COMM_INJ
        MAP_MOTOR
        EX_ADJ
    End Enum

    Public Enum Enum_ToolDown_A15
        ECT_MOTOR
        STRT_ADD_INJ
        IAT_COMM_INJ
        MAP_MOTOR
        EX_ADJ
        TPS_Option
        RPM_Option
        Charge
    End Enum

    Public Enum vTsp
        AFR_Voltage
        IAT_Voltage
        ECT_Voltage
        MAP_Voltage
        ''' <summary>
        ''' Value 4 here, unlike 5 in Enum_ToolDown_A15.
        ''' </summary>
        TPS_Option
        RPM_Option
    End Enum
End Module
