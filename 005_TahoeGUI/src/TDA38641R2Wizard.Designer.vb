Partial Class TDA38641R2Wizard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TDA38641R2Wizard))
        Me.sptDesignWizard = New System.Windows.Forms.SplitContainer()
        Me.tabDesignWizard = New System.Windows.Forms.TabControl()
        Me.tabBasicSettings = New System.Windows.Forms.TabPage()
        Me.cboIccMax = New System.Windows.Forms.ComboBox()
        Me.cboAllCallAddr = New System.Windows.Forms.ComboBox()
        Me.nudVoutOVFaultLimit = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.pnlVRMode = New System.Windows.Forms.Panel()
        Me.radVR14 = New System.Windows.Forms.RadioButton()
        Me.radVR13 = New System.Windows.Forms.RadioButton()
        Me.cboZeroSettings = New System.Windows.Forms.ComboBox()
        Me.pnlFCCM = New System.Windows.Forms.Panel()
        Me.radDEM = New System.Windows.Forms.RadioButton()
        Me.radFCCM = New System.Windows.Forms.RadioButton()
        Me.cboFOVP = New System.Windows.Forms.ComboBox()
        Me.cboROVP = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblROVP = New System.Windows.Forms.Label()
        Me.lblFixedOVPThreshold = New System.Windows.Forms.Label()
        Me.lblrelativeOVPThreshold = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboAOCP = New System.Windows.Forms.ComboBox()
        Me.txtRailName = New System.Windows.Forms.TextBox()
        Me.txtDeviceName = New System.Windows.Forms.TextBox()
        Me.lblLoopName = New System.Windows.Forms.Label()
        Me.lblDeviceName = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.nudSvidAddress = New System.Windows.Forms.NumericUpDown()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.picInfo = New System.Windows.Forms.PictureBox()
        Me.cboFsw = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudVin = New System.Windows.Forms.NumericUpDown()
        Me.nudIccMax = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblLoop1Fsw = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboVboot = New System.Windows.Forms.ComboBox()
        Me.tabExtendedSettings = New System.Windows.Forms.TabPage()
        Me.tabExtSettings = New System.Windows.Forms.TabControl()
        Me.tabSystem = New System.Windows.Forms.TabPage()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cboExtFsw = New System.Windows.Forms.ComboBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.cboExtENPinBehavior = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cboExtOperation = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cboExtStartupCondition = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.nudExtTonRise = New System.Windows.Forms.NumericUpDown()
        Me.tabVout = New System.Windows.Forms.TabPage()
        Me.cboExtVboot = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.nudExtTransitionRate = New System.Windows.Forms.NumericUpDown()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.nudExtMarginLow = New System.Windows.Forms.NumericUpDown()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.nudExtMarginHigh = New System.Windows.Forms.NumericUpDown()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.nudExtVoutMax = New System.Windows.Forms.NumericUpDown()
        Me.tabProtection = New System.Windows.Forms.TabPage()
        Me.cboExtOCFaultResponseDelay = New System.Windows.Forms.ComboBox()
        Me.cboExtOCFaultResponseRetry = New System.Windows.Forms.ComboBox()
        Me.cboExtUVFaultResponseDelay = New System.Windows.Forms.ComboBox()
        Me.cboExtUVFaultResponseRetry = New System.Windows.Forms.ComboBox()
        Me.cboExtOVFaultResponseDelay = New System.Windows.Forms.ComboBox()
        Me.cboExtOVFaultResponseRetry = New System.Windows.Forms.ComboBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.cboExtOCFaultResponse = New System.Windows.Forms.ComboBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.cboExtUVFaultResponse = New System.Windows.Forms.ComboBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.cboExtOVFaultResponse = New System.Windows.Forms.ComboBox()
        Me.nudExtOTFaultLimit = New System.Windows.Forms.NumericUpDown()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.cboExtAOCP = New System.Windows.Forms.ComboBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.nudExtOTWarnLimit = New System.Windows.Forms.NumericUpDown()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboExtDOCP = New System.Windows.Forms.ComboBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.cboExtOTFaultResponse = New System.Windows.Forms.ComboBox()
        Me.nudExtDOCP = New System.Windows.Forms.NumericUpDown()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboExtAllCallAddr = New System.Windows.Forms.ComboBox()
        Me.lblAlertDelay = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.nudExtTempMax = New System.Windows.Forms.NumericUpDown()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.nudExtAlertDelay = New System.Windows.Forms.NumericUpDown()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.nudExtSvidAddress = New System.Windows.Forms.NumericUpDown()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.nudExtPinMax = New System.Windows.Forms.NumericUpDown()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.nudExtIccMax = New System.Windows.Forms.NumericUpDown()
        Me.cboExtSlewRateSlow = New System.Windows.Forms.ComboBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.cboExtSlewRateFast = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.radExtVR14 = New System.Windows.Forms.RadioButton()
        Me.radExtVR13 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.radExt10mV = New System.Windows.Forms.RadioButton()
        Me.radExt5mV = New System.Windows.Forms.RadioButton()
        Me.tabSummary = New System.Windows.Forms.TabPage()
        Me.lvwSummary2 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvwSummary1 = New System.Windows.Forms.ListView()
        Me.Item = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Settings = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnSaveDeviceFile = New System.Windows.Forms.Button()
        Me.btnSettingOptions = New System.Windows.Forms.Button()
        Me.btnCancelAndExit = New System.Windows.Forms.Button()
        Me.btnWriteToDevice = New System.Windows.Forms.Button()
        Me.pnlInstructions = New System.Windows.Forms.Panel()
        Me.lblInstructions = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.sptDesignWizard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sptDesignWizard.Panel1.SuspendLayout()
        Me.sptDesignWizard.Panel2.SuspendLayout()
        Me.sptDesignWizard.SuspendLayout()
        Me.tabDesignWizard.SuspendLayout()
        Me.tabBasicSettings.SuspendLayout()
        CType(Me.nudVoutOVFaultLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlVRMode.SuspendLayout()
        Me.pnlFCCM.SuspendLayout()
        CType(Me.nudSvidAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIccMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabExtendedSettings.SuspendLayout()
        Me.tabExtSettings.SuspendLayout()
        Me.tabSystem.SuspendLayout()
        CType(Me.nudExtTonRise, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabVout.SuspendLayout()
        CType(Me.nudExtTransitionRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudExtMarginLow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudExtMarginHigh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudExtVoutMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabProtection.SuspendLayout()
        CType(Me.nudExtOTFaultLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudExtOTWarnLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudExtDOCP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.nudExtTempMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudExtAlertDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudExtSvidAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudExtPinMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudExtIccMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tabSummary.SuspendLayout()
        Me.pnlInstructions.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'sptDesignWizard
        '
        Me.sptDesignWizard.Dock = System.Windows.Forms.DockStyle.Left
        Me.sptDesignWizard.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.sptDesignWizard.Location = New System.Drawing.Point(0, 0)
        Me.sptDesignWizard.Name = "sptDesignWizard"
        Me.sptDesignWizard.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'sptDesignWizard.Panel1
        '
        Me.sptDesignWizard.Panel1.Controls.Add(Me.tabDesignWizard)
        '
        'sptDesignWizard.Panel2
        '
        Me.sptDesignWizard.Panel2.Controls.Add(Me.btnSaveDeviceFile)
        Me.sptDesignWizard.Panel2.Controls.Add(Me.btnSettingOptions)
        Me.sptDesignWizard.Panel2.Controls.Add(Me.btnCancelAndExit)
        Me.sptDesignWizard.Panel2.Controls.Add(Me.btnWriteToDevice)
        Me.sptDesignWizard.Size = New System.Drawing.Size(510, 416)
        Me.sptDesignWizard.SplitterDistance = 367
        Me.sptDesignWizard.TabIndex = 359
        '
        'tabDesignWizard
        '
        Me.tabDesignWizard.Controls.Add(Me.tabBasicSettings)
        Me.tabDesignWizard.Controls.Add(Me.tabExtendedSettings)
        Me.tabDesignWizard.Controls.Add(Me.tabSummary)
        Me.tabDesignWizard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabDesignWizard.Location = New System.Drawing.Point(-1, -1)
        Me.tabDesignWizard.Name = "tabDesignWizard"
        Me.tabDesignWizard.SelectedIndex = 0
        Me.tabDesignWizard.Size = New System.Drawing.Size(513, 369)
        Me.tabDesignWizard.TabIndex = 5
        '
        'tabBasicSettings
        '
        Me.tabBasicSettings.BackColor = System.Drawing.Color.Azure
        Me.tabBasicSettings.Controls.Add(Me.cboIccMax)
        Me.tabBasicSettings.Controls.Add(Me.cboAllCallAddr)
        Me.tabBasicSettings.Controls.Add(Me.nudVoutOVFaultLimit)
        Me.tabBasicSettings.Controls.Add(Me.Label10)
        Me.tabBasicSettings.Controls.Add(Me.pnlVRMode)
        Me.tabBasicSettings.Controls.Add(Me.cboZeroSettings)
        Me.tabBasicSettings.Controls.Add(Me.pnlFCCM)
        Me.tabBasicSettings.Controls.Add(Me.cboFOVP)
        Me.tabBasicSettings.Controls.Add(Me.cboROVP)
        Me.tabBasicSettings.Controls.Add(Me.Label12)
        Me.tabBasicSettings.Controls.Add(Me.lblROVP)
        Me.tabBasicSettings.Controls.Add(Me.lblFixedOVPThreshold)
        Me.tabBasicSettings.Controls.Add(Me.lblrelativeOVPThreshold)
        Me.tabBasicSettings.Controls.Add(Me.Label11)
        Me.tabBasicSettings.Controls.Add(Me.Label7)
        Me.tabBasicSettings.Controls.Add(Me.Label15)
        Me.tabBasicSettings.Controls.Add(Me.Label14)
        Me.tabBasicSettings.Controls.Add(Me.cboAOCP)
        Me.tabBasicSettings.Controls.Add(Me.txtRailName)
        Me.tabBasicSettings.Controls.Add(Me.txtDeviceName)
        Me.tabBasicSettings.Controls.Add(Me.lblLoopName)
        Me.tabBasicSettings.Controls.Add(Me.lblDeviceName)
        Me.tabBasicSettings.Controls.Add(Me.Label44)
        Me.tabBasicSettings.Controls.Add(Me.Label45)
        Me.tabBasicSettings.Controls.Add(Me.nudSvidAddress)
        Me.tabBasicSettings.Controls.Add(Me.Label47)
        Me.tabBasicSettings.Controls.Add(Me.picInfo)
        Me.tabBasicSettings.Controls.Add(Me.cboFsw)
        Me.tabBasicSettings.Controls.Add(Me.Label6)
        Me.tabBasicSettings.Controls.Add(Me.Label5)
        Me.tabBasicSettings.Controls.Add(Me.nudVin)
        Me.tabBasicSettings.Controls.Add(Me.nudIccMax)
        Me.tabBasicSettings.Controls.Add(Me.Label3)
        Me.tabBasicSettings.Controls.Add(Me.lblLoop1Fsw)
        Me.tabBasicSettings.Controls.Add(Me.Label9)
        Me.tabBasicSettings.Controls.Add(Me.Label8)
        Me.tabBasicSettings.Controls.Add(Me.cboVboot)
        Me.tabBasicSettings.Location = New System.Drawing.Point(4, 24)
        Me.tabBasicSettings.Name = "tabBasicSettings"
        Me.tabBasicSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.tabBasicSettings.Size = New System.Drawing.Size(505, 341)
        Me.tabBasicSettings.TabIndex = 0
        Me.tabBasicSettings.Text = "Basic Settings"
        '
        'cboIccMax
        '
        Me.cboIccMax.Enabled = False
        Me.cboIccMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboIccMax.FormattingEnabled = True
        Me.cboIccMax.Items.AddRange(New Object() {"10", "15", "20", "25", "30", "40", "50"})
        Me.cboIccMax.Location = New System.Drawing.Point(116, 140)
        Me.cboIccMax.Name = "cboIccMax"
        Me.cboIccMax.Size = New System.Drawing.Size(65, 23)
        Me.cboIccMax.TabIndex = 1194
        Me.cboIccMax.Text = "15"
        '
        'cboAllCallAddr
        '
        Me.cboAllCallAddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAllCallAddr.FormattingEnabled = True
        Me.cboAllCallAddr.Items.AddRange(New Object() {"No AllCall Addr", "0xF", "0xE", "0xE & 0xF"})
        Me.cboAllCallAddr.Location = New System.Drawing.Point(116, 255)
        Me.cboAllCallAddr.Name = "cboAllCallAddr"
        Me.cboAllCallAddr.Size = New System.Drawing.Size(102, 23)
        Me.cboAllCallAddr.TabIndex = 1193
        Me.cboAllCallAddr.Text = "No AllCall Addr"
        '
        'nudVoutOVFaultLimit
        '
        Me.nudVoutOVFaultLimit.DecimalPlaces = 3
        Me.nudVoutOVFaultLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudVoutOVFaultLimit.Location = New System.Drawing.Point(376, 169)
        Me.nudVoutOVFaultLimit.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudVoutOVFaultLimit.Name = "nudVoutOVFaultLimit"
        Me.nudVoutOVFaultLimit.Size = New System.Drawing.Size(65, 22)
        Me.nudVoutOVFaultLimit.TabIndex = 1191
        Me.nudVoutOVFaultLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudVoutOVFaultLimit.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(114, 230)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(23, 15)
        Me.Label10.TabIndex = 1188
        Me.Label10.Text = "0 x"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlVRMode
        '
        Me.pnlVRMode.Controls.Add(Me.radVR14)
        Me.pnlVRMode.Controls.Add(Me.radVR13)
        Me.pnlVRMode.Location = New System.Drawing.Point(269, 110)
        Me.pnlVRMode.Name = "pnlVRMode"
        Me.pnlVRMode.Size = New System.Drawing.Size(211, 25)
        Me.pnlVRMode.TabIndex = 1158
        '
        'radVR14
        '
        Me.radVR14.AutoSize = True
        Me.radVR14.Checked = True
        Me.radVR14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radVR14.Location = New System.Drawing.Point(105, 3)
        Me.radVR14.Name = "radVR14"
        Me.radVR14.Size = New System.Drawing.Size(55, 19)
        Me.radVR14.TabIndex = 1032
        Me.radVR14.TabStop = True
        Me.radVR14.Text = "VR14"
        Me.radVR14.UseVisualStyleBackColor = True
        '
        'radVR13
        '
        Me.radVR13.AutoSize = True
        Me.radVR13.Checked = True
        Me.radVR13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radVR13.Location = New System.Drawing.Point(6, 3)
        Me.radVR13.Name = "radVR13"
        Me.radVR13.Size = New System.Drawing.Size(55, 19)
        Me.radVR13.TabIndex = 1031
        Me.radVR13.TabStop = True
        Me.radVR13.Text = "VR13"
        Me.radVR13.UseVisualStyleBackColor = True
        '
        'cboZeroSettings
        '
        Me.cboZeroSettings.Enabled = False
        Me.cboZeroSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboZeroSettings.FormattingEnabled = True
        Me.cboZeroSettings.Items.AddRange(New Object() {"0", "1", "2", "3", "4"})
        Me.cboZeroSettings.Location = New System.Drawing.Point(116, 197)
        Me.cboZeroSettings.Name = "cboZeroSettings"
        Me.cboZeroSettings.Size = New System.Drawing.Size(65, 23)
        Me.cboZeroSettings.TabIndex = 1187
        Me.cboZeroSettings.Text = "0"
        '
        'pnlFCCM
        '
        Me.pnlFCCM.Controls.Add(Me.radDEM)
        Me.pnlFCCM.Controls.Add(Me.radFCCM)
        Me.pnlFCCM.Enabled = False
        Me.pnlFCCM.Location = New System.Drawing.Point(270, 253)
        Me.pnlFCCM.Name = "pnlFCCM"
        Me.pnlFCCM.Size = New System.Drawing.Size(172, 25)
        Me.pnlFCCM.TabIndex = 1157
        '
        'radDEM
        '
        Me.radDEM.AutoSize = True
        Me.radDEM.Checked = True
        Me.radDEM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radDEM.Location = New System.Drawing.Point(105, 3)
        Me.radDEM.Name = "radDEM"
        Me.radDEM.Size = New System.Drawing.Size(53, 19)
        Me.radDEM.TabIndex = 1032
        Me.radDEM.TabStop = True
        Me.radDEM.Text = "DEM"
        Me.radDEM.UseVisualStyleBackColor = True
        '
        'radFCCM
        '
        Me.radFCCM.AutoSize = True
        Me.radFCCM.Checked = True
        Me.radFCCM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radFCCM.Location = New System.Drawing.Point(6, 3)
        Me.radFCCM.Name = "radFCCM"
        Me.radFCCM.Size = New System.Drawing.Size(59, 19)
        Me.radFCCM.TabIndex = 1031
        Me.radFCCM.TabStop = True
        Me.radFCCM.Text = "FCCM"
        Me.radFCCM.UseVisualStyleBackColor = True
        '
        'cboFOVP
        '
        Me.cboFOVP.Enabled = False
        Me.cboFOVP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFOVP.FormattingEnabled = True
        Me.cboFOVP.Items.AddRange(New Object() {"0.8", "1.0", "1.2", "1.35", "1.5", "1.8", "2.2", "2.85"})
        Me.cboFOVP.Location = New System.Drawing.Point(377, 198)
        Me.cboFOVP.Name = "cboFOVP"
        Me.cboFOVP.Size = New System.Drawing.Size(65, 23)
        Me.cboFOVP.TabIndex = 1186
        Me.cboFOVP.Text = "1.35"
        '
        'cboROVP
        '
        Me.cboROVP.Enabled = False
        Me.cboROVP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboROVP.FormattingEnabled = True
        Me.cboROVP.Items.AddRange(New Object() {"50", "100", "150", "200", "250", "300", "350", "400"})
        Me.cboROVP.Location = New System.Drawing.Point(376, 169)
        Me.cboROVP.Name = "cboROVP"
        Me.cboROVP.Size = New System.Drawing.Size(65, 23)
        Me.cboROVP.TabIndex = 1185
        Me.cboROVP.Text = "50"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(457, 200)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(14, 15)
        Me.Label12.TabIndex = 1184
        Me.Label12.Text = "V"
        '
        'lblROVP
        '
        Me.lblROVP.AutoSize = True
        Me.lblROVP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblROVP.Location = New System.Drawing.Point(455, 172)
        Me.lblROVP.Name = "lblROVP"
        Me.lblROVP.Size = New System.Drawing.Size(25, 15)
        Me.lblROVP.TabIndex = 1182
        Me.lblROVP.Text = "mV"
        '
        'lblFixedOVPThreshold
        '
        Me.lblFixedOVPThreshold.AutoSize = True
        Me.lblFixedOVPThreshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFixedOVPThreshold.Location = New System.Drawing.Point(249, 201)
        Me.lblFixedOVPThreshold.Name = "lblFixedOVPThreshold"
        Me.lblFixedOVPThreshold.Size = New System.Drawing.Size(122, 15)
        Me.lblFixedOVPThreshold.TabIndex = 1180
        Me.lblFixedOVPThreshold.Text = "Fixed OVP Threshold"
        '
        'lblrelativeOVPThreshold
        '
        Me.lblrelativeOVPThreshold.AutoSize = True
        Me.lblrelativeOVPThreshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrelativeOVPThreshold.Location = New System.Drawing.Point(234, 172)
        Me.lblrelativeOVPThreshold.Name = "lblrelativeOVPThreshold"
        Me.lblrelativeOVPThreshold.Size = New System.Drawing.Size(136, 15)
        Me.lblrelativeOVPThreshold.TabIndex = 1179
        Me.lblrelativeOVPThreshold.Text = "Relative OVP Threshold"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(38, 200)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(73, 15)
        Me.Label11.TabIndex = 1168
        Me.Label11.Text = "Zero Setting"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(456, 143)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(14, 15)
        Me.Label7.TabIndex = 1164
        Me.Label7.Text = "V"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(193, 171)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(14, 15)
        Me.Label15.TabIndex = 1162
        Me.Label15.Text = "A"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(41, 171)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(69, 15)
        Me.Label14.TabIndex = 1160
        Me.Label14.Text = "AOCP Limit"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboAOCP
        '
        Me.cboAOCP.Enabled = False
        Me.cboAOCP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAOCP.FormattingEnabled = True
        Me.cboAOCP.Items.AddRange(New Object() {"10", "15", "20", "25", "30", "40", "50"})
        Me.cboAOCP.Location = New System.Drawing.Point(116, 169)
        Me.cboAOCP.Name = "cboAOCP"
        Me.cboAOCP.Size = New System.Drawing.Size(65, 23)
        Me.cboAOCP.TabIndex = 1163
        Me.cboAOCP.Text = "15"
        '
        'txtRailName
        '
        Me.txtRailName.Location = New System.Drawing.Point(117, 80)
        Me.txtRailName.Name = "txtRailName"
        Me.txtRailName.Size = New System.Drawing.Size(101, 21)
        Me.txtRailName.TabIndex = 1126
        '
        'txtDeviceName
        '
        Me.txtDeviceName.Location = New System.Drawing.Point(117, 54)
        Me.txtDeviceName.Name = "txtDeviceName"
        Me.txtDeviceName.Size = New System.Drawing.Size(101, 21)
        Me.txtDeviceName.TabIndex = 1125
        Me.txtDeviceName.Text = "TDA38641"
        '
        'lblLoopName
        '
        Me.lblLoopName.AutoSize = True
        Me.lblLoopName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopName.Location = New System.Drawing.Point(45, 81)
        Me.lblLoopName.Name = "lblLoopName"
        Me.lblLoopName.Size = New System.Drawing.Size(66, 15)
        Me.lblLoopName.TabIndex = 1124
        Me.lblLoopName.Text = "Rail Name"
        Me.lblLoopName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDeviceName
        '
        Me.lblDeviceName.AutoSize = True
        Me.lblDeviceName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeviceName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDeviceName.Location = New System.Drawing.Point(30, 55)
        Me.lblDeviceName.Name = "lblDeviceName"
        Me.lblDeviceName.Size = New System.Drawing.Size(81, 15)
        Me.lblDeviceName.TabIndex = 1123
        Me.lblDeviceName.Text = "Device Name"
        Me.lblDeviceName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(23, 258)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(91, 15)
        Me.Label44.TabIndex = 1119
        Me.Label44.Text = "All Call Address"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(30, 230)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(81, 15)
        Me.Label45.TabIndex = 1118
        Me.Label45.Text = "SVID Address"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudSvidAddress
        '
        Me.nudSvidAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudSvidAddress.Hexadecimal = True
        Me.nudSvidAddress.Location = New System.Drawing.Point(138, 228)
        Me.nudSvidAddress.Maximum = New Decimal(New Integer() {13, 0, 0, 0})
        Me.nudSvidAddress.Name = "nudSvidAddress"
        Me.nudSvidAddress.Size = New System.Drawing.Size(45, 22)
        Me.nudSvidAddress.TabIndex = 1117
        Me.nudSvidAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudSvidAddress.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(332, 143)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(38, 15)
        Me.Label47.TabIndex = 1115
        Me.Label47.Text = "Vboot"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picInfo
        '
        Me.picInfo.Image = CType(resources.GetObject("picInfo.Image"), System.Drawing.Image)
        Me.picInfo.Location = New System.Drawing.Point(470, 307)
        Me.picInfo.Name = "picInfo"
        Me.picInfo.Size = New System.Drawing.Size(31, 32)
        Me.picInfo.TabIndex = 1112
        Me.picInfo.TabStop = False
        '
        'cboFsw
        '
        Me.cboFsw.Enabled = False
        Me.cboFsw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFsw.FormattingEnabled = True
        Me.cboFsw.Items.AddRange(New Object() {"400", "600", "800", "1000", "1200", "1400", "1800", "2000"})
        Me.cboFsw.Location = New System.Drawing.Point(376, 226)
        Me.cboFsw.Name = "cboFsw"
        Me.cboFsw.Size = New System.Drawing.Size(65, 23)
        Me.cboFsw.TabIndex = 1094
        Me.cboFsw.Text = "1000"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(193, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 15)
        Me.Label6.TabIndex = 1103
        Me.Label6.Text = "A"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(62, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 15)
        Me.Label5.TabIndex = 1102
        Me.Label5.Text = "Icc Max"
        '
        'nudVin
        '
        Me.nudVin.DecimalPlaces = 1
        Me.nudVin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudVin.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudVin.Location = New System.Drawing.Point(116, 113)
        Me.nudVin.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudVin.Name = "nudVin"
        Me.nudVin.Size = New System.Drawing.Size(65, 22)
        Me.nudVin.TabIndex = 1089
        Me.nudVin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudVin.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'nudIccMax
        '
        Me.nudIccMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudIccMax.Location = New System.Drawing.Point(116, 141)
        Me.nudIccMax.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudIccMax.Name = "nudIccMax"
        Me.nudIccMax.Size = New System.Drawing.Size(65, 22)
        Me.nudIccMax.TabIndex = 1091
        Me.nudIccMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudIccMax.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(87, 116)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 15)
        Me.Label3.TabIndex = 1100
        Me.Label3.Text = "Vin"
        '
        'lblLoop1Fsw
        '
        Me.lblLoop1Fsw.AutoSize = True
        Me.lblLoop1Fsw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoop1Fsw.Location = New System.Drawing.Point(455, 228)
        Me.lblLoop1Fsw.Name = "lblLoop1Fsw"
        Me.lblLoop1Fsw.Size = New System.Drawing.Size(30, 15)
        Me.lblLoop1Fsw.TabIndex = 1099
        Me.lblLoop1Fsw.Text = "KHz"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(267, 228)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(103, 15)
        Me.Label9.TabIndex = 1098
        Me.Label9.Text = "Switch Frequency"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(193, 116)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(14, 15)
        Me.Label8.TabIndex = 1095
        Me.Label8.Text = "V"
        '
        'cboVboot
        '
        Me.cboVboot.Enabled = False
        Me.cboVboot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboVboot.FormattingEnabled = True
        Me.cboVboot.Items.AddRange(New Object() {"0.00", "0.75", "0.80", "0.85", "0.90", "0.95", "1.00", "1.05", "1.10", "1.20", "1.25", "1.35", "1.50", "1.60", "1.70", "1.80"})
        Me.cboVboot.Location = New System.Drawing.Point(376, 140)
        Me.cboVboot.Name = "cboVboot"
        Me.cboVboot.Size = New System.Drawing.Size(65, 23)
        Me.cboVboot.TabIndex = 1190
        Me.cboVboot.Text = "0.00"
        '
        'tabExtendedSettings
        '
        Me.tabExtendedSettings.BackColor = System.Drawing.Color.Azure
        Me.tabExtendedSettings.Controls.Add(Me.tabExtSettings)
        Me.tabExtendedSettings.Location = New System.Drawing.Point(4, 24)
        Me.tabExtendedSettings.Name = "tabExtendedSettings"
        Me.tabExtendedSettings.Size = New System.Drawing.Size(505, 341)
        Me.tabExtendedSettings.TabIndex = 1
        Me.tabExtendedSettings.Text = "Extended Settings"
        '
        'tabExtSettings
        '
        Me.tabExtSettings.Controls.Add(Me.tabSystem)
        Me.tabExtSettings.Controls.Add(Me.tabVout)
        Me.tabExtSettings.Controls.Add(Me.tabProtection)
        Me.tabExtSettings.Controls.Add(Me.TabPage4)
        Me.tabExtSettings.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabExtSettings.Location = New System.Drawing.Point(0, 0)
        Me.tabExtSettings.Name = "tabExtSettings"
        Me.tabExtSettings.SelectedIndex = 0
        Me.tabExtSettings.Size = New System.Drawing.Size(505, 320)
        Me.tabExtSettings.TabIndex = 360
        '
        'tabSystem
        '
        Me.tabSystem.BackColor = System.Drawing.Color.Azure
        Me.tabSystem.Controls.Add(Me.Label32)
        Me.tabSystem.Controls.Add(Me.cboExtFsw)
        Me.tabSystem.Controls.Add(Me.Label71)
        Me.tabSystem.Controls.Add(Me.Label72)
        Me.tabSystem.Controls.Add(Me.cboExtENPinBehavior)
        Me.tabSystem.Controls.Add(Me.Label25)
        Me.tabSystem.Controls.Add(Me.cboExtOperation)
        Me.tabSystem.Controls.Add(Me.Label26)
        Me.tabSystem.Controls.Add(Me.cboExtStartupCondition)
        Me.tabSystem.Controls.Add(Me.Label27)
        Me.tabSystem.Controls.Add(Me.Label28)
        Me.tabSystem.Controls.Add(Me.nudExtTonRise)
        Me.tabSystem.Location = New System.Drawing.Point(4, 24)
        Me.tabSystem.Name = "tabSystem"
        Me.tabSystem.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSystem.Size = New System.Drawing.Size(497, 292)
        Me.tabSystem.TabIndex = 0
        Me.tabSystem.Text = "System"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(266, 83)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(24, 15)
        Me.Label32.TabIndex = 1216
        Me.Label32.Text = "ms"
        '
        'cboExtFsw
        '
        Me.cboExtFsw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboExtFsw.FormattingEnabled = True
        Me.cboExtFsw.Items.AddRange(New Object() {"400", "600", "800", "1000", "1200", "1400", "1800", "2000"})
        Me.cboExtFsw.Location = New System.Drawing.Point(187, 106)
        Me.cboExtFsw.Name = "cboExtFsw"
        Me.cboExtFsw.Size = New System.Drawing.Size(65, 23)
        Me.cboExtFsw.TabIndex = 1213
        Me.cboExtFsw.Text = "1000"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(266, 108)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(30, 15)
        Me.Label71.TabIndex = 1215
        Me.Label71.Text = "KHz"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label72.Location = New System.Drawing.Point(78, 108)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(103, 15)
        Me.Label72.TabIndex = 1214
        Me.Label72.Text = "Switch Frequency"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboExtENPinBehavior
        '
        Me.cboExtENPinBehavior.FormattingEnabled = True
        Me.cboExtENPinBehavior.Items.AddRange(New Object() {"Soft Off", "Hard Off"})
        Me.cboExtENPinBehavior.Location = New System.Drawing.Point(185, 161)
        Me.cboExtENPinBehavior.Name = "cboExtENPinBehavior"
        Me.cboExtENPinBehavior.Size = New System.Drawing.Size(233, 23)
        Me.cboExtENPinBehavior.TabIndex = 1100
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(85, 164)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(96, 15)
        Me.Label25.TabIndex = 1104
        Me.Label25.Text = "EN Pin Behavior"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboExtOperation
        '
        Me.cboExtOperation.FormattingEnabled = True
        Me.cboExtOperation.Items.AddRange(New Object() {"Immediate OFF", "Soft Off", "ON", "Margin Low - Ignore Fault", "Margin Low - Act On Fault", "Margin High - Ignore Fault", "Margin High - Act On Fault"})
        Me.cboExtOperation.Location = New System.Drawing.Point(185, 190)
        Me.cboExtOperation.Name = "cboExtOperation"
        Me.cboExtOperation.Size = New System.Drawing.Size(233, 23)
        Me.cboExtOperation.TabIndex = 1101
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(120, 193)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(61, 15)
        Me.Label26.TabIndex = 1103
        Me.Label26.Text = "Operation"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboExtStartupCondition
        '
        Me.cboExtStartupCondition.FormattingEnabled = True
        Me.cboExtStartupCondition.Items.AddRange(New Object() {"Start when Power present", "Respond to Operation on/off only", "Respond to EN pin only", "Respond to Operation on/off AND EN pin"})
        Me.cboExtStartupCondition.Location = New System.Drawing.Point(185, 134)
        Me.cboExtStartupCondition.Name = "cboExtStartupCondition"
        Me.cboExtStartupCondition.Size = New System.Drawing.Size(233, 23)
        Me.cboExtStartupCondition.TabIndex = 1099
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(80, 137)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(101, 15)
        Me.Label27.TabIndex = 1102
        Me.Label27.Text = "Startup Condition"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(125, 83)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(56, 15)
        Me.Label28.TabIndex = 1034
        Me.Label28.Text = "Ton Rise"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudExtTonRise
        '
        Me.nudExtTonRise.DecimalPlaces = 1
        Me.nudExtTonRise.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudExtTonRise.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudExtTonRise.Location = New System.Drawing.Point(187, 80)
        Me.nudExtTonRise.Maximum = New Decimal(New Integer() {1275, 0, 0, 65536})
        Me.nudExtTonRise.Name = "nudExtTonRise"
        Me.nudExtTonRise.Size = New System.Drawing.Size(65, 22)
        Me.nudExtTonRise.TabIndex = 1033
        Me.nudExtTonRise.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tabVout
        '
        Me.tabVout.BackColor = System.Drawing.Color.Azure
        Me.tabVout.Controls.Add(Me.cboExtVboot)
        Me.tabVout.Controls.Add(Me.Label31)
        Me.tabVout.Controls.Add(Me.Label73)
        Me.tabVout.Controls.Add(Me.Label36)
        Me.tabVout.Controls.Add(Me.Label37)
        Me.tabVout.Controls.Add(Me.nudExtTransitionRate)
        Me.tabVout.Controls.Add(Me.Label38)
        Me.tabVout.Controls.Add(Me.Label39)
        Me.tabVout.Controls.Add(Me.nudExtMarginLow)
        Me.tabVout.Controls.Add(Me.Label40)
        Me.tabVout.Controls.Add(Me.Label41)
        Me.tabVout.Controls.Add(Me.nudExtMarginHigh)
        Me.tabVout.Controls.Add(Me.Label42)
        Me.tabVout.Controls.Add(Me.Label43)
        Me.tabVout.Controls.Add(Me.nudExtVoutMax)
        Me.tabVout.Location = New System.Drawing.Point(4, 24)
        Me.tabVout.Name = "tabVout"
        Me.tabVout.Padding = New System.Windows.Forms.Padding(3)
        Me.tabVout.Size = New System.Drawing.Size(497, 292)
        Me.tabVout.TabIndex = 2
        Me.tabVout.Text = "Vout"
        '
        'cboExtVboot
        '
        Me.cboExtVboot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboExtVboot.FormattingEnabled = True
        Me.cboExtVboot.Items.AddRange(New Object() {"0.00", "0.75", "0.80", "0.85", "0.90", "0.95", "1.00", "1.05", "1.10", "1.20", "1.25", "1.35", "1.50", "1.60", "1.70", "1.80"})
        Me.cboExtVboot.Location = New System.Drawing.Point(247, 64)
        Me.cboExtVboot.Name = "cboExtVboot"
        Me.cboExtVboot.Size = New System.Drawing.Size(65, 23)
        Me.cboExtVboot.TabIndex = 1206
        Me.cboExtVboot.Text = "0.00"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(327, 67)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(14, 15)
        Me.Label31.TabIndex = 1205
        Me.Label31.Text = "V"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label73.Location = New System.Drawing.Point(203, 67)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(38, 15)
        Me.Label73.TabIndex = 1204
        Me.Label73.Text = "Vboot"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(327, 180)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(41, 15)
        Me.Label36.TabIndex = 1051
        Me.Label36.Text = "mV/us"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(128, 181)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(117, 15)
        Me.Label37.TabIndex = 1050
        Me.Label37.Text = "Vout Transition Rate"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudExtTransitionRate
        '
        Me.nudExtTransitionRate.DecimalPlaces = 3
        Me.nudExtTransitionRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudExtTransitionRate.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudExtTransitionRate.Location = New System.Drawing.Point(247, 178)
        Me.nudExtTransitionRate.Maximum = New Decimal(New Integer() {127875, 0, 0, 196608})
        Me.nudExtTransitionRate.Name = "nudExtTransitionRate"
        Me.nudExtTransitionRate.Size = New System.Drawing.Size(66, 22)
        Me.nudExtTransitionRate.TabIndex = 1049
        Me.nudExtTransitionRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudExtTransitionRate.Value = New Decimal(New Integer() {127875, 0, 0, 196608})
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(327, 152)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(14, 15)
        Me.Label38.TabIndex = 1048
        Me.Label38.Text = "V"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(173, 153)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(72, 15)
        Me.Label39.TabIndex = 1047
        Me.Label39.Text = "Margin Low"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudExtMarginLow
        '
        Me.nudExtMarginLow.DecimalPlaces = 3
        Me.nudExtMarginLow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudExtMarginLow.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudExtMarginLow.Location = New System.Drawing.Point(247, 150)
        Me.nudExtMarginLow.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudExtMarginLow.Name = "nudExtMarginLow"
        Me.nudExtMarginLow.Size = New System.Drawing.Size(66, 22)
        Me.nudExtMarginLow.TabIndex = 1046
        Me.nudExtMarginLow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudExtMarginLow.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(327, 124)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(14, 15)
        Me.Label40.TabIndex = 1045
        Me.Label40.Text = "V"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(170, 125)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(75, 15)
        Me.Label41.TabIndex = 1044
        Me.Label41.Text = "Margin High"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudExtMarginHigh
        '
        Me.nudExtMarginHigh.DecimalPlaces = 3
        Me.nudExtMarginHigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudExtMarginHigh.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudExtMarginHigh.Location = New System.Drawing.Point(247, 122)
        Me.nudExtMarginHigh.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudExtMarginHigh.Name = "nudExtMarginHigh"
        Me.nudExtMarginHigh.Size = New System.Drawing.Size(66, 22)
        Me.nudExtMarginHigh.TabIndex = 1043
        Me.nudExtMarginHigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudExtMarginHigh.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(327, 96)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(14, 15)
        Me.Label42.TabIndex = 1042
        Me.Label42.Text = "V"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(184, 96)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(61, 15)
        Me.Label43.TabIndex = 1041
        Me.Label43.Text = " Vout Max"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudExtVoutMax
        '
        Me.nudExtVoutMax.DecimalPlaces = 3
        Me.nudExtVoutMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudExtVoutMax.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudExtVoutMax.Location = New System.Drawing.Point(247, 94)
        Me.nudExtVoutMax.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudExtVoutMax.Name = "nudExtVoutMax"
        Me.nudExtVoutMax.Size = New System.Drawing.Size(66, 22)
        Me.nudExtVoutMax.TabIndex = 1040
        Me.nudExtVoutMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudExtVoutMax.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'tabProtection
        '
        Me.tabProtection.BackColor = System.Drawing.Color.Azure
        Me.tabProtection.Controls.Add(Me.cboExtOCFaultResponseDelay)
        Me.tabProtection.Controls.Add(Me.cboExtOCFaultResponseRetry)
        Me.tabProtection.Controls.Add(Me.cboExtUVFaultResponseDelay)
        Me.tabProtection.Controls.Add(Me.cboExtUVFaultResponseRetry)
        Me.tabProtection.Controls.Add(Me.cboExtOVFaultResponseDelay)
        Me.tabProtection.Controls.Add(Me.cboExtOVFaultResponseRetry)
        Me.tabProtection.Controls.Add(Me.Label52)
        Me.tabProtection.Controls.Add(Me.cboExtOCFaultResponse)
        Me.tabProtection.Controls.Add(Me.Label48)
        Me.tabProtection.Controls.Add(Me.cboExtUVFaultResponse)
        Me.tabProtection.Controls.Add(Me.Label49)
        Me.tabProtection.Controls.Add(Me.cboExtOVFaultResponse)
        Me.tabProtection.Controls.Add(Me.nudExtOTFaultLimit)
        Me.tabProtection.Controls.Add(Me.Label79)
        Me.tabProtection.Controls.Add(Me.cboExtAOCP)
        Me.tabProtection.Controls.Add(Me.Label78)
        Me.tabProtection.Controls.Add(Me.Label75)
        Me.tabProtection.Controls.Add(Me.Label77)
        Me.tabProtection.Controls.Add(Me.Label76)
        Me.tabProtection.Controls.Add(Me.nudExtOTWarnLimit)
        Me.tabProtection.Controls.Add(Me.Label74)
        Me.tabProtection.Controls.Add(Me.Label1)
        Me.tabProtection.Controls.Add(Me.Label2)
        Me.tabProtection.Controls.Add(Me.cboExtDOCP)
        Me.tabProtection.Controls.Add(Me.Label46)
        Me.tabProtection.Controls.Add(Me.cboExtOTFaultResponse)
        Me.tabProtection.Controls.Add(Me.nudExtDOCP)
        Me.tabProtection.Location = New System.Drawing.Point(4, 24)
        Me.tabProtection.Name = "tabProtection"
        Me.tabProtection.Padding = New System.Windows.Forms.Padding(3)
        Me.tabProtection.Size = New System.Drawing.Size(497, 292)
        Me.tabProtection.TabIndex = 1
        Me.tabProtection.Text = "Protection"
        '
        'cboExtOCFaultResponseDelay
        '
        Me.cboExtOCFaultResponseDelay.Enabled = False
        Me.cboExtOCFaultResponseDelay.FormattingEnabled = True
        Me.cboExtOCFaultResponseDelay.Items.AddRange(New Object() {"delay 1ms between", "delay 2ms between", "delay 3ms between", "delay 4ms between", "delay 5ms between", "delay 6ms between", "delay 7ms between", "delay 8ms between"})
        Me.cboExtOCFaultResponseDelay.Location = New System.Drawing.Point(345, 91)
        Me.cboExtOCFaultResponseDelay.Name = "cboExtOCFaultResponseDelay"
        Me.cboExtOCFaultResponseDelay.Size = New System.Drawing.Size(124, 23)
        Me.cboExtOCFaultResponseDelay.TabIndex = 1220
        '
        'cboExtOCFaultResponseRetry
        '
        Me.cboExtOCFaultResponseRetry.Enabled = False
        Me.cboExtOCFaultResponseRetry.FormattingEnabled = True
        Me.cboExtOCFaultResponseRetry.Items.AddRange(New Object() {"1 time", "2 times", "3 times", "4 times", "5 times", "6 times", "forever"})
        Me.cboExtOCFaultResponseRetry.Location = New System.Drawing.Point(258, 91)
        Me.cboExtOCFaultResponseRetry.Name = "cboExtOCFaultResponseRetry"
        Me.cboExtOCFaultResponseRetry.Size = New System.Drawing.Size(65, 23)
        Me.cboExtOCFaultResponseRetry.TabIndex = 1219
        '
        'cboExtUVFaultResponseDelay
        '
        Me.cboExtUVFaultResponseDelay.Enabled = False
        Me.cboExtUVFaultResponseDelay.FormattingEnabled = True
        Me.cboExtUVFaultResponseDelay.Items.AddRange(New Object() {"delay 1ms between", "delay 2ms between", "delay 3ms between", "delay 4ms between", "delay 5ms between", "delay 6ms between", "delay 7ms between", "delay 8ms between"})
        Me.cboExtUVFaultResponseDelay.Location = New System.Drawing.Point(345, 149)
        Me.cboExtUVFaultResponseDelay.Name = "cboExtUVFaultResponseDelay"
        Me.cboExtUVFaultResponseDelay.Size = New System.Drawing.Size(124, 23)
        Me.cboExtUVFaultResponseDelay.TabIndex = 1218
        '
        'cboExtUVFaultResponseRetry
        '
        Me.cboExtUVFaultResponseRetry.Enabled = False
        Me.cboExtUVFaultResponseRetry.FormattingEnabled = True
        Me.cboExtUVFaultResponseRetry.Items.AddRange(New Object() {"1 time", "2 times", "3 times", "4 times", "5 times", "6 times", "forever"})
        Me.cboExtUVFaultResponseRetry.Location = New System.Drawing.Point(259, 149)
        Me.cboExtUVFaultResponseRetry.Name = "cboExtUVFaultResponseRetry"
        Me.cboExtUVFaultResponseRetry.Size = New System.Drawing.Size(64, 23)
        Me.cboExtUVFaultResponseRetry.TabIndex = 1217
        '
        'cboExtOVFaultResponseDelay
        '
        Me.cboExtOVFaultResponseDelay.Enabled = False
        Me.cboExtOVFaultResponseDelay.FormattingEnabled = True
        Me.cboExtOVFaultResponseDelay.Items.AddRange(New Object() {"delay 1ms between", "delay 2ms between", "delay 3ms between", "delay 4ms between", "delay 5ms between", "delay 6ms between", "delay 7ms between", "delay 8ms between"})
        Me.cboExtOVFaultResponseDelay.Location = New System.Drawing.Point(345, 120)
        Me.cboExtOVFaultResponseDelay.Name = "cboExtOVFaultResponseDelay"
        Me.cboExtOVFaultResponseDelay.Size = New System.Drawing.Size(124, 23)
        Me.cboExtOVFaultResponseDelay.TabIndex = 1216
        '
        'cboExtOVFaultResponseRetry
        '
        Me.cboExtOVFaultResponseRetry.Enabled = False
        Me.cboExtOVFaultResponseRetry.FormattingEnabled = True
        Me.cboExtOVFaultResponseRetry.Items.AddRange(New Object() {"1 time", "2 times", "3 times", "4 times", "5 times", "6 times", "forever"})
        Me.cboExtOVFaultResponseRetry.Location = New System.Drawing.Point(259, 120)
        Me.cboExtOVFaultResponseRetry.Name = "cboExtOVFaultResponseRetry"
        Me.cboExtOVFaultResponseRetry.Size = New System.Drawing.Size(64, 23)
        Me.cboExtOVFaultResponseRetry.TabIndex = 1215
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label52.Location = New System.Drawing.Point(28, 94)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(113, 15)
        Me.Label52.TabIndex = 1214
        Me.Label52.Text = "OC Fault Response"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboExtOCFaultResponse
        '
        Me.cboExtOCFaultResponse.FormattingEnabled = True
        Me.cboExtOCFaultResponse.Items.AddRange(New Object() {"Shutdown", "Retry"})
        Me.cboExtOCFaultResponse.Location = New System.Drawing.Point(142, 91)
        Me.cboExtOCFaultResponse.Name = "cboExtOCFaultResponse"
        Me.cboExtOCFaultResponse.Size = New System.Drawing.Size(94, 23)
        Me.cboExtOCFaultResponse.TabIndex = 1213
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(28, 152)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(112, 15)
        Me.Label48.TabIndex = 1212
        Me.Label48.Text = "UV Fault Response"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboExtUVFaultResponse
        '
        Me.cboExtUVFaultResponse.FormattingEnabled = True
        Me.cboExtUVFaultResponse.Items.AddRange(New Object() {"Ignore", "Shutdown", "Retry"})
        Me.cboExtUVFaultResponse.Location = New System.Drawing.Point(142, 149)
        Me.cboExtUVFaultResponse.Name = "cboExtUVFaultResponse"
        Me.cboExtUVFaultResponse.Size = New System.Drawing.Size(94, 23)
        Me.cboExtUVFaultResponse.TabIndex = 1211
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(28, 123)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(112, 15)
        Me.Label49.TabIndex = 1210
        Me.Label49.Text = "OV Fault Response"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboExtOVFaultResponse
        '
        Me.cboExtOVFaultResponse.FormattingEnabled = True
        Me.cboExtOVFaultResponse.Items.AddRange(New Object() {"Ignore", "Shutdown", "Retry"})
        Me.cboExtOVFaultResponse.Location = New System.Drawing.Point(142, 120)
        Me.cboExtOVFaultResponse.Name = "cboExtOVFaultResponse"
        Me.cboExtOVFaultResponse.Size = New System.Drawing.Size(94, 23)
        Me.cboExtOVFaultResponse.TabIndex = 1209
        '
        'nudExtOTFaultLimit
        '
        Me.nudExtOTFaultLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudExtOTFaultLimit.Location = New System.Drawing.Point(260, 206)
        Me.nudExtOTFaultLimit.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudExtOTFaultLimit.Name = "nudExtOTFaultLimit"
        Me.nudExtOTFaultLimit.Size = New System.Drawing.Size(65, 22)
        Me.nudExtOTFaultLimit.TabIndex = 1202
        Me.nudExtOTFaultLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label79.Location = New System.Drawing.Point(339, 38)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(14, 15)
        Me.Label79.TabIndex = 1201
        Me.Label79.Text = "A"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboExtAOCP
        '
        Me.cboExtAOCP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboExtAOCP.FormattingEnabled = True
        Me.cboExtAOCP.Items.AddRange(New Object() {"10", "15", "20", "25", "30", "40", "50"})
        Me.cboExtAOCP.Location = New System.Drawing.Point(259, 35)
        Me.cboExtAOCP.Name = "cboExtAOCP"
        Me.cboExtAOCP.Size = New System.Drawing.Size(65, 23)
        Me.cboExtAOCP.TabIndex = 1200
        Me.cboExtAOCP.Text = "15"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label78.Location = New System.Drawing.Point(212, 38)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(39, 15)
        Me.Label78.TabIndex = 1199
        Me.Label78.Text = "AOCP"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(340, 208)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(15, 15)
        Me.Label75.TabIndex = 1197
        Me.Label75.Text = "C"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label77.Location = New System.Drawing.Point(169, 208)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(83, 15)
        Me.Label77.TabIndex = 1195
        Me.Label77.Text = "OT Fault Limit"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(340, 180)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(15, 15)
        Me.Label76.TabIndex = 1194
        Me.Label76.Text = "C"
        '
        'nudExtOTWarnLimit
        '
        Me.nudExtOTWarnLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudExtOTWarnLimit.Location = New System.Drawing.Point(259, 178)
        Me.nudExtOTWarnLimit.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudExtOTWarnLimit.Name = "nudExtOTWarnLimit"
        Me.nudExtOTWarnLimit.Size = New System.Drawing.Size(65, 22)
        Me.nudExtOTWarnLimit.TabIndex = 1193
        Me.nudExtOTWarnLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label74.Location = New System.Drawing.Point(169, 180)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(85, 15)
        Me.Label74.TabIndex = 1118
        Me.Label74.Text = "OT Warn Limit"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(134, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 15)
        Me.Label1.TabIndex = 1027
        Me.Label1.Text = "Digital OC Fault Limit"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(339, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(14, 15)
        Me.Label2.TabIndex = 1026
        Me.Label2.Text = "A"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboExtDOCP
        '
        Me.cboExtDOCP.FormattingEnabled = True
        Me.cboExtDOCP.Items.AddRange(New Object() {"10", "15", "20", "25", "30", "40", "50"})
        Me.cboExtDOCP.Location = New System.Drawing.Point(258, 63)
        Me.cboExtDOCP.Name = "cboExtDOCP"
        Me.cboExtDOCP.Size = New System.Drawing.Size(66, 23)
        Me.cboExtDOCP.TabIndex = 1025
        Me.cboExtDOCP.Visible = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(145, 237)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(112, 15)
        Me.Label46.TabIndex = 1016
        Me.Label46.Text = "OT Fault Response"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboExtOTFaultResponse
        '
        Me.cboExtOTFaultResponse.FormattingEnabled = True
        Me.cboExtOTFaultResponse.Items.AddRange(New Object() {"Ignore", "Shutdown", "Auto-start"})
        Me.cboExtOTFaultResponse.Location = New System.Drawing.Point(259, 234)
        Me.cboExtOTFaultResponse.Name = "cboExtOTFaultResponse"
        Me.cboExtOTFaultResponse.Size = New System.Drawing.Size(94, 23)
        Me.cboExtOTFaultResponse.TabIndex = 1015
        '
        'nudExtDOCP
        '
        Me.nudExtDOCP.DecimalPlaces = 1
        Me.nudExtDOCP.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudExtDOCP.Location = New System.Drawing.Point(258, 64)
        Me.nudExtDOCP.Maximum = New Decimal(New Integer() {639375, 0, 0, 262144})
        Me.nudExtDOCP.Name = "nudExtDOCP"
        Me.nudExtDOCP.Size = New System.Drawing.Size(64, 21)
        Me.nudExtDOCP.TabIndex = 1116
        Me.nudExtDOCP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Azure
        Me.TabPage4.Controls.Add(Me.Label16)
        Me.TabPage4.Controls.Add(Me.Label13)
        Me.TabPage4.Controls.Add(Me.Label4)
        Me.TabPage4.Controls.Add(Me.cboExtAllCallAddr)
        Me.TabPage4.Controls.Add(Me.lblAlertDelay)
        Me.TabPage4.Controls.Add(Me.Label50)
        Me.TabPage4.Controls.Add(Me.Label51)
        Me.TabPage4.Controls.Add(Me.nudExtTempMax)
        Me.TabPage4.Controls.Add(Me.Label53)
        Me.TabPage4.Controls.Add(Me.Label54)
        Me.TabPage4.Controls.Add(Me.nudExtAlertDelay)
        Me.TabPage4.Controls.Add(Me.Label55)
        Me.TabPage4.Controls.Add(Me.Label58)
        Me.TabPage4.Controls.Add(Me.nudExtSvidAddress)
        Me.TabPage4.Controls.Add(Me.Label59)
        Me.TabPage4.Controls.Add(Me.Label60)
        Me.TabPage4.Controls.Add(Me.nudExtPinMax)
        Me.TabPage4.Controls.Add(Me.Label61)
        Me.TabPage4.Controls.Add(Me.Label62)
        Me.TabPage4.Controls.Add(Me.nudExtIccMax)
        Me.TabPage4.Controls.Add(Me.cboExtSlewRateSlow)
        Me.TabPage4.Controls.Add(Me.Label63)
        Me.TabPage4.Controls.Add(Me.Label64)
        Me.TabPage4.Controls.Add(Me.cboExtSlewRateFast)
        Me.TabPage4.Controls.Add(Me.GroupBox2)
        Me.TabPage4.Controls.Add(Me.GroupBox1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(497, 292)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "SVID"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(257, 229)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 15)
        Me.Label16.TabIndex = 1193
        Me.Label16.Text = "mV/us"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(257, 202)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 15)
        Me.Label13.TabIndex = 1192
        Me.Label13.Text = "mV/us"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(179, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 15)
        Me.Label4.TabIndex = 1191
        Me.Label4.Text = "0x"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboExtAllCallAddr
        '
        Me.cboExtAllCallAddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboExtAllCallAddr.FormattingEnabled = True
        Me.cboExtAllCallAddr.Items.AddRange(New Object() {"No AllCall Addr", "0xF", "0xE", "0xE & 0xF"})
        Me.cboExtAllCallAddr.Location = New System.Drawing.Point(177, 62)
        Me.cboExtAllCallAddr.Name = "cboExtAllCallAddr"
        Me.cboExtAllCallAddr.Size = New System.Drawing.Size(106, 23)
        Me.cboExtAllCallAddr.TabIndex = 1190
        Me.cboExtAllCallAddr.Text = "No AllCall Addr"
        '
        'lblAlertDelay
        '
        Me.lblAlertDelay.AutoSize = True
        Me.lblAlertDelay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlertDelay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAlertDelay.Location = New System.Drawing.Point(228, 176)
        Me.lblAlertDelay.Name = "lblAlertDelay"
        Me.lblAlertDelay.Size = New System.Drawing.Size(24, 15)
        Me.lblAlertDelay.TabIndex = 1067
        Me.lblAlertDelay.Text = "0.0"
        Me.lblAlertDelay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(258, 146)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(15, 15)
        Me.Label50.TabIndex = 1066
        Me.Label50.Text = "C"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(109, 148)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(66, 15)
        Me.Label51.TabIndex = 1065
        Me.Label51.Text = "Temp Max"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudExtTempMax
        '
        Me.nudExtTempMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudExtTempMax.Location = New System.Drawing.Point(176, 144)
        Me.nudExtTempMax.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudExtTempMax.Name = "nudExtTempMax"
        Me.nudExtTempMax.Size = New System.Drawing.Size(65, 22)
        Me.nudExtTempMax.TabIndex = 1064
        Me.nudExtTempMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudExtTempMax.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label53.Location = New System.Drawing.Point(249, 176)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(20, 15)
        Me.Label53.TabIndex = 1063
        Me.Label53.Text = "us"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Location = New System.Drawing.Point(110, 176)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(65, 15)
        Me.Label54.TabIndex = 1062
        Me.Label54.Text = "Alert Delay"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudExtAlertDelay
        '
        Me.nudExtAlertDelay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudExtAlertDelay.Location = New System.Drawing.Point(177, 172)
        Me.nudExtAlertDelay.Maximum = New Decimal(New Integer() {63, 0, 0, 0})
        Me.nudExtAlertDelay.Name = "nudExtAlertDelay"
        Me.nudExtAlertDelay.Size = New System.Drawing.Size(45, 22)
        Me.nudExtAlertDelay.TabIndex = 1061
        Me.nudExtAlertDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label55.Location = New System.Drawing.Point(84, 65)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(91, 15)
        Me.Label55.TabIndex = 1058
        Me.Label55.Text = "All Call Address"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(94, 38)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(81, 15)
        Me.Label58.TabIndex = 1056
        Me.Label58.Text = "SVID Address"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudExtSvidAddress
        '
        Me.nudExtSvidAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudExtSvidAddress.Hexadecimal = True
        Me.nudExtSvidAddress.Location = New System.Drawing.Point(205, 36)
        Me.nudExtSvidAddress.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudExtSvidAddress.Name = "nudExtSvidAddress"
        Me.nudExtSvidAddress.Size = New System.Drawing.Size(64, 22)
        Me.nudExtSvidAddress.TabIndex = 1055
        Me.nudExtSvidAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudExtSvidAddress.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label59.Location = New System.Drawing.Point(257, 119)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(18, 15)
        Me.Label59.TabIndex = 1049
        Me.Label59.Text = "W"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label60.Location = New System.Drawing.Point(122, 121)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(52, 15)
        Me.Label60.TabIndex = 1048
        Me.Label60.Text = "Pin Max"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudExtPinMax
        '
        Me.nudExtPinMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudExtPinMax.Location = New System.Drawing.Point(176, 117)
        Me.nudExtPinMax.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudExtPinMax.Name = "nudExtPinMax"
        Me.nudExtPinMax.Size = New System.Drawing.Size(65, 22)
        Me.nudExtPinMax.TabIndex = 1047
        Me.nudExtPinMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudExtPinMax.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label61.Location = New System.Drawing.Point(258, 91)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(14, 15)
        Me.Label61.TabIndex = 1046
        Me.Label61.Text = "A"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label62.Location = New System.Drawing.Point(125, 93)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(49, 15)
        Me.Label62.TabIndex = 1045
        Me.Label62.Text = "Icc Max"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudExtIccMax
        '
        Me.nudExtIccMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudExtIccMax.Location = New System.Drawing.Point(176, 89)
        Me.nudExtIccMax.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudExtIccMax.Name = "nudExtIccMax"
        Me.nudExtIccMax.Size = New System.Drawing.Size(65, 22)
        Me.nudExtIccMax.TabIndex = 1044
        Me.nudExtIccMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudExtIccMax.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'cboExtSlewRateSlow
        '
        Me.cboExtSlewRateSlow.FormattingEnabled = True
        Me.cboExtSlewRateSlow.Items.AddRange(New Object() {"5 mV/us", "2.5 mV/us", "1.25 mV/us", "0.625 mV/us"})
        Me.cboExtSlewRateSlow.Location = New System.Drawing.Point(177, 226)
        Me.cboExtSlewRateSlow.Name = "cboExtSlewRateSlow"
        Me.cboExtSlewRateSlow.Size = New System.Drawing.Size(64, 23)
        Me.cboExtSlewRateSlow.TabIndex = 1043
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label63.Location = New System.Drawing.Point(82, 229)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(93, 15)
        Me.Label63.TabIndex = 1042
        Me.Label63.Text = "Slew Rate Slow"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label64.Location = New System.Drawing.Point(86, 202)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(89, 15)
        Me.Label64.TabIndex = 1041
        Me.Label64.Text = "Slew Rate Fast"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboExtSlewRateFast
        '
        Me.cboExtSlewRateFast.FormattingEnabled = True
        Me.cboExtSlewRateFast.Items.AddRange(New Object() {"10 ", "15", "20", "25", "30", "35", "40", "45 ", "50", "55", "60", "65", "70", "80", "85", "95"})
        Me.cboExtSlewRateFast.Location = New System.Drawing.Point(176, 199)
        Me.cboExtSlewRateFast.Name = "cboExtSlewRateFast"
        Me.cboExtSlewRateFast.Size = New System.Drawing.Size(65, 23)
        Me.cboExtSlewRateFast.TabIndex = 1040
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.radExtVR14)
        Me.GroupBox2.Controls.Add(Me.radExtVR13)
        Me.GroupBox2.Location = New System.Drawing.Point(321, 38)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(91, 68)
        Me.GroupBox2.TabIndex = 1039
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Mode"
        '
        'radExtVR14
        '
        Me.radExtVR14.AutoSize = True
        Me.radExtVR14.Checked = True
        Me.radExtVR14.Location = New System.Drawing.Point(15, 43)
        Me.radExtVR14.Name = "radExtVR14"
        Me.radExtVR14.Size = New System.Drawing.Size(55, 19)
        Me.radExtVR14.TabIndex = 1031
        Me.radExtVR14.TabStop = True
        Me.radExtVR14.Text = "VR14"
        Me.radExtVR14.UseVisualStyleBackColor = True
        '
        'radExtVR13
        '
        Me.radExtVR13.AutoSize = True
        Me.radExtVR13.Checked = True
        Me.radExtVR13.Location = New System.Drawing.Point(15, 21)
        Me.radExtVR13.Name = "radExtVR13"
        Me.radExtVR13.Size = New System.Drawing.Size(55, 19)
        Me.radExtVR13.TabIndex = 1030
        Me.radExtVR13.TabStop = True
        Me.radExtVR13.Text = "VR13"
        Me.radExtVR13.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.radExt10mV)
        Me.GroupBox1.Controls.Add(Me.radExt5mV)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(321, 112)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(91, 64)
        Me.GroupBox1.TabIndex = 1038
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "VID Step"
        '
        'radExt10mV
        '
        Me.radExt10mV.AutoSize = True
        Me.radExt10mV.Location = New System.Drawing.Point(15, 38)
        Me.radExt10mV.Name = "radExt10mV"
        Me.radExt10mV.Size = New System.Drawing.Size(60, 19)
        Me.radExt10mV.TabIndex = 1029
        Me.radExt10mV.Text = "10 mV"
        Me.radExt10mV.UseVisualStyleBackColor = True
        '
        'radExt5mV
        '
        Me.radExt5mV.AutoSize = True
        Me.radExt5mV.Checked = True
        Me.radExt5mV.Location = New System.Drawing.Point(15, 19)
        Me.radExt5mV.Name = "radExt5mV"
        Me.radExt5mV.Size = New System.Drawing.Size(53, 19)
        Me.radExt5mV.TabIndex = 1028
        Me.radExt5mV.TabStop = True
        Me.radExt5mV.Text = "5 mV"
        Me.radExt5mV.UseVisualStyleBackColor = True
        '
        'tabSummary
        '
        Me.tabSummary.BackColor = System.Drawing.Color.Azure
        Me.tabSummary.Controls.Add(Me.lvwSummary2)
        Me.tabSummary.Controls.Add(Me.lvwSummary1)
        Me.tabSummary.Location = New System.Drawing.Point(4, 24)
        Me.tabSummary.Name = "tabSummary"
        Me.tabSummary.Size = New System.Drawing.Size(505, 341)
        Me.tabSummary.TabIndex = 2
        Me.tabSummary.Text = "Summary"
        '
        'lvwSummary2
        '
        Me.lvwSummary2.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvwSummary2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwSummary2.FullRowSelect = True
        Me.lvwSummary2.GridLines = True
        Me.lvwSummary2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwSummary2.Location = New System.Drawing.Point(398, 3)
        Me.lvwSummary2.Name = "lvwSummary2"
        Me.lvwSummary2.Size = New System.Drawing.Size(389, 456)
        Me.lvwSummary2.TabIndex = 743
        Me.lvwSummary2.UseCompatibleStateImageBehavior = False
        Me.lvwSummary2.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Register"
        Me.ColumnHeader1.Width = 165
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Register Decoded"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 220
        '
        'lvwSummary1
        '
        Me.lvwSummary1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Item, Me.Settings})
        Me.lvwSummary1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwSummary1.FullRowSelect = True
        Me.lvwSummary1.GridLines = True
        Me.lvwSummary1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwSummary1.Location = New System.Drawing.Point(3, 3)
        Me.lvwSummary1.Name = "lvwSummary1"
        Me.lvwSummary1.Size = New System.Drawing.Size(389, 456)
        Me.lvwSummary1.TabIndex = 742
        Me.lvwSummary1.UseCompatibleStateImageBehavior = False
        Me.lvwSummary1.View = System.Windows.Forms.View.Details
        '
        'Item
        '
        Me.Item.Text = "Register"
        Me.Item.Width = 165
        '
        'Settings
        '
        Me.Settings.Text = "Register Decoded"
        Me.Settings.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Settings.Width = 220
        '
        'btnSaveDeviceFile
        '
        Me.btnSaveDeviceFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveDeviceFile.BackColor = System.Drawing.SystemColors.Control
        Me.btnSaveDeviceFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveDeviceFile.Location = New System.Drawing.Point(140, 9)
        Me.btnSaveDeviceFile.Name = "btnSaveDeviceFile"
        Me.btnSaveDeviceFile.Size = New System.Drawing.Size(116, 27)
        Me.btnSaveDeviceFile.TabIndex = 371
        Me.btnSaveDeviceFile.Text = "Save Device File"
        Me.btnSaveDeviceFile.UseVisualStyleBackColor = False
        Me.btnSaveDeviceFile.Visible = False
        '
        'btnSettingOptions
        '
        Me.btnSettingOptions.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSettingOptions.BackColor = System.Drawing.SystemColors.Control
        Me.btnSettingOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSettingOptions.Location = New System.Drawing.Point(2, 9)
        Me.btnSettingOptions.Name = "btnSettingOptions"
        Me.btnSettingOptions.Size = New System.Drawing.Size(116, 27)
        Me.btnSettingOptions.TabIndex = 370
        Me.btnSettingOptions.Text = "Extended Settings"
        Me.btnSettingOptions.UseVisualStyleBackColor = False
        '
        'btnCancelAndExit
        '
        Me.btnCancelAndExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelAndExit.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancelAndExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelAndExit.Location = New System.Drawing.Point(404, 9)
        Me.btnCancelAndExit.Name = "btnCancelAndExit"
        Me.btnCancelAndExit.Size = New System.Drawing.Size(104, 27)
        Me.btnCancelAndExit.TabIndex = 369
        Me.btnCancelAndExit.Text = "Exit"
        Me.btnCancelAndExit.UseVisualStyleBackColor = False
        '
        'btnWriteToDevice
        '
        Me.btnWriteToDevice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnWriteToDevice.BackColor = System.Drawing.SystemColors.Control
        Me.btnWriteToDevice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWriteToDevice.Location = New System.Drawing.Point(278, 9)
        Me.btnWriteToDevice.Name = "btnWriteToDevice"
        Me.btnWriteToDevice.Size = New System.Drawing.Size(104, 27)
        Me.btnWriteToDevice.TabIndex = 368
        Me.btnWriteToDevice.Text = "Next"
        Me.btnWriteToDevice.UseVisualStyleBackColor = False
        '
        'pnlInstructions
        '
        Me.pnlInstructions.Controls.Add(Me.lblInstructions)
        Me.pnlInstructions.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlInstructions.Location = New System.Drawing.Point(516, 0)
        Me.pnlInstructions.Name = "pnlInstructions"
        Me.pnlInstructions.Size = New System.Drawing.Size(241, 416)
        Me.pnlInstructions.TabIndex = 360
        '
        'lblInstructions
        '
        Me.lblInstructions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInstructions.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblInstructions.Location = New System.Drawing.Point(0, 0)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(241, 416)
        Me.lblInstructions.TabIndex = 0
        Me.lblInstructions.Text = resources.GetString("lblInstructions.Text")
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.BlinkRate = 0
        Me.ErrorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider1.ContainerControl = Me
        Me.ErrorProvider1.Icon = CType(resources.GetObject("ErrorProvider1.Icon"), System.Drawing.Icon)
        '
        'tmrErrorProvider
        '
        Me.tmrErrorProvider.Interval = 2000
        '
        'errWriteButton
        '
        Me.errWriteButton.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errWriteButton.ContainerControl = Me
        Me.errWriteButton.Icon = CType(resources.GetObject("errWriteButton.Icon"), System.Drawing.Icon)
        '
        'TDA38641R2Wizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Azure
        Me.ClientSize = New System.Drawing.Size(757, 416)
        Me.Controls.Add(Me.pnlInstructions)
        Me.Controls.Add(Me.sptDesignWizard)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TDA38641R1Wizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TDA38641 Wizzard"
        Me.sptDesignWizard.Panel1.ResumeLayout(False)
        Me.sptDesignWizard.Panel2.ResumeLayout(False)
        CType(Me.sptDesignWizard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sptDesignWizard.ResumeLayout(False)
        Me.tabDesignWizard.ResumeLayout(False)
        Me.tabBasicSettings.ResumeLayout(False)
        Me.tabBasicSettings.PerformLayout()
        CType(Me.nudVoutOVFaultLimit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlVRMode.ResumeLayout(False)
        Me.pnlVRMode.PerformLayout()
        Me.pnlFCCM.ResumeLayout(False)
        Me.pnlFCCM.PerformLayout()
        CType(Me.nudSvidAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIccMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabExtendedSettings.ResumeLayout(False)
        Me.tabExtSettings.ResumeLayout(False)
        Me.tabSystem.ResumeLayout(False)
        Me.tabSystem.PerformLayout()
        CType(Me.nudExtTonRise, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabVout.ResumeLayout(False)
        Me.tabVout.PerformLayout()
        CType(Me.nudExtTransitionRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudExtMarginLow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudExtMarginHigh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudExtVoutMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabProtection.ResumeLayout(False)
        Me.tabProtection.PerformLayout()
        CType(Me.nudExtOTFaultLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudExtOTWarnLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudExtDOCP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.nudExtTempMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudExtAlertDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudExtSvidAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudExtPinMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudExtIccMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tabSummary.ResumeLayout(False)
        Me.pnlInstructions.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
