Partial Class SequoiaTorritix
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SequoiaTorritix))
        Me.PanelcboLoopBScaling = New System.Windows.Forms.Panel()
        Me.cboLoopBScaling = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.nudLoopBLoadline = New System.Windows.Forms.NumericUpDown()
        Me.txtLoopBScalingEff = New System.Windows.Forms.TextBox()
        Me.txtLoopBLoadlineEff = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lbl_LoopA_DCRTCUnit = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.nudLoopBIoffset = New System.Windows.Forms.NumericUpDown()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.nudLoopBIsenGain = New System.Windows.Forms.NumericUpDown()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.nudLoopBIsenGainTC = New System.Windows.Forms.NumericUpDown()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.nudLoopBGainAdjust = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.nudLoopBCondition = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.grpLoopA = New System.Windows.Forms.GroupBox()
        Me.PanelcboLoopAScaling = New System.Windows.Forms.Panel()
        Me.cboLoopAScaling = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.nudLoopALoadline = New System.Windows.Forms.NumericUpDown()
        Me.txtLoopAScalingEff = New System.Windows.Forms.TextBox()
        Me.txtLoopALoadlineEff = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkDriverId3v3 = New System.Windows.Forms.CheckBox()
        Me.chkDriverId2v1 = New System.Windows.Forms.CheckBox()
        Me.chkDriverId1v2 = New System.Windows.Forms.CheckBox()
        Me.chkDriverId0V = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtDriverID = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.grpLoopBCurrentSense = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown4 = New System.Windows.Forms.NumericUpDown()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.NumericUpDown5 = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudLoopACondition = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudLoopAGainAdjust = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudLoopAIsenGainTc = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAIsenGain = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudLoopAIoffset = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.chkEnableDriverID = New System.Windows.Forms.CheckBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cboPhaseSelection = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.grpIMON = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cboImonDrive = New System.Windows.Forms.ComboBox()
        Me.cboImonPolarity = New System.Windows.Forms.ComboBox()
        Me.cboImonFunction = New System.Windows.Forms.ComboBox()
        Me.grpLoopBLoadline = New System.Windows.Forms.GroupBox()
        Me.grpTrackCurSenseEstimator = New System.Windows.Forms.GroupBox()
        Me.grpTrackCurSenseEstimatorLoopB = New System.Windows.Forms.GroupBox()
        Me.lblLoopBKtrackHiz = New System.Windows.Forms.Label()
        Me.nudLoopBKtrackHiz = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBKtrackOff = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBKtrackOff = New System.Windows.Forms.Label()
        Me.nudLoopBKtrackOn = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBKtrackTr = New System.Windows.Forms.Label()
        Me.lblLoopBKtrackOn = New System.Windows.Forms.Label()
        Me.nudLoopBKtrackTr = New System.Windows.Forms.NumericUpDown()
        Me.grpTrackCurSenseEstimatorLoopA = New System.Windows.Forms.GroupBox()
        Me.lblLoopAKtrackHiz = New System.Windows.Forms.Label()
        Me.nudLoopAKtrackHiz = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAKtrackOff = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAKtrackTr = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAKtrackOff = New System.Windows.Forms.Label()
        Me.lblLoopAKtrackTr = New System.Windows.Forms.Label()
        Me.lblLoopAKtrackOn = New System.Windows.Forms.Label()
        Me.nudLoopAKtrackOn = New System.Windows.Forms.NumericUpDown()
        Me.PanelcboLoopBScaling.SuspendLayout()
        CType(Me.nudLoopBLoadline, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBIoffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBIsenGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBIsenGainTC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBGainAdjust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBCondition, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopA.SuspendLayout()
        Me.PanelcboLoopAScaling.SuspendLayout()
        CType(Me.nudLoopALoadline, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.grpLoopBCurrentSense.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudLoopACondition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAGainAdjust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIsenGainTc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIsenGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIoffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpIMON.SuspendLayout()
        Me.grpLoopBLoadline.SuspendLayout()
        Me.grpTrackCurSenseEstimator.SuspendLayout()
        Me.grpTrackCurSenseEstimatorLoopB.SuspendLayout()
        CType(Me.nudLoopBKtrackHiz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBKtrackOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBKtrackOn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBKtrackTr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTrackCurSenseEstimatorLoopA.SuspendLayout()
        CType(Me.nudLoopAKtrackHiz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAKtrackOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAKtrackTr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAKtrackOn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelcboLoopBScaling
        '
        Me.PanelcboLoopBScaling.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBScaling.Controls.Add(Me.cboLoopBScaling)
        Me.PanelcboLoopBScaling.Location = New System.Drawing.Point(112, 20)
        Me.PanelcboLoopBScaling.Name = "PanelcboLoopBScaling"
        Me.PanelcboLoopBScaling.Size = New System.Drawing.Size(71, 23)
        Me.PanelcboLoopBScaling.TabIndex = 83
        '
        'cboLoopBScaling
        '
        Me.cboLoopBScaling.BackColor = System.Drawing.SystemColors.Control
        Me.cboLoopBScaling.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBScaling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBScaling.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBScaling.FormattingEnabled = True
        Me.cboLoopBScaling.Items.AddRange(New Object() {"0%", "20%", "50%", "60%", "70%", "85%", "90%", "100%"})
        Me.cboLoopBScaling.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBScaling.Name = "cboLoopBScaling"
        Me.cboLoopBScaling.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBScaling.Size = New System.Drawing.Size(69, 21)
        Me.cboLoopBScaling.TabIndex = 65
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(186, 107)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(23, 13)
        Me.Label13.TabIndex = 73
        Me.Label13.Text = "mΩ"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(186, 54)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(23, 13)
        Me.Label14.TabIndex = 72
        Me.Label14.Text = "mΩ"
        '
        'nudLoopBLoadline
        '
        Me.nudLoopBLoadline.DecimalPlaces = 4
        Me.nudLoopBLoadline.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBLoadline.Location = New System.Drawing.Point(112, 50)
        Me.nudLoopBLoadline.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBLoadline.Name = "nudLoopBLoadline"
        Me.nudLoopBLoadline.Size = New System.Drawing.Size(72, 20)
        Me.nudLoopBLoadline.TabIndex = 71
        Me.nudLoopBLoadline.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBScalingEff
        '
        Me.txtLoopBScalingEff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBScalingEff.Enabled = False
        Me.txtLoopBScalingEff.Location = New System.Drawing.Point(112, 77)
        Me.txtLoopBScalingEff.Name = "txtLoopBScalingEff"
        Me.txtLoopBScalingEff.ReadOnly = True
        Me.txtLoopBScalingEff.Size = New System.Drawing.Size(72, 20)
        Me.txtLoopBScalingEff.TabIndex = 69
        Me.txtLoopBScalingEff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBLoadlineEff
        '
        Me.txtLoopBLoadlineEff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBLoadlineEff.Enabled = False
        Me.txtLoopBLoadlineEff.Location = New System.Drawing.Point(112, 103)
        Me.txtLoopBLoadlineEff.Name = "txtLoopBLoadlineEff"
        Me.txtLoopBLoadlineEff.ReadOnly = True
        Me.txtLoopBLoadlineEff.Size = New System.Drawing.Size(72, 20)
        Me.txtLoopBLoadlineEff.TabIndex = 68
        Me.txtLoopBLoadlineEff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(40, 106)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 14)
        Me.Label15.TabIndex = 67
        Me.Label15.Text = "Loadline Eff"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(46, 80)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 14)
        Me.Label16.TabIndex = 66
        Me.Label16.Text = "Scaling Eff"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(18, 52)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(92, 14)
        Me.Label17.TabIndex = 65
        Me.Label17.Text = "Loadline Config"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(24, 26)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(86, 14)
        Me.Label18.TabIndex = 64
        Me.Label18.Text = "Scaling Config"
        '
        'lbl_LoopA_DCRTCUnit
        '
        Me.lbl_LoopA_DCRTCUnit.AutoSize = True
        Me.lbl_LoopA_DCRTCUnit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopA_DCRTCUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_DCRTCUnit.Location = New System.Drawing.Point(169, 18)
        Me.lbl_LoopA_DCRTCUnit.Name = "lbl_LoopA_DCRTCUnit"
        Me.lbl_LoopA_DCRTCUnit.Size = New System.Drawing.Size(48, 14)
        Me.lbl_LoopA_DCRTCUnit.TabIndex = 89
        Me.lbl_LoopA_DCRTCUnit.Text = "ppm/°C"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(169, 72)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(14, 13)
        Me.Label28.TabIndex = 88
        Me.Label28.Text = "A"
        '
        'nudLoopBIoffset
        '
        Me.nudLoopBIoffset.DecimalPlaces = 3
        Me.nudLoopBIoffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBIoffset.Location = New System.Drawing.Point(85, 68)
        Me.nudLoopBIoffset.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBIoffset.Name = "nudLoopBIoffset"
        Me.nudLoopBIoffset.Size = New System.Drawing.Size(82, 20)
        Me.nudLoopBIoffset.TabIndex = 87
        Me.nudLoopBIoffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(41, 71)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(42, 14)
        Me.Label29.TabIndex = 86
        Me.Label29.Text = "Ioffset"
        '
        'nudLoopBIsenGain
        '
        Me.nudLoopBIsenGain.DecimalPlaces = 4
        Me.nudLoopBIsenGain.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBIsenGain.Increment = New Decimal(New Integer() {19531, 0, 0, 458752})
        Me.nudLoopBIsenGain.Location = New System.Drawing.Point(85, 42)
        Me.nudLoopBIsenGain.Maximum = New Decimal(New Integer() {1998, 0, 0, 196608})
        Me.nudLoopBIsenGain.Minimum = New Decimal(New Integer() {19351, 0, 0, 458752})
        Me.nudLoopBIsenGain.Name = "nudLoopBIsenGain"
        Me.nudLoopBIsenGain.Size = New System.Drawing.Size(82, 20)
        Me.nudLoopBIsenGain.TabIndex = 84
        Me.nudLoopBIsenGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBIsenGain.Value = New Decimal(New Integer() {19351, 0, 0, 458752})
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(26, 45)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(57, 14)
        Me.Label27.TabIndex = 83
        Me.Label27.Text = "Isen Gain"
        '
        'nudLoopBIsenGainTC
        '
        Me.nudLoopBIsenGainTC.DecimalPlaces = 2
        Me.nudLoopBIsenGainTC.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBIsenGainTC.Increment = New Decimal(New Integer() {12207031, 0, 0, 327680})
        Me.nudLoopBIsenGainTC.Location = New System.Drawing.Point(86, 16)
        Me.nudLoopBIsenGainTC.Maximum = New Decimal(New Integer() {3112794, 0, 0, 131072})
        Me.nudLoopBIsenGainTC.Minimum = New Decimal(New Integer() {312501, 0, 0, Integer.MinValue})
        Me.nudLoopBIsenGainTC.Name = "nudLoopBIsenGainTC"
        Me.nudLoopBIsenGainTC.Size = New System.Drawing.Size(81, 20)
        Me.nudLoopBIsenGainTC.TabIndex = 81
        Me.nudLoopBIsenGainTC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(8, 19)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(75, 14)
        Me.Label25.TabIndex = 80
        Me.Label25.Text = "Isen Gain TC"
        '
        'nudLoopBGainAdjust
        '
        Me.nudLoopBGainAdjust.DecimalPlaces = 5
        Me.nudLoopBGainAdjust.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBGainAdjust.Increment = New Decimal(New Integer() {976563, 0, 0, 589824})
        Me.nudLoopBGainAdjust.Location = New System.Drawing.Point(82, 45)
        Me.nudLoopBGainAdjust.Maximum = New Decimal(New Integer() {124, 0, 0, 196608})
        Me.nudLoopBGainAdjust.Minimum = New Decimal(New Integer() {125, 0, 0, -2147287040})
        Me.nudLoopBGainAdjust.Name = "nudLoopBGainAdjust"
        Me.nudLoopBGainAdjust.Size = New System.Drawing.Size(81, 20)
        Me.nudLoopBGainAdjust.TabIndex = 78
        Me.nudLoopBGainAdjust.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(12, 48)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(68, 14)
        Me.Label23.TabIndex = 77
        Me.Label23.Text = "Gain Adjust"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(149, 23)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(49, 13)
        Me.Label20.TabIndex = 76
        Me.Label20.Text = "A/Phase"
        '
        'nudLoopBCondition
        '
        Me.nudLoopBCondition.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBCondition.Location = New System.Drawing.Point(81, 19)
        Me.nudLoopBCondition.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.nudLoopBCondition.Name = "nudLoopBCondition"
        Me.nudLoopBCondition.Size = New System.Drawing.Size(66, 20)
        Me.nudLoopBCondition.TabIndex = 75
        Me.nudLoopBCondition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(19, 21)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(60, 14)
        Me.Label21.TabIndex = 74
        Me.Label21.Text = "Condition"
        '
        'grpLoopA
        '
        Me.grpLoopA.BackColor = System.Drawing.Color.Azure
        Me.grpLoopA.Controls.Add(Me.PanelcboLoopAScaling)
        Me.grpLoopA.Controls.Add(Me.Label6)
        Me.grpLoopA.Controls.Add(Me.Label38)
        Me.grpLoopA.Controls.Add(Me.nudLoopALoadline)
        Me.grpLoopA.Controls.Add(Me.txtLoopAScalingEff)
        Me.grpLoopA.Controls.Add(Me.txtLoopALoadlineEff)
        Me.grpLoopA.Controls.Add(Me.Label12)
        Me.grpLoopA.Controls.Add(Me.Label11)
        Me.grpLoopA.Controls.Add(Me.Label10)
        Me.grpLoopA.Controls.Add(Me.Label31)
        Me.grpLoopA.Location = New System.Drawing.Point(12, 12)
        Me.grpLoopA.Name = "grpLoopA"
        Me.grpLoopA.Size = New System.Drawing.Size(233, 132)
        Me.grpLoopA.TabIndex = 65
        Me.grpLoopA.TabStop = False
        Me.grpLoopA.Text = "Loadline Scaling Loop A"
        '
        'PanelcboLoopAScaling
        '
        Me.PanelcboLoopAScaling.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAScaling.Controls.Add(Me.cboLoopAScaling)
        Me.PanelcboLoopAScaling.Location = New System.Drawing.Point(108, 19)
        Me.PanelcboLoopAScaling.Name = "PanelcboLoopAScaling"
        Me.PanelcboLoopAScaling.Size = New System.Drawing.Size(71, 23)
        Me.PanelcboLoopAScaling.TabIndex = 83
        '
        'cboLoopAScaling
        '
        Me.cboLoopAScaling.BackColor = System.Drawing.SystemColors.Control
        Me.cboLoopAScaling.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAScaling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAScaling.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAScaling.FormattingEnabled = True
        Me.cboLoopAScaling.Items.AddRange(New Object() {"0%", "20%", "50%", "60%", "70%", "85%", "90%", "100%"})
        Me.cboLoopAScaling.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAScaling.Name = "cboLoopAScaling"
        Me.cboLoopAScaling.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAScaling.Size = New System.Drawing.Size(69, 21)
        Me.cboLoopAScaling.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(181, 105)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 13)
        Me.Label6.TabIndex = 73
        Me.Label6.Text = "mΩ"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(181, 52)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(23, 13)
        Me.Label38.TabIndex = 72
        Me.Label38.Text = "mΩ"
        '
        'nudLoopALoadline
        '
        Me.nudLoopALoadline.DecimalPlaces = 4
        Me.nudLoopALoadline.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopALoadline.Location = New System.Drawing.Point(107, 48)
        Me.nudLoopALoadline.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopALoadline.Name = "nudLoopALoadline"
        Me.nudLoopALoadline.Size = New System.Drawing.Size(72, 20)
        Me.nudLoopALoadline.TabIndex = 71
        Me.nudLoopALoadline.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopAScalingEff
        '
        Me.txtLoopAScalingEff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAScalingEff.Enabled = False
        Me.txtLoopAScalingEff.Location = New System.Drawing.Point(107, 75)
        Me.txtLoopAScalingEff.Name = "txtLoopAScalingEff"
        Me.txtLoopAScalingEff.ReadOnly = True
        Me.txtLoopAScalingEff.Size = New System.Drawing.Size(72, 20)
        Me.txtLoopAScalingEff.TabIndex = 69
        Me.txtLoopAScalingEff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopALoadlineEff
        '
        Me.txtLoopALoadlineEff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopALoadlineEff.Enabled = False
        Me.txtLoopALoadlineEff.Location = New System.Drawing.Point(107, 101)
        Me.txtLoopALoadlineEff.Name = "txtLoopALoadlineEff"
        Me.txtLoopALoadlineEff.ReadOnly = True
        Me.txtLoopALoadlineEff.Size = New System.Drawing.Size(72, 20)
        Me.txtLoopALoadlineEff.TabIndex = 68
        Me.txtLoopALoadlineEff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(35, 104)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 14)
        Me.Label12.TabIndex = 67
        Me.Label12.Text = "Loadline Eff"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(41, 78)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 14)
        Me.Label11.TabIndex = 66
        Me.Label11.Text = "Scaling Eff"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(13, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(92, 14)
        Me.Label10.TabIndex = 65
        Me.Label10.Text = "Loadline Config"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(19, 24)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(86, 14)
        Me.Label31.TabIndex = 64
        Me.Label31.Text = "Scaling Config"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.chkDriverId3v3)
        Me.GroupBox1.Controls.Add(Me.chkDriverId2v1)
        Me.GroupBox1.Controls.Add(Me.chkDriverId1v2)
        Me.GroupBox1.Controls.Add(Me.chkDriverId0V)
        Me.GroupBox1.Location = New System.Drawing.Point(28, 44)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(425, 47)
        Me.GroupBox1.TabIndex = 61
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Use for driver ID"
        '
        'chkDriverId3v3
        '
        Me.chkDriverId3v3.AutoSize = True
        Me.chkDriverId3v3.Checked = True
        Me.chkDriverId3v3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDriverId3v3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDriverId3v3.Location = New System.Drawing.Point(321, 19)
        Me.chkDriverId3v3.Name = "chkDriverId3v3"
        Me.chkDriverId3v3.Size = New System.Drawing.Size(86, 17)
        Me.chkDriverId3v3.TabIndex = 3
        Me.chkDriverId3v3.Text = "3.3V (ID = 4)"
        Me.chkDriverId3v3.UseVisualStyleBackColor = True
        '
        'chkDriverId2v1
        '
        Me.chkDriverId2v1.AutoSize = True
        Me.chkDriverId2v1.Checked = True
        Me.chkDriverId2v1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDriverId2v1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDriverId2v1.Location = New System.Drawing.Point(217, 19)
        Me.chkDriverId2v1.Name = "chkDriverId2v1"
        Me.chkDriverId2v1.Size = New System.Drawing.Size(86, 17)
        Me.chkDriverId2v1.TabIndex = 2
        Me.chkDriverId2v1.Text = "2.1V (ID = 3)"
        Me.chkDriverId2v1.UseVisualStyleBackColor = True
        '
        'chkDriverId1v2
        '
        Me.chkDriverId1v2.AutoSize = True
        Me.chkDriverId1v2.Checked = True
        Me.chkDriverId1v2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDriverId1v2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDriverId1v2.Location = New System.Drawing.Point(113, 19)
        Me.chkDriverId1v2.Name = "chkDriverId1v2"
        Me.chkDriverId1v2.Size = New System.Drawing.Size(86, 17)
        Me.chkDriverId1v2.TabIndex = 1
        Me.chkDriverId1v2.Text = "1.2V (ID = 2)"
        Me.chkDriverId1v2.UseVisualStyleBackColor = True
        '
        'chkDriverId0V
        '
        Me.chkDriverId0V.AutoSize = True
        Me.chkDriverId0V.Checked = True
        Me.chkDriverId0V.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDriverId0V.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDriverId0V.Location = New System.Drawing.Point(18, 19)
        Me.chkDriverId0V.Name = "chkDriverId0V"
        Me.chkDriverId0V.Size = New System.Drawing.Size(77, 17)
        Me.chkDriverId0V.TabIndex = 0
        Me.chkDriverId0V.Text = "0V (ID = 1)"
        Me.chkDriverId0V.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Azure
        Me.GroupBox2.Controls.Add(Me.txtDriverID)
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Controls.Add(Me.chkEnableDriverID)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(12, 153)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(512, 329)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Driver ID"
        '
        'txtDriverID
        '
        Me.txtDriverID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDriverID.Enabled = False
        Me.txtDriverID.Location = New System.Drawing.Point(323, 18)
        Me.txtDriverID.Name = "txtDriverID"
        Me.txtDriverID.ReadOnly = True
        Me.txtDriverID.Size = New System.Drawing.Size(87, 20)
        Me.txtDriverID.TabIndex = 79
        Me.txtDriverID.Text = "N/A Disabled"
        Me.txtDriverID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.grpLoopBCurrentSense)
        Me.GroupBox5.Controls.Add(Me.GroupBox3)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 100)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(494, 223)
        Me.GroupBox5.TabIndex = 68
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Alternate Current Sense Setting"
        '
        'grpLoopBCurrentSense
        '
        Me.grpLoopBCurrentSense.BackColor = System.Drawing.Color.Transparent
        Me.grpLoopBCurrentSense.Controls.Add(Me.GroupBox6)
        Me.grpLoopBCurrentSense.Controls.Add(Me.lbl_LoopA_DCRTCUnit)
        Me.grpLoopBCurrentSense.Controls.Add(Me.nudLoopBIsenGainTC)
        Me.grpLoopBCurrentSense.Controls.Add(Me.Label28)
        Me.grpLoopBCurrentSense.Controls.Add(Me.Label25)
        Me.grpLoopBCurrentSense.Controls.Add(Me.nudLoopBIoffset)
        Me.grpLoopBCurrentSense.Controls.Add(Me.Label27)
        Me.grpLoopBCurrentSense.Controls.Add(Me.Label29)
        Me.grpLoopBCurrentSense.Controls.Add(Me.nudLoopBIsenGain)
        Me.grpLoopBCurrentSense.Location = New System.Drawing.Point(264, 32)
        Me.grpLoopBCurrentSense.Name = "grpLoopBCurrentSense"
        Me.grpLoopBCurrentSense.Size = New System.Drawing.Size(222, 185)
        Me.grpLoopBCurrentSense.TabIndex = 69
        Me.grpLoopBCurrentSense.TabStop = False
        Me.grpLoopBCurrentSense.Text = "Loop B"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.nudLoopBCondition)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Controls.Add(Me.nudLoopBGainAdjust)
        Me.GroupBox6.Location = New System.Drawing.Point(11, 100)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(200, 74)
        Me.GroupBox6.TabIndex = 69
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Isense Gain Adjusted by Iout"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.GroupBox7)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Controls.Add(Me.nudLoopAIsenGainTc)
        Me.GroupBox3.Controls.Add(Me.nudLoopAIsenGain)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.nudLoopAIoffset)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 32)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(245, 185)
        Me.GroupBox3.TabIndex = 61
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Loop A"
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox7.Controls.Add(Me.Label33)
        Me.GroupBox7.Controls.Add(Me.GroupBox8)
        Me.GroupBox7.Controls.Add(Me.NumericUpDown3)
        Me.GroupBox7.Controls.Add(Me.NumericUpDown4)
        Me.GroupBox7.Controls.Add(Me.Label37)
        Me.GroupBox7.Controls.Add(Me.Label39)
        Me.GroupBox7.Controls.Add(Me.Label40)
        Me.GroupBox7.Controls.Add(Me.Label41)
        Me.GroupBox7.Controls.Add(Me.NumericUpDown5)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(245, 185)
        Me.GroupBox7.TabIndex = 81
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Loop A"
        Me.GroupBox7.Visible = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(178, 21)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(48, 14)
        Me.Label33.TabIndex = 80
        Me.Label33.Text = "ppm/°C"
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox8.Controls.Add(Me.Label34)
        Me.GroupBox8.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox8.Controls.Add(Me.Label35)
        Me.GroupBox8.Controls.Add(Me.NumericUpDown2)
        Me.GroupBox8.Controls.Add(Me.Label36)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 100)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(227, 74)
        Me.GroupBox8.TabIndex = 67
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Isense Gain Adjusted by Iout"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(164, 22)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(52, 14)
        Me.Label34.TabIndex = 69
        Me.Label34.Text = "A/Phase"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown1.Location = New System.Drawing.Point(96, 19)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(66, 20)
        Me.NumericUpDown1.TabIndex = 2
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(24, 47)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(68, 14)
        Me.Label35.TabIndex = 68
        Me.Label35.Text = "Gain Adjust"
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.DecimalPlaces = 5
        Me.NumericUpDown2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown2.Location = New System.Drawing.Point(96, 45)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(81, 20)
        Me.NumericUpDown2.TabIndex = 3
        Me.NumericUpDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(34, 22)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(60, 14)
        Me.Label36.TabIndex = 67
        Me.Label36.Text = "Condition"
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.DecimalPlaces = 2
        Me.NumericUpDown3.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown3.Increment = New Decimal(New Integer() {12207031, 0, 0, 327680})
        Me.NumericUpDown3.Location = New System.Drawing.Point(86, 19)
        Me.NumericUpDown3.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(90, 20)
        Me.NumericUpDown3.TabIndex = 70
        Me.NumericUpDown3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NumericUpDown4
        '
        Me.NumericUpDown4.DecimalPlaces = 4
        Me.NumericUpDown4.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown4.Location = New System.Drawing.Point(86, 45)
        Me.NumericUpDown4.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDown4.Name = "NumericUpDown4"
        Me.NumericUpDown4.Size = New System.Drawing.Size(90, 20)
        Me.NumericUpDown4.TabIndex = 71
        Me.NumericUpDown4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(9, 22)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(75, 14)
        Me.Label37.TabIndex = 72
        Me.Label37.Text = "Isen Gain TC"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(165, 74)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(52, 14)
        Me.Label39.TabIndex = 77
        Me.Label39.Text = "A/Phase"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(27, 47)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(57, 14)
        Me.Label40.TabIndex = 73
        Me.Label40.Text = "Isen Gain"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(42, 74)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(42, 14)
        Me.Label41.TabIndex = 76
        Me.Label41.Text = "Ioffset"
        '
        'NumericUpDown5
        '
        Me.NumericUpDown5.DecimalPlaces = 3
        Me.NumericUpDown5.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown5.Location = New System.Drawing.Point(86, 71)
        Me.NumericUpDown5.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDown5.Name = "NumericUpDown5"
        Me.NumericUpDown5.Size = New System.Drawing.Size(77, 20)
        Me.NumericUpDown5.TabIndex = 75
        Me.NumericUpDown5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(178, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 14)
        Me.Label4.TabIndex = 80
        Me.Label4.Text = "ppm/°C"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.nudLoopACondition)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.nudLoopAGainAdjust)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 100)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(227, 74)
        Me.GroupBox4.TabIndex = 67
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Isense Gain Adjusted by Iout"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(164, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 14)
        Me.Label3.TabIndex = 69
        Me.Label3.Text = "A/Phase"
        '
        'nudLoopACondition
        '
        Me.nudLoopACondition.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopACondition.Location = New System.Drawing.Point(96, 19)
        Me.nudLoopACondition.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopACondition.Name = "nudLoopACondition"
        Me.nudLoopACondition.Size = New System.Drawing.Size(66, 20)
        Me.nudLoopACondition.TabIndex = 2
        Me.nudLoopACondition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(24, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 14)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "Gain Adjust"
        '
        'nudLoopAGainAdjust
        '
        Me.nudLoopAGainAdjust.DecimalPlaces = 5
        Me.nudLoopAGainAdjust.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAGainAdjust.Location = New System.Drawing.Point(96, 45)
        Me.nudLoopAGainAdjust.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAGainAdjust.Name = "nudLoopAGainAdjust"
        Me.nudLoopAGainAdjust.Size = New System.Drawing.Size(81, 20)
        Me.nudLoopAGainAdjust.TabIndex = 3
        Me.nudLoopAGainAdjust.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(34, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 14)
        Me.Label1.TabIndex = 67
        Me.Label1.Text = "Condition"
        '
        'nudLoopAIsenGainTc
        '
        Me.nudLoopAIsenGainTc.DecimalPlaces = 2
        Me.nudLoopAIsenGainTc.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAIsenGainTc.Increment = New Decimal(New Integer() {12207031, 0, 0, 327680})
        Me.nudLoopAIsenGainTc.Location = New System.Drawing.Point(86, 19)
        Me.nudLoopAIsenGainTc.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAIsenGainTc.Name = "nudLoopAIsenGainTc"
        Me.nudLoopAIsenGainTc.Size = New System.Drawing.Size(90, 20)
        Me.nudLoopAIsenGainTc.TabIndex = 70
        Me.nudLoopAIsenGainTc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopAIsenGain
        '
        Me.nudLoopAIsenGain.DecimalPlaces = 4
        Me.nudLoopAIsenGain.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAIsenGain.Location = New System.Drawing.Point(86, 45)
        Me.nudLoopAIsenGain.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAIsenGain.Name = "nudLoopAIsenGain"
        Me.nudLoopAIsenGain.Size = New System.Drawing.Size(90, 20)
        Me.nudLoopAIsenGain.TabIndex = 71
        Me.nudLoopAIsenGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(9, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 14)
        Me.Label7.TabIndex = 72
        Me.Label7.Text = "Isen Gain TC"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(165, 74)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 14)
        Me.Label8.TabIndex = 77
        Me.Label8.Text = "A/Phase"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(27, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 14)
        Me.Label5.TabIndex = 73
        Me.Label5.Text = "Isen Gain"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(42, 74)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 14)
        Me.Label9.TabIndex = 76
        Me.Label9.Text = "Ioffset"
        '
        'nudLoopAIoffset
        '
        Me.nudLoopAIoffset.DecimalPlaces = 3
        Me.nudLoopAIoffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAIoffset.Location = New System.Drawing.Point(86, 71)
        Me.nudLoopAIoffset.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAIoffset.Name = "nudLoopAIoffset"
        Me.nudLoopAIoffset.Size = New System.Drawing.Size(77, 20)
        Me.nudLoopAIoffset.TabIndex = 75
        Me.nudLoopAIoffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(267, 21)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(54, 14)
        Me.Label19.TabIndex = 78
        Me.Label19.Text = "Driver ID"
        '
        'chkEnableDriverID
        '
        Me.chkEnableDriverID.AutoSize = True
        Me.chkEnableDriverID.Checked = True
        Me.chkEnableDriverID.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnableDriverID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnableDriverID.Location = New System.Drawing.Point(66, 18)
        Me.chkEnableDriverID.Name = "chkEnableDriverID"
        Me.chkEnableDriverID.Size = New System.Drawing.Size(143, 17)
        Me.chkEnableDriverID.TabIndex = 0
        Me.chkEnableDriverID.Text = "Enable driver ID function"
        Me.chkEnableDriverID.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.ForeColor = System.Drawing.Color.Black
        Me.btnRefresh.Location = New System.Drawing.Point(462, 507)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(176, 27)
        Me.btnRefresh.TabIndex = 64
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(685, 507)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(131, 27)
        Me.btnClose.TabIndex = 63
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(244, 507)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(167, 27)
        Me.btnWrite.TabIndex = 62
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider1.ContainerControl = Me
        Me.ErrorProvider1.Icon = CType(resources.GetObject("ErrorProvider1.Icon"), System.Drawing.Icon)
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
        'WarningProvider
        '
        Me.WarningProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.WarningProvider.ContainerControl = Me
        Me.WarningProvider.Icon = CType(resources.GetObject("WarningProvider.Icon"), System.Drawing.Icon)
        '
        'cboPhaseSelection
        '
        Me.cboPhaseSelection.BackColor = System.Drawing.SystemColors.Control
        Me.cboPhaseSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPhaseSelection.FormattingEnabled = True
        Me.cboPhaseSelection.Items.AddRange(New Object() {"0%", "20%", "50%", "60%", "70%", "85%", "90%", "100%"})
        Me.cboPhaseSelection.Location = New System.Drawing.Point(875, 232)
        Me.cboPhaseSelection.Name = "cboPhaseSelection"
        Me.cboPhaseSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPhaseSelection.Size = New System.Drawing.Size(123, 21)
        Me.cboPhaseSelection.TabIndex = 74
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Lucida Sans", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Blue
        Me.Label32.Location = New System.Drawing.Point(882, 199)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(97, 14)
        Me.Label32.TabIndex = 85
        Me.Label32.Text = "Phase selection"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Lucida Sans", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Blue
        Me.Label24.Location = New System.Drawing.Point(882, 215)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(118, 14)
        Me.Label24.TabIndex = 84
        Me.Label24.Text = "for P2CL indicator"
        '
        'grpIMON
        '
        Me.grpIMON.BackColor = System.Drawing.Color.Azure
        Me.grpIMON.Controls.Add(Me.Label22)
        Me.grpIMON.Controls.Add(Me.Label26)
        Me.grpIMON.Controls.Add(Me.Label30)
        Me.grpIMON.Controls.Add(Me.cboImonDrive)
        Me.grpIMON.Controls.Add(Me.cboImonPolarity)
        Me.grpIMON.Controls.Add(Me.cboImonFunction)
        Me.grpIMON.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpIMON.ForeColor = System.Drawing.Color.Blue
        Me.grpIMON.Location = New System.Drawing.Point(549, 186)
        Me.grpIMON.Name = "grpIMON"
        Me.grpIMON.Size = New System.Drawing.Size(309, 105)
        Me.grpIMON.TabIndex = 86
        Me.grpIMON.TabStop = False
        Me.grpIMON.Text = "MP_IMON"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(6, 75)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(38, 15)
        Me.Label22.TabIndex = 26
        Me.Label22.Text = "Drive:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(6, 46)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(50, 15)
        Me.Label26.TabIndex = 25
        Me.Label26.Text = "Polarity:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(6, 17)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(57, 15)
        Me.Label30.TabIndex = 24
        Me.Label30.Text = "Function:"
        '
        'cboImonDrive
        '
        Me.cboImonDrive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboImonDrive.FormattingEnabled = True
        Me.cboImonDrive.Items.AddRange(New Object() {"Open Drain", "CMOS"})
        Me.cboImonDrive.Location = New System.Drawing.Point(69, 72)
        Me.cboImonDrive.Name = "cboImonDrive"
        Me.cboImonDrive.Size = New System.Drawing.Size(214, 21)
        Me.cboImonDrive.TabIndex = 2
        '
        'cboImonPolarity
        '
        Me.cboImonPolarity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboImonPolarity.FormattingEnabled = True
        Me.cboImonPolarity.Items.AddRange(New Object() {"Active High", "Active Low"})
        Me.cboImonPolarity.Location = New System.Drawing.Point(69, 43)
        Me.cboImonPolarity.Name = "cboImonPolarity"
        Me.cboImonPolarity.Size = New System.Drawing.Size(214, 21)
        Me.cboImonPolarity.TabIndex = 1
        '
        'cboImonFunction
        '
        Me.cboImonFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboImonFunction.FormattingEnabled = True
        Me.cboImonFunction.Items.AddRange(New Object() {"Disabled", "Fault1", "Fault2", "P2CL Indicator", "Loop A OC Warning", "PICAL", "BVR_EN", "Loop A Fast OCP (PCC)", "Loop A Iout Event Counter", "Loop B Fast OCP (PCC)", "Loop A or B Fast OCP (PCC)", "Loop A Iout", "Imon_ch1", "Imon_ch2", "Imon_ch3", "Imon_ch4", "Imon_ch5", "Imon_ch6", "Imon_ch7", "Imon_ch8"})
        Me.cboImonFunction.Location = New System.Drawing.Point(69, 14)
        Me.cboImonFunction.Name = "cboImonFunction"
        Me.cboImonFunction.Size = New System.Drawing.Size(214, 21)
        Me.cboImonFunction.TabIndex = 0
        '
        'grpLoopBLoadline
        '
        Me.grpLoopBLoadline.BackColor = System.Drawing.Color.Azure
        Me.grpLoopBLoadline.Controls.Add(Me.txtLoopBLoadlineEff)
        Me.grpLoopBLoadline.Controls.Add(Me.PanelcboLoopBScaling)
        Me.grpLoopBLoadline.Controls.Add(Me.Label18)
        Me.grpLoopBLoadline.Controls.Add(Me.Label17)
        Me.grpLoopBLoadline.Controls.Add(Me.Label13)
        Me.grpLoopBLoadline.Controls.Add(Me.Label16)
        Me.grpLoopBLoadline.Controls.Add(Me.Label15)
        Me.grpLoopBLoadline.Controls.Add(Me.Label14)
        Me.grpLoopBLoadline.Controls.Add(Me.txtLoopBScalingEff)
        Me.grpLoopBLoadline.Controls.Add(Me.nudLoopBLoadline)
        Me.grpLoopBLoadline.Location = New System.Drawing.Point(302, 12)
        Me.grpLoopBLoadline.Name = "grpLoopBLoadline"
        Me.grpLoopBLoadline.Size = New System.Drawing.Size(222, 132)
        Me.grpLoopBLoadline.TabIndex = 90
        Me.grpLoopBLoadline.TabStop = False
        Me.grpLoopBLoadline.Text = "Loadline Scaling Loop B"
        '
        'grpTrackCurSenseEstimator
        '
        Me.grpTrackCurSenseEstimator.BackColor = System.Drawing.Color.Transparent
        Me.grpTrackCurSenseEstimator.Controls.Add(Me.grpTrackCurSenseEstimatorLoopB)
        Me.grpTrackCurSenseEstimator.Controls.Add(Me.grpTrackCurSenseEstimatorLoopA)
        Me.grpTrackCurSenseEstimator.Location = New System.Drawing.Point(549, 12)
        Me.grpTrackCurSenseEstimator.Name = "grpTrackCurSenseEstimator"
        Me.grpTrackCurSenseEstimator.Size = New System.Drawing.Size(441, 152)
        Me.grpTrackCurSenseEstimator.TabIndex = 70
        Me.grpTrackCurSenseEstimator.TabStop = False
        Me.grpTrackCurSenseEstimator.Text = "Tracking Current Sense Estimator"
        '
        'grpTrackCurSenseEstimatorLoopB
        '
        Me.grpTrackCurSenseEstimatorLoopB.BackColor = System.Drawing.Color.Transparent
        Me.grpTrackCurSenseEstimatorLoopB.Controls.Add(Me.lblLoopBKtrackHiz)
        Me.grpTrackCurSenseEstimatorLoopB.Controls.Add(Me.nudLoopBKtrackHiz)
        Me.grpTrackCurSenseEstimatorLoopB.Controls.Add(Me.nudLoopBKtrackOff)
        Me.grpTrackCurSenseEstimatorLoopB.Controls.Add(Me.lblLoopBKtrackOff)
        Me.grpTrackCurSenseEstimatorLoopB.Controls.Add(Me.nudLoopBKtrackOn)
        Me.grpTrackCurSenseEstimatorLoopB.Controls.Add(Me.lblLoopBKtrackTr)
        Me.grpTrackCurSenseEstimatorLoopB.Controls.Add(Me.lblLoopBKtrackOn)
        Me.grpTrackCurSenseEstimatorLoopB.Controls.Add(Me.nudLoopBKtrackTr)
        Me.grpTrackCurSenseEstimatorLoopB.Location = New System.Drawing.Point(234, 19)
        Me.grpTrackCurSenseEstimatorLoopB.Name = "grpTrackCurSenseEstimatorLoopB"
        Me.grpTrackCurSenseEstimatorLoopB.Size = New System.Drawing.Size(191, 127)
        Me.grpTrackCurSenseEstimatorLoopB.TabIndex = 69
        Me.grpTrackCurSenseEstimatorLoopB.TabStop = False
        Me.grpTrackCurSenseEstimatorLoopB.Text = "Loop B"
        '
        'lblLoopBKtrackHiz
        '
        Me.lblLoopBKtrackHiz.AutoSize = True
        Me.lblLoopBKtrackHiz.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBKtrackHiz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBKtrackHiz.Location = New System.Drawing.Point(9, 99)
        Me.lblLoopBKtrackHiz.Name = "lblLoopBKtrackHiz"
        Me.lblLoopBKtrackHiz.Size = New System.Drawing.Size(66, 14)
        Me.lblLoopBKtrackHiz.TabIndex = 80
        Me.lblLoopBKtrackHiz.Text = "ktrack_hi-z"
        '
        'nudLoopBKtrackHiz
        '
        Me.nudLoopBKtrackHiz.DecimalPlaces = 3
        Me.nudLoopBKtrackHiz.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBKtrackHiz.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopBKtrackHiz.Location = New System.Drawing.Point(86, 96)
        Me.nudLoopBKtrackHiz.Maximum = New Decimal(New Integer() {1875, 0, 0, 196608})
        Me.nudLoopBKtrackHiz.Name = "nudLoopBKtrackHiz"
        Me.nudLoopBKtrackHiz.Size = New System.Drawing.Size(75, 20)
        Me.nudLoopBKtrackHiz.TabIndex = 79
        Me.nudLoopBKtrackHiz.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBKtrackOff
        '
        Me.nudLoopBKtrackOff.DecimalPlaces = 3
        Me.nudLoopBKtrackOff.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBKtrackOff.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopBKtrackOff.Location = New System.Drawing.Point(86, 16)
        Me.nudLoopBKtrackOff.Maximum = New Decimal(New Integer() {1875, 0, 0, 196608})
        Me.nudLoopBKtrackOff.Name = "nudLoopBKtrackOff"
        Me.nudLoopBKtrackOff.Size = New System.Drawing.Size(72, 20)
        Me.nudLoopBKtrackOff.TabIndex = 81
        Me.nudLoopBKtrackOff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBKtrackOff
        '
        Me.lblLoopBKtrackOff.AutoSize = True
        Me.lblLoopBKtrackOff.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBKtrackOff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBKtrackOff.Location = New System.Drawing.Point(8, 19)
        Me.lblLoopBKtrackOff.Name = "lblLoopBKtrackOff"
        Me.lblLoopBKtrackOff.Size = New System.Drawing.Size(61, 14)
        Me.lblLoopBKtrackOff.TabIndex = 80
        Me.lblLoopBKtrackOff.Text = "ktrack_off"
        '
        'nudLoopBKtrackOn
        '
        Me.nudLoopBKtrackOn.DecimalPlaces = 3
        Me.nudLoopBKtrackOn.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBKtrackOn.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopBKtrackOn.Location = New System.Drawing.Point(86, 68)
        Me.nudLoopBKtrackOn.Maximum = New Decimal(New Integer() {1875, 0, 0, 196608})
        Me.nudLoopBKtrackOn.Name = "nudLoopBKtrackOn"
        Me.nudLoopBKtrackOn.Size = New System.Drawing.Size(74, 20)
        Me.nudLoopBKtrackOn.TabIndex = 87
        Me.nudLoopBKtrackOn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBKtrackTr
        '
        Me.lblLoopBKtrackTr.AutoSize = True
        Me.lblLoopBKtrackTr.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBKtrackTr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBKtrackTr.Location = New System.Drawing.Point(9, 45)
        Me.lblLoopBKtrackTr.Name = "lblLoopBKtrackTr"
        Me.lblLoopBKtrackTr.Size = New System.Drawing.Size(54, 14)
        Me.lblLoopBKtrackTr.TabIndex = 83
        Me.lblLoopBKtrackTr.Text = "ktrack_tr"
        '
        'lblLoopBKtrackOn
        '
        Me.lblLoopBKtrackOn.AutoSize = True
        Me.lblLoopBKtrackOn.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBKtrackOn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBKtrackOn.Location = New System.Drawing.Point(7, 71)
        Me.lblLoopBKtrackOn.Name = "lblLoopBKtrackOn"
        Me.lblLoopBKtrackOn.Size = New System.Drawing.Size(60, 14)
        Me.lblLoopBKtrackOn.TabIndex = 86
        Me.lblLoopBKtrackOn.Text = "ktrack_on"
        '
        'nudLoopBKtrackTr
        '
        Me.nudLoopBKtrackTr.DecimalPlaces = 3
        Me.nudLoopBKtrackTr.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBKtrackTr.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopBKtrackTr.Location = New System.Drawing.Point(85, 42)
        Me.nudLoopBKtrackTr.Maximum = New Decimal(New Integer() {1875, 0, 0, 196608})
        Me.nudLoopBKtrackTr.Name = "nudLoopBKtrackTr"
        Me.nudLoopBKtrackTr.Size = New System.Drawing.Size(73, 20)
        Me.nudLoopBKtrackTr.TabIndex = 84
        Me.nudLoopBKtrackTr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grpTrackCurSenseEstimatorLoopA
        '
        Me.grpTrackCurSenseEstimatorLoopA.BackColor = System.Drawing.Color.Transparent
        Me.grpTrackCurSenseEstimatorLoopA.Controls.Add(Me.lblLoopAKtrackHiz)
        Me.grpTrackCurSenseEstimatorLoopA.Controls.Add(Me.nudLoopAKtrackHiz)
        Me.grpTrackCurSenseEstimatorLoopA.Controls.Add(Me.nudLoopAKtrackOff)
        Me.grpTrackCurSenseEstimatorLoopA.Controls.Add(Me.nudLoopAKtrackTr)
        Me.grpTrackCurSenseEstimatorLoopA.Controls.Add(Me.lblLoopAKtrackOff)
        Me.grpTrackCurSenseEstimatorLoopA.Controls.Add(Me.lblLoopAKtrackTr)
        Me.grpTrackCurSenseEstimatorLoopA.Controls.Add(Me.lblLoopAKtrackOn)
        Me.grpTrackCurSenseEstimatorLoopA.Controls.Add(Me.nudLoopAKtrackOn)
        Me.grpTrackCurSenseEstimatorLoopA.Location = New System.Drawing.Point(10, 21)
        Me.grpTrackCurSenseEstimatorLoopA.Name = "grpTrackCurSenseEstimatorLoopA"
        Me.grpTrackCurSenseEstimatorLoopA.Size = New System.Drawing.Size(190, 125)
        Me.grpTrackCurSenseEstimatorLoopA.TabIndex = 61
        Me.grpTrackCurSenseEstimatorLoopA.TabStop = False
        Me.grpTrackCurSenseEstimatorLoopA.Text = "Loop A"
        '
        'lblLoopAKtrackHiz
        '
        Me.lblLoopAKtrackHiz.AutoSize = True
        Me.lblLoopAKtrackHiz.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAKtrackHiz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAKtrackHiz.Location = New System.Drawing.Point(8, 100)
        Me.lblLoopAKtrackHiz.Name = "lblLoopAKtrackHiz"
        Me.lblLoopAKtrackHiz.Size = New System.Drawing.Size(66, 14)
        Me.lblLoopAKtrackHiz.TabIndex = 78
        Me.lblLoopAKtrackHiz.Text = "ktrack_hi-z"
        '
        'nudLoopAKtrackHiz
        '
        Me.nudLoopAKtrackHiz.DecimalPlaces = 3
        Me.nudLoopAKtrackHiz.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAKtrackHiz.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopAKtrackHiz.Location = New System.Drawing.Point(86, 97)
        Me.nudLoopAKtrackHiz.Maximum = New Decimal(New Integer() {1875, 0, 0, 196608})
        Me.nudLoopAKtrackHiz.Name = "nudLoopAKtrackHiz"
        Me.nudLoopAKtrackHiz.Size = New System.Drawing.Size(69, 20)
        Me.nudLoopAKtrackHiz.TabIndex = 77
        Me.nudLoopAKtrackHiz.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopAKtrackOff
        '
        Me.nudLoopAKtrackOff.DecimalPlaces = 3
        Me.nudLoopAKtrackOff.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAKtrackOff.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopAKtrackOff.Location = New System.Drawing.Point(86, 19)
        Me.nudLoopAKtrackOff.Maximum = New Decimal(New Integer() {1875, 0, 0, 196608})
        Me.nudLoopAKtrackOff.Name = "nudLoopAKtrackOff"
        Me.nudLoopAKtrackOff.Size = New System.Drawing.Size(69, 20)
        Me.nudLoopAKtrackOff.TabIndex = 70
        Me.nudLoopAKtrackOff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopAKtrackTr
        '
        Me.nudLoopAKtrackTr.DecimalPlaces = 3
        Me.nudLoopAKtrackTr.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAKtrackTr.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopAKtrackTr.Location = New System.Drawing.Point(86, 45)
        Me.nudLoopAKtrackTr.Maximum = New Decimal(New Integer() {1875, 0, 0, 196608})
        Me.nudLoopAKtrackTr.Name = "nudLoopAKtrackTr"
        Me.nudLoopAKtrackTr.Size = New System.Drawing.Size(69, 20)
        Me.nudLoopAKtrackTr.TabIndex = 71
        Me.nudLoopAKtrackTr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAKtrackOff
        '
        Me.lblLoopAKtrackOff.AutoSize = True
        Me.lblLoopAKtrackOff.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAKtrackOff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAKtrackOff.Location = New System.Drawing.Point(9, 22)
        Me.lblLoopAKtrackOff.Name = "lblLoopAKtrackOff"
        Me.lblLoopAKtrackOff.Size = New System.Drawing.Size(61, 14)
        Me.lblLoopAKtrackOff.TabIndex = 72
        Me.lblLoopAKtrackOff.Text = "ktrack_off"
        '
        'lblLoopAKtrackTr
        '
        Me.lblLoopAKtrackTr.AutoSize = True
        Me.lblLoopAKtrackTr.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAKtrackTr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAKtrackTr.Location = New System.Drawing.Point(10, 47)
        Me.lblLoopAKtrackTr.Name = "lblLoopAKtrackTr"
        Me.lblLoopAKtrackTr.Size = New System.Drawing.Size(54, 14)
        Me.lblLoopAKtrackTr.TabIndex = 73
        Me.lblLoopAKtrackTr.Text = "ktrack_tr"
        '
        'lblLoopAKtrackOn
        '
        Me.lblLoopAKtrackOn.AutoSize = True
        Me.lblLoopAKtrackOn.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAKtrackOn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAKtrackOn.Location = New System.Drawing.Point(10, 74)
        Me.lblLoopAKtrackOn.Name = "lblLoopAKtrackOn"
        Me.lblLoopAKtrackOn.Size = New System.Drawing.Size(60, 14)
        Me.lblLoopAKtrackOn.TabIndex = 76
        Me.lblLoopAKtrackOn.Text = "ktrack_on"
        '
        'nudLoopAKtrackOn
        '
        Me.nudLoopAKtrackOn.DecimalPlaces = 3
        Me.nudLoopAKtrackOn.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAKtrackOn.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopAKtrackOn.Location = New System.Drawing.Point(86, 71)
        Me.nudLoopAKtrackOn.Maximum = New Decimal(New Integer() {1875, 0, 0, 196608})
        Me.nudLoopAKtrackOn.Name = "nudLoopAKtrackOn"
        Me.nudLoopAKtrackOn.Size = New System.Drawing.Size(69, 20)
        Me.nudLoopAKtrackOn.TabIndex = 75
        Me.nudLoopAKtrackOn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SequoiaTorritix
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1026, 547)
        Me.Controls.Add(Me.grpTrackCurSenseEstimator)
        Me.Controls.Add(Me.grpLoopBLoadline)
        Me.Controls.Add(Me.cboPhaseSelection)
        Me.Controls.Add(Me.grpIMON)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.grpLoopA)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.GroupBox2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SequoiaTorritix"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sequoia_Torritix"
        Me.PanelcboLoopBScaling.ResumeLayout(False)
        CType(Me.nudLoopBLoadline, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBIoffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBIsenGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBIsenGainTC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBGainAdjust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBCondition, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopA.ResumeLayout(False)
        Me.grpLoopA.PerformLayout()
        Me.PanelcboLoopAScaling.ResumeLayout(False)
        CType(Me.nudLoopALoadline, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.grpLoopBCurrentSense.ResumeLayout(False)
        Me.grpLoopBCurrentSense.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nudLoopACondition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAGainAdjust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIsenGainTc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIsenGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIoffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpIMON.ResumeLayout(False)
        Me.grpIMON.PerformLayout()
        Me.grpLoopBLoadline.ResumeLayout(False)
        Me.grpLoopBLoadline.PerformLayout()
        Me.grpTrackCurSenseEstimator.ResumeLayout(False)
        Me.grpTrackCurSenseEstimatorLoopB.ResumeLayout(False)
        Me.grpTrackCurSenseEstimatorLoopB.PerformLayout()
        CType(Me.nudLoopBKtrackHiz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBKtrackOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBKtrackOn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBKtrackTr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTrackCurSenseEstimatorLoopA.ResumeLayout(False)
        Me.grpTrackCurSenseEstimatorLoopA.PerformLayout()
        CType(Me.nudLoopAKtrackHiz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAKtrackOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAKtrackTr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAKtrackOn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
