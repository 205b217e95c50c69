Partial Class SequoiaNonLinearControl
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.nudLoopBAtrlHysteresis.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBAtrlHysteresis.Location = New System.Drawing.Point(128, 105)
        Me.nudLoopBAtrlHysteresis.Maximum = New Decimal(New Integer() {155, 0, 0, 0})
        Me.nudLoopBAtrlHysteresis.Name = "nudLoopBAtrlHysteresis"
        Me.nudLoopBAtrlHysteresis.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBAtrlHysteresis.TabIndex = 16
        Me.nudLoopBAtrlHysteresis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(21, 108)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(105, 15)
        Me.Label84.TabIndex = 15
        Me.Label84.Text = "ATRL Hysteresis:"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(176, 80)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(27, 15)
        Me.Label85.TabIndex = 14
        Me.Label85.Text = "mV"
        '
        'nudLoopBAtrlOnThreshold
        '
        Me.nudLoopBAtrlOnThreshold.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBAtrlOnThreshold.Location = New System.Drawing.Point(128, 78)
        Me.nudLoopBAtrlOnThreshold.Maximum = New Decimal(New Integer() {155, 0, 0, 0})
        Me.nudLoopBAtrlOnThreshold.Name = "nudLoopBAtrlOnThreshold"
        Me.nudLoopBAtrlOnThreshold.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBAtrlOnThreshold.TabIndex = 13
        Me.nudLoopBAtrlOnThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(4, 81)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(122, 15)
        Me.Label86.TabIndex = 12
        Me.Label86.Text = "ATRL On Threshold:"
        '
        'btnLoopBAtrlDefaultHiZSetting
        '
        Me.btnLoopBAtrlDefaultHiZSetting.Location = New System.Drawing.Point(11, 20)
        Me.btnLoopBAtrlDefaultHiZSetting.Name = "btnLoopBAtrlDefaultHiZSetting"
        Me.btnLoopBAtrlDefaultHiZSetting.Size = New System.Drawing.Size(171, 36)
        Me.btnLoopBAtrlDefaultHiZSetting.TabIndex = 0
        Me.btnLoopBAtrlDefaultHiZSetting.Text = "Default Hi-Z ATRL Setting"
        Me.btnLoopBAtrlDefaultHiZSetting.UseVisualStyleBackColor = True
        '
        'GroupBox31
        '
        Me.GroupBox31.Controls.Add(Me.GroupBox32)
        Me.GroupBox31.Controls.Add(Me.GroupBox33)
        Me.GroupBox31.Controls.Add(Me.Label87)
        Me.GroupBox31.Controls.Add(Me.Label88)
        Me.GroupBox31.Controls.Add(Me.GroupBox34)
        Me.GroupBox31.Location = New System.Drawing.Point(6, 256)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(368, 114)
        Me.GroupBox31.TabIndex = 8
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "PID Coefficient"
        '
        'GroupBox32
        '
        Me.GroupBox32.Controls.Add(Me.PanelcboLoopBAtrPhaseCount)
        Me.GroupBox32.Controls.Add(Me.txtLoopBAtrKpSteadyState)
        Me.GroupBox32.Controls.Add(Me.txtLoopBAtrKiSteadyState)
        Me.GroupBox32.Location = New System.Drawing.Point(251, 11)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(102, 99)
        Me.GroupBox32.TabIndex = 12
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Text = "Steady State"
        '
        'PanelcboLoopBAtrPhaseCount
        '
        Me.PanelcboLoopBAtrPhaseCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBAtrPhaseCount.Controls.Add(Me.cboLoopBAtrPhaseCount)
        Me.PanelcboLoopBAtrPhaseCount.Location = New System.Drawing.Point(34, 15)
        Me.PanelcboLoopBAtrPhaseCount.Name = "PanelcboLoopBAtrPhaseCount"
        Me.PanelcboLoopBAtrPhaseCount.Size = New System.Drawing.Size(60, 25)
        Me.PanelcboLoopBAtrPhaseCount.TabIndex = 69
        '
        'cboLoopBAtrPhaseCount
        '
        Me.cboLoopBAtrPhaseCount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBAtrPhaseCount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAtrPhaseCount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBAtrPhaseCount.FormattingEnabled = True
        Me.cboLoopBAtrPhaseCount.Items.AddRange(New Object() {"1 ɸ", "2 ɸ", "3 ɸ", "4 ɸ", "5 ɸ", "6 ɸ", "7 ɸ", "8 ɸ"})
        Me.cboLoopBAtrPhaseCount.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBAtrPhaseCount.Name = "cboLoopBAtrPhaseCount"
        Me.cboLoopBAtrPhaseCount.Size = New System.Drawing.Size(58, 23)
        Me.cboLoopBAtrPhaseCount.TabIndex = 5
        '
        'txtLoopBAtrKpSteadyState
        '
        Me.txtLoopBAtrKpSteadyState.Enabled = False
        Me.txtLoopBAtrKpSteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBAtrKpSteadyState.Location = New System.Drawing.Point(34, 70)
        Me.txtLoopBAtrKpSteadyState.Name = "txtLoopBAtrKpSteadyState"
        Me.txtLoopBAtrKpSteadyState.ReadOnly = True
        Me.txtLoopBAtrKpSteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBAtrKpSteadyState.TabIndex = 53
        Me.txtLoopBAtrKpSteadyState.Text = "100"
        '
        'txtLoopBAtrKiSteadyState
        '
        Me.txtLoopBAtrKiSteadyState.Enabled = False
        Me.txtLoopBAtrKiSteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBAtrKiSteadyState.Location = New System.Drawing.Point(34, 43)
        Me.txtLoopBAtrKiSteadyState.Name = "txtLoopBAtrKiSteadyState"
        Me.txtLoopBAtrKiSteadyState.ReadOnly = True
        Me.txtLoopBAtrKiSteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBAtrKiSteadyState.TabIndex = 52
        Me.txtLoopBAtrKiSteadyState.Text = "100"
        '
        'GroupBox33
        '
        Me.GroupBox33.Controls.Add(Me.txtLoopBAtrKpActual)
        Me.GroupBox33.Controls.Add(Me.txtLoopBAtrKiActual)
        Me.GroupBox33.Location = New System.Drawing.Point(177, 32)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(62, 75)
        Me.GroupBox33.TabIndex = 11
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = "Actual"
        '
        'txtLoopBAtrKpActual
        '
        Me.txtLoopBAtrKpActual.Enabled = False
        Me.txtLoopBAtrKpActual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBAtrKpActual.Location = New System.Drawing.Point(12, 47)
        Me.txtLoopBAtrKpActual.Name = "txtLoopBAtrKpActual"
        Me.txtLoopBAtrKpActual.ReadOnly = True
        Me.txtLoopBAtrKpActual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBAtrKpActual.TabIndex = 52
        Me.txtLoopBAtrKpActual.Text = "100"
        Me.txtLoopBAtrKpActual.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBAtrKiActual
        '
        Me.txtLoopBAtrKiActual.Enabled = False
        Me.txtLoopBAtrKiActual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBAtrKiActual.Location = New System.Drawing.Point(12, 20)
        Me.txtLoopBAtrKiActual.Name = "txtLoopBAtrKiActual"
        Me.txtLoopBAtrKiActual.ReadOnly = True
        Me.txtLoopBAtrKiActual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBAtrKiActual.TabIndex = 51
        Me.txtLoopBAtrKiActual.Text = "100"
        Me.txtLoopBAtrKiActual.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(4, 82)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(94, 15)
        Me.Label87.TabIndex = 12
        Me.Label87.Text = "ATRH Kp (AVP)"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(40, 55)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(58, 15)
        Me.Label88.TabIndex = 11
        Me.Label88.Text = "Ki (ATRL)"
        '
        'GroupBox34
        '
        Me.GroupBox34.Controls.Add(Me.nudLoopBAtrKpDelta)
        Me.GroupBox34.Controls.Add(Me.nudLoopBAtrlKiDelta)
        Me.GroupBox34.Location = New System.Drawing.Point(98, 32)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Size = New System.Drawing.Size(67, 75)
        Me.GroupBox34.TabIndex = 10
        Me.GroupBox34.TabStop = False
        Me.GroupBox34.Text = "Delta"
        '
        'nudLoopBAtrKpDelta
        '
        Me.nudLoopBAtrKpDelta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopBAtrKpDelta.Location = New System.Drawing.Point(10, 47)
        Me.nudLoopBAtrKpDelta.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.nudLoopBAtrKpDelta.Name = "nudLoopBAtrKpDelta"
        Me.nudLoopBAtrKpDelta.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBAtrKpDelta.TabIndex = 5
        Me.nudLoopBAtrKpDelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBAtrlKiDelta
        '
        Me.nudLoopBAtrlKiDelta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopBAtrlKiDelta.Location = New System.Drawing.Point(10, 20)
        Me.nudLoopBAtrlKiDelta.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLoopBAtrlKiDelta.Minimum = New Decimal(New Integer() {14, 0, 0, -2147483648})
        Me.nudLoopBAtrlKiDelta.Name = "nudLoopBAtrlKiDelta"
        Me.nudLoopBAtrlKiDelta.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBAtrlKiDelta.TabIndex = 4
        Me.nudLoopBAtrlKiDelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox35
        '
        Me.GroupBox35.Controls.Add(Me.GroupBox36)
        Me.GroupBox35.Controls.Add(Me.GroupBox37)
        Me.GroupBox35.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Size = New System.Drawing.Size(368, 209)
        Me.GroupBox35.TabIndex = 1
        Me.GroupBox35.TabStop = False
        Me.GroupBox35.Text = "Loading - ATRH"
        '
        'GroupBox36
        '
        Me.GroupBox36.Controls.Add(Me.PanelcboLoopBATRH2OnTime)
        Me.GroupBox36.Controls.Add(Me.PanelcboLoopBATRH2OffTime)
        Me.GroupBox36.Controls.Add(Me.Label148)
        Me.GroupBox36.Controls.Add(Me.PanelcboLoopBAtrh2Control)
        Me.GroupBox36.Controls.Add(Me.Label89)
        Me.GroupBox36.Controls.Add(Me.Label90)
        Me.GroupBox36.Controls.Add(Me.Label91)
        Me.GroupBox36.Controls.Add(Me.Label92)
        Me.GroupBox36.Controls.Add(Me.nudLoopBATRH2Threshold)
        Me.GroupBox36.Controls.Add(Me.Label93)
        Me.GroupBox36.Controls.Add(Me.Label94)
        Me.GroupBox36.Location = New System.Drawing.Point(6, 93)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Size = New System.Drawing.Size(355, 112)
        Me.GroupBox36.TabIndex = 8
        Me.GroupBox36.TabStop = False
        Me.GroupBox36.Text = "ATRH2"
        '
        'PanelcboLoopBATRH2OnTime
        '
        Me.PanelcboLoopBATRH2OnTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBATRH2OnTime.Controls.Add(Me.cboLoopBATRH2OnTime)
        Me.PanelcboLoopBATRH2OnTime.Location = New System.Drawing.Point(242, 78)
        Me.PanelcboLoopBATRH2OnTime.Name = "PanelcboLoopBATRH2OnTime"
        Me.PanelcboLoopBATRH2OnTime.Size = New System.Drawing.Size(60, 25)
        Me.PanelcboLoopBATRH2OnTime.TabIndex = 69
        '
        'cboLoopBATRH2OnTime
        '
        Me.cboLoopBATRH2OnTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBATRH2OnTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBATRH2OnTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBATRH2OnTime.FormattingEnabled = True
        Me.cboLoopBATRH2OnTime.Items.AddRange(New Object() {"50", "100", "150", "200", "250", "300", "350", "400"})
        Me.cboLoopBATRH2OnTime.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBATRH2OnTime.Name = "cboLoopBATRH2OnTime"
        Me.cboLoopBATRH2OnTime.Size = New System.Drawing.Size(58, 23)
        Me.cboLoopBATRH2OnTime.TabIndex = 7
        '
        'PanelcboLoopBATRH2OffTime
        '
        Me.PanelcboLoopBATRH2OffTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBATRH2OffTime.Controls.Add(Me.cboLoopBATRH2OffTime)
        Me.PanelcboLoopBATRH2OffTime.Location = New System.Drawing.Point(82, 77)
        Me.PanelcboLoopBATRH2OffTime.Name = "PanelcboLoopBATRH2OffTime"
        Me.PanelcboLoopBATRH2OffTime.Size = New System.Drawing.Size(60, 25)
        Me.PanelcboLoopBATRH2OffTime.TabIndex = 69
        '
        'cboLoopBATRH2OffTime
        '
        Me.cboLoopBATRH2OffTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBATRH2OffTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBATRH2OffTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBATRH2OffTime.FormattingEnabled = True
        Me.cboLoopBATRH2OffTime.Items.AddRange(New Object() {"300", "400", "450", "500", "550", "600", "800", "1000"})
        Me.cboLoopBATRH2OffTime.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBATRH2OffTime.Name = "cboLoopBATRH2OffTime"
        Me.cboLoopBATRH2OffTime.Size = New System.Drawing.Size(58, 23)
        Me.cboLoopBATRH2OffTime.TabIndex = 4
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Location = New System.Drawing.Point(173, 54)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(27, 15)
        Me.Label148.TabIndex = 11
        Me.Label148.Text = "mV"
        '
        'PanelcboLoopBAtrh2Control
        '
        Me.PanelcboLoopBAtrh2Control.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBAtrh2Control.Controls.Add(Me.cboLoopBAtrh2Control)
        Me.PanelcboLoopBAtrh2Control.Location = New System.Drawing.Point(122, 19)
        Me.PanelcboLoopBAtrh2Control.Name = "PanelcboLoopBAtrh2Control"
        Me.PanelcboLoopBAtrh2Control.Size = New System.Drawing.Size(210, 23)
        Me.PanelcboLoopBAtrh2Control.TabIndex = 67
        '
        'cboLoopBAtrh2Control
        '
        Me.cboLoopBAtrh2Control.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBAtrh2Control.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAtrh2Control.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBAtrh2Control.FormattingEnabled = True
        Me.cboLoopBAtrh2Control.Items.AddRange(New Object() {"Disabled", "Enabled with Pulse Control"})
        Me.cboLoopBAtrh2Control.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBAtrh2Control.Name = "cboLoopBAtrh2Control"
        Me.cboLoopBAtrh2Control.Size = New System.Drawing.Size(208, 23)
        Me.cboLoopBAtrh2Control.TabIndex = 1
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(303, 83)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(20, 15)
        Me.Label89.TabIndex = 9
        Me.Label89.Text = "ns"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(182, 82)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(59, 15)
        Me.Label90.TabIndex = 8
        Me.Label90.Text = "On Time:"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(141, 82)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(20, 15)
        Me.Label91.TabIndex = 6
        Me.Label91.Text = "ns"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(22, 82)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(60, 15)
        Me.Label92.TabIndex = 5
        Me.Label92.Text = "Off Time:"
        '
        'nudLoopBATRH2Threshold
        '
        Me.nudLoopBATRH2Threshold.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBATRH2Threshold.Location = New System.Drawing.Point(122, 50)
        Me.nudLoopBATRH2Threshold.Maximum = New Decimal(New Integer() {155, 0, 0, 0})
        Me.nudLoopBATRH2Threshold.Name = "nudLoopBATRH2Threshold"
        Me.nudLoopBATRH2Threshold.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBATRH2Threshold.TabIndex = 3
        Me.nudLoopBATRH2Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBATRH2Threshold.Value = New Decimal(New Integer() {155, 0, 0, 0})
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(11, 54)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(109, 15)
        Me.Label93.TabIndex = 2
        Me.Label93.Text = "ATRH2 Threshold"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(25, 26)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(95, 15)
        Me.Label94.TabIndex = 0
        Me.Label94.Text = "ATRH2 Control"
        '
        'GroupBox37
        '
        Me.GroupBox37.Controls.Add(Me.Label147)
        Me.GroupBox37.Controls.Add(Me.PanelcboLoopBAtrh1Control)
        Me.GroupBox37.Controls.Add(Me.nudLoopBATRH1Threshold)
        Me.GroupBox37.Controls.Add(Me.Label95)
        Me.GroupBox37.Controls.Add(Me.Label96)
        Me.GroupBox37.Location = New System.Drawing.Point(6, 20)
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Size = New System.Drawing.Size(355, 67)
        Me.GroupBox37.TabIndex = 7
        Me.GroupBox37.TabStop = False
        Me.GroupBox37.Text = "ATRH1"
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.Location = New System.Drawing.Point(172, 45)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(27, 15)
        Me.Label147.TabIndex = 11
        Me.Label147.Text = "mV"
        '
        'PanelcboLoopBAtrh1Control
        '
        Me.PanelcboLoopBAtrh1Control.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBAtrh1Control.Controls.Add(Me.cboLoopBAtrh1Control)
        Me.PanelcboLoopBAtrh1Control.Location = New System.Drawing.Point(122, 12)
        Me.PanelcboLoopBAtrh1Control.Name = "PanelcboLoopBAtrh1Control"
        Me.PanelcboLoopBAtrh1Control.Size = New System.Drawing.Size(210, 23)
        Me.PanelcboLoopBAtrh1Control.TabIndex = 68
        '
        'cboLoopBAtrh1Control
        '
        Me.cboLoopBAtrh1Control.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBAtrh1Control.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAtrh1Control.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBAtrh1Control.FormattingEnabled = True
        Me.cboLoopBAtrh1Control.Items.AddRange(New Object() {"Disabled", "Enabled with 0.5 Normal Pulse", "Enabled with 0.375 Normal Pulse", "Enabled with 0.25 Normal Pulse", "Enabled with 0.125 Normal Pulse"})
        Me.cboLoopBAtrh1Control.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBAtrh1Control.Name = "cboLoopBAtrh1Control"
        Me.cboLoopBAtrh1Control.Size = New System.Drawing.Size(208, 23)
        Me.cboLoopBAtrh1Control.TabIndex = 1
        '
        'nudLoopBATRH1Threshold
        '
        Me.nudLoopBATRH1Threshold.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBATRH1Threshold.Location = New System.Drawing.Point(122, 42)
        Me.nudLoopBATRH1Threshold.Maximum = New Decimal(New Integer() {155, 0, 0, 0})
        Me.nudLoopBATRH1Threshold.Name = "nudLoopBATRH1Threshold"
        Me.nudLoopBATRH1Threshold.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBATRH1Threshold.TabIndex = 3
        Me.nudLoopBATRH1Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBATRH1Threshold.Value = New Decimal(New Integer() {155, 0, 0, 0})
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(11, 45)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(109, 15)
        Me.Label95.TabIndex = 2
        Me.Label95.Text = "ATRH1 Threshold"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(25, 18)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(95, 15)
        Me.Label96.TabIndex = 0
        Me.Label96.Text = "ATRH1 Control"
        '
        'tbcLoopBFatr
        '
        Me.tbcLoopBFatr.BackColor = System.Drawing.Color.Azure
        Me.tbcLoopBFatr.Controls.Add(Me.GroupBox51)
        Me.tbcLoopBFatr.Controls.Add(Me.GroupBox38)
        Me.tbcLoopBFatr.Controls.Add(Me.GroupBox42)
        Me.tbcLoopBFatr.Controls.Add(Me.GroupBox43)
        Me.tbcLoopBFatr.Controls.Add(Me.GroupBox44)
        Me.tbcLoopBFatr.Controls.Add(Me.btnLoopBDisableFatr)
        Me.tbcLoopBFatr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tbcLoopBFatr.Location = New System.Drawing.Point(4, 24)
        Me.tbcLoopBFatr.Name = "tbcLoopBFatr"
        Me.tbcLoopBFatr.Padding = New System.Windows.Forms.Padding(3)
        Me.tbcLoopBFatr.Size = New System.Drawing.Size(969, 375)
        Me.tbcLoopBFatr.TabIndex = 1
        Me.tbcLoopBFatr.Text = "FATR"
        '
        'GroupBox51
        '
        Me.GroupBox51.Controls.Add(Me.PanelcboLoopBVoutOffset)
        Me.GroupBox51.Controls.Add(Me.Label155)
        Me.GroupBox51.Controls.Add(Me.nudLoopBOffsetPS1)
        Me.GroupBox51.Controls.Add(Me.Label156)
        Me.GroupBox51.Controls.Add(Me.Label157)
        Me.GroupBox51.Controls.Add(Me.nudLoopBOffsetPS0)
        Me.GroupBox51.Controls.Add(Me.Label158)
        Me.GroupBox51.Controls.Add(Me.Label159)
        Me.GroupBox51.Location = New System.Drawing.Point(622, 252)
        Me.GroupBox51.Name = "GroupBox51"
        Me.GroupBox51.Size = New System.Drawing.Size(338, 116)
        Me.GroupBox51.TabIndex = 12
        Me.GroupBox51.TabStop = False
        Me.GroupBox51.Text = "FATR Vout Offset"
        '
        'PanelcboLoopBVoutOffset
        '
        Me.PanelcboLoopBVoutOffset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBVoutOffset.Controls.Add(Me.cboLoopBVoutOffset)
        Me.PanelcboLoopBVoutOffset.Location = New System.Drawing.Point(164, 25)
        Me.PanelcboLoopBVoutOffset.Name = "PanelcboLoopBVoutOffset"
        Me.PanelcboLoopBVoutOffset.Size = New System.Drawing.Size(130, 23)
        Me.PanelcboLoopBVoutOffset.TabIndex = 68
        '
        'cboLoopBVoutOffset
        '
        Me.cboLoopBVoutOffset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBVoutOffset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVoutOffset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBVoutOffset.FormattingEnabled = True
        Me.cboLoopBVoutOffset.Items.AddRange(New Object() {"No change", "For Detector 1", "For Detector 2"})
        Me.cboLoopBVoutOffset.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBVoutOffset.Name = "cboLoopBVoutOffset"
        Me.cboLoopBVoutOffset.Size = New System.Drawing.Size(128, 23)
        Me.cboLoopBVoutOffset.TabIndex = 0
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Location = New System.Drawing.Point(271, 87)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(27, 15)
        Me.Label155.TabIndex = 14
        Me.Label155.Text = "mV"
        '
        'nudLoopBOffsetPS1
        '
        Me.nudLoopBOffsetPS1.DecimalPlaces = 2
        Me.nudLoopBOffsetPS1.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBOffsetPS1.Location = New System.Drawing.Point(198, 85)
        Me.nudLoopBOffsetPS1.Maximum = New Decimal(New Integer() {75, 0, 0, 0})
        Me.nudLoopBOffsetPS1.Name = "nudLoopBOffsetPS1"
        Me.nudLoopBOffsetPS1.Size = New System.Drawing.Size(71, 22)
        Me.nudLoopBOffsetPS1.TabIndex = 13
        Me.nudLoopBOffsetPS1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBOffsetPS1.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.Location = New System.Drawing.Point(32, 88)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(164, 15)
        Me.Label156.TabIndex = 12
        Me.Label156.Text = "Offset voltage in PS1 state"
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.Location = New System.Drawing.Point(271, 59)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(27, 15)
        Me.Label157.TabIndex = 11
        Me.Label157.Text = "mV"
        '
        'nudLoopBOffsetPS0
        '
        Me.nudLoopBOffsetPS0.DecimalPlaces = 2
        Me.nudLoopBOffsetPS0.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBOffsetPS0.Location = New System.Drawing.Point(198, 57)
        Me.nudLoopBOffsetPS0.Maximum = New Decimal(New Integer() {75, 0, 0, 0})
        Me.nudLoopBOffsetPS0.Name = "nudLoopBOffsetPS0"
        Me.nudLoopBOffsetPS0.Size = New System.Drawing.Size(71, 22)
        Me.nudLoopBOffsetPS0.TabIndex = 10
        Me.nudLoopBOffsetPS0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBOffsetPS0.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.Location = New System.Drawing.Point(32, 60)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(164, 15)
        Me.Label158.TabIndex = 9
        Me.Label158.Text = "Offset voltage in PS0 state"
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Location = New System.Drawing.Point(86, 32)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(75, 15)
        Me.Label159.TabIndex = 0
        Me.Label159.Text = "Offset Vout"
        '
        'GroupBox38
        '
        Me.GroupBox38.Controls.Add(Me.PanelcboLoopBFatrAdjustPid)
        Me.GroupBox38.Controls.Add(Me.GroupBox39)
        Me.GroupBox38.Controls.Add(Me.GroupBox40)
        Me.GroupBox38.Controls.Add(Me.GroupBox41)
        Me.GroupBox38.Controls.Add(Me.Label97)
        Me.GroupBox38.Controls.Add(Me.Label98)
        Me.GroupBox38.Controls.Add(Me.Label99)
        Me.GroupBox38.Controls.Add(Me.Label100)
        Me.GroupBox38.Controls.Add(Me.Label101)
        Me.GroupBox38.Location = New System.Drawing.Point(623, 11)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Size = New System.Drawing.Size(337, 230)
        Me.GroupBox38.TabIndex = 10
        Me.GroupBox38.TabStop = False
        Me.GroupBox38.Text = "FATR PID Coefficient"
        '
        'PanelcboLoopBFatrAdjustPid
        '
        Me.PanelcboLoopBFatrAdjustPid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBFatrAdjustPid.Controls.Add(Me.cboLoopBFatrAdjustPid)
        Me.PanelcboLoopBFatrAdjustPid.Location = New System.Drawing.Point(146, 23)
        Me.PanelcboLoopBFatrAdjustPid.Name = "PanelcboLoopBFatrAdjustPid"
        Me.PanelcboLoopBFatrAdjustPid.Size = New System.Drawing.Size(165, 23)
        Me.PanelcboLoopBFatrAdjustPid.TabIndex = 69
        '
        'cboLoopBFatrAdjustPid
        '
        Me.cboLoopBFatrAdjustPid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBFatrAdjustPid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBFatrAdjustPid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBFatrAdjustPid.FormattingEnabled = True
        Me.cboLoopBFatrAdjustPid.Items.AddRange(New Object() {"No change", "For Detector 1", "For Detector 2"})
        Me.cboLoopBFatrAdjustPid.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBFatrAdjustPid.Name = "cboLoopBFatrAdjustPid"
        Me.cboLoopBFatrAdjustPid.Size = New System.Drawing.Size(163, 23)
        Me.cboLoopBFatrAdjustPid.TabIndex = 0
        '
        'GroupBox39
        '
        Me.GroupBox39.Controls.Add(Me.PanelcboLoopBFatrPhaseCount)
        Me.GroupBox39.Controls.Add(Me.txtLoopBFatrKfp2SteadyState)
        Me.GroupBox39.Controls.Add(Me.txtLoopBFatrKfp1SteadyState)
        Me.GroupBox39.Controls.Add(Me.txtLoopBFatrKdSteadyState)
        Me.GroupBox39.Controls.Add(Me.txtLoopBFatrKpSteadyState)
        Me.GroupBox39.Location = New System.Drawing.Point(226, 61)
        Me.GroupBox39.Name = "GroupBox39"
        Me.GroupBox39.Size = New System.Drawing.Size(105, 153)
        Me.GroupBox39.TabIndex = 16
        Me.GroupBox39.TabStop = False
        Me.GroupBox39.Text = "Steady State"
        '
        'PanelcboLoopBFatrPhaseCount
        '
        Me.PanelcboLoopBFatrPhaseCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBFatrPhaseCount.Controls.Add(Me.cboLoopBFatrPhaseCount)
        Me.PanelcboLoopBFatrPhaseCount.Location = New System.Drawing.Point(13, 15)
        Me.PanelcboLoopBFatrPhaseCount.Name = "PanelcboLoopBFatrPhaseCount"
        Me.PanelcboLoopBFatrPhaseCount.Size = New System.Drawing.Size(72, 23)
        Me.PanelcboLoopBFatrPhaseCount.TabIndex = 69
        '
        'cboLoopBFatrPhaseCount
        '
        Me.cboLoopBFatrPhaseCount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBFatrPhaseCount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBFatrPhaseCount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBFatrPhaseCount.FormattingEnabled = True
        Me.cboLoopBFatrPhaseCount.Items.AddRange(New Object() {"1 Ph"})
        Me.cboLoopBFatrPhaseCount.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBFatrPhaseCount.Name = "cboLoopBFatrPhaseCount"
        Me.cboLoopBFatrPhaseCount.Size = New System.Drawing.Size(70, 23)
        Me.cboLoopBFatrPhaseCount.TabIndex = 0
        '
        'txtLoopBFatrKfp2SteadyState
        '
        Me.txtLoopBFatrKfp2SteadyState.Enabled = False
        Me.txtLoopBFatrKfp2SteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBFatrKfp2SteadyState.Location = New System.Drawing.Point(28, 124)
        Me.txtLoopBFatrKfp2SteadyState.Name = "txtLoopBFatrKfp2SteadyState"
        Me.txtLoopBFatrKfp2SteadyState.ReadOnly = True
        Me.txtLoopBFatrKfp2SteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBFatrKfp2SteadyState.TabIndex = 55
        Me.txtLoopBFatrKfp2SteadyState.TabStop = False
        Me.txtLoopBFatrKfp2SteadyState.Text = "100"
        '
        'txtLoopBFatrKfp1SteadyState
        '
        Me.txtLoopBFatrKfp1SteadyState.Enabled = False
        Me.txtLoopBFatrKfp1SteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBFatrKfp1SteadyState.Location = New System.Drawing.Point(28, 97)
        Me.txtLoopBFatrKfp1SteadyState.Name = "txtLoopBFatrKfp1SteadyState"
        Me.txtLoopBFatrKfp1SteadyState.ReadOnly = True
        Me.txtLoopBFatrKfp1SteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBFatrKfp1SteadyState.TabIndex = 54
        Me.txtLoopBFatrKfp1SteadyState.TabStop = False
        Me.txtLoopBFatrKfp1SteadyState.Text = "100"
        '
        'txtLoopBFatrKdSteadyState
        '
        Me.txtLoopBFatrKdSteadyState.Enabled = False
        Me.txtLoopBFatrKdSteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBFatrKdSteadyState.Location = New System.Drawing.Point(28, 70)
        Me.txtLoopBFatrKdSteadyState.Name = "txtLoopBFatrKdSteadyState"
        Me.txtLoopBFatrKdSteadyState.ReadOnly = True
        Me.txtLoopBFatrKdSteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBFatrKdSteadyState.TabIndex = 53
        Me.txtLoopBFatrKdSteadyState.TabStop = False
        Me.txtLoopBFatrKdSteadyState.Text = "100"
        '
        'txtLoopBFatrKpSteadyState
        '
        Me.txtLoopBFatrKpSteadyState.Enabled = False
        Me.txtLoopBFatrKpSteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBFatrKpSteadyState.Location = New System.Drawing.Point(28, 43)
        Me.txtLoopBFatrKpSteadyState.Name = "txtLoopBFatrKpSteadyState"
        Me.txtLoopBFatrKpSteadyState.ReadOnly = True
        Me.txtLoopBFatrKpSteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBFatrKpSteadyState.TabIndex = 52
        Me.txtLoopBFatrKpSteadyState.TabStop = False
        Me.txtLoopBFatrKpSteadyState.Text = "100"
        '
        'GroupBox40
        '
        Me.GroupBox40.Controls.Add(Me.txtLoopBFatrKfp2Actual)
        Me.GroupBox40.Controls.Add(Me.txtLoopBFatrKfp1Actual)
        Me.GroupBox40.Controls.Add(Me.txtLoopBFatrKdActual)
        Me.GroupBox40.Controls.Add(Me.txtLoopBFatrKpActual)
        Me.GroupBox40.Location = New System.Drawing.Point(158, 85)
        Me.GroupBox40.Name = "GroupBox40"
        Me.GroupBox40.Size = New System.Drawing.Size(62, 129)
        Me.GroupBox40.TabIndex = 15
        Me.GroupBox40.TabStop = False
        Me.GroupBox40.Text = "Actual"
        '
        'txtLoopBFatrKfp2Actual
        '
        Me.txtLoopBFatrKfp2Actual.Enabled = False
        Me.txtLoopBFatrKfp2Actual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBFatrKfp2Actual.Location = New System.Drawing.Point(15, 101)
        Me.txtLoopBFatrKfp2Actual.Name = "txtLoopBFatrKfp2Actual"
        Me.txtLoopBFatrKfp2Actual.ReadOnly = True
        Me.txtLoopBFatrKfp2Actual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBFatrKfp2Actual.TabIndex = 54
        Me.txtLoopBFatrKfp2Actual.TabStop = False
        Me.txtLoopBFatrKfp2Actual.Text = "100"
        '
        'txtLoopBFatrKfp1Actual
        '
        Me.txtLoopBFatrKfp1Actual.Enabled = False
        Me.txtLoopBFatrKfp1Actual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBFatrKfp1Actual.Location = New System.Drawing.Point(15, 74)
        Me.txtLoopBFatrKfp1Actual.Name = "txtLoopBFatrKfp1Actual"
        Me.txtLoopBFatrKfp1Actual.ReadOnly = True
        Me.txtLoopBFatrKfp1Actual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBFatrKfp1Actual.TabIndex = 53
        Me.txtLoopBFatrKfp1Actual.TabStop = False
        Me.txtLoopBFatrKfp1Actual.Text = "100"
        '
        'txtLoopBFatrKdActual
        '
        Me.txtLoopBFatrKdActual.Enabled = False
        Me.txtLoopBFatrKdActual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBFatrKdActual.Location = New System.Drawing.Point(15, 47)
        Me.txtLoopBFatrKdActual.Name = "txtLoopBFatrKdActual"
        Me.txtLoopBFatrKdActual.ReadOnly = True
        Me.txtLoopBFatrKdActual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBFatrKdActual.TabIndex = 52
        Me.txtLoopBFatrKdActual.TabStop = False
        Me.txtLoopBFatrKdActual.Text = "100"
        '
        'txtLoopBFatrKpActual
        '
        Me.txtLoopBFatrKpActual.Enabled = False
        Me.txtLoopBFatrKpActual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBFatrKpActual.Location = New System.Drawing.Point(15, 20)
        Me.txtLoopBFatrKpActual.Name = "txtLoopBFatrKpActual"
        Me.txtLoopBFatrKpActual.ReadOnly = True
        Me.txtLoopBFatrKpActual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBFatrKpActual.TabIndex = 51
        Me.txtLoopBFatrKpActual.TabStop = False
        Me.txtLoopBFatrKpActual.Text = "100"
        '
        'GroupBox41
        '
        Me.GroupBox41.Controls.Add(Me.nudLoopBFatrKfp2Delta)
        Me.GroupBox41.Controls.Add(Me.nudLoopBFatrKfp1Delta)
        Me.GroupBox41.Controls.Add(Me.nudLoopBFatrKdDelta)
        Me.GroupBox41.Controls.Add(Me.nudLoopBFatrKpDelta)
        Me.GroupBox41.Location = New System.Drawing.Point(53, 85)
        Me.GroupBox41.Name = "GroupBox41"
        Me.GroupBox41.Size = New System.Drawing.Size(99, 129)
        Me.GroupBox41.TabIndex = 14
        Me.GroupBox41.TabStop = False
        Me.GroupBox41.Text = "Delta"
        '
        'nudLoopBFatrKfp2Delta
        '
        Me.nudLoopBFatrKfp2Delta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopBFatrKfp2Delta.Location = New System.Drawing.Point(10, 100)
        Me.nudLoopBFatrKfp2Delta.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLoopBFatrKfp2Delta.Minimum = New Decimal(New Integer() {14, 0, 0, -2147483648})
        Me.nudLoopBFatrKfp2Delta.Name = "nudLoopBFatrKfp2Delta"
        Me.nudLoopBFatrKfp2Delta.Size = New System.Drawing.Size(52, 22)
        Me.nudLoopBFatrKfp2Delta.TabIndex = 7
        Me.nudLoopBFatrKfp2Delta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBFatrKfp2Delta.Value = New Decimal(New Integer() {14, 0, 0, -2147483648})
        '
        'nudLoopBFatrKfp1Delta
        '
        Me.nudLoopBFatrKfp1Delta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopBFatrKfp1Delta.Location = New System.Drawing.Point(10, 74)
        Me.nudLoopBFatrKfp1Delta.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLoopBFatrKfp1Delta.Minimum = New Decimal(New Integer() {14, 0, 0, -2147483648})
        Me.nudLoopBFatrKfp1Delta.Name = "nudLoopBFatrKfp1Delta"
        Me.nudLoopBFatrKfp1Delta.Size = New System.Drawing.Size(52, 22)
        Me.nudLoopBFatrKfp1Delta.TabIndex = 6
        Me.nudLoopBFatrKfp1Delta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBFatrKfp1Delta.Value = New Decimal(New Integer() {14, 0, 0, -2147483648})
        '
        'nudLoopBFatrKdDelta
        '
        Me.nudLoopBFatrKdDelta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopBFatrKdDelta.Location = New System.Drawing.Point(10, 47)
        Me.nudLoopBFatrKdDelta.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLoopBFatrKdDelta.Minimum = New Decimal(New Integer() {14, 0, 0, -2147483648})
        Me.nudLoopBFatrKdDelta.Name = "nudLoopBFatrKdDelta"
        Me.nudLoopBFatrKdDelta.Size = New System.Drawing.Size(52, 22)
        Me.nudLoopBFatrKdDelta.TabIndex = 5
        Me.nudLoopBFatrKdDelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBFatrKdDelta.Value = New Decimal(New Integer() {14, 0, 0, -2147483648})
        '
        'nudLoopBFatrKpDelta
        '
        Me.nudLoopBFatrKpDelta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopBFatrKpDelta.Location = New System.Drawing.Point(10, 20)
        Me.nudLoopBFatrKpDelta.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLoopBFatrKpDelta.Minimum = New Decimal(New Integer() {14, 0, 0, -2147483648})
        Me.nudLoopBFatrKpDelta.Name = "nudLoopBFatrKpDelta"
        Me.nudLoopBFatrKpDelta.Size = New System.Drawing.Size(52, 22)
        Me.nudLoopBFatrKpDelta.TabIndex = 4
        Me.nudLoopBFatrKpDelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBFatrKpDelta.Value = New Decimal(New Integer() {14, 0, 0, -2147483648})
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(13, 188)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(34, 15)
        Me.Label97.TabIndex = 4
        Me.Label97.Text = "kfp2"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(13, 161)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(34, 15)
        Me.Label98.TabIndex = 3
        Me.Label98.Text = "kfp1"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(13, 135)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(23, 15)
        Me.Label99.TabIndex = 2
        Me.Label99.Text = "Kd"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(13, 107)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(23, 15)
        Me.Label100.TabIndex = 1
        Me.Label100.Text = "Kp"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(13, 32)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(135, 15)
        Me.Label101.TabIndex = 0
        Me.Label101.Text = "Adjust PID Coefficient"
        '
        'GroupBox42
        '
        Me.GroupBox42.Controls.Add(Me.Label102)
        Me.GroupBox42.Controls.Add(Me.PanelcboLoopBFatrDisabledAutoPhasing)
        Me.GroupBox42.Controls.Add(Me.PanelcboLoopBFatrDisabledAtrl)
        Me.GroupBox42.Controls.Add(Me.PanelcboLoopBFatrDisabledAtrh)
        Me.GroupBox42.Controls.Add(Me.Label103)
        Me.GroupBox42.Controls.Add(Me.Label104)
        Me.GroupBox42.Location = New System.Drawing.Point(13, 204)
        Me.GroupBox42.Name = "GroupBox42"
        Me.GroupBox42.Size = New System.Drawing.Size(306, 108)
        Me.GroupBox42.TabIndex = 9
        Me.GroupBox42.TabStop = False
        Me.GroupBox42.Text = "Behavior Change During Fatr"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(6, 81)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(139, 15)
        Me.Label102.TabIndex = 4
        Me.Label102.Text = "Disabled Auto Phasing"
        '
        'PanelcboLoopBFatrDisabledAutoPhasing
        '
        Me.PanelcboLoopBFatrDisabledAutoPhasing.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBFatrDisabledAutoPhasing.Controls.Add(Me.cboLoopBFatrDisabledAutoPhasing)
        Me.PanelcboLoopBFatrDisabledAutoPhasing.Location = New System.Drawing.Point(148, 76)
        Me.PanelcboLoopBFatrDisabledAutoPhasing.Name = "PanelcboLoopBFatrDisabledAutoPhasing"
        Me.PanelcboLoopBFatrDisabledAutoPhasing.Size = New System.Drawing.Size(125, 23)
        Me.PanelcboLoopBFatrDisabledAutoPhasing.TabIndex = 68
        '
        'cboLoopBFatrDisabledAutoPhasing
        '
        Me.cboLoopBFatrDisabledAutoPhasing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBFatrDisabledAutoPhasing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBFatrDisabledAutoPhasing.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBFatrDisabledAutoPhasing.FormattingEnabled = True
        Me.cboLoopBFatrDisabledAutoPhasing.Items.AddRange(New Object() {"No change", "For Detector 1", "For Detector 2"})
        Me.cboLoopBFatrDisabledAutoPhasing.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBFatrDisabledAutoPhasing.Name = "cboLoopBFatrDisabledAutoPhasing"
        Me.cboLoopBFatrDisabledAutoPhasing.Size = New System.Drawing.Size(123, 23)
        Me.cboLoopBFatrDisabledAutoPhasing.TabIndex = 2
        '
        'PanelcboLoopBFatrDisabledAtrl
        '
        Me.PanelcboLoopBFatrDisabledAtrl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBFatrDisabledAtrl.Controls.Add(Me.cboLoopBFatrDisabledAtrl)
        Me.PanelcboLoopBFatrDisabledAtrl.Location = New System.Drawing.Point(148, 46)
        Me.PanelcboLoopBFatrDisabledAtrl.Name = "PanelcboLoopBFatrDisabledAtrl"
        Me.PanelcboLoopBFatrDisabledAtrl.Size = New System.Drawing.Size(125, 23)
        Me.PanelcboLoopBFatrDisabledAtrl.TabIndex = 68
        '
        'cboLoopBFatrDisabledAtrl
        '
        Me.cboLoopBFatrDisabledAtrl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBFatrDisabledAtrl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBFatrDisabledAtrl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBFatrDisabledAtrl.FormattingEnabled = True
        Me.cboLoopBFatrDisabledAtrl.Items.AddRange(New Object() {"No change", "For Detector 1", "For Detector 2"})
        Me.cboLoopBFatrDisabledAtrl.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBFatrDisabledAtrl.Name = "cboLoopBFatrDisabledAtrl"
        Me.cboLoopBFatrDisabledAtrl.Size = New System.Drawing.Size(123, 23)
        Me.cboLoopBFatrDisabledAtrl.TabIndex = 1
        '
        'PanelcboLoopBFatrDisabledAtrh
        '
        Me.PanelcboLoopBFatrDisabledAtrh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBFatrDisabledAtrh.Controls.Add(Me.cboLoopBFatrDisabledAtrh)
        Me.PanelcboLoopBFatrDisabledAtrh.Location = New System.Drawing.Point(148, 17)
        Me.PanelcboLoopBFatrDisabledAtrh.Name = "PanelcboLoopBFatrDisabledAtrh"
        Me.PanelcboLoopBFatrDisabledAtrh.Size = New System.Drawing.Size(125, 23)
        Me.PanelcboLoopBFatrDisabledAtrh.TabIndex = 67
        '
        'cboLoopBFatrDisabledAtrh
        '
        Me.cboLoopBFatrDisabledAtrh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBFatrDisabledAtrh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBFatrDisabledAtrh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBFatrDisabledAtrh.FormattingEnabled = True
        Me.cboLoopBFatrDisabledAtrh.Items.AddRange(New Object() {"No change", "For Detector 1", "For Detector 2"})
        Me.cboLoopBFatrDisabledAtrh.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBFatrDisabledAtrh.Name = "cboLoopBFatrDisabledAtrh"
        Me.cboLoopBFatrDisabledAtrh.Size = New System.Drawing.Size(123, 23)
        Me.cboLoopBFatrDisabledAtrh.TabIndex = 0
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(6, 50)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(114, 15)
        Me.Label103.TabIndex = 2
        Me.Label103.Text = "Disabled Int. ATRL"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(6, 22)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(95, 15)
        Me.Label104.TabIndex = 0
        Me.Label104.Text = "Disabled ATRH"
        '
        'GroupBox43
        '
        Me.GroupBox43.Controls.Add(Me.nudLoopBFatrIbalKp)
        Me.GroupBox43.Controls.Add(Me.PanelcboLoopBFatrSwitchIbal)
        Me.GroupBox43.Controls.Add(Me.Label105)
        Me.GroupBox43.Controls.Add(Me.Label106)
        Me.GroupBox43.Location = New System.Drawing.Point(325, 204)
        Me.GroupBox43.Name = "GroupBox43"
        Me.GroupBox43.Size = New System.Drawing.Size(291, 73)
        Me.GroupBox43.TabIndex = 8
        Me.GroupBox43.TabStop = False
        Me.GroupBox43.Text = "Fatr Current Balance"
        '
        'nudLoopBFatrIbalKp
        '
        Me.nudLoopBFatrIbalKp.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopBFatrIbalKp.Location = New System.Drawing.Point(143, 47)
        Me.nudLoopBFatrIbalKp.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBFatrIbalKp.Name = "nudLoopBFatrIbalKp"
        Me.nudLoopBFatrIbalKp.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBFatrIbalKp.TabIndex = 1
        Me.nudLoopBFatrIbalKp.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'PanelcboLoopBFatrSwitchIbal
        '
        Me.PanelcboLoopBFatrSwitchIbal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBFatrSwitchIbal.Controls.Add(Me.cboLoopBFatrSwitchIbal)
        Me.PanelcboLoopBFatrSwitchIbal.Location = New System.Drawing.Point(144, 12)
        Me.PanelcboLoopBFatrSwitchIbal.Name = "PanelcboLoopBFatrSwitchIbal"
        Me.PanelcboLoopBFatrSwitchIbal.Size = New System.Drawing.Size(125, 23)
        Me.PanelcboLoopBFatrSwitchIbal.TabIndex = 69
        '
        'cboLoopBFatrSwitchIbal
        '
        Me.cboLoopBFatrSwitchIbal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBFatrSwitchIbal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBFatrSwitchIbal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBFatrSwitchIbal.FormattingEnabled = True
        Me.cboLoopBFatrSwitchIbal.Items.AddRange(New Object() {"No change", "For Detector 1", "For Detector 2"})
        Me.cboLoopBFatrSwitchIbal.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBFatrSwitchIbal.Name = "cboLoopBFatrSwitchIbal"
        Me.cboLoopBFatrSwitchIbal.Size = New System.Drawing.Size(123, 23)
        Me.cboLoopBFatrSwitchIbal.TabIndex = 0
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(6, 49)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(83, 15)
        Me.Label105.TabIndex = 9
        Me.Label105.Text = "FATR Ibal Kp"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(6, 17)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(139, 15)
        Me.Label106.TabIndex = 0
        Me.Label106.Text = "Switch Ibal Coefficient"
        '
        'GroupBox44
        '
        Me.GroupBox44.Controls.Add(Me.GroupBox45)
        Me.GroupBox44.Controls.Add(Me.GroupBox46)
        Me.GroupBox44.Location = New System.Drawing.Point(13, 102)
        Me.GroupBox44.Name = "GroupBox44"
        Me.GroupBox44.Size = New System.Drawing.Size(568, 96)
        Me.GroupBox44.TabIndex = 2
        Me.GroupBox44.TabStop = False
        Me.GroupBox44.Text = "Fatr Detector"
        '
        'GroupBox45
        '
        Me.GroupBox45.Controls.Add(Me.nudLoopBFatrDetector2MinFreq)
        Me.GroupBox45.Controls.Add(Me.Label107)
        Me.GroupBox45.Controls.Add(Me.Label108)
        Me.GroupBox45.Controls.Add(Me.txtLoopBFatrDetector2MinFrequency)
        Me.GroupBox45.Controls.Add(Me.nudLoopBFatrDetector2VerrorThreshold)
        Me.GroupBox45.Controls.Add(Me.Label109)
        Me.GroupBox45.Controls.Add(Me.Label110)
        Me.GroupBox45.Location = New System.Drawing.Point(287, 20)
        Me.GroupBox45.Name = "GroupBox45"
        Me.GroupBox45.Size = New System.Drawing.Size(275, 67)
        Me.GroupBox45.TabIndex = 8
        Me.GroupBox45.TabStop = False
        Me.GroupBox45.Text = "Detector 2"
        '
        'nudLoopBFatrDetector2MinFreq
        '
        Me.nudLoopBFatrDetector2MinFreq.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBFatrDetector2MinFreq.Location = New System.Drawing.Point(122, 14)
        Me.nudLoopBFatrDetector2MinFreq.Maximum = New Decimal(New Integer() {75, 0, 0, 0})
        Me.nudLoopBFatrDetector2MinFreq.Name = "nudLoopBFatrDetector2MinFreq"
        Me.nudLoopBFatrDetector2MinFreq.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBFatrDetector2MinFreq.TabIndex = 9
        Me.nudLoopBFatrDetector2MinFreq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBFatrDetector2MinFreq.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(170, 44)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(27, 15)
        Me.Label107.TabIndex = 8
        Me.Label107.Text = "mV"
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(241, 18)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(31, 15)
        Me.Label108.TabIndex = 7
        Me.Label108.Text = "KHz"
        '
        'txtLoopBFatrDetector2MinFrequency
        '
        Me.txtLoopBFatrDetector2MinFrequency.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBFatrDetector2MinFrequency.Location = New System.Drawing.Point(173, 14)
        Me.txtLoopBFatrDetector2MinFrequency.Name = "txtLoopBFatrDetector2MinFrequency"
        Me.txtLoopBFatrDetector2MinFrequency.ReadOnly = True
        Me.txtLoopBFatrDetector2MinFrequency.Size = New System.Drawing.Size(66, 22)
        Me.txtLoopBFatrDetector2MinFrequency.TabIndex = 4
        Me.txtLoopBFatrDetector2MinFrequency.TabStop = False
        Me.txtLoopBFatrDetector2MinFrequency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBFatrDetector2VerrorThreshold
        '
        Me.nudLoopBFatrDetector2VerrorThreshold.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBFatrDetector2VerrorThreshold.Location = New System.Drawing.Point(122, 42)
        Me.nudLoopBFatrDetector2VerrorThreshold.Maximum = New Decimal(New Integer() {75, 0, 0, 0})
        Me.nudLoopBFatrDetector2VerrorThreshold.Name = "nudLoopBFatrDetector2VerrorThreshold"
        Me.nudLoopBFatrDetector2VerrorThreshold.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBFatrDetector2VerrorThreshold.TabIndex = 1
        Me.nudLoopBFatrDetector2VerrorThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBFatrDetector2VerrorThreshold.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(6, 44)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(108, 15)
        Me.Label109.TabIndex = 2
        Me.Label109.Text = "Verror Threshold:"
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(6, 17)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(97, 15)
        Me.Label110.TabIndex = 0
        Me.Label110.Text = "Min Frequency:"
        '
        'GroupBox46
        '
        Me.GroupBox46.Controls.Add(Me.nudLoopBFatrDetector1MinFreq)
        Me.GroupBox46.Controls.Add(Me.Label111)
        Me.GroupBox46.Controls.Add(Me.Label112)
        Me.GroupBox46.Controls.Add(Me.txtLoopBFatrDetector1MinFrequency)
        Me.GroupBox46.Controls.Add(Me.nudLoopBFatrDetector1VerrorThreshold)
        Me.GroupBox46.Controls.Add(Me.Label113)
        Me.GroupBox46.Controls.Add(Me.Label114)
        Me.GroupBox46.Location = New System.Drawing.Point(6, 20)
        Me.GroupBox46.Name = "GroupBox46"
        Me.GroupBox46.Size = New System.Drawing.Size(275, 67)
        Me.GroupBox46.TabIndex = 7
        Me.GroupBox46.TabStop = False
        Me.GroupBox46.Text = "Detector 1"
        '
        'nudLoopBFatrDetector1MinFreq
        '
        Me.nudLoopBFatrDetector1MinFreq.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBFatrDetector1MinFreq.Location = New System.Drawing.Point(122, 15)
        Me.nudLoopBFatrDetector1MinFreq.Maximum = New Decimal(New Integer() {75, 0, 0, 0})
        Me.nudLoopBFatrDetector1MinFreq.Name = "nudLoopBFatrDetector1MinFreq"
        Me.nudLoopBFatrDetector1MinFreq.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBFatrDetector1MinFreq.TabIndex = 9
        Me.nudLoopBFatrDetector1MinFreq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBFatrDetector1MinFreq.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(170, 44)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(27, 15)
        Me.Label111.TabIndex = 8
        Me.Label111.Text = "mV"
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Location = New System.Drawing.Point(241, 19)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(31, 15)
        Me.Label112.TabIndex = 7
        Me.Label112.Text = "KHz"
        '
        'txtLoopBFatrDetector1MinFrequency
        '
        Me.txtLoopBFatrDetector1MinFrequency.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBFatrDetector1MinFrequency.Location = New System.Drawing.Point(173, 15)
        Me.txtLoopBFatrDetector1MinFrequency.Name = "txtLoopBFatrDetector1MinFrequency"
        Me.txtLoopBFatrDetector1MinFrequency.ReadOnly = True
        Me.txtLoopBFatrDetector1MinFrequency.Size = New System.Drawing.Size(66, 22)
        Me.txtLoopBFatrDetector1MinFrequency.TabIndex = 4
        Me.txtLoopBFatrDetector1MinFrequency.TabStop = False
        Me.txtLoopBFatrDetector1MinFrequency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBFatrDetector1VerrorThreshold
        '
        Me.nudLoopBFatrDetector1VerrorThreshold.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBFatrDetector1VerrorThreshold.Location = New System.Drawing.Point(122, 42)
        Me.nudLoopBFatrDetector1VerrorThreshold.Maximum = New Decimal(New Integer() {75, 0, 0, 0})
        Me.nudLoopBFatrDetector1VerrorThreshold.Name = "nudLoopBFatrDetector1VerrorThreshold"
        Me.nudLoopBFatrDetector1VerrorThreshold.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBFatrDetector1VerrorThreshold.TabIndex = 1
        Me.nudLoopBFatrDetector1VerrorThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBFatrDetector1VerrorThreshold.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(6, 44)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(108, 15)
        Me.Label113.TabIndex = 2
        Me.Label113.Text = "Verror Threshold:"
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(6, 17)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(97, 15)
        Me.Label114.TabIndex = 0
        Me.Label114.Text = "Min Frequency:"
        '
        'btnLoopBDisableFatr
        '
        Me.btnLoopBDisableFatr.Location = New System.Drawing.Point(362, 38)
        Me.btnLoopBDisableFatr.Name = "btnLoopBDisableFatr"
        Me.btnLoopBDisableFatr.Size = New System.Drawing.Size(171, 36)
        Me.btnLoopBDisableFatr.TabIndex = 0
        Me.btnLoopBDisableFatr.Text = "Disable FATR Behavior"
        Me.btnLoopBDisableFatr.UseVisualStyleBackColor = True
        '
        'tbcLoopBDVID
        '
        Me.tbcLoopBDVID.BackColor = System.Drawing.Color.Azure
        Me.tbcLoopBDVID.Controls.Add(Me.lblLoopBDvidSlewRateBoostUnits)
        Me.tbcLoopBDVID.Controls.Add(Me.nudLoopBDvidSlewRateBoost)
        Me.tbcLoopBDVID.Controls.Add(Me.lblLoopBDvidSlewRateBoost)
        Me.tbcLoopBDVID.Controls.Add(Me.GroupBox47)
        Me.tbcLoopBDVID.Controls.Add(Me.grp)
    End Sub

End Class
