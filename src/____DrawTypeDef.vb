' Declares the shared picture boxes, labels, images and layout fractions that the drawing modules
' fill and position. It also holds enums listing the square members (ECT to BT) and the circle
' members (RPM, TPS, AFR). Circle_Width starts at 172 * 3 + 2 = 518 from JPG_HEIGHT's initial
' value, and ____SizeReset recomputes it.
Imports norteRen.____DrawReset

Module ____DrawTypeDef

    '-----COMMON DEFINITION----------------------------------------------------
    Public picBackLowest As PictureBox
    Public picLogo As PictureBox
    Public picLogoImg As Image
    Public picTpsBack As PictureBox
    Public picTps As PictureBox
    Public picRpmBack As PictureBox
    Public picRpm As PictureBox
    Public picAfrBack As PictureBox
    Public picAfr As PictureBox
    Public Circle_Width As Integer = JPG_HEIGHT * 3 + 2
    Public imgBackSquare As Image
    Public imgBackSquareNo As Image
    Public imgPointer As Image
    ''' <summary>
    ''' Each of the three square enums numbers ECT to BT as 0 to 5. The circle enums number RPM, TPS
    ''' and AFR as 0 to 2.
    ''' </summary>
    Public Enum SquareBack
        ECT '0
        IAT '1
        MAP '2
        IGN '3
        INJ '4
        BT  '5
    End Enum
    Public Enum SquareRtNo
        ECT '0
        IAT '1
        MAP '2
        IGN '3
        INJ '4
        BT  '5
    End Enum

    ''' <summary>
    ''' As a Byte constant, RtDat_Width must stay within 0 to 255.
    ''' </summary>
    Public Const RtDat_Width As Byte = 93

    '-----RT DAT---------------------------------------------------------------
    Public picRtDat As PictureBox
    Public picRT_Block As PictureBox
    Public IS_picRT_SHOW As Boolean = False  '20140531 ADD....
    Public NameSumRt As Label
    Public NumRT As Integer = 7
    'Normally count the quantity of rtDAT
    'Ignition inline inject 7 lines with SUM
    'INJ inline inject 6 lines no SUM
    Public NameRT(NumRT) As Label  '0-6
    Public HowMuchRT(NumRT) As Label  '0-6:
    '-----RT CONTROL------------------------------------------------------------
    Public picAllBackSquare As PictureBox
    Public Enum SquareRt
        ECT '0
        IAT '1
        MAP '2
        IGN '3
        INJ '4
        BT  '5
    End Enum
    ''' <summary>
    ''' An upper bound of 6 gives seven slots. The circle arrays below get four slots from a bound
    ''' of 3.
    ''' </summary>
    Public picSquareBack(6) As PictureBox
    Public picSquareRt(6) As PictureBox
    Public picSquareRtNo(6) As PictureBox
    '-----INSTRUMENT PART-------------------------------------------------------
    Public picBackCircle As PictureBox
    Public Enum CircleBack
        RPM '0
        TPS '1
        AFR '2
    End Enum
    '--------------------------------
    Public Enum CircleRt
        RPM '0
        TPS '1
        AFR '2
    End Enum
    Public picCircleBack(3) As PictureBox
    Public picCircleRt(3) As PictureBox
    Public Const SquareHeightTop As Double = 0.264
    Public Const SquareHeightDown As Double = 0.872
    Public Const SquareLabelHeight As Double = 0.045
    Public Const SquareDatHeight As Double = 0.132
    ''' <summary>
    ''' Each line fraction below is 0.072 above the one before it. The generic set sits 0.04 lower
    ''' than the Evvirio set.
    ''' </summary>
    Public Const CircleStringStep As Double = 0.072
    Public Const CircleFirstHeightEvvirio As Double = 0.6
    Public Const CircleSecondHeightEvvirio As Double = 0.672
    Public Const CircleThirdHeightEvvirio As Double = 0.744
    Public Const CircleFirstHeightGeneric As Double = 0.64
    Public Const CircleSecondHeightGeneric As Double = 0.712
    Public Const CircleThirdHeightGeneric As Double = 0.784

End Module
