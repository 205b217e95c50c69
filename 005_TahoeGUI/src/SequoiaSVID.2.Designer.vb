Partial Class SequoiaSVID
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()

        txtLoopAActualIccMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label49
        '
        Label49.AutoSize = True
        Label49.Location = New System.Drawing.Point(253, 20)
        Label49.Name = "Label49"
        Label49.Size = New System.Drawing.Size(78, 13)
        Label49.TabIndex = 47
        Label49.Text = "Actual Icc Max"
        Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAVR13Support
        '
        cboLoopAVR13Support.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboLoopAVR13Support.FormattingEnabled = True
        cboLoopAVR13Support.Items.AddRange(New Object() {"No", "Yes"})
        cboLoopAVR13Support.Location = New System.Drawing.Point(35, 361)
        cboLoopAVR13Support.Name = "cboLoopAVR13Support"
        cboLoopAVR13Support.Size = New System.Drawing.Size(67, 21)
        cboLoopAVR13Support.TabIndex = 61
        '
        'chkLoopARejectVIDOverVoutMax
        '
        chkLoopARejectVIDOverVoutMax.Location = New System.Drawing.Point(358, 282)
        chkLoopARejectVIDOverVoutMax.Name = "chkLoopARejectVIDOverVoutMax"
        chkLoopARejectVIDOverVoutMax.Size = New System.Drawing.Size(205, 44)
        chkLoopARejectVIDOverVoutMax.TabIndex = 6
        chkLoopARejectVIDOverVoutMax.Text = "Enabled VID Reject if SVID+Offset is higher than Vout Max"
        chkLoopARejectVIDOverVoutMax.UseVisualStyleBackColor = True
        '
        'cboLoopASVIDIoutReportScaling
        '
        cboLoopASVIDIoutReportScaling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboLoopASVIDIoutReportScaling.FormattingEnabled = True
        cboLoopASVIDIoutReportScaling.Items.AddRange(New Object() {"100%", "98.83%", "97.66%", "96.49%", "95.32%", "94.15%", "92.98%", "91.81%", "90.64%", "89.47%", "88.30%", "87.13%", "85.96%", "84.79%", "83.62%", "82.45%"})
        cboLoopASVIDIoutReportScaling.Location = New System.Drawing.Point(443, 255)
        cboLoopASVIDIoutReportScaling.Name = "cboLoopASVIDIoutReportScaling"
        cboLoopASVIDIoutReportScaling.Size = New System.Drawing.Size(135, 21)
        cboLoopASVIDIoutReportScaling.TabIndex = 5
        '
        'Label43
        '
        Label43.AutoSize = True
        Label43.Location = New System.Drawing.Point(311, 258)
        Label43.Name = "Label43"
        Label43.Size = New System.Drawing.Size(126, 13)
        Label43.TabIndex = 61
        Label43.Text = "SVID Iout Report Scaling"
        Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAAllCallSelection
        '
        cboLoopAAllCallSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboLoopAAllCallSelection.FormattingEnabled = True
        cboLoopAAllCallSelection.Items.AddRange(New Object() {"No AllCall", "Addr 0xF", "Addr 0xE", "Both Addr 0xE & 0xF"})
        cboLoopAAllCallSelection.Location = New System.Drawing.Point(443, 228)
        cboLoopAAllCallSelection.Name = "cboLoopAAllCallSelection"
        cboLoopAAllCallSelection.Size = New System.Drawing.Size(135, 21)
        cboLoopAAllCallSelection.TabIndex = 4
        '
        'Label42
        '
        Label42.AutoSize = True
        Label42.Location = New System.Drawing.Point(355, 231)
        Label42.Name = "Label42"
        Label42.Size = New System.Drawing.Size(82, 13)
        Label42.TabIndex = 59
        Label42.Text = "AllCall Selection"
        Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAVIDTable
        '
        cboLoopAVIDTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboLoopAVIDTable.FormattingEnabled = True
        cboLoopAVIDTable.Items.AddRange(New Object() {"10mV (VR12.5, VR13)", "5mV", "10mV (IMVP9)"})
        cboLoopAVIDTable.Location = New System.Drawing.Point(443, 201)
        cboLoopAVIDTable.Name = "cboLoopAVIDTable"
        cboLoopAVIDTable.Size = New System.Drawing.Size(135, 21)
        cboLoopAVIDTable.TabIndex = 3
        '
        'Label41
        '
        Label41.AutoSize = True
        Label41.Location = New System.Drawing.Point(382, 204)
        Label41.Name = "Label41"
        Label41.Size = New System.Drawing.Size(55, 13)
        Label41.TabIndex = 57
        Label41.Text = "VID Table"
        Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        GroupBox4.Controls.Add(cboLoopADefaultMultiVRConfigBit1)
        GroupBox4.Controls.Add(Label40)
        GroupBox4.Controls.Add(cboLoopADefaultMultiVRConfigBit0)
        GroupBox4.Controls.Add(Label38)
        GroupBox4.Location = New System.Drawing.Point(309, 111)
        GroupBox4.Name = "GroupBox4"
        GroupBox4.Size = New System.Drawing.Size(283, 77)
        GroupBox4.TabIndex = 2
        GroupBox4.TabStop = False
        GroupBox4.Text = "Default Multi-VR (34h)"
        '
        'cboLoopADefaultMultiVRConfigBit1
        '
        cboLoopADefaultMultiVRConfigBit1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboLoopADefaultMultiVRConfigBit1.FormattingEnabled = True
        cboLoopADefaultMultiVRConfigBit1.Items.AddRange(New Object() {"Unlocked", "Locked"})
        cboLoopADefaultMultiVRConfigBit1.Location = New System.Drawing.Point(133, 46)
        cboLoopADefaultMultiVRConfigBit1.Name = "cboLoopADefaultMultiVRConfigBit1"
        cboLoopADefaultMultiVRConfigBit1.Size = New System.Drawing.Size(135, 21)
        cboLoopADefaultMultiVRConfigBit1.TabIndex = 1
        '
        'Label40
        '
        Label40.AutoSize = True
        Label40.Location = New System.Drawing.Point(37, 50)
        Label40.Name = "Label40"
        Label40.Size = New System.Drawing.Size(89, 13)
        Label40.TabIndex = 55
        Label40.Text = "b1: Lock VID/PS"
        Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopADefaultMultiVRConfigBit0
        '
        cboLoopADefaultMultiVRConfigBit0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboLoopADefaultMultiVRConfigBit0.FormattingEnabled = True
        cboLoopADefaultMultiVRConfigBit0.Items.AddRange(New Object() {"VR_Ready De-assert", "VR_Ready Assert"})
        cboLoopADefaultMultiVRConfigBit0.Location = New System.Drawing.Point(133, 19)
        cboLoopADefaultMultiVRConfigBit0.Name = "cboLoopADefaultMultiVRConfigBit0"
        cboLoopADefaultMultiVRConfigBit0.Size = New System.Drawing.Size(135, 21)
        cboLoopADefaultMultiVRConfigBit0.TabIndex = 0
        '
        'Label38
        '
        Label38.AutoSize = True
        Label38.Location = New System.Drawing.Point(11, 22)
        Label38.Name = "Label38"
        Label38.Size = New System.Drawing.Size(116, 13)
        Label38.TabIndex = 53
        Label38.Text = "b0: When SetVID 0.0V"
        Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        GroupBox2.Controls.Add(nudLoopACapability)
        GroupBox2.Controls.Add(Label153)
        GroupBox2.Controls.Add(cboLoopAProtocolID)
        GroupBox2.Controls.Add(Label39)
        GroupBox2.Location = New System.Drawing.Point(309, 6)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.Size = New System.Drawing.Size(283, 86)
        GroupBox2.TabIndex = 1
        GroupBox2.TabStop = False
        GroupBox2.Text = "Identification Register (Displayed in HEX)"
        '
        'nudLoopACapability
        '
        nudLoopACapability.Hexadecimal = True
        nudLoopACapability.Location = New System.Drawing.Point(201, 55)
        nudLoopACapability.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        nudLoopACapability.Name = "nudLoopACapability"
        nudLoopACapability.Size = New System.Drawing.Size(67, 20)
        nudLoopACapability.TabIndex = 54
        nudLoopACapability.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopACapability.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label153
        '
        Label153.Location = New System.Drawing.Point(14, 58)
        Label153.Name = "Label153"
        Label153.Size = New System.Drawing.Size(182, 13)
        Label153.TabIndex = 55
        Label153.Text = "Capability (06h) (1 byte Hex)"
        Label153.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAProtocolID
        '
        cboLoopAProtocolID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboLoopAProtocolID.FormattingEnabled = True
        cboLoopAProtocolID.Items.AddRange(New Object() {"0x0 (N/A)", "0x1 (VR12/IMVP7)", "0x2 (VR12.5)", "0x3 (VR12.6)", "0x4 (VR13 with 10mV Table)", "0x5 (IMVP8)", "0x6 (VR12.1)", "0x7 (VR13 with 5 mV Table)", "0x8 (IMVP9)", "0x9 (Others)", "0xA (Others)"})
        cboLoopAProtocolID.Location = New System.Drawing.Point(104, 19)
        cboLoopAProtocolID.Name = "cboLoopAProtocolID"
        cboLoopAProtocolID.Size = New System.Drawing.Size(164, 21)
        cboLoopAProtocolID.TabIndex = 0
        '
        'Label39
        '
        Label39.AutoSize = True
        Label39.Location = New System.Drawing.Point(11, 22)
        Label39.Name = "Label39"
        Label39.Size = New System.Drawing.Size(87, 13)
        Label39.TabIndex = 53
        Label39.Text = "Protocol ID (05h)"
        Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        GroupBox3.Controls.Add(nudLoopAVinFullScale)
        GroupBox3.Controls.Add(Label124)
        GroupBox3.Controls.Add(Label125)
        GroupBox3.Controls.Add(nudLoopAPinMax)
        GroupBox3.Controls.Add(Label36)
        GroupBox3.Controls.Add(Label37)
        GroupBox3.Controls.Add(btnLoopALoadlineSlope)
        GroupBox3.Controls.Add(Label35)
        GroupBox3.Controls.Add(txtLoopALoadlineSlope)
        GroupBox3.Controls.Add(Label34)
        GroupBox3.Controls.Add(Label32)
        GroupBox3.Controls.Add(Label33)
        GroupBox3.Controls.Add(cboLoopAVoutMax)
        GroupBox3.Controls.Add(Label30)
        GroupBox3.Controls.Add(Label31)
        GroupBox3.Controls.Add(cboLoopAVboot)
        GroupBox3.Controls.Add(nudLoopATolerance)
        GroupBox3.Controls.Add(Label28)
        GroupBox3.Controls.Add(Label29)
        GroupBox3.Controls.Add(nudLoopATempMax)
        GroupBox3.Controls.Add(Label26)
        GroupBox3.Controls.Add(Label27)
        GroupBox3.Controls.Add(nudLoopAICCMax)
        GroupBox3.Controls.Add(Label24)
        GroupBox3.Controls.Add(Label25)
        GroupBox3.Controls.Add(Label23)
        GroupBox3.Controls.Add(Label22)
        GroupBox3.Controls.Add(cboLoopASRSlow)
        GroupBox3.Controls.Add(nudLoopASRFast)
        GroupBox3.Controls.Add(Label16)
        GroupBox3.Controls.Add(Label21)
        GroupBox3.Location = New System.Drawing.Point(6, 6)
        GroupBox3.Name = "GroupBox3"
        GroupBox3.Size = New System.Drawing.Size(283, 315)
        GroupBox3.TabIndex = 0
        GroupBox3.TabStop = False
        GroupBox3.Text = "Platform Performance Registers"
        '
        'nudLoopAVinFullScale
        '
        nudLoopAVinFullScale.DecimalPlaces = 2
        nudLoopAVinFullScale.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        nudLoopAVinFullScale.Location = New System.Drawing.Point(136, 282)
        nudLoopAVinFullScale.Maximum = New Decimal(New Integer() {65535, 0, 0, 131072})
        nudLoopAVinFullScale.Name = "nudLoopAVinFullScale"
        nudLoopAVinFullScale.Size = New System.Drawing.Size(67, 20)
        nudLoopAVinFullScale.TabIndex = 51
        nudLoopAVinFullScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopAVinFullScale.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label124
        '
        Label124.AutoSize = True
        Label124.Location = New System.Drawing.Point(205, 286)
        Label124.Name = "Label124"
        Label124.Size = New System.Drawing.Size(14, 13)
        Label124.TabIndex = 53
        Label124.Text = "V"
        '
        'Label125
        '
        Label125.Location = New System.Drawing.Point(6, 286)
        Label125.Name = "Label125"
        Label125.Size = New System.Drawing.Size(128, 13)
        Label125.TabIndex = 52
        Label125.Text = "Vin Full Scale (0Bh/0Ch)"
        Label125.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopAPinMax
        '
        nudLoopAPinMax.Location = New System.Drawing.Point(136, 254)
        nudLoopAPinMax.Name = "nudLoopAPinMax"
        nudLoopAPinMax.Size = New System.Drawing.Size(67, 20)
        nudLoopAPinMax.TabIndex = 8
        nudLoopAPinMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopAPinMax.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label36
        '
        Label36.AutoSize = True
        Label36.Location = New System.Drawing.Point(205, 257)
        Label36.Name = "Label36"
        Label36.Size = New System.Drawing.Size(18, 13)
        Label36.TabIndex = 50
        Label36.Text = "W"
        '
        'Label37
        '
        Label37.Location = New System.Drawing.Point(14, 257)
        Label37.Name = "Label37"
        Label37.Size = New System.Drawing.Size(120, 13)
        Label37.TabIndex = 49
        Label37.Text = "Max Input Power (2Eh)"
        Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnLoopALoadlineSlope
        '
        btnLoopALoadlineSlope.Location = New System.Drawing.Point(230, 224)
        btnLoopALoadlineSlope.Name = "btnLoopALoadlineSlope"
        btnLoopALoadlineSlope.Size = New System.Drawing.Size(38, 23)
        btnLoopALoadlineSlope.TabIndex = 7
        btnLoopALoadlineSlope.Text = "Edit"
        btnLoopALoadlineSlope.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Label35.AutoSize = True
        Label35.Location = New System.Drawing.Point(205, 229)
        Label35.Name = "Label35"
        Label35.Size = New System.Drawing.Size(24, 13)
        Label35.TabIndex = 7
        Label35.Text = "mΩ"
        '
        'txtLoopALoadlineSlope
        '
        txtLoopALoadlineSlope.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtLoopALoadlineSlope.Enabled = False
        txtLoopALoadlineSlope.Location = New System.Drawing.Point(136, 226)
        txtLoopALoadlineSlope.Name = "txtLoopALoadlineSlope"
        txtLoopALoadlineSlope.ReadOnly = True
        txtLoopALoadlineSlope.Size = New System.Drawing.Size(67, 20)
        txtLoopALoadlineSlope.TabIndex = 7
        txtLoopALoadlineSlope.Text = "1.000"
        txtLoopALoadlineSlope.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label34
        '
        Label34.Location = New System.Drawing.Point(25, 229)
        Label34.Name = "Label34"
        Label34.Size = New System.Drawing.Size(109, 13)
        Label34.TabIndex = 45
        Label34.Text = "Loadline Slope (23h)"
        Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Label32.AutoSize = True
        Label32.Location = New System.Drawing.Point(205, 200)
        Label32.Name = "Label32"
        Label32.Size = New System.Drawing.Size(14, 13)
        Label32.TabIndex = 44
        Label32.Text = "V"
        '
        'Label33
        '
        Label33.Location = New System.Drawing.Point(50, 201)
        Label33.Name = "Label33"
        Label33.Size = New System.Drawing.Size(84, 13)
        Label33.TabIndex = 43
        Label33.Text = "Vout Max (30h)"
        Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAVoutMax
        '
        cboLoopAVoutMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboLoopAVoutMax.FormattingEnabled = True
        cboLoopAVoutMax.Location = New System.Drawing.Point(136, 197)
        cboLoopAVoutMax.Name = "cboLoopAVoutMax"
        cboLoopAVoutMax.Size = New System.Drawing.Size(67, 21)
        cboLoopAVoutMax.TabIndex = 6
        '
        'Label30
        '
        Label30.AutoSize = True
        Label30.Location = New System.Drawing.Point(205, 172)
        Label30.Name = "Label30"
        Label30.Size = New System.Drawing.Size(14, 13)
        Label30.TabIndex = 41
        Label30.Text = "V"
        '
        'Label31
        '
        Label31.Location = New System.Drawing.Point(67, 172)
        Label31.Name = "Label31"
        Label31.Size = New System.Drawing.Size(67, 13)
        Label31.TabIndex = 40
        Label31.Text = "Vboot (26h)"
        Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAVboot
        '
        cboLoopAVboot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboLoopAVboot.FormattingEnabled = True
        cboLoopAVboot.Location = New System.Drawing.Point(136, 168)
        cboLoopAVboot.Name = "cboLoopAVboot"
        cboLoopAVboot.Size = New System.Drawing.Size(67, 21)
        cboLoopAVboot.TabIndex = 5
        '
        'nudLoopATolerance
        '
        nudLoopATolerance.Location = New System.Drawing.Point(136, 140)
        nudLoopATolerance.Name = "nudLoopATolerance"
        nudLoopATolerance.Size = New System.Drawing.Size(67, 20)
        nudLoopATolerance.TabIndex = 4
        nudLoopATolerance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopATolerance.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label28
        '
        Label28.AutoSize = True
        Label28.Location = New System.Drawing.Point(205, 143)
        Label28.Name = "Label28"
        Label28.Size = New System.Drawing.Size(22, 13)
        Label28.TabIndex = 37
        Label28.Text = "mV"
        '
        'Label29
        '
        Label29.Location = New System.Drawing.Point(47, 144)
        Label29.Name = "Label29"
        Label29.Size = New System.Drawing.Size(87, 13)
        Label29.TabIndex = 36
        Label29.Text = "Tolerance (27h)"
        Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopATempMax
        '
        nudLoopATempMax.Location = New System.Drawing.Point(136, 112)
        nudLoopATempMax.Name = "nudLoopATempMax"
        nudLoopATempMax.Size = New System.Drawing.Size(67, 20)
        nudLoopATempMax.TabIndex = 3
        nudLoopATempMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopATempMax.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label26
        '
        Label26.AutoSize = True
        Label26.Location = New System.Drawing.Point(205, 115)
        Label26.Name = "Label26"
        Label26.Size = New System.Drawing.Size(18, 13)
        Label26.TabIndex = 34
        Label26.Text = "°C"
        '
        'Label27
        '
        Label27.Location = New System.Drawing.Point(44, 105)
        Label27.Name = "Label27"
        Label27.Size = New System.Drawing.Size(91, 35)
        Label27.TabIndex = 33
        Label27.Text = "Temp Max (22h) VR_HOT"
        Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudLoopAICCMax
        '
        nudLoopAICCMax.Location = New System.Drawing.Point(136, 84)
        nudLoopAICCMax.Name = "nudLoopAICCMax"
        nudLoopAICCMax.Size = New System.Drawing.Size(67, 20)
        nudLoopAICCMax.TabIndex = 2
        nudLoopAICCMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopAICCMax.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label24
        '
        Label24.AutoSize = True
        Label24.Location = New System.Drawing.Point(205, 88)
        Label24.Name = "Label24"
        Label24.Size = New System.Drawing.Size(14, 13)
        Label24.TabIndex = 31
        Label24.Text = "A"
        '
        'Label25
        '
        Label25.Location = New System.Drawing.Point(55, 87)
        Label25.Name = "Label25"
        Label25.Size = New System.Drawing.Size(79, 13)
        Label25.TabIndex = 30
        Label25.Text = "ICC Max (21h)"
        Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Label23.AutoSize = True
        Label23.Location = New System.Drawing.Point(205, 60)
        Label23.Name = "Label23"
        Label23.Size = New System.Drawing.Size(57, 13)
        Label23.TabIndex = 29
        Label23.Text = "of SR-Fast"
        '
        'Label22
        '
        Label22.Location = New System.Drawing.Point(18, 59)
        Label22.Name = "Label22"
        Label22.Size = New System.Drawing.Size(116, 13)
        Label22.TabIndex = 28
        Label22.Text = "SR-Slow Setting (25h)"
        Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopASRSlow
        '
        cboLoopASRSlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboLoopASRSlow.FormattingEnabled = True
        cboLoopASRSlow.Items.AddRange(New Object() {"1/2", "1/4", "1/8", "1/16"})
        cboLoopASRSlow.Location = New System.Drawing.Point(136, 55)
        cboLoopASRSlow.Name = "cboLoopASRSlow"
        cboLoopASRSlow.Size = New System.Drawing.Size(67, 21)
        cboLoopASRSlow.TabIndex = 1
        '
        'nudLoopASRFast
        '
        nudLoopASRFast.Location = New System.Drawing.Point(136, 27)
        nudLoopASRFast.Maximum = New Decimal(New Integer() {55, 0, 0, 0})
        nudLoopASRFast.Name = "nudLoopASRFast"
        nudLoopASRFast.Size = New System.Drawing.Size(67, 20)
        nudLoopASRFast.TabIndex = 0
        nudLoopASRFast.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopASRFast.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label16
        '
        Label16.AutoSize = True
        Label16.Location = New System.Drawing.Point(205, 30)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(38, 13)
        Label16.TabIndex = 25
        Label16.Text = "mV/us"
        '
        'Label21
        '
        Label21.Location = New System.Drawing.Point(57, 30)
        Label21.Name = "Label21"
        Label21.Size = New System.Drawing.Size(77, 13)
        Label21.TabIndex = 23
        Label21.Text = "SR-Fast (24h)"
        Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabLoopASVIDEmulatorThroughI2C
        '
        tabLoopASVIDEmulatorThroughI2C.Controls.Add(pnlLoopATest)
        tabLoopASVIDEmulatorThroughI2C.Controls.Add(pnlLoopAEmulatorHC)
        tabLoopASVIDEmulatorThroughI2C.Controls.Add(Label64)
        tabLoopASVIDEmulatorThroughI2C.Controls.Add(nudLoopAI2CIVID3I)
        tabLoopASVIDEmulatorThroughI2C.Controls.Add(txtLoopAI2CActualPinAlert)
        tabLoopASVIDEmulatorThroughI2C.Controls.Add(Label65)
        tabLoopASVIDEmulatorThroughI2C.Controls.Add(Label47)
        tabLoopASVIDEmulatorThroughI2C.Controls.Add(txtLoopAI2CVID)
        tabLoopASVIDEmulatorThroughI2C.Controls.Add(Label185)
        tabLoopASVIDEmulatorThroughI2C.Controls.Add(cboLoopAI2CIVID1VID)
        tabLoopASVIDEmulatorThroughI2C.Controls.Add(grpLoopAI2CMultiVRConfig)
        tabLoopASVIDEmulatorThroughI2C.Controls.Add(chkLoopAI2CEnabledWriteFunction)
        tabLoopASVIDEmulatorThroughI2C.Controls.Add(nudLoopAI2CIVID2I)
        tabLoopASVIDEmulatorThroughI2C.Controls.Add(grpLoopAI2CWP)
        tabLoopASVIDEmulatorThroughI2C.Controls.Add(cboLoopAI2CIVID3VID)
        tabLoopASVIDEmulatorThroughI2C.Controls.Add(Label184)
        tabLoopASVIDEmulatorThroughI2C.Controls.Add(nudLoopAI2CIVID1I)
        tabLoopASVIDEmulatorThroughI2C.Controls.Add(Label183)
        tabLoopASVIDEmulatorThroughI2C.Controls.Add(cboLoopAI2CIVID2VID)
        tabLoopASVIDEmulatorThroughI2C.Controls.Add(lblLoopAI2CVIDOffset)
        tabLoopASVIDEmulatorThroughI2C.Controls.Add(lblLoopAI2CPowerState)
        tabLoopASVIDEmulatorThroughI2C.Controls.Add(lblLoopAI2CVoutMax)
        tabLoopASVIDEmulatorThroughI2C.Controls.Add(lblLoopAI2CSRSlow)
        tabLoopASVIDEmulatorThroughI2C.Controls.Add(Label45)
        tabLoopASVIDEmulatorThroughI2C.Location = New System.Drawing.Point(4, 22)
        tabLoopASVIDEmulatorThroughI2C.Name = "tabLoopASVIDEmulatorThroughI2C"
        tabLoopASVIDEmulatorThroughI2C.Size = New System.Drawing.Size(601, 408)
        tabLoopASVIDEmulatorThroughI2C.TabIndex = 2
        tabLoopASVIDEmulatorThroughI2C.Text = "SVID Emulator Through I2C                 "
        tabLoopASVIDEmulatorThroughI2C.UseVisualStyleBackColor = True
        '
        'pnlLoopATest
        '
        pnlLoopATest.Controls.Add(cboLoopAI2CPowerState)
        pnlLoopATest.Controls.Add(cboLoopAI2CSRSlow)
        pnlLoopATest.Controls.Add(cboLoopAI2CVoutMax)
        pnlLoopATest.Controls.Add(nudLoopAI2CVIDOffset)
        pnlLoopATest.Controls.Add(lblLoopAI2CVoutMaxUnit)
        pnlLoopATest.Controls.Add(lblLoopAI2CVIDOffsetUnit)
        pnlLoopATest.Enabled = False
        pnlLoopATest.Location = New System.Drawing.Point(133, 41)
        pnlLoopATest.Name = "pnlLoopATest"
        pnlLoopATest.Size = New System.Drawing.Size(129, 111)
        pnlLoopATest.TabIndex = 73
        '
        'cboLoopAI2CPowerState
        '
        cboLoopAI2CPowerState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboLoopAI2CPowerState.FormattingEnabled = True
        cboLoopAI2CPowerState.Items.AddRange(New Object() {"PS0", "PS1", "PS2", "PS3", "PS4"})
        cboLoopAI2CPowerState.Location = New System.Drawing.Point(3, 58)
        cboLoopAI2CPowerState.Name = "cboLoopAI2CPowerState"
        cboLoopAI2CPowerState.Size = New System.Drawing.Size(99, 21)
        cboLoopAI2CPowerState.TabIndex = 3
        '
        'cboLoopAI2CSRSlow
        '
        cboLoopAI2CSRSlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboLoopAI2CSRSlow.FormattingEnabled = True
        cboLoopAI2CSRSlow.Items.AddRange(New Object() {"1/2 of SR-Fast", "1/4 of SR-Fast", "1/8 of SR-Fast", "1/16 of SR-Fast"})
        cboLoopAI2CSRSlow.Location = New System.Drawing.Point(3, 5)
        cboLoopAI2CSRSlow.Name = "cboLoopAI2CSRSlow"
        cboLoopAI2CSRSlow.Size = New System.Drawing.Size(99, 21)
        cboLoopAI2CSRSlow.TabIndex = 1
        '
        'cboLoopAI2CVoutMax
        '
        cboLoopAI2CVoutMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboLoopAI2CVoutMax.FormattingEnabled = True
        cboLoopAI2CVoutMax.Location = New System.Drawing.Point(3, 32)
        cboLoopAI2CVoutMax.Name = "cboLoopAI2CVoutMax"
        cboLoopAI2CVoutMax.Size = New System.Drawing.Size(99, 21)
        cboLoopAI2CVoutMax.TabIndex = 2
        '
        'nudLoopAI2CVIDOffset
        '
        nudLoopAI2CVIDOffset.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        nudLoopAI2CVIDOffset.Location = New System.Drawing.Point(3, 85)
        nudLoopAI2CVIDOffset.Maximum = New Decimal(New Integer() {635, 0, 0, 0})
        nudLoopAI2CVIDOffset.Minimum = New Decimal(New Integer() {640, 0, 0, -2147483648})
        nudLoopAI2CVIDOffset.Name = "nudLoopAI2CVIDOffset"
        nudLoopAI2CVIDOffset.Size = New System.Drawing.Size(99, 20)
        nudLoopAI2CVIDOffset.TabIndex = 4
        nudLoopAI2CVIDOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlLoopAEmulatorHC
        '
        pnlLoopAEmulatorHC.Controls.Add(lblLoopAHcActive)
        pnlLoopAEmulatorHC.Controls.Add(cboLoopAI2cHcActive)
        pnlLoopAEmulatorHC.Controls.Add(nudLoopAI2CPinAlertAdd)
        pnlLoopAEmulatorHC.Controls.Add(Label62)
        pnlLoopAEmulatorHC.Controls.Add(Label63)
        pnlLoopAEmulatorHC.Controls.Add(nudLoopAI2CPinAlert)
        pnlLoopAEmulatorHC.Controls.Add(lblLoopAI2CPinAlert)
        pnlLoopAEmulatorHC.Controls.Add(lblLoopAI2CPinAlertUnit)
        pnlLoopAEmulatorHC.Location = New System.Drawing.Point(7, 167)
        pnlLoopAEmulatorHC.Name = "pnlLoopAEmulatorHC"
        pnlLoopAEmulatorHC.Size = New System.Drawing.Size(258, 96)
        pnlLoopAEmulatorHC.TabIndex = 72
        '
        'lblLoopAHcActive
        '
        lblLoopAHcActive.AutoSize = True
        lblLoopAHcActive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblLoopAHcActive.ForeColor = System.Drawing.Color.Blue
        lblLoopAHcActive.Location = New System.Drawing.Point(1, 67)
        lblLoopAHcActive.Name = "lblLoopAHcActive"
        lblLoopAHcActive.Size = New System.Drawing.Size(127, 13)
        lblLoopAHcActive.TabIndex = 71
        lblLoopAHcActive.Text = "HC_Active (2Ah : b6)"
        lblLoopAHcActive.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAI2cHcActive
        '
        cboLoopAI2cHcActive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboLoopAI2cHcActive.Enabled = False
        cboLoopAI2cHcActive.FormattingEnabled = True
        cboLoopAI2cHcActive.Items.AddRange(New Object() {"Not Active", "Active"})
        cboLoopAI2cHcActive.Location = New System.Drawing.Point(130, 64)
        cboLoopAI2cHcActive.Name = "cboLoopAI2cHcActive"
        cboLoopAI2cHcActive.Size = New System.Drawing.Size(99, 21)
        cboLoopAI2cHcActive.TabIndex = 70
        '
        'nudLoopAI2CPinAlertAdd
        '
        nudLoopAI2CPinAlertAdd.Enabled = False
        nudLoopAI2CPinAlertAdd.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        nudLoopAI2CPinAlertAdd.Location = New System.Drawing.Point(129, 38)
        nudLoopAI2CPinAlertAdd.Maximum = New Decimal(New Integer() {510, 0, 0, 0})
        nudLoopAI2CPinAlertAdd.Name = "nudLoopAI2CPinAlertAdd"
        nudLoopAI2CPinAlertAdd.Size = New System.Drawing.Size(99, 20)
        nudLoopAI2CPinAlertAdd.TabIndex = 64
        nudLoopAI2CPinAlertAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label62
        '
        Label62.AutoSize = True
        Label62.Location = New System.Drawing.Point(232, 41)
        Label62.Name = "Label62"
        Label62.Size = New System.Drawing.Size(18, 13)
        Label62.TabIndex = 66
        Label62.Text = "W"
        '
        'Label63
        '
        Label63.AutoSize = True
        Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label63.ForeColor = System.Drawing.Color.Blue
        Label63.Location = New System.Drawing.Point(13, 41)
        Label63.Name = "Label63"
        Label63.Size = New System.Drawing.Size(114, 13)
        Label63.TabIndex = 65
        Label63.Text = "Pin Alert Add (52h)"
        Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopAI2CPinAlert
        '
        nudLoopAI2CPinAlert.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        nudLoopAI2CPinAlert.Location = New System.Drawing.Point(130, 12)
        nudLoopAI2CPinAlert.Maximum = New Decimal(New Integer() {510, 0, 0, 0})
        nudLoopAI2CPinAlert.Name = "nudLoopAI2CPinAlert"
        nudLoopAI2CPinAlert.Size = New System.Drawing.Size(99, 20)
        nudLoopAI2CPinAlert.TabIndex = 5
        nudLoopAI2CPinAlert.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAI2CPinAlert
        '
        lblLoopAI2CPinAlert.AutoSize = True
        lblLoopAI2CPinAlert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblLoopAI2CPinAlert.ForeColor = System.Drawing.Color.Blue
        lblLoopAI2CPinAlert.Location = New System.Drawing.Point(37, 13)
        lblLoopAI2CPinAlert.Name = "lblLoopAI2CPinAlert"
        lblLoopAI2CPinAlert.Size = New System.Drawing.Size(88, 13)
        lblLoopAI2CPinAlert.TabIndex = 46
        lblLoopAI2CPinAlert.Text = "Pin Alert (2Fh)"
        lblLoopAI2CPinAlert.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAI2CPinAlertUnit
        '
        lblLoopAI2CPinAlertUnit.AutoSize = True
        lblLoopAI2CPinAlertUnit.Location = New System.Drawing.Point(233, 16)
        lblLoopAI2CPinAlertUnit.Name = "lblLoopAI2CPinAlertUnit"
        lblLoopAI2CPinAlertUnit.Size = New System.Drawing.Size(18, 13)
        lblLoopAI2CPinAlertUnit.TabIndex = 47
        lblLoopAI2CPinAlertUnit.Text = "W"
        '
        'Label64
        '
        Label64.AutoSize = True
        Label64.Location = New System.Drawing.Point(241, 284)
        Label64.Name = "Label64"
        Label64.Size = New System.Drawing.Size(18, 13)
        Label64.TabIndex = 69
        Label64.Text = "W"
        '
        'nudLoopAI2CIVID3I
        '
        nudLoopAI2CIVID3I.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        nudLoopAI2CIVID3I.Location = New System.Drawing.Point(535, 166)
        nudLoopAI2CIVID3I.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        nudLoopAI2CIVID3I.Name = "nudLoopAI2CIVID3I"
        nudLoopAI2CIVID3I.Size = New System.Drawing.Size(28, 20)
        nudLoopAI2CIVID3I.TabIndex = 1
        nudLoopAI2CIVID3I.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopAI2CIVID3I.Value = New Decimal(New Integer() {1, 0, 0, 0})
        nudLoopAI2CIVID3I.Visible = False
        '
        'txtLoopAI2CActualPinAlert
        '
        txtLoopAI2CActualPinAlert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtLoopAI2CActualPinAlert.Location = New System.Drawing.Point(136, 281)
        txtLoopAI2CActualPinAlert.Name = "txtLoopAI2CActualPinAlert"
        txtLoopAI2CActualPinAlert.ReadOnly = True
        txtLoopAI2CActualPinAlert.Size = New System.Drawing.Size(99, 20)
        txtLoopAI2CActualPinAlert.TabIndex = 68
        txtLoopAI2CActualPinAlert.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label65
        '
        Label65.AutoSize = True
        Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label65.ForeColor = System.Drawing.Color.Blue
        Label65.Location = New System.Drawing.Point(38, 284)
        Label65.Name = "Label65"
        Label65.Size = New System.Drawing.Size(95, 13)
        Label65.TabIndex = 67
        Label65.Text = "Actual Pin Alert"
        Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Label47.AutoSize = True
        Label47.Location = New System.Drawing.Point(238, 19)
        Label47.Name = "Label47"
        Label47.Size = New System.Drawing.Size(14, 13)
        Label47.TabIndex = 49
        Label47.Text = "V"
        '
        'txtLoopAI2CVID
        '
        txtLoopAI2CVID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtLoopAI2CVID.Enabled = False
        txtLoopAI2CVID.Location = New System.Drawing.Point(135, 15)
        txtLoopAI2CVID.Name = "txtLoopAI2CVID"
        txtLoopAI2CVID.Size = New System.Drawing.Size(99, 20)
        txtLoopAI2CVID.TabIndex = 48
        '
        'Label185
        '
        Label185.AutoSize = True
        Label185.Location = New System.Drawing.Point(569, 167)
        Label185.Name = "Label185"
        Label185.Size = New System.Drawing.Size(14, 13)
        Label185.TabIndex = 63
        Label185.Text = "A"
        Label185.Visible = False
        '
        'cboLoopAI2CIVID1VID
        '
        cboLoopAI2CIVID1VID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboLoopAI2CIVID1VID.FormattingEnabled = True
        cboLoopAI2CIVID1VID.Location = New System.Drawing.Point(535, 30)
        cboLoopAI2CIVID1VID.Name = "cboLoopAI2CIVID1VID"
        cboLoopAI2CIVID1VID.Size = New System.Drawing.Size(28, 21)
        cboLoopAI2CIVID1VID.TabIndex = 1
        cboLoopAI2CIVID1VID.Visible = False
        '
        'grpLoopAI2CMultiVRConfig
        '
        grpLoopAI2CMultiVRConfig.Controls.Add(cboLoopAI2CMultiVRConfigBit1)
        grpLoopAI2CMultiVRConfig.Controls.Add(Label44)
        grpLoopAI2CMultiVRConfig.Controls.Add(cboLoopAI2CMultiVRConfigBit0)
        grpLoopAI2CMultiVRConfig.Controls.Add(Label46)
        grpLoopAI2CMultiVRConfig.Enabled = False
        grpLoopAI2CMultiVRConfig.Location = New System.Drawing.Point(271, 298)
        grpLoopAI2CMultiVRConfig.Name = "grpLoopAI2CMultiVRConfig"
        grpLoopAI2CMultiVRConfig.Size = New System.Drawing.Size(314, 77)
        grpLoopAI2CMultiVRConfig.TabIndex = 8
        grpLoopAI2CMultiVRConfig.TabStop = False
        grpLoopAI2CMultiVRConfig.Text = "Default Multi-VR Config (34h)"
        '
        'cboLoopAI2CMultiVRConfigBit1
        '
        cboLoopAI2CMultiVRConfigBit1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboLoopAI2CMultiVRConfigBit1.FormattingEnabled = True
        cboLoopAI2CMultiVRConfigBit1.Items.AddRange(New Object() {"Unlocked", "Locked"})
        cboLoopAI2CMultiVRConfigBit1.Location = New System.Drawing.Point(157, 46)
        cboLoopAI2CMultiVRConfigBit1.Name = "cboLoopAI2CMultiVRConfigBit1"
        cboLoopAI2CMultiVRConfigBit1.Size = New System.Drawing.Size(135, 21)
        cboLoopAI2CMultiVRConfigBit1.TabIndex = 1
        '
        'Label44
        '
        Label44.AutoSize = True
        Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label44.ForeColor = System.Drawing.Color.Blue
        Label44.Location = New System.Drawing.Point(49, 49)
        Label44.Name = "Label44"
        Label44.Size = New System.Drawing.Size(104, 13)
        Label44.TabIndex = 55
        Label44.Text = "b1: Lock VID/PS"
        Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAI2CMultiVRConfigBit0
        '
        cboLoopAI2CMultiVRConfigBit0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboLoopAI2CMultiVRConfigBit0.FormattingEnabled = True
        cboLoopAI2CMultiVRConfigBit0.Items.AddRange(New Object() {"VR_Ready De-assert", "VR_Ready Assert"})
        cboLoopAI2CMultiVRConfigBit0.Location = New System.Drawing.Point(157, 19)
        cboLoopAI2CMultiVRConfigBit0.Name = "cboLoopAI2CMultiVRConfigBit0"
        cboLoopAI2CMultiVRConfigBit0.Size = New System.Drawing.Size(135, 21)
        cboLoopAI2CMultiVRConfigBit0.TabIndex = 0
        '
        'Label46
        '
        Label46.AutoSize = True
        Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label46.ForeColor = System.Drawing.Color.Blue
        Label46.Location = New System.Drawing.Point(17, 23)
        Label46.Name = "Label46"
        Label46.Size = New System.Drawing.Size(136, 13)
        Label46.TabIndex = 53
        Label46.Text = "b0: When SetVID = 0V"
        Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkLoopAI2CEnabledWriteFunction
        '
        chkLoopAI2CEnabledWriteFunction.AutoSize = True
        chkLoopAI2CEnabledWriteFunction.Location = New System.Drawing.Point(128, 350)
        chkLoopAI2CEnabledWriteFunction.Name = "chkLoopAI2CEnabledWriteFunction"
        chkLoopAI2CEnabledWriteFunction.Size = New System.Drawing.Size(137, 17)
        chkLoopAI2CEnabledWriteFunction.TabIndex = 10
        chkLoopAI2CEnabledWriteFunction.Text = "Enabled Write Function"
        chkLoopAI2CEnabledWriteFunction.UseVisualStyleBackColor = True
        '
        'nudLoopAI2CIVID2I
        '
        nudLoopAI2CIVID2I.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        nudLoopAI2CIVID2I.Location = New System.Drawing.Point(535, 110)
        nudLoopAI2CIVID2I.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        nudLoopAI2CIVID2I.Name = "nudLoopAI2CIVID2I"
        nudLoopAI2CIVID2I.Size = New System.Drawing.Size(28, 20)
        nudLoopAI2CIVID2I.TabIndex = 1
        nudLoopAI2CIVID2I.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopAI2CIVID2I.Value = New Decimal(New Integer() {1, 0, 0, 0})
        nudLoopAI2CIVID2I.Visible = False
        '
        'grpLoopAI2CWP
        '
        grpLoopAI2CWP.Controls.Add(Label163)
        grpLoopAI2CWP.Controls.Add(txtLoopAI2CWP4)
        grpLoopAI2CWP.Controls.Add(Label162)
        grpLoopAI2CWP.Controls.Add(txtLoopAI2CWP3)
        grpLoopAI2CWP.Controls.Add(Label161)
        grpLoopAI2CWP.Controls.Add(txtLoopAI2CWP2)
        grpLoopAI2CWP.Controls.Add(Label159)
        grpLoopAI2CWP.Controls.Add(txtLoopAI2CWP1)
        grpLoopAI2CWP.Controls.Add(Label157)
        grpLoopAI2CWP.Controls.Add(Label61)
        grpLoopAI2CWP.Controls.Add(txtLoopAI2CWP0)
        grpLoopAI2CWP.Controls.Add(Label59)
        grpLoopAI2CWP.Controls.Add(Label60)
        grpLoopAI2CWP.Controls.Add(lblLoopAI2CWP1)
        grpLoopAI2CWP.Controls.Add(lblLoopAI2CWP0)
        grpLoopAI2CWP.Location = New System.Drawing.Point(309, 30)
        grpLoopAI2CWP.Name = "grpLoopAI2CWP"
        grpLoopAI2CWP.Size = New System.Drawing.Size(213, 175)
        grpLoopAI2CWP.TabIndex = 6
        grpLoopAI2CWP.TabStop = False
        grpLoopAI2CWP.Text = "Work Point"
        '
        'Label163
        '
        Label163.AutoSize = True
        Label163.Location = New System.Drawing.Point(169, 137)
        Label163.Name = "Label163"
        Label163.Size = New System.Drawing.Size(14, 13)
        Label163.TabIndex = 83
        Label163.Text = "V"
        '
        'txtLoopAI2CWP4
        '
        txtLoopAI2CWP4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtLoopAI2CWP4.Location = New System.Drawing.Point(90, 133)
        txtLoopAI2CWP4.Name = "txtLoopAI2CWP4"
        txtLoopAI2CWP4.ReadOnly = True
        txtLoopAI2CWP4.Size = New System.Drawing.Size(77, 20)
        txtLoopAI2CWP4.TabIndex = 82
        txtLoopAI2CWP4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label162
        '
        Label162.AutoSize = True
        Label162.Location = New System.Drawing.Point(169, 110)
        Label162.Name = "Label162"
        Label162.Size = New System.Drawing.Size(14, 13)
        Label162.TabIndex = 81
        Label162.Text = "V"
        '
        'txtLoopAI2CWP3
        '
        txtLoopAI2CWP3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtLoopAI2CWP3.Location = New System.Drawing.Point(90, 106)
        txtLoopAI2CWP3.Name = "txtLoopAI2CWP3"
        txtLoopAI2CWP3.ReadOnly = True
        txtLoopAI2CWP3.Size = New System.Drawing.Size(77, 20)
        txtLoopAI2CWP3.TabIndex = 80
        txtLoopAI2CWP3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label161
        '
        Label161.AutoSize = True
        Label161.Location = New System.Drawing.Point(169, 83)
        Label161.Name = "Label161"
        Label161.Size = New System.Drawing.Size(14, 13)
        Label161.TabIndex = 79
        Label161.Text = "V"
        '
        'txtLoopAI2CWP2
        '
        txtLoopAI2CWP2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtLoopAI2CWP2.Location = New System.Drawing.Point(90, 79)
        txtLoopAI2CWP2.Name = "txtLoopAI2CWP2"
        txtLoopAI2CWP2.ReadOnly = True
        txtLoopAI2CWP2.Size = New System.Drawing.Size(77, 20)
        txtLoopAI2CWP2.TabIndex = 78
        txtLoopAI2CWP2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label159
        '
        Label159.AutoSize = True
        Label159.Location = New System.Drawing.Point(169, 56)
        Label159.Name = "Label159"
        Label159.Size = New System.Drawing.Size(14, 13)
        Label159.TabIndex = 77
        Label159.Text = "V"
        '
        'txtLoopAI2CWP1
        '
        txtLoopAI2CWP1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtLoopAI2CWP1.Location = New System.Drawing.Point(90, 52)
        txtLoopAI2CWP1.Name = "txtLoopAI2CWP1"
        txtLoopAI2CWP1.ReadOnly = True
        txtLoopAI2CWP1.Size = New System.Drawing.Size(77, 20)
        txtLoopAI2CWP1.TabIndex = 76
        txtLoopAI2CWP1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label157
        '
        Label157.AutoSize = True
        Label157.Location = New System.Drawing.Point(169, 28)
        Label157.Name = "Label157"
        Label157.Size = New System.Drawing.Size(14, 13)
        Label157.TabIndex = 75
        Label157.Text = "V"
        '
        'Label61
        '
        Label61.AutoSize = True
        Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label61.ForeColor = System.Drawing.Color.Blue
        Label61.Location = New System.Drawing.Point(16, 136)
        Label61.Name = "Label61"
        Label61.Size = New System.Drawing.Size(68, 13)
        Label61.TabIndex = 48
        Label61.Text = "WP4 (3Eh)"
        Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopAI2CWP0
        '
        txtLoopAI2CWP0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtLoopAI2CWP0.Location = New System.Drawing.Point(90, 24)
        txtLoopAI2CWP0.Name = "txtLoopAI2CWP0"
        txtLoopAI2CWP0.ReadOnly = True
        txtLoopAI2CWP0.Size = New System.Drawing.Size(77, 20)
        txtLoopAI2CWP0.TabIndex = 74
        txtLoopAI2CWP0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label59
        '
        Label59.AutoSize = True
        Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label59.ForeColor = System.Drawing.Color.Blue
        Label59.Location = New System.Drawing.Point(16, 109)
        Label59.Name = "Label59"
        Label59.Size = New System.Drawing.Size(69, 13)
        Label59.TabIndex = 46
        Label59.Text = "WP3 (3Dh)"
        Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label60
        '
        Label60.AutoSize = True
        Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label60.ForeColor = System.Drawing.Color.Blue
        Label60.Location = New System.Drawing.Point(16, 82)
        Label60.Name = "Label60"
        Label60.Size = New System.Drawing.Size(68, 13)
        Label60.TabIndex = 44
        Label60.Text = "WP2 (3Ch)"
        Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAI2CWP1
        '
        lblLoopAI2CWP1.AutoSize = True
        lblLoopAI2CWP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblLoopAI2CWP1.ForeColor = System.Drawing.Color.Blue
        lblLoopAI2CWP1.Location = New System.Drawing.Point(16, 55)
        lblLoopAI2CWP1.Name = "lblLoopAI2CWP1"
        lblLoopAI2CWP1.Size = New System.Drawing.Size(68, 13)
        lblLoopAI2CWP1.TabIndex = 42
        lblLoopAI2CWP1.Text = "WP1 (3Bh)"
        lblLoopAI2CWP1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAI2CWP0
        '
        lblLoopAI2CWP0.AutoSize = True
        lblLoopAI2CWP0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblLoopAI2CWP0.ForeColor = System.Drawing.Color.Blue
        lblLoopAI2CWP0.Location = New System.Drawing.Point(16, 28)
        lblLoopAI2CWP0.Name = "lblLoopAI2CWP0"
        lblLoopAI2CWP0.Size = New System.Drawing.Size(68, 13)
        lblLoopAI2CWP0.TabIndex = 40
        lblLoopAI2CWP0.Text = "WP0 (3Ah)"
        lblLoopAI2CWP0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAI2CIVID3VID
        '
        cboLoopAI2CIVID3VID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboLoopAI2CIVID3VID.FormattingEnabled = True
        cboLoopAI2CIVID3VID.Location = New System.Drawing.Point(535, 138)
        cboLoopAI2CIVID3VID.Name = "cboLoopAI2CIVID3VID"
        cboLoopAI2CIVID3VID.Size = New System.Drawing.Size(28, 21)
        cboLoopAI2CIVID3VID.TabIndex = 0
        cboLoopAI2CIVID3VID.Visible = False
        '
        'Label184
        '
        Label184.AutoSize = True
        Label184.Location = New System.Drawing.Point(569, 111)
        Label184.Name = "Label184"
        Label184.Size = New System.Drawing.Size(14, 13)
        Label184.TabIndex = 61
        Label184.Text = "A"
        Label184.Visible = False
        '
        'nudLoopAI2CIVID1I
        '
        nudLoopAI2CIVID1I.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        nudLoopAI2CIVID1I.Location = New System.Drawing.Point(535, 57)
        nudLoopAI2CIVID1I.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        nudLoopAI2CIVID1I.Name = "nudLoopAI2CIVID1I"
        nudLoopAI2CIVID1I.Size = New System.Drawing.Size(28, 20)
        nudLoopAI2CIVID1I.TabIndex = 2
        nudLoopAI2CIVID1I.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopAI2CIVID1I.Value = New Decimal(New Integer() {1, 0, 0, 0})
        nudLoopAI2CIVID1I.Visible = False
        '
        'Label183
        '
        Label183.AutoSize = True
        Label183.Location = New System.Drawing.Point(569, 64)
        Label183.Name = "Label183"
        Label183.Size = New System.Drawing.Size(14, 13)
        Label183.TabIndex = 59
        Label183.Text = "A"
        Label183.Visible = False
        '
        'lblLoopAI2CVIDOffsetUnit
        '
        lblLoopAI2CVIDOffsetUnit.AutoSize = True
        lblLoopAI2CVIDOffsetUnit.Location = New System.Drawing.Point(105, 89)
        lblLoopAI2CVIDOffsetUnit.Name = "lblLoopAI2CVIDOffsetUnit"
        lblLoopAI2CVIDOffsetUnit.Size = New System.Drawing.Size(22, 13)
        lblLoopAI2CVIDOffsetUnit.TabIndex = 44
        lblLoopAI2CVIDOffsetUnit.Text = "mV"
        '
        'cboLoopAI2CIVID2VID
        '
        cboLoopAI2CIVID2VID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboLoopAI2CIVID2VID.FormattingEnabled = True
        cboLoopAI2CIVID2VID.Location = New System.Drawing.Point(535, 83)
        cboLoopAI2CIVID2VID.Name = "cboLoopAI2CIVID2VID"
        cboLoopAI2CIVID2VID.Size = New System.Drawing.Size(28, 21)
        cboLoopAI2CIVID2VID.TabIndex = 0
        cboLoopAI2CIVID2VID.Visible = False
        '
        'lblLoopAI2CVoutMaxUnit
        '
        lblLoopAI2CVoutMaxUnit.AutoSize = True
        lblLoopAI2CVoutMaxUnit.Location = New System.Drawing.Point(106, 38)
        lblLoopAI2CVoutMaxUnit.Name = "lblLoopAI2CVoutMaxUnit"
        lblLoopAI2CVoutMaxUnit.Size = New System.Drawing.Size(14, 13)
        lblLoopAI2CVoutMaxUnit.TabIndex = 43
        lblLoopAI2CVoutMaxUnit.Text = "V"
        '
        'lblLoopAI2CVIDOffset
        '
        lblLoopAI2CVIDOffset.AutoSize = True
        lblLoopAI2CVIDOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblLoopAI2CVIDOffset.ForeColor = System.Drawing.Color.Blue
        lblLoopAI2CVIDOffset.Location = New System.Drawing.Point(30, 130)
        lblLoopAI2CVIDOffset.Name = "lblLoopAI2CVIDOffset"
        lblLoopAI2CVIDOffset.Size = New System.Drawing.Size(99, 13)
        lblLoopAI2CVIDOffset.TabIndex = 42
        lblLoopAI2CVIDOffset.Text = "VID Offset (33h)"
        lblLoopAI2CVIDOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAI2CPowerState
        '
        lblLoopAI2CPowerState.AutoSize = True
        lblLoopAI2CPowerState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblLoopAI2CPowerState.ForeColor = System.Drawing.Color.Blue
        lblLoopAI2CPowerState.Location = New System.Drawing.Point(21, 105)
        lblLoopAI2CPowerState.Name = "lblLoopAI2CPowerState"
        lblLoopAI2CPowerState.Size = New System.Drawing.Size(109, 13)
        lblLoopAI2CPowerState.TabIndex = 40
        lblLoopAI2CPowerState.Text = "Power State (32h)"
        lblLoopAI2CPowerState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAI2CVoutMax
        '
        lblLoopAI2CVoutMax.AutoSize = True
        lblLoopAI2CVoutMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblLoopAI2CVoutMax.ForeColor = System.Drawing.Color.Blue
        lblLoopAI2CVoutMax.Location = New System.Drawing.Point(35, 79)
        lblLoopAI2CVoutMax.Name = "lblLoopAI2CVoutMax"
        lblLoopAI2CVoutMax.Size = New System.Drawing.Size(93, 13)
        lblLoopAI2CVoutMax.TabIndex = 38
        lblLoopAI2CVoutMax.Text = "Vout Max (30h)"
        lblLoopAI2CVoutMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAI2CSRSlow
        '
        lblLoopAI2CSRSlow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblLoopAI2CSRSlow.ForeColor = System.Drawing.Color.Blue
        lblLoopAI2CSRSlow.Location = New System.Drawing.Point(26, 37)
        lblLoopAI2CSRSlow.Name = "lblLoopAI2CSRSlow"
        lblLoopAI2CSRSlow.Size = New System.Drawing.Size(105, 36)
        lblLoopAI2CSRSlow.TabIndex = 36
        lblLoopAI2CSRSlow.Text = "Slow Slew Rate Selection (2Ah)"
        lblLoopAI2CSRSlow.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Label45.AutoSize = True
        Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label45.ForeColor = System.Drawing.Color.Blue
        Label45.Location = New System.Drawing.Point(78, 18)
        Label45.Name = "Label45"
        Label45.Size = New System.Drawing.Size(51, 13)
        Label45.TabIndex = 32
        Label45.Text = "I2C VID"
        Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabLoopB
        '
        tabLoopB.BackColor = System.Drawing.Color.Azure
        tabLoopB.Controls.Add(tbcLoopB)
        tabLoopB.Location = New System.Drawing.Point(4, 22)
        tabLoopB.Name = "tabLoopB"
        tabLoopB.Padding = New System.Windows.Forms.Padding(3)
        tabLoopB.Size = New System.Drawing.Size(654, 446)
        tabLoopB.TabIndex = 1
        tabLoopB.Text = "Loop B"
        '
        'tbcLoopB
        '
        tbcLoopB.Controls.Add(tabLoopBTelemetry)
        tbcLoopB.Controls.Add(tabLoopBSvidSetting)
        tbcLoopB.Controls.Add(tabLoopBSVIDEmulatorThroughI2C)
        tbcLoopB.Location = New System.Drawing.Point(6, 6)
        tbcLoopB.Name = "tbcLoopB"
        tbcLoopB.SelectedIndex = 0
        tbcLoopB.Size = New System.Drawing.Size(609, 434)
        tbcLoopB.TabIndex = 1
        '
        'tabLoopBTelemetry
        '
        tabLoopBTelemetry.Controls.Add(Label68)
        tabLoopBTelemetry.Controls.Add(txtLoopBEnableToSVIDReadyDEC)
        tabLoopBTelemetry.Controls.Add(Label69)
        tabLoopBTelemetry.Controls.Add(Label70)
        tabLoopBTelemetry.Controls.Add(txtLoopBSRSlowDEC)
        tabLoopBTelemetry.Controls.Add(Label71)
        tabLoopBTelemetry.Controls.Add(Label72)
        tabLoopBTelemetry.Controls.Add(txtLoopBTelePin)
        tabLoopBTelemetry.Controls.Add(Label73)
        tabLoopBTelemetry.Controls.Add(txtLoopBTeleIout)
        tabLoopBTelemetry.Controls.Add(Label74)
        tabLoopBTelemetry.Controls.Add(txtLoopBTemperatureHEX)
        tabLoopBTelemetry.Controls.Add(Label75)
        tabLoopBTelemetry.Controls.Add(txtLoopBTeleActualPin)
        tabLoopBTelemetry.Controls.Add(Label76)
        tabLoopBTelemetry.Controls.Add(Label77)
        tabLoopBTelemetry.Controls.Add(txtLoopBTeleActualIout)
        tabLoopBTelemetry.Controls.Add(Label78)
        tabLoopBTelemetry.Controls.Add(txtLoopBTemperatureZoneHEX)
        tabLoopBTelemetry.Controls.Add(Label79)
        tabLoopBTelemetry.Controls.Add(Label80)
        tabLoopBTelemetry.Controls.Add(txtLoopBTemperatureDEC)
        tabLoopBTelemetry.Controls.Add(Label81)
        tabLoopBTelemetry.Controls.Add(GroupBox11)
        tabLoopBTelemetry.Controls.Add(txtLoopBSVIDAddress)
        tabLoopBTelemetry.Controls.Add(Label87)
        tabLoopBTelemetry.Location = New System.Drawing.Point(4, 22)
        tabLoopBTelemetry.Name = "tabLoopBTelemetry"
        tabLoopBTelemetry.Padding = New System.Windows.Forms.Padding(3)
        tabLoopBTelemetry.Size = New System.Drawing.Size(601, 408)
        tabLoopBTelemetry.TabIndex = 0
        tabLoopBTelemetry.Text = "Telemetry"
        tabLoopBTelemetry.UseVisualStyleBackColor = True
        '
        'Label68
        '
        Label68.AutoSize = True
        Label68.Location = New System.Drawing.Point(504, 215)
        Label68.Name = "Label68"
    End Sub
End Class
