Partial Class SierraSVID
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(257, 241)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(29, 13)
        Me.Label73.TabIndex = 17
        Me.Label73.Text = "HEX"
        'txtLoopBTeleIout
        Me.txtLoopBTeleIout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBTeleIout.Location = New System.Drawing.Point(219, 238)
        Me.txtLoopBTeleIout.Name = "txtLoopBTeleIout"
        Me.txtLoopBTeleIout.ReadOnly = True
        Me.txtLoopBTeleIout.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBTeleIout.TabIndex = 16
        Me.txtLoopBTeleIout.Text = "100"
        Me.txtLoopBTeleIout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label74
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(257, 188)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(29, 13)
        Me.Label74.TabIndex = 15
        Me.Label74.Text = "HEX"
        'txtLoopBTemperatureHEX
        Me.txtLoopBTemperatureHEX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBTemperatureHEX.Location = New System.Drawing.Point(219, 185)
        Me.txtLoopBTemperatureHEX.Name = "txtLoopBTemperatureHEX"
        Me.txtLoopBTemperatureHEX.ReadOnly = True
        Me.txtLoopBTemperatureHEX.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBTemperatureHEX.TabIndex = 14
        Me.txtLoopBTemperatureHEX.Text = "100"
        Me.txtLoopBTemperatureHEX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label75
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(182, 267)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(18, 13)
        Me.Label75.TabIndex = 13
        Me.Label75.Text = "W"
        'txtLoopBTeleActualPin
        Me.txtLoopBTeleActualPin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBTeleActualPin.Location = New System.Drawing.Point(144, 264)
        Me.txtLoopBTeleActualPin.Name = "txtLoopBTeleActualPin"
        Me.txtLoopBTeleActualPin.ReadOnly = True
        Me.txtLoopBTeleActualPin.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBTeleActualPin.TabIndex = 12
        Me.txtLoopBTeleActualPin.Text = "20"
        Me.txtLoopBTeleActualPin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label76
        Me.Label76.Location = New System.Drawing.Point(46, 267)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(94, 13)
        Me.Label76.TabIndex = 11
        Me.Label76.Text = "Pin (1Bh)"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label77
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(182, 241)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(14, 13)
        Me.Label77.TabIndex = 10
        Me.Label77.Text = "A"
        'txtLoopBTeleActualIout
        Me.txtLoopBTeleActualIout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBTeleActualIout.Location = New System.Drawing.Point(144, 238)
        Me.txtLoopBTeleActualIout.Name = "txtLoopBTeleActualIout"
        Me.txtLoopBTeleActualIout.ReadOnly = True
        Me.txtLoopBTeleActualIout.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBTeleActualIout.TabIndex = 9
        Me.txtLoopBTeleActualIout.Text = "20"
        Me.txtLoopBTeleActualIout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label78
        Me.Label78.Location = New System.Drawing.Point(46, 241)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(94, 13)
        Me.Label78.TabIndex = 8
        Me.Label78.Text = "Iout (15h)"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtLoopBTemperatureZoneHEX
        Me.txtLoopBTemperatureZoneHEX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBTemperatureZoneHEX.Location = New System.Drawing.Point(144, 212)
        Me.txtLoopBTemperatureZoneHEX.Name = "txtLoopBTemperatureZoneHEX"
        Me.txtLoopBTemperatureZoneHEX.ReadOnly = True
        Me.txtLoopBTemperatureZoneHEX.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBTemperatureZoneHEX.TabIndex = 7
        Me.txtLoopBTemperatureZoneHEX.Text = "123"
        Me.txtLoopBTemperatureZoneHEX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label79
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(18, 215)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(122, 13)
        Me.Label79.TabIndex = 6
        Me.Label79.Text = "Temperature Zone (12h)"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label80
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(182, 188)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(18, 13)
        Me.Label80.TabIndex = 5
        Me.Label80.Text = "°C"
        'txtLoopBTemperatureDEC
        Me.txtLoopBTemperatureDEC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBTemperatureDEC.Location = New System.Drawing.Point(144, 185)
        Me.txtLoopBTemperatureDEC.Name = "txtLoopBTemperatureDEC"
        Me.txtLoopBTemperatureDEC.ReadOnly = True
        Me.txtLoopBTemperatureDEC.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBTemperatureDEC.TabIndex = 4
        Me.txtLoopBTemperatureDEC.Text = "123"
        Me.txtLoopBTemperatureDEC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label81
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(46, 188)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(94, 13)
        Me.Label81.TabIndex = 3
        Me.Label81.Text = "Temperature (17h)"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'GroupBox11
        Me.GroupBox11.Controls.Add(Me.Label82)
        Me.GroupBox11.Controls.Add(Me.picLoopBVRSettled)
        Me.GroupBox11.Controls.Add(Me.Label83)
        Me.GroupBox11.Controls.Add(Me.picLoopBThermalAlert)
        Me.GroupBox11.Controls.Add(Me.Label84)
        Me.GroupBox11.Controls.Add(Me.picLoopBICCMaxError)
        Me.GroupBox11.Controls.Add(Me.Label85)
        Me.GroupBox11.Controls.Add(Me.picLoopBParityError)
        Me.GroupBox11.Controls.Add(Me.Label86)
        Me.GroupBox11.Controls.Add(Me.picLoopBDataFrameError)
        Me.GroupBox11.Location = New System.Drawing.Point(26, 66)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(350, 91)
        Me.GroupBox11.TabIndex = 2
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Status (11h, 10h)"
        'Label82
        Me.Label82.Location = New System.Drawing.Point(288, 58)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(50, 27)
        Me.Label82.TabIndex = 9
        Me.Label82.Text = "VR Settled"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'picLoopBVRSettled
        Me.picLoopBVRSettled.BackgroundImage = My.Resources.Resources.WhiteGreen
        Me.picLoopBVRSettled.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopBVRSettled.Location = New System.Drawing.Point(294, 19)
        Me.picLoopBVRSettled.Name = "picLoopBVRSettled"
        Me.picLoopBVRSettled.Size = New System.Drawing.Size(38, 38)
        Me.picLoopBVRSettled.TabIndex = 8
        Me.picLoopBVRSettled.TabStop = False
        'Label83
        Me.Label83.Location = New System.Drawing.Point(213, 58)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(63, 27)
        Me.Label83.TabIndex = 7
        Me.Label83.Text = "Thermal Alert"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'picLoopBThermalAlert
        Me.picLoopBThermalAlert.BackgroundImage = My.Resources.Resources.WhiteGreen
        Me.picLoopBThermalAlert.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopBThermalAlert.Location = New System.Drawing.Point(225, 19)
        Me.picLoopBThermalAlert.Name = "picLoopBThermalAlert"
        Me.picLoopBThermalAlert.Size = New System.Drawing.Size(38, 38)
        Me.picLoopBThermalAlert.TabIndex = 6
        Me.picLoopBThermalAlert.TabStop = False
        'Label84
        Me.Label84.Location = New System.Drawing.Point(144, 58)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(63, 27)
        Me.Label84.TabIndex = 5
        Me.Label84.Text = "ICC Max Error"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'picLoopBICCMaxError
        Me.picLoopBICCMaxError.BackgroundImage = My.Resources.Resources.WhiteGreen
        Me.picLoopBICCMaxError.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopBICCMaxError.Location = New System.Drawing.Point(156, 19)
        Me.picLoopBICCMaxError.Name = "picLoopBICCMaxError"
        Me.picLoopBICCMaxError.Size = New System.Drawing.Size(38, 38)
        Me.picLoopBICCMaxError.TabIndex = 4
        Me.picLoopBICCMaxError.TabStop = False
        'Label85
        Me.Label85.Location = New System.Drawing.Point(82, 58)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(50, 27)
        Me.Label85.TabIndex = 3
        Me.Label85.Text = "Parity Error"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'picLoopBParityError
        Me.picLoopBParityError.BackgroundImage = My.Resources.Resources.WhiteGreen
        Me.picLoopBParityError.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopBParityError.Location = New System.Drawing.Point(87, 19)
        Me.picLoopBParityError.Name = "picLoopBParityError"
        Me.picLoopBParityError.Size = New System.Drawing.Size(38, 38)
        Me.picLoopBParityError.TabIndex = 2
        Me.picLoopBParityError.TabStop = False
        'Label86
        Me.Label86.Location = New System.Drawing.Point(1, 58)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(70, 27)
        Me.Label86.TabIndex = 1
        Me.Label86.Text = "Data Frame Error"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'picLoopBDataFrameError
        Me.picLoopBDataFrameError.BackgroundImage = My.Resources.Resources.WhiteGreen
        Me.picLoopBDataFrameError.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopBDataFrameError.Location = New System.Drawing.Point(18, 19)
        Me.picLoopBDataFrameError.Name = "picLoopBDataFrameError"
        Me.picLoopBDataFrameError.Size = New System.Drawing.Size(38, 38)
        Me.picLoopBDataFrameError.TabIndex = 0
        Me.picLoopBDataFrameError.TabStop = False
        'txtLoopBSVIDAddress
        Me.txtLoopBSVIDAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBSVIDAddress.Location = New System.Drawing.Point(117, 24)
        Me.txtLoopBSVIDAddress.Name = "txtLoopBSVIDAddress"
        Me.txtLoopBSVIDAddress.ReadOnly = True
        Me.txtLoopBSVIDAddress.Size = New System.Drawing.Size(28, 20)
        Me.txtLoopBSVIDAddress.TabIndex = 1
        Me.txtLoopBSVIDAddress.Text = "A"
        Me.txtLoopBSVIDAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label87
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(38, 27)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(73, 13)
        Me.Label87.TabIndex = 0
        Me.Label87.Text = "SVID Address"
        'tabLoopBPlatformPerformanceAndIdentificationRegister
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.chkLoopBRejectVIDOverVoutMax)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.cboLoopBSVIDIoutReportScaling)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.Label88)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.cboLoopBAllCallSelection)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.Label89)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.cboLoopBVIDTable)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.Label90)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.GroupBox12)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.GroupBox13)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Controls.Add(Me.GroupBox14)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Name = "tabLoopBPlatformPerformanceAndIdentificationRegister"
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Size = New System.Drawing.Size(601, 408)
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.TabIndex = 1
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.Text = "Platform Performance & Identification Register       "
        Me.tabLoopBPlatformPerformanceAndIdentificationRegister.UseVisualStyleBackColor = True
        'chkLoopBRejectVIDOverVoutMax
        Me.chkLoopBRejectVIDOverVoutMax.Location = New System.Drawing.Point(370, 250)
        Me.chkLoopBRejectVIDOverVoutMax.Name = "chkLoopBRejectVIDOverVoutMax"
        Me.chkLoopBRejectVIDOverVoutMax.Size = New System.Drawing.Size(193, 49)
        Me.chkLoopBRejectVIDOverVoutMax.TabIndex = 6
        Me.chkLoopBRejectVIDOverVoutMax.Text = "Enabled VID Reject if SVID+Offset is higher than Vout Max"
        Me.chkLoopBRejectVIDOverVoutMax.UseVisualStyleBackColor = True
        'cboLoopBSVIDIoutReportScaling
        Me.cboLoopBSVIDIoutReportScaling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSVIDIoutReportScaling.FormattingEnabled = True
        Me.cboLoopBSVIDIoutReportScaling.Items.AddRange(New Object() {"100%", "98.83%", "97.66%", "96.49%", "95.32%", "94.15%", "92.98%", "91.81%", "90.64%", "89.47%", "88.30%", "87.13%", "85.96%", "84.79%", "83.62%", "82.45%"})
        Me.cboLoopBSVIDIoutReportScaling.Location = New System.Drawing.Point(428, 217)
        Me.cboLoopBSVIDIoutReportScaling.Name = "cboLoopBSVIDIoutReportScaling"
        Me.cboLoopBSVIDIoutReportScaling.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopBSVIDIoutReportScaling.TabIndex = 5
        'Label88
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(296, 220)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(126, 13)
        Me.Label88.TabIndex = 61
        Me.Label88.Text = "SVID Iout Report Scaling"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoopBAllCallSelection
        Me.cboLoopBAllCallSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAllCallSelection.FormattingEnabled = True
        Me.cboLoopBAllCallSelection.Items.AddRange(New Object() {"No AllCall", "Addr 0xE", "Addr 0xF", "Both Addr 0xE & 0xF"})
        Me.cboLoopBAllCallSelection.Location = New System.Drawing.Point(428, 190)
        Me.cboLoopBAllCallSelection.Name = "cboLoopBAllCallSelection"
        Me.cboLoopBAllCallSelection.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopBAllCallSelection.TabIndex = 4
        'Label89
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(340, 193)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(82, 13)
        Me.Label89.TabIndex = 59
        Me.Label89.Text = "AllCall Selection"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoopBVIDTable
        Me.cboLoopBVIDTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVIDTable.FormattingEnabled = True
        Me.cboLoopBVIDTable.Items.AddRange(New Object() {"10mV (VR12.5, VR13)", "5mV", "10mV (IMVP9)"})
        Me.cboLoopBVIDTable.Location = New System.Drawing.Point(428, 163)
        Me.cboLoopBVIDTable.Name = "cboLoopBVIDTable"
        Me.cboLoopBVIDTable.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopBVIDTable.TabIndex = 3
        'Label90
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(367, 166)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(55, 13)
        Me.Label90.TabIndex = 57
        Me.Label90.Text = "VID Table"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'GroupBox12
        Me.GroupBox12.Controls.Add(Me.cboLoopBDefaultMultiVRConfigBit1)
        Me.GroupBox12.Controls.Add(Me.Label91)
        Me.GroupBox12.Controls.Add(Me.cboLoopBDefaultMultiVRConfigBit0)
        Me.GroupBox12.Controls.Add(Me.Label92)
        Me.GroupBox12.Location = New System.Drawing.Point(295, 61)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(300, 77)
        Me.GroupBox12.TabIndex = 2
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Default Multi-VR (34h)"
        'cboLoopBDefaultMultiVRConfigBit1
        Me.cboLoopBDefaultMultiVRConfigBit1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBDefaultMultiVRConfigBit1.FormattingEnabled = True
        Me.cboLoopBDefaultMultiVRConfigBit1.Items.AddRange(New Object() {"Unlocked", "Locked"})
        Me.cboLoopBDefaultMultiVRConfigBit1.Location = New System.Drawing.Point(133, 46)
        Me.cboLoopBDefaultMultiVRConfigBit1.Name = "cboLoopBDefaultMultiVRConfigBit1"
        Me.cboLoopBDefaultMultiVRConfigBit1.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopBDefaultMultiVRConfigBit1.TabIndex = 1
        'Label91
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(37, 50)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(89, 13)
        Me.Label91.TabIndex = 55
        Me.Label91.Text = "b1: Lock VID/PS"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoopBDefaultMultiVRConfigBit0
        Me.cboLoopBDefaultMultiVRConfigBit0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBDefaultMultiVRConfigBit0.FormattingEnabled = True
        Me.cboLoopBDefaultMultiVRConfigBit0.Items.AddRange(New Object() {"VR_Ready De-assert", "VR_Ready Assert"})
        Me.cboLoopBDefaultMultiVRConfigBit0.Location = New System.Drawing.Point(133, 19)
        Me.cboLoopBDefaultMultiVRConfigBit0.Name = "cboLoopBDefaultMultiVRConfigBit0"
        Me.cboLoopBDefaultMultiVRConfigBit0.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopBDefaultMultiVRConfigBit0.TabIndex = 0
        'Label92
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(11, 22)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(116, 13)
        Me.Label92.TabIndex = 53
        Me.Label92.Text = "b0: When SetVID 0.0V"
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'GroupBox13
        Me.GroupBox13.Controls.Add(Me.cboLoopBProtocolID)
        Me.GroupBox13.Controls.Add(Me.Label93)
        Me.GroupBox13.Location = New System.Drawing.Point(295, 6)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(300, 49)
        Me.GroupBox13.TabIndex = 1
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Identification Register (Displayed in HEX)"
        'cboLoopBProtocolID
        Me.cboLoopBProtocolID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBProtocolID.FormattingEnabled = True
        Me.cboLoopBProtocolID.Items.AddRange(New Object() {"0x0 (N/A)", "0x1 (VR12/IMVP7)", "0x2 (VR12.5)", "0x3 (VR12.6)", "0x4 (VR13 with 10mV Table)", "0x5 (IMVP8)", "0x6 (VR12.1)", "0x7 (VR13 with 5mV Table)", "0x8 (IMVP9)", "0x9 (Others)", "0xA (Others)"})
        Me.cboLoopBProtocolID.Location = New System.Drawing.Point(104, 19)
        Me.cboLoopBProtocolID.Name = "cboLoopBProtocolID"
        Me.cboLoopBProtocolID.Size = New System.Drawing.Size(164, 21)
        Me.cboLoopBProtocolID.TabIndex = 0
        'Label93
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(11, 22)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(87, 13)
        Me.Label93.TabIndex = 53
        Me.Label93.Text = "Protocol ID (05h)"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'GroupBox14
        Me.GroupBox14.Controls.Add(Me.nudLoopBVinFullScale)
        Me.GroupBox14.Controls.Add(Me.Label126)
        Me.GroupBox14.Controls.Add(Me.Label127)
        Me.GroupBox14.Controls.Add(Me.nudLoopBPinMax)
        Me.GroupBox14.Controls.Add(Me.Label94)
        Me.GroupBox14.Controls.Add(Me.Label95)
        Me.GroupBox14.Controls.Add(Me.btnLoopBLoadlineSlope)
        Me.GroupBox14.Controls.Add(Me.Label96)
        Me.GroupBox14.Controls.Add(Me.txtLoopBLoadlineSlope)
        Me.GroupBox14.Controls.Add(Me.Label97)
        Me.GroupBox14.Controls.Add(Me.Label98)
        Me.GroupBox14.Controls.Add(Me.Label99)
        Me.GroupBox14.Controls.Add(Me.cboLoopBVoutMax)
        Me.GroupBox14.Controls.Add(Me.Label100)
        Me.GroupBox14.Controls.Add(Me.Label101)
        Me.GroupBox14.Controls.Add(Me.cboLoopBVboot)
        Me.GroupBox14.Controls.Add(Me.nudLoopBTolerance)
        Me.GroupBox14.Controls.Add(Me.Label102)
        Me.GroupBox14.Controls.Add(Me.Label103)
        Me.GroupBox14.Controls.Add(Me.nudLoopBTempMax)
        Me.GroupBox14.Controls.Add(Me.Label104)
        Me.GroupBox14.Controls.Add(Me.Label105)
        Me.GroupBox14.Controls.Add(Me.nudLoopBICCMax)
        Me.GroupBox14.Controls.Add(Me.Label106)
        Me.GroupBox14.Controls.Add(Me.Label107)
        Me.GroupBox14.Controls.Add(Me.Label108)
        Me.GroupBox14.Controls.Add(Me.Label109)
        Me.GroupBox14.Controls.Add(Me.cboLoopBSRSlow)
        Me.GroupBox14.Controls.Add(Me.nudLoopBSRFast)
        Me.GroupBox14.Controls.Add(Me.Label110)
        Me.GroupBox14.Controls.Add(Me.Label111)
        Me.GroupBox14.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(283, 311)
        Me.GroupBox14.TabIndex = 0
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Platform Performance Registers"
        'nudLoopBVinFullScale
        Me.nudLoopBVinFullScale.DecimalPlaces = 2
        Me.nudLoopBVinFullScale.Enabled = False
        Me.nudLoopBVinFullScale.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudLoopBVinFullScale.Location = New System.Drawing.Point(136, 281)
        Me.nudLoopBVinFullScale.Maximum = New Decimal(New Integer() {65535, 0, 0, 131072})
        Me.nudLoopBVinFullScale.Name = "nudLoopBVinFullScale"
        Me.nudLoopBVinFullScale.ReadOnly = True
        Me.nudLoopBVinFullScale.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBVinFullScale.TabIndex = 54
        Me.nudLoopBVinFullScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBVinFullScale.Value = New Decimal(New Integer() {60, 0, 0, 0})
        'Label126
        Me.Label126.AutoSize = True
        Me.Label126.Location = New System.Drawing.Point(205, 285)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(14, 13)
        Me.Label126.TabIndex = 56
        Me.Label126.Text = "V"
        'Label127
        Me.Label127.Location = New System.Drawing.Point(3, 285)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(131, 13)
        Me.Label127.TabIndex = 55
        Me.Label127.Text = "Vin Full Scale (0Bh/0Ch)"
        Me.Label127.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'nudLoopBPinMax
        Me.nudLoopBPinMax.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLoopBPinMax.Location = New System.Drawing.Point(136, 254)
        Me.nudLoopBPinMax.Name = "nudLoopBPinMax"
        Me.nudLoopBPinMax.ReadOnly = True
        Me.nudLoopBPinMax.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBPinMax.TabIndex = 8
        Me.nudLoopBPinMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBPinMax.Value = New Decimal(New Integer() {100, 0, 0, 0})
        'Label94
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(205, 257)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(18, 13)
        Me.Label94.TabIndex = 50
        Me.Label94.Text = "W"
        'Label95
        Me.Label95.Location = New System.Drawing.Point(11, 257)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(123, 13)
        Me.Label95.TabIndex = 49
        Me.Label95.Text = "Max Input Power (2Eh)"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'btnLoopBLoadlineSlope
        Me.btnLoopBLoadlineSlope.Location = New System.Drawing.Point(230, 224)
        Me.btnLoopBLoadlineSlope.Name = "btnLoopBLoadlineSlope"
        Me.btnLoopBLoadlineSlope.Size = New System.Drawing.Size(38, 23)
        Me.btnLoopBLoadlineSlope.TabIndex = 7
        Me.btnLoopBLoadlineSlope.Text = "Edit"
        Me.btnLoopBLoadlineSlope.UseVisualStyleBackColor = True
        'Label96
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(205, 229)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(24, 13)
        Me.Label96.TabIndex = 47
        Me.Label96.Text = "mΩ"
        'txtLoopBLoadlineSlope
        Me.txtLoopBLoadlineSlope.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBLoadlineSlope.Enabled = False
        Me.txtLoopBLoadlineSlope.Location = New System.Drawing.Point(136, 226)
        Me.txtLoopBLoadlineSlope.Name = "txtLoopBLoadlineSlope"
        Me.txtLoopBLoadlineSlope.ReadOnly = True
        Me.txtLoopBLoadlineSlope.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopBLoadlineSlope.TabIndex = 46
        Me.txtLoopBLoadlineSlope.Text = "1.000"
        Me.txtLoopBLoadlineSlope.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label97
        Me.Label97.Location = New System.Drawing.Point(22, 230)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(112, 13)
        Me.Label97.TabIndex = 45
        Me.Label97.Text = "Loadline Slope (23h)"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label98
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(205, 201)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(14, 13)
        Me.Label98.TabIndex = 44
        Me.Label98.Text = "V"
        'Label99
        Me.Label99.Location = New System.Drawing.Point(47, 201)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(87, 13)
        Me.Label99.TabIndex = 43
        Me.Label99.Text = "Vout Max (30h)"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoopBVoutMax
        Me.cboLoopBVoutMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVoutMax.FormattingEnabled = True
        Me.cboLoopBVoutMax.Location = New System.Drawing.Point(136, 197)
        Me.cboLoopBVoutMax.Name = "cboLoopBVoutMax"
        Me.cboLoopBVoutMax.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopBVoutMax.TabIndex = 6
        'Label100
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(205, 172)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(14, 13)
        Me.Label100.TabIndex = 41
        Me.Label100.Text = "V"
        'Label101
        Me.Label101.Location = New System.Drawing.Point(64, 172)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(70, 13)
        Me.Label101.TabIndex = 40
        Me.Label101.Text = "Vboot (26h)"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoopBVboot
        Me.cboLoopBVboot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVboot.FormattingEnabled = True
        Me.cboLoopBVboot.Location = New System.Drawing.Point(136, 168)
        Me.cboLoopBVboot.Name = "cboLoopBVboot"
        Me.cboLoopBVboot.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopBVboot.TabIndex = 5
        'nudLoopBTolerance
        Me.nudLoopBTolerance.Location = New System.Drawing.Point(136, 140)
        Me.nudLoopBTolerance.Name = "nudLoopBTolerance"
        Me.nudLoopBTolerance.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBTolerance.TabIndex = 4
        Me.nudLoopBTolerance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBTolerance.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'Label102
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(205, 143)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(22, 13)
        Me.Label102.TabIndex = 37
        Me.Label102.Text = "mV"
        'Label103
        Me.Label103.Location = New System.Drawing.Point(44, 143)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(90, 13)
        Me.Label103.TabIndex = 36
        Me.Label103.Text = "Tolerance (27h)"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'nudLoopBTempMax
        Me.nudLoopBTempMax.Location = New System.Drawing.Point(136, 112)
        Me.nudLoopBTempMax.Name = "nudLoopBTempMax"
        Me.nudLoopBTempMax.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBTempMax.TabIndex = 3
        Me.nudLoopBTempMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBTempMax.Value = New Decimal(New Integer() {60, 0, 0, 0})
        'Label104
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(205, 115)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(18, 13)
        Me.Label104.TabIndex = 34
        Me.Label104.Text = "°C"
        'Label105
        Me.Label105.Location = New System.Drawing.Point(41, 105)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(94, 35)
        Me.Label105.TabIndex = 33
        Me.Label105.Text = "Temp Max (22h) VR_HOT"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'nudLoopBICCMax
        Me.nudLoopBICCMax.Location = New System.Drawing.Point(136, 84)
        Me.nudLoopBICCMax.Name = "nudLoopBICCMax"
        Me.nudLoopBICCMax.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBICCMax.TabIndex = 2
        Me.nudLoopBICCMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBICCMax.Value = New Decimal(New Integer() {60, 0, 0, 0})
        'Label106
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(205, 87)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(14, 13)
        Me.Label106.TabIndex = 31
        Me.Label106.Text = "A"
        'Label107
        Me.Label107.Location = New System.Drawing.Point(52, 87)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(82, 13)
        Me.Label107.TabIndex = 30
        Me.Label107.Text = "ICC Max (21h)"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label108
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(205, 60)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(57, 13)
        Me.Label108.TabIndex = 29
        Me.Label108.Text = "of SR-Fast"
        'Label109
        Me.Label109.Location = New System.Drawing.Point(15, 59)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(119, 13)
        Me.Label109.TabIndex = 28
        Me.Label109.Text = "SR-Slow Setting (25h)"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoopBSRSlow
        Me.cboLoopBSRSlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSRSlow.FormattingEnabled = True
        Me.cboLoopBSRSlow.Items.AddRange(New Object() {"1/2", "1/4", "1/8", "1/16"})
        Me.cboLoopBSRSlow.Location = New System.Drawing.Point(136, 55)
        Me.cboLoopBSRSlow.Name = "cboLoopBSRSlow"
        Me.cboLoopBSRSlow.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopBSRSlow.TabIndex = 1
        'nudLoopBSRFast
        Me.nudLoopBSRFast.Location = New System.Drawing.Point(136, 27)
        Me.nudLoopBSRFast.Maximum = New Decimal(New Integer() {55, 0, 0, 0})
        Me.nudLoopBSRFast.Name = "nudLoopBSRFast"
        Me.nudLoopBSRFast.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBSRFast.TabIndex = 0
        Me.nudLoopBSRFast.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBSRFast.Value = New Decimal(New Integer() {10, 0, 0, 0})
        'Label110
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(205, 30)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(38, 13)
        Me.Label110.TabIndex = 25
        Me.Label110.Text = "mV/us"
        'Label111
        Me.Label111.Location = New System.Drawing.Point(54, 30)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(80, 13)
        Me.Label111.TabIndex = 23
        Me.Label111.Text = "SR-Fast (24h)"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'tabLoopBSVIDEmulatorThroughI2C
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.pnlLoopBTest)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.Label66)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.nudLoopBI2CIVID3I)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.nudLoopBI2CIVID2I)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.nudLoopBI2CIVID1I)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.cboLoopBI2CIVID3VID)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.Label48)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.cboLoopBI2CIVID2VID)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.cboLoopBI2CIVID1VID)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.grpLoopBI2CMultiVRConfig)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.chkLoopBI2CEnabledWriteFunction)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.grpLoopBI2CWP)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.nudLoopBI2CPinAlert)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopBI2CPinAlertUnit)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopBI2CPinAlert)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopBI2CVIDOffsetUnit)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopBI2CVoutMaxUnit)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopBI2CVIDOffset)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopBI2CPowerState)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopBI2CVoutMax)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.Label134)
        Me.tabLoopBSVIDEmulatorThroughI2C.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopBSVIDEmulatorThroughI2C.Name = "tabLoopBSVIDEmulatorThroughI2C"
        Me.tabLoopBSVIDEmulatorThroughI2C.Size = New System.Drawing.Size(601, 408)
        Me.tabLoopBSVIDEmulatorThroughI2C.TabIndex = 2
        Me.tabLoopBSVIDEmulatorThroughI2C.Text = "SVID Emulator Through I2C                 "
        Me.tabLoopBSVIDEmulatorThroughI2C.UseVisualStyleBackColor = True
        'pnlLoopBTest
        Me.pnlLoopBTest.Controls.Add(Me.txtLoopBI2CVID)
        Me.pnlLoopBTest.Controls.Add(Me.cboLoopBI2CSRSlow)
        Me.pnlLoopBTest.Controls.Add(Me.cboLoopBI2CVoutMax)
        Me.pnlLoopBTest.Controls.Add(Me.cboLoopBI2CPowerState)
        Me.pnlLoopBTest.Controls.Add(Me.nudLoopBI2CVIDOffset)
        Me.pnlLoopBTest.Location = New System.Drawing.Point(136, 22)
        Me.pnlLoopBTest.Name = "pnlLoopBTest"
        Me.pnlLoopBTest.Size = New System.Drawing.Size(106, 140)
        Me.pnlLoopBTest.TabIndex = 53
        'txtLoopBI2CVID
        Me.txtLoopBI2CVID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBI2CVID.Enabled = False
        Me.txtLoopBI2CVID.Location = New System.Drawing.Point(3, 4)
        Me.txtLoopBI2CVID.Name = "txtLoopBI2CVID"
        Me.txtLoopBI2CVID.Size = New System.Drawing.Size(99, 20)
        Me.txtLoopBI2CVID.TabIndex = 50
        'cboLoopBI2CSRSlow
        Me.cboLoopBI2CSRSlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CSRSlow.FormattingEnabled = True
        Me.cboLoopBI2CSRSlow.Items.AddRange(New Object() {"1/2 of SR-Fast", "1/4 of SR-Fast", "1/8 of SR-Fast", "1/16 of SR-Fast"})
        Me.cboLoopBI2CSRSlow.Location = New System.Drawing.Point(3, 31)
        Me.cboLoopBI2CSRSlow.Name = "cboLoopBI2CSRSlow"
        Me.cboLoopBI2CSRSlow.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopBI2CSRSlow.TabIndex = 1
        'cboLoopBI2CVoutMax
        Me.cboLoopBI2CVoutMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CVoutMax.FormattingEnabled = True
        Me.cboLoopBI2CVoutMax.Location = New System.Drawing.Point(3, 58)
        Me.cboLoopBI2CVoutMax.Name = "cboLoopBI2CVoutMax"
        Me.cboLoopBI2CVoutMax.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopBI2CVoutMax.TabIndex = 2
        'cboLoopBI2CPowerState
        Me.cboLoopBI2CPowerState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CPowerState.FormattingEnabled = True
        Me.cboLoopBI2CPowerState.Items.AddRange(New Object() {"PS0", "PS1", "PS2", "PS3", "PS4"})
        Me.cboLoopBI2CPowerState.Location = New System.Drawing.Point(3, 85)
        Me.cboLoopBI2CPowerState.Name = "cboLoopBI2CPowerState"
        Me.cboLoopBI2CPowerState.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopBI2CPowerState.TabIndex = 3
        'nudLoopBI2CVIDOffset
        Me.nudLoopBI2CVIDOffset.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBI2CVIDOffset.Location = New System.Drawing.Point(3, 114)
        Me.nudLoopBI2CVIDOffset.Maximum = New Decimal(New Integer() {635, 0, 0, 0})
        Me.nudLoopBI2CVIDOffset.Minimum = New Decimal(New Integer() {640, 0, 0, -2147483648})
        Me.nudLoopBI2CVIDOffset.Name = "nudLoopBI2CVIDOffset"
        Me.nudLoopBI2CVIDOffset.Size = New System.Drawing.Size(99, 20)
        Me.nudLoopBI2CVIDOffset.TabIndex = 4
        Me.nudLoopBI2CVIDOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label66
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.Blue
        Me.Label66.Location = New System.Drawing.Point(29, 47)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(105, 36)
        Me.Label66.TabIndex = 52
        Me.Label66.Text = "Slow Slew Rate Selection (2Ah)"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'nudLoopBI2CIVID3I
        Me.nudLoopBI2CIVID3I.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBI2CIVID3I.Location = New System.Drawing.Point(555, 169)
        Me.nudLoopBI2CIVID3I.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBI2CIVID3I.Name = "nudLoopBI2CIVID3I"
        Me.nudLoopBI2CIVID3I.Size = New System.Drawing.Size(30, 20)
        Me.nudLoopBI2CIVID3I.TabIndex = 1
        Me.nudLoopBI2CIVID3I.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBI2CIVID3I.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBI2CIVID3I.Visible = False
        'nudLoopBI2CIVID2I
        Me.nudLoopBI2CIVID2I.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBI2CIVID2I.Location = New System.Drawing.Point(555, 115)
        Me.nudLoopBI2CIVID2I.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBI2CIVID2I.Name = "nudLoopBI2CIVID2I"
        Me.nudLoopBI2CIVID2I.Size = New System.Drawing.Size(30, 20)
        Me.nudLoopBI2CIVID2I.TabIndex = 1
        Me.nudLoopBI2CIVID2I.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBI2CIVID2I.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBI2CIVID2I.Visible = False
        'nudLoopBI2CIVID1I
        Me.nudLoopBI2CIVID1I.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBI2CIVID1I.Location = New System.Drawing.Point(555, 61)
        Me.nudLoopBI2CIVID1I.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBI2CIVID1I.Name = "nudLoopBI2CIVID1I"
        Me.nudLoopBI2CIVID1I.Size = New System.Drawing.Size(30, 20)
        Me.nudLoopBI2CIVID1I.TabIndex = 1
        Me.nudLoopBI2CIVID1I.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBI2CIVID1I.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBI2CIVID1I.Visible = False
        'cboLoopBI2CIVID3VID
        Me.cboLoopBI2CIVID3VID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CIVID3VID.FormattingEnabled = True
        Me.cboLoopBI2CIVID3VID.Location = New System.Drawing.Point(555, 141)
        Me.cboLoopBI2CIVID3VID.Name = "cboLoopBI2CIVID3VID"
        Me.cboLoopBI2CIVID3VID.Size = New System.Drawing.Size(30, 21)
        Me.cboLoopBI2CIVID3VID.TabIndex = 0
        Me.cboLoopBI2CIVID3VID.Visible = False
        'Label48
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(241, 29)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(14, 13)
        Me.Label48.TabIndex = 51
        Me.Label48.Text = "V"
        'cboLoopBI2CIVID2VID
        Me.cboLoopBI2CIVID2VID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CIVID2VID.FormattingEnabled = True
        Me.cboLoopBI2CIVID2VID.Location = New System.Drawing.Point(555, 87)
        Me.cboLoopBI2CIVID2VID.Name = "cboLoopBI2CIVID2VID"
        Me.cboLoopBI2CIVID2VID.Size = New System.Drawing.Size(30, 21)
        Me.cboLoopBI2CIVID2VID.TabIndex = 0
        Me.cboLoopBI2CIVID2VID.Visible = False
        'cboLoopBI2CIVID1VID
        Me.cboLoopBI2CIVID1VID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CIVID1VID.FormattingEnabled = True
        Me.cboLoopBI2CIVID1VID.Location = New System.Drawing.Point(555, 33)
        Me.cboLoopBI2CIVID1VID.Name = "cboLoopBI2CIVID1VID"
        Me.cboLoopBI2CIVID1VID.Size = New System.Drawing.Size(30, 21)
        Me.cboLoopBI2CIVID1VID.TabIndex = 0
        Me.cboLoopBI2CIVID1VID.Visible = False
        'grpLoopBI2CMultiVRConfig
        Me.grpLoopBI2CMultiVRConfig.Controls.Add(Me.cboLoopBI2CMultiVRConfigBit1)
        Me.grpLoopBI2CMultiVRConfig.Controls.Add(Me.Label55)
        Me.grpLoopBI2CMultiVRConfig.Controls.Add(Me.cboLoopBI2CMultiVRConfigBit0)
        Me.grpLoopBI2CMultiVRConfig.Controls.Add(Me.Label56)
        Me.grpLoopBI2CMultiVRConfig.Location = New System.Drawing.Point(271, 298)
        Me.grpLoopBI2CMultiVRConfig.Name = "grpLoopBI2CMultiVRConfig"
        Me.grpLoopBI2CMultiVRConfig.Size = New System.Drawing.Size(314, 77)
        Me.grpLoopBI2CMultiVRConfig.TabIndex = 8
        Me.grpLoopBI2CMultiVRConfig.TabStop = False
        Me.grpLoopBI2CMultiVRConfig.Text = "Default Multi-VR Config (34h)"
        'cboLoopBI2CMultiVRConfigBit1
        Me.cboLoopBI2CMultiVRConfigBit1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CMultiVRConfigBit1.FormattingEnabled = True
        Me.cboLoopBI2CMultiVRConfigBit1.Items.AddRange(New Object() {"Unlocked", "Locked"})
        Me.cboLoopBI2CMultiVRConfigBit1.Location = New System.Drawing.Point(157, 46)
        Me.cboLoopBI2CMultiVRConfigBit1.Name = "cboLoopBI2CMultiVRConfigBit1"
        Me.cboLoopBI2CMultiVRConfigBit1.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopBI2CMultiVRConfigBit1.TabIndex = 1
        'Label55
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Blue
        Me.Label55.Location = New System.Drawing.Point(34, 49)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(119, 13)
        Me.Label55.TabIndex = 55
        Me.Label55.Text = "b1: Lock VID/PS"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoopBI2CMultiVRConfigBit0
        Me.cboLoopBI2CMultiVRConfigBit0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CMultiVRConfigBit0.FormattingEnabled = True
        Me.cboLoopBI2CMultiVRConfigBit0.Items.AddRange(New Object() {"VR_Ready De-assert", "VR_Ready Assert"})
        Me.cboLoopBI2CMultiVRConfigBit0.Location = New System.Drawing.Point(157, 19)
        Me.cboLoopBI2CMultiVRConfigBit0.Name = "cboLoopBI2CMultiVRConfigBit0"
        Me.cboLoopBI2CMultiVRConfigBit0.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopBI2CMultiVRConfigBit0.TabIndex = 0
        'Label56
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Blue
        Me.Label56.Location = New System.Drawing.Point(7, 23)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(146, 13)
        Me.Label56.TabIndex = 53
        Me.Label56.Text = "b0: When SetVID = 0V"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'chkLoopBI2CEnabledWriteFunction
        Me.chkLoopBI2CEnabledWriteFunction.AutoSize = True
        Me.chkLoopBI2CEnabledWriteFunction.Checked = True
        Me.chkLoopBI2CEnabledWriteFunction.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLoopBI2CEnabledWriteFunction.Location = New System.Drawing.Point(85, 348)
        Me.chkLoopBI2CEnabledWriteFunction.Name = "chkLoopBI2CEnabledWriteFunction"
        Me.chkLoopBI2CEnabledWriteFunction.Size = New System.Drawing.Size(137, 17)
        Me.chkLoopBI2CEnabledWriteFunction.TabIndex = 10
        Me.chkLoopBI2CEnabledWriteFunction.Text = "Enabled Write Function"
        Me.chkLoopBI2CEnabledWriteFunction.UseVisualStyleBackColor = True
        'grpLoopBI2CWP
        Me.grpLoopBI2CWP.Controls.Add(Me.Label118)
        Me.grpLoopBI2CWP.Controls.Add(Me.cboLoopBI2CWP4)
        Me.grpLoopBI2CWP.Controls.Add(Me.Label119)
        Me.grpLoopBI2CWP.Controls.Add(Me.cboLoopBI2CWP3)
        Me.grpLoopBI2CWP.Controls.Add(Me.Label120)
        Me.grpLoopBI2CWP.Controls.Add(Me.cboLoopBI2CWP2)
        Me.grpLoopBI2CWP.Controls.Add(Me.Label121)
        Me.grpLoopBI2CWP.Controls.Add(Me.cboLoopBI2CWP1)
        Me.grpLoopBI2CWP.Controls.Add(Me.Label122)
        Me.grpLoopBI2CWP.Controls.Add(Me.cboLoopBI2CWP0)
        Me.grpLoopBI2CWP.Enabled = False
        Me.grpLoopBI2CWP.Location = New System.Drawing.Point(309, 30)
        Me.grpLoopBI2CWP.Name = "grpLoopBI2CWP"
        Me.grpLoopBI2CWP.Size = New System.Drawing.Size(213, 175)
        Me.grpLoopBI2CWP.TabIndex = 6
        Me.grpLoopBI2CWP.TabStop = False
        Me.grpLoopBI2CWP.Text = "Work Point"
        'Label118
        Me.Label118.AutoSize = True
        Me.Label118.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.ForeColor = System.Drawing.Color.Blue
        Me.Label118.Location = New System.Drawing.Point(16, 136)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(68, 13)
        Me.Label118.TabIndex = 48
        Me.Label118.Text = "WP4 (3Eh)"
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoopBI2CWP4
        Me.cboLoopBI2CWP4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CWP4.FormattingEnabled = True
        Me.cboLoopBI2CWP4.Location = New System.Drawing.Point(89, 131)
        Me.cboLoopBI2CWP4.Name = "cboLoopBI2CWP4"
        Me.cboLoopBI2CWP4.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopBI2CWP4.TabIndex = 4
        'Label119
        Me.Label119.AutoSize = True
        Me.Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.ForeColor = System.Drawing.Color.Blue
        Me.Label119.Location = New System.Drawing.Point(16, 109)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(69, 13)
        Me.Label119.TabIndex = 46
        Me.Label119.Text = "WP3 (3Dh)"
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoopBI2CWP3
        Me.cboLoopBI2CWP3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CWP3.FormattingEnabled = True
        Me.cboLoopBI2CWP3.Location = New System.Drawing.Point(89, 104)
        Me.cboLoopBI2CWP3.Name = "cboLoopBI2CWP3"
        Me.cboLoopBI2CWP3.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopBI2CWP3.TabIndex = 3
        'Label120
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.ForeColor = System.Drawing.Color.Blue
        Me.Label120.Location = New System.Drawing.Point(16, 82)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(68, 13)
        Me.Label120.TabIndex = 44
        Me.Label120.Text = "WP2 (3Ch)"
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoopBI2CWP2
        Me.cboLoopBI2CWP2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CWP2.FormattingEnabled = True
        Me.cboLoopBI2CWP2.Location = New System.Drawing.Point(89, 77)
        Me.cboLoopBI2CWP2.Name = "cboLoopBI2CWP2"
        Me.cboLoopBI2CWP2.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopBI2CWP2.TabIndex = 2
        'Label121
        Me.Label121.AutoSize = True
        Me.Label121.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.ForeColor = System.Drawing.Color.Blue
        Me.Label121.Location = New System.Drawing.Point(16, 55)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(68, 13)
        Me.Label121.TabIndex = 42
        Me.Label121.Text = "WP1 (3Bh)"
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoopBI2CWP1
        Me.cboLoopBI2CWP1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CWP1.FormattingEnabled = True
        Me.cboLoopBI2CWP1.Location = New System.Drawing.Point(89, 50)
        Me.cboLoopBI2CWP1.Name = "cboLoopBI2CWP1"
        Me.cboLoopBI2CWP1.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopBI2CWP1.TabIndex = 1
        'Label122
        Me.Label122.AutoSize = True
        Me.Label122.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.ForeColor = System.Drawing.Color.Blue
        Me.Label122.Location = New System.Drawing.Point(16, 28)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(68, 13)
        Me.Label122.TabIndex = 40
        Me.Label122.Text = "WP0 (3Ah)"
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoopBI2CWP0
        Me.cboLoopBI2CWP0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CWP0.FormattingEnabled = True
        Me.cboLoopBI2CWP0.Location = New System.Drawing.Point(89, 23)
        Me.cboLoopBI2CWP0.Name = "cboLoopBI2CWP0"
        Me.cboLoopBI2CWP0.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopBI2CWP0.TabIndex = 0
        'nudLoopBI2CPinAlert
        Me.nudLoopBI2CPinAlert.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopBI2CPinAlert.Location = New System.Drawing.Point(136, 166)
        Me.nudLoopBI2CPinAlert.Maximum = New Decimal(New Integer() {510, 0, 0, 0})
        Me.nudLoopBI2CPinAlert.Name = "nudLoopBI2CPinAlert"
        Me.nudLoopBI2CPinAlert.Size = New System.Drawing.Size(99, 20)
        Me.nudLoopBI2CPinAlert.TabIndex = 5
        Me.nudLoopBI2CPinAlert.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'lblLoopBI2CPinAlertUnit
        Me.lblLoopBI2CPinAlertUnit.AutoSize = True
        Me.lblLoopBI2CPinAlertUnit.Location = New System.Drawing.Point(241, 167)
        Me.lblLoopBI2CPinAlertUnit.Name = "lblLoopBI2CPinAlertUnit"
        Me.lblLoopBI2CPinAlertUnit.Size = New System.Drawing.Size(18, 13)
        Me.lblLoopBI2CPinAlertUnit.TabIndex = 47
        Me.lblLoopBI2CPinAlertUnit.Text = "W"
        'lblLoopBI2CPinAlert
        Me.lblLoopBI2CPinAlert.AutoSize = True
        Me.lblLoopBI2CPinAlert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBI2CPinAlert.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBI2CPinAlert.Location = New System.Drawing.Point(43, 167)
        Me.lblLoopBI2CPinAlert.Name = "lblLoopBI2CPinAlert"
        Me.lblLoopBI2CPinAlert.Size = New System.Drawing.Size(88, 13)
        Me.lblLoopBI2CPinAlert.TabIndex = 46
        Me.lblLoopBI2CPinAlert.Text = "Pin Alert (2Fh)"
        Me.lblLoopBI2CPinAlert.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblLoopBI2CVIDOffsetUnit
        Me.lblLoopBI2CVIDOffsetUnit.AutoSize = True
        Me.lblLoopBI2CVIDOffsetUnit.Location = New System.Drawing.Point(241, 140)
        Me.lblLoopBI2CVIDOffsetUnit.Name = "lblLoopBI2CVIDOffsetUnit"
        Me.lblLoopBI2CVIDOffsetUnit.Size = New System.Drawing.Size(22, 13)
        Me.lblLoopBI2CVIDOffsetUnit.TabIndex = 44
        Me.lblLoopBI2CVIDOffsetUnit.Text = "mV"
        'lblLoopBI2CVoutMaxUnit
        Me.lblLoopBI2CVoutMaxUnit.AutoSize = True
        Me.lblLoopBI2CVoutMaxUnit.Location = New System.Drawing.Point(241, 84)
        Me.lblLoopBI2CVoutMaxUnit.Name = "lblLoopBI2CVoutMaxUnit"
        Me.lblLoopBI2CVoutMaxUnit.Size = New System.Drawing.Size(14, 13)
        Me.lblLoopBI2CVoutMaxUnit.TabIndex = 43
        Me.lblLoopBI2CVoutMaxUnit.Text = "V"
        'lblLoopBI2CVIDOffset
        Me.lblLoopBI2CVIDOffset.AutoSize = True
        Me.lblLoopBI2CVIDOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBI2CVIDOffset.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBI2CVIDOffset.Location = New System.Drawing.Point(33, 139)
        Me.lblLoopBI2CVIDOffset.Name = "lblLoopBI2CVIDOffset"
        Me.lblLoopBI2CVIDOffset.Size = New System.Drawing.Size(99, 13)
        Me.lblLoopBI2CVIDOffset.TabIndex = 42
        Me.lblLoopBI2CVIDOffset.Text = "VID Offset (33h)"
        Me.lblLoopBI2CVIDOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblLoopBI2CPowerState
        Me.lblLoopBI2CPowerState.AutoSize = True
        Me.lblLoopBI2CPowerState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBI2CPowerState.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBI2CPowerState.Location = New System.Drawing.Point(24, 112)
        Me.lblLoopBI2CPowerState.Name = "lblLoopBI2CPowerState"
        Me.lblLoopBI2CPowerState.Size = New System.Drawing.Size(109, 13)
        Me.lblLoopBI2CPowerState.TabIndex = 40
        Me.lblLoopBI2CPowerState.Text = "Power State (32h)"
        Me.lblLoopBI2CPowerState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblLoopBI2CVoutMax
        Me.lblLoopBI2CVoutMax.AutoSize = True
        Me.lblLoopBI2CVoutMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBI2CVoutMax.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBI2CVoutMax.Location = New System.Drawing.Point(38, 85)
        Me.lblLoopBI2CVoutMax.Name = "lblLoopBI2CVoutMax"
        Me.lblLoopBI2CVoutMax.Size = New System.Drawing.Size(93, 13)
        Me.lblLoopBI2CVoutMax.TabIndex = 38
        Me.lblLoopBI2CVoutMax.Text = "Vout Max (30h)"
        Me.lblLoopBI2CVoutMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label134
        Me.Label134.AutoSize = True
        Me.Label134.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label134.ForeColor = System.Drawing.Color.Blue
        Me.Label134.Location = New System.Drawing.Point(82, 31)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(51, 13)
    End Sub
End Class
