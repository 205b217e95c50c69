Partial Class TahoeCurrentSense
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TahoeCurrentSense))
        Me.tbcTopLevel = New System.Windows.Forms.TabControl()
        Me.tabLoopA = New System.Windows.Forms.TabPage()
        Me.cboLoopAPowerStage = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboLoopACurrentSenseType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlLoopAControls = New System.Windows.Forms.Panel()
        Me.picLoopACurrentSenseCircuit = New System.Windows.Forms.PictureBox()
        Me.grp_LoopA_CurrentReadingTuning = New System.Windows.Forms.GroupBox()
        Me.nudLoopAIsenGainTC = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAPh8Unit = New System.Windows.Forms.Label()
        Me.nudLoopAPh8IOffset = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAPh8Offset = New System.Windows.Forms.Label()
        Me.lblLoopAPh6Unit = New System.Windows.Forms.Label()
        Me.nudLoopAPh6IOffset = New System.Windows.Forms.NumericUpDown()
        Me.grp_LoopA_IsenseGainAdjustByIout = New System.Windows.Forms.GroupBox()
        Me.nudLoopAGainAdjust = New System.Windows.Forms.NumericUpDown()
        Me.lbl_LoopA_GainAdjust = New System.Windows.Forms.Label()
        Me.lbl_LoopA_ConditionUnit = New System.Windows.Forms.Label()
        Me.nudLoopACondition = New System.Windows.Forms.NumericUpDown()
        Me.lbl_LoopA_Condition = New System.Windows.Forms.Label()
        Me.lblLoopAPh6Offset = New System.Windows.Forms.Label()
        Me.lblLoopAPh7Unit = New System.Windows.Forms.Label()
        Me.nudLoopAPh7IOffset = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAPh7Offset = New System.Windows.Forms.Label()
        Me.lblLoopAPh5Unit = New System.Windows.Forms.Label()
        Me.nudLoopAPh5IOffset = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAPh5Offset = New System.Windows.Forms.Label()
        Me.lbl_LoopA_DCRTCUnit = New System.Windows.Forms.Label()
        Me.lbl_LoopA_DCRTC = New System.Windows.Forms.Label()
        Me.lblLoopAPh4Unit = New System.Windows.Forms.Label()
        Me.nudLoopAPh4IOffset = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAPh4Offset = New System.Windows.Forms.Label()
        Me.lblLoopAPh2Unit = New System.Windows.Forms.Label()
        Me.nudLoopAPh2IOffset = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAPh2Offset = New System.Windows.Forms.Label()
        Me.lblLoopAPh3Unit = New System.Windows.Forms.Label()
        Me.nudLoopAPh3IOffset = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAPh3Offset = New System.Windows.Forms.Label()
        Me.lblLoopAPh1Unit = New System.Windows.Forms.Label()
        Me.nudLoopAPh1IOffset = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAPh1Offset = New System.Windows.Forms.Label()
        Me.nudLoopAIsenGain = New System.Windows.Forms.NumericUpDown()
        Me.lbl_LoopA_IsenGain = New System.Windows.Forms.Label()
        Me.grp_LoopA_ExistingNetwork = New System.Windows.Forms.GroupBox()
        Me.lblLoopAtMismatch = New System.Windows.Forms.Label()
        Me.txtLoopAtNetwork = New System.Windows.Forms.TextBox()
        Me.txtLoopADCReff = New System.Windows.Forms.TextBox()
        Me.lbl_LoopA_CalculatedCharacteristics = New System.Windows.Forms.Label()
        Me.txtLoopAtLDCR = New System.Windows.Forms.TextBox()
        Me.lblLoopAtMismatchUnit = New System.Windows.Forms.Label()
        Me.lblLoopADCReff = New System.Windows.Forms.Label()
        Me.txtLoopALeff = New System.Windows.Forms.TextBox()
        Me.lblLoopADCReffUnit = New System.Windows.Forms.Label()
        Me.lblLoopARcUnit = New System.Windows.Forms.Label()
        Me.nudLoopARb = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopALeff = New System.Windows.Forms.Label()
        Me.nudLoopAMismatch = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopALeffUnit = New System.Windows.Forms.Label()
        Me.nudLoopARc = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopARbUnit = New System.Windows.Forms.Label()
        Me.lbl_LoopA_ExistingCharacteristics = New System.Windows.Forms.Label()
        Me.lblLoopAtLDCR = New System.Windows.Forms.Label()
        Me.lblLoopACb = New System.Windows.Forms.Label()
        Me.lblLoopARb = New System.Windows.Forms.Label()
        Me.lblLoopAtNetworkUnit = New System.Windows.Forms.Label()
        Me.lblLoopAtLDCRUnit = New System.Windows.Forms.Label()
        Me.cboLoopACb = New System.Windows.Forms.ComboBox()
        Me.lblLoopACbUnit = New System.Windows.Forms.Label()
        Me.lblLoopAtNetwork = New System.Windows.Forms.Label()
        Me.chkLoopAUseRc = New System.Windows.Forms.CheckBox()
        Me.txtLoopAImaxCapability = New System.Windows.Forms.TextBox()
        Me.txtLoopAImaxRequirement = New System.Windows.Forms.TextBox()
        Me.lbl_LoopA_ImaxRequirementUnit = New System.Windows.Forms.Label()
        Me.lbl_LoopA_ImaxRequirement = New System.Windows.Forms.Label()
        Me.lbl_LoopA_ImaxCapabilityUnit = New System.Windows.Forms.Label()
        Me.lbl_LoopA_ImaxCapability = New System.Windows.Forms.Label()
        Me.tabLoopB = New System.Windows.Forms.TabPage()
        Me.cboLoopBCurrentSenseType = New System.Windows.Forms.ComboBox()
        Me.cboLoopBPowerStage = New System.Windows.Forms.ComboBox()
        Me.pnlLoopBControls = New System.Windows.Forms.Panel()
        Me.grp_LoopB_CurrentReadingTuning = New System.Windows.Forms.GroupBox()
        Me.nudLoopBIsenGainTC = New System.Windows.Forms.NumericUpDown()
        Me.grp_LoopB_IsenseGainAdjustByIout = New System.Windows.Forms.GroupBox()
        Me.txtLoopBGainAdjust = New System.Windows.Forms.TextBox()
        Me.txtLoopBCondition = New System.Windows.Forms.TextBox()
        Me.lbl_LoopB_GainAdjust = New System.Windows.Forms.Label()
        Me.lbl_LoopB_ConditionUnit = New System.Windows.Forms.Label()
        Me.lbl_LoopB_Condition = New System.Windows.Forms.Label()
        Me.lbl_LoopB_DCRTCUnit = New System.Windows.Forms.Label()
        Me.lbl_LoopB_DCRTC = New System.Windows.Forms.Label()
        Me.lblLoopBPh4Unit = New System.Windows.Forms.Label()
        Me.nudLoopBPh4IOffset = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBPh4Offset = New System.Windows.Forms.Label()
        Me.lblLoopBPh2Unit = New System.Windows.Forms.Label()
        Me.nudLoopBPh2IOffset = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBPh2Offset = New System.Windows.Forms.Label()
        Me.lblLoopBPh3Unit = New System.Windows.Forms.Label()
        Me.nudLoopBPh3IOffset = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBPh3Offset = New System.Windows.Forms.Label()
        Me.lblLoopBPh1Unit = New System.Windows.Forms.Label()
        Me.nudLoopBPh1IOffset = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBPh1Offset = New System.Windows.Forms.Label()
        Me.nudLoopBIsenGain = New System.Windows.Forms.NumericUpDown()
        Me.lbl_LoopB_IsenGain = New System.Windows.Forms.Label()
        Me.picLoopBCurrentSenseCircuit = New System.Windows.Forms.PictureBox()
        Me.grp_LoopB_ExistingNetwork = New System.Windows.Forms.GroupBox()
        Me.lblLoopBtMismatch = New System.Windows.Forms.Label()
        Me.txtLoopBtNetwork = New System.Windows.Forms.TextBox()
        Me.txtLoopBDCReff = New System.Windows.Forms.TextBox()
        Me.lbl_LoopB_CalculatedCharacteristics = New System.Windows.Forms.Label()
        Me.txtLoopBtLDCR = New System.Windows.Forms.TextBox()
        Me.lblLoopBtMismatchUnit = New System.Windows.Forms.Label()
        Me.lblLoopBDCReff = New System.Windows.Forms.Label()
        Me.txtLoopBLeff = New System.Windows.Forms.TextBox()
        Me.chkLoopBUseRc = New System.Windows.Forms.CheckBox()
        Me.lblLoopBDCReffUnit = New System.Windows.Forms.Label()
        Me.lblLoopBRcUnit = New System.Windows.Forms.Label()
        Me.nudLoopBRb = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBLeff = New System.Windows.Forms.Label()
        Me.nudLoopBMismatch = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBLeffUnit = New System.Windows.Forms.Label()
        Me.nudLoopBRc = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBRbUnit = New System.Windows.Forms.Label()
        Me.lbl_LoopB_ExistingCharacteristics = New System.Windows.Forms.Label()
        Me.lblLoopBtLDCR = New System.Windows.Forms.Label()
        Me.lblLoopBCb = New System.Windows.Forms.Label()
        Me.lblLoopBRb = New System.Windows.Forms.Label()
        Me.lblLoopBtNetworkUnit = New System.Windows.Forms.Label()
        Me.lblLoopBtLDCRUnit = New System.Windows.Forms.Label()
        Me.cboLoopBCb = New System.Windows.Forms.ComboBox()
        Me.lblLoopBCbUnit = New System.Windows.Forms.Label()
        Me.lblLoopBtNetwork = New System.Windows.Forms.Label()
        Me.txtLoopBImaxCapability = New System.Windows.Forms.TextBox()
        Me.txtLoopBImaxRequirement = New System.Windows.Forms.TextBox()
        Me.lbl_LoopB_ImaxRequirementUnit = New System.Windows.Forms.Label()
        Me.lbl_LoopB_ImaxRequirement = New System.Windows.Forms.Label()
        Me.lbl_LoopB_ImaxCapabilityUnit = New System.Windows.Forms.Label()
        Me.lbl_LoopB_ImaxCapability = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.btnCurrentSenseDesignTool = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.tbcTopLevel.SuspendLayout()
        Me.tabLoopA.SuspendLayout()
        Me.pnlLoopAControls.SuspendLayout()
        CType(Me.picLoopACurrentSenseCircuit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_LoopA_CurrentReadingTuning.SuspendLayout()
        CType(Me.nudLoopAIsenGainTC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPh8IOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPh6IOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_LoopA_IsenseGainAdjustByIout.SuspendLayout()
        CType(Me.nudLoopAGainAdjust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopACondition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPh7IOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPh5IOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPh4IOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPh2IOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPh3IOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPh1IOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIsenGain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_LoopA_ExistingNetwork.SuspendLayout()
        CType(Me.nudLoopARb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAMismatch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopARc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopB.SuspendLayout()
        Me.pnlLoopBControls.SuspendLayout()
        Me.grp_LoopB_CurrentReadingTuning.SuspendLayout()
        CType(Me.nudLoopBIsenGainTC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_LoopB_IsenseGainAdjustByIout.SuspendLayout()
        CType(Me.nudLoopBPh4IOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBPh2IOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBPh3IOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBPh1IOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBIsenGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoopBCurrentSenseCircuit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_LoopB_ExistingNetwork.SuspendLayout()
        CType(Me.nudLoopBRb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBMismatch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBRc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbcTopLevel
        '
        Me.tbcTopLevel.Controls.Add(Me.tabLoopA)
        Me.tbcTopLevel.Controls.Add(Me.tabLoopB)
        Me.tbcTopLevel.Location = New System.Drawing.Point(12, 46)
        Me.tbcTopLevel.Name = "tbcTopLevel"
        Me.tbcTopLevel.SelectedIndex = 0
        Me.tbcTopLevel.Size = New System.Drawing.Size(684, 486)
        Me.tbcTopLevel.TabIndex = 0
        '
        'tabLoopA
        '
        Me.tabLoopA.BackColor = System.Drawing.Color.Azure
        Me.tabLoopA.Controls.Add(Me.cboLoopAPowerStage)
        Me.tabLoopA.Controls.Add(Me.Label5)
        Me.tabLoopA.Controls.Add(Me.cboLoopACurrentSenseType)
        Me.tabLoopA.Controls.Add(Me.Label1)
        Me.tabLoopA.Controls.Add(Me.pnlLoopAControls)
        Me.tabLoopA.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopA.Name = "tabLoopA"
        Me.tabLoopA.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopA.Size = New System.Drawing.Size(676, 458)
        Me.tabLoopA.TabIndex = 0
        Me.tabLoopA.Text = "Loop A"
        '
        'cboLoopAPowerStage
        '
        Me.cboLoopAPowerStage.BackColor = System.Drawing.Color.White
        Me.cboLoopAPowerStage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAPowerStage.FormattingEnabled = True
        Me.cboLoopAPowerStage.Items.AddRange(New Object() {"N/A (DCR)", "Traveler/Voyager", "Big Rock", "N/A (Sense Resistor)"})
        Me.cboLoopAPowerStage.Location = New System.Drawing.Point(468, 11)
        Me.cboLoopAPowerStage.Name = "cboLoopAPowerStage"
        Me.cboLoopAPowerStage.Size = New System.Drawing.Size(138, 23)
        Me.cboLoopAPowerStage.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(385, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 15)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Power Stage"
        '
        'cboLoopACurrentSenseType
        '
        Me.cboLoopACurrentSenseType.BackColor = System.Drawing.Color.White
        Me.cboLoopACurrentSenseType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopACurrentSenseType.FormattingEnabled = True
        Me.cboLoopACurrentSenseType.Items.AddRange(New Object() {"DCR", "Non-DCR"})
        Me.cboLoopACurrentSenseType.Location = New System.Drawing.Point(195, 11)
        Me.cboLoopACurrentSenseType.Name = "cboLoopACurrentSenseType"
        Me.cboLoopACurrentSenseType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopACurrentSenseType.Size = New System.Drawing.Size(128, 23)
        Me.cboLoopACurrentSenseType.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(74, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Current Sense Type"
        '
        'pnlLoopAControls
        '
        Me.pnlLoopAControls.Controls.Add(Me.picLoopACurrentSenseCircuit)
        Me.pnlLoopAControls.Controls.Add(Me.grp_LoopA_CurrentReadingTuning)
        Me.pnlLoopAControls.Controls.Add(Me.grp_LoopA_ExistingNetwork)
        Me.pnlLoopAControls.Location = New System.Drawing.Point(10, 33)
        Me.pnlLoopAControls.Name = "pnlLoopAControls"
        Me.pnlLoopAControls.Size = New System.Drawing.Size(660, 423)
        Me.pnlLoopAControls.TabIndex = 16
        '
        'picLoopACurrentSenseCircuit
        '
        Me.picLoopACurrentSenseCircuit.Location = New System.Drawing.Point(31, 10)
        Me.picLoopACurrentSenseCircuit.Name = "picLoopACurrentSenseCircuit"
        Me.picLoopACurrentSenseCircuit.Size = New System.Drawing.Size(282, 156)
        Me.picLoopACurrentSenseCircuit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLoopACurrentSenseCircuit.TabIndex = 0
        Me.picLoopACurrentSenseCircuit.TabStop = False
        '
        'grp_LoopA_CurrentReadingTuning
        '
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.nudLoopAIsenGainTC)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lblLoopAPh8Unit)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.nudLoopAPh8IOffset)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lblLoopAPh8Offset)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lblLoopAPh6Unit)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.nudLoopAPh6IOffset)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.grp_LoopA_IsenseGainAdjustByIout)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lblLoopAPh6Offset)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lblLoopAPh7Unit)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.nudLoopAPh7IOffset)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lblLoopAPh7Offset)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lblLoopAPh5Unit)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.nudLoopAPh5IOffset)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lblLoopAPh5Offset)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lbl_LoopA_DCRTCUnit)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lbl_LoopA_DCRTC)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lblLoopAPh4Unit)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.nudLoopAPh4IOffset)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lblLoopAPh4Offset)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lblLoopAPh2Unit)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.nudLoopAPh2IOffset)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lblLoopAPh2Offset)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lblLoopAPh3Unit)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.nudLoopAPh3IOffset)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lblLoopAPh3Offset)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lblLoopAPh1Unit)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.nudLoopAPh1IOffset)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lblLoopAPh1Offset)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.nudLoopAIsenGain)
        Me.grp_LoopA_CurrentReadingTuning.Controls.Add(Me.lbl_LoopA_IsenGain)
        Me.grp_LoopA_CurrentReadingTuning.ForeColor = System.Drawing.Color.Blue
        Me.grp_LoopA_CurrentReadingTuning.Location = New System.Drawing.Point(13, 172)
        Me.grp_LoopA_CurrentReadingTuning.Name = "grp_LoopA_CurrentReadingTuning"
        Me.grp_LoopA_CurrentReadingTuning.Size = New System.Drawing.Size(375, 247)
        Me.grp_LoopA_CurrentReadingTuning.TabIndex = 3
        Me.grp_LoopA_CurrentReadingTuning.TabStop = False
        Me.grp_LoopA_CurrentReadingTuning.Text = "Current Reading Tuning"
        '
        'nudLoopAIsenGainTC
        '
        Me.nudLoopAIsenGainTC.BackColor = System.Drawing.Color.White
        Me.nudLoopAIsenGainTC.DecimalPlaces = 2
        Me.nudLoopAIsenGainTC.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAIsenGainTC.Increment = New Decimal(New Integer() {12207031, 0, 0, 327680})
        Me.nudLoopAIsenGainTC.Location = New System.Drawing.Point(245, 16)
        Me.nudLoopAIsenGainTC.Maximum = New Decimal(New Integer() {3112794, 0, 0, 131072})
        Me.nudLoopAIsenGainTC.Minimum = New Decimal(New Integer() {312501, 0, 0, -2147483648})
        Me.nudLoopAIsenGainTC.Name = "nudLoopAIsenGainTC"
        Me.nudLoopAIsenGainTC.Size = New System.Drawing.Size(79, 20)
        Me.nudLoopAIsenGainTC.TabIndex = 1
        Me.nudLoopAIsenGainTC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAPh8Unit
        '
        Me.lblLoopAPh8Unit.AutoSize = True
        Me.lblLoopAPh8Unit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPh8Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPh8Unit.Location = New System.Drawing.Point(357, 131)
        Me.lblLoopAPh8Unit.Name = "lblLoopAPh8Unit"
        Me.lblLoopAPh8Unit.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopAPh8Unit.TabIndex = 29
        Me.lblLoopAPh8Unit.Text = "A"
        '
        'nudLoopAPh8IOffset
        '
        Me.nudLoopAPh8IOffset.BackColor = System.Drawing.Color.White
        Me.nudLoopAPh8IOffset.DecimalPlaces = 3
        Me.nudLoopAPh8IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAPh8IOffset.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopAPh8IOffset.Location = New System.Drawing.Point(287, 128)
        Me.nudLoopAPh8IOffset.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopAPh8IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopAPh8IOffset.Name = "nudLoopAPh8IOffset"
        Me.nudLoopAPh8IOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAPh8IOffset.TabIndex = 9
        Me.nudLoopAPh8IOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAPh8Offset
        '
        Me.lblLoopAPh8Offset.AutoSize = True
        Me.lblLoopAPh8Offset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPh8Offset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPh8Offset.Location = New System.Drawing.Point(220, 131)
        Me.lblLoopAPh8Offset.Name = "lblLoopAPh8Offset"
        Me.lblLoopAPh8Offset.Size = New System.Drawing.Size(65, 14)
        Me.lblLoopAPh8Offset.TabIndex = 27
        Me.lblLoopAPh8Offset.Text = "Ph8 Ioffset"
        '
        'lblLoopAPh6Unit
        '
        Me.lblLoopAPh6Unit.AutoSize = True
        Me.lblLoopAPh6Unit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPh6Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPh6Unit.Location = New System.Drawing.Point(357, 104)
        Me.lblLoopAPh6Unit.Name = "lblLoopAPh6Unit"
        Me.lblLoopAPh6Unit.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopAPh6Unit.TabIndex = 26
        Me.lblLoopAPh6Unit.Text = "A"
        '
        'nudLoopAPh6IOffset
        '
        Me.nudLoopAPh6IOffset.BackColor = System.Drawing.Color.White
        Me.nudLoopAPh6IOffset.DecimalPlaces = 3
        Me.nudLoopAPh6IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAPh6IOffset.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopAPh6IOffset.Location = New System.Drawing.Point(287, 100)
        Me.nudLoopAPh6IOffset.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopAPh6IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopAPh6IOffset.Name = "nudLoopAPh6IOffset"
        Me.nudLoopAPh6IOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAPh6IOffset.TabIndex = 7
        Me.nudLoopAPh6IOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grp_LoopA_IsenseGainAdjustByIout
        '
        Me.grp_LoopA_IsenseGainAdjustByIout.Controls.Add(Me.nudLoopAGainAdjust)
        Me.grp_LoopA_IsenseGainAdjustByIout.Controls.Add(Me.lbl_LoopA_GainAdjust)
        Me.grp_LoopA_IsenseGainAdjustByIout.Controls.Add(Me.lbl_LoopA_ConditionUnit)
        Me.grp_LoopA_IsenseGainAdjustByIout.Controls.Add(Me.nudLoopACondition)
        Me.grp_LoopA_IsenseGainAdjustByIout.Controls.Add(Me.lbl_LoopA_Condition)
        Me.grp_LoopA_IsenseGainAdjustByIout.ForeColor = System.Drawing.Color.Blue
        Me.grp_LoopA_IsenseGainAdjustByIout.Location = New System.Drawing.Point(39, 162)
        Me.grp_LoopA_IsenseGainAdjustByIout.Name = "grp_LoopA_IsenseGainAdjustByIout"
        Me.grp_LoopA_IsenseGainAdjustByIout.Size = New System.Drawing.Size(243, 79)
        Me.grp_LoopA_IsenseGainAdjustByIout.TabIndex = 17
        Me.grp_LoopA_IsenseGainAdjustByIout.TabStop = False
        Me.grp_LoopA_IsenseGainAdjustByIout.Text = "Isense Gain Adjust by Iout"
        '
        'nudLoopAGainAdjust
        '
        Me.nudLoopAGainAdjust.BackColor = System.Drawing.Color.White
        Me.nudLoopAGainAdjust.DecimalPlaces = 3
        Me.nudLoopAGainAdjust.Increment = New Decimal(New Integer() {15625, 0, 0, 393216})
        Me.nudLoopAGainAdjust.Location = New System.Drawing.Point(98, 50)
        Me.nudLoopAGainAdjust.Maximum = New Decimal(New Integer() {984375, 0, 0, 393216})
        Me.nudLoopAGainAdjust.Name = "nudLoopAGainAdjust"
        Me.nudLoopAGainAdjust.Size = New System.Drawing.Size(83, 22)
        Me.nudLoopAGainAdjust.TabIndex = 1
        Me.nudLoopAGainAdjust.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_LoopA_GainAdjust
        '
        Me.lbl_LoopA_GainAdjust.AutoSize = True
        Me.lbl_LoopA_GainAdjust.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_GainAdjust.Location = New System.Drawing.Point(20, 54)
        Me.lbl_LoopA_GainAdjust.Name = "lbl_LoopA_GainAdjust"
        Me.lbl_LoopA_GainAdjust.Size = New System.Drawing.Size(76, 15)
        Me.lbl_LoopA_GainAdjust.TabIndex = 11
        Me.lbl_LoopA_GainAdjust.Text = "Gain Adjust"
        '
        'lbl_LoopA_ConditionUnit
        '
        Me.lbl_LoopA_ConditionUnit.AutoSize = True
        Me.lbl_LoopA_ConditionUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_ConditionUnit.Location = New System.Drawing.Point(185, 25)
        Me.lbl_LoopA_ConditionUnit.Name = "lbl_LoopA_ConditionUnit"
        Me.lbl_LoopA_ConditionUnit.Size = New System.Drawing.Size(35, 15)
        Me.lbl_LoopA_ConditionUnit.TabIndex = 10
        Me.lbl_LoopA_ConditionUnit.Text = "A/Ph"
        '
        'nudLoopACondition
        '
        Me.nudLoopACondition.BackColor = System.Drawing.Color.White
        Me.nudLoopACondition.DecimalPlaces = 3
        Me.nudLoopACondition.Increment = New Decimal(New Integer() {97656, 0, 0, 524288})
        Me.nudLoopACondition.Location = New System.Drawing.Point(98, 20)
        Me.nudLoopACondition.Maximum = New Decimal(New Integer() {12402344, 0, 0, 524288})
        Me.nudLoopACondition.Minimum = New Decimal(New Integer() {125, 0, 0, -2147287040})
        Me.nudLoopACondition.Name = "nudLoopACondition"
        Me.nudLoopACondition.Size = New System.Drawing.Size(83, 22)
        Me.nudLoopACondition.TabIndex = 0
        Me.nudLoopACondition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_LoopA_Condition
        '
        Me.lbl_LoopA_Condition.AutoSize = True
        Me.lbl_LoopA_Condition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_Condition.Location = New System.Drawing.Point(31, 24)
        Me.lbl_LoopA_Condition.Name = "lbl_LoopA_Condition"
        Me.lbl_LoopA_Condition.Size = New System.Drawing.Size(64, 15)
        Me.lbl_LoopA_Condition.TabIndex = 8
        Me.lbl_LoopA_Condition.Text = "Condition"
        '
        'lblLoopAPh6Offset
        '
        Me.lblLoopAPh6Offset.AutoSize = True
        Me.lblLoopAPh6Offset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPh6Offset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPh6Offset.Location = New System.Drawing.Point(220, 103)
        Me.lblLoopAPh6Offset.Name = "lblLoopAPh6Offset"
        Me.lblLoopAPh6Offset.Size = New System.Drawing.Size(65, 14)
        Me.lblLoopAPh6Offset.TabIndex = 24
        Me.lblLoopAPh6Offset.Text = "Ph6 Ioffset"
        '
        'lblLoopAPh7Unit
        '
        Me.lblLoopAPh7Unit.AutoSize = True
        Me.lblLoopAPh7Unit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPh7Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPh7Unit.Location = New System.Drawing.Point(143, 131)
        Me.lblLoopAPh7Unit.Name = "lblLoopAPh7Unit"
        Me.lblLoopAPh7Unit.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopAPh7Unit.TabIndex = 23
        Me.lblLoopAPh7Unit.Text = "A"
        '
        'nudLoopAPh7IOffset
        '
        Me.nudLoopAPh7IOffset.BackColor = System.Drawing.Color.White
        Me.nudLoopAPh7IOffset.DecimalPlaces = 3
        Me.nudLoopAPh7IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAPh7IOffset.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopAPh7IOffset.Location = New System.Drawing.Point(74, 128)
        Me.nudLoopAPh7IOffset.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopAPh7IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopAPh7IOffset.Name = "nudLoopAPh7IOffset"
        Me.nudLoopAPh7IOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAPh7IOffset.TabIndex = 8
        Me.nudLoopAPh7IOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAPh7Offset
        '
        Me.lblLoopAPh7Offset.AutoSize = True
        Me.lblLoopAPh7Offset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPh7Offset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPh7Offset.Location = New System.Drawing.Point(6, 130)
        Me.lblLoopAPh7Offset.Name = "lblLoopAPh7Offset"
        Me.lblLoopAPh7Offset.Size = New System.Drawing.Size(65, 14)
        Me.lblLoopAPh7Offset.TabIndex = 21
        Me.lblLoopAPh7Offset.Text = "Ph7 Ioffset"
        '
        'lblLoopAPh5Unit
        '
        Me.lblLoopAPh5Unit.AutoSize = True
        Me.lblLoopAPh5Unit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPh5Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPh5Unit.Location = New System.Drawing.Point(143, 104)
        Me.lblLoopAPh5Unit.Name = "lblLoopAPh5Unit"
        Me.lblLoopAPh5Unit.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopAPh5Unit.TabIndex = 20
        Me.lblLoopAPh5Unit.Text = "A"
        '
        'nudLoopAPh5IOffset
        '
        Me.nudLoopAPh5IOffset.BackColor = System.Drawing.Color.White
        Me.nudLoopAPh5IOffset.DecimalPlaces = 3
        Me.nudLoopAPh5IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAPh5IOffset.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopAPh5IOffset.Location = New System.Drawing.Point(74, 100)
        Me.nudLoopAPh5IOffset.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopAPh5IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopAPh5IOffset.Name = "nudLoopAPh5IOffset"
        Me.nudLoopAPh5IOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAPh5IOffset.TabIndex = 6
        Me.nudLoopAPh5IOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAPh5Offset
        '
        Me.lblLoopAPh5Offset.AutoSize = True
        Me.lblLoopAPh5Offset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPh5Offset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPh5Offset.Location = New System.Drawing.Point(6, 102)
        Me.lblLoopAPh5Offset.Name = "lblLoopAPh5Offset"
        Me.lblLoopAPh5Offset.Size = New System.Drawing.Size(65, 14)
        Me.lblLoopAPh5Offset.TabIndex = 18
        Me.lblLoopAPh5Offset.Text = "Ph5 Ioffset"
        '
        'lbl_LoopA_DCRTCUnit
        '
        Me.lbl_LoopA_DCRTCUnit.AutoSize = True
        Me.lbl_LoopA_DCRTCUnit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopA_DCRTCUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_DCRTCUnit.Location = New System.Drawing.Point(323, 19)
        Me.lbl_LoopA_DCRTCUnit.Name = "lbl_LoopA_DCRTCUnit"
        Me.lbl_LoopA_DCRTCUnit.Size = New System.Drawing.Size(48, 14)
        Me.lbl_LoopA_DCRTCUnit.TabIndex = 16
        Me.lbl_LoopA_DCRTCUnit.Text = "ppm/°C"
        '
        'lbl_LoopA_DCRTC
        '
        Me.lbl_LoopA_DCRTC.AutoSize = True
        Me.lbl_LoopA_DCRTC.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopA_DCRTC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_DCRTC.Location = New System.Drawing.Point(167, 19)
        Me.lbl_LoopA_DCRTC.Name = "lbl_LoopA_DCRTC"
        Me.lbl_LoopA_DCRTC.Size = New System.Drawing.Size(75, 14)
        Me.lbl_LoopA_DCRTC.TabIndex = 14
        Me.lbl_LoopA_DCRTC.Text = "Isen Gain TC"
        '
        'lblLoopAPh4Unit
        '
        Me.lblLoopAPh4Unit.AutoSize = True
        Me.lblLoopAPh4Unit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPh4Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPh4Unit.Location = New System.Drawing.Point(357, 76)
        Me.lblLoopAPh4Unit.Name = "lblLoopAPh4Unit"
        Me.lblLoopAPh4Unit.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopAPh4Unit.TabIndex = 13
        Me.lblLoopAPh4Unit.Text = "A"
        '
        'nudLoopAPh4IOffset
        '
        Me.nudLoopAPh4IOffset.BackColor = System.Drawing.Color.White
        Me.nudLoopAPh4IOffset.DecimalPlaces = 3
        Me.nudLoopAPh4IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAPh4IOffset.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopAPh4IOffset.Location = New System.Drawing.Point(287, 72)
        Me.nudLoopAPh4IOffset.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopAPh4IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopAPh4IOffset.Name = "nudLoopAPh4IOffset"
        Me.nudLoopAPh4IOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAPh4IOffset.TabIndex = 5
        Me.nudLoopAPh4IOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAPh4Offset
        '
        Me.lblLoopAPh4Offset.AutoSize = True
        Me.lblLoopAPh4Offset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPh4Offset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPh4Offset.Location = New System.Drawing.Point(220, 75)
        Me.lblLoopAPh4Offset.Name = "lblLoopAPh4Offset"
        Me.lblLoopAPh4Offset.Size = New System.Drawing.Size(65, 14)
        Me.lblLoopAPh4Offset.TabIndex = 11
        Me.lblLoopAPh4Offset.Text = "Ph4 Ioffset"
        '
        'lblLoopAPh2Unit
        '
        Me.lblLoopAPh2Unit.AutoSize = True
        Me.lblLoopAPh2Unit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPh2Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPh2Unit.Location = New System.Drawing.Point(357, 48)
        Me.lblLoopAPh2Unit.Name = "lblLoopAPh2Unit"
        Me.lblLoopAPh2Unit.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopAPh2Unit.TabIndex = 10
        Me.lblLoopAPh2Unit.Text = "A"
        '
        'nudLoopAPh2IOffset
        '
        Me.nudLoopAPh2IOffset.BackColor = System.Drawing.Color.White
        Me.nudLoopAPh2IOffset.DecimalPlaces = 3
        Me.nudLoopAPh2IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAPh2IOffset.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopAPh2IOffset.Location = New System.Drawing.Point(287, 44)
        Me.nudLoopAPh2IOffset.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopAPh2IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopAPh2IOffset.Name = "nudLoopAPh2IOffset"
        Me.nudLoopAPh2IOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAPh2IOffset.TabIndex = 3
        Me.nudLoopAPh2IOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAPh2Offset
        '
        Me.lblLoopAPh2Offset.AutoSize = True
        Me.lblLoopAPh2Offset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPh2Offset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPh2Offset.Location = New System.Drawing.Point(220, 47)
        Me.lblLoopAPh2Offset.Name = "lblLoopAPh2Offset"
        Me.lblLoopAPh2Offset.Size = New System.Drawing.Size(65, 14)
        Me.lblLoopAPh2Offset.TabIndex = 8
        Me.lblLoopAPh2Offset.Text = "Ph2 Ioffset"
        '
        'lblLoopAPh3Unit
        '
        Me.lblLoopAPh3Unit.AutoSize = True
        Me.lblLoopAPh3Unit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPh3Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPh3Unit.Location = New System.Drawing.Point(143, 76)
        Me.lblLoopAPh3Unit.Name = "lblLoopAPh3Unit"
        Me.lblLoopAPh3Unit.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopAPh3Unit.TabIndex = 7
        Me.lblLoopAPh3Unit.Text = "A"
        '
        'nudLoopAPh3IOffset
        '
        Me.nudLoopAPh3IOffset.BackColor = System.Drawing.Color.White
        Me.nudLoopAPh3IOffset.DecimalPlaces = 3
        Me.nudLoopAPh3IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAPh3IOffset.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopAPh3IOffset.Location = New System.Drawing.Point(74, 72)
        Me.nudLoopAPh3IOffset.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopAPh3IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopAPh3IOffset.Name = "nudLoopAPh3IOffset"
        Me.nudLoopAPh3IOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAPh3IOffset.TabIndex = 4
        Me.nudLoopAPh3IOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAPh3Offset
        '
        Me.lblLoopAPh3Offset.AutoSize = True
        Me.lblLoopAPh3Offset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPh3Offset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPh3Offset.Location = New System.Drawing.Point(6, 74)
        Me.lblLoopAPh3Offset.Name = "lblLoopAPh3Offset"
        Me.lblLoopAPh3Offset.Size = New System.Drawing.Size(65, 14)
        Me.lblLoopAPh3Offset.TabIndex = 5
        Me.lblLoopAPh3Offset.Text = "Ph3 Ioffset"
        '
        'lblLoopAPh1Unit
        '
        Me.lblLoopAPh1Unit.AutoSize = True
        Me.lblLoopAPh1Unit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPh1Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPh1Unit.Location = New System.Drawing.Point(143, 48)
        Me.lblLoopAPh1Unit.Name = "lblLoopAPh1Unit"
        Me.lblLoopAPh1Unit.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopAPh1Unit.TabIndex = 4
        Me.lblLoopAPh1Unit.Text = "A"
        '
        'nudLoopAPh1IOffset
        '
        Me.nudLoopAPh1IOffset.BackColor = System.Drawing.Color.White
        Me.nudLoopAPh1IOffset.DecimalPlaces = 3
        Me.nudLoopAPh1IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAPh1IOffset.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopAPh1IOffset.Location = New System.Drawing.Point(74, 44)
        Me.nudLoopAPh1IOffset.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopAPh1IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopAPh1IOffset.Name = "nudLoopAPh1IOffset"
        Me.nudLoopAPh1IOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAPh1IOffset.TabIndex = 2
        Me.nudLoopAPh1IOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAPh1Offset
        '
        Me.lblLoopAPh1Offset.AutoSize = True
        Me.lblLoopAPh1Offset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPh1Offset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPh1Offset.Location = New System.Drawing.Point(6, 46)
        Me.lblLoopAPh1Offset.Name = "lblLoopAPh1Offset"
        Me.lblLoopAPh1Offset.Size = New System.Drawing.Size(65, 14)
        Me.lblLoopAPh1Offset.TabIndex = 2
        Me.lblLoopAPh1Offset.Text = "Ph1 Ioffset"
        '
        'nudLoopAIsenGain
        '
        Me.nudLoopAIsenGain.BackColor = System.Drawing.Color.White
        Me.nudLoopAIsenGain.DecimalPlaces = 4
        Me.nudLoopAIsenGain.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAIsenGain.Increment = New Decimal(New Integer() {1953125, 0, 0, 589824})
        Me.nudLoopAIsenGain.Location = New System.Drawing.Point(72, 16)
        Me.nudLoopAIsenGain.Maximum = New Decimal(New Integer() {1998047, 0, 0, 393216})
        Me.nudLoopAIsenGain.Name = "nudLoopAIsenGain"
        Me.nudLoopAIsenGain.Size = New System.Drawing.Size(69, 20)
        Me.nudLoopAIsenGain.TabIndex = 0
        Me.nudLoopAIsenGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAIsenGain.Value = New Decimal(New Integer() {1953125, 0, 0, 589824})
        '
        'lbl_LoopA_IsenGain
        '
        Me.lbl_LoopA_IsenGain.AutoSize = True
        Me.lbl_LoopA_IsenGain.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopA_IsenGain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_IsenGain.Location = New System.Drawing.Point(6, 18)
        Me.lbl_LoopA_IsenGain.Name = "lbl_LoopA_IsenGain"
        Me.lbl_LoopA_IsenGain.Size = New System.Drawing.Size(57, 14)
        Me.lbl_LoopA_IsenGain.TabIndex = 0
        Me.lbl_LoopA_IsenGain.Text = "Isen Gain"
        '
        'grp_LoopA_ExistingNetwork
        '
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopAtMismatch)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.txtLoopAtNetwork)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.txtLoopADCReff)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lbl_LoopA_CalculatedCharacteristics)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.txtLoopAtLDCR)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopAtMismatchUnit)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopADCReff)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.txtLoopALeff)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopADCReffUnit)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopARcUnit)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.nudLoopARb)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopALeff)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.nudLoopAMismatch)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopALeffUnit)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.nudLoopARc)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopARbUnit)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lbl_LoopA_ExistingCharacteristics)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopAtLDCR)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopACb)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopARb)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopAtNetworkUnit)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopAtLDCRUnit)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.cboLoopACb)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopACbUnit)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lblLoopAtNetwork)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.chkLoopAUseRc)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.txtLoopAImaxCapability)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.txtLoopAImaxRequirement)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lbl_LoopA_ImaxRequirementUnit)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lbl_LoopA_ImaxRequirement)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lbl_LoopA_ImaxCapabilityUnit)
        Me.grp_LoopA_ExistingNetwork.Controls.Add(Me.lbl_LoopA_ImaxCapability)
        Me.grp_LoopA_ExistingNetwork.ForeColor = System.Drawing.Color.Blue
        Me.grp_LoopA_ExistingNetwork.Location = New System.Drawing.Point(394, 16)
        Me.grp_LoopA_ExistingNetwork.Name = "grp_LoopA_ExistingNetwork"
        Me.grp_LoopA_ExistingNetwork.Size = New System.Drawing.Size(263, 404)
        Me.grp_LoopA_ExistingNetwork.TabIndex = 4
        Me.grp_LoopA_ExistingNetwork.TabStop = False
        Me.grp_LoopA_ExistingNetwork.Text = "Existing Network"
        '
        'lblLoopAtMismatch
        '
        Me.lblLoopAtMismatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAtMismatch.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAtMismatch.Location = New System.Drawing.Point(48, 129)
        Me.lblLoopAtMismatch.Name = "lblLoopAtMismatch"
        Me.lblLoopAtMismatch.Size = New System.Drawing.Size(76, 40)
        Me.lblLoopAtMismatch.TabIndex = 69
        Me.lblLoopAtMismatch.Text = "τ (network) mismatch measured"
        Me.lblLoopAtMismatch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopAtNetwork
        '
        Me.txtLoopAtNetwork.BackColor = System.Drawing.Color.White
        Me.txtLoopAtNetwork.Enabled = False
        Me.txtLoopAtNetwork.Location = New System.Drawing.Point(130, 279)
        Me.txtLoopAtNetwork.Name = "txtLoopAtNetwork"
        Me.txtLoopAtNetwork.Size = New System.Drawing.Size(71, 22)
        Me.txtLoopAtNetwork.TabIndex = 54
        Me.txtLoopAtNetwork.Text = "1"
        Me.txtLoopAtNetwork.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopADCReff
        '
        Me.txtLoopADCReff.BackColor = System.Drawing.Color.White
        Me.txtLoopADCReff.Enabled = False
        Me.txtLoopADCReff.Location = New System.Drawing.Point(130, 196)
        Me.txtLoopADCReff.Name = "txtLoopADCReff"
        Me.txtLoopADCReff.Size = New System.Drawing.Size(71, 22)
        Me.txtLoopADCReff.TabIndex = 49
        Me.txtLoopADCReff.Text = "1"
        Me.txtLoopADCReff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_LoopA_CalculatedCharacteristics
        '
        Me.lbl_LoopA_CalculatedCharacteristics.AutoSize = True
        Me.lbl_LoopA_CalculatedCharacteristics.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopA_CalculatedCharacteristics.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_CalculatedCharacteristics.Location = New System.Drawing.Point(58, 176)
        Me.lbl_LoopA_CalculatedCharacteristics.Name = "lbl_LoopA_CalculatedCharacteristics"
        Me.lbl_LoopA_CalculatedCharacteristics.Size = New System.Drawing.Size(170, 12)
        Me.lbl_LoopA_CalculatedCharacteristics.TabIndex = 60
        Me.lbl_LoopA_CalculatedCharacteristics.Text = "Calculated Characteristics:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtLoopAtLDCR
        '
        Me.txtLoopAtLDCR.BackColor = System.Drawing.Color.White
        Me.txtLoopAtLDCR.Enabled = False
        Me.txtLoopAtLDCR.Location = New System.Drawing.Point(130, 254)
        Me.txtLoopAtLDCR.Name = "txtLoopAtLDCR"
        Me.txtLoopAtLDCR.Size = New System.Drawing.Size(71, 22)
        Me.txtLoopAtLDCR.TabIndex = 52
        Me.txtLoopAtLDCR.Text = "1"
        Me.txtLoopAtLDCR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAtMismatchUnit
        '
        Me.lblLoopAtMismatchUnit.AutoSize = True
        Me.lblLoopAtMismatchUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAtMismatchUnit.Location = New System.Drawing.Point(201, 139)
        Me.lblLoopAtMismatchUnit.Name = "lblLoopAtMismatchUnit"
        Me.lblLoopAtMismatchUnit.Size = New System.Drawing.Size(15, 15)
        Me.lblLoopAtMismatchUnit.TabIndex = 59
        Me.lblLoopAtMismatchUnit.Text = "%"
        '
        'lblLoopADCReff
        '
        Me.lblLoopADCReff.AutoSize = True
        Me.lblLoopADCReff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopADCReff.Location = New System.Drawing.Point(39, 201)
        Me.lblLoopADCReff.Name = "lblLoopADCReff"
        Me.lblLoopADCReff.Size = New System.Drawing.Size(85, 15)
        Me.lblLoopADCReff.TabIndex = 61
        Me.lblLoopADCReff.Text = "DCReff@25°C"
        '
        'txtLoopALeff
        '
        Me.txtLoopALeff.BackColor = System.Drawing.Color.White
        Me.txtLoopALeff.Enabled = False
        Me.txtLoopALeff.Location = New System.Drawing.Point(130, 226)
        Me.txtLoopALeff.Name = "txtLoopALeff"
        Me.txtLoopALeff.Size = New System.Drawing.Size(71, 22)
        Me.txtLoopALeff.TabIndex = 50
        Me.txtLoopALeff.Text = "1"
        Me.txtLoopALeff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopADCReffUnit
        '
        Me.lblLoopADCReffUnit.AutoSize = True
        Me.lblLoopADCReffUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopADCReffUnit.Location = New System.Drawing.Point(203, 201)
        Me.lblLoopADCReffUnit.Name = "lblLoopADCReffUnit"
        Me.lblLoopADCReffUnit.Size = New System.Drawing.Size(27, 15)
        Me.lblLoopADCReffUnit.TabIndex = 62
        Me.lblLoopADCReffUnit.Text = "mΩ"
        '
        'lblLoopARcUnit
        '
        Me.lblLoopARcUnit.AutoSize = True
        Me.lblLoopARcUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopARcUnit.Location = New System.Drawing.Point(200, 110)
        Me.lblLoopARcUnit.Name = "lblLoopARcUnit"
        Me.lblLoopARcUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopARcUnit.TabIndex = 56
        Me.lblLoopARcUnit.Text = "Ω"
        '
        'nudLoopARb
        '
        Me.nudLoopARb.BackColor = System.Drawing.Color.White
        Me.nudLoopARb.Location = New System.Drawing.Point(127, 78)
        Me.nudLoopARb.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudLoopARb.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopARb.Name = "nudLoopARb"
        Me.nudLoopARb.Size = New System.Drawing.Size(71, 22)
        Me.nudLoopARb.TabIndex = 44
        Me.nudLoopARb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopARb.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblLoopALeff
        '
        Me.lblLoopALeff.AutoSize = True
        Me.lblLoopALeff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopALeff.Location = New System.Drawing.Point(58, 229)
        Me.lblLoopALeff.Name = "lblLoopALeff"
        Me.lblLoopALeff.Size = New System.Drawing.Size(66, 15)
        Me.lblLoopALeff.TabIndex = 63
        Me.lblLoopALeff.Text = "Leff@25°C"
        '
        'nudLoopAMismatch
        '
        Me.nudLoopAMismatch.BackColor = System.Drawing.Color.White
        Me.nudLoopAMismatch.Location = New System.Drawing.Point(127, 136)
        Me.nudLoopAMismatch.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.nudLoopAMismatch.Minimum = New Decimal(New Integer() {300, 0, 0, -2147483648})
        Me.nudLoopAMismatch.Name = "nudLoopAMismatch"
        Me.nudLoopAMismatch.Size = New System.Drawing.Size(71, 22)
        Me.nudLoopAMismatch.TabIndex = 47
        Me.nudLoopAMismatch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopALeffUnit
        '
        Me.lblLoopALeffUnit.AutoSize = True
        Me.lblLoopALeffUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopALeffUnit.Location = New System.Drawing.Point(203, 229)
        Me.lblLoopALeffUnit.Name = "lblLoopALeffUnit"
        Me.lblLoopALeffUnit.Size = New System.Drawing.Size(23, 15)
        Me.lblLoopALeffUnit.TabIndex = 64
        Me.lblLoopALeffUnit.Text = "nH"
        '
        'nudLoopARc
        '
        Me.nudLoopARc.BackColor = System.Drawing.Color.White
        Me.nudLoopARc.Location = New System.Drawing.Point(127, 107)
        Me.nudLoopARc.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudLoopARc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopARc.Name = "nudLoopARc"
        Me.nudLoopARc.Size = New System.Drawing.Size(71, 22)
        Me.nudLoopARc.TabIndex = 45
        Me.nudLoopARc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopARc.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblLoopARbUnit
        '
        Me.lblLoopARbUnit.AutoSize = True
        Me.lblLoopARbUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopARbUnit.Location = New System.Drawing.Point(200, 81)
        Me.lblLoopARbUnit.Name = "lblLoopARbUnit"
        Me.lblLoopARbUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopARbUnit.TabIndex = 55
        Me.lblLoopARbUnit.Text = "Ω"
        '
        'lbl_LoopA_ExistingCharacteristics
        '
        Me.lbl_LoopA_ExistingCharacteristics.AutoSize = True
        Me.lbl_LoopA_ExistingCharacteristics.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopA_ExistingCharacteristics.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_ExistingCharacteristics.Location = New System.Drawing.Point(17, 30)
        Me.lbl_LoopA_ExistingCharacteristics.Name = "lbl_LoopA_ExistingCharacteristics"
        Me.lbl_LoopA_ExistingCharacteristics.Size = New System.Drawing.Size(238, 12)
        Me.lbl_LoopA_ExistingCharacteristics.TabIndex = 46
        Me.lbl_LoopA_ExistingCharacteristics.Text = "Enter parameters of existing network:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblLoopAtLDCR
        '
        Me.lblLoopAtLDCR.AutoSize = True
        Me.lblLoopAtLDCR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAtLDCR.Location = New System.Drawing.Point(65, 257)
        Me.lblLoopAtLDCR.Name = "lblLoopAtLDCR"
        Me.lblLoopAtLDCR.Size = New System.Drawing.Size(59, 15)
        Me.lblLoopAtLDCR.TabIndex = 65
        Me.lblLoopAtLDCR.Text = "τ (L/DCR)"
        '
        'lblLoopACb
        '
        Me.lblLoopACb.AutoSize = True
        Me.lblLoopACb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopACb.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopACb.Location = New System.Drawing.Point(102, 51)
        Me.lblLoopACb.Name = "lblLoopACb"
        Me.lblLoopACb.Size = New System.Drawing.Size(22, 13)
        Me.lblLoopACb.TabIndex = 48
        Me.lblLoopACb.Text = "Cb"
        '
        'lblLoopARb
        '
        Me.lblLoopARb.AutoSize = True
        Me.lblLoopARb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopARb.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopARb.Location = New System.Drawing.Point(102, 82)
        Me.lblLoopARb.Name = "lblLoopARb"
        Me.lblLoopARb.Size = New System.Drawing.Size(23, 13)
        Me.lblLoopARb.TabIndex = 53
        Me.lblLoopARb.Text = "Rb"
        '
        'lblLoopAtNetworkUnit
        '
        Me.lblLoopAtNetworkUnit.AutoSize = True
        Me.lblLoopAtNetworkUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAtNetworkUnit.Location = New System.Drawing.Point(203, 282)
        Me.lblLoopAtNetworkUnit.Name = "lblLoopAtNetworkUnit"
        Me.lblLoopAtNetworkUnit.Size = New System.Drawing.Size(21, 15)
        Me.lblLoopAtNetworkUnit.TabIndex = 68
        Me.lblLoopAtNetworkUnit.Text = "µS"
        '
        'lblLoopAtLDCRUnit
        '
        Me.lblLoopAtLDCRUnit.AutoSize = True
        Me.lblLoopAtLDCRUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAtLDCRUnit.Location = New System.Drawing.Point(203, 257)
        Me.lblLoopAtLDCRUnit.Name = "lblLoopAtLDCRUnit"
        Me.lblLoopAtLDCRUnit.Size = New System.Drawing.Size(21, 15)
        Me.lblLoopAtLDCRUnit.TabIndex = 66
        Me.lblLoopAtLDCRUnit.Text = "µS"
        '
        'cboLoopACb
        '
        Me.cboLoopACb.BackColor = System.Drawing.Color.White
        Me.cboLoopACb.FormattingEnabled = True
        Me.cboLoopACb.Items.AddRange(New Object() {"0.10", "0.15", "0.22", "0.33", "0.47", "0.68", "1.00", "1.50", "2.20", "3.30", "4.70", "6.80", "10.0", "22.0"})
        Me.cboLoopACb.Location = New System.Drawing.Point(127, 48)
        Me.cboLoopACb.Name = "cboLoopACb"
        Me.cboLoopACb.Size = New System.Drawing.Size(71, 23)
        Me.cboLoopACb.TabIndex = 43
        Me.cboLoopACb.Text = "0.10"
        '
        'lblLoopACbUnit
        '
        Me.lblLoopACbUnit.AutoSize = True
        Me.lblLoopACbUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopACbUnit.Location = New System.Drawing.Point(201, 51)
        Me.lblLoopACbUnit.Name = "lblLoopACbUnit"
        Me.lblLoopACbUnit.Size = New System.Drawing.Size(21, 15)
        Me.lblLoopACbUnit.TabIndex = 51
        Me.lblLoopACbUnit.Text = "µF"
        '
        'lblLoopAtNetwork
        '
        Me.lblLoopAtNetwork.AutoSize = True
        Me.lblLoopAtNetwork.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAtNetwork.Location = New System.Drawing.Point(53, 282)
        Me.lblLoopAtNetwork.Name = "lblLoopAtNetwork"
        Me.lblLoopAtNetwork.Size = New System.Drawing.Size(71, 15)
        Me.lblLoopAtNetwork.TabIndex = 67
        Me.lblLoopAtNetwork.Text = "τ (network)"
        '
        'chkLoopAUseRc
        '
        Me.chkLoopAUseRc.AutoSize = True
        Me.chkLoopAUseRc.Checked = True
        Me.chkLoopAUseRc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLoopAUseRc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopAUseRc.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopAUseRc.Location = New System.Drawing.Point(35, 109)
        Me.chkLoopAUseRc.Name = "chkLoopAUseRc"
        Me.chkLoopAUseRc.Size = New System.Drawing.Size(90, 17)
        Me.chkLoopAUseRc.TabIndex = 57
        Me.chkLoopAUseRc.Text = "Use Rc/Rb"
        Me.chkLoopAUseRc.UseVisualStyleBackColor = True
        '
        'txtLoopAImaxCapability
        '
        Me.txtLoopAImaxCapability.BackColor = System.Drawing.Color.White
        Me.txtLoopAImaxCapability.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAImaxCapability.Enabled = False
        Me.txtLoopAImaxCapability.Location = New System.Drawing.Point(130, 317)
        Me.txtLoopAImaxCapability.Name = "txtLoopAImaxCapability"
        Me.txtLoopAImaxCapability.ReadOnly = True
        Me.txtLoopAImaxCapability.Size = New System.Drawing.Size(71, 22)
        Me.txtLoopAImaxCapability.TabIndex = 0
        Me.txtLoopAImaxCapability.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopAImaxRequirement
        '
        Me.txtLoopAImaxRequirement.BackColor = System.Drawing.Color.White
        Me.txtLoopAImaxRequirement.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAImaxRequirement.Enabled = False
        Me.txtLoopAImaxRequirement.Location = New System.Drawing.Point(130, 355)
        Me.txtLoopAImaxRequirement.Name = "txtLoopAImaxRequirement"
        Me.txtLoopAImaxRequirement.ReadOnly = True
        Me.txtLoopAImaxRequirement.Size = New System.Drawing.Size(71, 22)
        Me.txtLoopAImaxRequirement.TabIndex = 1
        Me.txtLoopAImaxRequirement.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_LoopA_ImaxRequirementUnit
        '
        Me.lbl_LoopA_ImaxRequirementUnit.AutoSize = True
        Me.lbl_LoopA_ImaxRequirementUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_ImaxRequirementUnit.Location = New System.Drawing.Point(203, 358)
        Me.lbl_LoopA_ImaxRequirementUnit.Name = "lbl_LoopA_ImaxRequirementUnit"
        Me.lbl_LoopA_ImaxRequirementUnit.Size = New System.Drawing.Size(37, 15)
        Me.lbl_LoopA_ImaxRequirementUnit.TabIndex = 42
        Me.lbl_LoopA_ImaxRequirementUnit.Text = "A/ph"
        '
        'lbl_LoopA_ImaxRequirement
        '
        Me.lbl_LoopA_ImaxRequirement.AutoSize = True
        Me.lbl_LoopA_ImaxRequirement.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_ImaxRequirement.Location = New System.Drawing.Point(46, 351)
        Me.lbl_LoopA_ImaxRequirement.Name = "lbl_LoopA_ImaxRequirement"
        Me.lbl_LoopA_ImaxRequirement.Size = New System.Drawing.Size(77, 30)
        Me.lbl_LoopA_ImaxRequirement.TabIndex = 41
        Me.lbl_LoopA_ImaxRequirement.Text = "Min. Imax" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "requirement" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lbl_LoopA_ImaxRequirement.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_LoopA_ImaxCapabilityUnit
        '
        Me.lbl_LoopA_ImaxCapabilityUnit.AutoSize = True
        Me.lbl_LoopA_ImaxCapabilityUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_ImaxCapabilityUnit.Location = New System.Drawing.Point(203, 320)
        Me.lbl_LoopA_ImaxCapabilityUnit.Name = "lbl_LoopA_ImaxCapabilityUnit"
        Me.lbl_LoopA_ImaxCapabilityUnit.Size = New System.Drawing.Size(37, 15)
        Me.lbl_LoopA_ImaxCapabilityUnit.TabIndex = 39
        Me.lbl_LoopA_ImaxCapabilityUnit.Text = "A/ph"
        '
        'lbl_LoopA_ImaxCapability
        '
        Me.lbl_LoopA_ImaxCapability.AutoSize = True
        Me.lbl_LoopA_ImaxCapability.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_ImaxCapability.Location = New System.Drawing.Point(35, 315)
        Me.lbl_LoopA_ImaxCapability.Name = "lbl_LoopA_ImaxCapability"
        Me.lbl_LoopA_ImaxCapability.Size = New System.Drawing.Size(94, 30)
        Me.lbl_LoopA_ImaxCapability.TabIndex = 38
        Me.lbl_LoopA_ImaxCapability.Text = "Imax digitized" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "       Capability" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'tabLoopB
        '
        Me.tabLoopB.BackColor = System.Drawing.Color.Azure
        Me.tabLoopB.Controls.Add(Me.cboLoopBCurrentSenseType)
        Me.tabLoopB.Controls.Add(Me.cboLoopBPowerStage)
        Me.tabLoopB.Controls.Add(Me.pnlLoopBControls)
        Me.tabLoopB.Controls.Add(Me.Label3)
        Me.tabLoopB.Controls.Add(Me.Label71)
        Me.tabLoopB.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopB.Name = "tabLoopB"
        Me.tabLoopB.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopB.Size = New System.Drawing.Size(676, 458)
        Me.tabLoopB.TabIndex = 1
        Me.tabLoopB.Text = "Loop B"
        '
        'cboLoopBCurrentSenseType
        '
        Me.cboLoopBCurrentSenseType.BackColor = System.Drawing.Color.White
        Me.cboLoopBCurrentSenseType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBCurrentSenseType.Enabled = False
        Me.cboLoopBCurrentSenseType.FormattingEnabled = True
        Me.cboLoopBCurrentSenseType.Items.AddRange(New Object() {"DCR", "Non-DCR"})
        Me.cboLoopBCurrentSenseType.Location = New System.Drawing.Point(195, 11)
        Me.cboLoopBCurrentSenseType.Name = "cboLoopBCurrentSenseType"
        Me.cboLoopBCurrentSenseType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBCurrentSenseType.Size = New System.Drawing.Size(128, 23)
        Me.cboLoopBCurrentSenseType.TabIndex = 15
        '
        'cboLoopBPowerStage
        '
        Me.cboLoopBPowerStage.BackColor = System.Drawing.Color.White
        Me.cboLoopBPowerStage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBPowerStage.FormattingEnabled = True
        Me.cboLoopBPowerStage.Items.AddRange(New Object() {"N/A (DCR)", "Traveler/Voyager", "Big Rock", "N/A (Sense Resistor)"})
        Me.cboLoopBPowerStage.Location = New System.Drawing.Point(468, 11)
        Me.cboLoopBPowerStage.Name = "cboLoopBPowerStage"
        Me.cboLoopBPowerStage.Size = New System.Drawing.Size(138, 23)
        Me.cboLoopBPowerStage.TabIndex = 0
        '
        'pnlLoopBControls
        '
        Me.pnlLoopBControls.Controls.Add(Me.grp_LoopB_CurrentReadingTuning)
        Me.pnlLoopBControls.Controls.Add(Me.picLoopBCurrentSenseCircuit)
        Me.pnlLoopBControls.Controls.Add(Me.grp_LoopB_ExistingNetwork)
        Me.pnlLoopBControls.Location = New System.Drawing.Point(10, 33)
        Me.pnlLoopBControls.Name = "pnlLoopBControls"
        Me.pnlLoopBControls.Size = New System.Drawing.Size(660, 423)
        Me.pnlLoopBControls.TabIndex = 16
        '
        'grp_LoopB_CurrentReadingTuning
        '
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.nudLoopBIsenGainTC)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.grp_LoopB_IsenseGainAdjustByIout)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.lbl_LoopB_DCRTCUnit)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.lbl_LoopB_DCRTC)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.lblLoopBPh4Unit)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.nudLoopBPh4IOffset)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.lblLoopBPh4Offset)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.lblLoopBPh2Unit)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.nudLoopBPh2IOffset)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.lblLoopBPh2Offset)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.lblLoopBPh3Unit)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.nudLoopBPh3IOffset)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.lblLoopBPh3Offset)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.lblLoopBPh1Unit)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.nudLoopBPh1IOffset)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.lblLoopBPh1Offset)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.nudLoopBIsenGain)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.lbl_LoopB_IsenGain)
        Me.grp_LoopB_CurrentReadingTuning.ForeColor = System.Drawing.Color.Blue
        Me.grp_LoopB_CurrentReadingTuning.Location = New System.Drawing.Point(13, 172)
        Me.grp_LoopB_CurrentReadingTuning.Name = "grp_LoopB_CurrentReadingTuning"
        Me.grp_LoopB_CurrentReadingTuning.Size = New System.Drawing.Size(375, 247)
        Me.grp_LoopB_CurrentReadingTuning.TabIndex = 9
        Me.grp_LoopB_CurrentReadingTuning.TabStop = False
        Me.grp_LoopB_CurrentReadingTuning.Text = "Current Reading Tuning"
        '
        'nudLoopBIsenGainTC
        '
        Me.nudLoopBIsenGainTC.BackColor = System.Drawing.Color.White
        Me.nudLoopBIsenGainTC.DecimalPlaces = 2
        Me.nudLoopBIsenGainTC.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBIsenGainTC.Increment = New Decimal(New Integer() {12207031, 0, 0, 327680})
        Me.nudLoopBIsenGainTC.Location = New System.Drawing.Point(245, 16)
        Me.nudLoopBIsenGainTC.Maximum = New Decimal(New Integer() {3112794, 0, 0, 131072})
        Me.nudLoopBIsenGainTC.Minimum = New Decimal(New Integer() {312501, 0, 0, -2147483648})
        Me.nudLoopBIsenGainTC.Name = "nudLoopBIsenGainTC"
        Me.nudLoopBIsenGainTC.Size = New System.Drawing.Size(79, 20)
        Me.nudLoopBIsenGainTC.TabIndex = 1
        Me.nudLoopBIsenGainTC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grp_LoopB_IsenseGainAdjustByIout
        '
        Me.grp_LoopB_IsenseGainAdjustByIout.Controls.Add(Me.txtLoopBGainAdjust)
        Me.grp_LoopB_IsenseGainAdjustByIout.Controls.Add(Me.txtLoopBCondition)
        Me.grp_LoopB_IsenseGainAdjustByIout.Controls.Add(Me.lbl_LoopB_GainAdjust)
        Me.grp_LoopB_IsenseGainAdjustByIout.Controls.Add(Me.lbl_LoopB_ConditionUnit)
        Me.grp_LoopB_IsenseGainAdjustByIout.Controls.Add(Me.lbl_LoopB_Condition)
        Me.grp_LoopB_IsenseGainAdjustByIout.ForeColor = System.Drawing.Color.Blue
        Me.grp_LoopB_IsenseGainAdjustByIout.Location = New System.Drawing.Point(39, 162)
        Me.grp_LoopB_IsenseGainAdjustByIout.Name = "grp_LoopB_IsenseGainAdjustByIout"
        Me.grp_LoopB_IsenseGainAdjustByIout.Size = New System.Drawing.Size(243, 79)
        Me.grp_LoopB_IsenseGainAdjustByIout.TabIndex = 17
        Me.grp_LoopB_IsenseGainAdjustByIout.TabStop = False
        Me.grp_LoopB_IsenseGainAdjustByIout.Text = "Isense Gain Adjust by Iout"
        '
        'txtLoopBGainAdjust
        '
        Me.txtLoopBGainAdjust.BackColor = System.Drawing.Color.White
        Me.txtLoopBGainAdjust.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBGainAdjust.Enabled = False
        Me.txtLoopBGainAdjust.Location = New System.Drawing.Point(98, 51)
        Me.txtLoopBGainAdjust.Name = "txtLoopBGainAdjust"
        Me.txtLoopBGainAdjust.ReadOnly = True
        Me.txtLoopBGainAdjust.Size = New System.Drawing.Size(83, 22)
        Me.txtLoopBGainAdjust.TabIndex = 1
        Me.txtLoopBGainAdjust.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBCondition
        '
        Me.txtLoopBCondition.BackColor = System.Drawing.Color.White
        Me.txtLoopBCondition.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBCondition.Enabled = False
        Me.txtLoopBCondition.Location = New System.Drawing.Point(98, 20)
        Me.txtLoopBCondition.Name = "txtLoopBCondition"
        Me.txtLoopBCondition.ReadOnly = True
        Me.txtLoopBCondition.Size = New System.Drawing.Size(83, 22)
        Me.txtLoopBCondition.TabIndex = 0
        Me.txtLoopBCondition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_LoopB_GainAdjust
        '
        Me.lbl_LoopB_GainAdjust.AutoSize = True
        Me.lbl_LoopB_GainAdjust.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopB_GainAdjust.Location = New System.Drawing.Point(20, 55)
        Me.lbl_LoopB_GainAdjust.Name = "lbl_LoopB_GainAdjust"
        Me.lbl_LoopB_GainAdjust.Size = New System.Drawing.Size(76, 15)
        Me.lbl_LoopB_GainAdjust.TabIndex = 11
        Me.lbl_LoopB_GainAdjust.Text = "Gain Adjust"
        '
        'lbl_LoopB_ConditionUnit
        '
        Me.lbl_LoopB_ConditionUnit.AutoSize = True
        Me.lbl_LoopB_ConditionUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopB_ConditionUnit.Location = New System.Drawing.Point(185, 25)
        Me.lbl_LoopB_ConditionUnit.Name = "lbl_LoopB_ConditionUnit"
        Me.lbl_LoopB_ConditionUnit.Size = New System.Drawing.Size(35, 15)
        Me.lbl_LoopB_ConditionUnit.TabIndex = 10
        Me.lbl_LoopB_ConditionUnit.Text = "A/Ph"
        '
        'lbl_LoopB_Condition
        '
        Me.lbl_LoopB_Condition.AutoSize = True
        Me.lbl_LoopB_Condition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopB_Condition.Location = New System.Drawing.Point(31, 24)
        Me.lbl_LoopB_Condition.Name = "lbl_LoopB_Condition"
        Me.lbl_LoopB_Condition.Size = New System.Drawing.Size(64, 15)
        Me.lbl_LoopB_Condition.TabIndex = 8
        Me.lbl_LoopB_Condition.Text = "Condition"
        '
        'lbl_LoopB_DCRTCUnit
        '
        Me.lbl_LoopB_DCRTCUnit.AutoSize = True
        Me.lbl_LoopB_DCRTCUnit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopB_DCRTCUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopB_DCRTCUnit.Location = New System.Drawing.Point(323, 19)
        Me.lbl_LoopB_DCRTCUnit.Name = "lbl_LoopB_DCRTCUnit"
        Me.lbl_LoopB_DCRTCUnit.Size = New System.Drawing.Size(48, 14)
        Me.lbl_LoopB_DCRTCUnit.TabIndex = 16
        Me.lbl_LoopB_DCRTCUnit.Text = "ppm/°C"
        '
        'lbl_LoopB_DCRTC
        '
        Me.lbl_LoopB_DCRTC.AutoSize = True
        Me.lbl_LoopB_DCRTC.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopB_DCRTC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopB_DCRTC.Location = New System.Drawing.Point(167, 19)
        Me.lbl_LoopB_DCRTC.Name = "lbl_LoopB_DCRTC"
        Me.lbl_LoopB_DCRTC.Size = New System.Drawing.Size(75, 14)
        Me.lbl_LoopB_DCRTC.TabIndex = 14
        Me.lbl_LoopB_DCRTC.Text = "Isen Gain TC"
        '
        'lblLoopBPh4Unit
        '
        Me.lblLoopBPh4Unit.AutoSize = True
        Me.lblLoopBPh4Unit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPh4Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPh4Unit.Location = New System.Drawing.Point(357, 76)
        Me.lblLoopBPh4Unit.Name = "lblLoopBPh4Unit"
        Me.lblLoopBPh4Unit.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopBPh4Unit.TabIndex = 13
        Me.lblLoopBPh4Unit.Text = "A"
        '
        'nudLoopBPh4IOffset
        '
        Me.nudLoopBPh4IOffset.BackColor = System.Drawing.Color.White
        Me.nudLoopBPh4IOffset.DecimalPlaces = 3
        Me.nudLoopBPh4IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBPh4IOffset.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopBPh4IOffset.Location = New System.Drawing.Point(287, 72)
        Me.nudLoopBPh4IOffset.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopBPh4IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopBPh4IOffset.Name = "nudLoopBPh4IOffset"
        Me.nudLoopBPh4IOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBPh4IOffset.TabIndex = 5
        Me.nudLoopBPh4IOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBPh4Offset
        '
        Me.lblLoopBPh4Offset.AutoSize = True
        Me.lblLoopBPh4Offset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPh4Offset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPh4Offset.Location = New System.Drawing.Point(220, 75)
        Me.lblLoopBPh4Offset.Name = "lblLoopBPh4Offset"
        Me.lblLoopBPh4Offset.Size = New System.Drawing.Size(65, 14)
        Me.lblLoopBPh4Offset.TabIndex = 11
        Me.lblLoopBPh4Offset.Text = "Ph4 Ioffset"
        '
        'lblLoopBPh2Unit
        '
        Me.lblLoopBPh2Unit.AutoSize = True
        Me.lblLoopBPh2Unit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPh2Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPh2Unit.Location = New System.Drawing.Point(357, 48)
        Me.lblLoopBPh2Unit.Name = "lblLoopBPh2Unit"
        Me.lblLoopBPh2Unit.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopBPh2Unit.TabIndex = 10
        Me.lblLoopBPh2Unit.Text = "A"
        '
        'nudLoopBPh2IOffset
        '
        Me.nudLoopBPh2IOffset.BackColor = System.Drawing.Color.White
        Me.nudLoopBPh2IOffset.DecimalPlaces = 3
        Me.nudLoopBPh2IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBPh2IOffset.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopBPh2IOffset.Location = New System.Drawing.Point(287, 44)
        Me.nudLoopBPh2IOffset.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopBPh2IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopBPh2IOffset.Name = "nudLoopBPh2IOffset"
        Me.nudLoopBPh2IOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBPh2IOffset.TabIndex = 3
        Me.nudLoopBPh2IOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBPh2Offset
        '
        Me.lblLoopBPh2Offset.AutoSize = True
        Me.lblLoopBPh2Offset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPh2Offset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPh2Offset.Location = New System.Drawing.Point(220, 47)
        Me.lblLoopBPh2Offset.Name = "lblLoopBPh2Offset"
        Me.lblLoopBPh2Offset.Size = New System.Drawing.Size(65, 14)
        Me.lblLoopBPh2Offset.TabIndex = 8
        Me.lblLoopBPh2Offset.Text = "Ph2 Ioffset"
        '
        'lblLoopBPh3Unit
        '
        Me.lblLoopBPh3Unit.AutoSize = True
        Me.lblLoopBPh3Unit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPh3Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPh3Unit.Location = New System.Drawing.Point(143, 76)
        Me.lblLoopBPh3Unit.Name = "lblLoopBPh3Unit"
        Me.lblLoopBPh3Unit.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopBPh3Unit.TabIndex = 7
        Me.lblLoopBPh3Unit.Text = "A"
        '
        'nudLoopBPh3IOffset
        '
        Me.nudLoopBPh3IOffset.BackColor = System.Drawing.Color.White
        Me.nudLoopBPh3IOffset.DecimalPlaces = 3
        Me.nudLoopBPh3IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBPh3IOffset.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopBPh3IOffset.Location = New System.Drawing.Point(74, 72)
        Me.nudLoopBPh3IOffset.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopBPh3IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopBPh3IOffset.Name = "nudLoopBPh3IOffset"
        Me.nudLoopBPh3IOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBPh3IOffset.TabIndex = 4
        Me.nudLoopBPh3IOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBPh3Offset
        '
        Me.lblLoopBPh3Offset.AutoSize = True
        Me.lblLoopBPh3Offset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPh3Offset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPh3Offset.Location = New System.Drawing.Point(6, 74)
        Me.lblLoopBPh3Offset.Name = "lblLoopBPh3Offset"
        Me.lblLoopBPh3Offset.Size = New System.Drawing.Size(65, 14)
        Me.lblLoopBPh3Offset.TabIndex = 5
        Me.lblLoopBPh3Offset.Text = "Ph3 Ioffset"
        '
        'lblLoopBPh1Unit
        '
        Me.lblLoopBPh1Unit.AutoSize = True
        Me.lblLoopBPh1Unit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPh1Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPh1Unit.Location = New System.Drawing.Point(143, 48)
        Me.lblLoopBPh1Unit.Name = "lblLoopBPh1Unit"
        Me.lblLoopBPh1Unit.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopBPh1Unit.TabIndex = 4
        Me.lblLoopBPh1Unit.Text = "A"
        '
        'nudLoopBPh1IOffset
        '
        Me.nudLoopBPh1IOffset.BackColor = System.Drawing.Color.White
        Me.nudLoopBPh1IOffset.DecimalPlaces = 3
        Me.nudLoopBPh1IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBPh1IOffset.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopBPh1IOffset.Location = New System.Drawing.Point(74, 44)
        Me.nudLoopBPh1IOffset.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopBPh1IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopBPh1IOffset.Name = "nudLoopBPh1IOffset"
        Me.nudLoopBPh1IOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBPh1IOffset.TabIndex = 2
        Me.nudLoopBPh1IOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBPh1Offset
        '
        Me.lblLoopBPh1Offset.AutoSize = True
        Me.lblLoopBPh1Offset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPh1Offset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPh1Offset.Location = New System.Drawing.Point(6, 46)
        Me.lblLoopBPh1Offset.Name = "lblLoopBPh1Offset"
        Me.lblLoopBPh1Offset.Size = New System.Drawing.Size(65, 14)
        Me.lblLoopBPh1Offset.TabIndex = 2
        Me.lblLoopBPh1Offset.Text = "Ph1 Ioffset"
        '
        'nudLoopBIsenGain
        '
        Me.nudLoopBIsenGain.BackColor = System.Drawing.Color.White
        Me.nudLoopBIsenGain.DecimalPlaces = 4
        Me.nudLoopBIsenGain.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBIsenGain.Increment = New Decimal(New Integer() {1953125, 0, 0, 589824})
        Me.nudLoopBIsenGain.Location = New System.Drawing.Point(72, 16)
        Me.nudLoopBIsenGain.Maximum = New Decimal(New Integer() {1998047, 0, 0, 393216})
        Me.nudLoopBIsenGain.Name = "nudLoopBIsenGain"
        Me.nudLoopBIsenGain.Size = New System.Drawing.Size(69, 20)
        Me.nudLoopBIsenGain.TabIndex = 0
        Me.nudLoopBIsenGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBIsenGain.Value = New Decimal(New Integer() {1953125, 0, 0, 589824})
        '
        'lbl_LoopB_IsenGain
        '
        Me.lbl_LoopB_IsenGain.AutoSize = True
        Me.lbl_LoopB_IsenGain.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopB_IsenGain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopB_IsenGain.Location = New System.Drawing.Point(6, 18)
        Me.lbl_LoopB_IsenGain.Name = "lbl_LoopB_IsenGain"
        Me.lbl_LoopB_IsenGain.Size = New System.Drawing.Size(57, 14)
        Me.lbl_LoopB_IsenGain.TabIndex = 0
        Me.lbl_LoopB_IsenGain.Text = "Isen Gain"
        '
        'picLoopBCurrentSenseCircuit
        '
        Me.picLoopBCurrentSenseCircuit.Location = New System.Drawing.Point(31, 10)
        Me.picLoopBCurrentSenseCircuit.Name = "picLoopBCurrentSenseCircuit"
        Me.picLoopBCurrentSenseCircuit.Size = New System.Drawing.Size(282, 156)
        Me.picLoopBCurrentSenseCircuit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLoopBCurrentSenseCircuit.TabIndex = 0
        Me.picLoopBCurrentSenseCircuit.TabStop = False
        '
        'grp_LoopB_ExistingNetwork
        '
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBtMismatch)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.txtLoopBtNetwork)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.txtLoopBDCReff)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lbl_LoopB_CalculatedCharacteristics)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.txtLoopBtLDCR)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBtMismatchUnit)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBDCReff)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.txtLoopBLeff)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.chkLoopBUseRc)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBDCReffUnit)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBRcUnit)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.nudLoopBRb)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBLeff)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.nudLoopBMismatch)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBLeffUnit)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.nudLoopBRc)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBRbUnit)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lbl_LoopB_ExistingCharacteristics)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBtLDCR)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBCb)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBRb)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBtNetworkUnit)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBtLDCRUnit)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.cboLoopBCb)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBCbUnit)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBtNetwork)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.txtLoopBImaxCapability)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.txtLoopBImaxRequirement)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lbl_LoopB_ImaxRequirementUnit)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lbl_LoopB_ImaxRequirement)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lbl_LoopB_ImaxCapabilityUnit)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lbl_LoopB_ImaxCapability)
        Me.grp_LoopB_ExistingNetwork.ForeColor = System.Drawing.Color.Blue
        Me.grp_LoopB_ExistingNetwork.Location = New System.Drawing.Point(394, 16)
        Me.grp_LoopB_ExistingNetwork.Name = "grp_LoopB_ExistingNetwork"
        Me.grp_LoopB_ExistingNetwork.Size = New System.Drawing.Size(263, 404)
        Me.grp_LoopB_ExistingNetwork.TabIndex = 10
        Me.grp_LoopB_ExistingNetwork.TabStop = False
        Me.grp_LoopB_ExistingNetwork.Text = "Existing Network"
        '
        'lblLoopBtMismatch
        '
        Me.lblLoopBtMismatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBtMismatch.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBtMismatch.Location = New System.Drawing.Point(48, 129)
        Me.lblLoopBtMismatch.Name = "lblLoopBtMismatch"
        Me.lblLoopBtMismatch.Size = New System.Drawing.Size(76, 40)
        Me.lblLoopBtMismatch.TabIndex = 75
        Me.lblLoopBtMismatch.Text = "τ (network) mismatch measured"
        Me.lblLoopBtMismatch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopBtNetwork
        '
        Me.txtLoopBtNetwork.BackColor = System.Drawing.Color.White
        Me.txtLoopBtNetwork.Enabled = False
        Me.txtLoopBtNetwork.Location = New System.Drawing.Point(130, 279)
        Me.txtLoopBtNetwork.Name = "txtLoopBtNetwork"
        Me.txtLoopBtNetwork.Size = New System.Drawing.Size(71, 22)
        Me.txtLoopBtNetwork.TabIndex = 60
        Me.txtLoopBtNetwork.Text = "1"
        Me.txtLoopBtNetwork.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBDCReff
        '
        Me.txtLoopBDCReff.BackColor = System.Drawing.Color.White
        Me.txtLoopBDCReff.Enabled = False
        Me.txtLoopBDCReff.Location = New System.Drawing.Point(130, 196)
        Me.txtLoopBDCReff.Name = "txtLoopBDCReff"
        Me.txtLoopBDCReff.Size = New System.Drawing.Size(71, 22)
        Me.txtLoopBDCReff.TabIndex = 55
        Me.txtLoopBDCReff.Text = "1"
        Me.txtLoopBDCReff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_LoopB_CalculatedCharacteristics
        '
        Me.lbl_LoopB_CalculatedCharacteristics.AutoSize = True
        Me.lbl_LoopB_CalculatedCharacteristics.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopB_CalculatedCharacteristics.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopB_CalculatedCharacteristics.Location = New System.Drawing.Point(58, 176)
        Me.lbl_LoopB_CalculatedCharacteristics.Name = "lbl_LoopB_CalculatedCharacteristics"
        Me.lbl_LoopB_CalculatedCharacteristics.Size = New System.Drawing.Size(170, 12)
        Me.lbl_LoopB_CalculatedCharacteristics.TabIndex = 66
        Me.lbl_LoopB_CalculatedCharacteristics.Text = "Calculated Characteristics:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtLoopBtLDCR
        '
        Me.txtLoopBtLDCR.BackColor = System.Drawing.Color.White
        Me.txtLoopBtLDCR.Enabled = False
        Me.txtLoopBtLDCR.Location = New System.Drawing.Point(130, 254)
        Me.txtLoopBtLDCR.Name = "txtLoopBtLDCR"
        Me.txtLoopBtLDCR.Size = New System.Drawing.Size(71, 22)
        Me.txtLoopBtLDCR.TabIndex = 57
        Me.txtLoopBtLDCR.Text = "1"
        Me.txtLoopBtLDCR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBtMismatchUnit
        '
        Me.lblLoopBtMismatchUnit.AutoSize = True
        Me.lblLoopBtMismatchUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBtMismatchUnit.Location = New System.Drawing.Point(201, 139)
        Me.lblLoopBtMismatchUnit.Name = "lblLoopBtMismatchUnit"
        Me.lblLoopBtMismatchUnit.Size = New System.Drawing.Size(15, 15)
        Me.lblLoopBtMismatchUnit.TabIndex = 65
        Me.lblLoopBtMismatchUnit.Text = "%"
        '
        'lblLoopBDCReff
        '
        Me.lblLoopBDCReff.AutoSize = True
        Me.lblLoopBDCReff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBDCReff.Location = New System.Drawing.Point(39, 201)
        Me.lblLoopBDCReff.Name = "lblLoopBDCReff"
        Me.lblLoopBDCReff.Size = New System.Drawing.Size(85, 15)
        Me.lblLoopBDCReff.TabIndex = 67
        Me.lblLoopBDCReff.Text = "DCReff@25°C"
        '
        'txtLoopBLeff
        '
        Me.txtLoopBLeff.BackColor = System.Drawing.Color.White
        Me.txtLoopBLeff.Enabled = False
        Me.txtLoopBLeff.Location = New System.Drawing.Point(130, 226)
        Me.txtLoopBLeff.Name = "txtLoopBLeff"
        Me.txtLoopBLeff.Size = New System.Drawing.Size(71, 22)
        Me.txtLoopBLeff.TabIndex = 56
        Me.txtLoopBLeff.Text = "1"
        Me.txtLoopBLeff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkLoopBUseRc
        '
        Me.chkLoopBUseRc.AutoSize = True
        Me.chkLoopBUseRc.Checked = True
        Me.chkLoopBUseRc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLoopBUseRc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopBUseRc.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopBUseRc.Location = New System.Drawing.Point(35, 109)
        Me.chkLoopBUseRc.Name = "chkLoopBUseRc"
        Me.chkLoopBUseRc.Size = New System.Drawing.Size(90, 17)
        Me.chkLoopBUseRc.TabIndex = 63
        Me.chkLoopBUseRc.Text = "Use Rc/Rb"
        Me.chkLoopBUseRc.UseVisualStyleBackColor = True
        '
        'lblLoopBDCReffUnit
        '
        Me.lblLoopBDCReffUnit.AutoSize = True
        Me.lblLoopBDCReffUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBDCReffUnit.Location = New System.Drawing.Point(203, 201)
        Me.lblLoopBDCReffUnit.Name = "lblLoopBDCReffUnit"
        Me.lblLoopBDCReffUnit.Size = New System.Drawing.Size(27, 15)
        Me.lblLoopBDCReffUnit.TabIndex = 68
        Me.lblLoopBDCReffUnit.Text = "mΩ"
        '
        'lblLoopBRcUnit
        '
        Me.lblLoopBRcUnit.AutoSize = True
        Me.lblLoopBRcUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBRcUnit.Location = New System.Drawing.Point(200, 110)
        Me.lblLoopBRcUnit.Name = "lblLoopBRcUnit"
        Me.lblLoopBRcUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopBRcUnit.TabIndex = 62
        Me.lblLoopBRcUnit.Text = "Ω"
        '
        'nudLoopBRb
        '
        Me.nudLoopBRb.BackColor = System.Drawing.Color.White
        Me.nudLoopBRb.Location = New System.Drawing.Point(127, 78)
        Me.nudLoopBRb.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudLoopBRb.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBRb.Name = "nudLoopBRb"
        Me.nudLoopBRb.Size = New System.Drawing.Size(71, 22)
        Me.nudLoopBRb.TabIndex = 50
        Me.nudLoopBRb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBRb.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblLoopBLeff
        '
        Me.lblLoopBLeff.AutoSize = True
        Me.lblLoopBLeff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBLeff.Location = New System.Drawing.Point(58, 229)
        Me.lblLoopBLeff.Name = "lblLoopBLeff"
        Me.lblLoopBLeff.Size = New System.Drawing.Size(66, 15)
        Me.lblLoopBLeff.TabIndex = 69
        Me.lblLoopBLeff.Text = "Leff@25°C"
        '
        'nudLoopBMismatch
        '
        Me.nudLoopBMismatch.BackColor = System.Drawing.Color.White
        Me.nudLoopBMismatch.Location = New System.Drawing.Point(127, 136)
        Me.nudLoopBMismatch.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.nudLoopBMismatch.Minimum = New Decimal(New Integer() {300, 0, 0, -2147483648})
        Me.nudLoopBMismatch.Name = "nudLoopBMismatch"
        Me.nudLoopBMismatch.Size = New System.Drawing.Size(71, 22)
        Me.nudLoopBMismatch.TabIndex = 53
        Me.nudLoopBMismatch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBLeffUnit
        '
        Me.lblLoopBLeffUnit.AutoSize = True
        Me.lblLoopBLeffUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBLeffUnit.Location = New System.Drawing.Point(203, 229)
        Me.lblLoopBLeffUnit.Name = "lblLoopBLeffUnit"
        Me.lblLoopBLeffUnit.Size = New System.Drawing.Size(23, 15)
        Me.lblLoopBLeffUnit.TabIndex = 70
        Me.lblLoopBLeffUnit.Text = "nH"
        '
        'nudLoopBRc
        '
        Me.nudLoopBRc.BackColor = System.Drawing.Color.White
        Me.nudLoopBRc.Location = New System.Drawing.Point(127, 107)
        Me.nudLoopBRc.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudLoopBRc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBRc.Name = "nudLoopBRc"
        Me.nudLoopBRc.Size = New System.Drawing.Size(71, 22)
        Me.nudLoopBRc.TabIndex = 51
        Me.nudLoopBRc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBRc.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblLoopBRbUnit
        '
        Me.lblLoopBRbUnit.AutoSize = True
        Me.lblLoopBRbUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBRbUnit.Location = New System.Drawing.Point(200, 81)
        Me.lblLoopBRbUnit.Name = "lblLoopBRbUnit"
        Me.lblLoopBRbUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopBRbUnit.TabIndex = 61
        Me.lblLoopBRbUnit.Text = "Ω"
        '
        'lbl_LoopB_ExistingCharacteristics
        '
        Me.lbl_LoopB_ExistingCharacteristics.AutoSize = True
        Me.lbl_LoopB_ExistingCharacteristics.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopB_ExistingCharacteristics.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopB_ExistingCharacteristics.Location = New System.Drawing.Point(17, 30)
        Me.lbl_LoopB_ExistingCharacteristics.Name = "lbl_LoopB_ExistingCharacteristics"
        Me.lbl_LoopB_ExistingCharacteristics.Size = New System.Drawing.Size(238, 12)
        Me.lbl_LoopB_ExistingCharacteristics.TabIndex = 52
        Me.lbl_LoopB_ExistingCharacteristics.Text = "Enter parameters of existing network:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblLoopBtLDCR
        '
        Me.lblLoopBtLDCR.AutoSize = True
        Me.lblLoopBtLDCR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBtLDCR.Location = New System.Drawing.Point(65, 257)
        Me.lblLoopBtLDCR.Name = "lblLoopBtLDCR"
        Me.lblLoopBtLDCR.Size = New System.Drawing.Size(59, 15)
        Me.lblLoopBtLDCR.TabIndex = 71
        Me.lblLoopBtLDCR.Text = "τ (L/DCR)"
        '
        'lblLoopBCb
        '
        Me.lblLoopBCb.AutoSize = True
        Me.lblLoopBCb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBCb.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBCb.Location = New System.Drawing.Point(102, 51)
        Me.lblLoopBCb.Name = "lblLoopBCb"
        Me.lblLoopBCb.Size = New System.Drawing.Size(22, 13)
        Me.lblLoopBCb.TabIndex = 54
        Me.lblLoopBCb.Text = "Cb"
        '
        'lblLoopBRb
        '
        Me.lblLoopBRb.AutoSize = True
        Me.lblLoopBRb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBRb.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBRb.Location = New System.Drawing.Point(102, 82)
        Me.lblLoopBRb.Name = "lblLoopBRb"
        Me.lblLoopBRb.Size = New System.Drawing.Size(23, 13)
        Me.lblLoopBRb.TabIndex = 59
        Me.lblLoopBRb.Text = "Rb"
        '
        'lblLoopBtNetworkUnit
        '
        Me.lblLoopBtNetworkUnit.AutoSize = True
        Me.lblLoopBtNetworkUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBtNetworkUnit.Location = New System.Drawing.Point(203, 282)
        Me.lblLoopBtNetworkUnit.Name = "lblLoopBtNetworkUnit"
        Me.lblLoopBtNetworkUnit.Size = New System.Drawing.Size(21, 15)
        Me.lblLoopBtNetworkUnit.TabIndex = 74
        Me.lblLoopBtNetworkUnit.Text = "µS"
        '
        'lblLoopBtLDCRUnit
        '
        Me.lblLoopBtLDCRUnit.AutoSize = True
        Me.lblLoopBtLDCRUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBtLDCRUnit.Location = New System.Drawing.Point(203, 257)
        Me.lblLoopBtLDCRUnit.Name = "lblLoopBtLDCRUnit"
        Me.lblLoopBtLDCRUnit.Size = New System.Drawing.Size(21, 15)
        Me.lblLoopBtLDCRUnit.TabIndex = 72
        Me.lblLoopBtLDCRUnit.Text = "µS"
        '
        'cboLoopBCb
        '
        Me.cboLoopBCb.BackColor = System.Drawing.Color.White
        Me.cboLoopBCb.FormattingEnabled = True
        Me.cboLoopBCb.Items.AddRange(New Object() {"0.10", "0.15", "0.22", "0.33", "0.47", "0.68", "1.00", "1.50", "2.20", "3.30", "4.70", "6.80", "10.0", "22.0"})
        Me.cboLoopBCb.Location = New System.Drawing.Point(127, 48)
        Me.cboLoopBCb.Name = "cboLoopBCb"
        Me.cboLoopBCb.Size = New System.Drawing.Size(71, 23)
        Me.cboLoopBCb.TabIndex = 49
        Me.cboLoopBCb.Text = "0.10"
        '
        'lblLoopBCbUnit
        '
        Me.lblLoopBCbUnit.AutoSize = True
        Me.lblLoopBCbUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBCbUnit.Location = New System.Drawing.Point(201, 51)
        Me.lblLoopBCbUnit.Name = "lblLoopBCbUnit"
        Me.lblLoopBCbUnit.Size = New System.Drawing.Size(21, 15)
        Me.lblLoopBCbUnit.TabIndex = 58
        Me.lblLoopBCbUnit.Text = "µF"
        '
        'lblLoopBtNetwork
        '
        Me.lblLoopBtNetwork.AutoSize = True
        Me.lblLoopBtNetwork.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBtNetwork.Location = New System.Drawing.Point(53, 282)
        Me.lblLoopBtNetwork.Name = "lblLoopBtNetwork"
        Me.lblLoopBtNetwork.Size = New System.Drawing.Size(71, 15)
        Me.lblLoopBtNetwork.TabIndex = 73
        Me.lblLoopBtNetwork.Text = "τ (network)"
        '
        'txtLoopBImaxCapability
        '
        Me.txtLoopBImaxCapability.BackColor = System.Drawing.Color.White
        Me.txtLoopBImaxCapability.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBImaxCapability.Enabled = False
        Me.txtLoopBImaxCapability.Location = New System.Drawing.Point(130, 317)
        Me.txtLoopBImaxCapability.Name = "txtLoopBImaxCapability"
        Me.txtLoopBImaxCapability.ReadOnly = True
        Me.txtLoopBImaxCapability.Size = New System.Drawing.Size(71, 22)
        Me.txtLoopBImaxCapability.TabIndex = 0
        Me.txtLoopBImaxCapability.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBImaxRequirement
        '
        Me.txtLoopBImaxRequirement.BackColor = System.Drawing.Color.White
        Me.txtLoopBImaxRequirement.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBImaxRequirement.Enabled = False
        Me.txtLoopBImaxRequirement.Location = New System.Drawing.Point(130, 355)
        Me.txtLoopBImaxRequirement.Name = "txtLoopBImaxRequirement"
        Me.txtLoopBImaxRequirement.ReadOnly = True
        Me.txtLoopBImaxRequirement.Size = New System.Drawing.Size(71, 22)
        Me.txtLoopBImaxRequirement.TabIndex = 1
        Me.txtLoopBImaxRequirement.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_LoopB_ImaxRequirementUnit
        '
        Me.lbl_LoopB_ImaxRequirementUnit.AutoSize = True
        Me.lbl_LoopB_ImaxRequirementUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopB_ImaxRequirementUnit.Location = New System.Drawing.Point(203, 358)
        Me.lbl_LoopB_ImaxRequirementUnit.Name = "lbl_LoopB_ImaxRequirementUnit"
        Me.lbl_LoopB_ImaxRequirementUnit.Size = New System.Drawing.Size(37, 15)
        Me.lbl_LoopB_ImaxRequirementUnit.TabIndex = 42
        Me.lbl_LoopB_ImaxRequirementUnit.Text = "A/ph"
        '
        'lbl_LoopB_ImaxRequirement
        '
        Me.lbl_LoopB_ImaxRequirement.AutoSize = True
        Me.lbl_LoopB_ImaxRequirement.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopB_ImaxRequirement.Location = New System.Drawing.Point(46, 351)
        Me.lbl_LoopB_ImaxRequirement.Name = "lbl_LoopB_ImaxRequirement"
        Me.lbl_LoopB_ImaxRequirement.Size = New System.Drawing.Size(77, 30)
        Me.lbl_LoopB_ImaxRequirement.TabIndex = 41
        Me.lbl_LoopB_ImaxRequirement.Text = "Min. Imax" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "requirement" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lbl_LoopB_ImaxRequirement.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_LoopB_ImaxCapabilityUnit
        '
        Me.lbl_LoopB_ImaxCapabilityUnit.AutoSize = True
        Me.lbl_LoopB_ImaxCapabilityUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopB_ImaxCapabilityUnit.Location = New System.Drawing.Point(203, 320)
        Me.lbl_LoopB_ImaxCapabilityUnit.Name = "lbl_LoopB_ImaxCapabilityUnit"
        Me.lbl_LoopB_ImaxCapabilityUnit.Size = New System.Drawing.Size(37, 15)
        Me.lbl_LoopB_ImaxCapabilityUnit.TabIndex = 39
        Me.lbl_LoopB_ImaxCapabilityUnit.Text = "A/ph"
        '
        'lbl_LoopB_ImaxCapability
        '
        Me.lbl_LoopB_ImaxCapability.AutoSize = True
        Me.lbl_LoopB_ImaxCapability.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopB_ImaxCapability.Location = New System.Drawing.Point(35, 315)
        Me.lbl_LoopB_ImaxCapability.Name = "lbl_LoopB_ImaxCapability"
        Me.lbl_LoopB_ImaxCapability.Size = New System.Drawing.Size(94, 30)
        Me.lbl_LoopB_ImaxCapability.TabIndex = 38
        Me.lbl_LoopB_ImaxCapability.Text = "Imax digitized" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "       Capability" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(385, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 15)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Power Stage"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(74, 16)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(120, 15)
        Me.Label71.TabIndex = 6
        Me.Label71.Text = "Current Sense Type"
        '
        'btnCurrentSenseDesignTool
        '
        Me.btnCurrentSenseDesignTool.Location = New System.Drawing.Point(458, 19)
        Me.btnCurrentSenseDesignTool.Name = "btnCurrentSenseDesignTool"
        Me.btnCurrentSenseDesignTool.Size = New System.Drawing.Size(184, 25)
        Me.btnCurrentSenseDesignTool.TabIndex = 5
        Me.btnCurrentSenseDesignTool.Text = "Current Sense Design Tool"
        Me.btnCurrentSenseDesignTool.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(60, 551)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 1
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(468, 551)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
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
        'ErrorProvider1
        '
        Me.ErrorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider1.ContainerControl = Me
        Me.ErrorProvider1.Icon = CType(resources.GetObject("ErrorProvider1.Icon"), System.Drawing.Icon)
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(229, 551)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 61
        Me.btnRefresh.Text = "Read from Device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(585, 551)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 27)
        Me.btnHelp.TabIndex = 66
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'TahoeCurrentSense
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(710, 590)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.Controls.Add(Me.btnCurrentSenseDesignTool)
        Me.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "TahoeCurrentSense"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Current Sense"
        Me.tbcTopLevel.ResumeLayout(False)
        Me.tabLoopA.ResumeLayout(False)
        Me.tabLoopA.PerformLayout()
        Me.pnlLoopAControls.ResumeLayout(False)
        CType(Me.picLoopACurrentSenseCircuit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_LoopA_CurrentReadingTuning.ResumeLayout(False)
        Me.grp_LoopA_CurrentReadingTuning.PerformLayout()
        CType(Me.nudLoopAIsenGainTC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPh8IOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPh6IOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_LoopA_IsenseGainAdjustByIout.ResumeLayout(False)
        Me.grp_LoopA_IsenseGainAdjustByIout.PerformLayout()
        CType(Me.nudLoopAGainAdjust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopACondition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPh7IOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPh5IOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPh4IOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPh2IOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPh3IOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPh1IOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIsenGain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_LoopA_ExistingNetwork.ResumeLayout(False)
        Me.grp_LoopA_ExistingNetwork.PerformLayout()
        CType(Me.nudLoopARb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAMismatch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopARc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopB.ResumeLayout(False)
        Me.tabLoopB.PerformLayout()
        Me.pnlLoopBControls.ResumeLayout(False)
        Me.grp_LoopB_CurrentReadingTuning.ResumeLayout(False)
        Me.grp_LoopB_CurrentReadingTuning.PerformLayout()
        CType(Me.nudLoopBIsenGainTC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_LoopB_IsenseGainAdjustByIout.ResumeLayout(False)
        Me.grp_LoopB_IsenseGainAdjustByIout.PerformLayout()
        CType(Me.nudLoopBPh4IOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBPh2IOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBPh3IOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBPh1IOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBIsenGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopBCurrentSenseCircuit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_LoopB_ExistingNetwork.ResumeLayout(False)
        Me.grp_LoopB_ExistingNetwork.PerformLayout()
        CType(Me.nudLoopBRb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBMismatch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBRc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
