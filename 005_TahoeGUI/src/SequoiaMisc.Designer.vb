Partial Class SequoiaMisc
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SequoiaMisc))
        Me.tbcTopLevel = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.grpLoopBOpenLoop = New System.Windows.Forms.GroupBox()
        Me.nudLoopBDutyCycle = New System.Windows.Forms.NumericUpDown()
        Me.cboLoopBOpenLoopPh4 = New System.Windows.Forms.ComboBox()
        Me.lblLoopBOpenLoopPh4 = New System.Windows.Forms.Label()
        Me.cboLoopBOpenLoopPh3 = New System.Windows.Forms.ComboBox()
        Me.lblLoopBOpenLoopPh3 = New System.Windows.Forms.Label()
        Me.cboLoopBOpenLoopPh2 = New System.Windows.Forms.ComboBox()
        Me.lblLoopBOpenLoopPh2 = New System.Windows.Forms.Label()
        Me.cboLoopBOpenLoopPh1 = New System.Windows.Forms.ComboBox()
        Me.cboLoopBOpenLoopBehavior = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblLoopBOpenLoopPh1 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.nudLoopADutyCycle = New System.Windows.Forms.NumericUpDown()
        Me.cboLoopAOpenLoopPh8 = New System.Windows.Forms.ComboBox()
        Me.lblLoopAOpenLoopPh8 = New System.Windows.Forms.Label()
        Me.cboLoopAOpenLoopPh7 = New System.Windows.Forms.ComboBox()
        Me.lblLoopAOpenLoopPh7 = New System.Windows.Forms.Label()
        Me.cboLoopAOpenLoopPh6 = New System.Windows.Forms.ComboBox()
        Me.lblLoopAOpenLoopPh6 = New System.Windows.Forms.Label()
        Me.cboLoopAOpenLoopPh5 = New System.Windows.Forms.ComboBox()
        Me.lblLoopAOpenLoopPh5 = New System.Windows.Forms.Label()
        Me.cboLoopAOpenLoopPh4 = New System.Windows.Forms.ComboBox()
        Me.lblLoopAOpenLoopPh4 = New System.Windows.Forms.Label()
        Me.cboLoopAOpenLoopPh3 = New System.Windows.Forms.ComboBox()
        Me.lblLoopAOpenLoopPh3 = New System.Windows.Forms.Label()
        Me.cboLoopAOpenLoopPh2 = New System.Windows.Forms.ComboBox()
        Me.lblLoopAOpenLoopPh2 = New System.Windows.Forms.Label()
        Me.cboLoopAOpenLoopPh1 = New System.Windows.Forms.ComboBox()
        Me.cboLoopAOpenLoopBehavior = New System.Windows.Forms.ComboBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.lblLoopAOpenLoopPh1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnDiagram = New System.Windows.Forms.Button()
        Me.chkEnableAutoPhaseDetect = New System.Windows.Forms.CheckBox()
        Me.cboPwmTriStateType = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.grpLoopBDriver = New System.Windows.Forms.GroupBox()
        Me.pnlLoopBAutoPhase = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkLoopBAutoPhaseStartup = New System.Windows.Forms.CheckBox()
        Me.chkLoopBUseDoubleDriver = New System.Windows.Forms.CheckBox()
        Me.cboLoopBMinHiZ = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cboLoopBMinToffTime = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cboLoopBMinPulseWidth = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.pnlLoopAAutoPhase = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkLoopAAutoPhaseStartup = New System.Windows.Forms.CheckBox()
        Me.chkLoopAUseDoubleDriver = New System.Windows.Forms.CheckBox()
        Me.cboLoopAMinHiZ = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cboLoopAMinToffTime = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.cboLoopAMinPulseWidth = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.tabAddress = New System.Windows.Forms.TabPage()
        Me.txtNvmAddress = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboAddressSelection = New System.Windows.Forms.ComboBox()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.cboBaseAddress = New System.Windows.Forms.ComboBox()
        Me.dgvBaseAddress = New System.Windows.Forms.DataGridView()
        Me.Xaddr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoopA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkTmonWaitOK = New System.Windows.Forms.CheckBox()
        Me.cboLsfetOnTime = New System.Windows.Forms.ComboBox()
        Me.cboCbootRefreshRate = New System.Windows.Forms.ComboBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.tbcTopLevel.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grpLoopBOpenLoop.SuspendLayout()
        CType(Me.nudLoopBDutyCycle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudLoopADutyCycle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.grpLoopBDriver.SuspendLayout()
        Me.pnlLoopBAutoPhase.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.pnlLoopAAutoPhase.SuspendLayout()
        Me.tabAddress.SuspendLayout()
        CType(Me.dgvBaseAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbcTopLevel
        '
        Me.tbcTopLevel.Controls.Add(Me.TabPage1)
        Me.tbcTopLevel.Controls.Add(Me.TabPage2)
        Me.tbcTopLevel.Controls.Add(Me.tabAddress)
        Me.tbcTopLevel.Location = New System.Drawing.Point(2, 2)
        Me.tbcTopLevel.Name = "tbcTopLevel"
        Me.tbcTopLevel.SelectedIndex = 0
        Me.tbcTopLevel.Size = New System.Drawing.Size(658, 355)
        Me.tbcTopLevel.TabIndex = 41
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.grpLoopBOpenLoop)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(650, 329)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Open Loop"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'grpLoopBOpenLoop
        '
        Me.grpLoopBOpenLoop.Controls.Add(Me.nudLoopBDutyCycle)
        Me.grpLoopBOpenLoop.Controls.Add(Me.cboLoopBOpenLoopPh4)
        Me.grpLoopBOpenLoop.Controls.Add(Me.lblLoopBOpenLoopPh4)
        Me.grpLoopBOpenLoop.Controls.Add(Me.cboLoopBOpenLoopPh3)
        Me.grpLoopBOpenLoop.Controls.Add(Me.lblLoopBOpenLoopPh3)
        Me.grpLoopBOpenLoop.Controls.Add(Me.cboLoopBOpenLoopPh2)
        Me.grpLoopBOpenLoop.Controls.Add(Me.lblLoopBOpenLoopPh2)
        Me.grpLoopBOpenLoop.Controls.Add(Me.cboLoopBOpenLoopPh1)
        Me.grpLoopBOpenLoop.Controls.Add(Me.cboLoopBOpenLoopBehavior)
        Me.grpLoopBOpenLoop.Controls.Add(Me.Label6)
        Me.grpLoopBOpenLoop.Controls.Add(Me.lblLoopBOpenLoopPh1)
        Me.grpLoopBOpenLoop.Controls.Add(Me.Label19)
        Me.grpLoopBOpenLoop.Controls.Add(Me.Label26)
        Me.grpLoopBOpenLoop.ForeColor = System.Drawing.Color.Blue
        Me.grpLoopBOpenLoop.Location = New System.Drawing.Point(330, 4)
        Me.grpLoopBOpenLoop.Name = "grpLoopBOpenLoop"
        Me.grpLoopBOpenLoop.Size = New System.Drawing.Size(230, 317)
        Me.grpLoopBOpenLoop.TabIndex = 19
        Me.grpLoopBOpenLoop.TabStop = False
        Me.grpLoopBOpenLoop.Text = "Loop B"
        '
        'nudLoopBDutyCycle
        '
        Me.nudLoopBDutyCycle.DecimalPlaces = 4
        Me.nudLoopBDutyCycle.Increment = New Decimal(New Integer() {19531, 0, 0, 458752})
        Me.nudLoopBDutyCycle.Location = New System.Drawing.Point(105, 24)
        Me.nudLoopBDutyCycle.Maximum = New Decimal(New Integer() {999981, 0, 0, 262144})
        Me.nudLoopBDutyCycle.Name = "nudLoopBDutyCycle"
        Me.nudLoopBDutyCycle.Size = New System.Drawing.Size(71, 20)
        Me.nudLoopBDutyCycle.TabIndex = 0
        Me.nudLoopBDutyCycle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBDutyCycle.Value = New Decimal(New Integer() {99990, 0, 0, 196608})
        '
        'cboLoopBOpenLoopPh4
        '
        Me.cboLoopBOpenLoopPh4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBOpenLoopPh4.FormattingEnabled = True
        Me.cboLoopBOpenLoopPh4.Items.AddRange(New Object() {"Enabled", "Hi-Z"})
        Me.cboLoopBOpenLoopPh4.Location = New System.Drawing.Point(68, 178)
        Me.cboLoopBOpenLoopPh4.Name = "cboLoopBOpenLoopPh4"
        Me.cboLoopBOpenLoopPh4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBOpenLoopPh4.Size = New System.Drawing.Size(97, 21)
        Me.cboLoopBOpenLoopPh4.TabIndex = 5
        '
        'lblLoopBOpenLoopPh4
        '
        Me.lblLoopBOpenLoopPh4.AutoSize = True
        Me.lblLoopBOpenLoopPh4.BackColor = System.Drawing.Color.Transparent
        Me.lblLoopBOpenLoopPh4.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBOpenLoopPh4.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBOpenLoopPh4.Location = New System.Drawing.Point(33, 181)
        Me.lblLoopBOpenLoopPh4.Name = "lblLoopBOpenLoopPh4"
        Me.lblLoopBOpenLoopPh4.Size = New System.Drawing.Size(34, 15)
        Me.lblLoopBOpenLoopPh4.TabIndex = 74
        Me.lblLoopBOpenLoopPh4.Text = "Ph 4"
        '
        'cboLoopBOpenLoopPh3
        '
        Me.cboLoopBOpenLoopPh3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBOpenLoopPh3.FormattingEnabled = True
        Me.cboLoopBOpenLoopPh3.Items.AddRange(New Object() {"Enabled", "Hi-Z"})
        Me.cboLoopBOpenLoopPh3.Location = New System.Drawing.Point(68, 151)
        Me.cboLoopBOpenLoopPh3.Name = "cboLoopBOpenLoopPh3"
        Me.cboLoopBOpenLoopPh3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBOpenLoopPh3.Size = New System.Drawing.Size(97, 21)
        Me.cboLoopBOpenLoopPh3.TabIndex = 4
        '
        'lblLoopBOpenLoopPh3
        '
        Me.lblLoopBOpenLoopPh3.AutoSize = True
        Me.lblLoopBOpenLoopPh3.BackColor = System.Drawing.Color.Transparent
        Me.lblLoopBOpenLoopPh3.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBOpenLoopPh3.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBOpenLoopPh3.Location = New System.Drawing.Point(33, 154)
        Me.lblLoopBOpenLoopPh3.Name = "lblLoopBOpenLoopPh3"
        Me.lblLoopBOpenLoopPh3.Size = New System.Drawing.Size(34, 15)
        Me.lblLoopBOpenLoopPh3.TabIndex = 72
        Me.lblLoopBOpenLoopPh3.Text = "Ph 3"
        '
        'cboLoopBOpenLoopPh2
        '
        Me.cboLoopBOpenLoopPh2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBOpenLoopPh2.FormattingEnabled = True
        Me.cboLoopBOpenLoopPh2.Items.AddRange(New Object() {"Enabled", "Hi-Z"})
        Me.cboLoopBOpenLoopPh2.Location = New System.Drawing.Point(68, 124)
        Me.cboLoopBOpenLoopPh2.Name = "cboLoopBOpenLoopPh2"
        Me.cboLoopBOpenLoopPh2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBOpenLoopPh2.Size = New System.Drawing.Size(97, 21)
        Me.cboLoopBOpenLoopPh2.TabIndex = 3
        '
        'lblLoopBOpenLoopPh2
        '
        Me.lblLoopBOpenLoopPh2.AutoSize = True
        Me.lblLoopBOpenLoopPh2.BackColor = System.Drawing.Color.Transparent
        Me.lblLoopBOpenLoopPh2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBOpenLoopPh2.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBOpenLoopPh2.Location = New System.Drawing.Point(33, 127)
        Me.lblLoopBOpenLoopPh2.Name = "lblLoopBOpenLoopPh2"
        Me.lblLoopBOpenLoopPh2.Size = New System.Drawing.Size(34, 15)
        Me.lblLoopBOpenLoopPh2.TabIndex = 70
        Me.lblLoopBOpenLoopPh2.Text = "Ph 2"
        '
        'cboLoopBOpenLoopPh1
        '
        Me.cboLoopBOpenLoopPh1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBOpenLoopPh1.FormattingEnabled = True
        Me.cboLoopBOpenLoopPh1.Items.AddRange(New Object() {"Enabled", "Hi-Z"})
        Me.cboLoopBOpenLoopPh1.Location = New System.Drawing.Point(68, 97)
        Me.cboLoopBOpenLoopPh1.Name = "cboLoopBOpenLoopPh1"
        Me.cboLoopBOpenLoopPh1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBOpenLoopPh1.Size = New System.Drawing.Size(97, 21)
        Me.cboLoopBOpenLoopPh1.TabIndex = 2
        '
        'cboLoopBOpenLoopBehavior
        '
        Me.cboLoopBOpenLoopBehavior.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBOpenLoopBehavior.FormattingEnabled = True
        Me.cboLoopBOpenLoopBehavior.Items.AddRange(New Object() {"Disabled", "Close Loop with Phase Control", "Open Loop with All Phase on"})
        Me.cboLoopBOpenLoopBehavior.Location = New System.Drawing.Point(13, 70)
        Me.cboLoopBOpenLoopBehavior.Name = "cboLoopBOpenLoopBehavior"
        Me.cboLoopBOpenLoopBehavior.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBOpenLoopBehavior.Size = New System.Drawing.Size(176, 21)
        Me.cboLoopBOpenLoopBehavior.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(178, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 13)
        Me.Label6.TabIndex = 69
        Me.Label6.Text = "%"
        '
        'lblLoopBOpenLoopPh1
        '
        Me.lblLoopBOpenLoopPh1.AutoSize = True
        Me.lblLoopBOpenLoopPh1.BackColor = System.Drawing.Color.Transparent
        Me.lblLoopBOpenLoopPh1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBOpenLoopPh1.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBOpenLoopPh1.Location = New System.Drawing.Point(33, 100)
        Me.lblLoopBOpenLoopPh1.Name = "lblLoopBOpenLoopPh1"
        Me.lblLoopBOpenLoopPh1.Size = New System.Drawing.Size(34, 15)
        Me.lblLoopBOpenLoopPh1.TabIndex = 64
        Me.lblLoopBOpenLoopPh1.Text = "Ph 1"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Blue
        Me.Label19.Location = New System.Drawing.Point(27, 52)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(133, 15)
        Me.Label19.TabIndex = 63
        Me.Label19.Text = "Enable Open Loop B"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Blue
        Me.Label26.Location = New System.Drawing.Point(31, 26)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(75, 15)
        Me.Label26.TabIndex = 68
        Me.Label26.Text = "Duty Cycle"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.nudLoopADutyCycle)
        Me.GroupBox3.Controls.Add(Me.cboLoopAOpenLoopPh8)
        Me.GroupBox3.Controls.Add(Me.lblLoopAOpenLoopPh8)
        Me.GroupBox3.Controls.Add(Me.cboLoopAOpenLoopPh7)
        Me.GroupBox3.Controls.Add(Me.lblLoopAOpenLoopPh7)
        Me.GroupBox3.Controls.Add(Me.cboLoopAOpenLoopPh6)
        Me.GroupBox3.Controls.Add(Me.lblLoopAOpenLoopPh6)
        Me.GroupBox3.Controls.Add(Me.cboLoopAOpenLoopPh5)
        Me.GroupBox3.Controls.Add(Me.lblLoopAOpenLoopPh5)
        Me.GroupBox3.Controls.Add(Me.cboLoopAOpenLoopPh4)
        Me.GroupBox3.Controls.Add(Me.lblLoopAOpenLoopPh4)
        Me.GroupBox3.Controls.Add(Me.cboLoopAOpenLoopPh3)
        Me.GroupBox3.Controls.Add(Me.lblLoopAOpenLoopPh3)
        Me.GroupBox3.Controls.Add(Me.cboLoopAOpenLoopPh2)
        Me.GroupBox3.Controls.Add(Me.lblLoopAOpenLoopPh2)
        Me.GroupBox3.Controls.Add(Me.cboLoopAOpenLoopPh1)
        Me.GroupBox3.Controls.Add(Me.cboLoopAOpenLoopBehavior)
        Me.GroupBox3.Controls.Add(Me.Label54)
        Me.GroupBox3.Controls.Add(Me.lblLoopAOpenLoopPh1)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label51)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox3.Location = New System.Drawing.Point(74, 7)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(226, 317)
        Me.GroupBox3.TabIndex = 18
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Loop A"
        '
        'nudLoopADutyCycle
        '
        Me.nudLoopADutyCycle.DecimalPlaces = 4
        Me.nudLoopADutyCycle.Increment = New Decimal(New Integer() {19531, 0, 0, 458752})
        Me.nudLoopADutyCycle.Location = New System.Drawing.Point(102, 24)
        Me.nudLoopADutyCycle.Maximum = New Decimal(New Integer() {999981, 0, 0, 262144})
        Me.nudLoopADutyCycle.Name = "nudLoopADutyCycle"
        Me.nudLoopADutyCycle.Size = New System.Drawing.Size(71, 20)
        Me.nudLoopADutyCycle.TabIndex = 0
        Me.nudLoopADutyCycle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopADutyCycle.Value = New Decimal(New Integer() {99990, 0, 0, 196608})
        '
        'cboLoopAOpenLoopPh8
        '
        Me.cboLoopAOpenLoopPh8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAOpenLoopPh8.FormattingEnabled = True
        Me.cboLoopAOpenLoopPh8.Items.AddRange(New Object() {"Enabled", "Hi-Z"})
        Me.cboLoopAOpenLoopPh8.Location = New System.Drawing.Point(66, 286)
        Me.cboLoopAOpenLoopPh8.Name = "cboLoopAOpenLoopPh8"
        Me.cboLoopAOpenLoopPh8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAOpenLoopPh8.Size = New System.Drawing.Size(97, 21)
        Me.cboLoopAOpenLoopPh8.TabIndex = 9
        '
        'lblLoopAOpenLoopPh8
        '
        Me.lblLoopAOpenLoopPh8.AutoSize = True
        Me.lblLoopAOpenLoopPh8.BackColor = System.Drawing.Color.Transparent
        Me.lblLoopAOpenLoopPh8.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAOpenLoopPh8.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAOpenLoopPh8.Location = New System.Drawing.Point(31, 289)
        Me.lblLoopAOpenLoopPh8.Name = "lblLoopAOpenLoopPh8"
        Me.lblLoopAOpenLoopPh8.Size = New System.Drawing.Size(34, 15)
        Me.lblLoopAOpenLoopPh8.TabIndex = 69
        Me.lblLoopAOpenLoopPh8.Text = "Ph 8"
        '
        'cboLoopAOpenLoopPh7
        '
        Me.cboLoopAOpenLoopPh7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAOpenLoopPh7.FormattingEnabled = True
        Me.cboLoopAOpenLoopPh7.Items.AddRange(New Object() {"Enabled", "Hi-Z"})
        Me.cboLoopAOpenLoopPh7.Location = New System.Drawing.Point(66, 259)
        Me.cboLoopAOpenLoopPh7.Name = "cboLoopAOpenLoopPh7"
        Me.cboLoopAOpenLoopPh7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAOpenLoopPh7.Size = New System.Drawing.Size(97, 21)
        Me.cboLoopAOpenLoopPh7.TabIndex = 8
        '
        'lblLoopAOpenLoopPh7
        '
        Me.lblLoopAOpenLoopPh7.AutoSize = True
        Me.lblLoopAOpenLoopPh7.BackColor = System.Drawing.Color.Transparent
        Me.lblLoopAOpenLoopPh7.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAOpenLoopPh7.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAOpenLoopPh7.Location = New System.Drawing.Point(31, 262)
        Me.lblLoopAOpenLoopPh7.Name = "lblLoopAOpenLoopPh7"
        Me.lblLoopAOpenLoopPh7.Size = New System.Drawing.Size(34, 15)
        Me.lblLoopAOpenLoopPh7.TabIndex = 67
        Me.lblLoopAOpenLoopPh7.Text = "Ph 7"
        '
        'cboLoopAOpenLoopPh6
        '
        Me.cboLoopAOpenLoopPh6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAOpenLoopPh6.FormattingEnabled = True
        Me.cboLoopAOpenLoopPh6.Items.AddRange(New Object() {"Enabled", "Hi-Z"})
        Me.cboLoopAOpenLoopPh6.Location = New System.Drawing.Point(66, 232)
        Me.cboLoopAOpenLoopPh6.Name = "cboLoopAOpenLoopPh6"
        Me.cboLoopAOpenLoopPh6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAOpenLoopPh6.Size = New System.Drawing.Size(97, 21)
        Me.cboLoopAOpenLoopPh6.TabIndex = 7
        '
        'lblLoopAOpenLoopPh6
        '
        Me.lblLoopAOpenLoopPh6.AutoSize = True
        Me.lblLoopAOpenLoopPh6.BackColor = System.Drawing.Color.Transparent
        Me.lblLoopAOpenLoopPh6.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAOpenLoopPh6.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAOpenLoopPh6.Location = New System.Drawing.Point(31, 235)
        Me.lblLoopAOpenLoopPh6.Name = "lblLoopAOpenLoopPh6"
        Me.lblLoopAOpenLoopPh6.Size = New System.Drawing.Size(34, 15)
        Me.lblLoopAOpenLoopPh6.TabIndex = 65
        Me.lblLoopAOpenLoopPh6.Text = "Ph 6"
        '
        'cboLoopAOpenLoopPh5
        '
        Me.cboLoopAOpenLoopPh5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAOpenLoopPh5.FormattingEnabled = True
        Me.cboLoopAOpenLoopPh5.Items.AddRange(New Object() {"Enabled", "Hi-Z"})
        Me.cboLoopAOpenLoopPh5.Location = New System.Drawing.Point(66, 205)
        Me.cboLoopAOpenLoopPh5.Name = "cboLoopAOpenLoopPh5"
        Me.cboLoopAOpenLoopPh5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAOpenLoopPh5.Size = New System.Drawing.Size(97, 21)
        Me.cboLoopAOpenLoopPh5.TabIndex = 6
        '
        'lblLoopAOpenLoopPh5
        '
        Me.lblLoopAOpenLoopPh5.AutoSize = True
        Me.lblLoopAOpenLoopPh5.BackColor = System.Drawing.Color.Transparent
        Me.lblLoopAOpenLoopPh5.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAOpenLoopPh5.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAOpenLoopPh5.Location = New System.Drawing.Point(31, 208)
        Me.lblLoopAOpenLoopPh5.Name = "lblLoopAOpenLoopPh5"
        Me.lblLoopAOpenLoopPh5.Size = New System.Drawing.Size(34, 15)
        Me.lblLoopAOpenLoopPh5.TabIndex = 63
        Me.lblLoopAOpenLoopPh5.Text = "Ph 5"
        '
        'cboLoopAOpenLoopPh4
        '
        Me.cboLoopAOpenLoopPh4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAOpenLoopPh4.FormattingEnabled = True
        Me.cboLoopAOpenLoopPh4.Items.AddRange(New Object() {"Enabled", "Hi-Z"})
        Me.cboLoopAOpenLoopPh4.Location = New System.Drawing.Point(66, 178)
        Me.cboLoopAOpenLoopPh4.Name = "cboLoopAOpenLoopPh4"
        Me.cboLoopAOpenLoopPh4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAOpenLoopPh4.Size = New System.Drawing.Size(97, 21)
        Me.cboLoopAOpenLoopPh4.TabIndex = 5
        '
        'lblLoopAOpenLoopPh4
        '
        Me.lblLoopAOpenLoopPh4.AutoSize = True
        Me.lblLoopAOpenLoopPh4.BackColor = System.Drawing.Color.Transparent
        Me.lblLoopAOpenLoopPh4.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAOpenLoopPh4.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAOpenLoopPh4.Location = New System.Drawing.Point(31, 181)
        Me.lblLoopAOpenLoopPh4.Name = "lblLoopAOpenLoopPh4"
        Me.lblLoopAOpenLoopPh4.Size = New System.Drawing.Size(34, 15)
        Me.lblLoopAOpenLoopPh4.TabIndex = 61
        Me.lblLoopAOpenLoopPh4.Text = "Ph 4"
        '
        'cboLoopAOpenLoopPh3
        '
        Me.cboLoopAOpenLoopPh3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAOpenLoopPh3.FormattingEnabled = True
        Me.cboLoopAOpenLoopPh3.Items.AddRange(New Object() {"Enabled", "Hi-Z"})
        Me.cboLoopAOpenLoopPh3.Location = New System.Drawing.Point(66, 151)
        Me.cboLoopAOpenLoopPh3.Name = "cboLoopAOpenLoopPh3"
        Me.cboLoopAOpenLoopPh3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAOpenLoopPh3.Size = New System.Drawing.Size(97, 21)
        Me.cboLoopAOpenLoopPh3.TabIndex = 4
        '
        'lblLoopAOpenLoopPh3
        '
        Me.lblLoopAOpenLoopPh3.AutoSize = True
        Me.lblLoopAOpenLoopPh3.BackColor = System.Drawing.Color.Transparent
        Me.lblLoopAOpenLoopPh3.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAOpenLoopPh3.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAOpenLoopPh3.Location = New System.Drawing.Point(31, 154)
        Me.lblLoopAOpenLoopPh3.Name = "lblLoopAOpenLoopPh3"
        Me.lblLoopAOpenLoopPh3.Size = New System.Drawing.Size(34, 15)
        Me.lblLoopAOpenLoopPh3.TabIndex = 59
        Me.lblLoopAOpenLoopPh3.Text = "Ph 3"
        '
        'cboLoopAOpenLoopPh2
        '
        Me.cboLoopAOpenLoopPh2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAOpenLoopPh2.FormattingEnabled = True
        Me.cboLoopAOpenLoopPh2.Items.AddRange(New Object() {"Enabled", "Hi-Z"})
        Me.cboLoopAOpenLoopPh2.Location = New System.Drawing.Point(66, 124)
        Me.cboLoopAOpenLoopPh2.Name = "cboLoopAOpenLoopPh2"
        Me.cboLoopAOpenLoopPh2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAOpenLoopPh2.Size = New System.Drawing.Size(97, 21)
        Me.cboLoopAOpenLoopPh2.TabIndex = 3
        '
        'lblLoopAOpenLoopPh2
        '
        Me.lblLoopAOpenLoopPh2.AutoSize = True
        Me.lblLoopAOpenLoopPh2.BackColor = System.Drawing.Color.Transparent
        Me.lblLoopAOpenLoopPh2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAOpenLoopPh2.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAOpenLoopPh2.Location = New System.Drawing.Point(31, 127)
        Me.lblLoopAOpenLoopPh2.Name = "lblLoopAOpenLoopPh2"
        Me.lblLoopAOpenLoopPh2.Size = New System.Drawing.Size(34, 15)
        Me.lblLoopAOpenLoopPh2.TabIndex = 57
        Me.lblLoopAOpenLoopPh2.Text = "Ph 2"
        '
        'cboLoopAOpenLoopPh1
        '
        Me.cboLoopAOpenLoopPh1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAOpenLoopPh1.FormattingEnabled = True
        Me.cboLoopAOpenLoopPh1.Items.AddRange(New Object() {"Enabled", "Hi-Z"})
        Me.cboLoopAOpenLoopPh1.Location = New System.Drawing.Point(66, 97)
        Me.cboLoopAOpenLoopPh1.Name = "cboLoopAOpenLoopPh1"
        Me.cboLoopAOpenLoopPh1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAOpenLoopPh1.Size = New System.Drawing.Size(97, 21)
        Me.cboLoopAOpenLoopPh1.TabIndex = 2
        '
        'cboLoopAOpenLoopBehavior
        '
        Me.cboLoopAOpenLoopBehavior.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAOpenLoopBehavior.FormattingEnabled = True
        Me.cboLoopAOpenLoopBehavior.Items.AddRange(New Object() {"Disabled", "Close Loop with Phase Control", "Open Loop with All Phase on"})
        Me.cboLoopAOpenLoopBehavior.Location = New System.Drawing.Point(13, 70)
        Me.cboLoopAOpenLoopBehavior.Name = "cboLoopAOpenLoopBehavior"
        Me.cboLoopAOpenLoopBehavior.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAOpenLoopBehavior.Size = New System.Drawing.Size(176, 21)
        Me.cboLoopAOpenLoopBehavior.TabIndex = 1
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Location = New System.Drawing.Point(175, 28)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(15, 13)
        Me.Label54.TabIndex = 56
        Me.Label54.Text = "%"
        '
        'lblLoopAOpenLoopPh1
        '
        Me.lblLoopAOpenLoopPh1.AutoSize = True
        Me.lblLoopAOpenLoopPh1.BackColor = System.Drawing.Color.Transparent
        Me.lblLoopAOpenLoopPh1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAOpenLoopPh1.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAOpenLoopPh1.Location = New System.Drawing.Point(31, 100)
        Me.lblLoopAOpenLoopPh1.Name = "lblLoopAOpenLoopPh1"
        Me.lblLoopAOpenLoopPh1.Size = New System.Drawing.Size(34, 15)
        Me.lblLoopAOpenLoopPh1.TabIndex = 44
        Me.lblLoopAOpenLoopPh1.Text = "Ph 1"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(27, 52)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(135, 15)
        Me.Label10.TabIndex = 41
        Me.Label10.Text = "Enable Open Loop A"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.Blue
        Me.Label51.Location = New System.Drawing.Point(29, 26)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(75, 15)
        Me.Label51.TabIndex = 51
        Me.Label51.Text = "Duty Cycle"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnDiagram)
        Me.TabPage2.Controls.Add(Me.chkEnableAutoPhaseDetect)
        Me.TabPage2.Controls.Add(Me.cboPwmTriStateType)
        Me.TabPage2.Controls.Add(Me.Label47)
        Me.TabPage2.Controls.Add(Me.grpLoopBDriver)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(650, 329)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Driver"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnDiagram
        '
        Me.btnDiagram.Location = New System.Drawing.Point(219, 10)
        Me.btnDiagram.Name = "btnDiagram"
        Me.btnDiagram.Size = New System.Drawing.Size(188, 27)
        Me.btnDiagram.TabIndex = 71
        Me.btnDiagram.Text = "Min Pulse Width Behavior Diagram"
        Me.btnDiagram.UseVisualStyleBackColor = True
        '
        'chkEnableAutoPhaseDetect
        '
        Me.chkEnableAutoPhaseDetect.AutoSize = True
        Me.chkEnableAutoPhaseDetect.ForeColor = System.Drawing.Color.Black
        Me.chkEnableAutoPhaseDetect.Location = New System.Drawing.Point(339, 47)
        Me.chkEnableAutoPhaseDetect.Name = "chkEnableAutoPhaseDetect"
        Me.chkEnableAutoPhaseDetect.Size = New System.Drawing.Size(148, 17)
        Me.chkEnableAutoPhaseDetect.TabIndex = 69
        Me.chkEnableAutoPhaseDetect.Text = "Enable auto phase detect"
        Me.chkEnableAutoPhaseDetect.UseVisualStyleBackColor = True
        '
        'cboPwmTriStateType
        '
        Me.cboPwmTriStateType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPwmTriStateType.FormattingEnabled = True
        Me.cboPwmTriStateType.Items.AddRange(New Object() {"Hi-Z", "1.5V"})
        Me.cboPwmTriStateType.Location = New System.Drawing.Point(219, 43)
        Me.cboPwmTriStateType.Name = "cboPwmTriStateType"
        Me.cboPwmTriStateType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPwmTriStateType.Size = New System.Drawing.Size(81, 21)
        Me.cboPwmTriStateType.TabIndex = 0
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(36, 45)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(181, 15)
        Me.Label47.TabIndex = 61
        Me.Label47.Text = "Controller PWM Tri-state Type"
        '
        'grpLoopBDriver
        '
        Me.grpLoopBDriver.Controls.Add(Me.pnlLoopBAutoPhase)
        Me.grpLoopBDriver.Controls.Add(Me.chkLoopBUseDoubleDriver)
        Me.grpLoopBDriver.Controls.Add(Me.cboLoopBMinHiZ)
        Me.grpLoopBDriver.Controls.Add(Me.Label27)
        Me.grpLoopBDriver.Controls.Add(Me.cboLoopBMinToffTime)
        Me.grpLoopBDriver.Controls.Add(Me.Label28)
        Me.grpLoopBDriver.Controls.Add(Me.cboLoopBMinPulseWidth)
        Me.grpLoopBDriver.Controls.Add(Me.Label29)
        Me.grpLoopBDriver.ForeColor = System.Drawing.Color.Blue
        Me.grpLoopBDriver.Location = New System.Drawing.Point(327, 70)
        Me.grpLoopBDriver.Name = "grpLoopBDriver"
        Me.grpLoopBDriver.Size = New System.Drawing.Size(318, 245)
        Me.grpLoopBDriver.TabIndex = 21
        Me.grpLoopBDriver.TabStop = False
        Me.grpLoopBDriver.Text = "Loop B"
        '
        'pnlLoopBAutoPhase
        '
        Me.pnlLoopBAutoPhase.Controls.Add(Me.Label3)
        Me.pnlLoopBAutoPhase.Controls.Add(Me.chkLoopBAutoPhaseStartup)
        Me.pnlLoopBAutoPhase.Location = New System.Drawing.Point(19, 178)
        Me.pnlLoopBAutoPhase.Name = "pnlLoopBAutoPhase"
        Me.pnlLoopBAutoPhase.Size = New System.Drawing.Size(261, 50)
        Me.pnlLoopBAutoPhase.TabIndex = 70
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(42, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(216, 15)
        Me.Label3.TabIndex = 68
        Me.Label3.Text = "when auto phase detect is enabled"
        '
        'chkLoopBAutoPhaseStartup
        '
        Me.chkLoopBAutoPhaseStartup.AutoSize = True
        Me.chkLoopBAutoPhaseStartup.ForeColor = System.Drawing.Color.Black
        Me.chkLoopBAutoPhaseStartup.Location = New System.Drawing.Point(25, 7)
        Me.chkLoopBAutoPhaseStartup.Name = "chkLoopBAutoPhaseStartup"
        Me.chkLoopBAutoPhaseStartup.Size = New System.Drawing.Size(165, 17)
        Me.chkLoopBAutoPhaseStartup.TabIndex = 68
        Me.chkLoopBAutoPhaseStartup.Text = "No start-up if phase is missing"
        Me.chkLoopBAutoPhaseStartup.UseVisualStyleBackColor = True
        '
        'chkLoopBUseDoubleDriver
        '
        Me.chkLoopBUseDoubleDriver.AutoSize = True
        Me.chkLoopBUseDoubleDriver.ForeColor = System.Drawing.Color.Black
        Me.chkLoopBUseDoubleDriver.Location = New System.Drawing.Point(32, 148)
        Me.chkLoopBUseDoubleDriver.Name = "chkLoopBUseDoubleDriver"
        Me.chkLoopBUseDoubleDriver.Size = New System.Drawing.Size(109, 17)
        Me.chkLoopBUseDoubleDriver.TabIndex = 69
        Me.chkLoopBUseDoubleDriver.Text = "Use double driver"
        Me.chkLoopBUseDoubleDriver.UseVisualStyleBackColor = True
        '
        'cboLoopBMinHiZ
        '
        Me.cboLoopBMinHiZ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBMinHiZ.FormattingEnabled = True
        Me.cboLoopBMinHiZ.Items.AddRange(New Object() {"10ns", "80ns", "100ns", "120ns", "160ns", "200ns", "250ns", "310ns"})
        Me.cboLoopBMinHiZ.Location = New System.Drawing.Point(193, 85)
        Me.cboLoopBMinHiZ.Name = "cboLoopBMinHiZ"
        Me.cboLoopBMinHiZ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBMinHiZ.Size = New System.Drawing.Size(65, 21)
        Me.cboLoopBMinHiZ.TabIndex = 2
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(136, 88)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(55, 15)
        Me.Label27.TabIndex = 65
        Me.Label27.Text = "Min Hi-Z"
        '
        'cboLoopBMinToffTime
        '
        Me.cboLoopBMinToffTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBMinToffTime.FormattingEnabled = True
        Me.cboLoopBMinToffTime.Items.AddRange(New Object() {"10ns", "20ns", "30ns", "40ns", "80ns", "150ns", "200ns", "275ns"})
        Me.cboLoopBMinToffTime.Location = New System.Drawing.Point(193, 58)
        Me.cboLoopBMinToffTime.Name = "cboLoopBMinToffTime"
        Me.cboLoopBMinToffTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBMinToffTime.Size = New System.Drawing.Size(65, 21)
        Me.cboLoopBMinToffTime.TabIndex = 1
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(23, 60)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(168, 15)
        Me.Label28.TabIndex = 63
        Me.Label28.Text = "Min Toff Time of Next Pulse"
        '
        'cboLoopBMinPulseWidth
        '
        Me.cboLoopBMinPulseWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBMinPulseWidth.FormattingEnabled = True
        Me.cboLoopBMinPulseWidth.Items.AddRange(New Object() {"20ns", "30ns", "40ns", "50ns", "60ns", "70ns", "80ns", "90ns"})
        Me.cboLoopBMinPulseWidth.Location = New System.Drawing.Point(193, 29)
        Me.cboLoopBMinPulseWidth.Name = "cboLoopBMinPulseWidth"
        Me.cboLoopBMinPulseWidth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBMinPulseWidth.Size = New System.Drawing.Size(65, 21)
        Me.cboLoopBMinPulseWidth.TabIndex = 0
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(92, 32)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(99, 15)
        Me.Label29.TabIndex = 61
        Me.Label29.Text = "Min Pulse Width"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.pnlLoopAAutoPhase)
        Me.GroupBox5.Controls.Add(Me.chkLoopAUseDoubleDriver)
        Me.GroupBox5.Controls.Add(Me.cboLoopAMinHiZ)
        Me.GroupBox5.Controls.Add(Me.Label39)
        Me.GroupBox5.Controls.Add(Me.cboLoopAMinToffTime)
        Me.GroupBox5.Controls.Add(Me.Label40)
        Me.GroupBox5.Controls.Add(Me.cboLoopAMinPulseWidth)
        Me.GroupBox5.Controls.Add(Me.Label42)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox5.Location = New System.Drawing.Point(3, 70)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(318, 245)
        Me.GroupBox5.TabIndex = 20
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Loop A"
        '
        'pnlLoopAAutoPhase
        '
        Me.pnlLoopAAutoPhase.Controls.Add(Me.Label1)
        Me.pnlLoopAAutoPhase.Controls.Add(Me.chkLoopAAutoPhaseStartup)
        Me.pnlLoopAAutoPhase.Location = New System.Drawing.Point(17, 179)
        Me.pnlLoopAAutoPhase.Name = "pnlLoopAAutoPhase"
        Me.pnlLoopAAutoPhase.Size = New System.Drawing.Size(261, 50)
        Me.pnlLoopAAutoPhase.TabIndex = 69
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(29, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(216, 15)
        Me.Label1.TabIndex = 68
        Me.Label1.Text = "when auto phase detect is enabled"
        '
        'chkLoopAAutoPhaseStartup
        '
        Me.chkLoopAAutoPhaseStartup.AutoSize = True
        Me.chkLoopAAutoPhaseStartup.ForeColor = System.Drawing.Color.Black
        Me.chkLoopAAutoPhaseStartup.Location = New System.Drawing.Point(13, 7)
        Me.chkLoopAAutoPhaseStartup.Name = "chkLoopAAutoPhaseStartup"
        Me.chkLoopAAutoPhaseStartup.Size = New System.Drawing.Size(165, 17)
        Me.chkLoopAAutoPhaseStartup.TabIndex = 66
        Me.chkLoopAAutoPhaseStartup.Text = "No start-up if phase is missing"
        Me.chkLoopAAutoPhaseStartup.UseVisualStyleBackColor = True
        '
        'chkLoopAUseDoubleDriver
        '
        Me.chkLoopAUseDoubleDriver.AutoSize = True
        Me.chkLoopAUseDoubleDriver.ForeColor = System.Drawing.Color.Black
        Me.chkLoopAUseDoubleDriver.Location = New System.Drawing.Point(24, 148)
        Me.chkLoopAUseDoubleDriver.Name = "chkLoopAUseDoubleDriver"
        Me.chkLoopAUseDoubleDriver.Size = New System.Drawing.Size(109, 17)
        Me.chkLoopAUseDoubleDriver.TabIndex = 67
        Me.chkLoopAUseDoubleDriver.Text = "Use double driver"
        Me.chkLoopAUseDoubleDriver.UseVisualStyleBackColor = True
        '
        'cboLoopAMinHiZ
        '
        Me.cboLoopAMinHiZ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAMinHiZ.FormattingEnabled = True
        Me.cboLoopAMinHiZ.Items.AddRange(New Object() {"10ns", "80ns", "100ns", "120ns", "160ns", "200ns", "250ns", "310ns"})
        Me.cboLoopAMinHiZ.Location = New System.Drawing.Point(195, 84)
        Me.cboLoopAMinHiZ.Name = "cboLoopAMinHiZ"
        Me.cboLoopAMinHiZ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAMinHiZ.Size = New System.Drawing.Size(65, 21)
        Me.cboLoopAMinHiZ.TabIndex = 2
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(138, 87)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(55, 15)
        Me.Label39.TabIndex = 59
        Me.Label39.Text = "Min Hi-Z"
        '
        'cboLoopAMinToffTime
        '
        Me.cboLoopAMinToffTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAMinToffTime.FormattingEnabled = True
        Me.cboLoopAMinToffTime.Items.AddRange(New Object() {"10ns", "20ns", "30ns", "40ns", "80ns", "150ns", "200ns", "275ns"})
        Me.cboLoopAMinToffTime.Location = New System.Drawing.Point(195, 57)
        Me.cboLoopAMinToffTime.Name = "cboLoopAMinToffTime"
        Me.cboLoopAMinToffTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAMinToffTime.Size = New System.Drawing.Size(65, 21)
        Me.cboLoopAMinToffTime.TabIndex = 1
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(25, 59)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(168, 15)
        Me.Label40.TabIndex = 57
        Me.Label40.Text = "Min Toff Time of Next Pulse"
        '
        'cboLoopAMinPulseWidth
        '
        Me.cboLoopAMinPulseWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAMinPulseWidth.FormattingEnabled = True
        Me.cboLoopAMinPulseWidth.Items.AddRange(New Object() {"20ns", "30ns", "40ns", "50ns", "60ns", "70ns", "80ns", "90ns"})
        Me.cboLoopAMinPulseWidth.Location = New System.Drawing.Point(195, 28)
        Me.cboLoopAMinPulseWidth.Name = "cboLoopAMinPulseWidth"
        Me.cboLoopAMinPulseWidth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAMinPulseWidth.Size = New System.Drawing.Size(65, 21)
        Me.cboLoopAMinPulseWidth.TabIndex = 0
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(94, 31)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(99, 15)
        Me.Label42.TabIndex = 44
        Me.Label42.Text = "Min Pulse Width"
        '
        'tabAddress
        '
        Me.tabAddress.Controls.Add(Me.txtNvmAddress)
        Me.tabAddress.Controls.Add(Me.Label18)
        Me.tabAddress.Controls.Add(Me.Label17)
        Me.tabAddress.Controls.Add(Me.cboAddressSelection)
        Me.tabAddress.Controls.Add(Me.Label144)
        Me.tabAddress.Controls.Add(Me.cboBaseAddress)
        Me.tabAddress.Controls.Add(Me.dgvBaseAddress)
        Me.tabAddress.Location = New System.Drawing.Point(4, 22)
        Me.tabAddress.Name = "tabAddress"
        Me.tabAddress.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAddress.Size = New System.Drawing.Size(650, 329)
        Me.tabAddress.TabIndex = 3
        Me.tabAddress.Text = "i2c/PMBus Address    "
        Me.tabAddress.UseVisualStyleBackColor = True
        '
        'txtNvmAddress
        '
        Me.txtNvmAddress.Location = New System.Drawing.Point(195, 53)
        Me.txtNvmAddress.MaxLength = 2
        Me.txtNvmAddress.Name = "txtNvmAddress"
        Me.txtNvmAddress.Size = New System.Drawing.Size(35, 20)
        Me.txtNvmAddress.TabIndex = 1015
        Me.txtNvmAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(16, 56)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(170, 13)
        Me.Label18.TabIndex = 1014
        Me.Label18.Text = "NVM I2C/PMBus 8-bit Address: 0x"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(34, 29)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(153, 13)
        Me.Label17.TabIndex = 1012
        Me.Label17.Text = "I2C/PMBus Address Selection:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboAddressSelection
        '
        Me.cboAddressSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAddressSelection.FormattingEnabled = True
        Me.cboAddressSelection.Items.AddRange(New Object() {"External pinset encoding", "NVM"})
        Me.cboAddressSelection.Location = New System.Drawing.Point(196, 26)
        Me.cboAddressSelection.Name = "cboAddressSelection"
        Me.cboAddressSelection.Size = New System.Drawing.Size(162, 21)
        Me.cboAddressSelection.TabIndex = 1011
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label144.Location = New System.Drawing.Point(49, 83)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(133, 13)
        Me.Label144.TabIndex = 1010
        Me.Label144.Text = "I2C/PMBus Base Address:"
        Me.Label144.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboBaseAddress
        '
        Me.cboBaseAddress.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBaseAddress.FormattingEnabled = True
        Me.cboBaseAddress.Items.AddRange(New Object() {"0x30", "0x32", "0x70", "0x72", "0xB0", "0xB2", "0xF0", "0xF2"})
        Me.cboBaseAddress.Location = New System.Drawing.Point(194, 80)
        Me.cboBaseAddress.Name = "cboBaseAddress"
        Me.cboBaseAddress.Size = New System.Drawing.Size(162, 21)
        Me.cboBaseAddress.TabIndex = 1009
        '
        'dgvBaseAddress
        '
        Me.dgvBaseAddress.AllowUserToAddRows = False
        Me.dgvBaseAddress.AllowUserToDeleteRows = False
        Me.dgvBaseAddress.AllowUserToResizeColumns = False
        Me.dgvBaseAddress.AllowUserToResizeRows = False
        Me.dgvBaseAddress.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvBaseAddress.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBaseAddress.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Xaddr, Me.LoopA})
        Me.dgvBaseAddress.Location = New System.Drawing.Point(445, 6)
        Me.dgvBaseAddress.Name = "dgvBaseAddress"
        Me.dgvBaseAddress.RowHeadersVisible = False
        Me.dgvBaseAddress.RowHeadersWidth = 50
        Me.dgvBaseAddress.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvBaseAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvBaseAddress.Size = New System.Drawing.Size(156, 308)
        Me.dgvBaseAddress.TabIndex = 1008
        '
        'Xaddr
        '
        Me.Xaddr.HeaderText = "XADDR"
        Me.Xaddr.MaxInputLength = 50
        Me.Xaddr.Name = "Xaddr"
        Me.Xaddr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Xaddr.Width = 60
        '
        'LoopA
        '
        Me.LoopA.HeaderText = "I2C/PMBus Address"
        Me.LoopA.Name = "LoopA"
        Me.LoopA.Width = 90
        '
        'chkTmonWaitOK
        '
        Me.chkTmonWaitOK.AutoSize = True
        Me.chkTmonWaitOK.Checked = True
        Me.chkTmonWaitOK.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTmonWaitOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTmonWaitOK.Location = New System.Drawing.Point(338, 359)
        Me.chkTmonWaitOK.Name = "chkTmonWaitOK"
        Me.chkTmonWaitOK.Size = New System.Drawing.Size(48, 17)
        Me.chkTmonWaitOK.TabIndex = 70
        Me.chkTmonWaitOK.Text = "Wait"
        Me.chkTmonWaitOK.UseVisualStyleBackColor = True
        Me.chkTmonWaitOK.Visible = False
        '
        'cboLsfetOnTime
        '
        Me.cboLsfetOnTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLsfetOnTime.FormattingEnabled = True
        Me.cboLsfetOnTime.Items.AddRange(New Object() {"100 ns", "180 ns", "300 ns", "380 ns"})
        Me.cboLsfetOnTime.Location = New System.Drawing.Point(364, 382)
        Me.cboLsfetOnTime.Name = "cboLsfetOnTime"
        Me.cboLsfetOnTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLsfetOnTime.Size = New System.Drawing.Size(22, 21)
        Me.cboLsfetOnTime.TabIndex = 2
        Me.cboLsfetOnTime.Visible = False
        '
        'cboCbootRefreshRate
        '
        Me.cboCbootRefreshRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCbootRefreshRate.FormattingEnabled = True
        Me.cboCbootRefreshRate.Items.AddRange(New Object() {"Every 1 ms", "Every 0.8 ms", "Every 0.6 ms", "Every 0.4 ms"})
        Me.cboCbootRefreshRate.Location = New System.Drawing.Point(331, 382)
        Me.cboCbootRefreshRate.Name = "cboCbootRefreshRate"
        Me.cboCbootRefreshRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCbootRefreshRate.Size = New System.Drawing.Size(25, 21)
        Me.cboCbootRefreshRate.TabIndex = 1
        Me.cboCbootRefreshRate.Visible = False
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(423, 376)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 43
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(22, 376)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 42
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
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(178, 376)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 61
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "XADDR"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 50
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 60
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "I2C/PMBus Address"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 90
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp.BackgroundImage = My.Resources.Resources.HelpFileIcon
        Me.btnHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnHelp.FlatAppearance.BorderSize = 0
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Location = New System.Drawing.Point(556, 372)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(39, 34)
        Me.btnHelp.TabIndex = 895
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'SequoiaMisc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(662, 424)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.chkTmonWaitOK)
        Me.Controls.Add(Me.cboLsfetOnTime)
        Me.Controls.Add(Me.cboCbootRefreshRate)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "SequoiaMisc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sequoia_Misc"
        Me.tbcTopLevel.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.grpLoopBOpenLoop.ResumeLayout(False)
        Me.grpLoopBOpenLoop.PerformLayout()
        CType(Me.nudLoopBDutyCycle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudLoopADutyCycle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.grpLoopBDriver.ResumeLayout(False)
        Me.grpLoopBDriver.PerformLayout()
        Me.pnlLoopBAutoPhase.ResumeLayout(False)
        Me.pnlLoopBAutoPhase.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.pnlLoopAAutoPhase.ResumeLayout(False)
        Me.pnlLoopAAutoPhase.PerformLayout()
        Me.tabAddress.ResumeLayout(False)
        Me.tabAddress.PerformLayout()
        CType(Me.dgvBaseAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
