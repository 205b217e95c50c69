Partial Class SequoiaVR14
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'Label304
        '
        Me.Label304.AutoSize = True
        Me.Label304.Location = New System.Drawing.Point(23, 50)
        Me.Label304.Name = "Label304"
        Me.Label304.Size = New System.Drawing.Size(116, 13)
        Me.Label304.TabIndex = 55
        Me.Label304.Text = "Alert Behavior at Vboot"
        Me.Label304.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpLoopAVR13HC
        '
        Me.grpLoopAVR13HC.Controls.Add(Me.nudLoopAIccMaxAdd)
        Me.grpLoopAVR13HC.Controls.Add(Me.Label42)
        Me.grpLoopAVR13HC.Controls.Add(Me.Label289)
        Me.grpLoopAVR13HC.Controls.Add(Me.nudLoopAPinMaxAdd)
        Me.grpLoopAVR13HC.Controls.Add(Me.Label290)
        Me.grpLoopAVR13HC.Controls.Add(Me.Label291)
        Me.grpLoopAVR13HC.Controls.Add(Me.Label292)
        Me.grpLoopAVR13HC.Controls.Add(Me.txtLoopAActualPinMax)
        Me.grpLoopAVR13HC.Controls.Add(Me.Label293)
        Me.grpLoopAVR13HC.Controls.Add(Me.Label294)
        Me.grpLoopAVR13HC.Controls.Add(Me.txtLoopAActualIccMax)
        Me.grpLoopAVR13HC.Controls.Add(Me.Label295)
        Me.grpLoopAVR13HC.Location = New System.Drawing.Point(18, 470)
        Me.grpLoopAVR13HC.Name = "grpLoopAVR13HC"
        Me.grpLoopAVR13HC.Size = New System.Drawing.Size(423, 78)
        Me.grpLoopAVR13HC.TabIndex = 90
        Me.grpLoopAVR13HC.TabStop = False
        Me.grpLoopAVR13HC.Text = "VR13 HC"
        '
        'nudLoopAIccMaxAdd
        '
        Me.nudLoopAIccMaxAdd.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAIccMaxAdd.Location = New System.Drawing.Point(128, 17)
        Me.nudLoopAIccMaxAdd.Maximum = New Decimal(New Integer() {510, 0, 0, 0})
        Me.nudLoopAIccMaxAdd.Name = "nudLoopAIccMaxAdd"
        Me.nudLoopAIccMaxAdd.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAIccMaxAdd.TabIndex = 58
        Me.nudLoopAIccMaxAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAIccMaxAdd.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(197, 20)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(14, 13)
        Me.Label42.TabIndex = 60
        Me.Label42.Text = "A"
        '
        'Label289
        '
        Me.Label289.AutoSize = True
        Me.Label289.Location = New System.Drawing.Point(29, 20)
        Me.Label289.Name = "Label289"
        Me.Label289.Size = New System.Drawing.Size(94, 13)
        Me.Label289.TabIndex = 59
        Me.Label289.Text = "Icc Max Add (50h)"
        Me.Label289.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopAPinMaxAdd
        '
        Me.nudLoopAPinMaxAdd.Location = New System.Drawing.Point(328, 17)
        Me.nudLoopAPinMaxAdd.Maximum = New Decimal(New Integer() {1020, 0, 0, 0})
        Me.nudLoopAPinMaxAdd.Name = "nudLoopAPinMaxAdd"
        Me.nudLoopAPinMaxAdd.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAPinMaxAdd.TabIndex = 55
        Me.nudLoopAPinMaxAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPinMaxAdd.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label290
        '
        Me.Label290.AutoSize = True
        Me.Label290.Location = New System.Drawing.Point(397, 20)
        Me.Label290.Name = "Label290"
        Me.Label290.Size = New System.Drawing.Size(18, 13)
        Me.Label290.TabIndex = 57
        Me.Label290.Text = "W"
        '
        'Label291
        '
        Me.Label291.AutoSize = True
        Me.Label291.Location = New System.Drawing.Point(218, 20)
        Me.Label291.Name = "Label291"
        Me.Label291.Size = New System.Drawing.Size(106, 13)
        Me.Label291.TabIndex = 56
        Me.Label291.Text = "PwrIn Max Add (51h)"
        Me.Label291.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label292
        '
        Me.Label292.AutoSize = True
        Me.Label292.Location = New System.Drawing.Point(397, 47)
        Me.Label292.Name = "Label292"
        Me.Label292.Size = New System.Drawing.Size(18, 13)
        Me.Label292.TabIndex = 54
        Me.Label292.Text = "W"
        '
        'txtLoopAActualPinMax
        '
        Me.txtLoopAActualPinMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAActualPinMax.Enabled = False
        Me.txtLoopAActualPinMax.Location = New System.Drawing.Point(328, 43)
        Me.txtLoopAActualPinMax.Name = "txtLoopAActualPinMax"
        Me.txtLoopAActualPinMax.ReadOnly = True
        Me.txtLoopAActualPinMax.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopAActualPinMax.TabIndex = 52
        Me.txtLoopAActualPinMax.Text = "1.000"
        Me.txtLoopAActualPinMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label293
        '
        Me.Label293.AutoSize = True
        Me.Label293.Location = New System.Drawing.Point(233, 46)
        Me.Label293.Name = "Label293"
        Me.Label293.Size = New System.Drawing.Size(90, 13)
        Me.Label293.TabIndex = 53
        Me.Label293.Text = "Actual PwrIn Max"
        Me.Label293.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label294
        '
        Me.Label294.AutoSize = True
        Me.Label294.Location = New System.Drawing.Point(197, 47)
        Me.Label294.Name = "Label294"
        Me.Label294.Size = New System.Drawing.Size(14, 13)
        Me.Label294.TabIndex = 51
        Me.Label294.Text = "A"
        '
        'txtLoopAActualIccMax
        '
        Me.txtLoopAActualIccMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAActualIccMax.Enabled = False
        Me.txtLoopAActualIccMax.Location = New System.Drawing.Point(128, 43)
        Me.txtLoopAActualIccMax.Name = "txtLoopAActualIccMax"
        Me.txtLoopAActualIccMax.ReadOnly = True
        Me.txtLoopAActualIccMax.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopAActualIccMax.TabIndex = 46
        Me.txtLoopAActualIccMax.Text = "1.000"
        Me.txtLoopAActualIccMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label295
        '
        Me.Label295.AutoSize = True
        Me.Label295.Location = New System.Drawing.Point(45, 46)
        Me.Label295.Name = "Label295"
        Me.Label295.Size = New System.Drawing.Size(78, 13)
        Me.Label295.TabIndex = 47
        Me.Label295.Text = "Actual Icc Max"
        Me.Label295.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.PanelcboLoopAVIDTable)
        Me.GroupBox16.Controls.Add(Me.PanelcboLoopAVoutMax)
        Me.GroupBox16.Controls.Add(Me.Label41)
        Me.GroupBox16.Controls.Add(Me.PanelcboLoopAVboot)
        Me.GroupBox16.Controls.Add(Me.nudLoopAMaxVidOffset)
        Me.GroupBox16.Controls.Add(Me.lblLoopAMaxVidOffsetUnit)
        Me.GroupBox16.Controls.Add(Me.nudLoopAVoutFullScale)
        Me.GroupBox16.Controls.Add(Me.Label31)
        Me.GroupBox16.Controls.Add(Me.btnLoopALoadlineSlope)
        Me.GroupBox16.Controls.Add(Me.lblLoopAMaxVidOffset)
        Me.GroupBox16.Controls.Add(Me.lblLoopAVoutFullScaleUnit)
        Me.GroupBox16.Controls.Add(Me.Label35)
        Me.GroupBox16.Controls.Add(Me.Label30)
        Me.GroupBox16.Controls.Add(Me.txtLoopALoadlineSlope)
        Me.GroupBox16.Controls.Add(Me.lblLoopALoadlineSlope)
        Me.GroupBox16.Controls.Add(Me.lblLoopAVoutFullScale)
        Me.GroupBox16.Controls.Add(Me.Label33)
        Me.GroupBox16.Controls.Add(Me.Label32)
        Me.GroupBox16.Location = New System.Drawing.Point(543, 6)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(319, 188)
        Me.GroupBox16.TabIndex = 89
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "VID Related Registers"
        '
        'PanelcboLoopAVIDTable
        '
        Me.PanelcboLoopAVIDTable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAVIDTable.Controls.Add(Me.cboLoopAVIDTable)
        Me.PanelcboLoopAVIDTable.Location = New System.Drawing.Point(89, 22)
        Me.PanelcboLoopAVIDTable.Name = "PanelcboLoopAVIDTable"
        Me.PanelcboLoopAVIDTable.Size = New System.Drawing.Size(145, 23)
        Me.PanelcboLoopAVIDTable.TabIndex = 96
        '
        'cboLoopAVIDTable
        '
        Me.cboLoopAVIDTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAVIDTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVIDTable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAVIDTable.FormattingEnabled = True
        Me.cboLoopAVIDTable.Items.AddRange(New Object() {"10mV (VR13, VR14)", "5mV (VR13, VR14)", "10mV (IMVP9)"})
        Me.cboLoopAVIDTable.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAVIDTable.Name = "cboLoopAVIDTable"
        Me.cboLoopAVIDTable.Size = New System.Drawing.Size(143, 21)
        Me.cboLoopAVIDTable.TabIndex = 3
        '
        'PanelcboLoopAVoutMax
        '
        Me.PanelcboLoopAVoutMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAVoutMax.Controls.Add(Me.cboLoopAVoutMax)
        Me.PanelcboLoopAVoutMax.Location = New System.Drawing.Point(90, 77)
        Me.PanelcboLoopAVoutMax.Name = "PanelcboLoopAVoutMax"
        Me.PanelcboLoopAVoutMax.Size = New System.Drawing.Size(70, 25)
        Me.PanelcboLoopAVoutMax.TabIndex = 96
        '
        'cboLoopAVoutMax
        '
        Me.cboLoopAVoutMax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAVoutMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVoutMax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAVoutMax.FormattingEnabled = True
        Me.cboLoopAVoutMax.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAVoutMax.Name = "cboLoopAVoutMax"
        Me.cboLoopAVoutMax.Size = New System.Drawing.Size(68, 21)
        Me.cboLoopAVoutMax.TabIndex = 6
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(28, 28)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(55, 13)
        Me.Label41.TabIndex = 57
        Me.Label41.Text = "VID Table"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelcboLoopAVboot
        '
        Me.PanelcboLoopAVboot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAVboot.Controls.Add(Me.cboLoopAVboot)
        Me.PanelcboLoopAVboot.Location = New System.Drawing.Point(90, 49)
        Me.PanelcboLoopAVboot.Name = "PanelcboLoopAVboot"
        Me.PanelcboLoopAVboot.Size = New System.Drawing.Size(70, 23)
        Me.PanelcboLoopAVboot.TabIndex = 95
        '
        'cboLoopAVboot
        '
        Me.cboLoopAVboot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAVboot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVboot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAVboot.FormattingEnabled = True
        Me.cboLoopAVboot.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAVboot.Name = "cboLoopAVboot"
        Me.cboLoopAVboot.Size = New System.Drawing.Size(68, 21)
        Me.cboLoopAVboot.TabIndex = 5
        '
        'nudLoopAMaxVidOffset
        '
        Me.nudLoopAMaxVidOffset.DecimalPlaces = 3
        Me.nudLoopAMaxVidOffset.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudLoopAMaxVidOffset.Location = New System.Drawing.Point(169, 136)
        Me.nudLoopAMaxVidOffset.Maximum = New Decimal(New Integer() {304, 0, 0, 131072})
        Me.nudLoopAMaxVidOffset.Name = "nudLoopAMaxVidOffset"
        Me.nudLoopAMaxVidOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAMaxVidOffset.TabIndex = 74
        Me.nudLoopAMaxVidOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAMaxVidOffsetUnit
        '
        Me.lblLoopAMaxVidOffsetUnit.AutoSize = True
        Me.lblLoopAMaxVidOffsetUnit.Location = New System.Drawing.Point(238, 139)
        Me.lblLoopAMaxVidOffsetUnit.Name = "lblLoopAMaxVidOffsetUnit"
        Me.lblLoopAMaxVidOffsetUnit.Size = New System.Drawing.Size(14, 13)
        Me.lblLoopAMaxVidOffsetUnit.TabIndex = 75
        Me.lblLoopAMaxVidOffsetUnit.Text = "V"
        '
        'nudLoopAVoutFullScale
        '
        Me.nudLoopAVoutFullScale.DecimalPlaces = 3
        Me.nudLoopAVoutFullScale.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudLoopAVoutFullScale.Location = New System.Drawing.Point(169, 162)
        Me.nudLoopAVoutFullScale.Maximum = New Decimal(New Integer() {65535, 0, 0, 196608})
        Me.nudLoopAVoutFullScale.Name = "nudLoopAVoutFullScale"
        Me.nudLoopAVoutFullScale.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAVoutFullScale.TabIndex = 51
        Me.nudLoopAVoutFullScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(22, 54)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(67, 13)
        Me.Label31.TabIndex = 40
        Me.Label31.Text = "Vboot (26h)"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnLoopALoadlineSlope
        '
        Me.btnLoopALoadlineSlope.Location = New System.Drawing.Point(239, 106)
        Me.btnLoopALoadlineSlope.Name = "btnLoopALoadlineSlope"
        Me.btnLoopALoadlineSlope.Size = New System.Drawing.Size(38, 23)
        Me.btnLoopALoadlineSlope.TabIndex = 7
        Me.btnLoopALoadlineSlope.Text = "Edit"
        Me.btnLoopALoadlineSlope.UseVisualStyleBackColor = True
        '
        'lblLoopAMaxVidOffset
        '
        Me.lblLoopAMaxVidOffset.AutoSize = True
        Me.lblLoopAMaxVidOffset.Location = New System.Drawing.Point(13, 138)
        Me.lblLoopAMaxVidOffset.Name = "lblLoopAMaxVidOffset"
        Me.lblLoopAMaxVidOffset.Size = New System.Drawing.Size(149, 13)
        Me.lblLoopAMaxVidOffset.TabIndex = 68
        Me.lblLoopAMaxVidOffset.Text = "Max VID + Offset(09h, 0Ah[0])"
        Me.lblLoopAMaxVidOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAVoutFullScaleUnit
        '
        Me.lblLoopAVoutFullScaleUnit.AutoSize = True
        Me.lblLoopAVoutFullScaleUnit.Location = New System.Drawing.Point(238, 166)
        Me.lblLoopAVoutFullScaleUnit.Name = "lblLoopAVoutFullScaleUnit"
        Me.lblLoopAVoutFullScaleUnit.Size = New System.Drawing.Size(14, 13)
        Me.lblLoopAVoutFullScaleUnit.TabIndex = 53
        Me.lblLoopAVoutFullScaleUnit.Text = "V"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(214, 111)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(24, 13)
        Me.Label35.TabIndex = 7
        Me.Label35.Text = "mΩ"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(160, 56)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(14, 13)
        Me.Label30.TabIndex = 41
        Me.Label30.Text = "V"
        '
        'txtLoopALoadlineSlope
        '
        Me.txtLoopALoadlineSlope.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopALoadlineSlope.Enabled = False
        Me.txtLoopALoadlineSlope.Location = New System.Drawing.Point(145, 108)
        Me.txtLoopALoadlineSlope.Name = "txtLoopALoadlineSlope"
        Me.txtLoopALoadlineSlope.ReadOnly = True
        Me.txtLoopALoadlineSlope.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopALoadlineSlope.TabIndex = 7
        Me.txtLoopALoadlineSlope.Text = "1.000"
        Me.txtLoopALoadlineSlope.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopALoadlineSlope
        '
        Me.lblLoopALoadlineSlope.Location = New System.Drawing.Point(5, 112)
        Me.lblLoopALoadlineSlope.Name = "lblLoopALoadlineSlope"
        Me.lblLoopALoadlineSlope.Size = New System.Drawing.Size(134, 13)
        Me.lblLoopALoadlineSlope.TabIndex = 45
        Me.lblLoopALoadlineSlope.Text = "Loadline Slope (23h, 36h)"
        Me.lblLoopALoadlineSlope.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAVoutFullScale
        '
        Me.lblLoopAVoutFullScale.AutoSize = True
        Me.lblLoopAVoutFullScale.Location = New System.Drawing.Point(34, 164)
        Me.lblLoopAVoutFullScale.Name = "lblLoopAVoutFullScale"
        Me.lblLoopAVoutFullScale.Size = New System.Drawing.Size(127, 13)
        Me.lblLoopAVoutFullScale.TabIndex = 52
        Me.lblLoopAVoutFullScale.Text = "Vout Fullscale (0Dh, 0Eh)"
        Me.lblLoopAVoutFullScale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(5, 81)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(84, 13)
        Me.Label33.TabIndex = 43
        Me.Label33.Text = "Vout Max (30h)"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(160, 82)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(14, 13)
        Me.Label32.TabIndex = 44
        Me.Label32.Text = "V"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.PanelcboLoopAIccMaxAlert)
        Me.GroupBox6.Controls.Add(Me.txtLoopAIccMaxResolution)
        Me.GroupBox6.Controls.Add(Me.chkLoopADisableFilter)
        Me.GroupBox6.Controls.Add(Me.Label130)
        Me.GroupBox6.Controls.Add(Me.nudLoopAIccMax)
        Me.GroupBox6.Controls.Add(Me.lblLoopAIccMaxResolutionUnit)
        Me.GroupBox6.Controls.Add(Me.Label25)
        Me.GroupBox6.Controls.Add(Me.lblLoopAIccMaxResolution)
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Location = New System.Drawing.Point(447, 462)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(415, 79)
        Me.GroupBox6.TabIndex = 88
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Icc Max"
        '
        'PanelcboLoopAIccMaxAlert
        '
        Me.PanelcboLoopAIccMaxAlert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAIccMaxAlert.Controls.Add(Me.cboLoopAIccMaxAlert)
        Me.PanelcboLoopAIccMaxAlert.Location = New System.Drawing.Point(319, 18)
        Me.PanelcboLoopAIccMaxAlert.Name = "PanelcboLoopAIccMaxAlert"
        Me.PanelcboLoopAIccMaxAlert.Size = New System.Drawing.Size(80, 23)
        Me.PanelcboLoopAIccMaxAlert.TabIndex = 94
        '
        'cboLoopAIccMaxAlert
        '
        Me.cboLoopAIccMaxAlert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAIccMaxAlert.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAIccMaxAlert.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAIccMaxAlert.FormattingEnabled = True
        Me.cboLoopAIccMaxAlert.Items.AddRange(New Object() {"Unlatched", "Latched"})
        Me.cboLoopAIccMaxAlert.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAIccMaxAlert.Name = "cboLoopAIccMaxAlert"
        Me.cboLoopAIccMaxAlert.Size = New System.Drawing.Size(78, 21)
        Me.cboLoopAIccMaxAlert.TabIndex = 57
        '
        'txtLoopAIccMaxResolution
        '
        Me.txtLoopAIccMaxResolution.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopAIccMaxResolution.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAIccMaxResolution.Location = New System.Drawing.Point(110, 45)
        Me.txtLoopAIccMaxResolution.Name = "txtLoopAIccMaxResolution"
        Me.txtLoopAIccMaxResolution.ReadOnly = True
        Me.txtLoopAIccMaxResolution.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopAIccMaxResolution.TabIndex = 67
        Me.txtLoopAIccMaxResolution.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkLoopADisableFilter
        '
        Me.chkLoopADisableFilter.Location = New System.Drawing.Point(202, 46)
        Me.chkLoopADisableFilter.Name = "chkLoopADisableFilter"
        Me.chkLoopADisableFilter.Size = New System.Drawing.Size(173, 25)
        Me.chkLoopADisableFilter.TabIndex = 66
        Me.chkLoopADisableFilter.Text = "Disable Filter for Icc Max Alert"
        Me.chkLoopADisableFilter.UseVisualStyleBackColor = True
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Location = New System.Drawing.Point(199, 22)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(114, 13)
        Me.Label130.TabIndex = 58
        Me.Label130.Text = "Icc Max Alert Behavior"
        Me.Label130.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopAIccMax
        '
        Me.nudLoopAIccMax.Location = New System.Drawing.Point(110, 18)
        Me.nudLoopAIccMax.Name = "nudLoopAIccMax"
        Me.nudLoopAIccMax.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAIccMax.TabIndex = 2
        Me.nudLoopAIccMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAIccMax.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'lblLoopAIccMaxResolutionUnit
        '
        Me.lblLoopAIccMaxResolutionUnit.AutoSize = True
        Me.lblLoopAIccMaxResolutionUnit.Location = New System.Drawing.Point(179, 48)
        Me.lblLoopAIccMaxResolutionUnit.Name = "lblLoopAIccMaxResolutionUnit"
        Me.lblLoopAIccMaxResolutionUnit.Size = New System.Drawing.Size(14, 13)
        Me.lblLoopAIccMaxResolutionUnit.TabIndex = 56
        Me.lblLoopAIccMaxResolutionUnit.Text = "A"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(27, 21)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(79, 13)
        Me.Label25.TabIndex = 30
        Me.Label25.Text = "ICC Max (21h)"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAIccMaxResolution
        '
        Me.lblLoopAIccMaxResolution.AutoSize = True
        Me.lblLoopAIccMaxResolution.Location = New System.Drawing.Point(7, 48)
        Me.lblLoopAIccMaxResolution.Name = "lblLoopAIccMaxResolution"
        Me.lblLoopAIccMaxResolution.Size = New System.Drawing.Size(98, 13)
        Me.lblLoopAIccMaxResolution.TabIndex = 55
        Me.lblLoopAIccMaxResolution.Text = "Icc Max Resolution"
        Me.lblLoopAIccMaxResolution.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(179, 22)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(14, 13)
        Me.Label24.TabIndex = 31
        Me.Label24.Text = "A"
        '
        'grpVR13HC
        '
        Me.grpVR13HC.Controls.Add(Me.PanelcboLoopAPoutSource)
        Me.grpVR13HC.Controls.Add(Me.PanelcboLoopAIoutSource)
        Me.grpVR13HC.Controls.Add(Me.PanelcboLoopAVoutSource)
        Me.grpVR13HC.Controls.Add(Me.Label58)
        Me.grpVR13HC.Controls.Add(Me.Label54)
        Me.grpVR13HC.Controls.Add(Me.Label52)
        Me.grpVR13HC.Location = New System.Drawing.Point(546, 347)
        Me.grpVR13HC.Name = "grpVR13HC"
        Me.grpVR13HC.Size = New System.Drawing.Size(282, 110)
        Me.grpVR13HC.TabIndex = 62
        Me.grpVR13HC.TabStop = False
        Me.grpVR13HC.Text = "SVID Telemetry Source"
        '
        'PanelcboLoopAPoutSource
        '
        Me.PanelcboLoopAPoutSource.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAPoutSource.Controls.Add(Me.cboLoopAPoutSource)
        Me.PanelcboLoopAPoutSource.Location = New System.Drawing.Point(107, 74)
        Me.PanelcboLoopAPoutSource.Name = "PanelcboLoopAPoutSource"
        Me.PanelcboLoopAPoutSource.Size = New System.Drawing.Size(110, 23)
        Me.PanelcboLoopAPoutSource.TabIndex = 96
        '
        'cboLoopAPoutSource
        '
        Me.cboLoopAPoutSource.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAPoutSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAPoutSource.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAPoutSource.FormattingEnabled = True
        Me.cboLoopAPoutSource.Items.AddRange(New Object() {"Block Size", "Slow Filter"})
        Me.cboLoopAPoutSource.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAPoutSource.Name = "cboLoopAPoutSource"
        Me.cboLoopAPoutSource.Size = New System.Drawing.Size(108, 21)
        Me.cboLoopAPoutSource.TabIndex = 65
        '
        'PanelcboLoopAIoutSource
        '
        Me.PanelcboLoopAIoutSource.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAIoutSource.Controls.Add(Me.cboLoopAIoutSource)
        Me.PanelcboLoopAIoutSource.Location = New System.Drawing.Point(107, 47)
        Me.PanelcboLoopAIoutSource.Name = "PanelcboLoopAIoutSource"
        Me.PanelcboLoopAIoutSource.Size = New System.Drawing.Size(110, 23)
        Me.PanelcboLoopAIoutSource.TabIndex = 97
        '
        'cboLoopAIoutSource
        '
        Me.cboLoopAIoutSource.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAIoutSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAIoutSource.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAIoutSource.FormattingEnabled = True
        Me.cboLoopAIoutSource.Items.AddRange(New Object() {"Block Size", "Slow Filter"})
        Me.cboLoopAIoutSource.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAIoutSource.Name = "cboLoopAIoutSource"
        Me.cboLoopAIoutSource.Size = New System.Drawing.Size(108, 21)
        Me.cboLoopAIoutSource.TabIndex = 64
        '
        'PanelcboLoopAVoutSource
        '
        Me.PanelcboLoopAVoutSource.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAVoutSource.Controls.Add(Me.cboLoopAVoutSource)
        Me.PanelcboLoopAVoutSource.Location = New System.Drawing.Point(107, 18)
        Me.PanelcboLoopAVoutSource.Name = "PanelcboLoopAVoutSource"
        Me.PanelcboLoopAVoutSource.Size = New System.Drawing.Size(110, 23)
        Me.PanelcboLoopAVoutSource.TabIndex = 97
        '
        'cboLoopAVoutSource
        '
        Me.cboLoopAVoutSource.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAVoutSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVoutSource.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAVoutSource.FormattingEnabled = True
        Me.cboLoopAVoutSource.Items.AddRange(New Object() {"Block Size", "Slow Filter"})
        Me.cboLoopAVoutSource.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAVoutSource.Name = "cboLoopAVoutSource"
        Me.cboLoopAVoutSource.Size = New System.Drawing.Size(108, 21)
        Me.cboLoopAVoutSource.TabIndex = 63
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(76, 23)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(29, 13)
        Me.Label58.TabIndex = 59
        Me.Label58.Text = "Vout"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(80, 51)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(25, 13)
        Me.Label54.TabIndex = 56
        Me.Label54.Text = "Iout"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(76, 78)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(29, 13)
        Me.Label52.TabIndex = 53
        Me.Label52.Text = "Pout"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Panel2)
        Me.GroupBox4.Controls.Add(Me.Panel1)
        Me.GroupBox4.Controls.Add(Me.PanelcboLoopADefaultLockVid)
        Me.GroupBox4.Controls.Add(Me.PanelcboLoopADefaultSetVid0v)
        Me.GroupBox4.Controls.Add(Me.lblLoopAb1)
        Me.GroupBox4.Controls.Add(Me.lblLoopAb0)
        Me.GroupBox4.Controls.Add(Me.lblLoopAb2)
        Me.GroupBox4.Controls.Add(Me.lblLoopAb3)
        Me.GroupBox4.Location = New System.Drawing.Point(546, 203)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(319, 138)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Default Multi-VR Config (34h)"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.cboLoopAb3)
        Me.Panel2.Location = New System.Drawing.Point(132, 103)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(120, 23)
        Me.Panel2.TabIndex = 100
        '
        'cboLoopAb3
        '
        Me.cboLoopAb3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAb3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAb3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAb3.FormattingEnabled = True
        Me.cboLoopAb3.Items.AddRange(New Object() {"Psys", "Vsys"})
        Me.cboLoopAb3.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAb3.Name = "cboLoopAb3"
        Me.cboLoopAb3.Size = New System.Drawing.Size(118, 21)
        Me.cboLoopAb3.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cboLoopAb2)
        Me.Panel1.Location = New System.Drawing.Point(131, 74)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(120, 23)
        Me.Panel1.TabIndex = 99
        '
        'cboLoopAb2
        '
        Me.cboLoopAb2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAb2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAb2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAb2.FormattingEnabled = True
        Me.cboLoopAb2.Items.AddRange(New Object() {"Psys", "Vsys"})
        Me.cboLoopAb2.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAb2.Name = "cboLoopAb2"
        Me.cboLoopAb2.Size = New System.Drawing.Size(118, 21)
        Me.cboLoopAb2.TabIndex = 1
        '
        'PanelcboLoopADefaultLockVid
        '
        Me.PanelcboLoopADefaultLockVid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopADefaultLockVid.Controls.Add(Me.cboLoopAb1)
        Me.PanelcboLoopADefaultLockVid.Location = New System.Drawing.Point(131, 46)
        Me.PanelcboLoopADefaultLockVid.Name = "PanelcboLoopADefaultLockVid"
        Me.PanelcboLoopADefaultLockVid.Size = New System.Drawing.Size(120, 23)
        Me.PanelcboLoopADefaultLockVid.TabIndex = 97
        '
        'cboLoopAb1
        '
        Me.cboLoopAb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAb1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAb1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAb1.FormattingEnabled = True
        Me.cboLoopAb1.Items.AddRange(New Object() {"Unlocked", "Locked"})
        Me.cboLoopAb1.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAb1.Name = "cboLoopAb1"
        Me.cboLoopAb1.Size = New System.Drawing.Size(118, 21)
        Me.cboLoopAb1.TabIndex = 1
        '
        'PanelcboLoopADefaultSetVid0v
        '
        Me.PanelcboLoopADefaultSetVid0v.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopADefaultSetVid0v.Controls.Add(Me.cboLoopAb0)
        Me.PanelcboLoopADefaultSetVid0v.Location = New System.Drawing.Point(120, 19)
        Me.PanelcboLoopADefaultSetVid0v.Name = "PanelcboLoopADefaultSetVid0v"
        Me.PanelcboLoopADefaultSetVid0v.Size = New System.Drawing.Size(182, 23)
        Me.PanelcboLoopADefaultSetVid0v.TabIndex = 97
        '
        'cboLoopAb0
        '
        Me.cboLoopAb0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAb0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAb0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAb0.FormattingEnabled = True
        Me.cboLoopAb0.Items.AddRange(New Object() {"VR_Ready De-assert", "VR_Ready Assert"})
        Me.cboLoopAb0.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAb0.Name = "cboLoopAb0"
        Me.cboLoopAb0.Size = New System.Drawing.Size(180, 21)
        Me.cboLoopAb0.TabIndex = 0
        '
        'lblLoopAb1
        '
        Me.lblLoopAb1.AutoSize = True
        Me.lblLoopAb1.Location = New System.Drawing.Point(37, 50)
        Me.lblLoopAb1.Name = "lblLoopAb1"
        Me.lblLoopAb1.Size = New System.Drawing.Size(89, 13)
        Me.lblLoopAb1.TabIndex = 55
        Me.lblLoopAb1.Text = "b1: Lock VID/PS"
        Me.lblLoopAb1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAb0
        '
        Me.lblLoopAb0.AutoSize = True
        Me.lblLoopAb0.Location = New System.Drawing.Point(3, 22)
        Me.lblLoopAb0.Name = "lblLoopAb0"
        Me.lblLoopAb0.Size = New System.Drawing.Size(116, 13)
        Me.lblLoopAb0.TabIndex = 53
        Me.lblLoopAb0.Text = "b0: When SetVID 0.0V"
        Me.lblLoopAb0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAb2
        '
        Me.lblLoopAb2.AutoSize = True
        Me.lblLoopAb2.Location = New System.Drawing.Point(3, 78)
        Me.lblLoopAb2.Name = "lblLoopAb2"
        Me.lblLoopAb2.Size = New System.Drawing.Size(124, 13)
        Me.lblLoopAb2.TabIndex = 98
        Me.lblLoopAb2.Text = "b2: Fast Psys Loop Uses"
        Me.lblLoopAb2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAb3
        '
        Me.lblLoopAb3.AutoSize = True
        Me.lblLoopAb3.Location = New System.Drawing.Point(3, 107)
        Me.lblLoopAb3.Name = "lblLoopAb3"
        Me.lblLoopAb3.Size = New System.Drawing.Size(124, 13)
        Me.lblLoopAb3.TabIndex = 99
        Me.lblLoopAb3.Text = "b3: Fast Psys Loop Uses"
        Me.lblLoopAb3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.nudLoopACapability)
        Me.GroupBox2.Controls.Add(Me.nudLoopALotCode)
        Me.GroupBox2.Controls.Add(Me.nudLoopADateCode)
        Me.GroupBox2.Controls.Add(Me.PanelcboLoopAProtocolID)
        Me.GroupBox2.Controls.Add(Me.txtLoopAProductRevision)
        Me.GroupBox2.Controls.Add(Me.Label284)
        Me.GroupBox2.Controls.Add(Me.txtLoopAProductID)
        Me.GroupBox2.Controls.Add(Me.Label285)
        Me.GroupBox2.Controls.Add(Me.txtLoopAVendorID)
        Me.GroupBox2.Controls.Add(Me.Label286)
        Me.GroupBox2.Controls.Add(Me.Label283)
        Me.GroupBox2.Controls.Add(Me.Label282)
        Me.GroupBox2.Controls.Add(Me.txtLoopAVrenNegEdgeResponse)
        Me.GroupBox2.Controls.Add(Me.lblLoopAVrenNegEdgeResponse)
        Me.GroupBox2.Controls.Add(Me.txtLoopAVrenNegEdgeBehavior)
        Me.GroupBox2.Controls.Add(Me.lblLoopAVrenNegEdgeBehavior)
        Me.GroupBox2.Controls.Add(Me.txtLoopAPhaseSheddingMethod)
        Me.GroupBox2.Controls.Add(Me.lblLoopAPhaseSheddingMethod)
        Me.GroupBox2.Controls.Add(Me.txtLoopASupportedPhaseShedding)
        Me.GroupBox2.Controls.Add(Me.lblLoopASupportedPhaseShedding)
        Me.GroupBox2.Controls.Add(Me.txtLoopASupportedPowerState)
        Me.GroupBox2.Controls.Add(Me.lblLoopASupportedPowerState)
        Me.GroupBox2.Controls.Add(Me.txtLoopAExpectedPrecision)
        Me.GroupBox2.Controls.Add(Me.lblLoopAExpectedPrecision)
        Me.GroupBox2.Controls.Add(Me.txtLoopAHighPwr)
        Me.GroupBox2.Controls.Add(Me.lblLoopAHighPwr)
        Me.GroupBox2.Controls.Add(Me.txtLoopAExtendedCapability)
        Me.GroupBox2.Controls.Add(Me.lblLoopAExtendedCapability)
        Me.GroupBox2.Controls.Add(Me.Label153)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Location = New System.Drawing.Point(297, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(241, 426)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Information Register (HEX)"
        '
        'nudLoopACapability
        '
        Me.nudLoopACapability.DecimalPlaces = 3
        Me.nudLoopACapability.Hexadecimal = True
        Me.nudLoopACapability.Location = New System.Drawing.Point(180, 194)
        Me.nudLoopACapability.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopACapability.Name = "nudLoopACapability"
        Me.nudLoopACapability.Size = New System.Drawing.Size(42, 20)
        Me.nudLoopACapability.TabIndex = 99
        Me.nudLoopACapability.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopACapability.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'nudLoopALotCode
        '
        Me.nudLoopALotCode.DecimalPlaces = 3
        Me.nudLoopALotCode.Hexadecimal = True
        Me.nudLoopALotCode.Location = New System.Drawing.Point(180, 168)
        Me.nudLoopALotCode.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopALotCode.Name = "nudLoopALotCode"
        Me.nudLoopALotCode.Size = New System.Drawing.Size(42, 20)
        Me.nudLoopALotCode.TabIndex = 98
        Me.nudLoopALotCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopALotCode.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'nudLoopADateCode
        '
        Me.nudLoopADateCode.DecimalPlaces = 3
        Me.nudLoopADateCode.Hexadecimal = True
        Me.nudLoopADateCode.Location = New System.Drawing.Point(180, 142)
        Me.nudLoopADateCode.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopADateCode.Name = "nudLoopADateCode"
        Me.nudLoopADateCode.Size = New System.Drawing.Size(42, 20)
        Me.nudLoopADateCode.TabIndex = 97
        Me.nudLoopADateCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopADateCode.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'PanelcboLoopAProtocolID
        '
        Me.PanelcboLoopAProtocolID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAProtocolID.Controls.Add(Me.cboLoopAProtocolID)
        Me.PanelcboLoopAProtocolID.Location = New System.Drawing.Point(13, 38)
        Me.PanelcboLoopAProtocolID.Name = "PanelcboLoopAProtocolID"
        Me.PanelcboLoopAProtocolID.Size = New System.Drawing.Size(204, 23)
        Me.PanelcboLoopAProtocolID.TabIndex = 97
        '
        'cboLoopAProtocolID
        '
        Me.cboLoopAProtocolID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAProtocolID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAProtocolID.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAProtocolID.FormattingEnabled = True
        Me.cboLoopAProtocolID.Items.AddRange(New Object() {"04h (VR13, 10mV VID table)", "07h (VR13, 5mV VID table)", "08h (IMVP9)", "09h (VR14, 5mV VID table)", "0Ah (VR14, 10mV VID table)"})
        Me.cboLoopAProtocolID.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAProtocolID.Name = "cboLoopAProtocolID"
        Me.cboLoopAProtocolID.Size = New System.Drawing.Size(202, 21)
        Me.cboLoopAProtocolID.TabIndex = 0
        '
        'txtLoopAProductRevision
        '
        Me.txtLoopAProductRevision.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopAProductRevision.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAProductRevision.Location = New System.Drawing.Point(182, 117)
        Me.txtLoopAProductRevision.Name = "txtLoopAProductRevision"
        Me.txtLoopAProductRevision.ReadOnly = True
        Me.txtLoopAProductRevision.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopAProductRevision.TabIndex = 84
        Me.txtLoopAProductRevision.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label284
        '
        Me.Label284.AutoSize = True
        Me.Label284.Location = New System.Drawing.Point(63, 121)
        Me.Label284.Name = "Label284"
        Me.Label284.Size = New System.Drawing.Size(115, 13)
        Me.Label284.TabIndex = 83
        Me.Label284.Text = "Product Revision (02h)"
        Me.Label284.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopAProductID
        '
        Me.txtLoopAProductID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopAProductID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAProductID.Location = New System.Drawing.Point(182, 91)
        Me.txtLoopAProductID.Name = "txtLoopAProductID"
        Me.txtLoopAProductID.ReadOnly = True
        Me.txtLoopAProductID.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopAProductID.TabIndex = 82
        Me.txtLoopAProductID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label285
        '
        Me.Label285.AutoSize = True
        Me.Label285.Location = New System.Drawing.Point(91, 94)
        Me.Label285.Name = "Label285"
        Me.Label285.Size = New System.Drawing.Size(85, 13)
        Me.Label285.TabIndex = 81
        Me.Label285.Text = "Product ID (01h)"
        Me.Label285.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopAVendorID
        '
        Me.txtLoopAVendorID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopAVendorID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAVendorID.Location = New System.Drawing.Point(183, 65)
        Me.txtLoopAVendorID.Name = "txtLoopAVendorID"
        Me.txtLoopAVendorID.ReadOnly = True
        Me.txtLoopAVendorID.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopAVendorID.TabIndex = 80
        Me.txtLoopAVendorID.Text = "13"
        Me.txtLoopAVendorID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label286
        '
        Me.Label286.AutoSize = True
        Me.Label286.Location = New System.Drawing.Point(94, 67)
        Me.Label286.Name = "Label286"
        Me.Label286.Size = New System.Drawing.Size(82, 13)
        Me.Label286.TabIndex = 79
        Me.Label286.Text = "Vendor ID (00h)"
        Me.Label286.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label283
        '
        Me.Label283.AutoSize = True
        Me.Label283.Location = New System.Drawing.Point(90, 145)
        Me.Label283.Name = "Label283"
        Me.Label283.Size = New System.Drawing.Size(85, 13)
        Me.Label283.TabIndex = 77
        Me.Label283.Text = "Date Code (03h)"
        Me.Label283.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label282
        '
        Me.Label282.AutoSize = True
        Me.Label282.Location = New System.Drawing.Point(96, 171)
        Me.Label282.Name = "Label282"
        Me.Label282.Size = New System.Drawing.Size(77, 13)
        Me.Label282.TabIndex = 75
        Me.Label282.Text = "Lot Code (04h)"
        Me.Label282.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopAVrenNegEdgeResponse
        '
        Me.txtLoopAVrenNegEdgeResponse.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopAVrenNegEdgeResponse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAVrenNegEdgeResponse.Location = New System.Drawing.Point(183, 394)
        Me.txtLoopAVrenNegEdgeResponse.Name = "txtLoopAVrenNegEdgeResponse"
        Me.txtLoopAVrenNegEdgeResponse.ReadOnly = True
        Me.txtLoopAVrenNegEdgeResponse.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopAVrenNegEdgeResponse.TabIndex = 72
        Me.txtLoopAVrenNegEdgeResponse.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAVrenNegEdgeResponse
        '
        Me.lblLoopAVrenNegEdgeResponse.AutoSize = True
        Me.lblLoopAVrenNegEdgeResponse.Location = New System.Drawing.Point(4, 396)
        Me.lblLoopAVrenNegEdgeResponse.Name = "lblLoopAVrenNegEdgeResponse"
        Me.lblLoopAVrenNegEdgeResponse.Size = New System.Drawing.Size(172, 13)
        Me.lblLoopAVrenNegEdgeResponse.TabIndex = 71
        Me.lblLoopAVrenNegEdgeResponse.Text = "VR_EN Neg Edge Response (55h)"
        Me.lblLoopAVrenNegEdgeResponse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopAVrenNegEdgeBehavior
        '
        Me.txtLoopAVrenNegEdgeBehavior.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopAVrenNegEdgeBehavior.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAVrenNegEdgeBehavior.Location = New System.Drawing.Point(183, 370)
        Me.txtLoopAVrenNegEdgeBehavior.Name = "txtLoopAVrenNegEdgeBehavior"
        Me.txtLoopAVrenNegEdgeBehavior.ReadOnly = True
        Me.txtLoopAVrenNegEdgeBehavior.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopAVrenNegEdgeBehavior.TabIndex = 70
        Me.txtLoopAVrenNegEdgeBehavior.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAVrenNegEdgeBehavior
        '
        Me.lblLoopAVrenNegEdgeBehavior.AutoSize = True
        Me.lblLoopAVrenNegEdgeBehavior.Location = New System.Drawing.Point(10, 372)
        Me.lblLoopAVrenNegEdgeBehavior.Name = "lblLoopAVrenNegEdgeBehavior"
        Me.lblLoopAVrenNegEdgeBehavior.Size = New System.Drawing.Size(166, 13)
        Me.lblLoopAVrenNegEdgeBehavior.TabIndex = 69
        Me.lblLoopAVrenNegEdgeBehavior.Text = "VR_EN Neg Edge Behavior (54h)"
        Me.lblLoopAVrenNegEdgeBehavior.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopAPhaseSheddingMethod
        '
        Me.txtLoopAPhaseSheddingMethod.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopAPhaseSheddingMethod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAPhaseSheddingMethod.Location = New System.Drawing.Point(183, 346)
        Me.txtLoopAPhaseSheddingMethod.Name = "txtLoopAPhaseSheddingMethod"
        Me.txtLoopAPhaseSheddingMethod.ReadOnly = True
        Me.txtLoopAPhaseSheddingMethod.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopAPhaseSheddingMethod.TabIndex = 68
        Me.txtLoopAPhaseSheddingMethod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAPhaseSheddingMethod
        '
        Me.lblLoopAPhaseSheddingMethod.AutoSize = True
        Me.lblLoopAPhaseSheddingMethod.Location = New System.Drawing.Point(25, 348)
        Me.lblLoopAPhaseSheddingMethod.Name = "lblLoopAPhaseSheddingMethod"
        Me.lblLoopAPhaseSheddingMethod.Size = New System.Drawing.Size(151, 13)
        Me.lblLoopAPhaseSheddingMethod.TabIndex = 67
        Me.lblLoopAPhaseSheddingMethod.Text = "Phase Shedding Method (53h)"
        Me.lblLoopAPhaseSheddingMethod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopASupportedPhaseShedding
        '
        Me.txtLoopASupportedPhaseShedding.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopASupportedPhaseShedding.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopASupportedPhaseShedding.Location = New System.Drawing.Point(183, 322)
        Me.txtLoopASupportedPhaseShedding.Name = "txtLoopASupportedPhaseShedding"
        Me.txtLoopASupportedPhaseShedding.ReadOnly = True
        Me.txtLoopASupportedPhaseShedding.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopASupportedPhaseShedding.TabIndex = 66
        Me.txtLoopASupportedPhaseShedding.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopASupportedPhaseShedding
        '
        Me.lblLoopASupportedPhaseShedding.AutoSize = True
        Me.lblLoopASupportedPhaseShedding.Location = New System.Drawing.Point(12, 324)
        Me.lblLoopASupportedPhaseShedding.Name = "lblLoopASupportedPhaseShedding"
        Me.lblLoopASupportedPhaseShedding.Size = New System.Drawing.Size(164, 13)
        Me.lblLoopASupportedPhaseShedding.TabIndex = 65
        Me.lblLoopASupportedPhaseShedding.Text = "Supported Phase Shedding (52h)"
        Me.lblLoopASupportedPhaseShedding.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopASupportedPowerState
        '
        Me.txtLoopASupportedPowerState.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopASupportedPowerState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopASupportedPowerState.Location = New System.Drawing.Point(183, 297)
        Me.txtLoopASupportedPowerState.Name = "txtLoopASupportedPowerState"
        Me.txtLoopASupportedPowerState.ReadOnly = True
        Me.txtLoopASupportedPowerState.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopASupportedPowerState.TabIndex = 64
        Me.txtLoopASupportedPowerState.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopASupportedPowerState
        '
        Me.lblLoopASupportedPowerState.AutoSize = True
        Me.lblLoopASupportedPowerState.Location = New System.Drawing.Point(32, 299)
        Me.lblLoopASupportedPowerState.Name = "lblLoopASupportedPowerState"
        Me.lblLoopASupportedPowerState.Size = New System.Drawing.Size(144, 13)
        Me.lblLoopASupportedPowerState.TabIndex = 63
        Me.lblLoopASupportedPowerState.Text = "Supported Power State (51h)"
        Me.lblLoopASupportedPowerState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopAExpectedPrecision
        '
        Me.txtLoopAExpectedPrecision.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopAExpectedPrecision.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAExpectedPrecision.Location = New System.Drawing.Point(183, 272)
        Me.txtLoopAExpectedPrecision.Name = "txtLoopAExpectedPrecision"
        Me.txtLoopAExpectedPrecision.ReadOnly = True
        Me.txtLoopAExpectedPrecision.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopAExpectedPrecision.TabIndex = 62
        Me.txtLoopAExpectedPrecision.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAExpectedPrecision
        '
        Me.lblLoopAExpectedPrecision.AutoSize = True
        Me.lblLoopAExpectedPrecision.Location = New System.Drawing.Point(51, 274)
        Me.lblLoopAExpectedPrecision.Name = "lblLoopAExpectedPrecision"
        Me.lblLoopAExpectedPrecision.Size = New System.Drawing.Size(125, 13)
        Me.lblLoopAExpectedPrecision.TabIndex = 61
        Me.lblLoopAExpectedPrecision.Text = "Expected Precision (70h)"
        Me.lblLoopAExpectedPrecision.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopAHighPwr
        '
        Me.txtLoopAHighPwr.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopAHighPwr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAHighPwr.Location = New System.Drawing.Point(183, 246)
        Me.txtLoopAHighPwr.Name = "txtLoopAHighPwr"
        Me.txtLoopAHighPwr.ReadOnly = True
        Me.txtLoopAHighPwr.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopAHighPwr.TabIndex = 60
        Me.txtLoopAHighPwr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAHighPwr
        '
        Me.lblLoopAHighPwr.AutoSize = True
        Me.lblLoopAHighPwr.Location = New System.Drawing.Point(87, 250)
        Me.lblLoopAHighPwr.Name = "lblLoopAHighPwr"
        Me.lblLoopAHighPwr.Size = New System.Drawing.Size(89, 13)
        Me.lblLoopAHighPwr.TabIndex = 59
        Me.lblLoopAHighPwr.Text = "High Power (50h)"
        Me.lblLoopAHighPwr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopAExtendedCapability
        '
        Me.txtLoopAExtendedCapability.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopAExtendedCapability.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAExtendedCapability.Location = New System.Drawing.Point(183, 220)
        Me.txtLoopAExtendedCapability.Name = "txtLoopAExtendedCapability"
        Me.txtLoopAExtendedCapability.ReadOnly = True
        Me.txtLoopAExtendedCapability.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopAExtendedCapability.TabIndex = 58
        Me.txtLoopAExtendedCapability.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAExtendedCapability
        '
        Me.lblLoopAExtendedCapability.AutoSize = True
        Me.lblLoopAExtendedCapability.Location = New System.Drawing.Point(49, 222)
        Me.lblLoopAExtendedCapability.Name = "lblLoopAExtendedCapability"
        Me.lblLoopAExtendedCapability.Size = New System.Drawing.Size(127, 13)
        Me.lblLoopAExtendedCapability.TabIndex = 57
        Me.lblLoopAExtendedCapability.Text = "Extended Capability (09h)"
        Me.lblLoopAExtendedCapability.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Location = New System.Drawing.Point(94, 197)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(79, 13)
        Me.Label153.TabIndex = 55
        Me.Label153.Text = "Capability (06h)"
        Me.Label153.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(10, 22)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(87, 13)
        Me.Label39.TabIndex = 53
        Me.Label39.Text = "Protocol ID (05h)"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtBoxLoopAPwrInMax2Eh)
        Me.GroupBox3.Controls.Add(Me.lblLoopAPinMaxResolutionUnit)
        Me.GroupBox3.Controls.Add(Me.lblLoopAPoutResolutionUnit)
        Me.GroupBox3.Controls.Add(Me.PanelcboLoopAIoutScaling)
        Me.GroupBox3.Controls.Add(Me.PanelcboLoopAAllCallAddress)
        Me.GroupBox3.Controls.Add(Me.PanelcboLoopASetVidFastBehavior)
        Me.GroupBox3.Controls.Add(Me.PanelcboLoopASetVid0vBehavior)
        Me.GroupBox3.Controls.Add(Me.Label287)
        Me.GroupBox3.Controls.Add(Me.Label288)
        Me.GroupBox3.Controls.Add(Me.PanelcboLoopASRSlow)
        Me.GroupBox3.Controls.Add(Me.Label43)
        Me.GroupBox3.Controls.Add(Me.txtLoopAPinMaxResolution)
        Me.GroupBox3.Controls.Add(Me.lblLoopAPinMaxResolution)
        Me.GroupBox3.Controls.Add(Me.txtLoopAPoutResolution)
        Me.GroupBox3.Controls.Add(Me.Label179)
        Me.GroupBox3.Controls.Add(Me.Label178)
        Me.GroupBox3.Controls.Add(Me.Label177)
        Me.GroupBox3.Controls.Add(Me.lblLoopAPoutResolution)
        Me.GroupBox3.Controls.Add(Me.nudLoopATolerance)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.nudLoopATempMax)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.nudLoopASRFast)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(284, 325)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Platform Performance Registers"
        '
        'txtBoxLoopAPwrInMax2Eh
        '
        Me.txtBoxLoopAPwrInMax2Eh.BackColor = System.Drawing.SystemColors.Window
        Me.txtBoxLoopAPwrInMax2Eh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBoxLoopAPwrInMax2Eh.Location = New System.Drawing.Point(136, 244)
        Me.txtBoxLoopAPwrInMax2Eh.Name = "txtBoxLoopAPwrInMax2Eh"
        Me.txtBoxLoopAPwrInMax2Eh.Size = New System.Drawing.Size(67, 20)
        Me.txtBoxLoopAPwrInMax2Eh.TabIndex = 111
        Me.txtBoxLoopAPwrInMax2Eh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAPinMaxResolutionUnit
        '
        Me.lblLoopAPinMaxResolutionUnit.AutoSize = True
        Me.lblLoopAPinMaxResolutionUnit.Location = New System.Drawing.Point(205, 269)
        Me.lblLoopAPinMaxResolutionUnit.Name = "lblLoopAPinMaxResolutionUnit"
        Me.lblLoopAPinMaxResolutionUnit.Size = New System.Drawing.Size(18, 13)
        Me.lblLoopAPinMaxResolutionUnit.TabIndex = 110
        Me.lblLoopAPinMaxResolutionUnit.Text = "W"
        '
        'lblLoopAPoutResolutionUnit
        '
        Me.lblLoopAPoutResolutionUnit.AutoSize = True
        Me.lblLoopAPoutResolutionUnit.Location = New System.Drawing.Point(205, 295)
        Me.lblLoopAPoutResolutionUnit.Name = "lblLoopAPoutResolutionUnit"
        Me.lblLoopAPoutResolutionUnit.Size = New System.Drawing.Size(18, 13)
        Me.lblLoopAPoutResolutionUnit.TabIndex = 109
        Me.lblLoopAPoutResolutionUnit.Text = "W"
        '
        'PanelcboLoopAIoutScaling
        '
        Me.PanelcboLoopAIoutScaling.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAIoutScaling.Controls.Add(Me.cboLoopAIoutScaling)
        Me.PanelcboLoopAIoutScaling.Location = New System.Drawing.Point(136, 216)
        Me.PanelcboLoopAIoutScaling.Name = "PanelcboLoopAIoutScaling"
        Me.PanelcboLoopAIoutScaling.Size = New System.Drawing.Size(125, 23)
        Me.PanelcboLoopAIoutScaling.TabIndex = 95
        '
        'cboLoopAIoutScaling
        '
        Me.cboLoopAIoutScaling.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAIoutScaling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    End Sub

End Class
