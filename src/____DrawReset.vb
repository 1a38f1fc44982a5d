''' <summary>
''' Holds the shared sizes and gauge-scale constants the panels are drawn from, and recomputes the
''' size-dependent ones from the main form's client width. ____SizeReset sets JPG_HEIGHT first, or
''' calls the A15 reset instead. It then derives the circle width, radii, pointer length and square
''' sizes from that height, so the order of its steps matters. The zoom functions scale images to
''' JPG_HEIGHT or into a box while keeping the aspect ratio, and ____SizeReset uses one to size the
''' Evvirio square backgrounds.
''' </summary>
Module ____DrawReset
    Public iiBei As Single = 1
    Public JPG_HEIGHT As Integer = 172
    ''' <summary>
    ''' The initial values assume JPG_HEIGHT 172: radius 82, unit radius 80 and pointer length 68.
    ''' ____SizeReset replaces them.
    ''' </summary>
    Public RadiusInstrument As Byte = ((JPG_HEIGHT - 8) / 2)
    Public RadiusUnit As Byte = RadiusInstrument - 2
    Public PointerLength As Integer = CByte(RadiusUnit - 10) - 2

    Public Const LOGO_WIDTH1 As Integer = 240
    Public Const LOGO_WIDTH2 As Integer = 400
    Public Const HEIGHT_STRING As Integer = 20

    Public Const RpmScaleLittle As Byte = 6
    Public Const RpmScaleBig As Byte = 10

    Public Const RpmString As Byte = 20

    Public Const FormSize As Byte = 1
    Public Const RTDAT_FRAME As Byte = 4
    Public Const Square_FRAME As Byte = 2

    Public Const UNIT10 As Integer = 10
    Public Const UNIT5 As Integer = 5

    Public Const TPS_UNIT As Integer = 10
    Public Const TPS_SUM_UNIT As Integer = 100
    ''' <summary>
    ''' The sweep constants chain from A_F_UNIT. RPM_LEISURE is 90 and RPM_START_ANGLE is (360 - 90)
    ''' / 2 = 135. TPS and A/F leisure are 120 with a start of 150, and the MPH start is (360 - 100)
    ''' / 2 = 130.
    ''' </summary>
    Public Const TPS_LEISURE As Integer = RPM_LEISURE * 4 / 3 '120
    Public Const TPS_START_ANGLE As Single = (RPM_LEISURE * 5 / 3) '75+75
    Public Const RPM_UNIT As Integer = 5
    Public Const RPM_SUM_UNIT As Integer = 75
    Public Const RPM_LEISURE As Integer = (A_F_UNIT * 3) * 3    '90
    Public Const RPM_START_ANGLE As Single = (360 - RPM_LEISURE) / 2
    Public Const RPM_PER_DEGREE As Single = 55.555557F
    '-----------------
    Public Const A_F_UNIT As Integer = 10
    Public Const A_F_SUM_UNIT As Integer = A_F_UNIT * 9 '90
    Public Const A_F_LEISURE As Integer = RPM_LEISURE * 4 / 3 '120
    Public Const A_F_START_ANGLE As Single = (RPM_LEISURE * 5 / 3) '75+75
    Public Const A_F_PER_DEGREE As Single = 0.0375F
    '-----------------
    Public Const MPH_UNIT As Integer = A_F_UNIT
    Public Const MPH_SUM_UNIT As Integer = MPH_UNIT * 10 '100
    Public Const MPH_LEISURE As Integer = A_F_UNIT * 8 '80
    Public Const MPH_START_ANGLE As Single = (360 - MPH_SUM_UNIT) / 2
    Public Const MPH_PER_DEGREE As Single = 7.142857F

    Public SquareScaleHeight As Integer = JPG_HEIGHT - 40
    Public SquareLength As Byte = 68

    Public ZeroPoint As New Point(0, 0)
    Public Square_Width As Integer = SquareLength * 6 + 2


    Public Function ____SizeReset() As Boolean

        myWidth = FrmMain.ClientSize.Width - 2
        If GuestIcon.__IsA15() Then
            ____A15_Place.__A15_Size_Reset()
        Else
            ' Example: client width 1002 gives myWidth 1000 and JPG_HEIGHT Int(900 * 0.45 / 3) =
            ' 135.
            JPG_HEIGHT = Int(((myWidth - 100) * 0.45) / 3)
        End If

        ' A size that is too small returns False before any of the derived globals below are
        ' changed.
        If (myWidth < HEIGHT_STRING) Or (JPG_HEIGHT < HEIGHT_STRING) Then
            Return (False)
        End If

        DgvWidth = myWidth - 2

        Circle_Width = JPG_HEIGHT * 3 + 2

        If GuestIcon.__IsEvvirio() Then
            ' Must follow the JPG_HEIGHT update, because the scaled width becomes SquareLength, a
            ' Byte that caps at 255.
            imgBackSquare = ___picZoom_JPG_HEIGHT(My.Resources.EvvirioImgSquareBack)
            imgBackSquareNo = ___picZoom_JPG_HEIGHT(My.Resources.EvvirioImgSquareRT)

            SquareLength = imgBackSquare.Width
        Else
            SquareLength = 68
        End If

        ' Continuing with JPG_HEIGHT 135: Circle_Width is 407, and 127 * 0.45 = 57.15 is rounded
        ' into the Byte as 57, which gives RadiusUnit 55.
        RadiusInstrument = (((JPG_HEIGHT - 8) * 0.45))
        RadiusUnit = RadiusInstrument - 2
        Square_Width = SquareLength * 6 + 2

        ' At 135, SquareScaleHeight is 95. At 80 or below it is fixed at 40.
        If (JPG_HEIGHT > MPH_LEISURE) Then
            SquareScaleHeight = JPG_HEIGHT - 40
        Else
            SquareScaleHeight = 40
        End If

        ' Above 22, RadiusUnit - 10 is at least 13, so the CByte conversion stays in range. A
        ' RadiusUnit of 55 gives 43.
        If RadiusUnit > 22 Then
            PointerLength = CByte(RadiusUnit - 10) - 2
        Else
            PointerLength = 10
        End If

        Return (True)

    End Function


    ''' <summary>
    ''' Scales proportionally so the height equals JPG_HEIGHT. A 200x100 image at JPG_HEIGHT 135
    ''' becomes 270x135.
    ''' </summary>
    Public Function ___picZoom_JPG_HEIGHT(ByVal pic As Image) As Image
        Dim digm As Double = (JPG_HEIGHT) / pic.Height
        Return New Bitmap(pic, pic.Width * digm, pic.Height * digm)
    End Function
    Public Function ___picZoom_A15Circle(ByVal pic As Image) As Image
        Dim digm As Double = JPG_HEIGHT / pic.Height
        Return New Bitmap(pic, pic.Width * digm, pic.Height * digm)
    End Function

    Public Function ___picScaleZoom(ByVal pic As Image, ByVal iWidth As Integer, ByVal iHeight As Integer) As Image
        Dim digw As Double = iWidth / pic.Width
        Dim digh As Double = iHeight / pic.Height
        Dim dig As Double
        ' Takes the smaller factor so the result fits inside both limits. A 400x200 image scaled
        ' into 100x100 uses 0.25 and gives 100x50.
        If digw < digh Then dig = digw Else dig = digh

        Return New Bitmap(pic, pic.Width * dig, pic.Height * dig)
    End Function


End Module
