Partial Class SequoiaMultiFunction
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SequoiaMultiFunction))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.grpBVRREADY = New System.Windows.Forms.GroupBox()
        Me.PanelcboBvrReadyDrive = New System.Windows.Forms.Panel()
        Me.cboBvrReadyDrive = New System.Windows.Forms.ComboBox()
        Me.PanelcboBvrReadyFunction = New System.Windows.Forms.Panel()
        Me.cboBvrReadyFunction = New System.Windows.Forms.ComboBox()
        Me.PanelcboBvrReadyPolarity = New System.Windows.Forms.Panel()
        Me.cboBvrReadyPolarity = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblLoopAMaxDutyCycle = New System.Windows.Forms.Label()
        Me.grpBVREN = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PanelcboBvrEnDrive = New System.Windows.Forms.Panel()
        Me.cboBvrEnDrive = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PanelcboBvrEnPolarity = New System.Windows.Forms.Panel()
        Me.cboBvrEnPolarity = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PanelcboBvrEnFunction = New System.Windows.Forms.Panel()
        Me.cboBvrEnFunction = New System.Windows.Forms.ComboBox()
        Me.grpBVREN_Selection = New System.Windows.Forms.GroupBox()
        Me.PanelcboVrEnSelectionLoopB = New System.Windows.Forms.Panel()
        Me.cboVrEnSelectionLoopB = New System.Windows.Forms.ComboBox()
        Me.PanelcboVrEnSelectionLoopA = New System.Windows.Forms.Panel()
        Me.cboVrEnSelectionLoopA = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.grpLPMOutputSelection = New System.Windows.Forms.GroupBox()
        Me.chkLPMLoopB = New System.Windows.Forms.CheckBox()
        Me.chkLPMLoopA = New System.Windows.Forms.CheckBox()
        Me.grpFAULT1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PanelcboFault1Drive = New System.Windows.Forms.Panel()
        Me.cboFault1Drive = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PanelcboFault1Polarity = New System.Windows.Forms.Panel()
        Me.cboFault1Polarity = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.PanelcboFault1Function = New System.Windows.Forms.Panel()
        Me.cboFault1Function = New System.Windows.Forms.ComboBox()
        Me.grpFAULT2 = New System.Windows.Forms.GroupBox()
        Me.PanelcboFault2Drive = New System.Windows.Forms.Panel()
        Me.cboFault2Drive = New System.Windows.Forms.ComboBox()
        Me.PanelcboFault2Polarity = New System.Windows.Forms.Panel()
        Me.cboFault2Polarity = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PanelcboFault2Function = New System.Windows.Forms.Panel()
        Me.cboFault2Function = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.grpIMON = New System.Windows.Forms.GroupBox()
        Me.PanelcboIMONDrive = New System.Windows.Forms.Panel()
        Me.cboIMONDrive = New System.Windows.Forms.ComboBox()
        Me.PanelcboIMONPolarity = New System.Windows.Forms.Panel()
        Me.cboIMONPolarity = New System.Windows.Forms.ComboBox()
        Me.PanelcboIMONFunction = New System.Windows.Forms.Panel()
        Me.cboIMONFunction = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.grpPINALERT = New System.Windows.Forms.GroupBox()
        Me.PanelcboPinAlertDrive = New System.Windows.Forms.Panel()
        Me.cboPinAlertDrive = New System.Windows.Forms.ComboBox()
        Me.PanelcboPinAlertPolarity = New System.Windows.Forms.Panel()
        Me.cboPinAlertPolarity = New System.Windows.Forms.ComboBox()
        Me.PanelcboPinAlertFunction = New System.Windows.Forms.Panel()
        Me.cboPinAlertFunction = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tbcTopLevel = New System.Windows.Forms.TabControl()
        Me.tabPinSetting = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PanelcboSmbAlertDrive = New System.Windows.Forms.Panel()
        Me.cboSmbAlertDrive = New System.Windows.Forms.ComboBox()
        Me.PanelcboSmbAlertFunction = New System.Windows.Forms.Panel()
        Me.cboSmbAlertFunction = New System.Windows.Forms.ComboBox()
        Me.PanelcboSmbAlertPolarity = New System.Windows.Forms.Panel()
        Me.cboSmbAlertPolarity = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtVREN = New System.Windows.Forms.TextBox()
        Me.txtIMON = New System.Windows.Forms.TextBox()
        Me.txtFault1 = New System.Windows.Forms.TextBox()
        Me.txtFault2 = New System.Windows.Forms.TextBox()
        Me.txtBVREN = New System.Windows.Forms.TextBox()
        Me.txtBVRRDY = New System.Windows.Forms.TextBox()
        Me.btnReadPin = New System.Windows.Forms.Button()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.tabFaultSetting = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.PanelcboFault2Persistence = New System.Windows.Forms.Panel()
        Me.cboFault2Persistence = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lstFault2SignalMapping = New System.Windows.Forms.ListBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkFault2LoopBSelected = New System.Windows.Forms.CheckBox()
        Me.chkFault2LoopASelected = New System.Windows.Forms.CheckBox()
        Me.txtFault2OutputPin = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.PanelcboFault1Persistence = New System.Windows.Forms.Panel()
        Me.cboFault1Persistence = New System.Windows.Forms.ComboBox()
        Me.lstFault1SignalMapping = New System.Windows.Forms.ListBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.chkFault1LoopBSelected = New System.Windows.Forms.CheckBox()
        Me.chkFault1LoopASelected = New System.Windows.Forms.CheckBox()
        Me.txtFault1OutputPin = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtPINALERT = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.grpBVRREADY.SuspendLayout()
        Me.PanelcboBvrReadyDrive.SuspendLayout()
        Me.PanelcboBvrReadyFunction.SuspendLayout()
        Me.PanelcboBvrReadyPolarity.SuspendLayout()
        Me.grpBVREN.SuspendLayout()
        Me.PanelcboBvrEnDrive.SuspendLayout()
        Me.PanelcboBvrEnPolarity.SuspendLayout()
        Me.PanelcboBvrEnFunction.SuspendLayout()
        Me.grpBVREN_Selection.SuspendLayout()
        Me.PanelcboVrEnSelectionLoopB.SuspendLayout()
        Me.PanelcboVrEnSelectionLoopA.SuspendLayout()
        Me.grpLPMOutputSelection.SuspendLayout()
        Me.grpFAULT1.SuspendLayout()
        Me.PanelcboFault1Drive.SuspendLayout()
        Me.PanelcboFault1Polarity.SuspendLayout()
        Me.PanelcboFault1Function.SuspendLayout()
        Me.grpFAULT2.SuspendLayout()
        Me.PanelcboFault2Drive.SuspendLayout()
        Me.PanelcboFault2Polarity.SuspendLayout()
        Me.PanelcboFault2Function.SuspendLayout()
        Me.grpIMON.SuspendLayout()
        Me.PanelcboIMONDrive.SuspendLayout()
        Me.PanelcboIMONPolarity.SuspendLayout()
        Me.PanelcboIMONFunction.SuspendLayout()
        Me.grpPINALERT.SuspendLayout()
        Me.PanelcboPinAlertDrive.SuspendLayout()
        Me.PanelcboPinAlertPolarity.SuspendLayout()
        Me.PanelcboPinAlertFunction.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcTopLevel.SuspendLayout()
        Me.tabPinSetting.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.PanelcboSmbAlertDrive.SuspendLayout()
        Me.PanelcboSmbAlertFunction.SuspendLayout()
        Me.PanelcboSmbAlertPolarity.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tabFaultSetting.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.PanelcboFault2Persistence.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.PanelcboFault1Persistence.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(846, 456)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(112, 456)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 1
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'grpBVRREADY
        '
        Me.grpBVRREADY.BackColor = System.Drawing.Color.Azure
        Me.grpBVRREADY.Controls.Add(Me.PanelcboBvrReadyDrive)
        Me.grpBVRREADY.Controls.Add(Me.PanelcboBvrReadyFunction)
        Me.grpBVRREADY.Controls.Add(Me.PanelcboBvrReadyPolarity)
        Me.grpBVRREADY.Controls.Add(Me.Label2)
        Me.grpBVRREADY.Controls.Add(Me.Label1)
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
        'PanelcboBvrReadyDrive
        '
        Me.PanelcboBvrReadyDrive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboBvrReadyDrive.Controls.Add(Me.cboBvrReadyDrive)
        Me.PanelcboBvrReadyDrive.Location = New System.Drawing.Point(68, 76)
        Me.PanelcboBvrReadyDrive.Name = "PanelcboBvrReadyDrive"
        Me.PanelcboBvrReadyDrive.Size = New System.Drawing.Size(220, 22)
        Me.PanelcboBvrReadyDrive.TabIndex = 11
        '
        'cboBvrReadyDrive
        '
        Me.cboBvrReadyDrive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboBvrReadyDrive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBvrReadyDrive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboBvrReadyDrive.FormattingEnabled = True
        Me.cboBvrReadyDrive.Items.AddRange(New Object() {"Open Drain", "CMOS"})
        Me.cboBvrReadyDrive.Location = New System.Drawing.Point(0, 0)
        Me.cboBvrReadyDrive.Name = "cboBvrReadyDrive"
        Me.cboBvrReadyDrive.Size = New System.Drawing.Size(218, 21)
        Me.cboBvrReadyDrive.TabIndex = 2
        '
        'PanelcboBvrReadyFunction
        '
        Me.PanelcboBvrReadyFunction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboBvrReadyFunction.Controls.Add(Me.cboBvrReadyFunction)
        Me.PanelcboBvrReadyFunction.Location = New System.Drawing.Point(69, 16)
        Me.PanelcboBvrReadyFunction.Name = "PanelcboBvrReadyFunction"
        Me.PanelcboBvrReadyFunction.Size = New System.Drawing.Size(220, 22)
        Me.PanelcboBvrReadyFunction.TabIndex = 12
        '
        'cboBvrReadyFunction
        '
        Me.cboBvrReadyFunction.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboBvrReadyFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBvrReadyFunction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboBvrReadyFunction.FormattingEnabled = True
        Me.cboBvrReadyFunction.Items.AddRange(New Object() {"Unused", "BVR_EN", "LPM#", "Fault2", "BVR_RDY"})
        Me.cboBvrReadyFunction.Location = New System.Drawing.Point(0, 0)
        Me.cboBvrReadyFunction.Name = "cboBvrReadyFunction"
        Me.cboBvrReadyFunction.Size = New System.Drawing.Size(218, 21)
        Me.cboBvrReadyFunction.TabIndex = 0
        '
        'PanelcboBvrReadyPolarity
        '
        Me.PanelcboBvrReadyPolarity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboBvrReadyPolarity.Controls.Add(Me.cboBvrReadyPolarity)
        Me.PanelcboBvrReadyPolarity.Location = New System.Drawing.Point(69, 46)
        Me.PanelcboBvrReadyPolarity.Name = "PanelcboBvrReadyPolarity"
        Me.PanelcboBvrReadyPolarity.Size = New System.Drawing.Size(220, 22)
        Me.PanelcboBvrReadyPolarity.TabIndex = 10
        '
        'cboBvrReadyPolarity
        '
        Me.cboBvrReadyPolarity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboBvrReadyPolarity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBvrReadyPolarity.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboBvrReadyPolarity.FormattingEnabled = True
        Me.cboBvrReadyPolarity.Items.AddRange(New Object() {"Active High", "Active Low"})
        Me.cboBvrReadyPolarity.Location = New System.Drawing.Point(0, 0)
        Me.cboBvrReadyPolarity.Name = "cboBvrReadyPolarity"
        Me.cboBvrReadyPolarity.Size = New System.Drawing.Size(218, 21)
        Me.cboBvrReadyPolarity.TabIndex = 1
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
        Me.grpBVREN.Controls.Add(Me.PanelcboBvrEnDrive)
        Me.grpBVREN.Controls.Add(Me.Label4)
        Me.grpBVREN.Controls.Add(Me.PanelcboBvrEnPolarity)
        Me.grpBVREN.Controls.Add(Me.Label5)
        Me.grpBVREN.Controls.Add(Me.PanelcboBvrEnFunction)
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
        'PanelcboBvrEnDrive
        '
        Me.PanelcboBvrEnDrive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboBvrEnDrive.Controls.Add(Me.cboBvrEnDrive)
        Me.PanelcboBvrEnDrive.Location = New System.Drawing.Point(69, 74)
        Me.PanelcboBvrEnDrive.Name = "PanelcboBvrEnDrive"
        Me.PanelcboBvrEnDrive.Size = New System.Drawing.Size(220, 22)
        Me.PanelcboBvrEnDrive.TabIndex = 11
        '
        'cboBvrEnDrive
        '
        Me.cboBvrEnDrive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboBvrEnDrive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBvrEnDrive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboBvrEnDrive.FormattingEnabled = True
        Me.cboBvrEnDrive.Items.AddRange(New Object() {"Open Drain", "CMOS"})
        Me.cboBvrEnDrive.Location = New System.Drawing.Point(0, 0)
        Me.cboBvrEnDrive.Name = "cboBvrEnDrive"
        Me.cboBvrEnDrive.Size = New System.Drawing.Size(218, 21)
        Me.cboBvrEnDrive.TabIndex = 2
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
        'PanelcboBvrEnPolarity
        '
        Me.PanelcboBvrEnPolarity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboBvrEnPolarity.Controls.Add(Me.cboBvrEnPolarity)
        Me.PanelcboBvrEnPolarity.Location = New System.Drawing.Point(69, 44)
        Me.PanelcboBvrEnPolarity.Name = "PanelcboBvrEnPolarity"
        Me.PanelcboBvrEnPolarity.Size = New System.Drawing.Size(220, 22)
        Me.PanelcboBvrEnPolarity.TabIndex = 11
        '
        'cboBvrEnPolarity
        '
        Me.cboBvrEnPolarity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboBvrEnPolarity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBvrEnPolarity.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboBvrEnPolarity.FormattingEnabled = True
        Me.cboBvrEnPolarity.Items.AddRange(New Object() {"Active High", "Active Low"})
        Me.cboBvrEnPolarity.Location = New System.Drawing.Point(0, 0)
        Me.cboBvrEnPolarity.Name = "cboBvrEnPolarity"
        Me.cboBvrEnPolarity.Size = New System.Drawing.Size(218, 21)
        Me.cboBvrEnPolarity.TabIndex = 1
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
        'PanelcboBvrEnFunction
        '
        Me.PanelcboBvrEnFunction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboBvrEnFunction.Controls.Add(Me.cboBvrEnFunction)
        Me.PanelcboBvrEnFunction.Location = New System.Drawing.Point(69, 15)
        Me.PanelcboBvrEnFunction.Name = "PanelcboBvrEnFunction"
        Me.PanelcboBvrEnFunction.Size = New System.Drawing.Size(220, 22)
        Me.PanelcboBvrEnFunction.TabIndex = 10
        '
        'cboBvrEnFunction
        '
        Me.cboBvrEnFunction.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboBvrEnFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBvrEnFunction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboBvrEnFunction.FormattingEnabled = True
        Me.cboBvrEnFunction.Location = New System.Drawing.Point(0, 0)
        Me.cboBvrEnFunction.Name = "cboBvrEnFunction"
        Me.cboBvrEnFunction.Size = New System.Drawing.Size(218, 21)
        Me.cboBvrEnFunction.TabIndex = 0
        '
        'grpBVREN_Selection
        '
        Me.grpBVREN_Selection.BackColor = System.Drawing.Color.Azure
        Me.grpBVREN_Selection.Controls.Add(Me.PanelcboVrEnSelectionLoopB)
        Me.grpBVREN_Selection.Controls.Add(Me.PanelcboVrEnSelectionLoopA)
        Me.grpBVREN_Selection.Controls.Add(Me.Label7)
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
        'PanelcboVrEnSelectionLoopB
        '
        Me.PanelcboVrEnSelectionLoopB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboVrEnSelectionLoopB.Controls.Add(Me.cboVrEnSelectionLoopB)
        Me.PanelcboVrEnSelectionLoopB.Location = New System.Drawing.Point(67, 44)
        Me.PanelcboVrEnSelectionLoopB.Name = "PanelcboVrEnSelectionLoopB"
        Me.PanelcboVrEnSelectionLoopB.Size = New System.Drawing.Size(220, 22)
        Me.PanelcboVrEnSelectionLoopB.TabIndex = 12
        '
        'cboVrEnSelectionLoopB
        '
        Me.cboVrEnSelectionLoopB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboVrEnSelectionLoopB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVrEnSelectionLoopB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboVrEnSelectionLoopB.FormattingEnabled = True
        Me.cboVrEnSelectionLoopB.Location = New System.Drawing.Point(0, 0)
        Me.cboVrEnSelectionLoopB.Name = "cboVrEnSelectionLoopB"
        Me.cboVrEnSelectionLoopB.Size = New System.Drawing.Size(218, 21)
        Me.cboVrEnSelectionLoopB.TabIndex = 1
        '
        'PanelcboVrEnSelectionLoopA
        '
        Me.PanelcboVrEnSelectionLoopA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboVrEnSelectionLoopA.Controls.Add(Me.cboVrEnSelectionLoopA)
        Me.PanelcboVrEnSelectionLoopA.Location = New System.Drawing.Point(67, 16)
        Me.PanelcboVrEnSelectionLoopA.Name = "PanelcboVrEnSelectionLoopA"
        Me.PanelcboVrEnSelectionLoopA.Size = New System.Drawing.Size(220, 22)
        Me.PanelcboVrEnSelectionLoopA.TabIndex = 13
        '
        'cboVrEnSelectionLoopA
        '
        Me.cboVrEnSelectionLoopA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboVrEnSelectionLoopA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVrEnSelectionLoopA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboVrEnSelectionLoopA.FormattingEnabled = True
        Me.cboVrEnSelectionLoopA.Items.AddRange(New Object() {"AVR_EN"})
        Me.cboVrEnSelectionLoopA.Location = New System.Drawing.Point(0, 0)
        Me.cboVrEnSelectionLoopA.Name = "cboVrEnSelectionLoopA"
        Me.cboVrEnSelectionLoopA.Size = New System.Drawing.Size(218, 21)
        Me.cboVrEnSelectionLoopA.TabIndex = 0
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
        Me.grpLPMOutputSelection.Size = New System.Drawing.Size(187, 75)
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
        Me.grpFAULT1.Controls.Add(Me.PanelcboFault1Drive)
        Me.grpFAULT1.Controls.Add(Me.Label9)
        Me.grpFAULT1.Controls.Add(Me.PanelcboFault1Polarity)
        Me.grpFAULT1.Controls.Add(Me.Label10)
        Me.grpFAULT1.Controls.Add(Me.PanelcboFault1Function)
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
        'PanelcboFault1Drive
        '
        Me.PanelcboFault1Drive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboFault1Drive.Controls.Add(Me.cboFault1Drive)
        Me.PanelcboFault1Drive.Location = New System.Drawing.Point(69, 73)
        Me.PanelcboFault1Drive.Name = "PanelcboFault1Drive"
        Me.PanelcboFault1Drive.Size = New System.Drawing.Size(220, 22)
        Me.PanelcboFault1Drive.TabIndex = 11
        '
        'cboFault1Drive
        '
        Me.cboFault1Drive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboFault1Drive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFault1Drive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboFault1Drive.FormattingEnabled = True
        Me.cboFault1Drive.Items.AddRange(New Object() {"Open Drain", "CMOS"})
        Me.cboFault1Drive.Location = New System.Drawing.Point(0, 0)
        Me.cboFault1Drive.Name = "cboFault1Drive"
        Me.cboFault1Drive.Size = New System.Drawing.Size(218, 21)
        Me.cboFault1Drive.TabIndex = 2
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
        'PanelcboFault1Polarity
        '
        Me.PanelcboFault1Polarity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboFault1Polarity.Controls.Add(Me.cboFault1Polarity)
        Me.PanelcboFault1Polarity.Location = New System.Drawing.Point(69, 44)
        Me.PanelcboFault1Polarity.Name = "PanelcboFault1Polarity"
        Me.PanelcboFault1Polarity.Size = New System.Drawing.Size(220, 22)
        Me.PanelcboFault1Polarity.TabIndex = 11
        '
        'cboFault1Polarity
        '
        Me.cboFault1Polarity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboFault1Polarity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFault1Polarity.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboFault1Polarity.FormattingEnabled = True
        Me.cboFault1Polarity.Items.AddRange(New Object() {"Active High", "Active Low"})
        Me.cboFault1Polarity.Location = New System.Drawing.Point(0, 0)
        Me.cboFault1Polarity.Name = "cboFault1Polarity"
        Me.cboFault1Polarity.Size = New System.Drawing.Size(218, 21)
        Me.cboFault1Polarity.TabIndex = 1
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
        'PanelcboFault1Function
        '
        Me.PanelcboFault1Function.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboFault1Function.Controls.Add(Me.cboFault1Function)
        Me.PanelcboFault1Function.Location = New System.Drawing.Point(69, 16)
        Me.PanelcboFault1Function.Name = "PanelcboFault1Function"
        Me.PanelcboFault1Function.Size = New System.Drawing.Size(220, 22)
        Me.PanelcboFault1Function.TabIndex = 10
        '
        'cboFault1Function
        '
        Me.cboFault1Function.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboFault1Function.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFault1Function.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboFault1Function.FormattingEnabled = True
        Me.cboFault1Function.Items.AddRange(New Object() {"Unused", "Loop B VR_EN", "Fault1", "Loop B VR_READY", "TMUXB", "Loop A DVID Rise/Fall", "PIP_CAL_ACTIVE"})
        Me.cboFault1Function.Location = New System.Drawing.Point(0, 0)
        Me.cboFault1Function.Name = "cboFault1Function"
        Me.cboFault1Function.Size = New System.Drawing.Size(218, 21)
        Me.cboFault1Function.TabIndex = 0
        '
        'grpFAULT2
        '
        Me.grpFAULT2.BackColor = System.Drawing.Color.Azure
        Me.grpFAULT2.Controls.Add(Me.PanelcboFault2Drive)
        Me.grpFAULT2.Controls.Add(Me.PanelcboFault2Polarity)
        Me.grpFAULT2.Controls.Add(Me.Label11)
        Me.grpFAULT2.Controls.Add(Me.PanelcboFault2Function)
        Me.grpFAULT2.Controls.Add(Me.Label12)
        Me.grpFAULT2.Controls.Add(Me.Label13)
        Me.grpFAULT2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFAULT2.ForeColor = System.Drawing.Color.Blue
        Me.grpFAULT2.Location = New System.Drawing.Point(342, 6)
        Me.grpFAULT2.Name = "grpFAULT2"
        Me.grpFAULT2.Size = New System.Drawing.Size(319, 105)
        Me.grpFAULT2.TabIndex = 3
        Me.grpFAULT2.TabStop = False
        Me.grpFAULT2.Text = "MP_FAULT2"
        '
        'PanelcboFault2Drive
        '
        Me.PanelcboFault2Drive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboFault2Drive.Controls.Add(Me.cboFault2Drive)
        Me.PanelcboFault2Drive.Location = New System.Drawing.Point(69, 72)
        Me.PanelcboFault2Drive.Name = "PanelcboFault2Drive"
        Me.PanelcboFault2Drive.Size = New System.Drawing.Size(220, 22)
        Me.PanelcboFault2Drive.TabIndex = 11
        '
        'cboFault2Drive
        '
        Me.cboFault2Drive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboFault2Drive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFault2Drive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboFault2Drive.FormattingEnabled = True
        Me.cboFault2Drive.Items.AddRange(New Object() {"Open Drain", "CMOS"})
        Me.cboFault2Drive.Location = New System.Drawing.Point(0, 0)
        Me.cboFault2Drive.Name = "cboFault2Drive"
        Me.cboFault2Drive.Size = New System.Drawing.Size(218, 21)
        Me.cboFault2Drive.TabIndex = 2
        '
        'PanelcboFault2Polarity
        '
        Me.PanelcboFault2Polarity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboFault2Polarity.Controls.Add(Me.cboFault2Polarity)
        Me.PanelcboFault2Polarity.Location = New System.Drawing.Point(69, 44)
        Me.PanelcboFault2Polarity.Name = "PanelcboFault2Polarity"
        Me.PanelcboFault2Polarity.Size = New System.Drawing.Size(220, 22)
        Me.PanelcboFault2Polarity.TabIndex = 12
        '
        'cboFault2Polarity
        '
        Me.cboFault2Polarity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboFault2Polarity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFault2Polarity.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboFault2Polarity.FormattingEnabled = True
        Me.cboFault2Polarity.Items.AddRange(New Object() {"Active High", "Active Low"})
        Me.cboFault2Polarity.Location = New System.Drawing.Point(0, 0)
        Me.cboFault2Polarity.Name = "cboFault2Polarity"
        Me.cboFault2Polarity.Size = New System.Drawing.Size(218, 21)
        Me.cboFault2Polarity.TabIndex = 1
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
        'PanelcboFault2Function
        '
        Me.PanelcboFault2Function.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboFault2Function.Controls.Add(Me.cboFault2Function)
        Me.PanelcboFault2Function.Location = New System.Drawing.Point(69, 15)
        Me.PanelcboFault2Function.Name = "PanelcboFault2Function"
        Me.PanelcboFault2Function.Size = New System.Drawing.Size(220, 22)
        Me.PanelcboFault2Function.TabIndex = 12
        '
        'cboFault2Function
        '
        Me.cboFault2Function.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboFault2Function.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFault2Function.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboFault2Function.FormattingEnabled = True
        Me.cboFault2Function.Location = New System.Drawing.Point(0, 0)
        Me.cboFault2Function.Name = "cboFault2Function"
        Me.cboFault2Function.Size = New System.Drawing.Size(218, 21)
        Me.cboFault2Function.TabIndex = 0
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
        'grpIMON
        '
        Me.grpIMON.BackColor = System.Drawing.Color.Azure
        Me.grpIMON.Controls.Add(Me.PanelcboIMONDrive)
        Me.grpIMON.Controls.Add(Me.PanelcboIMONPolarity)
        Me.grpIMON.Controls.Add(Me.PanelcboIMONFunction)
        Me.grpIMON.Controls.Add(Me.Label17)
        Me.grpIMON.Controls.Add(Me.Label18)
        Me.grpIMON.Controls.Add(Me.Label19)
        Me.grpIMON.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpIMON.ForeColor = System.Drawing.Color.Blue
        Me.grpIMON.Location = New System.Drawing.Point(678, 6)
        Me.grpIMON.Name = "grpIMON"
        Me.grpIMON.Size = New System.Drawing.Size(325, 105)
        Me.grpIMON.TabIndex = 6
        Me.grpIMON.TabStop = False
        Me.grpIMON.Text = "MP_IMON"
        '
        'PanelcboIMONDrive
        '
        Me.PanelcboIMONDrive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboIMONDrive.Controls.Add(Me.cboIMONDrive)
        Me.PanelcboIMONDrive.Location = New System.Drawing.Point(69, 73)
        Me.PanelcboIMONDrive.Name = "PanelcboIMONDrive"
        Me.PanelcboIMONDrive.Size = New System.Drawing.Size(220, 22)
        Me.PanelcboIMONDrive.TabIndex = 12
        '
        'cboIMONDrive
        '
        Me.cboIMONDrive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboIMONDrive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIMONDrive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboIMONDrive.FormattingEnabled = True
        Me.cboIMONDrive.Items.AddRange(New Object() {"Open Drain", "CMOS"})
        Me.cboIMONDrive.Location = New System.Drawing.Point(0, 0)
        Me.cboIMONDrive.Name = "cboIMONDrive"
        Me.cboIMONDrive.Size = New System.Drawing.Size(218, 21)
        Me.cboIMONDrive.TabIndex = 2
        '
        'PanelcboIMONPolarity
        '
        Me.PanelcboIMONPolarity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboIMONPolarity.Controls.Add(Me.cboIMONPolarity)
        Me.PanelcboIMONPolarity.Location = New System.Drawing.Point(69, 43)
        Me.PanelcboIMONPolarity.Name = "PanelcboIMONPolarity"
        Me.PanelcboIMONPolarity.Size = New System.Drawing.Size(220, 22)
        Me.PanelcboIMONPolarity.TabIndex = 12
        '
        'cboIMONPolarity
        '
        Me.cboIMONPolarity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboIMONPolarity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIMONPolarity.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboIMONPolarity.FormattingEnabled = True
        Me.cboIMONPolarity.Items.AddRange(New Object() {"Active High", "Active Low"})
        Me.cboIMONPolarity.Location = New System.Drawing.Point(0, 0)
        Me.cboIMONPolarity.Name = "cboIMONPolarity"
        Me.cboIMONPolarity.Size = New System.Drawing.Size(218, 21)
        Me.cboIMONPolarity.TabIndex = 1
        '
        'PanelcboIMONFunction
        '
        Me.PanelcboIMONFunction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboIMONFunction.Controls.Add(Me.cboIMONFunction)
        Me.PanelcboIMONFunction.Location = New System.Drawing.Point(69, 12)
        Me.PanelcboIMONFunction.Name = "PanelcboIMONFunction"
        Me.PanelcboIMONFunction.Size = New System.Drawing.Size(220, 22)
        Me.PanelcboIMONFunction.TabIndex = 12
        '
        'cboIMONFunction
        '
        Me.cboIMONFunction.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboIMONFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIMONFunction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboIMONFunction.FormattingEnabled = True
        Me.cboIMONFunction.Location = New System.Drawing.Point(0, 0)
        Me.cboIMONFunction.Name = "cboIMONFunction"
        Me.cboIMONFunction.Size = New System.Drawing.Size(218, 21)
        Me.cboIMONFunction.TabIndex = 0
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
        'grpPINALERT
        '
        Me.grpPINALERT.BackColor = System.Drawing.Color.Azure
        Me.grpPINALERT.Controls.Add(Me.PanelcboPinAlertDrive)
        Me.grpPINALERT.Controls.Add(Me.PanelcboPinAlertPolarity)
        Me.grpPINALERT.Controls.Add(Me.PanelcboPinAlertFunction)
        Me.grpPINALERT.Controls.Add(Me.Label20)
        Me.grpPINALERT.Controls.Add(Me.Label21)
        Me.grpPINALERT.Controls.Add(Me.Label22)
        Me.grpPINALERT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPINALERT.ForeColor = System.Drawing.Color.Blue
        Me.grpPINALERT.Location = New System.Drawing.Point(678, 117)
        Me.grpPINALERT.Name = "grpPINALERT"
        Me.grpPINALERT.Size = New System.Drawing.Size(325, 105)
        Me.grpPINALERT.TabIndex = 7
        Me.grpPINALERT.TabStop = False
        Me.grpPINALERT.Text = "MP_PINALERT#"
        '
        'PanelcboPinAlertDrive
        '
        Me.PanelcboPinAlertDrive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboPinAlertDrive.Controls.Add(Me.cboPinAlertDrive)
        Me.PanelcboPinAlertDrive.Location = New System.Drawing.Point(69, 72)
        Me.PanelcboPinAlertDrive.Name = "PanelcboPinAlertDrive"
        Me.PanelcboPinAlertDrive.Size = New System.Drawing.Size(220, 22)
        Me.PanelcboPinAlertDrive.TabIndex = 12
        '
        'cboPinAlertDrive
        '
        Me.cboPinAlertDrive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboPinAlertDrive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPinAlertDrive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboPinAlertDrive.FormattingEnabled = True
        Me.cboPinAlertDrive.Items.AddRange(New Object() {"Open Drain", "CMOS"})
        Me.cboPinAlertDrive.Location = New System.Drawing.Point(0, 0)
        Me.cboPinAlertDrive.Name = "cboPinAlertDrive"
        Me.cboPinAlertDrive.Size = New System.Drawing.Size(218, 21)
        Me.cboPinAlertDrive.TabIndex = 2
        '
        'PanelcboPinAlertPolarity
        '
        Me.PanelcboPinAlertPolarity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboPinAlertPolarity.Controls.Add(Me.cboPinAlertPolarity)
        Me.PanelcboPinAlertPolarity.Location = New System.Drawing.Point(69, 44)
        Me.PanelcboPinAlertPolarity.Name = "PanelcboPinAlertPolarity"
        Me.PanelcboPinAlertPolarity.Size = New System.Drawing.Size(220, 22)
        Me.PanelcboPinAlertPolarity.TabIndex = 12
        '
        'cboPinAlertPolarity
        '
        Me.cboPinAlertPolarity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboPinAlertPolarity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPinAlertPolarity.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboPinAlertPolarity.FormattingEnabled = True
        Me.cboPinAlertPolarity.Items.AddRange(New Object() {"Active High", "Active Low"})
        Me.cboPinAlertPolarity.Location = New System.Drawing.Point(0, 0)
        Me.cboPinAlertPolarity.Name = "cboPinAlertPolarity"
        Me.cboPinAlertPolarity.Size = New System.Drawing.Size(218, 21)
        Me.cboPinAlertPolarity.TabIndex = 1
        '
        'PanelcboPinAlertFunction
        '
        Me.PanelcboPinAlertFunction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboPinAlertFunction.Controls.Add(Me.cboPinAlertFunction)
        Me.PanelcboPinAlertFunction.Location = New System.Drawing.Point(69, 15)
        Me.PanelcboPinAlertFunction.Name = "PanelcboPinAlertFunction"
        Me.PanelcboPinAlertFunction.Size = New System.Drawing.Size(220, 22)
        Me.PanelcboPinAlertFunction.TabIndex = 12
        '
        'cboPinAlertFunction
        '
        Me.cboPinAlertFunction.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboPinAlertFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPinAlertFunction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboPinAlertFunction.FormattingEnabled = True
        Me.cboPinAlertFunction.Items.AddRange(New Object() {"Unused", "LPM", "BVR_RDY", "PIN_ALERT#", "PCRIT#"})
        Me.cboPinAlertFunction.Location = New System.Drawing.Point(0, 0)
        Me.cboPinAlertFunction.Name = "cboPinAlertFunction"
        Me.cboPinAlertFunction.Size = New System.Drawing.Size(218, 21)
        Me.cboPinAlertFunction.TabIndex = 0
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
        Me.tbcTopLevel.Size = New System.Drawing.Size(1064, 422)
        Me.tbcTopLevel.TabIndex = 0
        '
        'tabPinSetting
        '
        Me.tabPinSetting.BackColor = System.Drawing.Color.Azure
        Me.tabPinSetting.Controls.Add(Me.GroupBox2)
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
        Me.tabPinSetting.Size = New System.Drawing.Size(1056, 394)
        Me.tabPinSetting.TabIndex = 0
        Me.tabPinSetting.Text = "Pin Settings    "
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Azure
        Me.GroupBox2.Controls.Add(Me.PanelcboSmbAlertDrive)
        Me.GroupBox2.Controls.Add(Me.PanelcboSmbAlertFunction)
        Me.GroupBox2.Controls.Add(Me.PanelcboSmbAlertPolarity)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(678, 228)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(325, 105)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "MP_SMBALERT#"
        '
        'PanelcboSmbAlertDrive
        '
        Me.PanelcboSmbAlertDrive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboSmbAlertDrive.Controls.Add(Me.cboSmbAlertDrive)
        Me.PanelcboSmbAlertDrive.Location = New System.Drawing.Point(69, 73)
        Me.PanelcboSmbAlertDrive.Name = "PanelcboSmbAlertDrive"
        Me.PanelcboSmbAlertDrive.Size = New System.Drawing.Size(220, 22)
        Me.PanelcboSmbAlertDrive.TabIndex = 12
        '
        'cboSmbAlertDrive
        '
        Me.cboSmbAlertDrive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboSmbAlertDrive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSmbAlertDrive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboSmbAlertDrive.FormattingEnabled = True
        Me.cboSmbAlertDrive.Items.AddRange(New Object() {"Open Drain", "CMOS"})
        Me.cboSmbAlertDrive.Location = New System.Drawing.Point(0, 0)
        Me.cboSmbAlertDrive.Name = "cboSmbAlertDrive"
        Me.cboSmbAlertDrive.Size = New System.Drawing.Size(218, 21)
        Me.cboSmbAlertDrive.TabIndex = 2
        '
        'PanelcboSmbAlertFunction
        '
        Me.PanelcboSmbAlertFunction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboSmbAlertFunction.Controls.Add(Me.cboSmbAlertFunction)
        Me.PanelcboSmbAlertFunction.Location = New System.Drawing.Point(69, 16)
        Me.PanelcboSmbAlertFunction.Name = "PanelcboSmbAlertFunction"
        Me.PanelcboSmbAlertFunction.Size = New System.Drawing.Size(220, 22)
        Me.PanelcboSmbAlertFunction.TabIndex = 12
        '
        'cboSmbAlertFunction
        '
        Me.cboSmbAlertFunction.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboSmbAlertFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSmbAlertFunction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboSmbAlertFunction.FormattingEnabled = True
        Me.cboSmbAlertFunction.Items.AddRange(New Object() {"Unused", "SMB_ALERT#", "LPM#"})
        Me.cboSmbAlertFunction.Location = New System.Drawing.Point(0, 0)
        Me.cboSmbAlertFunction.Name = "cboSmbAlertFunction"
        Me.cboSmbAlertFunction.Size = New System.Drawing.Size(218, 21)
        Me.cboSmbAlertFunction.TabIndex = 0
        '
        'PanelcboSmbAlertPolarity
        '
        Me.PanelcboSmbAlertPolarity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboSmbAlertPolarity.Controls.Add(Me.cboSmbAlertPolarity)
        Me.PanelcboSmbAlertPolarity.Location = New System.Drawing.Point(69, 45)
        Me.PanelcboSmbAlertPolarity.Name = "PanelcboSmbAlertPolarity"
        Me.PanelcboSmbAlertPolarity.Size = New System.Drawing.Size(220, 22)
        Me.PanelcboSmbAlertPolarity.TabIndex = 11
        '
        'cboSmbAlertPolarity
        '
        Me.cboSmbAlertPolarity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboSmbAlertPolarity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSmbAlertPolarity.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboSmbAlertPolarity.FormattingEnabled = True
        Me.cboSmbAlertPolarity.Items.AddRange(New Object() {"Active Low", "Active High"})
        Me.cboSmbAlertPolarity.Location = New System.Drawing.Point(0, 0)
        Me.cboSmbAlertPolarity.Name = "cboSmbAlertPolarity"
        Me.cboSmbAlertPolarity.Size = New System.Drawing.Size(218, 21)
        Me.cboSmbAlertPolarity.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(130, 110)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(114, 57)
        Me.Panel1.TabIndex = 12
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(6, 75)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(38, 15)
        Me.Label32.TabIndex = 26
        Me.Label32.Text = "Drive:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(6, 46)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(50, 15)
        Me.Label34.TabIndex = 25
        Me.Label34.Text = "Polarity:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(6, 17)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(57, 15)
        Me.Label35.TabIndex = 24
        Me.Label35.Text = "Function:"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Azure
        Me.GroupBox1.Controls.Add(Me.txtVREN)
        Me.GroupBox1.Controls.Add(Me.txtIMON)
        Me.GroupBox1.Controls.Add(Me.txtFault1)
        Me.GroupBox1.Controls.Add(Me.txtFault2)
        Me.GroupBox1.Controls.Add(Me.txtBVREN)
        Me.GroupBox1.Controls.Add(Me.txtBVRRDY)
        Me.GroupBox1.Controls.Add(Me.btnReadPin)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(75, 309)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(569, 75)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "MP Pin Status"
        '
        'txtVREN
        '
        Me.txtVREN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVREN.Location = New System.Drawing.Point(387, 49)
        Me.txtVREN.Name = "txtVREN"
        Me.txtVREN.ReadOnly = True
        Me.txtVREN.Size = New System.Drawing.Size(46, 20)
        Me.txtVREN.TabIndex = 39
        Me.txtVREN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIMON
        '
        Me.txtIMON.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIMON.Location = New System.Drawing.Point(387, 22)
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
        Me.btnReadPin.Location = New System.Drawing.Point(475, 38)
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
        Me.Label33.Location = New System.Drawing.Point(338, 51)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(47, 15)
        Me.Label33.TabIndex = 32
        Me.Label33.Text = "VR_EN"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(320, 25)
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
        Me.tabFaultSetting.Size = New System.Drawing.Size(1056, 394)
        Me.tabFaultSetting.TabIndex = 1
        Me.tabFaultSetting.Text = "Fault Signal    "
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.Color.Azure
        Me.GroupBox9.Controls.Add(Me.PanelcboFault2Persistence)
        Me.GroupBox9.Controls.Add(Me.Label14)
        Me.GroupBox9.Controls.Add(Me.lstFault2SignalMapping)
        Me.GroupBox9.Controls.Add(Me.Label15)
        Me.GroupBox9.Controls.Add(Me.chkFault2LoopBSelected)
        Me.GroupBox9.Controls.Add(Me.chkFault2LoopASelected)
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
        'PanelcboFault2Persistence
        '
        Me.PanelcboFault2Persistence.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboFault2Persistence.Controls.Add(Me.cboFault2Persistence)
        Me.PanelcboFault2Persistence.Location = New System.Drawing.Point(49, 258)
        Me.PanelcboFault2Persistence.Name = "PanelcboFault2Persistence"
        Me.PanelcboFault2Persistence.Size = New System.Drawing.Size(180, 24)
        Me.PanelcboFault2Persistence.TabIndex = 3
        '
        'cboFault2Persistence
        '
        Me.cboFault2Persistence.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboFault2Persistence.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFault2Persistence.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboFault2Persistence.FormattingEnabled = True
        Me.cboFault2Persistence.Items.AddRange(New Object() {"Latch", "Hiccup"})
        Me.cboFault2Persistence.Location = New System.Drawing.Point(0, 0)
        Me.cboFault2Persistence.Name = "cboFault2Persistence"
        Me.cboFault2Persistence.Size = New System.Drawing.Size(178, 23)
        Me.cboFault2Persistence.TabIndex = 3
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
        Me.lstFault2SignalMapping.Items.AddRange(New Object() {"CRC Fault", "Input UVP", "Input OVP", "VDD UVLO", "VR_HOT (Temp Alert)", "Avg OC Warning", "Avg OCP fault", "Inst. OCP fault", "Input OC Warning", "P2CL Fault", "OOVP Fault", "OUVP Fault", "Ext Temp Shutdown", "High Side Short Fault", "PS2/PS3", "Open/Short Sense Protection", "PFM Active", "PFM/PWM Hi-Z", "CatFault", "Phase Fault", "Missing Driver/PowerStage", "Current Balance Warning", "PWM short to GND", "PWM Open Fault", "Input Power Fault", "Driver Fault", "PI Sense level shifter out of range"})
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
        Me.Label15.Location = New System.Drawing.Point(47, 240)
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
        Me.GroupBox6.Controls.Add(Me.PanelcboFault1Persistence)
        Me.GroupBox6.Controls.Add(Me.lstFault1SignalMapping)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Controls.Add(Me.chkFault1LoopBSelected)
        Me.GroupBox6.Controls.Add(Me.chkFault1LoopASelected)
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
        'PanelcboFault1Persistence
        '
        Me.PanelcboFault1Persistence.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboFault1Persistence.Controls.Add(Me.cboFault1Persistence)
        Me.PanelcboFault1Persistence.Location = New System.Drawing.Point(49, 248)
        Me.PanelcboFault1Persistence.Name = "PanelcboFault1Persistence"
        Me.PanelcboFault1Persistence.Size = New System.Drawing.Size(180, 24)
        Me.PanelcboFault1Persistence.TabIndex = 2
        '
        'cboFault1Persistence
        '
        Me.cboFault1Persistence.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboFault1Persistence.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFault1Persistence.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboFault1Persistence.FormattingEnabled = True
        Me.cboFault1Persistence.Items.AddRange(New Object() {"Latch", "Hiccup"})
        Me.cboFault1Persistence.Location = New System.Drawing.Point(0, 0)
        Me.cboFault1Persistence.Name = "cboFault1Persistence"
        Me.cboFault1Persistence.Size = New System.Drawing.Size(178, 23)
        Me.cboFault1Persistence.TabIndex = 3
        '
        'lstFault1SignalMapping
        '
        Me.lstFault1SignalMapping.FormattingEnabled = True
        Me.lstFault1SignalMapping.ItemHeight = 15
        Me.lstFault1SignalMapping.Items.AddRange(New Object() {"CRC Fault", "Input UVP", "Input OVP", "VDD UVLO", "VR_HOT (Temp Alert)", "Avg OC Warning", "Avg OCP fault", "Inst. OCP fault", "Input OC Warning", "P2CL Fault", "OOVP Fault", "OUVP Fault", "Ext Temp Shutdown", "High Side Short Fault", "PS2/PS3", "Open/Short Sense Protection", "PFM Active", "PFM/PWM Hi-Z", "CatFault", "Phase Fault", "Missing Driver/PowerStage", "Current Balance Warning", "PWM short to GND", "PWM Open Fault", "Input Power Fault", "Driver Fault", "PI Sense level shifter out of range"})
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
        Me.Label23.Location = New System.Drawing.Point(46, 230)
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
        'txtPINALERT
        '
        Me.txtPINALERT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPINALERT.Location = New System.Drawing.Point(631, 456)
        Me.txtPINALERT.Name = "txtPINALERT"
        Me.txtPINALERT.ReadOnly = True
        Me.txtPINALERT.Size = New System.Drawing.Size(46, 20)
        Me.txtPINALERT.TabIndex = 38
        Me.txtPINALERT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPINALERT.Visible = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(531, 458)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(98, 15)
        Me.Label30.TabIndex = 31
        Me.Label30.Text = "MP_PINALERT#"
        Me.Label30.Visible = False
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(301, 456)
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
        Me.btnHelp.Location = New System.Drawing.Point(960, 452)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(39, 34)
        Me.btnHelp.TabIndex = 897
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'SequoiaMultiFunction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(1079, 495)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.txtPINALERT)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.Label30)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "SequoiaMultiFunction"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SequoiaMultiFunction"
        Me.grpBVRREADY.ResumeLayout(False)
        Me.grpBVRREADY.PerformLayout()
        Me.PanelcboBvrReadyDrive.ResumeLayout(False)
        Me.PanelcboBvrReadyFunction.ResumeLayout(False)
        Me.PanelcboBvrReadyPolarity.ResumeLayout(False)
        Me.grpBVREN.ResumeLayout(False)
        Me.grpBVREN.PerformLayout()
        Me.PanelcboBvrEnDrive.ResumeLayout(False)
        Me.PanelcboBvrEnPolarity.ResumeLayout(False)
        Me.PanelcboBvrEnFunction.ResumeLayout(False)
        Me.grpBVREN_Selection.ResumeLayout(False)
        Me.grpBVREN_Selection.PerformLayout()
        Me.PanelcboVrEnSelectionLoopB.ResumeLayout(False)
        Me.PanelcboVrEnSelectionLoopA.ResumeLayout(False)
        Me.grpLPMOutputSelection.ResumeLayout(False)
        Me.grpLPMOutputSelection.PerformLayout()
        Me.grpFAULT1.ResumeLayout(False)
        Me.grpFAULT1.PerformLayout()
        Me.PanelcboFault1Drive.ResumeLayout(False)
        Me.PanelcboFault1Polarity.ResumeLayout(False)
        Me.PanelcboFault1Function.ResumeLayout(False)
        Me.grpFAULT2.ResumeLayout(False)
        Me.grpFAULT2.PerformLayout()
        Me.PanelcboFault2Drive.ResumeLayout(False)
        Me.PanelcboFault2Polarity.ResumeLayout(False)
        Me.PanelcboFault2Function.ResumeLayout(False)
        Me.grpIMON.ResumeLayout(False)
        Me.grpIMON.PerformLayout()
        Me.PanelcboIMONDrive.ResumeLayout(False)
        Me.PanelcboIMONPolarity.ResumeLayout(False)
        Me.PanelcboIMONFunction.ResumeLayout(False)
        Me.grpPINALERT.ResumeLayout(False)
        Me.grpPINALERT.PerformLayout()
        Me.PanelcboPinAlertDrive.ResumeLayout(False)
        Me.PanelcboPinAlertPolarity.ResumeLayout(False)
        Me.PanelcboPinAlertFunction.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcTopLevel.ResumeLayout(False)
        Me.tabPinSetting.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.PanelcboSmbAlertDrive.ResumeLayout(False)
        Me.PanelcboSmbAlertFunction.ResumeLayout(False)
        Me.PanelcboSmbAlertPolarity.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tabFaultSetting.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.PanelcboFault2Persistence.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.PanelcboFault1Persistence.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
