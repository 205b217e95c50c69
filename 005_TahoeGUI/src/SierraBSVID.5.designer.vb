Partial Class SierraBSVID
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SierraBSVID))
        '
        'txtMaxInputPower
        '
        Me.txtMaxInputPower.Name = "txtMaxInputPower"
        Me.txtMaxInputPower.ReadOnly = True
        Me.txtMaxInputPower.Size = New System.Drawing.Size(99, 20)
        Me.txtMaxInputPower.TabIndex = 68
        Me.txtMaxInputPower.Text = "100"
        Me.txtMaxInputPower.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label176
        '
        Me.Label176.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label176.Location = New System.Drawing.Point(28, 24)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(128, 13)
        Me.Label176.TabIndex = 67
        Me.Label176.Text = "Max Input Power (2Eh)"
        Me.Label176.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label175.Location = New System.Drawing.Point(317, 18)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(179, 13)
        Me.Label175.TabIndex = 68
        Me.Label175.Text = "PwrIn Sense SVID Address Option 1"
        Me.Label175.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox22
        '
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
        Me.dgvSvidAddress.Location = New System.Drawing.Point(8, 101)
        Me.dgvSvidAddress.Name = "dgvSvidAddress"
        Me.dgvSvidAddress.RowHeadersVisible = False
        Me.dgvSvidAddress.RowHeadersWidth = 50
        Me.dgvSvidAddress.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvSvidAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvSvidAddress.Size = New System.Drawing.Size(263, 308)
        Me.dgvSvidAddress.TabIndex = 1007
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label146.Location = New System.Drawing.Point(5, 77)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(109, 13)
        Me.Label146.TabIndex = 38
        Me.Label146.Text = "SVID Address Setting"
        Me.Label146.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboSVIDAddressSetting
        '
        Me.cboSVIDAddressSetting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSVIDAddressSetting.FormattingEnabled = True
        Me.cboSVIDAddressSetting.Items.AddRange(New Object() {"based address", "XADDR pin option1", "XADDR pin option2", "XADDR pin option3", "XADDR pin option4", "XADDR pin option5", "XADDR pin option6", "XADDR pin option7", "XADDR pin option8", "XADDR pin option9", "XADDR pin option10", "XADDR pin option11", "XADDR pin option12"})
        Me.cboSVIDAddressSetting.Location = New System.Drawing.Point(120, 74)
        Me.cboSVIDAddressSetting.Name = "cboSVIDAddressSetting"
        Me.cboSVIDAddressSetting.Size = New System.Drawing.Size(141, 21)
        Me.cboSVIDAddressSetting.TabIndex = 37
        '
        'lblLoopBAddressBase
        '
        Me.lblLoopBAddressBase.AutoSize = True
        Me.lblLoopBAddressBase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBAddressBase.Location = New System.Drawing.Point(5, 49)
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
        Me.cboLoopBAddressBase.Location = New System.Drawing.Point(120, 46)
        Me.cboLoopBAddressBase.Name = "cboLoopBAddressBase"
        Me.cboLoopBAddressBase.Size = New System.Drawing.Size(122, 21)
        Me.cboLoopBAddressBase.TabIndex = 35
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label144.Location = New System.Drawing.Point(5, 22)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(109, 13)
        Me.Label144.TabIndex = 34
        Me.Label144.Text = "Loop A Address Base"
        Me.Label144.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopAAddressBase
        '
        Me.cboLoopAAddressBase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAddressBase.FormattingEnabled = True
        Me.cboLoopAAddressBase.Items.AddRange(New Object() {"0x0", "0x1", "0x2", "0x3", "0x4", "0x5", "0x6", "0x7", "0x8", "0x9", "0xA", "0xB", "0xC", "0xD", "Disabled SVID"})
        Me.cboLoopAAddressBase.Location = New System.Drawing.Point(120, 19)
        Me.cboLoopAAddressBase.Name = "cboLoopAAddressBase"
        Me.cboLoopAAddressBase.Size = New System.Drawing.Size(122, 21)
        Me.cboLoopAAddressBase.TabIndex = 33
        '
        'cboInputPowerSensorSVIDAddressOpt1
        '
        Me.cboInputPowerSensorSVIDAddressOpt1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInputPowerSensorSVIDAddressOpt1.FormattingEnabled = True
        Me.cboInputPowerSensorSVIDAddressOpt1.Items.AddRange(New Object() {"0x0", "0x1", "0x2", "0x3", "0x4", "0x5", "0x6", "0x7", "0x8", "0x9", "0xA", "0xB", "0xC", "0xD", "0xE", "Not used"})
        Me.cboInputPowerSensorSVIDAddressOpt1.Location = New System.Drawing.Point(512, 13)
        Me.cboInputPowerSensorSVIDAddressOpt1.Name = "cboInputPowerSensorSVIDAddressOpt1"
        Me.cboInputPowerSensorSVIDAddressOpt1.Size = New System.Drawing.Size(72, 21)
        Me.cboInputPowerSensorSVIDAddressOpt1.TabIndex = 67
        '
        'tabPsys
        '
        Me.tabPsys.Controls.Add(Me.Label133)
        Me.tabPsys.Controls.Add(Me.grpPsysInputPower)
        Me.tabPsys.Controls.Add(Me.cboPsysSource)
        Me.tabPsys.Controls.Add(Me.GroupBox15)
        Me.tabPsys.Location = New System.Drawing.Point(4, 22)
        Me.tabPsys.Name = "tabPsys"
        Me.tabPsys.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPsys.Size = New System.Drawing.Size(654, 499)
        Me.tabPsys.TabIndex = 4
        Me.tabPsys.Text = "Psys"
        Me.tabPsys.UseVisualStyleBackColor = True
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Location = New System.Drawing.Point(153, 27)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(66, 13)
        Me.Label133.TabIndex = 62
        Me.Label133.Text = "Psys Source"
        Me.Label133.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpPsysInputPower
        '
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
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Location = New System.Drawing.Point(269, 32)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(18, 13)
        Me.Label148.TabIndex = 65
        Me.Label148.Text = "W"
        '
        'nudPsysPinOffset
        '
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
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Location = New System.Drawing.Point(163, 32)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(35, 13)
        Me.Label129.TabIndex = 61
        Me.Label129.Text = "Offset"
        Me.Label129.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudPsysPinGain
        '
        Me.nudPsysPinGain.Location = New System.Drawing.Point(59, 29)
        Me.nudPsysPinGain.Maximum = New Decimal(New Integer() {4095, 0, 0, 0})
        Me.nudPsysPinGain.Name = "nudPsysPinGain"
        Me.nudPsysPinGain.Size = New System.Drawing.Size(67, 20)
        Me.nudPsysPinGain.TabIndex = 58
        Me.nudPsysPinGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPsysPinGain.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Location = New System.Drawing.Point(28, 32)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(29, 13)
        Me.Label145.TabIndex = 59
        Me.Label145.Text = "Gain"
        Me.Label145.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPsysSource
        '
        Me.cboPsysSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPsysSource.FormattingEnabled = True
        Me.cboPsysSource.Items.AddRange(New Object() {"Disabled", "Input Voltage", "Direct PwrIn Signal Measurement", "Vin x Iin"})
        Me.cboPsysSource.Location = New System.Drawing.Point(225, 22)
        Me.cboPsysSource.Name = "cboPsysSource"
        Me.cboPsysSource.Size = New System.Drawing.Size(202, 21)
        Me.cboPsysSource.TabIndex = 61
        '
        'GroupBox15
        '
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
        '
        'nudPsysCounter2
        '
        Me.nudPsysCounter2.Enabled = False
        Me.nudPsysCounter2.Location = New System.Drawing.Point(316, 55)
        Me.nudPsysCounter2.Name = "nudPsysCounter2"
        Me.nudPsysCounter2.ReadOnly = True
        Me.nudPsysCounter2.Size = New System.Drawing.Size(67, 20)
        Me.nudPsysCounter2.TabIndex = 89
        Me.nudPsysCounter2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPsysCounter2.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'pnlPsys
        '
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
        '
        'Label152
        '
        Me.Label152.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label152.ForeColor = System.Drawing.Color.Blue
        Me.Label152.Location = New System.Drawing.Point(6, 117)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(289, 13)
        Me.Label152.TabIndex = 87
        Me.Label152.Text = "Psys_Critical De-assertion De-bounce Time (49h)"
        Me.Label152.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label149
        '
        Me.Label149.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label149.ForeColor = System.Drawing.Color.Blue
        Me.Label149.Location = New System.Drawing.Point(3, 91)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(292, 13)
        Me.Label149.TabIndex = 84
        Me.Label149.Text = "Psys_Critical Assertion De-bounce Time (4Fh)"
        Me.Label149.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label135.Location = New System.Drawing.Point(445, 119)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(20, 15)
        Me.Label135.TabIndex = 81
        Me.Label135.Text = "µs"
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label147.Location = New System.Drawing.Point(445, 93)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(20, 15)
        Me.Label147.TabIndex = 80
        Me.Label147.Text = "µs"
        '
        'nudPsysDeassertion
        '
        Me.nudPsysDeassertion.Location = New System.Drawing.Point(301, 117)
        Me.nudPsysDeassertion.Name = "nudPsysDeassertion"
        Me.nudPsysDeassertion.Size = New System.Drawing.Size(67, 20)
        Me.nudPsysDeassertion.TabIndex = 79
        Me.nudPsysDeassertion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPsysDeassertion.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'txtPsysDeassertion
        '
        Me.txtPsysDeassertion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysDeassertion.Enabled = False
        Me.txtPsysDeassertion.Location = New System.Drawing.Point(376, 117)
        Me.txtPsysDeassertion.Name = "txtPsysDeassertion"
        Me.txtPsysDeassertion.ReadOnly = True
        Me.txtPsysDeassertion.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysDeassertion.TabIndex = 77
        Me.txtPsysDeassertion.Text = "1.000"
        Me.txtPsysDeassertion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudPsysAssertion
        '
        Me.nudPsysAssertion.Location = New System.Drawing.Point(301, 91)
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
        Me.txtPsysAssertion.Location = New System.Drawing.Point(376, 91)
        Me.txtPsysAssertion.Name = "txtPsysAssertion"
        Me.txtPsysAssertion.ReadOnly = True
        Me.txtPsysAssertion.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysAssertion.TabIndex = 74
        Me.txtPsysAssertion.Text = "1.000"
        Me.txtPsysAssertion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudPsysWarning2
        '
        Me.nudPsysWarning2.Location = New System.Drawing.Point(301, 65)
        Me.nudPsysWarning2.Name = "nudPsysWarning2"
        Me.nudPsysWarning2.Size = New System.Drawing.Size(67, 20)
        Me.nudPsysWarning2.TabIndex = 68
        Me.nudPsysWarning2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPsysWarning2.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(445, 69)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(18, 13)
        Me.Label131.TabIndex = 67
        Me.Label131.Text = "W"
        '
        'txtPsysWarning2
        '
        Me.txtPsysWarning2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysWarning2.Enabled = False
        Me.txtPsysWarning2.Location = New System.Drawing.Point(376, 65)
        Me.txtPsysWarning2.Name = "txtPsysWarning2"
        Me.txtPsysWarning2.ReadOnly = True
        Me.txtPsysWarning2.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysWarning2.TabIndex = 66
        Me.txtPsysWarning2.Text = "1.000"
        Me.txtPsysWarning2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudPsysWarning1
        '
        Me.nudPsysWarning1.Location = New System.Drawing.Point(301, 39)
        Me.nudPsysWarning1.Name = "nudPsysWarning1"
        Me.nudPsysWarning1.Size = New System.Drawing.Size(67, 20)
        Me.nudPsysWarning1.TabIndex = 65
        Me.nudPsysWarning1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPsysWarning1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Location = New System.Drawing.Point(445, 43)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(18, 13)
        Me.Label130.TabIndex = 64
        Me.Label130.Text = "W"
        '
        'txtPsysWarning1
        '
        Me.txtPsysWarning1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysWarning1.Enabled = False
        Me.txtPsysWarning1.Location = New System.Drawing.Point(376, 39)
        Me.txtPsysWarning1.Name = "txtPsysWarning1"
        Me.txtPsysWarning1.ReadOnly = True
        Me.txtPsysWarning1.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysWarning1.TabIndex = 63
        Me.txtPsysWarning1.Text = "1.000"
        Me.txtPsysWarning1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudPsysCritical
        '
        Me.nudPsysCritical.Location = New System.Drawing.Point(301, 13)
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
        Me.lblPsysWarning2.Location = New System.Drawing.Point(60, 65)
        Me.lblPsysWarning2.Name = "lblPsysWarning2"
        Me.lblPsysWarning2.Size = New System.Drawing.Size(235, 13)
        Me.lblPsysWarning2.TabIndex = 56
        Me.lblPsysWarning2.Text = "Psys Warning 2 Threshold (4Bh)"
        Me.lblPsysWarning2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label155
        '
        Me.Label155.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label155.ForeColor = System.Drawing.Color.Blue
        Me.Label155.Location = New System.Drawing.Point(106, 13)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(189, 13)
        Me.Label155.TabIndex = 59
        Me.Label155.Text = "Psys Critical Threshold (4Ah)"
        Me.Label155.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudPsysWarning1Threshold
        '
        Me.nudPsysWarning1Threshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPsysWarning1Threshold.ForeColor = System.Drawing.Color.Blue
        Me.nudPsysWarning1Threshold.Location = New System.Drawing.Point(83, 38)
        Me.nudPsysWarning1Threshold.Name = "nudPsysWarning1Threshold"
        Me.nudPsysWarning1Threshold.Size = New System.Drawing.Size(212, 13)
        Me.nudPsysWarning1Threshold.TabIndex = 56
        Me.nudPsysWarning1Threshold.Text = "Psys Warning 1 Threshold (4Ch)"
        Me.nudPsysWarning1Threshold.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.Location = New System.Drawing.Point(445, 17)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(18, 13)
        Me.Label158.TabIndex = 54
        Me.Label158.Text = "W"
        '
        'txtPsysCritical
        '
        Me.txtPsysCritical.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysCritical.Enabled = False
        Me.txtPsysCritical.Location = New System.Drawing.Point(376, 13)
        Me.txtPsysCritical.Name = "txtPsysCritical"
        Me.txtPsysCritical.ReadOnly = True
        Me.txtPsysCritical.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysCritical.TabIndex = 52
        Me.txtPsysCritical.Text = "1.000"
        Me.txtPsysCritical.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudPsysCounter1
        '
        Me.nudPsysCounter1.Enabled = False
        Me.nudPsysCounter1.Location = New System.Drawing.Point(316, 29)
        Me.nudPsysCounter1.Name = "nudPsysCounter1"
        Me.nudPsysCounter1.ReadOnly = True
        Me.nudPsysCounter1.Size = New System.Drawing.Size(67, 20)
        Me.nudPsysCounter1.TabIndex = 88
        Me.nudPsysCounter1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPsysCounter1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'chkPsysEnableWrite
        '
        Me.chkPsysEnableWrite.AutoSize = True
        Me.chkPsysEnableWrite.Location = New System.Drawing.Point(166, 252)
        Me.chkPsysEnableWrite.Name = "chkPsysEnableWrite"
        Me.chkPsysEnableWrite.Size = New System.Drawing.Size(125, 17)
        Me.chkPsysEnableWrite.TabIndex = 82
        Me.chkPsysEnableWrite.Text = "Enable write function"
        Me.chkPsysEnableWrite.UseVisualStyleBackColor = True
        '
        'txtPsysCounter2
        '
        Me.txtPsysCounter2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysCounter2.Enabled = False
        Me.txtPsysCounter2.Location = New System.Drawing.Point(391, 55)
        Me.txtPsysCounter2.Name = "txtPsysCounter2"
        Me.txtPsysCounter2.ReadOnly = True
        Me.txtPsysCounter2.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysCounter2.TabIndex = 73
        Me.txtPsysCounter2.Text = "1.000"
        Me.txtPsysCounter2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label150
        '
        Me.Label150.Location = New System.Drawing.Point(138, 33)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(173, 13)
        Me.Label150.TabIndex = 86
        Me.Label150.Text = "Psys Warning 1 Counter (4Eh)"
        Me.Label150.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label160.Location = New System.Drawing.Point(460, 31)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(20, 15)
        Me.Label160.TabIndex = 51
        Me.Label160.Text = "µs"
        '
        'Label151
        '
        Me.Label151.Location = New System.Drawing.Point(137, 59)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(174, 13)
        Me.Label151.TabIndex = 85
        Me.Label151.Text = "Psys Warning 2 Counter (4Dh)"
        Me.Label151.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPsysCounter1
        '
        Me.txtPsysCounter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysCounter1.Enabled = False
        Me.txtPsysCounter1.Location = New System.Drawing.Point(391, 29)
        Me.txtPsysCounter1.Name = "txtPsysCounter1"
        Me.txtPsysCounter1.ReadOnly = True
        Me.txtPsysCounter1.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysCounter1.TabIndex = 70
        Me.txtPsysCounter1.Text = "1.000"
        Me.txtPsysCounter1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label132.Location = New System.Drawing.Point(460, 57)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(20, 15)
        Me.Label132.TabIndex = 71
        Me.Label132.Text = "µs"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider1.ContainerControl = Me
        Me.ErrorProvider1.Icon = CType(resources.GetObject("ErrorProvider1.Icon"), System.Drawing.Icon)
        '
        'WarningProvider
        '
        Me.WarningProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.WarningProvider.ContainerControl = Me
        Me.WarningProvider.Icon = CType(resources.GetObject("WarningProvider.Icon"), System.Drawing.Icon)
        '
        'tmrErrorProvider
        '
        Me.tmrErrorProvider.Interval = 500
        '
        'errWriteButton
        '
        Me.errWriteButton.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errWriteButton.ContainerControl = Me
        Me.errWriteButton.Icon = CType(resources.GetObject("errWriteButton.Icon"), System.Drawing.Icon)
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(235, 538)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 61
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp.BackgroundImage = My.Resources.Resources.HelpFileIcon
        Me.btnHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnHelp.FlatAppearance.BorderSize = 0
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Location = New System.Drawing.Point(551, 534)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(39, 34)
        Me.btnHelp.TabIndex = 925
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'cboInputPowerSensorSVIDAddressOpt3
        '
        Me.cboInputPowerSensorSVIDAddressOpt3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInputPowerSensorSVIDAddressOpt3.FormattingEnabled = True
        Me.cboInputPowerSensorSVIDAddressOpt3.Items.AddRange(New Object() {"0x0", "0x1", "0x2", "0x3", "0x4", "0x5", "0x6", "0x7", "0x8", "0x9", "0xA", "0xB", "0xC", "0xD", "0xE", "Not used"})
        Me.cboInputPowerSensorSVIDAddressOpt3.Location = New System.Drawing.Point(512, 72)
        Me.cboInputPowerSensorSVIDAddressOpt3.Name = "cboInputPowerSensorSVIDAddressOpt3"
        Me.cboInputPowerSensorSVIDAddressOpt3.Size = New System.Drawing.Size(72, 21)
        Me.cboInputPowerSensorSVIDAddressOpt3.TabIndex = 74
        '
        'cboInputPowerSensorSVIDAddressOpt2
        '
        Me.cboInputPowerSensorSVIDAddressOpt2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInputPowerSensorSVIDAddressOpt2.FormattingEnabled = True
        Me.cboInputPowerSensorSVIDAddressOpt2.Items.AddRange(New Object() {"0x0", "0x1", "0x2", "0x3", "0x4", "0x5", "0x6", "0x7", "0x8", "0x9", "0xA", "0xB", "0xC", "0xD", "0xE", "Not used"})
        Me.cboInputPowerSensorSVIDAddressOpt2.Location = New System.Drawing.Point(512, 45)
        Me.cboInputPowerSensorSVIDAddressOpt2.Name = "cboInputPowerSensorSVIDAddressOpt2"
        Me.cboInputPowerSensorSVIDAddressOpt2.Size = New System.Drawing.Size(72, 21)
        Me.cboInputPowerSensorSVIDAddressOpt2.TabIndex = 75
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "XADDR"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 50
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 60
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "LoopA SVID Address"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 90
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "LoopB SVID Address"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 90
        '
        'Xaddr
        '
        Me.Xaddr.HeaderText = "XADDR"
        Me.Xaddr.MaxInputLength = 50
        Me.Xaddr.Name = "Xaddr"
        Me.Xaddr.ReadOnly = True
        Me.Xaddr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Xaddr.Width = 60
        '
        'LoopA
        '
        Me.LoopA.HeaderText = "LoopA SVID Address"
        Me.LoopA.Name = "LoopA"
        Me.LoopA.ReadOnly = True
        Me.LoopA.Width = 90
        '
        'LoopB
        '
        Me.LoopB.HeaderText = "LoopB SVID Address"
        Me.LoopB.Name = "LoopB"
        Me.LoopB.ReadOnly = True
        Me.LoopB.Width = 90
        '
        'SierraBSVID
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(670, 574)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SierraBSVID"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SierraB_SVID"
        Me.tbcTopLevel.ResumeLayout(False)
        Me.tabLoopA.ResumeLayout(False)
        Me.tbcLoopA.ResumeLayout(False)
        Me.tabLoopATelemetry.ResumeLayout(False)
        Me.tabLoopATelemetry.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.picLoopAVRSettled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopAThermalAlert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopAICCMaxError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopAParityError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopADataFrameError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopASvidSetting.ResumeLayout(False)
        Me.tabLoopASvidSetting.PerformLayout()
        Me.grpVR13HC.ResumeLayout(False)
        Me.grpVR13HC.PerformLayout()
        CType(Me.nudLoopAIccMaxAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPinMaxAdd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudLoopACapability, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudLoopAVinFullScale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPinMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopATolerance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopATempMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAICCMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopASRFast, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopASVIDEmulatorThroughI2C.ResumeLayout(False)
        Me.tabLoopASVIDEmulatorThroughI2C.PerformLayout()
        Me.pnlLoopATest.ResumeLayout(False)
        Me.pnlLoopATest.PerformLayout()
        CType(Me.nudLoopAI2CVIDOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLoopAEmulatorHC.ResumeLayout(False)
        Me.pnlLoopAEmulatorHC.PerformLayout()
        CType(Me.nudLoopAI2CPinAlertAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAI2CPinAlert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAI2CIVID3I, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopAI2CMultiVRConfig.ResumeLayout(False)
        Me.grpLoopAI2CMultiVRConfig.PerformLayout()
        CType(Me.nudLoopAI2CIVID2I, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopAI2CWP.ResumeLayout(False)
        Me.grpLoopAI2CWP.PerformLayout()
        CType(Me.nudLoopAI2CIVID1I, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopB.ResumeLayout(False)
        Me.tbcLoopB.ResumeLayout(False)
        Me.tabLoopBTelemetry.ResumeLayout(False)
        Me.tabLoopBTelemetry.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        CType(Me.picLoopBVRSettled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopBThermalAlert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopBICCMaxError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopBParityError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopBDataFrameError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopBSvidSetting.ResumeLayout(False)
        Me.tabLoopBSvidSetting.PerformLayout()
        Me.grpLoopBVR13HC.ResumeLayout(False)
        Me.grpLoopBVR13HC.PerformLayout()
        CType(Me.nudLoopBIccMaxAdd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.nudLoopBCapability, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        CType(Me.nudLoopBVinFullScale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBTolerance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBTempMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBIccMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBSRFast, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopBSVIDEmulatorThroughI2C.ResumeLayout(False)
        Me.tabLoopBSVIDEmulatorThroughI2C.PerformLayout()
        CType(Me.nudLoopBPinAlertAdd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLoopBTest.ResumeLayout(False)
        Me.pnlLoopBTest.PerformLayout()
        CType(Me.nudLoopBI2CVIDOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBPinAlert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBI2CIVID3I, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBI2CIVID2I, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBI2CIVID1I, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopBI2CMultiVRConfig.ResumeLayout(False)
        Me.grpLoopBI2CWP.ResumeLayout(False)
        Me.grpLoopBI2CWP.PerformLayout()
        Me.tabMISC.ResumeLayout(False)
        Me.tabMISC.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        CType(Me.nudMiscLotCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMiscDateCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSvidAddress.ResumeLayout(False)
        Me.tabSvidAddress.PerformLayout()
        Me.grpInputPowerSensorRail.ResumeLayout(False)
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        CType(Me.nudPinAlertAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPinAlert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPowerSensor.ResumeLayout(False)
        Me.grpPowerSensor.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        CType(Me.dgvSvidAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPsys.ResumeLayout(False)
        Me.tabPsys.PerformLayout()
        Me.grpPsysInputPower.ResumeLayout(False)
        Me.grpPsysInputPower.PerformLayout()
        CType(Me.nudPsysPinOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPsysPinGain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        CType(Me.nudPsysCounter2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPsys.ResumeLayout(False)
        Me.pnlPsys.PerformLayout()
        CType(Me.nudPsysDeassertion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPsysAssertion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPsysWarning2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPsysWarning1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPsysCritical, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPsysCounter1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
