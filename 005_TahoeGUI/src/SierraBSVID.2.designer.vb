Partial Class SierraBSVID
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 27)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Data Frame Error"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLoopADataFrameError
        '
        Me.picLoopADataFrameError.BackgroundImage = My.Resources.Resources.WhiteGreen
        Me.picLoopADataFrameError.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopADataFrameError.Location = New System.Drawing.Point(18, 19)
        Me.picLoopADataFrameError.Name = "picLoopADataFrameError"
        Me.picLoopADataFrameError.Size = New System.Drawing.Size(38, 38)
        Me.picLoopADataFrameError.TabIndex = 0
        Me.picLoopADataFrameError.TabStop = False
        '
        'txtLoopASVIDAddress
        '
        Me.txtLoopASVIDAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopASVIDAddress.Location = New System.Drawing.Point(117, 24)
        Me.txtLoopASVIDAddress.Name = "txtLoopASVIDAddress"
        Me.txtLoopASVIDAddress.ReadOnly = True
        Me.txtLoopASVIDAddress.Size = New System.Drawing.Size(28, 20)
        Me.txtLoopASVIDAddress.TabIndex = 1
        Me.txtLoopASVIDAddress.Text = "A"
        Me.txtLoopASVIDAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(38, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "SVID Address"
        '
        'tabLoopASvidSetting
        '
        Me.tabLoopASvidSetting.Controls.Add(Me.Label123)
        Me.tabLoopASvidSetting.Controls.Add(Me.grpVR13HC)
        Me.tabLoopASvidSetting.Controls.Add(Me.cboLoopAVr13HcSupport)
        Me.tabLoopASvidSetting.Controls.Add(Me.chkLoopARejectVIDOverVoutMax)
        Me.tabLoopASvidSetting.Controls.Add(Me.cboLoopASVIDIoutReportScaling)
        Me.tabLoopASvidSetting.Controls.Add(Me.Label43)
        Me.tabLoopASvidSetting.Controls.Add(Me.cboLoopAAllCallSelection)
        Me.tabLoopASvidSetting.Controls.Add(Me.Label42)
        Me.tabLoopASvidSetting.Controls.Add(Me.cboLoopAVIDTable)
        Me.tabLoopASvidSetting.Controls.Add(Me.Label41)
        Me.tabLoopASvidSetting.Controls.Add(Me.GroupBox4)
        Me.tabLoopASvidSetting.Controls.Add(Me.GroupBox2)
        Me.tabLoopASvidSetting.Controls.Add(Me.GroupBox3)
        Me.tabLoopASvidSetting.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopASvidSetting.Name = "tabLoopASvidSetting"
        Me.tabLoopASvidSetting.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopASvidSetting.Size = New System.Drawing.Size(637, 461)
        Me.tabLoopASvidSetting.TabIndex = 1
        Me.tabLoopASvidSetting.Text = "Platform Performance & Identification Register       "
        Me.tabLoopASvidSetting.UseVisualStyleBackColor = True
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(8, 363)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(132, 13)
        Me.Label123.TabIndex = 62
        Me.Label123.Text = "VR13HC Support (2Ah:b7)"
        Me.Label123.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpVR13HC
        '
        Me.grpVR13HC.Controls.Add(Me.nudLoopAIccMaxAdd)
        Me.grpVR13HC.Controls.Add(Me.Label57)
        Me.grpVR13HC.Controls.Add(Me.Label58)
        Me.grpVR13HC.Controls.Add(Me.nudLoopAPinMaxAdd)
        Me.grpVR13HC.Controls.Add(Me.Label53)
        Me.grpVR13HC.Controls.Add(Me.Label54)
        Me.grpVR13HC.Controls.Add(Me.Label51)
        Me.grpVR13HC.Controls.Add(Me.txtLoopAActualPinMax)
        Me.grpVR13HC.Controls.Add(Me.Label52)
        Me.grpVR13HC.Controls.Add(Me.Label50)
        Me.grpVR13HC.Controls.Add(Me.txtLoopAActualIccMax)
        Me.grpVR13HC.Controls.Add(Me.Label49)
        Me.grpVR13HC.Location = New System.Drawing.Point(162, 347)
        Me.grpVR13HC.Name = "grpVR13HC"
        Me.grpVR13HC.Size = New System.Drawing.Size(430, 75)
        Me.grpVR13HC.TabIndex = 62
        Me.grpVR13HC.TabStop = False
        Me.grpVR13HC.Text = "VR13 HC"
        '
        'nudLoopAIccMaxAdd
        '
        Me.nudLoopAIccMaxAdd.Location = New System.Drawing.Point(147, 20)
        Me.nudLoopAIccMaxAdd.Name = "nudLoopAIccMaxAdd"
        Me.nudLoopAIccMaxAdd.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAIccMaxAdd.TabIndex = 58
        Me.nudLoopAIccMaxAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAIccMaxAdd.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(216, 23)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(14, 13)
        Me.Label57.TabIndex = 60
        Me.Label57.Text = "A"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(50, 23)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(94, 13)
        Me.Label58.TabIndex = 59
        Me.Label58.Text = "Icc Max Add (50h)"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopAPinMaxAdd
        '
        Me.nudLoopAPinMaxAdd.Location = New System.Drawing.Point(147, 45)
        Me.nudLoopAPinMaxAdd.Maximum = New Decimal(New Integer() {1020, 0, 0, 0})
        Me.nudLoopAPinMaxAdd.Name = "nudLoopAPinMaxAdd"
        Me.nudLoopAPinMaxAdd.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAPinMaxAdd.TabIndex = 55
        Me.nudLoopAPinMaxAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPinMaxAdd.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(216, 48)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(18, 13)
        Me.Label53.TabIndex = 57
        Me.Label53.Text = "W"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(51, 48)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(94, 13)
        Me.Label54.TabIndex = 56
        Me.Label54.Text = "Pin Max Add (51h)"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(402, 51)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(18, 13)
        Me.Label51.TabIndex = 54
        Me.Label51.Text = "W"
        '
        'txtLoopAActualPinMax
        '
        Me.txtLoopAActualPinMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAActualPinMax.Enabled = False
        Me.txtLoopAActualPinMax.Location = New System.Drawing.Point(333, 47)
        Me.txtLoopAActualPinMax.Name = "txtLoopAActualPinMax"
        Me.txtLoopAActualPinMax.ReadOnly = True
        Me.txtLoopAActualPinMax.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopAActualPinMax.TabIndex = 52
        Me.txtLoopAActualPinMax.Text = "1.000"
        Me.txtLoopAActualPinMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(253, 50)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(78, 13)
        Me.Label52.TabIndex = 53
        Me.Label52.Text = "Actual Pin Max"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(402, 21)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(14, 13)
        Me.Label50.TabIndex = 51
        Me.Label50.Text = "A"
        '
        'txtLoopAActualIccMax
        '
        Me.txtLoopAActualIccMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAActualIccMax.Enabled = False
        Me.txtLoopAActualIccMax.Location = New System.Drawing.Point(333, 17)
        Me.txtLoopAActualIccMax.Name = "txtLoopAActualIccMax"
        Me.txtLoopAActualIccMax.ReadOnly = True
        Me.txtLoopAActualIccMax.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopAActualIccMax.TabIndex = 46
        Me.txtLoopAActualIccMax.Text = "1.000"
        Me.txtLoopAActualIccMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(253, 20)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(78, 13)
        Me.Label49.TabIndex = 47
        Me.Label49.Text = "Actual Icc Max"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAVr13HcSupport
        '
        Me.cboLoopAVr13HcSupport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVr13HcSupport.FormattingEnabled = True
        Me.cboLoopAVr13HcSupport.Items.AddRange(New Object() {"No", "Yes"})
        Me.cboLoopAVr13HcSupport.Location = New System.Drawing.Point(32, 381)
        Me.cboLoopAVr13HcSupport.Name = "cboLoopAVr13HcSupport"
        Me.cboLoopAVr13HcSupport.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopAVr13HcSupport.TabIndex = 61
        '
        'chkLoopARejectVIDOverVoutMax
        '
        Me.chkLoopARejectVIDOverVoutMax.Location = New System.Drawing.Point(312, 282)
        Me.chkLoopARejectVIDOverVoutMax.Name = "chkLoopARejectVIDOverVoutMax"
        Me.chkLoopARejectVIDOverVoutMax.Size = New System.Drawing.Size(251, 44)
        Me.chkLoopARejectVIDOverVoutMax.TabIndex = 6
        Me.chkLoopARejectVIDOverVoutMax.Text = "Enabled VID Reject if SVID+Offset is higher than Vout Max"
        Me.chkLoopARejectVIDOverVoutMax.UseVisualStyleBackColor = True
        '
        'cboLoopASVIDIoutReportScaling
        '
        Me.cboLoopASVIDIoutReportScaling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASVIDIoutReportScaling.FormattingEnabled = True
        Me.cboLoopASVIDIoutReportScaling.Items.AddRange(New Object() {"100%", "97.50%", "95.00%", "92.50%", "90.00%", "87.50%", "85.00%", "82.50%", "80.00%", "77.50%", "75.00%", "72.50%", "70.00%", "67.50%", "65.00%", "62.50%"})
        Me.cboLoopASVIDIoutReportScaling.Location = New System.Drawing.Point(443, 255)
        Me.cboLoopASVIDIoutReportScaling.Name = "cboLoopASVIDIoutReportScaling"
        Me.cboLoopASVIDIoutReportScaling.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopASVIDIoutReportScaling.TabIndex = 5
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(311, 258)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(126, 13)
        Me.Label43.TabIndex = 61
        Me.Label43.Text = "SVID Iout Report Scaling"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAAllCallSelection
        '
        Me.cboLoopAAllCallSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAllCallSelection.FormattingEnabled = True
        Me.cboLoopAAllCallSelection.Items.AddRange(New Object() {"No AllCall", "Addr 0xF", "Addr 0xE", "Both Addr 0xE & 0xF"})
        Me.cboLoopAAllCallSelection.Location = New System.Drawing.Point(443, 228)
        Me.cboLoopAAllCallSelection.Name = "cboLoopAAllCallSelection"
        Me.cboLoopAAllCallSelection.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopAAllCallSelection.TabIndex = 4
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(355, 231)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(82, 13)
        Me.Label42.TabIndex = 59
        Me.Label42.Text = "AllCall Selection"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAVIDTable
        '
        Me.cboLoopAVIDTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVIDTable.FormattingEnabled = True
        Me.cboLoopAVIDTable.Items.AddRange(New Object() {"10mV (VR12.5, VR13)", "5mV", "10mV (IMVP9)"})
        Me.cboLoopAVIDTable.Location = New System.Drawing.Point(443, 201)
        Me.cboLoopAVIDTable.Name = "cboLoopAVIDTable"
        Me.cboLoopAVIDTable.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopAVIDTable.TabIndex = 3
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(382, 204)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(55, 13)
        Me.Label41.TabIndex = 57
        Me.Label41.Text = "VID Table"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cboLoopADefaultMultiVRConfigBit1)
        Me.GroupBox4.Controls.Add(Me.Label40)
        Me.GroupBox4.Controls.Add(Me.cboLoopADefaultMultiVRConfigBit0)
        Me.GroupBox4.Controls.Add(Me.Label38)
        Me.GroupBox4.Location = New System.Drawing.Point(309, 111)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(283, 77)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Default Multi-VR (34h)"
        '
        'cboLoopADefaultMultiVRConfigBit1
        '
        Me.cboLoopADefaultMultiVRConfigBit1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopADefaultMultiVRConfigBit1.FormattingEnabled = True
        Me.cboLoopADefaultMultiVRConfigBit1.Items.AddRange(New Object() {"Unlocked", "Locked"})
        Me.cboLoopADefaultMultiVRConfigBit1.Location = New System.Drawing.Point(133, 46)
        Me.cboLoopADefaultMultiVRConfigBit1.Name = "cboLoopADefaultMultiVRConfigBit1"
        Me.cboLoopADefaultMultiVRConfigBit1.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopADefaultMultiVRConfigBit1.TabIndex = 1
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(37, 50)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(89, 13)
        Me.Label40.TabIndex = 55
        Me.Label40.Text = "b1: Lock VID/PS"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopADefaultMultiVRConfigBit0
        '
        Me.cboLoopADefaultMultiVRConfigBit0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopADefaultMultiVRConfigBit0.FormattingEnabled = True
        Me.cboLoopADefaultMultiVRConfigBit0.Items.AddRange(New Object() {"VR_Ready De-assert", "VR_Ready Assert"})
        Me.cboLoopADefaultMultiVRConfigBit0.Location = New System.Drawing.Point(133, 19)
        Me.cboLoopADefaultMultiVRConfigBit0.Name = "cboLoopADefaultMultiVRConfigBit0"
        Me.cboLoopADefaultMultiVRConfigBit0.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopADefaultMultiVRConfigBit0.TabIndex = 0
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(11, 22)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(116, 13)
        Me.Label38.TabIndex = 53
        Me.Label38.Text = "b0: When SetVID 0.0V"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.nudLoopACapability)
        Me.GroupBox2.Controls.Add(Me.Label153)
        Me.GroupBox2.Controls.Add(Me.cboLoopAProtocolID)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Location = New System.Drawing.Point(309, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(283, 86)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Identification Register (Displayed in HEX)"
        '
        'nudLoopACapability
        '
        Me.nudLoopACapability.Hexadecimal = True
        Me.nudLoopACapability.Location = New System.Drawing.Point(201, 55)
        Me.nudLoopACapability.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopACapability.Name = "nudLoopACapability"
        Me.nudLoopACapability.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopACapability.TabIndex = 54
        Me.nudLoopACapability.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopACapability.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label153
        '
        Me.Label153.Location = New System.Drawing.Point(14, 58)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(182, 13)
        Me.Label153.TabIndex = 55
        Me.Label153.Text = "Capability (06h) (1 byte Hex)"
        Me.Label153.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAProtocolID
        '
        Me.cboLoopAProtocolID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAProtocolID.FormattingEnabled = True
        Me.cboLoopAProtocolID.Items.AddRange(New Object() {"0x0 (N/A)", "0x1 (VR12/IMVP7)", "0x2 (VR12.5)", "0x3 (VR12.6)", "0x4 (VR13 with 10mV Table)", "0x5 (IMVP8)", "0x6 (VR12.1)", "0x7 (VR13 with 5 mV Table)", "0x8 (IMVP9)", "0x9 (Others)", "0xA (Others)"})
        Me.cboLoopAProtocolID.Location = New System.Drawing.Point(104, 19)
        Me.cboLoopAProtocolID.Name = "cboLoopAProtocolID"
        Me.cboLoopAProtocolID.Size = New System.Drawing.Size(164, 21)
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
        Me.GroupBox3.Controls.Add(Me.nudLoopAVinFullScale)
        Me.GroupBox3.Controls.Add(Me.Label124)
        Me.GroupBox3.Controls.Add(Me.Label125)
        Me.GroupBox3.Controls.Add(Me.nudLoopAPinMax)
        Me.GroupBox3.Controls.Add(Me.Label36)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.btnLoopALoadlineSlope)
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
        Me.GroupBox3.Controls.Add(Me.nudLoopAICCMax)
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
        Me.GroupBox3.Size = New System.Drawing.Size(283, 315)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Platform Performance Registers"
        '
        'nudLoopAVinFullScale
        '
        Me.nudLoopAVinFullScale.DecimalPlaces = 2
        Me.nudLoopAVinFullScale.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudLoopAVinFullScale.Location = New System.Drawing.Point(136, 282)
        Me.nudLoopAVinFullScale.Maximum = New Decimal(New Integer() {65535, 0, 0, 131072})
        Me.nudLoopAVinFullScale.Name = "nudLoopAVinFullScale"
        Me.nudLoopAVinFullScale.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAVinFullScale.TabIndex = 51
        Me.nudLoopAVinFullScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAVinFullScale.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(205, 286)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(14, 13)
        Me.Label124.TabIndex = 53
        Me.Label124.Text = "V"
        '
        'Label125
        '
        Me.Label125.Location = New System.Drawing.Point(6, 286)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(128, 13)
        Me.Label125.TabIndex = 52
        Me.Label125.Text = "Vin Full Scale (0Bh/0Ch)"
        Me.Label125.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopAPinMax
        '
        Me.nudLoopAPinMax.Location = New System.Drawing.Point(136, 254)
        Me.nudLoopAPinMax.Name = "nudLoopAPinMax"
        Me.nudLoopAPinMax.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAPinMax.TabIndex = 8
        Me.nudLoopAPinMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPinMax.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(205, 257)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(18, 13)
        Me.Label36.TabIndex = 50
        Me.Label36.Text = "W"
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(14, 257)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(120, 13)
        Me.Label37.TabIndex = 49
        Me.Label37.Text = "Max Input Power (2Eh)"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnLoopALoadlineSlope
        '
        Me.btnLoopALoadlineSlope.Location = New System.Drawing.Point(230, 224)
        Me.btnLoopALoadlineSlope.Name = "btnLoopALoadlineSlope"
        Me.btnLoopALoadlineSlope.Size = New System.Drawing.Size(38, 23)
        Me.btnLoopALoadlineSlope.TabIndex = 7
        Me.btnLoopALoadlineSlope.Text = "Edit"
        Me.btnLoopALoadlineSlope.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(205, 229)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(24, 13)
        Me.Label35.TabIndex = 7
        Me.Label35.Text = "mΩ"
        '
        'txtLoopALoadlineSlope
        '
        Me.txtLoopALoadlineSlope.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopALoadlineSlope.Enabled = False
        Me.txtLoopALoadlineSlope.Location = New System.Drawing.Point(136, 226)
        Me.txtLoopALoadlineSlope.Name = "txtLoopALoadlineSlope"
        Me.txtLoopALoadlineSlope.ReadOnly = True
        Me.txtLoopALoadlineSlope.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopALoadlineSlope.TabIndex = 7
        Me.txtLoopALoadlineSlope.Text = "1.000"
        Me.txtLoopALoadlineSlope.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(25, 229)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(109, 13)
        Me.Label34.TabIndex = 45
        Me.Label34.Text = "Loadline Slope (23h)"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(205, 200)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(14, 13)
        Me.Label32.TabIndex = 44
        Me.Label32.Text = "V"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(50, 201)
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
        Me.cboLoopAVoutMax.Location = New System.Drawing.Point(136, 197)
        Me.cboLoopAVoutMax.Name = "cboLoopAVoutMax"
        Me.cboLoopAVoutMax.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopAVoutMax.TabIndex = 6
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(205, 172)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(14, 13)
        Me.Label30.TabIndex = 41
        Me.Label30.Text = "V"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(67, 172)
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
        Me.cboLoopAVboot.Location = New System.Drawing.Point(136, 168)
        Me.cboLoopAVboot.Name = "cboLoopAVboot"
        Me.cboLoopAVboot.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopAVboot.TabIndex = 5
        '
        'nudLoopATolerance
        '
        Me.nudLoopATolerance.Location = New System.Drawing.Point(136, 140)
        Me.nudLoopATolerance.Name = "nudLoopATolerance"
        Me.nudLoopATolerance.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopATolerance.TabIndex = 4
        Me.nudLoopATolerance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopATolerance.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(205, 143)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(22, 13)
        Me.Label28.TabIndex = 37
        Me.Label28.Text = "mV"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(47, 144)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(87, 13)
        Me.Label29.TabIndex = 36
        Me.Label29.Text = "Tolerance (27h)"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopATempMax
        '
        Me.nudLoopATempMax.Location = New System.Drawing.Point(136, 112)
        Me.nudLoopATempMax.Name = "nudLoopATempMax"
        Me.nudLoopATempMax.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopATempMax.TabIndex = 3
        Me.nudLoopATempMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopATempMax.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(205, 115)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(18, 13)
        Me.Label26.TabIndex = 34
        Me.Label26.Text = "°C"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(44, 105)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(91, 35)
        Me.Label27.TabIndex = 33
        Me.Label27.Text = "Temp Max (22h) VR_HOT"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudLoopAICCMax
        '
        Me.nudLoopAICCMax.Location = New System.Drawing.Point(136, 84)
        Me.nudLoopAICCMax.Name = "nudLoopAICCMax"
        Me.nudLoopAICCMax.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAICCMax.TabIndex = 2
        Me.nudLoopAICCMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAICCMax.Value = New Decimal(New Integer() {60, 0, 0, 0})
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
        'tabLoopASVIDEmulatorThroughI2C
        '
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.pnlLoopATest)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.pnlLoopAEmulatorHC)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.Label64)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.nudLoopAI2CIVID3I)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.txtLoopAI2CActualPinAlert)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.Label65)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.Label47)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.txtLoopAI2CVID)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.Label185)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.cboLoopAI2CIVID1VID)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.grpLoopAI2CMultiVRConfig)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.chkLoopAI2CEnabledWriteFunction)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.nudLoopAI2CIVID2I)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.grpLoopAI2CWP)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.cboLoopAI2CIVID3VID)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.Label184)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.nudLoopAI2CIVID1I)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.Label183)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.cboLoopAI2CIVID2VID)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopAI2CVIDOffset)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopAI2CPowerState)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopAI2CVoutMax)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopAI2CSRSlow)
        Me.tabLoopASVIDEmulatorThroughI2C.Controls.Add(Me.Label45)
        Me.tabLoopASVIDEmulatorThroughI2C.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopASVIDEmulatorThroughI2C.Name = "tabLoopASVIDEmulatorThroughI2C"
        Me.tabLoopASVIDEmulatorThroughI2C.Size = New System.Drawing.Size(637, 461)
        Me.tabLoopASVIDEmulatorThroughI2C.TabIndex = 2
        Me.tabLoopASVIDEmulatorThroughI2C.Text = "SVID Emulator Through I2C                 "
        Me.tabLoopASVIDEmulatorThroughI2C.UseVisualStyleBackColor = True
        '
        'pnlLoopATest
        '
        Me.pnlLoopATest.Controls.Add(Me.cboLoopAI2CPowerState)
        Me.pnlLoopATest.Controls.Add(Me.cboLoopAI2CSRSlow)
        Me.pnlLoopATest.Controls.Add(Me.cboLoopAI2CVoutMax)
        Me.pnlLoopATest.Controls.Add(Me.nudLoopAI2CVIDOffset)
        Me.pnlLoopATest.Controls.Add(Me.lblLoopAI2CVoutMaxUnit)
        Me.pnlLoopATest.Controls.Add(Me.lblLoopAI2CVIDOffsetUnit)
        Me.pnlLoopATest.Enabled = False
        Me.pnlLoopATest.Location = New System.Drawing.Point(133, 41)
        Me.pnlLoopATest.Name = "pnlLoopATest"
        Me.pnlLoopATest.Size = New System.Drawing.Size(141, 111)
        Me.pnlLoopATest.TabIndex = 73
        '
        'cboLoopAI2CPowerState
        '
        Me.cboLoopAI2CPowerState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2CPowerState.FormattingEnabled = True
        Me.cboLoopAI2CPowerState.Items.AddRange(New Object() {"PS0", "PS1", "PS2", "PS3", "PS4"})
        Me.cboLoopAI2CPowerState.Location = New System.Drawing.Point(3, 58)
        Me.cboLoopAI2CPowerState.Name = "cboLoopAI2CPowerState"
        Me.cboLoopAI2CPowerState.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopAI2CPowerState.TabIndex = 3
        '
        'cboLoopAI2CSRSlow
        '
        Me.cboLoopAI2CSRSlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2CSRSlow.FormattingEnabled = True
        Me.cboLoopAI2CSRSlow.Items.AddRange(New Object() {"1/2 of SR-Fast", "1/4 of SR-Fast", "1/8 of SR-Fast", "1/16 of SR-Fast"})
        Me.cboLoopAI2CSRSlow.Location = New System.Drawing.Point(3, 5)
        Me.cboLoopAI2CSRSlow.Name = "cboLoopAI2CSRSlow"
        Me.cboLoopAI2CSRSlow.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopAI2CSRSlow.TabIndex = 1
        '
        'cboLoopAI2CVoutMax
        '
        Me.cboLoopAI2CVoutMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2CVoutMax.FormattingEnabled = True
        Me.cboLoopAI2CVoutMax.Location = New System.Drawing.Point(3, 32)
        Me.cboLoopAI2CVoutMax.Name = "cboLoopAI2CVoutMax"
        Me.cboLoopAI2CVoutMax.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopAI2CVoutMax.TabIndex = 2
        '
        'nudLoopAI2CVIDOffset
        '
        Me.nudLoopAI2CVIDOffset.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAI2CVIDOffset.Location = New System.Drawing.Point(3, 85)
        Me.nudLoopAI2CVIDOffset.Maximum = New Decimal(New Integer() {635, 0, 0, 0})
        Me.nudLoopAI2CVIDOffset.Minimum = New Decimal(New Integer() {640, 0, 0, -2147483648})
        Me.nudLoopAI2CVIDOffset.Name = "nudLoopAI2CVIDOffset"
        Me.nudLoopAI2CVIDOffset.Size = New System.Drawing.Size(99, 20)
        Me.nudLoopAI2CVIDOffset.TabIndex = 4
        Me.nudLoopAI2CVIDOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAI2CVoutMaxUnit
        '
        Me.lblLoopAI2CVoutMaxUnit.AutoSize = True
        Me.lblLoopAI2CVoutMaxUnit.Location = New System.Drawing.Point(105, 38)
        Me.lblLoopAI2CVoutMaxUnit.Name = "lblLoopAI2CVoutMaxUnit"
        Me.lblLoopAI2CVoutMaxUnit.Size = New System.Drawing.Size(14, 13)
        Me.lblLoopAI2CVoutMaxUnit.TabIndex = 43
        Me.lblLoopAI2CVoutMaxUnit.Text = "V"
        '
        'lblLoopAI2CVIDOffsetUnit
        '
        Me.lblLoopAI2CVIDOffsetUnit.AutoSize = True
        Me.lblLoopAI2CVIDOffsetUnit.Location = New System.Drawing.Point(105, 90)
        Me.lblLoopAI2CVIDOffsetUnit.Name = "lblLoopAI2CVIDOffsetUnit"
        Me.lblLoopAI2CVIDOffsetUnit.Size = New System.Drawing.Size(22, 13)
        Me.lblLoopAI2CVIDOffsetUnit.TabIndex = 44
        Me.lblLoopAI2CVIDOffsetUnit.Text = "mV"
        '
        'pnlLoopAEmulatorHC
        '
        Me.pnlLoopAEmulatorHC.Controls.Add(Me.lblLoopAHcActive)
        Me.pnlLoopAEmulatorHC.Controls.Add(Me.cboLoopAI2cHcActive)
        Me.pnlLoopAEmulatorHC.Controls.Add(Me.nudLoopAI2CPinAlertAdd)
        Me.pnlLoopAEmulatorHC.Controls.Add(Me.Label62)
        Me.pnlLoopAEmulatorHC.Controls.Add(Me.Label63)
        Me.pnlLoopAEmulatorHC.Controls.Add(Me.nudLoopAI2CPinAlert)
        Me.pnlLoopAEmulatorHC.Controls.Add(Me.lblLoopAI2CPinAlert)
        Me.pnlLoopAEmulatorHC.Controls.Add(Me.lblLoopAI2CPinAlertUnit)
        Me.pnlLoopAEmulatorHC.Location = New System.Drawing.Point(7, 167)
        Me.pnlLoopAEmulatorHC.Name = "pnlLoopAEmulatorHC"
        Me.pnlLoopAEmulatorHC.Size = New System.Drawing.Size(258, 96)
        Me.pnlLoopAEmulatorHC.TabIndex = 72
        '
        'lblLoopAHcActive
        '
        Me.lblLoopAHcActive.AutoSize = True
        Me.lblLoopAHcActive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAHcActive.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAHcActive.Location = New System.Drawing.Point(1, 67)
        Me.lblLoopAHcActive.Name = "lblLoopAHcActive"
        Me.lblLoopAHcActive.Size = New System.Drawing.Size(127, 13)
        Me.lblLoopAHcActive.TabIndex = 71
        Me.lblLoopAHcActive.Text = "HC_Active (2Ah : b6)"
        Me.lblLoopAHcActive.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAI2cHcActive
        '
        Me.cboLoopAI2cHcActive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2cHcActive.Enabled = False
        Me.cboLoopAI2cHcActive.FormattingEnabled = True
        Me.cboLoopAI2cHcActive.Items.AddRange(New Object() {"Not Active", "Active"})
        Me.cboLoopAI2cHcActive.Location = New System.Drawing.Point(130, 64)
        Me.cboLoopAI2cHcActive.Name = "cboLoopAI2cHcActive"
        Me.cboLoopAI2cHcActive.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopAI2cHcActive.TabIndex = 70
        '
        'nudLoopAI2CPinAlertAdd
        '
        Me.nudLoopAI2CPinAlertAdd.Enabled = False
        Me.nudLoopAI2CPinAlertAdd.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAI2CPinAlertAdd.Location = New System.Drawing.Point(129, 38)
        Me.nudLoopAI2CPinAlertAdd.Maximum = New Decimal(New Integer() {510, 0, 0, 0})
        Me.nudLoopAI2CPinAlertAdd.Name = "nudLoopAI2CPinAlertAdd"
        Me.nudLoopAI2CPinAlertAdd.Size = New System.Drawing.Size(99, 20)
        Me.nudLoopAI2CPinAlertAdd.TabIndex = 64
        Me.nudLoopAI2CPinAlertAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(232, 41)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(18, 13)
        Me.Label62.TabIndex = 66
        Me.Label62.Text = "W"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.Blue
        Me.Label63.Location = New System.Drawing.Point(13, 41)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(114, 13)
        Me.Label63.TabIndex = 65
        Me.Label63.Text = "Pin Alert Add (52h)"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopAI2CPinAlert
        '
        Me.nudLoopAI2CPinAlert.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAI2CPinAlert.Location = New System.Drawing.Point(130, 12)
        Me.nudLoopAI2CPinAlert.Maximum = New Decimal(New Integer() {510, 0, 0, 0})
        Me.nudLoopAI2CPinAlert.Name = "nudLoopAI2CPinAlert"
        Me.nudLoopAI2CPinAlert.Size = New System.Drawing.Size(99, 20)
        Me.nudLoopAI2CPinAlert.TabIndex = 5
        Me.nudLoopAI2CPinAlert.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAI2CPinAlert
        '
        Me.lblLoopAI2CPinAlert.AutoSize = True
        Me.lblLoopAI2CPinAlert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAI2CPinAlert.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAI2CPinAlert.Location = New System.Drawing.Point(37, 13)
        Me.lblLoopAI2CPinAlert.Name = "lblLoopAI2CPinAlert"
        Me.lblLoopAI2CPinAlert.Size = New System.Drawing.Size(88, 13)
        Me.lblLoopAI2CPinAlert.TabIndex = 46
        Me.lblLoopAI2CPinAlert.Text = "Pin Alert (2Fh)"
        Me.lblLoopAI2CPinAlert.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAI2CPinAlertUnit
        '
        Me.lblLoopAI2CPinAlertUnit.AutoSize = True
        Me.lblLoopAI2CPinAlertUnit.Location = New System.Drawing.Point(233, 16)
        Me.lblLoopAI2CPinAlertUnit.Name = "lblLoopAI2CPinAlertUnit"
        Me.lblLoopAI2CPinAlertUnit.Size = New System.Drawing.Size(18, 13)
        Me.lblLoopAI2CPinAlertUnit.TabIndex = 47
        Me.lblLoopAI2CPinAlertUnit.Text = "W"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(241, 284)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(18, 13)
        Me.Label64.TabIndex = 69
        Me.Label64.Text = "W"
        '
        'nudLoopAI2CIVID3I
        '
        Me.nudLoopAI2CIVID3I.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAI2CIVID3I.Location = New System.Drawing.Point(535, 166)
        Me.nudLoopAI2CIVID3I.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAI2CIVID3I.Name = "nudLoopAI2CIVID3I"
        Me.nudLoopAI2CIVID3I.Size = New System.Drawing.Size(28, 20)
        Me.nudLoopAI2CIVID3I.TabIndex = 1
        Me.nudLoopAI2CIVID3I.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAI2CIVID3I.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopAI2CIVID3I.Visible = False
        '
        'txtLoopAI2CActualPinAlert
        '
        Me.txtLoopAI2CActualPinAlert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAI2CActualPinAlert.Location = New System.Drawing.Point(136, 281)
        Me.txtLoopAI2CActualPinAlert.Name = "txtLoopAI2CActualPinAlert"
        Me.txtLoopAI2CActualPinAlert.ReadOnly = True
        Me.txtLoopAI2CActualPinAlert.Size = New System.Drawing.Size(99, 20)
        Me.txtLoopAI2CActualPinAlert.TabIndex = 68
        Me.txtLoopAI2CActualPinAlert.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.Blue
        Me.Label65.Location = New System.Drawing.Point(38, 284)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(95, 13)
        Me.Label65.TabIndex = 67
        Me.Label65.Text = "Actual Pin Alert"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(238, 19)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(14, 13)
        Me.Label47.TabIndex = 49
        Me.Label47.Text = "V"
        '
        'txtLoopAI2CVID
        '
        Me.txtLoopAI2CVID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAI2CVID.Enabled = False
        Me.txtLoopAI2CVID.Location = New System.Drawing.Point(135, 15)
        Me.txtLoopAI2CVID.Name = "txtLoopAI2CVID"
        Me.txtLoopAI2CVID.Size = New System.Drawing.Size(99, 20)
        Me.txtLoopAI2CVID.TabIndex = 48
        '
        'Label185
        '
        Me.Label185.AutoSize = True
        Me.Label185.Location = New System.Drawing.Point(569, 167)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(14, 13)
        Me.Label185.TabIndex = 63
        Me.Label185.Text = "A"
        Me.Label185.Visible = False
        '
        'cboLoopAI2CIVID1VID
        '
        Me.cboLoopAI2CIVID1VID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2CIVID1VID.FormattingEnabled = True
        Me.cboLoopAI2CIVID1VID.Location = New System.Drawing.Point(535, 30)
        Me.cboLoopAI2CIVID1VID.Name = "cboLoopAI2CIVID1VID"
        Me.cboLoopAI2CIVID1VID.Size = New System.Drawing.Size(28, 21)
        Me.cboLoopAI2CIVID1VID.TabIndex = 1
        Me.cboLoopAI2CIVID1VID.Visible = False
        '
        'grpLoopAI2CMultiVRConfig
        '
        Me.grpLoopAI2CMultiVRConfig.Controls.Add(Me.cboLoopAI2CMultiVRConfigBit1)
        Me.grpLoopAI2CMultiVRConfig.Controls.Add(Me.Label44)
        Me.grpLoopAI2CMultiVRConfig.Controls.Add(Me.cboLoopAI2CMultiVRConfigBit0)
        Me.grpLoopAI2CMultiVRConfig.Controls.Add(Me.Label46)
        Me.grpLoopAI2CMultiVRConfig.Enabled = False
        Me.grpLoopAI2CMultiVRConfig.Location = New System.Drawing.Point(271, 298)
        Me.grpLoopAI2CMultiVRConfig.Name = "grpLoopAI2CMultiVRConfig"
        Me.grpLoopAI2CMultiVRConfig.Size = New System.Drawing.Size(314, 77)
        Me.grpLoopAI2CMultiVRConfig.TabIndex = 8
        Me.grpLoopAI2CMultiVRConfig.TabStop = False
        Me.grpLoopAI2CMultiVRConfig.Text = "Default Multi-VR Config (34h)"
        '
        'cboLoopAI2CMultiVRConfigBit1
        '
        Me.cboLoopAI2CMultiVRConfigBit1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2CMultiVRConfigBit1.FormattingEnabled = True
        Me.cboLoopAI2CMultiVRConfigBit1.Items.AddRange(New Object() {"Unlocked", "Locked"})
        Me.cboLoopAI2CMultiVRConfigBit1.Location = New System.Drawing.Point(157, 46)
        Me.cboLoopAI2CMultiVRConfigBit1.Name = "cboLoopAI2CMultiVRConfigBit1"
        Me.cboLoopAI2CMultiVRConfigBit1.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopAI2CMultiVRConfigBit1.TabIndex = 1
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
        'cboLoopAI2CMultiVRConfigBit0
        '
        Me.cboLoopAI2CMultiVRConfigBit0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2CMultiVRConfigBit0.FormattingEnabled = True
        Me.cboLoopAI2CMultiVRConfigBit0.Items.AddRange(New Object() {"VR_Ready De-assert", "VR_Ready Assert"})
        Me.cboLoopAI2CMultiVRConfigBit0.Location = New System.Drawing.Point(157, 19)
        Me.cboLoopAI2CMultiVRConfigBit0.Name = "cboLoopAI2CMultiVRConfigBit0"
        Me.cboLoopAI2CMultiVRConfigBit0.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopAI2CMultiVRConfigBit0.TabIndex = 0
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
        'chkLoopAI2CEnabledWriteFunction
        '
        Me.chkLoopAI2CEnabledWriteFunction.AutoSize = True
        Me.chkLoopAI2CEnabledWriteFunction.Location = New System.Drawing.Point(128, 350)
        Me.chkLoopAI2CEnabledWriteFunction.Name = "chkLoopAI2CEnabledWriteFunction"
        Me.chkLoopAI2CEnabledWriteFunction.Size = New System.Drawing.Size(137, 17)
        Me.chkLoopAI2CEnabledWriteFunction.TabIndex = 10
        Me.chkLoopAI2CEnabledWriteFunction.Text = "Enabled Write Function"
        Me.chkLoopAI2CEnabledWriteFunction.UseVisualStyleBackColor = True
        '
        'nudLoopAI2CIVID2I
        '
        Me.nudLoopAI2CIVID2I.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAI2CIVID2I.Location = New System.Drawing.Point(535, 110)
        Me.nudLoopAI2CIVID2I.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAI2CIVID2I.Name = "nudLoopAI2CIVID2I"
        Me.nudLoopAI2CIVID2I.Size = New System.Drawing.Size(28, 20)
        Me.nudLoopAI2CIVID2I.TabIndex = 1
        Me.nudLoopAI2CIVID2I.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAI2CIVID2I.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopAI2CIVID2I.Visible = False
        '
        'grpLoopAI2CWP
        '
        Me.grpLoopAI2CWP.Controls.Add(Me.Label163)
        Me.grpLoopAI2CWP.Controls.Add(Me.txtLoopAI2CWP4)
        Me.grpLoopAI2CWP.Controls.Add(Me.Label162)
        Me.grpLoopAI2CWP.Controls.Add(Me.txtLoopAI2CWP3)
        Me.grpLoopAI2CWP.Controls.Add(Me.Label161)
        Me.grpLoopAI2CWP.Controls.Add(Me.txtLoopAI2CWP2)
        Me.grpLoopAI2CWP.Controls.Add(Me.Label159)
        Me.grpLoopAI2CWP.Controls.Add(Me.txtLoopAI2CWP1)
        Me.grpLoopAI2CWP.Controls.Add(Me.Label157)
        Me.grpLoopAI2CWP.Controls.Add(Me.Label61)
        Me.grpLoopAI2CWP.Controls.Add(Me.txtLoopAI2CWP0)
        Me.grpLoopAI2CWP.Controls.Add(Me.Label59)
        Me.grpLoopAI2CWP.Controls.Add(Me.Label60)
        Me.grpLoopAI2CWP.Controls.Add(Me.lblLoopAI2CWP1)
        Me.grpLoopAI2CWP.Controls.Add(Me.lblLoopAI2CWP0)
        Me.grpLoopAI2CWP.Location = New System.Drawing.Point(309, 30)
        Me.grpLoopAI2CWP.Name = "grpLoopAI2CWP"
        Me.grpLoopAI2CWP.Size = New System.Drawing.Size(213, 175)
        Me.grpLoopAI2CWP.TabIndex = 6
        Me.grpLoopAI2CWP.TabStop = False
        Me.grpLoopAI2CWP.Text = "Work Point"
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.Location = New System.Drawing.Point(169, 137)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(14, 13)
        Me.Label163.TabIndex = 83
        Me.Label163.Text = "V"
        '
        'txtLoopAI2CWP4
        '
        Me.txtLoopAI2CWP4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAI2CWP4.Location = New System.Drawing.Point(90, 133)
        Me.txtLoopAI2CWP4.Name = "txtLoopAI2CWP4"
        Me.txtLoopAI2CWP4.ReadOnly = True
        Me.txtLoopAI2CWP4.Size = New System.Drawing.Size(77, 20)
        Me.txtLoopAI2CWP4.TabIndex = 82
        Me.txtLoopAI2CWP4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Location = New System.Drawing.Point(169, 110)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(14, 13)
        Me.Label162.TabIndex = 81
        Me.Label162.Text = "V"
        '
        'txtLoopAI2CWP3
        '
        Me.txtLoopAI2CWP3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAI2CWP3.Location = New System.Drawing.Point(90, 106)
        Me.txtLoopAI2CWP3.Name = "txtLoopAI2CWP3"
        Me.txtLoopAI2CWP3.ReadOnly = True
        Me.txtLoopAI2CWP3.Size = New System.Drawing.Size(77, 20)
        Me.txtLoopAI2CWP3.TabIndex = 80
        Me.txtLoopAI2CWP3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Location = New System.Drawing.Point(169, 83)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(14, 13)
        Me.Label161.TabIndex = 79
        Me.Label161.Text = "V"
        '
        'txtLoopAI2CWP2
        '
        Me.txtLoopAI2CWP2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAI2CWP2.Location = New System.Drawing.Point(90, 79)
        Me.txtLoopAI2CWP2.Name = "txtLoopAI2CWP2"
        Me.txtLoopAI2CWP2.ReadOnly = True
        Me.txtLoopAI2CWP2.Size = New System.Drawing.Size(77, 20)
        Me.txtLoopAI2CWP2.TabIndex = 78
        Me.txtLoopAI2CWP2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Location = New System.Drawing.Point(169, 56)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(14, 13)
        Me.Label159.TabIndex = 77
        Me.Label159.Text = "V"
        '
        'txtLoopAI2CWP1
        '
        Me.txtLoopAI2CWP1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAI2CWP1.Location = New System.Drawing.Point(90, 52)
        Me.txtLoopAI2CWP1.Name = "txtLoopAI2CWP1"
        Me.txtLoopAI2CWP1.ReadOnly = True
        Me.txtLoopAI2CWP1.Size = New System.Drawing.Size(77, 20)
        Me.txtLoopAI2CWP1.TabIndex = 76
        Me.txtLoopAI2CWP1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.Location = New System.Drawing.Point(169, 28)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(14, 13)
        Me.Label157.TabIndex = 75
        Me.Label157.Text = "V"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Blue
        Me.Label61.Location = New System.Drawing.Point(16, 136)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(68, 13)
        Me.Label61.TabIndex = 48
        Me.Label61.Text = "WP4 (3Eh)"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopAI2CWP0
        '
        Me.txtLoopAI2CWP0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAI2CWP0.Location = New System.Drawing.Point(90, 24)
        Me.txtLoopAI2CWP0.Name = "txtLoopAI2CWP0"
        Me.txtLoopAI2CWP0.ReadOnly = True
        Me.txtLoopAI2CWP0.Size = New System.Drawing.Size(77, 20)
        Me.txtLoopAI2CWP0.TabIndex = 74
        Me.txtLoopAI2CWP0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Blue
        Me.Label59.Location = New System.Drawing.Point(16, 109)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(69, 13)
        Me.Label59.TabIndex = 46
        Me.Label59.Text = "WP3 (3Dh)"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Blue
        Me.Label60.Location = New System.Drawing.Point(16, 82)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(68, 13)
        Me.Label60.TabIndex = 44
        Me.Label60.Text = "WP2 (3Ch)"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAI2CWP1
        '
        Me.lblLoopAI2CWP1.AutoSize = True
        Me.lblLoopAI2CWP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAI2CWP1.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAI2CWP1.Location = New System.Drawing.Point(16, 55)
        Me.lblLoopAI2CWP1.Name = "lblLoopAI2CWP1"
        Me.lblLoopAI2CWP1.Size = New System.Drawing.Size(68, 13)
        Me.lblLoopAI2CWP1.TabIndex = 42
        Me.lblLoopAI2CWP1.Text = "WP1 (3Bh)"
        Me.lblLoopAI2CWP1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAI2CWP0
        '
        Me.lblLoopAI2CWP0.AutoSize = True
        Me.lblLoopAI2CWP0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAI2CWP0.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAI2CWP0.Location = New System.Drawing.Point(16, 28)
        Me.lblLoopAI2CWP0.Name = "lblLoopAI2CWP0"
        Me.lblLoopAI2CWP0.Size = New System.Drawing.Size(68, 13)
        Me.lblLoopAI2CWP0.TabIndex = 40
        Me.lblLoopAI2CWP0.Text = "WP0 (3Ah)"
        Me.lblLoopAI2CWP0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAI2CIVID3VID
        '
        Me.cboLoopAI2CIVID3VID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2CIVID3VID.FormattingEnabled = True
        Me.cboLoopAI2CIVID3VID.Location = New System.Drawing.Point(535, 138)
        Me.cboLoopAI2CIVID3VID.Name = "cboLoopAI2CIVID3VID"
    End Sub

End Class
