Partial Class SierraNonLinearControl
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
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
        'cboLoopAFatrAdjustPid
        '
        Me.cboLoopAFatrAdjustPid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAFatrAdjustPid.FormattingEnabled = True
        Me.cboLoopAFatrAdjustPid.Items.AddRange(New Object() {"No change", "For Detector 1", "For Detector 2"})
        Me.cboLoopAFatrAdjustPid.Location = New System.Drawing.Point(153, 29)
        Me.cboLoopAFatrAdjustPid.Name = "cboLoopAFatrAdjustPid"
        Me.cboLoopAFatrAdjustPid.Size = New System.Drawing.Size(124, 23)
        Me.cboLoopAFatrAdjustPid.TabIndex = 0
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
        Me.GroupBox14.Controls.Add(Me.cboLoopAFatrDisabledAtrh)
        Me.GroupBox14.Controls.Add(Me.cboLoopAFatrDisabledAtrl)
        Me.GroupBox14.Controls.Add(Me.Label39)
        Me.GroupBox14.Controls.Add(Me.cboLoopAFatrDisabledAutoPhasing)
        Me.GroupBox14.Controls.Add(Me.Label38)
        Me.GroupBox14.Controls.Add(Me.Label43)
        Me.GroupBox14.Location = New System.Drawing.Point(13, 204)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(306, 100)
        Me.GroupBox14.TabIndex = 9
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Behavior Change During Fatr"
        '
        'cboLoopAFatrDisabledAtrh
        '
        Me.cboLoopAFatrDisabledAtrh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAFatrDisabledAtrh.FormattingEnabled = True
        Me.cboLoopAFatrDisabledAtrh.Items.AddRange(New Object() {"No change", "For Detector 1", "For Detector 2"})
        Me.cboLoopAFatrDisabledAtrh.Location = New System.Drawing.Point(148, 14)
        Me.cboLoopAFatrDisabledAtrh.Name = "cboLoopAFatrDisabledAtrh"
        Me.cboLoopAFatrDisabledAtrh.Size = New System.Drawing.Size(124, 23)
        Me.cboLoopAFatrDisabledAtrh.TabIndex = 0
        '
        'cboLoopAFatrDisabledAtrl
        '
        Me.cboLoopAFatrDisabledAtrl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAFatrDisabledAtrl.FormattingEnabled = True
        Me.cboLoopAFatrDisabledAtrl.Items.AddRange(New Object() {"No change", "For Detector 1", "For Detector 2"})
        Me.cboLoopAFatrDisabledAtrl.Location = New System.Drawing.Point(148, 42)
        Me.cboLoopAFatrDisabledAtrl.Name = "cboLoopAFatrDisabledAtrl"
        Me.cboLoopAFatrDisabledAtrl.Size = New System.Drawing.Size(124, 23)
        Me.cboLoopAFatrDisabledAtrl.TabIndex = 1
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(6, 73)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(139, 15)
        Me.Label39.TabIndex = 4
        Me.Label39.Text = "Disabled Auto Phasing"
        '
        'cboLoopAFatrDisabledAutoPhasing
        '
        Me.cboLoopAFatrDisabledAutoPhasing.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAFatrDisabledAutoPhasing.FormattingEnabled = True
        Me.cboLoopAFatrDisabledAutoPhasing.Items.AddRange(New Object() {"No change", "For Detector 1", "For Detector 2"})
        Me.cboLoopAFatrDisabledAutoPhasing.Location = New System.Drawing.Point(148, 70)
        Me.cboLoopAFatrDisabledAutoPhasing.Name = "cboLoopAFatrDisabledAutoPhasing"
        Me.cboLoopAFatrDisabledAutoPhasing.Size = New System.Drawing.Size(124, 23)
        Me.cboLoopAFatrDisabledAutoPhasing.TabIndex = 2
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(6, 45)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(114, 15)
        Me.Label38.TabIndex = 2
        Me.Label38.Text = "Disabled Int. ATRL"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(6, 17)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(95, 15)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "Disabled ATRH"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.nudLoopAFatrIbalKp)
        Me.GroupBox11.Controls.Add(Me.Label18)
        Me.GroupBox11.Controls.Add(Me.cboLoopAFatrSwitchIbal)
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
        'cboLoopAFatrSwitchIbal
        '
        Me.cboLoopAFatrSwitchIbal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAFatrSwitchIbal.FormattingEnabled = True
        Me.cboLoopAFatrSwitchIbal.Items.AddRange(New Object() {"No change", "For Detector 1", "For Detector 2"})
        Me.cboLoopAFatrSwitchIbal.Location = New System.Drawing.Point(143, 14)
        Me.cboLoopAFatrSwitchIbal.Name = "cboLoopAFatrSwitchIbal"
        Me.cboLoopAFatrSwitchIbal.Size = New System.Drawing.Size(115, 23)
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
        Me.GroupBox21.Controls.Add(Me.cboLoopADvidDecayPowerState)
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
        'cboLoopADvidDecayPowerState
        '
        Me.cboLoopADvidDecayPowerState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopADvidDecayPowerState.FormattingEnabled = True
        Me.cboLoopADvidDecayPowerState.Items.AddRange(New Object() {"Same as Before Decay", "PS2"})
        Me.cboLoopADvidDecayPowerState.Location = New System.Drawing.Point(233, 51)
        Me.cboLoopADvidDecayPowerState.Name = "cboLoopADvidDecayPowerState"
        Me.cboLoopADvidDecayPowerState.Size = New System.Drawing.Size(173, 23)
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
        Me.tabLoopANonLinear.Text = "Non-Linear"
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.nudLoopANonLinearFeedForwardKi)
        Me.GroupBox28.Controls.Add(Me.Label76)
        Me.GroupBox28.Location = New System.Drawing.Point(382, 238)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(205, 50)
        Me.GroupBox28.TabIndex = 1
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "Feed Forward"
        Me.GroupBox28.Visible = False
        '
        'nudLoopANonLinearFeedForwardKi
        '
        Me.nudLoopANonLinearFeedForwardKi.Location = New System.Drawing.Point(134, 20)
        Me.nudLoopANonLinearFeedForwardKi.Maximum = New Decimal(New Integer() {27, 0, 0, 0})
        Me.nudLoopANonLinearFeedForwardKi.Name = "nudLoopANonLinearFeedForwardKi"
        Me.nudLoopANonLinearFeedForwardKi.Size = New System.Drawing.Size(62, 22)
        Me.nudLoopANonLinearFeedForwardKi.TabIndex = 0
        Me.nudLoopANonLinearFeedForwardKi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(6, 22)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(104, 15)
        Me.Label76.TabIndex = 0
        Me.Label76.Text = "Feed Foward Ki:"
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
        Me.GroupBox24.Location = New System.Drawing.Point(195, 82)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(578, 125)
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
        Me.GroupBox25.Location = New System.Drawing.Point(433, 25)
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
        Me.GroupBox26.Size = New System.Drawing.Size(68, 74)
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
    End Sub

End Class
