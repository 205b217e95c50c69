Partial Class SequoiaPhaseAndFrequency
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SequoiaPhaseAndFrequency))
        Me.grpLoopB = New System.Windows.Forms.GroupBox()
        Me.pnlLoopBFsw = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.cboLoopBFsw = New System.Windows.Forms.ComboBox()
        Me.chkLoopBUseDoubler = New System.Windows.Forms.CheckBox()
        Me.lblLoopBMaxDutyCycleUnit = New System.Windows.Forms.Label()
        Me.nudLoopBMaxDutyCycle = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBMaxDutyCycle = New System.Windows.Forms.Label()
        Me.lblLoopBFswUnit = New System.Windows.Forms.Label()
        Me.lblLoopBFsw = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cboLoopBNphMax = New System.Windows.Forms.ComboBox()
        Me.pnlLoopBPS3 = New System.Windows.Forms.Panel()
        Me.nudLoopBPS3State = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBPS3State = New System.Windows.Forms.Label()
        Me.pnlLoopBPsState = New System.Windows.Forms.Panel()
        Me.nudLoopBPS2State = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBPS2State = New System.Windows.Forms.Label()
        Me.nudLoopBPS1State = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBPS1State = New System.Windows.Forms.Label()
        Me.nudLoopBPS0State = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBPS0State = New System.Windows.Forms.Label()
        Me.lblLoopBMaximum = New System.Windows.Forms.Label()
        Me.grpLoopA = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cboLoopAFsw = New System.Windows.Forms.ComboBox()
        Me.chkLoopAUseDoubler = New System.Windows.Forms.CheckBox()
        Me.lblLoopAMaxDutyCycleUnit = New System.Windows.Forms.Label()
        Me.nudLoopAMaxDutyCycle = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAMaxDutyCycle = New System.Windows.Forms.Label()
        Me.lblLoopAFswUnit = New System.Windows.Forms.Label()
        Me.lblLoopAFsw = New System.Windows.Forms.Label()
        Me.grpNumOfPhasesLoopA = New System.Windows.Forms.GroupBox()
        Me.pnlLoopAPS3 = New System.Windows.Forms.Panel()
        Me.nudLoopAPS3State = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAPS3State = New System.Windows.Forms.Label()
        Me.pnlLoopAPsState = New System.Windows.Forms.Panel()
        Me.nudLoopAPS1State = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAPS0State = New System.Windows.Forms.Label()
        Me.nudLoopAPS2State = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAPS0State = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAPS2State = New System.Windows.Forms.Label()
        Me.lblLoopAPS1State = New System.Windows.Forms.Label()
        Me.nudLoopANphMax = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAMaximum = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cboLoopMode = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnPinoutDiagram = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.chkAutoPhaseDetect = New System.Windows.Forms.CheckBox()
        Me.cboOperationMode = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.grpLoopB.SuspendLayout()
        Me.pnlLoopBFsw.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.nudLoopBMaxDutyCycle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlLoopBPS3.SuspendLayout()
        CType(Me.nudLoopBPS3State, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLoopBPsState.SuspendLayout()
        CType(Me.nudLoopBPS2State, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBPS1State, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBPS0State, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopA.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.nudLoopAMaxDutyCycle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpNumOfPhasesLoopA.SuspendLayout()
        Me.pnlLoopAPS3.SuspendLayout()
        CType(Me.nudLoopAPS3State, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLoopAPsState.SuspendLayout()
        CType(Me.nudLoopAPS1State, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPS2State, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPS0State, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopANphMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpLoopB
        '
        Me.grpLoopB.BackColor = System.Drawing.Color.Azure
        Me.grpLoopB.Controls.Add(Me.pnlLoopBFsw)
        Me.grpLoopB.Controls.Add(Me.GroupBox1)
        Me.grpLoopB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpLoopB.ForeColor = System.Drawing.Color.Blue
        Me.grpLoopB.Location = New System.Drawing.Point(254, 75)
        Me.grpLoopB.Name = "grpLoopB"
        Me.grpLoopB.Size = New System.Drawing.Size(242, 332)
        Me.grpLoopB.TabIndex = 1
        Me.grpLoopB.TabStop = False
        Me.grpLoopB.Text = "Loop B"
        '
        'pnlLoopBFsw
        '
        Me.pnlLoopBFsw.Controls.Add(Me.Panel5)
        Me.pnlLoopBFsw.Controls.Add(Me.chkLoopBUseDoubler)
        Me.pnlLoopBFsw.Controls.Add(Me.lblLoopBMaxDutyCycleUnit)
        Me.pnlLoopBFsw.Controls.Add(Me.nudLoopBMaxDutyCycle)
        Me.pnlLoopBFsw.Controls.Add(Me.lblLoopBMaxDutyCycle)
        Me.pnlLoopBFsw.Controls.Add(Me.lblLoopBFswUnit)
        Me.pnlLoopBFsw.Controls.Add(Me.lblLoopBFsw)
        Me.pnlLoopBFsw.Location = New System.Drawing.Point(13, 236)
        Me.pnlLoopBFsw.Name = "pnlLoopBFsw"
        Me.pnlLoopBFsw.Size = New System.Drawing.Size(223, 90)
        Me.pnlLoopBFsw.TabIndex = 24
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.cboLoopBFsw)
        Me.Panel5.Location = New System.Drawing.Point(97, 9)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(68, 24)
        Me.Panel5.TabIndex = 71
        '
        'cboLoopBFsw
        '
        Me.cboLoopBFsw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBFsw.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBFsw.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBFsw.FormattingEnabled = True
        Me.cboLoopBFsw.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBFsw.Name = "cboLoopBFsw"
        Me.cboLoopBFsw.Size = New System.Drawing.Size(66, 23)
        Me.cboLoopBFsw.TabIndex = 5
        '
        'chkLoopBUseDoubler
        '
        Me.chkLoopBUseDoubler.AutoSize = True
        Me.chkLoopBUseDoubler.ForeColor = System.Drawing.Color.Black
        Me.chkLoopBUseDoubler.Location = New System.Drawing.Point(44, 65)
        Me.chkLoopBUseDoubler.Name = "chkLoopBUseDoubler"
        Me.chkLoopBUseDoubler.Size = New System.Drawing.Size(130, 19)
        Me.chkLoopBUseDoubler.TabIndex = 23
        Me.chkLoopBUseDoubler.Text = "Use Doubler Driver"
        Me.chkLoopBUseDoubler.UseVisualStyleBackColor = True
        '
        'lblLoopBMaxDutyCycleUnit
        '
        Me.lblLoopBMaxDutyCycleUnit.AutoSize = True
        Me.lblLoopBMaxDutyCycleUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBMaxDutyCycleUnit.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBMaxDutyCycleUnit.Location = New System.Drawing.Point(167, 38)
        Me.lblLoopBMaxDutyCycleUnit.Name = "lblLoopBMaxDutyCycleUnit"
        Me.lblLoopBMaxDutyCycleUnit.Size = New System.Drawing.Size(18, 15)
        Me.lblLoopBMaxDutyCycleUnit.TabIndex = 22
        Me.lblLoopBMaxDutyCycleUnit.Text = "%"
        '
        'nudLoopBMaxDutyCycle
        '
        Me.nudLoopBMaxDutyCycle.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopBMaxDutyCycle.DecimalPlaces = 2
        Me.nudLoopBMaxDutyCycle.Increment = New Decimal(New Integer() {390625, 0, 0, 393216})
        Me.nudLoopBMaxDutyCycle.Location = New System.Drawing.Point(107, 36)
        Me.nudLoopBMaxDutyCycle.Name = "nudLoopBMaxDutyCycle"
        Me.nudLoopBMaxDutyCycle.Size = New System.Drawing.Size(58, 21)
        Me.nudLoopBMaxDutyCycle.TabIndex = 6
        Me.nudLoopBMaxDutyCycle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBMaxDutyCycle.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'lblLoopBMaxDutyCycle
        '
        Me.lblLoopBMaxDutyCycle.AutoSize = True
        Me.lblLoopBMaxDutyCycle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBMaxDutyCycle.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBMaxDutyCycle.Location = New System.Drawing.Point(6, 38)
        Me.lblLoopBMaxDutyCycle.Name = "lblLoopBMaxDutyCycle"
        Me.lblLoopBMaxDutyCycle.Size = New System.Drawing.Size(93, 15)
        Me.lblLoopBMaxDutyCycle.TabIndex = 20
        Me.lblLoopBMaxDutyCycle.Text = "Max Duty Cycle:"
        '
        'lblLoopBFswUnit
        '
        Me.lblLoopBFswUnit.AutoSize = True
        Me.lblLoopBFswUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBFswUnit.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBFswUnit.Location = New System.Drawing.Point(166, 11)
        Me.lblLoopBFswUnit.Name = "lblLoopBFswUnit"
        Me.lblLoopBFswUnit.Size = New System.Drawing.Size(28, 15)
        Me.lblLoopBFswUnit.TabIndex = 19
        Me.lblLoopBFswUnit.Text = "kHz"
        '
        'lblLoopBFsw
        '
        Me.lblLoopBFsw.AutoSize = True
        Me.lblLoopBFsw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBFsw.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBFsw.Location = New System.Drawing.Point(66, 13)
        Me.lblLoopBFsw.Name = "lblLoopBFsw"
        Me.lblLoopBFsw.Size = New System.Drawing.Size(32, 15)
        Me.lblLoopBFsw.TabIndex = 17
        Me.lblLoopBFsw.Text = "Fsw:"
        '
        'GroupBox1
        '
        Me.GroupBox1.CausesValidation = False
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Controls.Add(Me.pnlLoopBPS3)
        Me.GroupBox1.Controls.Add(Me.pnlLoopBPsState)
        Me.GroupBox1.Controls.Add(Me.lblLoopBMaximum)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(22, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(198, 207)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Number of Phases (Nph)"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.cboLoopBNphMax)
        Me.Panel3.Location = New System.Drawing.Point(98, 20)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(85, 24)
        Me.Panel3.TabIndex = 25
        '
        'cboLoopBNphMax
        '
        Me.cboLoopBNphMax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBNphMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBNphMax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBNphMax.FormattingEnabled = True
        Me.cboLoopBNphMax.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBNphMax.Name = "cboLoopBNphMax"
        Me.cboLoopBNphMax.Size = New System.Drawing.Size(83, 23)
        Me.cboLoopBNphMax.TabIndex = 4
        '
        'pnlLoopBPS3
        '
        Me.pnlLoopBPS3.Controls.Add(Me.nudLoopBPS3State)
        Me.pnlLoopBPS3.Controls.Add(Me.lblLoopBPS3State)
        Me.pnlLoopBPS3.Location = New System.Drawing.Point(9, 144)
        Me.pnlLoopBPS3.Name = "pnlLoopBPS3"
        Me.pnlLoopBPS3.Size = New System.Drawing.Size(174, 51)
        Me.pnlLoopBPS3.TabIndex = 22
        '
        'nudLoopBPS3State
        '
        Me.nudLoopBPS3State.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopBPS3State.Location = New System.Drawing.Point(89, 27)
        Me.nudLoopBPS3State.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoopBPS3State.Name = "nudLoopBPS3State"
        Me.nudLoopBPS3State.Size = New System.Drawing.Size(58, 21)
        Me.nudLoopBPS3State.TabIndex = 9
        Me.nudLoopBPS3State.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBPS3State.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblLoopBPS3State
        '
        Me.lblLoopBPS3State.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPS3State.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBPS3State.Location = New System.Drawing.Point(3, 7)
        Me.lblLoopBPS3State.Name = "lblLoopBPS3State"
        Me.lblLoopBPS3State.Size = New System.Drawing.Size(164, 15)
        Me.lblLoopBPS3State.TabIndex = 8
        Me.lblLoopBPS3State.Text = "PSI/Low Performance mode "
        Me.lblLoopBPS3State.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlLoopBPsState
        '
        Me.pnlLoopBPsState.Controls.Add(Me.nudLoopBPS2State)
        Me.pnlLoopBPsState.Controls.Add(Me.lblLoopBPS2State)
        Me.pnlLoopBPsState.Controls.Add(Me.nudLoopBPS1State)
        Me.pnlLoopBPsState.Controls.Add(Me.lblLoopBPS1State)
        Me.pnlLoopBPsState.Controls.Add(Me.nudLoopBPS0State)
        Me.pnlLoopBPsState.Controls.Add(Me.lblLoopBPS0State)
        Me.pnlLoopBPsState.Location = New System.Drawing.Point(11, 49)
        Me.pnlLoopBPsState.Name = "pnlLoopBPsState"
        Me.pnlLoopBPsState.Size = New System.Drawing.Size(172, 89)
        Me.pnlLoopBPsState.TabIndex = 18
        '
        'nudLoopBPS2State
        '
        Me.nudLoopBPS2State.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopBPS2State.Location = New System.Drawing.Point(87, 61)
        Me.nudLoopBPS2State.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoopBPS2State.Name = "nudLoopBPS2State"
        Me.nudLoopBPS2State.Size = New System.Drawing.Size(58, 21)
        Me.nudLoopBPS2State.TabIndex = 7
        Me.nudLoopBPS2State.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBPS2State.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblLoopBPS2State
        '
        Me.lblLoopBPS2State.AutoSize = True
        Me.lblLoopBPS2State.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPS2State.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBPS2State.Location = New System.Drawing.Point(21, 63)
        Me.lblLoopBPS2State.Name = "lblLoopBPS2State"
        Me.lblLoopBPS2State.Size = New System.Drawing.Size(64, 15)
        Me.lblLoopBPS2State.TabIndex = 6
        Me.lblLoopBPS2State.Text = "PS2 State:"
        '
        'nudLoopBPS1State
        '
        Me.nudLoopBPS1State.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopBPS1State.Location = New System.Drawing.Point(87, 34)
        Me.nudLoopBPS1State.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoopBPS1State.Name = "nudLoopBPS1State"
        Me.nudLoopBPS1State.Size = New System.Drawing.Size(58, 21)
        Me.nudLoopBPS1State.TabIndex = 5
        Me.nudLoopBPS1State.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBPS1State.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblLoopBPS1State
        '
        Me.lblLoopBPS1State.AutoSize = True
        Me.lblLoopBPS1State.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPS1State.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBPS1State.Location = New System.Drawing.Point(21, 36)
        Me.lblLoopBPS1State.Name = "lblLoopBPS1State"
        Me.lblLoopBPS1State.Size = New System.Drawing.Size(64, 15)
        Me.lblLoopBPS1State.TabIndex = 4
        Me.lblLoopBPS1State.Text = "PS1 State:"
        '
        'nudLoopBPS0State
        '
        Me.nudLoopBPS0State.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopBPS0State.Location = New System.Drawing.Point(87, 6)
        Me.nudLoopBPS0State.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoopBPS0State.Name = "nudLoopBPS0State"
        Me.nudLoopBPS0State.Size = New System.Drawing.Size(58, 21)
        Me.nudLoopBPS0State.TabIndex = 3
        Me.nudLoopBPS0State.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBPS0State.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblLoopBPS0State
        '
        Me.lblLoopBPS0State.AutoSize = True
        Me.lblLoopBPS0State.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPS0State.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBPS0State.Location = New System.Drawing.Point(21, 9)
        Me.lblLoopBPS0State.Name = "lblLoopBPS0State"
        Me.lblLoopBPS0State.Size = New System.Drawing.Size(64, 15)
        Me.lblLoopBPS0State.TabIndex = 2
        Me.lblLoopBPS0State.Text = "PS0 State:"
        '
        'lblLoopBMaximum
        '
        Me.lblLoopBMaximum.AutoSize = True
        Me.lblLoopBMaximum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBMaximum.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBMaximum.Location = New System.Drawing.Point(32, 26)
        Me.lblLoopBMaximum.Name = "lblLoopBMaximum"
        Me.lblLoopBMaximum.Size = New System.Drawing.Size(66, 15)
        Me.lblLoopBMaximum.TabIndex = 0
        Me.lblLoopBMaximum.Text = "Maximum:"
        '
        'grpLoopA
        '
        Me.grpLoopA.BackColor = System.Drawing.Color.Azure
        Me.grpLoopA.Controls.Add(Me.Panel4)
        Me.grpLoopA.Controls.Add(Me.chkLoopAUseDoubler)
        Me.grpLoopA.Controls.Add(Me.lblLoopAMaxDutyCycleUnit)
        Me.grpLoopA.Controls.Add(Me.nudLoopAMaxDutyCycle)
        Me.grpLoopA.Controls.Add(Me.lblLoopAMaxDutyCycle)
        Me.grpLoopA.Controls.Add(Me.lblLoopAFswUnit)
        Me.grpLoopA.Controls.Add(Me.lblLoopAFsw)
        Me.grpLoopA.Controls.Add(Me.grpNumOfPhasesLoopA)
        Me.grpLoopA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpLoopA.ForeColor = System.Drawing.Color.Blue
        Me.grpLoopA.Location = New System.Drawing.Point(12, 75)
        Me.grpLoopA.Name = "grpLoopA"
        Me.grpLoopA.Size = New System.Drawing.Size(229, 332)
        Me.grpLoopA.TabIndex = 0
        Me.grpLoopA.TabStop = False
        Me.grpLoopA.Text = "Loop A"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.cboLoopAFsw)
        Me.Panel4.Location = New System.Drawing.Point(104, 243)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(65, 24)
        Me.Panel4.TabIndex = 24
        '
        'cboLoopAFsw
        '
        Me.cboLoopAFsw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAFsw.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAFsw.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAFsw.FormattingEnabled = True
        Me.cboLoopAFsw.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAFsw.Name = "cboLoopAFsw"
        Me.cboLoopAFsw.Size = New System.Drawing.Size(63, 23)
        Me.cboLoopAFsw.TabIndex = 2
        '
        'chkLoopAUseDoubler
        '
        Me.chkLoopAUseDoubler.AutoSize = True
        Me.chkLoopAUseDoubler.ForeColor = System.Drawing.Color.Black
        Me.chkLoopAUseDoubler.Location = New System.Drawing.Point(47, 301)
        Me.chkLoopAUseDoubler.Name = "chkLoopAUseDoubler"
        Me.chkLoopAUseDoubler.Size = New System.Drawing.Size(130, 19)
        Me.chkLoopAUseDoubler.TabIndex = 24
        Me.chkLoopAUseDoubler.Text = "Use Doubler Driver"
        Me.chkLoopAUseDoubler.UseVisualStyleBackColor = True
        '
        'lblLoopAMaxDutyCycleUnit
        '
        Me.lblLoopAMaxDutyCycleUnit.AutoSize = True
        Me.lblLoopAMaxDutyCycleUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAMaxDutyCycleUnit.ForeColor = System.Drawing.Color.Black
        Me.lblLoopAMaxDutyCycleUnit.Location = New System.Drawing.Point(171, 275)
        Me.lblLoopAMaxDutyCycleUnit.Name = "lblLoopAMaxDutyCycleUnit"
        Me.lblLoopAMaxDutyCycleUnit.Size = New System.Drawing.Size(18, 15)
        Me.lblLoopAMaxDutyCycleUnit.TabIndex = 15
        Me.lblLoopAMaxDutyCycleUnit.Text = "%"
        '
        'nudLoopAMaxDutyCycle
        '
        Me.nudLoopAMaxDutyCycle.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopAMaxDutyCycle.DecimalPlaces = 2
        Me.nudLoopAMaxDutyCycle.Increment = New Decimal(New Integer() {390625, 0, 0, 393216})
        Me.nudLoopAMaxDutyCycle.Location = New System.Drawing.Point(111, 272)
        Me.nudLoopAMaxDutyCycle.Name = "nudLoopAMaxDutyCycle"
        Me.nudLoopAMaxDutyCycle.Size = New System.Drawing.Size(58, 21)
        Me.nudLoopAMaxDutyCycle.TabIndex = 3
        Me.nudLoopAMaxDutyCycle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAMaxDutyCycle
        '
        Me.lblLoopAMaxDutyCycle.AutoSize = True
        Me.lblLoopAMaxDutyCycle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAMaxDutyCycle.ForeColor = System.Drawing.Color.Black
        Me.lblLoopAMaxDutyCycle.Location = New System.Drawing.Point(9, 273)
        Me.lblLoopAMaxDutyCycle.Name = "lblLoopAMaxDutyCycle"
        Me.lblLoopAMaxDutyCycle.Size = New System.Drawing.Size(93, 15)
        Me.lblLoopAMaxDutyCycle.TabIndex = 13
        Me.lblLoopAMaxDutyCycle.Text = "Max Duty Cycle:"
        '
        'lblLoopAFswUnit
        '
        Me.lblLoopAFswUnit.AutoSize = True
        Me.lblLoopAFswUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAFswUnit.ForeColor = System.Drawing.Color.Black
        Me.lblLoopAFswUnit.Location = New System.Drawing.Point(170, 247)
        Me.lblLoopAFswUnit.Name = "lblLoopAFswUnit"
        Me.lblLoopAFswUnit.Size = New System.Drawing.Size(28, 15)
        Me.lblLoopAFswUnit.TabIndex = 12
        Me.lblLoopAFswUnit.Text = "kHz"
        '
        'lblLoopAFsw
        '
        Me.lblLoopAFsw.AutoSize = True
        Me.lblLoopAFsw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAFsw.ForeColor = System.Drawing.Color.Black
        Me.lblLoopAFsw.Location = New System.Drawing.Point(70, 247)
        Me.lblLoopAFsw.Name = "lblLoopAFsw"
        Me.lblLoopAFsw.Size = New System.Drawing.Size(32, 15)
        Me.lblLoopAFsw.TabIndex = 10
        Me.lblLoopAFsw.Text = "Fsw:"
        '
        'grpNumOfPhasesLoopA
        '
        Me.grpNumOfPhasesLoopA.CausesValidation = False
        Me.grpNumOfPhasesLoopA.Controls.Add(Me.pnlLoopAPS3)
        Me.grpNumOfPhasesLoopA.Controls.Add(Me.pnlLoopAPsState)
        Me.grpNumOfPhasesLoopA.Controls.Add(Me.nudLoopANphMax)
        Me.grpNumOfPhasesLoopA.Controls.Add(Me.lblLoopAMaximum)
        Me.grpNumOfPhasesLoopA.ForeColor = System.Drawing.Color.Blue
        Me.grpNumOfPhasesLoopA.Location = New System.Drawing.Point(17, 18)
        Me.grpNumOfPhasesLoopA.Name = "grpNumOfPhasesLoopA"
        Me.grpNumOfPhasesLoopA.Size = New System.Drawing.Size(191, 213)
        Me.grpNumOfPhasesLoopA.TabIndex = 1
        Me.grpNumOfPhasesLoopA.TabStop = False
        Me.grpNumOfPhasesLoopA.Text = "Number of Phases (Nph)"
        '
        'pnlLoopAPS3
        '
        Me.pnlLoopAPS3.Controls.Add(Me.nudLoopAPS3State)
        Me.pnlLoopAPS3.Controls.Add(Me.lblLoopAPS3State)
        Me.pnlLoopAPS3.Location = New System.Drawing.Point(6, 143)
        Me.pnlLoopAPS3.Name = "pnlLoopAPS3"
        Me.pnlLoopAPS3.Size = New System.Drawing.Size(179, 57)
        Me.pnlLoopAPS3.TabIndex = 21
        '
        'nudLoopAPS3State
        '
        Me.nudLoopAPS3State.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopAPS3State.Location = New System.Drawing.Point(88, 27)
        Me.nudLoopAPS3State.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoopAPS3State.Name = "nudLoopAPS3State"
        Me.nudLoopAPS3State.Size = New System.Drawing.Size(58, 21)
        Me.nudLoopAPS3State.TabIndex = 9
        Me.nudLoopAPS3State.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPS3State.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblLoopAPS3State
        '
        Me.lblLoopAPS3State.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPS3State.ForeColor = System.Drawing.Color.Black
        Me.lblLoopAPS3State.Location = New System.Drawing.Point(6, 7)
        Me.lblLoopAPS3State.Name = "lblLoopAPS3State"
        Me.lblLoopAPS3State.Size = New System.Drawing.Size(169, 15)
        Me.lblLoopAPS3State.TabIndex = 8
        Me.lblLoopAPS3State.Text = "PSI/Low Performance mode "
        Me.lblLoopAPS3State.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlLoopAPsState
        '
        Me.pnlLoopAPsState.Controls.Add(Me.nudLoopAPS1State)
        Me.pnlLoopAPsState.Controls.Add(Me.lblLoopAPS0State)
        Me.pnlLoopAPsState.Controls.Add(Me.nudLoopAPS2State)
        Me.pnlLoopAPsState.Controls.Add(Me.nudLoopAPS0State)
        Me.pnlLoopAPsState.Controls.Add(Me.lblLoopAPS2State)
        Me.pnlLoopAPsState.Controls.Add(Me.lblLoopAPS1State)
        Me.pnlLoopAPsState.Location = New System.Drawing.Point(6, 49)
        Me.pnlLoopAPsState.Name = "pnlLoopAPsState"
        Me.pnlLoopAPsState.Size = New System.Drawing.Size(172, 88)
        Me.pnlLoopAPsState.TabIndex = 20
        '
        'nudLoopAPS1State
        '
        Me.nudLoopAPS1State.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopAPS1State.Location = New System.Drawing.Point(88, 32)
        Me.nudLoopAPS1State.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoopAPS1State.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopAPS1State.Name = "nudLoopAPS1State"
        Me.nudLoopAPS1State.Size = New System.Drawing.Size(58, 21)
        Me.nudLoopAPS1State.TabIndex = 5
        Me.nudLoopAPS1State.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPS1State.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblLoopAPS0State
        '
        Me.lblLoopAPS0State.AutoSize = True
        Me.lblLoopAPS0State.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPS0State.ForeColor = System.Drawing.Color.Black
        Me.lblLoopAPS0State.Location = New System.Drawing.Point(21, 8)
        Me.lblLoopAPS0State.Name = "lblLoopAPS0State"
        Me.lblLoopAPS0State.Size = New System.Drawing.Size(64, 15)
        Me.lblLoopAPS0State.TabIndex = 2
        Me.lblLoopAPS0State.Text = "PS0 State:"
        '
        'nudLoopAPS2State
        '
        Me.nudLoopAPS2State.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopAPS2State.Location = New System.Drawing.Point(88, 59)
        Me.nudLoopAPS2State.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoopAPS2State.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopAPS2State.Name = "nudLoopAPS2State"
        Me.nudLoopAPS2State.Size = New System.Drawing.Size(58, 21)
        Me.nudLoopAPS2State.TabIndex = 7
        Me.nudLoopAPS2State.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPS2State.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudLoopAPS0State
        '
        Me.nudLoopAPS0State.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopAPS0State.Location = New System.Drawing.Point(88, 5)
        Me.nudLoopAPS0State.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoopAPS0State.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopAPS0State.Name = "nudLoopAPS0State"
        Me.nudLoopAPS0State.Size = New System.Drawing.Size(58, 21)
        Me.nudLoopAPS0State.TabIndex = 3
        Me.nudLoopAPS0State.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPS0State.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblLoopAPS2State
        '
        Me.lblLoopAPS2State.AutoSize = True
        Me.lblLoopAPS2State.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPS2State.ForeColor = System.Drawing.Color.Black
        Me.lblLoopAPS2State.Location = New System.Drawing.Point(21, 61)
        Me.lblLoopAPS2State.Name = "lblLoopAPS2State"
        Me.lblLoopAPS2State.Size = New System.Drawing.Size(64, 15)
        Me.lblLoopAPS2State.TabIndex = 6
        Me.lblLoopAPS2State.Text = "PS2 State:"
        '
        'lblLoopAPS1State
        '
        Me.lblLoopAPS1State.AutoSize = True
        Me.lblLoopAPS1State.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPS1State.ForeColor = System.Drawing.Color.Black
        Me.lblLoopAPS1State.Location = New System.Drawing.Point(21, 34)
        Me.lblLoopAPS1State.Name = "lblLoopAPS1State"
        Me.lblLoopAPS1State.Size = New System.Drawing.Size(64, 15)
        Me.lblLoopAPS1State.TabIndex = 4
        Me.lblLoopAPS1State.Text = "PS1 State:"
        '
        'nudLoopANphMax
        '
        Me.nudLoopANphMax.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopANphMax.Location = New System.Drawing.Point(94, 24)
        Me.nudLoopANphMax.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopANphMax.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopANphMax.Name = "nudLoopANphMax"
        Me.nudLoopANphMax.Size = New System.Drawing.Size(58, 21)
        Me.nudLoopANphMax.TabIndex = 1
        Me.nudLoopANphMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopANphMax.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblLoopAMaximum
        '
        Me.lblLoopAMaximum.AutoSize = True
        Me.lblLoopAMaximum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAMaximum.ForeColor = System.Drawing.Color.Black
        Me.lblLoopAMaximum.Location = New System.Drawing.Point(27, 26)
        Me.lblLoopAMaximum.Name = "lblLoopAMaximum"
        Me.lblLoopAMaximum.Size = New System.Drawing.Size(66, 15)
        Me.lblLoopAMaximum.TabIndex = 0
        Me.lblLoopAMaximum.Text = "Maximum:"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(320, 427)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 9
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(19, 427)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 8
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'tmrErrorProvider
        '
        Me.tmrErrorProvider.Enabled = True
        Me.tmrErrorProvider.Interval = 500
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
        'errWriteButton
        '
        Me.errWriteButton.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errWriteButton.ContainerControl = Me
        Me.errWriteButton.Icon = CType(resources.GetObject("errWriteButton.Icon"), System.Drawing.Icon)
        '
        'cboLoopMode
        '
        Me.cboLoopMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopMode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopMode.FormattingEnabled = True
        Me.cboLoopMode.Items.AddRange(New Object() {"8+0", "6+2", "4+4", "3+2", "4+1"})
        Me.cboLoopMode.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopMode.Name = "cboLoopMode"
        Me.cboLoopMode.Size = New System.Drawing.Size(104, 23)
        Me.cboLoopMode.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(64, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 15)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Loop Mode"
        '
        'btnPinoutDiagram
        '
        Me.btnPinoutDiagram.Location = New System.Drawing.Point(297, 36)
        Me.btnPinoutDiagram.Name = "btnPinoutDiagram"
        Me.btnPinoutDiagram.Size = New System.Drawing.Size(106, 27)
        Me.btnPinoutDiagram.TabIndex = 10
        Me.btnPinoutDiagram.Text = "Pinout Diagram"
        Me.btnPinoutDiagram.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(165, 427)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 61
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'chkAutoPhaseDetect
        '
        Me.chkAutoPhaseDetect.AutoSize = True
        Me.chkAutoPhaseDetect.ForeColor = System.Drawing.Color.Black
        Me.chkAutoPhaseDetect.Location = New System.Drawing.Point(274, 13)
        Me.chkAutoPhaseDetect.Name = "chkAutoPhaseDetect"
        Me.chkAutoPhaseDetect.Size = New System.Drawing.Size(178, 19)
        Me.chkAutoPhaseDetect.TabIndex = 62
        Me.chkAutoPhaseDetect.Text = "Enable Auto Phase Detect"
        Me.chkAutoPhaseDetect.UseVisualStyleBackColor = True
        '
        'cboOperationMode
        '
        Me.cboOperationMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboOperationMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOperationMode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboOperationMode.FormattingEnabled = True
        Me.cboOperationMode.Items.AddRange(New Object() {"Intel", "LANLETRA SVI2", "PWM VID", "POL/Telcom"})
        Me.cboOperationMode.Location = New System.Drawing.Point(0, 0)
        Me.cboOperationMode.Name = "cboOperationMode"
        Me.cboOperationMode.Size = New System.Drawing.Size(105, 23)
        Me.cboOperationMode.TabIndex = 67
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(38, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 15)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "Operation Mode"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cboLoopMode)
        Me.Panel1.Location = New System.Drawing.Point(136, 13)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(106, 26)
        Me.Panel1.TabIndex = 69
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.cboOperationMode)
        Me.Panel2.Location = New System.Drawing.Point(136, 44)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(107, 25)
        Me.Panel2.TabIndex = 70
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp.BackgroundImage = My.Resources.Resources.HelpFileIcon
        Me.btnHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnHelp.FlatAppearance.BorderSize = 0
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Location = New System.Drawing.Point(419, 420)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(39, 34)
        Me.btnHelp.TabIndex = 897
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'SequoiaPhaseAndFrequency
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(504, 466)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkAutoPhaseDetect)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnPinoutDiagram)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grpLoopB)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.grpLoopA)
        Me.Controls.Add(Me.btnWrite)
        Me.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SequoiaPhaseAndFrequency"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "(Windows10)"
        Me.grpLoopB.ResumeLayout(false)
        Me.pnlLoopBFsw.ResumeLayout(false)
        Me.pnlLoopBFsw.PerformLayout
        Me.Panel5.ResumeLayout(false)
        CType(Me.nudLoopBMaxDutyCycle,System.ComponentModel.ISupportInitialize).EndInit
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.Panel3.ResumeLayout(false)
        Me.pnlLoopBPS3.ResumeLayout(false)
        CType(Me.nudLoopBPS3State,System.ComponentModel.ISupportInitialize).EndInit
        Me.pnlLoopBPsState.ResumeLayout(false)
        Me.pnlLoopBPsState.PerformLayout
        CType(Me.nudLoopBPS2State,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopBPS1State,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopBPS0State,System.ComponentModel.ISupportInitialize).EndInit
        Me.grpLoopA.ResumeLayout(false)
        Me.grpLoopA.PerformLayout
        Me.Panel4.ResumeLayout(false)
        CType(Me.nudLoopAMaxDutyCycle,System.ComponentModel.ISupportInitialize).EndInit
        Me.grpNumOfPhasesLoopA.ResumeLayout(false)
        Me.grpNumOfPhasesLoopA.PerformLayout
        Me.pnlLoopAPS3.ResumeLayout(false)
        CType(Me.nudLoopAPS3State,System.ComponentModel.ISupportInitialize).EndInit
        Me.pnlLoopAPsState.ResumeLayout(false)
        Me.pnlLoopAPsState.PerformLayout
        CType(Me.nudLoopAPS1State,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopAPS2State,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopAPS0State,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopANphMax,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.WarningProvider,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ErrorProvider1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.errWriteButton,System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel1.ResumeLayout(false)
        Me.Panel2.ResumeLayout(false)
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

End Class
