<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TahoeCurrentSenseEstimator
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TahoeCurrentSenseEstimator))
        Me.tbcTopLevel = New System.Windows.Forms.TabControl()
        Me.tabLoopA = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cboLoopAPwmwinTrDly = New System.Windows.Forms.ComboBox()
        Me.cboLoopAPwmwinDly = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblLoopALedit = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtLoopAInductance = New System.Windows.Forms.TextBox()
        Me.nudLoopAKslopeCorr = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudLoopAKslopeDidv = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtLoopARecKslopeDidv = New System.Windows.Forms.TextBox()
        Me.grpTurnOn = New System.Windows.Forms.GroupBox()
        Me.nudLoopAKtrackOn = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAKtrackTr = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAKtrackHiz = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAStartUpRate = New System.Windows.Forms.Label()
        Me.nudLoopAKtrackOff = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAStartUpShutdownRateIndex = New System.Windows.Forms.Label()
        Me.lblLoopATurnOnDelay = New System.Windows.Forms.Label()
        Me.lblLoopAStartupRateSelection = New System.Windows.Forms.Label()
        Me.grpLoopACommandedShutdownResponse = New System.Windows.Forms.GroupBox()
        Me.chkLoopABifVsStepLim = New System.Windows.Forms.CheckBox()
        Me.chkLoopABifVsStep = New System.Windows.Forms.CheckBox()
        Me.cboLoopAAutoZero = New System.Windows.Forms.ComboBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.cboLoopAVerrBigThr = New System.Windows.Forms.ComboBox()
        Me.lblLoopAVRReadyAssertAt = New System.Windows.Forms.Label()
        Me.nudLoopABifVsStepLim = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopABifVsStep = New System.Windows.Forms.NumericUpDown()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tabLoopB = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cboLoopBPwmwinTrDly = New System.Windows.Forms.ComboBox()
        Me.cboLoopBPwmwinDly = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.lblLoopBLedit = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtLoopBInductance = New System.Windows.Forms.TextBox()
        Me.nudLoopBKslopeCorr = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nudLoopBKslopeDidv = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtLoopBRecKslopeDidv = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.nudLoopBKtrackOn = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBKtrackTr = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBKtrackHiz = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.nudLoopBKtrackOff = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.chkLoopBBifVsStepLim = New System.Windows.Forms.CheckBox()
        Me.chkLoopBBifVsStep = New System.Windows.Forms.CheckBox()
        Me.cboLoopBAutoZero = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cboLoopBVerrBigThr = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.nudLoopBBifVsStepLim = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBBifVsStep = New System.Windows.Forms.NumericUpDown()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.tbcTopLevel.SuspendLayout()
        Me.tabLoopA.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudLoopAKslopeCorr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAKslopeDidv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTurnOn.SuspendLayout()
        CType(Me.nudLoopAKtrackOn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAKtrackTr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAKtrackHiz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAKtrackOff, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopACommandedShutdownResponse.SuspendLayout()
        CType(Me.nudLoopABifVsStepLim, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopABifVsStep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopB.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.nudLoopBKslopeCorr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBKslopeDidv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.nudLoopBKtrackOn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBKtrackTr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBKtrackHiz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBKtrackOff, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.nudLoopBBifVsStepLim, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBBifVsStep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbcTopLevel
        '
        Me.tbcTopLevel.Controls.Add(Me.tabLoopA)
        Me.tbcTopLevel.Controls.Add(Me.tabLoopB)
        Me.tbcTopLevel.Location = New System.Drawing.Point(2, 2)
        Me.tbcTopLevel.Name = "tbcTopLevel"
        Me.tbcTopLevel.SelectedIndex = 0
        Me.tbcTopLevel.Size = New System.Drawing.Size(704, 437)
        Me.tbcTopLevel.TabIndex = 1
        '
        'tabLoopA
        '
        Me.tabLoopA.BackColor = System.Drawing.Color.Azure
        Me.tabLoopA.Controls.Add(Me.GroupBox1)
        Me.tabLoopA.Controls.Add(Me.grpLoopACommandedShutdownResponse)
        Me.tabLoopA.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabLoopA.ForeColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.tabLoopA.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopA.Name = "tabLoopA"
        Me.tabLoopA.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopA.Size = New System.Drawing.Size(696, 411)
        Me.tabLoopA.TabIndex = 0
        Me.tabLoopA.Text = "Loop A"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.grpTurnOn)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(6, 15)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(684, 200)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Current Sense Estimator"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cboLoopAPwmwinTrDly)
        Me.GroupBox3.Controls.Add(Me.cboLoopAPwmwinDly)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox3.Location = New System.Drawing.Point(491, 21)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(185, 165)
        Me.GroupBox3.TabIndex = 33
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "PWM"
        '
        'cboLoopAPwmwinTrDly
        '
        Me.cboLoopAPwmwinTrDly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAPwmwinTrDly.FormattingEnabled = True
        Me.cboLoopAPwmwinTrDly.Items.AddRange(New Object() {"20 ns", "40 ns", "60 ns", "80 ns"})
        Me.cboLoopAPwmwinTrDly.Location = New System.Drawing.Point(111, 90)
        Me.cboLoopAPwmwinTrDly.Name = "cboLoopAPwmwinTrDly"
        Me.cboLoopAPwmwinTrDly.Size = New System.Drawing.Size(59, 21)
        Me.cboLoopAPwmwinTrDly.TabIndex = 1
        '
        'cboLoopAPwmwinDly
        '
        Me.cboLoopAPwmwinDly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAPwmwinDly.FormattingEnabled = True
        Me.cboLoopAPwmwinDly.Items.AddRange(New Object() {"10 ns", "20 ns", "30 ns", "40 ns", "50 ns", "60 ns", "70 ns", "80 ns"})
        Me.cboLoopAPwmwinDly.Location = New System.Drawing.Point(111, 47)
        Me.cboLoopAPwmwinDly.Name = "cboLoopAPwmwinDly"
        Me.cboLoopAPwmwinDly.Size = New System.Drawing.Size(59, 21)
        Me.cboLoopAPwmwinDly.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(11, 92)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(97, 15)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "pwmwin_tr_dly"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(26, 49)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(82, 15)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "pwmwin_dly"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblLoopALedit)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtLoopAInductance)
        Me.GroupBox2.Controls.Add(Me.nudLoopAKslopeCorr)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.nudLoopAKslopeDidv)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtLoopARecKslopeDidv)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(192, 21)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(291, 165)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Slope"
        '
        'lblLoopALedit
        '
        Me.lblLoopALedit.AutoSize = True
        Me.lblLoopALedit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopALedit.Location = New System.Drawing.Point(142, 90)
        Me.lblLoopALedit.Name = "lblLoopALedit"
        Me.lblLoopALedit.Size = New System.Drawing.Size(30, 15)
        Me.lblLoopALedit.TabIndex = 34
        Me.lblLoopALedit.Text = "Edit"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(257, 89)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 15)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "nH"
        '
        'txtLoopAInductance
        '
        Me.txtLoopAInductance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAInductance.Location = New System.Drawing.Point(191, 86)
        Me.txtLoopAInductance.Name = "txtLoopAInductance"
        Me.txtLoopAInductance.ReadOnly = True
        Me.txtLoopAInductance.Size = New System.Drawing.Size(64, 20)
        Me.txtLoopAInductance.TabIndex = 27
        Me.txtLoopAInductance.TabStop = False
        Me.txtLoopAInductance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopAKslopeCorr
        '
        Me.nudLoopAKslopeCorr.DecimalPlaces = 3
        Me.nudLoopAKslopeCorr.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopAKslopeCorr.Location = New System.Drawing.Point(191, 114)
        Me.nudLoopAKslopeCorr.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopAKslopeCorr.Name = "nudLoopAKslopeCorr"
        Me.nudLoopAKslopeCorr.Size = New System.Drawing.Size(64, 20)
        Me.nudLoopAKslopeCorr.TabIndex = 1
        Me.nudLoopAKslopeCorr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAKslopeCorr.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(113, 117)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 15)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "kslope_corr"
        '
        'nudLoopAKslopeDidv
        '
        Me.nudLoopAKslopeDidv.Location = New System.Drawing.Point(191, 30)
        Me.nudLoopAKslopeDidv.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAKslopeDidv.Name = "nudLoopAKslopeDidv"
        Me.nudLoopAKslopeDidv.Size = New System.Drawing.Size(64, 20)
        Me.nudLoopAKslopeDidv.TabIndex = 0
        Me.nudLoopAKslopeDidv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(17, 61)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(172, 15)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Recommended Kslope_didv"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(111, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 15)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "kslope_didv"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(175, 89)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 15)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "L"
        '
        'txtLoopARecKslopeDidv
        '
        Me.txtLoopARecKslopeDidv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopARecKslopeDidv.Location = New System.Drawing.Point(191, 58)
        Me.txtLoopARecKslopeDidv.Name = "txtLoopARecKslopeDidv"
        Me.txtLoopARecKslopeDidv.ReadOnly = True
        Me.txtLoopARecKslopeDidv.Size = New System.Drawing.Size(64, 20)
        Me.txtLoopARecKslopeDidv.TabIndex = 26
        Me.txtLoopARecKslopeDidv.TabStop = False
        Me.txtLoopARecKslopeDidv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grpTurnOn
        '
        Me.grpTurnOn.Controls.Add(Me.nudLoopAKtrackOn)
        Me.grpTurnOn.Controls.Add(Me.nudLoopAKtrackTr)
        Me.grpTurnOn.Controls.Add(Me.nudLoopAKtrackHiz)
        Me.grpTurnOn.Controls.Add(Me.lblLoopAStartUpRate)
        Me.grpTurnOn.Controls.Add(Me.nudLoopAKtrackOff)
        Me.grpTurnOn.Controls.Add(Me.lblLoopAStartUpShutdownRateIndex)
        Me.grpTurnOn.Controls.Add(Me.lblLoopATurnOnDelay)
        Me.grpTurnOn.Controls.Add(Me.lblLoopAStartupRateSelection)
        Me.grpTurnOn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTurnOn.ForeColor = System.Drawing.Color.Blue
        Me.grpTurnOn.Location = New System.Drawing.Point(9, 21)
        Me.grpTurnOn.Name = "grpTurnOn"
        Me.grpTurnOn.Size = New System.Drawing.Size(173, 165)
        Me.grpTurnOn.TabIndex = 16
        Me.grpTurnOn.TabStop = False
        Me.grpTurnOn.Text = "Tracking"
        '
        'nudLoopAKtrackOn
        '
        Me.nudLoopAKtrackOn.DecimalPlaces = 3
        Me.nudLoopAKtrackOn.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopAKtrackOn.Location = New System.Drawing.Point(81, 94)
        Me.nudLoopAKtrackOn.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopAKtrackOn.Name = "nudLoopAKtrackOn"
        Me.nudLoopAKtrackOn.Size = New System.Drawing.Size(64, 20)
        Me.nudLoopAKtrackOn.TabIndex = 2
        Me.nudLoopAKtrackOn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAKtrackOn.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        '
        'nudLoopAKtrackTr
        '
        Me.nudLoopAKtrackTr.DecimalPlaces = 3
        Me.nudLoopAKtrackTr.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopAKtrackTr.Location = New System.Drawing.Point(81, 62)
        Me.nudLoopAKtrackTr.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopAKtrackTr.Name = "nudLoopAKtrackTr"
        Me.nudLoopAKtrackTr.Size = New System.Drawing.Size(64, 20)
        Me.nudLoopAKtrackTr.TabIndex = 1
        Me.nudLoopAKtrackTr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAKtrackTr.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        '
        'nudLoopAKtrackHiz
        '
        Me.nudLoopAKtrackHiz.DecimalPlaces = 3
        Me.nudLoopAKtrackHiz.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopAKtrackHiz.Location = New System.Drawing.Point(81, 126)
        Me.nudLoopAKtrackHiz.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopAKtrackHiz.Name = "nudLoopAKtrackHiz"
        Me.nudLoopAKtrackHiz.Size = New System.Drawing.Size(64, 20)
        Me.nudLoopAKtrackHiz.TabIndex = 3
        Me.nudLoopAKtrackHiz.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAKtrackHiz.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        '
        'lblLoopAStartUpRate
        '
        Me.lblLoopAStartUpRate.AutoSize = True
        Me.lblLoopAStartUpRate.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAStartUpRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAStartUpRate.Location = New System.Drawing.Point(8, 130)
        Me.lblLoopAStartUpRate.Name = "lblLoopAStartUpRate"
        Me.lblLoopAStartUpRate.Size = New System.Drawing.Size(71, 15)
        Me.lblLoopAStartUpRate.TabIndex = 19
        Me.lblLoopAStartUpRate.Text = "ktrack_hi-z"
        '
        'nudLoopAKtrackOff
        '
        Me.nudLoopAKtrackOff.DecimalPlaces = 3
        Me.nudLoopAKtrackOff.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopAKtrackOff.Location = New System.Drawing.Point(81, 30)
        Me.nudLoopAKtrackOff.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopAKtrackOff.Name = "nudLoopAKtrackOff"
        Me.nudLoopAKtrackOff.Size = New System.Drawing.Size(64, 20)
        Me.nudLoopAKtrackOff.TabIndex = 0
        Me.nudLoopAKtrackOff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAKtrackOff.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        '
        'lblLoopAStartUpShutdownRateIndex
        '
        Me.lblLoopAStartUpShutdownRateIndex.AutoSize = True
        Me.lblLoopAStartUpShutdownRateIndex.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAStartUpShutdownRateIndex.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAStartUpShutdownRateIndex.Location = New System.Drawing.Point(20, 66)
        Me.lblLoopAStartUpShutdownRateIndex.Name = "lblLoopAStartUpShutdownRateIndex"
        Me.lblLoopAStartUpShutdownRateIndex.Size = New System.Drawing.Size(59, 15)
        Me.lblLoopAStartUpShutdownRateIndex.TabIndex = 12
        Me.lblLoopAStartUpShutdownRateIndex.Text = "ktrack_tr"
        '
        'lblLoopATurnOnDelay
        '
        Me.lblLoopATurnOnDelay.AutoSize = True
        Me.lblLoopATurnOnDelay.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopATurnOnDelay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopATurnOnDelay.Location = New System.Drawing.Point(13, 34)
        Me.lblLoopATurnOnDelay.Name = "lblLoopATurnOnDelay"
        Me.lblLoopATurnOnDelay.Size = New System.Drawing.Size(66, 15)
        Me.lblLoopATurnOnDelay.TabIndex = 9
        Me.lblLoopATurnOnDelay.Text = "ktrack_off"
        '
        'lblLoopAStartupRateSelection
        '
        Me.lblLoopAStartupRateSelection.AutoSize = True
        Me.lblLoopAStartupRateSelection.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAStartupRateSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAStartupRateSelection.Location = New System.Drawing.Point(14, 98)
        Me.lblLoopAStartupRateSelection.Name = "lblLoopAStartupRateSelection"
        Me.lblLoopAStartupRateSelection.Size = New System.Drawing.Size(65, 15)
        Me.lblLoopAStartupRateSelection.TabIndex = 2
        Me.lblLoopAStartupRateSelection.Text = "ktrack_on"
        '
        'grpLoopACommandedShutdownResponse
        '
        Me.grpLoopACommandedShutdownResponse.Controls.Add(Me.chkLoopABifVsStepLim)
        Me.grpLoopACommandedShutdownResponse.Controls.Add(Me.chkLoopABifVsStep)
        Me.grpLoopACommandedShutdownResponse.Controls.Add(Me.cboLoopAAutoZero)
        Me.grpLoopACommandedShutdownResponse.Controls.Add(Me.Label101)
        Me.grpLoopACommandedShutdownResponse.Controls.Add(Me.cboLoopAVerrBigThr)
        Me.grpLoopACommandedShutdownResponse.Controls.Add(Me.lblLoopAVRReadyAssertAt)
        Me.grpLoopACommandedShutdownResponse.Controls.Add(Me.nudLoopABifVsStepLim)
        Me.grpLoopACommandedShutdownResponse.Controls.Add(Me.nudLoopABifVsStep)
        Me.grpLoopACommandedShutdownResponse.Controls.Add(Me.Label102)
        Me.grpLoopACommandedShutdownResponse.Controls.Add(Me.Label9)
        Me.grpLoopACommandedShutdownResponse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpLoopACommandedShutdownResponse.ForeColor = System.Drawing.Color.Blue
        Me.grpLoopACommandedShutdownResponse.Location = New System.Drawing.Point(85, 231)
        Me.grpLoopACommandedShutdownResponse.Name = "grpLoopACommandedShutdownResponse"
        Me.grpLoopACommandedShutdownResponse.Size = New System.Drawing.Size(526, 166)
        Me.grpLoopACommandedShutdownResponse.TabIndex = 28
        Me.grpLoopACommandedShutdownResponse.TabStop = False
        Me.grpLoopACommandedShutdownResponse.Text = "Vout ADC"
        '
        'chkLoopABifVsStepLim
        '
        Me.chkLoopABifVsStepLim.AutoSize = True
        Me.chkLoopABifVsStepLim.ForeColor = System.Drawing.Color.Black
        Me.chkLoopABifVsStepLim.Location = New System.Drawing.Point(37, 104)
        Me.chkLoopABifVsStepLim.Name = "chkLoopABifVsStepLim"
        Me.chkLoopABifVsStepLim.Size = New System.Drawing.Size(139, 17)
        Me.chkLoopABifVsStepLim.TabIndex = 2
        Me.chkLoopABifVsStepLim.Text = "bif_vs_step_lim enabled"
        Me.chkLoopABifVsStepLim.UseVisualStyleBackColor = True
        '
        'chkLoopABifVsStep
        '
        Me.chkLoopABifVsStep.AutoSize = True
        Me.chkLoopABifVsStep.ForeColor = System.Drawing.Color.Black
        Me.chkLoopABifVsStep.Location = New System.Drawing.Point(37, 31)
        Me.chkLoopABifVsStep.Name = "chkLoopABifVsStep"
        Me.chkLoopABifVsStep.Size = New System.Drawing.Size(121, 17)
        Me.chkLoopABifVsStep.TabIndex = 0
        Me.chkLoopABifVsStep.Text = "bif_vs_step enabled"
        Me.chkLoopABifVsStep.UseVisualStyleBackColor = True
        '
        'cboLoopAAutoZero
        '
        Me.cboLoopAAutoZero.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAutoZero.FormattingEnabled = True
        Me.cboLoopAAutoZero.Items.AddRange(New Object() {"1us/20ns/40ns", "2us/20ns/40ns", "4us/20ns/40ns", "6us/20ns/40ns", "8us/20ns/40ns", "12us/20ns/40ns", "16us/20ns/40ns", "24us/20ns/40ns", "1us/40ns/80ns", "2us/40ns/80ns", "4us/40ns/80ns", "6us/40ns/80ns", "8us/40ns/80ns", "12us/40ns/80ns", "16us/40ns/80ns", "24us/40ns/80ns"})
        Me.cboLoopAAutoZero.Location = New System.Drawing.Point(361, 102)
        Me.cboLoopAAutoZero.Name = "cboLoopAAutoZero"
        Me.cboLoopAAutoZero.Size = New System.Drawing.Size(122, 21)
        Me.cboLoopAAutoZero.TabIndex = 5
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label101.Location = New System.Drawing.Point(293, 106)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(66, 15)
        Me.Label101.TabIndex = 31
        Me.Label101.Text = "auto_zero"
        '
        'cboLoopAVerrBigThr
        '
        Me.cboLoopAVerrBigThr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVerrBigThr.FormattingEnabled = True
        Me.cboLoopAVerrBigThr.Items.AddRange(New Object() {"0mV", "20mV", "40mV", "60mV"})
        Me.cboLoopAVerrBigThr.Location = New System.Drawing.Point(361, 55)
        Me.cboLoopAVerrBigThr.Name = "cboLoopAVerrBigThr"
        Me.cboLoopAVerrBigThr.Size = New System.Drawing.Size(122, 21)
        Me.cboLoopAVerrBigThr.TabIndex = 4
        '
        'lblLoopAVRReadyAssertAt
        '
        Me.lblLoopAVRReadyAssertAt.AutoSize = True
        Me.lblLoopAVRReadyAssertAt.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAVRReadyAssertAt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAVRReadyAssertAt.Location = New System.Drawing.Point(283, 59)
        Me.lblLoopAVRReadyAssertAt.Name = "lblLoopAVRReadyAssertAt"
        Me.lblLoopAVRReadyAssertAt.Size = New System.Drawing.Size(76, 15)
        Me.lblLoopAVRReadyAssertAt.TabIndex = 29
        Me.lblLoopAVRReadyAssertAt.Text = "verr_big_thr"
        '
        'nudLoopABifVsStepLim
        '
        Me.nudLoopABifVsStepLim.DecimalPlaces = 3
        Me.nudLoopABifVsStepLim.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopABifVsStepLim.Location = New System.Drawing.Point(139, 129)
        Me.nudLoopABifVsStepLim.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopABifVsStepLim.Name = "nudLoopABifVsStepLim"
        Me.nudLoopABifVsStepLim.Size = New System.Drawing.Size(64, 20)
        Me.nudLoopABifVsStepLim.TabIndex = 3
        Me.nudLoopABifVsStepLim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopABifVsStepLim.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        '
        'nudLoopABifVsStep
        '
        Me.nudLoopABifVsStep.DecimalPlaces = 3
        Me.nudLoopABifVsStep.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopABifVsStep.Location = New System.Drawing.Point(139, 56)
        Me.nudLoopABifVsStep.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopABifVsStep.Name = "nudLoopABifVsStep"
        Me.nudLoopABifVsStep.Size = New System.Drawing.Size(64, 20)
        Me.nudLoopABifVsStep.TabIndex = 1
        Me.nudLoopABifVsStep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopABifVsStep.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label102.Location = New System.Drawing.Point(41, 133)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(96, 15)
        Me.Label102.TabIndex = 24
        Me.Label102.Text = "bif_vs_step_lim"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(64, 60)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(73, 15)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "bif_vs_step"
        '
        'tabLoopB
        '
        Me.tabLoopB.BackColor = System.Drawing.Color.Azure
        Me.tabLoopB.Controls.Add(Me.GroupBox4)
        Me.tabLoopB.Controls.Add(Me.GroupBox8)
        Me.tabLoopB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabLoopB.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopB.Name = "tabLoopB"
        Me.tabLoopB.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopB.Size = New System.Drawing.Size(696, 411)
        Me.tabLoopB.TabIndex = 1
        Me.tabLoopB.Text = "Loop B"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Controls.Add(Me.GroupBox6)
        Me.GroupBox4.Controls.Add(Me.GroupBox7)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox4.Location = New System.Drawing.Point(6, 15)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(684, 200)
        Me.GroupBox4.TabIndex = 29
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Current Sense Estimator"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cboLoopBPwmwinTrDly)
        Me.GroupBox5.Controls.Add(Me.cboLoopBPwmwinDly)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox5.Location = New System.Drawing.Point(491, 21)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(185, 165)
        Me.GroupBox5.TabIndex = 33
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "PWM"
        '
        'cboLoopBPwmwinTrDly
        '
        Me.cboLoopBPwmwinTrDly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBPwmwinTrDly.FormattingEnabled = True
        Me.cboLoopBPwmwinTrDly.Items.AddRange(New Object() {"20 ns", "40 ns", "60 ns", "80 ns"})
        Me.cboLoopBPwmwinTrDly.Location = New System.Drawing.Point(111, 90)
        Me.cboLoopBPwmwinTrDly.Name = "cboLoopBPwmwinTrDly"
        Me.cboLoopBPwmwinTrDly.Size = New System.Drawing.Size(59, 21)
        Me.cboLoopBPwmwinTrDly.TabIndex = 1
        '
        'cboLoopBPwmwinDly
        '
        Me.cboLoopBPwmwinDly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBPwmwinDly.FormattingEnabled = True
        Me.cboLoopBPwmwinDly.Items.AddRange(New Object() {"10 ns", "20 ns", "30 ns", "40 ns", "50 ns", "60 ns", "70 ns", "80 ns"})
        Me.cboLoopBPwmwinDly.Location = New System.Drawing.Point(111, 47)
        Me.cboLoopBPwmwinDly.Name = "cboLoopBPwmwinDly"
        Me.cboLoopBPwmwinDly.Size = New System.Drawing.Size(59, 21)
        Me.cboLoopBPwmwinDly.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(11, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 15)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "pwmwin_tr_dly"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(26, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 15)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "pwmwin_dly"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.lblLoopBLedit)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.txtLoopBInductance)
        Me.GroupBox6.Controls.Add(Me.nudLoopBKslopeCorr)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.nudLoopBKslopeDidv)
        Me.GroupBox6.Controls.Add(Me.Label13)
        Me.GroupBox6.Controls.Add(Me.Label14)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Controls.Add(Me.txtLoopBRecKslopeDidv)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox6.Location = New System.Drawing.Point(192, 21)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(291, 165)
        Me.GroupBox6.TabIndex = 17
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Slope"
        '
        'lblLoopBLedit
        '
        Me.lblLoopBLedit.AutoSize = True
        Me.lblLoopBLedit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBLedit.Location = New System.Drawing.Point(142, 90)
        Me.lblLoopBLedit.Name = "lblLoopBLedit"
        Me.lblLoopBLedit.Size = New System.Drawing.Size(30, 15)
        Me.lblLoopBLedit.TabIndex = 35
        Me.lblLoopBLedit.Text = "Edit"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(257, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 15)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "nH"
        '
        'txtLoopBInductance
        '
        Me.txtLoopBInductance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBInductance.Location = New System.Drawing.Point(191, 86)
        Me.txtLoopBInductance.Name = "txtLoopBInductance"
        Me.txtLoopBInductance.ReadOnly = True
        Me.txtLoopBInductance.Size = New System.Drawing.Size(64, 20)
        Me.txtLoopBInductance.TabIndex = 27
        Me.txtLoopBInductance.TabStop = False
        Me.txtLoopBInductance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBKslopeCorr
        '
        Me.nudLoopBKslopeCorr.DecimalPlaces = 3
        Me.nudLoopBKslopeCorr.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBKslopeCorr.Location = New System.Drawing.Point(191, 114)
        Me.nudLoopBKslopeCorr.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopBKslopeCorr.Name = "nudLoopBKslopeCorr"
        Me.nudLoopBKslopeCorr.Size = New System.Drawing.Size(64, 20)
        Me.nudLoopBKslopeCorr.TabIndex = 1
        Me.nudLoopBKslopeCorr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBKslopeCorr.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(113, 117)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 15)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "kslope_corr"
        '
        'nudLoopBKslopeDidv
        '
        Me.nudLoopBKslopeDidv.Location = New System.Drawing.Point(191, 30)
        Me.nudLoopBKslopeDidv.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBKslopeDidv.Name = "nudLoopBKslopeDidv"
        Me.nudLoopBKslopeDidv.Size = New System.Drawing.Size(64, 20)
        Me.nudLoopBKslopeDidv.TabIndex = 0
        Me.nudLoopBKslopeDidv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(17, 61)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(172, 15)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Recommended Kslope_didv"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(111, 34)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(78, 15)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "kslope_didv"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(175, 89)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(13, 15)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "L"
        '
        'txtLoopBRecKslopeDidv
        '
        Me.txtLoopBRecKslopeDidv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBRecKslopeDidv.Location = New System.Drawing.Point(191, 58)
        Me.txtLoopBRecKslopeDidv.Name = "txtLoopBRecKslopeDidv"
        Me.txtLoopBRecKslopeDidv.ReadOnly = True
        Me.txtLoopBRecKslopeDidv.Size = New System.Drawing.Size(64, 20)
        Me.txtLoopBRecKslopeDidv.TabIndex = 26
        Me.txtLoopBRecKslopeDidv.TabStop = False
        Me.txtLoopBRecKslopeDidv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.nudLoopBKtrackOn)
        Me.GroupBox7.Controls.Add(Me.nudLoopBKtrackTr)
        Me.GroupBox7.Controls.Add(Me.nudLoopBKtrackHiz)
        Me.GroupBox7.Controls.Add(Me.Label16)
        Me.GroupBox7.Controls.Add(Me.nudLoopBKtrackOff)
        Me.GroupBox7.Controls.Add(Me.Label17)
        Me.GroupBox7.Controls.Add(Me.Label18)
        Me.GroupBox7.Controls.Add(Me.Label19)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox7.Location = New System.Drawing.Point(9, 21)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(173, 165)
        Me.GroupBox7.TabIndex = 16
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Tracking"
        '
        'nudLoopBKtrackOn
        '
        Me.nudLoopBKtrackOn.DecimalPlaces = 3
        Me.nudLoopBKtrackOn.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBKtrackOn.Location = New System.Drawing.Point(81, 94)
        Me.nudLoopBKtrackOn.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopBKtrackOn.Name = "nudLoopBKtrackOn"
        Me.nudLoopBKtrackOn.Size = New System.Drawing.Size(64, 20)
        Me.nudLoopBKtrackOn.TabIndex = 2
        Me.nudLoopBKtrackOn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBKtrackOn.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        '
        'nudLoopBKtrackTr
        '
        Me.nudLoopBKtrackTr.DecimalPlaces = 3
        Me.nudLoopBKtrackTr.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBKtrackTr.Location = New System.Drawing.Point(81, 62)
        Me.nudLoopBKtrackTr.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopBKtrackTr.Name = "nudLoopBKtrackTr"
        Me.nudLoopBKtrackTr.Size = New System.Drawing.Size(64, 20)
        Me.nudLoopBKtrackTr.TabIndex = 1
        Me.nudLoopBKtrackTr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBKtrackTr.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        '
        'nudLoopBKtrackHiz
        '
        Me.nudLoopBKtrackHiz.DecimalPlaces = 3
        Me.nudLoopBKtrackHiz.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBKtrackHiz.Location = New System.Drawing.Point(81, 126)
        Me.nudLoopBKtrackHiz.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopBKtrackHiz.Name = "nudLoopBKtrackHiz"
        Me.nudLoopBKtrackHiz.Size = New System.Drawing.Size(64, 20)
        Me.nudLoopBKtrackHiz.TabIndex = 3
        Me.nudLoopBKtrackHiz.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBKtrackHiz.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(8, 130)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(71, 15)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = "ktrack_hi-z"
        '
        'nudLoopBKtrackOff
        '
        Me.nudLoopBKtrackOff.DecimalPlaces = 3
        Me.nudLoopBKtrackOff.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBKtrackOff.Location = New System.Drawing.Point(81, 30)
        Me.nudLoopBKtrackOff.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopBKtrackOff.Name = "nudLoopBKtrackOff"
        Me.nudLoopBKtrackOff.Size = New System.Drawing.Size(64, 20)
        Me.nudLoopBKtrackOff.TabIndex = 0
        Me.nudLoopBKtrackOff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBKtrackOff.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(20, 66)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(59, 15)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "ktrack_tr"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(13, 34)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(66, 15)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "ktrack_off"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(14, 98)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(65, 15)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "ktrack_on"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.chkLoopBBifVsStepLim)
        Me.GroupBox8.Controls.Add(Me.chkLoopBBifVsStep)
        Me.GroupBox8.Controls.Add(Me.cboLoopBAutoZero)
        Me.GroupBox8.Controls.Add(Me.Label20)
        Me.GroupBox8.Controls.Add(Me.cboLoopBVerrBigThr)
        Me.GroupBox8.Controls.Add(Me.Label21)
        Me.GroupBox8.Controls.Add(Me.nudLoopBBifVsStepLim)
        Me.GroupBox8.Controls.Add(Me.nudLoopBBifVsStep)
        Me.GroupBox8.Controls.Add(Me.Label22)
        Me.GroupBox8.Controls.Add(Me.Label23)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox8.Location = New System.Drawing.Point(85, 231)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(526, 166)
        Me.GroupBox8.TabIndex = 30
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Vout ADC"
        '
        'chkLoopBBifVsStepLim
        '
        Me.chkLoopBBifVsStepLim.AutoSize = True
        Me.chkLoopBBifVsStepLim.ForeColor = System.Drawing.Color.Black
        Me.chkLoopBBifVsStepLim.Location = New System.Drawing.Point(37, 104)
        Me.chkLoopBBifVsStepLim.Name = "chkLoopBBifVsStepLim"
        Me.chkLoopBBifVsStepLim.Size = New System.Drawing.Size(139, 17)
        Me.chkLoopBBifVsStepLim.TabIndex = 2
        Me.chkLoopBBifVsStepLim.Text = "bif_vs_step_lim enabled"
        Me.chkLoopBBifVsStepLim.UseVisualStyleBackColor = True
        '
        'chkLoopBBifVsStep
        '
        Me.chkLoopBBifVsStep.AutoSize = True
        Me.chkLoopBBifVsStep.ForeColor = System.Drawing.Color.Black
        Me.chkLoopBBifVsStep.Location = New System.Drawing.Point(37, 31)
        Me.chkLoopBBifVsStep.Name = "chkLoopBBifVsStep"
        Me.chkLoopBBifVsStep.Size = New System.Drawing.Size(121, 17)
        Me.chkLoopBBifVsStep.TabIndex = 0
        Me.chkLoopBBifVsStep.Text = "bif_vs_step enabled"
        Me.chkLoopBBifVsStep.UseVisualStyleBackColor = True
        '
        'cboLoopBAutoZero
        '
        Me.cboLoopBAutoZero.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAutoZero.FormattingEnabled = True
        Me.cboLoopBAutoZero.Items.AddRange(New Object() {"1us/20ns/40ns", "2us/20ns/40ns", "4us/20ns/40ns", "6us/20ns/40ns", "8us/20ns/40ns", "12us/20ns/40ns", "16us/20ns/40ns", "24us/20ns/40ns", "1us/40ns/80ns", "2us/40ns/80ns", "4us/40ns/80ns", "6us/40ns/80ns", "8us/40ns/80ns", "12us/40ns/80ns", "16us/40ns/80ns", "24us/40ns/80ns"})
        Me.cboLoopBAutoZero.Location = New System.Drawing.Point(361, 102)
        Me.cboLoopBAutoZero.Name = "cboLoopBAutoZero"
        Me.cboLoopBAutoZero.Size = New System.Drawing.Size(122, 21)
        Me.cboLoopBAutoZero.TabIndex = 5
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(293, 106)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(66, 15)
        Me.Label20.TabIndex = 31
        Me.Label20.Text = "auto_zero"
        '
        'cboLoopBVerrBigThr
        '
        Me.cboLoopBVerrBigThr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVerrBigThr.FormattingEnabled = True
        Me.cboLoopBVerrBigThr.Items.AddRange(New Object() {"0mV", "20mV", "40mV", "60mV"})
        Me.cboLoopBVerrBigThr.Location = New System.Drawing.Point(361, 55)
        Me.cboLoopBVerrBigThr.Name = "cboLoopBVerrBigThr"
        Me.cboLoopBVerrBigThr.Size = New System.Drawing.Size(122, 21)
        Me.cboLoopBVerrBigThr.TabIndex = 4
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(283, 59)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(76, 15)
        Me.Label21.TabIndex = 29
        Me.Label21.Text = "verr_big_thr"
        '
        'nudLoopBBifVsStepLim
        '
        Me.nudLoopBBifVsStepLim.DecimalPlaces = 3
        Me.nudLoopBBifVsStepLim.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBBifVsStepLim.Location = New System.Drawing.Point(139, 129)
        Me.nudLoopBBifVsStepLim.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopBBifVsStepLim.Name = "nudLoopBBifVsStepLim"
        Me.nudLoopBBifVsStepLim.Size = New System.Drawing.Size(64, 20)
        Me.nudLoopBBifVsStepLim.TabIndex = 3
        Me.nudLoopBBifVsStepLim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBBifVsStepLim.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        '
        'nudLoopBBifVsStep
        '
        Me.nudLoopBBifVsStep.DecimalPlaces = 3
        Me.nudLoopBBifVsStep.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBBifVsStep.Location = New System.Drawing.Point(139, 56)
        Me.nudLoopBBifVsStep.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopBBifVsStep.Name = "nudLoopBBifVsStep"
        Me.nudLoopBBifVsStep.Size = New System.Drawing.Size(64, 20)
        Me.nudLoopBBifVsStep.TabIndex = 1
        Me.nudLoopBBifVsStep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBBifVsStep.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(41, 133)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(96, 15)
        Me.Label22.TabIndex = 24
        Me.Label22.Text = "bif_vs_step_lim"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(64, 60)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(73, 15)
        Me.Label23.TabIndex = 22
        Me.Label23.Text = "bif_vs_step"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(435, 464)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(46, 464)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 4
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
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
        'WarningProvider
        '
        Me.WarningProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.WarningProvider.ContainerControl = Me
        Me.WarningProvider.Icon = CType(resources.GetObject("WarningProvider.Icon"), System.Drawing.Icon)
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(204, 464)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 61
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(564, 464)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 27)
        Me.btnHelp.TabIndex = 66
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        Me.btnHelp.Visible = False
        '
        'TahoeCurrentSenseEstimator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(707, 503)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "TahoeCurrentSenseEstimator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tahoe_Current_Sense_Estimator"
        Me.tbcTopLevel.ResumeLayout(False)
        Me.tabLoopA.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudLoopAKslopeCorr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAKslopeDidv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTurnOn.ResumeLayout(False)
        Me.grpTurnOn.PerformLayout()
        CType(Me.nudLoopAKtrackOn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAKtrackTr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAKtrackHiz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAKtrackOff, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopACommandedShutdownResponse.ResumeLayout(False)
        Me.grpLoopACommandedShutdownResponse.PerformLayout()
        CType(Me.nudLoopABifVsStepLim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopABifVsStep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopB.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.nudLoopBKslopeCorr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBKslopeDidv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.nudLoopBKtrackOn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBKtrackTr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBKtrackHiz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBKtrackOff, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.nudLoopBBifVsStepLim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBBifVsStep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbcTopLevel As System.Windows.Forms.TabControl
    Friend WithEvents tabLoopA As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtLoopAInductance As System.Windows.Forms.TextBox
    Friend WithEvents nudLoopAKslopeCorr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAKslopeDidv As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtLoopARecKslopeDidv As System.Windows.Forms.TextBox
    Friend WithEvents grpTurnOn As System.Windows.Forms.GroupBox
    Friend WithEvents nudLoopAKtrackOn As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopAKtrackTr As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopAKtrackHiz As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAStartUpRate As System.Windows.Forms.Label
    Friend WithEvents nudLoopAKtrackOff As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAStartUpShutdownRateIndex As System.Windows.Forms.Label
    Friend WithEvents lblLoopATurnOnDelay As System.Windows.Forms.Label
    Friend WithEvents lblLoopAStartupRateSelection As System.Windows.Forms.Label
    Friend WithEvents grpLoopACommandedShutdownResponse As System.Windows.Forms.GroupBox
    Friend WithEvents tabLoopB As System.Windows.Forms.TabPage
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents nudLoopABifVsStepLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopABifVsStep As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboLoopAAutoZero As System.Windows.Forms.ComboBox
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents cboLoopAVerrBigThr As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopAVRReadyAssertAt As System.Windows.Forms.Label
    Friend WithEvents chkLoopABifVsStep As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopABifVsStepLim As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBInductance As System.Windows.Forms.TextBox
    Friend WithEvents nudLoopBKslopeCorr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBKslopeDidv As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBRecKslopeDidv As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents nudLoopBKtrackOn As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBKtrackTr As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBKtrackHiz As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBKtrackOff As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents chkLoopBBifVsStepLim As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopBBifVsStep As System.Windows.Forms.CheckBox
    Friend WithEvents cboLoopBAutoZero As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cboLoopBVerrBigThr As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBBifVsStepLim As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBBifVsStep As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents lblLoopALedit As System.Windows.Forms.Label
    Friend WithEvents lblLoopBLedit As System.Windows.Forms.Label
    Friend WithEvents cboLoopAPwmwinTrDly As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoopAPwmwinDly As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoopBPwmwinTrDly As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoopBPwmwinDly As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
End Class
