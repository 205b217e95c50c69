<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SierraPhaseAndFrequency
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SierraPhaseAndFrequency))
        Me.grpLoopB = New System.Windows.Forms.GroupBox
        Me.pnlLoopBFsw = New System.Windows.Forms.Panel
        Me.chkLoopBUseDoubler = New System.Windows.Forms.CheckBox
        Me.cboLoopBFsw = New System.Windows.Forms.ComboBox
        Me.chkLoopBENTracingMode = New System.Windows.Forms.CheckBox
        Me.lblLoopBMaxDutyCycleUnit = New System.Windows.Forms.Label
        Me.nudLoopBMaxDutyCycle = New System.Windows.Forms.NumericUpDown
        Me.lblLoopBMaxDutyCycle = New System.Windows.Forms.Label
        Me.lblLoopBFswUnit = New System.Windows.Forms.Label
        Me.lblLoopBFsw = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.pnlLoopBPsState = New System.Windows.Forms.Panel
        Me.nudLoopBPS3State = New System.Windows.Forms.NumericUpDown
        Me.lblLoopBPS3State = New System.Windows.Forms.Label
        Me.nudLoopBPS2State = New System.Windows.Forms.NumericUpDown
        Me.lblLoopBPS2State = New System.Windows.Forms.Label
        Me.nudLoopBPS1State = New System.Windows.Forms.NumericUpDown
        Me.lblLoopBPS1State = New System.Windows.Forms.Label
        Me.nudLoopBPS0State = New System.Windows.Forms.NumericUpDown
        Me.lblLoopBPS0State = New System.Windows.Forms.Label
        Me.cboLoopBNphMax = New System.Windows.Forms.ComboBox
        Me.lblLoopBMaximum = New System.Windows.Forms.Label
        Me.grpLoopA = New System.Windows.Forms.GroupBox
        Me.chkLoopAUseDoubler = New System.Windows.Forms.CheckBox
        Me.cboLoopAFsw = New System.Windows.Forms.ComboBox
        Me.lblLoopAMaxDutyCycleUnit = New System.Windows.Forms.Label
        Me.nudLoopAMaxDutyCycle = New System.Windows.Forms.NumericUpDown
        Me.lblLoopAMaxDutyCycle = New System.Windows.Forms.Label
        Me.lblLoopAFswUnit = New System.Windows.Forms.Label
        Me.lblLoopAFsw = New System.Windows.Forms.Label
        Me.grpNumOfPhasesLoopA = New System.Windows.Forms.GroupBox
        Me.pnlLoopAPsState = New System.Windows.Forms.Panel
        Me.nudLoopAPS3State = New System.Windows.Forms.NumericUpDown
        Me.nudLoopAPS1State = New System.Windows.Forms.NumericUpDown
        Me.lblLoopAPS3State = New System.Windows.Forms.Label
        Me.lblLoopAPS0State = New System.Windows.Forms.Label
        Me.nudLoopAPS2State = New System.Windows.Forms.NumericUpDown
        Me.nudLoopAPS0State = New System.Windows.Forms.NumericUpDown
        Me.lblLoopAPS2State = New System.Windows.Forms.Label
        Me.lblLoopAPS1State = New System.Windows.Forms.Label
        Me.nudLoopANphMax = New System.Windows.Forms.NumericUpDown
        Me.lblLoopAMaximum = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnWrite = New System.Windows.Forms.Button
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cboLoopMode = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnPinoutDiagram = New System.Windows.Forms.Button
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.chkAutoPhaseDetect = New System.Windows.Forms.CheckBox
        Me.btnHelp = New System.Windows.Forms.Button
        Me.cboOperationMode = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.grpLoopB.SuspendLayout()
        Me.pnlLoopBFsw.SuspendLayout()
        CType(Me.nudLoopBMaxDutyCycle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.pnlLoopBPsState.SuspendLayout()
        CType(Me.nudLoopBPS3State, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBPS2State, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBPS1State, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBPS0State, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopA.SuspendLayout()
        CType(Me.nudLoopAMaxDutyCycle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpNumOfPhasesLoopA.SuspendLayout()
        Me.pnlLoopAPsState.SuspendLayout()
        CType(Me.nudLoopAPS3State, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPS1State, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPS2State, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPS0State, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopANphMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.pnlLoopBFsw.Controls.Add(Me.chkLoopBUseDoubler)
        Me.pnlLoopBFsw.Controls.Add(Me.cboLoopBFsw)
        Me.pnlLoopBFsw.Controls.Add(Me.chkLoopBENTracingMode)
        Me.pnlLoopBFsw.Controls.Add(Me.lblLoopBMaxDutyCycleUnit)
        Me.pnlLoopBFsw.Controls.Add(Me.nudLoopBMaxDutyCycle)
        Me.pnlLoopBFsw.Controls.Add(Me.lblLoopBMaxDutyCycle)
        Me.pnlLoopBFsw.Controls.Add(Me.lblLoopBFswUnit)
        Me.pnlLoopBFsw.Controls.Add(Me.lblLoopBFsw)
        Me.pnlLoopBFsw.Location = New System.Drawing.Point(13, 209)
        Me.pnlLoopBFsw.Name = "pnlLoopBFsw"
        Me.pnlLoopBFsw.Size = New System.Drawing.Size(223, 117)
        Me.pnlLoopBFsw.TabIndex = 24
        '
        'chkLoopBUseDoubler
        '
        Me.chkLoopBUseDoubler.AutoSize = True
        Me.chkLoopBUseDoubler.ForeColor = System.Drawing.Color.Black
        Me.chkLoopBUseDoubler.Location = New System.Drawing.Point(30, 90)
        Me.chkLoopBUseDoubler.Name = "chkLoopBUseDoubler"
        Me.chkLoopBUseDoubler.Size = New System.Drawing.Size(130, 19)
        Me.chkLoopBUseDoubler.TabIndex = 23
        Me.chkLoopBUseDoubler.Text = "Use Doubler Driver"
        Me.chkLoopBUseDoubler.UseVisualStyleBackColor = True
        '
        'cboLoopBFsw
        '
        Me.cboLoopBFsw.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBFsw.FormattingEnabled = True
        Me.cboLoopBFsw.Location = New System.Drawing.Point(107, 7)
        Me.cboLoopBFsw.Name = "cboLoopBFsw"
        Me.cboLoopBFsw.Size = New System.Drawing.Size(58, 23)
        Me.cboLoopBFsw.TabIndex = 5
        '
        'chkLoopBENTracingMode
        '
        Me.chkLoopBENTracingMode.AutoSize = True
        Me.chkLoopBENTracingMode.ForeColor = System.Drawing.Color.Black
        Me.chkLoopBENTracingMode.Location = New System.Drawing.Point(30, 65)
        Me.chkLoopBENTracingMode.Name = "chkLoopBENTracingMode"
        Me.chkLoopBENTracingMode.Size = New System.Drawing.Size(150, 19)
        Me.chkLoopBENTracingMode.TabIndex = 7
        Me.chkLoopBENTracingMode.Text = "Enable Tracking Mode"
        Me.chkLoopBENTracingMode.UseVisualStyleBackColor = True
        '
        'lblLoopBMaxDutyCycleUnit
        '
        Me.lblLoopBMaxDutyCycleUnit.AutoSize = True
        Me.lblLoopBMaxDutyCycleUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBMaxDutyCycleUnit.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBMaxDutyCycleUnit.Location = New System.Drawing.Point(167, 37)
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
        Me.nudLoopBMaxDutyCycle.Location = New System.Drawing.Point(107, 35)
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
        Me.lblLoopBMaxDutyCycle.Location = New System.Drawing.Point(6, 37)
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
        Me.lblLoopBFswUnit.Location = New System.Drawing.Point(166, 10)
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
        Me.lblLoopBFsw.Location = New System.Drawing.Point(66, 12)
        Me.lblLoopBFsw.Name = "lblLoopBFsw"
        Me.lblLoopBFsw.Size = New System.Drawing.Size(32, 15)
        Me.lblLoopBFsw.TabIndex = 17
        Me.lblLoopBFsw.Text = "Fsw:"
        '
        'GroupBox1
        '
        Me.GroupBox1.CausesValidation = False
        Me.GroupBox1.Controls.Add(Me.pnlLoopBPsState)
        Me.GroupBox1.Controls.Add(Me.cboLoopBNphMax)
        Me.GroupBox1.Controls.Add(Me.lblLoopBMaximum)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(22, 25)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(198, 184)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Number of Phases (Nph)"
        '
        'pnlLoopBPsState
        '
        Me.pnlLoopBPsState.Controls.Add(Me.nudLoopBPS3State)
        Me.pnlLoopBPsState.Controls.Add(Me.lblLoopBPS3State)
        Me.pnlLoopBPsState.Controls.Add(Me.nudLoopBPS2State)
        Me.pnlLoopBPsState.Controls.Add(Me.lblLoopBPS2State)
        Me.pnlLoopBPsState.Controls.Add(Me.nudLoopBPS1State)
        Me.pnlLoopBPsState.Controls.Add(Me.lblLoopBPS1State)
        Me.pnlLoopBPsState.Controls.Add(Me.nudLoopBPS0State)
        Me.pnlLoopBPsState.Controls.Add(Me.lblLoopBPS0State)
        Me.pnlLoopBPsState.Location = New System.Drawing.Point(11, 54)
        Me.pnlLoopBPsState.Name = "pnlLoopBPsState"
        Me.pnlLoopBPsState.Size = New System.Drawing.Size(172, 120)
        Me.pnlLoopBPsState.TabIndex = 18
        '
        'nudLoopBPS3State
        '
        Me.nudLoopBPS3State.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopBPS3State.Location = New System.Drawing.Point(87, 92)
        Me.nudLoopBPS3State.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoopBPS3State.Name = "nudLoopBPS3State"
        Me.nudLoopBPS3State.Size = New System.Drawing.Size(58, 21)
        Me.nudLoopBPS3State.TabIndex = 9
        Me.nudLoopBPS3State.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBPS3State.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblLoopBPS3State
        '
        Me.lblLoopBPS3State.AutoSize = True
        Me.lblLoopBPS3State.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPS3State.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBPS3State.Location = New System.Drawing.Point(21, 94)
        Me.lblLoopBPS3State.Name = "lblLoopBPS3State"
        Me.lblLoopBPS3State.Size = New System.Drawing.Size(64, 15)
        Me.lblLoopBPS3State.TabIndex = 8
        Me.lblLoopBPS3State.Text = "PS3 State:"
        '
        'nudLoopBPS2State
        '
        Me.nudLoopBPS2State.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopBPS2State.Location = New System.Drawing.Point(87, 65)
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
        Me.lblLoopBPS2State.Location = New System.Drawing.Point(21, 67)
        Me.lblLoopBPS2State.Name = "lblLoopBPS2State"
        Me.lblLoopBPS2State.Size = New System.Drawing.Size(64, 15)
        Me.lblLoopBPS2State.TabIndex = 6
        Me.lblLoopBPS2State.Text = "PS2 State:"
        '
        'nudLoopBPS1State
        '
        Me.nudLoopBPS1State.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopBPS1State.Location = New System.Drawing.Point(87, 38)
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
        Me.lblLoopBPS1State.Location = New System.Drawing.Point(21, 40)
        Me.lblLoopBPS1State.Name = "lblLoopBPS1State"
        Me.lblLoopBPS1State.Size = New System.Drawing.Size(64, 15)
        Me.lblLoopBPS1State.TabIndex = 4
        Me.lblLoopBPS1State.Text = "PS1 State:"
        '
        'nudLoopBPS0State
        '
        Me.nudLoopBPS0State.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopBPS0State.Location = New System.Drawing.Point(87, 10)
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
        Me.lblLoopBPS0State.Location = New System.Drawing.Point(21, 13)
        Me.lblLoopBPS0State.Name = "lblLoopBPS0State"
        Me.lblLoopBPS0State.Size = New System.Drawing.Size(64, 15)
        Me.lblLoopBPS0State.TabIndex = 2
        Me.lblLoopBPS0State.Text = "PS0 State:"
        '
        'cboLoopBNphMax
        '
        Me.cboLoopBNphMax.FormattingEnabled = True
        Me.cboLoopBNphMax.Location = New System.Drawing.Point(98, 28)
        Me.cboLoopBNphMax.Name = "cboLoopBNphMax"
        Me.cboLoopBNphMax.Size = New System.Drawing.Size(78, 23)
        Me.cboLoopBNphMax.TabIndex = 4
        '
        'lblLoopBMaximum
        '
        Me.lblLoopBMaximum.AutoSize = True
        Me.lblLoopBMaximum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBMaximum.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBMaximum.Location = New System.Drawing.Point(32, 31)
        Me.lblLoopBMaximum.Name = "lblLoopBMaximum"
        Me.lblLoopBMaximum.Size = New System.Drawing.Size(66, 15)
        Me.lblLoopBMaximum.TabIndex = 0
        Me.lblLoopBMaximum.Text = "Maximum:"
        '
        'grpLoopA
        '
        Me.grpLoopA.BackColor = System.Drawing.Color.Azure
        Me.grpLoopA.Controls.Add(Me.chkLoopAUseDoubler)
        Me.grpLoopA.Controls.Add(Me.cboLoopAFsw)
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
        'chkLoopAUseDoubler
        '
        Me.chkLoopAUseDoubler.AutoSize = True
        Me.chkLoopAUseDoubler.ForeColor = System.Drawing.Color.Black
        Me.chkLoopAUseDoubler.Location = New System.Drawing.Point(47, 286)
        Me.chkLoopAUseDoubler.Name = "chkLoopAUseDoubler"
        Me.chkLoopAUseDoubler.Size = New System.Drawing.Size(130, 19)
        Me.chkLoopAUseDoubler.TabIndex = 24
        Me.chkLoopAUseDoubler.Text = "Use Doubler Driver"
        Me.chkLoopAUseDoubler.UseVisualStyleBackColor = True
        '
        'cboLoopAFsw
        '
        Me.cboLoopAFsw.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAFsw.FormattingEnabled = True
        Me.cboLoopAFsw.Location = New System.Drawing.Point(116, 216)
        Me.cboLoopAFsw.Name = "cboLoopAFsw"
        Me.cboLoopAFsw.Size = New System.Drawing.Size(58, 23)
        Me.cboLoopAFsw.TabIndex = 2
        '
        'lblLoopAMaxDutyCycleUnit
        '
        Me.lblLoopAMaxDutyCycleUnit.AutoSize = True
        Me.lblLoopAMaxDutyCycleUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAMaxDutyCycleUnit.ForeColor = System.Drawing.Color.Black
        Me.lblLoopAMaxDutyCycleUnit.Location = New System.Drawing.Point(176, 247)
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
        Me.nudLoopAMaxDutyCycle.Location = New System.Drawing.Point(116, 244)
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
        Me.lblLoopAMaxDutyCycle.Location = New System.Drawing.Point(14, 245)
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
        Me.lblLoopAFswUnit.Location = New System.Drawing.Point(175, 219)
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
        Me.lblLoopAFsw.Location = New System.Drawing.Point(75, 219)
        Me.lblLoopAFsw.Name = "lblLoopAFsw"
        Me.lblLoopAFsw.Size = New System.Drawing.Size(32, 15)
        Me.lblLoopAFsw.TabIndex = 10
        Me.lblLoopAFsw.Text = "Fsw:"
        '
        'grpNumOfPhasesLoopA
        '
        Me.grpNumOfPhasesLoopA.CausesValidation = False
        Me.grpNumOfPhasesLoopA.Controls.Add(Me.pnlLoopAPsState)
        Me.grpNumOfPhasesLoopA.Controls.Add(Me.nudLoopANphMax)
        Me.grpNumOfPhasesLoopA.Controls.Add(Me.lblLoopAMaximum)
        Me.grpNumOfPhasesLoopA.ForeColor = System.Drawing.Color.Blue
        Me.grpNumOfPhasesLoopA.Location = New System.Drawing.Point(17, 25)
        Me.grpNumOfPhasesLoopA.Name = "grpNumOfPhasesLoopA"
        Me.grpNumOfPhasesLoopA.Size = New System.Drawing.Size(191, 184)
        Me.grpNumOfPhasesLoopA.TabIndex = 1
        Me.grpNumOfPhasesLoopA.TabStop = False
        Me.grpNumOfPhasesLoopA.Text = "Number of Phases (Nph)"
        '
        'pnlLoopAPsState
        '
        Me.pnlLoopAPsState.Controls.Add(Me.nudLoopAPS3State)
        Me.pnlLoopAPsState.Controls.Add(Me.nudLoopAPS1State)
        Me.pnlLoopAPsState.Controls.Add(Me.lblLoopAPS3State)
        Me.pnlLoopAPsState.Controls.Add(Me.lblLoopAPS0State)
        Me.pnlLoopAPsState.Controls.Add(Me.nudLoopAPS2State)
        Me.pnlLoopAPsState.Controls.Add(Me.nudLoopAPS0State)
        Me.pnlLoopAPsState.Controls.Add(Me.lblLoopAPS2State)
        Me.pnlLoopAPsState.Controls.Add(Me.lblLoopAPS1State)
        Me.pnlLoopAPsState.Location = New System.Drawing.Point(6, 58)
        Me.pnlLoopAPsState.Name = "pnlLoopAPsState"
        Me.pnlLoopAPsState.Size = New System.Drawing.Size(172, 120)
        Me.pnlLoopAPsState.TabIndex = 20
        '
        'nudLoopAPS3State
        '
        Me.nudLoopAPS3State.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopAPS3State.Location = New System.Drawing.Point(88, 92)
        Me.nudLoopAPS3State.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoopAPS3State.Name = "nudLoopAPS3State"
        Me.nudLoopAPS3State.Size = New System.Drawing.Size(58, 21)
        Me.nudLoopAPS3State.TabIndex = 9
        Me.nudLoopAPS3State.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPS3State.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudLoopAPS1State
        '
        Me.nudLoopAPS1State.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopAPS1State.Location = New System.Drawing.Point(88, 38)
        Me.nudLoopAPS1State.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoopAPS1State.Name = "nudLoopAPS1State"
        Me.nudLoopAPS1State.Size = New System.Drawing.Size(58, 21)
        Me.nudLoopAPS1State.TabIndex = 5
        Me.nudLoopAPS1State.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPS1State.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblLoopAPS3State
        '
        Me.lblLoopAPS3State.AutoSize = True
        Me.lblLoopAPS3State.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPS3State.ForeColor = System.Drawing.Color.Black
        Me.lblLoopAPS3State.Location = New System.Drawing.Point(21, 94)
        Me.lblLoopAPS3State.Name = "lblLoopAPS3State"
        Me.lblLoopAPS3State.Size = New System.Drawing.Size(64, 15)
        Me.lblLoopAPS3State.TabIndex = 8
        Me.lblLoopAPS3State.Text = "PS3 State:"
        '
        'lblLoopAPS0State
        '
        Me.lblLoopAPS0State.AutoSize = True
        Me.lblLoopAPS0State.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPS0State.ForeColor = System.Drawing.Color.Black
        Me.lblLoopAPS0State.Location = New System.Drawing.Point(21, 13)
        Me.lblLoopAPS0State.Name = "lblLoopAPS0State"
        Me.lblLoopAPS0State.Size = New System.Drawing.Size(64, 15)
        Me.lblLoopAPS0State.TabIndex = 2
        Me.lblLoopAPS0State.Text = "PS0 State:"
        '
        'nudLoopAPS2State
        '
        Me.nudLoopAPS2State.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopAPS2State.Location = New System.Drawing.Point(88, 65)
        Me.nudLoopAPS2State.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoopAPS2State.Name = "nudLoopAPS2State"
        Me.nudLoopAPS2State.Size = New System.Drawing.Size(58, 21)
        Me.nudLoopAPS2State.TabIndex = 7
        Me.nudLoopAPS2State.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPS2State.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudLoopAPS0State
        '
        Me.nudLoopAPS0State.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopAPS0State.Location = New System.Drawing.Point(88, 10)
        Me.nudLoopAPS0State.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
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
        Me.lblLoopAPS2State.Location = New System.Drawing.Point(21, 67)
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
        Me.lblLoopAPS1State.Location = New System.Drawing.Point(21, 40)
        Me.lblLoopAPS1State.Name = "lblLoopAPS1State"
        Me.lblLoopAPS1State.Size = New System.Drawing.Size(64, 15)
        Me.lblLoopAPS1State.TabIndex = 4
        Me.lblLoopAPS1State.Text = "PS1 State:"
        '
        'nudLoopANphMax
        '
        Me.nudLoopANphMax.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopANphMax.Location = New System.Drawing.Point(85, 29)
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
        Me.lblLoopAMaximum.Location = New System.Drawing.Point(18, 31)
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
        Me.cboLoopMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopMode.FormattingEnabled = True
        Me.cboLoopMode.Items.AddRange(New Object() {"8+0", "6+2", "4+4", "3+2", "4+1"})
        Me.cboLoopMode.Location = New System.Drawing.Point(136, 11)
        Me.cboLoopMode.Name = "cboLoopMode"
        Me.cboLoopMode.Size = New System.Drawing.Size(105, 23)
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
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(415, 427)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 27)
        Me.btnHelp.TabIndex = 66
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'cboOperationMode
        '
        Me.cboOperationMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOperationMode.FormattingEnabled = True
        Me.cboOperationMode.Items.AddRange(New Object() {"Intel", "LANLETRA SVI2", "PWM VID", "POL/Telcom"})
        Me.cboOperationMode.Location = New System.Drawing.Point(136, 40)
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
        'SierraPhaseAndFrequency
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(504, 466)
        Me.Controls.Add(Me.cboOperationMode)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.chkAutoPhaseDetect)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnPinoutDiagram)
        Me.Controls.Add(Me.cboLoopMode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grpLoopB)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.grpLoopA)
        Me.Controls.Add(Me.btnWrite)
        Me.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SierraPhaseAndFrequency"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "(Windows10)"
        Me.grpLoopB.ResumeLayout(False)
        Me.pnlLoopBFsw.ResumeLayout(False)
        Me.pnlLoopBFsw.PerformLayout()
        CType(Me.nudLoopBMaxDutyCycle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlLoopBPsState.ResumeLayout(False)
        Me.pnlLoopBPsState.PerformLayout()
        CType(Me.nudLoopBPS3State, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBPS2State, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBPS1State, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBPS0State, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopA.ResumeLayout(False)
        Me.grpLoopA.PerformLayout()
        CType(Me.nudLoopAMaxDutyCycle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpNumOfPhasesLoopA.ResumeLayout(False)
        Me.grpNumOfPhasesLoopA.PerformLayout()
        Me.pnlLoopAPsState.ResumeLayout(False)
        Me.pnlLoopAPsState.PerformLayout()
        CType(Me.nudLoopAPS3State, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPS1State, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPS2State, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPS0State, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopANphMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpLoopB As System.Windows.Forms.GroupBox 'Loop B
    Friend WithEvents grpLoopA As System.Windows.Forms.GroupBox 'Loop A
    Friend WithEvents grpNumOfPhasesLoopA As System.Windows.Forms.GroupBox
    Friend WithEvents nudLoopAPS3State As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAPS3State As System.Windows.Forms.Label
    Friend WithEvents nudLoopAPS2State As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAPS2State As System.Windows.Forms.Label
    Friend WithEvents nudLoopAPS1State As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAPS1State As System.Windows.Forms.Label
    Friend WithEvents nudLoopAPS0State As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAPS0State As System.Windows.Forms.Label
    Friend WithEvents nudLoopANphMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAMaximum As System.Windows.Forms.Label
    Friend WithEvents lblLoopAMaxDutyCycleUnit As System.Windows.Forms.Label
    Friend WithEvents nudLoopAMaxDutyCycle As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAMaxDutyCycle As System.Windows.Forms.Label
    Friend WithEvents lblLoopAFswUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopAFsw As System.Windows.Forms.Label
    Friend WithEvents lblLoopBMaxDutyCycleUnit As System.Windows.Forms.Label
    Friend WithEvents nudLoopBMaxDutyCycle As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBMaxDutyCycle As System.Windows.Forms.Label
    Friend WithEvents lblLoopBFswUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopBFsw As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox 'Number of phase loop B
    Friend WithEvents nudLoopBPS3State As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBPS3State As System.Windows.Forms.Label
    Friend WithEvents nudLoopBPS2State As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBPS2State As System.Windows.Forms.Label
    Friend WithEvents nudLoopBPS1State As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBPS1State As System.Windows.Forms.Label
    Friend WithEvents nudLoopBPS0State As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBPS0State As System.Windows.Forms.Label
    Friend WithEvents lblLoopBMaximum As System.Windows.Forms.Label
    Friend WithEvents chkLoopBENTracingMode As System.Windows.Forms.CheckBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents cboLoopBFsw As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoopAFsw As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoopBNphMax As System.Windows.Forms.ComboBox
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    Friend WithEvents pnlLoopBFsw As System.Windows.Forms.Panel
    Friend WithEvents pnlLoopBPsState As System.Windows.Forms.Panel
    Friend WithEvents cboLoopMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnPinoutDiagram As System.Windows.Forms.Button
    Friend WithEvents pnlLoopAPsState As System.Windows.Forms.Panel
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents chkLoopBUseDoubler As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoPhaseDetect As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopAUseDoubler As System.Windows.Forms.CheckBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents cboOperationMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label


End Class
