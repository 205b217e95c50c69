Partial Class SierraBVR14
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.Label53.Text = "EXP_ACCURACY (70h)"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtLoopAHighPwr.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopAHighPwr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAHighPwr.Location = New System.Drawing.Point(150, 118)
        Me.txtLoopAHighPwr.Name = "txtLoopAHighPwr"
        Me.txtLoopAHighPwr.ReadOnly = True
        Me.txtLoopAHighPwr.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopAHighPwr.TabIndex = 60
        Me.txtLoopAHighPwr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(56, 122)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(88, 13)
        Me.Label49.TabIndex = 59
        Me.Label49.Text = "High_PWR (50h)"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopAExtendedCapacity
        '
        Me.txtLoopAExtendedCapacity.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopAExtendedCapacity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAExtendedCapacity.Location = New System.Drawing.Point(151, 92)
        Me.txtLoopAExtendedCapacity.Name = "txtLoopAExtendedCapacity"
        Me.txtLoopAExtendedCapacity.ReadOnly = True
        Me.txtLoopAExtendedCapacity.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopAExtendedCapacity.TabIndex = 58
        Me.txtLoopAExtendedCapacity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(22, 96)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(123, 13)
        Me.Label36.TabIndex = 57
        Me.Label36.Text = "Extended Capacity (09h)"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopACapacity
        '
        Me.txtLoopACapacity.BackColor = System.Drawing.Color.White
        Me.txtLoopACapacity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopACapacity.Location = New System.Drawing.Point(151, 66)
        Me.txtLoopACapacity.MaxLength = 2
        Me.txtLoopACapacity.Name = "txtLoopACapacity"
        Me.txtLoopACapacity.Size = New System.Drawing.Size(34, 20)
        Me.txtLoopACapacity.TabIndex = 56
        Me.txtLoopACapacity.Text = "0"
        Me.txtLoopACapacity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Location = New System.Drawing.Point(65, 69)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(79, 13)
        Me.Label153.TabIndex = 55
        Me.Label153.Text = "Capability (06h)"
        Me.Label153.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAProtocolID
        '
        Me.cboLoopAProtocolID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAProtocolID.FormattingEnabled = True
        Me.cboLoopAProtocolID.Items.AddRange(New Object() {"0x9 (VR14 with 5mV VID Table)", "0xA (VR14 with 10mV VID Table)", "0xB (Others)"})
        Me.cboLoopAProtocolID.Location = New System.Drawing.Point(14, 38)
        Me.cboLoopAProtocolID.Name = "cboLoopAProtocolID"
        Me.cboLoopAProtocolID.Size = New System.Drawing.Size(181, 21)
        Me.cboLoopAProtocolID.TabIndex = 0
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(11, 22)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(87, 13)
        Me.Label39.TabIndex = 53
        Me.Label39.Text = "Protocol ID (05h)"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cboLoopAPoutResolution)
        Me.GroupBox3.Controls.Add(Me.Label50)
        Me.GroupBox3.Controls.Add(Me.Label51)
        Me.GroupBox3.Controls.Add(Me.cboLoopAIccMaxResolution)
        Me.GroupBox3.Controls.Add(Me.nudLoopAVoutFullScale)
        Me.GroupBox3.Controls.Add(Me.Label124)
        Me.GroupBox3.Controls.Add(Me.Label125)
        Me.GroupBox3.Controls.Add(Me.btnLoopALoadlineSlope)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Controls.Add(Me.txtLoopALoadlineSlope)
        Me.GroupBox3.Controls.Add(Me.Label34)
        Me.GroupBox3.Controls.Add(Me.Label32)
        Me.GroupBox3.Controls.Add(Me.Label33)
        Me.GroupBox3.Controls.Add(Me.cboLoopAVoutMax)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.cboLoopAVboot)
        Me.GroupBox3.Controls.Add(Me.nudLoopATolerance)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.nudLoopATempMax)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.nudLoopAIccMax)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.cboLoopASRSlow)
        Me.GroupBox3.Controls.Add(Me.nudLoopASRFast)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(275, 339)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Platform Performance Registers"
        '
        'cboLoopAPoutResolution
        '
        Me.cboLoopAPoutResolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAPoutResolution.FormattingEnabled = True
        Me.cboLoopAPoutResolution.Items.AddRange(New Object() {"1W", "2W", "4W"})
        Me.cboLoopAPoutResolution.Location = New System.Drawing.Point(136, 302)
        Me.cboLoopAPoutResolution.Name = "cboLoopAPoutResolution"
        Me.cboLoopAPoutResolution.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopAPoutResolution.TabIndex = 57
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(205, 114)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(14, 13)
        Me.Label50.TabIndex = 56
        Me.Label50.Text = "A"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(40, 114)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(93, 13)
        Me.Label51.TabIndex = 55
        Me.Label51.Text = "Icc Max resolution"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAIccMaxResolution
        '
        Me.cboLoopAIccMaxResolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAIccMaxResolution.FormattingEnabled = True
        Me.cboLoopAIccMaxResolution.Items.AddRange(New Object() {"1A", "2A", "4A"})
        Me.cboLoopAIccMaxResolution.Location = New System.Drawing.Point(136, 110)
        Me.cboLoopAIccMaxResolution.Name = "cboLoopAIccMaxResolution"
        Me.cboLoopAIccMaxResolution.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopAIccMaxResolution.TabIndex = 54
        '
        'nudLoopAVoutFullScale
        '
        Me.nudLoopAVoutFullScale.DecimalPlaces = 3
        Me.nudLoopAVoutFullScale.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudLoopAVoutFullScale.Location = New System.Drawing.Point(136, 276)
        Me.nudLoopAVoutFullScale.Maximum = New Decimal(New Integer() {65535, 0, 0, 131072})
        Me.nudLoopAVoutFullScale.Name = "nudLoopAVoutFullScale"
        Me.nudLoopAVoutFullScale.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAVoutFullScale.TabIndex = 51
        Me.nudLoopAVoutFullScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAVoutFullScale.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(205, 280)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(14, 13)
        Me.Label124.TabIndex = 53
        Me.Label124.Text = "V"
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Location = New System.Drawing.Point(5, 279)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(131, 13)
        Me.Label125.TabIndex = 52
        Me.Label125.Text = "Vout Full Scale (0Dh/0Eh)"
        Me.Label125.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnLoopALoadlineSlope
        '
        Me.btnLoopALoadlineSlope.Location = New System.Drawing.Point(230, 248)
        Me.btnLoopALoadlineSlope.Name = "btnLoopALoadlineSlope"
        Me.btnLoopALoadlineSlope.Size = New System.Drawing.Size(38, 23)
        Me.btnLoopALoadlineSlope.TabIndex = 7
        Me.btnLoopALoadlineSlope.Text = "Edit"
        Me.btnLoopALoadlineSlope.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(52, 306)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(82, 13)
        Me.Label37.TabIndex = 49
        Me.Label37.Text = "Pout Resolution"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(205, 253)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(24, 13)
        Me.Label35.TabIndex = 7
        Me.Label35.Text = "mΩ"
        '
        'txtLoopALoadlineSlope
        '
        Me.txtLoopALoadlineSlope.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopALoadlineSlope.Enabled = False
        Me.txtLoopALoadlineSlope.Location = New System.Drawing.Point(136, 250)
        Me.txtLoopALoadlineSlope.Name = "txtLoopALoadlineSlope"
        Me.txtLoopALoadlineSlope.ReadOnly = True
        Me.txtLoopALoadlineSlope.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopALoadlineSlope.TabIndex = 7
        Me.txtLoopALoadlineSlope.Text = "1.000"
        Me.txtLoopALoadlineSlope.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(25, 253)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(109, 13)
        Me.Label34.TabIndex = 45
        Me.Label34.Text = "Loadline Slope (23h)"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(205, 224)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(14, 13)
        Me.Label32.TabIndex = 44
        Me.Label32.Text = "V"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(50, 225)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(84, 13)
        Me.Label33.TabIndex = 43
        Me.Label33.Text = "Vout Max (30h)"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAVoutMax
        '
        Me.cboLoopAVoutMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVoutMax.FormattingEnabled = True
        Me.cboLoopAVoutMax.Location = New System.Drawing.Point(136, 221)
        Me.cboLoopAVoutMax.Name = "cboLoopAVoutMax"
        Me.cboLoopAVoutMax.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopAVoutMax.TabIndex = 6
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(205, 196)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(14, 13)
        Me.Label30.TabIndex = 41
        Me.Label30.Text = "V"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(67, 196)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(67, 13)
        Me.Label31.TabIndex = 40
        Me.Label31.Text = "Vboot (26h)"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAVboot
        '
        Me.cboLoopAVboot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVboot.FormattingEnabled = True
        Me.cboLoopAVboot.Location = New System.Drawing.Point(136, 192)
        Me.cboLoopAVboot.Name = "cboLoopAVboot"
        Me.cboLoopAVboot.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopAVboot.TabIndex = 5
        '
        'nudLoopATolerance
        '
        Me.nudLoopATolerance.Location = New System.Drawing.Point(136, 164)
        Me.nudLoopATolerance.Name = "nudLoopATolerance"
        Me.nudLoopATolerance.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopATolerance.TabIndex = 4
        Me.nudLoopATolerance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopATolerance.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(205, 167)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(22, 13)
        Me.Label28.TabIndex = 37
        Me.Label28.Text = "mV"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(47, 168)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(87, 13)
        Me.Label29.TabIndex = 36
        Me.Label29.Text = "Tolerance (27h)"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopATempMax
        '
        Me.nudLoopATempMax.Location = New System.Drawing.Point(136, 136)
        Me.nudLoopATempMax.Name = "nudLoopATempMax"
        Me.nudLoopATempMax.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopATempMax.TabIndex = 3
        Me.nudLoopATempMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopATempMax.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(205, 139)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(18, 13)
        Me.Label26.TabIndex = 34
        Me.Label26.Text = "°C"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(44, 129)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(91, 35)
        Me.Label27.TabIndex = 33
        Me.Label27.Text = "Temp Max (22h) VR_HOT"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudLoopAIccMax
        '
        Me.nudLoopAIccMax.Location = New System.Drawing.Point(136, 84)
        Me.nudLoopAIccMax.Name = "nudLoopAIccMax"
        Me.nudLoopAIccMax.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAIccMax.TabIndex = 2
        Me.nudLoopAIccMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAIccMax.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(205, 88)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(14, 13)
        Me.Label24.TabIndex = 31
        Me.Label24.Text = "A"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(55, 87)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(79, 13)
        Me.Label25.TabIndex = 30
        Me.Label25.Text = "ICC Max (21h)"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(205, 60)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(57, 13)
        Me.Label23.TabIndex = 29
        Me.Label23.Text = "of SR-Fast"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(18, 59)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(116, 13)
        Me.Label22.TabIndex = 28
        Me.Label22.Text = "SR-Slow Setting (25h)"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopASRSlow
        '
        Me.cboLoopASRSlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASRSlow.FormattingEnabled = True
        Me.cboLoopASRSlow.Items.AddRange(New Object() {"1/2", "1/4", "1/8", "1/16"})
        Me.cboLoopASRSlow.Location = New System.Drawing.Point(136, 55)
        Me.cboLoopASRSlow.Name = "cboLoopASRSlow"
        Me.cboLoopASRSlow.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopASRSlow.TabIndex = 1
        '
        'nudLoopASRFast
        '
        Me.nudLoopASRFast.Location = New System.Drawing.Point(136, 27)
        Me.nudLoopASRFast.Maximum = New Decimal(New Integer() {55, 0, 0, 0})
        Me.nudLoopASRFast.Name = "nudLoopASRFast"
        Me.nudLoopASRFast.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopASRFast.TabIndex = 0
        Me.nudLoopASRFast.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopASRFast.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(205, 30)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(38, 13)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "mV/us"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(57, 30)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(77, 13)
        Me.Label21.TabIndex = 23
        Me.Label21.Text = "SR-Fast (24h)"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabLoopASVIDEmulator
        '
        Me.tabLoopASVIDEmulator.Controls.Add(Me.GroupBox1)
        Me.tabLoopASVIDEmulator.Controls.Add(Me.Label180)
        Me.tabLoopASVIDEmulator.Controls.Add(Me.txtLoopAI2cVid)
        Me.tabLoopASVIDEmulator.Controls.Add(Me.Label47)
        Me.tabLoopASVIDEmulator.Controls.Add(Me.grpLoopAI2CMultiVRConfig)
        Me.tabLoopASVIDEmulator.Controls.Add(Me.chkLoopAI2CEnabledWrite)
        Me.tabLoopASVIDEmulator.Controls.Add(Me.pnlLoopAi2c)
        Me.tabLoopASVIDEmulator.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopASVIDEmulator.Name = "tabLoopASVIDEmulator"
        Me.tabLoopASVIDEmulator.Size = New System.Drawing.Size(757, 408)
        Me.tabLoopASVIDEmulator.TabIndex = 2
        Me.tabLoopASVIDEmulator.Text = "SVID Emulator Through I2C     "
        Me.tabLoopASVIDEmulator.UseVisualStyleBackColor = True
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label180.ForeColor = System.Drawing.Color.Blue
        Me.Label180.Location = New System.Drawing.Point(45, 55)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(122, 13)
        Me.Label180.TabIndex = 77
        Me.Label180.Text = "VID_SETTING (31h)"
        Me.Label180.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAI2CPowerState
        '
        Me.cboLoopAI2CPowerState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2CPowerState.FormattingEnabled = True
        Me.cboLoopAI2CPowerState.Items.AddRange(New Object() {"PS0", "PS1", "PS2", "PS3", "PS4"})
        Me.cboLoopAI2CPowerState.Location = New System.Drawing.Point(145, 68)
        Me.cboLoopAI2CPowerState.Name = "cboLoopAI2CPowerState"
        Me.cboLoopAI2CPowerState.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopAI2CPowerState.TabIndex = 3
        '
        'cboLoopAI2CSlewRateSlow
        '
        Me.cboLoopAI2CSlewRateSlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2CSlewRateSlow.FormattingEnabled = True
        Me.cboLoopAI2CSlewRateSlow.Items.AddRange(New Object() {"1/2 of SR-Fast", "1/4 of SR-Fast", "1/8 of SR-Fast", "1/16 of SR-Fast"})
        Me.cboLoopAI2CSlewRateSlow.Location = New System.Drawing.Point(145, 15)
        Me.cboLoopAI2CSlewRateSlow.Name = "cboLoopAI2CSlewRateSlow"
        Me.cboLoopAI2CSlewRateSlow.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopAI2CSlewRateSlow.TabIndex = 1
        '
        'cboLoopAAllCallAct
        '
        Me.cboLoopAAllCallAct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAllCallAct.FormattingEnabled = True
        Me.cboLoopAAllCallAct.Items.AddRange(New Object() {"No All Call", "on Addr 0xF", "on Addr 0xE", "on both Addr 0xE and 0xF"})
        Me.cboLoopAAllCallAct.Location = New System.Drawing.Point(145, 124)
        Me.cboLoopAAllCallAct.Name = "cboLoopAAllCallAct"
        Me.cboLoopAAllCallAct.Size = New System.Drawing.Size(203, 21)
        Me.cboLoopAAllCallAct.TabIndex = 76
        '
        'cboLoopAI2CVoutMax
        '
        Me.cboLoopAI2CVoutMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2CVoutMax.FormattingEnabled = True
        Me.cboLoopAI2CVoutMax.Location = New System.Drawing.Point(145, 42)
        Me.cboLoopAI2CVoutMax.Name = "cboLoopAI2CVoutMax"
        Me.cboLoopAI2CVoutMax.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopAI2CVoutMax.TabIndex = 2
        '
        'cboLoopAPhshedAct
        '
        Me.cboLoopAPhshedAct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAPhshedAct.FormattingEnabled = True
        Me.cboLoopAPhshedAct.Items.AddRange(New Object() {"Automatic phase-shedding", "Manual (PS command) phase shedding", "Disable phase-shedding"})
        Me.cboLoopAPhshedAct.Location = New System.Drawing.Point(145, 152)
        Me.cboLoopAPhshedAct.Name = "cboLoopAPhshedAct"
        Me.cboLoopAPhshedAct.Size = New System.Drawing.Size(203, 21)
        Me.cboLoopAPhshedAct.TabIndex = 75
        '
        'nudLoopAI2CVidOffset
        '
        Me.nudLoopAI2CVidOffset.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAI2CVidOffset.Location = New System.Drawing.Point(145, 95)
        Me.nudLoopAI2CVidOffset.Maximum = New Decimal(New Integer() {635, 0, 0, 0})
        Me.nudLoopAI2CVidOffset.Minimum = New Decimal(New Integer() {640, 0, 0, -2147483648})
        Me.nudLoopAI2CVidOffset.Name = "nudLoopAI2CVidOffset"
        Me.nudLoopAI2CVidOffset.Size = New System.Drawing.Size(99, 20)
        Me.nudLoopAI2CVidOffset.TabIndex = 4
        Me.nudLoopAI2CVidOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Blue
        Me.Label59.Location = New System.Drawing.Point(41, 128)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(102, 13)
        Me.Label59.TabIndex = 74
        Me.Label59.Text = "All Call Act (0Fh)"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopAI2cVid
        '
        Me.txtLoopAI2cVid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAI2cVid.Enabled = False
        Me.txtLoopAI2cVid.Location = New System.Drawing.Point(169, 52)
        Me.txtLoopAI2cVid.Name = "txtLoopAI2cVid"
        Me.txtLoopAI2cVid.Size = New System.Drawing.Size(99, 20)
        Me.txtLoopAI2cVid.TabIndex = 48
        '
        'lblLoopAHcActive
        '
        Me.lblLoopAHcActive.AutoSize = True
        Me.lblLoopAHcActive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAHcActive.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAHcActive.Location = New System.Drawing.Point(32, 183)
        Me.lblLoopAHcActive.Name = "lblLoopAHcActive"
        Me.lblLoopAHcActive.Size = New System.Drawing.Size(111, 13)
        Me.lblLoopAHcActive.TabIndex = 71
        Me.lblLoopAHcActive.Text = "Negvren Act (55h)"
        Me.lblLoopAHcActive.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopANegvrenAct
        '
        Me.cboLoopANegvrenAct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopANegvrenAct.FormattingEnabled = True
        Me.cboLoopANegvrenAct.Items.AddRange(New Object() {"Decay", "Slow", "Fast", "Other Method", "Controlled via PMBus"})
        Me.cboLoopANegvrenAct.Location = New System.Drawing.Point(145, 179)
        Me.cboLoopANegvrenAct.Name = "cboLoopANegvrenAct"
        Me.cboLoopANegvrenAct.Size = New System.Drawing.Size(203, 21)
        Me.cboLoopANegvrenAct.TabIndex = 70
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(270, 56)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(14, 13)
        Me.Label47.TabIndex = 49
        Me.Label47.Text = "V"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.Blue
        Me.Label65.Location = New System.Drawing.Point(38, 156)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(105, 13)
        Me.Label65.TabIndex = 67
        Me.Label65.Text = "Phshed Act (53h)"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpLoopAI2CMultiVRConfig
        '
        Me.grpLoopAI2CMultiVRConfig.Controls.Add(Me.cboLoopALockVid)
        Me.grpLoopAI2CMultiVRConfig.Controls.Add(Me.Label44)
        Me.grpLoopAI2CMultiVRConfig.Controls.Add(Me.cboLoopASetVid0v)
        Me.grpLoopAI2CMultiVRConfig.Controls.Add(Me.Label46)
        Me.grpLoopAI2CMultiVRConfig.Enabled = False
        Me.grpLoopAI2CMultiVRConfig.Location = New System.Drawing.Point(414, 83)
        Me.grpLoopAI2CMultiVRConfig.Name = "grpLoopAI2CMultiVRConfig"
        Me.grpLoopAI2CMultiVRConfig.Size = New System.Drawing.Size(312, 77)
        Me.grpLoopAI2CMultiVRConfig.TabIndex = 8
        Me.grpLoopAI2CMultiVRConfig.TabStop = False
        Me.grpLoopAI2CMultiVRConfig.Text = "Multi-VR Config (34h)"
        '
        'cboLoopALockVid
        '
        Me.cboLoopALockVid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopALockVid.FormattingEnabled = True
        Me.cboLoopALockVid.Items.AddRange(New Object() {"Unlocked", "Locked"})
        Me.cboLoopALockVid.Location = New System.Drawing.Point(157, 46)
        Me.cboLoopALockVid.Name = "cboLoopALockVid"
        Me.cboLoopALockVid.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopALockVid.TabIndex = 1
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Blue
        Me.Label44.Location = New System.Drawing.Point(49, 49)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(104, 13)
        Me.Label44.TabIndex = 55
        Me.Label44.Text = "b1: Lock VID/PS"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopASetVid0v
        '
        Me.cboLoopASetVid0v.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASetVid0v.FormattingEnabled = True
        Me.cboLoopASetVid0v.Items.AddRange(New Object() {"VR_Ready De-assert", "VR_Ready Assert"})
        Me.cboLoopASetVid0v.Location = New System.Drawing.Point(157, 19)
        Me.cboLoopASetVid0v.Name = "cboLoopASetVid0v"
        Me.cboLoopASetVid0v.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopASetVid0v.TabIndex = 0
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Blue
        Me.Label46.Location = New System.Drawing.Point(17, 23)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(136, 13)
        Me.Label46.TabIndex = 53
        Me.Label46.Text = "b0: When SetVID = 0V"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkLoopAI2CEnabledWrite
        '
        Me.chkLoopAI2CEnabledWrite.AutoSize = True
        Me.chkLoopAI2CEnabledWrite.Location = New System.Drawing.Point(310, 342)
        Me.chkLoopAI2CEnabledWrite.Name = "chkLoopAI2CEnabledWrite"
        Me.chkLoopAI2CEnabledWrite.Size = New System.Drawing.Size(137, 17)
        Me.chkLoopAI2CEnabledWrite.TabIndex = 10
        Me.chkLoopAI2CEnabledWrite.Text = "Enabled Write Function"
        Me.chkLoopAI2CEnabledWrite.UseVisualStyleBackColor = True
        '
        'lblLoopAI2CVIDOffsetUnit
        '
        Me.lblLoopAI2CVIDOffsetUnit.AutoSize = True
        Me.lblLoopAI2CVIDOffsetUnit.Location = New System.Drawing.Point(247, 97)
        Me.lblLoopAI2CVIDOffsetUnit.Name = "lblLoopAI2CVIDOffsetUnit"
        Me.lblLoopAI2CVIDOffsetUnit.Size = New System.Drawing.Size(22, 13)
        Me.lblLoopAI2CVIDOffsetUnit.TabIndex = 44
        Me.lblLoopAI2CVIDOffsetUnit.Text = "mV"
        '
        'lblLoopAI2CVoutMaxUnit
        '
        Me.lblLoopAI2CVoutMaxUnit.AutoSize = True
        Me.lblLoopAI2CVoutMaxUnit.Location = New System.Drawing.Point(247, 45)
        Me.lblLoopAI2CVoutMaxUnit.Name = "lblLoopAI2CVoutMaxUnit"
        Me.lblLoopAI2CVoutMaxUnit.Size = New System.Drawing.Size(14, 13)
        Me.lblLoopAI2CVoutMaxUnit.TabIndex = 43
        Me.lblLoopAI2CVoutMaxUnit.Text = "V"
        '
        'lblLoopAI2CVIDOffset
        '
        Me.lblLoopAI2CVIDOffset.AutoSize = True
        Me.lblLoopAI2CVIDOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAI2CVIDOffset.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAI2CVIDOffset.Location = New System.Drawing.Point(39, 97)
        Me.lblLoopAI2CVIDOffset.Name = "lblLoopAI2CVIDOffset"
        Me.lblLoopAI2CVIDOffset.Size = New System.Drawing.Size(99, 13)
        Me.lblLoopAI2CVIDOffset.TabIndex = 42
        Me.lblLoopAI2CVIDOffset.Text = "VID Offset (33h)"
        Me.lblLoopAI2CVIDOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAI2CPowerState
        '
        Me.lblLoopAI2CPowerState.AutoSize = True
        Me.lblLoopAI2CPowerState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAI2CPowerState.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAI2CPowerState.Location = New System.Drawing.Point(30, 72)
        Me.lblLoopAI2CPowerState.Name = "lblLoopAI2CPowerState"
        Me.lblLoopAI2CPowerState.Size = New System.Drawing.Size(109, 13)
        Me.lblLoopAI2CPowerState.TabIndex = 40
        Me.lblLoopAI2CPowerState.Text = "Power State (32h)"
        Me.lblLoopAI2CPowerState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAI2CVoutMax
        '
        Me.lblLoopAI2CVoutMax.AutoSize = True
        Me.lblLoopAI2CVoutMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAI2CVoutMax.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAI2CVoutMax.Location = New System.Drawing.Point(44, 46)
        Me.lblLoopAI2CVoutMax.Name = "lblLoopAI2CVoutMax"
        Me.lblLoopAI2CVoutMax.Size = New System.Drawing.Size(93, 13)
        Me.lblLoopAI2CVoutMax.TabIndex = 38
        Me.lblLoopAI2CVoutMax.Text = "Vout Max (30h)"
        Me.lblLoopAI2CVoutMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAI2CSRSlow
        '
        Me.lblLoopAI2CSRSlow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAI2CSRSlow.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAI2CSRSlow.Location = New System.Drawing.Point(35, 8)
        Me.lblLoopAI2CSRSlow.Name = "lblLoopAI2CSRSlow"
        Me.lblLoopAI2CSRSlow.Size = New System.Drawing.Size(105, 36)
        Me.lblLoopAI2CSRSlow.TabIndex = 36
        Me.lblLoopAI2CSRSlow.Text = "Slow Slew Rate Selection (2Ah)"
        Me.lblLoopAI2CSRSlow.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlLoopAi2c
        '
        Me.pnlLoopAi2c.Controls.Add(Me.cboLoopAAllCallAct)
        Me.pnlLoopAi2c.Controls.Add(Me.lblLoopAI2CSRSlow)
        Me.pnlLoopAi2c.Controls.Add(Me.cboLoopAI2CPowerState)
        Me.pnlLoopAi2c.Controls.Add(Me.lblLoopAI2CVoutMax)
        Me.pnlLoopAi2c.Controls.Add(Me.cboLoopAI2CSlewRateSlow)
        Me.pnlLoopAi2c.Controls.Add(Me.lblLoopAI2CPowerState)
        Me.pnlLoopAi2c.Controls.Add(Me.lblLoopAI2CVIDOffset)
        Me.pnlLoopAi2c.Controls.Add(Me.cboLoopAI2CVoutMax)
        Me.pnlLoopAi2c.Controls.Add(Me.lblLoopAI2CVoutMaxUnit)
        Me.pnlLoopAi2c.Controls.Add(Me.cboLoopAPhshedAct)
        Me.pnlLoopAi2c.Controls.Add(Me.lblLoopAI2CVIDOffsetUnit)
        Me.pnlLoopAi2c.Controls.Add(Me.nudLoopAI2CVidOffset)
        Me.pnlLoopAi2c.Controls.Add(Me.Label65)
        Me.pnlLoopAi2c.Controls.Add(Me.Label59)
        Me.pnlLoopAi2c.Controls.Add(Me.cboLoopANegvrenAct)
        Me.pnlLoopAi2c.Controls.Add(Me.lblLoopAHcActive)
        Me.pnlLoopAi2c.Enabled = False
        Me.pnlLoopAi2c.Location = New System.Drawing.Point(24, 83)
        Me.pnlLoopAi2c.Name = "pnlLoopAi2c"
        Me.pnlLoopAi2c.Size = New System.Drawing.Size(371, 207)
        Me.pnlLoopAi2c.TabIndex = 73
        '
        'tabLoopAWorkPoint
        '
        Me.tabLoopAWorkPoint.Controls.Add(Me.pnlLoopAWp0)
        Me.tabLoopAWorkPoint.Controls.Add(Me.chkLoopAWpEnableWrite)
        Me.tabLoopAWorkPoint.Controls.Add(Me.grpLoopAWp)
        Me.tabLoopAWorkPoint.Controls.Add(Me.Label18)
        Me.tabLoopAWorkPoint.Controls.Add(Me.txtLoopAWp7)
        Me.tabLoopAWorkPoint.Controls.Add(Me.Label157)
        Me.tabLoopAWorkPoint.Controls.Add(Me.Label159)
        Me.tabLoopAWorkPoint.Controls.Add(Me.pnlLoopAWp7)
        Me.tabLoopAWorkPoint.Controls.Add(Me.pnlLoopAWp6)
        Me.tabLoopAWorkPoint.Controls.Add(Me.pnlLoopAWp5)
        Me.tabLoopAWorkPoint.Controls.Add(Me.pnlLoopAWp4)
        Me.tabLoopAWorkPoint.Controls.Add(Me.txtLoopAWp6)
        Me.tabLoopAWorkPoint.Controls.Add(Me.Label163)
        Me.tabLoopAWorkPoint.Controls.Add(Me.Label164)
        Me.tabLoopAWorkPoint.Controls.Add(Me.txtLoopAWp5)
        Me.tabLoopAWorkPoint.Controls.Add(Me.Label167)
        Me.tabLoopAWorkPoint.Controls.Add(Me.Label168)
        Me.tabLoopAWorkPoint.Controls.Add(Me.txtLoopAWp4)
        Me.tabLoopAWorkPoint.Controls.Add(Me.Label171)
        Me.tabLoopAWorkPoint.Controls.Add(Me.Label9)
        Me.tabLoopAWorkPoint.Controls.Add(Me.txtLoopAWp3)
        Me.tabLoopAWorkPoint.Controls.Add(Me.Label12)
        Me.tabLoopAWorkPoint.Controls.Add(Me.Label13)
        Me.tabLoopAWorkPoint.Controls.Add(Me.txtLoopAWp2)
        Me.tabLoopAWorkPoint.Controls.Add(Me.Label17)
        Me.tabLoopAWorkPoint.Controls.Add(Me.Label5)
        Me.tabLoopAWorkPoint.Controls.Add(Me.txtLoopAWp1)
        Me.tabLoopAWorkPoint.Controls.Add(Me.Label8)
        Me.tabLoopAWorkPoint.Controls.Add(Me.Label4)
        Me.tabLoopAWorkPoint.Controls.Add(Me.txtLoopAWp0)
        Me.tabLoopAWorkPoint.Controls.Add(Me.Label3)
        Me.tabLoopAWorkPoint.Controls.Add(Me.pnlLoopAWp1)
        Me.tabLoopAWorkPoint.Controls.Add(Me.pnlLoopAWp2)
        Me.tabLoopAWorkPoint.Controls.Add(Me.pnlLoopAWp3)
        Me.tabLoopAWorkPoint.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopAWorkPoint.Name = "tabLoopAWorkPoint"
        Me.tabLoopAWorkPoint.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopAWorkPoint.Size = New System.Drawing.Size(757, 408)
        Me.tabLoopAWorkPoint.TabIndex = 0
        Me.tabLoopAWorkPoint.Text = "SVID Emulator through I2C for Work Point     "
        Me.tabLoopAWorkPoint.UseVisualStyleBackColor = True
        '
        'pnlLoopAWp0
        '
        Me.pnlLoopAWp0.Controls.Add(Me.cboLoopAAlertWp0)
        Me.pnlLoopAWp0.Controls.Add(Me.Label1)
        Me.pnlLoopAWp0.Controls.Add(Me.cboLoopASlewRateWp0)
        Me.pnlLoopAWp0.Controls.Add(Me.Label2)
        Me.pnlLoopAWp0.Enabled = False
        Me.pnlLoopAWp0.Location = New System.Drawing.Point(6, 32)
        Me.pnlLoopAWp0.Name = "pnlLoopAWp0"
        Me.pnlLoopAWp0.Size = New System.Drawing.Size(365, 52)
        Me.pnlLoopAWp0.TabIndex = 131
        '
        'cboLoopAAlertWp0
        '
        Me.cboLoopAAlertWp0.BackColor = System.Drawing.Color.White
        Me.cboLoopAAlertWp0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAlertWp0.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAAlertWp0.FormattingEnabled = True
        Me.cboLoopAAlertWp0.Items.AddRange(New Object() {"Alert is disabled", "Enabled if and only WPx VID > 00h"})
        Me.cboLoopAAlertWp0.Location = New System.Drawing.Point(166, 3)
        Me.cboLoopAAlertWp0.Name = "cboLoopAAlertWp0"
        Me.cboLoopAAlertWp0.Size = New System.Drawing.Size(195, 21)
        Me.cboLoopAAlertWp0.TabIndex = 78
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(4, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(159, 13)
        Me.Label1.TabIndex = 77
        Me.Label1.Text = "WP0 Slew Rate (57h) [6:4]"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopASlewRateWp0
        '
        Me.cboLoopASlewRateWp0.BackColor = System.Drawing.Color.White
        Me.cboLoopASlewRateWp0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASlewRateWp0.ForeColor = System.Drawing.Color.Black
        Me.cboLoopASlewRateWp0.FormattingEnabled = True
        Me.cboLoopASlewRateWp0.Items.AddRange(New Object() {"Fast Slew Rate", "Fast Slew Rate / 2", "Fast Slew Rate / 4", "Fast Slew Rate / 8", "Fast Slew Rate / 16", "Slow Slew Rate", "Decay"})
        Me.cboLoopASlewRateWp0.Location = New System.Drawing.Point(166, 29)
        Me.cboLoopASlewRateWp0.Name = "cboLoopASlewRateWp0"
        Me.cboLoopASlewRateWp0.Size = New System.Drawing.Size(195, 21)
        Me.cboLoopASlewRateWp0.TabIndex = 76
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(48, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 13)
        Me.Label2.TabIndex = 74
        Me.Label2.Text = "WP0 Alert (57h) [7]"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkLoopAWpEnableWrite
        '
        Me.chkLoopAWpEnableWrite.AutoSize = True
        Me.chkLoopAWpEnableWrite.Location = New System.Drawing.Point(594, 347)
        Me.chkLoopAWpEnableWrite.Name = "chkLoopAWpEnableWrite"
        Me.chkLoopAWpEnableWrite.Size = New System.Drawing.Size(137, 17)
        Me.chkLoopAWpEnableWrite.TabIndex = 130
        Me.chkLoopAWpEnableWrite.Text = "Enabled Write Function"
        Me.chkLoopAWpEnableWrite.UseVisualStyleBackColor = True
        '
        'grpLoopAWp
        '
        Me.grpLoopAWp.Controls.Add(Me.cboLoopAWpTable)
        Me.grpLoopAWp.Controls.Add(Me.Label174)
        Me.grpLoopAWp.Controls.Add(Me.cboLoopAWpDecay)
        Me.grpLoopAWp.Controls.Add(Me.Label186)
        Me.grpLoopAWp.Controls.Add(Me.cboLoopAWpSlow)
        Me.grpLoopAWp.Controls.Add(Me.Label173)
        Me.grpLoopAWp.Controls.Add(Me.cboLoopAWpFast)
        Me.grpLoopAWp.Controls.Add(Me.Label172)
        Me.grpLoopAWp.Enabled = False
        Me.grpLoopAWp.Location = New System.Drawing.Point(65, 321)
        Me.grpLoopAWp.Name = "grpLoopAWp"
        Me.grpLoopAWp.Size = New System.Drawing.Size(506, 76)
        Me.grpLoopAWp.TabIndex = 129
        Me.grpLoopAWp.TabStop = False
        Me.grpLoopAWp.Text = "WP_SLEW_TT (5Bh)"
        '
        'cboLoopAWpTable
        '
        Me.cboLoopAWpTable.BackColor = System.Drawing.Color.White
        Me.cboLoopAWpTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAWpTable.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAWpTable.FormattingEnabled = True
        Me.cboLoopAWpTable.Items.AddRange(New Object() {"SetWP(Fast)", "SetWP(Slow) ", "SetWP(Decay)", "SetWP(Table)"})
        Me.cboLoopAWpTable.Location = New System.Drawing.Point(363, 49)
        Me.cboLoopAWpTable.Name = "cboLoopAWpTable"
        Me.cboLoopAWpTable.Size = New System.Drawing.Size(113, 21)
        Me.cboLoopAWpTable.TabIndex = 107
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label174.ForeColor = System.Drawing.Color.Blue
        Me.Label174.Location = New System.Drawing.Point(283, 53)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(76, 13)
        Me.Label174.TabIndex = 106
        Me.Label174.Text = "TABLE [1:0]"
        Me.Label174.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAWpDecay
        '
        Me.cboLoopAWpDecay.BackColor = System.Drawing.Color.White
        Me.cboLoopAWpDecay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAWpDecay.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAWpDecay.FormattingEnabled = True
        Me.cboLoopAWpDecay.Items.AddRange(New Object() {"SetWP(Fast)", "SetWP(Slow) ", "SetWP(Decay)", "SetWP(Table)"})
        Me.cboLoopAWpDecay.Location = New System.Drawing.Point(363, 22)
        Me.cboLoopAWpDecay.Name = "cboLoopAWpDecay"
        Me.cboLoopAWpDecay.Size = New System.Drawing.Size(113, 21)
        Me.cboLoopAWpDecay.TabIndex = 105
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label186.ForeColor = System.Drawing.Color.Blue
        Me.Label186.Location = New System.Drawing.Point(281, 26)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(78, 13)
        Me.Label186.TabIndex = 104
        Me.Label186.Text = "DECAY [3:2]"
        Me.Label186.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAWpSlow
        '
        Me.cboLoopAWpSlow.BackColor = System.Drawing.Color.White
        Me.cboLoopAWpSlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAWpSlow.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAWpSlow.FormattingEnabled = True
        Me.cboLoopAWpSlow.Items.AddRange(New Object() {"SetWP(Fast)", "SetWP(Slow) ", "SetWP(Decay)", "SetWP(Table)"})
        Me.cboLoopAWpSlow.Location = New System.Drawing.Point(108, 49)
        Me.cboLoopAWpSlow.Name = "cboLoopAWpSlow"
        Me.cboLoopAWpSlow.Size = New System.Drawing.Size(113, 21)
        Me.cboLoopAWpSlow.TabIndex = 103
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label173.ForeColor = System.Drawing.Color.Blue
        Me.Label173.Location = New System.Drawing.Point(31, 52)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(73, 13)
        Me.Label173.TabIndex = 102
        Me.Label173.Text = "SLOW [5:4]"
        Me.Label173.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAWpFast
        '
        Me.cboLoopAWpFast.BackColor = System.Drawing.Color.White
        Me.cboLoopAWpFast.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAWpFast.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAWpFast.FormattingEnabled = True
        Me.cboLoopAWpFast.Items.AddRange(New Object() {"SetWP(Fast)", "SetWP(Slow) ", "SetWP(Decay)", "SetWP(Table)"})
        Me.cboLoopAWpFast.Location = New System.Drawing.Point(108, 22)
        Me.cboLoopAWpFast.Name = "cboLoopAWpFast"
        Me.cboLoopAWpFast.Size = New System.Drawing.Size(113, 21)
        Me.cboLoopAWpFast.TabIndex = 101
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label172.ForeColor = System.Drawing.Color.Blue
        Me.Label172.Location = New System.Drawing.Point(36, 25)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(68, 13)
        Me.Label172.TabIndex = 100
        Me.Label172.Text = "FAST [7:6]"
        Me.Label172.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(618, 245)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(14, 13)
        Me.Label18.TabIndex = 128
        Me.Label18.Text = "V"
        '
        'cboLoopAAlertWp7
        '
        Me.cboLoopAAlertWp7.BackColor = System.Drawing.Color.White
        Me.cboLoopAAlertWp7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAlertWp7.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAAlertWp7.FormattingEnabled = True
        Me.cboLoopAAlertWp7.Items.AddRange(New Object() {"Alert is disabled", "Enabled if and only WPx VID > 00h"})
        Me.cboLoopAAlertWp7.Location = New System.Drawing.Point(169, 4)
        Me.cboLoopAAlertWp7.Name = "cboLoopAAlertWp7"
        Me.cboLoopAAlertWp7.Size = New System.Drawing.Size(193, 21)
        Me.cboLoopAAlertWp7.TabIndex = 127
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Blue
        Me.Label19.Location = New System.Drawing.Point(7, 34)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(160, 13)
        Me.Label19.TabIndex = 126
        Me.Label19.Text = "WP7 Slew Rate (5Ah) [2:0]"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopASlewRateWp7
        '
        Me.cboLoopASlewRateWp7.BackColor = System.Drawing.Color.White
        Me.cboLoopASlewRateWp7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASlewRateWp7.ForeColor = System.Drawing.Color.Black
        Me.cboLoopASlewRateWp7.FormattingEnabled = True
        Me.cboLoopASlewRateWp7.Items.AddRange(New Object() {"Fast Slew Rate", "Fast Slew Rate / 2", "Fast Slew Rate / 4", "Fast Slew Rate / 8", "Fast Slew Rate / 16", "Slow Slew Rate", "Decay"})
        Me.cboLoopASlewRateWp7.Location = New System.Drawing.Point(169, 30)
        Me.cboLoopASlewRateWp7.Name = "cboLoopASlewRateWp7"
        Me.cboLoopASlewRateWp7.Size = New System.Drawing.Size(193, 21)
        Me.cboLoopASlewRateWp7.TabIndex = 125
        '
        'txtLoopAWp7
        '
        Me.txtLoopAWp7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAWp7.Location = New System.Drawing.Point(549, 241)
        Me.txtLoopAWp7.Name = "txtLoopAWp7"
        Me.txtLoopAWp7.ReadOnly = True
        Me.txtLoopAWp7.Size = New System.Drawing.Size(66, 20)
        Me.txtLoopAWp7.TabIndex = 124
        Me.txtLoopAWp7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Blue
        Me.Label20.Location = New System.Drawing.Point(51, 9)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(117, 13)
        Me.Label20.TabIndex = 123
        Me.Label20.Text = "WP7 Alert (5Ah) [3]"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label157.ForeColor = System.Drawing.Color.Blue
        Me.Label157.Location = New System.Drawing.Point(479, 245)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(67, 13)
        Me.Label157.TabIndex = 122
        Me.Label157.Text = "WP7 (41h)"
        Me.Label157.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Location = New System.Drawing.Point(618, 169)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(14, 13)
        Me.Label159.TabIndex = 121
        Me.Label159.Text = "V"
        '
        'cboLoopAAlertWp6
        '
        Me.cboLoopAAlertWp6.BackColor = System.Drawing.Color.White
        Me.cboLoopAAlertWp6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAlertWp6.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAAlertWp6.FormattingEnabled = True
        Me.cboLoopAAlertWp6.Items.AddRange(New Object() {"Alert is disabled", "Enabled if and only WPx VID > 00h"})
        Me.cboLoopAAlertWp6.Location = New System.Drawing.Point(169, 3)
        Me.cboLoopAAlertWp6.Name = "cboLoopAAlertWp6"
        Me.cboLoopAAlertWp6.Size = New System.Drawing.Size(193, 21)
        Me.cboLoopAAlertWp6.TabIndex = 120
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label161.ForeColor = System.Drawing.Color.Blue
        Me.Label161.Location = New System.Drawing.Point(7, 33)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(160, 13)
        Me.Label161.TabIndex = 119
        Me.Label161.Text = "WP6 Slew Rate (5Ah) [6:4]"
        Me.Label161.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopASlewRateWp6
        '
        Me.cboLoopASlewRateWp6.BackColor = System.Drawing.Color.White
        Me.cboLoopASlewRateWp6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASlewRateWp6.ForeColor = System.Drawing.Color.Black
        Me.cboLoopASlewRateWp6.FormattingEnabled = True
        Me.cboLoopASlewRateWp6.Items.AddRange(New Object() {"Fast Slew Rate", "Fast Slew Rate / 2", "Fast Slew Rate / 4", "Fast Slew Rate / 8", "Fast Slew Rate / 16", "Slow Slew Rate", "Decay"})
        Me.cboLoopASlewRateWp6.Location = New System.Drawing.Point(169, 29)
        Me.cboLoopASlewRateWp6.Name = "cboLoopASlewRateWp6"
        Me.cboLoopASlewRateWp6.Size = New System.Drawing.Size(193, 21)
        Me.cboLoopASlewRateWp6.TabIndex = 118
        '
        'txtLoopAWp6
        '
        Me.txtLoopAWp6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAWp6.Location = New System.Drawing.Point(549, 165)
        Me.txtLoopAWp6.Name = "txtLoopAWp6"
        Me.txtLoopAWp6.ReadOnly = True
        Me.txtLoopAWp6.Size = New System.Drawing.Size(66, 20)
        Me.txtLoopAWp6.TabIndex = 117
        Me.txtLoopAWp6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label162.ForeColor = System.Drawing.Color.Blue
        Me.Label162.Location = New System.Drawing.Point(51, 8)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(117, 13)
        Me.Label162.TabIndex = 116
        Me.Label162.Text = "WP6 Alert (5Ah) [7]"
        Me.Label162.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label163.ForeColor = System.Drawing.Color.Blue
        Me.Label163.Location = New System.Drawing.Point(479, 169)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(67, 13)
        Me.Label163.TabIndex = 115
        Me.Label163.Text = "WP6 (40h)"
        Me.Label163.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Location = New System.Drawing.Point(618, 93)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(14, 13)
        Me.Label164.TabIndex = 114
        Me.Label164.Text = "V"
        '
        'cboLoopAAlertWp5
        '
        Me.cboLoopAAlertWp5.BackColor = System.Drawing.Color.White
        Me.cboLoopAAlertWp5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAlertWp5.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAAlertWp5.FormattingEnabled = True
        Me.cboLoopAAlertWp5.Items.AddRange(New Object() {"Alert is disabled", "Enabled if and only WPx VID > 00h"})
        Me.cboLoopAAlertWp5.Location = New System.Drawing.Point(169, 3)
        Me.cboLoopAAlertWp5.Name = "cboLoopAAlertWp5"
        Me.cboLoopAAlertWp5.Size = New System.Drawing.Size(193, 21)
        Me.cboLoopAAlertWp5.TabIndex = 113
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label165.ForeColor = System.Drawing.Color.Blue
        Me.Label165.Location = New System.Drawing.Point(7, 33)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(159, 13)
        Me.Label165.TabIndex = 112
        Me.Label165.Text = "WP5 Slew Rate (59h) [2:0]"
        Me.Label165.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopASlewRateWp5
        '
        Me.cboLoopASlewRateWp5.BackColor = System.Drawing.Color.White
        Me.cboLoopASlewRateWp5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASlewRateWp5.ForeColor = System.Drawing.Color.Black
        Me.cboLoopASlewRateWp5.FormattingEnabled = True
        Me.cboLoopASlewRateWp5.Items.AddRange(New Object() {"Fast Slew Rate", "Fast Slew Rate / 2", "Fast Slew Rate / 4", "Fast Slew Rate / 8", "Fast Slew Rate / 16", "Slow Slew Rate", "Decay"})
        Me.cboLoopASlewRateWp5.Location = New System.Drawing.Point(169, 29)
        Me.cboLoopASlewRateWp5.Name = "cboLoopASlewRateWp5"
        Me.cboLoopASlewRateWp5.Size = New System.Drawing.Size(193, 21)
        Me.cboLoopASlewRateWp5.TabIndex = 111
        '
        'txtLoopAWp5
        '
        Me.txtLoopAWp5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAWp5.Location = New System.Drawing.Point(549, 89)
        Me.txtLoopAWp5.Name = "txtLoopAWp5"
        Me.txtLoopAWp5.ReadOnly = True
        Me.txtLoopAWp5.Size = New System.Drawing.Size(66, 20)
        Me.txtLoopAWp5.TabIndex = 110
        Me.txtLoopAWp5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label166.ForeColor = System.Drawing.Color.Blue
        Me.Label166.Location = New System.Drawing.Point(51, 8)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(116, 13)
        Me.Label166.TabIndex = 109
        Me.Label166.Text = "WP5 Alert (59h) [3]"
        Me.Label166.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label167.ForeColor = System.Drawing.Color.Blue
        Me.Label167.Location = New System.Drawing.Point(479, 93)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(67, 13)
        Me.Label167.TabIndex = 108
        Me.Label167.Text = "WP5 (3Fh)"
        Me.Label167.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label168
        '
        Me.Label168.AutoSize = True
    End Sub

End Class
