<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
        Dim ToolStripComboBox2 As System.Windows.Forms.ToolStripComboBox
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripComboBox3 = New System.Windows.Forms.ToolStripComboBox()
        Me.Dgv_Oil_Time1 = New System.Windows.Forms.DataGridView()
        Me.StuState = New System.Windows.Forms.StatusStrip()
        Me.tspLblUart = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.MenuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSaveAS = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuImp = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuData = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuRdCur = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuWrCur = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuReadAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuWrAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuF1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuF2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuF3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuF4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuF5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuF6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuI = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuDownloadsData = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCom = New System.Windows.Forms.ToolStripMenuItem()
        Me.SwCom = New System.Windows.Forms.ToolStripComboBox()
        Me.menuStudyTPS = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuCopyTo = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuCopyTo1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuCopyTo2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuCopyTo3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuCopyTo4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuCopyToAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuFirstAutoEight = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuTestInj = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuAFR = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuShowAFR = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuShowAfrPoor = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLoginExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuClolorSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChangePassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuReckonPassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuHelpFile1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuHelpFile2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuOpenParameter = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuLng = New System.Windows.Forms.ToolStripComboBox()
        Me.tspMain = New System.Windows.Forms.ToolStrip()
        Me.tspBtnOpen = New System.Windows.Forms.ToolStripButton()
        Me.tspBtnSave = New System.Windows.Forms.ToolStripButton()
        Me.tspBtnSaveAS = New System.Windows.Forms.ToolStripButton()
        Me.tspBtnRead = New System.Windows.Forms.ToolStripButton()
        Me.tspBtnSend = New System.Windows.Forms.ToolStripButton()
        Me.tspBtnReadAll = New System.Windows.Forms.ToolStripButton()
        Me.tspBtnSendAll = New System.Windows.Forms.ToolStripButton()
        Me.tspBtnReset = New System.Windows.Forms.ToolStripButton()
        Me.tspBtnOpenClose = New System.Windows.Forms.ToolStripButton()
        Me.tspBtnCoad = New System.Windows.Forms.ToolStripButton()
        Me.odlg = New System.Windows.Forms.OpenFileDialog()
        Me.tmrRxCom = New System.Windows.Forms.Timer(Me.components)
        Me.Dgv_Oil_Angle1 = New System.Windows.Forms.DataGridView()
        Me.Dgv_Ign_Angle1 = New System.Windows.Forms.DataGridView()
        Me.Dgv_Ign_Time1 = New System.Windows.Forms.DataGridView()
        Me.Dgv_AFR_Dat1 = New System.Windows.Forms.DataGridView()
        Me.Dgv_ECT_INJ = New System.Windows.Forms.DataGridView()
        Me.Dgv_Ect_Motor = New System.Windows.Forms.DataGridView()
        Me.ESP = New System.IO.Ports.SerialPort(Me.components)
        Me.Dgv_ECT_IGN = New System.Windows.Forms.DataGridView()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.tspFunction = New System.Windows.Forms.ToolStrip()
        Me.tspBtnOilTime1 = New System.Windows.Forms.ToolStripLabel()
        Me.tspBtnOilAngle2 = New System.Windows.Forms.ToolStripLabel()
        Me.tspBtnIgnAngle3 = New System.Windows.Forms.ToolStripLabel()
        Me.tspBtnIgnTime4 = New System.Windows.Forms.ToolStripLabel()
        Me.tspBtnAFR5 = New System.Windows.Forms.ToolStripLabel()
        Me.tspBtnCompEctInj7 = New System.Windows.Forms.ToolStripLabel()
        Me.tspBtnCompEctIgn8 = New System.Windows.Forms.ToolStripLabel()
        Me.tspBtnCompMap9 = New System.Windows.Forms.ToolStripLabel()
        Me.tspBtnIdleLimit6 = New System.Windows.Forms.ToolStripLabel()
        Me.tspBtnOptionA = New System.Windows.Forms.ToolStripLabel()
        Me.tspBtnParameterA = New System.Windows.Forms.ToolStripLabel()
        Me.tspBtnInfoA = New System.Windows.Forms.ToolStripLabel()
        Me.Dgv_MAP_INJ = New System.Windows.Forms.DataGridView()
        Me.Dgv_Option = New System.Windows.Forms.DataGridView()
        Me.Dgv_vAFR = New System.Windows.Forms.DataGridView()
        Me.GrpInfo = New System.Windows.Forms.GroupBox()
        Me.GrpSoftSettings = New System.Windows.Forms.GroupBox()
        Me.Chk_TrueFalse = New System.Windows.Forms.CheckBox()
        Me.Chk_Color = New System.Windows.Forms.CheckBox()
        Me.ChkA_FVoltage = New System.Windows.Forms.CheckBox()
        Me.ChkTpsVoltage = New System.Windows.Forms.CheckBox()
        Me.ChkMapVoltage = New System.Windows.Forms.CheckBox()
        Me.ChkGwVoltage = New System.Windows.Forms.CheckBox()
        Me.GrpSetup = New System.Windows.Forms.GroupBox()
        Me.chkSpare = New System.Windows.Forms.CheckBox()
        Me.ChkMaxPower = New System.Windows.Forms.CheckBox()
        Me.ChkPassword = New System.Windows.Forms.CheckBox()
        Me.ChkNoMap = New System.Windows.Forms.CheckBox()
        Me.ChkOnlyAngle = New System.Windows.Forms.CheckBox()
        Me.sdlgAs = New System.Windows.Forms.SaveFileDialog()
        Me.lblVer = New System.Windows.Forms.Label()
        Me.sdlg = New System.Windows.Forms.SaveFileDialog()
        Me.tspNumber = New System.Windows.Forms.ToolStrip()
        Me.TspNo1 = New System.Windows.Forms.ToolStripLabel()
        Me.TspNo2 = New System.Windows.Forms.ToolStripLabel()
        Me.TspNo3 = New System.Windows.Forms.ToolStripLabel()
        Me.TspNo4 = New System.Windows.Forms.ToolStripLabel()
        Me.Dgv_Oil_Time2 = New System.Windows.Forms.DataGridView()
        Me.Dgv_Oil_Time3 = New System.Windows.Forms.DataGridView()
        Me.Dgv_Oil_Time4 = New System.Windows.Forms.DataGridView()
        Me.Dgv_Oil_Angle2 = New System.Windows.Forms.DataGridView()
        Me.Dgv_Oil_Angle3 = New System.Windows.Forms.DataGridView()
        Me.Dgv_Oil_Angle4 = New System.Windows.Forms.DataGridView()
        Me.Dgv_Ign_Angle2 = New System.Windows.Forms.DataGridView()
        Me.Dgv_Ign_Angle3 = New System.Windows.Forms.DataGridView()
        Me.Dgv_Ign_Angle4 = New System.Windows.Forms.DataGridView()
        Me.Dgv_Ign_Time2 = New System.Windows.Forms.DataGridView()
        Me.Dgv_Ign_Time3 = New System.Windows.Forms.DataGridView()
        Me.Dgv_Ign_Time4 = New System.Windows.Forms.DataGridView()
        Me.Dgv_AFR_Dat2 = New System.Windows.Forms.DataGridView()
        Me.Dgv_AFR_Dat3 = New System.Windows.Forms.DataGridView()
        Me.Dgv_AFR_Dat4 = New System.Windows.Forms.DataGridView()
        Me.Dgv_Idle_Limit1 = New System.Windows.Forms.DataGridView()
        Me.Dgv_Idle_Limit2 = New System.Windows.Forms.DataGridView()
        Me.Dgv_Idle_Limit3 = New System.Windows.Forms.DataGridView()
        Me.Dgv_Idle_Limit4 = New System.Windows.Forms.DataGridView()
        Me.Dgv_Map_Motor = New System.Windows.Forms.DataGridView()
        Me.Dgv_No = New System.Windows.Forms.DataGridView()
        Me.Dgv_vECT = New System.Windows.Forms.DataGridView()
        Me.Dgv_vIAT = New System.Windows.Forms.DataGridView()
        Me.Dgv_vMAP = New System.Windows.Forms.DataGridView()
        Me.tspAddSub = New System.Windows.Forms.ToolStrip()
        Me.tspSub = New System.Windows.Forms.ToolStripButton()
        Me.txtInput = New System.Windows.Forms.ToolStripTextBox()
        Me.tspAdd = New System.Windows.Forms.ToolStripButton()
        Me.cboUnit = New System.Windows.Forms.ToolStripComboBox()
        Me.lbl_Open_vFan = New System.Windows.Forms.Label()
        Me.Dgv_EX_ADJ = New System.Windows.Forms.DataGridView()
        Me.lblLng = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.chkExAdjTPS = New System.Windows.Forms.CheckBox()
        Me.chkExAdjRPM = New System.Windows.Forms.CheckBox()
        Me.lblEcuGuest = New System.Windows.Forms.Label()
        Me.tspAFR_Tab = New System.Windows.Forms.ToolStrip()
        Me.tspBtnAfrNo = New System.Windows.Forms.ToolStripButton()
        Me.tspBtnAfrYes = New System.Windows.Forms.ToolStripButton()
        Me.tmrTx100ms = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GrpAFR_Setup = New System.Windows.Forms.GroupBox()
        Me.picOpenCloseAFR = New System.Windows.Forms.PictureBox()
        Me.lblAfrControl = New System.Windows.Forms.Label()
        Me.rdoEx = New System.Windows.Forms.RadioButton()
        Me.rdoOG = New System.Windows.Forms.RadioButton()
        Me.GrpExAdj = New System.Windows.Forms.GroupBox()
        Me.GrpEctMotor = New System.Windows.Forms.GroupBox()
        Me.GrpMapMotor = New System.Windows.Forms.GroupBox()
        Me.GrpIatInj = New System.Windows.Forms.GroupBox()
        Me.Dgv_IAT_INJ = New System.Windows.Forms.DataGridView()
        Me.GrpVEct = New System.Windows.Forms.GroupBox()
        Me.GrpVIat = New System.Windows.Forms.GroupBox()
        Me.GrpVMap = New System.Windows.Forms.GroupBox()
        Me.GrpIdleLimit = New System.Windows.Forms.GroupBox()
        Me.GrpOtherOptions = New System.Windows.Forms.GroupBox()
        Me.GrpStrtAdd = New System.Windows.Forms.GroupBox()
        Me.Dgv_EctStrt_Add = New System.Windows.Forms.DataGridView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GrpTpsOption = New System.Windows.Forms.GroupBox()
        Me.Dgv_Tps_Option = New System.Windows.Forms.DataGridView()
        Me.GrpRpmOption = New System.Windows.Forms.GroupBox()
        Me.Dgv_Rpm_Option = New System.Windows.Forms.DataGridView()
        Me.picSecond = New System.Windows.Forms.PictureBox()
        Me.picFirst = New System.Windows.Forms.PictureBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.GrpChg = New System.Windows.Forms.GroupBox()
        Me.Dgv_Chg = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripTextBox2 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripComboBox1 = New System.Windows.Forms.ToolStripComboBox()
        Me.GrpVAFR = New System.Windows.Forms.GroupBox()
        Me.lblFontTest = New System.Windows.Forms.Label()
        ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        ToolStripComboBox2 = New System.Windows.Forms.ToolStripComboBox()
        CType(Me.Dgv_Oil_Time1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StuState.SuspendLayout()
        Me.MenuStrip.SuspendLayout()
        Me.tspMain.SuspendLayout()
        CType(Me.Dgv_Oil_Angle1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Ign_Angle1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Ign_Time1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_AFR_Dat1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_ECT_INJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Ect_Motor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_ECT_IGN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tspFunction.SuspendLayout()
        CType(Me.Dgv_MAP_INJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Option, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_vAFR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpSoftSettings.SuspendLayout()
        Me.GrpSetup.SuspendLayout()
        Me.tspNumber.SuspendLayout()
        CType(Me.Dgv_Oil_Time2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Oil_Time3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Oil_Time4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Oil_Angle2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Oil_Angle3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Oil_Angle4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Ign_Angle2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Ign_Angle3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Ign_Angle4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Ign_Time2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Ign_Time3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Ign_Time4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_AFR_Dat2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_AFR_Dat3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_AFR_Dat4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Idle_Limit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Idle_Limit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Idle_Limit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Idle_Limit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_Map_Motor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_No, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_vECT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_vIAT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv_vMAP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tspAddSub.SuspendLayout()
        CType(Me.Dgv_EX_ADJ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tspAFR_Tab.SuspendLayout()
        Me.GrpAFR_Setup.SuspendLayout()
        CType(Me.picOpenCloseAFR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpExAdj.SuspendLayout()
        Me.GrpEctMotor.SuspendLayout()
        Me.GrpMapMotor.SuspendLayout()
        Me.GrpIatInj.SuspendLayout()
        CType(Me.Dgv_IAT_INJ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpVEct.SuspendLayout()
        Me.GrpVIat.SuspendLayout()
        Me.GrpVMap.SuspendLayout()
        Me.GrpIdleLimit.SuspendLayout()
        Me.GrpOtherOptions.SuspendLayout()
        Me.GrpStrtAdd.SuspendLayout()
        CType(Me.Dgv_EctStrt_Add, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpTpsOption.SuspendLayout()
        CType(Me.Dgv_Tps_Option, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpRpmOption.SuspendLayout()
        CType(Me.Dgv_Rpm_Option, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSecond, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFirst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpChg.SuspendLayout()
        CType(Me.Dgv_Chg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GrpVAFR.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripMenuItem1
        '
        ToolStripMenuItem1.AutoSize = False
        ToolStripMenuItem1.BackColor = System.Drawing.SystemColors.ActiveCaption
        ToolStripMenuItem1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        ToolStripMenuItem1.Checked = True
        ToolStripMenuItem1.CheckState = System.Windows.Forms.CheckState.Checked
        ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {ToolStripComboBox2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem5, Me.ToolStripSeparator1, Me.ToolStripComboBox3})
        ToolStripMenuItem1.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        ToolStripMenuItem1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        ToolStripMenuItem1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        ToolStripMenuItem1.MergeAction = System.Windows.Forms.MergeAction.Insert
        ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        ToolStripMenuItem1.ShowShortcutKeys = False
        ToolStripMenuItem1.Size = New System.Drawing.Size(299, 38)
        ToolStripMenuItem1.Text = "ToolStripMenuItem1"
        '
        'ToolStripComboBox2
        '
        ToolStripComboBox2.AccessibleRole = System.Windows.Forms.AccessibleRole.Grip
        ToolStripComboBox2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        ToolStripComboBox2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllUrl
        ToolStripComboBox2.AutoSize = False
        ToolStripComboBox2.CausesValidation = False
        ToolStripComboBox2.Enabled = False
        ToolStripComboBox2.IntegralHeight = False
        ToolStripComboBox2.Name = "ToolStripComboBox2"
        ToolStripComboBox2.Size = New System.Drawing.Size(121, 39)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(383, 44)
        Me.ToolStripMenuItem3.Text = "ToolStripMenuItem3"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(383, 44)
        Me.ToolStripMenuItem5.Text = "222"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(380, 6)
        '
        'ToolStripComboBox3
        '
        Me.ToolStripComboBox3.Name = "ToolStripComboBox3"
        Me.ToolStripComboBox3.Size = New System.Drawing.Size(121, 39)
        '
        'Dgv_Oil_Time1
        '
        Me.Dgv_Oil_Time1.AllowUserToAddRows = False
        Me.Dgv_Oil_Time1.AllowUserToDeleteRows = False
        Me.Dgv_Oil_Time1.AllowUserToResizeColumns = False
        Me.Dgv_Oil_Time1.AllowUserToResizeRows = False
        Me.Dgv_Oil_Time1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Oil_Time1.Location = New System.Drawing.Point(136, 437)
        Me.Dgv_Oil_Time1.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_Oil_Time1.Name = "Dgv_Oil_Time1"
        Me.Dgv_Oil_Time1.RowHeadersWidth = 82
        Me.Dgv_Oil_Time1.RowTemplate.Height = 23
        Me.Dgv_Oil_Time1.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_Oil_Time1.TabIndex = 0
        Me.Dgv_Oil_Time1.TabStop = False
        '
        'StuState
        '
        Me.StuState.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StuState.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspLblUart})
        Me.StuState.Location = New System.Drawing.Point(0, 1119)
        Me.StuState.Name = "StuState"
        Me.StuState.Padding = New System.Windows.Forms.Padding(2, 0, 16, 0)
        Me.StuState.Size = New System.Drawing.Size(2728, 41)
        Me.StuState.TabIndex = 1
        Me.StuState.Text = "StatusStrip1ddd"
        '
        'tspLblUart
        '
        Me.tspLblUart.Name = "tspLblUart"
        Me.tspLblUart.Size = New System.Drawing.Size(262, 31)
        Me.tspLblUart.Text = "ToolStripStatusLabel1"
        '
        'MenuStrip
        '
        Me.MenuStrip.BackColor = System.Drawing.Color.Transparent
        Me.MenuStrip.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MenuStrip.GripMargin = New System.Windows.Forms.Padding(2, 2, 0, 2)
        Me.MenuStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFile, Me.MenuData, Me.MenuCom, Me.menuStudyTPS, Me.menuCopyTo, Me.menuTestInj, Me.menuAFR, Me.menuHelp, Me.menuLng})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.MenuStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.MenuStrip.Size = New System.Drawing.Size(2728, 48)
        Me.MenuStrip.TabIndex = 2
        Me.MenuStrip.Text = "MenuStrip1"
        '
        'MenuFile
        '
        Me.MenuFile.BackColor = System.Drawing.Color.Transparent
        Me.MenuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuOpen, Me.menuSave, Me.menuSaveAS, Me.menuImp})
        Me.MenuFile.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MenuFile.ImageTransparentColor = System.Drawing.Color.Maroon
        Me.MenuFile.Name = "MenuFile"
        Me.MenuFile.Size = New System.Drawing.Size(73, 44)
        Me.MenuFile.Text = "File"
        '
        'menuOpen
        '
        Me.menuOpen.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.menuOpen.Name = "menuOpen"
        Me.menuOpen.Size = New System.Drawing.Size(243, 44)
        Me.menuOpen.Text = "Open"
        '
        'menuSave
        '
        Me.menuSave.Name = "menuSave"
        Me.menuSave.Size = New System.Drawing.Size(243, 44)
        Me.menuSave.Text = "Save"
        '
        'menuSaveAS
        '
        Me.menuSaveAS.Name = "menuSaveAS"
        Me.menuSaveAS.Size = New System.Drawing.Size(243, 44)
        Me.menuSaveAS.Text = "Save AS"
        '
        'menuImp
        '
        Me.menuImp.Name = "menuImp"
        Me.menuImp.Size = New System.Drawing.Size(243, 44)
        Me.menuImp.Text = "导入数据"
        '
        'MenuData
        '
        Me.MenuData.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuRdCur, Me.menuWrCur, Me.menuReadAll, Me.menuWrAll, Me.menuReset, Me.menuF1, Me.menuF2, Me.menuF3, Me.menuF4, Me.menuF5, Me.menuF6, Me.menuI, Me.menuDownloadsData})
        Me.MenuData.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MenuData.Name = "MenuData"
        Me.MenuData.Size = New System.Drawing.Size(87, 44)
        Me.MenuData.Text = "Data"
        '
        'menuRdCur
        '
        Me.menuRdCur.Name = "menuRdCur"
        Me.menuRdCur.ShortcutKeyDisplayString = "Ctrl + E"
        Me.menuRdCur.Size = New System.Drawing.Size(393, 44)
        Me.menuRdCur.Text = "读取当前数据"
        '
        'menuWrCur
        '
        Me.menuWrCur.Name = "menuWrCur"
        Me.menuWrCur.ShortcutKeyDisplayString = "Enter"
        Me.menuWrCur.Size = New System.Drawing.Size(393, 44)
        Me.menuWrCur.Text = "发送当前数据"
        '
        'menuReadAll
        '
        Me.menuReadAll.Name = "menuReadAll"
        Me.menuReadAll.ShortcutKeyDisplayString = "Ctrl + R"
        Me.menuReadAll.Size = New System.Drawing.Size(393, 44)
        Me.menuReadAll.Text = "读取全部数据"
        '
        'menuWrAll
        '
        Me.menuWrAll.Name = "menuWrAll"
        Me.menuWrAll.ShortcutKeyDisplayString = "Ctrl + T"
        Me.menuWrAll.Size = New System.Drawing.Size(393, 44)
        Me.menuWrAll.Text = "发送所有数据"
        '
        'menuReset
        '
        Me.menuReset.Name = "menuReset"
        Me.menuReset.Size = New System.Drawing.Size(393, 44)
        Me.menuReset.Text = "恢复出厂数据"
        '
        'menuF1
        '
        Me.menuF1.Name = "menuF1"
        Me.menuF1.ShortcutKeyDisplayString = "F1/A"
        Me.menuF1.Size = New System.Drawing.Size(393, 44)
        Me.menuF1.Text = "加1"
        '
        'menuF2
        '
        Me.menuF2.Name = "menuF2"
        Me.menuF2.ShortcutKeyDisplayString = "F2/Z"
        Me.menuF2.Size = New System.Drawing.Size(393, 44)
        Me.menuF2.Text = "减1"
        '
        'menuF3
        '
        Me.menuF3.Name = "menuF3"
        Me.menuF3.ShortcutKeyDisplayString = "F3/S"
        Me.menuF3.Size = New System.Drawing.Size(393, 44)
        Me.menuF3.Text = "加0.1"
        '
        'menuF4
        '
        Me.menuF4.Name = "menuF4"
        Me.menuF4.ShortcutKeyDisplayString = "F4/X"
        Me.menuF4.Size = New System.Drawing.Size(393, 44)
        Me.menuF4.Text = "减0.1"
        '
        'menuF5
        '
        Me.menuF5.Name = "menuF5"
        Me.menuF5.ShortcutKeyDisplayString = "F5/D"
        Me.menuF5.Size = New System.Drawing.Size(393, 44)
        Me.menuF5.Text = "加0.01"
        '
        'menuF6
        '
        Me.menuF6.Name = "menuF6"
        Me.menuF6.ShortcutKeyDisplayString = "F6/C"
        Me.menuF6.Size = New System.Drawing.Size(393, 44)
        Me.menuF6.Text = "减0.01"
        '
        'menuI
        '
        Me.menuI.Name = "menuI"
        Me.menuI.ShortcutKeyDisplayString = "I"
        Me.menuI.Size = New System.Drawing.Size(393, 44)
        Me.menuI.Text = "自动平滑"
        '
        'menuDownloadsData
        '
        Me.menuDownloadsData.Font = New System.Drawing.Font("Microsoft YaHei UI", 10.5!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.menuDownloadsData.ForeColor = System.Drawing.Color.DodgerBlue
        Me.menuDownloadsData.Name = "menuDownloadsData"
        Me.menuDownloadsData.Size = New System.Drawing.Size(393, 44)
        Me.menuDownloadsData.Text = "下载数据"
        '
        'MenuCom
        '
        Me.MenuCom.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SwCom})
        Me.MenuCom.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MenuCom.Name = "MenuCom"
        Me.MenuCom.Size = New System.Drawing.Size(93, 44)
        Me.MenuCom.Text = "COM"
        '
        'SwCom
        '
        Me.SwCom.AutoSize = False
        Me.SwCom.Name = "SwCom"
        Me.SwCom.Size = New System.Drawing.Size(121, 39)
        '
        'menuStudyTPS
        '
        Me.menuStudyTPS.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.menuStudyTPS.Name = "menuStudyTPS"
        Me.menuStudyTPS.Size = New System.Drawing.Size(150, 44)
        Me.menuStudyTPS.Text = "Study TPS"
        '
        'menuCopyTo
        '
        Me.menuCopyTo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuCopyTo1, Me.menuCopyTo2, Me.menuCopyTo3, Me.menuCopyTo4, Me.menuCopyToAll, Me.menuFirstAutoEight})
        Me.menuCopyTo.Name = "menuCopyTo"
        Me.menuCopyTo.Size = New System.Drawing.Size(296, 44)
        Me.menuCopyTo.Text = "Current Data Copy to..."
        '
        'menuCopyTo1
        '
        Me.menuCopyTo1.Name = "menuCopyTo1"
        Me.menuCopyTo1.Size = New System.Drawing.Size(352, 44)
        Me.menuCopyTo1.Text = "No.1"
        '
        'menuCopyTo2
        '
        Me.menuCopyTo2.Name = "menuCopyTo2"
        Me.menuCopyTo2.Size = New System.Drawing.Size(352, 44)
        Me.menuCopyTo2.Text = "No.2"
        '
        'menuCopyTo3
        '
        Me.menuCopyTo3.Name = "menuCopyTo3"
        Me.menuCopyTo3.Size = New System.Drawing.Size(352, 44)
        Me.menuCopyTo3.Text = "No.3"
        '
        'menuCopyTo4
        '
        Me.menuCopyTo4.Name = "menuCopyTo4"
        Me.menuCopyTo4.Size = New System.Drawing.Size(352, 44)
        Me.menuCopyTo4.Text = "No.4"
        '
        'menuCopyToAll
        '
        Me.menuCopyToAll.Name = "menuCopyToAll"
        Me.menuCopyToAll.Size = New System.Drawing.Size(352, 44)
        Me.menuCopyToAll.Text = "All Angle"
        '
        'menuFirstAutoEight
        '
        Me.menuFirstAutoEight.Name = "menuFirstAutoEight"
        Me.menuFirstAutoEight.Size = New System.Drawing.Size(352, 44)
        Me.menuFirstAutoEight.Text = "First Reckon Eight"
        '
        'menuTestInj
        '
        Me.menuTestInj.Name = "menuTestInj"
        Me.menuTestInj.Size = New System.Drawing.Size(126, 44)
        Me.menuTestInj.Text = "Test INJ"
        '
        'menuAFR
        '
        Me.menuAFR.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuShowAFR, Me.menuShowAfrPoor})
        Me.menuAFR.Name = "menuAFR"
        Me.menuAFR.Size = New System.Drawing.Size(106, 44)
        Me.menuAFR.Text = "空燃比"
        '
        'menuShowAFR
        '
        Me.menuShowAFR.ForeColor = System.Drawing.Color.Black
        Me.menuShowAFR.Name = "menuShowAFR"
        Me.menuShowAFR.ShortcutKeyDisplayString = "F9/Q"
        Me.menuShowAFR.Size = New System.Drawing.Size(356, 44)
        Me.menuShowAFR.Text = "记录空燃比"
        '
        'menuShowAfrPoor
        '
        Me.menuShowAfrPoor.Name = "menuShowAfrPoor"
        Me.menuShowAfrPoor.ShortcutKeyDisplayString = "F10/W"
        Me.menuShowAfrPoor.Size = New System.Drawing.Size(356, 44)
        Me.menuShowAfrPoor.Text = "调节喷油量"
        '
        'menuHelp
        '
        Me.menuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLoginExit, Me.MnuClolorSetup, Me.mnuChangePassword, Me.menuReckonPassword, Me.menuHelpFile1, Me.menuHelpFile2, Me.menuAbout, Me.menuOpenParameter})
        Me.menuHelp.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.menuHelp.Name = "menuHelp"
        Me.menuHelp.Size = New System.Drawing.Size(88, 44)
        Me.menuHelp.Text = "Help"
        '
        'mnuLoginExit
        '
        Me.mnuLoginExit.Name = "mnuLoginExit"
        Me.mnuLoginExit.ShortcutKeyDisplayString = "F8"
        Me.mnuLoginExit.Size = New System.Drawing.Size(391, 44)
        Me.mnuLoginExit.Text = "登陆"
        '
        'MnuClolorSetup
        '
        Me.MnuClolorSetup.Name = "MnuClolorSetup"
        Me.MnuClolorSetup.Size = New System.Drawing.Size(391, 44)
        Me.MnuClolorSetup.Text = "颜色设置"
        '
        'mnuChangePassword
        '
        Me.mnuChangePassword.Name = "mnuChangePassword"
        Me.mnuChangePassword.ShortcutKeyDisplayString = "F7"
        Me.mnuChangePassword.Size = New System.Drawing.Size(391, 44)
        Me.mnuChangePassword.Text = "Change Password"
        '
        'menuReckonPassword
        '
        Me.menuReckonPassword.Name = "menuReckonPassword"
        Me.menuReckonPassword.Size = New System.Drawing.Size(391, 44)
        Me.menuReckonPassword.Text = "计算密码"
        Me.menuReckonPassword.Visible = False
        '
        'menuHelpFile1
        '
        Me.menuHelpFile1.Name = "menuHelpFile1"
        Me.menuHelpFile1.Size = New System.Drawing.Size(391, 44)
        Me.menuHelpFile1.Text = "使用说明书"
        '
        'menuHelpFile2
        '
        Me.menuHelpFile2.Name = "menuHelpFile2"
        Me.menuHelpFile2.Size = New System.Drawing.Size(391, 44)
        Me.menuHelpFile2.Text = "典型操作"
        '
        'menuAbout
        '
        Me.menuAbout.Name = "menuAbout"
        Me.menuAbout.Size = New System.Drawing.Size(391, 44)
        Me.menuAbout.Text = "软件信息"
        '
        'menuOpenParameter
        '
        Me.menuOpenParameter.Name = "menuOpenParameter"
        Me.menuOpenParameter.ShortcutKeyDisplayString = "Ctrl + L"
        Me.menuOpenParameter.Size = New System.Drawing.Size(391, 44)
        Me.menuOpenParameter.Text = "开启参数调整"
        Me.menuOpenParameter.Visible = False
        '
        'menuLng
        '
        Me.menuLng.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.menuLng.AutoSize = False
        Me.menuLng.Items.AddRange(New Object() {"English", "ViệtName", "เมืองไทย", "简体中文", "中文繁體", "Indonesia", "Malaysia", "Pilipinas"})
        Me.menuLng.Name = "menuLng"
        Me.menuLng.Size = New System.Drawing.Size(80, 39)
        '
        'tspMain
        '
        Me.tspMain.BackColor = System.Drawing.Color.Transparent
        Me.tspMain.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tspMain.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tspMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspBtnOpen, Me.tspBtnSave, Me.tspBtnSaveAS, Me.tspBtnRead, Me.tspBtnSend, Me.tspBtnReadAll, Me.tspBtnSendAll, Me.tspBtnReset, Me.tspBtnOpenClose, Me.tspBtnCoad})
        Me.tspMain.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.tspMain.Location = New System.Drawing.Point(0, 48)
        Me.tspMain.Name = "tspMain"
        Me.tspMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tspMain.Size = New System.Drawing.Size(2728, 46)
        Me.tspMain.TabIndex = 3
        Me.tspMain.Text = "ToolStrip1"
        '
        'tspBtnOpen
        '
        Me.tspBtnOpen.Image = Global.norteRen.My.Resources.Resources.OPEN
        Me.tspBtnOpen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspBtnOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBtnOpen.Name = "tspBtnOpen"
        Me.tspBtnOpen.Size = New System.Drawing.Size(121, 36)
        Me.tspBtnOpen.Text = " Open"
        '
        'tspBtnSave
        '
        Me.tspBtnSave.Image = Global.norteRen.My.Resources.Resources.Save
        Me.tspBtnSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspBtnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBtnSave.Name = "tspBtnSave"
        Me.tspBtnSave.Size = New System.Drawing.Size(104, 36)
        Me.tspBtnSave.Text = "Save"
        '
        'tspBtnSaveAS
        '
        Me.tspBtnSaveAS.Image = Global.norteRen.My.Resources.Resources.SaveAS
        Me.tspBtnSaveAS.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspBtnSaveAS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBtnSaveAS.Name = "tspBtnSaveAS"
        Me.tspBtnSaveAS.Size = New System.Drawing.Size(138, 36)
        Me.tspBtnSaveAS.Text = "Save-as"
        '
        'tspBtnRead
        '
        Me.tspBtnRead.Image = Global.norteRen.My.Resources.Resources.ReadCur
        Me.tspBtnRead.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspBtnRead.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBtnRead.Name = "tspBtnRead"
        Me.tspBtnRead.Size = New System.Drawing.Size(155, 36)
        Me.tspBtnRead.Text = "Read Cur"
        '
        'tspBtnSend
        '
        Me.tspBtnSend.Image = Global.norteRen.My.Resources.Resources.SendCur
        Me.tspBtnSend.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tspBtnSend.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspBtnSend.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBtnSend.Name = "tspBtnSend"
        Me.tspBtnSend.Size = New System.Drawing.Size(155, 36)
        Me.tspBtnSend.Text = "Send Cur"
        '
        'tspBtnReadAll
        '
        Me.tspBtnReadAll.Image = Global.norteRen.My.Resources.Resources.ReadAll
        Me.tspBtnReadAll.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspBtnReadAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBtnReadAll.Name = "tspBtnReadAll"
        Me.tspBtnReadAll.Size = New System.Drawing.Size(144, 36)
        Me.tspBtnReadAll.Text = "Read All"
        '
        'tspBtnSendAll
        '
        Me.tspBtnSendAll.Image = Global.norteRen.My.Resources.Resources.SendAll
        Me.tspBtnSendAll.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspBtnSendAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBtnSendAll.Name = "tspBtnSendAll"
        Me.tspBtnSendAll.Size = New System.Drawing.Size(144, 36)
        Me.tspBtnSendAll.Text = "Send All"
        '
        'tspBtnReset
        '
        Me.tspBtnReset.Image = Global.norteRen.My.Resources.Resources.reset
        Me.tspBtnReset.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspBtnReset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBtnReset.Name = "tspBtnReset"
        Me.tspBtnReset.Size = New System.Drawing.Size(114, 36)
        Me.tspBtnReset.Text = "Reset"
        '
        'tspBtnOpenClose
        '
        Me.tspBtnOpenClose.Image = Global.norteRen.My.Resources.Resources.COM_ON
        Me.tspBtnOpenClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspBtnOpenClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBtnOpenClose.Name = "tspBtnOpenClose"
        Me.tspBtnOpenClose.Size = New System.Drawing.Size(135, 36)
        Me.tspBtnOpenClose.Text = "ECU"
        '
        'tspBtnCoad
        '
        Me.tspBtnCoad.Image = Global.norteRen.My.Resources.Resources.textcsrc
        Me.tspBtnCoad.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspBtnCoad.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBtnCoad.Name = "tspBtnCoad"
        Me.tspBtnCoad.Size = New System.Drawing.Size(102, 40)
        Me.tspBtnCoad.Text = "代码"
        '
        'odlg
        '
        '
        'tmrRxCom
        '
        Me.tmrRxCom.Enabled = True
        Me.tmrRxCom.Interval = 10
        '
        'Dgv_Oil_Angle1
        '
        Me.Dgv_Oil_Angle1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Oil_Angle1.Location = New System.Drawing.Point(136, 471)
        Me.Dgv_Oil_Angle1.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_Oil_Angle1.Name = "Dgv_Oil_Angle1"
        Me.Dgv_Oil_Angle1.RowHeadersWidth = 82
        Me.Dgv_Oil_Angle1.RowTemplate.Height = 23
        Me.Dgv_Oil_Angle1.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_Oil_Angle1.TabIndex = 21
        '
        'Dgv_Ign_Angle1
        '
        Me.Dgv_Ign_Angle1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Ign_Angle1.Location = New System.Drawing.Point(136, 505)
        Me.Dgv_Ign_Angle1.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_Ign_Angle1.Name = "Dgv_Ign_Angle1"
        Me.Dgv_Ign_Angle1.RowHeadersWidth = 82
        Me.Dgv_Ign_Angle1.RowTemplate.Height = 23
        Me.Dgv_Ign_Angle1.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_Ign_Angle1.TabIndex = 22
        '
        'Dgv_Ign_Time1
        '
        Me.Dgv_Ign_Time1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Ign_Time1.Location = New System.Drawing.Point(136, 539)
        Me.Dgv_Ign_Time1.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_Ign_Time1.Name = "Dgv_Ign_Time1"
        Me.Dgv_Ign_Time1.RowHeadersWidth = 82
        Me.Dgv_Ign_Time1.RowTemplate.Height = 23
        Me.Dgv_Ign_Time1.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_Ign_Time1.TabIndex = 23
        '
        'Dgv_AFR_Dat1
        '
        Me.Dgv_AFR_Dat1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_AFR_Dat1.Location = New System.Drawing.Point(136, 573)
        Me.Dgv_AFR_Dat1.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_AFR_Dat1.Name = "Dgv_AFR_Dat1"
        Me.Dgv_AFR_Dat1.RowHeadersWidth = 82
        Me.Dgv_AFR_Dat1.RowTemplate.Height = 23
        Me.Dgv_AFR_Dat1.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_AFR_Dat1.TabIndex = 24
        '
        'Dgv_ECT_INJ
        '
        Me.Dgv_ECT_INJ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_ECT_INJ.Location = New System.Drawing.Point(192, 664)
        Me.Dgv_ECT_INJ.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_ECT_INJ.Name = "Dgv_ECT_INJ"
        Me.Dgv_ECT_INJ.RowHeadersWidth = 82
        Me.Dgv_ECT_INJ.RowTemplate.Height = 23
        Me.Dgv_ECT_INJ.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_ECT_INJ.TabIndex = 25
        '
        'Dgv_Ect_Motor
        '
        Me.Dgv_Ect_Motor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Ect_Motor.Location = New System.Drawing.Point(20, 25)
        Me.Dgv_Ect_Motor.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_Ect_Motor.Name = "Dgv_Ect_Motor"
        Me.Dgv_Ect_Motor.RowHeadersWidth = 82
        Me.Dgv_Ect_Motor.RowTemplate.Height = 23
        Me.Dgv_Ect_Motor.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_Ect_Motor.TabIndex = 37
        '
        'ESP
        '
        Me.ESP.Parity = System.IO.Ports.Parity.Even
        Me.ESP.PortName = "COM3"
        Me.ESP.ReadBufferSize = 500000
        Me.ESP.StopBits = System.IO.Ports.StopBits.Two
        '
        'Dgv_ECT_IGN
        '
        Me.Dgv_ECT_IGN.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_ECT_IGN.Location = New System.Drawing.Point(231, 664)
        Me.Dgv_ECT_IGN.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_ECT_IGN.Name = "Dgv_ECT_IGN"
        Me.Dgv_ECT_IGN.RowHeadersWidth = 82
        Me.Dgv_ECT_IGN.RowTemplate.Height = 23
        Me.Dgv_ECT_IGN.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_ECT_IGN.TabIndex = 46
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.FileName = "OpenFileDialog2"
        '
        'tspFunction
        '
        Me.tspFunction.AutoSize = False
        Me.tspFunction.BackColor = System.Drawing.Color.Transparent
        Me.tspFunction.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tspFunction.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tspFunction.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspBtnOilTime1, Me.tspBtnOilAngle2, Me.tspBtnIgnAngle3, Me.tspBtnIgnTime4, Me.tspBtnAFR5, Me.tspBtnCompEctInj7, Me.tspBtnCompEctIgn8, Me.tspBtnCompMap9, Me.tspBtnIdleLimit6, Me.tspBtnOptionA, Me.tspBtnParameterA, Me.tspBtnInfoA})
        Me.tspFunction.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.tspFunction.Location = New System.Drawing.Point(0, 94)
        Me.tspFunction.Name = "tspFunction"
        Me.tspFunction.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tspFunction.Size = New System.Drawing.Size(2728, 36)
        Me.tspFunction.TabIndex = 19
        Me.tspFunction.Text = "ToolStrip2"
        '
        'tspBtnOilTime1
        '
        Me.tspBtnOilTime1.BackColor = System.Drawing.Color.Transparent
        Me.tspBtnOilTime1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tspBtnOilTime1.Image = CType(resources.GetObject("tspBtnOilTime1.Image"), System.Drawing.Image)
        Me.tspBtnOilTime1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBtnOilTime1.Name = "tspBtnOilTime1"
        Me.tspBtnOilTime1.Size = New System.Drawing.Size(86, 31)
        Me.tspBtnOilTime1.Text = "喷油量"
        '
        'tspBtnOilAngle2
        '
        Me.tspBtnOilAngle2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tspBtnOilAngle2.Image = CType(resources.GetObject("tspBtnOilAngle2.Image"), System.Drawing.Image)
        Me.tspBtnOilAngle2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBtnOilAngle2.Name = "tspBtnOilAngle2"
        Me.tspBtnOilAngle2.Size = New System.Drawing.Size(134, 31)
        Me.tspBtnOilAngle2.Text = "喷油提前角"
        '
        'tspBtnIgnAngle3
        '
        Me.tspBtnIgnAngle3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tspBtnIgnAngle3.Image = CType(resources.GetObject("tspBtnIgnAngle3.Image"), System.Drawing.Image)
        Me.tspBtnIgnAngle3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBtnIgnAngle3.Name = "tspBtnIgnAngle3"
        Me.tspBtnIgnAngle3.Size = New System.Drawing.Size(110, 31)
        Me.tspBtnIgnAngle3.Text = "点火角度"
        '
        'tspBtnIgnTime4
        '
        Me.tspBtnIgnTime4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tspBtnIgnTime4.Image = CType(resources.GetObject("tspBtnIgnTime4.Image"), System.Drawing.Image)
        Me.tspBtnIgnTime4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBtnIgnTime4.Name = "tspBtnIgnTime4"
        Me.tspBtnIgnTime4.Size = New System.Drawing.Size(110, 31)
        Me.tspBtnIgnTime4.Text = "贮能时间"
        '
        'tspBtnAFR5
        '
        Me.tspBtnAFR5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tspBtnAFR5.Image = CType(resources.GetObject("tspBtnAFR5.Image"), System.Drawing.Image)
        Me.tspBtnAFR5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBtnAFR5.Name = "tspBtnAFR5"
        Me.tspBtnAFR5.Size = New System.Drawing.Size(86, 31)
        Me.tspBtnAFR5.Text = "空燃比"
        '
        'tspBtnCompEctInj7
        '
        Me.tspBtnCompEctInj7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tspBtnCompEctInj7.Image = CType(resources.GetObject("tspBtnCompEctInj7.Image"), System.Drawing.Image)
        Me.tspBtnCompEctInj7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBtnCompEctInj7.Name = "tspBtnCompEctInj7"
        Me.tspBtnCompEctInj7.Size = New System.Drawing.Size(158, 31)
        Me.tspBtnCompEctInj7.Text = "缸温补偿喷油"
        '
        'tspBtnCompEctIgn8
        '
        Me.tspBtnCompEctIgn8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tspBtnCompEctIgn8.Image = CType(resources.GetObject("tspBtnCompEctIgn8.Image"), System.Drawing.Image)
        Me.tspBtnCompEctIgn8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBtnCompEctIgn8.Name = "tspBtnCompEctIgn8"
        Me.tspBtnCompEctIgn8.Size = New System.Drawing.Size(158, 31)
        Me.tspBtnCompEctIgn8.Text = "缸温补偿点火"
        '
        'tspBtnCompMap9
        '
        Me.tspBtnCompMap9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tspBtnCompMap9.Image = CType(resources.GetObject("tspBtnCompMap9.Image"), System.Drawing.Image)
        Me.tspBtnCompMap9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBtnCompMap9.Name = "tspBtnCompMap9"
        Me.tspBtnCompMap9.Size = New System.Drawing.Size(158, 31)
        Me.tspBtnCompMap9.Text = "进气压力补偿"
        '
        'tspBtnIdleLimit6
        '
        Me.tspBtnIdleLimit6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tspBtnIdleLimit6.Image = CType(resources.GetObject("tspBtnIdleLimit6.Image"), System.Drawing.Image)
        Me.tspBtnIdleLimit6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBtnIdleLimit6.Name = "tspBtnIdleLimit6"
        Me.tspBtnIdleLimit6.Size = New System.Drawing.Size(134, 31)
        Me.tspBtnIdleLimit6.Text = "怠速与限速"
        '
        'tspBtnOptionA
        '
        Me.tspBtnOptionA.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tspBtnOptionA.Image = CType(resources.GetObject("tspBtnOptionA.Image"), System.Drawing.Image)
        Me.tspBtnOptionA.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBtnOptionA.Name = "tspBtnOptionA"
        Me.tspBtnOptionA.Size = New System.Drawing.Size(110, 31)
        Me.tspBtnOptionA.Text = "其它选项"
        '
        'tspBtnParameterA
        '
        Me.tspBtnParameterA.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tspBtnParameterA.Image = CType(resources.GetObject("tspBtnParameterA.Image"), System.Drawing.Image)
        Me.tspBtnParameterA.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBtnParameterA.Name = "tspBtnParameterA"
        Me.tspBtnParameterA.Size = New System.Drawing.Size(62, 31)
        Me.tspBtnParameterA.Text = "参数"
        '
        'tspBtnInfoA
        '
        Me.tspBtnInfoA.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tspBtnInfoA.Image = CType(resources.GetObject("tspBtnInfoA.Image"), System.Drawing.Image)
        Me.tspBtnInfoA.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBtnInfoA.Name = "tspBtnInfoA"
        Me.tspBtnInfoA.Size = New System.Drawing.Size(134, 31)
        Me.tspBtnInfoA.Text = "设置与信息"
        '
        'Dgv_MAP_INJ
        '
        Me.Dgv_MAP_INJ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_MAP_INJ.Location = New System.Drawing.Point(114, 664)
        Me.Dgv_MAP_INJ.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_MAP_INJ.Name = "Dgv_MAP_INJ"
        Me.Dgv_MAP_INJ.RowHeadersWidth = 82
        Me.Dgv_MAP_INJ.RowTemplate.Height = 23
        Me.Dgv_MAP_INJ.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_MAP_INJ.TabIndex = 56
        '
        'Dgv_Option
        '
        Me.Dgv_Option.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Option.Location = New System.Drawing.Point(22, 62)
        Me.Dgv_Option.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Dgv_Option.Name = "Dgv_Option"
        Me.Dgv_Option.RowHeadersWidth = 82
        Me.Dgv_Option.RowTemplate.Height = 23
        Me.Dgv_Option.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_Option.TabIndex = 57
        '
        'Dgv_vAFR
        '
        Me.Dgv_vAFR.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_vAFR.Location = New System.Drawing.Point(64, 50)
        Me.Dgv_vAFR.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Dgv_vAFR.Name = "Dgv_vAFR"
        Me.Dgv_vAFR.RowHeadersWidth = 82
        Me.Dgv_vAFR.RowTemplate.Height = 23
        Me.Dgv_vAFR.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_vAFR.TabIndex = 68
        '
        'GrpInfo
        '
        Me.GrpInfo.BackColor = System.Drawing.Color.Transparent
        Me.GrpInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GrpInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GrpInfo.Location = New System.Drawing.Point(1442, 528)
        Me.GrpInfo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GrpInfo.Name = "GrpInfo"
        Me.GrpInfo.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GrpInfo.Size = New System.Drawing.Size(215, 104)
        Me.GrpInfo.TabIndex = 79
        Me.GrpInfo.TabStop = False
        Me.GrpInfo.Text = "ECU 信息"
        '
        'GrpSoftSettings
        '
        Me.GrpSoftSettings.BackColor = System.Drawing.Color.Transparent
        Me.GrpSoftSettings.Controls.Add(Me.Chk_TrueFalse)
        Me.GrpSoftSettings.Controls.Add(Me.Chk_Color)
        Me.GrpSoftSettings.Controls.Add(Me.ChkA_FVoltage)
        Me.GrpSoftSettings.Controls.Add(Me.ChkTpsVoltage)
        Me.GrpSoftSettings.Controls.Add(Me.ChkMapVoltage)
        Me.GrpSoftSettings.Controls.Add(Me.ChkGwVoltage)
        Me.GrpSoftSettings.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GrpSoftSettings.Location = New System.Drawing.Point(1442, 659)
        Me.GrpSoftSettings.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GrpSoftSettings.Name = "GrpSoftSettings"
        Me.GrpSoftSettings.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GrpSoftSettings.Size = New System.Drawing.Size(363, 351)
        Me.GrpSoftSettings.TabIndex = 83
        Me.GrpSoftSettings.TabStop = False
        Me.GrpSoftSettings.Text = "软件设置"
        '
        'Chk_TrueFalse
        '
        Me.Chk_TrueFalse.AutoSize = True
        Me.Chk_TrueFalse.Location = New System.Drawing.Point(9, 260)
        Me.Chk_TrueFalse.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Chk_TrueFalse.Name = "Chk_TrueFalse"
        Me.Chk_TrueFalse.Size = New System.Drawing.Size(190, 35)
        Me.Chk_TrueFalse.TabIndex = 92
        Me.Chk_TrueFalse.Text = "显示真实数据"
        Me.Chk_TrueFalse.UseVisualStyleBackColor = True
        '
        'Chk_Color
        '
        Me.Chk_Color.AutoSize = True
        Me.Chk_Color.Checked = True
        Me.Chk_Color.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_Color.Location = New System.Drawing.Point(9, 215)
        Me.Chk_Color.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Chk_Color.Name = "Chk_Color"
        Me.Chk_Color.Size = New System.Drawing.Size(214, 35)
        Me.Chk_Color.TabIndex = 91
        Me.Chk_Color.Text = "喷油量显示色彩"
        Me.Chk_Color.UseVisualStyleBackColor = True
        '
        'ChkA_FVoltage
        '
        Me.ChkA_FVoltage.AutoSize = True
        Me.ChkA_FVoltage.Location = New System.Drawing.Point(15, 169)
        Me.ChkA_FVoltage.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ChkA_FVoltage.Name = "ChkA_FVoltage"
        Me.ChkA_FVoltage.Size = New System.Drawing.Size(238, 35)
        Me.ChkA_FVoltage.TabIndex = 90
        Me.ChkA_FVoltage.Text = "空燃比以电压显示"
        Me.ChkA_FVoltage.UseVisualStyleBackColor = True
        '
        'ChkTpsVoltage
        '
        Me.ChkTpsVoltage.AutoSize = True
        Me.ChkTpsVoltage.Location = New System.Drawing.Point(15, 73)
        Me.ChkTpsVoltage.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkTpsVoltage.Name = "ChkTpsVoltage"
        Me.ChkTpsVoltage.Size = New System.Drawing.Size(214, 35)
        Me.ChkTpsVoltage.TabIndex = 89
        Me.ChkTpsVoltage.Text = "节气门电压显示"
        Me.ChkTpsVoltage.UseVisualStyleBackColor = True
        '
        'ChkMapVoltage
        '
        Me.ChkMapVoltage.AutoSize = True
        Me.ChkMapVoltage.Location = New System.Drawing.Point(15, 114)
        Me.ChkMapVoltage.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ChkMapVoltage.Name = "ChkMapVoltage"
        Me.ChkMapVoltage.Size = New System.Drawing.Size(262, 35)
        Me.ChkMapVoltage.TabIndex = 88
        Me.ChkMapVoltage.Text = "进气压力以电压显示"
        Me.ChkMapVoltage.UseVisualStyleBackColor = True
        '
        'ChkGwVoltage
        '
        Me.ChkGwVoltage.AutoSize = True
        Me.ChkGwVoltage.Location = New System.Drawing.Point(15, 24)
        Me.ChkGwVoltage.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ChkGwVoltage.Name = "ChkGwVoltage"
        Me.ChkGwVoltage.Size = New System.Drawing.Size(214, 35)
        Me.ChkGwVoltage.TabIndex = 87
        Me.ChkGwVoltage.Text = "缸温以电压显示"
        Me.ChkGwVoltage.UseVisualStyleBackColor = True
        '
        'GrpSetup
        '
        Me.GrpSetup.BackColor = System.Drawing.Color.Transparent
        Me.GrpSetup.Controls.Add(Me.chkSpare)
        Me.GrpSetup.Controls.Add(Me.ChkMaxPower)
        Me.GrpSetup.Controls.Add(Me.ChkPassword)
        Me.GrpSetup.Controls.Add(Me.ChkNoMap)
        Me.GrpSetup.Controls.Add(Me.ChkOnlyAngle)
        Me.GrpSetup.Location = New System.Drawing.Point(343, 828)
        Me.GrpSetup.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GrpSetup.Name = "GrpSetup"
        Me.GrpSetup.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GrpSetup.Size = New System.Drawing.Size(415, 195)
        Me.GrpSetup.TabIndex = 80
        Me.GrpSetup.TabStop = False
        Me.GrpSetup.Text = "Setup"
        '
        'chkSpare
        '
        Me.chkSpare.AutoSize = True
        Me.chkSpare.Location = New System.Drawing.Point(196, 31)
        Me.chkSpare.Name = "chkSpare"
        Me.chkSpare.Size = New System.Drawing.Size(94, 35)
        Me.chkSpare.TabIndex = 167
        Me.chkSpare.Text = "备用"
        Me.chkSpare.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkSpare.UseVisualStyleBackColor = True
        '
        'ChkMaxPower
        '
        Me.ChkMaxPower.AutoSize = True
        Me.ChkMaxPower.Location = New System.Drawing.Point(24, 149)
        Me.ChkMaxPower.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ChkMaxPower.Name = "ChkMaxPower"
        Me.ChkMaxPower.Size = New System.Drawing.Size(293, 35)
        Me.ChkMaxPower.TabIndex = 94
        Me.ChkMaxPower.Text = "TPS 100% Max Power"
        Me.ChkMaxPower.UseVisualStyleBackColor = True
        '
        'ChkPassword
        '
        Me.ChkPassword.AutoSize = True
        Me.ChkPassword.Location = New System.Drawing.Point(24, 109)
        Me.ChkPassword.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ChkPassword.Name = "ChkPassword"
        Me.ChkPassword.Size = New System.Drawing.Size(142, 35)
        Me.ChkPassword.TabIndex = 92
        Me.ChkPassword.Text = "启用密码"
        Me.ChkPassword.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ChkPassword.UseVisualStyleBackColor = True
        '
        'ChkNoMap
        '
        Me.ChkNoMap.AutoSize = True
        Me.ChkNoMap.BackColor = System.Drawing.Color.Transparent
        Me.ChkNoMap.Location = New System.Drawing.Point(24, 70)
        Me.ChkNoMap.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ChkNoMap.Name = "ChkNoMap"
        Me.ChkNoMap.Size = New System.Drawing.Size(214, 35)
        Me.ChkNoMap.TabIndex = 83
        Me.ChkNoMap.Text = "不处理进气压力"
        Me.ChkNoMap.UseVisualStyleBackColor = False
        '
        'ChkOnlyAngle
        '
        Me.ChkOnlyAngle.AutoSize = True
        Me.ChkOnlyAngle.BackColor = System.Drawing.Color.Transparent
        Me.ChkOnlyAngle.Location = New System.Drawing.Point(24, 33)
        Me.ChkOnlyAngle.Margin = New System.Windows.Forms.Padding(2)
        Me.ChkOnlyAngle.Name = "ChkOnlyAngle"
        Me.ChkOnlyAngle.Size = New System.Drawing.Size(142, 35)
        Me.ChkOnlyAngle.TabIndex = 80
        Me.ChkOnlyAngle.Text = "单一角度"
        Me.ChkOnlyAngle.UseVisualStyleBackColor = False
        '
        'lblVer
        '
        Me.lblVer.AutoSize = True
        Me.lblVer.BackColor = System.Drawing.Color.Transparent
        Me.lblVer.Font = New System.Drawing.Font("Microsoft YaHei UI", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblVer.ForeColor = System.Drawing.SystemColors.InactiveCaption
        Me.lblVer.Location = New System.Drawing.Point(2461, 428)
        Me.lblVer.Name = "lblVer"
        Me.lblVer.Size = New System.Drawing.Size(146, 42)
        Me.lblVer.TabIndex = 87
        Me.lblVer.Text = "版本信息"
        '
        'tspNumber
        '
        Me.tspNumber.AutoSize = False
        Me.tspNumber.BackColor = System.Drawing.Color.Transparent
        Me.tspNumber.Dock = System.Windows.Forms.DockStyle.None
        Me.tspNumber.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tspNumber.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspNumber.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tspNumber.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TspNo1, Me.TspNo2, Me.TspNo3, Me.TspNo4})
        Me.tspNumber.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.tspNumber.Location = New System.Drawing.Point(492, 637)
        Me.tspNumber.Name = "tspNumber"
        Me.tspNumber.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tspNumber.Size = New System.Drawing.Size(174, 157)
        Me.tspNumber.TabIndex = 88
        Me.tspNumber.Text = "ToolStrip2"
        '
        'TspNo1
        '
        Me.TspNo1.AutoSize = False
        Me.TspNo1.BackColor = System.Drawing.Color.Transparent
        Me.TspNo1.BackgroundImage = Global.norteRen.My.Resources.Resources.btnBackNo
        Me.TspNo1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TspNo1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TspNo1.Name = "TspNo1"
        Me.TspNo1.Size = New System.Drawing.Size(69, 100)
        Me.TspNo1.Text = "No.1"
        '
        'TspNo2
        '
        Me.TspNo2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TspNo2.Image = Global.norteRen.My.Resources.Resources.numberNo
        Me.TspNo2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TspNo2.Name = "TspNo2"
        Me.TspNo2.Size = New System.Drawing.Size(69, 31)
        Me.TspNo2.Text = "No.2"
        '
        'TspNo3
        '
        Me.TspNo3.Name = "TspNo3"
        Me.TspNo3.Size = New System.Drawing.Size(69, 31)
        Me.TspNo3.Text = "No.3"
        '
        'TspNo4
        '
        Me.TspNo4.Name = "TspNo4"
        Me.TspNo4.Size = New System.Drawing.Size(69, 31)
        Me.TspNo4.Text = "No.4"
        '
        'Dgv_Oil_Time2
        '
        Me.Dgv_Oil_Time2.AllowUserToAddRows = False
        Me.Dgv_Oil_Time2.AllowUserToDeleteRows = False
        Me.Dgv_Oil_Time2.AllowUserToResizeColumns = False
        Me.Dgv_Oil_Time2.AllowUserToResizeRows = False
        Me.Dgv_Oil_Time2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Oil_Time2.Location = New System.Drawing.Point(175, 437)
        Me.Dgv_Oil_Time2.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_Oil_Time2.Name = "Dgv_Oil_Time2"
        Me.Dgv_Oil_Time2.RowHeadersWidth = 82
        Me.Dgv_Oil_Time2.RowTemplate.Height = 23
        Me.Dgv_Oil_Time2.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_Oil_Time2.TabIndex = 89
        Me.Dgv_Oil_Time2.TabStop = False
        '
        'Dgv_Oil_Time3
        '
        Me.Dgv_Oil_Time3.AllowUserToAddRows = False
        Me.Dgv_Oil_Time3.AllowUserToDeleteRows = False
        Me.Dgv_Oil_Time3.AllowUserToResizeColumns = False
        Me.Dgv_Oil_Time3.AllowUserToResizeRows = False
        Me.Dgv_Oil_Time3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Oil_Time3.Location = New System.Drawing.Point(214, 437)
        Me.Dgv_Oil_Time3.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_Oil_Time3.Name = "Dgv_Oil_Time3"
        Me.Dgv_Oil_Time3.RowHeadersWidth = 82
        Me.Dgv_Oil_Time3.RowTemplate.Height = 23
        Me.Dgv_Oil_Time3.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_Oil_Time3.TabIndex = 90
        Me.Dgv_Oil_Time3.TabStop = False
        '
        'Dgv_Oil_Time4
        '
        Me.Dgv_Oil_Time4.AllowUserToAddRows = False
        Me.Dgv_Oil_Time4.AllowUserToDeleteRows = False
        Me.Dgv_Oil_Time4.AllowUserToResizeColumns = False
        Me.Dgv_Oil_Time4.AllowUserToResizeRows = False
        Me.Dgv_Oil_Time4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Oil_Time4.Location = New System.Drawing.Point(253, 437)
        Me.Dgv_Oil_Time4.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_Oil_Time4.Name = "Dgv_Oil_Time4"
        Me.Dgv_Oil_Time4.RowHeadersWidth = 82
        Me.Dgv_Oil_Time4.RowTemplate.Height = 23
        Me.Dgv_Oil_Time4.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_Oil_Time4.TabIndex = 91
        Me.Dgv_Oil_Time4.TabStop = False
        '
        'Dgv_Oil_Angle2
        '
        Me.Dgv_Oil_Angle2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Oil_Angle2.Location = New System.Drawing.Point(175, 471)
        Me.Dgv_Oil_Angle2.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_Oil_Angle2.Name = "Dgv_Oil_Angle2"
        Me.Dgv_Oil_Angle2.RowHeadersWidth = 82
        Me.Dgv_Oil_Angle2.RowTemplate.Height = 23
        Me.Dgv_Oil_Angle2.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_Oil_Angle2.TabIndex = 96
        '
        'Dgv_Oil_Angle3
        '
        Me.Dgv_Oil_Angle3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Oil_Angle3.Location = New System.Drawing.Point(214, 471)
        Me.Dgv_Oil_Angle3.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_Oil_Angle3.Name = "Dgv_Oil_Angle3"
        Me.Dgv_Oil_Angle3.RowHeadersWidth = 82
        Me.Dgv_Oil_Angle3.RowTemplate.Height = 23
        Me.Dgv_Oil_Angle3.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_Oil_Angle3.TabIndex = 97
        '
        'Dgv_Oil_Angle4
        '
        Me.Dgv_Oil_Angle4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Oil_Angle4.Location = New System.Drawing.Point(253, 471)
        Me.Dgv_Oil_Angle4.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_Oil_Angle4.Name = "Dgv_Oil_Angle4"
        Me.Dgv_Oil_Angle4.RowHeadersWidth = 82
        Me.Dgv_Oil_Angle4.RowTemplate.Height = 23
        Me.Dgv_Oil_Angle4.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_Oil_Angle4.TabIndex = 98
        '
        'Dgv_Ign_Angle2
        '
        Me.Dgv_Ign_Angle2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Ign_Angle2.Location = New System.Drawing.Point(175, 505)
        Me.Dgv_Ign_Angle2.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_Ign_Angle2.Name = "Dgv_Ign_Angle2"
        Me.Dgv_Ign_Angle2.RowHeadersWidth = 82
        Me.Dgv_Ign_Angle2.RowTemplate.Height = 23
        Me.Dgv_Ign_Angle2.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_Ign_Angle2.TabIndex = 103
        '
        'Dgv_Ign_Angle3
        '
        Me.Dgv_Ign_Angle3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Ign_Angle3.Location = New System.Drawing.Point(214, 505)
        Me.Dgv_Ign_Angle3.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_Ign_Angle3.Name = "Dgv_Ign_Angle3"
        Me.Dgv_Ign_Angle3.RowHeadersWidth = 82
        Me.Dgv_Ign_Angle3.RowTemplate.Height = 23
        Me.Dgv_Ign_Angle3.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_Ign_Angle3.TabIndex = 104
        '
        'Dgv_Ign_Angle4
        '
        Me.Dgv_Ign_Angle4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Ign_Angle4.Location = New System.Drawing.Point(253, 505)
        Me.Dgv_Ign_Angle4.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_Ign_Angle4.Name = "Dgv_Ign_Angle4"
        Me.Dgv_Ign_Angle4.RowHeadersWidth = 82
        Me.Dgv_Ign_Angle4.RowTemplate.Height = 23
        Me.Dgv_Ign_Angle4.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_Ign_Angle4.TabIndex = 105
        '
        'Dgv_Ign_Time2
        '
        Me.Dgv_Ign_Time2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Ign_Time2.Location = New System.Drawing.Point(175, 539)
        Me.Dgv_Ign_Time2.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_Ign_Time2.Name = "Dgv_Ign_Time2"
        Me.Dgv_Ign_Time2.RowHeadersWidth = 82
        Me.Dgv_Ign_Time2.RowTemplate.Height = 23
        Me.Dgv_Ign_Time2.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_Ign_Time2.TabIndex = 110
        '
        'Dgv_Ign_Time3
        '
        Me.Dgv_Ign_Time3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Ign_Time3.Location = New System.Drawing.Point(214, 539)
        Me.Dgv_Ign_Time3.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_Ign_Time3.Name = "Dgv_Ign_Time3"
        Me.Dgv_Ign_Time3.RowHeadersWidth = 82
        Me.Dgv_Ign_Time3.RowTemplate.Height = 23
        Me.Dgv_Ign_Time3.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_Ign_Time3.TabIndex = 111
        '
        'Dgv_Ign_Time4
        '
        Me.Dgv_Ign_Time4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Ign_Time4.Location = New System.Drawing.Point(253, 539)
        Me.Dgv_Ign_Time4.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_Ign_Time4.Name = "Dgv_Ign_Time4"
        Me.Dgv_Ign_Time4.RowHeadersWidth = 82
        Me.Dgv_Ign_Time4.RowTemplate.Height = 23
        Me.Dgv_Ign_Time4.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_Ign_Time4.TabIndex = 112
        '
        'Dgv_AFR_Dat2
        '
        Me.Dgv_AFR_Dat2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_AFR_Dat2.Location = New System.Drawing.Point(175, 573)
        Me.Dgv_AFR_Dat2.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_AFR_Dat2.Name = "Dgv_AFR_Dat2"
        Me.Dgv_AFR_Dat2.RowHeadersWidth = 82
        Me.Dgv_AFR_Dat2.RowTemplate.Height = 23
        Me.Dgv_AFR_Dat2.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_AFR_Dat2.TabIndex = 117
        '
        'Dgv_AFR_Dat3
        '
        Me.Dgv_AFR_Dat3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_AFR_Dat3.Location = New System.Drawing.Point(214, 573)
        Me.Dgv_AFR_Dat3.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_AFR_Dat3.Name = "Dgv_AFR_Dat3"
        Me.Dgv_AFR_Dat3.RowHeadersWidth = 82
        Me.Dgv_AFR_Dat3.RowTemplate.Height = 23
        Me.Dgv_AFR_Dat3.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_AFR_Dat3.TabIndex = 118
        '
        'Dgv_AFR_Dat4
        '
        Me.Dgv_AFR_Dat4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_AFR_Dat4.Location = New System.Drawing.Point(253, 573)
        Me.Dgv_AFR_Dat4.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_AFR_Dat4.Name = "Dgv_AFR_Dat4"
        Me.Dgv_AFR_Dat4.RowHeadersWidth = 82
        Me.Dgv_AFR_Dat4.RowTemplate.Height = 23
        Me.Dgv_AFR_Dat4.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_AFR_Dat4.TabIndex = 119
        '
        'Dgv_Idle_Limit1
        '
        Me.Dgv_Idle_Limit1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Idle_Limit1.Location = New System.Drawing.Point(25, 54)
        Me.Dgv_Idle_Limit1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Dgv_Idle_Limit1.Name = "Dgv_Idle_Limit1"
        Me.Dgv_Idle_Limit1.RowHeadersWidth = 82
        Me.Dgv_Idle_Limit1.RowTemplate.Height = 23
        Me.Dgv_Idle_Limit1.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_Idle_Limit1.TabIndex = 124
        '
        'Dgv_Idle_Limit2
        '
        Me.Dgv_Idle_Limit2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Idle_Limit2.Location = New System.Drawing.Point(25, 80)
        Me.Dgv_Idle_Limit2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Dgv_Idle_Limit2.Name = "Dgv_Idle_Limit2"
        Me.Dgv_Idle_Limit2.RowHeadersWidth = 82
        Me.Dgv_Idle_Limit2.RowTemplate.Height = 23
        Me.Dgv_Idle_Limit2.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_Idle_Limit2.TabIndex = 125
        '
        'Dgv_Idle_Limit3
        '
        Me.Dgv_Idle_Limit3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Idle_Limit3.Location = New System.Drawing.Point(127, 80)
        Me.Dgv_Idle_Limit3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Dgv_Idle_Limit3.Name = "Dgv_Idle_Limit3"
        Me.Dgv_Idle_Limit3.RowHeadersWidth = 82
        Me.Dgv_Idle_Limit3.RowTemplate.Height = 23
        Me.Dgv_Idle_Limit3.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_Idle_Limit3.TabIndex = 126
        '
        'Dgv_Idle_Limit4
        '
        Me.Dgv_Idle_Limit4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Idle_Limit4.Location = New System.Drawing.Point(61, 77)
        Me.Dgv_Idle_Limit4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Dgv_Idle_Limit4.Name = "Dgv_Idle_Limit4"
        Me.Dgv_Idle_Limit4.RowHeadersWidth = 82
        Me.Dgv_Idle_Limit4.RowTemplate.Height = 23
        Me.Dgv_Idle_Limit4.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_Idle_Limit4.TabIndex = 127
        '
        'Dgv_Map_Motor
        '
        Me.Dgv_Map_Motor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Map_Motor.Location = New System.Drawing.Point(25, 33)
        Me.Dgv_Map_Motor.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_Map_Motor.Name = "Dgv_Map_Motor"
        Me.Dgv_Map_Motor.RowHeadersWidth = 82
        Me.Dgv_Map_Motor.RowTemplate.Height = 23
        Me.Dgv_Map_Motor.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_Map_Motor.TabIndex = 132
        '
        'Dgv_No
        '
        Me.Dgv_No.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_No.Location = New System.Drawing.Point(270, 664)
        Me.Dgv_No.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_No.Name = "Dgv_No"
        Me.Dgv_No.RowHeadersWidth = 82
        Me.Dgv_No.RowTemplate.Height = 23
        Me.Dgv_No.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_No.TabIndex = 140
        '
        'Dgv_vECT
        '
        Me.Dgv_vECT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_vECT.Location = New System.Drawing.Point(15, 30)
        Me.Dgv_vECT.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_vECT.Name = "Dgv_vECT"
        Me.Dgv_vECT.RowHeadersWidth = 82
        Me.Dgv_vECT.RowTemplate.Height = 23
        Me.Dgv_vECT.Size = New System.Drawing.Size(35, 24)
        Me.Dgv_vECT.TabIndex = 141
        '
        'Dgv_vIAT
        '
        Me.Dgv_vIAT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_vIAT.Location = New System.Drawing.Point(45, 28)
        Me.Dgv_vIAT.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_vIAT.Name = "Dgv_vIAT"
        Me.Dgv_vIAT.RowHeadersWidth = 82
        Me.Dgv_vIAT.RowTemplate.Height = 23
        Me.Dgv_vIAT.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_vIAT.TabIndex = 151
        '
        'Dgv_vMAP
        '
        Me.Dgv_vMAP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_vMAP.Location = New System.Drawing.Point(45, 48)
        Me.Dgv_vMAP.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_vMAP.Name = "Dgv_vMAP"
        Me.Dgv_vMAP.RowHeadersWidth = 82
        Me.Dgv_vMAP.RowTemplate.Height = 23
        Me.Dgv_vMAP.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_vMAP.TabIndex = 152
        '
        'tspAddSub
        '
        Me.tspAddSub.AutoSize = False
        Me.tspAddSub.BackColor = System.Drawing.Color.Transparent
        Me.tspAddSub.Dock = System.Windows.Forms.DockStyle.None
        Me.tspAddSub.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tspAddSub.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspSub, Me.txtInput, Me.tspAdd, Me.cboUnit})
        Me.tspAddSub.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.tspAddSub.Location = New System.Drawing.Point(2004, 227)
        Me.tspAddSub.Name = "tspAddSub"
        Me.tspAddSub.Size = New System.Drawing.Size(434, 33)
        Me.tspAddSub.TabIndex = 155
        Me.tspAddSub.Text = "ToolStrip1"
        '
        'tspSub
        '
        Me.tspSub.AutoSize = False
        Me.tspSub.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspSub.Image = Global.norteRen.My.Resources.Resources.SubJpg
        Me.tspSub.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspSub.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspSub.Name = "tspSub"
        Me.tspSub.Size = New System.Drawing.Size(23, 21)
        Me.tspSub.Text = "-"
        '
        'txtInput
        '
        Me.txtInput.AutoSize = False
        Me.txtInput.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!)
        Me.txtInput.Name = "txtInput"
        Me.txtInput.Size = New System.Drawing.Size(100, 23)
        Me.txtInput.Text = "1"
        Me.txtInput.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tspAdd
        '
        Me.tspAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspAdd.Image = Global.norteRen.My.Resources.Resources.Add
        Me.tspAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspAdd.Name = "tspAdd"
        Me.tspAdd.Size = New System.Drawing.Size(46, 22)
        Me.tspAdd.Text = "+"
        '
        'cboUnit
        '
        Me.cboUnit.Items.AddRange(New Object() {"Unit", "%"})
        Me.cboUnit.Name = "cboUnit"
        Me.cboUnit.Size = New System.Drawing.Size(121, 39)
        '
        'lbl_Open_vFan
        '
        Me.lbl_Open_vFan.AutoSize = True
        Me.lbl_Open_vFan.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Open_vFan.ForeColor = System.Drawing.Color.Gray
        Me.lbl_Open_vFan.Location = New System.Drawing.Point(964, 244)
        Me.lbl_Open_vFan.Name = "lbl_Open_vFan"
        Me.lbl_Open_vFan.Size = New System.Drawing.Size(134, 31)
        Me.lbl_Open_vFan.TabIndex = 157
        Me.lbl_Open_vFan.Text = "开风扇电压"
        Me.lbl_Open_vFan.Visible = False
        '
        'Dgv_EX_ADJ
        '
        Me.Dgv_EX_ADJ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_EX_ADJ.Location = New System.Drawing.Point(41, 111)
        Me.Dgv_EX_ADJ.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Dgv_EX_ADJ.Name = "Dgv_EX_ADJ"
        Me.Dgv_EX_ADJ.RowHeadersWidth = 82
        Me.Dgv_EX_ADJ.RowTemplate.Height = 23
        Me.Dgv_EX_ADJ.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_EX_ADJ.TabIndex = 159
        '
        'lblLng
        '
        Me.lblLng.AutoSize = True
        Me.lblLng.BackColor = System.Drawing.Color.Transparent
        Me.lblLng.Location = New System.Drawing.Point(1614, 4)
        Me.lblLng.Name = "lblLng"
        Me.lblLng.Size = New System.Drawing.Size(126, 31)
        Me.lblLng.TabIndex = 161
        Me.lblLng.Text = "Language"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(48, 595)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(28, 21)
        Me.TextBox1.TabIndex = 162
        Me.TextBox1.Visible = False
        '
        'chkExAdjTPS
        '
        Me.chkExAdjTPS.AutoSize = True
        Me.chkExAdjTPS.BackColor = System.Drawing.Color.Transparent
        Me.chkExAdjTPS.Checked = True
        Me.chkExAdjTPS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkExAdjTPS.Location = New System.Drawing.Point(41, 52)
        Me.chkExAdjTPS.Name = "chkExAdjTPS"
        Me.chkExAdjTPS.Size = New System.Drawing.Size(89, 35)
        Me.chkExAdjTPS.TabIndex = 163
        Me.chkExAdjTPS.Text = "TPS"
        Me.chkExAdjTPS.UseVisualStyleBackColor = False
        '
        'chkExAdjRPM
        '
        Me.chkExAdjRPM.AutoSize = True
        Me.chkExAdjRPM.BackColor = System.Drawing.Color.Transparent
        Me.chkExAdjRPM.Location = New System.Drawing.Point(136, 52)
        Me.chkExAdjRPM.Name = "chkExAdjRPM"
        Me.chkExAdjRPM.Size = New System.Drawing.Size(100, 35)
        Me.chkExAdjRPM.TabIndex = 164
        Me.chkExAdjRPM.Text = "RPM"
        Me.chkExAdjRPM.UseVisualStyleBackColor = False
        '
        'lblEcuGuest
        '
        Me.lblEcuGuest.AutoSize = True
        Me.lblEcuGuest.BackColor = System.Drawing.Color.Transparent
        Me.lblEcuGuest.Font = New System.Drawing.Font("Microsoft YaHei UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblEcuGuest.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblEcuGuest.Location = New System.Drawing.Point(1969, 32)
        Me.lblEcuGuest.Name = "lblEcuGuest"
        Me.lblEcuGuest.Size = New System.Drawing.Size(211, 42)
        Me.lblEcuGuest.TabIndex = 166
        Me.lblEcuGuest.Text = "ECU客户名称"
        Me.lblEcuGuest.Visible = False
        '
        'tspAFR_Tab
        '
        Me.tspAFR_Tab.AutoSize = False
        Me.tspAFR_Tab.BackColor = System.Drawing.Color.Transparent
        Me.tspAFR_Tab.Dock = System.Windows.Forms.DockStyle.None
        Me.tspAFR_Tab.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tspAFR_Tab.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tspAFR_Tab.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tspAFR_Tab.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tspBtnAfrNo, Me.tspBtnAfrYes})
        Me.tspAFR_Tab.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.tspAFR_Tab.Location = New System.Drawing.Point(1000, 726)
        Me.tspAFR_Tab.Name = "tspAFR_Tab"
        Me.tspAFR_Tab.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.tspAFR_Tab.Size = New System.Drawing.Size(259, 31)
        Me.tspAFR_Tab.TabIndex = 168
        Me.tspAFR_Tab.Text = "ToolStrip2"
        '
        'tspBtnAfrNo
        '
        Me.tspBtnAfrNo.AutoSize = False
        Me.tspBtnAfrNo.BackColor = System.Drawing.Color.Transparent
        Me.tspBtnAfrNo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspBtnAfrNo.Image = Global.norteRen.My.Resources.Resources.AFR_NO
        Me.tspBtnAfrNo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspBtnAfrNo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBtnAfrNo.Name = "tspBtnAfrNo"
        Me.tspBtnAfrNo.Size = New System.Drawing.Size(54, 24)
        Me.tspBtnAfrNo.Text = "AFR CLOSE"
        '
        'tspBtnAfrYes
        '
        Me.tspBtnAfrYes.AutoSize = False
        Me.tspBtnAfrYes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tspBtnAfrYes.Image = Global.norteRen.My.Resources.Resources.AFR_YES
        Me.tspBtnAfrYes.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tspBtnAfrYes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspBtnAfrYes.Name = "tspBtnAfrYes"
        Me.tspBtnAfrYes.Size = New System.Drawing.Size(54, 24)
        Me.tspBtnAfrYes.Text = "AFR OPEN"
        '
        'tmrTx100ms
        '
        Me.tmrTx100ms.Enabled = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2473, 559)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 31)
        Me.Label1.TabIndex = 169
        Me.Label1.Text = "未显示密码"
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(1209, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 31)
        Me.Label2.TabIndex = 170
        Me.Label2.Text = "Label2"
        Me.Label2.Visible = False
        '
        'GrpAFR_Setup
        '
        Me.GrpAFR_Setup.BackColor = System.Drawing.Color.Transparent
        Me.GrpAFR_Setup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GrpAFR_Setup.Controls.Add(Me.picOpenCloseAFR)
        Me.GrpAFR_Setup.Controls.Add(Me.lblAfrControl)
        Me.GrpAFR_Setup.Controls.Add(Me.rdoEx)
        Me.GrpAFR_Setup.Controls.Add(Me.rdoOG)
        Me.GrpAFR_Setup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GrpAFR_Setup.Location = New System.Drawing.Point(797, 876)
        Me.GrpAFR_Setup.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GrpAFR_Setup.Name = "GrpAFR_Setup"
        Me.GrpAFR_Setup.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GrpAFR_Setup.Size = New System.Drawing.Size(524, 175)
        Me.GrpAFR_Setup.TabIndex = 171
        Me.GrpAFR_Setup.TabStop = False
        Me.GrpAFR_Setup.Text = "AFR"
        Me.GrpAFR_Setup.Visible = False
        '
        'picOpenCloseAFR
        '
        Me.picOpenCloseAFR.BackgroundImage = Global.norteRen.My.Resources.Resources.O2S_ON
        Me.picOpenCloseAFR.Location = New System.Drawing.Point(15, 39)
        Me.picOpenCloseAFR.Name = "picOpenCloseAFR"
        Me.picOpenCloseAFR.Size = New System.Drawing.Size(88, 36)
        Me.picOpenCloseAFR.TabIndex = 168
        Me.picOpenCloseAFR.TabStop = False
        '
        'lblAfrControl
        '
        Me.lblAfrControl.AutoSize = True
        Me.lblAfrControl.Location = New System.Drawing.Point(77, 106)
        Me.lblAfrControl.Name = "lblAfrControl"
        Me.lblAfrControl.Size = New System.Drawing.Size(152, 31)
        Me.lblAfrControl.TabIndex = 169
        Me.lblAfrControl.Text = "AFR Control"
        Me.lblAfrControl.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'rdoEx
        '
        Me.rdoEx.AutoSize = True
        Me.rdoEx.Location = New System.Drawing.Point(124, 63)
        Me.rdoEx.Name = "rdoEx"
        Me.rdoEx.Size = New System.Drawing.Size(191, 35)
        Me.rdoEx.TabIndex = 167
        Me.rdoEx.Text = "External O2S"
        Me.rdoEx.UseVisualStyleBackColor = True
        '
        'rdoOG
        '
        Me.rdoOG.AutoSize = True
        Me.rdoOG.BackColor = System.Drawing.Color.Transparent
        Me.rdoOG.BackgroundImage = Global.norteRen.My.Resources.Resources.NumberBackground
        Me.rdoOG.Checked = True
        Me.rdoOG.Location = New System.Drawing.Point(131, 30)
        Me.rdoOG.Name = "rdoOG"
        Me.rdoOG.Size = New System.Drawing.Size(190, 35)
        Me.rdoOG.TabIndex = 166
        Me.rdoOG.TabStop = True
        Me.rdoOG.Text = "Original O2S"
        Me.rdoOG.UseVisualStyleBackColor = False
        '
        'GrpExAdj
        '
        Me.GrpExAdj.BackColor = System.Drawing.Color.Transparent
        Me.GrpExAdj.Controls.Add(Me.Dgv_EX_ADJ)
        Me.GrpExAdj.Controls.Add(Me.chkExAdjTPS)
        Me.GrpExAdj.Controls.Add(Me.chkExAdjRPM)
        Me.GrpExAdj.Location = New System.Drawing.Point(697, 548)
        Me.GrpExAdj.Name = "GrpExAdj"
        Me.GrpExAdj.Size = New System.Drawing.Size(203, 146)
        Me.GrpExAdj.TabIndex = 172
        Me.GrpExAdj.TabStop = False
        Me.GrpExAdj.Text = "grpExAdj"
        '
        'GrpEctMotor
        '
        Me.GrpEctMotor.Controls.Add(Me.Dgv_Ect_Motor)
        Me.GrpEctMotor.Location = New System.Drawing.Point(58, 715)
        Me.GrpEctMotor.Name = "GrpEctMotor"
        Me.GrpEctMotor.Size = New System.Drawing.Size(158, 145)
        Me.GrpEctMotor.TabIndex = 173
        Me.GrpEctMotor.TabStop = False
        Me.GrpEctMotor.Text = "EctMotor"
        '
        'GrpMapMotor
        '
        Me.GrpMapMotor.Controls.Add(Me.Dgv_Map_Motor)
        Me.GrpMapMotor.Location = New System.Drawing.Point(1764, 342)
        Me.GrpMapMotor.Name = "GrpMapMotor"
        Me.GrpMapMotor.Size = New System.Drawing.Size(41, 32)
        Me.GrpMapMotor.TabIndex = 174
        Me.GrpMapMotor.TabStop = False
        Me.GrpMapMotor.Text = "MAP_MOTOR"
        '
        'GrpIatInj
        '
        Me.GrpIatInj.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GrpIatInj.Controls.Add(Me.Dgv_IAT_INJ)
        Me.GrpIatInj.Location = New System.Drawing.Point(1271, 283)
        Me.GrpIatInj.Name = "GrpIatInj"
        Me.GrpIatInj.Size = New System.Drawing.Size(238, 96)
        Me.GrpIatInj.TabIndex = 175
        Me.GrpIatInj.TabStop = False
        Me.GrpIatInj.Text = "IAT_COMM_INJ"
        '
        'Dgv_IAT_INJ
        '
        Me.Dgv_IAT_INJ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_IAT_INJ.Location = New System.Drawing.Point(30, 25)
        Me.Dgv_IAT_INJ.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_IAT_INJ.Name = "Dgv_IAT_INJ"
        Me.Dgv_IAT_INJ.RowHeadersWidth = 82
        Me.Dgv_IAT_INJ.RowTemplate.Height = 23
        Me.Dgv_IAT_INJ.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_IAT_INJ.TabIndex = 144
        '
        'GrpVEct
        '
        Me.GrpVEct.Controls.Add(Me.Dgv_vECT)
        Me.GrpVEct.Location = New System.Drawing.Point(1972, 294)
        Me.GrpVEct.Name = "GrpVEct"
        Me.GrpVEct.Size = New System.Drawing.Size(126, 98)
        Me.GrpVEct.TabIndex = 177
        Me.GrpVEct.TabStop = False
        Me.GrpVEct.Text = "vEct"
        '
        'GrpVIat
        '
        Me.GrpVIat.Controls.Add(Me.Dgv_vIAT)
        Me.GrpVIat.Location = New System.Drawing.Point(1947, 604)
        Me.GrpVIat.Name = "GrpVIat"
        Me.GrpVIat.Size = New System.Drawing.Size(97, 90)
        Me.GrpVIat.TabIndex = 178
        Me.GrpVIat.TabStop = False
        Me.GrpVIat.Text = "vIat"
        '
        'GrpVMap
        '
        Me.GrpVMap.Controls.Add(Me.Dgv_vMAP)
        Me.GrpVMap.Location = New System.Drawing.Point(1098, 332)
        Me.GrpVMap.Name = "GrpVMap"
        Me.GrpVMap.Size = New System.Drawing.Size(106, 43)
        Me.GrpVMap.TabIndex = 179
        Me.GrpVMap.TabStop = False
        Me.GrpVMap.Text = "vMap"
        '
        'GrpIdleLimit
        '
        Me.GrpIdleLimit.Controls.Add(Me.Dgv_Idle_Limit1)
        Me.GrpIdleLimit.Controls.Add(Me.Dgv_Idle_Limit2)
        Me.GrpIdleLimit.Controls.Add(Me.Dgv_Idle_Limit3)
        Me.GrpIdleLimit.Controls.Add(Me.Dgv_Idle_Limit4)
        Me.GrpIdleLimit.Location = New System.Drawing.Point(111, 902)
        Me.GrpIdleLimit.Name = "GrpIdleLimit"
        Me.GrpIdleLimit.Size = New System.Drawing.Size(170, 149)
        Me.GrpIdleLimit.TabIndex = 180
        Me.GrpIdleLimit.TabStop = False
        Me.GrpIdleLimit.Text = "IdleLimit"
        '
        'GrpOtherOptions
        '
        Me.GrpOtherOptions.Controls.Add(Me.Dgv_Option)
        Me.GrpOtherOptions.Location = New System.Drawing.Point(1972, 715)
        Me.GrpOtherOptions.Name = "GrpOtherOptions"
        Me.GrpOtherOptions.Size = New System.Drawing.Size(208, 127)
        Me.GrpOtherOptions.TabIndex = 181
        Me.GrpOtherOptions.TabStop = False
        Me.GrpOtherOptions.Text = "其它选项"
        '
        'GrpStrtAdd
        '
        Me.GrpStrtAdd.Controls.Add(Me.Dgv_EctStrt_Add)
        Me.GrpStrtAdd.Location = New System.Drawing.Point(1548, 389)
        Me.GrpStrtAdd.Name = "GrpStrtAdd"
        Me.GrpStrtAdd.Size = New System.Drawing.Size(218, 99)
        Me.GrpStrtAdd.TabIndex = 182
        Me.GrpStrtAdd.TabStop = False
        Me.GrpStrtAdd.Text = "StrtAdd"
        '
        'Dgv_EctStrt_Add
        '
        Me.Dgv_EctStrt_Add.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_EctStrt_Add.Location = New System.Drawing.Point(27, 42)
        Me.Dgv_EctStrt_Add.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_EctStrt_Add.Name = "Dgv_EctStrt_Add"
        Me.Dgv_EctStrt_Add.RowHeadersWidth = 82
        Me.Dgv_EctStrt_Add.RowTemplate.Height = 23
        Me.Dgv_EctStrt_Add.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_EctStrt_Add.TabIndex = 37
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(2230, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 31)
        Me.Label3.TabIndex = 183
        Me.Label3.Text = "Label3"
        Me.Label3.Visible = False
        '
        'GrpTpsOption
        '
        Me.GrpTpsOption.Controls.Add(Me.Dgv_Tps_Option)
        Me.GrpTpsOption.Location = New System.Drawing.Point(2236, 777)
        Me.GrpTpsOption.Name = "GrpTpsOption"
        Me.GrpTpsOption.Size = New System.Drawing.Size(224, 108)
        Me.GrpTpsOption.TabIndex = 187
        Me.GrpTpsOption.TabStop = False
        Me.GrpTpsOption.Text = "TPS参数设置"
        '
        'Dgv_Tps_Option
        '
        Me.Dgv_Tps_Option.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Tps_Option.Location = New System.Drawing.Point(20, 25)
        Me.Dgv_Tps_Option.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_Tps_Option.Name = "Dgv_Tps_Option"
        Me.Dgv_Tps_Option.RowHeadersWidth = 82
        Me.Dgv_Tps_Option.RowTemplate.Height = 23
        Me.Dgv_Tps_Option.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_Tps_Option.TabIndex = 37
        '
        'GrpRpmOption
        '
        Me.GrpRpmOption.Controls.Add(Me.Dgv_Rpm_Option)
        Me.GrpRpmOption.Location = New System.Drawing.Point(1972, 888)
        Me.GrpRpmOption.Name = "GrpRpmOption"
        Me.GrpRpmOption.Size = New System.Drawing.Size(215, 98)
        Me.GrpRpmOption.TabIndex = 188
        Me.GrpRpmOption.TabStop = False
        Me.GrpRpmOption.Text = "RPM参数设置"
        '
        'Dgv_Rpm_Option
        '
        Me.Dgv_Rpm_Option.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Rpm_Option.Location = New System.Drawing.Point(20, 25)
        Me.Dgv_Rpm_Option.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_Rpm_Option.Name = "Dgv_Rpm_Option"
        Me.Dgv_Rpm_Option.RowHeadersWidth = 82
        Me.Dgv_Rpm_Option.RowTemplate.Height = 23
        Me.Dgv_Rpm_Option.Size = New System.Drawing.Size(20, 17)
        Me.Dgv_Rpm_Option.TabIndex = 37
        '
        'picSecond
        '
        Me.picSecond.Location = New System.Drawing.Point(1583, 256)
        Me.picSecond.Name = "picSecond"
        Me.picSecond.Size = New System.Drawing.Size(100, 50)
        Me.picSecond.TabIndex = 189
        Me.picSecond.TabStop = False
        '
        'picFirst
        '
        Me.picFirst.Location = New System.Drawing.Point(1744, 256)
        Me.picFirst.Name = "picFirst"
        Me.picFirst.Size = New System.Drawing.Size(100, 50)
        Me.picFirst.TabIndex = 190
        Me.picFirst.TabStop = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(78, 227)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox2.Size = New System.Drawing.Size(148, 113)
        Me.TextBox2.TabIndex = 192
        Me.TextBox2.Visible = False
        '
        'GrpChg
        '
        Me.GrpChg.Controls.Add(Me.Dgv_Chg)
        Me.GrpChg.Location = New System.Drawing.Point(2036, 424)
        Me.GrpChg.Name = "GrpChg"
        Me.GrpChg.Size = New System.Drawing.Size(223, 98)
        Me.GrpChg.TabIndex = 193
        Me.GrpChg.TabStop = False
        Me.GrpChg.Text = "一体机充电参数"
        '
        'Dgv_Chg
        '
        Me.Dgv_Chg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dgv_Chg.Location = New System.Drawing.Point(15, 30)
        Me.Dgv_Chg.Margin = New System.Windows.Forms.Padding(2)
        Me.Dgv_Chg.Name = "Dgv_Chg"
        Me.Dgv_Chg.RowHeadersWidth = 82
        Me.Dgv_Chg.RowTemplate.Height = 23
        Me.Dgv_Chg.Size = New System.Drawing.Size(35, 24)
        Me.Dgv_Chg.TabIndex = 141
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripTextBox1, ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripTextBox2, Me.ToolStripComboBox1})
        Me.ContextMenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Table
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(300, 213)
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!)
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(100, 38)
        Me.ToolStripTextBox1.Text = "dsafdasfdsafds"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(299, 40)
        Me.ToolStripMenuItem2.Text = "ToolStripMenuItem2"
        '
        'ToolStripTextBox2
        '
        Me.ToolStripTextBox2.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!)
        Me.ToolStripTextBox2.Name = "ToolStripTextBox2"
        Me.ToolStripTextBox2.Size = New System.Drawing.Size(100, 38)
        '
        'ToolStripComboBox1
        '
        Me.ToolStripComboBox1.Name = "ToolStripComboBox1"
        Me.ToolStripComboBox1.Size = New System.Drawing.Size(121, 39)
        '
        'GrpVAFR
        '
        Me.GrpVAFR.Controls.Add(Me.Dgv_vAFR)
        Me.GrpVAFR.Location = New System.Drawing.Point(970, 387)
        Me.GrpVAFR.Name = "GrpVAFR"
        Me.GrpVAFR.Size = New System.Drawing.Size(200, 100)
        Me.GrpVAFR.TabIndex = 196
        Me.GrpVAFR.TabStop = False
        Me.GrpVAFR.Text = "GrpVAFR"
        '
        'lblFontTest
        '
        Me.lblFontTest.AutoSize = True
        Me.lblFontTest.BackColor = System.Drawing.Color.Transparent
        Me.lblFontTest.Location = New System.Drawing.Point(539, 244)
        Me.lblFontTest.Name = "lblFontTest"
        Me.lblFontTest.Size = New System.Drawing.Size(70, 31)
        Me.lblFontTest.TabIndex = 197
        Me.lblFontTest.Text = "8888"
        Me.lblFontTest.Visible = False
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(14.0!, 31.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(2728, 1160)
        Me.Controls.Add(Me.lblFontTest)
        Me.Controls.Add(Me.GrpVAFR)
        Me.Controls.Add(Me.lblVer)
        Me.Controls.Add(Me.GrpChg)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.picFirst)
        Me.Controls.Add(Me.picSecond)
        Me.Controls.Add(Me.GrpRpmOption)
        Me.Controls.Add(Me.GrpTpsOption)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GrpStrtAdd)
        Me.Controls.Add(Me.GrpOtherOptions)
        Me.Controls.Add(Me.GrpIdleLimit)
        Me.Controls.Add(Me.GrpVMap)
        Me.Controls.Add(Me.GrpVIat)
        Me.Controls.Add(Me.GrpVEct)
        Me.Controls.Add(Me.GrpIatInj)
        Me.Controls.Add(Me.GrpMapMotor)
        Me.Controls.Add(Me.GrpEctMotor)
        Me.Controls.Add(Me.GrpExAdj)
        Me.Controls.Add(Me.GrpAFR_Setup)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tspAFR_Tab)
        Me.Controls.Add(Me.lblEcuGuest)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.lblLng)
        Me.Controls.Add(Me.tspNumber)
        Me.Controls.Add(Me.tspAddSub)
        Me.Controls.Add(Me.lbl_Open_vFan)
        Me.Controls.Add(Me.Dgv_No)
        Me.Controls.Add(Me.Dgv_AFR_Dat4)
        Me.Controls.Add(Me.Dgv_AFR_Dat3)
        Me.Controls.Add(Me.Dgv_AFR_Dat2)
        Me.Controls.Add(Me.Dgv_Ign_Time4)
        Me.Controls.Add(Me.Dgv_Ign_Time3)
        Me.Controls.Add(Me.Dgv_Ign_Time2)
        Me.Controls.Add(Me.Dgv_Ign_Angle4)
        Me.Controls.Add(Me.Dgv_Ign_Angle3)
        Me.Controls.Add(Me.Dgv_Ign_Angle2)
        Me.Controls.Add(Me.Dgv_Oil_Angle4)
        Me.Controls.Add(Me.Dgv_Oil_Angle3)
        Me.Controls.Add(Me.Dgv_Oil_Angle2)
        Me.Controls.Add(Me.Dgv_Oil_Time4)
        Me.Controls.Add(Me.Dgv_Oil_Time3)
        Me.Controls.Add(Me.Dgv_Oil_Time2)
        Me.Controls.Add(Me.GrpSoftSettings)
        Me.Controls.Add(Me.Dgv_Oil_Time1)
        Me.Controls.Add(Me.GrpSetup)
        Me.Controls.Add(Me.GrpInfo)
        Me.Controls.Add(Me.Dgv_MAP_INJ)
        Me.Controls.Add(Me.Dgv_ECT_IGN)
        Me.Controls.Add(Me.Dgv_ECT_INJ)
        Me.Controls.Add(Me.Dgv_AFR_Dat1)
        Me.Controls.Add(Me.Dgv_Ign_Time1)
        Me.Controls.Add(Me.Dgv_Ign_Angle1)
        Me.Controls.Add(Me.Dgv_Oil_Angle1)
        Me.Controls.Add(Me.tspFunction)
        Me.Controls.Add(Me.tspMain)
        Me.Controls.Add(Me.StuState)
        Me.Controls.Add(Me.MenuStrip)
        Me.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "FrmMain"
        Me.Text = "主窗体"
        CType(Me.Dgv_Oil_Time1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StuState.ResumeLayout(False)
        Me.StuState.PerformLayout()
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.tspMain.ResumeLayout(False)
        Me.tspMain.PerformLayout()
        CType(Me.Dgv_Oil_Angle1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Ign_Angle1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Ign_Time1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_AFR_Dat1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_ECT_INJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Ect_Motor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_ECT_IGN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tspFunction.ResumeLayout(False)
        Me.tspFunction.PerformLayout()
        CType(Me.Dgv_MAP_INJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Option, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_vAFR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpSoftSettings.ResumeLayout(False)
        Me.GrpSoftSettings.PerformLayout()
        Me.GrpSetup.ResumeLayout(False)
        Me.GrpSetup.PerformLayout()
        Me.tspNumber.ResumeLayout(False)
        Me.tspNumber.PerformLayout()
        CType(Me.Dgv_Oil_Time2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Oil_Time3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Oil_Time4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Oil_Angle2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Oil_Angle3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Oil_Angle4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Ign_Angle2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Ign_Angle3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Ign_Angle4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Ign_Time2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Ign_Time3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Ign_Time4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_AFR_Dat2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_AFR_Dat3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_AFR_Dat4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Idle_Limit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Idle_Limit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Idle_Limit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Idle_Limit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_Map_Motor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_No, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_vECT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_vIAT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv_vMAP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tspAddSub.ResumeLayout(False)
        Me.tspAddSub.PerformLayout()
        CType(Me.Dgv_EX_ADJ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tspAFR_Tab.ResumeLayout(False)
        Me.tspAFR_Tab.PerformLayout()
        Me.GrpAFR_Setup.ResumeLayout(False)
        Me.GrpAFR_Setup.PerformLayout()
        CType(Me.picOpenCloseAFR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpExAdj.ResumeLayout(False)
        Me.GrpExAdj.PerformLayout()
        Me.GrpEctMotor.ResumeLayout(False)
        Me.GrpMapMotor.ResumeLayout(False)
        Me.GrpIatInj.ResumeLayout(False)
        CType(Me.Dgv_IAT_INJ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpVEct.ResumeLayout(False)
        Me.GrpVIat.ResumeLayout(False)
        Me.GrpVMap.ResumeLayout(False)
        Me.GrpIdleLimit.ResumeLayout(False)
        Me.GrpOtherOptions.ResumeLayout(False)
        Me.GrpStrtAdd.ResumeLayout(False)
        CType(Me.Dgv_EctStrt_Add, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpTpsOption.ResumeLayout(False)
        CType(Me.Dgv_Tps_Option, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpRpmOption.ResumeLayout(False)
        CType(Me.Dgv_Rpm_Option, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSecond, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFirst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpChg.ResumeLayout(False)
        CType(Me.Dgv_Chg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip1.PerformLayout()
        Me.GrpVAFR.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripComboBox3 As ToolStripComboBox
    Friend WithEvents Dgv_Oil_Time1 As DataGridView
    Friend WithEvents StuState As StatusStrip
    Friend WithEvents tspLblUart As ToolStripStatusLabel
    Friend WithEvents MenuStrip As MenuStrip
    Friend WithEvents MenuFile As ToolStripMenuItem
    Friend WithEvents menuOpen As ToolStripMenuItem
    Friend WithEvents menuSave As ToolStripMenuItem
    Friend WithEvents menuSaveAS As ToolStripMenuItem
    Friend WithEvents MenuData As ToolStripMenuItem
    Friend WithEvents MenuCom As ToolStripMenuItem
    Friend WithEvents SwCom As ToolStripComboBox
    Friend WithEvents menuStudyTPS As ToolStripMenuItem
    Friend WithEvents menuHelp As ToolStripMenuItem
    Friend WithEvents MnuClolorSetup As ToolStripMenuItem
    Friend WithEvents menuHelpFile1 As ToolStripMenuItem
    Friend WithEvents menuAbout As ToolStripMenuItem
    Friend WithEvents menuOpenParameter As ToolStripMenuItem
    Friend WithEvents tspMain As ToolStrip
    Friend WithEvents tspBtnOpen As ToolStripButton
    Friend WithEvents tspBtnSave As ToolStripButton
    Friend WithEvents tspBtnSaveAS As ToolStripButton
    Friend WithEvents tspBtnRead As ToolStripButton
    Friend WithEvents tspBtnSend As ToolStripButton
    Friend WithEvents tspBtnReset As ToolStripButton
    Friend WithEvents tspBtnOpenClose As ToolStripButton
    Friend WithEvents tspBtnCoad As ToolStripButton
    Friend WithEvents odlg As OpenFileDialog
    Friend WithEvents tmrRxCom As Timer
    Friend WithEvents Dgv_Oil_Angle1 As DataGridView
    Friend WithEvents Dgv_Ign_Angle1 As DataGridView
    Friend WithEvents Dgv_Ign_Time1 As DataGridView
    Friend WithEvents Dgv_AFR_Dat1 As DataGridView
    Friend WithEvents Dgv_ECT_INJ As DataGridView
    Friend WithEvents Dgv_Ect_Motor As DataGridView
    Friend WithEvents ESP As System.IO.Ports.SerialPort
    Friend WithEvents Dgv_ECT_IGN As DataGridView
    Friend WithEvents OpenFileDialog2 As OpenFileDialog
    Friend WithEvents tspFunction As ToolStrip
    Friend WithEvents Dgv_MAP_INJ As DataGridView
    Friend WithEvents Dgv_Option As DataGridView
    Friend WithEvents Dgv_vAFR As DataGridView
    Friend WithEvents GrpInfo As GroupBox
    Friend WithEvents GrpSoftSettings As GroupBox
    Friend WithEvents ChkA_FVoltage As CheckBox
    Friend WithEvents ChkTpsVoltage As CheckBox
    Friend WithEvents ChkMapVoltage As CheckBox
    Friend WithEvents ChkGwVoltage As CheckBox
    Friend WithEvents GrpSetup As GroupBox
    Friend WithEvents chkSpare As CheckBox
    Friend WithEvents ChkMaxPower As CheckBox
    Friend WithEvents ChkPassword As CheckBox
    Friend WithEvents ChkNoMap As CheckBox
    Friend WithEvents ChkOnlyAngle As CheckBox
    Friend WithEvents sdlgAs As SaveFileDialog
    Friend WithEvents lblVer As Label
    Friend WithEvents sdlg As SaveFileDialog
    Friend WithEvents tspNumber As ToolStrip
    Friend WithEvents TspNo1 As ToolStripLabel
    Friend WithEvents TspNo2 As ToolStripLabel
    Friend WithEvents picSecond As PictureBox
    Friend WithEvents picFirst As PictureBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents GrpChg As GroupBox
    Friend WithEvents Dgv_Chg As DataGridView
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents ToolStripTextBox1 As ToolStripTextBox
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ToolStripTextBox2 As ToolStripTextBox
    Friend WithEvents ToolStripComboBox1 As ToolStripComboBox
    Friend WithEvents GrpVAFR As GroupBox
    Friend WithEvents lblFontTest As Label
End Class
