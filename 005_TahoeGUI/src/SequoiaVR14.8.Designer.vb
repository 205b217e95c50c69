Partial Class SequoiaVR14
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart9()
        Me.grpBLoopBWPVRSettlAlert.Controls.Add(Me.Label81)
        Me.grpBLoopBWPVRSettlAlert.Controls.Add(Me.Panel34)
        Me.grpBLoopBWPVRSettlAlert.Controls.Add(Me.Label82)
        Me.grpBLoopBWPVRSettlAlert.Controls.Add(Me.Panel43)
        Me.grpBLoopBWPVRSettlAlert.Enabled = False
        Me.grpBLoopBWPVRSettlAlert.Location = New System.Drawing.Point(71, 222)
        Me.grpBLoopBWPVRSettlAlert.Name = "grpBLoopBWPVRSettlAlert"
        Me.grpBLoopBWPVRSettlAlert.Size = New System.Drawing.Size(328, 288)
        Me.grpBLoopBWPVRSettlAlert.TabIndex = 156
        Me.grpBLoopBWPVRSettlAlert.TabStop = False
        Me.grpBLoopBWPVRSettlAlert.Text = "WP_VR_Settled_Alert# (57h/58h/59h/5Ah)"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.Black
        Me.Label75.Location = New System.Drawing.Point(10, 255)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(74, 13)
        Me.Label75.TabIndex = 152
        Me.Label75.Text = "WP7 (5Ah) [3]"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel28
        '
        Me.Panel28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel28.Controls.Add(Me.cboLoopBVRSetAlertWp7)
        Me.Panel28.Location = New System.Drawing.Point(96, 250)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(190, 22)
        Me.Panel28.TabIndex = 153
        '
        'cboLoopBVRSetAlertWp7
        '
        Me.cboLoopBVRSetAlertWp7.BackColor = System.Drawing.Color.White
        Me.cboLoopBVRSetAlertWp7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBVRSetAlertWp7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVRSetAlertWp7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBVRSetAlertWp7.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBVRSetAlertWp7.FormattingEnabled = True
        Me.cboLoopBVRSetAlertWp7.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopBVRSetAlertWp7.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBVRSetAlertWp7.Name = "cboLoopBVRSetAlertWp7"
        Me.cboLoopBVRSetAlertWp7.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopBVRSetAlertWp7.TabIndex = 78
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.Black
        Me.Label76.Location = New System.Drawing.Point(10, 220)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(74, 13)
        Me.Label76.TabIndex = 150
        Me.Label76.Text = "WP6 (5Ah) [7]"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel29
        '
        Me.Panel29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel29.Controls.Add(Me.cboLoopBVRSetAlertWp6)
        Me.Panel29.Location = New System.Drawing.Point(96, 215)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(190, 22)
        Me.Panel29.TabIndex = 151
        '
        'cboLoopBVRSetAlertWp6
        '
        Me.cboLoopBVRSetAlertWp6.BackColor = System.Drawing.Color.White
        Me.cboLoopBVRSetAlertWp6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBVRSetAlertWp6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVRSetAlertWp6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBVRSetAlertWp6.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBVRSetAlertWp6.FormattingEnabled = True
        Me.cboLoopBVRSetAlertWp6.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopBVRSetAlertWp6.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBVRSetAlertWp6.Name = "cboLoopBVRSetAlertWp6"
        Me.cboLoopBVRSetAlertWp6.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopBVRSetAlertWp6.TabIndex = 78
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.Black
        Me.Label77.Location = New System.Drawing.Point(10, 186)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(73, 13)
        Me.Label77.TabIndex = 148
        Me.Label77.Text = "WP5 (59h) [3]"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel30
        '
        Me.Panel30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel30.Controls.Add(Me.cboLoopBVRSetAlertWp5)
        Me.Panel30.Location = New System.Drawing.Point(96, 181)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(190, 22)
        Me.Panel30.TabIndex = 149
        '
        'cboLoopBVRSetAlertWp5
        '
        Me.cboLoopBVRSetAlertWp5.BackColor = System.Drawing.Color.White
        Me.cboLoopBVRSetAlertWp5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBVRSetAlertWp5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVRSetAlertWp5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBVRSetAlertWp5.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBVRSetAlertWp5.FormattingEnabled = True
        Me.cboLoopBVRSetAlertWp5.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopBVRSetAlertWp5.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBVRSetAlertWp5.Name = "cboLoopBVRSetAlertWp5"
        Me.cboLoopBVRSetAlertWp5.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopBVRSetAlertWp5.TabIndex = 78
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.Black
        Me.Label78.Location = New System.Drawing.Point(10, 155)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(73, 13)
        Me.Label78.TabIndex = 146
        Me.Label78.Text = "WP4 (59h) [7]"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel31
        '
        Me.Panel31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel31.Controls.Add(Me.cboLoopBVRSetAlertWp4)
        Me.Panel31.Location = New System.Drawing.Point(96, 150)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(190, 22)
        Me.Panel31.TabIndex = 147
        '
        'cboLoopBVRSetAlertWp4
        '
        Me.cboLoopBVRSetAlertWp4.BackColor = System.Drawing.Color.White
        Me.cboLoopBVRSetAlertWp4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBVRSetAlertWp4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVRSetAlertWp4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBVRSetAlertWp4.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBVRSetAlertWp4.FormattingEnabled = True
        Me.cboLoopBVRSetAlertWp4.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopBVRSetAlertWp4.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBVRSetAlertWp4.Name = "cboLoopBVRSetAlertWp4"
        Me.cboLoopBVRSetAlertWp4.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopBVRSetAlertWp4.TabIndex = 78
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.Black
        Me.Label79.Location = New System.Drawing.Point(10, 90)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(73, 13)
        Me.Label79.TabIndex = 144
        Me.Label79.Text = "WP2 (58h) [7]"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel32
        '
        Me.Panel32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel32.Controls.Add(Me.cboLoopBVRSetAlertWp2)
        Me.Panel32.Location = New System.Drawing.Point(96, 85)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(190, 22)
        Me.Panel32.TabIndex = 145
        '
        'cboLoopBVRSetAlertWp2
        '
        Me.cboLoopBVRSetAlertWp2.BackColor = System.Drawing.Color.White
        Me.cboLoopBVRSetAlertWp2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBVRSetAlertWp2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVRSetAlertWp2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBVRSetAlertWp2.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBVRSetAlertWp2.FormattingEnabled = True
        Me.cboLoopBVRSetAlertWp2.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopBVRSetAlertWp2.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBVRSetAlertWp2.Name = "cboLoopBVRSetAlertWp2"
        Me.cboLoopBVRSetAlertWp2.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopBVRSetAlertWp2.TabIndex = 78
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.Black
        Me.Label80.Location = New System.Drawing.Point(10, 57)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(73, 13)
        Me.Label80.TabIndex = 142
        Me.Label80.Text = "WP1 (57h) [3]"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel33
        '
        Me.Panel33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel33.Controls.Add(Me.cboLoopBVRSetAlertWp1)
        Me.Panel33.Location = New System.Drawing.Point(96, 52)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(190, 22)
        Me.Panel33.TabIndex = 143
        '
        'cboLoopBVRSetAlertWp1
        '
        Me.cboLoopBVRSetAlertWp1.BackColor = System.Drawing.Color.White
        Me.cboLoopBVRSetAlertWp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBVRSetAlertWp1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVRSetAlertWp1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBVRSetAlertWp1.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBVRSetAlertWp1.FormattingEnabled = True
        Me.cboLoopBVRSetAlertWp1.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopBVRSetAlertWp1.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBVRSetAlertWp1.Name = "cboLoopBVRSetAlertWp1"
        Me.cboLoopBVRSetAlertWp1.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopBVRSetAlertWp1.TabIndex = 78
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.Black
        Me.Label81.Location = New System.Drawing.Point(10, 121)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(73, 13)
        Me.Label81.TabIndex = 140
        Me.Label81.Text = "WP3 (58h) [3]"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel34
        '
        Me.Panel34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel34.Controls.Add(Me.cboLoopBVRSetAlertWp3)
        Me.Panel34.Location = New System.Drawing.Point(96, 116)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(190, 22)
        Me.Panel34.TabIndex = 141
        '
        'cboLoopBVRSetAlertWp3
        '
        Me.cboLoopBVRSetAlertWp3.BackColor = System.Drawing.Color.White
        Me.cboLoopBVRSetAlertWp3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBVRSetAlertWp3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVRSetAlertWp3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBVRSetAlertWp3.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBVRSetAlertWp3.FormattingEnabled = True
        Me.cboLoopBVRSetAlertWp3.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopBVRSetAlertWp3.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBVRSetAlertWp3.Name = "cboLoopBVRSetAlertWp3"
        Me.cboLoopBVRSetAlertWp3.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopBVRSetAlertWp3.TabIndex = 78
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.Black
        Me.Label82.Location = New System.Drawing.Point(10, 29)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(73, 13)
        Me.Label82.TabIndex = 138
        Me.Label82.Text = "WP0 (57h) [7]"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel43
        '
        Me.Panel43.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel43.Controls.Add(Me.cboLoopBVRSetAlertWp0)
        Me.Panel43.Location = New System.Drawing.Point(96, 24)
        Me.Panel43.Name = "Panel43"
        Me.Panel43.Size = New System.Drawing.Size(190, 22)
        Me.Panel43.TabIndex = 139
        '
        'cboLoopBVRSetAlertWp0
        '
        Me.cboLoopBVRSetAlertWp0.BackColor = System.Drawing.Color.White
        Me.cboLoopBVRSetAlertWp0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBVRSetAlertWp0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVRSetAlertWp0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBVRSetAlertWp0.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBVRSetAlertWp0.FormattingEnabled = True
        Me.cboLoopBVRSetAlertWp0.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopBVRSetAlertWp0.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBVRSetAlertWp0.Name = "cboLoopBVRSetAlertWp0"
        Me.cboLoopBVRSetAlertWp0.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopBVRSetAlertWp0.TabIndex = 78
        '
        'grpBLoopBWpSlewTT
        '
        Me.grpBLoopBWpSlewTT.Controls.Add(Me.Panel44)
        Me.grpBLoopBWpSlewTT.Controls.Add(Me.Panel45)
        Me.grpBLoopBWpSlewTT.Controls.Add(Me.Label83)
        Me.grpBLoopBWpSlewTT.Controls.Add(Me.Label84)
        Me.grpBLoopBWpSlewTT.Controls.Add(Me.Panel46)
        Me.grpBLoopBWpSlewTT.Controls.Add(Me.Panel47)
        Me.grpBLoopBWpSlewTT.Controls.Add(Me.Label85)
        Me.grpBLoopBWpSlewTT.Controls.Add(Me.Label86)
        Me.grpBLoopBWpSlewTT.Location = New System.Drawing.Point(71, 49)
        Me.grpBLoopBWpSlewTT.Name = "grpBLoopBWpSlewTT"
        Me.grpBLoopBWpSlewTT.Size = New System.Drawing.Size(285, 136)
        Me.grpBLoopBWpSlewTT.TabIndex = 155
        Me.grpBLoopBWpSlewTT.TabStop = False
        Me.grpBLoopBWpSlewTT.Text = "WP_SLEW_TT (5Bh)"
        '
        'Panel44
        '
        Me.Panel44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel44.Controls.Add(Me.cboLoopBWpTableOtp)
        Me.Panel44.Location = New System.Drawing.Point(109, 103)
        Me.Panel44.Name = "Panel44"
        Me.Panel44.Size = New System.Drawing.Size(115, 22)
        Me.Panel44.TabIndex = 136
        '
        'cboLoopBWpTableOtp
        '
        Me.cboLoopBWpTableOtp.BackColor = System.Drawing.Color.White
        Me.cboLoopBWpTableOtp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBWpTableOtp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBWpTableOtp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBWpTableOtp.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBWpTableOtp.FormattingEnabled = True
        Me.cboLoopBWpTableOtp.Items.AddRange(New Object() {"SetWP (Fast)", "SetWP (Slow) ", "SetWP (Decay)", "SetWP (Table)"})
        Me.cboLoopBWpTableOtp.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBWpTableOtp.Name = "cboLoopBWpTableOtp"
        Me.cboLoopBWpTableOtp.Size = New System.Drawing.Size(113, 21)
        Me.cboLoopBWpTableOtp.TabIndex = 107
        '
        'Panel45
        '
        Me.Panel45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel45.Controls.Add(Me.cboLoopBWpDecayOtp)
        Me.Panel45.Location = New System.Drawing.Point(109, 75)
        Me.Panel45.Name = "Panel45"
        Me.Panel45.Size = New System.Drawing.Size(115, 22)
        Me.Panel45.TabIndex = 137
        '
        'cboLoopBWpDecayOtp
        '
        Me.cboLoopBWpDecayOtp.BackColor = System.Drawing.Color.White
        Me.cboLoopBWpDecayOtp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBWpDecayOtp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBWpDecayOtp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBWpDecayOtp.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBWpDecayOtp.FormattingEnabled = True
        Me.cboLoopBWpDecayOtp.Items.AddRange(New Object() {"SetWP (Fast)", "SetWP (Slow) ", "SetWP (Decay)", "SetWP (Table)"})
        Me.cboLoopBWpDecayOtp.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBWpDecayOtp.Name = "cboLoopBWpDecayOtp"
        Me.cboLoopBWpDecayOtp.Size = New System.Drawing.Size(113, 21)
        Me.cboLoopBWpDecayOtp.TabIndex = 105
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.Black
        Me.Label83.Location = New System.Drawing.Point(37, 109)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(65, 13)
        Me.Label83.TabIndex = 106
        Me.Label83.Text = "TABLE [1:0]"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.Black
        Me.Label84.Location = New System.Drawing.Point(35, 82)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(67, 13)
        Me.Label84.TabIndex = 104
        Me.Label84.Text = "DECAY [3:2]"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel46
        '
        Me.Panel46.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel46.Controls.Add(Me.cboLoopBWpSlowOtp)
        Me.Panel46.Location = New System.Drawing.Point(108, 48)
        Me.Panel46.Name = "Panel46"
        Me.Panel46.Size = New System.Drawing.Size(115, 22)
        Me.Panel46.TabIndex = 137
        '
        'cboLoopBWpSlowOtp
        '
        Me.cboLoopBWpSlowOtp.BackColor = System.Drawing.Color.White
        Me.cboLoopBWpSlowOtp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBWpSlowOtp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBWpSlowOtp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBWpSlowOtp.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBWpSlowOtp.FormattingEnabled = True
        Me.cboLoopBWpSlowOtp.Items.AddRange(New Object() {"SetWP (Fast)", "SetWP (Slow) ", "SetWP (Decay)", "SetWP (Table)"})
        Me.cboLoopBWpSlowOtp.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBWpSlowOtp.Name = "cboLoopBWpSlowOtp"
        Me.cboLoopBWpSlowOtp.Size = New System.Drawing.Size(113, 21)
        Me.cboLoopBWpSlowOtp.TabIndex = 103
        '
        'Panel47
        '
        Me.Panel47.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel47.Controls.Add(Me.cboLoopBWpFastOtp)
        Me.Panel47.Location = New System.Drawing.Point(109, 22)
        Me.Panel47.Name = "Panel47"
        Me.Panel47.Size = New System.Drawing.Size(115, 22)
        Me.Panel47.TabIndex = 137
        '
        'cboLoopBWpFastOtp
        '
        Me.cboLoopBWpFastOtp.BackColor = System.Drawing.Color.White
        Me.cboLoopBWpFastOtp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBWpFastOtp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBWpFastOtp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBWpFastOtp.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBWpFastOtp.FormattingEnabled = True
        Me.cboLoopBWpFastOtp.Items.AddRange(New Object() {"SetWP (Fast)", "SetWP (Slow) ", "SetWP (Decay)", "SetWP (Table)"})
        Me.cboLoopBWpFastOtp.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBWpFastOtp.Name = "cboLoopBWpFastOtp"
        Me.cboLoopBWpFastOtp.Size = New System.Drawing.Size(113, 21)
        Me.cboLoopBWpFastOtp.TabIndex = 101
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = System.Drawing.Color.Black
        Me.Label85.Location = New System.Drawing.Point(39, 52)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(63, 13)
        Me.Label85.TabIndex = 102
        Me.Label85.Text = "SLOW [5:4]"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.Color.Black
        Me.Label86.Location = New System.Drawing.Point(44, 25)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(58, 13)
        Me.Label86.TabIndex = 100
        Me.Label86.Text = "FAST [7:6]"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabLoopBAlertWp0
        '
        Me.tabLoopBAlertWp0.Controls.Add(Me.grpLoopBWp)
        Me.tabLoopBAlertWp0.Controls.Add(Me.pnlLoopBWp3)
        Me.tabLoopBAlertWp0.Controls.Add(Me.pnlLoopBWp2)
        Me.tabLoopBAlertWp0.Controls.Add(Me.pnlLoopBWp1)
        Me.tabLoopBAlertWp0.Controls.Add(Me.pnlLoopBWp0)
        Me.tabLoopBAlertWp0.Controls.Add(Me.pnlLoopBWp5)
        Me.tabLoopBAlertWp0.Controls.Add(Me.pnlLoopBWp4)
        Me.tabLoopBAlertWp0.Controls.Add(Me.pnlLoopBWp7)
        Me.tabLoopBAlertWp0.Controls.Add(Me.pnlLoopBWp6)
        Me.tabLoopBAlertWp0.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopBAlertWp0.Name = "tabLoopBAlertWp0"
        Me.tabLoopBAlertWp0.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopBAlertWp0.Size = New System.Drawing.Size(860, 559)
        Me.tabLoopBAlertWp0.TabIndex = 0
        Me.tabLoopBAlertWp0.Text = "SVID Emulator through I2C for Work Point     "
        Me.tabLoopBAlertWp0.UseVisualStyleBackColor = True
        '
        'grpLoopBWp
        '
        Me.grpLoopBWp.Controls.Add(Me.PanelcboLoopBWpTable)
        Me.grpLoopBWp.Controls.Add(Me.PanelcboLoopBWpSlow)
        Me.grpLoopBWp.Controls.Add(Me.PanelcboLoopBWpDecay)
        Me.grpLoopBWp.Controls.Add(Me.PanelcboLoopBWpFast)
        Me.grpLoopBWp.Controls.Add(Me.lblLoopBWPTable)
        Me.grpLoopBWp.Controls.Add(Me.lblLoopBWPDecay)
        Me.grpLoopBWp.Controls.Add(Me.lblLoopBWPSlow)
        Me.grpLoopBWp.Controls.Add(Me.lblLoopBWpFast)
        Me.grpLoopBWp.Enabled = False
        Me.grpLoopBWp.Location = New System.Drawing.Point(70, 362)
        Me.grpLoopBWp.Name = "grpLoopBWp"
        Me.grpLoopBWp.Size = New System.Drawing.Size(523, 81)
        Me.grpLoopBWp.TabIndex = 187
        Me.grpLoopBWp.TabStop = False
        Me.grpLoopBWp.Text = "WP_SLEW_TT (5Bh)"
        '
        'PanelcboLoopBWpTable
        '
        Me.PanelcboLoopBWpTable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBWpTable.Controls.Add(Me.cboLoopBWpTable)
        Me.PanelcboLoopBWpTable.Location = New System.Drawing.Point(364, 49)
        Me.PanelcboLoopBWpTable.Name = "PanelcboLoopBWpTable"
        Me.PanelcboLoopBWpTable.Size = New System.Drawing.Size(129, 23)
        Me.PanelcboLoopBWpTable.TabIndex = 194
        '
        'cboLoopBWpTable
        '
        Me.cboLoopBWpTable.BackColor = System.Drawing.Color.White
        Me.cboLoopBWpTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBWpTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBWpTable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBWpTable.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBWpTable.FormattingEnabled = True
        Me.cboLoopBWpTable.Items.AddRange(New Object() {"SetWP(Fast)", "SetWP(Slow) ", "SetWP(Decay)", "SetWP(Table)"})
        Me.cboLoopBWpTable.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBWpTable.Name = "cboLoopBWpTable"
        Me.cboLoopBWpTable.Size = New System.Drawing.Size(127, 21)
        Me.cboLoopBWpTable.TabIndex = 107
        '
        'PanelcboLoopBWpSlow
        '
        Me.PanelcboLoopBWpSlow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBWpSlow.Controls.Add(Me.cboLoopBWpSlow)
        Me.PanelcboLoopBWpSlow.Location = New System.Drawing.Point(109, 48)
        Me.PanelcboLoopBWpSlow.Name = "PanelcboLoopBWpSlow"
        Me.PanelcboLoopBWpSlow.Size = New System.Drawing.Size(129, 23)
        Me.PanelcboLoopBWpSlow.TabIndex = 195
        '
        'cboLoopBWpSlow
        '
        Me.cboLoopBWpSlow.BackColor = System.Drawing.Color.White
        Me.cboLoopBWpSlow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBWpSlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBWpSlow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBWpSlow.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBWpSlow.FormattingEnabled = True
        Me.cboLoopBWpSlow.Items.AddRange(New Object() {"SetWP(Fast)", "SetWP(Slow) ", "SetWP(Decay)", "SetWP(Table)"})
        Me.cboLoopBWpSlow.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBWpSlow.Name = "cboLoopBWpSlow"
        Me.cboLoopBWpSlow.Size = New System.Drawing.Size(127, 21)
        Me.cboLoopBWpSlow.TabIndex = 103
        '
        'PanelcboLoopBWpDecay
        '
        Me.PanelcboLoopBWpDecay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBWpDecay.Controls.Add(Me.cboLoopBWpDecay)
        Me.PanelcboLoopBWpDecay.Location = New System.Drawing.Point(364, 20)
        Me.PanelcboLoopBWpDecay.Name = "PanelcboLoopBWpDecay"
        Me.PanelcboLoopBWpDecay.Size = New System.Drawing.Size(129, 23)
        Me.PanelcboLoopBWpDecay.TabIndex = 194
        '
        'cboLoopBWpDecay
        '
        Me.cboLoopBWpDecay.BackColor = System.Drawing.Color.White
        Me.cboLoopBWpDecay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBWpDecay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBWpDecay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBWpDecay.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBWpDecay.FormattingEnabled = True
        Me.cboLoopBWpDecay.Items.AddRange(New Object() {"SetWP(Fast)", "SetWP(Slow) ", "SetWP(Decay)", "SetWP(Table)"})
        Me.cboLoopBWpDecay.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBWpDecay.Name = "cboLoopBWpDecay"
        Me.cboLoopBWpDecay.Size = New System.Drawing.Size(127, 21)
        Me.cboLoopBWpDecay.TabIndex = 105
        '
        'PanelcboLoopBWpFast
        '
        Me.PanelcboLoopBWpFast.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBWpFast.Controls.Add(Me.cboLoopBWpFast)
        Me.PanelcboLoopBWpFast.Location = New System.Drawing.Point(108, 19)
        Me.PanelcboLoopBWpFast.Name = "PanelcboLoopBWpFast"
        Me.PanelcboLoopBWpFast.Size = New System.Drawing.Size(129, 23)
        Me.PanelcboLoopBWpFast.TabIndex = 195
        '
        'cboLoopBWpFast
        '
        Me.cboLoopBWpFast.BackColor = System.Drawing.Color.White
        Me.cboLoopBWpFast.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBWpFast.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBWpFast.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBWpFast.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBWpFast.FormattingEnabled = True
        Me.cboLoopBWpFast.Items.AddRange(New Object() {"SetWP(Fast)", "SetWP(Slow) ", "SetWP(Decay)", "SetWP(Table)"})
        Me.cboLoopBWpFast.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBWpFast.Name = "cboLoopBWpFast"
        Me.cboLoopBWpFast.Size = New System.Drawing.Size(127, 21)
        Me.cboLoopBWpFast.TabIndex = 101
        '
        'lblLoopBWPTable
        '
        Me.lblLoopBWPTable.AutoSize = True
        Me.lblLoopBWPTable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBWPTable.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBWPTable.Location = New System.Drawing.Point(292, 53)
        Me.lblLoopBWPTable.Name = "lblLoopBWPTable"
        Me.lblLoopBWPTable.Size = New System.Drawing.Size(65, 13)
        Me.lblLoopBWPTable.TabIndex = 106
        Me.lblLoopBWPTable.Text = "TABLE [1:0]"
        Me.lblLoopBWPTable.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopBWPDecay
        '
        Me.lblLoopBWPDecay.AutoSize = True
        Me.lblLoopBWPDecay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBWPDecay.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBWPDecay.Location = New System.Drawing.Point(290, 26)
        Me.lblLoopBWPDecay.Name = "lblLoopBWPDecay"
        Me.lblLoopBWPDecay.Size = New System.Drawing.Size(67, 13)
        Me.lblLoopBWPDecay.TabIndex = 104
        Me.lblLoopBWPDecay.Text = "DECAY [3:2]"
        Me.lblLoopBWPDecay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopBWPSlow
        '
        Me.lblLoopBWPSlow.AutoSize = True
        Me.lblLoopBWPSlow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBWPSlow.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBWPSlow.Location = New System.Drawing.Point(40, 52)
        Me.lblLoopBWPSlow.Name = "lblLoopBWPSlow"
        Me.lblLoopBWPSlow.Size = New System.Drawing.Size(63, 13)
        Me.lblLoopBWPSlow.TabIndex = 102
        Me.lblLoopBWPSlow.Text = "SLOW [5:4]"
        Me.lblLoopBWPSlow.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopBWpFast
        '
        Me.lblLoopBWpFast.AutoSize = True
        Me.lblLoopBWpFast.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBWpFast.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBWpFast.Location = New System.Drawing.Point(45, 25)
        Me.lblLoopBWpFast.Name = "lblLoopBWpFast"
        Me.lblLoopBWpFast.Size = New System.Drawing.Size(58, 13)
        Me.lblLoopBWpFast.TabIndex = 100
        Me.lblLoopBWpFast.Text = "FAST [7:6]"
        Me.lblLoopBWpFast.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlLoopBWp3
        '
        Me.pnlLoopBWp3.Controls.Add(Me.lblLoopBWpAlert3)
        Me.pnlLoopBWp3.Controls.Add(Me.PanelcboLoopBAlertWp3)
        Me.pnlLoopBWp3.Controls.Add(Me.PanelcboLoopBSlewRateWp3)
        Me.pnlLoopBWp3.Controls.Add(Me.lblLoopBSRWp3)
        Me.pnlLoopBWp3.Enabled = False
        Me.pnlLoopBWp3.Location = New System.Drawing.Point(6, 287)
        Me.pnlLoopBWp3.Name = "pnlLoopBWp3"
        Me.pnlLoopBWp3.Size = New System.Drawing.Size(388, 67)
        Me.pnlLoopBWp3.TabIndex = 190
        '
        'lblLoopBWpAlert3
        '
        Me.lblLoopBWpAlert3.AutoSize = True
        Me.lblLoopBWpAlert3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBWpAlert3.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBWpAlert3.Location = New System.Drawing.Point(63, 8)
        Me.lblLoopBWpAlert3.Name = "lblLoopBWpAlert3"
        Me.lblLoopBWpAlert3.Size = New System.Drawing.Size(97, 13)
        Me.lblLoopBWpAlert3.TabIndex = 153
        Me.lblLoopBWpAlert3.Text = "WP3 Alert (58h) [3]"
        Me.lblLoopBWpAlert3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelcboLoopBAlertWp3
        '
        Me.PanelcboLoopBAlertWp3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBAlertWp3.Controls.Add(Me.cboLoopBAlertWp3)
        Me.PanelcboLoopBAlertWp3.Location = New System.Drawing.Point(167, 8)
        Me.PanelcboLoopBAlertWp3.Name = "PanelcboLoopBAlertWp3"
        Me.PanelcboLoopBAlertWp3.Size = New System.Drawing.Size(193, 23)
        Me.PanelcboLoopBAlertWp3.TabIndex = 193
        '
        'cboLoopBAlertWp3
        '
        Me.cboLoopBAlertWp3.BackColor = System.Drawing.Color.White
        Me.cboLoopBAlertWp3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBAlertWp3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAlertWp3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBAlertWp3.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBAlertWp3.FormattingEnabled = True
        Me.cboLoopBAlertWp3.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopBAlertWp3.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBAlertWp3.Name = "cboLoopBAlertWp3"
        Me.cboLoopBAlertWp3.Size = New System.Drawing.Size(191, 21)
        Me.cboLoopBAlertWp3.TabIndex = 157
        '
        'PanelcboLoopBSlewRateWp3
        '
        Me.PanelcboLoopBSlewRateWp3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBSlewRateWp3.Controls.Add(Me.cboLoopBSlewRateWp3)
        Me.PanelcboLoopBSlewRateWp3.Location = New System.Drawing.Point(167, 36)
        Me.PanelcboLoopBSlewRateWp3.Name = "PanelcboLoopBSlewRateWp3"
        Me.PanelcboLoopBSlewRateWp3.Size = New System.Drawing.Size(193, 23)
        Me.PanelcboLoopBSlewRateWp3.TabIndex = 192
        '
        'cboLoopBSlewRateWp3
        '
        Me.cboLoopBSlewRateWp3.BackColor = System.Drawing.Color.White
        Me.cboLoopBSlewRateWp3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBSlewRateWp3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSlewRateWp3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBSlewRateWp3.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBSlewRateWp3.FormattingEnabled = True
        Me.cboLoopBSlewRateWp3.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopBSlewRateWp3.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBSlewRateWp3.Name = "cboLoopBSlewRateWp3"
        Me.cboLoopBSlewRateWp3.Size = New System.Drawing.Size(191, 21)
        Me.cboLoopBSlewRateWp3.TabIndex = 155
        '
        'lblLoopBSRWp3
        '
        Me.lblLoopBSRWp3.AutoSize = True
        Me.lblLoopBSRWp3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBSRWp3.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBSRWp3.Location = New System.Drawing.Point(19, 39)
        Me.lblLoopBSRWp3.Name = "lblLoopBSRWp3"
        Me.lblLoopBSRWp3.Size = New System.Drawing.Size(134, 13)
        Me.lblLoopBSRWp3.TabIndex = 156
        Me.lblLoopBSRWp3.Text = "WP3 Slew Rate (58h) [2:0]"
        Me.lblLoopBSRWp3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlLoopBWp2
        '
        Me.pnlLoopBWp2.Controls.Add(Me.PanelcboLoopBAlertWp2)
        Me.pnlLoopBWp2.Controls.Add(Me.lblLoopBWpAlert2)
        Me.pnlLoopBWp2.Controls.Add(Me.lblLoopBSRWp2)
        Me.pnlLoopBWp2.Controls.Add(Me.PanelcboLoopBSlewRateWp2)
        Me.pnlLoopBWp2.Enabled = False
        Me.pnlLoopBWp2.Location = New System.Drawing.Point(6, 185)
        Me.pnlLoopBWp2.Name = "pnlLoopBWp2"
        Me.pnlLoopBWp2.Size = New System.Drawing.Size(388, 69)
        Me.pnlLoopBWp2.TabIndex = 190
        '
        'PanelcboLoopBAlertWp2
        '
        Me.PanelcboLoopBAlertWp2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBAlertWp2.Controls.Add(Me.cboLoopBAlertWp2)
        Me.PanelcboLoopBAlertWp2.Location = New System.Drawing.Point(167, 4)
        Me.PanelcboLoopBAlertWp2.Name = "PanelcboLoopBAlertWp2"
        Me.PanelcboLoopBAlertWp2.Size = New System.Drawing.Size(193, 23)
        Me.PanelcboLoopBAlertWp2.TabIndex = 193
        '
        'cboLoopBAlertWp2
        '
        Me.cboLoopBAlertWp2.BackColor = System.Drawing.Color.White
        Me.cboLoopBAlertWp2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBAlertWp2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAlertWp2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBAlertWp2.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBAlertWp2.FormattingEnabled = True
        Me.cboLoopBAlertWp2.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopBAlertWp2.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBAlertWp2.Name = "cboLoopBAlertWp2"
        Me.cboLoopBAlertWp2.Size = New System.Drawing.Size(191, 21)
        Me.cboLoopBAlertWp2.TabIndex = 150
        '
        'lblLoopBWpAlert2
        '
        Me.lblLoopBWpAlert2.AutoSize = True
        Me.lblLoopBWpAlert2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBWpAlert2.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBWpAlert2.Location = New System.Drawing.Point(63, 8)
        Me.lblLoopBWpAlert2.Name = "lblLoopBWpAlert2"
        Me.lblLoopBWpAlert2.Size = New System.Drawing.Size(97, 13)
        Me.lblLoopBWpAlert2.TabIndex = 146
        Me.lblLoopBWpAlert2.Text = "WP2 Alert (58h) [7]"
        Me.lblLoopBWpAlert2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopBSRWp2
        '
        Me.lblLoopBSRWp2.AutoSize = True
        Me.lblLoopBSRWp2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBSRWp2.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBSRWp2.Location = New System.Drawing.Point(19, 36)
        Me.lblLoopBSRWp2.Name = "lblLoopBSRWp2"
        Me.lblLoopBSRWp2.Size = New System.Drawing.Size(134, 13)
        Me.lblLoopBSRWp2.TabIndex = 149
        Me.lblLoopBSRWp2.Text = "WP2 Slew Rate (58h) [6:4]"
        Me.lblLoopBSRWp2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelcboLoopBSlewRateWp2
        '
        Me.PanelcboLoopBSlewRateWp2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBSlewRateWp2.Controls.Add(Me.cboLoopBSlewRateWp2)
        Me.PanelcboLoopBSlewRateWp2.Location = New System.Drawing.Point(167, 33)
        Me.PanelcboLoopBSlewRateWp2.Name = "PanelcboLoopBSlewRateWp2"
        Me.PanelcboLoopBSlewRateWp2.Size = New System.Drawing.Size(193, 23)
        Me.PanelcboLoopBSlewRateWp2.TabIndex = 193
        '
        'cboLoopBSlewRateWp2
        '
        Me.cboLoopBSlewRateWp2.BackColor = System.Drawing.Color.White
        Me.cboLoopBSlewRateWp2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBSlewRateWp2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSlewRateWp2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBSlewRateWp2.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBSlewRateWp2.FormattingEnabled = True
        Me.cboLoopBSlewRateWp2.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopBSlewRateWp2.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBSlewRateWp2.Name = "cboLoopBSlewRateWp2"
        Me.cboLoopBSlewRateWp2.Size = New System.Drawing.Size(191, 21)
        Me.cboLoopBSlewRateWp2.TabIndex = 148
        '
        'pnlLoopBWp1
        '
        Me.pnlLoopBWp1.Controls.Add(Me.lblLoopBWpAlert1)
        Me.pnlLoopBWp1.Controls.Add(Me.lblLoopBSRWp1)
        Me.pnlLoopBWp1.Controls.Add(Me.PanelcboLoopBSlewRateWp1)
        Me.pnlLoopBWp1.Controls.Add(Me.PanelcboLoopBAlertWp1)
        Me.pnlLoopBWp1.Enabled = False
        Me.pnlLoopBWp1.Location = New System.Drawing.Point(6, 99)
        Me.pnlLoopBWp1.Name = "pnlLoopBWp1"
        Me.pnlLoopBWp1.Size = New System.Drawing.Size(388, 58)
        Me.pnlLoopBWp1.TabIndex = 190
        '
        'lblLoopBWpAlert1
        '
        Me.lblLoopBWpAlert1.AutoSize = True
        Me.lblLoopBWpAlert1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBWpAlert1.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBWpAlert1.Location = New System.Drawing.Point(63, 9)
        Me.lblLoopBWpAlert1.Name = "lblLoopBWpAlert1"
        Me.lblLoopBWpAlert1.Size = New System.Drawing.Size(97, 13)
        Me.lblLoopBWpAlert1.TabIndex = 139
        Me.lblLoopBWpAlert1.Text = "WP1 Alert (57h) [3]"
        Me.lblLoopBWpAlert1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopBSRWp1
        '
        Me.lblLoopBSRWp1.AutoSize = True
        Me.lblLoopBSRWp1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBSRWp1.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBSRWp1.Location = New System.Drawing.Point(19, 36)
        Me.lblLoopBSRWp1.Name = "lblLoopBSRWp1"
        Me.lblLoopBSRWp1.Size = New System.Drawing.Size(134, 13)
        Me.lblLoopBSRWp1.TabIndex = 142
        Me.lblLoopBSRWp1.Text = "WP1 Slew Rate (57h) [2:0]"
        Me.lblLoopBSRWp1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelcboLoopBSlewRateWp1
        '
        Me.PanelcboLoopBSlewRateWp1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBSlewRateWp1.Controls.Add(Me.cboLoopBSlewRateWp1)
        Me.PanelcboLoopBSlewRateWp1.Location = New System.Drawing.Point(168, 31)
        Me.PanelcboLoopBSlewRateWp1.Name = "PanelcboLoopBSlewRateWp1"
        Me.PanelcboLoopBSlewRateWp1.Size = New System.Drawing.Size(193, 23)
        Me.PanelcboLoopBSlewRateWp1.TabIndex = 192
        '
        'cboLoopBSlewRateWp1
        '
        Me.cboLoopBSlewRateWp1.BackColor = System.Drawing.Color.White
        Me.cboLoopBSlewRateWp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBSlewRateWp1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSlewRateWp1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBSlewRateWp1.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBSlewRateWp1.FormattingEnabled = True
        Me.cboLoopBSlewRateWp1.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopBSlewRateWp1.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBSlewRateWp1.Name = "cboLoopBSlewRateWp1"
        Me.cboLoopBSlewRateWp1.Size = New System.Drawing.Size(191, 21)
        Me.cboLoopBSlewRateWp1.TabIndex = 141
        '
        'PanelcboLoopBAlertWp1
        '
        Me.PanelcboLoopBAlertWp1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBAlertWp1.Controls.Add(Me.cboLoopBAlertWp1)
        Me.PanelcboLoopBAlertWp1.Location = New System.Drawing.Point(168, 5)
        Me.PanelcboLoopBAlertWp1.Name = "PanelcboLoopBAlertWp1"
        Me.PanelcboLoopBAlertWp1.Size = New System.Drawing.Size(193, 23)
        Me.PanelcboLoopBAlertWp1.TabIndex = 192
        '
        'cboLoopBAlertWp1
        '
        Me.cboLoopBAlertWp1.BackColor = System.Drawing.Color.White
        Me.cboLoopBAlertWp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBAlertWp1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAlertWp1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBAlertWp1.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBAlertWp1.FormattingEnabled = True
        Me.cboLoopBAlertWp1.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopBAlertWp1.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBAlertWp1.Name = "cboLoopBAlertWp1"
        Me.cboLoopBAlertWp1.Size = New System.Drawing.Size(191, 21)
        Me.cboLoopBAlertWp1.TabIndex = 143
        '
        'pnlLoopBWp0
        '
        Me.pnlLoopBWp0.Controls.Add(Me.PanelcboLoopBSlewRateWp0)
        Me.pnlLoopBWp0.Controls.Add(Me.lblLoopBWpAlert0)
        Me.pnlLoopBWp0.Controls.Add(Me.lblLoopBSRWp0)
        Me.pnlLoopBWp0.Controls.Add(Me.PanelcboLoopBAlertWp0)
        Me.pnlLoopBWp0.Enabled = False
        Me.pnlLoopBWp0.Location = New System.Drawing.Point(6, 20)
        Me.pnlLoopBWp0.Name = "pnlLoopBWp0"
        Me.pnlLoopBWp0.Size = New System.Drawing.Size(388, 70)
        Me.pnlLoopBWp0.TabIndex = 190
        '
        'PanelcboLoopBSlewRateWp0
        '
        Me.PanelcboLoopBSlewRateWp0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBSlewRateWp0.Controls.Add(Me.cboLoopBSlewRateWp0)
        Me.PanelcboLoopBSlewRateWp0.Location = New System.Drawing.Point(167, 32)
        Me.PanelcboLoopBSlewRateWp0.Name = "PanelcboLoopBSlewRateWp0"
        Me.PanelcboLoopBSlewRateWp0.Size = New System.Drawing.Size(193, 23)
        Me.PanelcboLoopBSlewRateWp0.TabIndex = 192
        '
        'cboLoopBSlewRateWp0
        '
        Me.cboLoopBSlewRateWp0.BackColor = System.Drawing.Color.White
        Me.cboLoopBSlewRateWp0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBSlewRateWp0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSlewRateWp0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBSlewRateWp0.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBSlewRateWp0.FormattingEnabled = True
        Me.cboLoopBSlewRateWp0.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopBSlewRateWp0.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBSlewRateWp0.Name = "cboLoopBSlewRateWp0"
        Me.cboLoopBSlewRateWp0.Size = New System.Drawing.Size(191, 21)
        Me.cboLoopBSlewRateWp0.TabIndex = 134
        '
        'lblLoopBWpAlert0
        '
        Me.lblLoopBWpAlert0.AutoSize = True
        Me.lblLoopBWpAlert0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBWpAlert0.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBWpAlert0.Location = New System.Drawing.Point(62, 8)
        Me.lblLoopBWpAlert0.Name = "lblLoopBWpAlert0"
        Me.lblLoopBWpAlert0.Size = New System.Drawing.Size(97, 13)
        Me.lblLoopBWpAlert0.TabIndex = 132
        Me.lblLoopBWpAlert0.Text = "WP0 Alert (57h) [7]"
        Me.lblLoopBWpAlert0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopBSRWp0
        '
        Me.lblLoopBSRWp0.AutoSize = True
        Me.lblLoopBSRWp0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBSRWp0.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBSRWp0.Location = New System.Drawing.Point(18, 35)
        Me.lblLoopBSRWp0.Name = "lblLoopBSRWp0"
        Me.lblLoopBSRWp0.Size = New System.Drawing.Size(134, 13)
        Me.lblLoopBSRWp0.TabIndex = 135
        Me.lblLoopBSRWp0.Text = "WP0 Slew Rate (57h) [6:4]"
        Me.lblLoopBSRWp0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelcboLoopBAlertWp0
        '
        Me.PanelcboLoopBAlertWp0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBAlertWp0.Controls.Add(Me.cboLoopBAlertWp0)
        Me.PanelcboLoopBAlertWp0.Location = New System.Drawing.Point(167, 3)
        Me.PanelcboLoopBAlertWp0.Name = "PanelcboLoopBAlertWp0"
        Me.PanelcboLoopBAlertWp0.Size = New System.Drawing.Size(193, 23)
        Me.PanelcboLoopBAlertWp0.TabIndex = 191
        '
        'cboLoopBAlertWp0
        '
        Me.cboLoopBAlertWp0.BackColor = System.Drawing.Color.White
        Me.cboLoopBAlertWp0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBAlertWp0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAlertWp0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBAlertWp0.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBAlertWp0.FormattingEnabled = True
        Me.cboLoopBAlertWp0.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopBAlertWp0.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBAlertWp0.Name = "cboLoopBAlertWp0"
        Me.cboLoopBAlertWp0.Size = New System.Drawing.Size(191, 21)
        Me.cboLoopBAlertWp0.TabIndex = 136
        '
        'pnlLoopBWp5
        '
        Me.pnlLoopBWp5.Controls.Add(Me.PanelcboLoopBSlewRateWp5)
        Me.pnlLoopBWp5.Controls.Add(Me.lblLoopBWpAlert5)
        Me.pnlLoopBWp5.Controls.Add(Me.PanelcboLoopBAlertWp5)
        Me.pnlLoopBWp5.Controls.Add(Me.lblLoopBSRWp5)
        Me.pnlLoopBWp5.Enabled = False
        Me.pnlLoopBWp5.Location = New System.Drawing.Point(398, 99)
        Me.pnlLoopBWp5.Name = "pnlLoopBWp5"
        Me.pnlLoopBWp5.Size = New System.Drawing.Size(396, 58)
        Me.pnlLoopBWp5.TabIndex = 190
        '
        'PanelcboLoopBSlewRateWp5
        '
        Me.PanelcboLoopBSlewRateWp5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBSlewRateWp5.Controls.Add(Me.cboLoopBSlewRateWp5)
        Me.PanelcboLoopBSlewRateWp5.Location = New System.Drawing.Point(167, 32)
        Me.PanelcboLoopBSlewRateWp5.Name = "PanelcboLoopBSlewRateWp5"
        Me.PanelcboLoopBSlewRateWp5.Size = New System.Drawing.Size(193, 23)
        Me.PanelcboLoopBSlewRateWp5.TabIndex = 193
        '
        'cboLoopBSlewRateWp5
        '
        Me.cboLoopBSlewRateWp5.BackColor = System.Drawing.Color.White
        Me.cboLoopBSlewRateWp5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBSlewRateWp5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSlewRateWp5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBSlewRateWp5.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBSlewRateWp5.FormattingEnabled = True
        Me.cboLoopBSlewRateWp5.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopBSlewRateWp5.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBSlewRateWp5.Name = "cboLoopBSlewRateWp5"
        Me.cboLoopBSlewRateWp5.Size = New System.Drawing.Size(191, 21)
        Me.cboLoopBSlewRateWp5.TabIndex = 169
        '
        'lblLoopBWpAlert5
        '
        Me.lblLoopBWpAlert5.AutoSize = True
        Me.lblLoopBWpAlert5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBWpAlert5.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBWpAlert5.Location = New System.Drawing.Point(63, 8)
        Me.lblLoopBWpAlert5.Name = "lblLoopBWpAlert5"
        Me.lblLoopBWpAlert5.Size = New System.Drawing.Size(97, 13)
        Me.lblLoopBWpAlert5.TabIndex = 167
        Me.lblLoopBWpAlert5.Text = "WP5 Alert (59h) [3]"
        Me.lblLoopBWpAlert5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelcboLoopBAlertWp5
        '
        Me.PanelcboLoopBAlertWp5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBAlertWp5.Controls.Add(Me.cboLoopBAlertWp5)
        Me.PanelcboLoopBAlertWp5.Location = New System.Drawing.Point(167, 6)
        Me.PanelcboLoopBAlertWp5.Name = "PanelcboLoopBAlertWp5"
        Me.PanelcboLoopBAlertWp5.Size = New System.Drawing.Size(193, 23)
        Me.PanelcboLoopBAlertWp5.TabIndex = 193
        '
        'cboLoopBAlertWp5
        '
        Me.cboLoopBAlertWp5.BackColor = System.Drawing.Color.White
        Me.cboLoopBAlertWp5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBAlertWp5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAlertWp5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBAlertWp5.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBAlertWp5.FormattingEnabled = True
        Me.cboLoopBAlertWp5.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopBAlertWp5.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBAlertWp5.Name = "cboLoopBAlertWp5"
        Me.cboLoopBAlertWp5.Size = New System.Drawing.Size(191, 21)
        Me.cboLoopBAlertWp5.TabIndex = 171
        '
        'lblLoopBSRWp5
        '
        Me.lblLoopBSRWp5.AutoSize = True
        Me.lblLoopBSRWp5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBSRWp5.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBSRWp5.Location = New System.Drawing.Point(20, 34)
        Me.lblLoopBSRWp5.Name = "lblLoopBSRWp5"
        Me.lblLoopBSRWp5.Size = New System.Drawing.Size(134, 13)
        Me.lblLoopBSRWp5.TabIndex = 170
        Me.lblLoopBSRWp5.Text = "WP5 Slew Rate (59h) [2:0]"
        Me.lblLoopBSRWp5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlLoopBWp4
        '
        Me.pnlLoopBWp4.Controls.Add(Me.PanelcboLoopBSlewRateWp4)
        Me.pnlLoopBWp4.Controls.Add(Me.lblLoopBWpAlert4)
        Me.pnlLoopBWp4.Controls.Add(Me.PanelcboLoopBAlertWp4)
        Me.pnlLoopBWp4.Controls.Add(Me.lblLoopBSRWp4)
        Me.pnlLoopBWp4.Enabled = False
        Me.pnlLoopBWp4.Location = New System.Drawing.Point(400, 20)
        Me.pnlLoopBWp4.Name = "pnlLoopBWp4"
        Me.pnlLoopBWp4.Size = New System.Drawing.Size(394, 70)
        Me.pnlLoopBWp4.TabIndex = 189
        '
        'PanelcboLoopBSlewRateWp4
        '
        Me.PanelcboLoopBSlewRateWp4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBSlewRateWp4.Controls.Add(Me.cboLoopBSlewRateWp4)
        Me.PanelcboLoopBSlewRateWp4.Location = New System.Drawing.Point(168, 31)
        Me.PanelcboLoopBSlewRateWp4.Name = "PanelcboLoopBSlewRateWp4"
        Me.PanelcboLoopBSlewRateWp4.Size = New System.Drawing.Size(194, 23)
        Me.PanelcboLoopBSlewRateWp4.TabIndex = 192
        '
        'cboLoopBSlewRateWp4
        '
        Me.cboLoopBSlewRateWp4.BackColor = System.Drawing.Color.White
        Me.cboLoopBSlewRateWp4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBSlewRateWp4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSlewRateWp4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBSlewRateWp4.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBSlewRateWp4.FormattingEnabled = True
        Me.cboLoopBSlewRateWp4.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopBSlewRateWp4.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBSlewRateWp4.Name = "cboLoopBSlewRateWp4"
        Me.cboLoopBSlewRateWp4.Size = New System.Drawing.Size(192, 21)
        Me.cboLoopBSlewRateWp4.TabIndex = 162
        '
        'lblLoopBWpAlert4
        '
        Me.lblLoopBWpAlert4.AutoSize = True
        Me.lblLoopBWpAlert4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBWpAlert4.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBWpAlert4.Location = New System.Drawing.Point(62, 10)
        Me.lblLoopBWpAlert4.Name = "lblLoopBWpAlert4"
        Me.lblLoopBWpAlert4.Size = New System.Drawing.Size(97, 13)
        Me.lblLoopBWpAlert4.TabIndex = 160
        Me.lblLoopBWpAlert4.Text = "WP4 Alert (59h) [7]"
        Me.lblLoopBWpAlert4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelcboLoopBAlertWp4
        '
        Me.PanelcboLoopBAlertWp4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBAlertWp4.Controls.Add(Me.cboLoopBAlertWp4)
        Me.PanelcboLoopBAlertWp4.Location = New System.Drawing.Point(167, 4)
        Me.PanelcboLoopBAlertWp4.Name = "PanelcboLoopBAlertWp4"
        Me.PanelcboLoopBAlertWp4.Size = New System.Drawing.Size(195, 23)
        Me.PanelcboLoopBAlertWp4.TabIndex = 192
        '
        'cboLoopBAlertWp4
        '
        Me.cboLoopBAlertWp4.BackColor = System.Drawing.Color.White
        Me.cboLoopBAlertWp4.Dock = System.Windows.Forms.DockStyle.Fill
    End Sub
End Class
