' Holds the program's shared state as module fields that other code reads and writes directly.
' These fields include helper objects from the imported library (created when the module is first
' touched), gauge and table constants, the live-data record RT, and references to grids and info
' controls. There are also file, timing and unit constants. No method here enforces an order.
' Fields that hold controls or grids stay Nothing until other code assigns them, so any reader
' must run after that setup. The IgnMax and InjMax initializers call into the library as part of
' module initialization.
Imports TeltariaDll
Module TypeDefModule
    Public Enum LOGIN
        Guest
        GuestLogin
        TELTARIA
        GARLENIX
    End Enum
    ''' <summary>
    ''' These three fields are declared without an As clause, so SysPc, TDEA and imgMerge are typed
    ''' Object. Every member call on them is late-bound and resolved only at run time.
    ''' </summary>
    Public SysPc = New Dll_SysPc
    Public Const B_CLOSE_SETUP As Boolean = False                  '  0: KHOA DONG TEST SETUP ( Thoat tu dong )
    Public TDEA = New Dll_3Des
    Public imgMerge = New Dll_imgMerge

    Public ECU_ID As Byte = 32
    Public ECU_ID_PC As Byte = 25
    ''' <summary>
    ''' This field and InjMax are filled by library calls during module initialization, before any
    ''' other code can read them. An exception thrown there surfaces on the first access to the
    ''' module.
    ''' </summary>
    Public IgnMax As Single = TrueFalse.Ign_TrueOrFalse(56, True, False)
    Public InjMax As Single = TrueFalse.Time_TrueOrFalse(13, True, False)
    Public FileDirectory As String = ""
    Public FileName As String = ""                        'ASIA FILE CONFIG
    Public FileExtension As String = ""                        'ASIA FILE CONFIG
    'NGUON GAN DU LIEU TRONG SetupECU KHI BAT DAU CHUONG TRINH
    Public Const AngRpmMin As Single = 0
    ''' <summary>
    ''' Each Ang Min/Max pair has a Num Min/Max pair of the same name below, for RPM, TPS and AFR.
    ''' For example, the RPM pair spans 0 to 268.9 here against 0 to 15000 there.
    ''' </summary>
    Public Const AngRpmMax As Single = 268.9!
    Public Const AngTpsMin As Single = 6.8!
    Public Const AngTpsMax As Single = 261.5!
    Public Const AngAfrMin As Single = 20.3!
    Public Const AngAfrMax As Single = 247.7!

    Public Const NumRpmMin As Single = 0
    Public Const NumRpmMax As Single = 15000
    Public Const NumTpsMin As Single = 0
    Public Const NumTpsMax As Single = 100
    Public Const NumAfrMin As Single = 9
    Public Const NumAfrMax As Single = 18

    Public MaxInjVeCnt As Single = 1

    Public Ver78_Time As Integer = 2
    Public Ver78_Angle As Integer = 4
    Public B_EX_O2S As Boolean = False
    ''' <summary>
    ''' The Integer 0 converts implicitly to False, so this field starts False, as does B_True
    ''' below.
    ''' </summary>
    Public B_EX_O2S_CUR As Boolean = 0

    Public B_IDLE As Boolean = True
    Public B_INJ_ADJ_MODE As Boolean = False

    Public INJ_UP_DOWN As Boolean

    Public B_True As Boolean = 0

    Public B_NO_CHECK_MOVE As Boolean = False
    Public BLogin As Byte
    Public RT_WIDTH As Integer = 10
    Public InfoNeedPassword As CheckBox
    Public Sum_Test_Inj As Integer = 0
    Public Refit_Datum As Integer = 128
    Public InfoTop As Integer = 21
    ''' <summary>
    ''' The trailing As Object applies to all four names in this declaration.
    ''' </summary>
    Public SwObjNumber, SwObjFun, SwObjOtherDown, SwObjOtherUp As Object
    Public N_INFO_LABEL As Integer = 8

    Enum ecuMode
        ECU_PC1 = 1
        ECU_PC4 = 2
        ECU_exPC4 = 3
        ECU_OEM = 4
        ECU_Eight = 5
        ECU_exEight = 6
        ECU_Refit = 7
    End Enum
    ''' <summary>
    ''' N_INFO_LABEL is the upper bound, not the length, so each array has indexes 0 to 8 (nine
    ''' slots), all Nothing until filled. The TxtInfo values 1 to 8 fall inside this range.
    ''' </summary>
    Public InfoLbl(N_INFO_LABEL) As Label
    Public InfoTxt(N_INFO_LABEL) As TextBox
    Public InfoChk(N_INFO_LABEL) As CheckBox

    ''' <summary>
    ''' This value type holds the latest live readings, and the single RT instance starts with every
    ''' field at zero. Copying RT into a local gives an independent copy, so changes must be written
    ''' back to RT itself.
    ''' </summary>
    Structure RTab
        Public RPM As Single
        Public GW As Single
        Public vAFR As Single
        Public AFR As Single
        Public vTps As Single
        Public TpsCnt As Single
        Public OilSum As Single
        Public OilAngle As Single
        Public IgnAngle As Single
        Public IgnTime As Single
        Public IAT As Single 'Nhiet do tu RT
        Public MAP As Single ' Ap suat nhap tu RT
        Public vIat As Single
        Public vEct As Single
        Public vMap As Single

        Public IgnTab As Single
        Public IgnEct As Single
        Public IgnAFR As Single
        Public IgnAdj As Single
        Public MotorSum As Integer
        Public MotorTab As Integer
        Public MotorAuto As Integer
        Public MotorMap As Integer
        Public vBt As Single
        Public OilTab As Single
        Public OilEct As Single
        Public OilMap As Single
        Public OilIat As Single
        Public OilAfr As Single
        Public OilAdj As Single
        Public switchDelay As Integer
    End Structure
    Public RT As RTab

    Public DGV_TOP As Integer
    Public DGV_HIGHT As Integer = 15
    Public DGV_IntervalHeight As Integer = 15
    Public sInput As String
    ' INPUT DGV

    Public InputDgv As DataGridView
    Public RtDgv As DataGridView
    Public HowMuchDgv As DataGridView
    Public ShowDgv As DataGridView
    Public ImpDgvTo As DataGridView
    Public ImpDgvForm As DataGridView
    Public tTEST_INJ As Integer

    ''' <summary>
    ''' Members start at 1 and each later one adds one, so Date_Data is 8, equal to N_INFO_LABEL.
    ''' </summary>
    Enum TxtInfo
        ECU_Classify = 1                '  Fuel Timing
        ECU_Name                        '  8 ( one bits)
        ECU_Model                       '  BURR
        Sum_Signal                      '  2 ( vung chet tdc: 0-255 ) CAM &CRANK
        Zero_Ign                        '  50 (do) - Gia tri gocs - so luong pha cam
        Zero_Inj                        '  Test - So luong gia tri trang thai ban dau cua cam
        Firmware
        Date_Data
    End Enum

    ' Chart GUAGE

    Public B_SHOW_IDLE_MOTOR As Boolean = 0

    Public Guage As Integer
    Public Const SPEED_STEP As Integer = 500
    ''' <summary>
    ''' Thirty steps of SPEED_STEP give 30 × 500 = 15000, the same as NumRpmMax.
    ''' </summary>
    Public Const NUM_SPEED As Integer = 30
    Public Const NUM_TPS As Integer = 13
    Public Const NUM_ECT As Integer = 11
    Public Const NUM_AFR As Integer = 10
    Public Const NUM_MAP As Integer = 11

    ''' <summary>
    ''' ADJ_SEARCH is -1, and ADJ_AFR takes the next value, 0.
    ''' </summary>
    Enum INJ_ADJ_MODE
        ADJ_SEARCH = -1
        ADJ_AFR
    End Enum
    Public B_INJ_ADJ_MODE_LAST As Boolean
    Public Const OPTION_COLUMN_DAT As Byte = 3

    Public Const OPTION_COLUMN As Byte = 9
    Public Const NAME As Byte = 0
    Public Const VAVLE As Byte = 1
    Public Const UNIT As Byte = 2
    Public Const RadiusPointer As Integer = 10

    Public DgvPageIdle As DataGridView
    Public DgvPageOption As DataGridView
    Public DgvPageVoltage As DataGridView

    Public EvenProgram As Single
    ''' <summary>
    ''' The bounds are upper indexes, so this grid holds 31 by 14 Singles, indexed 0..30 by 0..13.
    ''' </summary>
    Public CopyText(NUM_SPEED, NUM_TPS) As Single
    Public sCopyTo As String

    Public AllString As String
    ''' <summary>
    ''' The trailing As Integer covers all four names; the same holds for xStart through iWidth
    ''' further down.
    ''' </summary>
    Public StartColumn, StartRow, StopColumn, StopRow As Integer

    Public Const A_HEIGHT As Byte = 25

    Public Const UART_BAUD As Integer = 38400
    Public Const B_EX_ADJ_INJ As Integer = 1                     ' 0: KHOA DONG CHUC NANG

    Public Const VER_DATA As String = "garleNix Pro Ver"
    Public VerRT As Boolean
    Public FileVer As Single

    Public WrNumPage As Byte
    Public WrIfAll As Boolean
    Public Const nTxPage As Integer = 23
    Public ECU_MODE As Integer

    '-----------------------------------------------------------------------
    'BIEN DUNG CHO PC
    Public txOneEven As Single
    Public TxString As String
    Public ComEven As Integer                  ' Bien bao cho biet nguoi dung click 1 vao mot diem bat ky tren MAP truoc khi thay doi gia tri
    ' *****************  TINH TOAN VE PLOT_CHIEU DAI INI HD VA S BO ***********************
    Public Const SHOW_N_MODE As Byte = 6
    Public Const N_DIAN As Integer = 20
    Public Const SUM_GUAGE As Integer = 120
    Public Const PI As Single = 3.14159265
    Public myWidth As Integer
    Public DgvWidth As Integer
    Public Const chkLeft As Integer = 10

    Public FirstLoad As Boolean = True
    Public B_AFR_CONTROL_NO As Boolean = False
    Public frmChangePasswordHeightPoor As Integer
    '---------------------------------------------------------------------
    Public FileString As String
    Public Const HEIGHT_DGV_POOR As Byte = 2

    Public xStart, xStop, yStart, yStop, iWidth As Integer
    Public TeltariaPassword As String = "<password>"

    Public bFileExit As Boolean = False
    Public Const tOpenSave As Integer = 1000
    Public Const TimeOpen As Integer = 400
    Public Const tExport As Integer = 1000
    Public Const IGN_ANGLE_N_DECIMAL As Byte = 1

    Public WaitMode As String
    Public timeFile As Integer

    Public Const InjUnit As Integer = 64
    Public Const OilAngleUnit As Single = 256
    Public Const T360 As Integer = 360
    Public Const ECT_INJ_UNIT As Integer = 64

    Public Const POOR_IGN_ANGLE As Integer = 1024                               ' 1024 POOR MULTI BECAUSE POOR =32 - IDLE = 32 => POOR MULTI = 32*32
    ''' <summary>
    ''' This is evaluated at compile time as 360 / 16 = 22.5.
    ''' </summary>
    Public Const POOR_ECT_IGN_ANGLE As Single = 360 / 16

    Public Const POOR_MAP_INJ_TIME As Integer = 10                               ' TAO ALFR DUNG => CHIA 10 DE TRANG GIA TRI LON NHAT LA 1624
    Public GroupBoxWidth As Integer = 520
End Module
