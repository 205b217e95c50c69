Partial Class SequoiaNonLinearControl
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.tbcTopLevel.Size = New System.Drawing.Size(993, 439)
        Me.tbcTopLevel.TabIndex = 0
        '
        'tabLoopA
        '
        Me.tabLoopA.BackColor = System.Drawing.Color.Azure
        Me.tabLoopA.Controls.Add(Me.tbcLoopA)
        Me.tabLoopA.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabLoopA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabLoopA.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopA.Name = "tabLoopA"
        Me.tabLoopA.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopA.Size = New System.Drawing.Size(985, 411)
        Me.tabLoopA.TabIndex = 0
        Me.tabLoopA.Text = "Loop A"
        '
        'tbcLoopA
        '
        Me.tbcLoopA.Controls.Add(Me.tabLoopAATR)
        Me.tbcLoopA.Controls.Add(Me.tabLoopAFatr)
        Me.tbcLoopA.Controls.Add(Me.tabLoopADVID)
        Me.tbcLoopA.Controls.Add(Me.tabLoopANonLinear)
        Me.tbcLoopA.Location = New System.Drawing.Point(6, 6)
        Me.tbcLoopA.Name = "tbcLoopA"
        Me.tbcLoopA.SelectedIndex = 0
        Me.tbcLoopA.Size = New System.Drawing.Size(977, 403)
        Me.tbcLoopA.TabIndex = 0
        '
        'tabLoopADVID
        '
        Me.tabLoopADVID.BackColor = System.Drawing.Color.Azure
        Me.tabLoopADVID.Controls.Add(Me.lblLoopADvidSRBoostUnits)
        Me.tabLoopADVID.Controls.Add(Me.nudLoopADvidSlewRateBoost)
        Me.tabLoopADVID.Controls.Add(Me.lblLoopADvidSlewRateBoost)
        Me.tabLoopADVID.Controls.Add(Me.GroupBox23)
        Me.tabLoopADVID.Controls.Add(Me.GroupBox22)
        Me.tabLoopADVID.Controls.Add(Me.GroupBox21)
        Me.tabLoopADVID.Controls.Add(Me.GroupBox20)
        Me.tabLoopADVID.Controls.Add(Me.GroupBox19)
        Me.tabLoopADVID.Controls.Add(Me.nudLoopADvidESRCompensationIndex)
        Me.tabLoopADVID.Controls.Add(Me.Label44)
        Me.tabLoopADVID.Controls.Add(Me.chkLoopADvidAdvancedSettings)
        Me.tabLoopADVID.Controls.Add(Me.btnLoopADefaultDvidSetting)
        Me.tabLoopADVID.Controls.Add(Me.Label41)
        Me.tabLoopADVID.Controls.Add(Me.txtLoopADvidSRSlow)
        Me.tabLoopADVID.Controls.Add(Me.Label42)
        Me.tabLoopADVID.Controls.Add(Me.Label19)
        Me.tabLoopADVID.Controls.Add(Me.txtLoopADvidSRFast)
        Me.tabLoopADVID.Controls.Add(Me.Label40)
        Me.tabLoopADVID.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopADVID.Name = "tabLoopADVID"
        Me.tabLoopADVID.Size = New System.Drawing.Size(969, 375)
        Me.tabLoopADVID.TabIndex = 2
        Me.tabLoopADVID.Text = "DVID"
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.Label65)
        Me.GroupBox23.Controls.Add(Me.Label61)
        Me.GroupBox23.Controls.Add(Me.nudLoopADvidNegativeStepVoffset)
        Me.GroupBox23.Controls.Add(Me.Label62)
        Me.GroupBox23.Controls.Add(Me.nudLoopADvidNegativeStepVoffsetDuration)
        Me.GroupBox23.Controls.Add(Me.Label63)
        Me.GroupBox23.Location = New System.Drawing.Point(501, 228)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(460, 50)
        Me.GroupBox23.TabIndex = 21
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "DVID Compensation for Negative Step"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(208, 22)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(20, 15)
        Me.Label65.TabIndex = 18
        Me.Label65.Text = "µs"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(398, 21)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(27, 15)
        Me.Label61.TabIndex = 14
        Me.Label61.Text = "mV"
        '
        'nudLoopADvidNegativeStepVoffset
        '
        Me.nudLoopADvidNegativeStepVoffset.DecimalPlaces = 2
        Me.nudLoopADvidNegativeStepVoffset.Increment = New Decimal(New Integer() {125, 0, 0, 131072})
        Me.nudLoopADvidNegativeStepVoffset.Location = New System.Drawing.Point(336, 19)
        Me.nudLoopADvidNegativeStepVoffset.Maximum = New Decimal(New Integer() {875, 0, 0, 131072})
        Me.nudLoopADvidNegativeStepVoffset.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.nudLoopADvidNegativeStepVoffset.Name = "nudLoopADvidNegativeStepVoffset"
        Me.nudLoopADvidNegativeStepVoffset.Size = New System.Drawing.Size(62, 22)
        Me.nudLoopADvidNegativeStepVoffset.TabIndex = 13
        Me.nudLoopADvidNegativeStepVoffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(279, 21)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(54, 15)
        Me.Label62.TabIndex = 12
        Me.Label62.Text = "Voffset:"
        '
        'nudLoopADvidNegativeStepVoffsetDuration
        '
        Me.nudLoopADvidNegativeStepVoffsetDuration.DecimalPlaces = 2
        Me.nudLoopADvidNegativeStepVoffsetDuration.Increment = New Decimal(New Integer() {24, 0, 0, 131072})
        Me.nudLoopADvidNegativeStepVoffsetDuration.Location = New System.Drawing.Point(146, 20)
        Me.nudLoopADvidNegativeStepVoffsetDuration.Maximum = New Decimal(New Integer() {1512, 0, 0, 131072})
        Me.nudLoopADvidNegativeStepVoffsetDuration.Name = "nudLoopADvidNegativeStepVoffsetDuration"
        Me.nudLoopADvidNegativeStepVoffsetDuration.Size = New System.Drawing.Size(62, 22)
        Me.nudLoopADvidNegativeStepVoffsetDuration.TabIndex = 3
        Me.nudLoopADvidNegativeStepVoffsetDuration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(18, 22)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(128, 15)
        Me.Label63.TabIndex = 2
        Me.Label63.Text = "Duration for Voffset:"
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.pnlLoopAUndershootTracker)
        Me.GroupBox22.Controls.Add(Me.pnlLoopAUndershootGain)
        Me.GroupBox22.Location = New System.Drawing.Point(501, 85)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(460, 137)
        Me.GroupBox22.TabIndex = 19
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "DVID Compensation for Negative Step - Undershoot Suppression"
        '
        'pnlLoopAUndershootTracker
        '
        Me.pnlLoopAUndershootTracker.Controls.Add(Me.trkLoopADvidUndershoot)
        Me.pnlLoopAUndershootTracker.Controls.Add(Me.Label50)
        Me.pnlLoopAUndershootTracker.Controls.Add(Me.Label55)
        Me.pnlLoopAUndershootTracker.Location = New System.Drawing.Point(12, 21)
        Me.pnlLoopAUndershootTracker.Name = "pnlLoopAUndershootTracker"
        Me.pnlLoopAUndershootTracker.Size = New System.Drawing.Size(432, 57)
        Me.pnlLoopAUndershootTracker.TabIndex = 22
        '
        'trkLoopADvidUndershoot
        '
        Me.trkLoopADvidUndershoot.Location = New System.Drawing.Point(52, 6)
        Me.trkLoopADvidUndershoot.Maximum = 31
        Me.trkLoopADvidUndershoot.Name = "trkLoopADvidUndershoot"
        Me.trkLoopADvidUndershoot.Size = New System.Drawing.Size(332, 45)
        Me.trkLoopADvidUndershoot.TabIndex = 9
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(19, 6)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(32, 15)
        Me.Label50.TabIndex = 11
        Me.Label50.Text = "Less"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(385, 6)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(37, 15)
        Me.Label55.TabIndex = 10
        Me.Label55.Text = "More"
        '
        'pnlLoopAUndershootGain
        '
        Me.pnlLoopAUndershootGain.Controls.Add(Me.nudLoopADvidUndershootVoltageGain)
        Me.pnlLoopAUndershootGain.Controls.Add(Me.Label60)
        Me.pnlLoopAUndershootGain.Controls.Add(Me.nudLoopADvidUndershootCurrentGain)
        Me.pnlLoopAUndershootGain.Controls.Add(Me.Label48)
        Me.pnlLoopAUndershootGain.Location = New System.Drawing.Point(20, 89)
        Me.pnlLoopAUndershootGain.Name = "pnlLoopAUndershootGain"
        Me.pnlLoopAUndershootGain.Size = New System.Drawing.Size(434, 38)
        Me.pnlLoopAUndershootGain.TabIndex = 22
        '
        'nudLoopADvidUndershootVoltageGain
        '
        Me.nudLoopADvidUndershootVoltageGain.DecimalPlaces = 3
        Me.nudLoopADvidUndershootVoltageGain.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopADvidUndershootVoltageGain.Location = New System.Drawing.Point(361, 7)
        Me.nudLoopADvidUndershootVoltageGain.Maximum = New Decimal(New Integer() {1875, 0, 0, 196608})
        Me.nudLoopADvidUndershootVoltageGain.Name = "nudLoopADvidUndershootVoltageGain"
        Me.nudLoopADvidUndershootVoltageGain.Size = New System.Drawing.Size(62, 22)
        Me.nudLoopADvidUndershootVoltageGain.TabIndex = 13
        Me.nudLoopADvidUndershootVoltageGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(11, 11)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(122, 15)
        Me.Label60.TabIndex = 2
        Me.Label60.Text = "Current Comp Gain:"
        '
        'nudLoopADvidUndershootCurrentGain
        '
        Me.nudLoopADvidUndershootCurrentGain.DecimalPlaces = 3
        Me.nudLoopADvidUndershootCurrentGain.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopADvidUndershootCurrentGain.Location = New System.Drawing.Point(135, 7)
        Me.nudLoopADvidUndershootCurrentGain.Maximum = New Decimal(New Integer() {5875, 0, 0, 196608})
        Me.nudLoopADvidUndershootCurrentGain.Minimum = New Decimal(New Integer() {2, 0, 0, -2147483648})
        Me.nudLoopADvidUndershootCurrentGain.Name = "nudLoopADvidUndershootCurrentGain"
        Me.nudLoopADvidUndershootCurrentGain.Size = New System.Drawing.Size(62, 22)
        Me.nudLoopADvidUndershootCurrentGain.TabIndex = 3
        Me.nudLoopADvidUndershootCurrentGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(225, 11)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(138, 15)
        Me.Label48.TabIndex = 12
        Me.Label48.Text = "ESR Voltage Gain Adj:"
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.PanelcboLoopADvidDecayPowerState)
        Me.GroupBox21.Controls.Add(Me.Label59)
        Me.GroupBox21.Controls.Add(Me.Label57)
        Me.GroupBox21.Controls.Add(Me.nudLoopADvidDecayOperationVoffset)
        Me.GroupBox21.Controls.Add(Me.Label58)
        Me.GroupBox21.Location = New System.Drawing.Point(6, 284)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(460, 82)
        Me.GroupBox21.TabIndex = 20
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Misc"
        '
        'PanelcboLoopADvidDecayPowerState
        '
        Me.PanelcboLoopADvidDecayPowerState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopADvidDecayPowerState.Controls.Add(Me.cboLoopADvidDecayPowerState)
        Me.PanelcboLoopADvidDecayPowerState.Location = New System.Drawing.Point(233, 50)
        Me.PanelcboLoopADvidDecayPowerState.Name = "PanelcboLoopADvidDecayPowerState"
        Me.PanelcboLoopADvidDecayPowerState.Size = New System.Drawing.Size(160, 25)
        Me.PanelcboLoopADvidDecayPowerState.TabIndex = 22
        '
        'cboLoopADvidDecayPowerState
        '
        Me.cboLoopADvidDecayPowerState.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopADvidDecayPowerState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopADvidDecayPowerState.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopADvidDecayPowerState.FormattingEnabled = True
        Me.cboLoopADvidDecayPowerState.Items.AddRange(New Object() {"Same as Before Decay", "PS2/3"})
        Me.cboLoopADvidDecayPowerState.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopADvidDecayPowerState.Name = "cboLoopADvidDecayPowerState"
        Me.cboLoopADvidDecayPowerState.Size = New System.Drawing.Size(158, 23)
        Me.cboLoopADvidDecayPowerState.TabIndex = 16
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(296, 26)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(27, 15)
        Me.Label59.TabIndex = 15
        Me.Label59.Text = "mV"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(78, 54)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(156, 15)
        Me.Label57.TabIndex = 12
        Me.Label57.Text = "Power State After Decay:"
        '
        'nudLoopADvidDecayOperationVoffset
        '
        Me.nudLoopADvidDecayOperationVoffset.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopADvidDecayOperationVoffset.Location = New System.Drawing.Point(233, 24)
        Me.nudLoopADvidDecayOperationVoffset.Maximum = New Decimal(New Integer() {75, 0, 0, 0})
        Me.nudLoopADvidDecayOperationVoffset.Name = "nudLoopADvidDecayOperationVoffset"
        Me.nudLoopADvidDecayOperationVoffset.Size = New System.Drawing.Size(62, 22)
        Me.nudLoopADvidDecayOperationVoffset.TabIndex = 3
        Me.nudLoopADvidDecayOperationVoffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopADvidDecayOperationVoffset.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(56, 26)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(177, 15)
        Me.Label58.TabIndex = 2
        Me.Label58.Text = "Voffset for Decay Operation:"
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.Label64)
        Me.GroupBox20.Controls.Add(Me.Label54)
        Me.GroupBox20.Controls.Add(Me.nudLoopADvidPositiveStepVoffset)
        Me.GroupBox20.Controls.Add(Me.Label53)
        Me.GroupBox20.Controls.Add(Me.nudLoopADvidPositiveStepVoffsetDuration)
        Me.GroupBox20.Controls.Add(Me.Label56)
        Me.GroupBox20.Location = New System.Drawing.Point(6, 228)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(460, 50)
        Me.GroupBox20.TabIndex = 19
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "DVID Compensation for Positive Step"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(217, 22)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(20, 15)
        Me.Label64.TabIndex = 17
        Me.Label64.Text = "µs"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(409, 22)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(27, 15)
        Me.Label54.TabIndex = 14
        Me.Label54.Text = "mV"
        '
        'nudLoopADvidPositiveStepVoffset
        '
        Me.nudLoopADvidPositiveStepVoffset.DecimalPlaces = 2
        Me.nudLoopADvidPositiveStepVoffset.Increment = New Decimal(New Integer() {125, 0, 0, 131072})
        Me.nudLoopADvidPositiveStepVoffset.Location = New System.Drawing.Point(347, 20)
        Me.nudLoopADvidPositiveStepVoffset.Maximum = New Decimal(New Integer() {875, 0, 0, 131072})
        Me.nudLoopADvidPositiveStepVoffset.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.nudLoopADvidPositiveStepVoffset.Name = "nudLoopADvidPositiveStepVoffset"
        Me.nudLoopADvidPositiveStepVoffset.Size = New System.Drawing.Size(62, 22)
        Me.nudLoopADvidPositiveStepVoffset.TabIndex = 13
        Me.nudLoopADvidPositiveStepVoffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(290, 22)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(54, 15)
        Me.Label53.TabIndex = 12
        Me.Label53.Text = "Voffset:"
        '
        'nudLoopADvidPositiveStepVoffsetDuration
        '
        Me.nudLoopADvidPositiveStepVoffsetDuration.DecimalPlaces = 2
        Me.nudLoopADvidPositiveStepVoffsetDuration.Increment = New Decimal(New Integer() {24, 0, 0, 131072})
        Me.nudLoopADvidPositiveStepVoffsetDuration.Location = New System.Drawing.Point(155, 20)
        Me.nudLoopADvidPositiveStepVoffsetDuration.Maximum = New Decimal(New Integer() {1512, 0, 0, 131072})
        Me.nudLoopADvidPositiveStepVoffsetDuration.Name = "nudLoopADvidPositiveStepVoffsetDuration"
        Me.nudLoopADvidPositiveStepVoffsetDuration.Size = New System.Drawing.Size(62, 22)
        Me.nudLoopADvidPositiveStepVoffsetDuration.TabIndex = 3
        Me.nudLoopADvidPositiveStepVoffsetDuration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(27, 22)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(128, 15)
        Me.Label56.TabIndex = 2
        Me.Label56.Text = "Duration for Voffset:"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.pnlLoopAOvershootGain)
        Me.GroupBox19.Controls.Add(Me.pnlLoopAOvershootTracker)
        Me.GroupBox19.Location = New System.Drawing.Point(6, 85)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(460, 137)
        Me.GroupBox19.TabIndex = 18
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "DVID Compensation for Positive Step - Overshoot Suppression"
        '
        'pnlLoopAOvershootGain
        '
        Me.pnlLoopAOvershootGain.Controls.Add(Me.nudLoopADvidOvershootVoltageGain)
        Me.pnlLoopAOvershootGain.Controls.Add(Me.Label49)
        Me.pnlLoopAOvershootGain.Controls.Add(Me.Label47)
        Me.pnlLoopAOvershootGain.Controls.Add(Me.nudLoopADvidOvershootCurrentGain)
        Me.pnlLoopAOvershootGain.Location = New System.Drawing.Point(14, 89)
        Me.pnlLoopAOvershootGain.Name = "pnlLoopAOvershootGain"
        Me.pnlLoopAOvershootGain.Size = New System.Drawing.Size(434, 32)
        Me.pnlLoopAOvershootGain.TabIndex = 22
        '
        'nudLoopADvidOvershootVoltageGain
        '
        Me.nudLoopADvidOvershootVoltageGain.DecimalPlaces = 3
        Me.nudLoopADvidOvershootVoltageGain.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopADvidOvershootVoltageGain.Location = New System.Drawing.Point(361, 5)
        Me.nudLoopADvidOvershootVoltageGain.Maximum = New Decimal(New Integer() {1875, 0, 0, 196608})
        Me.nudLoopADvidOvershootVoltageGain.Name = "nudLoopADvidOvershootVoltageGain"
        Me.nudLoopADvidOvershootVoltageGain.Size = New System.Drawing.Size(62, 22)
        Me.nudLoopADvidOvershootVoltageGain.TabIndex = 13
        Me.nudLoopADvidOvershootVoltageGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(10, 8)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(122, 15)
        Me.Label49.TabIndex = 2
        Me.Label49.Text = "Current Comp Gain:"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(221, 8)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(138, 15)
        Me.Label47.TabIndex = 12
        Me.Label47.Text = "ESR Voltage Gain Adj:"
        '
        'nudLoopADvidOvershootCurrentGain
        '
        Me.nudLoopADvidOvershootCurrentGain.DecimalPlaces = 3
        Me.nudLoopADvidOvershootCurrentGain.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopADvidOvershootCurrentGain.Location = New System.Drawing.Point(134, 5)
        Me.nudLoopADvidOvershootCurrentGain.Maximum = New Decimal(New Integer() {5875, 0, 0, 196608})
        Me.nudLoopADvidOvershootCurrentGain.Minimum = New Decimal(New Integer() {2, 0, 0, -2147483648})
        Me.nudLoopADvidOvershootCurrentGain.Name = "nudLoopADvidOvershootCurrentGain"
        Me.nudLoopADvidOvershootCurrentGain.Size = New System.Drawing.Size(62, 22)
        Me.nudLoopADvidOvershootCurrentGain.TabIndex = 3
        Me.nudLoopADvidOvershootCurrentGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlLoopAOvershootTracker
        '
        Me.pnlLoopAOvershootTracker.Controls.Add(Me.trkLoopADvidOvershoot)
        Me.pnlLoopAOvershootTracker.Controls.Add(Me.Label51)
        Me.pnlLoopAOvershootTracker.Controls.Add(Me.Label52)
        Me.pnlLoopAOvershootTracker.Location = New System.Drawing.Point(19, 20)
        Me.pnlLoopAOvershootTracker.Name = "pnlLoopAOvershootTracker"
        Me.pnlLoopAOvershootTracker.Size = New System.Drawing.Size(418, 55)
        Me.pnlLoopAOvershootTracker.TabIndex = 22
        '
        'trkLoopADvidOvershoot
        '
        Me.trkLoopADvidOvershoot.Location = New System.Drawing.Point(40, 5)
        Me.trkLoopADvidOvershoot.Maximum = 31
        Me.trkLoopADvidOvershoot.Name = "trkLoopADvidOvershoot"
        Me.trkLoopADvidOvershoot.Size = New System.Drawing.Size(332, 45)
        Me.trkLoopADvidOvershoot.TabIndex = 9
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(375, 7)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(37, 15)
        Me.Label51.TabIndex = 10
        Me.Label51.Text = "More"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(10, 7)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(32, 15)
        Me.Label52.TabIndex = 11
        Me.Label52.Text = "Less"
        '
        'nudLoopADvidESRCompensationIndex
        '
        Me.nudLoopADvidESRCompensationIndex.Location = New System.Drawing.Point(670, 24)
        Me.nudLoopADvidESRCompensationIndex.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopADvidESRCompensationIndex.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopADvidESRCompensationIndex.Name = "nudLoopADvidESRCompensationIndex"
        Me.nudLoopADvidESRCompensationIndex.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopADvidESRCompensationIndex.TabIndex = 17
        Me.nudLoopADvidESRCompensationIndex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopADvidESRCompensationIndex.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(510, 26)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(157, 15)
        Me.Label44.TabIndex = 16
        Me.Label44.Text = "ESR Compensation Index:"
        '
        'chkLoopADvidAdvancedSettings
        '
        Me.chkLoopADvidAdvancedSettings.AutoSize = True
        Me.chkLoopADvidAdvancedSettings.Location = New System.Drawing.Point(295, 57)
        Me.chkLoopADvidAdvancedSettings.Name = "chkLoopADvidAdvancedSettings"
        Me.chkLoopADvidAdvancedSettings.Size = New System.Drawing.Size(138, 19)
        Me.chkLoopADvidAdvancedSettings.TabIndex = 15
        Me.chkLoopADvidAdvancedSettings.Text = "Advanced Settings"
        Me.chkLoopADvidAdvancedSettings.UseVisualStyleBackColor = True
        '
        'btnLoopADefaultDvidSetting
        '
        Me.btnLoopADefaultDvidSetting.Location = New System.Drawing.Point(295, 15)
        Me.btnLoopADefaultDvidSetting.Name = "btnLoopADefaultDvidSetting"
        Me.btnLoopADefaultDvidSetting.Size = New System.Drawing.Size(171, 36)
        Me.btnLoopADefaultDvidSetting.TabIndex = 14
        Me.btnLoopADefaultDvidSetting.Text = "Default DVID Setting"
        Me.btnLoopADefaultDvidSetting.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(201, 45)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(46, 15)
        Me.Label41.TabIndex = 13
        Me.Label41.Text = "mV/μs"
        '
        'txtLoopADvidSRSlow
        '
        Me.txtLoopADvidSRSlow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopADvidSRSlow.Location = New System.Drawing.Point(144, 42)
        Me.txtLoopADvidSRSlow.Name = "txtLoopADvidSRSlow"
        Me.txtLoopADvidSRSlow.ReadOnly = True
        Me.txtLoopADvidSRSlow.Size = New System.Drawing.Size(51, 22)
        Me.txtLoopADvidSRSlow.TabIndex = 12
        Me.txtLoopADvidSRSlow.TabStop = False
        Me.txtLoopADvidSRSlow.Text = "10"
        Me.txtLoopADvidSRSlow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(83, 45)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(59, 15)
        Me.Label42.TabIndex = 11
        Me.Label42.Text = "SR-Slow:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(201, 18)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(46, 15)
        Me.Label19.TabIndex = 10
        Me.Label19.Text = "mV/μs"
        '
        'txtLoopADvidSRFast
        '
        Me.txtLoopADvidSRFast.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopADvidSRFast.Location = New System.Drawing.Point(144, 15)
        Me.txtLoopADvidSRFast.Name = "txtLoopADvidSRFast"
        Me.txtLoopADvidSRFast.ReadOnly = True
        Me.txtLoopADvidSRFast.Size = New System.Drawing.Size(51, 22)
        Me.txtLoopADvidSRFast.TabIndex = 9
        Me.txtLoopADvidSRFast.TabStop = False
        Me.txtLoopADvidSRFast.Text = "10"
        Me.txtLoopADvidSRFast.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(83, 18)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(55, 15)
        Me.Label40.TabIndex = 8
        Me.Label40.Text = "SR-Fast:"
        '
        'tabLoopANonLinear
        '
        Me.tabLoopANonLinear.BackColor = System.Drawing.Color.Azure
        Me.tabLoopANonLinear.Controls.Add(Me.GroupBox28)
        Me.tabLoopANonLinear.Controls.Add(Me.GroupBox24)
        Me.tabLoopANonLinear.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopANonLinear.Name = "tabLoopANonLinear"
        Me.tabLoopANonLinear.Size = New System.Drawing.Size(969, 375)
        Me.tabLoopANonLinear.TabIndex = 3
        Me.tabLoopANonLinear.Text = "Non-Linear Ki/AC Loadline"
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.PanelcboLoopALoadline)
        Me.GroupBox28.Controls.Add(Me.lblLoopAEdit)
        Me.GroupBox28.Controls.Add(Me.picLoopAFilter)
        Me.GroupBox28.Controls.Add(Me.nudLoopAKpAvp)
        Me.GroupBox28.Controls.Add(Me.Label167)
        Me.GroupBox28.Controls.Add(Me.nudLoopAKpAvpF2)
        Me.GroupBox28.Controls.Add(Me.Label165)
        Me.GroupBox28.Controls.Add(Me.txtLoopAF2)
        Me.GroupBox28.Controls.Add(Me.Label166)
        Me.GroupBox28.Controls.Add(Me.Label164)
        Me.GroupBox28.Controls.Add(Me.txtLoopAF1)
        Me.GroupBox28.Controls.Add(Me.Label163)
        Me.GroupBox28.Controls.Add(Me.Label162)
        Me.GroupBox28.Controls.Add(Me.Label160)
        Me.GroupBox28.Controls.Add(Me.txtLoopALoadlineSlope)
        Me.GroupBox28.Controls.Add(Me.nudLoopALLSlopeUnit)
        Me.GroupBox28.Controls.Add(Me.Label76)
        Me.GroupBox28.Location = New System.Drawing.Point(195, 158)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(578, 203)
        Me.GroupBox28.TabIndex = 1
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "AC Loadline"
        '
        'PanelcboLoopALoadline
        '
        Me.PanelcboLoopALoadline.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopALoadline.Controls.Add(Me.cboLoopALoadline)
        Me.PanelcboLoopALoadline.Location = New System.Drawing.Point(390, 21)
        Me.PanelcboLoopALoadline.Name = "PanelcboLoopALoadline"
        Me.PanelcboLoopALoadline.Size = New System.Drawing.Size(120, 25)
        Me.PanelcboLoopALoadline.TabIndex = 2
        '
        'cboLoopALoadline
        '
        Me.cboLoopALoadline.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopALoadline.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopALoadline.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopALoadline.FormattingEnabled = True
        Me.cboLoopALoadline.Items.AddRange(New Object() {"Enabled", "Disabled"})
        Me.cboLoopALoadline.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopALoadline.Name = "cboLoopALoadline"
        Me.cboLoopALoadline.Size = New System.Drawing.Size(118, 23)
        Me.cboLoopALoadline.TabIndex = 66
        '
        'lblLoopAEdit
        '
        Me.lblLoopAEdit.AutoSize = True
        Me.lblLoopAEdit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAEdit.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAEdit.Location = New System.Drawing.Point(522, 56)
        Me.lblLoopAEdit.Name = "lblLoopAEdit"
        Me.lblLoopAEdit.Size = New System.Drawing.Size(30, 15)
        Me.lblLoopAEdit.TabIndex = 68
        Me.lblLoopAEdit.Text = "Edit"
        '
        'picLoopAFilter
        '
        Me.picLoopAFilter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopAFilter.ErrorImage = Nothing
        Me.picLoopAFilter.InitialImage = My.Resources.Resources.LoadlineBandPass
        Me.picLoopAFilter.Location = New System.Drawing.Point(20, 30)
        Me.picLoopAFilter.Name = "picLoopAFilter"
        Me.picLoopAFilter.Size = New System.Drawing.Size(261, 155)
        Me.picLoopAFilter.TabIndex = 11
        Me.picLoopAFilter.TabStop = False
        '
        'nudLoopAKpAvp
        '
        Me.nudLoopAKpAvp.Location = New System.Drawing.Point(390, 80)
        Me.nudLoopAKpAvp.Maximum = New Decimal(New Integer() {27, 0, 0, 0})
        Me.nudLoopAKpAvp.Name = "nudLoopAKpAvp"
        Me.nudLoopAKpAvp.Size = New System.Drawing.Size(68, 22)
        Me.nudLoopAKpAvp.TabIndex = 67
        Me.nudLoopAKpAvp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.Location = New System.Drawing.Point(314, 114)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(74, 15)
        Me.Label167.TabIndex = 65
        Me.Label167.Text = "Kp_AVP_F2"
        '
        'nudLoopAKpAvpF2
        '
        Me.nudLoopAKpAvpF2.Location = New System.Drawing.Point(390, 110)
        Me.nudLoopAKpAvpF2.Maximum = New Decimal(New Integer() {27, 0, 0, 0})
        Me.nudLoopAKpAvpF2.Name = "nudLoopAKpAvpF2"
        Me.nudLoopAKpAvpF2.Size = New System.Drawing.Size(68, 22)
        Me.nudLoopAKpAvpF2.TabIndex = 64
        Me.nudLoopAKpAvpF2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Location = New System.Drawing.Point(362, 170)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(22, 15)
        Me.Label165.TabIndex = 62
        Me.Label165.Text = "F2"
        '
        'txtLoopAF2
        '
        Me.txtLoopAF2.Enabled = False
        Me.txtLoopAF2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAF2.Location = New System.Drawing.Point(390, 166)
        Me.txtLoopAF2.Name = "txtLoopAF2"
        Me.txtLoopAF2.ReadOnly = True
        Me.txtLoopAF2.Size = New System.Drawing.Size(94, 22)
        Me.txtLoopAF2.TabIndex = 61
        Me.txtLoopAF2.TabStop = False
        Me.txtLoopAF2.Text = "100"
        Me.txtLoopAF2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label166.Location = New System.Drawing.Point(486, 170)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(31, 15)
        Me.Label166.TabIndex = 60
        Me.Label166.Text = "KHz"
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Location = New System.Drawing.Point(362, 142)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(22, 15)
        Me.Label164.TabIndex = 59
        Me.Label164.Text = "F1"
        '
        'txtLoopAF1
        '
        Me.txtLoopAF1.Enabled = False
        Me.txtLoopAF1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAF1.Location = New System.Drawing.Point(390, 138)
        Me.txtLoopAF1.Name = "txtLoopAF1"
        Me.txtLoopAF1.ReadOnly = True
        Me.txtLoopAF1.Size = New System.Drawing.Size(94, 22)
        Me.txtLoopAF1.TabIndex = 58
        Me.txtLoopAF1.TabStop = False
        Me.txtLoopAF1.Text = "100"
        Me.txtLoopAF1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label163.Location = New System.Drawing.Point(486, 142)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(31, 15)
        Me.Label163.TabIndex = 57
        Me.Label163.Text = "KHz"
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Location = New System.Drawing.Point(311, 26)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(77, 15)
        Me.Label162.TabIndex = 56
        Me.Label162.Text = "AC Loadline"
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.Location = New System.Drawing.Point(335, 86)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(53, 15)
        Me.Label160.TabIndex = 53
        Me.Label160.Text = "Kp_AVP"
        '
        'txtLoopALoadlineSlope
        '
        Me.txtLoopALoadlineSlope.Enabled = False
        Me.txtLoopALoadlineSlope.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopALoadlineSlope.Location = New System.Drawing.Point(390, 52)
        Me.txtLoopALoadlineSlope.Name = "txtLoopALoadlineSlope"
        Me.txtLoopALoadlineSlope.ReadOnly = True
        Me.txtLoopALoadlineSlope.Size = New System.Drawing.Size(94, 22)
        Me.txtLoopALoadlineSlope.TabIndex = 52
        Me.txtLoopALoadlineSlope.TabStop = False
        Me.txtLoopALoadlineSlope.Text = "100"
        Me.txtLoopALoadlineSlope.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopALLSlopeUnit
        '
        Me.nudLoopALLSlopeUnit.AutoSize = True
        Me.nudLoopALLSlopeUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudLoopALLSlopeUnit.Location = New System.Drawing.Point(486, 56)
        Me.nudLoopALLSlopeUnit.Name = "nudLoopALLSlopeUnit"
        Me.nudLoopALLSlopeUnit.Size = New System.Drawing.Size(27, 15)
        Me.nudLoopALLSlopeUnit.TabIndex = 10
        Me.nudLoopALLSlopeUnit.Text = "mΩ"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(296, 55)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(92, 15)
        Me.Label76.TabIndex = 0
        Me.Label76.Text = "Loadline slope"
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.Label72)
        Me.GroupBox24.Controls.Add(Me.Label71)
        Me.GroupBox24.Controls.Add(Me.Label69)
        Me.GroupBox24.Controls.Add(Me.Label68)
        Me.GroupBox24.Controls.Add(Me.nudLoopANonLinearNegativeVerror)
        Me.GroupBox24.Controls.Add(Me.nudLoopANonLinearPositiveVerror)
        Me.GroupBox24.Controls.Add(Me.GroupBox25)
        Me.GroupBox24.Controls.Add(Me.GroupBox27)
        Me.GroupBox24.Controls.Add(Me.GroupBox26)
        Me.GroupBox24.Controls.Add(Me.Label66)
        Me.GroupBox24.Controls.Add(Me.Label67)
        Me.GroupBox24.Location = New System.Drawing.Point(195, 19)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(578, 117)
        Me.GroupBox24.TabIndex = 0
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Non-Linear Ki"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(258, 73)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(18, 15)
        Me.Label72.TabIndex = 3
        Me.Label72.Text = "Ki"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(258, 47)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(18, 15)
        Me.Label71.TabIndex = 2
        Me.Label71.Text = "Ki"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(202, 73)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(27, 15)
        Me.Label69.TabIndex = 1
        Me.Label69.Text = "mV"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(202, 47)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(27, 15)
        Me.Label68.TabIndex = 0
        Me.Label68.Text = "mV"
        '
        'nudLoopANonLinearNegativeVerror
        '
        Me.nudLoopANonLinearNegativeVerror.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopANonLinearNegativeVerror.Location = New System.Drawing.Point(152, 71)
        Me.nudLoopANonLinearNegativeVerror.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLoopANonLinearNegativeVerror.Minimum = New Decimal(New Integer() {35, 0, 0, -2147483648})
        Me.nudLoopANonLinearNegativeVerror.Name = "nudLoopANonLinearNegativeVerror"
        Me.nudLoopANonLinearNegativeVerror.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopANonLinearNegativeVerror.TabIndex = 1
        Me.nudLoopANonLinearNegativeVerror.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopANonLinearPositiveVerror
        '
        Me.nudLoopANonLinearPositiveVerror.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopANonLinearPositiveVerror.Location = New System.Drawing.Point(152, 44)
        Me.nudLoopANonLinearPositiveVerror.Maximum = New Decimal(New Integer() {35, 0, 0, 0})
        Me.nudLoopANonLinearPositiveVerror.Name = "nudLoopANonLinearPositiveVerror"
        Me.nudLoopANonLinearPositiveVerror.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopANonLinearPositiveVerror.TabIndex = 0
        Me.nudLoopANonLinearPositiveVerror.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.txtLoopANonLinearNegativeVerrorKiSteadyState)
        Me.GroupBox25.Controls.Add(Me.txtLoopANonLinearPositiveVerrorKiSteadyState)
        Me.GroupBox25.Location = New System.Drawing.Point(455, 25)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(108, 74)
        Me.GroupBox25.TabIndex = 16
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "Steady State"
        '
        'txtLoopANonLinearNegativeVerrorKiSteadyState
        '
        Me.txtLoopANonLinearNegativeVerrorKiSteadyState.Enabled = False
        Me.txtLoopANonLinearNegativeVerrorKiSteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopANonLinearNegativeVerrorKiSteadyState.Location = New System.Drawing.Point(37, 47)
        Me.txtLoopANonLinearNegativeVerrorKiSteadyState.Name = "txtLoopANonLinearNegativeVerrorKiSteadyState"
        Me.txtLoopANonLinearNegativeVerrorKiSteadyState.ReadOnly = True
        Me.txtLoopANonLinearNegativeVerrorKiSteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopANonLinearNegativeVerrorKiSteadyState.TabIndex = 53
        Me.txtLoopANonLinearNegativeVerrorKiSteadyState.TabStop = False
        Me.txtLoopANonLinearNegativeVerrorKiSteadyState.Text = "100"
        '
        'txtLoopANonLinearPositiveVerrorKiSteadyState
        '
        Me.txtLoopANonLinearPositiveVerrorKiSteadyState.Enabled = False
        Me.txtLoopANonLinearPositiveVerrorKiSteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopANonLinearPositiveVerrorKiSteadyState.Location = New System.Drawing.Point(37, 20)
        Me.txtLoopANonLinearPositiveVerrorKiSteadyState.Name = "txtLoopANonLinearPositiveVerrorKiSteadyState"
        Me.txtLoopANonLinearPositiveVerrorKiSteadyState.ReadOnly = True
        Me.txtLoopANonLinearPositiveVerrorKiSteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopANonLinearPositiveVerrorKiSteadyState.TabIndex = 52
        Me.txtLoopANonLinearPositiveVerrorKiSteadyState.TabStop = False
        Me.txtLoopANonLinearPositiveVerrorKiSteadyState.Text = "100"
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.nudLoopANlNegVerrKiDelta)
        Me.GroupBox27.Controls.Add(Me.nudLoopANlPosVerrKiDelta)
        Me.GroupBox27.Location = New System.Drawing.Point(279, 25)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(70, 74)
        Me.GroupBox27.TabIndex = 14
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "Delta"
        '
        'nudLoopANlNegVerrKiDelta
        '
        Me.nudLoopANlNegVerrKiDelta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopANlNegVerrKiDelta.Location = New System.Drawing.Point(11, 47)
        Me.nudLoopANlNegVerrKiDelta.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.nudLoopANlNegVerrKiDelta.Name = "nudLoopANlNegVerrKiDelta"
        Me.nudLoopANlNegVerrKiDelta.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopANlNegVerrKiDelta.TabIndex = 1
        Me.nudLoopANlNegVerrKiDelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopANlPosVerrKiDelta
        '
        Me.nudLoopANlPosVerrKiDelta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopANlPosVerrKiDelta.Location = New System.Drawing.Point(11, 20)
        Me.nudLoopANlPosVerrKiDelta.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.nudLoopANlPosVerrKiDelta.Name = "nudLoopANlPosVerrKiDelta"
        Me.nudLoopANlPosVerrKiDelta.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopANlPosVerrKiDelta.TabIndex = 0
        Me.nudLoopANlPosVerrKiDelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.txtLoopANonLinearNegativeVerrorKiActual)
        Me.GroupBox26.Controls.Add(Me.txtLoopANonLinearPositiveVerrorKiActual)
        Me.GroupBox26.Location = New System.Drawing.Point(356, 25)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(93, 74)
        Me.GroupBox26.TabIndex = 15
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "Actual"
        '
        'txtLoopANonLinearNegativeVerrorKiActual
        '
        Me.txtLoopANonLinearNegativeVerrorKiActual.Enabled = False
        Me.txtLoopANonLinearNegativeVerrorKiActual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopANonLinearNegativeVerrorKiActual.Location = New System.Drawing.Point(16, 47)
        Me.txtLoopANonLinearNegativeVerrorKiActual.Name = "txtLoopANonLinearNegativeVerrorKiActual"
        Me.txtLoopANonLinearNegativeVerrorKiActual.ReadOnly = True
        Me.txtLoopANonLinearNegativeVerrorKiActual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopANonLinearNegativeVerrorKiActual.TabIndex = 52
        Me.txtLoopANonLinearNegativeVerrorKiActual.TabStop = False
        Me.txtLoopANonLinearNegativeVerrorKiActual.Text = "100"
        '
        'txtLoopANonLinearPositiveVerrorKiActual
        '
        Me.txtLoopANonLinearPositiveVerrorKiActual.Enabled = False
        Me.txtLoopANonLinearPositiveVerrorKiActual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopANonLinearPositiveVerrorKiActual.Location = New System.Drawing.Point(16, 20)
        Me.txtLoopANonLinearPositiveVerrorKiActual.Name = "txtLoopANonLinearPositiveVerrorKiActual"
        Me.txtLoopANonLinearPositiveVerrorKiActual.ReadOnly = True
        Me.txtLoopANonLinearPositiveVerrorKiActual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopANonLinearPositiveVerrorKiActual.TabIndex = 51
        Me.txtLoopANonLinearPositiveVerrorKiActual.TabStop = False
        Me.txtLoopANonLinearPositiveVerrorKiActual.Text = "100"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(44, 73)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(104, 15)
        Me.Label66.TabIndex = 13
        Me.Label66.Text = "Negative Verror:"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(51, 47)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(96, 15)
        Me.Label67.TabIndex = 12
        Me.Label67.Text = "Positive Verror:"
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(382, 464)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 62
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp.BackgroundImage = My.Resources.Resources.HelpFileIcon
        Me.btnHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnHelp.FlatAppearance.BorderSize = 0
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Location = New System.Drawing.Point(811, 460)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(39, 34)
        Me.btnHelp.TabIndex = 898
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'nudLoopADvidSlewRateBoost
        '
        Me.nudLoopADvidSlewRateBoost.Location = New System.Drawing.Point(836, 304)
        Me.nudLoopADvidSlewRateBoost.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoopADvidSlewRateBoost.Name = "nudLoopADvidSlewRateBoost"
        Me.nudLoopADvidSlewRateBoost.Size = New System.Drawing.Size(64, 22)
        Me.nudLoopADvidSlewRateBoost.TabIndex = 23
        Me.nudLoopADvidSlewRateBoost.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopADvidSlewRateBoost
        '
        Me.lblLoopADvidSlewRateBoost.AutoSize = True
        Me.lblLoopADvidSlewRateBoost.Location = New System.Drawing.Point(692, 308)
        Me.lblLoopADvidSlewRateBoost.Name = "lblLoopADvidSlewRateBoost"
        Me.lblLoopADvidSlewRateBoost.Size = New System.Drawing.Size(142, 15)
        Me.lblLoopADvidSlewRateBoost.TabIndex = 22
        Me.lblLoopADvidSlewRateBoost.Text = "DVID Slew Rate Boost:"
        '
        'lblLoopADvidSRBoostUnits
        '
        Me.lblLoopADvidSRBoostUnits.AutoSize = True
        Me.lblLoopADvidSRBoostUnits.Location = New System.Drawing.Point(906, 308)
        Me.lblLoopADvidSRBoostUnits.Name = "lblLoopADvidSRBoostUnits"
        Me.lblLoopADvidSRBoostUnits.Size = New System.Drawing.Size(46, 15)
        Me.lblLoopADvidSRBoostUnits.TabIndex = 24
        Me.lblLoopADvidSRBoostUnits.Text = "mV/μs"
        '
        'lblLoopBDvidSlewRateBoostUnits
        '
        Me.lblLoopBDvidSlewRateBoostUnits.AutoSize = True
        Me.lblLoopBDvidSlewRateBoostUnits.Location = New System.Drawing.Point(907, 310)
        Me.lblLoopBDvidSlewRateBoostUnits.Name = "lblLoopBDvidSlewRateBoostUnits"
        Me.lblLoopBDvidSlewRateBoostUnits.Size = New System.Drawing.Size(46, 15)
        Me.lblLoopBDvidSlewRateBoostUnits.TabIndex = 27
        Me.lblLoopBDvidSlewRateBoostUnits.Text = "mV/μs"
        '
        'nudLoopBDvidSlewRateBoost
        '
        Me.nudLoopBDvidSlewRateBoost.Location = New System.Drawing.Point(837, 306)
        Me.nudLoopBDvidSlewRateBoost.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoopBDvidSlewRateBoost.Name = "nudLoopBDvidSlewRateBoost"
        Me.nudLoopBDvidSlewRateBoost.Size = New System.Drawing.Size(64, 22)
        Me.nudLoopBDvidSlewRateBoost.TabIndex = 26
        Me.nudLoopBDvidSlewRateBoost.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBDvidSlewRateBoost
        '
        Me.lblLoopBDvidSlewRateBoost.AutoSize = True
        Me.lblLoopBDvidSlewRateBoost.Location = New System.Drawing.Point(693, 308)
        Me.lblLoopBDvidSlewRateBoost.Name = "lblLoopBDvidSlewRateBoost"
        Me.lblLoopBDvidSlewRateBoost.Size = New System.Drawing.Size(142, 15)
        Me.lblLoopBDvidSlewRateBoost.TabIndex = 25
        Me.lblLoopBDvidSlewRateBoost.Text = "DVID Slew Rate Boost:"
        '
        'SequoiaNonLinearControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(1009, 503)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "SequoiaNonLinearControl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "NonLinear Control"
        Me.tabLoopB.ResumeLayout(False)
        Me.tbcLoopB.ResumeLayout(False)
        Me.tbcLoopBATR.ResumeLayout(False)
        Me.GroupBox29.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        Me.PanelcboLoopBAtrlControlMethod.ResumeLayout(False)
        Me.pnlLoopBAtrlMinMax.ResumeLayout(False)
        Me.pnlLoopBAtrlMinMax.PerformLayout()
        Me.PanelcboLoopBAtrlMinTonTime.ResumeLayout(False)

    End Sub

End Class
