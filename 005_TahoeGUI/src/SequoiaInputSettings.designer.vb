Partial Class SequoiaInputSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SequoiaInputSettings))
    Me.tbcTopLevel = New System.Windows.Forms.TabControl()
    Me.tabVinSense = New System.Windows.Forms.TabPage()
    Me.Label19 = New System.Windows.Forms.Label()
    Me.PanelcboVinSource = New System.Windows.Forms.Panel()
    Me.cboVinSource = New System.Windows.Forms.ComboBox()
    Me.PanelcboVinSenseType = New System.Windows.Forms.Panel()
    Me.cboVinSenseType = New System.Windows.Forms.ComboBox()
    Me.nudVinFixed = New System.Windows.Forms.NumericUpDown()
    Me.picVinSenseType = New System.Windows.Forms.PictureBox()
    Me.grpVinSettings = New System.Windows.Forms.GroupBox()
    Me.PanelcboVinOVPResponse = New System.Windows.Forms.Panel()
    Me.cboVinOVPResponse = New System.Windows.Forms.ComboBox()
    Me.nudVinUVP = New System.Windows.Forms.NumericUpDown()
    Me.lblVinUVPUnit = New System.Windows.Forms.Label()
    Me.nudVinOn = New System.Windows.Forms.NumericUpDown()
    Me.lblVinOnUnit = New System.Windows.Forms.Label()
    Me.nudVinOVP = New System.Windows.Forms.NumericUpDown()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.lblVinUVP = New System.Windows.Forms.Label()
    Me.lblVinOn = New System.Windows.Forms.Label()
    Me.lblVinOVPResponse = New System.Windows.Forms.Label()
    Me.lblVinOVP = New System.Windows.Forms.Label()
    Me.chkClearFaultWhenVinToggle = New System.Windows.Forms.CheckBox()
    Me.grpVinSenseNetwork = New System.Windows.Forms.GroupBox()
    Me.nudVinFullscale = New System.Windows.Forms.NumericUpDown()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.TextBox1 = New System.Windows.Forms.TextBox()
    Me.nudVinSenseR2 = New System.Windows.Forms.NumericUpDown()
    Me.nudVinSenseR1 = New System.Windows.Forms.NumericUpDown()
    Me.nudVinSenseGain = New System.Windows.Forms.NumericUpDown()
    Me.lblVinC1Unit = New System.Windows.Forms.Label()
    Me.lblVinC1 = New System.Windows.Forms.Label()
    Me.lblVinR2Unit = New System.Windows.Forms.Label()
    Me.lblVinR2 = New System.Windows.Forms.Label()
    Me.lblVinR1Unit = New System.Windows.Forms.Label()
    Me.lblVinR1 = New System.Windows.Forms.Label()
    Me.lblVinSenseGain = New System.Windows.Forms.Label()
    Me.lblVinFixedUnit = New System.Windows.Forms.Label()
    Me.lblVinFixed = New System.Windows.Forms.Label()
    Me.nudVinReadingOffset = New System.Windows.Forms.NumericUpDown()
    Me.lblVinReadingOffsetUnit = New System.Windows.Forms.Label()
    Me.lblVinSource = New System.Windows.Forms.Label()
    Me.lblVinReadingOffset = New System.Windows.Forms.Label()
    Me.lblVinSenseType = New System.Windows.Forms.Label()
    Me.tabVauxSense = New System.Windows.Forms.TabPage()
    Me.PanelcboVauxSource = New System.Windows.Forms.Panel()
    Me.cboVauxSource = New System.Windows.Forms.ComboBox()
    Me.PanelcboVauxEnabledFor = New System.Windows.Forms.Panel()
    Me.cboVauxEnabledFor = New System.Windows.Forms.ComboBox()
    Me.PictureBox1 = New System.Windows.Forms.PictureBox()
    Me.grpVauxSettings = New System.Windows.Forms.GroupBox()
    Me.PanelcboVauxUVPResponse = New System.Windows.Forms.Panel()
    Me.cboVauxUVPResponse = New System.Windows.Forms.ComboBox()
    Me.nudVauxUVP = New System.Windows.Forms.NumericUpDown()
    Me.lblVauxUVPUnit = New System.Windows.Forms.Label()
    Me.nudVauxOn = New System.Windows.Forms.NumericUpDown()
    Me.lblVauxOnUnit = New System.Windows.Forms.Label()
    Me.lblVauxUVPResponse = New System.Windows.Forms.Label()
    Me.lblVauxUVP = New System.Windows.Forms.Label()
    Me.lblVauxOn = New System.Windows.Forms.Label()
    Me.grpVauxSenseNetwork = New System.Windows.Forms.GroupBox()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.txtVauxSenseMax = New System.Windows.Forms.TextBox()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.nudVauxSenseR2 = New System.Windows.Forms.NumericUpDown()
    Me.nudVauxSenseR1 = New System.Windows.Forms.NumericUpDown()
    Me.nudVauxSenseGain = New System.Windows.Forms.NumericUpDown()
    Me.lblVauxC1Unit = New System.Windows.Forms.Label()
    Me.txtVauxSenseC1 = New System.Windows.Forms.TextBox()
    Me.lblVauxC1 = New System.Windows.Forms.Label()
    Me.lblVauxR2Unit = New System.Windows.Forms.Label()
    Me.lblVauxR2 = New System.Windows.Forms.Label()
    Me.lblVauxR1Unit = New System.Windows.Forms.Label()
    Me.lblVauxR1 = New System.Windows.Forms.Label()
    Me.lblVauxSenseGain = New System.Windows.Forms.Label()
    Me.lblVauxSource = New System.Windows.Forms.Label()
    Me.nudVauxReadingOffset = New System.Windows.Forms.NumericUpDown()
    Me.lblVauxReadingOffsetUnit = New System.Windows.Forms.Label()
    Me.lblVauxEnabled = New System.Windows.Forms.Label()
    Me.lblVauxReadingOffset = New System.Windows.Forms.Label()
    Me.tabIinSenseInputPower = New System.Windows.Forms.TabPage()
    Me.PanelcboPinProtectionResponse = New System.Windows.Forms.Panel()
    Me.cboPinProtectionResponse = New System.Windows.Forms.ComboBox()
    Me.PanelcboIinSource = New System.Windows.Forms.Panel()
    Me.cboIinSource = New System.Windows.Forms.ComboBox()
    Me.grpPwrin = New System.Windows.Forms.GroupBox()
    Me.nudPinSenseGain = New System.Windows.Forms.NumericUpDown()
    Me.Label18 = New System.Windows.Forms.Label()
    Me.pnlIinOffset = New System.Windows.Forms.Panel()
    Me.lblIPOffset = New System.Windows.Forms.Label()
    Me.lblIPOffsetUnit = New System.Windows.Forms.Label()
    Me.nudIinOffset = New System.Windows.Forms.NumericUpDown()
    Me.grpIinEstimate = New System.Windows.Forms.GroupBox()
    Me.nudIinEstimateOffset = New System.Windows.Forms.NumericUpDown()
    Me.nudIinEstimateGain = New System.Windows.Forms.NumericUpDown()
    Me.lblEstimateGain = New System.Windows.Forms.Label()
    Me.lblIinOffsetUnit = New System.Windows.Forms.Label()
    Me.lblIinOffset = New System.Windows.Forms.Label()
    Me.lblIPPResponse = New System.Windows.Forms.Label()
    Me.lblIPPThrUnit = New System.Windows.Forms.Label()
    Me.grpIinCurrentSense = New System.Windows.Forms.GroupBox()
    Me.lblIinEqGainUnit = New System.Windows.Forms.Label()
    Me.txtBoxIinEqGain = New System.Windows.Forms.TextBox()
    Me.lblIinEqGain = New System.Windows.Forms.Label()
    Me.nudIinSenseGain = New System.Windows.Forms.NumericUpDown()
    Me.blIinSenGainCSA = New System.Windows.Forms.Label()
    Me.nudPinProtectionThr = New System.Windows.Forms.NumericUpDown()
    Me.lblIPPThr = New System.Windows.Forms.Label()
    Me.grpIinPiMeasurement = New System.Windows.Forms.GroupBox()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.btnCalibration = New System.Windows.Forms.Button()
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.cboPiCalTemperature = New System.Windows.Forms.ComboBox()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.PanelcboPiCalibration = New System.Windows.Forms.Panel()
    Me.cboPiCalTime = New System.Windows.Forms.ComboBox()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.lblVinOffsetUnit = New System.Windows.Forms.Label()
    Me.nudPiVinOffset = New System.Windows.Forms.NumericUpDown()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.nudPiVinSenseGain = New System.Windows.Forms.NumericUpDown()
    Me.lblVinSenGain = New System.Windows.Forms.Label()
    Me.nudPiIinSenseGain = New System.Windows.Forms.NumericUpDown()
    Me.lblIinSenGainPI = New System.Windows.Forms.Label()
    Me.nudIinProtectionThr = New System.Windows.Forms.NumericUpDown()
    Me.lblIinProtectionThrUnit = New System.Windows.Forms.Label()
    Me.lblIinProtectionThr = New System.Windows.Forms.Label()
    Me.lblIinSource = New System.Windows.Forms.Label()
    Me.tabVsys = New System.Windows.Forms.TabPage()
    Me.PictureBox2 = New System.Windows.Forms.PictureBox()
    Me.grpVsys = New System.Windows.Forms.GroupBox()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.txtVsysSenseMax = New System.Windows.Forms.TextBox()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.nudVsysSenseR2 = New System.Windows.Forms.NumericUpDown()
    Me.nudVsysSenseR1 = New System.Windows.Forms.NumericUpDown()
    Me.nudVsysSenseGain = New System.Windows.Forms.NumericUpDown()
    Me.Label11 = New System.Windows.Forms.Label()
    Me.txtVsysC1 = New System.Windows.Forms.TextBox()
    Me.Label12 = New System.Windows.Forms.Label()
    Me.Label13 = New System.Windows.Forms.Label()
    Me.Label14 = New System.Windows.Forms.Label()
    Me.Label15 = New System.Windows.Forms.Label()
    Me.Label16 = New System.Windows.Forms.Label()
    Me.Label17 = New System.Windows.Forms.Label()
    Me.btnInputSenseDesignTool = New System.Windows.Forms.Button()
    Me.btnWrite = New System.Windows.Forms.Button()
    Me.btnClose = New System.Windows.Forms.Button()
    Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
    Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
    Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
    Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
    Me.btnRefresh = New System.Windows.Forms.Button()
    Me.chkCommonFootprint = New System.Windows.Forms.CheckBox()
    Me.btnHelp = New System.Windows.Forms.Button()
    Me.tbcTopLevel.SuspendLayout()
    Me.tabVinSense.SuspendLayout()
    Me.PanelcboVinSource.SuspendLayout()
    Me.PanelcboVinSenseType.SuspendLayout()
    CType(Me.nudVinFixed, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.picVinSenseType, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.grpVinSettings.SuspendLayout()
    Me.PanelcboVinOVPResponse.SuspendLayout()
    CType(Me.nudVinUVP, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudVinOn, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudVinOVP, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.grpVinSenseNetwork.SuspendLayout()
    CType(Me.nudVinFullscale, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudVinSenseR2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudVinSenseR1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudVinSenseGain, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudVinReadingOffset, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.tabVauxSense.SuspendLayout()
    Me.PanelcboVauxSource.SuspendLayout()
    Me.PanelcboVauxEnabledFor.SuspendLayout()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.grpVauxSettings.SuspendLayout()
    Me.PanelcboVauxUVPResponse.SuspendLayout()
    CType(Me.nudVauxUVP, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudVauxOn, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.grpVauxSenseNetwork.SuspendLayout()
    CType(Me.nudVauxSenseR2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudVauxSenseR1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudVauxSenseGain, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudVauxReadingOffset, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.tabIinSenseInputPower.SuspendLayout()
    Me.PanelcboPinProtectionResponse.SuspendLayout()
    Me.PanelcboIinSource.SuspendLayout()
    Me.grpPwrin.SuspendLayout()
    CType(Me.nudPinSenseGain, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.pnlIinOffset.SuspendLayout()
    CType(Me.nudIinOffset, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.grpIinEstimate.SuspendLayout()
    CType(Me.nudIinEstimateOffset, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudIinEstimateGain, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.grpIinCurrentSense.SuspendLayout()
    CType(Me.nudIinSenseGain, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudPinProtectionThr, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.grpIinPiMeasurement.SuspendLayout()
    Me.GroupBox1.SuspendLayout()
    Me.Panel1.SuspendLayout()
    Me.PanelcboPiCalibration.SuspendLayout()
    CType(Me.nudPiVinOffset, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudPiVinSenseGain, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudPiIinSenseGain, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudIinProtectionThr, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.tabVsys.SuspendLayout()
    CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.grpVsys.SuspendLayout()
    CType(Me.nudVsysSenseR2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudVsysSenseR1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudVsysSenseGain, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'tbcTopLevel
    '
    Me.tbcTopLevel.Controls.Add(Me.tabVinSense)
    Me.tbcTopLevel.Controls.Add(Me.tabVauxSense)
    Me.tbcTopLevel.Controls.Add(Me.tabIinSenseInputPower)
    Me.tbcTopLevel.Controls.Add(Me.tabVsys)
    Me.tbcTopLevel.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.tbcTopLevel.ItemSize = New System.Drawing.Size(67, 19)
    Me.tbcTopLevel.Location = New System.Drawing.Point(5, 49)
    Me.tbcTopLevel.Name = "tbcTopLevel"
    Me.tbcTopLevel.SelectedIndex = 0
    Me.tbcTopLevel.Size = New System.Drawing.Size(630, 441)
    Me.tbcTopLevel.TabIndex = 0
    '
    'tabVinSense
    '
    Me.tabVinSense.BackColor = System.Drawing.Color.Azure
    Me.tabVinSense.Controls.Add(Me.Label19)
    Me.tabVinSense.Controls.Add(Me.PanelcboVinSource)
    Me.tabVinSense.Controls.Add(Me.PanelcboVinSenseType)
    Me.tabVinSense.Controls.Add(Me.nudVinFixed)
    Me.tabVinSense.Controls.Add(Me.picVinSenseType)
    Me.tabVinSense.Controls.Add(Me.grpVinSettings)
    Me.tabVinSense.Controls.Add(Me.chkClearFaultWhenVinToggle)
    Me.tabVinSense.Controls.Add(Me.grpVinSenseNetwork)
    Me.tabVinSense.Controls.Add(Me.lblVinFixedUnit)
    Me.tabVinSense.Controls.Add(Me.lblVinFixed)
    Me.tabVinSense.Controls.Add(Me.nudVinReadingOffset)
    Me.tabVinSense.Controls.Add(Me.lblVinReadingOffsetUnit)
    Me.tabVinSense.Controls.Add(Me.lblVinSource)
    Me.tabVinSense.Controls.Add(Me.lblVinReadingOffset)
    Me.tabVinSense.Controls.Add(Me.lblVinSenseType)
    Me.tabVinSense.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.tabVinSense.ForeColor = System.Drawing.SystemColors.ControlText
    Me.tabVinSense.Location = New System.Drawing.Point(4, 23)
    Me.tabVinSense.Name = "tabVinSense"
    Me.tabVinSense.Padding = New System.Windows.Forms.Padding(3)
    Me.tabVinSense.Size = New System.Drawing.Size(622, 414)
    Me.tabVinSense.TabIndex = 0
    Me.tabVinSense.Text = "Vin Sense"
    '
    'Label19
    '
    Me.Label19.AutoSize = True
    Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label19.Location = New System.Drawing.Point(261, 279)
    Me.Label19.Name = "Label19"
    Me.Label19.Size = New System.Drawing.Size(16, 15)
    Me.Label19.TabIndex = 69
    Me.Label19.Text = "V"
    '
    'PanelcboVinSource
    '
    Me.PanelcboVinSource.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.PanelcboVinSource.Controls.Add(Me.cboVinSource)
    Me.PanelcboVinSource.Location = New System.Drawing.Point(115, 55)
    Me.PanelcboVinSource.Name = "PanelcboVinSource"
    Me.PanelcboVinSource.Size = New System.Drawing.Size(156, 25)
    Me.PanelcboVinSource.TabIndex = 68
    '
    'cboVinSource
    '
    Me.cboVinSource.Dock = System.Windows.Forms.DockStyle.Fill
    Me.cboVinSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboVinSource.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.cboVinSource.FormattingEnabled = True
    Me.cboVinSource.Items.AddRange(New Object() {"Measured", "Vin Fixed"})
    Me.cboVinSource.Location = New System.Drawing.Point(0, 0)
    Me.cboVinSource.Name = "cboVinSource"
    Me.cboVinSource.Size = New System.Drawing.Size(154, 23)
    Me.cboVinSource.TabIndex = 1
    '
    'PanelcboVinSenseType
    '
    Me.PanelcboVinSenseType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.PanelcboVinSenseType.Controls.Add(Me.cboVinSenseType)
    Me.PanelcboVinSenseType.Location = New System.Drawing.Point(115, 21)
    Me.PanelcboVinSenseType.Name = "PanelcboVinSenseType"
    Me.PanelcboVinSenseType.Size = New System.Drawing.Size(156, 24)
    Me.PanelcboVinSenseType.TabIndex = 68
    '
    'cboVinSenseType
    '
    Me.cboVinSenseType.Dock = System.Windows.Forms.DockStyle.Fill
    Me.cboVinSenseType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboVinSenseType.Enabled = False
    Me.cboVinSenseType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.cboVinSenseType.FormattingEnabled = True
    Me.cboVinSenseType.Items.AddRange(New Object() {"Divider Sense Type", "PI Sense Type"})
    Me.cboVinSenseType.Location = New System.Drawing.Point(0, 0)
    Me.cboVinSenseType.Name = "cboVinSenseType"
    Me.cboVinSenseType.Size = New System.Drawing.Size(154, 23)
    Me.cboVinSenseType.TabIndex = 0
    '
    'nudVinFixed
    '
    Me.nudVinFixed.AccessibleName = ""
    Me.nudVinFixed.DecimalPlaces = 3
    Me.nudVinFixed.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
    Me.nudVinFixed.Location = New System.Drawing.Point(406, 52)
    Me.nudVinFixed.Name = "nudVinFixed"
    Me.nudVinFixed.Size = New System.Drawing.Size(88, 22)
    Me.nudVinFixed.TabIndex = 4
    Me.nudVinFixed.Tag = ""
    Me.nudVinFixed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudVinFixed.Value = New Decimal(New Integer() {6000, 0, 0, 196608})
    '
    'picVinSenseType
    '
    Me.picVinSenseType.Image = My.Resources.Resources.PicPISenseType
    Me.picVinSenseType.Location = New System.Drawing.Point(332, 83)
    Me.picVinSenseType.Name = "picVinSenseType"
    Me.picVinSenseType.Size = New System.Drawing.Size(201, 181)
    Me.picVinSenseType.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
    Me.picVinSenseType.TabIndex = 17
    Me.picVinSenseType.TabStop = False
    '
    'grpVinSettings
    '
    Me.grpVinSettings.Controls.Add(Me.PanelcboVinOVPResponse)
    Me.grpVinSettings.Controls.Add(Me.nudVinUVP)
    Me.grpVinSettings.Controls.Add(Me.lblVinUVPUnit)
    Me.grpVinSettings.Controls.Add(Me.nudVinOn)
    Me.grpVinSettings.Controls.Add(Me.lblVinOnUnit)
    Me.grpVinSettings.Controls.Add(Me.nudVinOVP)
    Me.grpVinSettings.Controls.Add(Me.Label7)
    Me.grpVinSettings.Controls.Add(Me.lblVinUVP)
    Me.grpVinSettings.Controls.Add(Me.lblVinOn)
    Me.grpVinSettings.Controls.Add(Me.lblVinOVPResponse)
    Me.grpVinSettings.Controls.Add(Me.lblVinOVP)
    Me.grpVinSettings.ForeColor = System.Drawing.Color.Blue
    Me.grpVinSettings.Location = New System.Drawing.Point(19, 303)
    Me.grpVinSettings.Name = "grpVinSettings"
    Me.grpVinSettings.Size = New System.Drawing.Size(552, 105)
    Me.grpVinSettings.TabIndex = 5
    Me.grpVinSettings.TabStop = False
    Me.grpVinSettings.Text = "Vin Settings"
    '
    'PanelcboVinOVPResponse
    '
    Me.PanelcboVinOVPResponse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.PanelcboVinOVPResponse.Controls.Add(Me.cboVinOVPResponse)
    Me.PanelcboVinOVPResponse.Location = New System.Drawing.Point(330, 68)
    Me.PanelcboVinOVPResponse.Name = "PanelcboVinOVPResponse"
    Me.PanelcboVinOVPResponse.Size = New System.Drawing.Size(120, 25)
    Me.PanelcboVinOVPResponse.TabIndex = 22
    '
    'cboVinOVPResponse
    '
    Me.cboVinOVPResponse.Dock = System.Windows.Forms.DockStyle.Fill
    Me.cboVinOVPResponse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboVinOVPResponse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.cboVinOVPResponse.FormattingEnabled = True
    Me.cboVinOVPResponse.Items.AddRange(New Object() {"Ignore", "Hiccup", "Latch"})
    Me.cboVinOVPResponse.Location = New System.Drawing.Point(0, 0)
    Me.cboVinOVPResponse.Name = "cboVinOVPResponse"
    Me.cboVinOVPResponse.Size = New System.Drawing.Size(118, 23)
    Me.cboVinOVPResponse.TabIndex = 3
    '
    'nudVinUVP
    '
    Me.nudVinUVP.DecimalPlaces = 3
    Me.nudVinUVP.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
    Me.nudVinUVP.Location = New System.Drawing.Point(132, 55)
    Me.nudVinUVP.Name = "nudVinUVP"
    Me.nudVinUVP.Size = New System.Drawing.Size(82, 22)
    Me.nudVinUVP.TabIndex = 21
    Me.nudVinUVP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudVinUVP.Value = New Decimal(New Integer() {5500, 0, 0, 196608})
    '
    'lblVinUVPUnit
    '
    Me.lblVinUVPUnit.AutoSize = True
    Me.lblVinUVPUnit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVinUVPUnit.Location = New System.Drawing.Point(216, 59)
    Me.lblVinUVPUnit.Name = "lblVinUVPUnit"
    Me.lblVinUVPUnit.Size = New System.Drawing.Size(16, 15)
    Me.lblVinUVPUnit.TabIndex = 20
    Me.lblVinUVPUnit.Text = "V"
    '
    'nudVinOn
    '
    Me.nudVinOn.DecimalPlaces = 3
    Me.nudVinOn.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
    Me.nudVinOn.Location = New System.Drawing.Point(132, 25)
    Me.nudVinOn.Name = "nudVinOn"
    Me.nudVinOn.Size = New System.Drawing.Size(82, 22)
    Me.nudVinOn.TabIndex = 0
    Me.nudVinOn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudVinOn.Value = New Decimal(New Integer() {5500, 0, 0, 196608})
    '
    'lblVinOnUnit
    '
    Me.lblVinOnUnit.AutoSize = True
    Me.lblVinOnUnit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVinOnUnit.Location = New System.Drawing.Point(216, 28)
    Me.lblVinOnUnit.Name = "lblVinOnUnit"
    Me.lblVinOnUnit.Size = New System.Drawing.Size(16, 15)
    Me.lblVinOnUnit.TabIndex = 18
    Me.lblVinOnUnit.Text = "V"
    '
    'nudVinOVP
    '
    Me.nudVinOVP.DecimalPlaces = 3
    Me.nudVinOVP.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
    Me.nudVinOVP.Location = New System.Drawing.Point(383, 21)
    Me.nudVinOVP.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
    Me.nudVinOVP.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
    Me.nudVinOVP.Name = "nudVinOVP"
    Me.nudVinOVP.Size = New System.Drawing.Size(88, 22)
    Me.nudVinOVP.TabIndex = 2
    Me.nudVinOVP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudVinOVP.Value = New Decimal(New Integer() {5500, 0, 0, 196608})
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label7.Location = New System.Drawing.Point(469, 27)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(16, 15)
    Me.Label7.TabIndex = 16
    Me.Label7.Text = "V"
    '
    'lblVinUVP
    '
    Me.lblVinUVP.AutoSize = True
    Me.lblVinUVP.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblVinUVP.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVinUVP.Location = New System.Drawing.Point(77, 59)
    Me.lblVinUVP.Name = "lblVinUVP"
    Me.lblVinUVP.Size = New System.Drawing.Size(53, 15)
    Me.lblVinUVP.TabIndex = 12
    Me.lblVinUVP.Text = "Vin UVP"
    '
    'lblVinOn
    '
    Me.lblVinOn.AutoSize = True
    Me.lblVinOn.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblVinOn.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVinOn.Location = New System.Drawing.Point(85, 28)
    Me.lblVinOn.Name = "lblVinOn"
    Me.lblVinOn.Size = New System.Drawing.Size(46, 15)
    Me.lblVinOn.TabIndex = 9
    Me.lblVinOn.Text = "Vin On"
    '
    'lblVinOVPResponse
    '
    Me.lblVinOVPResponse.AutoSize = True
    Me.lblVinOVPResponse.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblVinOVPResponse.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVinOVPResponse.Location = New System.Drawing.Point(327, 53)
    Me.lblVinOVPResponse.Name = "lblVinOVPResponse"
    Me.lblVinOVPResponse.Size = New System.Drawing.Size(115, 15)
    Me.lblVinOVPResponse.TabIndex = 4
    Me.lblVinOVPResponse.Text = "Vin OVP Response"
    '
    'lblVinOVP
    '
    Me.lblVinOVP.AutoSize = True
    Me.lblVinOVP.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblVinOVP.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVinOVP.Location = New System.Drawing.Point(327, 24)
    Me.lblVinOVP.Name = "lblVinOVP"
    Me.lblVinOVP.Size = New System.Drawing.Size(54, 15)
    Me.lblVinOVP.TabIndex = 2
    Me.lblVinOVP.Text = "Vin OVP"
    '
    'chkClearFaultWhenVinToggle
    '
    Me.chkClearFaultWhenVinToggle.AutoSize = True
    Me.chkClearFaultWhenVinToggle.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkClearFaultWhenVinToggle.Location = New System.Drawing.Point(341, 25)
    Me.chkClearFaultWhenVinToggle.Name = "chkClearFaultWhenVinToggle"
    Me.chkClearFaultWhenVinToggle.Size = New System.Drawing.Size(192, 19)
    Me.chkClearFaultWhenVinToggle.TabIndex = 3
    Me.chkClearFaultWhenVinToggle.Text = "Clear Fault When Vin Toggle"
    Me.chkClearFaultWhenVinToggle.UseVisualStyleBackColor = True
    '
    'grpVinSenseNetwork
    '
    Me.grpVinSenseNetwork.Controls.Add(Me.nudVinFullscale)
    Me.grpVinSenseNetwork.Controls.Add(Me.Label5)
    Me.grpVinSenseNetwork.Controls.Add(Me.Label4)
    Me.grpVinSenseNetwork.Controls.Add(Me.TextBox1)
    Me.grpVinSenseNetwork.Controls.Add(Me.nudVinSenseR2)
    Me.grpVinSenseNetwork.Controls.Add(Me.nudVinSenseR1)
    Me.grpVinSenseNetwork.Controls.Add(Me.nudVinSenseGain)
    Me.grpVinSenseNetwork.Controls.Add(Me.lblVinC1Unit)
    Me.grpVinSenseNetwork.Controls.Add(Me.lblVinC1)
    Me.grpVinSenseNetwork.Controls.Add(Me.lblVinR2Unit)
    Me.grpVinSenseNetwork.Controls.Add(Me.lblVinR2)
    Me.grpVinSenseNetwork.Controls.Add(Me.lblVinR1Unit)
    Me.grpVinSenseNetwork.Controls.Add(Me.lblVinR1)
    Me.grpVinSenseNetwork.Controls.Add(Me.lblVinSenseGain)
    Me.grpVinSenseNetwork.ForeColor = System.Drawing.Color.Blue
    Me.grpVinSenseNetwork.Location = New System.Drawing.Point(19, 91)
    Me.grpVinSenseNetwork.Name = "grpVinSenseNetwork"
    Me.grpVinSenseNetwork.Size = New System.Drawing.Size(292, 173)
    Me.grpVinSenseNetwork.TabIndex = 2
    Me.grpVinSenseNetwork.TabStop = False
    Me.grpVinSenseNetwork.Text = "Vin Sense Network"
    '
    'nudVinFullscale
    '
    Me.nudVinFullscale.DecimalPlaces = 2
    Me.nudVinFullscale.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
    Me.nudVinFullscale.Location = New System.Drawing.Point(132, 135)
    Me.nudVinFullscale.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
    Me.nudVinFullscale.Name = "nudVinFullscale"
    Me.nudVinFullscale.Size = New System.Drawing.Size(107, 22)
    Me.nudVinFullscale.TabIndex = 26
    Me.nudVinFullscale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ErrorProvider1.SetIconAlignment(Me.Label5, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
    Me.Label5.Location = New System.Drawing.Point(48, 136)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(80, 15)
    Me.Label5.TabIndex = 21
    Me.Label5.Text = "Vin Fullscale"
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label4.Location = New System.Drawing.Point(241, 137)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(16, 15)
    Me.Label4.TabIndex = 19
    Me.Label4.Text = "V"
    '
    'TextBox1
    '
    Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.TextBox1.Enabled = False
    Me.TextBox1.Location = New System.Drawing.Point(132, 105)
    Me.TextBox1.Name = "TextBox1"
    Me.TextBox1.ReadOnly = True
    Me.TextBox1.Size = New System.Drawing.Size(107, 22)
    Me.TextBox1.TabIndex = 17
    Me.TextBox1.TabStop = False
    Me.TextBox1.Text = "10"
    Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'nudVinSenseR2
    '
    Me.nudVinSenseR2.DecimalPlaces = 3
    Me.nudVinSenseR2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
    Me.nudVinSenseR2.Location = New System.Drawing.Point(132, 78)
    Me.nudVinSenseR2.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
    Me.nudVinSenseR2.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
    Me.nudVinSenseR2.Name = "nudVinSenseR2"
    Me.nudVinSenseR2.Size = New System.Drawing.Size(107, 22)
    Me.nudVinSenseR2.TabIndex = 2
    Me.nudVinSenseR2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudVinSenseR2.Value = New Decimal(New Integer() {10, 0, 0, 65536})
    '
    'nudVinSenseR1
    '
    Me.nudVinSenseR1.DecimalPlaces = 3
    Me.nudVinSenseR1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
    Me.nudVinSenseR1.Location = New System.Drawing.Point(132, 50)
    Me.nudVinSenseR1.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
    Me.nudVinSenseR1.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
    Me.nudVinSenseR1.Name = "nudVinSenseR1"
    Me.nudVinSenseR1.Size = New System.Drawing.Size(107, 22)
    Me.nudVinSenseR1.TabIndex = 1
    Me.nudVinSenseR1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudVinSenseR1.Value = New Decimal(New Integer() {141, 0, 0, 65536})
    '
    'nudVinSenseGain
    '
    Me.nudVinSenseGain.Location = New System.Drawing.Point(132, 21)
    Me.nudVinSenseGain.Maximum = New Decimal(New Integer() {1000004095, 0, 0, 0})
    Me.nudVinSenseGain.Name = "nudVinSenseGain"
    Me.nudVinSenseGain.Size = New System.Drawing.Size(107, 22)
    Me.nudVinSenseGain.TabIndex = 0
    Me.nudVinSenseGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudVinSenseGain.Value = New Decimal(New Integer() {577, 0, 0, 0})
    '
    'lblVinC1Unit
    '
    Me.lblVinC1Unit.AutoSize = True
    Me.lblVinC1Unit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVinC1Unit.Location = New System.Drawing.Point(241, 109)
    Me.lblVinC1Unit.Name = "lblVinC1Unit"
    Me.lblVinC1Unit.Size = New System.Drawing.Size(21, 15)
    Me.lblVinC1Unit.TabIndex = 14
    Me.lblVinC1Unit.Text = "nF"
    '
    'lblVinC1
    '
    Me.lblVinC1.AutoSize = True
    Me.lblVinC1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblVinC1.ForeColor = System.Drawing.Color.Blue
    Me.lblVinC1.Location = New System.Drawing.Point(106, 110)
    Me.lblVinC1.Name = "lblVinC1"
    Me.lblVinC1.Size = New System.Drawing.Size(24, 13)
    Me.lblVinC1.TabIndex = 12
    Me.lblVinC1.Text = "C1"
    '
    'lblVinR2Unit
    '
    Me.lblVinR2Unit.AutoSize = True
    Me.lblVinR2Unit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVinR2Unit.Location = New System.Drawing.Point(241, 81)
    Me.lblVinR2Unit.Name = "lblVinR2Unit"
    Me.lblVinR2Unit.Size = New System.Drawing.Size(24, 15)
    Me.lblVinR2Unit.TabIndex = 11
    Me.lblVinR2Unit.Text = "KΩ"
    '
    'lblVinR2
    '
    Me.lblVinR2.AutoSize = True
    Me.lblVinR2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblVinR2.ForeColor = System.Drawing.Color.Blue
    Me.lblVinR2.Location = New System.Drawing.Point(106, 83)
    Me.lblVinR2.Name = "lblVinR2"
    Me.lblVinR2.Size = New System.Drawing.Size(24, 13)
    Me.lblVinR2.TabIndex = 9
    Me.lblVinR2.Text = "R2"
    '
    'lblVinR1Unit
    '
    Me.lblVinR1Unit.AutoSize = True
    Me.lblVinR1Unit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVinR1Unit.Location = New System.Drawing.Point(241, 53)
    Me.lblVinR1Unit.Name = "lblVinR1Unit"
    Me.lblVinR1Unit.Size = New System.Drawing.Size(24, 15)
    Me.lblVinR1Unit.TabIndex = 8
    Me.lblVinR1Unit.Text = "KΩ"
    '
    'lblVinR1
    '
    Me.lblVinR1.AutoSize = True
    Me.lblVinR1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblVinR1.ForeColor = System.Drawing.Color.Blue
    Me.lblVinR1.Location = New System.Drawing.Point(106, 55)
    Me.lblVinR1.Name = "lblVinR1"
    Me.lblVinR1.Size = New System.Drawing.Size(24, 13)
    Me.lblVinR1.TabIndex = 4
    Me.lblVinR1.Text = "R1"
    '
    'lblVinSenseGain
    '
    Me.lblVinSenseGain.AutoSize = True
    Me.lblVinSenseGain.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblVinSenseGain.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVinSenseGain.Location = New System.Drawing.Point(35, 25)
    Me.lblVinSenseGain.Name = "lblVinSenseGain"
    Me.lblVinSenseGain.Size = New System.Drawing.Size(94, 15)
    Me.lblVinSenseGain.TabIndex = 2
    Me.lblVinSenseGain.Text = "Vin Sense Gain"
    '
    'lblVinFixedUnit
    '
    Me.lblVinFixedUnit.AutoSize = True
    Me.lblVinFixedUnit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVinFixedUnit.Location = New System.Drawing.Point(497, 55)
    Me.lblVinFixedUnit.Name = "lblVinFixedUnit"
    Me.lblVinFixedUnit.Size = New System.Drawing.Size(16, 15)
    Me.lblVinFixedUnit.TabIndex = 6
    Me.lblVinFixedUnit.Text = "V"
    '
    'lblVinFixed
    '
    Me.lblVinFixed.AutoSize = True
    Me.lblVinFixed.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblVinFixed.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVinFixed.Location = New System.Drawing.Point(342, 55)
    Me.lblVinFixed.Name = "lblVinFixed"
    Me.lblVinFixed.Size = New System.Drawing.Size(62, 15)
    Me.lblVinFixed.TabIndex = 4
    Me.lblVinFixed.Text = "Vin Fixed"
    '
    'nudVinReadingOffset
    '
    Me.nudVinReadingOffset.DecimalPlaces = 4
    Me.nudVinReadingOffset.Increment = New Decimal(New Integer() {625, 0, 0, 262144})
    Me.nudVinReadingOffset.Location = New System.Drawing.Point(151, 275)
    Me.nudVinReadingOffset.Name = "nudVinReadingOffset"
    Me.nudVinReadingOffset.Size = New System.Drawing.Size(107, 22)
    Me.nudVinReadingOffset.TabIndex = 3
    Me.nudVinReadingOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudVinReadingOffset.Value = New Decimal(New Integer() {5500, 0, 0, 196608})
    '
    'lblVinReadingOffsetUnit
    '
    Me.lblVinReadingOffsetUnit.AutoSize = True
    Me.lblVinReadingOffsetUnit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVinReadingOffsetUnit.Location = New System.Drawing.Point(237, 283)
    Me.lblVinReadingOffsetUnit.Name = "lblVinReadingOffsetUnit"
    Me.lblVinReadingOffsetUnit.Size = New System.Drawing.Size(16, 15)
    Me.lblVinReadingOffsetUnit.TabIndex = 10
    Me.lblVinReadingOffsetUnit.Text = "V"
    Me.lblVinReadingOffsetUnit.Visible = False
    '
    'lblVinSource
    '
    Me.lblVinSource.AutoSize = True
    Me.lblVinSource.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblVinSource.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVinSource.Location = New System.Drawing.Point(41, 53)
    Me.lblVinSource.Name = "lblVinSource"
    Me.lblVinSource.Size = New System.Drawing.Size(70, 15)
    Me.lblVinSource.TabIndex = 2
    Me.lblVinSource.Text = "Vin Source"
    '
    'lblVinReadingOffset
    '
    Me.lblVinReadingOffset.AutoSize = True
    Me.lblVinReadingOffset.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblVinReadingOffset.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVinReadingOffset.Location = New System.Drawing.Point(32, 278)
    Me.lblVinReadingOffset.Name = "lblVinReadingOffset"
    Me.lblVinReadingOffset.Size = New System.Drawing.Size(117, 15)
    Me.lblVinReadingOffset.TabIndex = 8
    Me.lblVinReadingOffset.Text = "Vin Reading Offset"
    '
    'lblVinSenseType
    '
    Me.lblVinSenseType.AutoSize = True
    Me.lblVinSenseType.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblVinSenseType.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVinSenseType.Location = New System.Drawing.Point(16, 24)
    Me.lblVinSenseType.Name = "lblVinSenseType"
    Me.lblVinSenseType.Size = New System.Drawing.Size(97, 15)
    Me.lblVinSenseType.TabIndex = 0
    Me.lblVinSenseType.Text = "Vin Sense Type"
    '
    'tabVauxSense
    '
    Me.tabVauxSense.BackColor = System.Drawing.Color.Azure
    Me.tabVauxSense.Controls.Add(Me.PanelcboVauxSource)
    Me.tabVauxSense.Controls.Add(Me.PanelcboVauxEnabledFor)
    Me.tabVauxSense.Controls.Add(Me.PictureBox1)
    Me.tabVauxSense.Controls.Add(Me.grpVauxSettings)
    Me.tabVauxSense.Controls.Add(Me.grpVauxSenseNetwork)
    Me.tabVauxSense.Controls.Add(Me.lblVauxSource)
    Me.tabVauxSense.Controls.Add(Me.nudVauxReadingOffset)
    Me.tabVauxSense.Controls.Add(Me.lblVauxReadingOffsetUnit)
    Me.tabVauxSense.Controls.Add(Me.lblVauxEnabled)
    Me.tabVauxSense.Controls.Add(Me.lblVauxReadingOffset)
    Me.tabVauxSense.ForeColor = System.Drawing.SystemColors.ControlText
    Me.tabVauxSense.Location = New System.Drawing.Point(4, 23)
    Me.tabVauxSense.Name = "tabVauxSense"
    Me.tabVauxSense.Padding = New System.Windows.Forms.Padding(3)
    Me.tabVauxSense.Size = New System.Drawing.Size(622, 414)
    Me.tabVauxSense.TabIndex = 1
    Me.tabVauxSense.Text = "Vaux Sense"
    '
    'PanelcboVauxSource
    '
    Me.PanelcboVauxSource.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.PanelcboVauxSource.Controls.Add(Me.cboVauxSource)
    Me.PanelcboVauxSource.Location = New System.Drawing.Point(126, 46)
    Me.PanelcboVauxSource.Name = "PanelcboVauxSource"
    Me.PanelcboVauxSource.Size = New System.Drawing.Size(175, 23)
    Me.PanelcboVauxSource.TabIndex = 68
    '
    'cboVauxSource
    '
    Me.cboVauxSource.Dock = System.Windows.Forms.DockStyle.Fill
    Me.cboVauxSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboVauxSource.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.cboVauxSource.FormattingEnabled = True
    Me.cboVauxSource.Items.AddRange(New Object() {"Disabled", "PSYSP_IINSEN_VAUX", "TSEN2_ISYS_VAUX"})
    Me.cboVauxSource.Location = New System.Drawing.Point(0, 0)
    Me.cboVauxSource.Name = "cboVauxSource"
    Me.cboVauxSource.Size = New System.Drawing.Size(173, 23)
    Me.cboVauxSource.TabIndex = 1
    '
    'PanelcboVauxEnabledFor
    '
    Me.PanelcboVauxEnabledFor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.PanelcboVauxEnabledFor.Controls.Add(Me.cboVauxEnabledFor)
    Me.PanelcboVauxEnabledFor.Location = New System.Drawing.Point(126, 18)
    Me.PanelcboVauxEnabledFor.Name = "PanelcboVauxEnabledFor"
    Me.PanelcboVauxEnabledFor.Size = New System.Drawing.Size(175, 23)
    Me.PanelcboVauxEnabledFor.TabIndex = 68
    '
    'cboVauxEnabledFor
    '
    Me.cboVauxEnabledFor.Dock = System.Windows.Forms.DockStyle.Fill
    Me.cboVauxEnabledFor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboVauxEnabledFor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.cboVauxEnabledFor.FormattingEnabled = True
    Me.cboVauxEnabledFor.Items.AddRange(New Object() {"Disabled", "Loop A Only", "Loop B Only", "Both Loop A and Loop B"})
    Me.cboVauxEnabledFor.Location = New System.Drawing.Point(0, 0)
    Me.cboVauxEnabledFor.Name = "cboVauxEnabledFor"
    Me.cboVauxEnabledFor.Size = New System.Drawing.Size(173, 23)
    Me.cboVauxEnabledFor.TabIndex = 0
    '
    'PictureBox1
    '
    Me.PictureBox1.Image = My.Resources.Resources.VauxSense
    Me.PictureBox1.Location = New System.Drawing.Point(337, 77)
    Me.PictureBox1.Name = "PictureBox1"
    Me.PictureBox1.Size = New System.Drawing.Size(231, 211)
    Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
    Me.PictureBox1.TabIndex = 21
    Me.PictureBox1.TabStop = False
    '
    'grpVauxSettings
    '
    Me.grpVauxSettings.Controls.Add(Me.PanelcboVauxUVPResponse)
    Me.grpVauxSettings.Controls.Add(Me.nudVauxUVP)
    Me.grpVauxSettings.Controls.Add(Me.lblVauxUVPUnit)
    Me.grpVauxSettings.Controls.Add(Me.nudVauxOn)
    Me.grpVauxSettings.Controls.Add(Me.lblVauxOnUnit)
    Me.grpVauxSettings.Controls.Add(Me.lblVauxUVPResponse)
    Me.grpVauxSettings.Controls.Add(Me.lblVauxUVP)
    Me.grpVauxSettings.Controls.Add(Me.lblVauxOn)
    Me.grpVauxSettings.ForeColor = System.Drawing.Color.Blue
    Me.grpVauxSettings.Location = New System.Drawing.Point(19, 303)
    Me.grpVauxSettings.Name = "grpVauxSettings"
    Me.grpVauxSettings.Size = New System.Drawing.Size(549, 88)
    Me.grpVauxSettings.TabIndex = 3
    Me.grpVauxSettings.TabStop = False
    Me.grpVauxSettings.Text = "Vaux Settings"
    '
    'PanelcboVauxUVPResponse
    '
    Me.PanelcboVauxUVPResponse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.PanelcboVauxUVPResponse.Controls.Add(Me.cboVauxUVPResponse)
    Me.PanelcboVauxUVPResponse.Location = New System.Drawing.Point(315, 52)
    Me.PanelcboVauxUVPResponse.Name = "PanelcboVauxUVPResponse"
    Me.PanelcboVauxUVPResponse.Size = New System.Drawing.Size(175, 23)
    Me.PanelcboVauxUVPResponse.TabIndex = 68
    Me.PanelcboVauxUVPResponse.Visible = False
    '
    'cboVauxUVPResponse
    '
    Me.cboVauxUVPResponse.Dock = System.Windows.Forms.DockStyle.Fill
    Me.cboVauxUVPResponse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboVauxUVPResponse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.cboVauxUVPResponse.FormattingEnabled = True
    Me.cboVauxUVPResponse.Items.AddRange(New Object() {"Ignore", "Hiccup", "Latch"})
    Me.cboVauxUVPResponse.Location = New System.Drawing.Point(0, 0)
    Me.cboVauxUVPResponse.Name = "cboVauxUVPResponse"
    Me.cboVauxUVPResponse.Size = New System.Drawing.Size(173, 23)
    Me.cboVauxUVPResponse.TabIndex = 2
    Me.cboVauxUVPResponse.Visible = False
    '
    'nudVauxUVP
    '
    Me.nudVauxUVP.DecimalPlaces = 3
    Me.nudVauxUVP.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
    Me.nudVauxUVP.Location = New System.Drawing.Point(87, 53)
    Me.nudVauxUVP.Name = "nudVauxUVP"
    Me.nudVauxUVP.Size = New System.Drawing.Size(69, 22)
    Me.nudVauxUVP.TabIndex = 1
    Me.nudVauxUVP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudVauxUVP.Value = New Decimal(New Integer() {5500, 0, 0, 196608})
    '
    'lblVauxUVPUnit
    '
    Me.lblVauxUVPUnit.AutoSize = True
    Me.lblVauxUVPUnit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVauxUVPUnit.Location = New System.Drawing.Point(158, 57)
    Me.lblVauxUVPUnit.Name = "lblVauxUVPUnit"
    Me.lblVauxUVPUnit.Size = New System.Drawing.Size(16, 15)
    Me.lblVauxUVPUnit.TabIndex = 20
    Me.lblVauxUVPUnit.Text = "V"
    '
    'nudVauxOn
    '
    Me.nudVauxOn.DecimalPlaces = 3
    Me.nudVauxOn.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
    Me.nudVauxOn.Location = New System.Drawing.Point(87, 25)
    Me.nudVauxOn.Name = "nudVauxOn"
    Me.nudVauxOn.Size = New System.Drawing.Size(69, 22)
    Me.nudVauxOn.TabIndex = 0
    Me.nudVauxOn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudVauxOn.Value = New Decimal(New Integer() {5500, 0, 0, 196608})
    '
    'lblVauxOnUnit
    '
    Me.lblVauxOnUnit.AutoSize = True
    Me.lblVauxOnUnit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVauxOnUnit.Location = New System.Drawing.Point(158, 30)
    Me.lblVauxOnUnit.Name = "lblVauxOnUnit"
    Me.lblVauxOnUnit.Size = New System.Drawing.Size(16, 15)
    Me.lblVauxOnUnit.TabIndex = 18
    Me.lblVauxOnUnit.Text = "V"
    '
    'lblVauxUVPResponse
    '
    Me.lblVauxUVPResponse.AutoSize = True
    Me.lblVauxUVPResponse.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblVauxUVPResponse.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVauxUVPResponse.Location = New System.Drawing.Point(312, 29)
    Me.lblVauxUVPResponse.Name = "lblVauxUVPResponse"
    Me.lblVauxUVPResponse.Size = New System.Drawing.Size(125, 15)
    Me.lblVauxUVPResponse.TabIndex = 8
    Me.lblVauxUVPResponse.Text = "Vaux UVP Response"
    Me.lblVauxUVPResponse.Visible = False
    '
    'lblVauxUVP
    '
    Me.lblVauxUVP.AutoSize = True
    Me.lblVauxUVP.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblVauxUVP.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVauxUVP.Location = New System.Drawing.Point(21, 56)
    Me.lblVauxUVP.Name = "lblVauxUVP"
    Me.lblVauxUVP.Size = New System.Drawing.Size(64, 15)
    Me.lblVauxUVP.TabIndex = 12
    Me.lblVauxUVP.Text = "Vaux UVP"
    '
    'lblVauxOn
    '
    Me.lblVauxOn.AutoSize = True
    Me.lblVauxOn.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblVauxOn.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVauxOn.Location = New System.Drawing.Point(28, 28)
    Me.lblVauxOn.Name = "lblVauxOn"
    Me.lblVauxOn.Size = New System.Drawing.Size(57, 15)
    Me.lblVauxOn.TabIndex = 9
    Me.lblVauxOn.Text = "Vaux On"
    '
    'grpVauxSenseNetwork
    '
    Me.grpVauxSenseNetwork.Controls.Add(Me.Label6)
    Me.grpVauxSenseNetwork.Controls.Add(Me.txtVauxSenseMax)
    Me.grpVauxSenseNetwork.Controls.Add(Me.Label8)
    Me.grpVauxSenseNetwork.Controls.Add(Me.nudVauxSenseR2)
    Me.grpVauxSenseNetwork.Controls.Add(Me.nudVauxSenseR1)
    Me.grpVauxSenseNetwork.Controls.Add(Me.nudVauxSenseGain)
    Me.grpVauxSenseNetwork.Controls.Add(Me.lblVauxC1Unit)
    Me.grpVauxSenseNetwork.Controls.Add(Me.txtVauxSenseC1)
    Me.grpVauxSenseNetwork.Controls.Add(Me.lblVauxC1)
    Me.grpVauxSenseNetwork.Controls.Add(Me.lblVauxR2Unit)
    Me.grpVauxSenseNetwork.Controls.Add(Me.lblVauxR2)
    Me.grpVauxSenseNetwork.Controls.Add(Me.lblVauxR1Unit)
    Me.grpVauxSenseNetwork.Controls.Add(Me.lblVauxR1)
    Me.grpVauxSenseNetwork.Controls.Add(Me.lblVauxSenseGain)
    Me.grpVauxSenseNetwork.ForeColor = System.Drawing.Color.Blue
    Me.grpVauxSenseNetwork.Location = New System.Drawing.Point(20, 75)
    Me.grpVauxSenseNetwork.Name = "grpVauxSenseNetwork"
    Me.grpVauxSenseNetwork.Size = New System.Drawing.Size(285, 182)
    Me.grpVauxSenseNetwork.TabIndex = 2
    Me.grpVauxSenseNetwork.TabStop = False
    Me.grpVauxSenseNetwork.Text = "Vaux Sense Network"
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ErrorProvider1.SetIconAlignment(Me.Label6, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
    Me.Label6.Location = New System.Drawing.Point(23, 151)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(121, 15)
    Me.Label6.TabIndex = 24
    Me.Label6.Text = "Max Sense Voltage"
    '
    'txtVauxSenseMax
    '
    Me.txtVauxSenseMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtVauxSenseMax.Enabled = False
    Me.txtVauxSenseMax.Location = New System.Drawing.Point(144, 147)
    Me.txtVauxSenseMax.Name = "txtVauxSenseMax"
    Me.txtVauxSenseMax.Size = New System.Drawing.Size(101, 22)
    Me.txtVauxSenseMax.TabIndex = 23
    Me.txtVauxSenseMax.TabStop = False
    Me.txtVauxSenseMax.Text = "10"
    Me.txtVauxSenseMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label8.Location = New System.Drawing.Point(247, 151)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(16, 15)
    Me.Label8.TabIndex = 22
    Me.Label8.Text = "V"
    '
    'nudVauxSenseR2
    '
    Me.nudVauxSenseR2.DecimalPlaces = 3
    Me.nudVauxSenseR2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
    Me.nudVauxSenseR2.Location = New System.Drawing.Point(144, 91)
    Me.nudVauxSenseR2.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
    Me.nudVauxSenseR2.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
    Me.nudVauxSenseR2.Name = "nudVauxSenseR2"
    Me.nudVauxSenseR2.Size = New System.Drawing.Size(101, 22)
    Me.nudVauxSenseR2.TabIndex = 2
    Me.nudVauxSenseR2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudVauxSenseR2.Value = New Decimal(New Integer() {1, 0, 0, 0})
    '
    'nudVauxSenseR1
    '
    Me.nudVauxSenseR1.DecimalPlaces = 3
    Me.nudVauxSenseR1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
    Me.nudVauxSenseR1.Location = New System.Drawing.Point(144, 64)
    Me.nudVauxSenseR1.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
    Me.nudVauxSenseR1.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
    Me.nudVauxSenseR1.Name = "nudVauxSenseR1"
    Me.nudVauxSenseR1.Size = New System.Drawing.Size(101, 22)
    Me.nudVauxSenseR1.TabIndex = 1
    Me.nudVauxSenseR1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudVauxSenseR1.Value = New Decimal(New Integer() {14, 0, 0, 0})
    '
    'nudVauxSenseGain
    '
    Me.nudVauxSenseGain.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
    Me.nudVauxSenseGain.Location = New System.Drawing.Point(144, 34)
    Me.nudVauxSenseGain.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
    Me.nudVauxSenseGain.Name = "nudVauxSenseGain"
    Me.nudVauxSenseGain.Size = New System.Drawing.Size(101, 22)
    Me.nudVauxSenseGain.TabIndex = 0
    Me.nudVauxSenseGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudVauxSenseGain.Value = New Decimal(New Integer() {577, 0, 0, 0})
    '
    'lblVauxC1Unit
    '
    Me.lblVauxC1Unit.AutoSize = True
    Me.lblVauxC1Unit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVauxC1Unit.Location = New System.Drawing.Point(247, 123)
    Me.lblVauxC1Unit.Name = "lblVauxC1Unit"
    Me.lblVauxC1Unit.Size = New System.Drawing.Size(21, 15)
    Me.lblVauxC1Unit.TabIndex = 14
    Me.lblVauxC1Unit.Text = "nF"
    '
    'txtVauxSenseC1
    '
    Me.txtVauxSenseC1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtVauxSenseC1.Enabled = False
    Me.txtVauxSenseC1.Location = New System.Drawing.Point(144, 119)
    Me.txtVauxSenseC1.Name = "txtVauxSenseC1"
    Me.txtVauxSenseC1.ReadOnly = True
    Me.txtVauxSenseC1.Size = New System.Drawing.Size(101, 22)
    Me.txtVauxSenseC1.TabIndex = 7
    Me.txtVauxSenseC1.TabStop = False
    Me.txtVauxSenseC1.Text = "10"
    Me.txtVauxSenseC1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'lblVauxC1
    '
    Me.lblVauxC1.AutoSize = True
    Me.lblVauxC1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblVauxC1.ForeColor = System.Drawing.Color.Blue
    Me.lblVauxC1.Location = New System.Drawing.Point(118, 123)
    Me.lblVauxC1.Name = "lblVauxC1"
    Me.lblVauxC1.Size = New System.Drawing.Size(24, 13)
    Me.lblVauxC1.TabIndex = 12
    Me.lblVauxC1.Text = "C1"
    '
    'lblVauxR2Unit
    '
    Me.lblVauxR2Unit.AutoSize = True
    Me.lblVauxR2Unit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVauxR2Unit.Location = New System.Drawing.Point(247, 94)
    Me.lblVauxR2Unit.Name = "lblVauxR2Unit"
    Me.lblVauxR2Unit.Size = New System.Drawing.Size(24, 15)
    Me.lblVauxR2Unit.TabIndex = 11
    Me.lblVauxR2Unit.Text = "KΩ"
    '
    'lblVauxR2
    '
    Me.lblVauxR2.AutoSize = True
    Me.lblVauxR2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblVauxR2.ForeColor = System.Drawing.Color.Blue
    Me.lblVauxR2.Location = New System.Drawing.Point(118, 96)
    Me.lblVauxR2.Name = "lblVauxR2"
    Me.lblVauxR2.Size = New System.Drawing.Size(24, 13)
    Me.lblVauxR2.TabIndex = 9
    Me.lblVauxR2.Text = "R2"
    '
    'lblVauxR1Unit
    '
    Me.lblVauxR1Unit.AutoSize = True
    Me.lblVauxR1Unit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVauxR1Unit.Location = New System.Drawing.Point(247, 67)
    Me.lblVauxR1Unit.Name = "lblVauxR1Unit"
    Me.lblVauxR1Unit.Size = New System.Drawing.Size(24, 15)
    Me.lblVauxR1Unit.TabIndex = 8
    Me.lblVauxR1Unit.Text = "KΩ"
    '
    'lblVauxR1
    '
    Me.lblVauxR1.AutoSize = True
    Me.lblVauxR1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblVauxR1.ForeColor = System.Drawing.Color.Blue
    Me.lblVauxR1.Location = New System.Drawing.Point(118, 68)
    Me.lblVauxR1.Name = "lblVauxR1"
    Me.lblVauxR1.Size = New System.Drawing.Size(24, 13)
    Me.lblVauxR1.TabIndex = 4
    Me.lblVauxR1.Text = "R1"
    '
    'lblVauxSenseGain
    '
    Me.lblVauxSenseGain.AutoSize = True
    Me.lblVauxSenseGain.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblVauxSenseGain.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVauxSenseGain.Location = New System.Drawing.Point(37, 37)
    Me.lblVauxSenseGain.Name = "lblVauxSenseGain"
    Me.lblVauxSenseGain.Size = New System.Drawing.Size(105, 15)
    Me.lblVauxSenseGain.TabIndex = 2
    Me.lblVauxSenseGain.Text = "Vaux Sense Gain"
    '
    'lblVauxSource
    '
    Me.lblVauxSource.AutoSize = True
    Me.lblVauxSource.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblVauxSource.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVauxSource.Location = New System.Drawing.Point(41, 46)
    Me.lblVauxSource.Name = "lblVauxSource"
    Me.lblVauxSource.Size = New System.Drawing.Size(81, 15)
    Me.lblVauxSource.TabIndex = 17
    Me.lblVauxSource.Text = "Vaux Source"
    '
    'nudVauxReadingOffset
    '
    Me.nudVauxReadingOffset.DecimalPlaces = 4
    Me.nudVauxReadingOffset.Increment = New Decimal(New Integer() {625, 0, 0, 262144})
    Me.nudVauxReadingOffset.Location = New System.Drawing.Point(164, 263)
    Me.nudVauxReadingOffset.Maximum = New Decimal(New Integer() {79375, 0, 0, 262144})
    Me.nudVauxReadingOffset.Minimum = New Decimal(New Integer() {8, 0, 0, -2147483648})
    Me.nudVauxReadingOffset.Name = "nudVauxReadingOffset"
    Me.nudVauxReadingOffset.Size = New System.Drawing.Size(101, 22)
    Me.nudVauxReadingOffset.TabIndex = 3
    Me.nudVauxReadingOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudVauxReadingOffset.Value = New Decimal(New Integer() {5500, 0, 0, 196608})
    '
    'lblVauxReadingOffsetUnit
    '
    Me.lblVauxReadingOffsetUnit.AutoSize = True
    Me.lblVauxReadingOffsetUnit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVauxReadingOffsetUnit.Location = New System.Drawing.Point(268, 266)
    Me.lblVauxReadingOffsetUnit.Name = "lblVauxReadingOffsetUnit"
    Me.lblVauxReadingOffsetUnit.Size = New System.Drawing.Size(16, 15)
    Me.lblVauxReadingOffsetUnit.TabIndex = 10
    Me.lblVauxReadingOffsetUnit.Text = "V"
    '
    'lblVauxEnabled
    '
    Me.lblVauxEnabled.AutoSize = True
    Me.lblVauxEnabled.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblVauxEnabled.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVauxEnabled.Location = New System.Drawing.Point(16, 18)
    Me.lblVauxEnabled.Name = "lblVauxEnabled"
    Me.lblVauxEnabled.Size = New System.Drawing.Size(107, 15)
    Me.lblVauxEnabled.TabIndex = 2
    Me.lblVauxEnabled.Text = "Vaux Enabled for"
    '
    'lblVauxReadingOffset
    '
    Me.lblVauxReadingOffset.AutoSize = True
    Me.lblVauxReadingOffset.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblVauxReadingOffset.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVauxReadingOffset.Location = New System.Drawing.Point(34, 267)
    Me.lblVauxReadingOffset.Name = "lblVauxReadingOffset"
    Me.lblVauxReadingOffset.Size = New System.Drawing.Size(128, 15)
    Me.lblVauxReadingOffset.TabIndex = 8
    Me.lblVauxReadingOffset.Text = "Vaux Reading Offset"
    '
    'tabIinSenseInputPower
    '
    Me.tabIinSenseInputPower.BackColor = System.Drawing.Color.Azure
    Me.tabIinSenseInputPower.Controls.Add(Me.PanelcboPinProtectionResponse)
    Me.tabIinSenseInputPower.Controls.Add(Me.PanelcboIinSource)
    Me.tabIinSenseInputPower.Controls.Add(Me.grpPwrin)
    Me.tabIinSenseInputPower.Controls.Add(Me.pnlIinOffset)
    Me.tabIinSenseInputPower.Controls.Add(Me.grpIinEstimate)
    Me.tabIinSenseInputPower.Controls.Add(Me.lblIPPResponse)
    Me.tabIinSenseInputPower.Controls.Add(Me.lblIPPThrUnit)
    Me.tabIinSenseInputPower.Controls.Add(Me.grpIinCurrentSense)
    Me.tabIinSenseInputPower.Controls.Add(Me.nudPinProtectionThr)
    Me.tabIinSenseInputPower.Controls.Add(Me.lblIPPThr)
    Me.tabIinSenseInputPower.Controls.Add(Me.grpIinPiMeasurement)
    Me.tabIinSenseInputPower.Controls.Add(Me.nudIinProtectionThr)
    Me.tabIinSenseInputPower.Controls.Add(Me.lblIinProtectionThrUnit)
    Me.tabIinSenseInputPower.Controls.Add(Me.lblIinProtectionThr)
    Me.tabIinSenseInputPower.Controls.Add(Me.lblIinSource)
    Me.tabIinSenseInputPower.ForeColor = System.Drawing.SystemColors.ControlText
    Me.tabIinSenseInputPower.Location = New System.Drawing.Point(4, 23)
    Me.tabIinSenseInputPower.Name = "tabIinSenseInputPower"
    Me.tabIinSenseInputPower.Size = New System.Drawing.Size(622, 414)
    Me.tabIinSenseInputPower.TabIndex = 2
    Me.tabIinSenseInputPower.Text = "Iin Sense/Input Power       "
    '
    'PanelcboPinProtectionResponse
    '
    Me.PanelcboPinProtectionResponse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.PanelcboPinProtectionResponse.Controls.Add(Me.cboPinProtectionResponse)
    Me.PanelcboPinProtectionResponse.Location = New System.Drawing.Point(485, 167)
    Me.PanelcboPinProtectionResponse.Name = "PanelcboPinProtectionResponse"
    Me.PanelcboPinProtectionResponse.Size = New System.Drawing.Size(80, 23)
    Me.PanelcboPinProtectionResponse.TabIndex = 68
    '
    'cboPinProtectionResponse
    '
    Me.cboPinProtectionResponse.Dock = System.Windows.Forms.DockStyle.Fill
    Me.cboPinProtectionResponse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboPinProtectionResponse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.cboPinProtectionResponse.FormattingEnabled = True
    Me.cboPinProtectionResponse.Items.AddRange(New Object() {"Ignore", "Hiccup", "Latch"})
    Me.cboPinProtectionResponse.Location = New System.Drawing.Point(0, 0)
    Me.cboPinProtectionResponse.Name = "cboPinProtectionResponse"
    Me.cboPinProtectionResponse.Size = New System.Drawing.Size(78, 23)
    Me.cboPinProtectionResponse.TabIndex = 7
    '
    'PanelcboIinSource
    '
    Me.PanelcboIinSource.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.PanelcboIinSource.Controls.Add(Me.cboIinSource)
    Me.PanelcboIinSource.Location = New System.Drawing.Point(107, 34)
    Me.PanelcboIinSource.Name = "PanelcboIinSource"
    Me.PanelcboIinSource.Size = New System.Drawing.Size(385, 23)
    Me.PanelcboIinSource.TabIndex = 68
    '
    'cboIinSource
    '
    Me.cboIinSource.Dock = System.Windows.Forms.DockStyle.Fill
    Me.cboIinSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboIinSource.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.cboIinSource.FormattingEnabled = True
    Me.cboIinSource.Items.AddRange(New Object() {"Estimate Iin (Psys/Isys disabled)", "Iin sense amplifier with TSEN2_ISYS_VAUX pin (Isys)", "Iin sense amplifier with PSYSP_IINSEN_VAUX pin (Isys)", "PI sense (Isys)", "PwrIn Sense with PSYSP_IINSEN_VAUX pin (Psys)", "Vsys", "Disabled"})
    Me.cboIinSource.Location = New System.Drawing.Point(0, 0)
    Me.cboIinSource.Name = "cboIinSource"
    Me.cboIinSource.Size = New System.Drawing.Size(383, 23)
    Me.cboIinSource.TabIndex = 0
    '
    'grpPwrin
    '
    Me.grpPwrin.Controls.Add(Me.nudPinSenseGain)
    Me.grpPwrin.Controls.Add(Me.Label18)
    Me.grpPwrin.ForeColor = System.Drawing.Color.Blue
    Me.grpPwrin.Location = New System.Drawing.Point(318, 204)
    Me.grpPwrin.Name = "grpPwrin"
    Me.grpPwrin.Size = New System.Drawing.Size(246, 58)
    Me.grpPwrin.TabIndex = 16
    Me.grpPwrin.TabStop = False
    Me.grpPwrin.Text = "PwrIn Settings"
    '
    'nudPinSenseGain
    '
    Me.nudPinSenseGain.Location = New System.Drawing.Point(125, 25)
    Me.nudPinSenseGain.Maximum = New Decimal(New Integer() {16380, 0, 0, 0})
    Me.nudPinSenseGain.Name = "nudPinSenseGain"
    Me.nudPinSenseGain.Size = New System.Drawing.Size(80, 22)
    Me.nudPinSenseGain.TabIndex = 0
    Me.nudPinSenseGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label18
    '
    Me.Label18.AutoSize = True
    Me.Label18.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label18.Location = New System.Drawing.Point(17, 28)
    Me.Label18.Name = "Label18"
    Me.Label18.Size = New System.Drawing.Size(106, 15)
    Me.Label18.TabIndex = 15
    Me.Label18.Text = "Pwrin Sense Gain"
    '
    'pnlIinOffset
    '
    Me.pnlIinOffset.Controls.Add(Me.lblIPOffset)
    Me.pnlIinOffset.Controls.Add(Me.lblIPOffsetUnit)
    Me.pnlIinOffset.Controls.Add(Me.nudIinOffset)
    Me.pnlIinOffset.Location = New System.Drawing.Point(391, 102)
    Me.pnlIinOffset.Name = "pnlIinOffset"
    Me.pnlIinOffset.Size = New System.Drawing.Size(198, 31)
    Me.pnlIinOffset.TabIndex = 4
    '
    'lblIPOffset
    '
    Me.lblIPOffset.AutoSize = True
    Me.lblIPOffset.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblIPOffset.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblIPOffset.Location = New System.Drawing.Point(22, 5)
    Me.lblIPOffset.Name = "lblIPOffset"
    Me.lblIPOffset.Size = New System.Drawing.Size(59, 15)
    Me.lblIPOffset.TabIndex = 15
    Me.lblIPOffset.Text = "Iin Offset"
    '
    'lblIPOffsetUnit
    '
    Me.lblIPOffsetUnit.AutoSize = True
    Me.lblIPOffsetUnit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblIPOffsetUnit.Location = New System.Drawing.Point(177, 6)
    Me.lblIPOffsetUnit.Name = "lblIPOffsetUnit"
    Me.lblIPOffsetUnit.Size = New System.Drawing.Size(16, 15)
    Me.lblIPOffsetUnit.TabIndex = 13
    Me.lblIPOffsetUnit.Text = "A"
    '
    'nudIinOffset
    '
    Me.nudIinOffset.DecimalPlaces = 4
    Me.nudIinOffset.Increment = New Decimal(New Integer() {625, 0, 0, 262144})
    Me.nudIinOffset.Location = New System.Drawing.Point(95, 3)
    Me.nudIinOffset.Name = "nudIinOffset"
    Me.nudIinOffset.Size = New System.Drawing.Size(80, 22)
    Me.nudIinOffset.TabIndex = 0
    Me.nudIinOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudIinOffset.Value = New Decimal(New Integer() {200, 0, 0, 131072})
    '
    'grpIinEstimate
    '
    Me.grpIinEstimate.Controls.Add(Me.nudIinEstimateOffset)
    Me.grpIinEstimate.Controls.Add(Me.nudIinEstimateGain)
    Me.grpIinEstimate.Controls.Add(Me.lblEstimateGain)
    Me.grpIinEstimate.Controls.Add(Me.lblIinOffsetUnit)
    Me.grpIinEstimate.Controls.Add(Me.lblIinOffset)
    Me.grpIinEstimate.ForeColor = System.Drawing.Color.Blue
    Me.grpIinEstimate.Location = New System.Drawing.Point(16, 89)
    Me.grpIinEstimate.Name = "grpIinEstimate"
    Me.grpIinEstimate.Size = New System.Drawing.Size(241, 89)
    Me.grpIinEstimate.TabIndex = 1
    Me.grpIinEstimate.TabStop = False
    Me.grpIinEstimate.Text = "Iin Estimate Settings"
    '
    'nudIinEstimateOffset
    '
    Me.nudIinEstimateOffset.DecimalPlaces = 4
    Me.nudIinEstimateOffset.Increment = New Decimal(New Integer() {625, 0, 0, 262144})
    Me.nudIinEstimateOffset.Location = New System.Drawing.Point(125, 53)
    Me.nudIinEstimateOffset.Name = "nudIinEstimateOffset"
    Me.nudIinEstimateOffset.Size = New System.Drawing.Size(77, 22)
    Me.nudIinEstimateOffset.TabIndex = 1
    Me.nudIinEstimateOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudIinEstimateOffset.Value = New Decimal(New Integer() {1289, 0, 0, 196608})
    '
    'nudIinEstimateGain
    '
    Me.nudIinEstimateGain.Increment = New Decimal(New Integer() {15625, 0, 0, 393216})
    Me.nudIinEstimateGain.Location = New System.Drawing.Point(125, 26)
    Me.nudIinEstimateGain.Name = "nudIinEstimateGain"
    Me.nudIinEstimateGain.Size = New System.Drawing.Size(77, 22)
    Me.nudIinEstimateGain.TabIndex = 0
    Me.nudIinEstimateGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudIinEstimateGain.Value = New Decimal(New Integer() {6000, 0, 0, 196608})
    '
    'lblEstimateGain
    '
    Me.lblEstimateGain.AutoSize = True
    Me.lblEstimateGain.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblEstimateGain.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblEstimateGain.Location = New System.Drawing.Point(35, 29)
    Me.lblEstimateGain.Name = "lblEstimateGain"
    Me.lblEstimateGain.Size = New System.Drawing.Size(88, 15)
    Me.lblEstimateGain.TabIndex = 12
    Me.lblEstimateGain.Text = "Iin Sense Gain"
    '
    'lblIinOffsetUnit
    '
    Me.lblIinOffsetUnit.AutoSize = True
    Me.lblIinOffsetUnit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblIinOffsetUnit.Location = New System.Drawing.Point(210, 57)
    Me.lblIinOffsetUnit.Name = "lblIinOffsetUnit"
    Me.lblIinOffsetUnit.Size = New System.Drawing.Size(16, 15)
    Me.lblIinOffsetUnit.TabIndex = 13
    Me.lblIinOffsetUnit.Text = "A"
    '
    'lblIinOffset
    '
    Me.lblIinOffset.AutoSize = True
    Me.lblIinOffset.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblIinOffset.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblIinOffset.Location = New System.Drawing.Point(64, 56)
    Me.lblIinOffset.Name = "lblIinOffset"
    Me.lblIinOffset.Size = New System.Drawing.Size(59, 15)
    Me.lblIinOffset.TabIndex = 12
    Me.lblIinOffset.Text = "Iin Offset" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
    '
    'lblIPPResponse
    '
    Me.lblIPPResponse.AutoSize = True
    Me.lblIPPResponse.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblIPPResponse.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblIPPResponse.Location = New System.Drawing.Point(320, 171)
    Me.lblIPPResponse.Name = "lblIPPResponse"
    Me.lblIPPResponse.Size = New System.Drawing.Size(163, 15)
    Me.lblIPPResponse.TabIndex = 22
    Me.lblIPPResponse.Text = "Pwrin Protection Response" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
    '
    'lblIPPThrUnit
    '
    Me.lblIPPThrUnit.AutoSize = True
    Me.lblIPPThrUnit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblIPPThrUnit.Location = New System.Drawing.Point(567, 141)
    Me.lblIPPThrUnit.Name = "lblIPPThrUnit"
    Me.lblIPPThrUnit.Size = New System.Drawing.Size(18, 15)
    Me.lblIPPThrUnit.TabIndex = 21
    Me.lblIPPThrUnit.Text = "W"
    '
    'grpIinCurrentSense
    '
    Me.grpIinCurrentSense.Controls.Add(Me.lblIinEqGainUnit)
    Me.grpIinCurrentSense.Controls.Add(Me.txtBoxIinEqGain)
    Me.grpIinCurrentSense.Controls.Add(Me.lblIinEqGain)
    Me.grpIinCurrentSense.Controls.Add(Me.nudIinSenseGain)
    Me.grpIinCurrentSense.Controls.Add(Me.blIinSenGainCSA)
    Me.grpIinCurrentSense.ForeColor = System.Drawing.Color.Blue
    Me.grpIinCurrentSense.Location = New System.Drawing.Point(16, 184)
    Me.grpIinCurrentSense.Name = "grpIinCurrentSense"
    Me.grpIinCurrentSense.Size = New System.Drawing.Size(269, 78)
    Me.grpIinCurrentSense.TabIndex = 3
    Me.grpIinCurrentSense.TabStop = False
    Me.grpIinCurrentSense.Text = "Current Sense Amplifier"
    '
    'lblIinEqGainUnit
    '
    Me.lblIinEqGainUnit.AutoSize = True
    Me.lblIinEqGainUnit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblIinEqGainUnit.Location = New System.Drawing.Point(214, 54)
    Me.lblIinEqGainUnit.Name = "lblIinEqGainUnit"
    Me.lblIinEqGainUnit.Size = New System.Drawing.Size(42, 15)
    Me.lblIinEqGainUnit.TabIndex = 18
    Me.lblIinEqGainUnit.Text = "A/mV"
    '
    'txtBoxIinEqGain
    '
    Me.txtBoxIinEqGain.Location = New System.Drawing.Point(125, 50)
    Me.txtBoxIinEqGain.Name = "txtBoxIinEqGain"
    Me.txtBoxIinEqGain.ReadOnly = True
    Me.txtBoxIinEqGain.Size = New System.Drawing.Size(82, 22)
    Me.txtBoxIinEqGain.TabIndex = 20
    Me.txtBoxIinEqGain.Text = "0.0000"
    Me.txtBoxIinEqGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'lblIinEqGain
    '
    Me.lblIinEqGain.AutoSize = True
    Me.lblIinEqGain.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblIinEqGain.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblIinEqGain.Location = New System.Drawing.Point(50, 54)
    Me.lblIinEqGain.Name = "lblIinEqGain"
    Me.lblIinEqGain.Size = New System.Drawing.Size(68, 15)
    Me.lblIinEqGain.TabIndex = 19
    Me.lblIinEqGain.Text = "Iin Eq Gain"
    '
    'nudIinSenseGain
    '
    Me.nudIinSenseGain.Location = New System.Drawing.Point(125, 25)
    Me.nudIinSenseGain.Maximum = New Decimal(New Integer() {8190, 0, 0, 0})
    Me.nudIinSenseGain.Name = "nudIinSenseGain"
    Me.nudIinSenseGain.Size = New System.Drawing.Size(81, 22)
    Me.nudIinSenseGain.TabIndex = 0
    Me.nudIinSenseGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'blIinSenGainCSA
    '
    Me.blIinSenGainCSA.AutoSize = True
    Me.blIinSenGainCSA.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.blIinSenGainCSA.ForeColor = System.Drawing.SystemColors.ControlText
    Me.blIinSenGainCSA.Location = New System.Drawing.Point(32, 28)
    Me.blIinSenGainCSA.Name = "blIinSenGainCSA"
    Me.blIinSenGainCSA.Size = New System.Drawing.Size(88, 15)
    Me.blIinSenGainCSA.TabIndex = 15
    Me.blIinSenGainCSA.Text = "Iin Sense Gain"
    '
    'nudPinProtectionThr
    '
    Me.nudPinProtectionThr.Increment = New Decimal(New Integer() {8, 0, 0, 0})
    Me.nudPinProtectionThr.Location = New System.Drawing.Point(486, 139)
    Me.nudPinProtectionThr.Maximum = New Decimal(New Integer() {8184, 0, 0, 0})
    Me.nudPinProtectionThr.Name = "nudPinProtectionThr"
    Me.nudPinProtectionThr.Size = New System.Drawing.Size(80, 22)
    Me.nudPinProtectionThr.TabIndex = 6
    Me.nudPinProtectionThr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'lblIPPThr
    '
    Me.lblIPPThr.AutoSize = True
    Me.lblIPPThr.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblIPPThr.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblIPPThr.Location = New System.Drawing.Point(321, 142)
    Me.lblIPPThr.Name = "lblIPPThr"
    Me.lblIPPThr.Size = New System.Drawing.Size(163, 15)
    Me.lblIPPThr.TabIndex = 20
    Me.lblIPPThr.Text = "Pwrin Protection Threshold"
    '
    'grpIinPiMeasurement
    '
    Me.grpIinPiMeasurement.AccessibleDescription = ""
    Me.grpIinPiMeasurement.Controls.Add(Me.GroupBox1)
    Me.grpIinPiMeasurement.Controls.Add(Me.lblVinOffsetUnit)
    Me.grpIinPiMeasurement.Controls.Add(Me.nudPiVinOffset)
    Me.grpIinPiMeasurement.Controls.Add(Me.Label1)
    Me.grpIinPiMeasurement.Controls.Add(Me.nudPiVinSenseGain)
    Me.grpIinPiMeasurement.Controls.Add(Me.lblVinSenGain)
    Me.grpIinPiMeasurement.Controls.Add(Me.nudPiIinSenseGain)
    Me.grpIinPiMeasurement.Controls.Add(Me.lblIinSenGainPI)
    Me.grpIinPiMeasurement.ForeColor = System.Drawing.Color.Blue
    Me.grpIinPiMeasurement.Location = New System.Drawing.Point(16, 268)
    Me.grpIinPiMeasurement.Name = "grpIinPiMeasurement"
    Me.grpIinPiMeasurement.Size = New System.Drawing.Size(603, 135)
    Me.grpIinPiMeasurement.TabIndex = 2
    Me.grpIinPiMeasurement.TabStop = False
    Me.grpIinPiMeasurement.Text = "PI Measurement Method"
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.btnCalibration)
    Me.GroupBox1.Controls.Add(Me.Panel1)
    Me.GroupBox1.Controls.Add(Me.Label3)
    Me.GroupBox1.Controls.Add(Me.PanelcboPiCalibration)
    Me.GroupBox1.Controls.Add(Me.Label2)
    Me.GroupBox1.Location = New System.Drawing.Point(252, 21)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(345, 109)
    Me.GroupBox1.TabIndex = 69
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "Calibration"
    '
    'btnCalibration
    '
    Me.btnCalibration.ForeColor = System.Drawing.Color.Black
    Me.btnCalibration.Location = New System.Drawing.Point(85, 76)
    Me.btnCalibration.Name = "btnCalibration"
    Me.btnCalibration.Size = New System.Drawing.Size(136, 27)
    Me.btnCalibration.TabIndex = 71
    Me.btnCalibration.Text = "Manual Calibration"
    Me.btnCalibration.UseVisualStyleBackColor = True
    '
    'Panel1
    '
    Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Panel1.Controls.Add(Me.cboPiCalTemperature)
    Me.Panel1.Location = New System.Drawing.Point(85, 47)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(232, 23)
    Me.Panel1.TabIndex = 70
    '
    'cboPiCalTemperature
    '
    Me.cboPiCalTemperature.Dock = System.Windows.Forms.DockStyle.Fill
    Me.cboPiCalTemperature.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboPiCalTemperature.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.cboPiCalTemperature.FormattingEnabled = True
    Me.cboPiCalTemperature.Items.AddRange(New Object() {"Disabled", "+/- 10°C delta", "+/- 15°C delta", "+/- 20°C delta"})
    Me.cboPiCalTemperature.Location = New System.Drawing.Point(0, 0)
    Me.cboPiCalTemperature.Name = "cboPiCalTemperature"
    Me.cboPiCalTemperature.Size = New System.Drawing.Size(230, 23)
    Me.cboPiCalTemperature.TabIndex = 3
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label3.Location = New System.Drawing.Point(2, 50)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(81, 15)
    Me.Label3.TabIndex = 69
    Me.Label3.Text = "Temperature"
    '
    'PanelcboPiCalibration
    '
    Me.PanelcboPiCalibration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.PanelcboPiCalibration.Controls.Add(Me.cboPiCalTime)
    Me.PanelcboPiCalibration.Location = New System.Drawing.Point(85, 18)
    Me.PanelcboPiCalibration.Name = "PanelcboPiCalibration"
    Me.PanelcboPiCalibration.Size = New System.Drawing.Size(233, 23)
    Me.PanelcboPiCalibration.TabIndex = 68
    '
    'cboPiCalTime
    '
    Me.cboPiCalTime.Dock = System.Windows.Forms.DockStyle.Fill
    Me.cboPiCalTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboPiCalTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.cboPiCalTime.FormattingEnabled = True
    Me.cboPiCalTime.Items.AddRange(New Object() {"Disabled", "Enabled during Turn On Delay only", "Enabled with Every 2 minutes", "Enabled with Every 15 minutes", "Enabled with Every hour"})
    Me.cboPiCalTime.Location = New System.Drawing.Point(0, 0)
    Me.cboPiCalTime.Name = "cboPiCalTime"
    Me.cboPiCalTime.Size = New System.Drawing.Size(231, 23)
    Me.cboPiCalTime.TabIndex = 3
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label2.Location = New System.Drawing.Point(34, 21)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(35, 15)
    Me.Label2.TabIndex = 25
    Me.Label2.Text = "Time"
    '
    'lblVinOffsetUnit
    '
    Me.lblVinOffsetUnit.AutoSize = True
    Me.lblVinOffsetUnit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVinOffsetUnit.Location = New System.Drawing.Point(224, 83)
    Me.lblVinOffsetUnit.Name = "lblVinOffsetUnit"
    Me.lblVinOffsetUnit.Size = New System.Drawing.Size(16, 15)
    Me.lblVinOffsetUnit.TabIndex = 18
    Me.lblVinOffsetUnit.Text = "V"
    '
    'nudPiVinOffset
    '
    Me.nudPiVinOffset.DecimalPlaces = 3
    Me.nudPiVinOffset.Increment = New Decimal(New Integer() {625, 0, 0, 262144})
    Me.nudPiVinOffset.Location = New System.Drawing.Point(143, 80)
    Me.nudPiVinOffset.Name = "nudPiVinOffset"
    Me.nudPiVinOffset.Size = New System.Drawing.Size(76, 22)
    Me.nudPiVinOffset.TabIndex = 2
    Me.nudPiVinOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudPiVinOffset.Value = New Decimal(New Integer() {20, 0, 0, 65536})
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label1.Location = New System.Drawing.Point(4, 83)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(136, 15)
    Me.Label1.TabIndex = 17
    Me.Label1.Text = "Vin Offset for Pi Sense"
    '
    'nudPiVinSenseGain
    '
    Me.nudPiVinSenseGain.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
    Me.nudPiVinSenseGain.Location = New System.Drawing.Point(143, 53)
    Me.nudPiVinSenseGain.Name = "nudPiVinSenseGain"
    Me.nudPiVinSenseGain.Size = New System.Drawing.Size(76, 22)
    Me.nudPiVinSenseGain.TabIndex = 1
    Me.nudPiVinSenseGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'lblVinSenGain
    '
    Me.lblVinSenGain.AutoSize = True
    Me.lblVinSenGain.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblVinSenGain.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblVinSenGain.Location = New System.Drawing.Point(42, 55)
    Me.lblVinSenGain.Name = "lblVinSenGain"
    Me.lblVinSenGain.Size = New System.Drawing.Size(94, 15)
    Me.lblVinSenGain.TabIndex = 15
    Me.lblVinSenGain.Text = "Vin Sense Gain"
    '
    'nudPiIinSenseGain
    '
    Me.nudPiIinSenseGain.Location = New System.Drawing.Point(142, 26)
    Me.nudPiIinSenseGain.Name = "nudPiIinSenseGain"
    Me.nudPiIinSenseGain.Size = New System.Drawing.Size(77, 22)
    Me.nudPiIinSenseGain.TabIndex = 0
    Me.nudPiIinSenseGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'lblIinSenGainPI
    '
    Me.lblIinSenGainPI.AutoSize = True
    Me.lblIinSenGainPI.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblIinSenGainPI.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblIinSenGainPI.Location = New System.Drawing.Point(48, 28)
    Me.lblIinSenGainPI.Name = "lblIinSenGainPI"
    Me.lblIinSenGainPI.Size = New System.Drawing.Size(88, 15)
    Me.lblIinSenGainPI.TabIndex = 12
    Me.lblIinSenGainPI.Text = "Iin Sense Gain"
    '
    'nudIinProtectionThr
    '
    Me.nudIinProtectionThr.DecimalPlaces = 4
    Me.nudIinProtectionThr.Increment = New Decimal(New Integer() {625, 0, 0, 262144})
    Me.nudIinProtectionThr.Location = New System.Drawing.Point(486, 76)
    Me.nudIinProtectionThr.Name = "nudIinProtectionThr"
    Me.nudIinProtectionThr.Size = New System.Drawing.Size(80, 22)
    Me.nudIinProtectionThr.TabIndex = 5
    Me.nudIinProtectionThr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudIinProtectionThr.Value = New Decimal(New Integer() {39375, 0, 0, 262144})
    '
    'lblIinProtectionThrUnit
    '
    Me.lblIinProtectionThrUnit.AutoSize = True
    Me.lblIinProtectionThrUnit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblIinProtectionThrUnit.Location = New System.Drawing.Point(567, 79)
    Me.lblIinProtectionThrUnit.Name = "lblIinProtectionThrUnit"
    Me.lblIinProtectionThrUnit.Size = New System.Drawing.Size(16, 15)
    Me.lblIinProtectionThrUnit.TabIndex = 18
    Me.lblIinProtectionThrUnit.Text = "A"
    '
    'lblIinProtectionThr
    '
    Me.lblIinProtectionThr.AutoSize = True
    Me.lblIinProtectionThr.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblIinProtectionThr.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblIinProtectionThr.Location = New System.Drawing.Point(289, 79)
    Me.lblIinProtectionThr.Name = "lblIinProtectionThr"
    Me.lblIinProtectionThr.Size = New System.Drawing.Size(195, 15)
    Me.lblIinProtectionThr.TabIndex = 17
    Me.lblIinProtectionThr.Text = "Input Current Warning Threshold"
    '
    'lblIinSource
    '
    Me.lblIinSource.AutoSize = True
    Me.lblIinSource.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblIinSource.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblIinSource.Location = New System.Drawing.Point(61, 38)
    Me.lblIinSource.Name = "lblIinSource"
    Me.lblIinSource.Size = New System.Drawing.Size(47, 15)
    Me.lblIinSource.TabIndex = 15
    Me.lblIinSource.Text = "Source"
    '
    'tabVsys
    '
    Me.tabVsys.Controls.Add(Me.PictureBox2)
    Me.tabVsys.Controls.Add(Me.grpVsys)
    Me.tabVsys.Location = New System.Drawing.Point(4, 23)
    Me.tabVsys.Name = "tabVsys"
    Me.tabVsys.Padding = New System.Windows.Forms.Padding(3)
    Me.tabVsys.Size = New System.Drawing.Size(622, 414)
    Me.tabVsys.TabIndex = 3
    Me.tabVsys.Text = "Vsys Sense"
    Me.tabVsys.UseVisualStyleBackColor = True
    '
    'PictureBox2
    '
    Me.PictureBox2.Image = My.Resources.Resources.VsysSense
    Me.PictureBox2.Location = New System.Drawing.Point(342, 103)
    Me.PictureBox2.Name = "PictureBox2"
    Me.PictureBox2.Size = New System.Drawing.Size(231, 211)
    Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
    Me.PictureBox2.TabIndex = 23
    Me.PictureBox2.TabStop = False
    '
    'grpVsys
    '
    Me.grpVsys.Controls.Add(Me.Label9)
    Me.grpVsys.Controls.Add(Me.txtVsysSenseMax)
    Me.grpVsys.Controls.Add(Me.Label10)
    Me.grpVsys.Controls.Add(Me.nudVsysSenseR2)
    Me.grpVsys.Controls.Add(Me.nudVsysSenseR1)
    Me.grpVsys.Controls.Add(Me.nudVsysSenseGain)
    Me.grpVsys.Controls.Add(Me.Label11)
    Me.grpVsys.Controls.Add(Me.txtVsysC1)
    Me.grpVsys.Controls.Add(Me.Label12)
    Me.grpVsys.Controls.Add(Me.Label13)
    Me.grpVsys.Controls.Add(Me.Label14)
    Me.grpVsys.Controls.Add(Me.Label15)
    Me.grpVsys.Controls.Add(Me.Label16)
    Me.grpVsys.Controls.Add(Me.Label17)
    Me.grpVsys.ForeColor = System.Drawing.Color.Blue
    Me.grpVsys.Location = New System.Drawing.Point(25, 101)
    Me.grpVsys.Name = "grpVsys"
    Me.grpVsys.Size = New System.Drawing.Size(285, 211)
    Me.grpVsys.TabIndex = 22
    Me.grpVsys.TabStop = False
    Me.grpVsys.Text = "Vsys Sense Network"
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
    Me.ErrorProvider1.SetIconAlignment(Me.Label9, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
    Me.Label9.Location = New System.Drawing.Point(22, 151)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(121, 15)
    Me.Label9.TabIndex = 24
    Me.Label9.Text = "Max Sense Voltage"
    '
    'txtVsysSenseMax
    '
    Me.txtVsysSenseMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtVsysSenseMax.Enabled = False
    Me.txtVsysSenseMax.Location = New System.Drawing.Point(144, 147)
    Me.txtVsysSenseMax.Name = "txtVsysSenseMax"
    Me.txtVsysSenseMax.Size = New System.Drawing.Size(101, 22)
    Me.txtVsysSenseMax.TabIndex = 23
    Me.txtVsysSenseMax.TabStop = False
    Me.txtVsysSenseMax.Text = "10"
    Me.txtVsysSenseMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label10.Location = New System.Drawing.Point(247, 151)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(16, 15)
    Me.Label10.TabIndex = 22
    Me.Label10.Text = "V"
    '
    'nudVsysSenseR2
    '
    Me.nudVsysSenseR2.DecimalPlaces = 3
    Me.nudVsysSenseR2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
    Me.nudVsysSenseR2.Location = New System.Drawing.Point(144, 91)
    Me.nudVsysSenseR2.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
    Me.nudVsysSenseR2.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
    Me.nudVsysSenseR2.Name = "nudVsysSenseR2"
    Me.nudVsysSenseR2.Size = New System.Drawing.Size(101, 22)
    Me.nudVsysSenseR2.TabIndex = 2
    Me.nudVsysSenseR2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudVsysSenseR2.Value = New Decimal(New Integer() {1, 0, 0, 0})
    '
    'nudVsysSenseR1
    '
    Me.nudVsysSenseR1.DecimalPlaces = 3
    Me.nudVsysSenseR1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
    Me.nudVsysSenseR1.Location = New System.Drawing.Point(144, 64)
    Me.nudVsysSenseR1.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
    Me.nudVsysSenseR1.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
    Me.nudVsysSenseR1.Name = "nudVsysSenseR1"
    Me.nudVsysSenseR1.Size = New System.Drawing.Size(101, 22)
    Me.nudVsysSenseR1.TabIndex = 1
    Me.nudVsysSenseR1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudVsysSenseR1.Value = New Decimal(New Integer() {14, 0, 0, 0})
    '
    'nudVsysSenseGain
    '
    Me.nudVsysSenseGain.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
    Me.nudVsysSenseGain.Location = New System.Drawing.Point(144, 34)
    Me.nudVsysSenseGain.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
    Me.nudVsysSenseGain.Name = "nudVsysSenseGain"
    Me.nudVsysSenseGain.Size = New System.Drawing.Size(101, 22)
    Me.nudVsysSenseGain.TabIndex = 0
    Me.nudVsysSenseGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudVsysSenseGain.Value = New Decimal(New Integer() {576, 0, 0, 0})
    '
    'Label11
    '
    Me.Label11.AutoSize = True
    Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label11.Location = New System.Drawing.Point(247, 123)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(21, 15)
    Me.Label11.TabIndex = 14
    Me.Label11.Text = "nF"
    '
    'txtVsysC1
    '
    Me.txtVsysC1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtVsysC1.Enabled = False
    Me.txtVsysC1.Location = New System.Drawing.Point(144, 119)
    Me.txtVsysC1.Name = "txtVsysC1"
    Me.txtVsysC1.ReadOnly = True
    Me.txtVsysC1.Size = New System.Drawing.Size(101, 22)
    Me.txtVsysC1.TabIndex = 7
    Me.txtVsysC1.TabStop = False
    Me.txtVsysC1.Text = "10"
    Me.txtVsysC1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label12
    '
    Me.Label12.AutoSize = True
    Me.Label12.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label12.ForeColor = System.Drawing.Color.Blue
    Me.Label12.Location = New System.Drawing.Point(118, 123)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(24, 13)
    Me.Label12.TabIndex = 12
    Me.Label12.Text = "C1"
    '
    'Label13
    '
    Me.Label13.AutoSize = True
    Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.Location = New System.Drawing.Point(247, 94)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(24, 15)
    Me.Label13.TabIndex = 11
    Me.Label13.Text = "KΩ"
    '
    'Label14
    '
    Me.Label14.AutoSize = True
    Me.Label14.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label14.ForeColor = System.Drawing.Color.Blue
    Me.Label14.Location = New System.Drawing.Point(118, 96)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(24, 13)
    Me.Label14.TabIndex = 9
    Me.Label14.Text = "R2"
    '
    'Label15
    '
    Me.Label15.AutoSize = True
    Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label15.Location = New System.Drawing.Point(247, 67)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(24, 15)
    Me.Label15.TabIndex = 8
    Me.Label15.Text = "KΩ"
    '
    'Label16
    '
    Me.Label16.AutoSize = True
    Me.Label16.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label16.ForeColor = System.Drawing.Color.Blue
    Me.Label16.Location = New System.Drawing.Point(118, 68)
    Me.Label16.Name = "Label16"
    Me.Label16.Size = New System.Drawing.Size(24, 13)
    Me.Label16.TabIndex = 4
    Me.Label16.Text = "R1"
    '
    'Label17
    '
    Me.Label17.AutoSize = True
    Me.Label17.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label17.Location = New System.Drawing.Point(37, 37)
    Me.Label17.Name = "Label17"
    Me.Label17.Size = New System.Drawing.Size(103, 15)
    Me.Label17.TabIndex = 2
    Me.Label17.Text = "Vsys Sense Gain"
    '
    'btnInputSenseDesignTool
    '
    Me.btnInputSenseDesignTool.Location = New System.Drawing.Point(394, 14)
    Me.btnInputSenseDesignTool.Name = "btnInputSenseDesignTool"
    Me.btnInputSenseDesignTool.Size = New System.Drawing.Size(183, 29)
    Me.btnInputSenseDesignTool.TabIndex = 4
    Me.btnInputSenseDesignTool.Text = "Vin/Iin Sense Design Tool"
    Me.btnInputSenseDesignTool.UseVisualStyleBackColor = True
    '
    'btnWrite
    '
    Me.btnWrite.Location = New System.Drawing.Point(44, 502)
    Me.btnWrite.Name = "btnWrite"
    Me.btnWrite.Size = New System.Drawing.Size(120, 27)
    Me.btnWrite.TabIndex = 0
    Me.btnWrite.Text = "Write to device"
    Me.btnWrite.UseVisualStyleBackColor = True
    '
    'btnClose
    '
    Me.btnClose.Location = New System.Drawing.Point(396, 502)
    Me.btnClose.Name = "btnClose"
    Me.btnClose.Size = New System.Drawing.Size(75, 27)
    Me.btnClose.TabIndex = 1
    Me.btnClose.Text = "Close"
    Me.btnClose.UseVisualStyleBackColor = True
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
    Me.btnRefresh.Location = New System.Drawing.Point(192, 502)
    Me.btnRefresh.Name = "btnRefresh"
    Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
    Me.btnRefresh.TabIndex = 61
    Me.btnRefresh.Text = "Read from device"
    Me.btnRefresh.UseVisualStyleBackColor = True
    '
    'chkCommonFootprint
    '
    Me.chkCommonFootprint.AutoSize = True
    Me.chkCommonFootprint.Checked = True
    Me.chkCommonFootprint.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkCommonFootprint.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkCommonFootprint.Location = New System.Drawing.Point(133, 20)
    Me.chkCommonFootprint.Name = "chkCommonFootprint"
    Me.chkCommonFootprint.Size = New System.Drawing.Size(138, 19)
    Me.chkCommonFootprint.TabIndex = 67
    Me.chkCommonFootprint.Text = "Common Footprint"
    Me.chkCommonFootprint.UseVisualStyleBackColor = True
    '
    'btnHelp
    '
    Me.btnHelp.BackColor = System.Drawing.Color.Transparent
    Me.btnHelp.BackgroundImage = My.Resources.Resources.HelpFileIcon
    Me.btnHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.btnHelp.FlatAppearance.BorderSize = 0
    Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btnHelp.Location = New System.Drawing.Point(518, 498)
    Me.btnHelp.Name = "btnHelp"
    Me.btnHelp.Size = New System.Drawing.Size(39, 34)
    Me.btnHelp.TabIndex = 897
    Me.btnHelp.UseVisualStyleBackColor = False
    '
    'SequoiaInputSettings
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
    Me.ClientSize = New System.Drawing.Size(640, 541)
    Me.Controls.Add(Me.btnHelp)
    Me.Controls.Add(Me.chkCommonFootprint)
    Me.Controls.Add(Me.btnRefresh)
    Me.Controls.Add(Me.btnInputSenseDesignTool)
    Me.Controls.Add(Me.btnClose)
    Me.Controls.Add(Me.btnWrite)
    Me.Controls.Add(Me.tbcTopLevel)
    Me.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.Name = "SequoiaInputSettings"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Vin/Vaux/Iin/Pin Sense"
    Me.tbcTopLevel.ResumeLayout(False)
    Me.tabVinSense.ResumeLayout(False)
    Me.tabVinSense.PerformLayout()
    Me.PanelcboVinSource.ResumeLayout(False)
    Me.PanelcboVinSenseType.ResumeLayout(False)
    CType(Me.nudVinFixed, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.picVinSenseType, System.ComponentModel.ISupportInitialize).EndInit()
    Me.grpVinSettings.ResumeLayout(False)
    Me.grpVinSettings.PerformLayout()
    Me.PanelcboVinOVPResponse.ResumeLayout(False)
    CType(Me.nudVinUVP, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudVinOn, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudVinOVP, System.ComponentModel.ISupportInitialize).EndInit()
    Me.grpVinSenseNetwork.ResumeLayout(False)
    Me.grpVinSenseNetwork.PerformLayout()
    CType(Me.nudVinFullscale, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudVinSenseR2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudVinSenseR1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudVinSenseGain, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudVinReadingOffset, System.ComponentModel.ISupportInitialize).EndInit()
    Me.tabVauxSense.ResumeLayout(False)
    Me.tabVauxSense.PerformLayout()
    Me.PanelcboVauxSource.ResumeLayout(False)
    Me.PanelcboVauxEnabledFor.ResumeLayout(False)
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.grpVauxSettings.ResumeLayout(False)
    Me.grpVauxSettings.PerformLayout()
    Me.PanelcboVauxUVPResponse.ResumeLayout(False)
    CType(Me.nudVauxUVP, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudVauxOn, System.ComponentModel.ISupportInitialize).EndInit()
    Me.grpVauxSenseNetwork.ResumeLayout(False)
    Me.grpVauxSenseNetwork.PerformLayout()
    CType(Me.nudVauxSenseR2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudVauxSenseR1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudVauxSenseGain, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudVauxReadingOffset, System.ComponentModel.ISupportInitialize).EndInit()
    Me.tabIinSenseInputPower.ResumeLayout(False)
    Me.tabIinSenseInputPower.PerformLayout()
    Me.PanelcboPinProtectionResponse.ResumeLayout(False)
    Me.PanelcboIinSource.ResumeLayout(False)
    Me.grpPwrin.ResumeLayout(False)
    Me.grpPwrin.PerformLayout()
    CType(Me.nudPinSenseGain, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnlIinOffset.ResumeLayout(False)
    Me.pnlIinOffset.PerformLayout()
    CType(Me.nudIinOffset, System.ComponentModel.ISupportInitialize).EndInit()
    Me.grpIinEstimate.ResumeLayout(False)
    Me.grpIinEstimate.PerformLayout()
    CType(Me.nudIinEstimateOffset, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudIinEstimateGain, System.ComponentModel.ISupportInitialize).EndInit()
    Me.grpIinCurrentSense.ResumeLayout(False)
    Me.grpIinCurrentSense.PerformLayout()
    CType(Me.nudIinSenseGain, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudPinProtectionThr, System.ComponentModel.ISupportInitialize).EndInit()
    Me.grpIinPiMeasurement.ResumeLayout(False)
    Me.grpIinPiMeasurement.PerformLayout()
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    Me.Panel1.ResumeLayout(False)
    Me.PanelcboPiCalibration.ResumeLayout(False)
    CType(Me.nudPiVinOffset, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudPiVinSenseGain, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudPiIinSenseGain, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudIinProtectionThr, System.ComponentModel.ISupportInitialize).EndInit()
    Me.tabVsys.ResumeLayout(False)
    CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.grpVsys.ResumeLayout(False)
    Me.grpVsys.PerformLayout()
    CType(Me.nudVsysSenseR2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudVsysSenseR1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudVsysSenseGain, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
End Class
