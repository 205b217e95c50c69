Partial Class SequoiaVR14
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Me.PanelcboLoopASlewRateWp4.Controls.Add(Me.cboLoopASlewRateWp4)
        Me.PanelcboLoopASlewRateWp4.Location = New System.Drawing.Point(170, 28)
        Me.PanelcboLoopASlewRateWp4.Name = "PanelcboLoopASlewRateWp4"
        Me.PanelcboLoopASlewRateWp4.Size = New System.Drawing.Size(190, 22)
        Me.PanelcboLoopASlewRateWp4.TabIndex = 137
        '
        'cboLoopASlewRateWp4
        '
        Me.cboLoopASlewRateWp4.BackColor = System.Drawing.Color.White
        Me.cboLoopASlewRateWp4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopASlewRateWp4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASlewRateWp4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopASlewRateWp4.ForeColor = System.Drawing.Color.Black
        Me.cboLoopASlewRateWp4.FormattingEnabled = True
        Me.cboLoopASlewRateWp4.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopASlewRateWp4.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopASlewRateWp4.Name = "cboLoopASlewRateWp4"
        Me.cboLoopASlewRateWp4.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopASlewRateWp4.TabIndex = 104
        '
        'PanelcboLoopAAlertWp4
        '
        Me.PanelcboLoopAAlertWp4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAAlertWp4.Controls.Add(Me.cboLoopAAlertWp4)
        Me.PanelcboLoopAAlertWp4.Location = New System.Drawing.Point(170, 4)
        Me.PanelcboLoopAAlertWp4.Name = "PanelcboLoopAAlertWp4"
        Me.PanelcboLoopAAlertWp4.Size = New System.Drawing.Size(190, 22)
        Me.PanelcboLoopAAlertWp4.TabIndex = 137
        '
        'cboLoopAAlertWp4
        '
        Me.cboLoopAAlertWp4.BackColor = System.Drawing.Color.White
        Me.cboLoopAAlertWp4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAAlertWp4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAlertWp4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAAlertWp4.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAAlertWp4.FormattingEnabled = True
        Me.cboLoopAAlertWp4.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopAAlertWp4.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAAlertWp4.Name = "cboLoopAAlertWp4"
        Me.cboLoopAAlertWp4.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopAAlertWp4.TabIndex = 106
        '
        'pnlLoopAWp1
        '
        Me.pnlLoopAWp1.Controls.Add(Me.Label7)
        Me.pnlLoopAWp1.Controls.Add(Me.Label6)
        Me.pnlLoopAWp1.Controls.Add(Me.PanelcboLoopAAlertWp1)
        Me.pnlLoopAWp1.Controls.Add(Me.PanelcboLoopASlewRateWp1)
        Me.pnlLoopAWp1.Enabled = False
        Me.pnlLoopAWp1.Location = New System.Drawing.Point(6, 97)
        Me.pnlLoopAWp1.Name = "pnlLoopAWp1"
        Me.pnlLoopAWp1.Size = New System.Drawing.Size(407, 52)
        Me.pnlLoopAWp1.TabIndex = 134
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(67, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(97, 13)
        Me.Label7.TabIndex = 81
        Me.Label7.Text = "WP1 Alert (57h) [3]"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(23, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(134, 13)
        Me.Label6.TabIndex = 84
        Me.Label6.Text = "WP1 Slew Rate (57h) [2:0]"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelcboLoopAAlertWp1
        '
        Me.PanelcboLoopAAlertWp1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAAlertWp1.Controls.Add(Me.cboLoopAAlertWp1)
        Me.PanelcboLoopAAlertWp1.Location = New System.Drawing.Point(176, 4)
        Me.PanelcboLoopAAlertWp1.Name = "PanelcboLoopAAlertWp1"
        Me.PanelcboLoopAAlertWp1.Size = New System.Drawing.Size(190, 22)
        Me.PanelcboLoopAAlertWp1.TabIndex = 136
        '
        'cboLoopAAlertWp1
        '
        Me.cboLoopAAlertWp1.BackColor = System.Drawing.Color.White
        Me.cboLoopAAlertWp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAAlertWp1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAlertWp1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAAlertWp1.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAAlertWp1.FormattingEnabled = True
        Me.cboLoopAAlertWp1.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopAAlertWp1.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAAlertWp1.Name = "cboLoopAAlertWp1"
        Me.cboLoopAAlertWp1.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopAAlertWp1.TabIndex = 85
        '
        'PanelcboLoopASlewRateWp1
        '
        Me.PanelcboLoopASlewRateWp1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopASlewRateWp1.Controls.Add(Me.cboLoopASlewRateWp1)
        Me.PanelcboLoopASlewRateWp1.Location = New System.Drawing.Point(176, 28)
        Me.PanelcboLoopASlewRateWp1.Name = "PanelcboLoopASlewRateWp1"
        Me.PanelcboLoopASlewRateWp1.Size = New System.Drawing.Size(190, 22)
        Me.PanelcboLoopASlewRateWp1.TabIndex = 136
        '
        'cboLoopASlewRateWp1
        '
        Me.cboLoopASlewRateWp1.BackColor = System.Drawing.Color.White
        Me.cboLoopASlewRateWp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopASlewRateWp1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASlewRateWp1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopASlewRateWp1.ForeColor = System.Drawing.Color.Black
        Me.cboLoopASlewRateWp1.FormattingEnabled = True
        Me.cboLoopASlewRateWp1.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopASlewRateWp1.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopASlewRateWp1.Name = "cboLoopASlewRateWp1"
        Me.cboLoopASlewRateWp1.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopASlewRateWp1.TabIndex = 83
        '
        'pnlLoopAWp2
        '
        Me.pnlLoopAWp2.Controls.Add(Me.Label15)
        Me.pnlLoopAWp2.Controls.Add(Me.Label14)
        Me.pnlLoopAWp2.Controls.Add(Me.PanelcboLoopAAlertWp2)
        Me.pnlLoopAWp2.Controls.Add(Me.PanelcboLoopASlewRateWp2)
        Me.pnlLoopAWp2.Enabled = False
        Me.pnlLoopAWp2.Location = New System.Drawing.Point(6, 175)
        Me.pnlLoopAWp2.Name = "pnlLoopAWp2"
        Me.pnlLoopAWp2.Size = New System.Drawing.Size(407, 52)
        Me.pnlLoopAWp2.TabIndex = 133
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(65, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(97, 13)
        Me.Label15.TabIndex = 88
        Me.Label15.Text = "WP2 Alert (58h) [7]"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(23, 32)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(134, 13)
        Me.Label14.TabIndex = 91
        Me.Label14.Text = "WP2 Slew Rate (58h) [6:4]"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelcboLoopAAlertWp2
        '
        Me.PanelcboLoopAAlertWp2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAAlertWp2.Controls.Add(Me.cboLoopAAlertWp2)
        Me.PanelcboLoopAAlertWp2.Location = New System.Drawing.Point(178, 3)
        Me.PanelcboLoopAAlertWp2.Name = "PanelcboLoopAAlertWp2"
        Me.PanelcboLoopAAlertWp2.Size = New System.Drawing.Size(190, 22)
        Me.PanelcboLoopAAlertWp2.TabIndex = 136
        '
        'cboLoopAAlertWp2
        '
        Me.cboLoopAAlertWp2.BackColor = System.Drawing.Color.White
        Me.cboLoopAAlertWp2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAAlertWp2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAlertWp2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAAlertWp2.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAAlertWp2.FormattingEnabled = True
        Me.cboLoopAAlertWp2.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopAAlertWp2.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAAlertWp2.Name = "cboLoopAAlertWp2"
        Me.cboLoopAAlertWp2.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopAAlertWp2.TabIndex = 92
        '
        'PanelcboLoopASlewRateWp2
        '
        Me.PanelcboLoopASlewRateWp2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopASlewRateWp2.Controls.Add(Me.cboLoopASlewRateWp2)
        Me.PanelcboLoopASlewRateWp2.Location = New System.Drawing.Point(178, 26)
        Me.PanelcboLoopASlewRateWp2.Name = "PanelcboLoopASlewRateWp2"
        Me.PanelcboLoopASlewRateWp2.Size = New System.Drawing.Size(190, 22)
        Me.PanelcboLoopASlewRateWp2.TabIndex = 136
        '
        'cboLoopASlewRateWp2
        '
        Me.cboLoopASlewRateWp2.BackColor = System.Drawing.Color.White
        Me.cboLoopASlewRateWp2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopASlewRateWp2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASlewRateWp2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopASlewRateWp2.ForeColor = System.Drawing.Color.Black
        Me.cboLoopASlewRateWp2.FormattingEnabled = True
        Me.cboLoopASlewRateWp2.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopASlewRateWp2.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopASlewRateWp2.Name = "cboLoopASlewRateWp2"
        Me.cboLoopASlewRateWp2.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopASlewRateWp2.TabIndex = 90
        '
        'pnlLoopAWp3
        '
        Me.pnlLoopAWp3.Controls.Add(Me.Label11)
        Me.pnlLoopAWp3.Controls.Add(Me.PanelcboLoopASlewRateWp3)
        Me.pnlLoopAWp3.Controls.Add(Me.PanelcboLoopAAlertWp3)
        Me.pnlLoopAWp3.Controls.Add(Me.Label10)
        Me.pnlLoopAWp3.Enabled = False
        Me.pnlLoopAWp3.Location = New System.Drawing.Point(6, 251)
        Me.pnlLoopAWp3.Name = "pnlLoopAWp3"
        Me.pnlLoopAWp3.Size = New System.Drawing.Size(407, 52)
        Me.pnlLoopAWp3.TabIndex = 133
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(66, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(97, 13)
        Me.Label11.TabIndex = 95
        Me.Label11.Text = "WP3 Alert (58h) [3]"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelcboLoopASlewRateWp3
        '
        Me.PanelcboLoopASlewRateWp3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopASlewRateWp3.Controls.Add(Me.cboLoopASlewRateWp3)
        Me.PanelcboLoopASlewRateWp3.Location = New System.Drawing.Point(179, 26)
        Me.PanelcboLoopASlewRateWp3.Name = "PanelcboLoopASlewRateWp3"
        Me.PanelcboLoopASlewRateWp3.Size = New System.Drawing.Size(190, 22)
        Me.PanelcboLoopASlewRateWp3.TabIndex = 136
        '
        'cboLoopASlewRateWp3
        '
        Me.cboLoopASlewRateWp3.BackColor = System.Drawing.Color.White
        Me.cboLoopASlewRateWp3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopASlewRateWp3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASlewRateWp3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopASlewRateWp3.ForeColor = System.Drawing.Color.Black
        Me.cboLoopASlewRateWp3.FormattingEnabled = True
        Me.cboLoopASlewRateWp3.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopASlewRateWp3.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopASlewRateWp3.Name = "cboLoopASlewRateWp3"
        Me.cboLoopASlewRateWp3.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopASlewRateWp3.TabIndex = 97
        '
        'PanelcboLoopAAlertWp3
        '
        Me.PanelcboLoopAAlertWp3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAAlertWp3.Controls.Add(Me.cboLoopAAlertWp3)
        Me.PanelcboLoopAAlertWp3.Location = New System.Drawing.Point(179, 3)
        Me.PanelcboLoopAAlertWp3.Name = "PanelcboLoopAAlertWp3"
        Me.PanelcboLoopAAlertWp3.Size = New System.Drawing.Size(190, 22)
        Me.PanelcboLoopAAlertWp3.TabIndex = 136
        '
        'cboLoopAAlertWp3
        '
        Me.cboLoopAAlertWp3.BackColor = System.Drawing.Color.White
        Me.cboLoopAAlertWp3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAAlertWp3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAlertWp3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAAlertWp3.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAAlertWp3.FormattingEnabled = True
        Me.cboLoopAAlertWp3.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopAAlertWp3.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAAlertWp3.Name = "cboLoopAAlertWp3"
        Me.cboLoopAAlertWp3.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopAAlertWp3.TabIndex = 99
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(23, 33)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(134, 13)
        Me.Label10.TabIndex = 98
        Me.Label10.Text = "WP3 Slew Rate (58h) [2:0]"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabLoopB
        '
        Me.tabLoopB.BackColor = System.Drawing.Color.Azure
        Me.tabLoopB.Controls.Add(Me.Panel12)
        Me.tabLoopB.Controls.Add(Me.Label254)
        Me.tabLoopB.Controls.Add(Me.tbcLoopB)
        Me.tabLoopB.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopB.Name = "tabLoopB"
        Me.tabLoopB.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopB.Size = New System.Drawing.Size(884, 625)
        Me.tabLoopB.TabIndex = 1
        Me.tabLoopB.Text = "Loop B"
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.cboLoopBSvidSupport)
        Me.Panel12.Location = New System.Drawing.Point(321, 7)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(160, 23)
        Me.Panel12.TabIndex = 94
        '
        'cboLoopBSvidSupport
        '
        Me.cboLoopBSvidSupport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBSvidSupport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSvidSupport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBSvidSupport.FormattingEnabled = True
        Me.cboLoopBSvidSupport.Items.AddRange(New Object() {"VR14", "VR13HC", "VR13", "IMVP9"})
        Me.cboLoopBSvidSupport.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBSvidSupport.Name = "cboLoopBSvidSupport"
        Me.cboLoopBSvidSupport.Size = New System.Drawing.Size(158, 21)
        Me.cboLoopBSvidSupport.TabIndex = 58
        '
        'Label254
        '
        Me.Label254.AutoSize = True
        Me.Label254.Location = New System.Drawing.Point(244, 11)
        Me.Label254.Name = "Label254"
        Me.Label254.Size = New System.Drawing.Size(72, 13)
        Me.Label254.TabIndex = 61
        Me.Label254.Text = "SVID Support"
        Me.Label254.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbcLoopB
        '
        Me.tbcLoopB.Controls.Add(Me.tabLoopBTelemetry)
        Me.tbcLoopB.Controls.Add(Me.tabLoopBSvidSetting)
        Me.tbcLoopB.Controls.Add(Me.tabLoopBSVIDEmulator)
        Me.tbcLoopB.Controls.Add(Me.tabLoopBNoI2CWorkPoint)
        Me.tbcLoopB.Controls.Add(Me.tabLoopBAlertWp0)
        Me.tbcLoopB.Location = New System.Drawing.Point(5, 36)
        Me.tbcLoopB.Name = "tbcLoopB"
        Me.tbcLoopB.SelectedIndex = 0
        Me.tbcLoopB.Size = New System.Drawing.Size(868, 585)
        Me.tbcLoopB.TabIndex = 1
        '
        'tabLoopBTelemetry
        '
        Me.tabLoopBTelemetry.Controls.Add(Me.lblLoopBManualVidUnitHex)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBManualVidHex)
        Me.tabLoopBTelemetry.Controls.Add(Me.lblLoopBManualVidUnit)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBManualVid)
        Me.tabLoopBTelemetry.Controls.Add(Me.lblLoopBManualVid)
        Me.tabLoopBTelemetry.Controls.Add(Me.lblLoopBVIDSetHex)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBVIDSetting31hHex)
        Me.tabLoopBTelemetry.Controls.Add(Me.lblLoopBVidSet31hUnit)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBVIDSetting31h)
        Me.tabLoopBTelemetry.Controls.Add(Me.lblLoopBVIDSetting31h)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label269)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBVoutHex)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label270)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBPoutHex)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label271)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBVout)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label272)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label273)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBPout)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label274)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label275)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBIinHex)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label276)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBVinHex)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label277)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBIin)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label278)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label279)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBVin)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label280)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label268)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label233)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBEnableToSvidReady)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label234)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label235)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBSRSlow)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label236)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label237)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBPinHex)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label238)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBIoutHex)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label239)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBTemperatureHEX)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label240)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBPin)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label241)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label242)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBIout)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label243)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBTemperatureZoneHEX)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label244)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label245)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBTemperature)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label246)
        Me.tabLoopBTelemetry.Controls.Add(Me.GroupBox11)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBSVIDAddress)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label252)
        Me.tabLoopBTelemetry.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopBTelemetry.Name = "tabLoopBTelemetry"
        Me.tabLoopBTelemetry.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopBTelemetry.Size = New System.Drawing.Size(860, 559)
        Me.tabLoopBTelemetry.TabIndex = 3
        Me.tabLoopBTelemetry.Text = "Telemetry"
        Me.tabLoopBTelemetry.UseVisualStyleBackColor = True
        '
        'lblLoopBManualVidUnitHex
        '
        Me.lblLoopBManualVidUnitHex.AutoSize = True
        Me.lblLoopBManualVidUnitHex.Location = New System.Drawing.Point(280, 347)
        Me.lblLoopBManualVidUnitHex.Name = "lblLoopBManualVidUnitHex"
        Me.lblLoopBManualVidUnitHex.Size = New System.Drawing.Size(29, 13)
        Me.lblLoopBManualVidUnitHex.TabIndex = 111
        Me.lblLoopBManualVidUnitHex.Text = "HEX"
        '
        'txtLoopBManualVidHex
        '
        Me.txtLoopBManualVidHex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBManualVidHex.Location = New System.Drawing.Point(242, 344)
        Me.txtLoopBManualVidHex.Name = "txtLoopBManualVidHex"
        Me.txtLoopBManualVidHex.ReadOnly = True
        Me.txtLoopBManualVidHex.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBManualVidHex.TabIndex = 108
        Me.txtLoopBManualVidHex.Text = "100"
        Me.txtLoopBManualVidHex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBManualVidUnit
        '
        Me.lblLoopBManualVidUnit.AutoSize = True
        Me.lblLoopBManualVidUnit.Location = New System.Drawing.Point(207, 347)
        Me.lblLoopBManualVidUnit.Name = "lblLoopBManualVidUnit"
        Me.lblLoopBManualVidUnit.Size = New System.Drawing.Size(14, 13)
        Me.lblLoopBManualVidUnit.TabIndex = 110
        Me.lblLoopBManualVidUnit.Text = "V"
        '
        'txtLoopBManualVid
        '
        Me.txtLoopBManualVid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBManualVid.Location = New System.Drawing.Point(167, 344)
        Me.txtLoopBManualVid.Name = "txtLoopBManualVid"
        Me.txtLoopBManualVid.ReadOnly = True
        Me.txtLoopBManualVid.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBManualVid.TabIndex = 107
        Me.txtLoopBManualVid.Text = "0.000"
        Me.txtLoopBManualVid.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBManualVid
        '
        Me.lblLoopBManualVid.AutoSize = True
        Me.lblLoopBManualVid.Location = New System.Drawing.Point(96, 347)
        Me.lblLoopBManualVid.Name = "lblLoopBManualVid"
        Me.lblLoopBManualVid.Size = New System.Drawing.Size(63, 13)
        Me.lblLoopBManualVid.TabIndex = 109
        Me.lblLoopBManualVid.Text = "Manual VID"
        Me.lblLoopBManualVid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopBVIDSetHex
        '
        Me.lblLoopBVIDSetHex.AutoSize = True
        Me.lblLoopBVIDSetHex.Location = New System.Drawing.Point(280, 321)
        Me.lblLoopBVIDSetHex.Name = "lblLoopBVIDSetHex"
        Me.lblLoopBVIDSetHex.Size = New System.Drawing.Size(29, 13)
        Me.lblLoopBVIDSetHex.TabIndex = 106
        Me.lblLoopBVIDSetHex.Text = "HEX"
        '
        'txtLoopBVIDSetting31hHex
        '
        Me.txtLoopBVIDSetting31hHex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBVIDSetting31hHex.Location = New System.Drawing.Point(242, 318)
        Me.txtLoopBVIDSetting31hHex.Name = "txtLoopBVIDSetting31hHex"
        Me.txtLoopBVIDSetting31hHex.ReadOnly = True
        Me.txtLoopBVIDSetting31hHex.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBVIDSetting31hHex.TabIndex = 103
        Me.txtLoopBVIDSetting31hHex.Text = "100"
        Me.txtLoopBVIDSetting31hHex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBVidSet31hUnit
        '
        Me.lblLoopBVidSet31hUnit.AutoSize = True
        Me.lblLoopBVidSet31hUnit.Location = New System.Drawing.Point(207, 321)
        Me.lblLoopBVidSet31hUnit.Name = "lblLoopBVidSet31hUnit"
        Me.lblLoopBVidSet31hUnit.Size = New System.Drawing.Size(14, 13)
        Me.lblLoopBVidSet31hUnit.TabIndex = 105
        Me.lblLoopBVidSet31hUnit.Text = "V"
        '
        'txtLoopBVIDSetting31h
        '
        Me.txtLoopBVIDSetting31h.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBVIDSetting31h.Location = New System.Drawing.Point(167, 318)
        Me.txtLoopBVIDSetting31h.Name = "txtLoopBVIDSetting31h"
        Me.txtLoopBVIDSetting31h.ReadOnly = True
        Me.txtLoopBVIDSetting31h.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBVIDSetting31h.TabIndex = 102
        Me.txtLoopBVIDSetting31h.Text = "0.000"
        Me.txtLoopBVIDSetting31h.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBVIDSetting31h
        '
        Me.lblLoopBVIDSetting31h.AutoSize = True
        Me.lblLoopBVIDSetting31h.Location = New System.Drawing.Point(73, 321)
        Me.lblLoopBVIDSetting31h.Name = "lblLoopBVIDSetting31h"
        Me.lblLoopBVIDSetting31h.Size = New System.Drawing.Size(88, 13)
        Me.lblLoopBVIDSetting31h.TabIndex = 104
        Me.lblLoopBVIDSetting31h.Text = "VID Setting (31h)"
        Me.lblLoopBVIDSetting31h.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label269
        '
        Me.Label269.AutoSize = True
        Me.Label269.Location = New System.Drawing.Point(280, 295)
        Me.Label269.Name = "Label269"
        Me.Label269.Size = New System.Drawing.Size(29, 13)
        Me.Label269.TabIndex = 101
        Me.Label269.Text = "HEX"
        '
        'txtLoopBVoutHex
        '
        Me.txtLoopBVoutHex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBVoutHex.Location = New System.Drawing.Point(242, 292)
        Me.txtLoopBVoutHex.Name = "txtLoopBVoutHex"
        Me.txtLoopBVoutHex.ReadOnly = True
        Me.txtLoopBVoutHex.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBVoutHex.TabIndex = 95
        Me.txtLoopBVoutHex.Text = "100"
        Me.txtLoopBVoutHex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label270
        '
        Me.Label270.AutoSize = True
        Me.Label270.Location = New System.Drawing.Point(643, 235)
        Me.Label270.Name = "Label270"
        Me.Label270.Size = New System.Drawing.Size(29, 13)
        Me.Label270.TabIndex = 100
        Me.Label270.Text = "HEX"
        '
        'txtLoopBPoutHex
        '
        Me.txtLoopBPoutHex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBPoutHex.Location = New System.Drawing.Point(605, 232)
        Me.txtLoopBPoutHex.Name = "txtLoopBPoutHex"
        Me.txtLoopBPoutHex.ReadOnly = True
        Me.txtLoopBPoutHex.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBPoutHex.TabIndex = 93
        Me.txtLoopBPoutHex.Text = "100"
        Me.txtLoopBPoutHex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label271
        '
        Me.Label271.AutoSize = True
        Me.Label271.Location = New System.Drawing.Point(205, 295)
        Me.Label271.Name = "Label271"
        Me.Label271.Size = New System.Drawing.Size(14, 13)
        Me.Label271.TabIndex = 99
        Me.Label271.Text = "V"
        '
        'txtLoopBVout
        '
        Me.txtLoopBVout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBVout.Location = New System.Drawing.Point(167, 292)
        Me.txtLoopBVout.Name = "txtLoopBVout"
        Me.txtLoopBVout.ReadOnly = True
        Me.txtLoopBVout.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBVout.TabIndex = 94
        Me.txtLoopBVout.Text = "20"
        Me.txtLoopBVout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label272
        '
        Me.Label272.Location = New System.Drawing.Point(69, 295)
        Me.Label272.Name = "Label272"
        Me.Label272.Size = New System.Drawing.Size(94, 13)
        Me.Label272.TabIndex = 98
        Me.Label272.Text = "Vout (16h)"
        Me.Label272.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label273
        '
        Me.Label273.AutoSize = True
        Me.Label273.Location = New System.Drawing.Point(568, 235)
        Me.Label273.Name = "Label273"
        Me.Label273.Size = New System.Drawing.Size(18, 13)
        Me.Label273.TabIndex = 97
        Me.Label273.Text = "W"
        '
        'txtLoopBPout
        '
        Me.txtLoopBPout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBPout.Location = New System.Drawing.Point(530, 232)
        Me.txtLoopBPout.Name = "txtLoopBPout"
        Me.txtLoopBPout.ReadOnly = True
        Me.txtLoopBPout.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBPout.TabIndex = 92
        Me.txtLoopBPout.Text = "20"
        Me.txtLoopBPout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label274
        '
        Me.Label274.Location = New System.Drawing.Point(432, 235)
        Me.Label274.Name = "Label274"
        Me.Label274.Size = New System.Drawing.Size(94, 13)
        Me.Label274.TabIndex = 96
        Me.Label274.Text = "PwrOut (18h)"
        Me.Label274.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label275
        '
        Me.Label275.AutoSize = True
        Me.Label275.Location = New System.Drawing.Point(281, 240)
        Me.Label275.Name = "Label275"
        Me.Label275.Size = New System.Drawing.Size(29, 13)
        Me.Label275.TabIndex = 91
        Me.Label275.Text = "HEX"
        '
        'txtLoopBIinHex
        '
        Me.txtLoopBIinHex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBIinHex.Location = New System.Drawing.Point(243, 237)
        Me.txtLoopBIinHex.Name = "txtLoopBIinHex"
        Me.txtLoopBIinHex.ReadOnly = True
        Me.txtLoopBIinHex.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBIinHex.TabIndex = 85
        Me.txtLoopBIinHex.Text = "100"
        Me.txtLoopBIinHex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label276
        '
        Me.Label276.AutoSize = True
        Me.Label276.Location = New System.Drawing.Point(281, 213)
        Me.Label276.Name = "Label276"
        Me.Label276.Size = New System.Drawing.Size(29, 13)
        Me.Label276.TabIndex = 90
        Me.Label276.Text = "HEX"
        '
        'txtLoopBVinHex
        '
        Me.txtLoopBVinHex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBVinHex.Location = New System.Drawing.Point(243, 210)
        Me.txtLoopBVinHex.Name = "txtLoopBVinHex"
        Me.txtLoopBVinHex.ReadOnly = True
        Me.txtLoopBVinHex.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBVinHex.TabIndex = 83
        Me.txtLoopBVinHex.Text = "100"
        Me.txtLoopBVinHex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label277
        '
        Me.Label277.AutoSize = True
        Me.Label277.Location = New System.Drawing.Point(206, 240)
        Me.Label277.Name = "Label277"
        Me.Label277.Size = New System.Drawing.Size(14, 13)
        Me.Label277.TabIndex = 89
        Me.Label277.Text = "A"
        '
        'txtLoopBIin
        '
        Me.txtLoopBIin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBIin.Location = New System.Drawing.Point(168, 237)
        Me.txtLoopBIin.Name = "txtLoopBIin"
        Me.txtLoopBIin.ReadOnly = True
        Me.txtLoopBIin.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBIin.TabIndex = 84
        Me.txtLoopBIin.Text = "20"
        Me.txtLoopBIin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label278
        '
        Me.Label278.Location = New System.Drawing.Point(70, 240)
        Me.Label278.Name = "Label278"
        Me.Label278.Size = New System.Drawing.Size(94, 13)
        Me.Label278.TabIndex = 88
        Me.Label278.Text = "Iin (19h)"
        Me.Label278.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label279
        '
        Me.Label279.AutoSize = True
        Me.Label279.Location = New System.Drawing.Point(206, 213)
        Me.Label279.Name = "Label279"
        Me.Label279.Size = New System.Drawing.Size(14, 13)
        Me.Label279.TabIndex = 87
        Me.Label279.Text = "V"
        '
        'txtLoopBVin
        '
        Me.txtLoopBVin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBVin.Location = New System.Drawing.Point(168, 210)
        Me.txtLoopBVin.Name = "txtLoopBVin"
        Me.txtLoopBVin.ReadOnly = True
        Me.txtLoopBVin.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBVin.TabIndex = 82
        Me.txtLoopBVin.Text = "20"
        Me.txtLoopBVin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label280
        '
        Me.Label280.Location = New System.Drawing.Point(70, 213)
        Me.Label280.Name = "Label280"
        Me.Label280.Size = New System.Drawing.Size(94, 13)
        Me.Label280.TabIndex = 86
        Me.Label280.Text = "Vin (1Ah)"
        Me.Label280.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label268
        '
        Me.Label268.AutoSize = True
        Me.Label268.Location = New System.Drawing.Point(569, 288)
        Me.Label268.Name = "Label268"
        Me.Label268.Size = New System.Drawing.Size(29, 13)
        Me.Label268.TabIndex = 52
        Me.Label268.Text = "HEX"
        '
        'Label233
        '
        Me.Label233.AutoSize = True
        Me.Label233.Location = New System.Drawing.Point(568, 343)
        Me.Label233.Name = "Label233"
        Me.Label233.Size = New System.Drawing.Size(18, 13)
        Me.Label233.TabIndex = 51
        Me.Label233.Text = "us"
        '
        'txtLoopBEnableToSvidReady
        '
        Me.txtLoopBEnableToSvidReady.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBEnableToSvidReady.Location = New System.Drawing.Point(530, 340)
        Me.txtLoopBEnableToSvidReady.Name = "txtLoopBEnableToSvidReady"
        Me.txtLoopBEnableToSvidReady.ReadOnly = True
        Me.txtLoopBEnableToSvidReady.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBEnableToSvidReady.TabIndex = 50
        Me.txtLoopBEnableToSvidReady.Text = "100"
        Me.txtLoopBEnableToSvidReady.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label234
        '
        Me.Label234.AutoSize = True
        Me.Label234.Location = New System.Drawing.Point(382, 343)
        Me.Label234.Name = "Label234"
        Me.Label234.Size = New System.Drawing.Size(143, 13)
        Me.Label234.TabIndex = 49
        Me.Label234.Text = "Enable to SVID Ready (2Dh)"
        Me.Label234.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label235
        '
        Me.Label235.AutoSize = True
        Me.Label235.Location = New System.Drawing.Point(568, 315)
        Me.Label235.Name = "Label235"
        Me.Label235.Size = New System.Drawing.Size(38, 13)
        Me.Label235.TabIndex = 48
        Me.Label235.Text = "mV/us"
        '
        'txtLoopBSRSlow
        '
        Me.txtLoopBSRSlow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBSRSlow.Location = New System.Drawing.Point(530, 312)
        Me.txtLoopBSRSlow.Name = "txtLoopBSRSlow"
        Me.txtLoopBSRSlow.ReadOnly = True
        Me.txtLoopBSRSlow.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBSRSlow.TabIndex = 47
        Me.txtLoopBSRSlow.Text = "10"
        Me.txtLoopBSRSlow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label236
        '
        Me.Label236.AutoSize = True
        Me.Label236.Location = New System.Drawing.Point(449, 315)
        Me.Label236.Name = "Label236"
        Me.Label236.Size = New System.Drawing.Size(75, 13)
        Me.Label236.TabIndex = 46
        Me.Label236.Text = "SR-Slow (25h)"
        Me.Label236.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label237
        '
        Me.Label237.AutoSize = True
        Me.Label237.Location = New System.Drawing.Point(281, 268)
        Me.Label237.Name = "Label237"
        Me.Label237.Size = New System.Drawing.Size(29, 13)
        Me.Label237.TabIndex = 45
        Me.Label237.Text = "HEX"
        '
        'txtLoopBPinHex
        '
        Me.txtLoopBPinHex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBPinHex.Location = New System.Drawing.Point(243, 265)
        Me.txtLoopBPinHex.Name = "txtLoopBPinHex"
        Me.txtLoopBPinHex.ReadOnly = True
        Me.txtLoopBPinHex.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBPinHex.TabIndex = 44
        Me.txtLoopBPinHex.Text = "100"
        Me.txtLoopBPinHex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label238
        '
        Me.Label238.AutoSize = True
        Me.Label238.Location = New System.Drawing.Point(643, 209)
        Me.Label238.Name = "Label238"
        Me.Label238.Size = New System.Drawing.Size(29, 13)
        Me.Label238.TabIndex = 43
        Me.Label238.Text = "HEX"
        '
        'txtLoopBIoutHex
        '
        Me.txtLoopBIoutHex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBIoutHex.Location = New System.Drawing.Point(605, 206)
        Me.txtLoopBIoutHex.Name = "txtLoopBIoutHex"
        Me.txtLoopBIoutHex.ReadOnly = True
        Me.txtLoopBIoutHex.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBIoutHex.TabIndex = 42
        Me.txtLoopBIoutHex.Text = "100"
        Me.txtLoopBIoutHex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label239
        '
        Me.Label239.AutoSize = True
        Me.Label239.Location = New System.Drawing.Point(643, 260)
        Me.Label239.Name = "Label239"
        Me.Label239.Size = New System.Drawing.Size(29, 13)
        Me.Label239.TabIndex = 41
        Me.Label239.Text = "HEX"
        '
        'txtLoopBTemperatureHEX
        '
        Me.txtLoopBTemperatureHEX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBTemperatureHEX.Location = New System.Drawing.Point(605, 257)
        Me.txtLoopBTemperatureHEX.Name = "txtLoopBTemperatureHEX"
        Me.txtLoopBTemperatureHEX.ReadOnly = True
        Me.txtLoopBTemperatureHEX.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBTemperatureHEX.TabIndex = 40
        Me.txtLoopBTemperatureHEX.Text = "100"
        Me.txtLoopBTemperatureHEX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label240
        '
        Me.Label240.AutoSize = True
        Me.Label240.Location = New System.Drawing.Point(206, 268)
        Me.Label240.Name = "Label240"
        Me.Label240.Size = New System.Drawing.Size(18, 13)
        Me.Label240.TabIndex = 39
        Me.Label240.Text = "W"
        '
        'txtLoopBPin
        '
        Me.txtLoopBPin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBPin.Location = New System.Drawing.Point(168, 265)
        Me.txtLoopBPin.Name = "txtLoopBPin"
        Me.txtLoopBPin.ReadOnly = True
        Me.txtLoopBPin.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBPin.TabIndex = 38
        Me.txtLoopBPin.Text = "20"
        Me.txtLoopBPin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label241
        '
        Me.Label241.Location = New System.Drawing.Point(70, 268)
        Me.Label241.Name = "Label241"
        Me.Label241.Size = New System.Drawing.Size(94, 13)
        Me.Label241.TabIndex = 37
        Me.Label241.Text = "PwrIn (1Bh)"
        Me.Label241.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label242
        '
        Me.Label242.AutoSize = True
        Me.Label242.Location = New System.Drawing.Point(568, 209)
        Me.Label242.Name = "Label242"
        Me.Label242.Size = New System.Drawing.Size(14, 13)
        Me.Label242.TabIndex = 36
        Me.Label242.Text = "A"
        '
        'txtLoopBIout
        '
        Me.txtLoopBIout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBIout.Location = New System.Drawing.Point(530, 206)
        Me.txtLoopBIout.Name = "txtLoopBIout"
        Me.txtLoopBIout.ReadOnly = True
        Me.txtLoopBIout.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBIout.TabIndex = 35
        Me.txtLoopBIout.Text = "20"
        Me.txtLoopBIout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label243
        '
        Me.Label243.Location = New System.Drawing.Point(432, 209)
        Me.Label243.Name = "Label243"
        Me.Label243.Size = New System.Drawing.Size(94, 13)
        Me.Label243.TabIndex = 34
        Me.Label243.Text = "Iout (15h)"
        Me.Label243.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopBTemperatureZoneHEX
        '
        Me.txtLoopBTemperatureZoneHEX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBTemperatureZoneHEX.Location = New System.Drawing.Point(530, 284)
        Me.txtLoopBTemperatureZoneHEX.Name = "txtLoopBTemperatureZoneHEX"
        Me.txtLoopBTemperatureZoneHEX.ReadOnly = True
        Me.txtLoopBTemperatureZoneHEX.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBTemperatureZoneHEX.TabIndex = 33
        Me.txtLoopBTemperatureZoneHEX.Text = "123"
        Me.txtLoopBTemperatureZoneHEX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label244
        '
        Me.Label244.AutoSize = True
        Me.Label244.Location = New System.Drawing.Point(404, 287)
        Me.Label244.Name = "Label244"
        Me.Label244.Size = New System.Drawing.Size(122, 13)
        Me.Label244.TabIndex = 32
        Me.Label244.Text = "Temperature Zone (12h)"
        Me.Label244.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label245
        '
        Me.Label245.AutoSize = True
        Me.Label245.Location = New System.Drawing.Point(568, 260)
        Me.Label245.Name = "Label245"
        Me.Label245.Size = New System.Drawing.Size(18, 13)
        Me.Label245.TabIndex = 31
        Me.Label245.Text = "°C"
        '
        'txtLoopBTemperature
        '
        Me.txtLoopBTemperature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBTemperature.Location = New System.Drawing.Point(530, 257)
        Me.txtLoopBTemperature.Name = "txtLoopBTemperature"
        Me.txtLoopBTemperature.ReadOnly = True
        Me.txtLoopBTemperature.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBTemperature.TabIndex = 30
        Me.txtLoopBTemperature.Text = "123"
        Me.txtLoopBTemperature.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label246
        '
        Me.Label246.AutoSize = True
        Me.Label246.Location = New System.Drawing.Point(432, 260)
        Me.Label246.Name = "Label246"
        Me.Label246.Size = New System.Drawing.Size(94, 13)
        Me.Label246.TabIndex = 29
        Me.Label246.Text = "Temperature (17h)"
        Me.Label246.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label247)
        Me.GroupBox11.Controls.Add(Me.picLoopBVRSettled)
        Me.GroupBox11.Controls.Add(Me.Label248)
        Me.GroupBox11.Controls.Add(Me.picLoopBThermalAlert)
        Me.GroupBox11.Controls.Add(Me.Label249)
        Me.GroupBox11.Controls.Add(Me.picLoopBICCMaxError)
        Me.GroupBox11.Controls.Add(Me.Label250)
        Me.GroupBox11.Controls.Add(Me.picLoopBParityError)
        Me.GroupBox11.Controls.Add(Me.Label251)
        Me.GroupBox11.Controls.Add(Me.picLoopBDataFrameError)
        Me.GroupBox11.Location = New System.Drawing.Point(114, 75)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(350, 91)
        Me.GroupBox11.TabIndex = 28
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Status (11h, 10h)"
        '
        'Label247
        '
        Me.Label247.Location = New System.Drawing.Point(288, 58)
        Me.Label247.Name = "Label247"
        Me.Label247.Size = New System.Drawing.Size(50, 27)
        Me.Label247.TabIndex = 9
        Me.Label247.Text = "VR Settled"
        Me.Label247.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLoopBVRSettled
        '
        Me.picLoopBVRSettled.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopBVRSettled.Location = New System.Drawing.Point(294, 19)
        Me.picLoopBVRSettled.Name = "picLoopBVRSettled"
        Me.picLoopBVRSettled.Size = New System.Drawing.Size(38, 38)
        Me.picLoopBVRSettled.TabIndex = 8
        Me.picLoopBVRSettled.TabStop = False
        '
        'Label248
        '
        Me.Label248.Location = New System.Drawing.Point(213, 58)
        Me.Label248.Name = "Label248"
        Me.Label248.Size = New System.Drawing.Size(63, 27)
        Me.Label248.TabIndex = 7
        Me.Label248.Text = "Thermal Alert"
        Me.Label248.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLoopBThermalAlert
        '
        Me.picLoopBThermalAlert.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopBThermalAlert.Location = New System.Drawing.Point(225, 19)
        Me.picLoopBThermalAlert.Name = "picLoopBThermalAlert"
        Me.picLoopBThermalAlert.Size = New System.Drawing.Size(38, 38)
        Me.picLoopBThermalAlert.TabIndex = 6
        Me.picLoopBThermalAlert.TabStop = False
        '
        'Label249
        '
        Me.Label249.Location = New System.Drawing.Point(144, 58)
        Me.Label249.Name = "Label249"
        Me.Label249.Size = New System.Drawing.Size(63, 27)
        Me.Label249.TabIndex = 5
        Me.Label249.Text = "ICC Max Error"
        Me.Label249.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLoopBICCMaxError
        '
        Me.picLoopBICCMaxError.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopBICCMaxError.Location = New System.Drawing.Point(156, 19)
        Me.picLoopBICCMaxError.Name = "picLoopBICCMaxError"
        Me.picLoopBICCMaxError.Size = New System.Drawing.Size(38, 38)
        Me.picLoopBICCMaxError.TabIndex = 4
        Me.picLoopBICCMaxError.TabStop = False
        '
        'Label250
        '
        Me.Label250.Location = New System.Drawing.Point(82, 58)
        Me.Label250.Name = "Label250"
        Me.Label250.Size = New System.Drawing.Size(50, 27)
        Me.Label250.TabIndex = 3
        Me.Label250.Text = "Parity Error"
        Me.Label250.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLoopBParityError
        '
        Me.picLoopBParityError.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopBParityError.Location = New System.Drawing.Point(87, 19)
        Me.picLoopBParityError.Name = "picLoopBParityError"
        Me.picLoopBParityError.Size = New System.Drawing.Size(38, 38)
        Me.picLoopBParityError.TabIndex = 2
        Me.picLoopBParityError.TabStop = False
        '
        'Label251
        '
        Me.Label251.Location = New System.Drawing.Point(1, 58)
        Me.Label251.Name = "Label251"
        Me.Label251.Size = New System.Drawing.Size(70, 27)
        Me.Label251.TabIndex = 1
        Me.Label251.Text = "Data Frame Error"
        Me.Label251.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLoopBDataFrameError
        '
        Me.picLoopBDataFrameError.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopBDataFrameError.Location = New System.Drawing.Point(18, 19)
        Me.picLoopBDataFrameError.Name = "picLoopBDataFrameError"
        Me.picLoopBDataFrameError.Size = New System.Drawing.Size(38, 38)
        Me.picLoopBDataFrameError.TabIndex = 0
        Me.picLoopBDataFrameError.TabStop = False
        '
        'txtLoopBSVIDAddress
        '
        Me.txtLoopBSVIDAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBSVIDAddress.Location = New System.Drawing.Point(205, 33)
        Me.txtLoopBSVIDAddress.Name = "txtLoopBSVIDAddress"
        Me.txtLoopBSVIDAddress.ReadOnly = True
        Me.txtLoopBSVIDAddress.Size = New System.Drawing.Size(28, 20)
        Me.txtLoopBSVIDAddress.TabIndex = 27
        Me.txtLoopBSVIDAddress.Text = "A"
        Me.txtLoopBSVIDAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label252
        '
        Me.Label252.AutoSize = True
        Me.Label252.Location = New System.Drawing.Point(126, 36)
        Me.Label252.Name = "Label252"
        Me.Label252.Size = New System.Drawing.Size(73, 13)
        Me.Label252.TabIndex = 26
        Me.Label252.Text = "SVID Address"
        '
        'tabLoopBSvidSetting
        '
        Me.tabLoopBSvidSetting.Controls.Add(Me.GroupBox19)
        Me.tabLoopBSvidSetting.Controls.Add(Me.grpLoopBVR13HC)
        Me.tabLoopBSvidSetting.Controls.Add(Me.GroupBox17)
        Me.tabLoopBSvidSetting.Controls.Add(Me.GroupBox9)
        Me.tabLoopBSvidSetting.Controls.Add(Me.GroupBox7)
        Me.tabLoopBSvidSetting.Controls.Add(Me.GroupBox12)
        Me.tabLoopBSvidSetting.Controls.Add(Me.GroupBox13)
        Me.tabLoopBSvidSetting.Controls.Add(Me.GroupBox14)
        Me.tabLoopBSvidSetting.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopBSvidSetting.Name = "tabLoopBSvidSetting"
        Me.tabLoopBSvidSetting.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopBSvidSetting.Size = New System.Drawing.Size(860, 559)
        Me.tabLoopBSvidSetting.TabIndex = 1
        Me.tabLoopBSvidSetting.Text = "Platform Performance & Identification Register       "
        Me.tabLoopBSvidSetting.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.txtLoopBPs4VrReady)
        Me.GroupBox19.Controls.Add(Me.txtLoopBAlertAtVboot)
        Me.GroupBox19.Controls.Add(Me.txtLoopBVidDacHigh)
        Me.GroupBox19.Controls.Add(Me.chkLoopBTestVbootEnable)
        Me.GroupBox19.Controls.Add(Me.Label298)
        Me.GroupBox19.Controls.Add(Me.Label299)
        Me.GroupBox19.Controls.Add(Me.Label300)
        Me.GroupBox19.Location = New System.Drawing.Point(18, 333)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(274, 131)
        Me.GroupBox19.TabIndex = 94
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Misc"
        '
        'txtLoopBPs4VrReady
        '
        Me.txtLoopBPs4VrReady.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBPs4VrReady.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBPs4VrReady.Location = New System.Drawing.Point(144, 78)
        Me.txtLoopBPs4VrReady.Name = "txtLoopBPs4VrReady"
        Me.txtLoopBPs4VrReady.ReadOnly = True
        Me.txtLoopBPs4VrReady.Size = New System.Drawing.Size(105, 20)
        Me.txtLoopBPs4VrReady.TabIndex = 101
        Me.txtLoopBPs4VrReady.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBAlertAtVboot
        '
        Me.txtLoopBAlertAtVboot.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBAlertAtVboot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBAlertAtVboot.Location = New System.Drawing.Point(144, 48)
        Me.txtLoopBAlertAtVboot.Name = "txtLoopBAlertAtVboot"
        Me.txtLoopBAlertAtVboot.ReadOnly = True
        Me.txtLoopBAlertAtVboot.Size = New System.Drawing.Size(105, 20)
        Me.txtLoopBAlertAtVboot.TabIndex = 100
        Me.txtLoopBAlertAtVboot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBVidDacHigh
        '
        Me.txtLoopBVidDacHigh.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBVidDacHigh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBVidDacHigh.Location = New System.Drawing.Point(144, 19)
        Me.txtLoopBVidDacHigh.Name = "txtLoopBVidDacHigh"
        Me.txtLoopBVidDacHigh.ReadOnly = True
        Me.txtLoopBVidDacHigh.Size = New System.Drawing.Size(105, 20)
        Me.txtLoopBVidDacHigh.TabIndex = 99
        Me.txtLoopBVidDacHigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkLoopBTestVbootEnable
        '
        Me.chkLoopBTestVbootEnable.Location = New System.Drawing.Point(62, 101)
        Me.chkLoopBTestVbootEnable.Name = "chkLoopBTestVbootEnable"
        Me.chkLoopBTestVbootEnable.Size = New System.Drawing.Size(120, 25)
        Me.chkLoopBTestVbootEnable.TabIndex = 66
        Me.chkLoopBTestVbootEnable.Text = "Test Vboot Enable"
        Me.chkLoopBTestVbootEnable.UseVisualStyleBackColor = True
        '
        'Label298
        '
        Me.Label298.AutoSize = True
        Me.Label298.Location = New System.Drawing.Point(13, 80)
        Me.Label298.Name = "Label298"
        Me.Label298.Size = New System.Drawing.Size(127, 13)
        Me.Label298.TabIndex = 58
        Me.Label298.Text = "PS4 VR_Ready Behavior"
        Me.Label298.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label299
        '
        Me.Label299.Location = New System.Drawing.Point(6, 21)
        Me.Label299.Name = "Label299"
        Me.Label299.Size = New System.Drawing.Size(134, 13)
        Me.Label299.TabIndex = 30
        Me.Label299.Text = "VID_DAC_HIGH Function"
        Me.Label299.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label300
        '
        Me.Label300.AutoSize = True
        Me.Label300.Location = New System.Drawing.Point(23, 50)
        Me.Label300.Name = "Label300"
        Me.Label300.Size = New System.Drawing.Size(116, 13)
        Me.Label300.TabIndex = 55
        Me.Label300.Text = "Alert Behavior at Vboot"
        Me.Label300.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpLoopBVR13HC
        '
        Me.grpLoopBVR13HC.Controls.Add(Me.txtBoxLoopBPinMaxAdd)
        Me.grpLoopBVR13HC.Controls.Add(Me.nudLoopBIccMaxAdd)
        Me.grpLoopBVR13HC.Controls.Add(Me.Label309)
        Me.grpLoopBVR13HC.Controls.Add(Me.Label310)
        Me.grpLoopBVR13HC.Controls.Add(Me.Label311)
        Me.grpLoopBVR13HC.Controls.Add(Me.Label312)
        Me.grpLoopBVR13HC.Controls.Add(Me.Label313)
        Me.grpLoopBVR13HC.Controls.Add(Me.txtLoopBActualPinMax)
        Me.grpLoopBVR13HC.Controls.Add(Me.Label314)
        Me.grpLoopBVR13HC.Controls.Add(Me.Label315)
        Me.grpLoopBVR13HC.Controls.Add(Me.txtLoopBActualIccMax)
        Me.grpLoopBVR13HC.Controls.Add(Me.Label316)
        Me.grpLoopBVR13HC.Location = New System.Drawing.Point(18, 467)
        Me.grpLoopBVR13HC.Name = "grpLoopBVR13HC"
        Me.grpLoopBVR13HC.Size = New System.Drawing.Size(394, 75)
        Me.grpLoopBVR13HC.TabIndex = 93
        Me.grpLoopBVR13HC.TabStop = False
        Me.grpLoopBVR13HC.Text = "VR13 HC"
        '
        'txtBoxLoopBPinMaxAdd
        '
        Me.txtBoxLoopBPinMaxAdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBoxLoopBPinMaxAdd.Enabled = False
        Me.txtBoxLoopBPinMaxAdd.Location = New System.Drawing.Point(304, 13)
        Me.txtBoxLoopBPinMaxAdd.Name = "txtBoxLoopBPinMaxAdd"
        Me.txtBoxLoopBPinMaxAdd.ReadOnly = True
        Me.txtBoxLoopBPinMaxAdd.Size = New System.Drawing.Size(67, 20)
        Me.txtBoxLoopBPinMaxAdd.TabIndex = 61
        Me.txtBoxLoopBPinMaxAdd.Text = "0"
        Me.txtBoxLoopBPinMaxAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBIccMaxAdd
        '
        Me.nudLoopBIccMaxAdd.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopBIccMaxAdd.Location = New System.Drawing.Point(105, 13)
        Me.nudLoopBIccMaxAdd.Maximum = New Decimal(New Integer() {510, 0, 0, 0})
        Me.nudLoopBIccMaxAdd.Name = "nudLoopBIccMaxAdd"
        Me.nudLoopBIccMaxAdd.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBIccMaxAdd.TabIndex = 58
        Me.nudLoopBIccMaxAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBIccMaxAdd.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label309
        '
        Me.Label309.AutoSize = True
        Me.Label309.Location = New System.Drawing.Point(174, 16)
        Me.Label309.Name = "Label309"
        Me.Label309.Size = New System.Drawing.Size(14, 13)
        Me.Label309.TabIndex = 60
        Me.Label309.Text = "A"
        '
        'Label310
        '
        Me.Label310.AutoSize = True
        Me.Label310.Location = New System.Drawing.Point(6, 16)
        Me.Label310.Name = "Label310"
    End Sub

End Class
