<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SierraPWM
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SierraPWM))
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.chkLowPerformanceMode = New System.Windows.Forms.CheckBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.cboDynamicVoltageControl = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudVoutDC0 = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudVoutDC100 = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudLoopAPhaseCount = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudStandbyVout = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.cboPinSelection = New System.Windows.Forms.ComboBox()
        Me.lblPinSelection = New System.Windows.Forms.Label()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudLoopBPhaseCount = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnChangeSetting = New System.Windows.Forms.Button()
        Me.grpLoopB = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtLoopBSlewRate = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtLoopBVboot = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtLoopASlewRate = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtLoopAVboot = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.btnPinAssignment = New System.Windows.Forms.Button()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVoutDC0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVoutDC100, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAPhaseCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStandbyVout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBPhaseCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpLoopB.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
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
        'chkLowPerformanceMode
        '
        Me.chkLowPerformanceMode.AutoSize = True
        Me.chkLowPerformanceMode.Checked = True
        Me.chkLowPerformanceMode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLowPerformanceMode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLowPerformanceMode.Location = New System.Drawing.Point(36, 21)
        Me.chkLowPerformanceMode.Name = "chkLowPerformanceMode"
        Me.chkLowPerformanceMode.Size = New System.Drawing.Size(175, 17)
        Me.chkLowPerformanceMode.TabIndex = 0
        Me.chkLowPerformanceMode.Text = "Enable Low Performance Mode"
        Me.chkLowPerformanceMode.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(364, 276)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 9
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(41, 276)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 8
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'cboDynamicVoltageControl
        '
        Me.cboDynamicVoltageControl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDynamicVoltageControl.FormattingEnabled = True
        Me.cboDynamicVoltageControl.Items.AddRange(New Object() {"Disabled - I2C Control", "Enabled - PWM VID"})
        Me.cboDynamicVoltageControl.Location = New System.Drawing.Point(166, 12)
        Me.cboDynamicVoltageControl.Name = "cboDynamicVoltageControl"
        Me.cboDynamicVoltageControl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDynamicVoltageControl.Size = New System.Drawing.Size(133, 21)
        Me.cboDynamicVoltageControl.TabIndex = 1
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(23, 15)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(141, 14)
        Me.Label31.TabIndex = 58
        Me.Label31.Text = "Dynamic Voltage Control"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(36, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 14)
        Me.Label3.TabIndex = 67
        Me.Label3.Text = "Vout (duty Cycle = 0%)"
        '
        'nudVoutDC0
        '
        Me.nudVoutDC0.DecimalPlaces = 5
        Me.nudVoutDC0.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudVoutDC0.Location = New System.Drawing.Point(166, 65)
        Me.nudVoutDC0.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudVoutDC0.Name = "nudVoutDC0"
        Me.nudVoutDC0.Size = New System.Drawing.Size(74, 20)
        Me.nudVoutDC0.TabIndex = 5
        Me.nudVoutDC0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(22, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(142, 14)
        Me.Label2.TabIndex = 65
        Me.Label2.Text = "Vout (duty Cycle = 100%)"
        '
        'nudVoutDC100
        '
        Me.nudVoutDC100.DecimalPlaces = 5
        Me.nudVoutDC100.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudVoutDC100.Location = New System.Drawing.Point(166, 39)
        Me.nudVoutDC100.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudVoutDC100.Name = "nudVoutDC100"
        Me.nudVoutDC100.Size = New System.Drawing.Size(74, 20)
        Me.nudVoutDC100.TabIndex = 4
        Me.nudVoutDC100.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(40, 83)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 14)
        Me.Label1.TabIndex = 71
        Me.Label1.Text = "Loop A Phase Count"
        '
        'nudLoopAPhaseCount
        '
        Me.nudLoopAPhaseCount.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAPhaseCount.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopAPhaseCount.Location = New System.Drawing.Point(157, 80)
        Me.nudLoopAPhaseCount.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAPhaseCount.Name = "nudLoopAPhaseCount"
        Me.nudLoopAPhaseCount.Size = New System.Drawing.Size(54, 20)
        Me.nudLoopAPhaseCount.TabIndex = 0
        Me.nudLoopAPhaseCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(38, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 14)
        Me.Label4.TabIndex = 69
        Me.Label4.Text = "Vout in Standby Mode"
        '
        'nudStandbyVout
        '
        Me.nudStandbyVout.DecimalPlaces = 5
        Me.nudStandbyVout.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudStandbyVout.Increment = New Decimal(New Integer() {5, 0, 0, 196608})
        Me.nudStandbyVout.Location = New System.Drawing.Point(166, 91)
        Me.nudStandbyVout.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudStandbyVout.Name = "nudStandbyVout"
        Me.nudStandbyVout.Size = New System.Drawing.Size(74, 20)
        Me.nudStandbyVout.TabIndex = 6
        Me.nudStandbyVout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(242, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(14, 14)
        Me.Label5.TabIndex = 72
        Me.Label5.Text = "V"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(242, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 14)
        Me.Label6.TabIndex = 73
        Me.Label6.Text = "V"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(242, 68)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(14, 14)
        Me.Label8.TabIndex = 75
        Me.Label8.Text = "V"
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(209, 276)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 79
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'cboPinSelection
        '
        Me.cboPinSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPinSelection.Enabled = False
        Me.cboPinSelection.FormattingEnabled = True
        Me.cboPinSelection.Items.AddRange(New Object() {"MP_BVRRDY", "MP_BVREN", "MP_FAULT2", "MP_FAULT1", "N/A"})
        Me.cboPinSelection.Location = New System.Drawing.Point(93, 44)
        Me.cboPinSelection.Name = "cboPinSelection"
        Me.cboPinSelection.Size = New System.Drawing.Size(118, 21)
        Me.cboPinSelection.TabIndex = 80
        '
        'lblPinSelection
        '
        Me.lblPinSelection.AutoSize = True
        Me.lblPinSelection.Location = New System.Drawing.Point(24, 48)
        Me.lblPinSelection.Name = "lblPinSelection"
        Me.lblPinSelection.Size = New System.Drawing.Size(69, 13)
        Me.lblPinSelection.TabIndex = 81
        Me.lblPinSelection.Text = "Pin Selection"
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(464, 276)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 27)
        Me.btnHelp.TabIndex = 82
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(40, 109)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(115, 14)
        Me.Label7.TabIndex = 84
        Me.Label7.Text = "Loop B Phase Count"
        '
        'nudLoopBPhaseCount
        '
        Me.nudLoopBPhaseCount.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBPhaseCount.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBPhaseCount.Location = New System.Drawing.Point(157, 106)
        Me.nudLoopBPhaseCount.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBPhaseCount.Name = "nudLoopBPhaseCount"
        Me.nudLoopBPhaseCount.Size = New System.Drawing.Size(54, 20)
        Me.nudLoopBPhaseCount.TabIndex = 83
        Me.nudLoopBPhaseCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboPinSelection)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.lblPinSelection)
        Me.GroupBox1.Controls.Add(Me.nudLoopBPhaseCount)
        Me.GroupBox1.Controls.Add(Me.chkLowPerformanceMode)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.nudLoopAPhaseCount)
        Me.GroupBox1.Location = New System.Drawing.Point(326, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(235, 138)
        Me.GroupBox1.TabIndex = 85
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Low Performance Mode"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnChangeSetting)
        Me.GroupBox2.Controls.Add(Me.grpLoopB)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 156)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(549, 102)
        Me.GroupBox2.TabIndex = 86
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Basic Vout Setting"
        '
        'btnChangeSetting
        '
        Me.btnChangeSetting.Location = New System.Drawing.Point(424, 53)
        Me.btnChangeSetting.Name = "btnChangeSetting"
        Me.btnChangeSetting.Size = New System.Drawing.Size(91, 27)
        Me.btnChangeSetting.TabIndex = 9
        Me.btnChangeSetting.Text = "Change Setting"
        Me.btnChangeSetting.UseVisualStyleBackColor = True
        '
        'grpLoopB
        '
        Me.grpLoopB.Controls.Add(Me.Label10)
        Me.grpLoopB.Controls.Add(Me.Label12)
        Me.grpLoopB.Controls.Add(Me.txtLoopBSlewRate)
        Me.grpLoopB.Controls.Add(Me.Label14)
        Me.grpLoopB.Controls.Add(Me.txtLoopBVboot)
        Me.grpLoopB.Controls.Add(Me.Label15)
        Me.grpLoopB.Location = New System.Drawing.Point(220, 23)
        Me.grpLoopB.Name = "grpLoopB"
        Me.grpLoopB.Size = New System.Drawing.Size(187, 73)
        Me.grpLoopB.TabIndex = 1
        Me.grpLoopB.TabStop = False
        Me.grpLoopB.Text = "Loop B"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(32, 18)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 13)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "Vboot"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(11, 44)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(56, 13)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "Slew Rate"
        '
        'txtLoopBSlewRate
        '
        Me.txtLoopBSlewRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBSlewRate.Enabled = False
        Me.txtLoopBSlewRate.Location = New System.Drawing.Point(69, 40)
        Me.txtLoopBSlewRate.Name = "txtLoopBSlewRate"
        Me.txtLoopBSlewRate.ReadOnly = True
        Me.txtLoopBSlewRate.Size = New System.Drawing.Size(70, 20)
        Me.txtLoopBSlewRate.TabIndex = 28
        Me.txtLoopBSlewRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(141, 44)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(38, 13)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "mV/us"
        '
        'txtLoopBVboot
        '
        Me.txtLoopBVboot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBVboot.Enabled = False
        Me.txtLoopBVboot.Location = New System.Drawing.Point(69, 14)
        Me.txtLoopBVboot.Name = "txtLoopBVboot"
        Me.txtLoopBVboot.ReadOnly = True
        Me.txtLoopBVboot.Size = New System.Drawing.Size(70, 20)
        Me.txtLoopBVboot.TabIndex = 25
        Me.txtLoopBVboot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(141, 18)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(14, 13)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "V"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.txtLoopASlewRate)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.txtLoopAVboot)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 23)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(187, 73)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Loop A"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(32, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 13)
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "Vboot"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(11, 44)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(56, 13)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "Slew Rate"
        '
        'txtLoopASlewRate
        '
        Me.txtLoopASlewRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopASlewRate.Enabled = False
        Me.txtLoopASlewRate.Location = New System.Drawing.Point(69, 40)
        Me.txtLoopASlewRate.Name = "txtLoopASlewRate"
        Me.txtLoopASlewRate.ReadOnly = True
        Me.txtLoopASlewRate.Size = New System.Drawing.Size(70, 20)
        Me.txtLoopASlewRate.TabIndex = 28
        Me.txtLoopASlewRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(141, 44)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(38, 13)
        Me.Label11.TabIndex = 27
        Me.Label11.Text = "mV/us"
        '
        'txtLoopAVboot
        '
        Me.txtLoopAVboot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAVboot.Enabled = False
        Me.txtLoopAVboot.Location = New System.Drawing.Point(69, 14)
        Me.txtLoopAVboot.Name = "txtLoopAVboot"
        Me.txtLoopAVboot.ReadOnly = True
        Me.txtLoopAVboot.Size = New System.Drawing.Size(70, 20)
        Me.txtLoopAVboot.TabIndex = 25
        Me.txtLoopAVboot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(141, 18)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(14, 13)
        Me.Label24.TabIndex = 26
        Me.Label24.Text = "V"
        '
        'btnPinAssignment
        '
        Me.btnPinAssignment.Location = New System.Drawing.Point(165, 121)
        Me.btnPinAssignment.Name = "btnPinAssignment"
        Me.btnPinAssignment.Size = New System.Drawing.Size(91, 27)
        Me.btnPinAssignment.TabIndex = 87
        Me.btnPinAssignment.Text = "Pin Assignment"
        Me.btnPinAssignment.UseVisualStyleBackColor = True
        '
        'SierraPWM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Azure
        Me.ClientSize = New System.Drawing.Size(572, 315)
        Me.Controls.Add(Me.btnPinAssignment)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.nudStandbyVout)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nudVoutDC0)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nudVoutDC100)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.cboDynamicVoltageControl)
        Me.Controls.Add(Me.Label31)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "SierraPWM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sierra_PWM"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVoutDC0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVoutDC100, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPhaseCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStandbyVout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBPhaseCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.grpLoopB.ResumeLayout(False)
        Me.grpLoopB.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    Friend WithEvents chkLowPerformanceMode As System.Windows.Forms.CheckBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents cboDynamicVoltageControl As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAPhaseCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudStandbyVout As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudVoutDC0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudVoutDC100 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents cboPinSelection As System.Windows.Forms.ComboBox
    Friend WithEvents lblPinSelection As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBPhaseCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtLoopAVboot As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtLoopASlewRate As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnPinAssignment As System.Windows.Forms.Button
    Friend WithEvents btnChangeSetting As System.Windows.Forms.Button
    Friend WithEvents grpLoopB As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBSlewRate As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBVboot As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
End Class
