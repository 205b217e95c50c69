Partial Class SequoiaNonLinearControl
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        '
        'Label14
        '
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(105, 15)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "ATRL Hysteresis:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(176, 80)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 15)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "mV"
        '
        'nudLoopAAtrlOnThreshold
        '
        Me.nudLoopAAtrlOnThreshold.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAAtrlOnThreshold.Location = New System.Drawing.Point(128, 78)
        Me.nudLoopAAtrlOnThreshold.Maximum = New Decimal(New Integer() {155, 0, 0, 0})
        Me.nudLoopAAtrlOnThreshold.Name = "nudLoopAAtrlOnThreshold"
        Me.nudLoopAAtrlOnThreshold.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopAAtrlOnThreshold.TabIndex = 13
        Me.nudLoopAAtrlOnThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(4, 81)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(122, 15)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "ATRL On Threshold:"
        '
        'btnLoopAAtrlDefaultHiZSetting
        '
        Me.btnLoopAAtrlDefaultHiZSetting.Location = New System.Drawing.Point(11, 20)
        Me.btnLoopAAtrlDefaultHiZSetting.Name = "btnLoopAAtrlDefaultHiZSetting"
        Me.btnLoopAAtrlDefaultHiZSetting.Size = New System.Drawing.Size(171, 36)
        Me.btnLoopAAtrlDefaultHiZSetting.TabIndex = 0
        Me.btnLoopAAtrlDefaultHiZSetting.Text = "Default Hi-Z ATRL Setting"
        Me.btnLoopAAtrlDefaultHiZSetting.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBox8)
        Me.GroupBox4.Controls.Add(Me.GroupBox7)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.GroupBox6)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 256)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(368, 114)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "PID Coefficient"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.PanelcboLoopAAtrPhaseCount)
        Me.GroupBox8.Controls.Add(Me.txtLoopAAtrKpSteadyState)
        Me.GroupBox8.Controls.Add(Me.txtLoopAAtrKiSteadyState)
        Me.GroupBox8.Location = New System.Drawing.Point(251, 11)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(101, 99)
        Me.GroupBox8.TabIndex = 12
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Steady State"
        '
        'PanelcboLoopAAtrPhaseCount
        '
        Me.PanelcboLoopAAtrPhaseCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAAtrPhaseCount.Controls.Add(Me.cboLoopAAtrPhaseCount)
        Me.PanelcboLoopAAtrPhaseCount.Location = New System.Drawing.Point(23, 15)
        Me.PanelcboLoopAAtrPhaseCount.Name = "PanelcboLoopAAtrPhaseCount"
        Me.PanelcboLoopAAtrPhaseCount.Size = New System.Drawing.Size(60, 25)
        Me.PanelcboLoopAAtrPhaseCount.TabIndex = 69
        '
        'cboLoopAAtrPhaseCount
        '
        Me.cboLoopAAtrPhaseCount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAAtrPhaseCount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrPhaseCount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAAtrPhaseCount.FormattingEnabled = True
        Me.cboLoopAAtrPhaseCount.Items.AddRange(New Object() {"1 Ph"})
        Me.cboLoopAAtrPhaseCount.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAAtrPhaseCount.Name = "cboLoopAAtrPhaseCount"
        Me.cboLoopAAtrPhaseCount.Size = New System.Drawing.Size(58, 23)
        Me.cboLoopAAtrPhaseCount.TabIndex = 5
        '
        'txtLoopAAtrKpSteadyState
        '
        Me.txtLoopAAtrKpSteadyState.Enabled = False
        Me.txtLoopAAtrKpSteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAAtrKpSteadyState.Location = New System.Drawing.Point(24, 70)
        Me.txtLoopAAtrKpSteadyState.Name = "txtLoopAAtrKpSteadyState"
        Me.txtLoopAAtrKpSteadyState.ReadOnly = True
        Me.txtLoopAAtrKpSteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAAtrKpSteadyState.TabIndex = 53
        Me.txtLoopAAtrKpSteadyState.Text = "100"
        Me.txtLoopAAtrKpSteadyState.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopAAtrKiSteadyState
        '
        Me.txtLoopAAtrKiSteadyState.Enabled = False
        Me.txtLoopAAtrKiSteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAAtrKiSteadyState.Location = New System.Drawing.Point(24, 43)
        Me.txtLoopAAtrKiSteadyState.Name = "txtLoopAAtrKiSteadyState"
        Me.txtLoopAAtrKiSteadyState.ReadOnly = True
        Me.txtLoopAAtrKiSteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAAtrKiSteadyState.TabIndex = 52
        Me.txtLoopAAtrKiSteadyState.Text = "100"
        Me.txtLoopAAtrKiSteadyState.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.txtLoopAAtrKpActual)
        Me.GroupBox7.Controls.Add(Me.txtLoopAAtrKiActual)
        Me.GroupBox7.Location = New System.Drawing.Point(177, 32)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(60, 75)
        Me.GroupBox7.TabIndex = 11
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Actual"
        '
        'txtLoopAAtrKpActual
        '
        Me.txtLoopAAtrKpActual.Enabled = False
        Me.txtLoopAAtrKpActual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAAtrKpActual.Location = New System.Drawing.Point(12, 47)
        Me.txtLoopAAtrKpActual.Name = "txtLoopAAtrKpActual"
        Me.txtLoopAAtrKpActual.ReadOnly = True
        Me.txtLoopAAtrKpActual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAAtrKpActual.TabIndex = 52
        Me.txtLoopAAtrKpActual.Text = "100"
        Me.txtLoopAAtrKpActual.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopAAtrKiActual
        '
        Me.txtLoopAAtrKiActual.Enabled = False
        Me.txtLoopAAtrKiActual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAAtrKiActual.Location = New System.Drawing.Point(12, 20)
        Me.txtLoopAAtrKiActual.Name = "txtLoopAAtrKiActual"
        Me.txtLoopAAtrKiActual.ReadOnly = True
        Me.txtLoopAAtrKiActual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAAtrKiActual.TabIndex = 51
        Me.txtLoopAAtrKiActual.Text = "100"
        Me.txtLoopAAtrKiActual.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(5, 82)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(94, 15)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "ATRH Kp (AVP)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(39, 55)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 15)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Ki (ATRL)"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.nudLoopAAtrKpDelta)
        Me.GroupBox6.Controls.Add(Me.nudLoopAAtrlKiDelta)
        Me.GroupBox6.Location = New System.Drawing.Point(103, 32)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(62, 75)
        Me.GroupBox6.TabIndex = 10
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Delta"
        '
        'nudLoopAAtrKpDelta
        '
        Me.nudLoopAAtrKpDelta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAAtrKpDelta.Location = New System.Drawing.Point(6, 47)
        Me.nudLoopAAtrKpDelta.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.nudLoopAAtrKpDelta.Name = "nudLoopAAtrKpDelta"
        Me.nudLoopAAtrKpDelta.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopAAtrKpDelta.TabIndex = 5
        Me.nudLoopAAtrKpDelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopAAtrlKiDelta
        '
        Me.nudLoopAAtrlKiDelta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAAtrlKiDelta.Location = New System.Drawing.Point(6, 20)
        Me.nudLoopAAtrlKiDelta.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLoopAAtrlKiDelta.Minimum = New Decimal(New Integer() {14, 0, 0, -2147483648})
        Me.nudLoopAAtrlKiDelta.Name = "nudLoopAAtrlKiDelta"
        Me.nudLoopAAtrlKiDelta.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopAAtrlKiDelta.TabIndex = 4
        Me.nudLoopAAtrlKiDelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox2)
        Me.GroupBox3.Controls.Add(Me.GroupBox1)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(368, 209)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Loading - ATRH"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PanelcboLoopAAtrh2OnTime)
        Me.GroupBox2.Controls.Add(Me.PanelcboLoopAAtrh2OffTime)
        Me.GroupBox2.Controls.Add(Me.Label146)
        Me.GroupBox2.Controls.Add(Me.PanelcboLoopAAtrh2Control)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.nudLoopAAtrh2Threshold)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 93)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(355, 112)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ATRH2"
        '
        'PanelcboLoopAAtrh2OnTime
        '
        Me.PanelcboLoopAAtrh2OnTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAAtrh2OnTime.Controls.Add(Me.cboLoopAAtrh2OnTime)
        Me.PanelcboLoopAAtrh2OnTime.Location = New System.Drawing.Point(240, 78)
        Me.PanelcboLoopAAtrh2OnTime.Name = "PanelcboLoopAAtrh2OnTime"
        Me.PanelcboLoopAAtrh2OnTime.Size = New System.Drawing.Size(60, 25)
        Me.PanelcboLoopAAtrh2OnTime.TabIndex = 67
        '
        'cboLoopAAtrh2OnTime
        '
        Me.cboLoopAAtrh2OnTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAAtrh2OnTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrh2OnTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAAtrh2OnTime.FormattingEnabled = True
        Me.cboLoopAAtrh2OnTime.Items.AddRange(New Object() {"50", "100", "150", "200", "250", "300", "350", "400"})
        Me.cboLoopAAtrh2OnTime.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAAtrh2OnTime.Name = "cboLoopAAtrh2OnTime"
        Me.cboLoopAAtrh2OnTime.Size = New System.Drawing.Size(58, 23)
        Me.cboLoopAAtrh2OnTime.TabIndex = 7
        '
        'PanelcboLoopAAtrh2OffTime
        '
        Me.PanelcboLoopAAtrh2OffTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAAtrh2OffTime.Controls.Add(Me.cboLoopAAtrh2OffTime)
        Me.PanelcboLoopAAtrh2OffTime.Location = New System.Drawing.Point(80, 77)
        Me.PanelcboLoopAAtrh2OffTime.Name = "PanelcboLoopAAtrh2OffTime"
        Me.PanelcboLoopAAtrh2OffTime.Size = New System.Drawing.Size(60, 25)
        Me.PanelcboLoopAAtrh2OffTime.TabIndex = 68
        '
        'cboLoopAAtrh2OffTime
        '
        Me.cboLoopAAtrh2OffTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAAtrh2OffTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrh2OffTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAAtrh2OffTime.FormattingEnabled = True
        Me.cboLoopAAtrh2OffTime.Items.AddRange(New Object() {"300", "400", "450", "500", "550", "600", "800", "1000"})
        Me.cboLoopAAtrh2OffTime.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAAtrh2OffTime.Name = "cboLoopAAtrh2OffTime"
        Me.cboLoopAAtrh2OffTime.Size = New System.Drawing.Size(58, 23)
        Me.cboLoopAAtrh2OffTime.TabIndex = 4
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Location = New System.Drawing.Point(173, 54)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(27, 15)
        Me.Label146.TabIndex = 11
        Me.Label146.Text = "mV"
        '
        'PanelcboLoopAAtrh2Control
        '
        Me.PanelcboLoopAAtrh2Control.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAAtrh2Control.Controls.Add(Me.cboLoopAAtrh2Control)
        Me.PanelcboLoopAAtrh2Control.Location = New System.Drawing.Point(122, 15)
        Me.PanelcboLoopAAtrh2Control.Name = "PanelcboLoopAAtrh2Control"
        Me.PanelcboLoopAAtrh2Control.Size = New System.Drawing.Size(210, 23)
        Me.PanelcboLoopAAtrh2Control.TabIndex = 67
        '
        'cboLoopAAtrh2Control
        '
        Me.cboLoopAAtrh2Control.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAAtrh2Control.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrh2Control.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAAtrh2Control.FormattingEnabled = True
        Me.cboLoopAAtrh2Control.Items.AddRange(New Object() {"Disabled", "Enabled with Pulse Control"})
        Me.cboLoopAAtrh2Control.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAAtrh2Control.Name = "cboLoopAAtrh2Control"
        Me.cboLoopAAtrh2Control.Size = New System.Drawing.Size(208, 23)
        Me.cboLoopAAtrh2Control.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(303, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 15)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "ns"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(182, 82)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 15)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "On Time:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(141, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(20, 15)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "ns"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 82)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 15)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Off Time:"
        '
        'nudLoopAAtrh2Threshold
        '
        Me.nudLoopAAtrh2Threshold.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAAtrh2Threshold.Location = New System.Drawing.Point(122, 50)
        Me.nudLoopAAtrh2Threshold.Maximum = New Decimal(New Integer() {155, 0, 0, 0})
        Me.nudLoopAAtrh2Threshold.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAAtrh2Threshold.Name = "nudLoopAAtrh2Threshold"
        Me.nudLoopAAtrh2Threshold.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopAAtrh2Threshold.TabIndex = 3
        Me.nudLoopAAtrh2Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAAtrh2Threshold.Value = New Decimal(New Integer() {155, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "ATRH2 Threshold"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(25, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 15)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "ATRH2 Control"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label70)
        Me.GroupBox1.Controls.Add(Me.PanelcboLoopAAtrh1Control)
        Me.GroupBox1.Controls.Add(Me.nudLoopAAtrh1Threshold)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 20)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(355, 67)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ATRH1"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(172, 45)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(27, 15)
        Me.Label70.TabIndex = 10
        Me.Label70.Text = "mV"
        '
        'PanelcboLoopAAtrh1Control
        '
        Me.PanelcboLoopAAtrh1Control.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAAtrh1Control.Controls.Add(Me.cboLoopAAtrh1Control)
        Me.PanelcboLoopAAtrh1Control.Location = New System.Drawing.Point(122, 12)
        Me.PanelcboLoopAAtrh1Control.Name = "PanelcboLoopAAtrh1Control"
        Me.PanelcboLoopAAtrh1Control.Size = New System.Drawing.Size(210, 23)
        Me.PanelcboLoopAAtrh1Control.TabIndex = 68
        '
        'cboLoopAAtrh1Control
        '
        Me.cboLoopAAtrh1Control.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAAtrh1Control.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrh1Control.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAAtrh1Control.FormattingEnabled = True
        Me.cboLoopAAtrh1Control.Items.AddRange(New Object() {"Disabled", "Enabled with 0.5 Normal Pulse", "Enabled with 0.375 Normal Pulse", "Enabled with 0.25 Normal Pulse", "Enabled with 0.125 Normal Pulse"})
        Me.cboLoopAAtrh1Control.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAAtrh1Control.Name = "cboLoopAAtrh1Control"
        Me.cboLoopAAtrh1Control.Size = New System.Drawing.Size(208, 23)
        Me.cboLoopAAtrh1Control.TabIndex = 1
        '
        'nudLoopAAtrh1Threshold
        '
        Me.nudLoopAAtrh1Threshold.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAAtrh1Threshold.Location = New System.Drawing.Point(122, 42)
        Me.nudLoopAAtrh1Threshold.Maximum = New Decimal(New Integer() {155, 0, 0, 0})
        Me.nudLoopAAtrh1Threshold.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAAtrh1Threshold.Name = "nudLoopAAtrh1Threshold"
        Me.nudLoopAAtrh1Threshold.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopAAtrh1Threshold.TabIndex = 3
        Me.nudLoopAAtrh1Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAAtrh1Threshold.Value = New Decimal(New Integer() {155, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "ATRH1 Threshold"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(25, 18)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(95, 15)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "ATRH1 Control"
        '
        'tabLoopAFatr
        '
        Me.tabLoopAFatr.BackColor = System.Drawing.Color.Azure
        Me.tabLoopAFatr.Controls.Add(Me.GroupBox48)
        Me.tabLoopAFatr.Controls.Add(Me.GroupBox15)
        Me.tabLoopAFatr.Controls.Add(Me.GroupBox14)
        Me.tabLoopAFatr.Controls.Add(Me.GroupBox11)
        Me.tabLoopAFatr.Controls.Add(Me.GroupBox10)
        Me.tabLoopAFatr.Controls.Add(Me.btnLoopADisableFatr)
        Me.tabLoopAFatr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabLoopAFatr.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopAFatr.Name = "tabLoopAFatr"
        Me.tabLoopAFatr.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopAFatr.Size = New System.Drawing.Size(969, 375)
        Me.tabLoopAFatr.TabIndex = 1
        Me.tabLoopAFatr.Text = "FATR"
        '
        'GroupBox48
        '
        Me.GroupBox48.Controls.Add(Me.Label153)
        Me.GroupBox48.Controls.Add(Me.PanelcboLoopAVoutOffset)
        Me.GroupBox48.Controls.Add(Me.nudLoopAOffsetPS1)
        Me.GroupBox48.Controls.Add(Me.Label154)
        Me.GroupBox48.Controls.Add(Me.Label152)
        Me.GroupBox48.Controls.Add(Me.nudLoopAOffsetPS0)
        Me.GroupBox48.Controls.Add(Me.Label150)
        Me.GroupBox48.Controls.Add(Me.Label151)
        Me.GroupBox48.Location = New System.Drawing.Point(622, 252)
        Me.GroupBox48.Name = "GroupBox48"
        Me.GroupBox48.Size = New System.Drawing.Size(337, 116)
        Me.GroupBox48.TabIndex = 11
        Me.GroupBox48.TabStop = False
        Me.GroupBox48.Text = "FATR Vout Offset"
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Location = New System.Drawing.Point(271, 88)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(27, 15)
        Me.Label153.TabIndex = 14
        Me.Label153.Text = "mV"
        '
        'PanelcboLoopAVoutOffset
        '
        Me.PanelcboLoopAVoutOffset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAVoutOffset.Controls.Add(Me.cboLoopAVoutOffset)
        Me.PanelcboLoopAVoutOffset.Location = New System.Drawing.Point(161, 25)
        Me.PanelcboLoopAVoutOffset.Name = "PanelcboLoopAVoutOffset"
        Me.PanelcboLoopAVoutOffset.Size = New System.Drawing.Size(140, 25)
        Me.PanelcboLoopAVoutOffset.TabIndex = 13
        '
        'cboLoopAVoutOffset
        '
        Me.cboLoopAVoutOffset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAVoutOffset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVoutOffset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAVoutOffset.FormattingEnabled = True
        Me.cboLoopAVoutOffset.Items.AddRange(New Object() {"No change", "For Detector 1", "For Detector 2"})
        Me.cboLoopAVoutOffset.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAVoutOffset.Name = "cboLoopAVoutOffset"
        Me.cboLoopAVoutOffset.Size = New System.Drawing.Size(138, 23)
        Me.cboLoopAVoutOffset.TabIndex = 0
        '
        'nudLoopAOffsetPS1
        '
        Me.nudLoopAOffsetPS1.DecimalPlaces = 2
        Me.nudLoopAOffsetPS1.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAOffsetPS1.Location = New System.Drawing.Point(198, 85)
        Me.nudLoopAOffsetPS1.Maximum = New Decimal(New Integer() {75, 0, 0, 0})
        Me.nudLoopAOffsetPS1.Name = "nudLoopAOffsetPS1"
        Me.nudLoopAOffsetPS1.Size = New System.Drawing.Size(71, 22)
        Me.nudLoopAOffsetPS1.TabIndex = 13
        Me.nudLoopAOffsetPS1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAOffsetPS1.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Location = New System.Drawing.Point(32, 88)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(164, 15)
        Me.Label154.TabIndex = 12
        Me.Label154.Text = "Offset voltage in PS1 state"
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Location = New System.Drawing.Point(271, 60)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(27, 15)
        Me.Label152.TabIndex = 11
        Me.Label152.Text = "mV"
        '
        'nudLoopAOffsetPS0
        '
        Me.nudLoopAOffsetPS0.DecimalPlaces = 2
        Me.nudLoopAOffsetPS0.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAOffsetPS0.Location = New System.Drawing.Point(198, 57)
        Me.nudLoopAOffsetPS0.Maximum = New Decimal(New Integer() {75, 0, 0, 0})
        Me.nudLoopAOffsetPS0.Name = "nudLoopAOffsetPS0"
        Me.nudLoopAOffsetPS0.Size = New System.Drawing.Size(71, 22)
        Me.nudLoopAOffsetPS0.TabIndex = 10
        Me.nudLoopAOffsetPS0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAOffsetPS0.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.Location = New System.Drawing.Point(32, 60)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(164, 15)
        Me.Label150.TabIndex = 9
        Me.Label150.Text = "Offset voltage in PS0 state"
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Location = New System.Drawing.Point(86, 32)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(75, 15)
        Me.Label151.TabIndex = 0
        Me.Label151.Text = "Offset Vout"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.GroupBox16)
        Me.GroupBox15.Controls.Add(Me.PanelcboLoopAFatrAdjustPid)
        Me.GroupBox15.Controls.Add(Me.GroupBox17)
        Me.GroupBox15.Controls.Add(Me.GroupBox18)
        Me.GroupBox15.Controls.Add(Me.Label16)
        Me.GroupBox15.Controls.Add(Me.Label15)
        Me.GroupBox15.Controls.Add(Me.Label8)
        Me.GroupBox15.Controls.Add(Me.Label45)
        Me.GroupBox15.Controls.Add(Me.Label46)
        Me.GroupBox15.Location = New System.Drawing.Point(623, 11)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(337, 230)
        Me.GroupBox15.TabIndex = 10
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "FATR PID Coefficient"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.PanelcboLoopAFatrPhaseCount)
        Me.GroupBox16.Controls.Add(Me.txtLoopAFatrKfp2SteadyState)
        Me.GroupBox16.Controls.Add(Me.txtLoopAFatrKfp1SteadyState)
        Me.GroupBox16.Controls.Add(Me.txtLoopAFatrKdSteadyState)
        Me.GroupBox16.Controls.Add(Me.txtLoopAFatrKpSteadyState)
        Me.GroupBox16.Location = New System.Drawing.Point(226, 61)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(105, 153)
        Me.GroupBox16.TabIndex = 16
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Steady State"
        '
        'PanelcboLoopAFatrPhaseCount
        '
        Me.PanelcboLoopAFatrPhaseCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAFatrPhaseCount.Controls.Add(Me.cboLoopAFatrPhaseCount)
        Me.PanelcboLoopAFatrPhaseCount.Location = New System.Drawing.Point(14, 14)
        Me.PanelcboLoopAFatrPhaseCount.Name = "PanelcboLoopAFatrPhaseCount"
        Me.PanelcboLoopAFatrPhaseCount.Size = New System.Drawing.Size(72, 23)
        Me.PanelcboLoopAFatrPhaseCount.TabIndex = 14
        '
        'cboLoopAFatrPhaseCount
        '
        Me.cboLoopAFatrPhaseCount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAFatrPhaseCount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAFatrPhaseCount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAFatrPhaseCount.FormattingEnabled = True
        Me.cboLoopAFatrPhaseCount.Items.AddRange(New Object() {"1 Ph"})
        Me.cboLoopAFatrPhaseCount.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAFatrPhaseCount.Name = "cboLoopAFatrPhaseCount"
        Me.cboLoopAFatrPhaseCount.Size = New System.Drawing.Size(70, 23)
        Me.cboLoopAFatrPhaseCount.TabIndex = 0
        '
        'txtLoopAFatrKfp2SteadyState
        '
        Me.txtLoopAFatrKfp2SteadyState.Enabled = False
        Me.txtLoopAFatrKfp2SteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAFatrKfp2SteadyState.Location = New System.Drawing.Point(28, 124)
        Me.txtLoopAFatrKfp2SteadyState.Name = "txtLoopAFatrKfp2SteadyState"
        Me.txtLoopAFatrKfp2SteadyState.ReadOnly = True
        Me.txtLoopAFatrKfp2SteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAFatrKfp2SteadyState.TabIndex = 55
        Me.txtLoopAFatrKfp2SteadyState.TabStop = False
        Me.txtLoopAFatrKfp2SteadyState.Text = "100"
        '
        'txtLoopAFatrKfp1SteadyState
        '
        Me.txtLoopAFatrKfp1SteadyState.Enabled = False
        Me.txtLoopAFatrKfp1SteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAFatrKfp1SteadyState.Location = New System.Drawing.Point(28, 97)
        Me.txtLoopAFatrKfp1SteadyState.Name = "txtLoopAFatrKfp1SteadyState"
        Me.txtLoopAFatrKfp1SteadyState.ReadOnly = True
        Me.txtLoopAFatrKfp1SteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAFatrKfp1SteadyState.TabIndex = 54
        Me.txtLoopAFatrKfp1SteadyState.TabStop = False
        Me.txtLoopAFatrKfp1SteadyState.Text = "100"
        '
        'txtLoopAFatrKdSteadyState
        '
        Me.txtLoopAFatrKdSteadyState.Enabled = False
        Me.txtLoopAFatrKdSteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAFatrKdSteadyState.Location = New System.Drawing.Point(28, 70)
        Me.txtLoopAFatrKdSteadyState.Name = "txtLoopAFatrKdSteadyState"
        Me.txtLoopAFatrKdSteadyState.ReadOnly = True
        Me.txtLoopAFatrKdSteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAFatrKdSteadyState.TabIndex = 53
        Me.txtLoopAFatrKdSteadyState.TabStop = False
        Me.txtLoopAFatrKdSteadyState.Text = "100"
        '
        'txtLoopAFatrKpSteadyState
        '
        Me.txtLoopAFatrKpSteadyState.Enabled = False
        Me.txtLoopAFatrKpSteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAFatrKpSteadyState.Location = New System.Drawing.Point(28, 43)
        Me.txtLoopAFatrKpSteadyState.Name = "txtLoopAFatrKpSteadyState"
        Me.txtLoopAFatrKpSteadyState.ReadOnly = True
        Me.txtLoopAFatrKpSteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAFatrKpSteadyState.TabIndex = 52
        Me.txtLoopAFatrKpSteadyState.TabStop = False
        Me.txtLoopAFatrKpSteadyState.Text = "100"
        '
        'PanelcboLoopAFatrAdjustPid
        '
        Me.PanelcboLoopAFatrAdjustPid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAFatrAdjustPid.Controls.Add(Me.cboLoopAFatrAdjustPid)
        Me.PanelcboLoopAFatrAdjustPid.Location = New System.Drawing.Point(150, 27)
        Me.PanelcboLoopAFatrAdjustPid.Name = "PanelcboLoopAFatrAdjustPid"
        Me.PanelcboLoopAFatrAdjustPid.Size = New System.Drawing.Size(165, 23)
        Me.PanelcboLoopAFatrAdjustPid.TabIndex = 13
        '
        'cboLoopAFatrAdjustPid
        '
        Me.cboLoopAFatrAdjustPid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAFatrAdjustPid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAFatrAdjustPid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAFatrAdjustPid.FormattingEnabled = True
        Me.cboLoopAFatrAdjustPid.Items.AddRange(New Object() {"No change", "For Detector 1", "For Detector 2"})
        Me.cboLoopAFatrAdjustPid.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAFatrAdjustPid.Name = "cboLoopAFatrAdjustPid"
        Me.cboLoopAFatrAdjustPid.Size = New System.Drawing.Size(163, 23)
        Me.cboLoopAFatrAdjustPid.TabIndex = 0
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.txtLoopAFatrKfp2Actual)
        Me.GroupBox17.Controls.Add(Me.txtLoopAFatrKfp1Actual)
        Me.GroupBox17.Controls.Add(Me.txtLoopAFatrKdActual)
        Me.GroupBox17.Controls.Add(Me.txtLoopAFatrKpActual)
        Me.GroupBox17.Location = New System.Drawing.Point(158, 85)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(62, 129)
        Me.GroupBox17.TabIndex = 15
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Actual"
        '
        'txtLoopAFatrKfp2Actual
        '
        Me.txtLoopAFatrKfp2Actual.Enabled = False
        Me.txtLoopAFatrKfp2Actual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAFatrKfp2Actual.Location = New System.Drawing.Point(15, 101)
        Me.txtLoopAFatrKfp2Actual.Name = "txtLoopAFatrKfp2Actual"
        Me.txtLoopAFatrKfp2Actual.ReadOnly = True
        Me.txtLoopAFatrKfp2Actual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAFatrKfp2Actual.TabIndex = 54
        Me.txtLoopAFatrKfp2Actual.TabStop = False
        Me.txtLoopAFatrKfp2Actual.Text = "100"
        '
        'txtLoopAFatrKfp1Actual
        '
        Me.txtLoopAFatrKfp1Actual.Enabled = False
        Me.txtLoopAFatrKfp1Actual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAFatrKfp1Actual.Location = New System.Drawing.Point(15, 74)
        Me.txtLoopAFatrKfp1Actual.Name = "txtLoopAFatrKfp1Actual"
        Me.txtLoopAFatrKfp1Actual.ReadOnly = True
        Me.txtLoopAFatrKfp1Actual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAFatrKfp1Actual.TabIndex = 53
        Me.txtLoopAFatrKfp1Actual.TabStop = False
        Me.txtLoopAFatrKfp1Actual.Text = "100"
        '
        'txtLoopAFatrKdActual
        '
        Me.txtLoopAFatrKdActual.Enabled = False
        Me.txtLoopAFatrKdActual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAFatrKdActual.Location = New System.Drawing.Point(15, 47)
        Me.txtLoopAFatrKdActual.Name = "txtLoopAFatrKdActual"
        Me.txtLoopAFatrKdActual.ReadOnly = True
        Me.txtLoopAFatrKdActual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAFatrKdActual.TabIndex = 52
        Me.txtLoopAFatrKdActual.TabStop = False
        Me.txtLoopAFatrKdActual.Text = "100"
        '
        'txtLoopAFatrKpActual
        '
        Me.txtLoopAFatrKpActual.Enabled = False
        Me.txtLoopAFatrKpActual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAFatrKpActual.Location = New System.Drawing.Point(15, 20)
        Me.txtLoopAFatrKpActual.Name = "txtLoopAFatrKpActual"
        Me.txtLoopAFatrKpActual.ReadOnly = True
        Me.txtLoopAFatrKpActual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAFatrKpActual.TabIndex = 51
        Me.txtLoopAFatrKpActual.TabStop = False
        Me.txtLoopAFatrKpActual.Text = "100"
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.nudLoopAFatrKfp2Delta)
        Me.GroupBox18.Controls.Add(Me.nudLoopAFatrKfp1Delta)
        Me.GroupBox18.Controls.Add(Me.nudLoopAFatrKdDelta)
        Me.GroupBox18.Controls.Add(Me.nudLoopAFatrKpDelta)
        Me.GroupBox18.Location = New System.Drawing.Point(53, 85)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(99, 129)
        Me.GroupBox18.TabIndex = 14
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Delta"
        '
        'nudLoopAFatrKfp2Delta
        '
        Me.nudLoopAFatrKfp2Delta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAFatrKfp2Delta.Location = New System.Drawing.Point(10, 100)
        Me.nudLoopAFatrKfp2Delta.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLoopAFatrKfp2Delta.Minimum = New Decimal(New Integer() {14, 0, 0, -2147483648})
        Me.nudLoopAFatrKfp2Delta.Name = "nudLoopAFatrKfp2Delta"
        Me.nudLoopAFatrKfp2Delta.Size = New System.Drawing.Size(52, 22)
        Me.nudLoopAFatrKfp2Delta.TabIndex = 3
        Me.nudLoopAFatrKfp2Delta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAFatrKfp2Delta.Value = New Decimal(New Integer() {14, 0, 0, -2147483648})
        '
        'nudLoopAFatrKfp1Delta
        '
        Me.nudLoopAFatrKfp1Delta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAFatrKfp1Delta.Location = New System.Drawing.Point(10, 74)
        Me.nudLoopAFatrKfp1Delta.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLoopAFatrKfp1Delta.Minimum = New Decimal(New Integer() {14, 0, 0, -2147483648})
        Me.nudLoopAFatrKfp1Delta.Name = "nudLoopAFatrKfp1Delta"
        Me.nudLoopAFatrKfp1Delta.Size = New System.Drawing.Size(52, 22)
        Me.nudLoopAFatrKfp1Delta.TabIndex = 2
        Me.nudLoopAFatrKfp1Delta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAFatrKfp1Delta.Value = New Decimal(New Integer() {14, 0, 0, -2147483648})
        '
        'nudLoopAFatrKdDelta
        '
        Me.nudLoopAFatrKdDelta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAFatrKdDelta.Location = New System.Drawing.Point(10, 47)
        Me.nudLoopAFatrKdDelta.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLoopAFatrKdDelta.Minimum = New Decimal(New Integer() {14, 0, 0, -2147483648})
        Me.nudLoopAFatrKdDelta.Name = "nudLoopAFatrKdDelta"
        Me.nudLoopAFatrKdDelta.Size = New System.Drawing.Size(52, 22)
        Me.nudLoopAFatrKdDelta.TabIndex = 1
        Me.nudLoopAFatrKdDelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAFatrKdDelta.Value = New Decimal(New Integer() {14, 0, 0, -2147483648})
        '
        'nudLoopAFatrKpDelta
        '
        Me.nudLoopAFatrKpDelta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAFatrKpDelta.Location = New System.Drawing.Point(10, 20)
        Me.nudLoopAFatrKpDelta.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLoopAFatrKpDelta.Minimum = New Decimal(New Integer() {14, 0, 0, -2147483648})
        Me.nudLoopAFatrKpDelta.Name = "nudLoopAFatrKpDelta"
        Me.nudLoopAFatrKpDelta.Size = New System.Drawing.Size(52, 22)
        Me.nudLoopAFatrKpDelta.TabIndex = 0
        Me.nudLoopAFatrKpDelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAFatrKpDelta.Value = New Decimal(New Integer() {14, 0, 0, -2147483648})
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(13, 188)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(34, 15)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "kfp2"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(13, 161)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(34, 15)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "kfp1"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(13, 135)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 15)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Kd"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(13, 107)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(23, 15)
        Me.Label45.TabIndex = 2
        Me.Label45.Text = "Kp"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(13, 32)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(135, 15)
        Me.Label46.TabIndex = 0
        Me.Label46.Text = "Adjust PID Coefficient"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.PanelcboLoopAFatrDisabledAtrl)
        Me.GroupBox14.Controls.Add(Me.PanelcboLoopAFatrDisabledAtrh)
        Me.GroupBox14.Controls.Add(Me.Label39)
        Me.GroupBox14.Controls.Add(Me.PanelcboLoopAFatrDisabledAutoPhasing)
        Me.GroupBox14.Controls.Add(Me.Label38)
        Me.GroupBox14.Controls.Add(Me.Label43)
        Me.GroupBox14.Location = New System.Drawing.Point(13, 204)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(306, 107)
        Me.GroupBox14.TabIndex = 9
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Behavior Change During Fatr"
        '
        'PanelcboLoopAFatrDisabledAtrl
        '
        Me.PanelcboLoopAFatrDisabledAtrl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAFatrDisabledAtrl.Controls.Add(Me.cboLoopAFatrDisabledAtrl)
        Me.PanelcboLoopAFatrDisabledAtrl.Location = New System.Drawing.Point(146, 45)
        Me.PanelcboLoopAFatrDisabledAtrl.Name = "PanelcboLoopAFatrDisabledAtrl"
        Me.PanelcboLoopAFatrDisabledAtrl.Size = New System.Drawing.Size(125, 23)
        Me.PanelcboLoopAFatrDisabledAtrl.TabIndex = 13
        '
        'cboLoopAFatrDisabledAtrl
        '
        Me.cboLoopAFatrDisabledAtrl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAFatrDisabledAtrl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAFatrDisabledAtrl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAFatrDisabledAtrl.FormattingEnabled = True
        Me.cboLoopAFatrDisabledAtrl.Items.AddRange(New Object() {"No change", "For Detector 1", "For Detector 2"})
        Me.cboLoopAFatrDisabledAtrl.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAFatrDisabledAtrl.Name = "cboLoopAFatrDisabledAtrl"
        Me.cboLoopAFatrDisabledAtrl.Size = New System.Drawing.Size(123, 23)
        Me.cboLoopAFatrDisabledAtrl.TabIndex = 1
        '
        'PanelcboLoopAFatrDisabledAtrh
        '
        Me.PanelcboLoopAFatrDisabledAtrh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAFatrDisabledAtrh.Controls.Add(Me.cboLoopAFatrDisabledAtrh)
        Me.PanelcboLoopAFatrDisabledAtrh.Location = New System.Drawing.Point(146, 17)
        Me.PanelcboLoopAFatrDisabledAtrh.Name = "PanelcboLoopAFatrDisabledAtrh"
        Me.PanelcboLoopAFatrDisabledAtrh.Size = New System.Drawing.Size(125, 23)
        Me.PanelcboLoopAFatrDisabledAtrh.TabIndex = 13
        '
        'cboLoopAFatrDisabledAtrh
        '
        Me.cboLoopAFatrDisabledAtrh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAFatrDisabledAtrh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAFatrDisabledAtrh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAFatrDisabledAtrh.FormattingEnabled = True
        Me.cboLoopAFatrDisabledAtrh.Items.AddRange(New Object() {"No change", "For Detector 1", "For Detector 2"})
        Me.cboLoopAFatrDisabledAtrh.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAFatrDisabledAtrh.Name = "cboLoopAFatrDisabledAtrh"
        Me.cboLoopAFatrDisabledAtrh.Size = New System.Drawing.Size(123, 23)
        Me.cboLoopAFatrDisabledAtrh.TabIndex = 0
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(6, 75)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(139, 15)
        Me.Label39.TabIndex = 4
        Me.Label39.Text = "Disabled Auto Phasing"
        '
        'PanelcboLoopAFatrDisabledAutoPhasing
        '
        Me.PanelcboLoopAFatrDisabledAutoPhasing.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAFatrDisabledAutoPhasing.Controls.Add(Me.cboLoopAFatrDisabledAutoPhasing)
        Me.PanelcboLoopAFatrDisabledAutoPhasing.Location = New System.Drawing.Point(146, 73)
        Me.PanelcboLoopAFatrDisabledAutoPhasing.Name = "PanelcboLoopAFatrDisabledAutoPhasing"
        Me.PanelcboLoopAFatrDisabledAutoPhasing.Size = New System.Drawing.Size(125, 23)
        Me.PanelcboLoopAFatrDisabledAutoPhasing.TabIndex = 12
        '
        'cboLoopAFatrDisabledAutoPhasing
        '
        Me.cboLoopAFatrDisabledAutoPhasing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAFatrDisabledAutoPhasing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAFatrDisabledAutoPhasing.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAFatrDisabledAutoPhasing.FormattingEnabled = True
        Me.cboLoopAFatrDisabledAutoPhasing.Items.AddRange(New Object() {"No change", "For Detector 1", "For Detector 2"})
        Me.cboLoopAFatrDisabledAutoPhasing.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAFatrDisabledAutoPhasing.Name = "cboLoopAFatrDisabledAutoPhasing"
        Me.cboLoopAFatrDisabledAutoPhasing.Size = New System.Drawing.Size(123, 23)
        Me.cboLoopAFatrDisabledAutoPhasing.TabIndex = 2
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(6, 49)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(114, 15)
        Me.Label38.TabIndex = 2
        Me.Label38.Text = "Disabled Int. ATRL"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(6, 22)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(95, 15)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "Disabled ATRH"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.nudLoopAFatrIbalKp)
        Me.GroupBox11.Controls.Add(Me.Label18)
        Me.GroupBox11.Controls.Add(Me.PanelcboLoopAFatrSwitchIbal)
        Me.GroupBox11.Controls.Add(Me.Label20)
        Me.GroupBox11.Location = New System.Drawing.Point(325, 204)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(291, 73)
        Me.GroupBox11.TabIndex = 8
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Fatr Current Balance"
        '
        'nudLoopAFatrIbalKp
        '
        Me.nudLoopAFatrIbalKp.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAFatrIbalKp.Location = New System.Drawing.Point(143, 47)
        Me.nudLoopAFatrIbalKp.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAFatrIbalKp.Name = "nudLoopAFatrIbalKp"
        Me.nudLoopAFatrIbalKp.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopAFatrIbalKp.TabIndex = 1
        Me.nudLoopAFatrIbalKp.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 49)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(83, 15)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "FATR Ibal Kp"
        '
        'PanelcboLoopAFatrSwitchIbal
        '
        Me.PanelcboLoopAFatrSwitchIbal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAFatrSwitchIbal.Controls.Add(Me.cboLoopAFatrSwitchIbal)
        Me.PanelcboLoopAFatrSwitchIbal.Location = New System.Drawing.Point(145, 12)
        Me.PanelcboLoopAFatrSwitchIbal.Name = "PanelcboLoopAFatrSwitchIbal"
        Me.PanelcboLoopAFatrSwitchIbal.Size = New System.Drawing.Size(125, 23)
        Me.PanelcboLoopAFatrSwitchIbal.TabIndex = 13
        '
        'cboLoopAFatrSwitchIbal
        '
        Me.cboLoopAFatrSwitchIbal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAFatrSwitchIbal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAFatrSwitchIbal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAFatrSwitchIbal.FormattingEnabled = True
        Me.cboLoopAFatrSwitchIbal.Items.AddRange(New Object() {"No change", "For Detector 1", "For Detector 2"})
        Me.cboLoopAFatrSwitchIbal.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAFatrSwitchIbal.Name = "cboLoopAFatrSwitchIbal"
        Me.cboLoopAFatrSwitchIbal.Size = New System.Drawing.Size(123, 23)
        Me.cboLoopAFatrSwitchIbal.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 17)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(139, 15)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Switch Ibal Coefficient"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.GroupBox13)
        Me.GroupBox10.Controls.Add(Me.GroupBox12)
        Me.GroupBox10.Location = New System.Drawing.Point(13, 102)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(568, 96)
        Me.GroupBox10.TabIndex = 2
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Fatr Detector"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.nudLoopAFatrDetector2MinFreq)
        Me.GroupBox13.Controls.Add(Me.Label34)
        Me.GroupBox13.Controls.Add(Me.Label35)
        Me.GroupBox13.Controls.Add(Me.txtLoopAFatrDetector2MinFrequency)
        Me.GroupBox13.Controls.Add(Me.nudLoopAFatrDetector2VerrorThreshold)
        Me.GroupBox13.Controls.Add(Me.Label36)
        Me.GroupBox13.Controls.Add(Me.Label37)
        Me.GroupBox13.Location = New System.Drawing.Point(287, 20)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(275, 67)
        Me.GroupBox13.TabIndex = 8
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Detector 2"
        '
        'nudLoopAFatrDetector2MinFreq
        '
        Me.nudLoopAFatrDetector2MinFreq.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAFatrDetector2MinFreq.Location = New System.Drawing.Point(122, 14)
        Me.nudLoopAFatrDetector2MinFreq.Maximum = New Decimal(New Integer() {75, 0, 0, 0})
        Me.nudLoopAFatrDetector2MinFreq.Name = "nudLoopAFatrDetector2MinFreq"
        Me.nudLoopAFatrDetector2MinFreq.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopAFatrDetector2MinFreq.TabIndex = 9
        Me.nudLoopAFatrDetector2MinFreq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAFatrDetector2MinFreq.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(170, 44)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(27, 15)
        Me.Label34.TabIndex = 8
        Me.Label34.Text = "mV"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(241, 18)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(31, 15)
        Me.Label35.TabIndex = 7
        Me.Label35.Text = "KHz"
        '
        'txtLoopAFatrDetector2MinFrequency
        '
        Me.txtLoopAFatrDetector2MinFrequency.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAFatrDetector2MinFrequency.Location = New System.Drawing.Point(173, 14)
        Me.txtLoopAFatrDetector2MinFrequency.Name = "txtLoopAFatrDetector2MinFrequency"
        Me.txtLoopAFatrDetector2MinFrequency.ReadOnly = True
        Me.txtLoopAFatrDetector2MinFrequency.Size = New System.Drawing.Size(66, 22)
        Me.txtLoopAFatrDetector2MinFrequency.TabIndex = 4
        Me.txtLoopAFatrDetector2MinFrequency.TabStop = False
        Me.txtLoopAFatrDetector2MinFrequency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopAFatrDetector2VerrorThreshold
        '
        Me.nudLoopAFatrDetector2VerrorThreshold.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAFatrDetector2VerrorThreshold.Location = New System.Drawing.Point(122, 42)
        Me.nudLoopAFatrDetector2VerrorThreshold.Maximum = New Decimal(New Integer() {75, 0, 0, 0})
        Me.nudLoopAFatrDetector2VerrorThreshold.Name = "nudLoopAFatrDetector2VerrorThreshold"
        Me.nudLoopAFatrDetector2VerrorThreshold.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopAFatrDetector2VerrorThreshold.TabIndex = 1
        Me.nudLoopAFatrDetector2VerrorThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAFatrDetector2VerrorThreshold.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(6, 44)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(108, 15)
        Me.Label36.TabIndex = 2
        Me.Label36.Text = "Verror Threshold:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(6, 17)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(97, 15)
        Me.Label37.TabIndex = 0
        Me.Label37.Text = "Min Frequency:"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.nudLoopAFatrDetector1MinFreq)
        Me.GroupBox12.Controls.Add(Me.Label33)
        Me.GroupBox12.Controls.Add(Me.Label32)
        Me.GroupBox12.Controls.Add(Me.txtLoopAFatrDetector1MinFrequency)
        Me.GroupBox12.Controls.Add(Me.nudLoopAFatrDetector1VerrorThreshold)
        Me.GroupBox12.Controls.Add(Me.Label21)
        Me.GroupBox12.Controls.Add(Me.Label31)
        Me.GroupBox12.Location = New System.Drawing.Point(6, 20)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(275, 67)
        Me.GroupBox12.TabIndex = 7
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Detector 1"
        '
        'nudLoopAFatrDetector1MinFreq
        '
        Me.nudLoopAFatrDetector1MinFreq.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAFatrDetector1MinFreq.Location = New System.Drawing.Point(122, 15)
        Me.nudLoopAFatrDetector1MinFreq.Maximum = New Decimal(New Integer() {75, 0, 0, 0})
        Me.nudLoopAFatrDetector1MinFreq.Name = "nudLoopAFatrDetector1MinFreq"
        Me.nudLoopAFatrDetector1MinFreq.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopAFatrDetector1MinFreq.TabIndex = 9
        Me.nudLoopAFatrDetector1MinFreq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAFatrDetector1MinFreq.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(170, 44)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(27, 15)
        Me.Label33.TabIndex = 8
        Me.Label33.Text = "mV"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(241, 19)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(31, 15)
        Me.Label32.TabIndex = 7
        Me.Label32.Text = "KHz"
        '
        'txtLoopAFatrDetector1MinFrequency
        '
        Me.txtLoopAFatrDetector1MinFrequency.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAFatrDetector1MinFrequency.Location = New System.Drawing.Point(173, 15)
        Me.txtLoopAFatrDetector1MinFrequency.Name = "txtLoopAFatrDetector1MinFrequency"
        Me.txtLoopAFatrDetector1MinFrequency.ReadOnly = True
        Me.txtLoopAFatrDetector1MinFrequency.Size = New System.Drawing.Size(66, 22)
        Me.txtLoopAFatrDetector1MinFrequency.TabIndex = 4
        Me.txtLoopAFatrDetector1MinFrequency.TabStop = False
        Me.txtLoopAFatrDetector1MinFrequency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopAFatrDetector1VerrorThreshold
        '
        Me.nudLoopAFatrDetector1VerrorThreshold.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAFatrDetector1VerrorThreshold.Location = New System.Drawing.Point(122, 42)
        Me.nudLoopAFatrDetector1VerrorThreshold.Maximum = New Decimal(New Integer() {75, 0, 0, 0})
        Me.nudLoopAFatrDetector1VerrorThreshold.Name = "nudLoopAFatrDetector1VerrorThreshold"
        Me.nudLoopAFatrDetector1VerrorThreshold.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopAFatrDetector1VerrorThreshold.TabIndex = 1
        Me.nudLoopAFatrDetector1VerrorThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAFatrDetector1VerrorThreshold.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 44)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(108, 15)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "Verror Threshold:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(6, 17)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(97, 15)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "Min Frequency:"
        '
        'btnLoopADisableFatr
        '
        Me.btnLoopADisableFatr.Location = New System.Drawing.Point(362, 38)
        Me.btnLoopADisableFatr.Name = "btnLoopADisableFatr"
        Me.btnLoopADisableFatr.Size = New System.Drawing.Size(171, 36)
        Me.btnLoopADisableFatr.TabIndex = 0
        Me.btnLoopADisableFatr.Text = "Disable FATR Behavior"
        Me.btnLoopADisableFatr.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Lucida Sans", 9.0!)
        Me.btnClose.Location = New System.Drawing.Point(698, 464)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 9
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Font = New System.Drawing.Font("Lucida Sans", 9.0!)
        Me.btnWrite.Location = New System.Drawing.Point(200, 464)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 8
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'tbcTopLevel
        '
        Me.tbcTopLevel.Controls.Add(Me.tabLoopA)
        Me.tbcTopLevel.Controls.Add(Me.tabLoopB)
        Me.tbcTopLevel.Font = New System.Drawing.Font("Lucida Sans", 9.0!)
        Me.tbcTopLevel.Location = New System.Drawing.Point(12, 12)
        Me.tbcTopLevel.Name = "tbcTopLevel"
        Me.tbcTopLevel.SelectedIndex = 0
    End Sub
End Class
