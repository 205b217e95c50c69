Partial Class SierraBVR14
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.nudLoopBICCMax.Location = New System.Drawing.Point(136, 84)
        Me.nudLoopBICCMax.Name = "nudLoopBICCMax"
        Me.nudLoopBICCMax.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBICCMax.TabIndex = 2
        Me.nudLoopBICCMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBICCMax.Value = New Decimal(New Integer() {60, 0, 0, 0})
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(205, 87)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(14, 13)
        Me.Label106.TabIndex = 31
        Me.Label106.Text = "A"
        Me.Label107.Location = New System.Drawing.Point(52, 87)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(82, 13)
        Me.Label107.TabIndex = 30
        Me.Label107.Text = "ICC Max (21h)"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(205, 60)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(57, 13)
        Me.Label108.TabIndex = 29
        Me.Label108.Text = "of SR-Fast"
        Me.Label109.Location = New System.Drawing.Point(15, 59)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(119, 13)
        Me.Label109.TabIndex = 28
        Me.Label109.Text = "SR-Slow Setting (25h)"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cboLoopBSRSlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSRSlow.FormattingEnabled = True
        Me.cboLoopBSRSlow.Items.AddRange(New Object() {"1/2", "1/4", "1/8", "1/16"})
        Me.cboLoopBSRSlow.Location = New System.Drawing.Point(136, 55)
        Me.cboLoopBSRSlow.Name = "cboLoopBSRSlow"
        Me.cboLoopBSRSlow.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopBSRSlow.TabIndex = 1
        Me.nudLoopBSRFast.Location = New System.Drawing.Point(136, 27)
        Me.nudLoopBSRFast.Maximum = New Decimal(New Integer() {55, 0, 0, 0})
        Me.nudLoopBSRFast.Name = "nudLoopBSRFast"
        Me.nudLoopBSRFast.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBSRFast.TabIndex = 0
        Me.nudLoopBSRFast.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBSRFast.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(205, 30)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(38, 13)
        Me.Label110.TabIndex = 25
        Me.Label110.Text = "mV/us"
        Me.Label111.Location = New System.Drawing.Point(54, 30)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(80, 13)
        Me.Label111.TabIndex = 23
        Me.Label111.Text = "SR-Fast (24h)"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tabLoopBSVIDEmulator.Controls.Add(Me.txtLoopBI2CVID)
        Me.tabLoopBSVIDEmulator.Controls.Add(Me.Label48)
        Me.tabLoopBSVIDEmulator.Controls.Add(Me.grpLoopBI2CMultiVRConfig)
        Me.tabLoopBSVIDEmulator.Controls.Add(Me.chkLoopBI2CEnabledWrite)
        Me.tabLoopBSVIDEmulator.Controls.Add(Me.Label134)
        Me.tabLoopBSVIDEmulator.Controls.Add(Me.pnlLoopBi2c)
        Me.tabLoopBSVIDEmulator.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopBSVIDEmulator.Name = "tabLoopBSVIDEmulator"
        Me.tabLoopBSVIDEmulator.Size = New System.Drawing.Size(757, 408)
        Me.tabLoopBSVIDEmulator.TabIndex = 2
        Me.tabLoopBSVIDEmulator.Text = "SVID Emulator Through I2C     "
        Me.tabLoopBSVIDEmulator.UseVisualStyleBackColor = True
        Me.txtLoopBI2CVID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBI2CVID.Enabled = False
        Me.txtLoopBI2CVID.Location = New System.Drawing.Point(158, 51)
        Me.txtLoopBI2CVID.Name = "txtLoopBI2CVID"
        Me.txtLoopBI2CVID.Size = New System.Drawing.Size(99, 20)
        Me.txtLoopBI2CVID.TabIndex = 50
        Me.cboLoopBAllCallAct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAllCallAct.FormattingEnabled = True
        Me.cboLoopBAllCallAct.Items.AddRange(New Object() {"No All Call", "on Addr 0xF", "on Addr 0xE", "on both Addr 0xE and 0xF"})
        Me.cboLoopBAllCallAct.Location = New System.Drawing.Point(149, 127)
        Me.cboLoopBAllCallAct.Name = "cboLoopBAllCallAct"
        Me.cboLoopBAllCallAct.Size = New System.Drawing.Size(203, 21)
        Me.cboLoopBAllCallAct.TabIndex = 83
        Me.cboLoopBI2CSlewRateSlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CSlewRateSlow.FormattingEnabled = True
        Me.cboLoopBI2CSlewRateSlow.Items.AddRange(New Object() {"1/2 of SR-Fast", "1/4 of SR-Fast", "1/8 of SR-Fast", "1/16 of SR-Fast"})
        Me.cboLoopBI2CSlewRateSlow.Location = New System.Drawing.Point(149, 13)
        Me.cboLoopBI2CSlewRateSlow.Name = "cboLoopBI2CSlewRateSlow"
        Me.cboLoopBI2CSlewRateSlow.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopBI2CSlewRateSlow.TabIndex = 1
        Me.cboLoopBPhshedAct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBPhshedAct.FormattingEnabled = True
        Me.cboLoopBPhshedAct.Items.AddRange(New Object() {"Automatic phase-shedding", "Manual (PS command) phase shedding", "Disable phase-shedding"})
        Me.cboLoopBPhshedAct.Location = New System.Drawing.Point(149, 155)
        Me.cboLoopBPhshedAct.Name = "cboLoopBPhshedAct"
        Me.cboLoopBPhshedAct.Size = New System.Drawing.Size(203, 21)
        Me.cboLoopBPhshedAct.TabIndex = 82
        Me.cboLoopBI2CVoutMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CVoutMax.FormattingEnabled = True
        Me.cboLoopBI2CVoutMax.Location = New System.Drawing.Point(149, 40)
        Me.cboLoopBI2CVoutMax.Name = "cboLoopBI2CVoutMax"
        Me.cboLoopBI2CVoutMax.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopBI2CVoutMax.TabIndex = 2
        Me.cboLoopBI2CPowerState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CPowerState.FormattingEnabled = True
        Me.cboLoopBI2CPowerState.Items.AddRange(New Object() {"PS0", "PS1", "PS2", "PS3", "PS4"})
        Me.cboLoopBI2CPowerState.Location = New System.Drawing.Point(149, 67)
        Me.cboLoopBI2CPowerState.Name = "cboLoopBI2CPowerState"
        Me.cboLoopBI2CPowerState.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopBI2CPowerState.TabIndex = 3
        Me.cboLoopBNegvrenAct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBNegvrenAct.FormattingEnabled = True
        Me.cboLoopBNegvrenAct.Items.AddRange(New Object() {"Decay", "Slow", "Fast", "Other Method", "Controlled via PMBus"})
        Me.cboLoopBNegvrenAct.Location = New System.Drawing.Point(149, 182)
        Me.cboLoopBNegvrenAct.Name = "cboLoopBNegvrenAct"
        Me.cboLoopBNegvrenAct.Size = New System.Drawing.Size(203, 21)
        Me.cboLoopBNegvrenAct.TabIndex = 81
        Me.nudLoopBI2CVIDOffset.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBI2CVIDOffset.Location = New System.Drawing.Point(149, 96)
        Me.nudLoopBI2CVIDOffset.Maximum = New Decimal(New Integer() {635, 0, 0, 0})
        Me.nudLoopBI2CVIDOffset.Minimum = New Decimal(New Integer() {640, 0, 0, Integer.MinValue})
        Me.nudLoopBI2CVIDOffset.Name = "nudLoopBI2CVIDOffset"
        Me.nudLoopBI2CVIDOffset.Size = New System.Drawing.Size(99, 20)
        Me.nudLoopBI2CVIDOffset.TabIndex = 4
        Me.nudLoopBI2CVIDOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Blue
        Me.Label60.Location = New System.Drawing.Point(45, 131)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(102, 13)
        Me.Label60.TabIndex = 80
        Me.Label60.Text = "All Call Act (0Fh)"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Blue
        Me.Label61.Location = New System.Drawing.Point(36, 186)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(111, 13)
        Me.Label61.TabIndex = 79
        Me.Label61.Text = "Negvren Act (55h)"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.Blue
        Me.Label62.Location = New System.Drawing.Point(42, 159)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(105, 13)
        Me.Label62.TabIndex = 77
        Me.Label62.Text = "Phshed Act (53h)"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.Blue
        Me.Label66.Location = New System.Drawing.Point(39, 6)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(105, 36)
        Me.Label66.TabIndex = 52
        Me.Label66.Text = "Slow Slew Rate Selection (2Ah)"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(260, 53)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(14, 13)
        Me.Label48.TabIndex = 51
        Me.Label48.Text = "V"
        Me.grpLoopBI2CMultiVRConfig.Controls.Add(Me.cboLoopBLockVid)
        Me.grpLoopBI2CMultiVRConfig.Controls.Add(Me.Label55)
        Me.grpLoopBI2CMultiVRConfig.Controls.Add(Me.cboLoopBSetVid0v)
        Me.grpLoopBI2CMultiVRConfig.Controls.Add(Me.Label56)
        Me.grpLoopBI2CMultiVRConfig.Enabled = False
        Me.grpLoopBI2CMultiVRConfig.Location = New System.Drawing.Point(404, 87)
        Me.grpLoopBI2CMultiVRConfig.Name = "grpLoopBI2CMultiVRConfig"
        Me.grpLoopBI2CMultiVRConfig.Size = New System.Drawing.Size(314, 77)
        Me.grpLoopBI2CMultiVRConfig.TabIndex = 8
        Me.grpLoopBI2CMultiVRConfig.TabStop = False
        Me.grpLoopBI2CMultiVRConfig.Text = "Multi-VR Config (34h)"
        Me.cboLoopBLockVid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBLockVid.FormattingEnabled = True
        Me.cboLoopBLockVid.Items.AddRange(New Object() {"Unlocked", "Locked"})
        Me.cboLoopBLockVid.Location = New System.Drawing.Point(157, 46)
        Me.cboLoopBLockVid.Name = "cboLoopBLockVid"
        Me.cboLoopBLockVid.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopBLockVid.TabIndex = 1
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Blue
        Me.Label55.Location = New System.Drawing.Point(34, 49)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(119, 13)
        Me.Label55.TabIndex = 55
        Me.Label55.Text = "b1: Lock VID/PS"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cboLoopBSetVid0v.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSetVid0v.FormattingEnabled = True
        Me.cboLoopBSetVid0v.Items.AddRange(New Object() {"VR_Ready De-assert", "VR_Ready Assert"})
        Me.cboLoopBSetVid0v.Location = New System.Drawing.Point(157, 19)
        Me.cboLoopBSetVid0v.Name = "cboLoopBSetVid0v"
        Me.cboLoopBSetVid0v.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopBSetVid0v.TabIndex = 0
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Blue
        Me.Label56.Location = New System.Drawing.Point(7, 23)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(146, 13)
        Me.Label56.TabIndex = 53
        Me.Label56.Text = "b0: When SetVID = 0V"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkLoopBI2CEnabledWrite.AutoSize = True
        Me.chkLoopBI2CEnabledWrite.Location = New System.Drawing.Point(324, 347)
        Me.chkLoopBI2CEnabledWrite.Name = "chkLoopBI2CEnabledWrite"
        Me.chkLoopBI2CEnabledWrite.Size = New System.Drawing.Size(137, 17)
        Me.chkLoopBI2CEnabledWrite.TabIndex = 10
        Me.chkLoopBI2CEnabledWrite.Text = "Enabled Write Function"
        Me.chkLoopBI2CEnabledWrite.UseVisualStyleBackColor = True
        Me.lblLoopBI2CVIDOffsetUnit.AutoSize = True
        Me.lblLoopBI2CVIDOffsetUnit.Location = New System.Drawing.Point(251, 99)
        Me.lblLoopBI2CVIDOffsetUnit.Name = "lblLoopBI2CVIDOffsetUnit"
        Me.lblLoopBI2CVIDOffsetUnit.Size = New System.Drawing.Size(22, 13)
        Me.lblLoopBI2CVIDOffsetUnit.TabIndex = 44
        Me.lblLoopBI2CVIDOffsetUnit.Text = "mV"
        Me.lblLoopBI2CVoutMaxUnit.AutoSize = True
        Me.lblLoopBI2CVoutMaxUnit.Location = New System.Drawing.Point(251, 43)
        Me.lblLoopBI2CVoutMaxUnit.Name = "lblLoopBI2CVoutMaxUnit"
        Me.lblLoopBI2CVoutMaxUnit.Size = New System.Drawing.Size(14, 13)
        Me.lblLoopBI2CVoutMaxUnit.TabIndex = 43
        Me.lblLoopBI2CVoutMaxUnit.Text = "V"
        Me.lblLoopBI2CVIDOffset.AutoSize = True
        Me.lblLoopBI2CVIDOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBI2CVIDOffset.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBI2CVIDOffset.Location = New System.Drawing.Point(43, 98)
        Me.lblLoopBI2CVIDOffset.Name = "lblLoopBI2CVIDOffset"
        Me.lblLoopBI2CVIDOffset.Size = New System.Drawing.Size(99, 13)
        Me.lblLoopBI2CVIDOffset.TabIndex = 42
        Me.lblLoopBI2CVIDOffset.Text = "VID Offset (33h)"
        Me.lblLoopBI2CVIDOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLoopBI2CPowerState.AutoSize = True
        Me.lblLoopBI2CPowerState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBI2CPowerState.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBI2CPowerState.Location = New System.Drawing.Point(34, 71)
        Me.lblLoopBI2CPowerState.Name = "lblLoopBI2CPowerState"
        Me.lblLoopBI2CPowerState.Size = New System.Drawing.Size(109, 13)
        Me.lblLoopBI2CPowerState.TabIndex = 40
        Me.lblLoopBI2CPowerState.Text = "Power State (32h)"
        Me.lblLoopBI2CPowerState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLoopBI2CVoutMax.AutoSize = True
        Me.lblLoopBI2CVoutMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBI2CVoutMax.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBI2CVoutMax.Location = New System.Drawing.Point(48, 44)
        Me.lblLoopBI2CVoutMax.Name = "lblLoopBI2CVoutMax"
        Me.lblLoopBI2CVoutMax.Size = New System.Drawing.Size(93, 13)
        Me.lblLoopBI2CVoutMax.TabIndex = 38
        Me.lblLoopBI2CVoutMax.Text = "Vout Max (30h)"
        Me.lblLoopBI2CVoutMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label134.AutoSize = True
        Me.Label134.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label134.ForeColor = System.Drawing.Color.Blue
        Me.Label134.Location = New System.Drawing.Point(34, 54)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(122, 13)
        Me.Label134.TabIndex = 32
        Me.Label134.Text = "VID_SETTING (31h)"
        Me.Label134.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.pnlLoopBi2c.Controls.Add(Me.cboLoopBI2CSlewRateSlow)
        Me.pnlLoopBi2c.Controls.Add(Me.cboLoopBAllCallAct)
        Me.pnlLoopBi2c.Controls.Add(Me.lblLoopBI2CVoutMax)
        Me.pnlLoopBi2c.Controls.Add(Me.lblLoopBI2CPowerState)
        Me.pnlLoopBi2c.Controls.Add(Me.cboLoopBPhshedAct)
        Me.pnlLoopBi2c.Controls.Add(Me.lblLoopBI2CVIDOffset)
        Me.pnlLoopBi2c.Controls.Add(Me.cboLoopBI2CVoutMax)
        Me.pnlLoopBi2c.Controls.Add(Me.lblLoopBI2CVoutMaxUnit)
        Me.pnlLoopBi2c.Controls.Add(Me.cboLoopBI2CPowerState)
        Me.pnlLoopBi2c.Controls.Add(Me.lblLoopBI2CVIDOffsetUnit)
        Me.pnlLoopBi2c.Controls.Add(Me.cboLoopBNegvrenAct)
        Me.pnlLoopBi2c.Controls.Add(Me.Label66)
        Me.pnlLoopBi2c.Controls.Add(Me.nudLoopBI2CVIDOffset)
        Me.pnlLoopBi2c.Controls.Add(Me.Label62)
        Me.pnlLoopBi2c.Controls.Add(Me.Label60)
        Me.pnlLoopBi2c.Controls.Add(Me.Label61)
        Me.pnlLoopBi2c.Enabled = False
        Me.pnlLoopBi2c.Location = New System.Drawing.Point(9, 87)
        Me.pnlLoopBi2c.Name = "pnlLoopBi2c"
        Me.pnlLoopBi2c.Size = New System.Drawing.Size(377, 208)
        Me.pnlLoopBi2c.TabIndex = 53
        Me.tabLoopBAlertWp0.Controls.Add(Me.chkLoopBWpEnableWrite)
        Me.tabLoopBAlertWp0.Controls.Add(Me.grpLoopBWp)
        Me.tabLoopBAlertWp0.Controls.Add(Me.Label72)
        Me.tabLoopBAlertWp0.Controls.Add(Me.txtLoopBWp7)
        Me.tabLoopBAlertWp0.Controls.Add(Me.Label75)
        Me.tabLoopBAlertWp0.Controls.Add(Me.Label76)
        Me.tabLoopBAlertWp0.Controls.Add(Me.txtLoopBWp6)
        Me.tabLoopBAlertWp0.Controls.Add(Me.pnlLoopBWp3)
        Me.tabLoopBAlertWp0.Controls.Add(Me.pnlLoopBWp2)
        Me.tabLoopBAlertWp0.Controls.Add(Me.pnlLoopBWp1)
        Me.tabLoopBAlertWp0.Controls.Add(Me.pnlLoopBWp0)
        Me.tabLoopBAlertWp0.Controls.Add(Me.pnlLoopBWp5)
        Me.tabLoopBAlertWp0.Controls.Add(Me.pnlLoopBWp4)
        Me.tabLoopBAlertWp0.Controls.Add(Me.Label79)
        Me.tabLoopBAlertWp0.Controls.Add(Me.Label80)
        Me.tabLoopBAlertWp0.Controls.Add(Me.txtLoopBWp5)
        Me.tabLoopBAlertWp0.Controls.Add(Me.Label83)
        Me.tabLoopBAlertWp0.Controls.Add(Me.Label84)
        Me.tabLoopBAlertWp0.Controls.Add(Me.txtLoopBWp4)
        Me.tabLoopBAlertWp0.Controls.Add(Me.Label87)
        Me.tabLoopBAlertWp0.Controls.Add(Me.Label187)
        Me.tabLoopBAlertWp0.Controls.Add(Me.txtLoopBWp3)
        Me.tabLoopBAlertWp0.Controls.Add(Me.Label190)
        Me.tabLoopBAlertWp0.Controls.Add(Me.Label191)
        Me.tabLoopBAlertWp0.Controls.Add(Me.txtLoopBWp2)
        Me.tabLoopBAlertWp0.Controls.Add(Me.Label194)
        Me.tabLoopBAlertWp0.Controls.Add(Me.Label195)
        Me.tabLoopBAlertWp0.Controls.Add(Me.txtLoopBWp1)
        Me.tabLoopBAlertWp0.Controls.Add(Me.Label198)
        Me.tabLoopBAlertWp0.Controls.Add(Me.Label199)
        Me.tabLoopBAlertWp0.Controls.Add(Me.txtLoopBWp0)
        Me.tabLoopBAlertWp0.Controls.Add(Me.Label202)
        Me.tabLoopBAlertWp0.Controls.Add(Me.pnlLoopBWp7)
        Me.tabLoopBAlertWp0.Controls.Add(Me.pnlLoopBWp6)
        Me.tabLoopBAlertWp0.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopBAlertWp0.Name = "tabLoopBAlertWp0"
        Me.tabLoopBAlertWp0.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopBAlertWp0.Size = New System.Drawing.Size(757, 408)
        Me.tabLoopBAlertWp0.TabIndex = 0
        Me.tabLoopBAlertWp0.Text = "SVID Emulator through I2C for Work Point     "
        Me.tabLoopBAlertWp0.UseVisualStyleBackColor = True
        Me.chkLoopBWpEnableWrite.AutoSize = True
        Me.chkLoopBWpEnableWrite.Location = New System.Drawing.Point(591, 350)
        Me.chkLoopBWpEnableWrite.Name = "chkLoopBWpEnableWrite"
        Me.chkLoopBWpEnableWrite.Size = New System.Drawing.Size(137, 17)
        Me.chkLoopBWpEnableWrite.TabIndex = 188
        Me.chkLoopBWpEnableWrite.Text = "Enabled Write Function"
        Me.chkLoopBWpEnableWrite.UseVisualStyleBackColor = True
        Me.grpLoopBWp.Controls.Add(Me.cboLoopBWpTable)
        Me.grpLoopBWp.Controls.Add(Me.Label68)
        Me.grpLoopBWp.Controls.Add(Me.cboLoopBWpDecay)
        Me.grpLoopBWp.Controls.Add(Me.Label69)
        Me.grpLoopBWp.Controls.Add(Me.cboLoopBWpSlow)
        Me.grpLoopBWp.Controls.Add(Me.Label70)
        Me.grpLoopBWp.Controls.Add(Me.cboLoopBWpFast)
        Me.grpLoopBWp.Controls.Add(Me.Label71)
        Me.grpLoopBWp.Enabled = False
        Me.grpLoopBWp.Location = New System.Drawing.Point(70, 324)
        Me.grpLoopBWp.Name = "grpLoopBWp"
        Me.grpLoopBWp.Size = New System.Drawing.Size(506, 76)
        Me.grpLoopBWp.TabIndex = 187
        Me.grpLoopBWp.TabStop = False
        Me.grpLoopBWp.Text = "WP_SLEW_TT (5Bh)"
        Me.cboLoopBWpTable.BackColor = System.Drawing.Color.White
        Me.cboLoopBWpTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBWpTable.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBWpTable.FormattingEnabled = True
        Me.cboLoopBWpTable.Items.AddRange(New Object() {"SetWP(Fast)", "SetWP(Slow) ", "SetWP(Decay)", "SetWP(Table)"})
        Me.cboLoopBWpTable.Location = New System.Drawing.Point(363, 49)
        Me.cboLoopBWpTable.Name = "cboLoopBWpTable"
        Me.cboLoopBWpTable.Size = New System.Drawing.Size(113, 21)
        Me.cboLoopBWpTable.TabIndex = 107
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.Blue
        Me.Label68.Location = New System.Drawing.Point(283, 53)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(76, 13)
        Me.Label68.TabIndex = 106
        Me.Label68.Text = "TABLE [1:0]"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cboLoopBWpDecay.BackColor = System.Drawing.Color.White
        Me.cboLoopBWpDecay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBWpDecay.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBWpDecay.FormattingEnabled = True
        Me.cboLoopBWpDecay.Items.AddRange(New Object() {"SetWP(Fast)", "SetWP(Slow) ", "SetWP(Decay)", "SetWP(Table)"})
        Me.cboLoopBWpDecay.Location = New System.Drawing.Point(363, 22)
        Me.cboLoopBWpDecay.Name = "cboLoopBWpDecay"
        Me.cboLoopBWpDecay.Size = New System.Drawing.Size(113, 21)
        Me.cboLoopBWpDecay.TabIndex = 105
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.Blue
        Me.Label69.Location = New System.Drawing.Point(281, 26)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(78, 13)
        Me.Label69.TabIndex = 104
        Me.Label69.Text = "DECAY [3:2]"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cboLoopBWpSlow.BackColor = System.Drawing.Color.White
        Me.cboLoopBWpSlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBWpSlow.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBWpSlow.FormattingEnabled = True
        Me.cboLoopBWpSlow.Items.AddRange(New Object() {"SetWP(Fast)", "SetWP(Slow) ", "SetWP(Decay)", "SetWP(Table)"})
        Me.cboLoopBWpSlow.Location = New System.Drawing.Point(108, 49)
        Me.cboLoopBWpSlow.Name = "cboLoopBWpSlow"
        Me.cboLoopBWpSlow.Size = New System.Drawing.Size(113, 21)
        Me.cboLoopBWpSlow.TabIndex = 103
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.Blue
        Me.Label70.Location = New System.Drawing.Point(31, 52)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(73, 13)
        Me.Label70.TabIndex = 102
        Me.Label70.Text = "SLOW [5:4]"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cboLoopBWpFast.BackColor = System.Drawing.Color.White
        Me.cboLoopBWpFast.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBWpFast.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBWpFast.FormattingEnabled = True
        Me.cboLoopBWpFast.Items.AddRange(New Object() {"SetWP(Fast)", "SetWP(Slow) ", "SetWP(Decay)", "SetWP(Table)"})
        Me.cboLoopBWpFast.Location = New System.Drawing.Point(108, 22)
        Me.cboLoopBWpFast.Name = "cboLoopBWpFast"
        Me.cboLoopBWpFast.Size = New System.Drawing.Size(113, 21)
        Me.cboLoopBWpFast.TabIndex = 101
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.Blue
        Me.Label71.Location = New System.Drawing.Point(36, 25)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(68, 13)
        Me.Label71.TabIndex = 100
        Me.Label71.Text = "FAST [7:6]"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(623, 246)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(14, 13)
        Me.Label72.TabIndex = 186
        Me.Label72.Text = "V"
        Me.txtLoopBWp7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBWp7.Location = New System.Drawing.Point(547, 241)
        Me.txtLoopBWp7.Name = "txtLoopBWp7"
        Me.txtLoopBWp7.ReadOnly = True
        Me.txtLoopBWp7.Size = New System.Drawing.Size(66, 20)
        Me.txtLoopBWp7.TabIndex = 182
        Me.txtLoopBWp7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.Blue
        Me.Label75.Location = New System.Drawing.Point(477, 245)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(67, 13)
        Me.Label75.TabIndex = 180
        Me.Label75.Text = "WP7 (41h)"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(623, 170)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(14, 13)
        Me.Label76.TabIndex = 179
        Me.Label76.Text = "V"
        Me.txtLoopBWp6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBWp6.Location = New System.Drawing.Point(547, 166)
        Me.txtLoopBWp6.Name = "txtLoopBWp6"
        Me.txtLoopBWp6.ReadOnly = True
        Me.txtLoopBWp6.Size = New System.Drawing.Size(66, 20)
        Me.txtLoopBWp6.TabIndex = 175
        Me.txtLoopBWp6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.Blue
        Me.Label79.Location = New System.Drawing.Point(477, 170)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(67, 13)
        Me.Label79.TabIndex = 173
        Me.Label79.Text = "WP6 (40h)"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(623, 94)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(14, 13)
        Me.Label80.TabIndex = 172
        Me.Label80.Text = "V"
        Me.cboLoopBAlertWp5.BackColor = System.Drawing.Color.White
        Me.cboLoopBAlertWp5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAlertWp5.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBAlertWp5.FormattingEnabled = True
        Me.cboLoopBAlertWp5.Items.AddRange(New Object() {"Alert is disabled", "Enabled if and only WPx VID > 00h"})
        Me.cboLoopBAlertWp5.Location = New System.Drawing.Point(168, 3)
        Me.cboLoopBAlertWp5.Name = "cboLoopBAlertWp5"
        Me.cboLoopBAlertWp5.Size = New System.Drawing.Size(194, 21)
        Me.cboLoopBAlertWp5.TabIndex = 171
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.Blue
        Me.Label81.Location = New System.Drawing.Point(7, 33)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(159, 13)
        Me.Label81.TabIndex = 170
        Me.Label81.Text = "WP5 Slew Rate (59h) [2:0]"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cboLoopBSlewRateWp5.BackColor = System.Drawing.Color.White
        Me.cboLoopBSlewRateWp5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSlewRateWp5.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBSlewRateWp5.FormattingEnabled = True
        Me.cboLoopBSlewRateWp5.Items.AddRange(New Object() {"Fast Slew Rate", "Fast Slew Rate / 2", "Fast Slew Rate / 4", "Fast Slew Rate / 8", "Fast Slew Rate / 16", "Slow Slew Rate", "Decay"})
        Me.cboLoopBSlewRateWp5.Location = New System.Drawing.Point(168, 29)
        Me.cboLoopBSlewRateWp5.Name = "cboLoopBSlewRateWp5"
        Me.cboLoopBSlewRateWp5.Size = New System.Drawing.Size(194, 21)
        Me.cboLoopBSlewRateWp5.TabIndex = 169
        Me.txtLoopBWp5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBWp5.Location = New System.Drawing.Point(547, 91)
        Me.txtLoopBWp5.Name = "txtLoopBWp5"
        Me.txtLoopBWp5.ReadOnly = True
        Me.txtLoopBWp5.Size = New System.Drawing.Size(66, 20)
        Me.txtLoopBWp5.TabIndex = 168
        Me.txtLoopBWp5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.Blue
        Me.Label82.Location = New System.Drawing.Point(50, 8)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(116, 13)
        Me.Label82.TabIndex = 167
        Me.Label82.Text = "WP5 Alert (59h) [3]"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.Blue
        Me.Label83.Location = New System.Drawing.Point(477, 95)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(67, 13)
        Me.Label83.TabIndex = 166
        Me.Label83.Text = "WP5 (3Fh)"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(623, 18)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(14, 13)
        Me.Label84.TabIndex = 165
        Me.Label84.Text = "V"
        Me.cboLoopBAlertWp4.BackColor = System.Drawing.Color.White
        Me.cboLoopBAlertWp4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAlertWp4.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBAlertWp4.FormattingEnabled = True
        Me.cboLoopBAlertWp4.Items.AddRange(New Object() {"Alert is disabled", "Enabled if and only WPx VID > 00h"})
        Me.cboLoopBAlertWp4.Location = New System.Drawing.Point(167, 3)
        Me.cboLoopBAlertWp4.Name = "cboLoopBAlertWp4"
        Me.cboLoopBAlertWp4.Size = New System.Drawing.Size(195, 21)
        Me.cboLoopBAlertWp4.TabIndex = 164
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = System.Drawing.Color.Blue
        Me.Label85.Location = New System.Drawing.Point(6, 33)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(159, 13)
        Me.Label85.TabIndex = 163
        Me.Label85.Text = "WP4 Slew Rate (59h) [6:4]"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cboLoopBSlewRateWp4.BackColor = System.Drawing.Color.White
        Me.cboLoopBSlewRateWp4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSlewRateWp4.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBSlewRateWp4.FormattingEnabled = True
        Me.cboLoopBSlewRateWp4.Items.AddRange(New Object() {"Fast Slew Rate", "Fast Slew Rate / 2", "Fast Slew Rate / 4", "Fast Slew Rate / 8", "Fast Slew Rate / 16", "Slow Slew Rate", "Decay"})
        Me.cboLoopBSlewRateWp4.Location = New System.Drawing.Point(167, 29)
        Me.cboLoopBSlewRateWp4.Name = "cboLoopBSlewRateWp4"
        Me.cboLoopBSlewRateWp4.Size = New System.Drawing.Size(195, 21)
        Me.cboLoopBSlewRateWp4.TabIndex = 162
        Me.txtLoopBWp4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBWp4.Location = New System.Drawing.Point(547, 16)
        Me.txtLoopBWp4.Name = "txtLoopBWp4"
        Me.txtLoopBWp4.ReadOnly = True
        Me.txtLoopBWp4.Size = New System.Drawing.Size(66, 20)
        Me.txtLoopBWp4.TabIndex = 161
        Me.txtLoopBWp4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.Color.Blue
        Me.Label86.Location = New System.Drawing.Point(49, 8)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(116, 13)
        Me.Label86.TabIndex = 160
        Me.Label86.Text = "WP4 Alert (59h) [7]"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.Color.Blue
        Me.Label87.Location = New System.Drawing.Point(477, 20)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(68, 13)
        Me.Label87.TabIndex = 159
        Me.Label87.Text = "WP4 (3Eh)"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label187.AutoSize = True
        Me.Label187.Location = New System.Drawing.Point(247, 246)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(14, 13)
        Me.Label187.TabIndex = 158
        Me.Label187.Text = "V"
        Me.cboLoopBAlertWp3.BackColor = System.Drawing.Color.White
        Me.cboLoopBAlertWp3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAlertWp3.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBAlertWp3.FormattingEnabled = True
        Me.cboLoopBAlertWp3.Items.AddRange(New Object() {"Alert is disabled", "Enabled if and only WPx VID > 00h"})
        Me.cboLoopBAlertWp3.Location = New System.Drawing.Point(167, 3)
        Me.cboLoopBAlertWp3.Name = "cboLoopBAlertWp3"
        Me.cboLoopBAlertWp3.Size = New System.Drawing.Size(192, 21)
        Me.cboLoopBAlertWp3.TabIndex = 157
        Me.Label188.AutoSize = True
        Me.Label188.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label188.ForeColor = System.Drawing.Color.Blue
        Me.Label188.Location = New System.Drawing.Point(6, 33)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(159, 13)
        Me.Label188.TabIndex = 156
        Me.Label188.Text = "WP3 Slew Rate (58h) [2:0]"
        Me.Label188.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cboLoopBSlewRateWp3.BackColor = System.Drawing.Color.White
        Me.cboLoopBSlewRateWp3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSlewRateWp3.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBSlewRateWp3.FormattingEnabled = True
        Me.cboLoopBSlewRateWp3.Items.AddRange(New Object() {"Fast Slew Rate", "Fast Slew Rate / 2", "Fast Slew Rate / 4", "Fast Slew Rate / 8", "Fast Slew Rate / 16", "Slow Slew Rate", "Decay"})
        Me.cboLoopBSlewRateWp3.Location = New System.Drawing.Point(167, 29)
        Me.cboLoopBSlewRateWp3.Name = "cboLoopBSlewRateWp3"
        Me.cboLoopBSlewRateWp3.Size = New System.Drawing.Size(192, 21)
        Me.cboLoopBSlewRateWp3.TabIndex = 155
        Me.txtLoopBWp3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBWp3.Location = New System.Drawing.Point(173, 243)
        Me.txtLoopBWp3.Name = "txtLoopBWp3"
        Me.txtLoopBWp3.ReadOnly = True
        Me.txtLoopBWp3.Size = New System.Drawing.Size(66, 20)
        Me.txtLoopBWp3.TabIndex = 154
        Me.txtLoopBWp3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label189.AutoSize = True
        Me.Label189.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label189.ForeColor = System.Drawing.Color.Blue
        Me.Label189.Location = New System.Drawing.Point(50, 8)
        Me.Label189.Name = "Label189"
        Me.Label189.Size = New System.Drawing.Size(116, 13)
        Me.Label189.TabIndex = 153
        Me.Label189.Text = "WP3 Alert (58h) [3]"
        Me.Label189.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label190.AutoSize = True
        Me.Label190.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label190.ForeColor = System.Drawing.Color.Blue
        Me.Label190.Location = New System.Drawing.Point(103, 247)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(69, 13)
        Me.Label190.TabIndex = 152
        Me.Label190.Text = "WP3 (3Dh)"
        Me.Label190.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label191.AutoSize = True
        Me.Label191.Location = New System.Drawing.Point(247, 170)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(14, 13)
        Me.Label191.TabIndex = 151
        Me.Label191.Text = "V"
        Me.cboLoopBAlertWp2.BackColor = System.Drawing.Color.White
        Me.cboLoopBAlertWp2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAlertWp2.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBAlertWp2.FormattingEnabled = True
        Me.cboLoopBAlertWp2.Items.AddRange(New Object() {"Alert is disabled", "Enabled if and only WPx VID > 00h"})
        Me.cboLoopBAlertWp2.Location = New System.Drawing.Point(167, 3)
        Me.cboLoopBAlertWp2.Name = "cboLoopBAlertWp2"
        Me.cboLoopBAlertWp2.Size = New System.Drawing.Size(192, 21)
        Me.cboLoopBAlertWp2.TabIndex = 150
        Me.Label192.AutoSize = True
        Me.Label192.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label192.ForeColor = System.Drawing.Color.Blue
        Me.Label192.Location = New System.Drawing.Point(6, 33)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(159, 13)
        Me.Label192.TabIndex = 149
        Me.Label192.Text = "WP2 Slew Rate (58h) [6:4]"
        Me.Label192.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cboLoopBSlewRateWp2.BackColor = System.Drawing.Color.White
        Me.cboLoopBSlewRateWp2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSlewRateWp2.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBSlewRateWp2.FormattingEnabled = True
        Me.cboLoopBSlewRateWp2.Items.AddRange(New Object() {"Fast Slew Rate", "Fast Slew Rate / 2", "Fast Slew Rate / 4", "Fast Slew Rate / 8", "Fast Slew Rate / 16", "Slow Slew Rate", "Decay"})
        Me.cboLoopBSlewRateWp2.Location = New System.Drawing.Point(167, 29)
        Me.cboLoopBSlewRateWp2.Name = "cboLoopBSlewRateWp2"
        Me.cboLoopBSlewRateWp2.Size = New System.Drawing.Size(192, 21)
        Me.cboLoopBSlewRateWp2.TabIndex = 148
        Me.txtLoopBWp2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBWp2.Location = New System.Drawing.Point(173, 166)
        Me.txtLoopBWp2.Name = "txtLoopBWp2"
        Me.txtLoopBWp2.ReadOnly = True
        Me.txtLoopBWp2.Size = New System.Drawing.Size(66, 20)
        Me.txtLoopBWp2.TabIndex = 147
        Me.txtLoopBWp2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label193.AutoSize = True
        Me.Label193.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label193.ForeColor = System.Drawing.Color.Blue
        Me.Label193.Location = New System.Drawing.Point(50, 8)
        Me.Label193.Name = "Label193"
        Me.Label193.Size = New System.Drawing.Size(116, 13)
        Me.Label193.TabIndex = 146
        Me.Label193.Text = "WP2 Alert (58h) [7]"
        Me.Label193.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label194.AutoSize = True
        Me.Label194.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label194.ForeColor = System.Drawing.Color.Blue
        Me.Label194.Location = New System.Drawing.Point(103, 170)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(68, 13)
        Me.Label194.TabIndex = 145
        Me.Label194.Text = "WP2 (3Ch)"
        Me.Label194.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label195.AutoSize = True
        Me.Label195.Location = New System.Drawing.Point(247, 94)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(14, 13)
        Me.Label195.TabIndex = 144
        Me.Label195.Text = "V"
        Me.cboLoopBAlertWp1.BackColor = System.Drawing.Color.White
        Me.cboLoopBAlertWp1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAlertWp1.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBAlertWp1.FormattingEnabled = True
        Me.cboLoopBAlertWp1.Items.AddRange(New Object() {"Alert is disabled", "Enabled if and only WPx VID > 00h"})
        Me.cboLoopBAlertWp1.Location = New System.Drawing.Point(167, 4)
        Me.cboLoopBAlertWp1.Name = "cboLoopBAlertWp1"
        Me.cboLoopBAlertWp1.Size = New System.Drawing.Size(192, 21)
        Me.cboLoopBAlertWp1.TabIndex = 143
        Me.Label196.AutoSize = True
        Me.Label196.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label196.ForeColor = System.Drawing.Color.Blue
        Me.Label196.Location = New System.Drawing.Point(6, 34)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(159, 13)
        Me.Label196.TabIndex = 142
        Me.Label196.Text = "WP1 Slew Rate (57h) [2:0]"
        Me.Label196.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cboLoopBSlewRateWp1.BackColor = System.Drawing.Color.White
        Me.cboLoopBSlewRateWp1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSlewRateWp1.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBSlewRateWp1.FormattingEnabled = True
        Me.cboLoopBSlewRateWp1.Items.AddRange(New Object() {"Fast Slew Rate", "Fast Slew Rate / 2", "Fast Slew Rate / 4", "Fast Slew Rate / 8", "Fast Slew Rate / 16", "Slow Slew Rate", "Decay"})
        Me.cboLoopBSlewRateWp1.Location = New System.Drawing.Point(167, 30)
        Me.cboLoopBSlewRateWp1.Name = "cboLoopBSlewRateWp1"
        Me.cboLoopBSlewRateWp1.Size = New System.Drawing.Size(192, 21)
        Me.cboLoopBSlewRateWp1.TabIndex = 141
        Me.txtLoopBWp1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBWp1.Location = New System.Drawing.Point(173, 91)
        Me.txtLoopBWp1.Name = "txtLoopBWp1"
        Me.txtLoopBWp1.ReadOnly = True
        Me.txtLoopBWp1.Size = New System.Drawing.Size(66, 20)
        Me.txtLoopBWp1.TabIndex = 140
        Me.txtLoopBWp1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label197.AutoSize = True
        Me.Label197.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label197.ForeColor = System.Drawing.Color.Blue
        Me.Label197.Location = New System.Drawing.Point(50, 9)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(116, 13)
        Me.Label197.TabIndex = 139
        Me.Label197.Text = "WP1 Alert (57h) [3]"
        Me.Label197.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label198.AutoSize = True
        Me.Label198.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label198.ForeColor = System.Drawing.Color.Blue
        Me.Label198.Location = New System.Drawing.Point(103, 95)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(68, 13)
        Me.Label198.TabIndex = 138
        Me.Label198.Text = "WP1 (3Bh)"
        Me.Label198.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label199.AutoSize = True
        Me.Label199.Location = New System.Drawing.Point(247, 18)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New System.Drawing.Size(14, 13)
        Me.Label199.TabIndex = 137
        Me.Label199.Text = "V"
        Me.cboLoopBAlertWp0.BackColor = System.Drawing.Color.White
        Me.cboLoopBAlertWp0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAlertWp0.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBAlertWp0.FormattingEnabled = True
        Me.cboLoopBAlertWp0.Items.AddRange(New Object() {"Alert is disabled", "Enabled if and only WPx VID > 00h"})
        Me.cboLoopBAlertWp0.Location = New System.Drawing.Point(167, 3)
        Me.cboLoopBAlertWp0.Name = "cboLoopBAlertWp0"
        Me.cboLoopBAlertWp0.Size = New System.Drawing.Size(192, 21)
        Me.cboLoopBAlertWp0.TabIndex = 136
        Me.Label200.AutoSize = True
        Me.Label200.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label200.ForeColor = System.Drawing.Color.Blue
        Me.Label200.Location = New System.Drawing.Point(5, 33)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(159, 13)
        Me.Label200.TabIndex = 135
        Me.Label200.Text = "WP0 Slew Rate (57h) [6:4]"
        Me.Label200.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cboLoopBSlewRateWp0.BackColor = System.Drawing.Color.White
        Me.cboLoopBSlewRateWp0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSlewRateWp0.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBSlewRateWp0.FormattingEnabled = True
        Me.cboLoopBSlewRateWp0.Items.AddRange(New Object() {"Fast Slew Rate", "Fast Slew Rate / 2", "Fast Slew Rate / 4", "Fast Slew Rate / 8", "Fast Slew Rate / 16", "Slow Slew Rate", "Decay"})
        Me.cboLoopBSlewRateWp0.Location = New System.Drawing.Point(167, 29)
        Me.cboLoopBSlewRateWp0.Name = "cboLoopBSlewRateWp0"
        Me.cboLoopBSlewRateWp0.Size = New System.Drawing.Size(192, 21)
        Me.cboLoopBSlewRateWp0.TabIndex = 134
        Me.txtLoopBWp0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBWp0.Location = New System.Drawing.Point(173, 16)
        Me.txtLoopBWp0.Name = "txtLoopBWp0"
        Me.txtLoopBWp0.ReadOnly = True
        Me.txtLoopBWp0.Size = New System.Drawing.Size(66, 20)
        Me.txtLoopBWp0.TabIndex = 133
        Me.txtLoopBWp0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label201.AutoSize = True
        Me.Label201.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label201.ForeColor = System.Drawing.Color.Blue
        Me.Label201.Location = New System.Drawing.Point(49, 8)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(116, 13)
        Me.Label201.TabIndex = 132
        Me.Label201.Text = "WP0 Alert (57h) [7]"
        Me.Label201.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label202.AutoSize = True
        Me.Label202.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label202.ForeColor = System.Drawing.Color.Blue
        Me.Label202.Location = New System.Drawing.Point(103, 20)
        Me.Label202.Name = "Label202"
        Me.Label202.Size = New System.Drawing.Size(68, 13)
        Me.Label202.TabIndex = 131
        Me.Label202.Text = "WP0 (3Ah)"
        Me.Label202.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.pnlLoopBWp0.Controls.Add(Me.cboLoopBAlertWp0)
        Me.pnlLoopBWp0.Controls.Add(Me.Label201)
        Me.pnlLoopBWp0.Controls.Add(Me.cboLoopBSlewRateWp0)
        Me.pnlLoopBWp0.Controls.Add(Me.Label200)
        Me.pnlLoopBWp0.Enabled = False
        Me.pnlLoopBWp0.Location = New System.Drawing.Point(6, 37)
        Me.pnlLoopBWp0.Name = "pnlLoopBWp0"
        Me.pnlLoopBWp0.Size = New System.Drawing.Size(365, 52)
        Me.pnlLoopBWp0.TabIndex = 190
        Me.pnlLoopBWp1.Controls.Add(Me.cboLoopBAlertWp1)
        Me.pnlLoopBWp1.Controls.Add(Me.Label197)
        Me.pnlLoopBWp1.Controls.Add(Me.cboLoopBSlewRateWp1)
        Me.pnlLoopBWp1.Controls.Add(Me.Label196)
        Me.pnlLoopBWp1.Enabled = False
        Me.pnlLoopBWp1.Location = New System.Drawing.Point(6, 112)
        Me.pnlLoopBWp1.Name = "pnlLoopBWp1"
        Me.pnlLoopBWp1.Size = New System.Drawing.Size(365, 52)
        Me.pnlLoopBWp1.TabIndex = 190
        Me.pnlLoopBWp2.Controls.Add(Me.cboLoopBAlertWp2)
        Me.pnlLoopBWp2.Controls.Add(Me.Label193)
        Me.pnlLoopBWp2.Controls.Add(Me.cboLoopBSlewRateWp2)
        Me.pnlLoopBWp2.Controls.Add(Me.Label192)
        Me.pnlLoopBWp2.Enabled = False
        Me.pnlLoopBWp2.Location = New System.Drawing.Point(6, 188)
        Me.pnlLoopBWp2.Name = "pnlLoopBWp2"
        Me.pnlLoopBWp2.Size = New System.Drawing.Size(365, 53)
        Me.pnlLoopBWp2.TabIndex = 190
        Me.pnlLoopBWp3.Controls.Add(Me.cboLoopBAlertWp3)
        Me.pnlLoopBWp3.Controls.Add(Me.Label189)
        Me.pnlLoopBWp3.Controls.Add(Me.cboLoopBSlewRateWp3)
        Me.pnlLoopBWp3.Controls.Add(Me.Label188)
        Me.pnlLoopBWp3.Enabled = False
        Me.pnlLoopBWp3.Location = New System.Drawing.Point(6, 266)
        Me.pnlLoopBWp3.Name = "pnlLoopBWp3"
        Me.pnlLoopBWp3.Size = New System.Drawing.Size(365, 52)
        Me.pnlLoopBWp3.TabIndex = 190
        Me.pnlLoopBWp7.Controls.Add(Me.cboLoopBAlertWp7)
        Me.pnlLoopBWp7.Controls.Add(Me.Label74)
        Me.pnlLoopBWp7.Controls.Add(Me.cboLoopBSlewRateWp7)
        Me.pnlLoopBWp7.Controls.Add(Me.Label73)
        Me.pnlLoopBWp7.Enabled = False
        Me.pnlLoopBWp7.Location = New System.Drawing.Point(381, 264)
        Me.pnlLoopBWp7.Name = "pnlLoopBWp7"
        Me.pnlLoopBWp7.Size = New System.Drawing.Size(370, 53)
        Me.pnlLoopBWp7.TabIndex = 190
        Me.cboLoopBAlertWp7.BackColor = System.Drawing.Color.White
        Me.cboLoopBAlertWp7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAlertWp7.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBAlertWp7.FormattingEnabled = True
        Me.cboLoopBAlertWp7.Items.AddRange(New Object() {"Alert is disabled", "Enabled if and only WPx VID > 00h"})
        Me.cboLoopBAlertWp7.Location = New System.Drawing.Point(166, 3)
        Me.cboLoopBAlertWp7.Name = "cboLoopBAlertWp7"
        Me.cboLoopBAlertWp7.Size = New System.Drawing.Size(195, 21)
        Me.cboLoopBAlertWp7.TabIndex = 185
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.Blue
        Me.Label74.Location = New System.Drawing.Point(47, 7)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(117, 13)
        Me.Label74.TabIndex = 181
        Me.Label74.Text = "WP7 Alert (5Ah) [3]"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cboLoopBSlewRateWp7.BackColor = System.Drawing.Color.White
        Me.cboLoopBSlewRateWp7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSlewRateWp7.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBSlewRateWp7.FormattingEnabled = True
        Me.cboLoopBSlewRateWp7.Items.AddRange(New Object() {"Fast Slew Rate", "Fast Slew Rate / 2", "Fast Slew Rate / 4", "Fast Slew Rate / 8", "Fast Slew Rate / 16", "Slow Slew Rate", "Decay"})
    End Sub
End Class
