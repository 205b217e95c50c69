Partial Class SierraBVR14
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.cboLoopBSlewRateWp7.Location = New System.Drawing.Point(166, 29)
        Me.cboLoopBSlewRateWp7.Name = "cboLoopBSlewRateWp7"
        Me.cboLoopBSlewRateWp7.Size = New System.Drawing.Size(195, 21)
        Me.cboLoopBSlewRateWp7.TabIndex = 183
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.Blue
        Me.Label73.Location = New System.Drawing.Point(4, 33)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(160, 13)
        Me.Label73.TabIndex = 184
        Me.Label73.Text = "WP7 Slew Rate (5Ah) [2:0]"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlLoopBWp6
        '
        Me.pnlLoopBWp6.Controls.Add(Me.cboLoopBAlertWp6)
        Me.pnlLoopBWp6.Controls.Add(Me.Label78)
        Me.pnlLoopBWp6.Controls.Add(Me.cboLoopBSlewRateWp6)
        Me.pnlLoopBWp6.Controls.Add(Me.Label77)
        Me.pnlLoopBWp6.Enabled = False
        Me.pnlLoopBWp6.Location = New System.Drawing.Point(381, 188)
        Me.pnlLoopBWp6.Name = "pnlLoopBWp6"
        Me.pnlLoopBWp6.Size = New System.Drawing.Size(370, 53)
        Me.pnlLoopBWp6.TabIndex = 190
        '
        'cboLoopBAlertWp6
        '
        Me.cboLoopBAlertWp6.BackColor = System.Drawing.Color.White
        Me.cboLoopBAlertWp6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAlertWp6.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBAlertWp6.FormattingEnabled = True
        Me.cboLoopBAlertWp6.Items.AddRange(New Object() {"Alert is disabled", "Enabled if and only WPx VID > 00h"})
        Me.cboLoopBAlertWp6.Location = New System.Drawing.Point(167, 4)
        Me.cboLoopBAlertWp6.Name = "cboLoopBAlertWp6"
        Me.cboLoopBAlertWp6.Size = New System.Drawing.Size(194, 21)
        Me.cboLoopBAlertWp6.TabIndex = 178
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.Blue
        Me.Label78.Location = New System.Drawing.Point(48, 8)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(117, 13)
        Me.Label78.TabIndex = 174
        Me.Label78.Text = "WP6 Alert (5Ah) [7]"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopBSlewRateWp6
        '
        Me.cboLoopBSlewRateWp6.BackColor = System.Drawing.Color.White
        Me.cboLoopBSlewRateWp6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSlewRateWp6.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBSlewRateWp6.FormattingEnabled = True
        Me.cboLoopBSlewRateWp6.Items.AddRange(New Object() {"Fast Slew Rate", "Fast Slew Rate / 2", "Fast Slew Rate / 4", "Fast Slew Rate / 8", "Fast Slew Rate / 16", "Slow Slew Rate", "Decay"})
        Me.cboLoopBSlewRateWp6.Location = New System.Drawing.Point(167, 30)
        Me.cboLoopBSlewRateWp6.Name = "cboLoopBSlewRateWp6"
        Me.cboLoopBSlewRateWp6.Size = New System.Drawing.Size(194, 21)
        Me.cboLoopBSlewRateWp6.TabIndex = 176
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.Blue
        Me.Label77.Location = New System.Drawing.Point(5, 34)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(160, 13)
        Me.Label77.TabIndex = 177
        Me.Label77.Text = "WP6 Slew Rate (5Ah) [6:4]"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlLoopBWp5
        '
        Me.pnlLoopBWp5.Controls.Add(Me.cboLoopBAlertWp5)
        Me.pnlLoopBWp5.Controls.Add(Me.Label82)
        Me.pnlLoopBWp5.Controls.Add(Me.cboLoopBSlewRateWp5)
        Me.pnlLoopBWp5.Controls.Add(Me.Label81)
        Me.pnlLoopBWp5.Enabled = False
        Me.pnlLoopBWp5.Location = New System.Drawing.Point(379, 112)
        Me.pnlLoopBWp5.Name = "pnlLoopBWp5"
        Me.pnlLoopBWp5.Size = New System.Drawing.Size(370, 53)
        Me.pnlLoopBWp5.TabIndex = 190
        '
        'pnlLoopBWp4
        '
        Me.pnlLoopBWp4.Controls.Add(Me.cboLoopBAlertWp4)
        Me.pnlLoopBWp4.Controls.Add(Me.Label86)
        Me.pnlLoopBWp4.Controls.Add(Me.cboLoopBSlewRateWp4)
        Me.pnlLoopBWp4.Controls.Add(Me.Label85)
        Me.pnlLoopBWp4.Enabled = False
        Me.pnlLoopBWp4.Location = New System.Drawing.Point(381, 37)
        Me.pnlLoopBWp4.Name = "pnlLoopBWp4"
        Me.pnlLoopBWp4.Size = New System.Drawing.Size(370, 52)
        Me.pnlLoopBWp4.TabIndex = 189
        '
        'tabMISC
        '
        Me.tabMISC.BackColor = System.Drawing.Color.Azure
        Me.tabMISC.Controls.Add(Me.GroupBox21)
        Me.tabMISC.Controls.Add(Me.chkVbootWhenVADDRGND)
        Me.tabMISC.Controls.Add(Me.Label138)
        Me.tabMISC.Controls.Add(Me.cboVRReadyInPS4)
        Me.tabMISC.Controls.Add(Me.Label137)
        Me.tabMISC.Controls.Add(Me.cboAlertOnVboot)
        Me.tabMISC.Location = New System.Drawing.Point(4, 22)
        Me.tabMISC.Name = "tabMISC"
        Me.tabMISC.Size = New System.Drawing.Size(774, 463)
        Me.tabMISC.TabIndex = 2
        Me.tabMISC.Text = "MISC"
        '
        'GroupBox21
        '
        Me.GroupBox21.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox21.Controls.Add(Me.nudMiscConfigID)
        Me.GroupBox21.Controls.Add(Me.Label63)
        Me.GroupBox21.Controls.Add(Me.nudMiscLotCode)
        Me.GroupBox21.Controls.Add(Me.nudMiscDateCode)
        Me.GroupBox21.Controls.Add(Me.Label142)
        Me.GroupBox21.Controls.Add(Me.Label141)
        Me.GroupBox21.Controls.Add(Me.txtMiscProductRevision)
        Me.GroupBox21.Controls.Add(Me.Label140)
        Me.GroupBox21.Controls.Add(Me.txtMiscProductID)
        Me.GroupBox21.Controls.Add(Me.Label139)
        Me.GroupBox21.Location = New System.Drawing.Point(244, 180)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(274, 199)
        Me.GroupBox21.TabIndex = 61
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Identification Register (Displayed in HEX)"
        '
        'nudMiscConfigID
        '
        Me.nudMiscConfigID.Hexadecimal = True
        Me.nudMiscConfigID.Location = New System.Drawing.Point(167, 150)
        Me.nudMiscConfigID.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudMiscConfigID.Name = "nudMiscConfigID"
        Me.nudMiscConfigID.Size = New System.Drawing.Size(45, 20)
        Me.nudMiscConfigID.TabIndex = 75
        Me.nudMiscConfigID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudMiscConfigID.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label63
        '
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(75, 152)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(86, 13)
        Me.Label63.TabIndex = 74
        Me.Label63.Text = "Confiig ID (1Eh)"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudMiscLotCode
        '
        Me.nudMiscLotCode.Hexadecimal = True
        Me.nudMiscLotCode.Location = New System.Drawing.Point(167, 124)
        Me.nudMiscLotCode.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudMiscLotCode.Name = "nudMiscLotCode"
        Me.nudMiscLotCode.Size = New System.Drawing.Size(45, 20)
        Me.nudMiscLotCode.TabIndex = 73
        Me.nudMiscLotCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudMiscLotCode.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudMiscDateCode
        '
        Me.nudMiscDateCode.Hexadecimal = True
        Me.nudMiscDateCode.Location = New System.Drawing.Point(167, 98)
        Me.nudMiscDateCode.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudMiscDateCode.Name = "nudMiscDateCode"
        Me.nudMiscDateCode.Size = New System.Drawing.Size(45, 20)
        Me.nudMiscDateCode.TabIndex = 72
        Me.nudMiscDateCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudMiscDateCode.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label142
        '
        Me.Label142.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label142.Location = New System.Drawing.Point(75, 126)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(86, 13)
        Me.Label142.TabIndex = 68
        Me.Label142.Text = "Lot Code (04h)"
        Me.Label142.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label141
        '
        Me.Label141.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label141.Location = New System.Drawing.Point(67, 100)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(94, 13)
        Me.Label141.TabIndex = 66
        Me.Label141.Text = "Date Code (03h)"
        Me.Label141.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMiscProductRevision
        '
        Me.txtMiscProductRevision.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMiscProductRevision.Enabled = False
        Me.txtMiscProductRevision.Location = New System.Drawing.Point(167, 71)
        Me.txtMiscProductRevision.Name = "txtMiscProductRevision"
        Me.txtMiscProductRevision.ReadOnly = True
        Me.txtMiscProductRevision.Size = New System.Drawing.Size(35, 20)
        Me.txtMiscProductRevision.TabIndex = 65
        Me.txtMiscProductRevision.Text = "00"
        Me.txtMiscProductRevision.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label140
        '
        Me.Label140.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label140.Location = New System.Drawing.Point(37, 73)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(124, 13)
        Me.Label140.TabIndex = 64
        Me.Label140.Text = "Product Revision (02h)"
        Me.Label140.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMiscProductID
        '
        Me.txtMiscProductID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMiscProductID.Enabled = False
        Me.txtMiscProductID.Location = New System.Drawing.Point(167, 45)
        Me.txtMiscProductID.Name = "txtMiscProductID"
        Me.txtMiscProductID.ReadOnly = True
        Me.txtMiscProductID.Size = New System.Drawing.Size(35, 20)
        Me.txtMiscProductID.TabIndex = 63
        Me.txtMiscProductID.Text = "00"
        Me.txtMiscProductID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label139
        '
        Me.Label139.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label139.Location = New System.Drawing.Point(67, 47)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(94, 13)
        Me.Label139.TabIndex = 62
        Me.Label139.Text = "Product ID (01h)"
        Me.Label139.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkVbootWhenVADDRGND
        '
        Me.chkVbootWhenVADDRGND.AutoSize = True
        Me.chkVbootWhenVADDRGND.Location = New System.Drawing.Point(213, 123)
        Me.chkVbootWhenVADDRGND.Name = "chkVbootWhenVADDRGND"
        Me.chkVbootWhenVADDRGND.Size = New System.Drawing.Size(277, 17)
        Me.chkVbootWhenVADDRGND.TabIndex = 60
        Me.chkVbootWhenVADDRGND.Text = "Enabled Vboot is 0.8V When VADDR is Tied to GND"
        Me.chkVbootWhenVADDRGND.UseVisualStyleBackColor = True
        '
        'Label138
        '
        Me.Label138.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label138.Location = New System.Drawing.Point(230, 89)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(147, 13)
        Me.Label138.TabIndex = 36
        Me.Label138.Text = "VR_Ready Behavior in PS4"
        Me.Label138.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboVRReadyInPS4
        '
        Me.cboVRReadyInPS4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVRReadyInPS4.FormattingEnabled = True
        Me.cboVRReadyInPS4.Items.AddRange(New Object() {"Assert", "De-assert"})
        Me.cboVRReadyInPS4.Location = New System.Drawing.Point(383, 86)
        Me.cboVRReadyInPS4.Name = "cboVRReadyInPS4"
        Me.cboVRReadyInPS4.Size = New System.Drawing.Size(123, 21)
        Me.cboVRReadyInPS4.TabIndex = 35
        '
        'Label137
        '
        Me.Label137.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label137.Location = New System.Drawing.Point(224, 62)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(153, 13)
        Me.Label137.TabIndex = 34
        Me.Label137.Text = "SVID Alert Behavior at Vboot"
        Me.Label137.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboAlertOnVboot
        '
        Me.cboAlertOnVboot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlertOnVboot.FormattingEnabled = True
        Me.cboAlertOnVboot.Items.AddRange(New Object() {"Alert asserts", "No alert assertion"})
        Me.cboAlertOnVboot.Location = New System.Drawing.Point(383, 59)
        Me.cboAlertOnVboot.Name = "cboAlertOnVboot"
        Me.cboAlertOnVboot.Size = New System.Drawing.Size(123, 21)
        Me.cboAlertOnVboot.TabIndex = 33
        '
        'tabSvidAddress
        '
        Me.tabSvidAddress.BackColor = System.Drawing.Color.Azure
        Me.tabSvidAddress.Controls.Add(Me.Label45)
        Me.tabSvidAddress.Controls.Add(Me.cboInputPowerSensorSVIDAddress)
        Me.tabSvidAddress.Controls.Add(Me.dgvSvidAddress)
        Me.tabSvidAddress.Controls.Add(Me.Label146)
        Me.tabSvidAddress.Controls.Add(Me.cboLoopAAddressBase)
        Me.tabSvidAddress.Controls.Add(Me.cboSVIDAddressSetting)
        Me.tabSvidAddress.Controls.Add(Me.Label144)
        Me.tabSvidAddress.Controls.Add(Me.lblLoopBAddressBase)
        Me.tabSvidAddress.Controls.Add(Me.cboLoopBAddressBase)
        Me.tabSvidAddress.Location = New System.Drawing.Point(4, 22)
        Me.tabSvidAddress.Name = "tabSvidAddress"
        Me.tabSvidAddress.Size = New System.Drawing.Size(774, 463)
        Me.tabSvidAddress.TabIndex = 3
        Me.tabSvidAddress.Text = "SVID Address  "
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(189, 36)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(169, 13)
        Me.Label45.TabIndex = 1009
        Me.Label45.Text = "Input Power Sensor SVID Address"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboInputPowerSensorSVIDAddress
        '
        Me.cboInputPowerSensorSVIDAddress.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInputPowerSensorSVIDAddress.FormattingEnabled = True
        Me.cboInputPowerSensorSVIDAddress.Items.AddRange(New Object() {"Normal Rail with SVID Addr 0x0", "Normal Rail with SVID Addr 0x0 and 0x2", "Normal Rail with SVID Addr 0x2", "Normal Rail with SVID Addr 0x0 and 0x4", "Normal Rail with SVID Addr 0x0 and 0x4 and 0x8", "Normal Rail with SVID Addr 0x2 and 0x4", "Normal Rail with SVID Addr 0x4", "Normal Rail with SVID Addr 0x0 and 0x6", "Normal Rail with SVID Addr 0x2 and 0x6", "Normal Rail with SVID Addr 0x6", "Normal Rail with SVID Addr 0x0 and 0x8", "Normal Rail with SVID Addr 0x2 and 0x8", "Normal Rail with SVID Addr 0x8", "Use Input Power Rail with SVID Addr 0xD", "Disabled"})
        Me.cboInputPowerSensorSVIDAddress.Location = New System.Drawing.Point(361, 32)
        Me.cboInputPowerSensorSVIDAddress.Name = "cboInputPowerSensorSVIDAddress"
        Me.cboInputPowerSensorSVIDAddress.Size = New System.Drawing.Size(264, 21)
        Me.cboInputPowerSensorSVIDAddress.TabIndex = 1008
        '
        'dgvSvidAddress
        '
        Me.dgvSvidAddress.AllowUserToAddRows = False
        Me.dgvSvidAddress.AllowUserToDeleteRows = False
        Me.dgvSvidAddress.AllowUserToResizeColumns = False
        Me.dgvSvidAddress.AllowUserToResizeRows = False
        Me.dgvSvidAddress.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSvidAddress.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSvidAddress.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Xaddr, Me.LoopA, Me.LoopB})
        Me.dgvSvidAddress.Location = New System.Drawing.Point(249, 142)
        Me.dgvSvidAddress.Name = "dgvSvidAddress"
        Me.dgvSvidAddress.RowHeadersVisible = False
        Me.dgvSvidAddress.RowHeadersWidth = 50
        Me.dgvSvidAddress.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvSvidAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvSvidAddress.Size = New System.Drawing.Size(263, 312)
        Me.dgvSvidAddress.TabIndex = 1007
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label146.Location = New System.Drawing.Point(246, 118)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(109, 13)
        Me.Label146.TabIndex = 38
        Me.Label146.Text = "SVID Address Setting"
        Me.Label146.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAAddressBase
        '
        Me.cboLoopAAddressBase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAddressBase.FormattingEnabled = True
        Me.cboLoopAAddressBase.Items.AddRange(New Object() {"0x0", "0x1", "0x2", "0x3", "0x4", "0x5", "0x6", "0x7", "0x8", "0x9", "0xA", "0xB", "0xC", "0xD", "Disabled SVID"})
        Me.cboLoopAAddressBase.Location = New System.Drawing.Point(361, 60)
        Me.cboLoopAAddressBase.Name = "cboLoopAAddressBase"
        Me.cboLoopAAddressBase.Size = New System.Drawing.Size(122, 21)
        Me.cboLoopAAddressBase.TabIndex = 33
        '
        'cboSVIDAddressSetting
        '
        Me.cboSVIDAddressSetting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSVIDAddressSetting.FormattingEnabled = True
        Me.cboSVIDAddressSetting.Items.AddRange(New Object() {"based address", "XADDR pin option1", "XADDR pin option2", "XADDR pin option3", "XADDR pin option4", "XADDR pin option5", "XADDR pin option6", "XADDR pin option7", "XADDR pin option8", "XADDR pin option9", "XADDR pin option10", "XADDR pin option11", "XADDR pin option12"})
        Me.cboSVIDAddressSetting.Location = New System.Drawing.Point(361, 115)
        Me.cboSVIDAddressSetting.Name = "cboSVIDAddressSetting"
        Me.cboSVIDAddressSetting.Size = New System.Drawing.Size(141, 21)
        Me.cboSVIDAddressSetting.TabIndex = 37
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label144.Location = New System.Drawing.Point(246, 63)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(109, 13)
        Me.Label144.TabIndex = 34
        Me.Label144.Text = "Loop A Address Base"
        Me.Label144.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopBAddressBase
        '
        Me.lblLoopBAddressBase.AutoSize = True
        Me.lblLoopBAddressBase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBAddressBase.Location = New System.Drawing.Point(246, 90)
        Me.lblLoopBAddressBase.Name = "lblLoopBAddressBase"
        Me.lblLoopBAddressBase.Size = New System.Drawing.Size(109, 13)
        Me.lblLoopBAddressBase.TabIndex = 36
        Me.lblLoopBAddressBase.Text = "Loop B Address Base"
        Me.lblLoopBAddressBase.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopBAddressBase
        '
        Me.cboLoopBAddressBase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAddressBase.FormattingEnabled = True
        Me.cboLoopBAddressBase.Items.AddRange(New Object() {"0x0", "0x1", "0x2", "0x3", "0x4", "0x5", "0x6", "0x7", "0x8", "0x9", "0xA", "0xB", "0xC", "0xD", "Disabled SVID"})
        Me.cboLoopBAddressBase.Location = New System.Drawing.Point(361, 87)
        Me.cboLoopBAddressBase.Name = "cboLoopBAddressBase"
        Me.cboLoopBAddressBase.Size = New System.Drawing.Size(122, 21)
        Me.cboLoopBAddressBase.TabIndex = 35
        '
        'tabPsys
        '
        Me.tabPsys.Controls.Add(Me.GroupBox8)
        Me.tabPsys.Controls.Add(Me.Label64)
        Me.tabPsys.Controls.Add(Me.cboPsysResetCondition)
        Me.tabPsys.Controls.Add(Me.Label133)
        Me.tabPsys.Controls.Add(Me.chkPsysEnableWrite)
        Me.tabPsys.Controls.Add(Me.GroupBox5)
        Me.tabPsys.Controls.Add(Me.cboPsysSource)
        Me.tabPsys.Controls.Add(Me.GroupBox15)
        Me.tabPsys.Location = New System.Drawing.Point(4, 22)
        Me.tabPsys.Name = "tabPsys"
        Me.tabPsys.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPsys.Size = New System.Drawing.Size(774, 463)
        Me.tabPsys.TabIndex = 4
        Me.tabPsys.Text = "Psys"
        Me.tabPsys.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.txtPsysCounter1Hex)
        Me.GroupBox8.Controls.Add(Me.txtPsysCounter2Hex)
        Me.GroupBox8.Controls.Add(Me.txtPsysCounter1)
        Me.GroupBox8.Controls.Add(Me.Label160)
        Me.GroupBox8.Controls.Add(Me.Label150)
        Me.GroupBox8.Controls.Add(Me.Label151)
        Me.GroupBox8.Controls.Add(Me.pnlPsys)
        Me.GroupBox8.Controls.Add(Me.Label132)
        Me.GroupBox8.Controls.Add(Me.txtPsysCounter2)
        Me.GroupBox8.Location = New System.Drawing.Point(18, 237)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(540, 216)
        Me.GroupBox8.TabIndex = 90
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Psys Warning/Critical"
        '
        'txtPsysCounter1Hex
        '
        Me.txtPsysCounter1Hex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysCounter1Hex.Location = New System.Drawing.Point(327, 23)
        Me.txtPsysCounter1Hex.Name = "txtPsysCounter1Hex"
        Me.txtPsysCounter1Hex.ReadOnly = True
        Me.txtPsysCounter1Hex.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysCounter1Hex.TabIndex = 89
        Me.txtPsysCounter1Hex.Text = "1.000"
        Me.txtPsysCounter1Hex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPsysCounter2Hex
        '
        Me.txtPsysCounter2Hex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysCounter2Hex.Location = New System.Drawing.Point(327, 49)
        Me.txtPsysCounter2Hex.Name = "txtPsysCounter2Hex"
        Me.txtPsysCounter2Hex.ReadOnly = True
        Me.txtPsysCounter2Hex.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysCounter2Hex.TabIndex = 90
        Me.txtPsysCounter2Hex.Text = "1.000"
        Me.txtPsysCounter2Hex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPsysCounter1
        '
        Me.txtPsysCounter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysCounter1.Location = New System.Drawing.Point(402, 23)
        Me.txtPsysCounter1.Name = "txtPsysCounter1"
        Me.txtPsysCounter1.ReadOnly = True
        Me.txtPsysCounter1.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysCounter1.TabIndex = 70
        Me.txtPsysCounter1.Text = "1.000"
        Me.txtPsysCounter1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label160.Location = New System.Drawing.Point(471, 25)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(20, 15)
        Me.Label160.TabIndex = 51
        Me.Label160.Text = "µs"
        '
        'Label150
        '
        Me.Label150.Location = New System.Drawing.Point(153, 26)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(173, 13)
        Me.Label150.TabIndex = 86
        Me.Label150.Text = "Psys Warning 1 Counter (4Eh)"
        Me.Label150.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label151
        '
        Me.Label151.Location = New System.Drawing.Point(152, 52)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(174, 13)
        Me.Label151.TabIndex = 85
        Me.Label151.Text = "Psys Warning 2 Counter (4Dh)"
        Me.Label151.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlPsys
        '
        Me.pnlPsys.Controls.Add(Me.txtPsysCritical)
        Me.pnlPsys.Controls.Add(Me.nudPsysAssertion)
        Me.pnlPsys.Controls.Add(Me.txtPsysAssertion)
        Me.pnlPsys.Controls.Add(Me.Label152)
        Me.pnlPsys.Controls.Add(Me.nudPsysWarning2)
        Me.pnlPsys.Controls.Add(Me.txtPsysDeassertion)
        Me.pnlPsys.Controls.Add(Me.lblWarning2Unit)
        Me.pnlPsys.Controls.Add(Me.lblCriticalUnit)
        Me.pnlPsys.Controls.Add(Me.txtPsysWarning2)
        Me.pnlPsys.Controls.Add(Me.nudPsysWarning1Threshold)
        Me.pnlPsys.Controls.Add(Me.nudPsysDeassertion)
        Me.pnlPsys.Controls.Add(Me.nudPsysWarning1)
        Me.pnlPsys.Controls.Add(Me.lblWarning1Unit)
        Me.pnlPsys.Controls.Add(Me.Label149)
        Me.pnlPsys.Controls.Add(Me.Label147)
        Me.pnlPsys.Controls.Add(Me.Label155)
        Me.pnlPsys.Controls.Add(Me.txtPsysWarning1)
        Me.pnlPsys.Controls.Add(Me.nudPsysCritical)
        Me.pnlPsys.Controls.Add(Me.lblPsysWarning2)
        Me.pnlPsys.Controls.Add(Me.Label135)
        Me.pnlPsys.Enabled = False
        Me.pnlPsys.Location = New System.Drawing.Point(14, 75)
        Me.pnlPsys.Name = "pnlPsys"
        Me.pnlPsys.Size = New System.Drawing.Size(497, 140)
        Me.pnlPsys.TabIndex = 88
        '
        'txtPsysCritical
        '
        Me.txtPsysCritical.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysCritical.Enabled = False
        Me.txtPsysCritical.Location = New System.Drawing.Point(388, 6)
        Me.txtPsysCritical.Name = "txtPsysCritical"
        Me.txtPsysCritical.ReadOnly = True
        Me.txtPsysCritical.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysCritical.TabIndex = 52
        Me.txtPsysCritical.Text = "1.000"
        Me.txtPsysCritical.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudPsysAssertion
        '
        Me.nudPsysAssertion.Hexadecimal = True
        Me.nudPsysAssertion.Location = New System.Drawing.Point(313, 84)
        Me.nudPsysAssertion.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudPsysAssertion.Name = "nudPsysAssertion"
        Me.nudPsysAssertion.Size = New System.Drawing.Size(67, 20)
        Me.nudPsysAssertion.TabIndex = 76
        Me.nudPsysAssertion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPsysAssertion.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'txtPsysAssertion
        '
        Me.txtPsysAssertion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysAssertion.Enabled = False
        Me.txtPsysAssertion.Location = New System.Drawing.Point(388, 84)
        Me.txtPsysAssertion.Name = "txtPsysAssertion"
        Me.txtPsysAssertion.ReadOnly = True
        Me.txtPsysAssertion.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysAssertion.TabIndex = 74
        Me.txtPsysAssertion.Text = "1.000"
        Me.txtPsysAssertion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label152
        '
        Me.Label152.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label152.ForeColor = System.Drawing.Color.Blue
        Me.Label152.Location = New System.Drawing.Point(18, 115)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(289, 13)
        Me.Label152.TabIndex = 87
        Me.Label152.Text = "Psys_Critical De-assertion De-bounce Time (49h)"
        Me.Label152.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudPsysWarning2
        '
        Me.nudPsysWarning2.Hexadecimal = True
        Me.nudPsysWarning2.Location = New System.Drawing.Point(313, 58)
        Me.nudPsysWarning2.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudPsysWarning2.Name = "nudPsysWarning2"
        Me.nudPsysWarning2.Size = New System.Drawing.Size(67, 20)
        Me.nudPsysWarning2.TabIndex = 68
        Me.nudPsysWarning2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPsysWarning2.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'txtPsysDeassertion
        '
        Me.txtPsysDeassertion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysDeassertion.Enabled = False
        Me.txtPsysDeassertion.Location = New System.Drawing.Point(388, 115)
        Me.txtPsysDeassertion.Name = "txtPsysDeassertion"
        Me.txtPsysDeassertion.ReadOnly = True
        Me.txtPsysDeassertion.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysDeassertion.TabIndex = 77
        Me.txtPsysDeassertion.Text = "1.000"
        Me.txtPsysDeassertion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblWarning2Unit
        '
        Me.lblWarning2Unit.AutoSize = True
        Me.lblWarning2Unit.Location = New System.Drawing.Point(457, 62)
        Me.lblWarning2Unit.Name = "lblWarning2Unit"
        Me.lblWarning2Unit.Size = New System.Drawing.Size(18, 13)
        Me.lblWarning2Unit.TabIndex = 67
        Me.lblWarning2Unit.Text = "W"
        '
        'lblCriticalUnit
        '
        Me.lblCriticalUnit.AutoSize = True
        Me.lblCriticalUnit.Location = New System.Drawing.Point(457, 10)
        Me.lblCriticalUnit.Name = "lblCriticalUnit"
        Me.lblCriticalUnit.Size = New System.Drawing.Size(18, 13)
        Me.lblCriticalUnit.TabIndex = 54
        Me.lblCriticalUnit.Text = "W"
        '
        'txtPsysWarning2
        '
        Me.txtPsysWarning2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysWarning2.Enabled = False
        Me.txtPsysWarning2.Location = New System.Drawing.Point(388, 58)
        Me.txtPsysWarning2.Name = "txtPsysWarning2"
        Me.txtPsysWarning2.ReadOnly = True
        Me.txtPsysWarning2.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysWarning2.TabIndex = 66
        Me.txtPsysWarning2.Text = "1.000"
        Me.txtPsysWarning2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudPsysWarning1Threshold
        '
        Me.nudPsysWarning1Threshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPsysWarning1Threshold.ForeColor = System.Drawing.Color.Blue
        Me.nudPsysWarning1Threshold.Location = New System.Drawing.Point(24, 31)
        Me.nudPsysWarning1Threshold.Name = "nudPsysWarning1Threshold"
        Me.nudPsysWarning1Threshold.Size = New System.Drawing.Size(283, 13)
        Me.nudPsysWarning1Threshold.TabIndex = 56
        Me.nudPsysWarning1Threshold.Text = "Psys Warning 1 Threshold (4Ch_78h)"
        Me.nudPsysWarning1Threshold.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudPsysDeassertion
        '
        Me.nudPsysDeassertion.Hexadecimal = True
        Me.nudPsysDeassertion.Location = New System.Drawing.Point(313, 115)
        Me.nudPsysDeassertion.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudPsysDeassertion.Name = "nudPsysDeassertion"
        Me.nudPsysDeassertion.Size = New System.Drawing.Size(67, 20)
        Me.nudPsysDeassertion.TabIndex = 79
        Me.nudPsysDeassertion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPsysDeassertion.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nudPsysWarning1
        '
        Me.nudPsysWarning1.Hexadecimal = True
        Me.nudPsysWarning1.Location = New System.Drawing.Point(313, 32)
        Me.nudPsysWarning1.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudPsysWarning1.Name = "nudPsysWarning1"
        Me.nudPsysWarning1.Size = New System.Drawing.Size(67, 20)
        Me.nudPsysWarning1.TabIndex = 65
        Me.nudPsysWarning1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPsysWarning1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lblWarning1Unit
        '
        Me.lblWarning1Unit.AutoSize = True
        Me.lblWarning1Unit.Location = New System.Drawing.Point(457, 36)
        Me.lblWarning1Unit.Name = "lblWarning1Unit"
        Me.lblWarning1Unit.Size = New System.Drawing.Size(18, 13)
        Me.lblWarning1Unit.TabIndex = 64
        Me.lblWarning1Unit.Text = "W"
        '
        'Label149
        '
        Me.Label149.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label149.ForeColor = System.Drawing.Color.Blue
        Me.Label149.Location = New System.Drawing.Point(15, 84)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(292, 13)
        Me.Label149.TabIndex = 84
        Me.Label149.Text = "Psys_Critical Assertion De-bounce Time (4Fh)"
        Me.Label149.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label147.Location = New System.Drawing.Point(457, 86)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(20, 15)
        Me.Label147.TabIndex = 80
        Me.Label147.Text = "µs"
        '
        'Label155
        '
        Me.Label155.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label155.ForeColor = System.Drawing.Color.Blue
        Me.Label155.Location = New System.Drawing.Point(60, 6)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(247, 13)
        Me.Label155.TabIndex = 59
        Me.Label155.Text = "Psys Critical Threshold (4Ah_77h)"
        Me.Label155.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPsysWarning1
        '
        Me.txtPsysWarning1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysWarning1.Enabled = False
        Me.txtPsysWarning1.Location = New System.Drawing.Point(388, 32)
        Me.txtPsysWarning1.Name = "txtPsysWarning1"
        Me.txtPsysWarning1.ReadOnly = True
        Me.txtPsysWarning1.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysWarning1.TabIndex = 63
        Me.txtPsysWarning1.Text = "1.000"
        Me.txtPsysWarning1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudPsysCritical
        '
        Me.nudPsysCritical.Hexadecimal = True
        Me.nudPsysCritical.Location = New System.Drawing.Point(313, 6)
        Me.nudPsysCritical.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudPsysCritical.Name = "nudPsysCritical"
        Me.nudPsysCritical.Size = New System.Drawing.Size(67, 20)
        Me.nudPsysCritical.TabIndex = 58
        Me.nudPsysCritical.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPsysCritical.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lblPsysWarning2
        '
        Me.lblPsysWarning2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPsysWarning2.ForeColor = System.Drawing.Color.Blue
        Me.lblPsysWarning2.Location = New System.Drawing.Point(72, 58)
        Me.lblPsysWarning2.Name = "lblPsysWarning2"
        Me.lblPsysWarning2.Size = New System.Drawing.Size(235, 13)
        Me.lblPsysWarning2.TabIndex = 56
        Me.lblPsysWarning2.Text = "Psys Warning 2 Threshold (4Bh_79h)"
        Me.lblPsysWarning2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label135.Location = New System.Drawing.Point(457, 117)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(20, 15)
        Me.Label135.TabIndex = 81
        Me.Label135.Text = "µs"
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label132.Location = New System.Drawing.Point(471, 51)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(20, 15)
        Me.Label132.TabIndex = 71
        Me.Label132.Text = "µs"
        '
        'txtPsysCounter2
        '
        Me.txtPsysCounter2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysCounter2.Location = New System.Drawing.Point(402, 49)
        Me.txtPsysCounter2.Name = "txtPsysCounter2"
        Me.txtPsysCounter2.ReadOnly = True
        Me.txtPsysCounter2.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysCounter2.TabIndex = 73
        Me.txtPsysCounter2.Text = "1.000"
        Me.txtPsysCounter2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(384, 20)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(193, 13)
        Me.Label64.TabIndex = 68
        Me.Label64.Text = "SVID Register Reload/Reset Conditiom"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPsysResetCondition
        '
        Me.cboPsysResetCondition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPsysResetCondition.FormattingEnabled = True
        Me.cboPsysResetCondition.Items.AddRange(New Object() {"Follow Loop A", "Follow Loop B"})
        Me.cboPsysResetCondition.Location = New System.Drawing.Point(595, 16)
        Me.cboPsysResetCondition.Name = "cboPsysResetCondition"
        Me.cboPsysResetCondition.Size = New System.Drawing.Size(130, 21)
        Me.cboPsysResetCondition.TabIndex = 67
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Location = New System.Drawing.Point(20, 21)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(66, 13)
        Me.Label133.TabIndex = 62
        Me.Label133.Text = "Psys Source"
        Me.Label133.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkPsysEnableWrite
        '
        Me.chkPsysEnableWrite.AutoSize = True
        Me.chkPsysEnableWrite.Location = New System.Drawing.Point(599, 427)
        Me.chkPsysEnableWrite.Name = "chkPsysEnableWrite"
        Me.chkPsysEnableWrite.Size = New System.Drawing.Size(125, 17)
        Me.chkPsysEnableWrite.TabIndex = 82
        Me.chkPsysEnableWrite.Text = "Enable write function"
        Me.chkPsysEnableWrite.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cboPsysPin)
        Me.GroupBox5.Controls.Add(Me.Label143)
        Me.GroupBox5.Controls.Add(Me.cboPsysIin)
        Me.GroupBox5.Controls.Add(Me.Label136)
        Me.GroupBox5.Controls.Add(Me.cboPsysVin)
        Me.GroupBox5.Controls.Add(Me.Label128)
        Me.GroupBox5.Location = New System.Drawing.Point(572, 117)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(181, 114)
        Me.GroupBox5.TabIndex = 66
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "SVID Telemetry Source"
        '
        'cboPsysPin
        '
        Me.cboPsysPin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPsysPin.FormattingEnabled = True
        Me.cboPsysPin.Items.AddRange(New Object() {"Block Size", "Slow Filter"})
        Me.cboPsysPin.Location = New System.Drawing.Point(44, 78)
        Me.cboPsysPin.Name = "cboPsysPin"
        Me.cboPsysPin.Size = New System.Drawing.Size(123, 21)
        Me.cboPsysPin.TabIndex = 74
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.Location = New System.Drawing.Point(20, 82)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(22, 13)
        Me.Label143.TabIndex = 73
        Me.Label143.Text = "Pin"
        Me.Label143.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPsysIin
        '
        Me.cboPsysIin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPsysIin.FormattingEnabled = True
        Me.cboPsysIin.Items.AddRange(New Object() {"Block Size", "Slow Filter"})
        Me.cboPsysIin.Location = New System.Drawing.Point(44, 51)
        Me.cboPsysIin.Name = "cboPsysIin"
        Me.cboPsysIin.Size = New System.Drawing.Size(123, 21)
        Me.cboPsysIin.TabIndex = 72
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Location = New System.Drawing.Point(24, 55)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(18, 13)
        Me.Label136.TabIndex = 71
        Me.Label136.Text = "Iin"
        Me.Label136.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPsysVin
        '
        Me.cboPsysVin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPsysVin.FormattingEnabled = True
        Me.cboPsysVin.Items.AddRange(New Object() {"Instanteous", "Slow Filter"})
        Me.cboPsysVin.Location = New System.Drawing.Point(44, 25)
        Me.cboPsysVin.Name = "cboPsysVin"
        Me.cboPsysVin.Size = New System.Drawing.Size(123, 21)
        Me.cboPsysVin.TabIndex = 70
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Location = New System.Drawing.Point(20, 29)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(22, 13)
        Me.Label128.TabIndex = 60
        Me.Label128.Text = "Vin"
        Me.Label128.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPsysSource
        '
        Me.cboPsysSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPsysSource.FormattingEnabled = True
        Me.cboPsysSource.Items.AddRange(New Object() {"Vsys", "Isys (Input Current)", "Disabled"})
        Me.cboPsysSource.Location = New System.Drawing.Point(92, 16)
        Me.cboPsysSource.Name = "cboPsysSource"
        Me.cboPsysSource.Size = New System.Drawing.Size(230, 21)
        Me.cboPsysSource.TabIndex = 61
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label122)
        Me.GroupBox15.Controls.Add(Me.Label121)
        Me.GroupBox15.Controls.Add(Me.Label120)
        Me.GroupBox15.Controls.Add(Me.Label119)
        Me.GroupBox15.Controls.Add(Me.Label118)
        Me.GroupBox15.Controls.Add(Me.nudPsysVinFullScale)
        Me.GroupBox15.Controls.Add(Me.Label117)
        Me.GroupBox15.Controls.Add(Me.txtPsysHighPwr)
        Me.GroupBox15.Controls.Add(Me.txtPsysExpAccuracy)
        Me.GroupBox15.Controls.Add(Me.txtPsysPwrStateSup)
        Me.GroupBox15.Controls.Add(Me.txtPsysExtCapacity)
        Me.GroupBox15.Controls.Add(Me.Label116)
        Me.GroupBox15.Controls.Add(Me.cboPsysAllCallSelection)
        Me.GroupBox15.Controls.Add(Me.Label115)
        Me.GroupBox15.Controls.Add(Me.cboPsysProtocolID)
        Me.GroupBox15.Controls.Add(Me.Label112)
        Me.GroupBox15.Controls.Add(Me.cboPsysIccInResolution)
        Me.GroupBox15.Controls.Add(Me.Label113)
        Me.GroupBox15.Controls.Add(Me.nudPsysIccInMax)
        Me.GroupBox15.Controls.Add(Me.Label114)
        Me.GroupBox15.Controls.Add(Me.Label67)
        Me.GroupBox15.Controls.Add(Me.cboPsysPinMaxResolution)
        Me.GroupBox15.Controls.Add(Me.nudPsysCapacity)
        Me.GroupBox15.Controls.Add(Me.Label145)
        Me.GroupBox15.Controls.Add(Me.Label148)
        Me.GroupBox15.Controls.Add(Me.nudPsysMaxPin)
        Me.GroupBox15.Controls.Add(Me.Label129)
        Me.GroupBox15.Location = New System.Drawing.Point(18, 43)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(540, 188)
        Me.GroupBox15.TabIndex = 65
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Platform Performance Register & Identification Register"
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(317, 133)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(123, 13)
        Me.Label122.TabIndex = 100
        Me.Label122.Text = "PWRSTATE_SUP (51h)"
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(321, 106)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(119, 13)
        Me.Label121.TabIndex = 99
        Me.Label121.Text = "EXP_ACCURACY (70h)"
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Location = New System.Drawing.Point(352, 81)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(88, 13)
        Me.Label120.TabIndex = 98
        Me.Label120.Text = "High_PWR (50h)"
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Location = New System.Drawing.Point(313, 56)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(127, 13)
        Me.Label119.TabIndex = 97
        Me.Label119.Text = "Extended Capability (09h)"
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(519, 159)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(14, 13)
        Me.Label118.TabIndex = 96
        Me.Label118.Text = "V"
        '
        'nudPsysVinFullScale
        '
        Me.nudPsysVinFullScale.DecimalPlaces = 2
        Me.nudPsysVinFullScale.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudPsysVinFullScale.Location = New System.Drawing.Point(448, 155)
        Me.nudPsysVinFullScale.Maximum = New Decimal(New Integer() {65535, 0, 0, 131072})
        Me.nudPsysVinFullScale.Name = "nudPsysVinFullScale"
        Me.nudPsysVinFullScale.Size = New System.Drawing.Size(67, 20)
        Me.nudPsysVinFullScale.TabIndex = 94
        Me.nudPsysVinFullScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPsysVinFullScale.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(322, 159)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(120, 13)
        Me.Label117.TabIndex = 95
        Me.Label117.Text = "Vin Full Scale (0Bh/)Ch)"
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPsysHighPwr
        '
        Me.txtPsysHighPwr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysHighPwr.Enabled = False
        Me.txtPsysHighPwr.Location = New System.Drawing.Point(448, 77)
        Me.txtPsysHighPwr.Name = "txtPsysHighPwr"
        Me.txtPsysHighPwr.ReadOnly = True
        Me.txtPsysHighPwr.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysHighPwr.TabIndex = 93
        Me.txtPsysHighPwr.Text = "00"
        Me.txtPsysHighPwr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPsysExpAccuracy
        '
        Me.txtPsysExpAccuracy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysExpAccuracy.Enabled = False
        Me.txtPsysExpAccuracy.Location = New System.Drawing.Point(448, 103)
        Me.txtPsysExpAccuracy.Name = "txtPsysExpAccuracy"
        Me.txtPsysExpAccuracy.ReadOnly = True
        Me.txtPsysExpAccuracy.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysExpAccuracy.TabIndex = 92
        Me.txtPsysExpAccuracy.Text = "00"
        Me.txtPsysExpAccuracy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPsysPwrStateSup
        '
        Me.txtPsysPwrStateSup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysPwrStateSup.Enabled = False
        Me.txtPsysPwrStateSup.Location = New System.Drawing.Point(448, 129)
        Me.txtPsysPwrStateSup.Name = "txtPsysPwrStateSup"
        Me.txtPsysPwrStateSup.ReadOnly = True
        Me.txtPsysPwrStateSup.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysPwrStateSup.TabIndex = 91
        Me.txtPsysPwrStateSup.Text = "00"
        Me.txtPsysPwrStateSup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPsysExtCapacity
        '
        Me.txtPsysExtCapacity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysExtCapacity.Enabled = False
        Me.txtPsysExtCapacity.Location = New System.Drawing.Point(448, 52)
        Me.txtPsysExtCapacity.Name = "txtPsysExtCapacity"
        Me.txtPsysExtCapacity.ReadOnly = True
        Me.txtPsysExtCapacity.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysExtCapacity.TabIndex = 90
        Me.txtPsysExtCapacity.Text = "00"
        Me.txtPsysExtCapacity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.Location = New System.Drawing.Point(35, 159)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(85, 13)
        Me.Label116.TabIndex = 79
        Me.Label116.Text = "All Call Selection"
        Me.Label116.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPsysAllCallSelection
        '
        Me.cboPsysAllCallSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPsysAllCallSelection.FormattingEnabled = True
        Me.cboPsysAllCallSelection.Items.AddRange(New Object() {"No All Call", "on Addr 0xF", "on Addr 0xE", "on both Addr 0xE and 0xF"})
        Me.cboPsysAllCallSelection.Location = New System.Drawing.Point(127, 155)
        Me.cboPsysAllCallSelection.Name = "cboPsysAllCallSelection"
        Me.cboPsysAllCallSelection.Size = New System.Drawing.Size(158, 21)
        Me.cboPsysAllCallSelection.TabIndex = 78
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.Location = New System.Drawing.Point(33, 132)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(87, 13)
        Me.Label115.TabIndex = 77
        Me.Label115.Text = "Protocol ID (05h)"
        Me.Label115.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPsysProtocolID
        '
        Me.cboPsysProtocolID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPsysProtocolID.FormattingEnabled = True
        Me.cboPsysProtocolID.Items.AddRange(New Object() {"VR14 Psys Device", "IMVP9 Psys Device"})
        Me.cboPsysProtocolID.Location = New System.Drawing.Point(127, 128)
        Me.cboPsysProtocolID.Name = "cboPsysProtocolID"
        Me.cboPsysProtocolID.Size = New System.Drawing.Size(158, 21)
        Me.cboPsysProtocolID.TabIndex = 76
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.Location = New System.Drawing.Point(33, 105)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(87, 13)
        Me.Label112.TabIndex = 75
        Me.Label112.Text = "Icc In Resolution"
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPsysIccInResolution
        '
        Me.cboPsysIccInResolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPsysIccInResolution.FormattingEnabled = True
        Me.cboPsysIccInResolution.Items.AddRange(New Object() {"1A", "2A", "4A"})
        Me.cboPsysIccInResolution.Location = New System.Drawing.Point(127, 101)
        Me.cboPsysIccInResolution.Name = "cboPsysIccInResolution"
        Me.cboPsysIccInResolution.Size = New System.Drawing.Size(67, 21)
        Me.cboPsysIccInResolution.TabIndex = 74
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(196, 80)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(14, 13)
        Me.Label113.TabIndex = 73
        Me.Label113.Text = "A"
        '
        'nudPsysIccInMax
        '
        Me.nudPsysIccInMax.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudPsysIccInMax.Location = New System.Drawing.Point(127, 77)
        Me.nudPsysIccInMax.Maximum = New Decimal(New Integer() {3175, 0, 0, 131072})
        Me.nudPsysIccInMax.Minimum = New Decimal(New Integer() {32, 0, 0, -2147483648})
        Me.nudPsysIccInMax.Name = "nudPsysIccInMax"
        Me.nudPsysIccInMax.Size = New System.Drawing.Size(67, 20)
        Me.nudPsysIccInMax.TabIndex = 71
        Me.nudPsysIccInMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPsysIccInMax.Value = New Decimal(New Integer() {3175, 0, 0, 131072})
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(36, 80)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(84, 13)
        Me.Label114.TabIndex = 72
        Me.Label114.Text = "Icc In Max (20h)"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label67
        '
        Me.Label67.AutoSize = True
    End Sub

End Class
