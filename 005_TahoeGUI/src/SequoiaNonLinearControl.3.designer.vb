Partial Class SequoiaNonLinearControl
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SequoiaNonLinearControl))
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
        Me.tbcLoopBNonLinear.Text = "Non-Linear Ki/AC Loadline"
        '
        'GroupBox52
        '
        Me.GroupBox52.Controls.Add(Me.PanelcboLoopBLoadline)
        Me.GroupBox52.Controls.Add(Me.lblLoopBEdit)
        Me.GroupBox52.Controls.Add(Me.Label174)
        Me.GroupBox52.Controls.Add(Me.picLoopBFilter)
        Me.GroupBox52.Controls.Add(Me.Label139)
        Me.GroupBox52.Controls.Add(Me.txtLoopBF2)
        Me.GroupBox52.Controls.Add(Me.Label171)
        Me.GroupBox52.Controls.Add(Me.Label172)
        Me.GroupBox52.Controls.Add(Me.txtLoopBF1)
        Me.GroupBox52.Controls.Add(Me.Label173)
        Me.GroupBox52.Controls.Add(Me.nudLoopBKpAvp)
        Me.GroupBox52.Controls.Add(Me.Label161)
        Me.GroupBox52.Controls.Add(Me.Label168)
        Me.GroupBox52.Controls.Add(Me.Label169)
        Me.GroupBox52.Controls.Add(Me.Label170)
        Me.GroupBox52.Controls.Add(Me.nudLoopBKpAvpF2)
        Me.GroupBox52.Controls.Add(Me.txtLoopBLoadlineSlope)
        Me.GroupBox52.Location = New System.Drawing.Point(195, 161)
        Me.GroupBox52.Name = "GroupBox52"
        Me.GroupBox52.Size = New System.Drawing.Size(578, 211)
        Me.GroupBox52.TabIndex = 2
        Me.GroupBox52.TabStop = False
        Me.GroupBox52.Text = "AC Loadline"
        '
        'PanelcboLoopBLoadline
        '
        Me.PanelcboLoopBLoadline.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBLoadline.Controls.Add(Me.cboLoopBLoadline)
        Me.PanelcboLoopBLoadline.Location = New System.Drawing.Point(400, 28)
        Me.PanelcboLoopBLoadline.Name = "PanelcboLoopBLoadline"
        Me.PanelcboLoopBLoadline.Size = New System.Drawing.Size(125, 25)
        Me.PanelcboLoopBLoadline.TabIndex = 3
        '
        'cboLoopBLoadline
        '
        Me.cboLoopBLoadline.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBLoadline.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBLoadline.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBLoadline.FormattingEnabled = True
        Me.cboLoopBLoadline.Items.AddRange(New Object() {"Enabled", "Disabled"})
        Me.cboLoopBLoadline.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBLoadline.Name = "cboLoopBLoadline"
        Me.cboLoopBLoadline.Size = New System.Drawing.Size(123, 23)
        Me.cboLoopBLoadline.TabIndex = 68
        '
        'lblLoopBEdit
        '
        Me.lblLoopBEdit.AutoSize = True
        Me.lblLoopBEdit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBEdit.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBEdit.Location = New System.Drawing.Point(529, 63)
        Me.lblLoopBEdit.Name = "lblLoopBEdit"
        Me.lblLoopBEdit.Size = New System.Drawing.Size(30, 15)
        Me.lblLoopBEdit.TabIndex = 82
        Me.lblLoopBEdit.Text = "Edit"
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.Location = New System.Drawing.Point(321, 33)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(77, 15)
        Me.Label174.TabIndex = 67
        Me.Label174.Text = "AC Loadline"
        '
        'picLoopBFilter
        '
        Me.picLoopBFilter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopBFilter.ErrorImage = Nothing
        Me.picLoopBFilter.InitialImage = Nothing
        Me.picLoopBFilter.Location = New System.Drawing.Point(27, 28)
        Me.picLoopBFilter.Name = "picLoopBFilter"
        Me.picLoopBFilter.Size = New System.Drawing.Size(261, 155)
        Me.picLoopBFilter.TabIndex = 81
        Me.picLoopBFilter.TabStop = False
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Location = New System.Drawing.Point(372, 175)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(22, 15)
        Me.Label139.TabIndex = 80
        Me.Label139.Text = "F2"
        '
        'txtLoopBF2
        '
        Me.txtLoopBF2.Enabled = False
        Me.txtLoopBF2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBF2.Location = New System.Drawing.Point(400, 171)
        Me.txtLoopBF2.Name = "txtLoopBF2"
        Me.txtLoopBF2.ReadOnly = True
        Me.txtLoopBF2.Size = New System.Drawing.Size(94, 22)
        Me.txtLoopBF2.TabIndex = 79
        Me.txtLoopBF2.TabStop = False
        Me.txtLoopBF2.Text = "100"
        Me.txtLoopBF2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label171.Location = New System.Drawing.Point(496, 175)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(31, 15)
        Me.Label171.TabIndex = 78
        Me.Label171.Text = "KHz"
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.Location = New System.Drawing.Point(372, 147)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(22, 15)
        Me.Label172.TabIndex = 77
        Me.Label172.Text = "F1"
        '
        'txtLoopBF1
        '
        Me.txtLoopBF1.Enabled = False
        Me.txtLoopBF1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBF1.Location = New System.Drawing.Point(400, 143)
        Me.txtLoopBF1.Name = "txtLoopBF1"
        Me.txtLoopBF1.ReadOnly = True
        Me.txtLoopBF1.Size = New System.Drawing.Size(94, 22)
        Me.txtLoopBF1.TabIndex = 76
        Me.txtLoopBF1.TabStop = False
        Me.txtLoopBF1.Text = "100"
        Me.txtLoopBF1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label173.Location = New System.Drawing.Point(496, 147)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(31, 15)
        Me.Label173.TabIndex = 75
        Me.Label173.Text = "KHz"
        '
        'nudLoopBKpAvp
        '
        Me.nudLoopBKpAvp.Location = New System.Drawing.Point(400, 87)
        Me.nudLoopBKpAvp.Maximum = New Decimal(New Integer() {27, 0, 0, 0})
        Me.nudLoopBKpAvp.Name = "nudLoopBKpAvp"
        Me.nudLoopBKpAvp.Size = New System.Drawing.Size(68, 22)
        Me.nudLoopBKpAvp.TabIndex = 74
        Me.nudLoopBKpAvp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Location = New System.Drawing.Point(324, 121)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(74, 15)
        Me.Label161.TabIndex = 73
        Me.Label161.Text = "Kp_AVP_F2"
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.Location = New System.Drawing.Point(345, 93)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(53, 15)
        Me.Label168.TabIndex = 71
        Me.Label168.Text = "Kp_AVP"
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label169.Location = New System.Drawing.Point(496, 63)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(27, 15)
        Me.Label169.TabIndex = 69
        Me.Label169.Text = "mΩ"
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.Location = New System.Drawing.Point(306, 62)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(92, 15)
        Me.Label170.TabIndex = 68
        Me.Label170.Text = "Loadline slope"
        '
        'nudLoopBKpAvpF2
        '
        Me.nudLoopBKpAvpF2.Location = New System.Drawing.Point(400, 115)
        Me.nudLoopBKpAvpF2.Maximum = New Decimal(New Integer() {27, 0, 0, 0})
        Me.nudLoopBKpAvpF2.Name = "nudLoopBKpAvpF2"
        Me.nudLoopBKpAvpF2.Size = New System.Drawing.Size(68, 22)
        Me.nudLoopBKpAvpF2.TabIndex = 64
        Me.nudLoopBKpAvpF2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBLoadlineSlope
        '
        Me.txtLoopBLoadlineSlope.Enabled = False
        Me.txtLoopBLoadlineSlope.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBLoadlineSlope.Location = New System.Drawing.Point(400, 59)
        Me.txtLoopBLoadlineSlope.Name = "txtLoopBLoadlineSlope"
        Me.txtLoopBLoadlineSlope.ReadOnly = True
        Me.txtLoopBLoadlineSlope.Size = New System.Drawing.Size(94, 22)
        Me.txtLoopBLoadlineSlope.TabIndex = 52
        Me.txtLoopBLoadlineSlope.TabStop = False
        Me.txtLoopBLoadlineSlope.Text = "100"
        Me.txtLoopBLoadlineSlope.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox53
        '
        Me.GroupBox53.Controls.Add(Me.Label140)
        Me.GroupBox53.Controls.Add(Me.Label141)
        Me.GroupBox53.Controls.Add(Me.Label142)
        Me.GroupBox53.Controls.Add(Me.Label143)
        Me.GroupBox53.Controls.Add(Me.nudLoopBNonLinearNegativeVerror)
        Me.GroupBox53.Controls.Add(Me.nudLoopBNonLinearPositiveVerror)
        Me.GroupBox53.Controls.Add(Me.GroupBox54)
        Me.GroupBox53.Controls.Add(Me.GroupBox55)
        Me.GroupBox53.Controls.Add(Me.GroupBox56)
        Me.GroupBox53.Controls.Add(Me.Label144)
        Me.GroupBox53.Controls.Add(Me.Label145)
        Me.GroupBox53.Location = New System.Drawing.Point(195, 19)
        Me.GroupBox53.Name = "GroupBox53"
        Me.GroupBox53.Size = New System.Drawing.Size(578, 125)
        Me.GroupBox53.TabIndex = 0
        Me.GroupBox53.TabStop = False
        Me.GroupBox53.Text = "Non-Linear Ki"
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.Location = New System.Drawing.Point(258, 73)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(18, 15)
        Me.Label140.TabIndex = 3
        Me.Label140.Text = "Ki"
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.Location = New System.Drawing.Point(258, 47)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(18, 15)
        Me.Label141.TabIndex = 2
        Me.Label141.Text = "Ki"
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.Location = New System.Drawing.Point(202, 73)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(27, 15)
        Me.Label142.TabIndex = 1
        Me.Label142.Text = "mV"
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.Location = New System.Drawing.Point(202, 47)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(27, 15)
        Me.Label143.TabIndex = 0
        Me.Label143.Text = "mV"
        '
        'nudLoopBNonLinearNegativeVerror
        '
        Me.nudLoopBNonLinearNegativeVerror.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBNonLinearNegativeVerror.Location = New System.Drawing.Point(152, 71)
        Me.nudLoopBNonLinearNegativeVerror.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLoopBNonLinearNegativeVerror.Minimum = New Decimal(New Integer() {35, 0, 0, -2147483648})
        Me.nudLoopBNonLinearNegativeVerror.Name = "nudLoopBNonLinearNegativeVerror"
        Me.nudLoopBNonLinearNegativeVerror.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBNonLinearNegativeVerror.TabIndex = 1
        Me.nudLoopBNonLinearNegativeVerror.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBNonLinearPositiveVerror
        '
        Me.nudLoopBNonLinearPositiveVerror.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBNonLinearPositiveVerror.Location = New System.Drawing.Point(152, 44)
        Me.nudLoopBNonLinearPositiveVerror.Maximum = New Decimal(New Integer() {35, 0, 0, 0})
        Me.nudLoopBNonLinearPositiveVerror.Name = "nudLoopBNonLinearPositiveVerror"
        Me.nudLoopBNonLinearPositiveVerror.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBNonLinearPositiveVerror.TabIndex = 0
        Me.nudLoopBNonLinearPositiveVerror.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox54
        '
        Me.GroupBox54.Controls.Add(Me.txtLoopBNonLinearNegativeVerrorKiSteadyState)
        Me.GroupBox54.Controls.Add(Me.txtLoopBNonLinearPositiveVerrorKiSteadyState)
        Me.GroupBox54.Location = New System.Drawing.Point(455, 25)
        Me.GroupBox54.Name = "GroupBox54"
        Me.GroupBox54.Size = New System.Drawing.Size(108, 74)
        Me.GroupBox54.TabIndex = 16
        Me.GroupBox54.TabStop = False
        Me.GroupBox54.Text = "Steady State"
        '
        'txtLoopBNonLinearNegativeVerrorKiSteadyState
        '
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.Enabled = False
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.Location = New System.Drawing.Point(37, 47)
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.Name = "txtLoopBNonLinearNegativeVerrorKiSteadyState"
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.ReadOnly = True
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.TabIndex = 53
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.TabStop = False
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.Text = "100"
        '
        'txtLoopBNonLinearPositiveVerrorKiSteadyState
        '
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.Enabled = False
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.Location = New System.Drawing.Point(37, 20)
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.Name = "txtLoopBNonLinearPositiveVerrorKiSteadyState"
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.ReadOnly = True
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.TabIndex = 52
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.TabStop = False
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.Text = "100"
        '
        'GroupBox55
        '
        Me.GroupBox55.Controls.Add(Me.nudLoopBNlNegVerrKiDelta)
        Me.GroupBox55.Controls.Add(Me.nudLoopBNlPosVerrKiDelta)
        Me.GroupBox55.Location = New System.Drawing.Point(279, 25)
        Me.GroupBox55.Name = "GroupBox55"
        Me.GroupBox55.Size = New System.Drawing.Size(70, 74)
        Me.GroupBox55.TabIndex = 14
        Me.GroupBox55.TabStop = False
        Me.GroupBox55.Text = "Delta"
        '
        'nudLoopBNlNegVerrKiDelta
        '
        Me.nudLoopBNlNegVerrKiDelta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopBNlNegVerrKiDelta.Location = New System.Drawing.Point(11, 47)
        Me.nudLoopBNlNegVerrKiDelta.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.nudLoopBNlNegVerrKiDelta.Name = "nudLoopBNlNegVerrKiDelta"
        Me.nudLoopBNlNegVerrKiDelta.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBNlNegVerrKiDelta.TabIndex = 1
        Me.nudLoopBNlNegVerrKiDelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBNlPosVerrKiDelta
        '
        Me.nudLoopBNlPosVerrKiDelta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopBNlPosVerrKiDelta.Location = New System.Drawing.Point(11, 20)
        Me.nudLoopBNlPosVerrKiDelta.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.nudLoopBNlPosVerrKiDelta.Name = "nudLoopBNlPosVerrKiDelta"
        Me.nudLoopBNlPosVerrKiDelta.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBNlPosVerrKiDelta.TabIndex = 0
        Me.nudLoopBNlPosVerrKiDelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox56
        '
        Me.GroupBox56.Controls.Add(Me.txtLoopBNonLinearNegativeVerrorKiActual)
        Me.GroupBox56.Controls.Add(Me.txtLoopBNonLinearPositiveVerrorKiActual)
        Me.GroupBox56.Location = New System.Drawing.Point(356, 25)
        Me.GroupBox56.Name = "GroupBox56"
        Me.GroupBox56.Size = New System.Drawing.Size(91, 74)
        Me.GroupBox56.TabIndex = 15
        Me.GroupBox56.TabStop = False
        Me.GroupBox56.Text = "Actual"
        '
        'txtLoopBNonLinearNegativeVerrorKiActual
        '
        Me.txtLoopBNonLinearNegativeVerrorKiActual.Enabled = False
        Me.txtLoopBNonLinearNegativeVerrorKiActual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBNonLinearNegativeVerrorKiActual.Location = New System.Drawing.Point(16, 47)
        Me.txtLoopBNonLinearNegativeVerrorKiActual.Name = "txtLoopBNonLinearNegativeVerrorKiActual"
        Me.txtLoopBNonLinearNegativeVerrorKiActual.ReadOnly = True
        Me.txtLoopBNonLinearNegativeVerrorKiActual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBNonLinearNegativeVerrorKiActual.TabIndex = 52
        Me.txtLoopBNonLinearNegativeVerrorKiActual.TabStop = False
        Me.txtLoopBNonLinearNegativeVerrorKiActual.Text = "100"
        '
        'txtLoopBNonLinearPositiveVerrorKiActual
        '
        Me.txtLoopBNonLinearPositiveVerrorKiActual.Enabled = False
        Me.txtLoopBNonLinearPositiveVerrorKiActual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBNonLinearPositiveVerrorKiActual.Location = New System.Drawing.Point(16, 20)
        Me.txtLoopBNonLinearPositiveVerrorKiActual.Name = "txtLoopBNonLinearPositiveVerrorKiActual"
        Me.txtLoopBNonLinearPositiveVerrorKiActual.ReadOnly = True
        Me.txtLoopBNonLinearPositiveVerrorKiActual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBNonLinearPositiveVerrorKiActual.TabIndex = 51
        Me.txtLoopBNonLinearPositiveVerrorKiActual.TabStop = False
        Me.txtLoopBNonLinearPositiveVerrorKiActual.Text = "100"
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Location = New System.Drawing.Point(44, 73)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(104, 15)
        Me.Label144.TabIndex = 13
        Me.Label144.Text = "Negative Verror:"
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Location = New System.Drawing.Point(51, 47)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(96, 15)
        Me.Label145.TabIndex = 12
        Me.Label145.Text = "Positive Verror:"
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
        'errWriteButton
        '
        Me.errWriteButton.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errWriteButton.ContainerControl = Me
        Me.errWriteButton.Icon = CType(resources.GetObject("errWriteButton.Icon"), System.Drawing.Icon)
        '
        'tabLoopAATR
        '
        Me.tabLoopAATR.BackColor = System.Drawing.Color.Azure
        Me.tabLoopAATR.Controls.Add(Me.GroupBox5)
        Me.tabLoopAATR.Controls.Add(Me.GroupBox4)
        Me.tabLoopAATR.Controls.Add(Me.GroupBox3)
        Me.tabLoopAATR.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabLoopAATR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabLoopAATR.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopAATR.Name = "tabLoopAATR"
        Me.tabLoopAATR.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopAATR.Size = New System.Drawing.Size(969, 375)
        Me.tabLoopAATR.TabIndex = 0
        Me.tabLoopAATR.Text = "ATR"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.PictureBox1)
        Me.GroupBox5.Controls.Add(Me.GroupBox9)
        Me.GroupBox5.Location = New System.Drawing.Point(393, 13)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(569, 357)
        Me.GroupBox5.TabIndex = 9
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Load Releasing - ATRL"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(6, 221)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(556, 130)
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.PanelcboLoopAAtrlControlMethod)
        Me.GroupBox9.Controls.Add(Me.pnlLoopAAtrlMinMax)
        Me.GroupBox9.Controls.Add(Me.Label22)
        Me.GroupBox9.Controls.Add(Me.Label13)
        Me.GroupBox9.Controls.Add(Me.nudLoopAAtrlHysteresis)
        Me.GroupBox9.Controls.Add(Me.Label14)
        Me.GroupBox9.Controls.Add(Me.Label12)
        Me.GroupBox9.Controls.Add(Me.nudLoopAAtrlOnThreshold)
        Me.GroupBox9.Controls.Add(Me.Label11)
        Me.GroupBox9.Controls.Add(Me.btnLoopAAtrlDefaultHiZSetting)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 20)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(556, 195)
        Me.GroupBox9.TabIndex = 9
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "ATRL Control"
        '
        'PanelcboLoopAAtrlControlMethod
        '
        Me.PanelcboLoopAAtrlControlMethod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAAtrlControlMethod.Controls.Add(Me.cboLoopAAtrlControlMethod)
        Me.PanelcboLoopAAtrlControlMethod.Location = New System.Drawing.Point(128, 132)
        Me.PanelcboLoopAAtrlControlMethod.Name = "PanelcboLoopAAtrlControlMethod"
        Me.PanelcboLoopAAtrlControlMethod.Size = New System.Drawing.Size(100, 25)
        Me.PanelcboLoopAAtrlControlMethod.TabIndex = 69
        '
        'cboLoopAAtrlControlMethod
        '
        Me.cboLoopAAtrlControlMethod.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAAtrlControlMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrlControlMethod.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAAtrlControlMethod.FormattingEnabled = True
        Me.cboLoopAAtrlControlMethod.Items.AddRange(New Object() {"Hi-Z", "Disabled", "Low Side On"})
        Me.cboLoopAAtrlControlMethod.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAAtrlControlMethod.Name = "cboLoopAAtrlControlMethod"
        Me.cboLoopAAtrlControlMethod.Size = New System.Drawing.Size(98, 23)
        Me.cboLoopAAtrlControlMethod.TabIndex = 54
        '
        'pnlLoopAAtrlMinMax
        '
        Me.pnlLoopAAtrlMinMax.Controls.Add(Me.PanelcboLoopAAtrlMinCurrent)
        Me.pnlLoopAAtrlMinMax.Controls.Add(Me.PanelcboLoopAAtrlMinOffTime)
        Me.pnlLoopAAtrlMinMax.Controls.Add(Me.PanelcboLoopAAtrlMinTonTime)
        Me.pnlLoopAAtrlMinMax.Controls.Add(Me.PanelcboLoopAAtrlMaxOnTime)
        Me.pnlLoopAAtrlMinMax.Controls.Add(Me.Label29)
        Me.pnlLoopAAtrlMinMax.Controls.Add(Me.Label30)
        Me.pnlLoopAAtrlMinMax.Controls.Add(Me.Label28)
        Me.pnlLoopAAtrlMinMax.Controls.Add(Me.Label27)
        Me.pnlLoopAAtrlMinMax.Controls.Add(Me.Label25)
        Me.pnlLoopAAtrlMinMax.Controls.Add(Me.Label26)
        Me.pnlLoopAAtrlMinMax.Controls.Add(Me.Label24)
        Me.pnlLoopAAtrlMinMax.Controls.Add(Me.Label23)
        Me.pnlLoopAAtrlMinMax.Location = New System.Drawing.Point(232, 55)
        Me.pnlLoopAAtrlMinMax.Name = "pnlLoopAAtrlMinMax"
        Me.pnlLoopAAtrlMinMax.Size = New System.Drawing.Size(318, 129)
        Me.pnlLoopAAtrlMinMax.TabIndex = 67
        '
        'PanelcboLoopAAtrlMinCurrent
        '
        Me.PanelcboLoopAAtrlMinCurrent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAAtrlMinCurrent.Controls.Add(Me.cboLoopAAtrlMinCurrent)
        Me.PanelcboLoopAAtrlMinCurrent.Location = New System.Drawing.Point(184, 68)
        Me.PanelcboLoopAAtrlMinCurrent.Name = "PanelcboLoopAAtrlMinCurrent"
        Me.PanelcboLoopAAtrlMinCurrent.Size = New System.Drawing.Size(100, 25)
        Me.PanelcboLoopAAtrlMinCurrent.TabIndex = 69
        '
        'cboLoopAAtrlMinCurrent
        '
        Me.cboLoopAAtrlMinCurrent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAAtrlMinCurrent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrlMinCurrent.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAAtrlMinCurrent.FormattingEnabled = True
        Me.cboLoopAAtrlMinCurrent.Items.AddRange(New Object() {"0", "2", "4", "6", "8", "10", "12", "15"})
        Me.cboLoopAAtrlMinCurrent.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAAtrlMinCurrent.Name = "cboLoopAAtrlMinCurrent"
        Me.cboLoopAAtrlMinCurrent.Size = New System.Drawing.Size(98, 23)
        Me.cboLoopAAtrlMinCurrent.TabIndex = 62
        '
        'PanelcboLoopAAtrlMinOffTime
        '
        Me.PanelcboLoopAAtrlMinOffTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAAtrlMinOffTime.Controls.Add(Me.cboLoopAAtrlMinOffTime)
        Me.PanelcboLoopAAtrlMinOffTime.Location = New System.Drawing.Point(184, 39)
        Me.PanelcboLoopAAtrlMinOffTime.Name = "PanelcboLoopAAtrlMinOffTime"
        Me.PanelcboLoopAAtrlMinOffTime.Size = New System.Drawing.Size(100, 25)
        Me.PanelcboLoopAAtrlMinOffTime.TabIndex = 70
        '
        'cboLoopAAtrlMinOffTime
        '
        Me.cboLoopAAtrlMinOffTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAAtrlMinOffTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrlMinOffTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAAtrlMinOffTime.FormattingEnabled = True
        Me.cboLoopAAtrlMinOffTime.Items.AddRange(New Object() {"200", "400", "600", "900", "1200", "1600", "2000", "2600"})
        Me.cboLoopAAtrlMinOffTime.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAAtrlMinOffTime.Name = "cboLoopAAtrlMinOffTime"
        Me.cboLoopAAtrlMinOffTime.Size = New System.Drawing.Size(98, 23)
        Me.cboLoopAAtrlMinOffTime.TabIndex = 59
        '
        'PanelcboLoopAAtrlMinTonTime
        '
        Me.PanelcboLoopAAtrlMinTonTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAAtrlMinTonTime.Controls.Add(Me.cboLoopAAtrlMinTonTime)
        Me.PanelcboLoopAAtrlMinTonTime.Location = New System.Drawing.Point(184, 96)
        Me.PanelcboLoopAAtrlMinTonTime.Name = "PanelcboLoopAAtrlMinTonTime"
        Me.PanelcboLoopAAtrlMinTonTime.Size = New System.Drawing.Size(100, 25)
        Me.PanelcboLoopAAtrlMinTonTime.TabIndex = 68
        '
        'cboLoopAAtrlMinTonTime
        '
        Me.cboLoopAAtrlMinTonTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAAtrlMinTonTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrlMinTonTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAAtrlMinTonTime.FormattingEnabled = True
        Me.cboLoopAAtrlMinTonTime.Items.AddRange(New Object() {"0", "45", "90", "135", "180", "225", "270", "315"})
        Me.cboLoopAAtrlMinTonTime.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAAtrlMinTonTime.Name = "cboLoopAAtrlMinTonTime"
        Me.cboLoopAAtrlMinTonTime.Size = New System.Drawing.Size(98, 23)
        Me.cboLoopAAtrlMinTonTime.TabIndex = 65
        '
        'PanelcboLoopAAtrlMaxOnTime
        '
        Me.PanelcboLoopAAtrlMaxOnTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAAtrlMaxOnTime.Controls.Add(Me.cboLoopAAtrlMaxOnTime)
        Me.PanelcboLoopAAtrlMaxOnTime.Location = New System.Drawing.Point(184, 10)
        Me.PanelcboLoopAAtrlMaxOnTime.Name = "PanelcboLoopAAtrlMaxOnTime"
        Me.PanelcboLoopAAtrlMaxOnTime.Size = New System.Drawing.Size(100, 25)
        Me.PanelcboLoopAAtrlMaxOnTime.TabIndex = 69
        '
        'cboLoopAAtrlMaxOnTime
        '
        Me.cboLoopAAtrlMaxOnTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAAtrlMaxOnTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrlMaxOnTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAAtrlMaxOnTime.FormattingEnabled = True
        Me.cboLoopAAtrlMaxOnTime.Items.AddRange(New Object() {"200", "400", "600", "900", "1200", "1600", "2000", "2600"})
        Me.cboLoopAAtrlMaxOnTime.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAAtrlMaxOnTime.Name = "cboLoopAAtrlMaxOnTime"
        Me.cboLoopAAtrlMaxOnTime.Size = New System.Drawing.Size(98, 23)
        Me.cboLoopAAtrlMaxOnTime.TabIndex = 56
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(286, 99)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(20, 15)
        Me.Label29.TabIndex = 66
        Me.Label29.Text = "ns"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(13, 99)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(171, 15)
        Me.Label30.TabIndex = 64
        Me.Label30.Text = "Min Ton Time for ATRL Hi-Z:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(285, 70)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(16, 15)
        Me.Label28.TabIndex = 63
        Me.Label28.Text = "A"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(25, 71)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(159, 15)
        Me.Label27.TabIndex = 61
        Me.Label27.Text = "Min Current for ATRL Hi-Z:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(284, 42)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(20, 15)
        Me.Label25.TabIndex = 60
        Me.Label25.Text = "ns"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(99, 43)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(85, 15)
        Me.Label26.TabIndex = 58
        Me.Label26.Text = "Min Off Time:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(284, 14)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(20, 15)
        Me.Label24.TabIndex = 57
        Me.Label24.Text = "ns"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(96, 15)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(88, 15)
        Me.Label23.TabIndex = 55
        Me.Label23.Text = "Max On Time:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(22, 136)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(104, 15)
        Me.Label22.TabIndex = 18
        Me.Label22.Text = "Control Method:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(176, 107)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(27, 15)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "mV"
        '
        'nudLoopAAtrlHysteresis
        '
        Me.nudLoopAAtrlHysteresis.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAAtrlHysteresis.Location = New System.Drawing.Point(128, 105)
        Me.nudLoopAAtrlHysteresis.Maximum = New Decimal(New Integer() {155, 0, 0, 0})
        Me.nudLoopAAtrlHysteresis.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAAtrlHysteresis.Name = "nudLoopAAtrlHysteresis"
        Me.nudLoopAAtrlHysteresis.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopAAtrlHysteresis.TabIndex = 16
        Me.nudLoopAAtrlHysteresis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAAtrlHysteresis.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(21, 108)
    End Sub
End Class
