Partial Class SequoiaVR14
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart10()
        Me.cboLoopBAlertWp4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAlertWp4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBAlertWp4.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBAlertWp4.FormattingEnabled = True
        Me.cboLoopBAlertWp4.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopBAlertWp4.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBAlertWp4.Name = "cboLoopBAlertWp4"
        Me.cboLoopBAlertWp4.Size = New System.Drawing.Size(193, 21)
        Me.cboLoopBAlertWp4.TabIndex = 164
        '
        'lblLoopBSRWp4
        '
        Me.lblLoopBSRWp4.AutoSize = True
        Me.lblLoopBSRWp4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBSRWp4.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBSRWp4.Location = New System.Drawing.Point(19, 33)
        Me.lblLoopBSRWp4.Name = "lblLoopBSRWp4"
        Me.lblLoopBSRWp4.Size = New System.Drawing.Size(134, 13)
        Me.lblLoopBSRWp4.TabIndex = 163
        Me.lblLoopBSRWp4.Text = "WP4 Slew Rate (59h) [6:4]"
        Me.lblLoopBSRWp4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlLoopBWp7
        '
        Me.pnlLoopBWp7.Controls.Add(Me.PanelcboLoopBSlewRateWp7)
        Me.pnlLoopBWp7.Controls.Add(Me.PanelcboLoopBAlertWp7)
        Me.pnlLoopBWp7.Controls.Add(Me.lblLoopBWpAlert7)
        Me.pnlLoopBWp7.Controls.Add(Me.lblLoopBSRWp7)
        Me.pnlLoopBWp7.Enabled = False
        Me.pnlLoopBWp7.Location = New System.Drawing.Point(400, 285)
        Me.pnlLoopBWp7.Name = "pnlLoopBWp7"
        Me.pnlLoopBWp7.Size = New System.Drawing.Size(394, 69)
        Me.pnlLoopBWp7.TabIndex = 190
        '
        'PanelcboLoopBSlewRateWp7
        '
        Me.PanelcboLoopBSlewRateWp7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBSlewRateWp7.Controls.Add(Me.cboLoopBSlewRateWp7)
        Me.PanelcboLoopBSlewRateWp7.Location = New System.Drawing.Point(166, 34)
        Me.PanelcboLoopBSlewRateWp7.Name = "PanelcboLoopBSlewRateWp7"
        Me.PanelcboLoopBSlewRateWp7.Size = New System.Drawing.Size(193, 23)
        Me.PanelcboLoopBSlewRateWp7.TabIndex = 193
        '
        'cboLoopBSlewRateWp7
        '
        Me.cboLoopBSlewRateWp7.BackColor = System.Drawing.Color.White
        Me.cboLoopBSlewRateWp7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBSlewRateWp7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSlewRateWp7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBSlewRateWp7.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBSlewRateWp7.FormattingEnabled = True
        Me.cboLoopBSlewRateWp7.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopBSlewRateWp7.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBSlewRateWp7.Name = "cboLoopBSlewRateWp7"
        Me.cboLoopBSlewRateWp7.Size = New System.Drawing.Size(191, 21)
        Me.cboLoopBSlewRateWp7.TabIndex = 183
        '
        'PanelcboLoopBAlertWp7
        '
        Me.PanelcboLoopBAlertWp7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBAlertWp7.Controls.Add(Me.cboLoopBAlertWp7)
        Me.PanelcboLoopBAlertWp7.Location = New System.Drawing.Point(165, 3)
        Me.PanelcboLoopBAlertWp7.Name = "PanelcboLoopBAlertWp7"
        Me.PanelcboLoopBAlertWp7.Size = New System.Drawing.Size(193, 23)
        Me.PanelcboLoopBAlertWp7.TabIndex = 193
        '
        'cboLoopBAlertWp7
        '
        Me.cboLoopBAlertWp7.BackColor = System.Drawing.Color.White
        Me.cboLoopBAlertWp7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBAlertWp7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAlertWp7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBAlertWp7.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBAlertWp7.FormattingEnabled = True
        Me.cboLoopBAlertWp7.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopBAlertWp7.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBAlertWp7.Name = "cboLoopBAlertWp7"
        Me.cboLoopBAlertWp7.Size = New System.Drawing.Size(191, 21)
        Me.cboLoopBAlertWp7.TabIndex = 185
        '
        'lblLoopBWpAlert7
        '
        Me.lblLoopBWpAlert7.AutoSize = True
        Me.lblLoopBWpAlert7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBWpAlert7.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBWpAlert7.Location = New System.Drawing.Point(60, 7)
        Me.lblLoopBWpAlert7.Name = "lblLoopBWpAlert7"
        Me.lblLoopBWpAlert7.Size = New System.Drawing.Size(98, 13)
        Me.lblLoopBWpAlert7.TabIndex = 181
        Me.lblLoopBWpAlert7.Text = "WP7 Alert (5Ah) [3]"
        Me.lblLoopBWpAlert7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopBSRWp7
        '
        Me.lblLoopBSRWp7.AutoSize = True
        Me.lblLoopBSRWp7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBSRWp7.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBSRWp7.Location = New System.Drawing.Point(17, 38)
        Me.lblLoopBSRWp7.Name = "lblLoopBSRWp7"
        Me.lblLoopBSRWp7.Size = New System.Drawing.Size(135, 13)
        Me.lblLoopBSRWp7.TabIndex = 184
        Me.lblLoopBSRWp7.Text = "WP7 Slew Rate (5Ah) [2:0]"
        Me.lblLoopBSRWp7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlLoopBWp6
        '
        Me.pnlLoopBWp6.Controls.Add(Me.lblLoopBWpAlert6)
        Me.pnlLoopBWp6.Controls.Add(Me.PanelcboLoopBSlewRateWp6)
        Me.pnlLoopBWp6.Controls.Add(Me.PanelcboLoopBAlertWp6)
        Me.pnlLoopBWp6.Controls.Add(Me.lblLoopBSRWp6)
        Me.pnlLoopBWp6.Enabled = False
        Me.pnlLoopBWp6.Location = New System.Drawing.Point(400, 185)
        Me.pnlLoopBWp6.Name = "pnlLoopBWp6"
        Me.pnlLoopBWp6.Size = New System.Drawing.Size(394, 69)
        Me.pnlLoopBWp6.TabIndex = 190
        '
        'lblLoopBWpAlert6
        '
        Me.lblLoopBWpAlert6.AutoSize = True
        Me.lblLoopBWpAlert6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBWpAlert6.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBWpAlert6.Location = New System.Drawing.Point(61, 8)
        Me.lblLoopBWpAlert6.Name = "lblLoopBWpAlert6"
        Me.lblLoopBWpAlert6.Size = New System.Drawing.Size(98, 13)
        Me.lblLoopBWpAlert6.TabIndex = 174
        Me.lblLoopBWpAlert6.Text = "WP6 Alert (5Ah) [7]"
        Me.lblLoopBWpAlert6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelcboLoopBSlewRateWp6
        '
        Me.PanelcboLoopBSlewRateWp6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBSlewRateWp6.Controls.Add(Me.cboLoopBSlewRateWp6)
        Me.PanelcboLoopBSlewRateWp6.Location = New System.Drawing.Point(165, 36)
        Me.PanelcboLoopBSlewRateWp6.Name = "PanelcboLoopBSlewRateWp6"
        Me.PanelcboLoopBSlewRateWp6.Size = New System.Drawing.Size(193, 23)
        Me.PanelcboLoopBSlewRateWp6.TabIndex = 193
        '
        'cboLoopBSlewRateWp6
        '
        Me.cboLoopBSlewRateWp6.BackColor = System.Drawing.Color.White
        Me.cboLoopBSlewRateWp6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBSlewRateWp6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSlewRateWp6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBSlewRateWp6.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBSlewRateWp6.FormattingEnabled = True
        Me.cboLoopBSlewRateWp6.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopBSlewRateWp6.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBSlewRateWp6.Name = "cboLoopBSlewRateWp6"
        Me.cboLoopBSlewRateWp6.Size = New System.Drawing.Size(191, 21)
        Me.cboLoopBSlewRateWp6.TabIndex = 176
        '
        'PanelcboLoopBAlertWp6
        '
        Me.PanelcboLoopBAlertWp6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBAlertWp6.Controls.Add(Me.cboLoopBAlertWp6)
        Me.PanelcboLoopBAlertWp6.Location = New System.Drawing.Point(166, 6)
        Me.PanelcboLoopBAlertWp6.Name = "PanelcboLoopBAlertWp6"
        Me.PanelcboLoopBAlertWp6.Size = New System.Drawing.Size(193, 23)
        Me.PanelcboLoopBAlertWp6.TabIndex = 193
        '
        'cboLoopBAlertWp6
        '
        Me.cboLoopBAlertWp6.BackColor = System.Drawing.Color.White
        Me.cboLoopBAlertWp6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBAlertWp6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAlertWp6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBAlertWp6.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBAlertWp6.FormattingEnabled = True
        Me.cboLoopBAlertWp6.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopBAlertWp6.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBAlertWp6.Name = "cboLoopBAlertWp6"
        Me.cboLoopBAlertWp6.Size = New System.Drawing.Size(191, 21)
        Me.cboLoopBAlertWp6.TabIndex = 178
        '
        'lblLoopBSRWp6
        '
        Me.lblLoopBSRWp6.AutoSize = True
        Me.lblLoopBSRWp6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBSRWp6.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBSRWp6.Location = New System.Drawing.Point(18, 38)
        Me.lblLoopBSRWp6.Name = "lblLoopBSRWp6"
        Me.lblLoopBSRWp6.Size = New System.Drawing.Size(135, 13)
        Me.lblLoopBSRWp6.TabIndex = 177
        Me.lblLoopBSRWp6.Text = "WP6 Slew Rate (5Ah) [6:4]"
        Me.lblLoopBSRWp6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabSvidAddress
        '
        Me.tabSvidAddress.BackColor = System.Drawing.Color.Azure
        Me.tabSvidAddress.Controls.Add(Me.PanelcboInputPowerSensorSVIDAddressOpt3)
        Me.tabSvidAddress.Controls.Add(Me.lblInputPowerSensorSVIDAddressOpt3)
        Me.tabSvidAddress.Controls.Add(Me.PanelcboInputPowerSensorSVIDAddressOpt2)
        Me.tabSvidAddress.Controls.Add(Me.lblInputPowerSensorSVIDAddressOpt2)
        Me.tabSvidAddress.Controls.Add(Me.PanelcboSVIDAddressSetting)
        Me.tabSvidAddress.Controls.Add(Me.PanelcboLoopBAddressBase)
        Me.tabSvidAddress.Controls.Add(Me.PanelcboLoopAAddressBase)
        Me.tabSvidAddress.Controls.Add(Me.PanelcboInputPowerSensorSVIDAddressOpt1)
        Me.tabSvidAddress.Controls.Add(Me.lblInputPowerSensorSVIDAddressOpt1)
        Me.tabSvidAddress.Controls.Add(Me.dgvSvidAddress)
        Me.tabSvidAddress.Controls.Add(Me.Label146)
        Me.tabSvidAddress.Controls.Add(Me.Label144)
        Me.tabSvidAddress.Controls.Add(Me.lblLoopBAddressBase)
        Me.tabSvidAddress.Location = New System.Drawing.Point(4, 22)
        Me.tabSvidAddress.Name = "tabSvidAddress"
        Me.tabSvidAddress.Size = New System.Drawing.Size(884, 625)
        Me.tabSvidAddress.TabIndex = 3
        Me.tabSvidAddress.Text = "SVID Address  "
        '
        'PanelcboInputPowerSensorSVIDAddressOpt3
        '
        Me.PanelcboInputPowerSensorSVIDAddressOpt3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboInputPowerSensorSVIDAddressOpt3.Controls.Add(Me.cboInputPowerSensorSVIDAddressOpt3)
        Me.PanelcboInputPowerSensorSVIDAddressOpt3.Location = New System.Drawing.Point(360, 89)
        Me.PanelcboInputPowerSensorSVIDAddressOpt3.Name = "PanelcboInputPowerSensorSVIDAddressOpt3"
        Me.PanelcboInputPowerSensorSVIDAddressOpt3.Size = New System.Drawing.Size(102, 23)
        Me.PanelcboInputPowerSensorSVIDAddressOpt3.TabIndex = 1012
        '
        'cboInputPowerSensorSVIDAddressOpt3
        '
        Me.cboInputPowerSensorSVIDAddressOpt3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboInputPowerSensorSVIDAddressOpt3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInputPowerSensorSVIDAddressOpt3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboInputPowerSensorSVIDAddressOpt3.FormattingEnabled = True
        Me.cboInputPowerSensorSVIDAddressOpt3.Items.AddRange(New Object() {"0x0", "0x1", "0x2", "0x3", "0x4", "0x5", "0x6", "0x7", "0x8", "0x9", "0xA", "0xB", "0xC", "0xD", "0xE", "Not used"})
        Me.cboInputPowerSensorSVIDAddressOpt3.Location = New System.Drawing.Point(0, 0)
        Me.cboInputPowerSensorSVIDAddressOpt3.Name = "cboInputPowerSensorSVIDAddressOpt3"
        Me.cboInputPowerSensorSVIDAddressOpt3.Size = New System.Drawing.Size(100, 21)
        Me.cboInputPowerSensorSVIDAddressOpt3.TabIndex = 1008
        '
        'lblInputPowerSensorSVIDAddressOpt3
        '
        Me.lblInputPowerSensorSVIDAddressOpt3.AutoSize = True
        Me.lblInputPowerSensorSVIDAddressOpt3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInputPowerSensorSVIDAddressOpt3.Location = New System.Drawing.Point(162, 94)
        Me.lblInputPowerSensorSVIDAddressOpt3.Name = "lblInputPowerSensorSVIDAddressOpt3"
        Me.lblInputPowerSensorSVIDAddressOpt3.Size = New System.Drawing.Size(182, 13)
        Me.lblInputPowerSensorSVIDAddressOpt3.TabIndex = 1011
        Me.lblInputPowerSensorSVIDAddressOpt3.Text = "PwrIn Sensor SVID Address Option 3"
        Me.lblInputPowerSensorSVIDAddressOpt3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelcboInputPowerSensorSVIDAddressOpt2
        '
        Me.PanelcboInputPowerSensorSVIDAddressOpt2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboInputPowerSensorSVIDAddressOpt2.Controls.Add(Me.cboInputPowerSensorSVIDAddressOpt2)
        Me.PanelcboInputPowerSensorSVIDAddressOpt2.Location = New System.Drawing.Point(361, 60)
        Me.PanelcboInputPowerSensorSVIDAddressOpt2.Name = "PanelcboInputPowerSensorSVIDAddressOpt2"
        Me.PanelcboInputPowerSensorSVIDAddressOpt2.Size = New System.Drawing.Size(102, 24)
        Me.PanelcboInputPowerSensorSVIDAddressOpt2.TabIndex = 1013
        '
        'cboInputPowerSensorSVIDAddressOpt2
        '
        Me.cboInputPowerSensorSVIDAddressOpt2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboInputPowerSensorSVIDAddressOpt2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInputPowerSensorSVIDAddressOpt2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboInputPowerSensorSVIDAddressOpt2.FormattingEnabled = True
        Me.cboInputPowerSensorSVIDAddressOpt2.Items.AddRange(New Object() {"0x0", "0x1", "0x2", "0x3", "0x4", "0x5", "0x6", "0x7", "0x8", "0x9", "0xA", "0xB", "0xC", "0xD", "0xE", "Not used"})
        Me.cboInputPowerSensorSVIDAddressOpt2.Location = New System.Drawing.Point(0, 0)
        Me.cboInputPowerSensorSVIDAddressOpt2.Name = "cboInputPowerSensorSVIDAddressOpt2"
        Me.cboInputPowerSensorSVIDAddressOpt2.Size = New System.Drawing.Size(100, 21)
        Me.cboInputPowerSensorSVIDAddressOpt2.TabIndex = 1008
        '
        'lblInputPowerSensorSVIDAddressOpt2
        '
        Me.lblInputPowerSensorSVIDAddressOpt2.AutoSize = True
        Me.lblInputPowerSensorSVIDAddressOpt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInputPowerSensorSVIDAddressOpt2.Location = New System.Drawing.Point(163, 65)
        Me.lblInputPowerSensorSVIDAddressOpt2.Name = "lblInputPowerSensorSVIDAddressOpt2"
        Me.lblInputPowerSensorSVIDAddressOpt2.Size = New System.Drawing.Size(182, 13)
        Me.lblInputPowerSensorSVIDAddressOpt2.TabIndex = 1012
        Me.lblInputPowerSensorSVIDAddressOpt2.Text = "PwrIn Sensor SVID Address Option 2"
        Me.lblInputPowerSensorSVIDAddressOpt2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelcboSVIDAddressSetting
        '
        Me.PanelcboSVIDAddressSetting.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboSVIDAddressSetting.Controls.Add(Me.cboSVIDAddressSetting)
        Me.PanelcboSVIDAddressSetting.Location = New System.Drawing.Point(359, 172)
        Me.PanelcboSVIDAddressSetting.Name = "PanelcboSVIDAddressSetting"
        Me.PanelcboSVIDAddressSetting.Size = New System.Drawing.Size(140, 23)
        Me.PanelcboSVIDAddressSetting.TabIndex = 1011
        '
        'cboSVIDAddressSetting
        '
        Me.cboSVIDAddressSetting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboSVIDAddressSetting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSVIDAddressSetting.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboSVIDAddressSetting.FormattingEnabled = True
        Me.cboSVIDAddressSetting.Items.AddRange(New Object() {"based address", "XADDR pin option1", "XADDR pin option2", "XADDR pin option3", "XADDR pin option4", "XADDR pin option5", "XADDR pin option6", "XADDR pin option7", "XADDR pin option8", "XADDR pin option9", "XADDR pin option10", "XADDR pin option11", "XADDR pin option12"})
        Me.cboSVIDAddressSetting.Location = New System.Drawing.Point(0, 0)
        Me.cboSVIDAddressSetting.Name = "cboSVIDAddressSetting"
        Me.cboSVIDAddressSetting.Size = New System.Drawing.Size(138, 21)
        Me.cboSVIDAddressSetting.TabIndex = 37
        '
        'PanelcboLoopBAddressBase
        '
        Me.PanelcboLoopBAddressBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBAddressBase.Controls.Add(Me.cboLoopBAddressBase)
        Me.PanelcboLoopBAddressBase.Location = New System.Drawing.Point(359, 144)
        Me.PanelcboLoopBAddressBase.Name = "PanelcboLoopBAddressBase"
        Me.PanelcboLoopBAddressBase.Size = New System.Drawing.Size(140, 23)
        Me.PanelcboLoopBAddressBase.TabIndex = 1011
        '
        'cboLoopBAddressBase
        '
        Me.cboLoopBAddressBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBAddressBase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAddressBase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBAddressBase.FormattingEnabled = True
        Me.cboLoopBAddressBase.Items.AddRange(New Object() {"0x0", "0x1", "0x2", "0x3", "0x4", "0x5", "0x6", "0x7", "0x8", "0x9", "0xA", "0xB", "0xC", "0xD", "Disabled SVID"})
        Me.cboLoopBAddressBase.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBAddressBase.Name = "cboLoopBAddressBase"
        Me.cboLoopBAddressBase.Size = New System.Drawing.Size(138, 21)
        Me.cboLoopBAddressBase.TabIndex = 35
        '
        'PanelcboLoopAAddressBase
        '
        Me.PanelcboLoopAAddressBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAAddressBase.Controls.Add(Me.cboLoopAAddressBase)
        Me.PanelcboLoopAAddressBase.Location = New System.Drawing.Point(359, 116)
        Me.PanelcboLoopAAddressBase.Name = "PanelcboLoopAAddressBase"
        Me.PanelcboLoopAAddressBase.Size = New System.Drawing.Size(140, 23)
        Me.PanelcboLoopAAddressBase.TabIndex = 1011
        '
        'cboLoopAAddressBase
        '
        Me.cboLoopAAddressBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAAddressBase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAddressBase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAAddressBase.FormattingEnabled = True
        Me.cboLoopAAddressBase.Items.AddRange(New Object() {"0x0", "0x1", "0x2", "0x3", "0x4", "0x5", "0x6", "0x7", "0x8", "0x9", "0xA", "0xB", "0xC", "0xD", "Disabled SVID"})
        Me.cboLoopAAddressBase.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAAddressBase.Name = "cboLoopAAddressBase"
        Me.cboLoopAAddressBase.Size = New System.Drawing.Size(138, 21)
        Me.cboLoopAAddressBase.TabIndex = 33
        '
        'PanelcboInputPowerSensorSVIDAddressOpt1
        '
        Me.PanelcboInputPowerSensorSVIDAddressOpt1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboInputPowerSensorSVIDAddressOpt1.Controls.Add(Me.cboInputPowerSensorSVIDAddressOpt1)
        Me.PanelcboInputPowerSensorSVIDAddressOpt1.Location = New System.Drawing.Point(361, 31)
        Me.PanelcboInputPowerSensorSVIDAddressOpt1.Name = "PanelcboInputPowerSensorSVIDAddressOpt1"
        Me.PanelcboInputPowerSensorSVIDAddressOpt1.Size = New System.Drawing.Size(103, 23)
        Me.PanelcboInputPowerSensorSVIDAddressOpt1.TabIndex = 1010
        '
        'cboInputPowerSensorSVIDAddressOpt1
        '
        Me.cboInputPowerSensorSVIDAddressOpt1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboInputPowerSensorSVIDAddressOpt1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInputPowerSensorSVIDAddressOpt1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboInputPowerSensorSVIDAddressOpt1.FormattingEnabled = True
        Me.cboInputPowerSensorSVIDAddressOpt1.Items.AddRange(New Object() {"0x0", "0x1", "0x2", "0x3", "0x4", "0x5", "0x6", "0x7", "0x8", "0x9", "0xA", "0xB", "0xC", "0xD", "0xE", "Not used"})
        Me.cboInputPowerSensorSVIDAddressOpt1.Location = New System.Drawing.Point(0, 0)
        Me.cboInputPowerSensorSVIDAddressOpt1.Name = "cboInputPowerSensorSVIDAddressOpt1"
        Me.cboInputPowerSensorSVIDAddressOpt1.Size = New System.Drawing.Size(101, 21)
        Me.cboInputPowerSensorSVIDAddressOpt1.TabIndex = 1008
        '
        'lblInputPowerSensorSVIDAddressOpt1
        '
        Me.lblInputPowerSensorSVIDAddressOpt1.AutoSize = True
        Me.lblInputPowerSensorSVIDAddressOpt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInputPowerSensorSVIDAddressOpt1.Location = New System.Drawing.Point(163, 36)
        Me.lblInputPowerSensorSVIDAddressOpt1.Name = "lblInputPowerSensorSVIDAddressOpt1"
        Me.lblInputPowerSensorSVIDAddressOpt1.Size = New System.Drawing.Size(182, 13)
        Me.lblInputPowerSensorSVIDAddressOpt1.TabIndex = 1009
        Me.lblInputPowerSensorSVIDAddressOpt1.Text = "PwrIn Sensor SVID Address Option 1"
        Me.lblInputPowerSensorSVIDAddressOpt1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.dgvSvidAddress.Location = New System.Drawing.Point(249, 200)
        Me.dgvSvidAddress.Name = "dgvSvidAddress"
        Me.dgvSvidAddress.RowHeadersVisible = False
        Me.dgvSvidAddress.RowHeadersWidth = 50
        Me.dgvSvidAddress.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvSvidAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvSvidAddress.Size = New System.Drawing.Size(319, 446)
        Me.dgvSvidAddress.TabIndex = 1007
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
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label146.Location = New System.Drawing.Point(243, 176)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(109, 13)
        Me.Label146.TabIndex = 38
        Me.Label146.Text = "SVID Address Setting"
        Me.Label146.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label144.Location = New System.Drawing.Point(243, 121)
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
        Me.lblLoopBAddressBase.Location = New System.Drawing.Point(243, 148)
        Me.lblLoopBAddressBase.Name = "lblLoopBAddressBase"
        Me.lblLoopBAddressBase.Size = New System.Drawing.Size(109, 13)
        Me.lblLoopBAddressBase.TabIndex = 36
        Me.lblLoopBAddressBase.Text = "Loop B Address Base"
        Me.lblLoopBAddressBase.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabPsys
        '
        Me.tabPsys.Controls.Add(Me.PanelcboPsysResetCondition)
        Me.tabPsys.Controls.Add(Me.PanelcboPsysSource)
        Me.tabPsys.Controls.Add(Me.GroupBox8)
        Me.tabPsys.Controls.Add(Me.Label64)
        Me.tabPsys.Controls.Add(Me.Label133)
        Me.tabPsys.Controls.Add(Me.chkPsysEnableWrite)
        Me.tabPsys.Controls.Add(Me.GroupBox5)
        Me.tabPsys.Controls.Add(Me.GroupBox15)
        Me.tabPsys.Location = New System.Drawing.Point(4, 22)
        Me.tabPsys.Name = "tabPsys"
        Me.tabPsys.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPsys.Size = New System.Drawing.Size(884, 625)
        Me.tabPsys.TabIndex = 4
        Me.tabPsys.Text = "Psys"
        Me.tabPsys.UseVisualStyleBackColor = True
        '
        'PanelcboPsysResetCondition
        '
        Me.PanelcboPsysResetCondition.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboPsysResetCondition.Controls.Add(Me.cboPsysResetCondition)
        Me.PanelcboPsysResetCondition.Location = New System.Drawing.Point(587, 16)
        Me.PanelcboPsysResetCondition.Name = "PanelcboPsysResetCondition"
        Me.PanelcboPsysResetCondition.Size = New System.Drawing.Size(180, 23)
        Me.PanelcboPsysResetCondition.TabIndex = 92
        '
        'cboPsysResetCondition
        '
        Me.cboPsysResetCondition.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboPsysResetCondition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPsysResetCondition.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboPsysResetCondition.FormattingEnabled = True
        Me.cboPsysResetCondition.Items.AddRange(New Object() {"Follow Loop A", "Follow Loop B"})
        Me.cboPsysResetCondition.Location = New System.Drawing.Point(0, 0)
        Me.cboPsysResetCondition.Name = "cboPsysResetCondition"
        Me.cboPsysResetCondition.Size = New System.Drawing.Size(178, 21)
        Me.cboPsysResetCondition.TabIndex = 67
        '
        'PanelcboPsysSource
        '
        Me.PanelcboPsysSource.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboPsysSource.Controls.Add(Me.cboPsysSource)
        Me.PanelcboPsysSource.Location = New System.Drawing.Point(90, 16)
        Me.PanelcboPsysSource.Name = "PanelcboPsysSource"
        Me.PanelcboPsysSource.Size = New System.Drawing.Size(250, 23)
        Me.PanelcboPsysSource.TabIndex = 91
        '
        'cboPsysSource
        '
        Me.cboPsysSource.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboPsysSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPsysSource.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboPsysSource.FormattingEnabled = True
        Me.cboPsysSource.Items.AddRange(New Object() {"Vsys", "Isys (Input Current)", "Disabled"})
        Me.cboPsysSource.Location = New System.Drawing.Point(0, 0)
        Me.cboPsysSource.Name = "cboPsysSource"
        Me.cboPsysSource.Size = New System.Drawing.Size(248, 21)
        Me.cboPsysSource.TabIndex = 61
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
        Me.GroupBox8.Location = New System.Drawing.Point(18, 251)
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
        Me.Label150.Location = New System.Drawing.Point(149, 26)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(173, 13)
        Me.Label150.TabIndex = 86
        Me.Label150.Text = "Psys Warning 1 Counter (4Eh)"
        Me.Label150.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label151
        '
        Me.Label151.Location = New System.Drawing.Point(148, 52)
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
        Me.Label64.Size = New System.Drawing.Size(191, 13)
        Me.Label64.TabIndex = 68
        Me.Label64.Text = "SVID Register Reload/Reset Condition"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.chkPsysEnableWrite.Location = New System.Drawing.Point(588, 406)
        Me.chkPsysEnableWrite.Name = "chkPsysEnableWrite"
        Me.chkPsysEnableWrite.Size = New System.Drawing.Size(131, 17)
        Me.chkPsysEnableWrite.TabIndex = 82
        Me.chkPsysEnableWrite.Text = "Enabled write function"
        Me.chkPsysEnableWrite.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.PanelcboPsysPin)
        Me.GroupBox5.Controls.Add(Me.PanelcboPsysIin)
        Me.GroupBox5.Controls.Add(Me.Label143)
        Me.GroupBox5.Controls.Add(Me.PanelcboPsysVin)
        Me.GroupBox5.Controls.Add(Me.Label136)
        Me.GroupBox5.Controls.Add(Me.Label128)
        Me.GroupBox5.Location = New System.Drawing.Point(585, 117)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(211, 114)
        Me.GroupBox5.TabIndex = 66
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "SVID Telemetry Source"
        '
        'PanelcboPsysPin
        '
        Me.PanelcboPsysPin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboPsysPin.Controls.Add(Me.cboPsysPin)
        Me.PanelcboPsysPin.Location = New System.Drawing.Point(44, 81)
        Me.PanelcboPsysPin.Name = "PanelcboPsysPin"
        Me.PanelcboPsysPin.Size = New System.Drawing.Size(130, 23)
        Me.PanelcboPsysPin.TabIndex = 92
        '
        'cboPsysPin
        '
        Me.cboPsysPin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboPsysPin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPsysPin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboPsysPin.FormattingEnabled = True
        Me.cboPsysPin.Items.AddRange(New Object() {"Block Size", "Slow Filter"})
        Me.cboPsysPin.Location = New System.Drawing.Point(0, 0)
        Me.cboPsysPin.Name = "cboPsysPin"
        Me.cboPsysPin.Size = New System.Drawing.Size(128, 21)
        Me.cboPsysPin.TabIndex = 74
        '
        'PanelcboPsysIin
        '
        Me.PanelcboPsysIin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboPsysIin.Controls.Add(Me.cboPsysIin)
        Me.PanelcboPsysIin.Location = New System.Drawing.Point(44, 53)
        Me.PanelcboPsysIin.Name = "PanelcboPsysIin"
        Me.PanelcboPsysIin.Size = New System.Drawing.Size(130, 23)
        Me.PanelcboPsysIin.TabIndex = 92
        '
        'cboPsysIin
        '
        Me.cboPsysIin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboPsysIin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPsysIin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboPsysIin.FormattingEnabled = True
        Me.cboPsysIin.Items.AddRange(New Object() {"Block Size", "Slow Filter"})
        Me.cboPsysIin.Location = New System.Drawing.Point(0, 0)
        Me.cboPsysIin.Name = "cboPsysIin"
        Me.cboPsysIin.Size = New System.Drawing.Size(128, 21)
        Me.cboPsysIin.TabIndex = 72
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
        'PanelcboPsysVin
        '
        Me.PanelcboPsysVin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboPsysVin.Controls.Add(Me.cboPsysVin)
        Me.PanelcboPsysVin.Location = New System.Drawing.Point(44, 25)
        Me.PanelcboPsysVin.Name = "PanelcboPsysVin"
        Me.PanelcboPsysVin.Size = New System.Drawing.Size(130, 23)
        Me.PanelcboPsysVin.TabIndex = 92
        '
        'cboPsysVin
        '
        Me.cboPsysVin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboPsysVin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPsysVin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboPsysVin.FormattingEnabled = True
        Me.cboPsysVin.Items.AddRange(New Object() {"Instanteous", "Slow Filter"})
        Me.cboPsysVin.Location = New System.Drawing.Point(0, 0)
        Me.cboPsysVin.Name = "cboPsysVin"
        Me.cboPsysVin.Size = New System.Drawing.Size(128, 21)
        Me.cboPsysVin.TabIndex = 70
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
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.lbliccInMaxRes)
        Me.GroupBox15.Controls.Add(Me.txtBoxIccInMaxResolution)
        Me.GroupBox15.Controls.Add(Me.txtBoxMaxSenseVoltage)
        Me.GroupBox15.Controls.Add(Me.txtBoxPwrInMaxRes)
        Me.GroupBox15.Controls.Add(Me.lblPwrInMaxRes)
        Me.GroupBox15.Controls.Add(Me.lblEditInPsys)
        Me.GroupBox15.Controls.Add(Me.txtPsysMaxPin)
        Me.GroupBox15.Controls.Add(Me.Label122)
        Me.GroupBox15.Controls.Add(Me.Label121)
        Me.GroupBox15.Controls.Add(Me.Label120)
        Me.GroupBox15.Controls.Add(Me.PanelcboPsysAllCallSelection)
        Me.GroupBox15.Controls.Add(Me.Label119)
        Me.GroupBox15.Controls.Add(Me.PanelcboPsysProtocolID)
        Me.GroupBox15.Controls.Add(Me.Label118)
        Me.GroupBox15.Controls.Add(Me.Label117)
        Me.GroupBox15.Controls.Add(Me.txtPsysHighPwr)
        Me.GroupBox15.Controls.Add(Me.txtPsysExpAccuracy)
        Me.GroupBox15.Controls.Add(Me.txtPsysPwrStateSup)
        Me.GroupBox15.Controls.Add(Me.txtPsysExtCapacity)
        Me.GroupBox15.Controls.Add(Me.Label116)
        Me.GroupBox15.Controls.Add(Me.Label115)
        Me.GroupBox15.Controls.Add(Me.Label112)
        Me.GroupBox15.Controls.Add(Me.Label113)
        Me.GroupBox15.Controls.Add(Me.nudPsysIccInMax)
        Me.GroupBox15.Controls.Add(Me.Label114)
        Me.GroupBox15.Controls.Add(Me.Label67)
        Me.GroupBox15.Controls.Add(Me.nudPsysCapacity)
        Me.GroupBox15.Controls.Add(Me.Label145)
        Me.GroupBox15.Controls.Add(Me.Label148)
        Me.GroupBox15.Controls.Add(Me.nudPsysMaxPin)
        Me.GroupBox15.Controls.Add(Me.Label129)
        Me.GroupBox15.Location = New System.Drawing.Point(18, 49)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(561, 197)
        Me.GroupBox15.TabIndex = 65
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Platform Performance Register and Identification Register"
        '
        'lbliccInMaxRes
        '
        Me.lbliccInMaxRes.AutoSize = True
        Me.lbliccInMaxRes.Location = New System.Drawing.Point(196, 106)
        Me.lbliccInMaxRes.Name = "lbliccInMaxRes"
        Me.lbliccInMaxRes.Size = New System.Drawing.Size(14, 13)
        Me.lbliccInMaxRes.TabIndex = 107
        Me.lbliccInMaxRes.Text = "A"
        '
        'txtBoxIccInMaxResolution
        '
        Me.txtBoxIccInMaxResolution.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBoxIccInMaxResolution.Location = New System.Drawing.Point(126, 102)
        Me.txtBoxIccInMaxResolution.Name = "txtBoxIccInMaxResolution"
        Me.txtBoxIccInMaxResolution.ReadOnly = True
        Me.txtBoxIccInMaxResolution.Size = New System.Drawing.Size(67, 20)
        Me.txtBoxIccInMaxResolution.TabIndex = 106
        Me.txtBoxIccInMaxResolution.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBoxMaxSenseVoltage
        '
        Me.txtBoxMaxSenseVoltage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBoxMaxSenseVoltage.Enabled = False
        Me.txtBoxMaxSenseVoltage.Location = New System.Drawing.Point(448, 156)
        Me.txtBoxMaxSenseVoltage.Name = "txtBoxMaxSenseVoltage"
        Me.txtBoxMaxSenseVoltage.ReadOnly = True
        Me.txtBoxMaxSenseVoltage.Size = New System.Drawing.Size(67, 20)
        Me.txtBoxMaxSenseVoltage.TabIndex = 105
        Me.txtBoxMaxSenseVoltage.Text = "00"
        Me.txtBoxMaxSenseVoltage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBoxPwrInMaxRes
        '
        Me.txtBoxPwrInMaxRes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBoxPwrInMaxRes.Location = New System.Drawing.Point(127, 51)
        Me.txtBoxPwrInMaxRes.Name = "txtBoxPwrInMaxRes"
        Me.txtBoxPwrInMaxRes.ReadOnly = True
        Me.txtBoxPwrInMaxRes.Size = New System.Drawing.Size(67, 20)
        Me.txtBoxPwrInMaxRes.TabIndex = 104
        Me.txtBoxPwrInMaxRes.Text = "00"
        Me.txtBoxPwrInMaxRes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPwrInMaxRes
        '
        Me.lblPwrInMaxRes.AutoSize = True
        Me.lblPwrInMaxRes.Location = New System.Drawing.Point(196, 54)
        Me.lblPwrInMaxRes.Name = "lblPwrInMaxRes"
        Me.lblPwrInMaxRes.Size = New System.Drawing.Size(18, 13)
        Me.lblPwrInMaxRes.TabIndex = 103
        Me.lblPwrInMaxRes.Text = "W"
        '
        'lblEditInPsys
        '
        Me.lblEditInPsys.AutoSize = True
        Me.lblEditInPsys.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEditInPsys.ForeColor = System.Drawing.Color.Blue
        Me.lblEditInPsys.Location = New System.Drawing.Point(532, 159)
        Me.lblEditInPsys.Name = "lblEditInPsys"
        Me.lblEditInPsys.Size = New System.Drawing.Size(29, 13)
        Me.lblEditInPsys.TabIndex = 102
        Me.lblEditInPsys.Text = "Edit"
        '
        'txtPsysMaxPin
        '
        Me.txtPsysMaxPin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysMaxPin.Location = New System.Drawing.Point(127, 26)
        Me.txtPsysMaxPin.Name = "txtPsysMaxPin"
        Me.txtPsysMaxPin.ReadOnly = True
        Me.txtPsysMaxPin.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysMaxPin.TabIndex = 101
        Me.txtPsysMaxPin.Text = "00"
        Me.txtPsysMaxPin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label122
        '
        Me.Label122.AutoSize = True
    End Sub

End Class
