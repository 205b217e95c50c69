Partial Class TahoeMisc
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TahoeMisc))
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
        Me.cboLsfetOnTime = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.cboCbootRefreshFunction = New System.Windows.Forms.ComboBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.cboPwmTriStateType = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.grpLoopBDriver = New System.Windows.Forms.GroupBox()
        Me.cboLoopBMinHiZ = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cboLoopBMinToffTime = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cboLoopBMinPulseWidth = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cboLoopAMinHiZ = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cboLoopAMinToffTime = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.cboLoopAMinPulseWidth = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.grpLoopBIsenGain = New System.Windows.Forms.GroupBox()
        Me.nudLoopBIsenGainPh2 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBIsenGainPh3 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBIsenGainPh4 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBIsenGainPh1 = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBIsenGainPh4 = New System.Windows.Forms.Label()
        Me.lblLoopBIsenGainPh3 = New System.Windows.Forms.Label()
        Me.lblLoopBIsenGainPh2 = New System.Windows.Forms.Label()
        Me.lblLoopBIsenGainPh1 = New System.Windows.Forms.Label()
        Me.grpLoopAIsenGain = New System.Windows.Forms.GroupBox()
        Me.nudLoopAIsenGainPh6 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAIsenGainPh7 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAIsenGainPh8 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAIsenGainPh5 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAIsenGainPh2 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAIsenGainPh3 = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAIsenGainPh4 = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAIsenGainPh8 = New System.Windows.Forms.Label()
        Me.lblLoopAIsenGainPh7 = New System.Windows.Forms.Label()
        Me.lblLoopAIsenGainPh6 = New System.Windows.Forms.Label()
        Me.nudLoopAIsenGainPh1 = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAIsenGainPh5 = New System.Windows.Forms.Label()
        Me.lblLoopAIsenGainPh4 = New System.Windows.Forms.Label()
        Me.lblLoopAIsenGainPh3 = New System.Windows.Forms.Label()
        Me.lblLoopAIsenGainPh2 = New System.Windows.Forms.Label()
        Me.lblLoopAIsenGainPh1 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.tbcTopLevel.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grpLoopBOpenLoop.SuspendLayout()
        CType(Me.nudLoopBDutyCycle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudLoopADutyCycle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.grpLoopBDriver.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.grpLoopBIsenGain.SuspendLayout()
        CType(Me.nudLoopBIsenGainPh2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBIsenGainPh3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBIsenGainPh4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBIsenGainPh1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopAIsenGain.SuspendLayout()
        CType(Me.nudLoopAIsenGainPh6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIsenGainPh7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIsenGainPh8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIsenGainPh5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIsenGainPh2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIsenGainPh3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIsenGainPh4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIsenGainPh1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbcTopLevel
        '
        Me.tbcTopLevel.Controls.Add(Me.TabPage1)
        Me.tbcTopLevel.Controls.Add(Me.TabPage2)
        Me.tbcTopLevel.Controls.Add(Me.TabPage3)
        Me.tbcTopLevel.Location = New System.Drawing.Point(2, 2)
        Me.tbcTopLevel.Name = "tbcTopLevel"
        Me.tbcTopLevel.SelectedIndex = 0
        Me.tbcTopLevel.Size = New System.Drawing.Size(615, 355)
        Me.tbcTopLevel.TabIndex = 41
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.grpLoopBOpenLoop)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(607, 329)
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
        Me.cboLoopBOpenLoopBehavior.Items.AddRange(New Object() {"Disabled", "Close Loop with Phase Control", "Open Loop with Phase Control"})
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
        Me.cboLoopAOpenLoopBehavior.Items.AddRange(New Object() {"Disabled", "Close Loop with Phase Control", "Open Loop with Phase Control"})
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
        Me.TabPage2.Controls.Add(Me.cboLsfetOnTime)
        Me.TabPage2.Controls.Add(Me.Label45)
        Me.TabPage2.Controls.Add(Me.cboCbootRefreshFunction)
        Me.TabPage2.Controls.Add(Me.Label46)
        Me.TabPage2.Controls.Add(Me.cboPwmTriStateType)
        Me.TabPage2.Controls.Add(Me.Label47)
        Me.TabPage2.Controls.Add(Me.grpLoopBDriver)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(607, 329)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Driver"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'cboLsfetOnTime
        '
        Me.cboLsfetOnTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLsfetOnTime.FormattingEnabled = True
        Me.cboLsfetOnTime.Items.AddRange(New Object() {"40ns", "80ns", "120ns", "160ns"})
        Me.cboLsfetOnTime.Location = New System.Drawing.Point(324, 113)
        Me.cboLsfetOnTime.Name = "cboLsfetOnTime"
        Me.cboLsfetOnTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLsfetOnTime.Size = New System.Drawing.Size(81, 21)
        Me.cboLsfetOnTime.TabIndex = 2
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(119, 115)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(203, 15)
        Me.Label45.TabIndex = 65
        Me.Label45.Text = "LSFET on Time for Cboot Refresh "
        '
        'cboCbootRefreshFunction
        '
        Me.cboCbootRefreshFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCbootRefreshFunction.FormattingEnabled = True
        Me.cboCbootRefreshFunction.Items.AddRange(New Object() {"Disabled", "Every 4 Fsw Cycle", "Every 8 Fsw Cycle", "Every 16 Fsw cycle"})
        Me.cboCbootRefreshFunction.Location = New System.Drawing.Point(324, 77)
        Me.cboCbootRefreshFunction.Name = "cboCbootRefreshFunction"
        Me.cboCbootRefreshFunction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCbootRefreshFunction.Size = New System.Drawing.Size(128, 21)
        Me.cboCbootRefreshFunction.TabIndex = 1
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(176, 80)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(146, 15)
        Me.Label46.TabIndex = 63
        Me.Label46.Text = "Cboot Refresh Function"
        '
        'cboPwmTriStateType
        '
        Me.cboPwmTriStateType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPwmTriStateType.FormattingEnabled = True
        Me.cboPwmTriStateType.Items.AddRange(New Object() {"Hi-Z", "1.5V"})
        Me.cboPwmTriStateType.Location = New System.Drawing.Point(324, 39)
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
        Me.Label47.Location = New System.Drawing.Point(141, 41)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(181, 15)
        Me.Label47.TabIndex = 61
        Me.Label47.Text = "Controller PWM Tri-state Type"
        '
        'grpLoopBDriver
        '
        Me.grpLoopBDriver.Controls.Add(Me.cboLoopBMinHiZ)
        Me.grpLoopBDriver.Controls.Add(Me.Label27)
        Me.grpLoopBDriver.Controls.Add(Me.cboLoopBMinToffTime)
        Me.grpLoopBDriver.Controls.Add(Me.Label28)
        Me.grpLoopBDriver.Controls.Add(Me.cboLoopBMinPulseWidth)
        Me.grpLoopBDriver.Controls.Add(Me.Label29)
        Me.grpLoopBDriver.ForeColor = System.Drawing.Color.Blue
        Me.grpLoopBDriver.Location = New System.Drawing.Point(307, 175)
        Me.grpLoopBDriver.Name = "grpLoopBDriver"
        Me.grpLoopBDriver.Size = New System.Drawing.Size(297, 118)
        Me.grpLoopBDriver.TabIndex = 21
        Me.grpLoopBDriver.TabStop = False
        Me.grpLoopBDriver.Text = "Loop B"
        '
        'cboLoopBMinHiZ
        '
        Me.cboLoopBMinHiZ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBMinHiZ.FormattingEnabled = True
        Me.cboLoopBMinHiZ.Items.AddRange(New Object() {"10ns", "80ns", "100ns", "120ns", "160ns", "200ns", "250ns", "310ns"})
        Me.cboLoopBMinHiZ.Location = New System.Drawing.Point(179, 78)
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
        Me.Label27.Location = New System.Drawing.Point(122, 81)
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
        Me.cboLoopBMinToffTime.Location = New System.Drawing.Point(179, 51)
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
        Me.Label28.Location = New System.Drawing.Point(9, 53)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(168, 15)
        Me.Label28.TabIndex = 63
        Me.Label28.Text = "Min Toff Time of Next Pulse"
        '
        'cboLoopBMinPulseWidth
        '
        Me.cboLoopBMinPulseWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBMinPulseWidth.FormattingEnabled = True
        Me.cboLoopBMinPulseWidth.Items.AddRange(New Object() {"10ns", "20ns", "30ns", "40ns", "50ns", "60ns", "70ns", "80ns"})
        Me.cboLoopBMinPulseWidth.Location = New System.Drawing.Point(179, 22)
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
        Me.Label29.Location = New System.Drawing.Point(78, 25)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(99, 15)
        Me.Label29.TabIndex = 61
        Me.Label29.Text = "Min Pulse Width"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cboLoopAMinHiZ)
        Me.GroupBox5.Controls.Add(Me.Label39)
        Me.GroupBox5.Controls.Add(Me.cboLoopAMinToffTime)
        Me.GroupBox5.Controls.Add(Me.Label40)
        Me.GroupBox5.Controls.Add(Me.cboLoopAMinPulseWidth)
        Me.GroupBox5.Controls.Add(Me.Label42)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox5.Location = New System.Drawing.Point(4, 175)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(297, 118)
        Me.GroupBox5.TabIndex = 20
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Loop A"
        '
        'cboLoopAMinHiZ
        '
        Me.cboLoopAMinHiZ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAMinHiZ.FormattingEnabled = True
        Me.cboLoopAMinHiZ.Items.AddRange(New Object() {"10ns", "80ns", "100ns", "120ns", "160ns", "200ns", "250ns", "310ns"})
        Me.cboLoopAMinHiZ.Location = New System.Drawing.Point(179, 79)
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
        Me.Label39.Location = New System.Drawing.Point(122, 82)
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
        Me.cboLoopAMinToffTime.Location = New System.Drawing.Point(179, 52)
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
        Me.Label40.Location = New System.Drawing.Point(9, 54)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(168, 15)
        Me.Label40.TabIndex = 57
        Me.Label40.Text = "Min Toff Time of Next Pulse"
        '
        'cboLoopAMinPulseWidth
        '
        Me.cboLoopAMinPulseWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAMinPulseWidth.FormattingEnabled = True
        Me.cboLoopAMinPulseWidth.Items.AddRange(New Object() {"10ns", "20ns", "30ns", "40ns", "50ns", "60ns", "70ns", "80ns"})
        Me.cboLoopAMinPulseWidth.Location = New System.Drawing.Point(179, 23)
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
        Me.Label42.Location = New System.Drawing.Point(78, 26)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(99, 15)
        Me.Label42.TabIndex = 44
        Me.Label42.Text = "Min Pulse Width"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.grpLoopBIsenGain)
        Me.TabPage3.Controls.Add(Me.grpLoopAIsenGain)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(607, 329)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Current Sense  "
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'grpLoopBIsenGain
        '
        Me.grpLoopBIsenGain.Controls.Add(Me.nudLoopBIsenGainPh2)
        Me.grpLoopBIsenGain.Controls.Add(Me.nudLoopBIsenGainPh3)
        Me.grpLoopBIsenGain.Controls.Add(Me.nudLoopBIsenGainPh4)
        Me.grpLoopBIsenGain.Controls.Add(Me.nudLoopBIsenGainPh1)
        Me.grpLoopBIsenGain.Controls.Add(Me.lblLoopBIsenGainPh4)
        Me.grpLoopBIsenGain.Controls.Add(Me.lblLoopBIsenGainPh3)
        Me.grpLoopBIsenGain.Controls.Add(Me.lblLoopBIsenGainPh2)
        Me.grpLoopBIsenGain.Controls.Add(Me.lblLoopBIsenGainPh1)
        Me.grpLoopBIsenGain.ForeColor = System.Drawing.Color.Blue
        Me.grpLoopBIsenGain.Location = New System.Drawing.Point(324, 24)
        Me.grpLoopBIsenGain.Name = "grpLoopBIsenGain"
        Me.grpLoopBIsenGain.Size = New System.Drawing.Size(224, 281)
        Me.grpLoopBIsenGain.TabIndex = 21
        Me.grpLoopBIsenGain.TabStop = False
        Me.grpLoopBIsenGain.Text = "Loop B Isen Gain"
        '
        'nudLoopBIsenGainPh2
        '
        Me.nudLoopBIsenGainPh2.DecimalPlaces = 4
        Me.nudLoopBIsenGainPh2.Increment = New Decimal(New Integer() {19531, 0, 0, 458752})
        Me.nudLoopBIsenGainPh2.Location = New System.Drawing.Point(139, 69)
        Me.nudLoopBIsenGainPh2.Maximum = New Decimal(New Integer() {19981, 0, 0, 262144})
        Me.nudLoopBIsenGainPh2.Name = "nudLoopBIsenGainPh2"
        Me.nudLoopBIsenGainPh2.Size = New System.Drawing.Size(65, 20)
        Me.nudLoopBIsenGainPh2.TabIndex = 1
        Me.nudLoopBIsenGainPh2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBIsenGainPh2.Value = New Decimal(New Integer() {1990, 0, 0, 196608})
        '
        'nudLoopBIsenGainPh3
        '
        Me.nudLoopBIsenGainPh3.DecimalPlaces = 4
        Me.nudLoopBIsenGainPh3.Increment = New Decimal(New Integer() {19531, 0, 0, 458752})
        Me.nudLoopBIsenGainPh3.Location = New System.Drawing.Point(139, 97)
        Me.nudLoopBIsenGainPh3.Maximum = New Decimal(New Integer() {19981, 0, 0, 262144})
        Me.nudLoopBIsenGainPh3.Name = "nudLoopBIsenGainPh3"
        Me.nudLoopBIsenGainPh3.Size = New System.Drawing.Size(65, 20)
        Me.nudLoopBIsenGainPh3.TabIndex = 2
        Me.nudLoopBIsenGainPh3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBIsenGainPh3.Value = New Decimal(New Integer() {1990, 0, 0, 196608})
        '
        'nudLoopBIsenGainPh4
        '
        Me.nudLoopBIsenGainPh4.DecimalPlaces = 4
        Me.nudLoopBIsenGainPh4.Increment = New Decimal(New Integer() {19531, 0, 0, 458752})
        Me.nudLoopBIsenGainPh4.Location = New System.Drawing.Point(139, 124)
        Me.nudLoopBIsenGainPh4.Maximum = New Decimal(New Integer() {19981, 0, 0, 262144})
        Me.nudLoopBIsenGainPh4.Name = "nudLoopBIsenGainPh4"
        Me.nudLoopBIsenGainPh4.Size = New System.Drawing.Size(65, 20)
        Me.nudLoopBIsenGainPh4.TabIndex = 3
        Me.nudLoopBIsenGainPh4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBIsenGainPh4.Value = New Decimal(New Integer() {1990, 0, 0, 196608})
        '
        'nudLoopBIsenGainPh1
        '
        Me.nudLoopBIsenGainPh1.DecimalPlaces = 4
        Me.nudLoopBIsenGainPh1.Increment = New Decimal(New Integer() {19531, 0, 0, 458752})
        Me.nudLoopBIsenGainPh1.Location = New System.Drawing.Point(139, 42)
        Me.nudLoopBIsenGainPh1.Maximum = New Decimal(New Integer() {19981, 0, 0, 262144})
        Me.nudLoopBIsenGainPh1.Name = "nudLoopBIsenGainPh1"
        Me.nudLoopBIsenGainPh1.Size = New System.Drawing.Size(65, 20)
        Me.nudLoopBIsenGainPh1.TabIndex = 0
        Me.nudLoopBIsenGainPh1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBIsenGainPh1.Value = New Decimal(New Integer() {1990, 0, 0, 196608})
        '
        'lblLoopBIsenGainPh4
        '
        Me.lblLoopBIsenGainPh4.AutoSize = True
        Me.lblLoopBIsenGainPh4.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBIsenGainPh4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBIsenGainPh4.Location = New System.Drawing.Point(28, 126)
        Me.lblLoopBIsenGainPh4.Name = "lblLoopBIsenGainPh4"
        Me.lblLoopBIsenGainPh4.Size = New System.Drawing.Size(109, 15)
        Me.lblLoopBIsenGainPh4.TabIndex = 77
        Me.lblLoopBIsenGainPh4.Text = "Phase 4 Isen Gain"
        '
        'lblLoopBIsenGainPh3
        '
        Me.lblLoopBIsenGainPh3.AutoSize = True
        Me.lblLoopBIsenGainPh3.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBIsenGainPh3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBIsenGainPh3.Location = New System.Drawing.Point(28, 98)
        Me.lblLoopBIsenGainPh3.Name = "lblLoopBIsenGainPh3"
        Me.lblLoopBIsenGainPh3.Size = New System.Drawing.Size(109, 15)
        Me.lblLoopBIsenGainPh3.TabIndex = 76
        Me.lblLoopBIsenGainPh3.Text = "Phase 3 Isen Gain"
        '
        'lblLoopBIsenGainPh2
        '
        Me.lblLoopBIsenGainPh2.AutoSize = True
        Me.lblLoopBIsenGainPh2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBIsenGainPh2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBIsenGainPh2.Location = New System.Drawing.Point(28, 71)
        Me.lblLoopBIsenGainPh2.Name = "lblLoopBIsenGainPh2"
        Me.lblLoopBIsenGainPh2.Size = New System.Drawing.Size(109, 15)
        Me.lblLoopBIsenGainPh2.TabIndex = 74
        Me.lblLoopBIsenGainPh2.Text = "Phase 2 Isen Gain"
        '
        'lblLoopBIsenGainPh1
        '
        Me.lblLoopBIsenGainPh1.AutoSize = True
        Me.lblLoopBIsenGainPh1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBIsenGainPh1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBIsenGainPh1.Location = New System.Drawing.Point(28, 44)
        Me.lblLoopBIsenGainPh1.Name = "lblLoopBIsenGainPh1"
        Me.lblLoopBIsenGainPh1.Size = New System.Drawing.Size(109, 15)
        Me.lblLoopBIsenGainPh1.TabIndex = 73
        Me.lblLoopBIsenGainPh1.Text = "Phase 1 Isen Gain"
        '
        'grpLoopAIsenGain
        '
        Me.grpLoopAIsenGain.Controls.Add(Me.nudLoopAIsenGainPh6)
        Me.grpLoopAIsenGain.Controls.Add(Me.nudLoopAIsenGainPh7)
        Me.grpLoopAIsenGain.Controls.Add(Me.nudLoopAIsenGainPh8)
        Me.grpLoopAIsenGain.Controls.Add(Me.nudLoopAIsenGainPh5)
        Me.grpLoopAIsenGain.Controls.Add(Me.nudLoopAIsenGainPh2)
        Me.grpLoopAIsenGain.Controls.Add(Me.nudLoopAIsenGainPh3)
        Me.grpLoopAIsenGain.Controls.Add(Me.nudLoopAIsenGainPh4)
        Me.grpLoopAIsenGain.Controls.Add(Me.lblLoopAIsenGainPh8)
        Me.grpLoopAIsenGain.Controls.Add(Me.lblLoopAIsenGainPh7)
        Me.grpLoopAIsenGain.Controls.Add(Me.lblLoopAIsenGainPh6)
        Me.grpLoopAIsenGain.Controls.Add(Me.nudLoopAIsenGainPh1)
        Me.grpLoopAIsenGain.Controls.Add(Me.lblLoopAIsenGainPh5)
        Me.grpLoopAIsenGain.Controls.Add(Me.lblLoopAIsenGainPh4)
        Me.grpLoopAIsenGain.Controls.Add(Me.lblLoopAIsenGainPh3)
        Me.grpLoopAIsenGain.Controls.Add(Me.lblLoopAIsenGainPh2)
        Me.grpLoopAIsenGain.Controls.Add(Me.lblLoopAIsenGainPh1)
        Me.grpLoopAIsenGain.ForeColor = System.Drawing.Color.Blue
        Me.grpLoopAIsenGain.Location = New System.Drawing.Point(58, 24)
        Me.grpLoopAIsenGain.Name = "grpLoopAIsenGain"
        Me.grpLoopAIsenGain.Size = New System.Drawing.Size(228, 281)
        Me.grpLoopAIsenGain.TabIndex = 20
        Me.grpLoopAIsenGain.TabStop = False
        Me.grpLoopAIsenGain.Text = "Loop A Isen Gain"
        '
        'nudLoopAIsenGainPh6
        '
        Me.nudLoopAIsenGainPh6.DecimalPlaces = 4
        Me.nudLoopAIsenGainPh6.Increment = New Decimal(New Integer() {19531, 0, 0, 458752})
        Me.nudLoopAIsenGainPh6.Location = New System.Drawing.Point(137, 177)
        Me.nudLoopAIsenGainPh6.Maximum = New Decimal(New Integer() {19981, 0, 0, 262144})
        Me.nudLoopAIsenGainPh6.Name = "nudLoopAIsenGainPh6"
        Me.nudLoopAIsenGainPh6.Size = New System.Drawing.Size(65, 20)
        Me.nudLoopAIsenGainPh6.TabIndex = 5
        Me.nudLoopAIsenGainPh6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAIsenGainPh6.Value = New Decimal(New Integer() {1990, 0, 0, 196608})
        '
        'nudLoopAIsenGainPh7
        '
        Me.nudLoopAIsenGainPh7.DecimalPlaces = 4
        Me.nudLoopAIsenGainPh7.Increment = New Decimal(New Integer() {19531, 0, 0, 458752})
        Me.nudLoopAIsenGainPh7.Location = New System.Drawing.Point(137, 205)
        Me.nudLoopAIsenGainPh7.Maximum = New Decimal(New Integer() {19981, 0, 0, 262144})
        Me.nudLoopAIsenGainPh7.Name = "nudLoopAIsenGainPh7"
        Me.nudLoopAIsenGainPh7.Size = New System.Drawing.Size(65, 20)
        Me.nudLoopAIsenGainPh7.TabIndex = 6
        Me.nudLoopAIsenGainPh7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAIsenGainPh7.Value = New Decimal(New Integer() {1990, 0, 0, 196608})
        '
        'nudLoopAIsenGainPh8
        '
        Me.nudLoopAIsenGainPh8.DecimalPlaces = 4
        Me.nudLoopAIsenGainPh8.Increment = New Decimal(New Integer() {19531, 0, 0, 458752})
        Me.nudLoopAIsenGainPh8.Location = New System.Drawing.Point(137, 232)
        Me.nudLoopAIsenGainPh8.Maximum = New Decimal(New Integer() {19981, 0, 0, 262144})
        Me.nudLoopAIsenGainPh8.Name = "nudLoopAIsenGainPh8"
        Me.nudLoopAIsenGainPh8.Size = New System.Drawing.Size(65, 20)
        Me.nudLoopAIsenGainPh8.TabIndex = 7
        Me.nudLoopAIsenGainPh8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAIsenGainPh8.Value = New Decimal(New Integer() {1990, 0, 0, 196608})
        '
        'nudLoopAIsenGainPh5
        '
        Me.nudLoopAIsenGainPh5.DecimalPlaces = 4
        Me.nudLoopAIsenGainPh5.Increment = New Decimal(New Integer() {19531, 0, 0, 458752})
        Me.nudLoopAIsenGainPh5.Location = New System.Drawing.Point(137, 150)
        Me.nudLoopAIsenGainPh5.Maximum = New Decimal(New Integer() {19981, 0, 0, 262144})
        Me.nudLoopAIsenGainPh5.Name = "nudLoopAIsenGainPh5"
        Me.nudLoopAIsenGainPh5.Size = New System.Drawing.Size(65, 20)
        Me.nudLoopAIsenGainPh5.TabIndex = 4
        Me.nudLoopAIsenGainPh5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAIsenGainPh5.Value = New Decimal(New Integer() {1990, 0, 0, 196608})
        '
        'nudLoopAIsenGainPh2
        '
        Me.nudLoopAIsenGainPh2.DecimalPlaces = 4
        Me.nudLoopAIsenGainPh2.Increment = New Decimal(New Integer() {19531, 0, 0, 458752})
        Me.nudLoopAIsenGainPh2.Location = New System.Drawing.Point(137, 69)
        Me.nudLoopAIsenGainPh2.Maximum = New Decimal(New Integer() {19981, 0, 0, 262144})
        Me.nudLoopAIsenGainPh2.Name = "nudLoopAIsenGainPh2"
        Me.nudLoopAIsenGainPh2.Size = New System.Drawing.Size(65, 20)
        Me.nudLoopAIsenGainPh2.TabIndex = 1
        Me.nudLoopAIsenGainPh2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAIsenGainPh2.Value = New Decimal(New Integer() {1990, 0, 0, 196608})
        '
        'nudLoopAIsenGainPh3
        '
        Me.nudLoopAIsenGainPh3.DecimalPlaces = 4
        Me.nudLoopAIsenGainPh3.Increment = New Decimal(New Integer() {19531, 0, 0, 458752})
        Me.nudLoopAIsenGainPh3.Location = New System.Drawing.Point(137, 97)
        Me.nudLoopAIsenGainPh3.Maximum = New Decimal(New Integer() {19981, 0, 0, 262144})
        Me.nudLoopAIsenGainPh3.Name = "nudLoopAIsenGainPh3"
        Me.nudLoopAIsenGainPh3.Size = New System.Drawing.Size(65, 20)
        Me.nudLoopAIsenGainPh3.TabIndex = 2
        Me.nudLoopAIsenGainPh3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAIsenGainPh3.Value = New Decimal(New Integer() {1990, 0, 0, 196608})
        '
        'nudLoopAIsenGainPh4
        '
        Me.nudLoopAIsenGainPh4.DecimalPlaces = 4
        Me.nudLoopAIsenGainPh4.Increment = New Decimal(New Integer() {19531, 0, 0, 458752})
        Me.nudLoopAIsenGainPh4.Location = New System.Drawing.Point(137, 124)
        Me.nudLoopAIsenGainPh4.Maximum = New Decimal(New Integer() {19981, 0, 0, 262144})
        Me.nudLoopAIsenGainPh4.Name = "nudLoopAIsenGainPh4"
        Me.nudLoopAIsenGainPh4.Size = New System.Drawing.Size(65, 20)
        Me.nudLoopAIsenGainPh4.TabIndex = 3
        Me.nudLoopAIsenGainPh4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAIsenGainPh4.Value = New Decimal(New Integer() {1990, 0, 0, 196608})
        '
        'lblLoopAIsenGainPh8
        '
        Me.lblLoopAIsenGainPh8.AutoSize = True
        Me.lblLoopAIsenGainPh8.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAIsenGainPh8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAIsenGainPh8.Location = New System.Drawing.Point(26, 234)
        Me.lblLoopAIsenGainPh8.Name = "lblLoopAIsenGainPh8"
        Me.lblLoopAIsenGainPh8.Size = New System.Drawing.Size(109, 15)
        Me.lblLoopAIsenGainPh8.TabIndex = 69
        Me.lblLoopAIsenGainPh8.Text = "Phase 8 Isen Gain"
        '
        'lblLoopAIsenGainPh7
        '
        Me.lblLoopAIsenGainPh7.AutoSize = True
        Me.lblLoopAIsenGainPh7.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAIsenGainPh7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAIsenGainPh7.Location = New System.Drawing.Point(26, 207)
        Me.lblLoopAIsenGainPh7.Name = "lblLoopAIsenGainPh7"
        Me.lblLoopAIsenGainPh7.Size = New System.Drawing.Size(109, 15)
        Me.lblLoopAIsenGainPh7.TabIndex = 67
        Me.lblLoopAIsenGainPh7.Text = "Phase 7 Isen Gain"
        '
        'lblLoopAIsenGainPh6
        '
        Me.lblLoopAIsenGainPh6.AutoSize = True
        Me.lblLoopAIsenGainPh6.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAIsenGainPh6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAIsenGainPh6.Location = New System.Drawing.Point(26, 179)
        Me.lblLoopAIsenGainPh6.Name = "lblLoopAIsenGainPh6"
        Me.lblLoopAIsenGainPh6.Size = New System.Drawing.Size(109, 15)
        Me.lblLoopAIsenGainPh6.TabIndex = 65
        Me.lblLoopAIsenGainPh6.Text = "Phase 6 Isen Gain"
        '
        'nudLoopAIsenGainPh1
        '
        Me.nudLoopAIsenGainPh1.DecimalPlaces = 4
        Me.nudLoopAIsenGainPh1.Increment = New Decimal(New Integer() {19531, 0, 0, 458752})
        Me.nudLoopAIsenGainPh1.Location = New System.Drawing.Point(137, 42)
        Me.nudLoopAIsenGainPh1.Maximum = New Decimal(New Integer() {19981, 0, 0, 262144})
        Me.nudLoopAIsenGainPh1.Name = "nudLoopAIsenGainPh1"
        Me.nudLoopAIsenGainPh1.Size = New System.Drawing.Size(65, 20)
        Me.nudLoopAIsenGainPh1.TabIndex = 0
        Me.nudLoopAIsenGainPh1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAIsenGainPh1.Value = New Decimal(New Integer() {1990, 0, 0, 196608})
        '
        'lblLoopAIsenGainPh5
        '
        Me.lblLoopAIsenGainPh5.AutoSize = True
        Me.lblLoopAIsenGainPh5.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAIsenGainPh5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAIsenGainPh5.Location = New System.Drawing.Point(26, 152)
        Me.lblLoopAIsenGainPh5.Name = "lblLoopAIsenGainPh5"
        Me.lblLoopAIsenGainPh5.Size = New System.Drawing.Size(109, 15)
        Me.lblLoopAIsenGainPh5.TabIndex = 63
        Me.lblLoopAIsenGainPh5.Text = "Phase 5 Isen Gain"
        '
        'lblLoopAIsenGainPh4
        '
        Me.lblLoopAIsenGainPh4.AutoSize = True
        Me.lblLoopAIsenGainPh4.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAIsenGainPh4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAIsenGainPh4.Location = New System.Drawing.Point(26, 126)
        Me.lblLoopAIsenGainPh4.Name = "lblLoopAIsenGainPh4"
        Me.lblLoopAIsenGainPh4.Size = New System.Drawing.Size(109, 15)
        Me.lblLoopAIsenGainPh4.TabIndex = 61
        Me.lblLoopAIsenGainPh4.Text = "Phase 4 Isen Gain"
        '
        'lblLoopAIsenGainPh3
        '
        Me.lblLoopAIsenGainPh3.AutoSize = True
        Me.lblLoopAIsenGainPh3.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAIsenGainPh3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAIsenGainPh3.Location = New System.Drawing.Point(26, 98)
        Me.lblLoopAIsenGainPh3.Name = "lblLoopAIsenGainPh3"
        Me.lblLoopAIsenGainPh3.Size = New System.Drawing.Size(109, 15)
        Me.lblLoopAIsenGainPh3.TabIndex = 59
        Me.lblLoopAIsenGainPh3.Text = "Phase 3 Isen Gain"
        '
        'lblLoopAIsenGainPh2
        '
        Me.lblLoopAIsenGainPh2.AutoSize = True
        Me.lblLoopAIsenGainPh2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAIsenGainPh2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAIsenGainPh2.Location = New System.Drawing.Point(26, 71)
        Me.lblLoopAIsenGainPh2.Name = "lblLoopAIsenGainPh2"
        Me.lblLoopAIsenGainPh2.Size = New System.Drawing.Size(109, 15)
        Me.lblLoopAIsenGainPh2.TabIndex = 57
        Me.lblLoopAIsenGainPh2.Text = "Phase 2 Isen Gain"
        '
        'lblLoopAIsenGainPh1
        '
        Me.lblLoopAIsenGainPh1.AutoSize = True
        Me.lblLoopAIsenGainPh1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAIsenGainPh1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAIsenGainPh1.Location = New System.Drawing.Point(26, 44)
        Me.lblLoopAIsenGainPh1.Name = "lblLoopAIsenGainPh1"
        Me.lblLoopAIsenGainPh1.Size = New System.Drawing.Size(109, 15)
        Me.lblLoopAIsenGainPh1.TabIndex = 44
        Me.lblLoopAIsenGainPh1.Text = "Phase 1 Isen Gain"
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
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(517, 376)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 27)
        Me.btnHelp.TabIndex = 66
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'TahoeMisc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(618, 424)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "TahoeMisc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tahoe_Misc"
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
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.grpLoopBIsenGain.ResumeLayout(False)
        Me.grpLoopBIsenGain.PerformLayout()
        CType(Me.nudLoopBIsenGainPh2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBIsenGainPh3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBIsenGainPh4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBIsenGainPh1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopAIsenGain.ResumeLayout(False)
        Me.grpLoopAIsenGain.PerformLayout()
        CType(Me.nudLoopAIsenGainPh6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIsenGainPh7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIsenGainPh8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIsenGainPh5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIsenGainPh2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIsenGainPh3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIsenGainPh4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIsenGainPh1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
