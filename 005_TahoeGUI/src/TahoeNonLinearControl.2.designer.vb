Partial Class TahoeNonLinearControl
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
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
        'cboLoopBAtrh2Control
        '
        Me.cboLoopBAtrh2Control.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAtrh2Control.FormattingEnabled = True
        Me.cboLoopBAtrh2Control.Items.AddRange(New Object() {"Disabled", "Enabled with Pulse Control"})
        Me.cboLoopBAtrh2Control.Location = New System.Drawing.Point(122, 22)
        Me.cboLoopBAtrh2Control.Name = "cboLoopBAtrh2Control"
        Me.cboLoopBAtrh2Control.Size = New System.Drawing.Size(224, 23)
        Me.cboLoopBAtrh2Control.TabIndex = 1
        '
        'GroupBox37
        '
        Me.GroupBox37.Controls.Add(Me.Label147)
        Me.GroupBox37.Controls.Add(Me.nudLoopBATRH1Threshold)
        Me.GroupBox37.Controls.Add(Me.Label95)
        Me.GroupBox37.Controls.Add(Me.Label96)
        Me.GroupBox37.Controls.Add(Me.cboLoopBAtrh1Control)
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
        'cboLoopBAtrh1Control
        '
        Me.cboLoopBAtrh1Control.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAtrh1Control.FormattingEnabled = True
        Me.cboLoopBAtrh1Control.Items.AddRange(New Object() {"Disabled", "Enabled with 0.5 Normal Pulse", "Enabled with 0.375 Normal Pulse", "Enabled with 0.25 Normal Pulse", "Enabled with 0.125 Normal Pulse"})
        Me.cboLoopBAtrh1Control.Location = New System.Drawing.Point(122, 14)
        Me.cboLoopBAtrh1Control.Name = "cboLoopBAtrh1Control"
        Me.cboLoopBAtrh1Control.Size = New System.Drawing.Size(224, 23)
        Me.cboLoopBAtrh1Control.TabIndex = 1
        '
        'tbcLoopBFatr
        '
        Me.tbcLoopBFatr.BackColor = System.Drawing.Color.Azure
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
        'GroupBox38
        '
        Me.GroupBox38.Controls.Add(Me.GroupBox39)
        Me.GroupBox38.Controls.Add(Me.GroupBox40)
        Me.GroupBox38.Controls.Add(Me.GroupBox41)
        Me.GroupBox38.Controls.Add(Me.Label97)
        Me.GroupBox38.Controls.Add(Me.Label98)
        Me.GroupBox38.Controls.Add(Me.Label99)
        Me.GroupBox38.Controls.Add(Me.cboLoopBFatrAdjustPid)
        Me.GroupBox38.Controls.Add(Me.Label100)
        Me.GroupBox38.Controls.Add(Me.Label101)
        Me.GroupBox38.Location = New System.Drawing.Point(610, 102)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Size = New System.Drawing.Size(337, 230)
        Me.GroupBox38.TabIndex = 10
        Me.GroupBox38.TabStop = False
        Me.GroupBox38.Text = "FATR PID Coefficient"
        '
        'GroupBox39
        '
        Me.GroupBox39.Controls.Add(Me.txtLoopBFatrKfp2SteadyState)
        Me.GroupBox39.Controls.Add(Me.txtLoopBFatrKfp1SteadyState)
        Me.GroupBox39.Controls.Add(Me.txtLoopBFatrKdSteadyState)
        Me.GroupBox39.Controls.Add(Me.txtLoopBFatrKpSteadyState)
        Me.GroupBox39.Controls.Add(Me.cboLoopBFatrPhaseCount)
        Me.GroupBox39.Location = New System.Drawing.Point(226, 61)
        Me.GroupBox39.Name = "GroupBox39"
        Me.GroupBox39.Size = New System.Drawing.Size(105, 153)
        Me.GroupBox39.TabIndex = 16
        Me.GroupBox39.TabStop = False
        Me.GroupBox39.Text = "Steady State"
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
        'cboLoopBFatrPhaseCount
        '
        Me.cboLoopBFatrPhaseCount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBFatrPhaseCount.FormattingEnabled = True
        Me.cboLoopBFatrPhaseCount.Items.AddRange(New Object() {"1 Ph"})
        Me.cboLoopBFatrPhaseCount.Location = New System.Drawing.Point(17, 15)
        Me.cboLoopBFatrPhaseCount.Name = "cboLoopBFatrPhaseCount"
        Me.cboLoopBFatrPhaseCount.Size = New System.Drawing.Size(58, 23)
        Me.cboLoopBFatrPhaseCount.TabIndex = 0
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
        'cboLoopBFatrAdjustPid
        '
        Me.cboLoopBFatrAdjustPid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBFatrAdjustPid.FormattingEnabled = True
        Me.cboLoopBFatrAdjustPid.Items.AddRange(New Object() {"No change", "For Detector 1", "For Detector 2"})
        Me.cboLoopBFatrAdjustPid.Location = New System.Drawing.Point(153, 29)
        Me.cboLoopBFatrAdjustPid.Name = "cboLoopBFatrAdjustPid"
        Me.cboLoopBFatrAdjustPid.Size = New System.Drawing.Size(124, 23)
        Me.cboLoopBFatrAdjustPid.TabIndex = 0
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
        Me.GroupBox42.Controls.Add(Me.cboLoopBFatrDisabledAtrh)
        Me.GroupBox42.Controls.Add(Me.cboLoopBFatrDisabledAtrl)
        Me.GroupBox42.Controls.Add(Me.Label102)
        Me.GroupBox42.Controls.Add(Me.cboLoopBFatrDisabledAutoPhasing)
        Me.GroupBox42.Controls.Add(Me.Label103)
        Me.GroupBox42.Controls.Add(Me.Label104)
        Me.GroupBox42.Location = New System.Drawing.Point(13, 204)
        Me.GroupBox42.Name = "GroupBox42"
        Me.GroupBox42.Size = New System.Drawing.Size(281, 100)
        Me.GroupBox42.TabIndex = 9
        Me.GroupBox42.TabStop = False
        Me.GroupBox42.Text = "Behavior Change During Fatr"
        '
        'cboLoopBFatrDisabledAtrh
        '
        Me.cboLoopBFatrDisabledAtrh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBFatrDisabledAtrh.FormattingEnabled = True
        Me.cboLoopBFatrDisabledAtrh.Items.AddRange(New Object() {"No change", "For Detector 1", "For Detector 2"})
        Me.cboLoopBFatrDisabledAtrh.Location = New System.Drawing.Point(148, 14)
        Me.cboLoopBFatrDisabledAtrh.Name = "cboLoopBFatrDisabledAtrh"
        Me.cboLoopBFatrDisabledAtrh.Size = New System.Drawing.Size(124, 23)
        Me.cboLoopBFatrDisabledAtrh.TabIndex = 0
        '
        'cboLoopBFatrDisabledAtrl
        '
        Me.cboLoopBFatrDisabledAtrl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBFatrDisabledAtrl.FormattingEnabled = True
        Me.cboLoopBFatrDisabledAtrl.Items.AddRange(New Object() {"No change", "For Detector 1", "For Detector 2"})
        Me.cboLoopBFatrDisabledAtrl.Location = New System.Drawing.Point(148, 42)
        Me.cboLoopBFatrDisabledAtrl.Name = "cboLoopBFatrDisabledAtrl"
        Me.cboLoopBFatrDisabledAtrl.Size = New System.Drawing.Size(124, 23)
        Me.cboLoopBFatrDisabledAtrl.TabIndex = 1
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(6, 73)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(139, 15)
        Me.Label102.TabIndex = 4
        Me.Label102.Text = "Disabled Auto Phasing"
        '
        'cboLoopBFatrDisabledAutoPhasing
        '
        Me.cboLoopBFatrDisabledAutoPhasing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBFatrDisabledAutoPhasing.FormattingEnabled = True
        Me.cboLoopBFatrDisabledAutoPhasing.Items.AddRange(New Object() {"No change", "For Detector 1", "For Detector 2"})
        Me.cboLoopBFatrDisabledAutoPhasing.Location = New System.Drawing.Point(148, 70)
        Me.cboLoopBFatrDisabledAutoPhasing.Name = "cboLoopBFatrDisabledAutoPhasing"
        Me.cboLoopBFatrDisabledAutoPhasing.Size = New System.Drawing.Size(124, 23)
        Me.cboLoopBFatrDisabledAutoPhasing.TabIndex = 2
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(6, 45)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(114, 15)
        Me.Label103.TabIndex = 2
        Me.Label103.Text = "Disabled Int. ATRL"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(6, 17)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(95, 15)
        Me.Label104.TabIndex = 0
        Me.Label104.Text = "Disabled ATRH"
        '
        'GroupBox43
        '
        Me.GroupBox43.Controls.Add(Me.nudLoopBFatrIbalKp)
        Me.GroupBox43.Controls.Add(Me.Label105)
        Me.GroupBox43.Controls.Add(Me.cboLoopBFatrSwitchIbal)
        Me.GroupBox43.Controls.Add(Me.Label106)
        Me.GroupBox43.Location = New System.Drawing.Point(300, 204)
        Me.GroupBox43.Name = "GroupBox43"
        Me.GroupBox43.Size = New System.Drawing.Size(272, 73)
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
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(6, 49)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(83, 15)
        Me.Label105.TabIndex = 9
        Me.Label105.Text = "FATR Ibal Kp"
        '
        'cboLoopBFatrSwitchIbal
        '
        Me.cboLoopBFatrSwitchIbal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBFatrSwitchIbal.FormattingEnabled = True
        Me.cboLoopBFatrSwitchIbal.Items.AddRange(New Object() {"No change", "For Detector 1", "For Detector 2"})
        Me.cboLoopBFatrSwitchIbal.Location = New System.Drawing.Point(143, 14)
        Me.cboLoopBFatrSwitchIbal.Name = "cboLoopBFatrSwitchIbal"
        Me.cboLoopBFatrSwitchIbal.Size = New System.Drawing.Size(124, 23)
        Me.cboLoopBFatrSwitchIbal.TabIndex = 0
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
        Me.tbcLoopBDVID.Controls.Add(Me.GroupBox47)
        Me.tbcLoopBDVID.Controls.Add(Me.grp)
        Me.tbcLoopBDVID.Controls.Add(Me.GroupBox49)
        Me.tbcLoopBDVID.Controls.Add(Me.GroupBox50)
        Me.tbcLoopBDVID.Controls.Add(Me.grpDvidOvershoot)
        Me.tbcLoopBDVID.Controls.Add(Me.nudLoopBDvidEsrCompensationIndex)
        Me.tbcLoopBDVID.Controls.Add(Me.Label134)
        Me.tbcLoopBDVID.Controls.Add(Me.chkLoopBDvidAdvancedSettings)
        Me.tbcLoopBDVID.Controls.Add(Me.btnLoopBDefaultDvidSetting)
        Me.tbcLoopBDVID.Controls.Add(Me.Label135)
        Me.tbcLoopBDVID.Controls.Add(Me.txtLoopBDvidSRSlow)
        Me.tbcLoopBDVID.Controls.Add(Me.Label136)
        Me.tbcLoopBDVID.Controls.Add(Me.Label137)
        Me.tbcLoopBDVID.Controls.Add(Me.txtLoopBDvidSRFast)
        Me.tbcLoopBDVID.Controls.Add(Me.Label138)
        Me.tbcLoopBDVID.Location = New System.Drawing.Point(4, 24)
        Me.tbcLoopBDVID.Name = "tbcLoopBDVID"
        Me.tbcLoopBDVID.Size = New System.Drawing.Size(969, 375)
        Me.tbcLoopBDVID.TabIndex = 2
        Me.tbcLoopBDVID.Text = "DVID"
        '
        'GroupBox47
        '
        Me.GroupBox47.Controls.Add(Me.Label115)
        Me.GroupBox47.Controls.Add(Me.Label116)
        Me.GroupBox47.Controls.Add(Me.nudLoopBDvidNegativeStepVoffset)
        Me.GroupBox47.Controls.Add(Me.Label117)
        Me.GroupBox47.Controls.Add(Me.nudLoopBDvidNegativeStepVoffsetDuration)
        Me.GroupBox47.Controls.Add(Me.Label118)
        Me.GroupBox47.Location = New System.Drawing.Point(501, 227)
        Me.GroupBox47.Name = "GroupBox47"
        Me.GroupBox47.Size = New System.Drawing.Size(460, 50)
        Me.GroupBox47.TabIndex = 21
        Me.GroupBox47.TabStop = False
        Me.GroupBox47.Text = "DVID Compensation for Negative Step"
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(208, 23)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(20, 15)
        Me.Label115.TabIndex = 18
        Me.Label115.Text = "µs"
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Location = New System.Drawing.Point(399, 22)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(27, 15)
        Me.Label116.TabIndex = 14
        Me.Label116.Text = "mV"
        '
        'nudLoopBDvidNegativeStepVoffset
        '
        Me.nudLoopBDvidNegativeStepVoffset.DecimalPlaces = 2
        Me.nudLoopBDvidNegativeStepVoffset.Increment = New Decimal(New Integer() {125, 0, 0, 131072})
        Me.nudLoopBDvidNegativeStepVoffset.Location = New System.Drawing.Point(337, 20)
        Me.nudLoopBDvidNegativeStepVoffset.Maximum = New Decimal(New Integer() {875, 0, 0, 131072})
        Me.nudLoopBDvidNegativeStepVoffset.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.nudLoopBDvidNegativeStepVoffset.Name = "nudLoopBDvidNegativeStepVoffset"
        Me.nudLoopBDvidNegativeStepVoffset.Size = New System.Drawing.Size(62, 22)
        Me.nudLoopBDvidNegativeStepVoffset.TabIndex = 13
        Me.nudLoopBDvidNegativeStepVoffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(280, 22)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(54, 15)
        Me.Label117.TabIndex = 12
        Me.Label117.Text = "Voffset:"
        '
        'nudLoopBDvidNegativeStepVoffsetDuration
        '
        Me.nudLoopBDvidNegativeStepVoffsetDuration.DecimalPlaces = 2
        Me.nudLoopBDvidNegativeStepVoffsetDuration.Increment = New Decimal(New Integer() {24, 0, 0, 131072})
        Me.nudLoopBDvidNegativeStepVoffsetDuration.Location = New System.Drawing.Point(146, 21)
        Me.nudLoopBDvidNegativeStepVoffsetDuration.Maximum = New Decimal(New Integer() {1512, 0, 0, 131072})
        Me.nudLoopBDvidNegativeStepVoffsetDuration.Name = "nudLoopBDvidNegativeStepVoffsetDuration"
        Me.nudLoopBDvidNegativeStepVoffsetDuration.Size = New System.Drawing.Size(62, 22)
        Me.nudLoopBDvidNegativeStepVoffsetDuration.TabIndex = 3
        Me.nudLoopBDvidNegativeStepVoffsetDuration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(18, 23)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(128, 15)
        Me.Label118.TabIndex = 2
        Me.Label118.Text = "Duration for Voffset:"
        '
        'grp
        '
        Me.grp.Controls.Add(Me.pnlLoopBUnderShootGain)
        Me.grp.Controls.Add(Me.pnlLoopBUndershootTracker)
        Me.grp.Location = New System.Drawing.Point(501, 85)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(460, 138)
        Me.grp.TabIndex = 19
        Me.grp.TabStop = False
        Me.grp.Text = "DVID Compensation for Negative Step - Undershoot Suppression"
        '
        'pnlLoopBUnderShootGain
        '
        Me.pnlLoopBUnderShootGain.Controls.Add(Me.nudLoopBDvidUndershootVoltageGain)
        Me.pnlLoopBUnderShootGain.Controls.Add(Me.Label119)
        Me.pnlLoopBUnderShootGain.Controls.Add(Me.Label122)
        Me.pnlLoopBUnderShootGain.Controls.Add(Me.nudLoopBDvidUndershootCurrentGain)
        Me.pnlLoopBUnderShootGain.Location = New System.Drawing.Point(20, 89)
        Me.pnlLoopBUnderShootGain.Name = "pnlLoopBUnderShootGain"
        Me.pnlLoopBUnderShootGain.Size = New System.Drawing.Size(434, 38)
        Me.pnlLoopBUnderShootGain.TabIndex = 23
        '
        'nudLoopBDvidUndershootVoltageGain
        '
        Me.nudLoopBDvidUndershootVoltageGain.DecimalPlaces = 3
        Me.nudLoopBDvidUndershootVoltageGain.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopBDvidUndershootVoltageGain.Location = New System.Drawing.Point(361, 7)
        Me.nudLoopBDvidUndershootVoltageGain.Maximum = New Decimal(New Integer() {1875, 0, 0, 196608})
        Me.nudLoopBDvidUndershootVoltageGain.Name = "nudLoopBDvidUndershootVoltageGain"
        Me.nudLoopBDvidUndershootVoltageGain.Size = New System.Drawing.Size(62, 22)
        Me.nudLoopBDvidUndershootVoltageGain.TabIndex = 13
        Me.nudLoopBDvidUndershootVoltageGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Location = New System.Drawing.Point(220, 9)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(138, 15)
        Me.Label119.TabIndex = 12
        Me.Label119.Text = "ESR Voltage Gain Adj:"
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(11, 11)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(122, 15)
        Me.Label122.TabIndex = 2
        Me.Label122.Text = "Current Comp Gain:"
        '
        'nudLoopBDvidUndershootCurrentGain
        '
        Me.nudLoopBDvidUndershootCurrentGain.DecimalPlaces = 3
        Me.nudLoopBDvidUndershootCurrentGain.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopBDvidUndershootCurrentGain.Location = New System.Drawing.Point(135, 7)
        Me.nudLoopBDvidUndershootCurrentGain.Maximum = New Decimal(New Integer() {5875, 0, 0, 196608})
        Me.nudLoopBDvidUndershootCurrentGain.Minimum = New Decimal(New Integer() {2, 0, 0, -2147483648})
        Me.nudLoopBDvidUndershootCurrentGain.Name = "nudLoopBDvidUndershootCurrentGain"
        Me.nudLoopBDvidUndershootCurrentGain.Size = New System.Drawing.Size(62, 22)
        Me.nudLoopBDvidUndershootCurrentGain.TabIndex = 3
        Me.nudLoopBDvidUndershootCurrentGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlLoopBUndershootTracker
        '
        Me.pnlLoopBUndershootTracker.Controls.Add(Me.Label120)
        Me.pnlLoopBUndershootTracker.Controls.Add(Me.trkLoopBDvidUndershoot)
        Me.pnlLoopBUndershootTracker.Controls.Add(Me.Label121)
        Me.pnlLoopBUndershootTracker.Location = New System.Drawing.Point(12, 21)
        Me.pnlLoopBUndershootTracker.Name = "pnlLoopBUndershootTracker"
        Me.pnlLoopBUndershootTracker.Size = New System.Drawing.Size(432, 57)
        Me.pnlLoopBUndershootTracker.TabIndex = 22
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Location = New System.Drawing.Point(19, 6)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(32, 15)
        Me.Label120.TabIndex = 11
        Me.Label120.Text = "Less"
        '
        'trkLoopBDvidUndershoot
        '
        Me.trkLoopBDvidUndershoot.Location = New System.Drawing.Point(52, 6)
        Me.trkLoopBDvidUndershoot.Maximum = 31
        Me.trkLoopBDvidUndershoot.Name = "trkLoopBDvidUndershoot"
        Me.trkLoopBDvidUndershoot.Size = New System.Drawing.Size(332, 45)
        Me.trkLoopBDvidUndershoot.TabIndex = 9
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(385, 6)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(37, 15)
        Me.Label121.TabIndex = 10
        Me.Label121.Text = "More"
        '
        'GroupBox49
        '
        Me.GroupBox49.Controls.Add(Me.txtLoopBDvidDecayPowerState)
        Me.GroupBox49.Controls.Add(Me.Label123)
        Me.GroupBox49.Controls.Add(Me.Label124)
        Me.GroupBox49.Controls.Add(Me.nudLoopBDvidDecayOperationVoffset)
        Me.GroupBox49.Controls.Add(Me.Label125)
        Me.GroupBox49.Location = New System.Drawing.Point(6, 283)
        Me.GroupBox49.Name = "GroupBox49"
        Me.GroupBox49.Size = New System.Drawing.Size(460, 84)
        Me.GroupBox49.TabIndex = 20
        Me.GroupBox49.TabStop = False
        Me.GroupBox49.Text = "Misc"
        '
        'txtLoopBDvidDecayPowerState
        '
        Me.txtLoopBDvidDecayPowerState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBDvidDecayPowerState.Location = New System.Drawing.Point(233, 53)
        Me.txtLoopBDvidDecayPowerState.Name = "txtLoopBDvidDecayPowerState"
        Me.txtLoopBDvidDecayPowerState.ReadOnly = True
        Me.txtLoopBDvidDecayPowerState.Size = New System.Drawing.Size(175, 22)
        Me.txtLoopBDvidDecayPowerState.TabIndex = 22
        Me.txtLoopBDvidDecayPowerState.TabStop = False
        Me.txtLoopBDvidDecayPowerState.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(295, 27)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(27, 15)
        Me.Label123.TabIndex = 15
        Me.Label123.Text = "mV"
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(78, 55)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(156, 15)
        Me.Label124.TabIndex = 12
        Me.Label124.Text = "Power State After Decay:"
        '
        'nudLoopBDvidDecayOperationVoffset
        '
        Me.nudLoopBDvidDecayOperationVoffset.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBDvidDecayOperationVoffset.Location = New System.Drawing.Point(233, 25)
        Me.nudLoopBDvidDecayOperationVoffset.Maximum = New Decimal(New Integer() {75, 0, 0, 0})
        Me.nudLoopBDvidDecayOperationVoffset.Name = "nudLoopBDvidDecayOperationVoffset"
        Me.nudLoopBDvidDecayOperationVoffset.Size = New System.Drawing.Size(62, 22)
        Me.nudLoopBDvidDecayOperationVoffset.TabIndex = 3
        Me.nudLoopBDvidDecayOperationVoffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBDvidDecayOperationVoffset.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Location = New System.Drawing.Point(56, 27)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(177, 15)
        Me.Label125.TabIndex = 2
        Me.Label125.Text = "Voffset for Decay Operation:"
        '
        'GroupBox50
        '
        Me.GroupBox50.Controls.Add(Me.Label126)
        Me.GroupBox50.Controls.Add(Me.Label127)
        Me.GroupBox50.Controls.Add(Me.nudLoopBDvidPositiveStepVoffset)
        Me.GroupBox50.Controls.Add(Me.Label128)
        Me.GroupBox50.Controls.Add(Me.nudLoopBDvidPositiveStepVoffsetDuration)
        Me.GroupBox50.Controls.Add(Me.Label129)
        Me.GroupBox50.Location = New System.Drawing.Point(6, 227)
        Me.GroupBox50.Name = "GroupBox50"
        Me.GroupBox50.Size = New System.Drawing.Size(460, 50)
        Me.GroupBox50.TabIndex = 19
        Me.GroupBox50.TabStop = False
        Me.GroupBox50.Text = "DVID Compensation for Positive Step"
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Location = New System.Drawing.Point(217, 22)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(20, 15)
        Me.Label126.TabIndex = 17
        Me.Label126.Text = "µs"
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Location = New System.Drawing.Point(409, 22)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(27, 15)
        Me.Label127.TabIndex = 14
        Me.Label127.Text = "mV"
        '
        'nudLoopBDvidPositiveStepVoffset
        '
        Me.nudLoopBDvidPositiveStepVoffset.DecimalPlaces = 2
        Me.nudLoopBDvidPositiveStepVoffset.Increment = New Decimal(New Integer() {125, 0, 0, 131072})
        Me.nudLoopBDvidPositiveStepVoffset.Location = New System.Drawing.Point(347, 20)
        Me.nudLoopBDvidPositiveStepVoffset.Maximum = New Decimal(New Integer() {875, 0, 0, 131072})
        Me.nudLoopBDvidPositiveStepVoffset.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.nudLoopBDvidPositiveStepVoffset.Name = "nudLoopBDvidPositiveStepVoffset"
        Me.nudLoopBDvidPositiveStepVoffset.Size = New System.Drawing.Size(62, 22)
        Me.nudLoopBDvidPositiveStepVoffset.TabIndex = 13
        Me.nudLoopBDvidPositiveStepVoffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Location = New System.Drawing.Point(290, 22)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(54, 15)
        Me.Label128.TabIndex = 12
        Me.Label128.Text = "Voffset:"
        '
        'nudLoopBDvidPositiveStepVoffsetDuration
        '
        Me.nudLoopBDvidPositiveStepVoffsetDuration.DecimalPlaces = 2
        Me.nudLoopBDvidPositiveStepVoffsetDuration.Increment = New Decimal(New Integer() {24, 0, 0, 131072})
        Me.nudLoopBDvidPositiveStepVoffsetDuration.Location = New System.Drawing.Point(155, 20)
        Me.nudLoopBDvidPositiveStepVoffsetDuration.Maximum = New Decimal(New Integer() {1512, 0, 0, 131072})
        Me.nudLoopBDvidPositiveStepVoffsetDuration.Name = "nudLoopBDvidPositiveStepVoffsetDuration"
        Me.nudLoopBDvidPositiveStepVoffsetDuration.Size = New System.Drawing.Size(62, 22)
        Me.nudLoopBDvidPositiveStepVoffsetDuration.TabIndex = 3
        Me.nudLoopBDvidPositiveStepVoffsetDuration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Location = New System.Drawing.Point(27, 22)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(128, 15)
        Me.Label129.TabIndex = 2
        Me.Label129.Text = "Duration for Voffset:"
        '
        'grpDvidOvershoot
        '
        Me.grpDvidOvershoot.Controls.Add(Me.pnlLoopBOvershootGain)
        Me.grpDvidOvershoot.Controls.Add(Me.pnlLoopBOvershootTracker)
        Me.grpDvidOvershoot.Location = New System.Drawing.Point(6, 85)
        Me.grpDvidOvershoot.Name = "grpDvidOvershoot"
        Me.grpDvidOvershoot.Size = New System.Drawing.Size(460, 138)
        Me.grpDvidOvershoot.TabIndex = 18
        Me.grpDvidOvershoot.TabStop = False
        Me.grpDvidOvershoot.Text = "DVID Compensation for Positive Step - Overshoot Suppression"
        '
        'pnlLoopBOvershootGain
        '
        Me.pnlLoopBOvershootGain.Controls.Add(Me.nudLoopBDvidOvershootVoltageGain)
        Me.pnlLoopBOvershootGain.Controls.Add(Me.Label130)
        Me.pnlLoopBOvershootGain.Controls.Add(Me.Label133)
        Me.pnlLoopBOvershootGain.Controls.Add(Me.nudLoopBDvidOvershootCurrentGain)
        Me.pnlLoopBOvershootGain.Location = New System.Drawing.Point(14, 89)
        Me.pnlLoopBOvershootGain.Name = "pnlLoopBOvershootGain"
        Me.pnlLoopBOvershootGain.Size = New System.Drawing.Size(434, 32)
        Me.pnlLoopBOvershootGain.TabIndex = 22
        '
        'nudLoopBDvidOvershootVoltageGain
        '
        Me.nudLoopBDvidOvershootVoltageGain.DecimalPlaces = 3
        Me.nudLoopBDvidOvershootVoltageGain.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopBDvidOvershootVoltageGain.Location = New System.Drawing.Point(361, 4)
        Me.nudLoopBDvidOvershootVoltageGain.Maximum = New Decimal(New Integer() {1875, 0, 0, 196608})
        Me.nudLoopBDvidOvershootVoltageGain.Name = "nudLoopBDvidOvershootVoltageGain"
        Me.nudLoopBDvidOvershootVoltageGain.Size = New System.Drawing.Size(62, 22)
        Me.nudLoopBDvidOvershootVoltageGain.TabIndex = 13
        Me.nudLoopBDvidOvershootVoltageGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Location = New System.Drawing.Point(221, 8)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(138, 15)
        Me.Label130.TabIndex = 12
        Me.Label130.Text = "ESR Voltage Gain Adj:"
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Location = New System.Drawing.Point(10, 8)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(122, 15)
        Me.Label133.TabIndex = 2
        Me.Label133.Text = "Current Comp Gain:"
        '
        'nudLoopBDvidOvershootCurrentGain
        '
        Me.nudLoopBDvidOvershootCurrentGain.DecimalPlaces = 3
        Me.nudLoopBDvidOvershootCurrentGain.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopBDvidOvershootCurrentGain.Location = New System.Drawing.Point(134, 4)
        Me.nudLoopBDvidOvershootCurrentGain.Maximum = New Decimal(New Integer() {5875, 0, 0, 196608})
        Me.nudLoopBDvidOvershootCurrentGain.Minimum = New Decimal(New Integer() {2, 0, 0, -2147483648})
        Me.nudLoopBDvidOvershootCurrentGain.Name = "nudLoopBDvidOvershootCurrentGain"
        Me.nudLoopBDvidOvershootCurrentGain.Size = New System.Drawing.Size(62, 22)
        Me.nudLoopBDvidOvershootCurrentGain.TabIndex = 3
        Me.nudLoopBDvidOvershootCurrentGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlLoopBOvershootTracker
        '
        Me.pnlLoopBOvershootTracker.Controls.Add(Me.Label131)
        Me.pnlLoopBOvershootTracker.Controls.Add(Me.trkLoopBDvidOvershoot)
        Me.pnlLoopBOvershootTracker.Controls.Add(Me.Label132)
        Me.pnlLoopBOvershootTracker.Location = New System.Drawing.Point(19, 20)
        Me.pnlLoopBOvershootTracker.Name = "pnlLoopBOvershootTracker"
        Me.pnlLoopBOvershootTracker.Size = New System.Drawing.Size(418, 55)
        Me.pnlLoopBOvershootTracker.TabIndex = 23
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(10, 7)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(32, 15)
        Me.Label131.TabIndex = 11
        Me.Label131.Text = "Less"
        '
        'trkLoopBDvidOvershoot
        '
        Me.trkLoopBDvidOvershoot.Location = New System.Drawing.Point(40, 5)
        Me.trkLoopBDvidOvershoot.Maximum = 31
        Me.trkLoopBDvidOvershoot.Name = "trkLoopBDvidOvershoot"
        Me.trkLoopBDvidOvershoot.Size = New System.Drawing.Size(332, 45)
        Me.trkLoopBDvidOvershoot.TabIndex = 9
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Location = New System.Drawing.Point(375, 7)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(37, 15)
        Me.Label132.TabIndex = 10
        Me.Label132.Text = "More"
        '
        'nudLoopBDvidEsrCompensationIndex
        '
        Me.nudLoopBDvidEsrCompensationIndex.Location = New System.Drawing.Point(670, 24)
        Me.nudLoopBDvidEsrCompensationIndex.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBDvidEsrCompensationIndex.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBDvidEsrCompensationIndex.Name = "nudLoopBDvidEsrCompensationIndex"
        Me.nudLoopBDvidEsrCompensationIndex.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBDvidEsrCompensationIndex.TabIndex = 17
        Me.nudLoopBDvidEsrCompensationIndex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBDvidEsrCompensationIndex.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Location = New System.Drawing.Point(510, 26)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(157, 15)
        Me.Label134.TabIndex = 16
        Me.Label134.Text = "ESR Compensation Index:"
        '
        'chkLoopBDvidAdvancedSettings
        '
        Me.chkLoopBDvidAdvancedSettings.AutoSize = True
        Me.chkLoopBDvidAdvancedSettings.Location = New System.Drawing.Point(295, 57)
        Me.chkLoopBDvidAdvancedSettings.Name = "chkLoopBDvidAdvancedSettings"
        Me.chkLoopBDvidAdvancedSettings.Size = New System.Drawing.Size(138, 19)
        Me.chkLoopBDvidAdvancedSettings.TabIndex = 15
        Me.chkLoopBDvidAdvancedSettings.Text = "Advanced Settings"
        Me.chkLoopBDvidAdvancedSettings.UseVisualStyleBackColor = True
        '
        'btnLoopBDefaultDvidSetting
        '
        Me.btnLoopBDefaultDvidSetting.Location = New System.Drawing.Point(295, 15)
        Me.btnLoopBDefaultDvidSetting.Name = "btnLoopBDefaultDvidSetting"
        Me.btnLoopBDefaultDvidSetting.Size = New System.Drawing.Size(171, 36)
        Me.btnLoopBDefaultDvidSetting.TabIndex = 14
        Me.btnLoopBDefaultDvidSetting.Text = "Default DVID Setting"
        Me.btnLoopBDefaultDvidSetting.UseVisualStyleBackColor = True
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Location = New System.Drawing.Point(201, 45)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(46, 15)
        Me.Label135.TabIndex = 13
        Me.Label135.Text = "mV/μs"
        '
        'txtLoopBDvidSRSlow
        '
        Me.txtLoopBDvidSRSlow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBDvidSRSlow.Location = New System.Drawing.Point(144, 42)
        Me.txtLoopBDvidSRSlow.Name = "txtLoopBDvidSRSlow"
        Me.txtLoopBDvidSRSlow.ReadOnly = True
        Me.txtLoopBDvidSRSlow.Size = New System.Drawing.Size(51, 22)
        Me.txtLoopBDvidSRSlow.TabIndex = 12
        Me.txtLoopBDvidSRSlow.TabStop = False
        Me.txtLoopBDvidSRSlow.Text = "10"
        Me.txtLoopBDvidSRSlow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Location = New System.Drawing.Point(83, 45)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(59, 15)
        Me.Label136.TabIndex = 11
        Me.Label136.Text = "SR-Slow:"
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Location = New System.Drawing.Point(201, 18)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(46, 15)
        Me.Label137.TabIndex = 10
        Me.Label137.Text = "mV/μs"
        '
        'txtLoopBDvidSRFast
        '
        Me.txtLoopBDvidSRFast.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBDvidSRFast.Location = New System.Drawing.Point(144, 15)
        Me.txtLoopBDvidSRFast.Name = "txtLoopBDvidSRFast"
        Me.txtLoopBDvidSRFast.ReadOnly = True
        Me.txtLoopBDvidSRFast.Size = New System.Drawing.Size(51, 22)
        Me.txtLoopBDvidSRFast.TabIndex = 9
        Me.txtLoopBDvidSRFast.TabStop = False
        Me.txtLoopBDvidSRFast.Text = "10"
        Me.txtLoopBDvidSRFast.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Location = New System.Drawing.Point(83, 18)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(55, 15)
        Me.Label138.TabIndex = 8
        Me.Label138.Text = "SR-Fast:"
        '
        'tbcLoopBNonLinear
        '
        Me.tbcLoopBNonLinear.BackColor = System.Drawing.Color.Azure
        Me.tbcLoopBNonLinear.Controls.Add(Me.GroupBox52)
        Me.tbcLoopBNonLinear.Controls.Add(Me.GroupBox53)
        Me.tbcLoopBNonLinear.Location = New System.Drawing.Point(4, 24)
        Me.tbcLoopBNonLinear.Name = "tbcLoopBNonLinear"
        Me.tbcLoopBNonLinear.Size = New System.Drawing.Size(969, 375)
        Me.tbcLoopBNonLinear.TabIndex = 3
        Me.tbcLoopBNonLinear.Text = "Non-Linear"
        '
        'GroupBox52
        '
        Me.GroupBox52.Controls.Add(Me.nudLoopBNonLinearFeedForwardKi)
        Me.GroupBox52.Controls.Add(Me.Label139)
        Me.GroupBox52.Location = New System.Drawing.Point(382, 238)
        Me.GroupBox52.Name = "GroupBox52"
        Me.GroupBox52.Size = New System.Drawing.Size(205, 50)
        Me.GroupBox52.TabIndex = 1
        Me.GroupBox52.TabStop = False
        Me.GroupBox52.Text = "Feed Forward"
        '
        'nudLoopBNonLinearFeedForwardKi
        '
        Me.nudLoopBNonLinearFeedForwardKi.Location = New System.Drawing.Point(134, 20)
        Me.nudLoopBNonLinearFeedForwardKi.Maximum = New Decimal(New Integer() {27, 0, 0, 0})
        Me.nudLoopBNonLinearFeedForwardKi.Name = "nudLoopBNonLinearFeedForwardKi"
        Me.nudLoopBNonLinearFeedForwardKi.Size = New System.Drawing.Size(62, 22)
        Me.nudLoopBNonLinearFeedForwardKi.TabIndex = 0
        Me.nudLoopBNonLinearFeedForwardKi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label139
        '
        Me.Label139.AutoSize = True
    End Sub

End Class
