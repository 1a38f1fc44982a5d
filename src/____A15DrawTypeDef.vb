''' <summary>
''' Holds the shared state of the A15 screen: picture-box and menu-item arrays, colors, enums and
''' layout constants that other modules read and fill. Each array is declared with an upper bound,
''' so it has one slot more than the number shown. The enums name positions in those arrays; for
''' example EnumFunBtn_A15.AFR is 4, the index __A15_tspAddSub_AFR_Place uses on A15_FunBtn.
''' Declaring the arrays creates no controls, so every slot is Nothing until assigned.
''' </summary>
Module ____A15DrawTypeDef
    '部件，全局
    Public __picCode_A15 As PictureBox

    Public A15_Help_TALDAREN As ContextMenuStrip
    Public A15_More_TALDAREN As ContextMenuStrip
    '上面创建的菜单

    '回调窗的操作
    Public A15_MoreTest_Inj As ToolStripMenuItem
    Public A15_MoreDat_Reset As ToolStripMenuItem
    Public A15_SwCom As ToolStripComboBox

    ''' <summary>
    ''' The upper bound 11 gives slots 0 to 11, one more than the eleven Enum_Menu_A15 members.
    ''' </summary>
    Public __picMenu_A15(11) As PictureBox
    Public picTop As Integer = 0

    Public CircleLength As Integer

    ''' <summary>
    ''' The bound 6 gives seven slots for the six EnumCircleA15 gauges, and A15_Circle has the same
    ''' bound.
    ''' </summary>
    Public A15_CircleBack(6) As PictureBox
    Public A15_Circle(6) As PictureBox
    ''' <summary>
    ''' Thirteen slots indexed by EnumFunBtn_A15, whose twelve members run 0 to 11. Slots 0 and 4
    ''' anchor the tool strips placed above the buttons.
    ''' </summary>
    Public A15_FunBtn(12) As PictureBox
    ''' <summary>
    ''' __A15_Number_Show touches only indices 0 to 3, which are the four EnumNumberA15 values.
    ''' </summary>
    Public A15_Number(4) As PictureBox
    Public A15_Help_tsmi(4) As ToolStripMenuItem
    Public A15_More_tsmi(5) As ToolStripMenuItem

    Public A15_More_AFR(2) As ToolStripMenuItem
    Public A15_More_Copy(5) As ToolStripMenuItem

    Public A15_SquareBack(3) As PictureBox
    Public A15_Square(3) As PictureBox
    Public A15_SquareRt(3) As PictureBox

    Public A15_HeadersBackcolor As Color = Color.FromArgb(81, 81, 81)
    Public A15_HeadersForeColor As Color = Color.White
    Public A15_Backcolor As Color = Color.FromArgb(35, 35, 35)

    Public Enum Enum_Menu_A15
        More  '更多
        Open '正式
        Save '正式
        SaveAs '不处理
        Download '正式
        Upload '正式
        DownloadAll '测试  
        UploadAll '测试 
        Reset  '不处理
        Uart  '正式
        Help '不处理
    End Enum
    Public Enum EnumCircleA15
        RPM
        TPS

        AFR
        IAT
        MAP
        IGN
    End Enum
    ''' <summary>
    ''' These are the start and end values of each gauge's sweep, as Single. RPM and TPS span 238
    ''' (from -80 to 158), AFR, IAT and MAP span 228, and IGN spans 230.
    ''' </summary>
    Public Const AngRpmMinA15 As Single = -80
    Public Const AngRpmMaxA15 As Single = 158

    Public Const AngTpsMinA15 As Single = -80
    Public Const AngTpsMaxA15 As Single = 158

    Public Const AngAfrMinA15 As Single = -75
    Public Const AngAfrMaxA15 As Single = 153
    Public Const AngIatMinA15 As Single = -75
    Public Const AngIatMaxA15 As Single = 153
    Public Const AngMapMinA15 As Single = -75
    Public Const AngMapMaxA15 As Single = 153
    Public Const AngIgnMinA15 As Single = -75
    Public Const AngIgnMaxA15 As Single = 155

    Public Enum Enum_Square_A15 '正方形
        ECT
        INJ
        BT
    End Enum

    Public Enum EnumFunBtn_A15
        INJ_VE
        INJ_ANGLE
        IGN_ANGLE
        IGN_TIME
        AFR
        ECT_INJ
        ECT_IGN
        MAP_INJ
        IDLE
        Options
        Parmeter
        Info
    End Enum

    Public Enum EnumNumberA15
        No1
        No2
        No3
        No4
    End Enum

    Public Enum EnumHelp_A15
        Login  '登陆
        Software_manual  '软件说明书
        Typical_software_operation '经典约操作示意图
        About  '关于
    End Enum

    Public Enum EnumTALDAREN_More_A15
        Data '数据
        Serial_Port '串口
        Copy_Current_Data_To '复制当前数到
        Test_Injector '测试喷油 
        Air_Fuel_Ratio '空燃比
    End Enum

    Public Enum EnumTALDAREN_Copy_A15
        NoT_1
        NoT_2
        NoT_3
        NoT_4
        All
    End Enum

    Public Enum EnumTALDAREN_AFR_A15
        Air9Fuel_Ratio_Injection_Regulation
        Record_Air9Fuel_Ratio
    End Enum

    ''' <summary>
    ''' A constant with no As clause takes the type of its literal, so these are Double.
    ''' </summary>
    Public Const CircleFirstHeightA15 = 0.794
    Public Const CircleFirstHeightTopA15 = 0.73
    Public Const CircleFirstHeightDownA15 = 0.825

    ''' <summary>
    ''' The lower and upper limits, 0.22 and 0.982, are Double for the same reason.
    ''' </summary>
    Public Const A15_MinSquare = 0.22
    Public Const A15_MaxSquare = 0.982
End Module
