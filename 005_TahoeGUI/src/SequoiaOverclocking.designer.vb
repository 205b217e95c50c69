Partial Class SequoiaOverclocking
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SequoiaOverclocking))
        Me.tbcTopLevel = New System.Windows.Forms.TabControl()
        Me.tabLoopA = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblLoopAVout = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtLoopAVout = New System.Windows.Forms.TextBox()
        Me.nudLoopAVidCode = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAVidCode = New System.Windows.Forms.Label()
        Me.lblLoopAOffset = New System.Windows.Forms.Label()
        Me.nudLoopAOffset = New System.Windows.Forms.NumericUpDown()
        Me.grpLoopAIntel = New System.Windows.Forms.GroupBox()
        Me.Label287 = New System.Windows.Forms.Label()
        Me.Label288 = New System.Windows.Forms.Label()
        Me.txtLoopAPinMax = New System.Windows.Forms.TextBox()
        Me.lblLoopAVoutMaxUnit = New System.Windows.Forms.Label()
        Me.cboLoopAVoutMax = New System.Windows.Forms.ComboBox()
        Me.lblLoopAVoutMax = New System.Windows.Forms.Label()
        Me.lblLoopASRFastUnit = New System.Windows.Forms.Label()
        Me.nudLoopASRFast = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopASRFast = New System.Windows.Forms.Label()
        Me.grp_LoopA_ExistingNetwork = New System.Windows.Forms.GroupBox()
        Me.nudLoopALLSlopeUnit = New System.Windows.Forms.Label()
        Me.nudLoopALoadline = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkLoopAPhaseDoubler = New System.Windows.Forms.CheckBox()
        Me.lblLoopAOCMaxVoutUnit = New System.Windows.Forms.Label()
        Me.nudLoopAOCMaxVout = New System.Windows.Forms.NumericUpDown()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cboLoopAManualVidType = New System.Windows.Forms.ComboBox()
        Me.lblLoopAOCMaxVout = New System.Windows.Forms.Label()
        Me.cboLoopAManualMinVIDType = New System.Windows.Forms.ComboBox()
        Me.lblLoopAOCTempScaling = New System.Windows.Forms.Label()
        Me.cboLoopAOCTempScaling = New System.Windows.Forms.ComboBox()
        Me.lblLoopAOCIoutScaling = New System.Windows.Forms.Label()
        Me.cboLoopAOCIoutScaling = New System.Windows.Forms.ComboBox()
        Me.grp_LoopA_CurrentReadingTuning = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtLoopAFswSSMin = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtLoopAFswSSMax = New System.Windows.Forms.TextBox()
        Me.chkLoopAFswSSEnable = New System.Windows.Forms.CheckBox()
        Me.lbl_LoopA_Ph1IOffsetUnit = New System.Windows.Forms.Label()
        Me.nudLoopAFswSSMaxDelta = New System.Windows.Forms.NumericUpDown()
        Me.lbl_LoopA_Ph1IOffset = New System.Windows.Forms.Label()
        Me.lbl_LoopA_IsenGain = New System.Windows.Forms.Label()
        Me.cboLoopAFswSSSweepDuration = New System.Windows.Forms.ComboBox()
        Me.tabLoopB = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblLoopBVout = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtLoopBVout = New System.Windows.Forms.TextBox()
        Me.lblLoopBVidCode = New System.Windows.Forms.Label()
        Me.lblLoopBOffset = New System.Windows.Forms.Label()
        Me.nudLoopBVidCode = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBOffset = New System.Windows.Forms.NumericUpDown()
        Me.grpLoopBIntel = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtLoopBPinMax = New System.Windows.Forms.TextBox()
        Me.lblLoopBVoutMaxUnit = New System.Windows.Forms.Label()
        Me.cboLoopBVoutMax = New System.Windows.Forms.ComboBox()
        Me.lblLoopBVoutMax = New System.Windows.Forms.Label()
        Me.lblLoopBSRFastUnit = New System.Windows.Forms.Label()
        Me.nudLoopBSRFast = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBSRFast = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudLoopBLoadline = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkLoopBPhaseDoubler = New System.Windows.Forms.CheckBox()
        Me.lblLoopBOCMaxVoutUnit = New System.Windows.Forms.Label()
        Me.nudLoopBOCMaxVout = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cboLoopBManualVidType = New System.Windows.Forms.ComboBox()
        Me.lblLoopBOCMaxVout = New System.Windows.Forms.Label()
        Me.cboLoopBManualMinVIDType = New System.Windows.Forms.ComboBox()
        Me.lblLoopBOCTempScaling = New System.Windows.Forms.Label()
        Me.cboLoopBOCTempScaling = New System.Windows.Forms.ComboBox()
        Me.lblLoopBOCIoutScaling = New System.Windows.Forms.Label()
        Me.cboLoopBOCIoutScaling = New System.Windows.Forms.ComboBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtLoopBFswSSMin = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtLoopBFswSSMax = New System.Windows.Forms.TextBox()
        Me.chkLoopBFswSSEnable = New System.Windows.Forms.CheckBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.nudLoopBFswSSMaxDelta = New System.Windows.Forms.NumericUpDown()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.cboLoopBFswSSSweepDuration = New System.Windows.Forms.ComboBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.chkEnableOverclocking = New System.Windows.Forms.CheckBox()
        Me.chkEnableAutoPhaseDetect = New System.Windows.Forms.CheckBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.tbcTopLevel.SuspendLayout()
        Me.tabLoopA.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudLoopAVidCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopAIntel.SuspendLayout()
        CType(Me.nudLoopASRFast, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_LoopA_ExistingNetwork.SuspendLayout()
        CType(Me.nudLoopALoadline, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAOCMaxVout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_LoopA_CurrentReadingTuning.SuspendLayout()
        CType(Me.nudLoopAFswSSMaxDelta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopB.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudLoopBVidCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopBIntel.SuspendLayout()
        CType(Me.nudLoopBSRFast, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudLoopBLoadline, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBOCMaxVout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.nudLoopBFswSSMaxDelta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbcTopLevel
        '
        Me.tbcTopLevel.Controls.Add(Me.tabLoopA)
        Me.tbcTopLevel.Controls.Add(Me.tabLoopB)
        Me.tbcTopLevel.Location = New System.Drawing.Point(3, 39)
        Me.tbcTopLevel.Name = "tbcTopLevel"
        Me.tbcTopLevel.SelectedIndex = 0
        Me.tbcTopLevel.Size = New System.Drawing.Size(711, 445)
        Me.tbcTopLevel.TabIndex = 6
        '
        'tabLoopA
        '
        Me.tabLoopA.BackColor = System.Drawing.Color.Azure
        Me.tabLoopA.Controls.Add(Me.GroupBox1)
        Me.tabLoopA.Controls.Add(Me.grpLoopAIntel)
        Me.tabLoopA.Controls.Add(Me.grp_LoopA_ExistingNetwork)
        Me.tabLoopA.Controls.Add(Me.grp_LoopA_CurrentReadingTuning)
        Me.tabLoopA.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopA.Name = "tabLoopA"
        Me.tabLoopA.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopA.Size = New System.Drawing.Size(703, 419)
        Me.tabLoopA.TabIndex = 0
        Me.tabLoopA.Text = "Loop A"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblLoopAVout)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtLoopAVout)
        Me.GroupBox1.Controls.Add(Me.nudLoopAVidCode)
        Me.GroupBox1.Controls.Add(Me.lblLoopAVidCode)
        Me.GroupBox1.Controls.Add(Me.lblLoopAOffset)
        Me.GroupBox1.Controls.Add(Me.nudLoopAOffset)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(173, 310)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(302, 103)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Vout Control in Overclocking Mode"
        '
        'lblLoopAVout
        '
        Me.lblLoopAVout.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAVout.ForeColor = System.Drawing.Color.Black
        Me.lblLoopAVout.Location = New System.Drawing.Point(92, 74)
        Me.lblLoopAVout.Name = "lblLoopAVout"
        Me.lblLoopAVout.Size = New System.Drawing.Size(92, 14)
        Me.lblLoopAVout.TabIndex = 54
        Me.lblLoopAVout.Text = "Vout"
        Me.lblLoopAVout.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(252, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 14)
        Me.Label6.TabIndex = 53
        Me.Label6.Text = "V"
        '
        'txtLoopAVout
        '
        Me.txtLoopAVout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAVout.Enabled = False
        Me.txtLoopAVout.Location = New System.Drawing.Point(190, 71)
        Me.txtLoopAVout.Name = "txtLoopAVout"
        Me.txtLoopAVout.ReadOnly = True
        Me.txtLoopAVout.Size = New System.Drawing.Size(60, 20)
        Me.txtLoopAVout.TabIndex = 51
        Me.txtLoopAVout.Text = "20"
        Me.txtLoopAVout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopAVidCode
        '
        Me.nudLoopAVidCode.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAVidCode.Hexadecimal = True
        Me.nudLoopAVidCode.Location = New System.Drawing.Point(190, 45)
        Me.nudLoopAVidCode.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAVidCode.Name = "nudLoopAVidCode"
        Me.nudLoopAVidCode.Size = New System.Drawing.Size(60, 20)
        Me.nudLoopAVidCode.TabIndex = 1
        Me.nudLoopAVidCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAVidCode
        '
        Me.lblLoopAVidCode.Font = New System.Drawing.Font("Lucida Sans", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAVidCode.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAVidCode.Location = New System.Drawing.Point(68, 48)
        Me.lblLoopAVidCode.Name = "lblLoopAVidCode"
        Me.lblLoopAVidCode.Size = New System.Drawing.Size(121, 14)
        Me.lblLoopAVidCode.TabIndex = 29
        Me.lblLoopAVidCode.Text = "VID Code"
        Me.lblLoopAVidCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAOffset
        '
        Me.lblLoopAOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAOffset.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAOffset.Location = New System.Drawing.Point(67, 22)
        Me.lblLoopAOffset.Name = "lblLoopAOffset"
        Me.lblLoopAOffset.Size = New System.Drawing.Size(122, 14)
        Me.lblLoopAOffset.TabIndex = 28
        Me.lblLoopAOffset.Text = "Offset"
        Me.lblLoopAOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopAOffset
        '
        Me.nudLoopAOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAOffset.Hexadecimal = True
        Me.nudLoopAOffset.Location = New System.Drawing.Point(190, 19)
        Me.nudLoopAOffset.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAOffset.Name = "nudLoopAOffset"
        Me.nudLoopAOffset.Size = New System.Drawing.Size(60, 20)
        Me.nudLoopAOffset.TabIndex = 0
        Me.nudLoopAOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grpLoopAIntel
        '
        Me.grpLoopAIntel.Controls.Add(Me.Label287)
        Me.grpLoopAIntel.Controls.Add(Me.Label288)
        Me.grpLoopAIntel.Controls.Add(Me.txtLoopAPinMax)
        Me.grpLoopAIntel.Controls.Add(Me.lblLoopAVoutMaxUnit)
        Me.grpLoopAIntel.Controls.Add(Me.cboLoopAVoutMax)
        Me.grpLoopAIntel.Controls.Add(Me.lblLoopAVoutMax)
        Me.grpLoopAIntel.Controls.Add(Me.lblLoopASRFastUnit)
        Me.grpLoopAIntel.Controls.Add(Me.nudLoopASRFast)
        Me.grpLoopAIntel.Controls.Add(Me.lblLoopASRFast)
        Me.grpLoopAIntel.ForeColor = System.Drawing.Color.Blue
        Me.grpLoopAIntel.Location = New System.Drawing.Point(6, 185)
        Me.grpLoopAIntel.Name = "grpLoopAIntel"
        Me.grpLoopAIntel.Size = New System.Drawing.Size(302, 108)
        Me.grpLoopAIntel.TabIndex = 1
        Me.grpLoopAIntel.TabStop = False
        Me.grpLoopAIntel.Text = "SVID Register in Overclocking Mode"
        '
        'Label287
        '
        Me.Label287.AutoSize = True
        Me.Label287.ForeColor = System.Drawing.Color.Black
        Me.Label287.Location = New System.Drawing.Point(101, 80)
        Me.Label287.Name = "Label287"
        Me.Label287.Size = New System.Drawing.Size(85, 13)
        Me.Label287.TabIndex = 101
        Me.Label287.Text = "PwrIn Max (2Eh)"
        Me.Label287.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label288
        '
        Me.Label288.AutoSize = True
        Me.Label288.ForeColor = System.Drawing.Color.Black
        Me.Label288.Location = New System.Drawing.Point(259, 81)
        Me.Label288.Name = "Label288"
        Me.Label288.Size = New System.Drawing.Size(18, 13)
        Me.Label288.TabIndex = 102
        Me.Label288.Text = "W"
        '
        'txtLoopAPinMax
        '
        Me.txtLoopAPinMax.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopAPinMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAPinMax.Location = New System.Drawing.Point(189, 77)
        Me.txtLoopAPinMax.Name = "txtLoopAPinMax"
        Me.txtLoopAPinMax.ReadOnly = True
        Me.txtLoopAPinMax.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopAPinMax.TabIndex = 100
        Me.txtLoopAPinMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAVoutMaxUnit
        '
        Me.lblLoopAVoutMaxUnit.AutoSize = True
        Me.lblLoopAVoutMaxUnit.Enabled = False
        Me.lblLoopAVoutMaxUnit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAVoutMaxUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAVoutMaxUnit.Location = New System.Drawing.Point(258, 53)
        Me.lblLoopAVoutMaxUnit.Name = "lblLoopAVoutMaxUnit"
        Me.lblLoopAVoutMaxUnit.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopAVoutMaxUnit.TabIndex = 47
        Me.lblLoopAVoutMaxUnit.Text = "V"
        '
        'cboLoopAVoutMax
        '
        Me.cboLoopAVoutMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVoutMax.FormattingEnabled = True
        Me.cboLoopAVoutMax.Location = New System.Drawing.Point(189, 50)
        Me.cboLoopAVoutMax.Name = "cboLoopAVoutMax"
        Me.cboLoopAVoutMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAVoutMax.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopAVoutMax.TabIndex = 2
        '
        'lblLoopAVoutMax
        '
        Me.lblLoopAVoutMax.AutoSize = True
        Me.lblLoopAVoutMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAVoutMax.Location = New System.Drawing.Point(108, 54)
        Me.lblLoopAVoutMax.Name = "lblLoopAVoutMax"
        Me.lblLoopAVoutMax.Size = New System.Drawing.Size(79, 13)
        Me.lblLoopAVoutMax.TabIndex = 12
        Me.lblLoopAVoutMax.Text = "Vout Max (30h)"
        '
        'lblLoopASRFastUnit
        '
        Me.lblLoopASRFastUnit.AutoSize = True
        Me.lblLoopASRFastUnit.Enabled = False
        Me.lblLoopASRFastUnit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopASRFastUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopASRFastUnit.Location = New System.Drawing.Point(259, 27)
        Me.lblLoopASRFastUnit.Name = "lblLoopASRFastUnit"
        Me.lblLoopASRFastUnit.Size = New System.Drawing.Size(42, 14)
        Me.lblLoopASRFastUnit.TabIndex = 45
        Me.lblLoopASRFastUnit.Text = "mV/µs"
        '
        'nudLoopASRFast
        '
        Me.nudLoopASRFast.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopASRFast.Location = New System.Drawing.Point(190, 24)
        Me.nudLoopASRFast.Maximum = New Decimal(New Integer() {12402344, 0, 0, 524288})
        Me.nudLoopASRFast.Minimum = New Decimal(New Integer() {125, 0, 0, -2147287040})
        Me.nudLoopASRFast.Name = "nudLoopASRFast"
        Me.nudLoopASRFast.Size = New System.Drawing.Size(66, 20)
        Me.nudLoopASRFast.TabIndex = 0
        Me.nudLoopASRFast.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopASRFast
        '
        Me.lblLoopASRFast.AutoSize = True
        Me.lblLoopASRFast.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopASRFast.Location = New System.Drawing.Point(116, 27)
        Me.lblLoopASRFast.Name = "lblLoopASRFast"
        Me.lblLoopASRFast.Size = New System.Drawing.Size(72, 13)
        Me.lblLoopASRFast.TabIndex = 8
        Me.lblLoopASRFast.Text = "SR Fast (24h)"
        '
        'grp_LoopA_ExistingNetwork
        '
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.nudLoopALLSlopeUnit)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.nudLoopALoadline)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.Label4)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.chkLoopAPhaseDoubler)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopAOCMaxVoutUnit)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.nudLoopAOCMaxVout)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.Label29)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.Label24)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.cboLoopAManualVidType)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopAOCMaxVout)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.cboLoopAManualMinVIDType)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopAOCTempScaling)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.cboLoopAOCTempScaling)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopAOCIoutScaling)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.cboLoopAOCIoutScaling)
        Me.grp_LoopA_ExistingNetwork.ForeColor = System.Drawing.Color.Blue
        Me.grp_LoopA_ExistingNetwork.Location = New System.Drawing.Point(319, 6)
        Me.grp_LoopA_ExistingNetwork.Name = "grp_LoopA_ExistingNetwork"
        Me.grp_LoopA_ExistingNetwork.Size = New System.Drawing.Size(378, 287)
        Me.grp_LoopA_ExistingNetwork.TabIndex = 2
        Me.grp_LoopA_ExistingNetwork.TabStop = False
        Me.grp_LoopA_ExistingNetwork.Text = "Misc"
        '
        'nudLoopALLSlopeUnit
        '
        Me.nudLoopALLSlopeUnit.AutoSize = True
        Me.nudLoopALLSlopeUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudLoopALLSlopeUnit.Location = New System.Drawing.Point(287, 192)
        Me.nudLoopALLSlopeUnit.Name = "nudLoopALLSlopeUnit"
        Me.nudLoopALLSlopeUnit.Size = New System.Drawing.Size(23, 13)
        Me.nudLoopALLSlopeUnit.TabIndex = 56
        Me.nudLoopALLSlopeUnit.Text = "mΩ"
        '
        'nudLoopALoadline
        '
        Me.nudLoopALoadline.DecimalPlaces = 3
        Me.nudLoopALoadline.Increment = New Decimal(New Integer() {9765625, 0, 0, 589824})
        Me.nudLoopALoadline.Location = New System.Drawing.Point(216, 189)
        Me.nudLoopALoadline.Maximum = New Decimal(New Integer() {1999023438, 0, 0, 524288})
        Me.nudLoopALoadline.Name = "nudLoopALoadline"
        Me.nudLoopALoadline.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopALoadline.TabIndex = 55
        Me.nudLoopALoadline.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(59, 192)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(151, 13)
        Me.Label4.TabIndex = 54
        Me.Label4.Text = "Loadline in overclocking mode"
        '
        'chkLoopAPhaseDoubler
        '
        Me.chkLoopAPhaseDoubler.AutoSize = True
        Me.chkLoopAPhaseDoubler.Checked = True
        Me.chkLoopAPhaseDoubler.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLoopAPhaseDoubler.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLoopAPhaseDoubler.Location = New System.Drawing.Point(132, 19)
        Me.chkLoopAPhaseDoubler.Name = "chkLoopAPhaseDoubler"
        Me.chkLoopAPhaseDoubler.Size = New System.Drawing.Size(96, 17)
        Me.chkLoopAPhaseDoubler.TabIndex = 0
        Me.chkLoopAPhaseDoubler.Text = "Phase Doubler"
        Me.chkLoopAPhaseDoubler.UseVisualStyleBackColor = True
        Me.chkLoopAPhaseDoubler.Visible = False
        '
        'lblLoopAOCMaxVoutUnit
        '
        Me.lblLoopAOCMaxVoutUnit.AutoSize = True
        Me.lblLoopAOCMaxVoutUnit.Enabled = False
        Me.lblLoopAOCMaxVoutUnit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAOCMaxVoutUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAOCMaxVoutUnit.Location = New System.Drawing.Point(285, 107)
        Me.lblLoopAOCMaxVoutUnit.Name = "lblLoopAOCMaxVoutUnit"
        Me.lblLoopAOCMaxVoutUnit.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopAOCMaxVoutUnit.TabIndex = 48
        Me.lblLoopAOCMaxVoutUnit.Text = "V"
        '
        'nudLoopAOCMaxVout
        '
        Me.nudLoopAOCMaxVout.DecimalPlaces = 1
        Me.nudLoopAOCMaxVout.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAOCMaxVout.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopAOCMaxVout.Location = New System.Drawing.Point(216, 104)
        Me.nudLoopAOCMaxVout.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAOCMaxVout.Name = "nudLoopAOCMaxVout"
        Me.nudLoopAOCMaxVout.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAOCMaxVout.TabIndex = 4
        Me.nudLoopAOCMaxVout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(37, 164)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(119, 14)
        Me.Label29.TabIndex = 13
        Me.Label29.Text = "Manual Min VID Type"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(116, 135)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(97, 14)
        Me.Label24.TabIndex = 12
        Me.Label24.Text = "Manual VID Type"
        '
        'cboLoopAManualVidType
        '
        Me.cboLoopAManualVidType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAManualVidType.FormattingEnabled = True
        Me.cboLoopAManualVidType.Items.AddRange(New Object() {"Fixed Vout Mode", "Fixed Offset Mode"})
        Me.cboLoopAManualVidType.Location = New System.Drawing.Point(216, 132)
        Me.cboLoopAManualVidType.Name = "cboLoopAManualVidType"
        Me.cboLoopAManualVidType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAManualVidType.Size = New System.Drawing.Size(142, 21)
        Me.cboLoopAManualVidType.TabIndex = 5
        '
        'lblLoopAOCMaxVout
        '
        Me.lblLoopAOCMaxVout.AutoSize = True
        Me.lblLoopAOCMaxVout.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAOCMaxVout.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAOCMaxVout.Location = New System.Drawing.Point(34, 107)
        Me.lblLoopAOCMaxVout.Name = "lblLoopAOCMaxVout"
        Me.lblLoopAOCMaxVout.Size = New System.Drawing.Size(180, 14)
        Me.lblLoopAOCMaxVout.TabIndex = 10
        Me.lblLoopAOCMaxVout.Text = "Max Vout in Overclocking Mode"
        '
        'cboLoopAManualMinVIDType
        '
        Me.cboLoopAManualMinVIDType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAManualMinVIDType.FormattingEnabled = True
        Me.cboLoopAManualMinVIDType.Items.AddRange(New Object() {"Take Max of SVID or Manual VID", "Take Manual VID"})
        Me.cboLoopAManualMinVIDType.Location = New System.Drawing.Point(158, 161)
        Me.cboLoopAManualMinVIDType.Name = "cboLoopAManualMinVIDType"
        Me.cboLoopAManualMinVIDType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAManualMinVIDType.Size = New System.Drawing.Size(200, 21)
        Me.cboLoopAManualMinVIDType.TabIndex = 6
        '
        'lblLoopAOCTempScaling
        '
        Me.lblLoopAOCTempScaling.AutoSize = True
        Me.lblLoopAOCTempScaling.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAOCTempScaling.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAOCTempScaling.Location = New System.Drawing.Point(11, 78)
        Me.lblLoopAOCTempScaling.Name = "lblLoopAOCTempScaling"
        Me.lblLoopAOCTempScaling.Size = New System.Drawing.Size(203, 14)
        Me.lblLoopAOCTempScaling.TabIndex = 8
        Me.lblLoopAOCTempScaling.Text = "Temp Scaling in Overclocking Mode"
        '
        'cboLoopAOCTempScaling
        '
        Me.cboLoopAOCTempScaling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAOCTempScaling.FormattingEnabled = True
        Me.cboLoopAOCTempScaling.Items.AddRange(New Object() {"100%", "50%", "25%"})
        Me.cboLoopAOCTempScaling.Location = New System.Drawing.Point(216, 75)
        Me.cboLoopAOCTempScaling.Name = "cboLoopAOCTempScaling"
        Me.cboLoopAOCTempScaling.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAOCTempScaling.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopAOCTempScaling.TabIndex = 3
        '
        'lblLoopAOCIoutScaling
        '
        Me.lblLoopAOCIoutScaling.AutoSize = True
        Me.lblLoopAOCIoutScaling.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAOCIoutScaling.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAOCIoutScaling.Location = New System.Drawing.Point(20, 48)
        Me.lblLoopAOCIoutScaling.Name = "lblLoopAOCIoutScaling"
        Me.lblLoopAOCIoutScaling.Size = New System.Drawing.Size(194, 14)
        Me.lblLoopAOCIoutScaling.TabIndex = 6
        Me.lblLoopAOCIoutScaling.Text = "Iout Scaling in Overclocking Mode"
        '
        'cboLoopAOCIoutScaling
        '
        Me.cboLoopAOCIoutScaling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAOCIoutScaling.FormattingEnabled = True
        Me.cboLoopAOCIoutScaling.Items.AddRange(New Object() {"100%", "50%", "25%"})
        Me.cboLoopAOCIoutScaling.Location = New System.Drawing.Point(216, 45)
        Me.cboLoopAOCIoutScaling.Name = "cboLoopAOCIoutScaling"
        Me.cboLoopAOCIoutScaling.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAOCIoutScaling.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopAOCIoutScaling.TabIndex = 2
        '
        'grp_LoopA_CurrentReadingTuning
        '
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.Label9)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.txtLoopAFswSSMin)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.Label17)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.Label10)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.txtLoopAFswSSMax)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.chkLoopAFswSSEnable)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lbl_LoopA_Ph1IOffsetUnit)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.nudLoopAFswSSMaxDelta)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lbl_LoopA_Ph1IOffset)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lbl_LoopA_IsenGain)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.cboLoopAFswSSSweepDuration)
        Me.grp_LoopA_CurrentReadingTuning.ForeColor = System.Drawing.Color.Blue
        Me.grp_LoopA_CurrentReadingTuning.Location = New System.Drawing.Point(6, 6)
        Me.grp_LoopA_CurrentReadingTuning.Name = "grp_LoopA_CurrentReadingTuning"
        Me.grp_LoopA_CurrentReadingTuning.Size = New System.Drawing.Size(302, 168)
        Me.grp_LoopA_CurrentReadingTuning.TabIndex = 0
        Me.grp_LoopA_CurrentReadingTuning.TabStop = False
        Me.grp_LoopA_CurrentReadingTuning.Text = "Fsw Spread Spectrum"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(136, 139)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 14)
        Me.Label9.TabIndex = 46
        Me.Label9.Text = "Min Fsw"
        '
        'txtLoopAFswSSMin
        '
        Me.txtLoopAFswSSMin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAFswSSMin.Location = New System.Drawing.Point(189, 136)
        Me.txtLoopAFswSSMin.Name = "txtLoopAFswSSMin"
        Me.txtLoopAFswSSMin.ReadOnly = True
        Me.txtLoopAFswSSMin.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopAFswSSMin.TabIndex = 45
        Me.txtLoopAFswSSMin.TabStop = False
        Me.txtLoopAFswSSMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(257, 137)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 14)
        Me.Label17.TabIndex = 44
        Me.Label17.Text = "KHz"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(134, 112)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 14)
        Me.Label10.TabIndex = 43
        Me.Label10.Text = "Max Fsw"
        '
        'txtLoopAFswSSMax
        '
        Me.txtLoopAFswSSMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAFswSSMax.Location = New System.Drawing.Point(189, 110)
        Me.txtLoopAFswSSMax.Name = "txtLoopAFswSSMax"
        Me.txtLoopAFswSSMax.ReadOnly = True
        Me.txtLoopAFswSSMax.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopAFswSSMax.TabIndex = 41
        Me.txtLoopAFswSSMax.TabStop = False
        Me.txtLoopAFswSSMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkLoopAFswSSEnable
        '
        Me.chkLoopAFswSSEnable.AutoSize = True
        Me.chkLoopAFswSSEnable.Checked = True
        Me.chkLoopAFswSSEnable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLoopAFswSSEnable.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLoopAFswSSEnable.Location = New System.Drawing.Point(68, 25)
        Me.chkLoopAFswSSEnable.Name = "chkLoopAFswSSEnable"
        Me.chkLoopAFswSSEnable.Size = New System.Drawing.Size(166, 17)
        Me.chkLoopAFswSSEnable.TabIndex = 0
        Me.chkLoopAFswSSEnable.Text = "Enable Fsw Spread Spectrum"
        Me.chkLoopAFswSSEnable.UseVisualStyleBackColor = True
        '
        'lbl_LoopA_Ph1IOffsetUnit
        '
        Me.lbl_LoopA_Ph1IOffsetUnit.AutoSize = True
        Me.lbl_LoopA_Ph1IOffsetUnit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopA_Ph1IOffsetUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_Ph1IOffsetUnit.Location = New System.Drawing.Point(260, 112)
        Me.lbl_LoopA_Ph1IOffsetUnit.Name = "lbl_LoopA_Ph1IOffsetUnit"
        Me.lbl_LoopA_Ph1IOffsetUnit.Size = New System.Drawing.Size(29, 14)
        Me.lbl_LoopA_Ph1IOffsetUnit.TabIndex = 4
        Me.lbl_LoopA_Ph1IOffsetUnit.Text = "KHz"
        '
        'nudLoopAFswSSMaxDelta
        '
        Me.nudLoopAFswSSMaxDelta.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAFswSSMaxDelta.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopAFswSSMaxDelta.Location = New System.Drawing.Point(189, 84)
        Me.nudLoopAFswSSMaxDelta.Maximum = New Decimal(New Integer() {9999, 0, 0, 131072})
        Me.nudLoopAFswSSMaxDelta.Name = "nudLoopAFswSSMaxDelta"
        Me.nudLoopAFswSSMaxDelta.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAFswSSMaxDelta.TabIndex = 1
        Me.nudLoopAFswSSMaxDelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_LoopA_Ph1IOffset
        '
        Me.lbl_LoopA_Ph1IOffset.AutoSize = True
        Me.lbl_LoopA_Ph1IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopA_Ph1IOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_Ph1IOffset.Location = New System.Drawing.Point(15, 60)
        Me.lbl_LoopA_Ph1IOffset.Name = "lbl_LoopA_Ph1IOffset"
        Me.lbl_LoopA_Ph1IOffset.Size = New System.Drawing.Size(172, 14)
        Me.lbl_LoopA_Ph1IOffset.TabIndex = 2
        Me.lbl_LoopA_Ph1IOffset.Text = "Fsw Spectrum Sweep Duration"
        '
        'lbl_LoopA_IsenGain
        '
        Me.lbl_LoopA_IsenGain.AutoSize = True
        Me.lbl_LoopA_IsenGain.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopA_IsenGain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_IsenGain.Location = New System.Drawing.Point(30, 87)
        Me.lbl_LoopA_IsenGain.Name = "lbl_LoopA_IsenGain"
        Me.lbl_LoopA_IsenGain.Size = New System.Drawing.Size(157, 14)
        Me.lbl_LoopA_IsenGain.TabIndex = 0
        Me.lbl_LoopA_IsenGain.Text = "Max Delta for Fsw Spectrum"
        '
        'cboLoopAFswSSSweepDuration
        '
        Me.cboLoopAFswSSSweepDuration.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAFswSSSweepDuration.FormattingEnabled = True
        Me.cboLoopAFswSSSweepDuration.Items.AddRange(New Object() {"5ms", "10ms", "15ms", "20ms"})
        Me.cboLoopAFswSSSweepDuration.Location = New System.Drawing.Point(189, 57)
        Me.cboLoopAFswSSSweepDuration.Name = "cboLoopAFswSSSweepDuration"
        Me.cboLoopAFswSSSweepDuration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAFswSSSweepDuration.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopAFswSSSweepDuration.TabIndex = 2
        '
        'tabLoopB
        '
        Me.tabLoopB.BackColor = System.Drawing.Color.Azure
        Me.tabLoopB.Controls.Add(Me.GroupBox2)
        Me.tabLoopB.Controls.Add(Me.grpLoopBIntel)
        Me.tabLoopB.Controls.Add(Me.GroupBox4)
        Me.tabLoopB.Controls.Add(Me.GroupBox5)
        Me.tabLoopB.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopB.Name = "tabLoopB"
        Me.tabLoopB.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopB.Size = New System.Drawing.Size(703, 419)
        Me.tabLoopB.TabIndex = 1
        Me.tabLoopB.Text = "Loop B"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblLoopBVout)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtLoopBVout)
        Me.GroupBox2.Controls.Add(Me.lblLoopBVidCode)
        Me.GroupBox2.Controls.Add(Me.lblLoopBOffset)
        Me.GroupBox2.Controls.Add(Me.nudLoopBVidCode)
        Me.GroupBox2.Controls.Add(Me.nudLoopBOffset)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(174, 315)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(302, 98)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Vout Control in Overclocking Mode"
        '
        'lblLoopBVout
        '
        Me.lblLoopBVout.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBVout.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBVout.Location = New System.Drawing.Point(91, 74)
        Me.lblLoopBVout.Name = "lblLoopBVout"
        Me.lblLoopBVout.Size = New System.Drawing.Size(92, 14)
        Me.lblLoopBVout.TabIndex = 55
        Me.lblLoopBVout.Text = "Vout"
        Me.lblLoopBVout.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(252, 74)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(14, 14)
        Me.Label5.TabIndex = 50
        Me.Label5.Text = "V"
        '
        'txtLoopBVout
        '
        Me.txtLoopBVout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBVout.Enabled = False
        Me.txtLoopBVout.Location = New System.Drawing.Point(189, 71)
        Me.txtLoopBVout.Name = "txtLoopBVout"
        Me.txtLoopBVout.ReadOnly = True
        Me.txtLoopBVout.Size = New System.Drawing.Size(61, 20)
        Me.txtLoopBVout.TabIndex = 48
        Me.txtLoopBVout.Text = "20"
        Me.txtLoopBVout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBVidCode
        '
        Me.lblLoopBVidCode.Font = New System.Drawing.Font("Lucida Sans", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBVidCode.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBVidCode.Location = New System.Drawing.Point(67, 48)
        Me.lblLoopBVidCode.Name = "lblLoopBVidCode"
        Me.lblLoopBVidCode.Size = New System.Drawing.Size(121, 14)
        Me.lblLoopBVidCode.TabIndex = 47
        Me.lblLoopBVidCode.Text = "VID Code"
        Me.lblLoopBVidCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopBOffset
        '
        Me.lblLoopBOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBOffset.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBOffset.Location = New System.Drawing.Point(66, 22)
        Me.lblLoopBOffset.Name = "lblLoopBOffset"
        Me.lblLoopBOffset.Size = New System.Drawing.Size(122, 14)
        Me.lblLoopBOffset.TabIndex = 46
        Me.lblLoopBOffset.Text = "Offset"
        Me.lblLoopBOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopBVidCode
        '
        Me.nudLoopBVidCode.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBVidCode.Hexadecimal = True
        Me.nudLoopBVidCode.Location = New System.Drawing.Point(189, 45)
        Me.nudLoopBVidCode.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBVidCode.Name = "nudLoopBVidCode"
        Me.nudLoopBVidCode.Size = New System.Drawing.Size(61, 20)
        Me.nudLoopBVidCode.TabIndex = 1
        Me.nudLoopBVidCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBOffset
        '
        Me.nudLoopBOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBOffset.Hexadecimal = True
        Me.nudLoopBOffset.Location = New System.Drawing.Point(189, 19)
        Me.nudLoopBOffset.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBOffset.Name = "nudLoopBOffset"
        Me.nudLoopBOffset.Size = New System.Drawing.Size(61, 20)
        Me.nudLoopBOffset.TabIndex = 0
        Me.nudLoopBOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grpLoopBIntel
        '
        Me.grpLoopBIntel.Controls.Add(Me.Label1)
        Me.grpLoopBIntel.Controls.Add(Me.Label11)
        Me.grpLoopBIntel.Controls.Add(Me.txtLoopBPinMax)
        Me.grpLoopBIntel.Controls.Add(Me.lblLoopBVoutMaxUnit)
        Me.grpLoopBIntel.Controls.Add(Me.cboLoopBVoutMax)
        Me.grpLoopBIntel.Controls.Add(Me.lblLoopBVoutMax)
        Me.grpLoopBIntel.Controls.Add(Me.lblLoopBSRFastUnit)
        Me.grpLoopBIntel.Controls.Add(Me.nudLoopBSRFast)
        Me.grpLoopBIntel.Controls.Add(Me.lblLoopBSRFast)
        Me.grpLoopBIntel.ForeColor = System.Drawing.Color.Blue
        Me.grpLoopBIntel.Location = New System.Drawing.Point(6, 185)
        Me.grpLoopBIntel.Name = "grpLoopBIntel"
        Me.grpLoopBIntel.Size = New System.Drawing.Size(302, 113)
        Me.grpLoopBIntel.TabIndex = 1
        Me.grpLoopBIntel.TabStop = False
        Me.grpLoopBIntel.Text = "SVID Register in Overclocking Mode"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(101, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 13)
        Me.Label1.TabIndex = 104
        Me.Label1.Text = "PwrIn Max (2Eh)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(259, 83)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(18, 13)
        Me.Label11.TabIndex = 105
        Me.Label11.Text = "W"
        '
        'txtLoopBPinMax
        '
        Me.txtLoopBPinMax.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBPinMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBPinMax.Location = New System.Drawing.Point(189, 79)
        Me.txtLoopBPinMax.Name = "txtLoopBPinMax"
        Me.txtLoopBPinMax.ReadOnly = True
        Me.txtLoopBPinMax.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopBPinMax.TabIndex = 103
        Me.txtLoopBPinMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBVoutMaxUnit
        '
        Me.lblLoopBVoutMaxUnit.AutoSize = True
        Me.lblLoopBVoutMaxUnit.Enabled = False
        Me.lblLoopBVoutMaxUnit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBVoutMaxUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBVoutMaxUnit.Location = New System.Drawing.Point(257, 54)
        Me.lblLoopBVoutMaxUnit.Name = "lblLoopBVoutMaxUnit"
        Me.lblLoopBVoutMaxUnit.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopBVoutMaxUnit.TabIndex = 47
        Me.lblLoopBVoutMaxUnit.Text = "V"
        '
        'cboLoopBVoutMax
        '
        Me.cboLoopBVoutMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVoutMax.FormattingEnabled = True
        Me.cboLoopBVoutMax.Items.AddRange(New Object() {"Immediate", "leading edge", "mid-off", "mid-on"})
        Me.cboLoopBVoutMax.Location = New System.Drawing.Point(189, 51)
        Me.cboLoopBVoutMax.Name = "cboLoopBVoutMax"
        Me.cboLoopBVoutMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBVoutMax.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopBVoutMax.TabIndex = 2
        '
        'lblLoopBVoutMax
        '
        Me.lblLoopBVoutMax.AutoSize = True
        Me.lblLoopBVoutMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBVoutMax.Location = New System.Drawing.Point(108, 55)
        Me.lblLoopBVoutMax.Name = "lblLoopBVoutMax"
        Me.lblLoopBVoutMax.Size = New System.Drawing.Size(79, 13)
        Me.lblLoopBVoutMax.TabIndex = 12
        Me.lblLoopBVoutMax.Text = "Vout Max (30h)"
        '
        'lblLoopBSRFastUnit
        '
        Me.lblLoopBSRFastUnit.AutoSize = True
        Me.lblLoopBSRFastUnit.Enabled = False
        Me.lblLoopBSRFastUnit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBSRFastUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBSRFastUnit.Location = New System.Drawing.Point(258, 27)
        Me.lblLoopBSRFastUnit.Name = "lblLoopBSRFastUnit"
        Me.lblLoopBSRFastUnit.Size = New System.Drawing.Size(42, 14)
        Me.lblLoopBSRFastUnit.TabIndex = 45
        Me.lblLoopBSRFastUnit.Text = "mV/µs"
        '
        'nudLoopBSRFast
        '
        Me.nudLoopBSRFast.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopBSRFast.Location = New System.Drawing.Point(190, 24)
        Me.nudLoopBSRFast.Maximum = New Decimal(New Integer() {12402344, 0, 0, 524288})
        Me.nudLoopBSRFast.Minimum = New Decimal(New Integer() {125, 0, 0, -2147287040})
        Me.nudLoopBSRFast.Name = "nudLoopBSRFast"
        Me.nudLoopBSRFast.Size = New System.Drawing.Size(66, 20)
        Me.nudLoopBSRFast.TabIndex = 0
        Me.nudLoopBSRFast.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBSRFast
        '
        Me.lblLoopBSRFast.AutoSize = True
        Me.lblLoopBSRFast.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBSRFast.Location = New System.Drawing.Point(116, 27)
        Me.lblLoopBSRFast.Name = "lblLoopBSRFast"
        Me.lblLoopBSRFast.Size = New System.Drawing.Size(72, 13)
        Me.lblLoopBSRFast.TabIndex = 8
        Me.lblLoopBSRFast.Text = "SR Fast (24h)"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.nudLoopBLoadline)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.chkLoopBPhaseDoubler)
        Me.GroupBox4.Controls.Add(Me.lblLoopBOCMaxVoutUnit)
        Me.GroupBox4.Controls.Add(Me.nudLoopBOCMaxVout)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.cboLoopBManualVidType)
        Me.GroupBox4.Controls.Add(Me.lblLoopBOCMaxVout)
        Me.GroupBox4.Controls.Add(Me.cboLoopBManualMinVIDType)
        Me.GroupBox4.Controls.Add(Me.lblLoopBOCTempScaling)
        Me.GroupBox4.Controls.Add(Me.cboLoopBOCTempScaling)
        Me.GroupBox4.Controls.Add(Me.lblLoopBOCIoutScaling)
        Me.GroupBox4.Controls.Add(Me.cboLoopBOCIoutScaling)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox4.Location = New System.Drawing.Point(319, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(381, 292)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Misc"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(288, 198)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 13)
        Me.Label3.TabIndex = 59
        Me.Label3.Text = "mΩ"
        '
        'nudLoopBLoadline
        '
        Me.nudLoopBLoadline.DecimalPlaces = 3
        Me.nudLoopBLoadline.Increment = New Decimal(New Integer() {9765625, 0, 0, 589824})
        Me.nudLoopBLoadline.Location = New System.Drawing.Point(217, 195)
        Me.nudLoopBLoadline.Maximum = New Decimal(New Integer() {1999023438, 0, 0, 524288})
        Me.nudLoopBLoadline.Name = "nudLoopBLoadline"
        Me.nudLoopBLoadline.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBLoadline.TabIndex = 58
        Me.nudLoopBLoadline.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(60, 198)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(151, 13)
        Me.Label8.TabIndex = 57
        Me.Label8.Text = "Loadline in overclocking mode"
        '
        'chkLoopBPhaseDoubler
        '
        Me.chkLoopBPhaseDoubler.AutoSize = True
        Me.chkLoopBPhaseDoubler.Checked = True
        Me.chkLoopBPhaseDoubler.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLoopBPhaseDoubler.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLoopBPhaseDoubler.Location = New System.Drawing.Point(132, 19)
        Me.chkLoopBPhaseDoubler.Name = "chkLoopBPhaseDoubler"
        Me.chkLoopBPhaseDoubler.Size = New System.Drawing.Size(96, 17)
        Me.chkLoopBPhaseDoubler.TabIndex = 0
        Me.chkLoopBPhaseDoubler.Text = "Phase Doubler"
        Me.chkLoopBPhaseDoubler.UseVisualStyleBackColor = True
        Me.chkLoopBPhaseDoubler.Visible = False
        '
        'lblLoopBOCMaxVoutUnit
        '
        Me.lblLoopBOCMaxVoutUnit.AutoSize = True
        Me.lblLoopBOCMaxVoutUnit.Enabled = False
        Me.lblLoopBOCMaxVoutUnit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBOCMaxVoutUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBOCMaxVoutUnit.Location = New System.Drawing.Point(286, 111)
        Me.lblLoopBOCMaxVoutUnit.Name = "lblLoopBOCMaxVoutUnit"
        Me.lblLoopBOCMaxVoutUnit.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopBOCMaxVoutUnit.TabIndex = 48
        Me.lblLoopBOCMaxVoutUnit.Text = "V"
        '
        'nudLoopBOCMaxVout
        '
        Me.nudLoopBOCMaxVout.DecimalPlaces = 1
        Me.nudLoopBOCMaxVout.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBOCMaxVout.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopBOCMaxVout.Location = New System.Drawing.Point(217, 108)
        Me.nudLoopBOCMaxVout.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBOCMaxVout.Name = "nudLoopBOCMaxVout"
        Me.nudLoopBOCMaxVout.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBOCMaxVout.TabIndex = 4
        Me.nudLoopBOCMaxVout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(38, 168)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(119, 14)
        Me.Label23.TabIndex = 13
        Me.Label23.Text = "Manual Min VID Type"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(117, 139)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(97, 14)
        Me.Label25.TabIndex = 12
        Me.Label25.Text = "Manual VID Type"
        '
        'cboLoopBManualVidType
        '
        Me.cboLoopBManualVidType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBManualVidType.FormattingEnabled = True
        Me.cboLoopBManualVidType.Items.AddRange(New Object() {"Fixed Vout Mode", "Fixed Offset Mode"})
        Me.cboLoopBManualVidType.Location = New System.Drawing.Point(217, 136)
        Me.cboLoopBManualVidType.Name = "cboLoopBManualVidType"
        Me.cboLoopBManualVidType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBManualVidType.Size = New System.Drawing.Size(142, 21)
        Me.cboLoopBManualVidType.TabIndex = 5
        '
        'lblLoopBOCMaxVout
        '
        Me.lblLoopBOCMaxVout.AutoSize = True
        Me.lblLoopBOCMaxVout.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBOCMaxVout.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBOCMaxVout.Location = New System.Drawing.Point(35, 111)
        Me.lblLoopBOCMaxVout.Name = "lblLoopBOCMaxVout"
        Me.lblLoopBOCMaxVout.Size = New System.Drawing.Size(180, 14)
        Me.lblLoopBOCMaxVout.TabIndex = 10
        Me.lblLoopBOCMaxVout.Text = "Max Vout in Overclocking Mode"
        '
        'cboLoopBManualMinVIDType
        '
        Me.cboLoopBManualMinVIDType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBManualMinVIDType.FormattingEnabled = True
        Me.cboLoopBManualMinVIDType.Items.AddRange(New Object() {"Take Max of SVID or Manual VID", "Take Manual VID"})
        Me.cboLoopBManualMinVIDType.Location = New System.Drawing.Point(159, 165)
        Me.cboLoopBManualMinVIDType.Name = "cboLoopBManualMinVIDType"
        Me.cboLoopBManualMinVIDType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBManualMinVIDType.Size = New System.Drawing.Size(200, 21)
        Me.cboLoopBManualMinVIDType.TabIndex = 6
        '
        'lblLoopBOCTempScaling
        '
        Me.lblLoopBOCTempScaling.AutoSize = True
        Me.lblLoopBOCTempScaling.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBOCTempScaling.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBOCTempScaling.Location = New System.Drawing.Point(12, 82)
        Me.lblLoopBOCTempScaling.Name = "lblLoopBOCTempScaling"
        Me.lblLoopBOCTempScaling.Size = New System.Drawing.Size(203, 14)
        Me.lblLoopBOCTempScaling.TabIndex = 8
        Me.lblLoopBOCTempScaling.Text = "Temp Scaling in Overclocking Mode"
        '
        'cboLoopBOCTempScaling
        '
        Me.cboLoopBOCTempScaling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBOCTempScaling.FormattingEnabled = True
        Me.cboLoopBOCTempScaling.Items.AddRange(New Object() {"100%", "50%", "25%"})
        Me.cboLoopBOCTempScaling.Location = New System.Drawing.Point(217, 79)
        Me.cboLoopBOCTempScaling.Name = "cboLoopBOCTempScaling"
        Me.cboLoopBOCTempScaling.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBOCTempScaling.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopBOCTempScaling.TabIndex = 3
        '
        'lblLoopBOCIoutScaling
        '
        Me.lblLoopBOCIoutScaling.AutoSize = True
        Me.lblLoopBOCIoutScaling.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBOCIoutScaling.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBOCIoutScaling.Location = New System.Drawing.Point(21, 52)
        Me.lblLoopBOCIoutScaling.Name = "lblLoopBOCIoutScaling"
        Me.lblLoopBOCIoutScaling.Size = New System.Drawing.Size(194, 14)
        Me.lblLoopBOCIoutScaling.TabIndex = 6
        Me.lblLoopBOCIoutScaling.Text = "Iout Scaling in Overclocking Mode"
        '
        'cboLoopBOCIoutScaling
        '
        Me.cboLoopBOCIoutScaling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBOCIoutScaling.FormattingEnabled = True
        Me.cboLoopBOCIoutScaling.Items.AddRange(New Object() {"100%", "50%", "25%"})
        Me.cboLoopBOCIoutScaling.Location = New System.Drawing.Point(217, 49)
        Me.cboLoopBOCIoutScaling.Name = "cboLoopBOCIoutScaling"
        Me.cboLoopBOCIoutScaling.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBOCIoutScaling.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopBOCIoutScaling.TabIndex = 2
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label37)
        Me.GroupBox5.Controls.Add(Me.txtLoopBFswSSMin)
        Me.GroupBox5.Controls.Add(Me.Label38)
        Me.GroupBox5.Controls.Add(Me.Label39)
        Me.GroupBox5.Controls.Add(Me.txtLoopBFswSSMax)
        Me.GroupBox5.Controls.Add(Me.chkLoopBFswSSEnable)
        Me.GroupBox5.Controls.Add(Me.Label40)
        Me.GroupBox5.Controls.Add(Me.nudLoopBFswSSMaxDelta)
        Me.GroupBox5.Controls.Add(Me.Label41)
        Me.GroupBox5.Controls.Add(Me.Label42)
        Me.GroupBox5.Controls.Add(Me.cboLoopBFswSSSweepDuration)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox5.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(302, 168)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Fsw Spread Spectrum"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(136, 139)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(50, 14)
        Me.Label37.TabIndex = 46
        Me.Label37.Text = "Min Fsw"
        '
        'txtLoopBFswSSMin
        '
        Me.txtLoopBFswSSMin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBFswSSMin.Location = New System.Drawing.Point(189, 136)
        Me.txtLoopBFswSSMin.Name = "txtLoopBFswSSMin"
        Me.txtLoopBFswSSMin.ReadOnly = True
        Me.txtLoopBFswSSMin.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopBFswSSMin.TabIndex = 45
        Me.txtLoopBFswSSMin.TabStop = False
        Me.txtLoopBFswSSMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(257, 137)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(29, 14)
        Me.Label38.TabIndex = 44
        Me.Label38.Text = "KHz"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(134, 112)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(53, 14)
        Me.Label39.TabIndex = 43
        Me.Label39.Text = "Max Fsw"
        '
        'txtLoopBFswSSMax
        '
        Me.txtLoopBFswSSMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBFswSSMax.Location = New System.Drawing.Point(189, 110)
        Me.txtLoopBFswSSMax.Name = "txtLoopBFswSSMax"
        Me.txtLoopBFswSSMax.ReadOnly = True
        Me.txtLoopBFswSSMax.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopBFswSSMax.TabIndex = 41
        Me.txtLoopBFswSSMax.TabStop = False
        Me.txtLoopBFswSSMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkLoopBFswSSEnable
        '
        Me.chkLoopBFswSSEnable.AutoSize = True
        Me.chkLoopBFswSSEnable.Checked = True
        Me.chkLoopBFswSSEnable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLoopBFswSSEnable.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLoopBFswSSEnable.Location = New System.Drawing.Point(68, 25)
        Me.chkLoopBFswSSEnable.Name = "chkLoopBFswSSEnable"
        Me.chkLoopBFswSSEnable.Size = New System.Drawing.Size(166, 17)
        Me.chkLoopBFswSSEnable.TabIndex = 0
        Me.chkLoopBFswSSEnable.Text = "Enable Fsw Spread Spectrum"
        Me.chkLoopBFswSSEnable.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(260, 112)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(29, 14)
        Me.Label40.TabIndex = 4
        Me.Label40.Text = "KHz"
        '
        'nudLoopBFswSSMaxDelta
        '
        Me.nudLoopBFswSSMaxDelta.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBFswSSMaxDelta.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopBFswSSMaxDelta.Location = New System.Drawing.Point(189, 84)
        Me.nudLoopBFswSSMaxDelta.Maximum = New Decimal(New Integer() {9999, 0, 0, 131072})
        Me.nudLoopBFswSSMaxDelta.Name = "nudLoopBFswSSMaxDelta"
        Me.nudLoopBFswSSMaxDelta.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBFswSSMaxDelta.TabIndex = 1
        Me.nudLoopBFswSSMaxDelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(15, 60)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(172, 14)
        Me.Label41.TabIndex = 2
        Me.Label41.Text = "Fsw Spectrum Sweep Duration"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(30, 87)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(157, 14)
        Me.Label42.TabIndex = 0
        Me.Label42.Text = "Max Delta for Fsw Spectrum"
        '
        'cboLoopBFswSSSweepDuration
        '
        Me.cboLoopBFswSSSweepDuration.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBFswSSSweepDuration.FormattingEnabled = True
        Me.cboLoopBFswSSSweepDuration.Items.AddRange(New Object() {"5ms", "10ms", "15ms", "20ms"})
        Me.cboLoopBFswSSSweepDuration.Location = New System.Drawing.Point(189, 57)
        Me.cboLoopBFswSSSweepDuration.Name = "cboLoopBFswSSSweepDuration"
        Me.cboLoopBFswSSSweepDuration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBFswSSSweepDuration.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopBFswSSSweepDuration.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(498, 500)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(54, 499)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 7
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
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
        'chkEnableOverclocking
        '
        Me.chkEnableOverclocking.AutoSize = True
        Me.chkEnableOverclocking.Checked = True
        Me.chkEnableOverclocking.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnableOverclocking.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnableOverclocking.Location = New System.Drawing.Point(174, 15)
        Me.chkEnableOverclocking.Name = "chkEnableOverclocking"
        Me.chkEnableOverclocking.Size = New System.Drawing.Size(125, 17)
        Me.chkEnableOverclocking.TabIndex = 0
        Me.chkEnableOverclocking.Text = "Enable Overclocking"
        Me.chkEnableOverclocking.UseVisualStyleBackColor = True
        Me.chkEnableOverclocking.Visible = False
        '
        'chkEnableAutoPhaseDetect
        '
        Me.chkEnableAutoPhaseDetect.AutoSize = True
        Me.chkEnableAutoPhaseDetect.Checked = True
        Me.chkEnableAutoPhaseDetect.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnableAutoPhaseDetect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnableAutoPhaseDetect.Location = New System.Drawing.Point(326, 15)
        Me.chkEnableAutoPhaseDetect.Name = "chkEnableAutoPhaseDetect"
        Me.chkEnableAutoPhaseDetect.Size = New System.Drawing.Size(152, 17)
        Me.chkEnableAutoPhaseDetect.TabIndex = 1
        Me.chkEnableAutoPhaseDetect.Text = "Enable Auto Phase Detect"
        Me.chkEnableAutoPhaseDetect.UseVisualStyleBackColor = True
        Me.chkEnableAutoPhaseDetect.Visible = False
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(224, 499)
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
        Me.btnHelp.Location = New System.Drawing.Point(616, 496)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(39, 34)
        Me.btnHelp.TabIndex = 897
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'SequoiaOverclocking
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(713, 539)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.chkEnableAutoPhaseDetect)
        Me.Controls.Add(Me.chkEnableOverclocking)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "SequoiaOverclocking"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sequoia_Overclocking"
        Me.tbcTopLevel.ResumeLayout(False)
        Me.tabLoopA.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudLoopAVidCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopAIntel.ResumeLayout(False)
        Me.grpLoopAIntel.PerformLayout()
        CType(Me.nudLoopASRFast, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_LoopA_ExistingNetwork.ResumeLayout(False)
        Me.grp_LoopA_ExistingNetwork.PerformLayout()
        CType(Me.nudLoopALoadline, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAOCMaxVout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_LoopA_CurrentReadingTuning.ResumeLayout(False)
        Me.grp_LoopA_CurrentReadingTuning.PerformLayout()
        CType(Me.nudLoopAFswSSMaxDelta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopB.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudLoopBVidCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopBIntel.ResumeLayout(False)
        Me.grpLoopBIntel.PerformLayout()
        CType(Me.nudLoopBSRFast, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nudLoopBLoadline, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBOCMaxVout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.nudLoopBFswSSMaxDelta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
