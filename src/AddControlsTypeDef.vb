' Describes generated-control layouts. AddControls__ bundles a column count, a row count, a
' foreground style and a placement pattern, each drawn from an enum whose members are aliases
' sharing a few values. FrontColor__ and Element_Course__ take their values from stMain and
' Element_Course, so a plain cast turns an alias into its style or pattern.
Option Explicit On

Module AddControlsTypeDef
    Public Structure AddControls__
        Dim ColumnCount As ColumnCount__
        Dim RowCount As RowCount__
        Dim ForeColor As FrontColor__
        Dim EnCourse As Element_Course__
    End Structure
    ''' <summary>
    ''' Members share values: Gap and GrpLable are both 1, and Single, DoubleRight, DoubleLeft and
    ''' DoubleEmpty are all 2, so ToString cannot tell aliases apart.
    ''' </summary>
    Public Enum ColumnCount__
        Gap = 1
        GrpLable = 1
        [Single] = 2
        DoubleRight = 2
        DoubleLeft = 2
        DoubleEmpty = 2
        ForAutoShift = 5
    End Enum
    Public Enum RowCount__
        OnlyButton = 1
        SingDgvLbl = 1
        DoubleDgv = 1
        AutoShift = 5
    End Enum
    ''' <summary>
    ''' Each member is a renamed stMain value; for example stMain_OnlyButton equals stMain.Black
    ''' (2), and CType to stMain recovers it.
    ''' </summary>
    Public Enum FrontColor__
        stMain_OnlyLabel = stMain.Lbl_label
        stMain_outScheck = stMain.Lbl_outScheck
        stMain_OnlyButton = stMain.Black
        stMain_GreenOnOf = stMain.ForeGreenText
        stMain_Label_out = stMain.ForeBlueText
    End Enum
    ''' <summary>
    ''' Element_Course_For_ImpTpsOption shares TopDgvLblRight with the Single and Double entries,
    ''' and Dgv_ImpTpsOption and Dgv_ImpRpmOption both equal UpDgv, so comparisons test the pattern,
    ''' not the member.
    ''' </summary>
    Public Enum Element_Course__
        _____Single___TopDW = Element_Course.TopDW
        DoubleDgv_____TopDW = Element_Course.TopDW
        _____Single_Right___DW = Element_Course.DW_Right
        _____Single_____Right_DW = Element_Course.DW_Right
        DoubleDgv_____Right_DW = Element_Course.DW_Right
        Element_Course_Single_TopDgvLblRight = Element_Course.TopDgvLblRight
        Element_Course_Double_TopDgvLblRight = Element_Course.TopDgvLblRight
        Element_Course_DoubleLeftRight = Element_Course.DoubleLeftRight
        Element_Course_For_ImpTpsOption = Element_Course.TopDgvLblRight
        Dgv_ImpTpsOption = Element_Course.UpDgv
        Dgv_ImpRpmOption = Element_Course.UpDgv
    End Enum
    ''' <summary>
    ''' Foreground styles of the generated controls.
    ''' </summary>
    Public Enum stMain
        Lbl_label
        Lbl_outScheck
        Black
        ForeGreenText
        ForeBlueText
    End Enum
    ''' <summary>
    ''' Placement patterns of the generated grids and labels.
    ''' </summary>
    Public Enum Element_Course
        TopDW
        DW_Right
        TopDgvLblRight
        DoubleLeftRight
        UpDgv
    End Enum
    Public menu As AddControls__
    ''' <summary>
    ''' Bound 4 gives five slots, indexes 0 to 4, each Nothing until assigned.
    ''' </summary>
    Public ImpInjTime(4) As ToolStripMenuItem
    Public ImpInjAngle(4) As ToolStripMenuItem
    Public ImpIgnTime(4) As ToolStripMenuItem
    Public ImpIgnAngle(4) As ToolStripMenuItem
    Public ImpAfr(4) As ToolStripMenuItem
    Public ImpAutoShift(4) As ToolStripMenuItem
    Public ImpIdleLimit(4) As ToolStripMenuItem
    ''' <summary>
    ''' Only this item is created here; the other single items stay Nothing until assigned.
    ''' </summary>
    Public ImpInjAngle5 As New ToolStripMenuItem
    Public ImpTpsOption As ToolStripMenuItem
    Public ImpRpmOption As ToolStripMenuItem
    Public ImpChg As ToolStripMenuItem
    Public ImpEctMotor As ToolStripMenuItem
    Public ImpEctStar As ToolStripMenuItem
    Public ImpEctInj As ToolStripMenuItem
    Public ImpEctIgn As ToolStripMenuItem
    Public ImpMapInj As ToolStripMenuItem
    Public ImpOption As ToolStripMenuItem
    Public ImpMapMotor As ToolStripMenuItem
    Public ImpIatInj As ToolStripMenuItem
    Public ImpExAdj As ToolStripMenuItem
    Public ImpV_Afr As ToolStripMenuItem
    Public ImpV_Ect As ToolStripMenuItem
    Public ImpV_Iat As ToolStripMenuItem
    Public ImpV_Map As ToolStripMenuItem
    Public ImpOne1Spare As ToolStripMenuItem

End Module
