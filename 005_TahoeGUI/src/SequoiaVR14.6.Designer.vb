Partial Class SequoiaVR14
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        Me.Label310.Size = New System.Drawing.Size(94, 13)
        Me.Label310.TabIndex = 59
        Me.Label310.Text = "Icc Max Add (50h)"
        Me.Label310.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label311
        '
        Me.Label311.AutoSize = True
        Me.Label311.Location = New System.Drawing.Point(373, 16)
        Me.Label311.Name = "Label311"
        Me.Label311.Size = New System.Drawing.Size(18, 13)
        Me.Label311.TabIndex = 57
        Me.Label311.Text = "W"
        '
        'Label312
        '
        Me.Label312.AutoSize = True
        Me.Label312.Location = New System.Drawing.Point(194, 16)
        Me.Label312.Name = "Label312"
        Me.Label312.Size = New System.Drawing.Size(106, 13)
        Me.Label312.TabIndex = 56
        Me.Label312.Text = "PwrIn Max Add (51h)"
        Me.Label312.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label313
        '
        Me.Label313.AutoSize = True
        Me.Label313.Location = New System.Drawing.Point(373, 43)
        Me.Label313.Name = "Label313"
        Me.Label313.Size = New System.Drawing.Size(18, 13)
        Me.Label313.TabIndex = 54
        Me.Label313.Text = "W"
        '
        'txtLoopBActualPinMax
        '
        Me.txtLoopBActualPinMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBActualPinMax.Enabled = False
        Me.txtLoopBActualPinMax.Location = New System.Drawing.Point(304, 39)
        Me.txtLoopBActualPinMax.Name = "txtLoopBActualPinMax"
        Me.txtLoopBActualPinMax.ReadOnly = True
        Me.txtLoopBActualPinMax.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopBActualPinMax.TabIndex = 52
        Me.txtLoopBActualPinMax.Text = "1.000"
        Me.txtLoopBActualPinMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label314
        '
        Me.Label314.AutoSize = True
        Me.Label314.Location = New System.Drawing.Point(210, 42)
        Me.Label314.Name = "Label314"
        Me.Label314.Size = New System.Drawing.Size(90, 13)
        Me.Label314.TabIndex = 53
        Me.Label314.Text = "Actual PwrIn Max"
        Me.Label314.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label315
        '
        Me.Label315.AutoSize = True
        Me.Label315.Location = New System.Drawing.Point(174, 43)
        Me.Label315.Name = "Label315"
        Me.Label315.Size = New System.Drawing.Size(14, 13)
        Me.Label315.TabIndex = 51
        Me.Label315.Text = "A"
        '
        'txtLoopBActualIccMax
        '
        Me.txtLoopBActualIccMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBActualIccMax.Enabled = False
        Me.txtLoopBActualIccMax.Location = New System.Drawing.Point(105, 39)
        Me.txtLoopBActualIccMax.Name = "txtLoopBActualIccMax"
        Me.txtLoopBActualIccMax.ReadOnly = True
        Me.txtLoopBActualIccMax.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopBActualIccMax.TabIndex = 46
        Me.txtLoopBActualIccMax.Text = "1.000"
        Me.txtLoopBActualIccMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label316
        '
        Me.Label316.AutoSize = True
        Me.Label316.Location = New System.Drawing.Point(21, 42)
        Me.Label316.Name = "Label316"
        Me.Label316.Size = New System.Drawing.Size(78, 13)
        Me.Label316.TabIndex = 47
        Me.Label316.Text = "Actual Icc Max"
        Me.Label316.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Panel15)
        Me.GroupBox17.Controls.Add(Me.Panel14)
        Me.GroupBox17.Controls.Add(Me.Panel13)
        Me.GroupBox17.Controls.Add(Me.Label90)
        Me.GroupBox17.Controls.Add(Me.nudLoopBMaxVidOffset)
        Me.GroupBox17.Controls.Add(Me.lblLoopBMaxVidOffsetUnit)
        Me.GroupBox17.Controls.Add(Me.nudLoopBVoutFullScale)
        Me.GroupBox17.Controls.Add(Me.lblLoopBVoutFullScaleUnit)
        Me.GroupBox17.Controls.Add(Me.lblLoopBMaxVidOffset)
        Me.GroupBox17.Controls.Add(Me.lblLoopBVoutFullScale)
        Me.GroupBox17.Controls.Add(Me.Label101)
        Me.GroupBox17.Controls.Add(Me.Label100)
        Me.GroupBox17.Controls.Add(Me.Label99)
        Me.GroupBox17.Controls.Add(Me.Label98)
        Me.GroupBox17.Controls.Add(Me.btnLoopBLoadlineSlope)
        Me.GroupBox17.Controls.Add(Me.lblLoopBLoadlineSlope)
        Me.GroupBox17.Controls.Add(Me.txtLoopBLoadlineSlope)
        Me.GroupBox17.Controls.Add(Me.Label96)
        Me.GroupBox17.Location = New System.Drawing.Point(545, 6)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(300, 189)
        Me.GroupBox17.TabIndex = 91
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "VID Related Registers"
        '
        'Panel15
        '
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.cboLoopBVoutMax)
        Me.Panel15.Location = New System.Drawing.Point(90, 76)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(70, 25)
        Me.Panel15.TabIndex = 98
        '
        'cboLoopBVoutMax
        '
        Me.cboLoopBVoutMax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBVoutMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVoutMax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBVoutMax.FormattingEnabled = True
        Me.cboLoopBVoutMax.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBVoutMax.Name = "cboLoopBVoutMax"
        Me.cboLoopBVoutMax.Size = New System.Drawing.Size(68, 21)
        Me.cboLoopBVoutMax.TabIndex = 6
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.cboLoopBVboot)
        Me.Panel14.Location = New System.Drawing.Point(90, 49)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(70, 23)
        Me.Panel14.TabIndex = 96
        '
        'cboLoopBVboot
        '
        Me.cboLoopBVboot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBVboot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVboot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBVboot.FormattingEnabled = True
        Me.cboLoopBVboot.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBVboot.Name = "cboLoopBVboot"
        Me.cboLoopBVboot.Size = New System.Drawing.Size(68, 21)
        Me.cboLoopBVboot.TabIndex = 5
        '
        'Panel13
        '
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.cboLoopBVIDTable)
        Me.Panel13.Location = New System.Drawing.Point(89, 21)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(145, 23)
        Me.Panel13.TabIndex = 97
        '
        'cboLoopBVIDTable
        '
        Me.cboLoopBVIDTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBVIDTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVIDTable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBVIDTable.FormattingEnabled = True
        Me.cboLoopBVIDTable.Items.AddRange(New Object() {"10mV (VR13, VR14)", "5mV (VR13, VR14)", "10mV (IMVP9)"})
        Me.cboLoopBVIDTable.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBVIDTable.Name = "cboLoopBVIDTable"
        Me.cboLoopBVIDTable.Size = New System.Drawing.Size(143, 21)
        Me.cboLoopBVIDTable.TabIndex = 3
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(28, 27)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(55, 13)
        Me.Label90.TabIndex = 57
        Me.Label90.Text = "VID Table"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopBMaxVidOffset
        '
        Me.nudLoopBMaxVidOffset.DecimalPlaces = 3
        Me.nudLoopBMaxVidOffset.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudLoopBMaxVidOffset.Location = New System.Drawing.Point(168, 135)
        Me.nudLoopBMaxVidOffset.Maximum = New Decimal(New Integer() {304, 0, 0, 131072})
        Me.nudLoopBMaxVidOffset.Name = "nudLoopBMaxVidOffset"
        Me.nudLoopBMaxVidOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBMaxVidOffset.TabIndex = 84
        Me.nudLoopBMaxVidOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBMaxVidOffsetUnit
        '
        Me.lblLoopBMaxVidOffsetUnit.AutoSize = True
        Me.lblLoopBMaxVidOffsetUnit.Location = New System.Drawing.Point(237, 138)
        Me.lblLoopBMaxVidOffsetUnit.Name = "lblLoopBMaxVidOffsetUnit"
        Me.lblLoopBMaxVidOffsetUnit.Size = New System.Drawing.Size(14, 13)
        Me.lblLoopBMaxVidOffsetUnit.TabIndex = 85
        Me.lblLoopBMaxVidOffsetUnit.Text = "V"
        '
        'nudLoopBVoutFullScale
        '
        Me.nudLoopBVoutFullScale.DecimalPlaces = 3
        Me.nudLoopBVoutFullScale.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudLoopBVoutFullScale.Location = New System.Drawing.Point(168, 161)
        Me.nudLoopBVoutFullScale.Maximum = New Decimal(New Integer() {65535, 0, 0, 196608})
        Me.nudLoopBVoutFullScale.Name = "nudLoopBVoutFullScale"
        Me.nudLoopBVoutFullScale.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBVoutFullScale.TabIndex = 54
        Me.nudLoopBVoutFullScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBVoutFullScaleUnit
        '
        Me.lblLoopBVoutFullScaleUnit.AutoSize = True
        Me.lblLoopBVoutFullScaleUnit.Location = New System.Drawing.Point(237, 165)
        Me.lblLoopBVoutFullScaleUnit.Name = "lblLoopBVoutFullScaleUnit"
        Me.lblLoopBVoutFullScaleUnit.Size = New System.Drawing.Size(14, 13)
        Me.lblLoopBVoutFullScaleUnit.TabIndex = 56
        Me.lblLoopBVoutFullScaleUnit.Text = "V"
        '
        'lblLoopBMaxVidOffset
        '
        Me.lblLoopBMaxVidOffset.AutoSize = True
        Me.lblLoopBMaxVidOffset.Location = New System.Drawing.Point(11, 137)
        Me.lblLoopBMaxVidOffset.Name = "lblLoopBMaxVidOffset"
        Me.lblLoopBMaxVidOffset.Size = New System.Drawing.Size(149, 13)
        Me.lblLoopBMaxVidOffset.TabIndex = 83
        Me.lblLoopBMaxVidOffset.Text = "Max VID + Offset(09h, 0Ah[0])"
        Me.lblLoopBMaxVidOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopBVoutFullScale
        '
        Me.lblLoopBVoutFullScale.Location = New System.Drawing.Point(32, 163)
        Me.lblLoopBVoutFullScale.Name = "lblLoopBVoutFullScale"
        Me.lblLoopBVoutFullScale.Size = New System.Drawing.Size(127, 13)
        Me.lblLoopBVoutFullScale.TabIndex = 55
        Me.lblLoopBVoutFullScale.Text = "Vout Fullscale (0Dh, 0Eh)"
        Me.lblLoopBVoutFullScale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label101
        '
        Me.Label101.Location = New System.Drawing.Point(22, 53)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(67, 13)
        Me.Label101.TabIndex = 40
        Me.Label101.Text = "Vboot (26h)"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(160, 55)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(14, 13)
        Me.Label100.TabIndex = 41
        Me.Label100.Text = "V"
        '
        'Label99
        '
        Me.Label99.Location = New System.Drawing.Point(5, 80)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(84, 13)
        Me.Label99.TabIndex = 43
        Me.Label99.Text = "Vout Max (30h)"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(160, 81)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(14, 13)
        Me.Label98.TabIndex = 44
        Me.Label98.Text = "V"
        '
        'btnLoopBLoadlineSlope
        '
        Me.btnLoopBLoadlineSlope.Location = New System.Drawing.Point(239, 107)
        Me.btnLoopBLoadlineSlope.Name = "btnLoopBLoadlineSlope"
        Me.btnLoopBLoadlineSlope.Size = New System.Drawing.Size(38, 23)
        Me.btnLoopBLoadlineSlope.TabIndex = 7
        Me.btnLoopBLoadlineSlope.Text = "Edit"
        Me.btnLoopBLoadlineSlope.UseVisualStyleBackColor = True
        '
        'lblLoopBLoadlineSlope
        '
        Me.lblLoopBLoadlineSlope.Location = New System.Drawing.Point(5, 111)
        Me.lblLoopBLoadlineSlope.Name = "lblLoopBLoadlineSlope"
        Me.lblLoopBLoadlineSlope.Size = New System.Drawing.Size(134, 13)
        Me.lblLoopBLoadlineSlope.TabIndex = 45
        Me.lblLoopBLoadlineSlope.Text = "Loadline Slope (23h, 36h)"
        Me.lblLoopBLoadlineSlope.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopBLoadlineSlope
        '
        Me.txtLoopBLoadlineSlope.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBLoadlineSlope.Enabled = False
        Me.txtLoopBLoadlineSlope.Location = New System.Drawing.Point(145, 109)
        Me.txtLoopBLoadlineSlope.Name = "txtLoopBLoadlineSlope"
        Me.txtLoopBLoadlineSlope.ReadOnly = True
        Me.txtLoopBLoadlineSlope.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopBLoadlineSlope.TabIndex = 46
        Me.txtLoopBLoadlineSlope.Text = "1.000"
        Me.txtLoopBLoadlineSlope.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(214, 112)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(24, 13)
        Me.Label96.TabIndex = 47
        Me.Label96.Text = "mΩ"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.txtLoopBIccMaxAlert)
        Me.GroupBox9.Controls.Add(Me.txtLoopBIccMaxResolution)
        Me.GroupBox9.Controls.Add(Me.chkLoopBDisableFilter)
        Me.GroupBox9.Controls.Add(Me.Label131)
        Me.GroupBox9.Controls.Add(Me.lblLoopBIccMaxResolutionUnit)
        Me.GroupBox9.Controls.Add(Me.lblLoopBIccMaxResolution)
        Me.GroupBox9.Controls.Add(Me.Label107)
        Me.GroupBox9.Controls.Add(Me.Label106)
        Me.GroupBox9.Controls.Add(Me.nudLoopBICCMax)
        Me.GroupBox9.Location = New System.Drawing.Point(418, 463)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(427, 91)
        Me.GroupBox9.TabIndex = 89
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Icc Max"
        '
        'txtLoopBIccMaxAlert
        '
        Me.txtLoopBIccMaxAlert.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBIccMaxAlert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBIccMaxAlert.Location = New System.Drawing.Point(341, 20)
        Me.txtLoopBIccMaxAlert.Name = "txtLoopBIccMaxAlert"
        Me.txtLoopBIccMaxAlert.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopBIccMaxAlert.TabIndex = 79
        Me.txtLoopBIccMaxAlert.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBIccMaxResolution
        '
        Me.txtLoopBIccMaxResolution.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBIccMaxResolution.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBIccMaxResolution.Location = New System.Drawing.Point(131, 46)
        Me.txtLoopBIccMaxResolution.Name = "txtLoopBIccMaxResolution"
        Me.txtLoopBIccMaxResolution.ReadOnly = True
        Me.txtLoopBIccMaxResolution.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopBIccMaxResolution.TabIndex = 78
        Me.txtLoopBIccMaxResolution.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkLoopBDisableFilter
        '
        Me.chkLoopBDisableFilter.Location = New System.Drawing.Point(223, 44)
        Me.chkLoopBDisableFilter.Name = "chkLoopBDisableFilter"
        Me.chkLoopBDisableFilter.Size = New System.Drawing.Size(173, 25)
        Me.chkLoopBDisableFilter.TabIndex = 65
        Me.chkLoopBDisableFilter.Text = "Disable Filter for Icc Max Alert"
        Me.chkLoopBDisableFilter.UseVisualStyleBackColor = True
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(220, 22)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(114, 13)
        Me.Label131.TabIndex = 64
        Me.Label131.Text = "Icc Max Alert Behavior"
        Me.Label131.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopBIccMaxResolutionUnit
        '
        Me.lblLoopBIccMaxResolutionUnit.AutoSize = True
        Me.lblLoopBIccMaxResolutionUnit.Location = New System.Drawing.Point(200, 49)
        Me.lblLoopBIccMaxResolutionUnit.Name = "lblLoopBIccMaxResolutionUnit"
        Me.lblLoopBIccMaxResolutionUnit.Size = New System.Drawing.Size(14, 13)
        Me.lblLoopBIccMaxResolutionUnit.TabIndex = 62
        Me.lblLoopBIccMaxResolutionUnit.Text = "A"
        '
        'lblLoopBIccMaxResolution
        '
        Me.lblLoopBIccMaxResolution.AutoSize = True
        Me.lblLoopBIccMaxResolution.Location = New System.Drawing.Point(28, 49)
        Me.lblLoopBIccMaxResolution.Name = "lblLoopBIccMaxResolution"
        Me.lblLoopBIccMaxResolution.Size = New System.Drawing.Size(98, 13)
        Me.lblLoopBIccMaxResolution.TabIndex = 61
        Me.lblLoopBIccMaxResolution.Text = "Icc Max Resolution"
        Me.lblLoopBIccMaxResolution.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label107
        '
        Me.Label107.Location = New System.Drawing.Point(45, 22)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(82, 13)
        Me.Label107.TabIndex = 30
        Me.Label107.Text = "ICC Max (21h)"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(200, 23)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(14, 13)
        Me.Label106.TabIndex = 31
        Me.Label106.Text = "A"
        '
        'nudLoopBICCMax
        '
        Me.nudLoopBICCMax.Location = New System.Drawing.Point(131, 19)
        Me.nudLoopBICCMax.Name = "nudLoopBICCMax"
        Me.nudLoopBICCMax.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBICCMax.TabIndex = 2
        Me.nudLoopBICCMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBICCMax.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Panel9)
        Me.GroupBox7.Controls.Add(Me.Panel21)
        Me.GroupBox7.Controls.Add(Me.Panel20)
        Me.GroupBox7.Controls.Add(Me.Label221)
        Me.GroupBox7.Controls.Add(Me.Label222)
        Me.GroupBox7.Controls.Add(Me.Label223)
        Me.GroupBox7.Location = New System.Drawing.Point(545, 349)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(300, 108)
        Me.GroupBox7.TabIndex = 82
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "SVID Telemetry Source"
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.cboLoopBPoutSource)
        Me.Panel9.Location = New System.Drawing.Point(107, 74)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(110, 23)
        Me.Panel9.TabIndex = 100
        '
        'cboLoopBPoutSource
        '
        Me.cboLoopBPoutSource.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBPoutSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBPoutSource.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBPoutSource.FormattingEnabled = True
        Me.cboLoopBPoutSource.Items.AddRange(New Object() {"Block Size", "Slow Filter"})
        Me.cboLoopBPoutSource.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBPoutSource.Name = "cboLoopBPoutSource"
        Me.cboLoopBPoutSource.Size = New System.Drawing.Size(108, 21)
        Me.cboLoopBPoutSource.TabIndex = 64
        '
        'Panel21
        '
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel21.Controls.Add(Me.cboLoopBIoutSource)
        Me.Panel21.Location = New System.Drawing.Point(107, 47)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(110, 23)
        Me.Panel21.TabIndex = 99
        '
        'cboLoopBIoutSource
        '
        Me.cboLoopBIoutSource.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBIoutSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBIoutSource.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBIoutSource.FormattingEnabled = True
        Me.cboLoopBIoutSource.Items.AddRange(New Object() {"Block Size", "Slow Filter"})
        Me.cboLoopBIoutSource.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBIoutSource.Name = "cboLoopBIoutSource"
        Me.cboLoopBIoutSource.Size = New System.Drawing.Size(108, 21)
        Me.cboLoopBIoutSource.TabIndex = 64
        '
        'Panel20
        '
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.cboLoopBVoutSource)
        Me.Panel20.Location = New System.Drawing.Point(107, 18)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(110, 23)
        Me.Panel20.TabIndex = 98
        '
        'cboLoopBVoutSource
        '
        Me.cboLoopBVoutSource.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBVoutSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVoutSource.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBVoutSource.FormattingEnabled = True
        Me.cboLoopBVoutSource.Items.AddRange(New Object() {"Block Size", "Slow Filter"})
        Me.cboLoopBVoutSource.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBVoutSource.Name = "cboLoopBVoutSource"
        Me.cboLoopBVoutSource.Size = New System.Drawing.Size(108, 21)
        Me.cboLoopBVoutSource.TabIndex = 63
        '
        'Label221
        '
        Me.Label221.AutoSize = True
        Me.Label221.Location = New System.Drawing.Point(76, 23)
        Me.Label221.Name = "Label221"
        Me.Label221.Size = New System.Drawing.Size(29, 13)
        Me.Label221.TabIndex = 59
        Me.Label221.Text = "Vout"
        Me.Label221.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label222
        '
        Me.Label222.AutoSize = True
        Me.Label222.Location = New System.Drawing.Point(80, 51)
        Me.Label222.Name = "Label222"
        Me.Label222.Size = New System.Drawing.Size(25, 13)
        Me.Label222.TabIndex = 56
        Me.Label222.Text = "Iout"
        Me.Label222.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label223
        '
        Me.Label223.AutoSize = True
        Me.Label223.Location = New System.Drawing.Point(76, 78)
        Me.Label223.Name = "Label223"
        Me.Label223.Size = New System.Drawing.Size(29, 13)
        Me.Label223.TabIndex = 53
        Me.Label223.Text = "Pout"
        Me.Label223.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Panel19)
        Me.GroupBox12.Controls.Add(Me.Panel18)
        Me.GroupBox12.Controls.Add(Me.Panel17)
        Me.GroupBox12.Controls.Add(Me.Panel16)
        Me.GroupBox12.Controls.Add(Me.lblLoopBb1)
        Me.GroupBox12.Controls.Add(Me.lblLoopBb0)
        Me.GroupBox12.Controls.Add(Me.lblLoopBb2)
        Me.GroupBox12.Controls.Add(Me.lblLoopBb3)
        Me.GroupBox12.Location = New System.Drawing.Point(545, 205)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(309, 138)
        Me.GroupBox12.TabIndex = 2
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Default Multi-VR Config (34h)"
        '
        'Panel19
        '
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Controls.Add(Me.cboLoopBb2)
        Me.Panel19.Location = New System.Drawing.Point(129, 74)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(120, 23)
        Me.Panel19.TabIndex = 102
        '
        'cboLoopBb2
        '
        Me.cboLoopBb2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBb2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBb2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBb2.FormattingEnabled = True
        Me.cboLoopBb2.Items.AddRange(New Object() {"Psys", "Vsys"})
        Me.cboLoopBb2.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBb2.Name = "cboLoopBb2"
        Me.cboLoopBb2.Size = New System.Drawing.Size(118, 21)
        Me.cboLoopBb2.TabIndex = 1
        '
        'Panel18
        '
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel18.Controls.Add(Me.cboLoopBb3)
        Me.Panel18.Location = New System.Drawing.Point(130, 103)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(120, 23)
        Me.Panel18.TabIndex = 101
        '
        'cboLoopBb3
        '
        Me.cboLoopBb3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBb3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBb3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBb3.FormattingEnabled = True
        Me.cboLoopBb3.Items.AddRange(New Object() {"Psys", "Vsys"})
        Me.cboLoopBb3.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBb3.Name = "cboLoopBb3"
        Me.cboLoopBb3.Size = New System.Drawing.Size(118, 21)
        Me.cboLoopBb3.TabIndex = 1
        '
        'Panel17
        '
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Controls.Add(Me.cboLoopBb1)
        Me.Panel17.Location = New System.Drawing.Point(129, 46)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(120, 23)
        Me.Panel17.TabIndex = 99
        '
        'cboLoopBb1
        '
        Me.cboLoopBb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBb1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBb1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBb1.FormattingEnabled = True
        Me.cboLoopBb1.Items.AddRange(New Object() {"Unlocked", "Locked"})
        Me.cboLoopBb1.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBb1.Name = "cboLoopBb1"
        Me.cboLoopBb1.Size = New System.Drawing.Size(118, 21)
        Me.cboLoopBb1.TabIndex = 1
        '
        'Panel16
        '
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.cboLoopBb0)
        Me.Panel16.Location = New System.Drawing.Point(120, 19)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(173, 23)
        Me.Panel16.TabIndex = 98
        '
        'cboLoopBb0
        '
        Me.cboLoopBb0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBb0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBb0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBb0.FormattingEnabled = True
        Me.cboLoopBb0.Items.AddRange(New Object() {"VR_Ready De-assert", "VR_Ready Assert"})
        Me.cboLoopBb0.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBb0.Name = "cboLoopBb0"
        Me.cboLoopBb0.Size = New System.Drawing.Size(171, 21)
        Me.cboLoopBb0.TabIndex = 0
        '
        'lblLoopBb1
        '
        Me.lblLoopBb1.AutoSize = True
        Me.lblLoopBb1.Location = New System.Drawing.Point(37, 50)
        Me.lblLoopBb1.Name = "lblLoopBb1"
        Me.lblLoopBb1.Size = New System.Drawing.Size(89, 13)
        Me.lblLoopBb1.TabIndex = 55
        Me.lblLoopBb1.Text = "b1: Lock VID/PS"
        Me.lblLoopBb1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopBb0
        '
        Me.lblLoopBb0.AutoSize = True
        Me.lblLoopBb0.Location = New System.Drawing.Point(1, 22)
        Me.lblLoopBb0.Name = "lblLoopBb0"
        Me.lblLoopBb0.Size = New System.Drawing.Size(116, 13)
        Me.lblLoopBb0.TabIndex = 53
        Me.lblLoopBb0.Text = "b0: When SetVID 0.0V"
        Me.lblLoopBb0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopBb2
        '
        Me.lblLoopBb2.AutoSize = True
        Me.lblLoopBb2.Location = New System.Drawing.Point(2, 78)
        Me.lblLoopBb2.Name = "lblLoopBb2"
        Me.lblLoopBb2.Size = New System.Drawing.Size(124, 13)
        Me.lblLoopBb2.TabIndex = 103
        Me.lblLoopBb2.Text = "b2: Fast Psys Loop Uses"
        Me.lblLoopBb2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopBb3
        '
        Me.lblLoopBb3.AutoSize = True
        Me.lblLoopBb3.Location = New System.Drawing.Point(1, 107)
        Me.lblLoopBb3.Name = "lblLoopBb3"
        Me.lblLoopBb3.Size = New System.Drawing.Size(124, 13)
        Me.lblLoopBb3.TabIndex = 104
        Me.lblLoopBb3.Text = "b3: Fast Psys Loop Uses"
        Me.lblLoopBb3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.txtLoopBLotCode)
        Me.GroupBox13.Controls.Add(Me.txtLoopBDateCode)
        Me.GroupBox13.Controls.Add(Me.Panel3)
        Me.GroupBox13.Controls.Add(Me.txtLoopBProductRevision)
        Me.GroupBox13.Controls.Add(Me.Label302)
        Me.GroupBox13.Controls.Add(Me.txtLoopBProductID)
        Me.GroupBox13.Controls.Add(Me.Label305)
        Me.GroupBox13.Controls.Add(Me.txtLoopBVendorID)
        Me.GroupBox13.Controls.Add(Me.Label306)
        Me.GroupBox13.Controls.Add(Me.Label307)
        Me.GroupBox13.Controls.Add(Me.Label308)
        Me.GroupBox13.Controls.Add(Me.txtLoopBVrenNegEdgeResponse)
        Me.GroupBox13.Controls.Add(Me.lblLoopBVrenNegEdgeResponse)
        Me.GroupBox13.Controls.Add(Me.txtLoopBVrenNegEdgeBehavior)
        Me.GroupBox13.Controls.Add(Me.lblLoopBVrenNegEdgeBehavior)
        Me.GroupBox13.Controls.Add(Me.txtLoopBPhaseSheddingMethod)
        Me.GroupBox13.Controls.Add(Me.lblLoopBPhaseSheddingMethod)
        Me.GroupBox13.Controls.Add(Me.txtLoopBSupportedPhaseShedding)
        Me.GroupBox13.Controls.Add(Me.lblLoopBSupportedPhaseShedding)
        Me.GroupBox13.Controls.Add(Me.txtLoopBSupportedPowerState)
        Me.GroupBox13.Controls.Add(Me.lblLoopBSupportedPowerState)
        Me.GroupBox13.Controls.Add(Me.txtLoopBExpectedPrecision)
        Me.GroupBox13.Controls.Add(Me.lblLoopBExpectedPrecision)
        Me.GroupBox13.Controls.Add(Me.txtLoopBHighPwr)
        Me.GroupBox13.Controls.Add(Me.lblLoopBHighPwr)
        Me.GroupBox13.Controls.Add(Me.txtLoopBExtendedCapability)
        Me.GroupBox13.Controls.Add(Me.lblLoopBExtendedCapability)
        Me.GroupBox13.Controls.Add(Me.txtLoopBCapability)
        Me.GroupBox13.Controls.Add(Me.Label216)
        Me.GroupBox13.Controls.Add(Me.Label93)
        Me.GroupBox13.Location = New System.Drawing.Point(298, 6)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(241, 426)
        Me.GroupBox13.TabIndex = 1
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Information Register (HEX)"
        '
        'txtLoopBLotCode
        '
        Me.txtLoopBLotCode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBLotCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBLotCode.Location = New System.Drawing.Point(183, 169)
        Me.txtLoopBLotCode.MaxLength = 2
        Me.txtLoopBLotCode.Name = "txtLoopBLotCode"
        Me.txtLoopBLotCode.ReadOnly = True
        Me.txtLoopBLotCode.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopBLotCode.TabIndex = 105
        Me.txtLoopBLotCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBDateCode
        '
        Me.txtLoopBDateCode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBDateCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBDateCode.Location = New System.Drawing.Point(183, 142)
        Me.txtLoopBDateCode.MaxLength = 2
        Me.txtLoopBDateCode.Name = "txtLoopBDateCode"
        Me.txtLoopBDateCode.ReadOnly = True
        Me.txtLoopBDateCode.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopBDateCode.TabIndex = 104
        Me.txtLoopBDateCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.cboLoopBProtocolID)
        Me.Panel3.Location = New System.Drawing.Point(14, 38)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(204, 23)
        Me.Panel3.TabIndex = 101
        '
        'cboLoopBProtocolID
        '
        Me.cboLoopBProtocolID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBProtocolID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBProtocolID.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBProtocolID.FormattingEnabled = True
        Me.cboLoopBProtocolID.Items.AddRange(New Object() {"04h (VR13, 10mV VID table)", "07h (VR13, 5mV VID table)", "08h (IMVP9)", "09h (VR14, 5mV VID table)", "0Ah (VR14, 10mV VID table)"})
        Me.cboLoopBProtocolID.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBProtocolID.Name = "cboLoopBProtocolID"
        Me.cboLoopBProtocolID.Size = New System.Drawing.Size(202, 21)
        Me.cboLoopBProtocolID.TabIndex = 0
        '
        'txtLoopBProductRevision
        '
        Me.txtLoopBProductRevision.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBProductRevision.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBProductRevision.Location = New System.Drawing.Point(182, 117)
        Me.txtLoopBProductRevision.Name = "txtLoopBProductRevision"
        Me.txtLoopBProductRevision.ReadOnly = True
        Me.txtLoopBProductRevision.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopBProductRevision.TabIndex = 100
        Me.txtLoopBProductRevision.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label302
        '
        Me.Label302.AutoSize = True
        Me.Label302.Location = New System.Drawing.Point(63, 121)
        Me.Label302.Name = "Label302"
        Me.Label302.Size = New System.Drawing.Size(115, 13)
        Me.Label302.TabIndex = 99
        Me.Label302.Text = "Product Revision (02h)"
        Me.Label302.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopBProductID
        '
        Me.txtLoopBProductID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBProductID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBProductID.Location = New System.Drawing.Point(182, 91)
        Me.txtLoopBProductID.Name = "txtLoopBProductID"
        Me.txtLoopBProductID.ReadOnly = True
        Me.txtLoopBProductID.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopBProductID.TabIndex = 98
        Me.txtLoopBProductID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label305
        '
        Me.Label305.AutoSize = True
        Me.Label305.Location = New System.Drawing.Point(91, 94)
        Me.Label305.Name = "Label305"
        Me.Label305.Size = New System.Drawing.Size(85, 13)
        Me.Label305.TabIndex = 97
        Me.Label305.Text = "Product ID (01h)"
        Me.Label305.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopBVendorID
        '
        Me.txtLoopBVendorID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBVendorID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBVendorID.Location = New System.Drawing.Point(183, 65)
        Me.txtLoopBVendorID.Name = "txtLoopBVendorID"
        Me.txtLoopBVendorID.ReadOnly = True
        Me.txtLoopBVendorID.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopBVendorID.TabIndex = 96
        Me.txtLoopBVendorID.Text = "13"
        Me.txtLoopBVendorID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label306
        '
        Me.Label306.AutoSize = True
        Me.Label306.Location = New System.Drawing.Point(94, 67)
        Me.Label306.Name = "Label306"
        Me.Label306.Size = New System.Drawing.Size(82, 13)
        Me.Label306.TabIndex = 95
        Me.Label306.Text = "Vendor ID (00h)"
        Me.Label306.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label307
        '
        Me.Label307.AutoSize = True
        Me.Label307.Location = New System.Drawing.Point(93, 145)
        Me.Label307.Name = "Label307"
        Me.Label307.Size = New System.Drawing.Size(85, 13)
        Me.Label307.TabIndex = 93
        Me.Label307.Text = "Date Code (03h)"
        Me.Label307.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label308
        '
        Me.Label308.AutoSize = True
        Me.Label308.Location = New System.Drawing.Point(99, 171)
        Me.Label308.Name = "Label308"
        Me.Label308.Size = New System.Drawing.Size(77, 13)
        Me.Label308.TabIndex = 91
        Me.Label308.Text = "Lot Code (04h)"
        Me.Label308.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopBVrenNegEdgeResponse
        '
        Me.txtLoopBVrenNegEdgeResponse.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBVrenNegEdgeResponse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBVrenNegEdgeResponse.Location = New System.Drawing.Point(183, 394)
        Me.txtLoopBVrenNegEdgeResponse.Name = "txtLoopBVrenNegEdgeResponse"
        Me.txtLoopBVrenNegEdgeResponse.ReadOnly = True
        Me.txtLoopBVrenNegEdgeResponse.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopBVrenNegEdgeResponse.TabIndex = 90
        Me.txtLoopBVrenNegEdgeResponse.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBVrenNegEdgeResponse
        '
        Me.lblLoopBVrenNegEdgeResponse.AutoSize = True
        Me.lblLoopBVrenNegEdgeResponse.Location = New System.Drawing.Point(4, 396)
        Me.lblLoopBVrenNegEdgeResponse.Name = "lblLoopBVrenNegEdgeResponse"
        Me.lblLoopBVrenNegEdgeResponse.Size = New System.Drawing.Size(172, 13)
        Me.lblLoopBVrenNegEdgeResponse.TabIndex = 89
        Me.lblLoopBVrenNegEdgeResponse.Text = "VR_EN Neg Edge Response (55h)"
        Me.lblLoopBVrenNegEdgeResponse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopBVrenNegEdgeBehavior
        '
        Me.txtLoopBVrenNegEdgeBehavior.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBVrenNegEdgeBehavior.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBVrenNegEdgeBehavior.Location = New System.Drawing.Point(183, 370)
        Me.txtLoopBVrenNegEdgeBehavior.Name = "txtLoopBVrenNegEdgeBehavior"
        Me.txtLoopBVrenNegEdgeBehavior.ReadOnly = True
        Me.txtLoopBVrenNegEdgeBehavior.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopBVrenNegEdgeBehavior.TabIndex = 88
        Me.txtLoopBVrenNegEdgeBehavior.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBVrenNegEdgeBehavior
        '
        Me.lblLoopBVrenNegEdgeBehavior.AutoSize = True
        Me.lblLoopBVrenNegEdgeBehavior.Location = New System.Drawing.Point(10, 372)
        Me.lblLoopBVrenNegEdgeBehavior.Name = "lblLoopBVrenNegEdgeBehavior"
        Me.lblLoopBVrenNegEdgeBehavior.Size = New System.Drawing.Size(166, 13)
        Me.lblLoopBVrenNegEdgeBehavior.TabIndex = 87
        Me.lblLoopBVrenNegEdgeBehavior.Text = "VR_EN Neg Edge Behavior (54h)"
        Me.lblLoopBVrenNegEdgeBehavior.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopBPhaseSheddingMethod
        '
        Me.txtLoopBPhaseSheddingMethod.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBPhaseSheddingMethod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBPhaseSheddingMethod.Location = New System.Drawing.Point(183, 346)
        Me.txtLoopBPhaseSheddingMethod.Name = "txtLoopBPhaseSheddingMethod"
        Me.txtLoopBPhaseSheddingMethod.ReadOnly = True
        Me.txtLoopBPhaseSheddingMethod.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopBPhaseSheddingMethod.TabIndex = 86
        Me.txtLoopBPhaseSheddingMethod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBPhaseSheddingMethod
        '
        Me.lblLoopBPhaseSheddingMethod.AutoSize = True
        Me.lblLoopBPhaseSheddingMethod.Location = New System.Drawing.Point(25, 348)
        Me.lblLoopBPhaseSheddingMethod.Name = "lblLoopBPhaseSheddingMethod"
        Me.lblLoopBPhaseSheddingMethod.Size = New System.Drawing.Size(151, 13)
        Me.lblLoopBPhaseSheddingMethod.TabIndex = 85
        Me.lblLoopBPhaseSheddingMethod.Text = "Phase Shedding Method (53h)"
        Me.lblLoopBPhaseSheddingMethod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopBSupportedPhaseShedding
        '
        Me.txtLoopBSupportedPhaseShedding.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBSupportedPhaseShedding.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBSupportedPhaseShedding.Location = New System.Drawing.Point(183, 322)
        Me.txtLoopBSupportedPhaseShedding.Name = "txtLoopBSupportedPhaseShedding"
        Me.txtLoopBSupportedPhaseShedding.ReadOnly = True
        Me.txtLoopBSupportedPhaseShedding.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopBSupportedPhaseShedding.TabIndex = 84
        Me.txtLoopBSupportedPhaseShedding.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBSupportedPhaseShedding
        '
        Me.lblLoopBSupportedPhaseShedding.AutoSize = True
        Me.lblLoopBSupportedPhaseShedding.Location = New System.Drawing.Point(12, 324)
        Me.lblLoopBSupportedPhaseShedding.Name = "lblLoopBSupportedPhaseShedding"
        Me.lblLoopBSupportedPhaseShedding.Size = New System.Drawing.Size(164, 13)
        Me.lblLoopBSupportedPhaseShedding.TabIndex = 83
        Me.lblLoopBSupportedPhaseShedding.Text = "Supported Phase Shedding (52h)"
        Me.lblLoopBSupportedPhaseShedding.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopBSupportedPowerState
        '
        Me.txtLoopBSupportedPowerState.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBSupportedPowerState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBSupportedPowerState.Location = New System.Drawing.Point(183, 297)
        Me.txtLoopBSupportedPowerState.Name = "txtLoopBSupportedPowerState"
        Me.txtLoopBSupportedPowerState.ReadOnly = True
        Me.txtLoopBSupportedPowerState.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopBSupportedPowerState.TabIndex = 82
        Me.txtLoopBSupportedPowerState.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBSupportedPowerState
        '
        Me.lblLoopBSupportedPowerState.AutoSize = True
        Me.lblLoopBSupportedPowerState.Location = New System.Drawing.Point(32, 299)
        Me.lblLoopBSupportedPowerState.Name = "lblLoopBSupportedPowerState"
        Me.lblLoopBSupportedPowerState.Size = New System.Drawing.Size(144, 13)
        Me.lblLoopBSupportedPowerState.TabIndex = 81
        Me.lblLoopBSupportedPowerState.Text = "Supported Power State (51h)"
        Me.lblLoopBSupportedPowerState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopBExpectedPrecision
        '
        Me.txtLoopBExpectedPrecision.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBExpectedPrecision.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBExpectedPrecision.Location = New System.Drawing.Point(183, 272)
        Me.txtLoopBExpectedPrecision.Name = "txtLoopBExpectedPrecision"
        Me.txtLoopBExpectedPrecision.ReadOnly = True
        Me.txtLoopBExpectedPrecision.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopBExpectedPrecision.TabIndex = 80
        Me.txtLoopBExpectedPrecision.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBExpectedPrecision
        '
        Me.lblLoopBExpectedPrecision.AutoSize = True
        Me.lblLoopBExpectedPrecision.Location = New System.Drawing.Point(51, 274)
        Me.lblLoopBExpectedPrecision.Name = "lblLoopBExpectedPrecision"
        Me.lblLoopBExpectedPrecision.Size = New System.Drawing.Size(125, 13)
        Me.lblLoopBExpectedPrecision.TabIndex = 79
        Me.lblLoopBExpectedPrecision.Text = "Expected Precision (70h)"
        Me.lblLoopBExpectedPrecision.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopBHighPwr
        '
        Me.txtLoopBHighPwr.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBHighPwr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBHighPwr.Location = New System.Drawing.Point(183, 246)
        Me.txtLoopBHighPwr.Name = "txtLoopBHighPwr"
        Me.txtLoopBHighPwr.ReadOnly = True
        Me.txtLoopBHighPwr.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopBHighPwr.TabIndex = 78
        Me.txtLoopBHighPwr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBHighPwr
        '
        Me.lblLoopBHighPwr.AutoSize = True
        Me.lblLoopBHighPwr.Location = New System.Drawing.Point(87, 250)
        Me.lblLoopBHighPwr.Name = "lblLoopBHighPwr"
        Me.lblLoopBHighPwr.Size = New System.Drawing.Size(89, 13)
        Me.lblLoopBHighPwr.TabIndex = 77
        Me.lblLoopBHighPwr.Text = "High Power (50h)"
        Me.lblLoopBHighPwr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopBExtendedCapability
        '
        Me.txtLoopBExtendedCapability.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBExtendedCapability.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBExtendedCapability.Location = New System.Drawing.Point(183, 220)
        Me.txtLoopBExtendedCapability.Name = "txtLoopBExtendedCapability"
        Me.txtLoopBExtendedCapability.ReadOnly = True
        Me.txtLoopBExtendedCapability.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopBExtendedCapability.TabIndex = 76
        Me.txtLoopBExtendedCapability.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBExtendedCapability
        '
        Me.lblLoopBExtendedCapability.AutoSize = True
        Me.lblLoopBExtendedCapability.Location = New System.Drawing.Point(49, 222)
        Me.lblLoopBExtendedCapability.Name = "lblLoopBExtendedCapability"
        Me.lblLoopBExtendedCapability.Size = New System.Drawing.Size(127, 13)
        Me.lblLoopBExtendedCapability.TabIndex = 75
        Me.lblLoopBExtendedCapability.Text = "Extended Capability (09h)"
        Me.lblLoopBExtendedCapability.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopBCapability
        '
        Me.txtLoopBCapability.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBCapability.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBCapability.Location = New System.Drawing.Point(183, 194)
        Me.txtLoopBCapability.MaxLength = 2
        Me.txtLoopBCapability.Name = "txtLoopBCapability"
        Me.txtLoopBCapability.ReadOnly = True
        Me.txtLoopBCapability.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopBCapability.TabIndex = 74
        Me.txtLoopBCapability.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label216
        '
        Me.Label216.AutoSize = True
        Me.Label216.Location = New System.Drawing.Point(97, 197)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New System.Drawing.Size(79, 13)
        Me.Label216.TabIndex = 73
        Me.Label216.Text = "Capability (06h)"
        Me.Label216.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(11, 22)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(87, 13)
        Me.Label93.TabIndex = 53
        Me.Label93.Text = "Protocol ID (05h)"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.txtLoopBPinMax)
        Me.GroupBox14.Controls.Add(Me.lblLoopBPinMaxResolutionUnit)
        Me.GroupBox14.Controls.Add(Me.lblLoopBPoutResolutionUnit)
        Me.GroupBox14.Controls.Add(Me.Label217)
        Me.GroupBox14.Controls.Add(Me.Panel8)
        Me.GroupBox14.Controls.Add(Me.Panel7)
        Me.GroupBox14.Controls.Add(Me.Panel6)
        Me.GroupBox14.Controls.Add(Me.Panel5)
        Me.GroupBox14.Controls.Add(Me.Panel4)
        Me.GroupBox14.Controls.Add(Me.nudLoopBPinMax)
        Me.GroupBox14.Controls.Add(Me.Label89)
        Me.GroupBox14.Controls.Add(Me.Label296)
        Me.GroupBox14.Controls.Add(Me.txtLoopBPinMaxResolution)
        Me.GroupBox14.Controls.Add(Me.lblLoopBPinMaxResolution)
        Me.GroupBox14.Controls.Add(Me.txtLoopBPoutResolution)
        Me.GroupBox14.Controls.Add(Me.lblLoopBPoutResolution)
        Me.GroupBox14.Controls.Add(Me.Label88)
        Me.GroupBox14.Controls.Add(Me.Label220)
        Me.GroupBox14.Controls.Add(Me.Label219)
        Me.GroupBox14.Controls.Add(Me.nudLoopBTolerance)
        Me.GroupBox14.Controls.Add(Me.Label102)
        Me.GroupBox14.Controls.Add(Me.Label103)
        Me.GroupBox14.Controls.Add(Me.nudLoopBTempMax)
        Me.GroupBox14.Controls.Add(Me.Label104)
        Me.GroupBox14.Controls.Add(Me.Label105)
        Me.GroupBox14.Controls.Add(Me.Label108)
        Me.GroupBox14.Controls.Add(Me.Label109)
        Me.GroupBox14.Controls.Add(Me.nudLoopBSRFast)
        Me.GroupBox14.Controls.Add(Me.Label110)
        Me.GroupBox14.Controls.Add(Me.Label111)
        Me.GroupBox14.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(286, 325)
        Me.GroupBox14.TabIndex = 0
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Platform Performance Registers"
        '
        'txtLoopBPinMax
        '
        Me.txtLoopBPinMax.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBPinMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBPinMax.Location = New System.Drawing.Point(136, 243)
        Me.txtLoopBPinMax.Name = "txtLoopBPinMax"
        Me.txtLoopBPinMax.ReadOnly = True
        Me.txtLoopBPinMax.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopBPinMax.TabIndex = 109
        Me.txtLoopBPinMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBPinMaxResolutionUnit
        '
        Me.lblLoopBPinMaxResolutionUnit.AutoSize = True
        Me.lblLoopBPinMaxResolutionUnit.Location = New System.Drawing.Point(205, 269)
        Me.lblLoopBPinMaxResolutionUnit.Name = "lblLoopBPinMaxResolutionUnit"
        Me.lblLoopBPinMaxResolutionUnit.Size = New System.Drawing.Size(18, 13)
        Me.lblLoopBPinMaxResolutionUnit.TabIndex = 108
        Me.lblLoopBPinMaxResolutionUnit.Text = "W"
        '
        'lblLoopBPoutResolutionUnit
        '
        Me.lblLoopBPoutResolutionUnit.AutoSize = True
        Me.lblLoopBPoutResolutionUnit.Location = New System.Drawing.Point(205, 295)
        Me.lblLoopBPoutResolutionUnit.Name = "lblLoopBPoutResolutionUnit"
        Me.lblLoopBPoutResolutionUnit.Size = New System.Drawing.Size(18, 13)
        Me.lblLoopBPoutResolutionUnit.TabIndex = 107
        Me.lblLoopBPoutResolutionUnit.Text = "W"
        '
        'Label217
        '
        Me.Label217.AutoSize = True
        Me.Label217.Location = New System.Drawing.Point(51, 139)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New System.Drawing.Size(79, 13)
        Me.Label217.TabIndex = 90
        Me.Label217.Text = "All Call Address"
        Me.Label217.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.cboLoopBIoutScaling)
        Me.Panel8.Location = New System.Drawing.Point(136, 216)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(125, 23)
        Me.Panel8.TabIndex = 106
        '
        'cboLoopBIoutScaling
        '
        Me.cboLoopBIoutScaling.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBIoutScaling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBIoutScaling.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBIoutScaling.FormattingEnabled = True
        Me.cboLoopBIoutScaling.Items.AddRange(New Object() {"100%", "97.50%", "95.00%", "92.50%", "90.00%", "87.50%", "85.00%", "82.50%", "80.00%", "77.50%", "75.00%", "72.50%", "70.00%", "67.50%", "65.00%", "62.50%"})
        Me.cboLoopBIoutScaling.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBIoutScaling.Name = "cboLoopBIoutScaling"
        Me.cboLoopBIoutScaling.Size = New System.Drawing.Size(123, 21)
        Me.cboLoopBIoutScaling.TabIndex = 5
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.cboLoopBSetVidFastBehavior)
        Me.Panel7.Location = New System.Drawing.Point(136, 188)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(125, 23)
        Me.Panel7.TabIndex = 105
        '
        'cboLoopBSetVidFastBehavior
        '
        Me.cboLoopBSetVidFastBehavior.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBSetVidFastBehavior.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSetVidFastBehavior.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBSetVidFastBehavior.FormattingEnabled = True
        Me.cboLoopBSetVidFastBehavior.Items.AddRange(New Object() {"Fast slew rate", "Slow slew rate"})
        Me.cboLoopBSetVidFastBehavior.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBSetVidFastBehavior.Name = "cboLoopBSetVidFastBehavior"
        Me.cboLoopBSetVidFastBehavior.Size = New System.Drawing.Size(123, 21)
        Me.cboLoopBSetVidFastBehavior.TabIndex = 85
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.cboLoopBSetVid0vBehavior)
        Me.Panel6.Location = New System.Drawing.Point(136, 161)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(125, 23)
        Me.Panel6.TabIndex = 104
        '
        'cboLoopBSetVid0vBehavior
        '
        Me.cboLoopBSetVid0vBehavior.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBSetVid0vBehavior.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSetVid0vBehavior.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBSetVid0vBehavior.FormattingEnabled = True
        Me.cboLoopBSetVid0vBehavior.Items.AddRange(New Object() {"Always used Decay", "Follow Command"})
        Me.cboLoopBSetVid0vBehavior.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBSetVid0vBehavior.Name = "cboLoopBSetVid0vBehavior"
        Me.cboLoopBSetVid0vBehavior.Size = New System.Drawing.Size(123, 21)
        Me.cboLoopBSetVid0vBehavior.TabIndex = 84
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.cboLoopBAllCallAddress)
        Me.Panel5.Location = New System.Drawing.Point(136, 135)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(125, 23)
        Me.Panel5.TabIndex = 103
        '
        'cboLoopBAllCallAddress
        '
        Me.cboLoopBAllCallAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBAllCallAddress.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAllCallAddress.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBAllCallAddress.FormattingEnabled = True
        Me.cboLoopBAllCallAddress.Items.AddRange(New Object() {"No AllCall", "Addr 0xF", "Addr 0xE", "Both Addr 0xE & 0xF"})
        Me.cboLoopBAllCallAddress.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBAllCallAddress.Name = "cboLoopBAllCallAddress"
        Me.cboLoopBAllCallAddress.Size = New System.Drawing.Size(123, 21)
        Me.cboLoopBAllCallAddress.TabIndex = 4
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.cboLoopBSRSlow)
        Me.Panel4.Location = New System.Drawing.Point(136, 50)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(70, 23)
        Me.Panel4.TabIndex = 102
        '
        'cboLoopBSRSlow
        '
        Me.cboLoopBSRSlow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBSRSlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSRSlow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBSRSlow.FormattingEnabled = True
        Me.cboLoopBSRSlow.Items.AddRange(New Object() {"1/2", "1/4", "1/8", "1/16"})
    End Sub

End Class
