Partial Class TahoeMultiFunction
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TahoeMultiFunction))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.grpBVRREADY = New System.Windows.Forms.GroupBox()
        Me.cboBVRREADYDrive = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboBVRREADYPolarity = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboBVRREADYFunction = New System.Windows.Forms.ComboBox()
        Me.lblLoopAMaxDutyCycle = New System.Windows.Forms.Label()
        Me.grpBVREN = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboBVRENDrive = New System.Windows.Forms.ComboBox()
        Me.cboBVRENPolarity = New System.Windows.Forms.ComboBox()
        Me.cboBVRENFunction = New System.Windows.Forms.ComboBox()
        Me.grpBVREN_Selection = New System.Windows.Forms.GroupBox()
        Me.cboVRENSelectionLoopB = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboVRENSelectionLoopA = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.grpLPMOutputSelection = New System.Windows.Forms.GroupBox()
        Me.chkLPMLoopB = New System.Windows.Forms.CheckBox()
        Me.chkLPMLoopA = New System.Windows.Forms.CheckBox()
        Me.grpFAULT1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboFAULT1Drive = New System.Windows.Forms.ComboBox()
        Me.cboFAULT1Polarity = New System.Windows.Forms.ComboBox()
        Me.cboFAULT1Function = New System.Windows.Forms.ComboBox()
        Me.grpFAULT2 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboFAULT2Drive = New System.Windows.Forms.ComboBox()
        Me.cboFAULT2Polarity = New System.Windows.Forms.ComboBox()
        Me.cboFAULT2Function = New System.Windows.Forms.ComboBox()
        Me.grpIMON = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cboIMONDrive = New System.Windows.Forms.ComboBox()
        Me.cboIMONPolarity = New System.Windows.Forms.ComboBox()
        Me.cboIMONFunction = New System.Windows.Forms.ComboBox()
        Me.grpPINALERT = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cboPINALERTDrive = New System.Windows.Forms.ComboBox()
        Me.cboPINALERTPolarity = New System.Windows.Forms.ComboBox()
        Me.cboPINALERTFunction = New System.Windows.Forms.ComboBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tbcTopLevel = New System.Windows.Forms.TabControl()
        Me.tabPinSetting = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtVREN = New System.Windows.Forms.TextBox()
        Me.txtPINALERT = New System.Windows.Forms.TextBox()
        Me.txtIMON = New System.Windows.Forms.TextBox()
        Me.txtFault1 = New System.Windows.Forms.TextBox()
        Me.txtFault2 = New System.Windows.Forms.TextBox()
        Me.txtBVREN = New System.Windows.Forms.TextBox()
        Me.txtBVRRDY = New System.Windows.Forms.TextBox()
        Me.btnReadPin = New System.Windows.Forms.Button()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.tabFaultSetting = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lstFault2SignalMapping = New System.Windows.Forms.ListBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkFault2LoopBSelected = New System.Windows.Forms.CheckBox()
        Me.chkFault2LoopASelected = New System.Windows.Forms.CheckBox()
        Me.cboFault2Persistence = New System.Windows.Forms.ComboBox()
        Me.txtFault2OutputPin = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lstFault1SignalMapping = New System.Windows.Forms.ListBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.chkFault1LoopBSelected = New System.Windows.Forms.CheckBox()
        Me.chkFault1LoopASelected = New System.Windows.Forms.CheckBox()
        Me.cboFault1Persistence = New System.Windows.Forms.ComboBox()
        Me.txtFault1OutputPin = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.grpBVRREADY.SuspendLayout()
        Me.grpBVREN.SuspendLayout()
        Me.grpBVREN_Selection.SuspendLayout()
        Me.grpLPMOutputSelection.SuspendLayout()
        Me.grpFAULT1.SuspendLayout()
        Me.grpFAULT2.SuspendLayout()
        Me.grpIMON.SuspendLayout()
        Me.grpPINALERT.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcTopLevel.SuspendLayout()
        Me.tabPinSetting.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tabFaultSetting.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(861, 376)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(127, 376)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 1
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'grpBVRREADY
        '
        Me.grpBVRREADY.BackColor = System.Drawing.Color.Azure
        Me.grpBVRREADY.Controls.Add(Me.cboBVRREADYDrive)
        Me.grpBVRREADY.Controls.Add(Me.Label2)
        Me.grpBVRREADY.Controls.Add(Me.cboBVRREADYPolarity)
        Me.grpBVRREADY.Controls.Add(Me.Label1)
        Me.grpBVRREADY.Controls.Add(Me.cboBVRREADYFunction)
        Me.grpBVRREADY.Controls.Add(Me.lblLoopAMaxDutyCycle)
        Me.grpBVRREADY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpBVRREADY.ForeColor = System.Drawing.Color.Blue
        Me.grpBVRREADY.Location = New System.Drawing.Point(6, 6)
        Me.grpBVRREADY.Name = "grpBVRREADY"
        Me.grpBVRREADY.Size = New System.Drawing.Size(317, 105)
        Me.grpBVRREADY.TabIndex = 0
        Me.grpBVRREADY.TabStop = False
        Me.grpBVRREADY.Text = "MP_BVRREADY"
        '
        'cboBVRREADYDrive
        '
        Me.cboBVRREADYDrive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBVRREADYDrive.FormattingEnabled = True
        Me.cboBVRREADYDrive.Items.AddRange(New Object() {"Open Drain", "CMOS"})
        Me.cboBVRREADYDrive.Location = New System.Drawing.Point(69, 72)
        Me.cboBVRREADYDrive.Name = "cboBVRREADYDrive"
        Me.cboBVRREADYDrive.Size = New System.Drawing.Size(214, 21)
        Me.cboBVRREADYDrive.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(6, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 15)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Drive:"
        '
        'cboBVRREADYPolarity
        '
        Me.cboBVRREADYPolarity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBVRREADYPolarity.FormattingEnabled = True
        Me.cboBVRREADYPolarity.Items.AddRange(New Object() {"Active High", "Active Low"})
        Me.cboBVRREADYPolarity.Location = New System.Drawing.Point(69, 43)
        Me.cboBVRREADYPolarity.Name = "cboBVRREADYPolarity"
        Me.cboBVRREADYPolarity.Size = New System.Drawing.Size(214, 21)
        Me.cboBVRREADYPolarity.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(6, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 15)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Polarity:"
        '
        'cboBVRREADYFunction
        '
        Me.cboBVRREADYFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBVRREADYFunction.FormattingEnabled = True
        Me.cboBVRREADYFunction.Items.AddRange(New Object() {"Unused", "Loop B VR_EN", "LPM", "Fault2", "Loop B VR_READY"})
        Me.cboBVRREADYFunction.Location = New System.Drawing.Point(69, 14)
        Me.cboBVRREADYFunction.Name = "cboBVRREADYFunction"
        Me.cboBVRREADYFunction.Size = New System.Drawing.Size(214, 21)
        Me.cboBVRREADYFunction.TabIndex = 0
        '
        'lblLoopAMaxDutyCycle
        '
        Me.lblLoopAMaxDutyCycle.AutoSize = True
        Me.lblLoopAMaxDutyCycle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAMaxDutyCycle.ForeColor = System.Drawing.Color.Black
        Me.lblLoopAMaxDutyCycle.Location = New System.Drawing.Point(6, 17)
        Me.lblLoopAMaxDutyCycle.Name = "lblLoopAMaxDutyCycle"
        Me.lblLoopAMaxDutyCycle.Size = New System.Drawing.Size(57, 15)
        Me.lblLoopAMaxDutyCycle.TabIndex = 13
        Me.lblLoopAMaxDutyCycle.Text = "Function:"
        '
        'grpBVREN
        '
        Me.grpBVREN.BackColor = System.Drawing.Color.Azure
        Me.grpBVREN.Controls.Add(Me.Label3)
        Me.grpBVREN.Controls.Add(Me.Label4)
        Me.grpBVREN.Controls.Add(Me.Label5)
        Me.grpBVREN.Controls.Add(Me.cboBVRENDrive)
        Me.grpBVREN.Controls.Add(Me.cboBVRENPolarity)
        Me.grpBVREN.Controls.Add(Me.cboBVRENFunction)
        Me.grpBVREN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpBVREN.ForeColor = System.Drawing.Color.Blue
        Me.grpBVREN.Location = New System.Drawing.Point(6, 117)
        Me.grpBVREN.Name = "grpBVREN"
        Me.grpBVREN.Size = New System.Drawing.Size(317, 105)
        Me.grpBVREN.TabIndex = 1
        Me.grpBVREN.TabStop = False
        Me.grpBVREN.Text = "MP_BVREN"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(6, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 15)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Drive:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(6, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 15)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Polarity:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(6, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 15)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Function:"
        '
        'cboBVRENDrive
        '
        Me.cboBVRENDrive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBVRENDrive.FormattingEnabled = True
        Me.cboBVRENDrive.Items.AddRange(New Object() {"Open Drain", "CMOS"})
        Me.cboBVRENDrive.Location = New System.Drawing.Point(69, 75)
        Me.cboBVRENDrive.Name = "cboBVRENDrive"
        Me.cboBVRENDrive.Size = New System.Drawing.Size(214, 21)
        Me.cboBVRENDrive.TabIndex = 2
        '
        'cboBVRENPolarity
        '
        Me.cboBVRENPolarity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBVRENPolarity.FormattingEnabled = True
        Me.cboBVRENPolarity.Items.AddRange(New Object() {"Active High", "Active Low"})
        Me.cboBVRENPolarity.Location = New System.Drawing.Point(69, 46)
        Me.cboBVRENPolarity.Name = "cboBVRENPolarity"
        Me.cboBVRENPolarity.Size = New System.Drawing.Size(214, 21)
        Me.cboBVRENPolarity.TabIndex = 1
        '
        'cboBVRENFunction
        '
        Me.cboBVRENFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBVRENFunction.FormattingEnabled = True
        Me.cboBVRENFunction.Location = New System.Drawing.Point(69, 17)
        Me.cboBVRENFunction.Name = "cboBVRENFunction"
        Me.cboBVRENFunction.Size = New System.Drawing.Size(214, 21)
        Me.cboBVRENFunction.TabIndex = 0
        '
        'grpBVREN_Selection
        '
        Me.grpBVREN_Selection.BackColor = System.Drawing.Color.Azure
        Me.grpBVREN_Selection.Controls.Add(Me.cboVRENSelectionLoopB)
        Me.grpBVREN_Selection.Controls.Add(Me.Label7)
        Me.grpBVREN_Selection.Controls.Add(Me.cboVRENSelectionLoopA)
        Me.grpBVREN_Selection.Controls.Add(Me.Label8)
        Me.grpBVREN_Selection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpBVREN_Selection.ForeColor = System.Drawing.Color.Blue
        Me.grpBVREN_Selection.Location = New System.Drawing.Point(6, 228)
        Me.grpBVREN_Selection.Name = "grpBVREN_Selection"
        Me.grpBVREN_Selection.Size = New System.Drawing.Size(317, 74)
        Me.grpBVREN_Selection.TabIndex = 2
        Me.grpBVREN_Selection.TabStop = False
        Me.grpBVREN_Selection.Text = "VR_EN Selection"
        '
        'cboVRENSelectionLoopB
        '
        Me.cboVRENSelectionLoopB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVRENSelectionLoopB.FormattingEnabled = True
        Me.cboVRENSelectionLoopB.Items.AddRange(New Object() {"AVR_EN", "MP_BVRRDY", "MP_BVREN", "MP_FAULT2", "MP_FAULT1"})
        Me.cboVRENSelectionLoopB.Location = New System.Drawing.Point(69, 43)
        Me.cboVRENSelectionLoopB.Name = "cboVRENSelectionLoopB"
        Me.cboVRENSelectionLoopB.Size = New System.Drawing.Size(214, 21)
        Me.cboVRENSelectionLoopB.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(6, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 15)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Loop B:"
        '
        'cboVRENSelectionLoopA
        '
        Me.cboVRENSelectionLoopA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVRENSelectionLoopA.FormattingEnabled = True
        Me.cboVRENSelectionLoopA.Items.AddRange(New Object() {"AVR_EN"})
        Me.cboVRENSelectionLoopA.Location = New System.Drawing.Point(69, 14)
        Me.cboVRENSelectionLoopA.Name = "cboVRENSelectionLoopA"
        Me.cboVRENSelectionLoopA.Size = New System.Drawing.Size(214, 21)
        Me.cboVRENSelectionLoopA.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(6, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 15)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Loop A:"
        '
        'grpLPMOutputSelection
        '
        Me.grpLPMOutputSelection.BackColor = System.Drawing.Color.Azure
        Me.grpLPMOutputSelection.Controls.Add(Me.chkLPMLoopB)
        Me.grpLPMOutputSelection.Controls.Add(Me.chkLPMLoopA)
        Me.grpLPMOutputSelection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpLPMOutputSelection.ForeColor = System.Drawing.Color.Blue
        Me.grpLPMOutputSelection.Location = New System.Drawing.Point(342, 228)
        Me.grpLPMOutputSelection.Name = "grpLPMOutputSelection"
        Me.grpLPMOutputSelection.Size = New System.Drawing.Size(128, 75)
        Me.grpLPMOutputSelection.TabIndex = 5
        Me.grpLPMOutputSelection.TabStop = False
        Me.grpLPMOutputSelection.Text = "LPM Output Selection"
        '
        'chkLPMLoopB
        '
        Me.chkLPMLoopB.AutoSize = True
        Me.chkLPMLoopB.ForeColor = System.Drawing.Color.Black
        Me.chkLPMLoopB.Location = New System.Drawing.Point(18, 47)
        Me.chkLPMLoopB.Name = "chkLPMLoopB"
        Me.chkLPMLoopB.Size = New System.Drawing.Size(105, 17)
        Me.chkLPMLoopB.TabIndex = 1
        Me.chkLPMLoopB.Text = "Loop B Selected"
        Me.chkLPMLoopB.UseVisualStyleBackColor = True
        '
        'chkLPMLoopA
        '
        Me.chkLPMLoopA.AutoSize = True
        Me.chkLPMLoopA.ForeColor = System.Drawing.Color.Black
        Me.chkLPMLoopA.Location = New System.Drawing.Point(18, 22)
        Me.chkLPMLoopA.Name = "chkLPMLoopA"
        Me.chkLPMLoopA.Size = New System.Drawing.Size(105, 17)
        Me.chkLPMLoopA.TabIndex = 0
        Me.chkLPMLoopA.Text = "Loop A Selected"
        Me.chkLPMLoopA.UseVisualStyleBackColor = True
        '
        'grpFAULT1
        '
        Me.grpFAULT1.BackColor = System.Drawing.Color.Azure
        Me.grpFAULT1.Controls.Add(Me.Label6)
        Me.grpFAULT1.Controls.Add(Me.Label9)
        Me.grpFAULT1.Controls.Add(Me.Label10)
        Me.grpFAULT1.Controls.Add(Me.cboFAULT1Drive)
        Me.grpFAULT1.Controls.Add(Me.cboFAULT1Polarity)
        Me.grpFAULT1.Controls.Add(Me.cboFAULT1Function)
        Me.grpFAULT1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFAULT1.ForeColor = System.Drawing.Color.Blue
        Me.grpFAULT1.Location = New System.Drawing.Point(342, 117)
        Me.grpFAULT1.Name = "grpFAULT1"
        Me.grpFAULT1.Size = New System.Drawing.Size(319, 105)
        Me.grpFAULT1.TabIndex = 4
        Me.grpFAULT1.TabStop = False
        Me.grpFAULT1.Text = "MP_FAULT1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(6, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 15)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Drive:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(6, 46)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 15)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "Polarity:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(6, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 15)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Function:"
        '
        'cboFAULT1Drive
        '
        Me.cboFAULT1Drive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFAULT1Drive.FormattingEnabled = True
        Me.cboFAULT1Drive.Items.AddRange(New Object() {"Open Drain", "CMOS"})
        Me.cboFAULT1Drive.Location = New System.Drawing.Point(69, 72)
        Me.cboFAULT1Drive.Name = "cboFAULT1Drive"
        Me.cboFAULT1Drive.Size = New System.Drawing.Size(214, 21)
        Me.cboFAULT1Drive.TabIndex = 2
        '
        'cboFAULT1Polarity
        '
        Me.cboFAULT1Polarity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFAULT1Polarity.FormattingEnabled = True
        Me.cboFAULT1Polarity.Items.AddRange(New Object() {"Active High", "Active Low"})
        Me.cboFAULT1Polarity.Location = New System.Drawing.Point(69, 43)
        Me.cboFAULT1Polarity.Name = "cboFAULT1Polarity"
        Me.cboFAULT1Polarity.Size = New System.Drawing.Size(214, 21)
        Me.cboFAULT1Polarity.TabIndex = 1
        '
        'cboFAULT1Function
        '
        Me.cboFAULT1Function.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFAULT1Function.FormattingEnabled = True
        Me.cboFAULT1Function.Items.AddRange(New Object() {"Unused", "Loop B VR_EN", "Fault1", "Loop B VR_READY", "TMUXB", "Loop A DVID Rise/Fall", "PIP_CAL_ACTIVE"})
        Me.cboFAULT1Function.Location = New System.Drawing.Point(69, 14)
        Me.cboFAULT1Function.Name = "cboFAULT1Function"
        Me.cboFAULT1Function.Size = New System.Drawing.Size(214, 21)
        Me.cboFAULT1Function.TabIndex = 0
        '
        'grpFAULT2
        '
        Me.grpFAULT2.BackColor = System.Drawing.Color.Azure
        Me.grpFAULT2.Controls.Add(Me.Label11)
        Me.grpFAULT2.Controls.Add(Me.Label12)
        Me.grpFAULT2.Controls.Add(Me.Label13)
        Me.grpFAULT2.Controls.Add(Me.cboFAULT2Drive)
        Me.grpFAULT2.Controls.Add(Me.cboFAULT2Polarity)
        Me.grpFAULT2.Controls.Add(Me.cboFAULT2Function)
        Me.grpFAULT2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFAULT2.ForeColor = System.Drawing.Color.Blue
        Me.grpFAULT2.Location = New System.Drawing.Point(342, 6)
        Me.grpFAULT2.Name = "grpFAULT2"
        Me.grpFAULT2.Size = New System.Drawing.Size(319, 105)
        Me.grpFAULT2.TabIndex = 3
        Me.grpFAULT2.TabStop = False
        Me.grpFAULT2.Text = "MP_FAULT2"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(6, 75)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(38, 15)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "Drive:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(6, 46)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 15)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Polarity:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(6, 17)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(57, 15)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "Function:"
        '
        'cboFAULT2Drive
        '
        Me.cboFAULT2Drive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFAULT2Drive.FormattingEnabled = True
        Me.cboFAULT2Drive.Items.AddRange(New Object() {"Open Drain", "CMOS"})
        Me.cboFAULT2Drive.Location = New System.Drawing.Point(69, 72)
        Me.cboFAULT2Drive.Name = "cboFAULT2Drive"
        Me.cboFAULT2Drive.Size = New System.Drawing.Size(214, 21)
        Me.cboFAULT2Drive.TabIndex = 2
        '
        'cboFAULT2Polarity
        '
        Me.cboFAULT2Polarity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFAULT2Polarity.FormattingEnabled = True
        Me.cboFAULT2Polarity.Items.AddRange(New Object() {"Active High", "Active Low"})
        Me.cboFAULT2Polarity.Location = New System.Drawing.Point(69, 43)
        Me.cboFAULT2Polarity.Name = "cboFAULT2Polarity"
        Me.cboFAULT2Polarity.Size = New System.Drawing.Size(214, 21)
        Me.cboFAULT2Polarity.TabIndex = 1
        '
        'cboFAULT2Function
        '
        Me.cboFAULT2Function.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFAULT2Function.FormattingEnabled = True
        Me.cboFAULT2Function.Location = New System.Drawing.Point(69, 14)
        Me.cboFAULT2Function.Name = "cboFAULT2Function"
        Me.cboFAULT2Function.Size = New System.Drawing.Size(214, 21)
        Me.cboFAULT2Function.TabIndex = 0
        '
        'grpIMON
        '
        Me.grpIMON.BackColor = System.Drawing.Color.Azure
        Me.grpIMON.Controls.Add(Me.Label17)
        Me.grpIMON.Controls.Add(Me.Label18)
        Me.grpIMON.Controls.Add(Me.Label19)
        Me.grpIMON.Controls.Add(Me.cboIMONDrive)
        Me.grpIMON.Controls.Add(Me.cboIMONPolarity)
        Me.grpIMON.Controls.Add(Me.cboIMONFunction)
        Me.grpIMON.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpIMON.ForeColor = System.Drawing.Color.Blue
        Me.grpIMON.Location = New System.Drawing.Point(678, 6)
        Me.grpIMON.Name = "grpIMON"
        Me.grpIMON.Size = New System.Drawing.Size(325, 105)
        Me.grpIMON.TabIndex = 6
        Me.grpIMON.TabStop = False
        Me.grpIMON.Text = "MP_IMON"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(6, 75)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(38, 15)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "Drive:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(6, 46)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(50, 15)
        Me.Label18.TabIndex = 25
        Me.Label18.Text = "Polarity:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(6, 17)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(57, 15)
        Me.Label19.TabIndex = 24
        Me.Label19.Text = "Function:"
        '
        'cboIMONDrive
        '
        Me.cboIMONDrive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIMONDrive.FormattingEnabled = True
        Me.cboIMONDrive.Items.AddRange(New Object() {"Open Drain", "CMOS"})
        Me.cboIMONDrive.Location = New System.Drawing.Point(69, 72)
        Me.cboIMONDrive.Name = "cboIMONDrive"
        Me.cboIMONDrive.Size = New System.Drawing.Size(214, 21)
        Me.cboIMONDrive.TabIndex = 2
        '
        'cboIMONPolarity
        '
        Me.cboIMONPolarity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIMONPolarity.FormattingEnabled = True
        Me.cboIMONPolarity.Items.AddRange(New Object() {"Active High", "Active Low"})
        Me.cboIMONPolarity.Location = New System.Drawing.Point(69, 43)
        Me.cboIMONPolarity.Name = "cboIMONPolarity"
        Me.cboIMONPolarity.Size = New System.Drawing.Size(214, 21)
        Me.cboIMONPolarity.TabIndex = 1
        '
        'cboIMONFunction
        '
        Me.cboIMONFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIMONFunction.FormattingEnabled = True
        Me.cboIMONFunction.Location = New System.Drawing.Point(69, 14)
        Me.cboIMONFunction.Name = "cboIMONFunction"
        Me.cboIMONFunction.Size = New System.Drawing.Size(214, 21)
        Me.cboIMONFunction.TabIndex = 0
        '
        'grpPINALERT
        '
        Me.grpPINALERT.BackColor = System.Drawing.Color.Azure
        Me.grpPINALERT.Controls.Add(Me.Label20)
        Me.grpPINALERT.Controls.Add(Me.Label21)
        Me.grpPINALERT.Controls.Add(Me.Label22)
        Me.grpPINALERT.Controls.Add(Me.cboPINALERTDrive)
        Me.grpPINALERT.Controls.Add(Me.cboPINALERTPolarity)
        Me.grpPINALERT.Controls.Add(Me.cboPINALERTFunction)
        Me.grpPINALERT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPINALERT.ForeColor = System.Drawing.Color.Blue
        Me.grpPINALERT.Location = New System.Drawing.Point(678, 117)
        Me.grpPINALERT.Name = "grpPINALERT"
        Me.grpPINALERT.Size = New System.Drawing.Size(325, 105)
        Me.grpPINALERT.TabIndex = 7
        Me.grpPINALERT.TabStop = False
        Me.grpPINALERT.Text = "MP_PINALERT#"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(6, 75)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(38, 15)
        Me.Label20.TabIndex = 26
        Me.Label20.Text = "Drive:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(6, 46)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(50, 15)
        Me.Label21.TabIndex = 25
        Me.Label21.Text = "Polarity:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(6, 17)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(57, 15)
        Me.Label22.TabIndex = 24
        Me.Label22.Text = "Function:"
        '
        'cboPINALERTDrive
        '
        Me.cboPINALERTDrive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPINALERTDrive.FormattingEnabled = True
        Me.cboPINALERTDrive.Items.AddRange(New Object() {"Open Drain", "CMOS"})
        Me.cboPINALERTDrive.Location = New System.Drawing.Point(69, 75)
        Me.cboPINALERTDrive.Name = "cboPINALERTDrive"
        Me.cboPINALERTDrive.Size = New System.Drawing.Size(214, 21)
        Me.cboPINALERTDrive.TabIndex = 2
        '
        'cboPINALERTPolarity
        '
        Me.cboPINALERTPolarity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPINALERTPolarity.FormattingEnabled = True
        Me.cboPINALERTPolarity.Items.AddRange(New Object() {"Active High", "Active Low"})
        Me.cboPINALERTPolarity.Location = New System.Drawing.Point(69, 46)
        Me.cboPINALERTPolarity.Name = "cboPINALERTPolarity"
        Me.cboPINALERTPolarity.Size = New System.Drawing.Size(214, 21)
        Me.cboPINALERTPolarity.TabIndex = 1
        '
        'cboPINALERTFunction
        '
        Me.cboPINALERTFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPINALERTFunction.FormattingEnabled = True
        Me.cboPINALERTFunction.Location = New System.Drawing.Point(69, 17)
        Me.cboPINALERTFunction.Name = "cboPINALERTFunction"
        Me.cboPINALERTFunction.Size = New System.Drawing.Size(214, 21)
        Me.cboPINALERTFunction.TabIndex = 0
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
        'tbcTopLevel
        '
        Me.tbcTopLevel.Controls.Add(Me.tabPinSetting)
        Me.tbcTopLevel.Controls.Add(Me.tabFaultSetting)
        Me.tbcTopLevel.Font = New System.Drawing.Font("Lucida Sans", 9.0!)
        Me.tbcTopLevel.Location = New System.Drawing.Point(12, 12)
        Me.tbcTopLevel.Name = "tbcTopLevel"
        Me.tbcTopLevel.SelectedIndex = 0
        Me.tbcTopLevel.Size = New System.Drawing.Size(1064, 344)
        Me.tbcTopLevel.TabIndex = 0
        '
        'tabPinSetting
        '
        Me.tabPinSetting.BackColor = System.Drawing.Color.Azure
        Me.tabPinSetting.Controls.Add(Me.GroupBox1)
        Me.tabPinSetting.Controls.Add(Me.grpBVRREADY)
        Me.tabPinSetting.Controls.Add(Me.grpPINALERT)
        Me.tabPinSetting.Controls.Add(Me.grpIMON)
        Me.tabPinSetting.Controls.Add(Me.grpBVREN)
        Me.tabPinSetting.Controls.Add(Me.grpFAULT1)
        Me.tabPinSetting.Controls.Add(Me.grpBVREN_Selection)
        Me.tabPinSetting.Controls.Add(Me.grpFAULT2)
        Me.tabPinSetting.Controls.Add(Me.grpLPMOutputSelection)
        Me.tabPinSetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabPinSetting.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabPinSetting.Location = New System.Drawing.Point(4, 24)
        Me.tabPinSetting.Name = "tabPinSetting"
        Me.tabPinSetting.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPinSetting.Size = New System.Drawing.Size(1056, 316)
        Me.tabPinSetting.TabIndex = 0
        Me.tabPinSetting.Text = "Pin Settings    "
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Azure
        Me.GroupBox1.Controls.Add(Me.txtVREN)
        Me.GroupBox1.Controls.Add(Me.txtPINALERT)
        Me.GroupBox1.Controls.Add(Me.txtIMON)
        Me.GroupBox1.Controls.Add(Me.txtFault1)
        Me.GroupBox1.Controls.Add(Me.txtFault2)
        Me.GroupBox1.Controls.Add(Me.txtBVREN)
        Me.GroupBox1.Controls.Add(Me.txtBVRRDY)
        Me.GroupBox1.Controls.Add(Me.btnReadPin)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(478, 228)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(569, 75)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "MP Pin Status"
        '
        'txtVREN
        '
        Me.txtVREN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVREN.Location = New System.Drawing.Point(501, 23)
        Me.txtVREN.Name = "txtVREN"
        Me.txtVREN.ReadOnly = True
        Me.txtVREN.Size = New System.Drawing.Size(46, 20)
        Me.txtVREN.TabIndex = 39
        Me.txtVREN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPINALERT
        '
        Me.txtPINALERT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPINALERT.Location = New System.Drawing.Point(387, 50)
        Me.txtPINALERT.Name = "txtPINALERT"
        Me.txtPINALERT.ReadOnly = True
        Me.txtPINALERT.Size = New System.Drawing.Size(46, 20)
        Me.txtPINALERT.TabIndex = 38
        Me.txtPINALERT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIMON
        '
        Me.txtIMON.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIMON.Location = New System.Drawing.Point(387, 24)
        Me.txtIMON.Name = "txtIMON"
        Me.txtIMON.ReadOnly = True
        Me.txtIMON.Size = New System.Drawing.Size(46, 20)
        Me.txtIMON.TabIndex = 37
        Me.txtIMON.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFault1
        '
        Me.txtFault1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFault1.Location = New System.Drawing.Point(229, 48)
        Me.txtFault1.Name = "txtFault1"
        Me.txtFault1.ReadOnly = True
        Me.txtFault1.Size = New System.Drawing.Size(46, 20)
        Me.txtFault1.TabIndex = 36
        Me.txtFault1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFault2
        '
        Me.txtFault2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFault2.Location = New System.Drawing.Point(229, 22)
        Me.txtFault2.Name = "txtFault2"
        Me.txtFault2.ReadOnly = True
        Me.txtFault2.Size = New System.Drawing.Size(46, 20)
        Me.txtFault2.TabIndex = 35
        Me.txtFault2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBVREN
        '
        Me.txtBVREN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBVREN.Location = New System.Drawing.Point(95, 47)
        Me.txtBVREN.Name = "txtBVREN"
        Me.txtBVREN.ReadOnly = True
        Me.txtBVREN.Size = New System.Drawing.Size(46, 20)
        Me.txtBVREN.TabIndex = 34
        Me.txtBVREN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBVRRDY
        '
        Me.txtBVRRDY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBVRRDY.Location = New System.Drawing.Point(95, 21)
        Me.txtBVRRDY.Name = "txtBVRRDY"
        Me.txtBVRRDY.ReadOnly = True
        Me.txtBVRRDY.Size = New System.Drawing.Size(46, 20)
        Me.txtBVRRDY.TabIndex = 9
        Me.txtBVRRDY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnReadPin
        '
        Me.btnReadPin.ForeColor = System.Drawing.Color.Black
        Me.btnReadPin.Location = New System.Drawing.Point(465, 49)
        Me.btnReadPin.Name = "btnReadPin"
        Me.btnReadPin.Size = New System.Drawing.Size(75, 27)
        Me.btnReadPin.TabIndex = 33
        Me.btnReadPin.Text = "Read"
        Me.btnReadPin.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(452, 25)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(47, 15)
        Me.Label33.TabIndex = 32
        Me.Label33.Text = "VR_EN"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(287, 52)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(98, 15)
        Me.Label30.TabIndex = 31
        Me.Label30.Text = "MP_PINALERT#"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(320, 27)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(65, 15)
        Me.Label31.TabIndex = 30
        Me.Label31.Text = "MP_IMON"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(160, 50)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(67, 15)
        Me.Label29.TabIndex = 29
        Me.Label29.Text = "MP_Fault1"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(160, 24)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(67, 15)
        Me.Label28.TabIndex = 28
        Me.Label28.Text = "MP_Fault2"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(19, 50)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(74, 15)
        Me.Label27.TabIndex = 27
        Me.Label27.Text = "MP_BVREN"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(11, 23)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(82, 15)
        Me.Label26.TabIndex = 26
        Me.Label26.Text = "MP_BVRRDY"
        '
        'tabFaultSetting
        '
        Me.tabFaultSetting.BackColor = System.Drawing.Color.Azure
        Me.tabFaultSetting.Controls.Add(Me.GroupBox9)
        Me.tabFaultSetting.Controls.Add(Me.GroupBox6)
        Me.tabFaultSetting.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabFaultSetting.Location = New System.Drawing.Point(4, 24)
        Me.tabFaultSetting.Name = "tabFaultSetting"
        Me.tabFaultSetting.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFaultSetting.Size = New System.Drawing.Size(1056, 316)
        Me.tabFaultSetting.TabIndex = 1
        Me.tabFaultSetting.Text = "Fault Signal    "
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.Color.Azure
        Me.GroupBox9.Controls.Add(Me.Label14)
        Me.GroupBox9.Controls.Add(Me.lstFault2SignalMapping)
        Me.GroupBox9.Controls.Add(Me.Label15)
        Me.GroupBox9.Controls.Add(Me.chkFault2LoopBSelected)
        Me.GroupBox9.Controls.Add(Me.chkFault2LoopASelected)
        Me.GroupBox9.Controls.Add(Me.cboFault2Persistence)
        Me.GroupBox9.Controls.Add(Me.txtFault2OutputPin)
        Me.GroupBox9.Controls.Add(Me.Label25)
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox9.Location = New System.Drawing.Point(531, 6)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(519, 305)
        Me.GroupBox9.TabIndex = 1
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Fault2 Signal"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(313, 15)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(94, 15)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Signal Mapping"
        '
        'lstFault2SignalMapping
        '
        Me.lstFault2SignalMapping.FormattingEnabled = True
        Me.lstFault2SignalMapping.ItemHeight = 15
        Me.lstFault2SignalMapping.Items.AddRange(New Object() {"CRC Fault", "Vin UVP", "Vin OVP", "Vdd UVP", "VR_HOT", "Avg OC Warning", "Avg OCP Fault", "Inst. OCP Fault", "Input OC Warning", "P2CL Fault", "OOVP Fault", "OUVP Fault", "Ext Temp Shutdown", "High Side Short Fault", "PS2/PS3", "SMB_Alert#", "PFM Active", "PFM/PWM Hi-Z", "Phase Fault", "Current Balance Warning", "Input Power Fault", "Driver Fault"})
        Me.lstFault2SignalMapping.Location = New System.Drawing.Point(248, 35)
        Me.lstFault2SignalMapping.Name = "lstFault2SignalMapping"
        Me.lstFault2SignalMapping.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstFault2SignalMapping.Size = New System.Drawing.Size(222, 259)
        Me.lstFault2SignalMapping.TabIndex = 4
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(69, 240)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(71, 15)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "Persistence"
        '
        'chkFault2LoopBSelected
        '
        Me.chkFault2LoopBSelected.AutoSize = True
        Me.chkFault2LoopBSelected.ForeColor = System.Drawing.Color.Black
        Me.chkFault2LoopBSelected.Location = New System.Drawing.Point(49, 185)
        Me.chkFault2LoopBSelected.Name = "chkFault2LoopBSelected"
        Me.chkFault2LoopBSelected.Size = New System.Drawing.Size(116, 19)
        Me.chkFault2LoopBSelected.TabIndex = 2
        Me.chkFault2LoopBSelected.Text = "Loop B Selected"
        Me.chkFault2LoopBSelected.UseVisualStyleBackColor = True
        '
        'chkFault2LoopASelected
        '
        Me.chkFault2LoopASelected.AutoSize = True
        Me.chkFault2LoopASelected.ForeColor = System.Drawing.Color.Black
        Me.chkFault2LoopASelected.Location = New System.Drawing.Point(49, 160)
        Me.chkFault2LoopASelected.Name = "chkFault2LoopASelected"
        Me.chkFault2LoopASelected.Size = New System.Drawing.Size(115, 19)
        Me.chkFault2LoopASelected.TabIndex = 1
        Me.chkFault2LoopASelected.Text = "Loop A Selected"
        Me.chkFault2LoopASelected.UseVisualStyleBackColor = True
        '
        'cboFault2Persistence
        '
        Me.cboFault2Persistence.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFault2Persistence.FormattingEnabled = True
        Me.cboFault2Persistence.Items.AddRange(New Object() {"Latch", "Hiccup"})
        Me.cboFault2Persistence.Location = New System.Drawing.Point(6, 260)
        Me.cboFault2Persistence.Name = "cboFault2Persistence"
        Me.cboFault2Persistence.Size = New System.Drawing.Size(193, 23)
        Me.cboFault2Persistence.TabIndex = 3
        '
        'txtFault2OutputPin
        '
        Me.txtFault2OutputPin.Location = New System.Drawing.Point(6, 54)
        Me.txtFault2OutputPin.Multiline = True
        Me.txtFault2OutputPin.Name = "txtFault2OutputPin"
        Me.txtFault2OutputPin.ReadOnly = True
        Me.txtFault2OutputPin.Size = New System.Drawing.Size(193, 78)
        Me.txtFault2OutputPin.TabIndex = 0
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(69, 33)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(64, 15)
        Me.Label25.TabIndex = 13
        Me.Label25.Text = "Output Pin"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Azure
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.lstFault1SignalMapping)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Controls.Add(Me.chkFault1LoopBSelected)
        Me.GroupBox6.Controls.Add(Me.chkFault1LoopASelected)
        Me.GroupBox6.Controls.Add(Me.cboFault1Persistence)
        Me.GroupBox6.Controls.Add(Me.txtFault1OutputPin)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox6.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(519, 305)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Fault1 Signal"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(313, 15)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(94, 15)
        Me.Label24.TabIndex = 26
        Me.Label24.Text = "Signal Mapping"
        '
        'lstFault1SignalMapping
        '
        Me.lstFault1SignalMapping.FormattingEnabled = True
        Me.lstFault1SignalMapping.ItemHeight = 15
        Me.lstFault1SignalMapping.Items.AddRange(New Object() {"CRC Fault", "Vin UVP", "Vin OVP", "Vdd UVP", "VR_HOT", "Avg OC Warning", "Avg OCP Fault", "Inst. OCP Fault", "Input OC Warning", "P2CL Fault", "OOVP Fault", "OUVP Fault", "Ext Temp Shutdown", "High Side Short Fault", "PS2/PS3", "SMB_Alert#", "PFM Active", "PFM/PWM Hi-Z", "Phase Fault", "Current Balance Warning", "Input Power Fault", "Driver Fault"})
        Me.lstFault1SignalMapping.Location = New System.Drawing.Point(248, 35)
        Me.lstFault1SignalMapping.Name = "lstFault1SignalMapping"
        Me.lstFault1SignalMapping.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstFault1SignalMapping.Size = New System.Drawing.Size(222, 259)
        Me.lstFault1SignalMapping.TabIndex = 4
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(69, 230)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(71, 15)
        Me.Label23.TabIndex = 24
        Me.Label23.Text = "Persistence"
        '
        'chkFault1LoopBSelected
        '
        Me.chkFault1LoopBSelected.AutoSize = True
        Me.chkFault1LoopBSelected.ForeColor = System.Drawing.Color.Black
        Me.chkFault1LoopBSelected.Location = New System.Drawing.Point(49, 185)
        Me.chkFault1LoopBSelected.Name = "chkFault1LoopBSelected"
        Me.chkFault1LoopBSelected.Size = New System.Drawing.Size(116, 19)
        Me.chkFault1LoopBSelected.TabIndex = 2
        Me.chkFault1LoopBSelected.Text = "Loop B Selected"
        Me.chkFault1LoopBSelected.UseVisualStyleBackColor = True
        '
        'chkFault1LoopASelected
        '
        Me.chkFault1LoopASelected.AutoSize = True
        Me.chkFault1LoopASelected.ForeColor = System.Drawing.Color.Black
        Me.chkFault1LoopASelected.Location = New System.Drawing.Point(49, 160)
        Me.chkFault1LoopASelected.Name = "chkFault1LoopASelected"
        Me.chkFault1LoopASelected.Size = New System.Drawing.Size(115, 19)
        Me.chkFault1LoopASelected.TabIndex = 1
        Me.chkFault1LoopASelected.Text = "Loop A Selected"
        Me.chkFault1LoopASelected.UseVisualStyleBackColor = True
        '
        'cboFault1Persistence
        '
        Me.cboFault1Persistence.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFault1Persistence.FormattingEnabled = True
        Me.cboFault1Persistence.Items.AddRange(New Object() {"Latch", "Hiccup"})
        Me.cboFault1Persistence.Location = New System.Drawing.Point(6, 250)
        Me.cboFault1Persistence.Name = "cboFault1Persistence"
        Me.cboFault1Persistence.Size = New System.Drawing.Size(193, 23)
        Me.cboFault1Persistence.TabIndex = 3
        '
        'txtFault1OutputPin
        '
        Me.txtFault1OutputPin.Location = New System.Drawing.Point(6, 54)
        Me.txtFault1OutputPin.Multiline = True
        Me.txtFault1OutputPin.Name = "txtFault1OutputPin"
        Me.txtFault1OutputPin.ReadOnly = True
        Me.txtFault1OutputPin.Size = New System.Drawing.Size(193, 78)
        Me.txtFault1OutputPin.TabIndex = 0
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(69, 35)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 15)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "Output Pin"
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(316, 376)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 61
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(959, 376)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 27)
        Me.btnHelp.TabIndex = 66
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'TahoeMultiFunction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(1088, 420)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "TahoeMultiFunction"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TahoeMultiFunction"
        Me.grpBVRREADY.ResumeLayout(False)
        Me.grpBVRREADY.PerformLayout()
        Me.grpBVREN.ResumeLayout(False)
        Me.grpBVREN.PerformLayout()
        Me.grpBVREN_Selection.ResumeLayout(False)
        Me.grpBVREN_Selection.PerformLayout()
        Me.grpLPMOutputSelection.ResumeLayout(False)
        Me.grpLPMOutputSelection.PerformLayout()
        Me.grpFAULT1.ResumeLayout(False)
        Me.grpFAULT1.PerformLayout()
        Me.grpFAULT2.ResumeLayout(False)
        Me.grpFAULT2.PerformLayout()
        Me.grpIMON.ResumeLayout(False)
        Me.grpIMON.PerformLayout()
        Me.grpPINALERT.ResumeLayout(False)
        Me.grpPINALERT.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcTopLevel.ResumeLayout(False)
        Me.tabPinSetting.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tabFaultSetting.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
