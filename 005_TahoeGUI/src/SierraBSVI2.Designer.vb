<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SierraBSVI2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SierraBSVI2))
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.cboHeaderSetting = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.grpLoopA = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.nudLoopASlewRate = New System.Windows.Forms.NumericUpDown()
        Me.cboLoopAVboot = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboLoopAVbootSelection = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nudLoopAIccMax = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudLoopADefaultOffset = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudLoopAVotfcDelay = New System.Windows.Forms.NumericUpDown()
        Me.grpLoopB = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.nudLoopBSlewRate = New System.Windows.Forms.NumericUpDown()
        Me.cboLoopBVboot = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cboLoopBVbootSelection = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nudLoopBIccMax = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudLoopBDefaultOffset = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudLoopBVotfcDelay = New System.Windows.Forms.NumericUpDown()
        Me.chkEnableLanletraOCP = New System.Windows.Forms.CheckBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.cboVoutMarginDown = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnHelp = New System.Windows.Forms.Button()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopA.SuspendLayout()
        CType(Me.nudLoopASlewRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIccMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopADefaultOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAVotfcDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopB.SuspendLayout()
        CType(Me.nudLoopBSlewRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBIccMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBDefaultOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBVotfcDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider1.ContainerControl = Me
        Me.ErrorProvider1.Icon = CType(resources.GetObject("ErrorProvider1.Icon"), System.Drawing.Icon)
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
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(308, 306)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 52
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(10, 306)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 51
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'cboHeaderSetting
        '
        Me.cboHeaderSetting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHeaderSetting.FormattingEnabled = True
        Me.cboHeaderSetting.Items.AddRange(New Object() {"Loop A: VDD1, Loop B: VDD2", "Loop A: VDD2, Loop B: VDD1"})
        Me.cboHeaderSetting.Location = New System.Drawing.Point(177, 45)
        Me.cboHeaderSetting.Name = "cboHeaderSetting"
        Me.cboHeaderSetting.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboHeaderSetting.Size = New System.Drawing.Size(220, 21)
        Me.cboHeaderSetting.TabIndex = 1
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(86, 48)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(88, 14)
        Me.Label31.TabIndex = 45
        Me.Label31.Text = "Header Setting"
        '
        'grpLoopA
        '
        Me.grpLoopA.Controls.Add(Me.Label18)
        Me.grpLoopA.Controls.Add(Me.Label19)
        Me.grpLoopA.Controls.Add(Me.nudLoopASlewRate)
        Me.grpLoopA.Controls.Add(Me.cboLoopAVboot)
        Me.grpLoopA.Controls.Add(Me.Label14)
        Me.grpLoopA.Controls.Add(Me.cboLoopAVbootSelection)
        Me.grpLoopA.Controls.Add(Me.Label13)
        Me.grpLoopA.Controls.Add(Me.Label11)
        Me.grpLoopA.Controls.Add(Me.Label12)
        Me.grpLoopA.Controls.Add(Me.nudLoopAIccMax)
        Me.grpLoopA.Controls.Add(Me.Label8)
        Me.grpLoopA.Controls.Add(Me.Label1)
        Me.grpLoopA.Controls.Add(Me.Label3)
        Me.grpLoopA.Controls.Add(Me.nudLoopADefaultOffset)
        Me.grpLoopA.Controls.Add(Me.Label2)
        Me.grpLoopA.Controls.Add(Me.nudLoopAVotfcDelay)
        Me.grpLoopA.ForeColor = System.Drawing.Color.Blue
        Me.grpLoopA.Location = New System.Drawing.Point(12, 103)
        Me.grpLoopA.Name = "grpLoopA"
        Me.grpLoopA.Size = New System.Drawing.Size(264, 177)
        Me.grpLoopA.TabIndex = 3
        Me.grpLoopA.TabStop = False
        Me.grpLoopA.Text = "Loop A"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(210, 49)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(42, 14)
        Me.Label18.TabIndex = 76
        Me.Label18.Text = "mV/us"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(79, 50)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(60, 14)
        Me.Label19.TabIndex = 75
        Me.Label19.Text = "Slew Rate"
        '
        'nudLoopASlewRate
        '
        Me.nudLoopASlewRate.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopASlewRate.Location = New System.Drawing.Point(141, 47)
        Me.nudLoopASlewRate.Maximum = New Decimal(New Integer() {55, 0, 0, 0})
        Me.nudLoopASlewRate.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopASlewRate.Name = "nudLoopASlewRate"
        Me.nudLoopASlewRate.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopASlewRate.TabIndex = 74
        Me.nudLoopASlewRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopASlewRate.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cboLoopAVboot
        '
        Me.cboLoopAVboot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVboot.FormattingEnabled = True
        Me.cboLoopAVboot.Location = New System.Drawing.Point(114, 150)
        Me.cboLoopAVboot.Name = "cboLoopAVboot"
        Me.cboLoopAVboot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAVboot.Size = New System.Drawing.Size(111, 21)
        Me.cboLoopAVboot.TabIndex = 69
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(73, 153)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(39, 14)
        Me.Label14.TabIndex = 70
        Me.Label14.Text = "Vboot"
        '
        'cboLoopAVbootSelection
        '
        Me.cboLoopAVbootSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVbootSelection.FormattingEnabled = True
        Me.cboLoopAVbootSelection.Items.AddRange(New Object() {"SVI2 pin", "Config Register"})
        Me.cboLoopAVbootSelection.Location = New System.Drawing.Point(114, 123)
        Me.cboLoopAVbootSelection.Name = "cboLoopAVbootSelection"
        Me.cboLoopAVbootSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAVbootSelection.Size = New System.Drawing.Size(111, 21)
        Me.cboLoopAVbootSelection.TabIndex = 67
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(18, 126)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(94, 14)
        Me.Label13.TabIndex = 68
        Me.Label13.Text = "Vboot Selection"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(211, 99)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(14, 14)
        Me.Label11.TabIndex = 63
        Me.Label11.Text = "A"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(90, 100)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(49, 14)
        Me.Label12.TabIndex = 62
        Me.Label12.Text = "Icc Max"
        '
        'nudLoopAIccMax
        '
        Me.nudLoopAIccMax.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAIccMax.Location = New System.Drawing.Point(141, 98)
        Me.nudLoopAIccMax.Maximum = New Decimal(New Integer() {1020, 0, 0, 0})
        Me.nudLoopAIccMax.Name = "nudLoopAIccMax"
        Me.nudLoopAIccMax.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAIccMax.TabIndex = 61
        Me.nudLoopAIccMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(210, 75)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 14)
        Me.Label8.TabIndex = 58
        Me.Label8.Text = "mV"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(207, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 14)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "ns"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(28, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 14)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "Default SVI2 Offset"
        '
        'nudLoopADefaultOffset
        '
        Me.nudLoopADefaultOffset.DecimalPlaces = 2
        Me.nudLoopADefaultOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopADefaultOffset.Location = New System.Drawing.Point(141, 73)
        Me.nudLoopADefaultOffset.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopADefaultOffset.Name = "nudLoopADefaultOffset"
        Me.nudLoopADefaultOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopADefaultOffset.TabIndex = 1
        Me.nudLoopADefaultOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(61, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 14)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "VOTFC Delay"
        '
        'nudLoopAVotfcDelay
        '
        Me.nudLoopAVotfcDelay.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAVotfcDelay.Location = New System.Drawing.Point(141, 19)
        Me.nudLoopAVotfcDelay.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAVotfcDelay.Name = "nudLoopAVotfcDelay"
        Me.nudLoopAVotfcDelay.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAVotfcDelay.TabIndex = 0
        Me.nudLoopAVotfcDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grpLoopB
        '
        Me.grpLoopB.Controls.Add(Me.Label20)
        Me.grpLoopB.Controls.Add(Me.Label21)
        Me.grpLoopB.Controls.Add(Me.nudLoopBSlewRate)
        Me.grpLoopB.Controls.Add(Me.cboLoopBVboot)
        Me.grpLoopB.Controls.Add(Me.Label15)
        Me.grpLoopB.Controls.Add(Me.cboLoopBVbootSelection)
        Me.grpLoopB.Controls.Add(Me.Label16)
        Me.grpLoopB.Controls.Add(Me.Label9)
        Me.grpLoopB.Controls.Add(Me.Label10)
        Me.grpLoopB.Controls.Add(Me.nudLoopBIccMax)
        Me.grpLoopB.Controls.Add(Me.Label7)
        Me.grpLoopB.Controls.Add(Me.Label6)
        Me.grpLoopB.Controls.Add(Me.Label4)
        Me.grpLoopB.Controls.Add(Me.nudLoopBDefaultOffset)
        Me.grpLoopB.Controls.Add(Me.Label5)
        Me.grpLoopB.Controls.Add(Me.nudLoopBVotfcDelay)
        Me.grpLoopB.ForeColor = System.Drawing.Color.Blue
        Me.grpLoopB.Location = New System.Drawing.Point(285, 103)
        Me.grpLoopB.Name = "grpLoopB"
        Me.grpLoopB.Size = New System.Drawing.Size(256, 177)
        Me.grpLoopB.TabIndex = 4
        Me.grpLoopB.TabStop = False
        Me.grpLoopB.Text = "Loop B"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(199, 49)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(42, 14)
        Me.Label20.TabIndex = 80
        Me.Label20.Text = "mV/us"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(68, 50)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(60, 14)
        Me.Label21.TabIndex = 79
        Me.Label21.Text = "Slew Rate"
        '
        'nudLoopBSlewRate
        '
        Me.nudLoopBSlewRate.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBSlewRate.Location = New System.Drawing.Point(130, 47)
        Me.nudLoopBSlewRate.Maximum = New Decimal(New Integer() {55, 0, 0, 0})
        Me.nudLoopBSlewRate.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBSlewRate.Name = "nudLoopBSlewRate"
        Me.nudLoopBSlewRate.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBSlewRate.TabIndex = 78
        Me.nudLoopBSlewRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBSlewRate.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cboLoopBVboot
        '
        Me.cboLoopBVboot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVboot.FormattingEnabled = True
        Me.cboLoopBVboot.Location = New System.Drawing.Point(102, 146)
        Me.cboLoopBVboot.Name = "cboLoopBVboot"
        Me.cboLoopBVboot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBVboot.Size = New System.Drawing.Size(111, 21)
        Me.cboLoopBVboot.TabIndex = 73
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(61, 149)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(39, 14)
        Me.Label15.TabIndex = 74
        Me.Label15.Text = "Vboot"
        '
        'cboLoopBVbootSelection
        '
        Me.cboLoopBVbootSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVbootSelection.FormattingEnabled = True
        Me.cboLoopBVbootSelection.Items.AddRange(New Object() {"SVI2 pin", "Config Register"})
        Me.cboLoopBVbootSelection.Location = New System.Drawing.Point(102, 119)
        Me.cboLoopBVbootSelection.Name = "cboLoopBVbootSelection"
        Me.cboLoopBVbootSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBVbootSelection.Size = New System.Drawing.Size(111, 21)
        Me.cboLoopBVbootSelection.TabIndex = 71
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(6, 122)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(94, 14)
        Me.Label16.TabIndex = 72
        Me.Label16.Text = "Vboot Selection"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(199, 95)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(14, 14)
        Me.Label9.TabIndex = 60
        Me.Label9.Text = "A"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(79, 96)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 14)
        Me.Label10.TabIndex = 59
        Me.Label10.Text = "Icc Max"
        '
        'nudLoopBIccMax
        '
        Me.nudLoopBIccMax.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBIccMax.Location = New System.Drawing.Point(130, 93)
        Me.nudLoopBIccMax.Maximum = New Decimal(New Integer() {1020, 0, 0, 0})
        Me.nudLoopBIccMax.Name = "nudLoopBIccMax"
        Me.nudLoopBIccMax.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBIccMax.TabIndex = 58
        Me.nudLoopBIccMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(199, 75)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 14)
        Me.Label7.TabIndex = 57
        Me.Label7.Text = "mV"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(199, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 14)
        Me.Label6.TabIndex = 56
        Me.Label6.Text = "ns"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(17, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 14)
        Me.Label4.TabIndex = 54
        Me.Label4.Text = "Default SVI2 Offset"
        '
        'nudLoopBDefaultOffset
        '
        Me.nudLoopBDefaultOffset.DecimalPlaces = 2
        Me.nudLoopBDefaultOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBDefaultOffset.Location = New System.Drawing.Point(130, 73)
        Me.nudLoopBDefaultOffset.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBDefaultOffset.Name = "nudLoopBDefaultOffset"
        Me.nudLoopBDefaultOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBDefaultOffset.TabIndex = 1
        Me.nudLoopBDefaultOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(50, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 14)
        Me.Label5.TabIndex = 52
        Me.Label5.Text = "VOTFC Delay"
        '
        'nudLoopBVotfcDelay
        '
        Me.nudLoopBVotfcDelay.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBVotfcDelay.Location = New System.Drawing.Point(130, 19)
        Me.nudLoopBVotfcDelay.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBVotfcDelay.Name = "nudLoopBVotfcDelay"
        Me.nudLoopBVotfcDelay.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBVotfcDelay.TabIndex = 0
        Me.nudLoopBVotfcDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkEnableLanletraOCP
        '
        Me.chkEnableLanletraOCP.AutoSize = True
        Me.chkEnableLanletraOCP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnableLanletraOCP.Location = New System.Drawing.Point(177, 15)
        Me.chkEnableLanletraOCP.Name = "chkEnableLanletraOCP"
        Me.chkEnableLanletraOCP.Size = New System.Drawing.Size(111, 17)
        Me.chkEnableLanletraOCP.TabIndex = 2
        Me.chkEnableLanletraOCP.Text = "Enable LANLETRA OCP"
        Me.chkEnableLanletraOCP.UseVisualStyleBackColor = True
        Me.chkEnableLanletraOCP.Visible = False
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(156, 306)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 61
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'cboVoutMarginDown
        '
        Me.cboVoutMarginDown.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVoutMarginDown.FormattingEnabled = True
        Me.cboVoutMarginDown.Items.AddRange(New Object() {"Program Slew Rate", "Decay"})
        Me.cboVoutMarginDown.Location = New System.Drawing.Point(177, 72)
        Me.cboVoutMarginDown.Name = "cboVoutMarginDown"
        Me.cboVoutMarginDown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboVoutMarginDown.Size = New System.Drawing.Size(220, 21)
        Me.cboVoutMarginDown.TabIndex = 67
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(20, 76)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(155, 14)
        Me.Label17.TabIndex = 68
        Me.Label17.Text = "Vout margin down behavior"
        '
        'WarningProvider
        '
        Me.WarningProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.WarningProvider.ContainerControl = Me
        Me.WarningProvider.Icon = CType(resources.GetObject("WarningProvider.Icon"), System.Drawing.Icon)
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp.BackgroundImage = My.Resources.Resources.HelpFileIcon
        Me.btnHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnHelp.FlatAppearance.BorderSize = 0
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Location = New System.Drawing.Point(415, 302)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(39, 34)
        Me.btnHelp.TabIndex = 924
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'SierraBSVI2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(553, 359)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.cboVoutMarginDown)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.chkEnableLanletraOCP)
        Me.Controls.Add(Me.grpLoopB)
        Me.Controls.Add(Me.grpLoopA)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.cboHeaderSetting)
        Me.Controls.Add(Me.Label31)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "SierraBSVI2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SierraB_SVI2"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopA.ResumeLayout(False)
        Me.grpLoopA.PerformLayout()
        CType(Me.nudLoopASlewRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIccMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopADefaultOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAVotfcDelay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopB.ResumeLayout(False)
        Me.grpLoopB.PerformLayout()
        CType(Me.nudLoopBSlewRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBIccMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBDefaultOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBVotfcDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents cboHeaderSetting As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents grpLoopB As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBDefaultOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBVotfcDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpLoopA As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudLoopADefaultOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAVotfcDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkEnableLanletraOCP As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBIccMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAIccMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboLoopAVboot As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboLoopAVbootSelection As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboVoutMarginDown As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cboLoopBVboot As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cboLoopBVbootSelection As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents nudLoopASlewRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBSlewRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents btnHelp As System.Windows.Forms.Button
End Class
