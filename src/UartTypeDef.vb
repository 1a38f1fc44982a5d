Module UartTypeDef
    'Структура для работы с COM портом
    Structure COM_UART
        Public B_READY_TX As Boolean
        Public B_SHOW_vBT As Boolean

        'Flag mach transmitter va resive
        Public timShow_vBt As Integer
        Public ComandEven As Integer
        Public SwitchMode As Boolean
        Public nByte As Integer
        Public BOK As Boolean
        Public tNoRx As Integer
        Public lastLength1 As Integer
        Public lastLength2 As Integer
        Public Dat As String

        'chuong trinh kiem tra da len Zero hay chua
        Public CurState As Integer
        Public CurStateTem As Integer
        Public BitOnLine As Boolean

        Public nNoRT As Integer



        Public B_AFR As Boolean
        Public WrNumPage As Integer

        ''' <summary>
        ''' Holds constants only. Every code fits in one byte, but only Rd_AfrRecord is typed Byte.
        ''' </summary>
        Structure Mode
            Public Const CLOSE As Integer = 0
            Public Const OPEN As Integer = 1
            Public Const Online As Integer = &H5A
            Public Const OnLineAfr As Integer = &HA5
            Public Const RT As Integer = &H69
            Public Const RESET As Integer = &H8B
            Public Const Rd As Integer = &H9A
            Public Const RdAll As Integer = &HAB
            Public Const WrAll As Integer = &HBC
            Public Const Wr As Integer = &HCD
            Public Const NoSpiRd As Integer = &HAE
            Public Const STUDY_TPS As Integer = &H77
            Public Const TEST_INJ As Integer = &HDC
            Public Const Rd_AfrRecord As Byte = &H48
        End Structure

        ''' <summary>
        ''' ERR is 0, so an unset OkError variable reads as ERR.
        ''' </summary>
        Enum OkError
            ERR
            OK
            NO
            RX
        End Enum

    End Structure

    ''' <summary>
    ''' Port states that draw the gauge faces grey: 0 is a closed port (CurState).
    ''' </summary>
    Enum EuartCmdReply
        uart_NoneRs232 = 0
        uart_GetPortList = -1
    End Enum

    ''' <summary>
    ''' COM_UART is a value type, so assigning Uart to a local makes a copy; changes must be made on
    ''' Uart itself.
    ''' </summary>
    Public Uart As COM_UART

End Module
