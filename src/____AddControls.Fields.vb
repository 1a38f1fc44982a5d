Partial Module ____AddControls
    ''' <summary>
    ''' Each module field is one shared reference for the whole program and holds Nothing until
    ''' assigned, so using it earlier throws NullReferenceException.
    ''' </summary>
    Public GrpAutoShift As GroupBox
    Public Dgv_One_Spare As DataGridView
    Public Dgv_Spare_Built_in As DataGridView
    Public Grp_Four_Spare As GroupBox
    Public Grp_One_Spare As GroupBox
    Public Grp_Spare_Built_in As GroupBox
    ''' <summary>
    ''' Arrays declared with (4) have five slots, indices 0 to 4. Any index outside that range
    ''' throws.
    ''' </summary>
    Public AutoShift_ChkIgn(4) As CheckBox
    ''' <summary>
    ''' Creating these arrays makes no controls: all five slots start as Nothing and each must be
    ''' filled before use.
    ''' </summary>
    Public AutoShift_ChkInj(4) As CheckBox
    Public Dgv_AutoShift(4) As DataGridView
    Public Dgv_Four_Spare(4) As DataGridView
    Public GrpFourConfig(4) As GroupBox
    Public rdoLimitInj(4) As RadioButton
    Public rdoLimitIgn(4) As RadioButton
    Public chk_1Spare(4) As CheckBox
    Public chk_2Spare(4) As CheckBox
    Public chk_3Spare(4) As CheckBox
    Public chk_4Spare(4) As CheckBox
    Public lbl_Spare(4) As Label
    ''' <summary>
    ''' Unlike the arrays above, each of these labels is a single shared reference.
    ''' </summary>
    Public A15_lbl_vAFR As Label
    Public A15_lbl_vEct As Label
    Public A15_lbl_vIat As Label
    Public A15_lbl_vMap As Label
    Public A15_lbl_AutoClutch As Label
    Public A15_lbl_Back As Label
End Module
