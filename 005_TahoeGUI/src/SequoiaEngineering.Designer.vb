Imports System.Math
Partial Class SequoiaEngineering
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SequoiaEngineering))
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnWrite = New System.Windows.Forms.Button
        Me.tbcTopLevel = New System.Windows.Forms.TabControl
        Me.tabLoopA = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cboLoopAPfmStartHigh = New System.Windows.Forms.ComboBox
        Me.nudLoopAPfmTonScaleRatio = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkLoopAPfmTonScaleEn = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.nudLoopAIbalFaultFilter = New System.Windows.Forms.NumericUpDown
        Me.cboLoopAFaultInteg = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.nudLoopAIbalFaultThreshold = New System.Windows.Forms.NumericUpDown
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.grp_LoopA_IsenseGainAdjustByIout = New System.Windows.Forms.GroupBox
        Me.nudLoopAPhaseFault = New System.Windows.Forms.NumericUpDown
        Me.lbl_LoopA_Condition = New System.Windows.Forms.Label
        Me.chkLoopAPhaseFault = New System.Windows.Forms.CheckBox
        Me.grp_LoopA_ExistingNetwork = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboLoopAPhaseLocalDrop = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboLoopAPhaseLocalAdd = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboLoopAPhaseGlobalDrop = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboLoopAPhaseGlobalAdd = New System.Windows.Forms.ComboBox
        Me.grp_LoopA_CurrentReadingTuning = New System.Windows.Forms.GroupBox
        Me.chkLoopAIgnorIvid = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.cboLoopAVstart = New System.Windows.Forms.ComboBox
        Me.cboLoopAOuvpDisabled = New System.Windows.Forms.ComboBox
        Me.lbl_LoopA_Ph5IOffset = New System.Windows.Forms.Label
        Me.lbl_LoopA_Ph3IOffset = New System.Windows.Forms.Label
        Me.lbl_LoopA_Ph1IOffsetUnit = New System.Windows.Forms.Label
        Me.nudLoopAMaxDuty = New System.Windows.Forms.NumericUpDown
        Me.lbl_LoopA_Ph1IOffset = New System.Windows.Forms.Label
        Me.lbl_LoopA_IsenGain = New System.Windows.Forms.Label
        Me.cboLoopAVoutLow = New System.Windows.Forms.ComboBox
        Me.tabLoopB = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cboLoopBPfmStartHigh = New System.Windows.Forms.ComboBox
        Me.nudLoopBPfmTonScaleRatio = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.chkLoopBPfmTonScaleEn = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.nudLoopBIbalFaultFilter = New System.Windows.Forms.NumericUpDown
        Me.cboLoopBFaultInteg = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.nudLoopBIbalFaultThreshold = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.nudLoopBPhaseFault = New System.Windows.Forms.NumericUpDown
        Me.Label14 = New System.Windows.Forms.Label
        Me.chkLoopBPhaseFault = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.cboLoopBPhaseLocalDrop = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.cboLoopBPhaseLocalAdd = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.cboLoopBPhaseGlobalDrop = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.cboLoopBPhaseGlobalAdd = New System.Windows.Forms.ComboBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.chkLoopBIgnorIvid = New System.Windows.Forms.CheckBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.cboLoopBVstart = New System.Windows.Forms.ComboBox
        Me.cboLoopBOuvpDisabled = New System.Windows.Forms.ComboBox
        Me.lblLoopBVstart = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.nudLoopBMaxDuty = New System.Windows.Forms.NumericUpDown
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.cboLoopBVoutLow = New System.Windows.Forms.ComboBox
        Me.tabGlobal = New System.Windows.Forms.TabPage
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.nudDataRdyWinStart = New System.Windows.Forms.NumericUpDown
        Me.nudSvidWdt = New System.Windows.Forms.NumericUpDown
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.chkPfmCompAddEn = New System.Windows.Forms.CheckBox
        Me.chkAtrhImmeAddEn = New System.Windows.Forms.CheckBox
        Me.chkPfmImmeExit = New System.Windows.Forms.CheckBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.nudPowerManagement = New System.Windows.Forms.NumericUpDown
        Me.Label49 = New System.Windows.Forms.Label
        Me.cboTsPulseMode = New System.Windows.Forms.ComboBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.cboFaaultErrorRatio = New System.Windows.Forms.ComboBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.cboCatFault = New System.Windows.Forms.ComboBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.nudLsfetBodyDiode = New System.Windows.Forms.NumericUpDown
        Me.cboShutdownWait = New System.Windows.Forms.ComboBox
        Me.cboFaultLpfNumFsw = New System.Windows.Forms.ComboBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.nudPtatPwlSlope = New System.Windows.Forms.NumericUpDown
        Me.Label39 = New System.Windows.Forms.Label
        Me.nudPtat0cCode = New System.Windows.Forms.NumericUpDown
        Me.chkTmonWaitOK = New System.Windows.Forms.CheckBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.nudPtatMinCode = New System.Windows.Forms.NumericUpDown
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.cboXaddr2 = New System.Windows.Forms.ComboBox
        Me.cboXaddr1 = New System.Windows.Forms.ComboBox
        Me.lblXaddr2 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.cboI2cLogicLevel = New System.Windows.Forms.ComboBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtI2cAddrBaseTrim = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.nudI2cAddrBase = New System.Windows.Forms.NumericUpDown
        Me.cboI2cAddrBaseSelection = New System.Windows.Forms.ComboBox
        Me.cboI2cResync = New System.Windows.Forms.ComboBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.cboI2cWatchdog = New System.Windows.Forms.ComboBox
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.tbcTopLevel.SuspendLayout()
        Me.tabLoopA.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudLoopAPfmTonScaleRatio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudLoopAIbalFaultFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIbalFaultThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_LoopA_IsenseGainAdjustByIout.SuspendLayout()
        CType(Me.nudLoopAPhaseFault, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_LoopA_ExistingNetwork.SuspendLayout()
        Me.grp_LoopA_CurrentReadingTuning.SuspendLayout()
        CType(Me.nudLoopAMaxDuty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopB.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudLoopBPfmTonScaleRatio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudLoopBIbalFaultFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBIbalFaultThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.nudLoopBPhaseFault, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.nudLoopBMaxDuty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGlobal.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        CType(Me.nudDataRdyWinStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSvidWdt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.nudPowerManagement, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLsfetBodyDiode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        CType(Me.nudPtatPwlSlope, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPtat0cCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPtatMinCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.nudI2cAddrBase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(536, 404)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(59, 404)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 3
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'tbcTopLevel
        '
        Me.tbcTopLevel.Controls.Add(Me.tabLoopA)
        Me.tbcTopLevel.Controls.Add(Me.tabLoopB)
        Me.tbcTopLevel.Controls.Add(Me.tabGlobal)
        Me.tbcTopLevel.Location = New System.Drawing.Point(3, 3)
        Me.tbcTopLevel.Name = "tbcTopLevel"
        Me.tbcTopLevel.SelectedIndex = 0
        Me.tbcTopLevel.Size = New System.Drawing.Size(769, 379)
        Me.tbcTopLevel.TabIndex = 5
        '
        'tabLoopA
        '
        Me.tabLoopA.BackColor = System.Drawing.Color.Azure
        Me.tabLoopA.Controls.Add(Me.GroupBox2)
        Me.tabLoopA.Controls.Add(Me.GroupBox1)
        Me.tabLoopA.Controls.Add(Me.grp_LoopA_IsenseGainAdjustByIout)
        Me.tabLoopA.Controls.Add(Me.grp_LoopA_ExistingNetwork)
        Me.tabLoopA.Controls.Add(Me.grp_LoopA_CurrentReadingTuning)
        Me.tabLoopA.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopA.Name = "tabLoopA"
        Me.tabLoopA.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopA.Size = New System.Drawing.Size(761, 353)
        Me.tabLoopA.TabIndex = 0
        Me.tabLoopA.Text = "Loop A"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboLoopAPfmStartHigh)
        Me.GroupBox2.Controls.Add(Me.nudLoopAPfmTonScaleRatio)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.chkLoopAPfmTonScaleEn)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(509, 166)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(237, 118)
        Me.GroupBox2.TabIndex = 21
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "PFM"
        '
        'cboLoopAPfmStartHigh
        '
        Me.cboLoopAPfmStartHigh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAPfmStartHigh.FormattingEnabled = True
        Me.cboLoopAPfmStartHigh.Items.AddRange(New Object() {" Start in Hi-Z", " Start in High"})
        Me.cboLoopAPfmStartHigh.Location = New System.Drawing.Point(116, 23)
        Me.cboLoopAPfmStartHigh.Name = "cboLoopAPfmStartHigh"
        Me.cboLoopAPfmStartHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAPfmStartHigh.Size = New System.Drawing.Size(87, 21)
        Me.cboLoopAPfmStartHigh.TabIndex = 23
        '
        'nudLoopAPfmTonScaleRatio
        '
        Me.nudLoopAPfmTonScaleRatio.DecimalPlaces = 3
        Me.nudLoopAPfmTonScaleRatio.Increment = New Decimal(New Integer() {97656, 0, 0, 524288})
        Me.nudLoopAPfmTonScaleRatio.Location = New System.Drawing.Point(143, 78)
        Me.nudLoopAPfmTonScaleRatio.Maximum = New Decimal(New Integer() {12402344, 0, 0, 524288})
        Me.nudLoopAPfmTonScaleRatio.Minimum = New Decimal(New Integer() {125, 0, 0, -2147287040})
        Me.nudLoopAPfmTonScaleRatio.Name = "nudLoopAPfmTonScaleRatio"
        Me.nudLoopAPfmTonScaleRatio.ReadOnly = True
        Me.nudLoopAPfmTonScaleRatio.Size = New System.Drawing.Size(60, 20)
        Me.nudLoopAPfmTonScaleRatio.TabIndex = 22
        Me.nudLoopAPfmTonScaleRatio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(17, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(124, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "pfm_ton_scale_thiz_ratio"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(19, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "pfm_en_start_high"
        '
        'chkLoopAPfmTonScaleEn
        '
        Me.chkLoopAPfmTonScaleEn.AutoSize = True
        Me.chkLoopAPfmTonScaleEn.Checked = True
        Me.chkLoopAPfmTonScaleEn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLoopAPfmTonScaleEn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLoopAPfmTonScaleEn.Location = New System.Drawing.Point(70, 52)
        Me.chkLoopAPfmTonScaleEn.Name = "chkLoopAPfmTonScaleEn"
        Me.chkLoopAPfmTonScaleEn.Size = New System.Drawing.Size(113, 17)
        Me.chkLoopAPfmTonScaleEn.TabIndex = 20
        Me.chkLoopAPfmTonScaleEn.Text = "pfm_ton_scale_en"
        Me.chkLoopAPfmTonScaleEn.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.nudLoopAIbalFaultFilter)
        Me.GroupBox1.Controls.Add(Me.cboLoopAFaultInteg)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.nudLoopAIbalFaultThreshold)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(260, 166)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(234, 118)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ibal Fault"
        '
        'nudLoopAIbalFaultFilter
        '
        Me.nudLoopAIbalFaultFilter.DecimalPlaces = 3
        Me.nudLoopAIbalFaultFilter.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAIbalFaultFilter.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopAIbalFaultFilter.Location = New System.Drawing.Point(147, 50)
        Me.nudLoopAIbalFaultFilter.Maximum = New Decimal(New Integer() {9999, 0, 0, 131072})
        Me.nudLoopAIbalFaultFilter.Name = "nudLoopAIbalFaultFilter"
        Me.nudLoopAIbalFaultFilter.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAIbalFaultFilter.TabIndex = 23
        Me.nudLoopAIbalFaultFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboLoopAFaultInteg
        '
        Me.cboLoopAFaultInteg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAFaultInteg.FormattingEnabled = True
        Me.cboLoopAFaultInteg.Items.AddRange(New Object() {"99.997%", "50%", "25%", "12.5%"})
        Me.cboLoopAFaultInteg.Location = New System.Drawing.Point(147, 77)
        Me.cboLoopAFaultInteg.Name = "cboLoopAFaultInteg"
        Me.cboLoopAFaultInteg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAFaultInteg.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopAFaultInteg.TabIndex = 22
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(17, 80)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(127, 14)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "Ibal Fault integ_thresh"
        '
        'nudLoopAIbalFaultThreshold
        '
        Me.nudLoopAIbalFaultThreshold.DecimalPlaces = 3
        Me.nudLoopAIbalFaultThreshold.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAIbalFaultThreshold.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopAIbalFaultThreshold.Location = New System.Drawing.Point(147, 24)
        Me.nudLoopAIbalFaultThreshold.Maximum = New Decimal(New Integer() {9999, 0, 0, 131072})
        Me.nudLoopAIbalFaultThreshold.Name = "nudLoopAIbalFaultThreshold"
        Me.nudLoopAIbalFaultThreshold.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAIbalFaultThreshold.TabIndex = 3
        Me.nudLoopAIbalFaultThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(58, 53)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(85, 14)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Ibal Fault Filter"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(32, 27)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(113, 14)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Ibal Fault Threshold"
        '
        'grp_LoopA_IsenseGainAdjustByIout
        '
        Me.grp_LoopA_IsenseGainAdjustByIout.Controls.Add(Me.nudLoopAPhaseFault)
        Me.grp_LoopA_IsenseGainAdjustByIout.Controls.Add(Me.lbl_LoopA_Condition)
        Me.grp_LoopA_IsenseGainAdjustByIout.Controls.Add(Me.chkLoopAPhaseFault)
        Me.grp_LoopA_IsenseGainAdjustByIout.ForeColor = System.Drawing.Color.Blue
        Me.grp_LoopA_IsenseGainAdjustByIout.Location = New System.Drawing.Point(3, 205)
        Me.grp_LoopA_IsenseGainAdjustByIout.Name = "grp_LoopA_IsenseGainAdjustByIout"
        Me.grp_LoopA_IsenseGainAdjustByIout.Size = New System.Drawing.Size(237, 79)
        Me.grp_LoopA_IsenseGainAdjustByIout.TabIndex = 17
        Me.grp_LoopA_IsenseGainAdjustByIout.TabStop = False
        Me.grp_LoopA_IsenseGainAdjustByIout.Text = "Phase Fault"
        '
        'nudLoopAPhaseFault
        '
        Me.nudLoopAPhaseFault.DecimalPlaces = 3
        Me.nudLoopAPhaseFault.Increment = New Decimal(New Integer() {97656, 0, 0, 524288})
        Me.nudLoopAPhaseFault.Location = New System.Drawing.Point(143, 19)
        Me.nudLoopAPhaseFault.Maximum = New Decimal(New Integer() {12402344, 0, 0, 524288})
        Me.nudLoopAPhaseFault.Minimum = New Decimal(New Integer() {125, 0, 0, -2147287040})
        Me.nudLoopAPhaseFault.Name = "nudLoopAPhaseFault"
        Me.nudLoopAPhaseFault.ReadOnly = True
        Me.nudLoopAPhaseFault.Size = New System.Drawing.Size(60, 20)
        Me.nudLoopAPhaseFault.TabIndex = 9
        Me.nudLoopAPhaseFault.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_LoopA_Condition
        '
        Me.lbl_LoopA_Condition.AutoSize = True
        Me.lbl_LoopA_Condition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_Condition.Location = New System.Drawing.Point(31, 21)
        Me.lbl_LoopA_Condition.Name = "lbl_LoopA_Condition"
        Me.lbl_LoopA_Condition.Size = New System.Drawing.Size(106, 13)
        Me.lbl_LoopA_Condition.TabIndex = 8
        Me.lbl_LoopA_Condition.Text = "Phase fault threshold"
        '
        'chkLoopAPhaseFault
        '
        Me.chkLoopAPhaseFault.AutoSize = True
        Me.chkLoopAPhaseFault.Checked = True
        Me.chkLoopAPhaseFault.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLoopAPhaseFault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLoopAPhaseFault.Location = New System.Drawing.Point(84, 48)
        Me.chkLoopAPhaseFault.Name = "chkLoopAPhaseFault"
        Me.chkLoopAPhaseFault.Size = New System.Drawing.Size(79, 17)
        Me.chkLoopAPhaseFault.TabIndex = 20
        Me.chkLoopAPhaseFault.Text = "Phase fault"
        Me.chkLoopAPhaseFault.UseVisualStyleBackColor = True
        '
        'grp_LoopA_ExistingNetwork
        '
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.Label8)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.cboLoopAPhaseLocalDrop)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.Label7)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.cboLoopAPhaseLocalAdd)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.Label5)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.cboLoopAPhaseGlobalDrop)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.Label1)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.cboLoopAPhaseGlobalAdd)
        Me.grp_LoopA_ExistingNetwork.ForeColor = System.Drawing.Color.Blue
        Me.grp_LoopA_ExistingNetwork.Location = New System.Drawing.Point(260, 6)
        Me.grp_LoopA_ExistingNetwork.Name = "grp_LoopA_ExistingNetwork"
        Me.grp_LoopA_ExistingNetwork.Size = New System.Drawing.Size(347, 143)
        Me.grp_LoopA_ExistingNetwork.TabIndex = 4
        Me.grp_LoopA_ExistingNetwork.TabStop = False
        Me.grp_LoopA_ExistingNetwork.Text = "Phase Add/Drop"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(9, 111)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(179, 14)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "pwm_valid_clr_auto (Local Frop)"
        '
        'cboLoopAPhaseLocalDrop
        '
        Me.cboLoopAPhaseLocalDrop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAPhaseLocalDrop.FormattingEnabled = True
        Me.cboLoopAPhaseLocalDrop.Items.AddRange(New Object() {"Immediate", "leading edge", "mid-off", "mid-on"})
        Me.cboLoopAPhaseLocalDrop.Location = New System.Drawing.Point(191, 108)
        Me.cboLoopAPhaseLocalDrop.Name = "cboLoopAPhaseLocalDrop"
        Me.cboLoopAPhaseLocalDrop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAPhaseLocalDrop.Size = New System.Drawing.Size(144, 21)
        Me.cboLoopAPhaseLocalDrop.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(9, 82)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(179, 14)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "pwm_valid_set_auto (Local Add)"
        '
        'cboLoopAPhaseLocalAdd
        '
        Me.cboLoopAPhaseLocalAdd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAPhaseLocalAdd.FormattingEnabled = True
        Me.cboLoopAPhaseLocalAdd.Items.AddRange(New Object() {"Immediate", "leading edge", "mid-off", "mid-on"})
        Me.cboLoopAPhaseLocalAdd.Location = New System.Drawing.Point(191, 79)
        Me.cboLoopAPhaseLocalAdd.Name = "cboLoopAPhaseLocalAdd"
        Me.cboLoopAPhaseLocalAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAPhaseLocalAdd.Size = New System.Drawing.Size(144, 21)
        Me.cboLoopAPhaseLocalAdd.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(18, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(169, 14)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "ph_drop_set_sel (Global Drop)"
        '
        'cboLoopAPhaseGlobalDrop
        '
        Me.cboLoopAPhaseGlobalDrop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAPhaseGlobalDrop.FormattingEnabled = True
        Me.cboLoopAPhaseGlobalDrop.Items.AddRange(New Object() {"Immediate", "Any phase leading edge", "Leading edge of phase1", "Any phase mid-off", "Mid-off of phase1", "Any phase mid-on", "Mid-on of phase1"})
        Me.cboLoopAPhaseGlobalDrop.Location = New System.Drawing.Point(191, 49)
        Me.cboLoopAPhaseGlobalDrop.Name = "cboLoopAPhaseGlobalDrop"
        Me.cboLoopAPhaseGlobalDrop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAPhaseGlobalDrop.Size = New System.Drawing.Size(144, 21)
        Me.cboLoopAPhaseGlobalDrop.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(29, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(159, 14)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "ph_add_set_sel (Global Add)"
        '
        'cboLoopAPhaseGlobalAdd
        '
        Me.cboLoopAPhaseGlobalAdd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAPhaseGlobalAdd.FormattingEnabled = True
        Me.cboLoopAPhaseGlobalAdd.Items.AddRange(New Object() {"Immediate", "Any phase leading edge", "Leading edge of phase1", "Any phase mid-off", "Mid-off of phase1", "Any phase mid-on", "Mid-on of phase1"})
        Me.cboLoopAPhaseGlobalAdd.Location = New System.Drawing.Point(191, 20)
        Me.cboLoopAPhaseGlobalAdd.Name = "cboLoopAPhaseGlobalAdd"
        Me.cboLoopAPhaseGlobalAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAPhaseGlobalAdd.Size = New System.Drawing.Size(144, 21)
        Me.cboLoopAPhaseGlobalAdd.TabIndex = 3
        '
        'grp_LoopA_CurrentReadingTuning
        '
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.chkLoopAIgnorIvid)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.Label10)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.Label9)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.cboLoopAVstart)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.cboLoopAOuvpDisabled)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lbl_LoopA_Ph5IOffset)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lbl_LoopA_Ph3IOffset)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lbl_LoopA_Ph1IOffsetUnit)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.nudLoopAMaxDuty)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lbl_LoopA_Ph1IOffset)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lbl_LoopA_IsenGain)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.cboLoopAVoutLow)
        Me.grp_LoopA_CurrentReadingTuning.ForeColor = System.Drawing.Color.Blue
        Me.grp_LoopA_CurrentReadingTuning.Location = New System.Drawing.Point(6, 6)
        Me.grp_LoopA_CurrentReadingTuning.Name = "grp_LoopA_CurrentReadingTuning"
        Me.grp_LoopA_CurrentReadingTuning.Size = New System.Drawing.Size(237, 168)
        Me.grp_LoopA_CurrentReadingTuning.TabIndex = 3
        Me.grp_LoopA_CurrentReadingTuning.TabStop = False
        Me.grp_LoopA_CurrentReadingTuning.Text = "MISC"
        '
        'chkLoopAIgnorIvid
        '
        Me.chkLoopAIgnorIvid.AutoSize = True
        Me.chkLoopAIgnorIvid.Checked = True
        Me.chkLoopAIgnorIvid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLoopAIgnorIvid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLoopAIgnorIvid.Location = New System.Drawing.Point(81, 141)
        Me.chkLoopAIgnorIvid.Name = "chkLoopAIgnorIvid"
        Me.chkLoopAIgnorIvid.Size = New System.Drawing.Size(80, 17)
        Me.chkLoopAIgnorIvid.TabIndex = 29
        Me.chkLoopAIgnorIvid.Text = "Ignore IVID"
        Me.chkLoopAIgnorIvid.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(35, 94)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(98, 14)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "when Vout lower"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(14, 35)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 14)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Lower than Vout_low"
        '
        'cboLoopAVstart
        '
        Me.cboLoopAVstart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVstart.FormattingEnabled = True
        Me.cboLoopAVstart.Items.AddRange(New Object() {"0 mV", "5 mV", "10 mV", "20 mV"})
        Me.cboLoopAVstart.Location = New System.Drawing.Point(136, 108)
        Me.cboLoopAVstart.Name = "cboLoopAVstart"
        Me.cboLoopAVstart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAVstart.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopAVstart.TabIndex = 23
        '
        'cboLoopAOuvpDisabled
        '
        Me.cboLoopAOuvpDisabled.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAOuvpDisabled.FormattingEnabled = True
        Me.cboLoopAOuvpDisabled.Items.AddRange(New Object() {"0.3 V", "0.4 V", "0.5 V", "0.6 V"})
        Me.cboLoopAOuvpDisabled.Location = New System.Drawing.Point(136, 81)
        Me.cboLoopAOuvpDisabled.Name = "cboLoopAOuvpDisabled"
        Me.cboLoopAOuvpDisabled.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAOuvpDisabled.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopAOuvpDisabled.TabIndex = 22
        '
        'lbl_LoopA_Ph5IOffset
        '
        Me.lbl_LoopA_Ph5IOffset.AutoSize = True
        Me.lbl_LoopA_Ph5IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopA_Ph5IOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_Ph5IOffset.Location = New System.Drawing.Point(95, 111)
        Me.lbl_LoopA_Ph5IOffset.Name = "lbl_LoopA_Ph5IOffset"
        Me.lbl_LoopA_Ph5IOffset.Size = New System.Drawing.Size(38, 14)
        Me.lbl_LoopA_Ph5IOffset.TabIndex = 18
        Me.lbl_LoopA_Ph5IOffset.Text = "Vstart"
        '
        'lbl_LoopA_Ph3IOffset
        '
        Me.lbl_LoopA_Ph3IOffset.AutoSize = True
        Me.lbl_LoopA_Ph3IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopA_Ph3IOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_Ph3IOffset.Location = New System.Drawing.Point(14, 80)
        Me.lbl_LoopA_Ph3IOffset.Name = "lbl_LoopA_Ph3IOffset"
        Me.lbl_LoopA_Ph3IOffset.Size = New System.Drawing.Size(119, 14)
        Me.lbl_LoopA_Ph3IOffset.TabIndex = 5
        Me.lbl_LoopA_Ph3IOffset.Text = "Fixed OUVP disabled"
        '
        'lbl_LoopA_Ph1IOffsetUnit
        '
        Me.lbl_LoopA_Ph1IOffsetUnit.AutoSize = True
        Me.lbl_LoopA_Ph1IOffsetUnit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopA_Ph1IOffsetUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_Ph1IOffsetUnit.Location = New System.Drawing.Point(205, 31)
        Me.lbl_LoopA_Ph1IOffsetUnit.Name = "lbl_LoopA_Ph1IOffsetUnit"
        Me.lbl_LoopA_Ph1IOffsetUnit.Size = New System.Drawing.Size(14, 14)
        Me.lbl_LoopA_Ph1IOffsetUnit.TabIndex = 4
        Me.lbl_LoopA_Ph1IOffsetUnit.Text = "%"
        '
        'nudLoopAMaxDuty
        '
        Me.nudLoopAMaxDuty.DecimalPlaces = 3
        Me.nudLoopAMaxDuty.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAMaxDuty.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopAMaxDuty.Location = New System.Drawing.Point(136, 27)
        Me.nudLoopAMaxDuty.Maximum = New Decimal(New Integer() {9999, 0, 0, 131072})
        Me.nudLoopAMaxDuty.Name = "nudLoopAMaxDuty"
        Me.nudLoopAMaxDuty.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAMaxDuty.TabIndex = 3
        Me.nudLoopAMaxDuty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_LoopA_Ph1IOffset
        '
        Me.lbl_LoopA_Ph1IOffset.AutoSize = True
        Me.lbl_LoopA_Ph1IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopA_Ph1IOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_Ph1IOffset.Location = New System.Drawing.Point(18, 59)
        Me.lbl_LoopA_Ph1IOffset.Name = "lbl_LoopA_Ph1IOffset"
        Me.lbl_LoopA_Ph1IOffset.Size = New System.Drawing.Size(115, 14)
        Me.lbl_LoopA_Ph1IOffset.TabIndex = 2
        Me.lbl_LoopA_Ph1IOffset.Text = "Vout_low Threshold"
        '
        'lbl_LoopA_IsenGain
        '
        Me.lbl_LoopA_IsenGain.AutoSize = True
        Me.lbl_LoopA_IsenGain.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopA_IsenGain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_IsenGain.Location = New System.Drawing.Point(43, 20)
        Me.lbl_LoopA_IsenGain.Name = "lbl_LoopA_IsenGain"
        Me.lbl_LoopA_IsenGain.Size = New System.Drawing.Size(91, 14)
        Me.lbl_LoopA_IsenGain.TabIndex = 0
        Me.lbl_LoopA_IsenGain.Text = "Max duty cycle"
        '
        'cboLoopAVoutLow
        '
        Me.cboLoopAVoutLow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVoutLow.FormattingEnabled = True
        Me.cboLoopAVoutLow.Items.AddRange(New Object() {"0.15 V", "0.2 V", "0.25 V", "0.3 V"})
        Me.cboLoopAVoutLow.Location = New System.Drawing.Point(136, 54)
        Me.cboLoopAVoutLow.Name = "cboLoopAVoutLow"
        Me.cboLoopAVoutLow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAVoutLow.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopAVoutLow.TabIndex = 1
        '
        'tabLoopB
        '
        Me.tabLoopB.BackColor = System.Drawing.Color.Azure
        Me.tabLoopB.Controls.Add(Me.GroupBox3)
        Me.tabLoopB.Controls.Add(Me.GroupBox4)
        Me.tabLoopB.Controls.Add(Me.GroupBox5)
        Me.tabLoopB.Controls.Add(Me.GroupBox6)
        Me.tabLoopB.Controls.Add(Me.GroupBox7)
        Me.tabLoopB.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopB.Name = "tabLoopB"
        Me.tabLoopB.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopB.Size = New System.Drawing.Size(761, 353)
        Me.tabLoopB.TabIndex = 1
        Me.tabLoopB.Text = "Loop B"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cboLoopBPfmStartHigh)
        Me.GroupBox3.Controls.Add(Me.nudLoopBPfmTonScaleRatio)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.chkLoopBPfmTonScaleEn)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox3.Location = New System.Drawing.Point(509, 166)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(237, 118)
        Me.GroupBox3.TabIndex = 26
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "PFM"
        '
        'cboLoopBPfmStartHigh
        '
        Me.cboLoopBPfmStartHigh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBPfmStartHigh.FormattingEnabled = True
        Me.cboLoopBPfmStartHigh.Items.AddRange(New Object() {" Start in Hi-Z", " Start in High"})
        Me.cboLoopBPfmStartHigh.Location = New System.Drawing.Point(116, 23)
        Me.cboLoopBPfmStartHigh.Name = "cboLoopBPfmStartHigh"
        Me.cboLoopBPfmStartHigh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBPfmStartHigh.Size = New System.Drawing.Size(87, 21)
        Me.cboLoopBPfmStartHigh.TabIndex = 23
        '
        'nudLoopBPfmTonScaleRatio
        '
        Me.nudLoopBPfmTonScaleRatio.DecimalPlaces = 3
        Me.nudLoopBPfmTonScaleRatio.Increment = New Decimal(New Integer() {97656, 0, 0, 524288})
        Me.nudLoopBPfmTonScaleRatio.Location = New System.Drawing.Point(143, 78)
        Me.nudLoopBPfmTonScaleRatio.Maximum = New Decimal(New Integer() {12402344, 0, 0, 524288})
        Me.nudLoopBPfmTonScaleRatio.Minimum = New Decimal(New Integer() {125, 0, 0, -2147287040})
        Me.nudLoopBPfmTonScaleRatio.Name = "nudLoopBPfmTonScaleRatio"
        Me.nudLoopBPfmTonScaleRatio.ReadOnly = True
        Me.nudLoopBPfmTonScaleRatio.Size = New System.Drawing.Size(60, 20)
        Me.nudLoopBPfmTonScaleRatio.TabIndex = 22
        Me.nudLoopBPfmTonScaleRatio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(17, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(124, 13)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "pfm_ton_scale_thiz_ratio"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(19, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(94, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "pfm_en_start_high"
        '
        'chkLoopBPfmTonScaleEn
        '
        Me.chkLoopBPfmTonScaleEn.AutoSize = True
        Me.chkLoopBPfmTonScaleEn.Checked = True
        Me.chkLoopBPfmTonScaleEn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLoopBPfmTonScaleEn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLoopBPfmTonScaleEn.Location = New System.Drawing.Point(70, 52)
        Me.chkLoopBPfmTonScaleEn.Name = "chkLoopBPfmTonScaleEn"
        Me.chkLoopBPfmTonScaleEn.Size = New System.Drawing.Size(113, 17)
        Me.chkLoopBPfmTonScaleEn.TabIndex = 20
        Me.chkLoopBPfmTonScaleEn.Text = "pfm_ton_scale_en"
        Me.chkLoopBPfmTonScaleEn.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.nudLoopBIbalFaultFilter)
        Me.GroupBox4.Controls.Add(Me.cboLoopBFaultInteg)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.nudLoopBIbalFaultThreshold)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox4.Location = New System.Drawing.Point(260, 166)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(234, 118)
        Me.GroupBox4.TabIndex = 25
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Ibal Fault"
        '
        'nudLoopBIbalFaultFilter
        '
        Me.nudLoopBIbalFaultFilter.DecimalPlaces = 3
        Me.nudLoopBIbalFaultFilter.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBIbalFaultFilter.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopBIbalFaultFilter.Location = New System.Drawing.Point(147, 50)
        Me.nudLoopBIbalFaultFilter.Maximum = New Decimal(New Integer() {9999, 0, 0, 131072})
        Me.nudLoopBIbalFaultFilter.Name = "nudLoopBIbalFaultFilter"
        Me.nudLoopBIbalFaultFilter.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBIbalFaultFilter.TabIndex = 23
        Me.nudLoopBIbalFaultFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboLoopBFaultInteg
        '
        Me.cboLoopBFaultInteg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBFaultInteg.FormattingEnabled = True
        Me.cboLoopBFaultInteg.Items.AddRange(New Object() {"99.997%", "50%", "25%", "12.5%"})
        Me.cboLoopBFaultInteg.Location = New System.Drawing.Point(147, 77)
        Me.cboLoopBFaultInteg.Name = "cboLoopBFaultInteg"
        Me.cboLoopBFaultInteg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBFaultInteg.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopBFaultInteg.TabIndex = 22
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(17, 80)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(127, 14)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Ibal Fault integ_thresh"
        '
        'nudLoopBIbalFaultThreshold
        '
        Me.nudLoopBIbalFaultThreshold.DecimalPlaces = 3
        Me.nudLoopBIbalFaultThreshold.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBIbalFaultThreshold.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopBIbalFaultThreshold.Location = New System.Drawing.Point(147, 24)
        Me.nudLoopBIbalFaultThreshold.Maximum = New Decimal(New Integer() {9999, 0, 0, 131072})
        Me.nudLoopBIbalFaultThreshold.Name = "nudLoopBIbalFaultThreshold"
        Me.nudLoopBIbalFaultThreshold.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBIbalFaultThreshold.TabIndex = 3
        Me.nudLoopBIbalFaultThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(58, 53)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(85, 14)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Ibal Fault Filter"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(32, 27)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(113, 14)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Ibal Fault Threshold"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.nudLoopBPhaseFault)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.chkLoopBPhaseFault)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox5.Location = New System.Drawing.Point(3, 205)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(237, 79)
        Me.GroupBox5.TabIndex = 24
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Phase Fault"
        '
        'nudLoopBPhaseFault
        '
        Me.nudLoopBPhaseFault.DecimalPlaces = 3
        Me.nudLoopBPhaseFault.Increment = New Decimal(New Integer() {97656, 0, 0, 524288})
        Me.nudLoopBPhaseFault.Location = New System.Drawing.Point(143, 19)
        Me.nudLoopBPhaseFault.Maximum = New Decimal(New Integer() {12402344, 0, 0, 524288})
        Me.nudLoopBPhaseFault.Minimum = New Decimal(New Integer() {125, 0, 0, -2147287040})
        Me.nudLoopBPhaseFault.Name = "nudLoopBPhaseFault"
        Me.nudLoopBPhaseFault.ReadOnly = True
        Me.nudLoopBPhaseFault.Size = New System.Drawing.Size(60, 20)
        Me.nudLoopBPhaseFault.TabIndex = 9
        Me.nudLoopBPhaseFault.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(31, 21)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(106, 13)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "Phase fault threshold"
        '
        'chkLoopBPhaseFault
        '
        Me.chkLoopBPhaseFault.AutoSize = True
        Me.chkLoopBPhaseFault.Checked = True
        Me.chkLoopBPhaseFault.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLoopBPhaseFault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLoopBPhaseFault.Location = New System.Drawing.Point(84, 48)
        Me.chkLoopBPhaseFault.Name = "chkLoopBPhaseFault"
        Me.chkLoopBPhaseFault.Size = New System.Drawing.Size(79, 17)
        Me.chkLoopBPhaseFault.TabIndex = 20
        Me.chkLoopBPhaseFault.Text = "Phase fault"
        Me.chkLoopBPhaseFault.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Controls.Add(Me.cboLoopBPhaseLocalDrop)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.cboLoopBPhaseLocalAdd)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.cboLoopBPhaseGlobalDrop)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Controls.Add(Me.cboLoopBPhaseGlobalAdd)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox6.Location = New System.Drawing.Point(260, 6)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(347, 143)
        Me.GroupBox6.TabIndex = 23
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Phase Add/Drop"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(9, 111)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(179, 14)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "pwm_valid_clr_auto (Local Frop)"
        '
        'cboLoopBPhaseLocalDrop
        '
        Me.cboLoopBPhaseLocalDrop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBPhaseLocalDrop.FormattingEnabled = True
        Me.cboLoopBPhaseLocalDrop.Items.AddRange(New Object() {"Immediate", "leading edge", "mid-off", "mid-on"})
        Me.cboLoopBPhaseLocalDrop.Location = New System.Drawing.Point(191, 108)
        Me.cboLoopBPhaseLocalDrop.Name = "cboLoopBPhaseLocalDrop"
        Me.cboLoopBPhaseLocalDrop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBPhaseLocalDrop.Size = New System.Drawing.Size(144, 21)
        Me.cboLoopBPhaseLocalDrop.TabIndex = 9
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(9, 82)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(179, 14)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "pwm_valid_set_auto (Local Add)"
        '
        'cboLoopBPhaseLocalAdd
        '
        Me.cboLoopBPhaseLocalAdd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBPhaseLocalAdd.FormattingEnabled = True
        Me.cboLoopBPhaseLocalAdd.Items.AddRange(New Object() {"Immediate", "leading edge", "mid-off", "mid-on"})
        Me.cboLoopBPhaseLocalAdd.Location = New System.Drawing.Point(191, 79)
        Me.cboLoopBPhaseLocalAdd.Name = "cboLoopBPhaseLocalAdd"
        Me.cboLoopBPhaseLocalAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBPhaseLocalAdd.Size = New System.Drawing.Size(144, 21)
        Me.cboLoopBPhaseLocalAdd.TabIndex = 7
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(18, 52)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(169, 14)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "ph_drop_set_sel (Global Drop)"
        '
        'cboLoopBPhaseGlobalDrop
        '
        Me.cboLoopBPhaseGlobalDrop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBPhaseGlobalDrop.FormattingEnabled = True
        Me.cboLoopBPhaseGlobalDrop.Items.AddRange(New Object() {"Immediate", "Any phase leading edge", "Leading edge of phase1", "Any phase mid-off", "Mid-off of phase1", "Any phase mid-on", "Mid-on of phase1"})
        Me.cboLoopBPhaseGlobalDrop.Location = New System.Drawing.Point(191, 49)
        Me.cboLoopBPhaseGlobalDrop.Name = "cboLoopBPhaseGlobalDrop"
        Me.cboLoopBPhaseGlobalDrop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBPhaseGlobalDrop.Size = New System.Drawing.Size(144, 21)
        Me.cboLoopBPhaseGlobalDrop.TabIndex = 5
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(29, 23)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(159, 14)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "ph_add_set_sel (Global Add)"
        '
        'cboLoopBPhaseGlobalAdd
        '
        Me.cboLoopBPhaseGlobalAdd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBPhaseGlobalAdd.FormattingEnabled = True
        Me.cboLoopBPhaseGlobalAdd.Items.AddRange(New Object() {"Immediate", "Any phase leading edge", "Leading edge of phase1", "Any phase mid-off", "Mid-off of phase1", "Any phase mid-on", "Mid-on of phase1"})
        Me.cboLoopBPhaseGlobalAdd.Location = New System.Drawing.Point(191, 20)
        Me.cboLoopBPhaseGlobalAdd.Name = "cboLoopBPhaseGlobalAdd"
        Me.cboLoopBPhaseGlobalAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBPhaseGlobalAdd.Size = New System.Drawing.Size(144, 21)
        Me.cboLoopBPhaseGlobalAdd.TabIndex = 3
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chkLoopBIgnorIvid)
        Me.GroupBox7.Controls.Add(Me.Label22)
        Me.GroupBox7.Controls.Add(Me.Label23)
        Me.GroupBox7.Controls.Add(Me.cboLoopBVstart)
        Me.GroupBox7.Controls.Add(Me.cboLoopBOuvpDisabled)
        Me.GroupBox7.Controls.Add(Me.lblLoopBVstart)
        Me.GroupBox7.Controls.Add(Me.Label25)
        Me.GroupBox7.Controls.Add(Me.Label26)
        Me.GroupBox7.Controls.Add(Me.nudLoopBMaxDuty)
        Me.GroupBox7.Controls.Add(Me.Label27)
        Me.GroupBox7.Controls.Add(Me.Label28)
        Me.GroupBox7.Controls.Add(Me.cboLoopBVoutLow)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox7.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(237, 168)
        Me.GroupBox7.TabIndex = 22
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "MISC"
        '
        'chkLoopBIgnorIvid
        '
        Me.chkLoopBIgnorIvid.AutoSize = True
        Me.chkLoopBIgnorIvid.Checked = True
        Me.chkLoopBIgnorIvid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLoopBIgnorIvid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLoopBIgnorIvid.Location = New System.Drawing.Point(81, 141)
        Me.chkLoopBIgnorIvid.Name = "chkLoopBIgnorIvid"
        Me.chkLoopBIgnorIvid.Size = New System.Drawing.Size(80, 17)
        Me.chkLoopBIgnorIvid.TabIndex = 29
        Me.chkLoopBIgnorIvid.Text = "Ignore IVID"
        Me.chkLoopBIgnorIvid.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(35, 94)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(98, 14)
        Me.Label22.TabIndex = 28
        Me.Label22.Text = "when Vout lower"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(14, 35)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(120, 14)
        Me.Label23.TabIndex = 27
        Me.Label23.Text = "Lower than Vout_low"
        '
        'cboLoopBVstart
        '
        Me.cboLoopBVstart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVstart.FormattingEnabled = True
        Me.cboLoopBVstart.Items.AddRange(New Object() {"0 mV", "5 mV", "10 mV", "20 mV"})
        Me.cboLoopBVstart.Location = New System.Drawing.Point(136, 108)
        Me.cboLoopBVstart.Name = "cboLoopBVstart"
        Me.cboLoopBVstart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBVstart.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopBVstart.TabIndex = 23
        '
        'cboLoopBOuvpDisabled
        '
        Me.cboLoopBOuvpDisabled.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBOuvpDisabled.FormattingEnabled = True
        Me.cboLoopBOuvpDisabled.Items.AddRange(New Object() {"0.3 V", "0.4 V", "0.5 V", "0.6 V"})
        Me.cboLoopBOuvpDisabled.Location = New System.Drawing.Point(136, 81)
        Me.cboLoopBOuvpDisabled.Name = "cboLoopBOuvpDisabled"
        Me.cboLoopBOuvpDisabled.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBOuvpDisabled.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopBOuvpDisabled.TabIndex = 22
        '
        'lblLoopBVstart
        '
        Me.lblLoopBVstart.AutoSize = True
        Me.lblLoopBVstart.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBVstart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBVstart.Location = New System.Drawing.Point(95, 111)
        Me.lblLoopBVstart.Name = "lblLoopBVstart"
        Me.lblLoopBVstart.Size = New System.Drawing.Size(38, 14)
        Me.lblLoopBVstart.TabIndex = 18
        Me.lblLoopBVstart.Text = "Vstart"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(14, 80)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(119, 14)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "Fixed OUVP disabled"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(205, 31)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(14, 14)
        Me.Label26.TabIndex = 4
        Me.Label26.Text = "%"
        '
        'nudLoopBMaxDuty
        '
        Me.nudLoopBMaxDuty.DecimalPlaces = 3
        Me.nudLoopBMaxDuty.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBMaxDuty.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopBMaxDuty.Location = New System.Drawing.Point(136, 27)
        Me.nudLoopBMaxDuty.Maximum = New Decimal(New Integer() {9999, 0, 0, 131072})
        Me.nudLoopBMaxDuty.Name = "nudLoopBMaxDuty"
        Me.nudLoopBMaxDuty.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBMaxDuty.TabIndex = 3
        Me.nudLoopBMaxDuty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(18, 59)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(115, 14)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "Vout_low Threshold"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(43, 20)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(91, 14)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Max duty cycle"
        '
        'cboLoopBVoutLow
        '
        Me.cboLoopBVoutLow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVoutLow.FormattingEnabled = True
        Me.cboLoopBVoutLow.Items.AddRange(New Object() {"0.15 V", "0.2 V", "0.25 V", "0.3 V"})
        Me.cboLoopBVoutLow.Location = New System.Drawing.Point(136, 54)
        Me.cboLoopBVoutLow.Name = "cboLoopBVoutLow"
        Me.cboLoopBVoutLow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBVoutLow.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopBVoutLow.TabIndex = 1
        '
        'tabGlobal
        '
        Me.tabGlobal.Controls.Add(Me.GroupBox12)
        Me.tabGlobal.Controls.Add(Me.GroupBox11)
        Me.tabGlobal.Controls.Add(Me.GroupBox10)
        Me.tabGlobal.Controls.Add(Me.GroupBox9)
        Me.tabGlobal.Controls.Add(Me.GroupBox8)
        Me.tabGlobal.Location = New System.Drawing.Point(4, 22)
        Me.tabGlobal.Name = "tabGlobal"
        Me.tabGlobal.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGlobal.Size = New System.Drawing.Size(761, 353)
        Me.tabGlobal.TabIndex = 2
        Me.tabGlobal.Text = "Global"
        Me.tabGlobal.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.nudDataRdyWinStart)
        Me.GroupBox12.Controls.Add(Me.nudSvidWdt)
        Me.GroupBox12.Controls.Add(Me.Label51)
        Me.GroupBox12.Controls.Add(Me.Label52)
        Me.GroupBox12.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox12.Location = New System.Drawing.Point(285, 256)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(226, 84)
        Me.GroupBox12.TabIndex = 35
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "SVID"
        '
        'nudDataRdyWinStart
        '
        Me.nudDataRdyWinStart.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDataRdyWinStart.Location = New System.Drawing.Point(133, 48)
        Me.nudDataRdyWinStart.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudDataRdyWinStart.Name = "nudDataRdyWinStart"
        Me.nudDataRdyWinStart.Size = New System.Drawing.Size(67, 20)
        Me.nudDataRdyWinStart.TabIndex = 30
        Me.nudDataRdyWinStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudSvidWdt
        '
        Me.nudSvidWdt.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSvidWdt.Location = New System.Drawing.Point(133, 19)
        Me.nudSvidWdt.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudSvidWdt.Name = "nudSvidWdt"
        Me.nudSvidWdt.Size = New System.Drawing.Size(67, 20)
        Me.nudSvidWdt.TabIndex = 3
        Me.nudSvidWdt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(22, 51)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(109, 14)
        Me.Label51.TabIndex = 31
        Me.Label51.Text = "data_rdy_win_start"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label52.Location = New System.Drawing.Point(72, 22)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(59, 14)
        Me.Label52.TabIndex = 27
        Me.Label52.Text = "SVID WDT"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.chkPfmCompAddEn)
        Me.GroupBox11.Controls.Add(Me.chkAtrhImmeAddEn)
        Me.GroupBox11.Controls.Add(Me.chkPfmImmeExit)
        Me.GroupBox11.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox11.Location = New System.Drawing.Point(559, 169)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(192, 101)
        Me.GroupBox11.TabIndex = 34
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Phase Add/Drop"
        '
        'chkPfmCompAddEn
        '
        Me.chkPfmCompAddEn.AutoSize = True
        Me.chkPfmCompAddEn.Checked = True
        Me.chkPfmCompAddEn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPfmCompAddEn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPfmCompAddEn.Location = New System.Drawing.Point(31, 69)
        Me.chkPfmCompAddEn.Name = "chkPfmCompAddEn"
        Me.chkPfmCompAddEn.Size = New System.Drawing.Size(117, 17)
        Me.chkPfmCompAddEn.TabIndex = 31
        Me.chkPfmCompAddEn.Text = "pfm_comp_add_en"
        Me.chkPfmCompAddEn.UseVisualStyleBackColor = True
        '
        'chkAtrhImmeAddEn
        '
        Me.chkAtrhImmeAddEn.AutoSize = True
        Me.chkAtrhImmeAddEn.Checked = True
        Me.chkAtrhImmeAddEn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAtrhImmeAddEn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAtrhImmeAddEn.Location = New System.Drawing.Point(31, 46)
        Me.chkAtrhImmeAddEn.Name = "chkAtrhImmeAddEn"
        Me.chkAtrhImmeAddEn.Size = New System.Drawing.Size(139, 17)
        Me.chkAtrhImmeAddEn.TabIndex = 30
        Me.chkAtrhImmeAddEn.Text = "atrh_immediate_add_en"
        Me.chkAtrhImmeAddEn.UseVisualStyleBackColor = True
        '
        'chkPfmImmeExit
        '
        Me.chkPfmImmeExit.AutoSize = True
        Me.chkPfmImmeExit.Checked = True
        Me.chkPfmImmeExit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPfmImmeExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPfmImmeExit.Location = New System.Drawing.Point(31, 23)
        Me.chkPfmImmeExit.Name = "chkPfmImmeExit"
        Me.chkPfmImmeExit.Size = New System.Drawing.Size(136, 17)
        Me.chkPfmImmeExit.TabIndex = 29
        Me.chkPfmImmeExit.Text = "pfm_en_immediate_exit"
        Me.chkPfmImmeExit.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.nudPowerManagement)
        Me.GroupBox10.Controls.Add(Me.Label49)
        Me.GroupBox10.Controls.Add(Me.cboTsPulseMode)
        Me.GroupBox10.Controls.Add(Me.Label47)
        Me.GroupBox10.Controls.Add(Me.cboFaaultErrorRatio)
        Me.GroupBox10.Controls.Add(Me.Label46)
        Me.GroupBox10.Controls.Add(Me.cboCatFault)
        Me.GroupBox10.Controls.Add(Me.Label45)
        Me.GroupBox10.Controls.Add(Me.Label42)
        Me.GroupBox10.Controls.Add(Me.Label43)
        Me.GroupBox10.Controls.Add(Me.Label44)
        Me.GroupBox10.Controls.Add(Me.nudLsfetBodyDiode)
        Me.GroupBox10.Controls.Add(Me.cboShutdownWait)
        Me.GroupBox10.Controls.Add(Me.cboFaultLpfNumFsw)
        Me.GroupBox10.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox10.Location = New System.Drawing.Point(241, 9)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(308, 230)
        Me.GroupBox10.TabIndex = 34
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "MISC"
        '
        'nudPowerManagement
        '
        Me.nudPowerManagement.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPowerManagement.Location = New System.Drawing.Point(173, 85)
        Me.nudPowerManagement.Maximum = New Decimal(New Integer() {-1, 65535, 0, 0})
        Me.nudPowerManagement.Name = "nudPowerManagement"
        Me.nudPowerManagement.Size = New System.Drawing.Size(117, 20)
        Me.nudPowerManagement.TabIndex = 42
        Me.nudPowerManagement.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(82, 196)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(89, 14)
        Me.Label49.TabIndex = 41
        Me.Label49.Text = "ts_pulse_mode"
        '
        'cboTsPulseMode
        '
        Me.cboTsPulseMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTsPulseMode.FormattingEnabled = True
        Me.cboTsPulseMode.Items.AddRange(New Object() {"Off", "1000us Rate", "500us Rate", "250us Rate"})
        Me.cboTsPulseMode.Location = New System.Drawing.Point(173, 193)
        Me.cboTsPulseMode.Name = "cboTsPulseMode"
        Me.cboTsPulseMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTsPulseMode.Size = New System.Drawing.Size(117, 21)
        Me.cboTsPulseMode.TabIndex = 40
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(26, 87)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(143, 14)
        Me.Label47.TabIndex = 39
        Me.Label47.Text = "Power Management (Hex)"
        '
        'cboFaaultErrorRatio
        '
        Me.cboFaaultErrorRatio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFaaultErrorRatio.FormattingEnabled = True
        Me.cboFaaultErrorRatio.Items.AddRange(New Object() {"11.1 % Threshold", "20% Threshold", "27.3% Threshold", "33.3% Threshold", "42.9% Threshold", "50% Threshold", "60% Threshold", "66.7% Threshold"})
        Me.cboFaaultErrorRatio.Location = New System.Drawing.Point(173, 57)
        Me.cboFaaultErrorRatio.Name = "cboFaaultErrorRatio"
        Me.cboFaaultErrorRatio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFaaultErrorRatio.Size = New System.Drawing.Size(117, 21)
        Me.cboFaaultErrorRatio.TabIndex = 37
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(13, 60)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(158, 14)
        Me.Label46.TabIndex = 36
        Me.Label46.Text = "Fault IADC Error Ratio Select"
        '
        'cboCatFault
        '
        Me.cboCatFault.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCatFault.FormattingEnabled = True
        Me.cboCatFault.Items.AddRange(New Object() {"CatFault only", "OOVP + CatFault"})
        Me.cboCatFault.Location = New System.Drawing.Point(173, 30)
        Me.cboCatFault.Name = "cboCatFault"
        Me.cboCatFault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCatFault.Size = New System.Drawing.Size(117, 21)
        Me.cboCatFault.TabIndex = 35
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(64, 33)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(105, 14)
        Me.Label45.TabIndex = 34
        Me.Label45.Text = "Catastrophic Fault"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(66, 170)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(105, 14)
        Me.Label42.TabIndex = 33
        Me.Label42.Text = "fault_lpf_num_fsw"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(84, 142)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(87, 14)
        Me.Label43.TabIndex = 31
        Me.Label43.Text = "Shutdown Wait"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(66, 114)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(105, 14)
        Me.Label44.TabIndex = 27
        Me.Label44.Text = "LSFET Body Diode"
        '
        'nudLsfetBodyDiode
        '
        Me.nudLsfetBodyDiode.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLsfetBodyDiode.Location = New System.Drawing.Point(173, 111)
        Me.nudLsfetBodyDiode.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLsfetBodyDiode.Name = "nudLsfetBodyDiode"
        Me.nudLsfetBodyDiode.Size = New System.Drawing.Size(67, 20)
        Me.nudLsfetBodyDiode.TabIndex = 3
        Me.nudLsfetBodyDiode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboShutdownWait
        '
        Me.cboShutdownWait.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShutdownWait.FormattingEnabled = True
        Me.cboShutdownWait.Items.AddRange(New Object() {"33.3 nS", "32 mS"})
        Me.cboShutdownWait.Location = New System.Drawing.Point(173, 139)
        Me.cboShutdownWait.Name = "cboShutdownWait"
        Me.cboShutdownWait.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboShutdownWait.Size = New System.Drawing.Size(117, 21)
        Me.cboShutdownWait.TabIndex = 1
        '
        'cboFaultLpfNumFsw
        '
        Me.cboFaultLpfNumFsw.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFaultLpfNumFsw.FormattingEnabled = True
        Me.cboFaultLpfNumFsw.Items.AddRange(New Object() {"50 Fsw Period", "75 Fsw Period", "100 Fsw Period", "150 Fsw Period", " 200 Fsw Period", "250 Fsw Period", "300 Fsw Period", "400 Fsw Period"})
        Me.cboFaultLpfNumFsw.Location = New System.Drawing.Point(173, 166)
        Me.cboFaultLpfNumFsw.Name = "cboFaultLpfNumFsw"
        Me.cboFaultLpfNumFsw.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFaultLpfNumFsw.Size = New System.Drawing.Size(117, 21)
        Me.cboFaultLpfNumFsw.TabIndex = 22
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label41)
        Me.GroupBox9.Controls.Add(Me.nudPtatPwlSlope)
        Me.GroupBox9.Controls.Add(Me.Label39)
        Me.GroupBox9.Controls.Add(Me.nudPtat0cCode)
        Me.GroupBox9.Controls.Add(Me.chkTmonWaitOK)
        Me.GroupBox9.Controls.Add(Me.Label36)
        Me.GroupBox9.Controls.Add(Me.nudPtatMinCode)
        Me.GroupBox9.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox9.Location = New System.Drawing.Point(559, 9)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(192, 146)
        Me.GroupBox9.TabIndex = 30
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Temperature"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(13, 109)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(89, 14)
        Me.Label41.TabIndex = 33
        Me.Label41.Text = "ptat_pwl_slope"
        '
        'nudPtatPwlSlope
        '
        Me.nudPtatPwlSlope.DecimalPlaces = 3
        Me.nudPtatPwlSlope.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPtatPwlSlope.Location = New System.Drawing.Point(104, 106)
        Me.nudPtatPwlSlope.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudPtatPwlSlope.Name = "nudPtatPwlSlope"
        Me.nudPtatPwlSlope.Size = New System.Drawing.Size(82, 20)
        Me.nudPtatPwlSlope.TabIndex = 32
        Me.nudPtatPwlSlope.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(20, 79)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(82, 14)
        Me.Label39.TabIndex = 31
        Me.Label39.Text = "ptat_0c_code"
        '
        'nudPtat0cCode
        '
        Me.nudPtat0cCode.DecimalPlaces = 3
        Me.nudPtat0cCode.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPtat0cCode.Location = New System.Drawing.Point(104, 76)
        Me.nudPtat0cCode.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudPtat0cCode.Name = "nudPtat0cCode"
        Me.nudPtat0cCode.Size = New System.Drawing.Size(82, 20)
        Me.nudPtat0cCode.TabIndex = 30
        Me.nudPtat0cCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPtat0cCode.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'chkTmonWaitOK
        '
        Me.chkTmonWaitOK.AutoSize = True
        Me.chkTmonWaitOK.Checked = True
        Me.chkTmonWaitOK.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTmonWaitOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTmonWaitOK.Location = New System.Drawing.Point(49, 23)
        Me.chkTmonWaitOK.Name = "chkTmonWaitOK"
        Me.chkTmonWaitOK.Size = New System.Drawing.Size(96, 17)
        Me.chkTmonWaitOK.TabIndex = 29
        Me.chkTmonWaitOK.Text = "Tmon Wait OK"
        Me.chkTmonWaitOK.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(15, 50)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(87, 14)
        Me.Label36.TabIndex = 27
        Me.Label36.Text = "ptat_min_code"
        '
        'nudPtatMinCode
        '
        Me.nudPtatMinCode.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPtatMinCode.Location = New System.Drawing.Point(104, 47)
        Me.nudPtatMinCode.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudPtatMinCode.Name = "nudPtatMinCode"
        Me.nudPtatMinCode.Size = New System.Drawing.Size(82, 20)
        Me.nudPtatMinCode.TabIndex = 3
        Me.nudPtatMinCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label34)
        Me.GroupBox8.Controls.Add(Me.cboXaddr2)
        Me.GroupBox8.Controls.Add(Me.cboXaddr1)
        Me.GroupBox8.Controls.Add(Me.lblXaddr2)
        Me.GroupBox8.Controls.Add(Me.Label37)
        Me.GroupBox8.Controls.Add(Me.Label38)
        Me.GroupBox8.Controls.Add(Me.cboI2cLogicLevel)
        Me.GroupBox8.Controls.Add(Me.Label32)
        Me.GroupBox8.Controls.Add(Me.txtI2cAddrBaseTrim)
        Me.GroupBox8.Controls.Add(Me.Label29)
        Me.GroupBox8.Controls.Add(Me.nudI2cAddrBase)
        Me.GroupBox8.Controls.Add(Me.cboI2cAddrBaseSelection)
        Me.GroupBox8.Controls.Add(Me.cboI2cResync)
        Me.GroupBox8.Controls.Add(Me.Label30)
        Me.GroupBox8.Controls.Add(Me.Label31)
        Me.GroupBox8.Controls.Add(Me.Label33)
        Me.GroupBox8.Controls.Add(Me.cboI2cWatchdog)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox8.Location = New System.Drawing.Point(9, 9)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(226, 246)
        Me.GroupBox8.TabIndex = 23
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "I2C Communication"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(58, 144)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(84, 14)
        Me.Label34.TabIndex = 48
        Me.Label34.Text = "ATE Trim (Hex)"
        '
        'cboXaddr2
        '
        Me.cboXaddr2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboXaddr2.FormattingEnabled = True
        Me.cboXaddr2.Items.AddRange(New Object() {"Disabled", "Enabled"})
        Me.cboXaddr2.Location = New System.Drawing.Point(145, 214)
        Me.cboXaddr2.Name = "cboXaddr2"
        Me.cboXaddr2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboXaddr2.Size = New System.Drawing.Size(67, 21)
        Me.cboXaddr2.TabIndex = 47
        '
        'cboXaddr1
        '
        Me.cboXaddr1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboXaddr1.FormattingEnabled = True
        Me.cboXaddr1.Items.AddRange(New Object() {"Disabled", "Enabled"})
        Me.cboXaddr1.Location = New System.Drawing.Point(145, 187)
        Me.cboXaddr1.Name = "cboXaddr1"
        Me.cboXaddr1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboXaddr1.Size = New System.Drawing.Size(67, 21)
        Me.cboXaddr1.TabIndex = 46
        '
        'lblXaddr2
        '
        Me.lblXaddr2.AutoSize = True
        Me.lblXaddr2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXaddr2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblXaddr2.Location = New System.Drawing.Point(16, 217)
        Me.lblXaddr2.Name = "lblXaddr2"
        Me.lblXaddr2.Size = New System.Drawing.Size(127, 14)
        Me.lblXaddr2.TabIndex = 45
        Me.lblXaddr2.Text = "XADDR2 Measurement"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(16, 190)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(127, 14)
        Me.Label37.TabIndex = 44
        Me.Label37.Text = "XADDR1 Measurement"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(29, 163)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(114, 14)
        Me.Label38.TabIndex = 43
        Me.Label38.Text = "I2C Bus Logic Level"
        '
        'cboI2cLogicLevel
        '
        Me.cboI2cLogicLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboI2cLogicLevel.FormattingEnabled = True
        Me.cboI2cLogicLevel.Items.AddRange(New Object() {"1.8V", "3.3V"})
        Me.cboI2cLogicLevel.Location = New System.Drawing.Point(145, 160)
        Me.cboI2cLogicLevel.Name = "cboI2cLogicLevel"
        Me.cboI2cLogicLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboI2cLogicLevel.Size = New System.Drawing.Size(67, 21)
        Me.cboI2cLogicLevel.TabIndex = 42
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(59, 130)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(82, 14)
        Me.Label32.TabIndex = 41
        Me.Label32.Text = "I2C Addr Base"
        '
        'txtI2cAddrBaseTrim
        '
        Me.txtI2cAddrBaseTrim.Location = New System.Drawing.Point(145, 133)
        Me.txtI2cAddrBaseTrim.Name = "txtI2cAddrBaseTrim"
        Me.txtI2cAddrBaseTrim.ReadOnly = True
        Me.txtI2cAddrBaseTrim.Size = New System.Drawing.Size(67, 20)
        Me.txtI2cAddrBaseTrim.TabIndex = 40
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(30, 108)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(113, 14)
        Me.Label29.TabIndex = 35
        Me.Label29.Text = "I2C Addr Base (Hex)"
        '
        'nudI2cAddrBase
        '
        Me.nudI2cAddrBase.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudI2cAddrBase.Location = New System.Drawing.Point(145, 105)
        Me.nudI2cAddrBase.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudI2cAddrBase.Name = "nudI2cAddrBase"
        Me.nudI2cAddrBase.Size = New System.Drawing.Size(67, 20)
        Me.nudI2cAddrBase.TabIndex = 34
        Me.nudI2cAddrBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboI2cAddrBaseSelection
        '
        Me.cboI2cAddrBaseSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboI2cAddrBaseSelection.FormattingEnabled = True
        Me.cboI2cAddrBaseSelection.Items.AddRange(New Object() {"Config", "ATE Trim"})
        Me.cboI2cAddrBaseSelection.Location = New System.Drawing.Point(145, 75)
        Me.cboI2cAddrBaseSelection.Name = "cboI2cAddrBaseSelection"
        Me.cboI2cAddrBaseSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboI2cAddrBaseSelection.Size = New System.Drawing.Size(67, 21)
        Me.cboI2cAddrBaseSelection.TabIndex = 23
        '
        'cboI2cResync
        '
        Me.cboI2cResync.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboI2cResync.FormattingEnabled = True
        Me.cboI2cResync.Items.AddRange(New Object() {"Disabled", "Enabled"})
        Me.cboI2cResync.Location = New System.Drawing.Point(145, 46)
        Me.cboI2cResync.Name = "cboI2cResync"
        Me.cboI2cResync.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboI2cResync.Size = New System.Drawing.Size(67, 21)
        Me.cboI2cResync.TabIndex = 22
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(6, 78)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(137, 14)
        Me.Label30.TabIndex = 18
        Me.Label30.Text = "I2C Addr Base Selection"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(73, 49)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(69, 14)
        Me.Label31.TabIndex = 5
        Me.Label31.Text = "I2C Resync"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(60, 23)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(82, 14)
        Me.Label33.TabIndex = 2
        Me.Label33.Text = "I2C Watchdog"
        '
        'cboI2cWatchdog
        '
        Me.cboI2cWatchdog.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboI2cWatchdog.FormattingEnabled = True
        Me.cboI2cWatchdog.Items.AddRange(New Object() {"Disabled", "Enabled"})
        Me.cboI2cWatchdog.Location = New System.Drawing.Point(145, 19)
        Me.cboI2cWatchdog.Name = "cboI2cWatchdog"
        Me.cboI2cWatchdog.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboI2cWatchdog.Size = New System.Drawing.Size(67, 21)
        Me.cboI2cWatchdog.TabIndex = 1
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider1.ContainerControl = Me
        Me.ErrorProvider1.Icon = CType(resources.GetObject("ErrorProvider1.Icon"), System.Drawing.Icon)
        '
        'WarningProvider
        '
        Me.WarningProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.WarningProvider.ContainerControl = Me
        Me.WarningProvider.Icon = CType(resources.GetObject("WarningProvider.Icon"), System.Drawing.Icon)
        '
        'tmrErrorProvider
        '
        Me.tmrErrorProvider.Interval = 500
        '
        'errWriteButton
        '
        Me.errWriteButton.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errWriteButton.ContainerControl = Me
        Me.errWriteButton.Icon = CType(resources.GetObject("errWriteButton.Icon"), System.Drawing.Icon)
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(248, 404)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 61
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp.BackgroundImage = My.Resources.Resources.HelpFileIcon
        Me.btnHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnHelp.FlatAppearance.BorderSize = 0
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Location = New System.Drawing.Point(660, 399)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(39, 34)
        Me.btnHelp.TabIndex = 897
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'SequoiaEngineering
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(773, 450)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "SequoiaEngineering"
        Me.Text = "Sequoia"
        Me.tbcTopLevel.ResumeLayout(False)
        Me.tabLoopA.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudLoopAPfmTonScaleRatio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudLoopAIbalFaultFilter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIbalFaultThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_LoopA_IsenseGainAdjustByIout.ResumeLayout(False)
        Me.grp_LoopA_IsenseGainAdjustByIout.PerformLayout()
        CType(Me.nudLoopAPhaseFault, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_LoopA_ExistingNetwork.ResumeLayout(False)
        Me.grp_LoopA_ExistingNetwork.PerformLayout()
        Me.grp_LoopA_CurrentReadingTuning.ResumeLayout(False)
        Me.grp_LoopA_CurrentReadingTuning.PerformLayout()
        CType(Me.nudLoopAMaxDuty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopB.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudLoopBPfmTonScaleRatio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nudLoopBIbalFaultFilter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBIbalFaultThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.nudLoopBPhaseFault, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.nudLoopBMaxDuty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGlobal.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.nudDataRdyWinStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSvidWdt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.nudPowerManagement, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLsfetBodyDiode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.nudPtatPwlSlope, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPtat0cCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPtatMinCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.nudI2cAddrBase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
