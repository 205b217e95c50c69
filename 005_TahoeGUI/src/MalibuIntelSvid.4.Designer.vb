Partial Class MalibuIntelSvid
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblLoopBI2CPinAlertUnit
        Me.lblLoopBI2CPinAlertUnit.AutoSize = True
        Me.lblLoopBI2CPinAlertUnit.Location = New System.Drawing.Point(246, 178)
        Me.lblLoopBI2CPinAlertUnit.Name = "lblLoopBI2CPinAlertUnit"
        Me.lblLoopBI2CPinAlertUnit.Size = New System.Drawing.Size(18, 13)
        Me.lblLoopBI2CPinAlertUnit.TabIndex = 47
        Me.lblLoopBI2CPinAlertUnit.Text = "W"
        'lblLoopBI2CPinAlert
        Me.lblLoopBI2CPinAlert.AutoSize = True
        Me.lblLoopBI2CPinAlert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBI2CPinAlert.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBI2CPinAlert.Location = New System.Drawing.Point(43, 178)
        Me.lblLoopBI2CPinAlert.Name = "lblLoopBI2CPinAlert"
        Me.lblLoopBI2CPinAlert.Size = New System.Drawing.Size(88, 13)
        Me.lblLoopBI2CPinAlert.TabIndex = 46
        Me.lblLoopBI2CPinAlert.Text = "Pin Alert (2Fh)"
        Me.lblLoopBI2CPinAlert.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblLoopBI2CVIDOffsetUnit
        Me.lblLoopBI2CVIDOffsetUnit.AutoSize = True
        Me.lblLoopBI2CVIDOffsetUnit.Location = New System.Drawing.Point(243, 150)
        Me.lblLoopBI2CVIDOffsetUnit.Name = "lblLoopBI2CVIDOffsetUnit"
        Me.lblLoopBI2CVIDOffsetUnit.Size = New System.Drawing.Size(22, 13)
        Me.lblLoopBI2CVIDOffsetUnit.TabIndex = 44
        Me.lblLoopBI2CVIDOffsetUnit.Text = "mV"
        'lblLoopBI2CVoutMaxUnit
        Me.lblLoopBI2CVoutMaxUnit.AutoSize = True
        Me.lblLoopBI2CVoutMaxUnit.Location = New System.Drawing.Point(243, 94)
        Me.lblLoopBI2CVoutMaxUnit.Name = "lblLoopBI2CVoutMaxUnit"
        Me.lblLoopBI2CVoutMaxUnit.Size = New System.Drawing.Size(14, 13)
        Me.lblLoopBI2CVoutMaxUnit.TabIndex = 43
        Me.lblLoopBI2CVoutMaxUnit.Text = "V"
        'lblLoopBI2CVIDOffset
        Me.lblLoopBI2CVIDOffset.AutoSize = True
        Me.lblLoopBI2CVIDOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBI2CVIDOffset.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBI2CVIDOffset.Location = New System.Drawing.Point(33, 151)
        Me.lblLoopBI2CVIDOffset.Name = "lblLoopBI2CVIDOffset"
        Me.lblLoopBI2CVIDOffset.Size = New System.Drawing.Size(99, 13)
        Me.lblLoopBI2CVIDOffset.TabIndex = 42
        Me.lblLoopBI2CVIDOffset.Text = "VID Offset (33h)"
        Me.lblLoopBI2CVIDOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblLoopBI2CPowerState
        Me.lblLoopBI2CPowerState.AutoSize = True
        Me.lblLoopBI2CPowerState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBI2CPowerState.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBI2CPowerState.Location = New System.Drawing.Point(24, 124)
        Me.lblLoopBI2CPowerState.Name = "lblLoopBI2CPowerState"
        Me.lblLoopBI2CPowerState.Size = New System.Drawing.Size(109, 13)
        Me.lblLoopBI2CPowerState.TabIndex = 40
        Me.lblLoopBI2CPowerState.Text = "Power State (32h)"
        Me.lblLoopBI2CPowerState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblLoopBI2CVoutMax
        Me.lblLoopBI2CVoutMax.AutoSize = True
        Me.lblLoopBI2CVoutMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBI2CVoutMax.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBI2CVoutMax.Location = New System.Drawing.Point(38, 97)
        Me.lblLoopBI2CVoutMax.Name = "lblLoopBI2CVoutMax"
        Me.lblLoopBI2CVoutMax.Size = New System.Drawing.Size(93, 13)
        Me.lblLoopBI2CVoutMax.TabIndex = 38
        Me.lblLoopBI2CVoutMax.Text = "Vout Max (30h)"
        Me.lblLoopBI2CVoutMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label134
        Me.Label134.AutoSize = True
        Me.Label134.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label134.ForeColor = System.Drawing.Color.Blue
        Me.Label134.Location = New System.Drawing.Point(81, 36)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(51, 13)
        Me.Label134.TabIndex = 32
        Me.Label134.Text = "I2C VID"
        Me.Label134.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'tabMISC
        Me.tabMISC.BackColor = System.Drawing.Color.Azure
        Me.tabMISC.Controls.Add(Me.GroupBox21)
        Me.tabMISC.Controls.Add(Me.chkVbootWhenVADDRGND)
        Me.tabMISC.Controls.Add(Me.Label138)
        Me.tabMISC.Controls.Add(Me.cboVRReadyInPS4)
        Me.tabMISC.Controls.Add(Me.Label137)
        Me.tabMISC.Controls.Add(Me.cboAlertOnVboot)
        Me.tabMISC.Controls.Add(Me.Label136)
        Me.tabMISC.Controls.Add(Me.cboVIDDACHigh)
        Me.tabMISC.Location = New System.Drawing.Point(4, 22)
        Me.tabMISC.Name = "tabMISC"
        Me.tabMISC.Size = New System.Drawing.Size(654, 446)
        Me.tabMISC.TabIndex = 2
        Me.tabMISC.Text = "MISC"
        'GroupBox21
        Me.GroupBox21.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox21.Controls.Add(Me.nudMiscLotCode)
        Me.GroupBox21.Controls.Add(Me.nudMiscDateCode)
        Me.GroupBox21.Controls.Add(Me.Label142)
        Me.GroupBox21.Controls.Add(Me.Label141)
        Me.GroupBox21.Controls.Add(Me.txtMiscProductRevision)
        Me.GroupBox21.Controls.Add(Me.Label140)
        Me.GroupBox21.Controls.Add(Me.txtMiscProductID)
        Me.GroupBox21.Controls.Add(Me.Label139)
        Me.GroupBox21.Location = New System.Drawing.Point(168, 173)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(274, 199)
        Me.GroupBox21.TabIndex = 61
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Identification Register (Displayed in HEX)"
        'nudMiscLotCode
        Me.nudMiscLotCode.Hexadecimal = True
        Me.nudMiscLotCode.Location = New System.Drawing.Point(167, 124)
        Me.nudMiscLotCode.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudMiscLotCode.Name = "nudMiscLotCode"
        Me.nudMiscLotCode.Size = New System.Drawing.Size(45, 20)
        Me.nudMiscLotCode.TabIndex = 73
        Me.nudMiscLotCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudMiscLotCode.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'nudMiscDateCode
        Me.nudMiscDateCode.Hexadecimal = True
        Me.nudMiscDateCode.Location = New System.Drawing.Point(167, 98)
        Me.nudMiscDateCode.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudMiscDateCode.Name = "nudMiscDateCode"
        Me.nudMiscDateCode.Size = New System.Drawing.Size(45, 20)
        Me.nudMiscDateCode.TabIndex = 72
        Me.nudMiscDateCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudMiscDateCode.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'Label142
        Me.Label142.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label142.Location = New System.Drawing.Point(75, 126)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(86, 13)
        Me.Label142.TabIndex = 68
        Me.Label142.Text = "Lot Code (04h)"
        Me.Label142.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label141
        Me.Label141.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label141.Location = New System.Drawing.Point(67, 100)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(94, 13)
        Me.Label141.TabIndex = 66
        Me.Label141.Text = "Date Code (03h)"
        Me.Label141.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtMiscProductRevision
        Me.txtMiscProductRevision.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMiscProductRevision.Enabled = False
        Me.txtMiscProductRevision.Location = New System.Drawing.Point(167, 71)
        Me.txtMiscProductRevision.Name = "txtMiscProductRevision"
        Me.txtMiscProductRevision.ReadOnly = True
        Me.txtMiscProductRevision.Size = New System.Drawing.Size(35, 20)
        Me.txtMiscProductRevision.TabIndex = 65
        Me.txtMiscProductRevision.Text = "00"
        Me.txtMiscProductRevision.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label140
        Me.Label140.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label140.Location = New System.Drawing.Point(37, 73)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(124, 13)
        Me.Label140.TabIndex = 64
        Me.Label140.Text = "Product Revision (02h)"
        Me.Label140.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtMiscProductID
        Me.txtMiscProductID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMiscProductID.Enabled = False
        Me.txtMiscProductID.Location = New System.Drawing.Point(167, 45)
        Me.txtMiscProductID.Name = "txtMiscProductID"
        Me.txtMiscProductID.ReadOnly = True
        Me.txtMiscProductID.Size = New System.Drawing.Size(35, 20)
        Me.txtMiscProductID.TabIndex = 63
        Me.txtMiscProductID.Text = "00"
        Me.txtMiscProductID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label139
        Me.Label139.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label139.Location = New System.Drawing.Point(67, 47)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(94, 13)
        Me.Label139.TabIndex = 62
        Me.Label139.Text = "Product ID (01h)"
        Me.Label139.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'chkVbootWhenVADDRGND
        Me.chkVbootWhenVADDRGND.AutoSize = True
        Me.chkVbootWhenVADDRGND.Location = New System.Drawing.Point(137, 116)
        Me.chkVbootWhenVADDRGND.Name = "chkVbootWhenVADDRGND"
        Me.chkVbootWhenVADDRGND.Size = New System.Drawing.Size(277, 17)
        Me.chkVbootWhenVADDRGND.TabIndex = 60
        Me.chkVbootWhenVADDRGND.Text = "Enabled Vboot is 0.8V When VADDR is Tied to GND"
        Me.chkVbootWhenVADDRGND.UseVisualStyleBackColor = True
        'Label138
        Me.Label138.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label138.Location = New System.Drawing.Point(154, 82)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(147, 13)
        Me.Label138.TabIndex = 36
        Me.Label138.Text = "VR_Ready Behavior in PS4"
        Me.Label138.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboVRReadyInPS4
        Me.cboVRReadyInPS4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVRReadyInPS4.FormattingEnabled = True
        Me.cboVRReadyInPS4.Items.AddRange(New Object() {"Assert", "De-assert"})
        Me.cboVRReadyInPS4.Location = New System.Drawing.Point(307, 79)
        Me.cboVRReadyInPS4.Name = "cboVRReadyInPS4"
        Me.cboVRReadyInPS4.Size = New System.Drawing.Size(123, 21)
        Me.cboVRReadyInPS4.TabIndex = 35
        'Label137
        Me.Label137.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label137.Location = New System.Drawing.Point(148, 55)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(153, 13)
        Me.Label137.TabIndex = 34
        Me.Label137.Text = "SVID Alert Behavior at Vboot"
        Me.Label137.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboAlertOnVboot
        Me.cboAlertOnVboot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlertOnVboot.FormattingEnabled = True
        Me.cboAlertOnVboot.Items.AddRange(New Object() {"Alert asserts", "No alert assertion"})
        Me.cboAlertOnVboot.Location = New System.Drawing.Point(307, 52)
        Me.cboAlertOnVboot.Name = "cboAlertOnVboot"
        Me.cboAlertOnVboot.Size = New System.Drawing.Size(123, 21)
        Me.cboAlertOnVboot.TabIndex = 33
        'Label136
        Me.Label136.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label136.Location = New System.Drawing.Point(116, 28)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(185, 13)
        Me.Label136.TabIndex = 32
        Me.Label136.Text = """VID DAC HIGH"" Function Enabled"
        Me.Label136.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboVIDDACHigh
        Me.cboVIDDACHigh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVIDDACHigh.FormattingEnabled = True
        Me.cboVIDDACHigh.Items.AddRange(New Object() {"Disabled", "Enabled"})
        Me.cboVIDDACHigh.Location = New System.Drawing.Point(307, 25)
        Me.cboVIDDACHigh.Name = "cboVIDDACHigh"
        Me.cboVIDDACHigh.Size = New System.Drawing.Size(123, 21)
        Me.cboVIDDACHigh.TabIndex = 31
        'tabSvidAddress
        Me.tabSvidAddress.BackColor = System.Drawing.Color.Azure
        Me.tabSvidAddress.Controls.Add(Me.grpInputPowerSensorRail)
        Me.tabSvidAddress.Controls.Add(Me.Label175)
        Me.tabSvidAddress.Controls.Add(Me.GroupBox22)
        Me.tabSvidAddress.Controls.Add(Me.cboInputPowerSensorSVIDAddress)
        Me.tabSvidAddress.Location = New System.Drawing.Point(4, 22)
        Me.tabSvidAddress.Name = "tabSvidAddress"
        Me.tabSvidAddress.Size = New System.Drawing.Size(654, 446)
        Me.tabSvidAddress.TabIndex = 3
        Me.tabSvidAddress.Text = "SVID Address and Input Power Sensor      "
        'grpInputPowerSensorRail
        Me.grpInputPowerSensorRail.BackColor = System.Drawing.Color.Transparent
        Me.grpInputPowerSensorRail.Controls.Add(Me.Label156)
        Me.grpInputPowerSensorRail.Controls.Add(Me.cboResetCondition)
        Me.grpInputPowerSensorRail.Controls.Add(Me.GroupBox25)
        Me.grpInputPowerSensorRail.Controls.Add(Me.grpPowerSensor)
        Me.grpInputPowerSensorRail.Location = New System.Drawing.Point(298, 52)
        Me.grpInputPowerSensorRail.Name = "grpInputPowerSensorRail"
        Me.grpInputPowerSensorRail.Size = New System.Drawing.Size(351, 391)
        Me.grpInputPowerSensorRail.TabIndex = 69
        Me.grpInputPowerSensorRail.TabStop = False
        Me.grpInputPowerSensorRail.Text = "Input Power Sensor Rail"
        'Label156
        Me.Label156.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label156.Location = New System.Drawing.Point(0, 368)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(194, 13)
        Me.Label156.TabIndex = 44
        Me.Label156.Text = "SVID register reload/reset Condition"
        Me.Label156.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboResetCondition
        Me.cboResetCondition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboResetCondition.FormattingEnabled = True
        Me.cboResetCondition.Items.AddRange(New Object() {"Follow Loop A", "Follow Loop B"})
        Me.cboResetCondition.Location = New System.Drawing.Point(201, 364)
        Me.cboResetCondition.Name = "cboResetCondition"
        Me.cboResetCondition.Size = New System.Drawing.Size(103, 21)
        Me.cboResetCondition.TabIndex = 43
        'GroupBox25
        Me.GroupBox25.Controls.Add(Me.Label67)
        Me.GroupBox25.Controls.Add(Me.txtActualPinAlert)
        Me.GroupBox25.Controls.Add(Me.Label112)
        Me.GroupBox25.Controls.Add(Me.nudPinAlertAdd)
        Me.GroupBox25.Controls.Add(Me.Label113)
        Me.GroupBox25.Controls.Add(Me.Label114)
        Me.GroupBox25.Controls.Add(Me.nudPinAlert)
        Me.GroupBox25.Controls.Add(Me.Label181)
        Me.GroupBox25.Controls.Add(Me.Label182)
        Me.GroupBox25.Controls.Add(Me.Label180)
        Me.GroupBox25.Controls.Add(Me.cboPowerState)
        Me.GroupBox25.Controls.Add(Me.chkEnableSVIDEmulatorThroughI2C)
        Me.GroupBox25.Location = New System.Drawing.Point(6, 217)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(339, 143)
        Me.GroupBox25.TabIndex = 1
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "SVID Emulator Through I2C"
        'Label67
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(264, 115)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(18, 13)
        Me.Label67.TabIndex = 75
        Me.Label67.Text = "W"
        'txtActualPinAlert
        Me.txtActualPinAlert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtActualPinAlert.Location = New System.Drawing.Point(164, 110)
        Me.txtActualPinAlert.Name = "txtActualPinAlert"
        Me.txtActualPinAlert.ReadOnly = True
        Me.txtActualPinAlert.Size = New System.Drawing.Size(94, 20)
        Me.txtActualPinAlert.TabIndex = 74
        Me.txtActualPinAlert.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label112
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.ForeColor = System.Drawing.Color.Blue
        Me.Label112.Location = New System.Drawing.Point(65, 113)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(92, 13)
        Me.Label112.TabIndex = 73
        Me.Label112.Text = "Actual Pin Alert"
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'nudPinAlertAdd
        Me.nudPinAlertAdd.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudPinAlertAdd.Location = New System.Drawing.Point(164, 84)
        Me.nudPinAlertAdd.Maximum = New Decimal(New Integer() {510, 0, 0, 0})
        Me.nudPinAlertAdd.Name = "nudPinAlertAdd"
        Me.nudPinAlertAdd.ReadOnly = True
        Me.nudPinAlertAdd.Size = New System.Drawing.Size(94, 20)
        Me.nudPinAlertAdd.TabIndex = 70
        Me.nudPinAlertAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label113
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(264, 87)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(18, 13)
        Me.Label113.TabIndex = 72
        Me.Label113.Text = "W"
        'Label114
        Me.Label114.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.ForeColor = System.Drawing.Color.Blue
        Me.Label114.Location = New System.Drawing.Point(50, 87)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(108, 13)
        Me.Label114.TabIndex = 71
        Me.Label114.Text = "Pin Alert Add (52h)"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'nudPinAlert
        Me.nudPinAlert.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudPinAlert.Location = New System.Drawing.Point(164, 57)
        Me.nudPinAlert.Maximum = New Decimal(New Integer() {510, 0, 0, 0})
        Me.nudPinAlert.Name = "nudPinAlert"
        Me.nudPinAlert.ReadOnly = True
        Me.nudPinAlert.Size = New System.Drawing.Size(94, 20)
        Me.nudPinAlert.TabIndex = 51
        Me.nudPinAlert.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label181
        Me.Label181.AutoSize = True
        Me.Label181.Location = New System.Drawing.Point(264, 58)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(18, 13)
        Me.Label181.TabIndex = 50
        Me.Label181.Text = "W"
        'Label182
        Me.Label182.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label182.ForeColor = System.Drawing.Color.Blue
        Me.Label182.Location = New System.Drawing.Point(70, 58)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(86, 13)
        Me.Label182.TabIndex = 49
        Me.Label182.Text = "Pin Alert (2Fh)"
        Me.Label182.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label180
        Me.Label180.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label180.ForeColor = System.Drawing.Color.Blue
        Me.Label180.Location = New System.Drawing.Point(51, 32)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(105, 13)
        Me.Label180.TabIndex = 42
        Me.Label180.Text = "Power State (32h)"
        Me.Label180.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboPowerState
        Me.cboPowerState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPowerState.FormattingEnabled = True
        Me.cboPowerState.Items.AddRange(New Object() {"PS0", "PS1", "PS2", "PS3", "PS4"})
        Me.cboPowerState.Location = New System.Drawing.Point(164, 29)
        Me.cboPowerState.Name = "cboPowerState"
        Me.cboPowerState.Size = New System.Drawing.Size(94, 21)
        Me.cboPowerState.TabIndex = 41
        'chkEnableSVIDEmulatorThroughI2C
        Me.chkEnableSVIDEmulatorThroughI2C.AutoSize = True
        Me.chkEnableSVIDEmulatorThroughI2C.Checked = True
        Me.chkEnableSVIDEmulatorThroughI2C.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnableSVIDEmulatorThroughI2C.Location = New System.Drawing.Point(179, 10)
        Me.chkEnableSVIDEmulatorThroughI2C.Name = "chkEnableSVIDEmulatorThroughI2C"
        Me.chkEnableSVIDEmulatorThroughI2C.Size = New System.Drawing.Size(59, 17)
        Me.chkEnableSVIDEmulatorThroughI2C.TabIndex = 0
        Me.chkEnableSVIDEmulatorThroughI2C.Text = "Enable"
        Me.chkEnableSVIDEmulatorThroughI2C.UseVisualStyleBackColor = True
        'grpPowerSensor
        Me.grpPowerSensor.Controls.Add(Me.txtCapability)
        Me.grpPowerSensor.Controls.Add(Me.Label143)
        Me.grpPowerSensor.Controls.Add(Me.txtPinMaxAdd)
        Me.grpPowerSensor.Controls.Add(Me.Label115)
        Me.grpPowerSensor.Controls.Add(Me.txtActualMaxPin)
        Me.grpPowerSensor.Controls.Add(Me.Label116)
        Me.grpPowerSensor.Controls.Add(Me.Label117)
        Me.grpPowerSensor.Controls.Add(Me.Label128)
        Me.grpPowerSensor.Controls.Add(Me.cboAllCallSelection)
        Me.grpPowerSensor.Controls.Add(Me.Label179)
        Me.grpPowerSensor.Controls.Add(Me.cboProtocolID)
        Me.grpPowerSensor.Controls.Add(Me.Label178)
        Me.grpPowerSensor.Controls.Add(Me.Label177)
        Me.grpPowerSensor.Controls.Add(Me.txtMaxInputPower)
        Me.grpPowerSensor.Controls.Add(Me.Label176)
        Me.grpPowerSensor.Location = New System.Drawing.Point(6, 19)
        Me.grpPowerSensor.Name = "grpPowerSensor"
        Me.grpPowerSensor.Size = New System.Drawing.Size(339, 185)
        Me.grpPowerSensor.TabIndex = 0
        Me.grpPowerSensor.TabStop = False
        Me.grpPowerSensor.Text = "Platform Performance && Identification Register"
        'txtCapability
        Me.txtCapability.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCapability.Location = New System.Drawing.Point(223, 156)
        Me.txtCapability.MaxLength = 2
        Me.txtCapability.Name = "txtCapability"
        Me.txtCapability.Size = New System.Drawing.Size(35, 20)
        Me.txtCapability.TabIndex = 81
        Me.txtCapability.Text = "00"
        Me.txtCapability.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label143
        Me.Label143.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label143.Location = New System.Drawing.Point(31, 158)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(186, 13)
        Me.Label143.TabIndex = 80
        Me.Label143.Text = "Capability (06h) (1 byte) (in HEX)"
        Me.Label143.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtPinMaxAdd
        Me.txtPinMaxAdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPinMaxAdd.Location = New System.Drawing.Point(159, 49)
        Me.txtPinMaxAdd.Name = "txtPinMaxAdd"
        Me.txtPinMaxAdd.ReadOnly = True
        Me.txtPinMaxAdd.Size = New System.Drawing.Size(99, 20)
        Me.txtPinMaxAdd.TabIndex = 79
        Me.txtPinMaxAdd.Text = "100"
        Me.txtPinMaxAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label115
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(264, 79)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(18, 13)
        Me.Label115.TabIndex = 78
        Me.Label115.Text = "W"
        'txtActualMaxPin
        Me.txtActualMaxPin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtActualMaxPin.Location = New System.Drawing.Point(159, 76)
        Me.txtActualMaxPin.Name = "txtActualMaxPin"
        Me.txtActualMaxPin.ReadOnly = True
        Me.txtActualMaxPin.Size = New System.Drawing.Size(99, 20)
        Me.txtActualMaxPin.TabIndex = 77
        Me.txtActualMaxPin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label116
        Me.Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.Location = New System.Drawing.Point(47, 79)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(110, 13)
        Me.Label116.TabIndex = 76
        Me.Label116.Text = "Actual Input Power"
        Me.Label116.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label117
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(264, 51)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(18, 13)
        Me.Label117.TabIndex = 75
        Me.Label117.Text = "W"
        'Label128
        Me.Label128.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label128.Location = New System.Drawing.Point(8, 52)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(149, 13)
        Me.Label128.TabIndex = 74
        Me.Label128.Text = "Max Input Power Add (51h)"
        Me.Label128.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboAllCallSelection
        Me.cboAllCallSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAllCallSelection.FormattingEnabled = True
        Me.cboAllCallSelection.Items.AddRange(New Object() {"No All Call", "on Addr 0xF", "on Addr 0xE", "on both Addr 0xE and 0xF"})
        Me.cboAllCallSelection.Location = New System.Drawing.Point(99, 129)
        Me.cboAllCallSelection.Name = "cboAllCallSelection"
        Me.cboAllCallSelection.Size = New System.Drawing.Size(159, 21)
        Me.cboAllCallSelection.TabIndex = 71
        'Label179
        Me.Label179.Location = New System.Drawing.Point(-2, 132)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(95, 13)
        Me.Label179.TabIndex = 72
        Me.Label179.Text = "AllCall Selection"
        Me.Label179.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboProtocolID
        Me.cboProtocolID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProtocolID.FormattingEnabled = True
        Me.cboProtocolID.Items.AddRange(New Object() {"0x0 (N/A)", "0x1 (VR12/IMVP7)", "0x2 (VR12.5)", "0x3 (VR12.6)", "0x4 (VR13 with 10mV Table)", "0x5 (IMVP8)", "0x6 (VR12.1)", "0x7 (VR13 with 5 mV Table)", "0x8 (IMVP9)", "0x9 (Others)", "0xA (Others)", "0xB (Others)", "0xC (Others)", "0xD (IMVP9 Psys Device)"})
        Me.cboProtocolID.Location = New System.Drawing.Point(99, 102)
        Me.cboProtocolID.Name = "cboProtocolID"
        Me.cboProtocolID.Size = New System.Drawing.Size(159, 21)
        Me.cboProtocolID.TabIndex = 70
        'Label178
        Me.Label178.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label178.Location = New System.Drawing.Point(-7, 105)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(100, 13)
        Me.Label178.TabIndex = 68
        Me.Label178.Text = "Protocol ID (05h)"
        Me.Label178.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label177
        Me.Label177.AutoSize = True
        Me.Label177.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label177.Location = New System.Drawing.Point(264, 25)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(18, 13)
        Me.Label177.TabIndex = 69
        Me.Label177.Text = "W"
        Me.Label177.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtMaxInputPower
        Me.txtMaxInputPower.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMaxInputPower.Location = New System.Drawing.Point(159, 21)
        Me.txtMaxInputPower.Name = "txtMaxInputPower"
        Me.txtMaxInputPower.ReadOnly = True
        Me.txtMaxInputPower.Size = New System.Drawing.Size(99, 20)
        Me.txtMaxInputPower.TabIndex = 68
        Me.txtMaxInputPower.Text = "100"
        Me.txtMaxInputPower.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label176
        Me.Label176.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label176.Location = New System.Drawing.Point(28, 24)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(128, 13)
        Me.Label176.TabIndex = 67
        Me.Label176.Text = "Max Input Power (2Eh)"
        Me.Label176.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label175
        Me.Label175.AutoSize = True
        Me.Label175.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label175.Location = New System.Drawing.Point(384, 7)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(169, 13)
        Me.Label175.TabIndex = 68
        Me.Label175.Text = "Input Power Sensor SVID Address"
        Me.Label175.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'GroupBox22
        Me.GroupBox22.Controls.Add(Me.dgvSvidAddress)
        Me.GroupBox22.Controls.Add(Me.Label146)
        Me.GroupBox22.Controls.Add(Me.cboSVIDAddressSetting)
        Me.GroupBox22.Controls.Add(Me.lblLoopBAddressBase)
        Me.GroupBox22.Controls.Add(Me.cboLoopBAddressBase)
        Me.GroupBox22.Controls.Add(Me.Label144)
        Me.GroupBox22.Controls.Add(Me.cboLoopAAddressBase)
        Me.GroupBox22.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(289, 415)
        Me.GroupBox22.TabIndex = 0
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "SVID Address"
        'dgvSvidAddress
        Me.dgvSvidAddress.AllowUserToAddRows = False
        Me.dgvSvidAddress.AllowUserToDeleteRows = False
        Me.dgvSvidAddress.AllowUserToResizeColumns = False
        Me.dgvSvidAddress.AllowUserToResizeRows = False
        Me.dgvSvidAddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvSvidAddress.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSvidAddress.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Xaddr, Me.LoopA, Me.LoopB})
        Me.dgvSvidAddress.Location = New System.Drawing.Point(8, 101)
        Me.dgvSvidAddress.Name = "dgvSvidAddress"
        Me.dgvSvidAddress.RowHeadersVisible = False
        Me.dgvSvidAddress.RowHeadersWidth = 50
        Me.dgvSvidAddress.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvSvidAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvSvidAddress.Size = New System.Drawing.Size(263, 308)
        Me.dgvSvidAddress.TabIndex = 1007
        'Xaddr
        Me.Xaddr.HeaderText = "XADDR"
        Me.Xaddr.MaxInputLength = 50
        Me.Xaddr.Name = "Xaddr"
        Me.Xaddr.ReadOnly = True
        Me.Xaddr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Xaddr.Width = 60
        'LoopA
        Me.LoopA.HeaderText = "LoopA SVID Address"
        Me.LoopA.Name = "LoopA"
        Me.LoopA.ReadOnly = True
        Me.LoopA.Width = 90
        'LoopB
        Me.LoopB.HeaderText = "LoopB SVID Address"
        Me.LoopB.Name = "LoopB"
        Me.LoopB.ReadOnly = True
        Me.LoopB.Width = 90
        'Label146
        Me.Label146.AutoSize = True
        Me.Label146.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label146.Location = New System.Drawing.Point(5, 77)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(109, 13)
        Me.Label146.TabIndex = 38
        Me.Label146.Text = "SVID Address Setting"
        Me.Label146.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboSVIDAddressSetting
        Me.cboSVIDAddressSetting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSVIDAddressSetting.FormattingEnabled = True
        Me.cboSVIDAddressSetting.Items.AddRange(New Object() {"based address", "XADDR pin option1", "XADDR pin option2", "XADDR pin option3", "XADDR pin option4", "XADDR pin option5", "XADDR pin option6", "XADDR pin option7", "XADDR pin option8", "XADDR pin option9", "XADDR pin option10", "XADDR pin option11", "XADDR pin option12"})
        Me.cboSVIDAddressSetting.Location = New System.Drawing.Point(120, 74)
        Me.cboSVIDAddressSetting.Name = "cboSVIDAddressSetting"
        Me.cboSVIDAddressSetting.Size = New System.Drawing.Size(141, 21)
        Me.cboSVIDAddressSetting.TabIndex = 37
        'lblLoopBAddressBase
        Me.lblLoopBAddressBase.AutoSize = True
        Me.lblLoopBAddressBase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBAddressBase.Location = New System.Drawing.Point(5, 49)
        Me.lblLoopBAddressBase.Name = "lblLoopBAddressBase"
        Me.lblLoopBAddressBase.Size = New System.Drawing.Size(109, 13)
        Me.lblLoopBAddressBase.TabIndex = 36
        Me.lblLoopBAddressBase.Text = "Loop B Address Base"
        Me.lblLoopBAddressBase.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoopBAddressBase
        Me.cboLoopBAddressBase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAddressBase.FormattingEnabled = True
        Me.cboLoopBAddressBase.Items.AddRange(New Object() {"0x0", "0x1", "0x2", "0x3", "0x4", "0x5", "0x6", "0x7", "0x8", "0x9", "0xA", "0xB", "0xC", "0xD", "Disabled SVID"})
        Me.cboLoopBAddressBase.Location = New System.Drawing.Point(120, 46)
        Me.cboLoopBAddressBase.Name = "cboLoopBAddressBase"
        Me.cboLoopBAddressBase.Size = New System.Drawing.Size(122, 21)
        Me.cboLoopBAddressBase.TabIndex = 35
        'Label144
        Me.Label144.AutoSize = True
        Me.Label144.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label144.Location = New System.Drawing.Point(5, 22)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(109, 13)
        Me.Label144.TabIndex = 34
        Me.Label144.Text = "Loop A Address Base"
        Me.Label144.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboLoopAAddressBase
        Me.cboLoopAAddressBase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAddressBase.FormattingEnabled = True
        Me.cboLoopAAddressBase.Items.AddRange(New Object() {"0x0", "0x1", "0x2", "0x3", "0x4", "0x5", "0x6", "0x7", "0x8", "0x9", "0xA", "0xB", "0xC", "0xD", "Disabled SVID"})
        Me.cboLoopAAddressBase.Location = New System.Drawing.Point(120, 19)
        Me.cboLoopAAddressBase.Name = "cboLoopAAddressBase"
        Me.cboLoopAAddressBase.Size = New System.Drawing.Size(122, 21)
        Me.cboLoopAAddressBase.TabIndex = 33
        'cboInputPowerSensorSVIDAddress
        Me.cboInputPowerSensorSVIDAddress.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInputPowerSensorSVIDAddress.FormattingEnabled = True
        Me.cboInputPowerSensorSVIDAddress.Items.AddRange(New Object() {"Normal Rail with SVID Addr 0x0", "Normal Rail with SVID Addr 0x0 and 0x2", "Normal Rail with SVID Addr 0x2", "Normal Rail with SVID Addr 0x0 and 0x4", "Normal Rail with SVID Addr 0x0 and 0x4 and 0x8", "Normal Rail with SVID Addr 0x2 and 0x4", "Normal Rail with SVID Addr 0x4", "Normal Rail with SVID Addr 0x0 and 0x6", "Normal Rail with SVID Addr 0x2 and 0x6", "Normal Rail with SVID Addr 0x6", "Normal Rail with SVID Addr 0x0 and 0x8", "Normal Rail with SVID Addr 0x2 and 0x8", "Normal Rail with SVID Addr 0x8", "Use Input Power Rail with SVID Addr 0xD", "SVID Addr 0xD and 0x0", "Disabled"})
        Me.cboInputPowerSensorSVIDAddress.Location = New System.Drawing.Point(335, 25)
        Me.cboInputPowerSensorSVIDAddress.Name = "cboInputPowerSensorSVIDAddress"
        Me.cboInputPowerSensorSVIDAddress.Size = New System.Drawing.Size(264, 21)
        Me.cboInputPowerSensorSVIDAddress.TabIndex = 67
        'tabPsys
        Me.tabPsys.Controls.Add(Me.Label133)
        Me.tabPsys.Controls.Add(Me.grpPsysInputPower)
        Me.tabPsys.Controls.Add(Me.cboPsysSource)
        Me.tabPsys.Controls.Add(Me.GroupBox15)
        Me.tabPsys.Location = New System.Drawing.Point(4, 22)
        Me.tabPsys.Name = "tabPsys"
        Me.tabPsys.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPsys.Size = New System.Drawing.Size(654, 446)
        Me.tabPsys.TabIndex = 4
        Me.tabPsys.Text = "Psys"
        Me.tabPsys.UseVisualStyleBackColor = True
        'Label133
        Me.Label133.AutoSize = True
        Me.Label133.Location = New System.Drawing.Point(153, 27)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(66, 13)
        Me.Label133.TabIndex = 62
        Me.Label133.Text = "Psys Source"
        Me.Label133.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'grpPsysInputPower
        Me.grpPsysInputPower.Controls.Add(Me.Label148)
        Me.grpPsysInputPower.Controls.Add(Me.nudPsysPinOffset)
        Me.grpPsysInputPower.Controls.Add(Me.Label129)
        Me.grpPsysInputPower.Controls.Add(Me.nudPsysPinGain)
        Me.grpPsysInputPower.Controls.Add(Me.Label145)
        Me.grpPsysInputPower.Location = New System.Drawing.Point(160, 58)
        Me.grpPsysInputPower.Name = "grpPsysInputPower"
        Me.grpPsysInputPower.Size = New System.Drawing.Size(299, 66)
        Me.grpPsysInputPower.TabIndex = 66
        Me.grpPsysInputPower.TabStop = False
        Me.grpPsysInputPower.Text = "Input Power Signal Measurement"
        'Label148
        Me.Label148.AutoSize = True
        Me.Label148.Location = New System.Drawing.Point(269, 32)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(18, 13)
        Me.Label148.TabIndex = 65
        Me.Label148.Text = "W"
        'nudPsysPinOffset
        Me.nudPsysPinOffset.DecimalPlaces = 2
        Me.nudPsysPinOffset.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudPsysPinOffset.Location = New System.Drawing.Point(200, 29)
        Me.nudPsysPinOffset.Maximum = New Decimal(New Integer() {3175, 0, 0, 131072})
        Me.nudPsysPinOffset.Minimum = New Decimal(New Integer() {32, 0, 0, -2147483648})
        Me.nudPsysPinOffset.Name = "nudPsysPinOffset"
        Me.nudPsysPinOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudPsysPinOffset.TabIndex = 60
        Me.nudPsysPinOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPsysPinOffset.Value = New Decimal(New Integer() {3175, 0, 0, 131072})
        'Label129
        Me.Label129.AutoSize = True
        Me.Label129.Location = New System.Drawing.Point(163, 32)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(35, 13)
        Me.Label129.TabIndex = 61
        Me.Label129.Text = "Offset"
        Me.Label129.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'nudPsysPinGain
        Me.nudPsysPinGain.Location = New System.Drawing.Point(59, 29)
        Me.nudPsysPinGain.Maximum = New Decimal(New Integer() {4095, 0, 0, 0})
        Me.nudPsysPinGain.Name = "nudPsysPinGain"
        Me.nudPsysPinGain.Size = New System.Drawing.Size(67, 20)
        Me.nudPsysPinGain.TabIndex = 58
        Me.nudPsysPinGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPsysPinGain.Value = New Decimal(New Integer() {100, 0, 0, 0})
        'Label145
        Me.Label145.AutoSize = True
        Me.Label145.Location = New System.Drawing.Point(28, 32)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(29, 13)
        Me.Label145.TabIndex = 59
        Me.Label145.Text = "Gain"
        Me.Label145.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'cboPsysSource
        Me.cboPsysSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPsysSource.FormattingEnabled = True
        Me.cboPsysSource.Items.AddRange(New Object() {"Input Voltage", "Direct PwrIn Signal Measurement", "Vin x Iin"})
        Me.cboPsysSource.Location = New System.Drawing.Point(225, 22)
        Me.cboPsysSource.Name = "cboPsysSource"
        Me.cboPsysSource.Size = New System.Drawing.Size(202, 21)
        Me.cboPsysSource.TabIndex = 61
        'GroupBox15
        Me.GroupBox15.Controls.Add(Me.nudPsysCounter2)
        Me.GroupBox15.Controls.Add(Me.pnlPsys)
        Me.GroupBox15.Controls.Add(Me.nudPsysCounter1)
        Me.GroupBox15.Controls.Add(Me.chkPsysEnableWrite)
        Me.GroupBox15.Controls.Add(Me.txtPsysCounter2)
        Me.GroupBox15.Controls.Add(Me.Label150)
        Me.GroupBox15.Controls.Add(Me.Label160)
        Me.GroupBox15.Controls.Add(Me.Label151)
        Me.GroupBox15.Controls.Add(Me.txtPsysCounter1)
        Me.GroupBox15.Controls.Add(Me.Label132)
        Me.GroupBox15.Location = New System.Drawing.Point(28, 140)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(519, 290)
        Me.GroupBox15.TabIndex = 65
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "SVID Registers"
        'nudPsysCounter2
        Me.nudPsysCounter2.Enabled = False
        Me.nudPsysCounter2.Location = New System.Drawing.Point(316, 55)
        Me.nudPsysCounter2.Name = "nudPsysCounter2"
        Me.nudPsysCounter2.ReadOnly = True
        Me.nudPsysCounter2.Size = New System.Drawing.Size(67, 20)
        Me.nudPsysCounter2.TabIndex = 89
        Me.nudPsysCounter2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPsysCounter2.Value = New Decimal(New Integer() {100, 0, 0, 0})
        'pnlPsys
        Me.pnlPsys.Controls.Add(Me.Label152)
        Me.pnlPsys.Controls.Add(Me.Label149)
        Me.pnlPsys.Controls.Add(Me.Label135)
        Me.pnlPsys.Controls.Add(Me.Label147)
        Me.pnlPsys.Controls.Add(Me.nudPsysDeassertion)
        Me.pnlPsys.Controls.Add(Me.txtPsysDeassertion)
        Me.pnlPsys.Controls.Add(Me.nudPsysAssertion)
        Me.pnlPsys.Controls.Add(Me.txtPsysAssertion)
        Me.pnlPsys.Controls.Add(Me.nudPsysWarning2)
        Me.pnlPsys.Controls.Add(Me.Label131)
        Me.pnlPsys.Controls.Add(Me.txtPsysWarning2)
        Me.pnlPsys.Controls.Add(Me.nudPsysWarning1)
        Me.pnlPsys.Controls.Add(Me.Label130)
        Me.pnlPsys.Controls.Add(Me.txtPsysWarning1)
        Me.pnlPsys.Controls.Add(Me.nudPsysCritical)
        Me.pnlPsys.Controls.Add(Me.lblPsysWarning2)
        Me.pnlPsys.Controls.Add(Me.Label155)
        Me.pnlPsys.Controls.Add(Me.nudPsysWarning1Threshold)
        Me.pnlPsys.Controls.Add(Me.Label158)
        Me.pnlPsys.Controls.Add(Me.txtPsysCritical)
        Me.pnlPsys.Enabled = False
        Me.pnlPsys.Location = New System.Drawing.Point(15, 81)
        Me.pnlPsys.Name = "pnlPsys"
        Me.pnlPsys.Size = New System.Drawing.Size(483, 148)
        Me.pnlPsys.TabIndex = 90
        'Label152
        Me.Label152.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label152.ForeColor = System.Drawing.Color.Blue
        Me.Label152.Location = New System.Drawing.Point(6, 117)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(289, 13)
        Me.Label152.TabIndex = 87
        Me.Label152.Text = "Psys_Critical De-assertion De-bounce Time (49h)"
        Me.Label152.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label149
        Me.Label149.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label149.ForeColor = System.Drawing.Color.Blue
        Me.Label149.Location = New System.Drawing.Point(3, 91)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(292, 13)
        Me.Label149.TabIndex = 84
        Me.Label149.Text = "Psys_Critical Assertion De-bounce Time (4Fh)"
        Me.Label149.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label135
        Me.Label135.AutoSize = True
        Me.Label135.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label135.Location = New System.Drawing.Point(445, 119)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(20, 15)
        Me.Label135.TabIndex = 81
        Me.Label135.Text = "µs"
        'Label147
        Me.Label147.AutoSize = True
        Me.Label147.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label147.Location = New System.Drawing.Point(445, 93)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(20, 15)
        Me.Label147.TabIndex = 80
        Me.Label147.Text = "µs"
        'nudPsysDeassertion
        Me.nudPsysDeassertion.Location = New System.Drawing.Point(301, 117)
        Me.nudPsysDeassertion.Name = "nudPsysDeassertion"
        Me.nudPsysDeassertion.Size = New System.Drawing.Size(67, 20)
        Me.nudPsysDeassertion.TabIndex = 79
        Me.nudPsysDeassertion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPsysDeassertion.Value = New Decimal(New Integer() {100, 0, 0, 0})
        'txtPsysDeassertion
        Me.txtPsysDeassertion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysDeassertion.Enabled = False
        Me.txtPsysDeassertion.Location = New System.Drawing.Point(376, 117)
        Me.txtPsysDeassertion.Name = "txtPsysDeassertion"
        Me.txtPsysDeassertion.ReadOnly = True
        Me.txtPsysDeassertion.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysDeassertion.TabIndex = 77
        Me.txtPsysDeassertion.Text = "1.000"
        Me.txtPsysDeassertion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'nudPsysAssertion
        Me.nudPsysAssertion.Location = New System.Drawing.Point(301, 91)
        Me.nudPsysAssertion.Name = "nudPsysAssertion"
        Me.nudPsysAssertion.Size = New System.Drawing.Size(67, 20)
        Me.nudPsysAssertion.TabIndex = 76
        Me.nudPsysAssertion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPsysAssertion.Value = New Decimal(New Integer() {100, 0, 0, 0})
        'txtPsysAssertion
        Me.txtPsysAssertion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysAssertion.Enabled = False
        Me.txtPsysAssertion.Location = New System.Drawing.Point(376, 91)
        Me.txtPsysAssertion.Name = "txtPsysAssertion"
        Me.txtPsysAssertion.ReadOnly = True
        Me.txtPsysAssertion.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysAssertion.TabIndex = 74
        Me.txtPsysAssertion.Text = "1.000"
        Me.txtPsysAssertion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'nudPsysWarning2
        Me.nudPsysWarning2.Location = New System.Drawing.Point(301, 65)
        Me.nudPsysWarning2.Name = "nudPsysWarning2"
        Me.nudPsysWarning2.Size = New System.Drawing.Size(67, 20)
        Me.nudPsysWarning2.TabIndex = 68
        Me.nudPsysWarning2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPsysWarning2.Value = New Decimal(New Integer() {100, 0, 0, 0})
        'Label131
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(445, 69)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(18, 13)
        Me.Label131.TabIndex = 67
        Me.Label131.Text = "W"
        'txtPsysWarning2
        Me.txtPsysWarning2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysWarning2.Enabled = False
        Me.txtPsysWarning2.Location = New System.Drawing.Point(376, 65)
        Me.txtPsysWarning2.Name = "txtPsysWarning2"
        Me.txtPsysWarning2.ReadOnly = True
        Me.txtPsysWarning2.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysWarning2.TabIndex = 66
        Me.txtPsysWarning2.Text = "1.000"
        Me.txtPsysWarning2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'nudPsysWarning1
        Me.nudPsysWarning1.Location = New System.Drawing.Point(301, 39)
        Me.nudPsysWarning1.Name = "nudPsysWarning1"
        Me.nudPsysWarning1.Size = New System.Drawing.Size(67, 20)
        Me.nudPsysWarning1.TabIndex = 65
        Me.nudPsysWarning1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPsysWarning1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        'Label130
        Me.Label130.AutoSize = True
        Me.Label130.Location = New System.Drawing.Point(445, 43)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(18, 13)
        Me.Label130.TabIndex = 64
        Me.Label130.Text = "W"
        'txtPsysWarning1
        Me.txtPsysWarning1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysWarning1.Enabled = False
        Me.txtPsysWarning1.Location = New System.Drawing.Point(376, 39)
        Me.txtPsysWarning1.Name = "txtPsysWarning1"
        Me.txtPsysWarning1.ReadOnly = True
        Me.txtPsysWarning1.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysWarning1.TabIndex = 63
        Me.txtPsysWarning1.Text = "1.000"
        Me.txtPsysWarning1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'nudPsysCritical
        Me.nudPsysCritical.Location = New System.Drawing.Point(301, 13)
        Me.nudPsysCritical.Name = "nudPsysCritical"
        Me.nudPsysCritical.Size = New System.Drawing.Size(67, 20)
        Me.nudPsysCritical.TabIndex = 58
        Me.nudPsysCritical.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPsysCritical.Value = New Decimal(New Integer() {100, 0, 0, 0})
        'lblPsysWarning2
        Me.lblPsysWarning2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPsysWarning2.ForeColor = System.Drawing.Color.Blue
        Me.lblPsysWarning2.Location = New System.Drawing.Point(60, 65)
        Me.lblPsysWarning2.Name = "lblPsysWarning2"
        Me.lblPsysWarning2.Size = New System.Drawing.Size(235, 13)
        Me.lblPsysWarning2.TabIndex = 56
        Me.lblPsysWarning2.Text = "Psys Warning 2 Threshold (4Bh)"
        Me.lblPsysWarning2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label155
        Me.Label155.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label155.ForeColor = System.Drawing.Color.Blue
        Me.Label155.Location = New System.Drawing.Point(106, 13)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(189, 13)
        Me.Label155.TabIndex = 59
        Me.Label155.Text = "Psys Critical Threshold (4Ah)"
        Me.Label155.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    End Sub

End Class
