Imports System.Drawing.Drawing2D
Imports System.Data.OleDb
Imports TahoeGUI.BasicFunctions

Partial Public Class SequoiaVR14
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()


        '
        'cboLoopASRWp1
        '
        Me.cboLoopASRWp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopASRWp1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASRWp1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopASRWp1.ForeColor = System.Drawing.Color.Black
        Me.cboLoopASRWp1.FormattingEnabled = True
        Me.cboLoopASRWp1.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopASRWp1.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopASRWp1.Name = "cboLoopASRWp1"
        Me.cboLoopASRWp1.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopASRWp1.TabIndex = 78
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.Black
        Me.Label63.Location = New System.Drawing.Point(10, 121)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(82, 13)
        Me.Label63.TabIndex = 140
        Me.Label63.Text = "WP3 (58h) [2:0]"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel41
        '
        Me.Panel41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel41.Controls.Add(Me.cboLoopASRWp3)
        Me.Panel41.Location = New System.Drawing.Point(96, 116)
        Me.Panel41.Name = "Panel41"
        Me.Panel41.Size = New System.Drawing.Size(190, 22)
        Me.Panel41.TabIndex = 141
        '
        'cboLoopASRWp3
        '
        Me.cboLoopASRWp3.BackColor = System.Drawing.Color.White
        Me.cboLoopASRWp3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopASRWp3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASRWp3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopASRWp3.ForeColor = System.Drawing.Color.Black
        Me.cboLoopASRWp3.FormattingEnabled = True
        Me.cboLoopASRWp3.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopASRWp3.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopASRWp3.Name = "cboLoopASRWp3"
        Me.cboLoopASRWp3.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopASRWp3.TabIndex = 78
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.Black
        Me.Label68.Location = New System.Drawing.Point(10, 29)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(82, 13)
        Me.Label68.TabIndex = 138
        Me.Label68.Text = "WP0 (57h) [6:4]"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel42
        '
        Me.Panel42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel42.Controls.Add(Me.cboLoopASRWp0)
        Me.Panel42.Location = New System.Drawing.Point(96, 24)
        Me.Panel42.Name = "Panel42"
        Me.Panel42.Size = New System.Drawing.Size(190, 22)
        Me.Panel42.TabIndex = 139
        '
        'cboLoopASRWp0
        '
        Me.cboLoopASRWp0.BackColor = System.Drawing.Color.White
        Me.cboLoopASRWp0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopASRWp0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASRWp0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopASRWp0.ForeColor = System.Drawing.Color.Black
        Me.cboLoopASRWp0.FormattingEnabled = True
        Me.cboLoopASRWp0.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopASRWp0.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopASRWp0.Name = "cboLoopASRWp0"
        Me.cboLoopASRWp0.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopASRWp0.TabIndex = 78
        '
        'grpBLoopAWPVRSettlAlert
        '
        Me.grpBLoopAWPVRSettlAlert.Controls.Add(Me.Label40)
        Me.grpBLoopAWPVRSettlAlert.Controls.Add(Me.pnlcboLoopAVRSetAlertWp7)
        Me.grpBLoopAWPVRSettlAlert.Controls.Add(Me.Label38)
        Me.grpBLoopAWPVRSettlAlert.Controls.Add(Me.pnlcboLoopAVRSetAlertWp6)
        Me.grpBLoopAWPVRSettlAlert.Controls.Add(Me.Label37)
        Me.grpBLoopAWPVRSettlAlert.Controls.Add(Me.pnlcboLoopAVRSetAlertWp5)
        Me.grpBLoopAWPVRSettlAlert.Controls.Add(Me.Label34)
        Me.grpBLoopAWPVRSettlAlert.Controls.Add(Me.pnlcboLoopAVRSetAlertWp4)
        Me.grpBLoopAWPVRSettlAlert.Controls.Add(Me.Label18)
        Me.grpBLoopAWPVRSettlAlert.Controls.Add(Me.pnlcboLoopAVRSetAlertWp2)
        Me.grpBLoopAWPVRSettlAlert.Controls.Add(Me.Label17)
        Me.grpBLoopAWPVRSettlAlert.Controls.Add(Me.pnlcboLoopAVRSetAlertWp1)
        Me.grpBLoopAWPVRSettlAlert.Controls.Add(Me.Label13)
        Me.grpBLoopAWPVRSettlAlert.Controls.Add(Me.pnlcboLoopAVRSetAlertWp3)
        Me.grpBLoopAWPVRSettlAlert.Controls.Add(Me.Label36)
        Me.grpBLoopAWPVRSettlAlert.Controls.Add(Me.pnlcboLoopAVRSetAlertWp0)
        Me.grpBLoopAWPVRSettlAlert.Enabled = False
        Me.grpBLoopAWPVRSettlAlert.Location = New System.Drawing.Point(47, 195)
        Me.grpBLoopAWPVRSettlAlert.Name = "grpBLoopAWPVRSettlAlert"
        Me.grpBLoopAWPVRSettlAlert.Size = New System.Drawing.Size(328, 288)
        Me.grpBLoopAWPVRSettlAlert.TabIndex = 138
        Me.grpBLoopAWPVRSettlAlert.TabStop = False
        Me.grpBLoopAWPVRSettlAlert.Text = "WP_VR_Settled_Alert# (57h/58h/59h/5Ah)"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(10, 255)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(74, 13)
        Me.Label40.TabIndex = 152
        Me.Label40.Text = "WP7 (5Ah) [3]"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlcboLoopAVRSetAlertWp7
        '
        Me.pnlcboLoopAVRSetAlertWp7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlcboLoopAVRSetAlertWp7.Controls.Add(Me.cboLoopAVRSetAlertWp7)
        Me.pnlcboLoopAVRSetAlertWp7.Location = New System.Drawing.Point(96, 250)
        Me.pnlcboLoopAVRSetAlertWp7.Name = "pnlcboLoopAVRSetAlertWp7"
        Me.pnlcboLoopAVRSetAlertWp7.Size = New System.Drawing.Size(190, 22)
        Me.pnlcboLoopAVRSetAlertWp7.TabIndex = 153
        '
        'cboLoopAVRSetAlertWp7
        '
        Me.cboLoopAVRSetAlertWp7.BackColor = System.Drawing.Color.White
        Me.cboLoopAVRSetAlertWp7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAVRSetAlertWp7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVRSetAlertWp7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAVRSetAlertWp7.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAVRSetAlertWp7.FormattingEnabled = True
        Me.cboLoopAVRSetAlertWp7.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopAVRSetAlertWp7.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAVRSetAlertWp7.Name = "cboLoopAVRSetAlertWp7"
        Me.cboLoopAVRSetAlertWp7.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopAVRSetAlertWp7.TabIndex = 78
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(10, 220)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(74, 13)
        Me.Label38.TabIndex = 150
        Me.Label38.Text = "WP6 (5Ah) [7]"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlcboLoopAVRSetAlertWp6
        '
        Me.pnlcboLoopAVRSetAlertWp6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlcboLoopAVRSetAlertWp6.Controls.Add(Me.cboLoopAVRSetAlertWp6)
        Me.pnlcboLoopAVRSetAlertWp6.Location = New System.Drawing.Point(96, 215)
        Me.pnlcboLoopAVRSetAlertWp6.Name = "pnlcboLoopAVRSetAlertWp6"
        Me.pnlcboLoopAVRSetAlertWp6.Size = New System.Drawing.Size(190, 22)
        Me.pnlcboLoopAVRSetAlertWp6.TabIndex = 151
        '
        'cboLoopAVRSetAlertWp6
        '
        Me.cboLoopAVRSetAlertWp6.BackColor = System.Drawing.Color.White
        Me.cboLoopAVRSetAlertWp6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAVRSetAlertWp6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVRSetAlertWp6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAVRSetAlertWp6.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAVRSetAlertWp6.FormattingEnabled = True
        Me.cboLoopAVRSetAlertWp6.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopAVRSetAlertWp6.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAVRSetAlertWp6.Name = "cboLoopAVRSetAlertWp6"
        Me.cboLoopAVRSetAlertWp6.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopAVRSetAlertWp6.TabIndex = 78
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(10, 186)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(73, 13)
        Me.Label37.TabIndex = 148
        Me.Label37.Text = "WP5 (59h) [3]"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlcboLoopAVRSetAlertWp5
        '
        Me.pnlcboLoopAVRSetAlertWp5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlcboLoopAVRSetAlertWp5.Controls.Add(Me.cboLoopAVRSetAlertWp5)
        Me.pnlcboLoopAVRSetAlertWp5.Location = New System.Drawing.Point(96, 181)
        Me.pnlcboLoopAVRSetAlertWp5.Name = "pnlcboLoopAVRSetAlertWp5"
        Me.pnlcboLoopAVRSetAlertWp5.Size = New System.Drawing.Size(190, 22)
        Me.pnlcboLoopAVRSetAlertWp5.TabIndex = 149
        '
        'cboLoopAVRSetAlertWp5
        '
        Me.cboLoopAVRSetAlertWp5.BackColor = System.Drawing.Color.White
        Me.cboLoopAVRSetAlertWp5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAVRSetAlertWp5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVRSetAlertWp5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAVRSetAlertWp5.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAVRSetAlertWp5.FormattingEnabled = True
        Me.cboLoopAVRSetAlertWp5.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopAVRSetAlertWp5.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAVRSetAlertWp5.Name = "cboLoopAVRSetAlertWp5"
        Me.cboLoopAVRSetAlertWp5.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopAVRSetAlertWp5.TabIndex = 78
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(10, 155)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(73, 13)
        Me.Label34.TabIndex = 146
        Me.Label34.Text = "WP4 (59h) [7]"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlcboLoopAVRSetAlertWp4
        '
        Me.pnlcboLoopAVRSetAlertWp4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlcboLoopAVRSetAlertWp4.Controls.Add(Me.cboLoopAVRSetAlertWp4)
        Me.pnlcboLoopAVRSetAlertWp4.Location = New System.Drawing.Point(96, 150)
        Me.pnlcboLoopAVRSetAlertWp4.Name = "pnlcboLoopAVRSetAlertWp4"
        Me.pnlcboLoopAVRSetAlertWp4.Size = New System.Drawing.Size(190, 22)
        Me.pnlcboLoopAVRSetAlertWp4.TabIndex = 147
        '
        'cboLoopAVRSetAlertWp4
        '
        Me.cboLoopAVRSetAlertWp4.BackColor = System.Drawing.Color.White
        Me.cboLoopAVRSetAlertWp4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAVRSetAlertWp4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVRSetAlertWp4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAVRSetAlertWp4.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAVRSetAlertWp4.FormattingEnabled = True
        Me.cboLoopAVRSetAlertWp4.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopAVRSetAlertWp4.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAVRSetAlertWp4.Name = "cboLoopAVRSetAlertWp4"
        Me.cboLoopAVRSetAlertWp4.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopAVRSetAlertWp4.TabIndex = 78
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(10, 90)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(73, 13)
        Me.Label18.TabIndex = 144
        Me.Label18.Text = "WP2 (58h) [7]"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlcboLoopAVRSetAlertWp2
        '
        Me.pnlcboLoopAVRSetAlertWp2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlcboLoopAVRSetAlertWp2.Controls.Add(Me.cboLoopAVRSetAlertWp2)
        Me.pnlcboLoopAVRSetAlertWp2.Location = New System.Drawing.Point(96, 85)
        Me.pnlcboLoopAVRSetAlertWp2.Name = "pnlcboLoopAVRSetAlertWp2"
        Me.pnlcboLoopAVRSetAlertWp2.Size = New System.Drawing.Size(190, 22)
        Me.pnlcboLoopAVRSetAlertWp2.TabIndex = 145
        '
        'cboLoopAVRSetAlertWp2
        '
        Me.cboLoopAVRSetAlertWp2.BackColor = System.Drawing.Color.White
        Me.cboLoopAVRSetAlertWp2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAVRSetAlertWp2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVRSetAlertWp2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAVRSetAlertWp2.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAVRSetAlertWp2.FormattingEnabled = True
        Me.cboLoopAVRSetAlertWp2.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopAVRSetAlertWp2.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAVRSetAlertWp2.Name = "cboLoopAVRSetAlertWp2"
        Me.cboLoopAVRSetAlertWp2.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopAVRSetAlertWp2.TabIndex = 78
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(10, 57)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(73, 13)
        Me.Label17.TabIndex = 142
        Me.Label17.Text = "WP1 (57h) [3]"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlcboLoopAVRSetAlertWp1
        '
        Me.pnlcboLoopAVRSetAlertWp1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlcboLoopAVRSetAlertWp1.Controls.Add(Me.cboLoopAVRSetAlertWp1)
        Me.pnlcboLoopAVRSetAlertWp1.Location = New System.Drawing.Point(96, 52)
        Me.pnlcboLoopAVRSetAlertWp1.Name = "pnlcboLoopAVRSetAlertWp1"
        Me.pnlcboLoopAVRSetAlertWp1.Size = New System.Drawing.Size(190, 22)
        Me.pnlcboLoopAVRSetAlertWp1.TabIndex = 143
        '
        'cboLoopAVRSetAlertWp1
        '
        Me.cboLoopAVRSetAlertWp1.BackColor = System.Drawing.Color.White
        Me.cboLoopAVRSetAlertWp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAVRSetAlertWp1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVRSetAlertWp1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAVRSetAlertWp1.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAVRSetAlertWp1.FormattingEnabled = True
        Me.cboLoopAVRSetAlertWp1.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopAVRSetAlertWp1.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAVRSetAlertWp1.Name = "cboLoopAVRSetAlertWp1"
        Me.cboLoopAVRSetAlertWp1.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopAVRSetAlertWp1.TabIndex = 78
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(10, 121)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(73, 13)
        Me.Label13.TabIndex = 140
        Me.Label13.Text = "WP3 (58h) [3]"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlcboLoopAVRSetAlertWp3
        '
        Me.pnlcboLoopAVRSetAlertWp3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlcboLoopAVRSetAlertWp3.Controls.Add(Me.cboLoopAVRSetAlertWp3)
        Me.pnlcboLoopAVRSetAlertWp3.Location = New System.Drawing.Point(96, 116)
        Me.pnlcboLoopAVRSetAlertWp3.Name = "pnlcboLoopAVRSetAlertWp3"
        Me.pnlcboLoopAVRSetAlertWp3.Size = New System.Drawing.Size(190, 22)
        Me.pnlcboLoopAVRSetAlertWp3.TabIndex = 141
        '
        'cboLoopAVRSetAlertWp3
        '
        Me.cboLoopAVRSetAlertWp3.BackColor = System.Drawing.Color.White
        Me.cboLoopAVRSetAlertWp3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAVRSetAlertWp3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVRSetAlertWp3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAVRSetAlertWp3.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAVRSetAlertWp3.FormattingEnabled = True
        Me.cboLoopAVRSetAlertWp3.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopAVRSetAlertWp3.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAVRSetAlertWp3.Name = "cboLoopAVRSetAlertWp3"
        Me.cboLoopAVRSetAlertWp3.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopAVRSetAlertWp3.TabIndex = 78
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(10, 29)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(73, 13)
        Me.Label36.TabIndex = 138
        Me.Label36.Text = "WP0 (57h) [7]"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlcboLoopAVRSetAlertWp0
        '
        Me.pnlcboLoopAVRSetAlertWp0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlcboLoopAVRSetAlertWp0.Controls.Add(Me.cboLoopAVRSetAlertWp0)
        Me.pnlcboLoopAVRSetAlertWp0.Location = New System.Drawing.Point(96, 24)
        Me.pnlcboLoopAVRSetAlertWp0.Name = "pnlcboLoopAVRSetAlertWp0"
        Me.pnlcboLoopAVRSetAlertWp0.Size = New System.Drawing.Size(190, 22)
        Me.pnlcboLoopAVRSetAlertWp0.TabIndex = 139
        '
        'cboLoopAVRSetAlertWp0
        '
        Me.cboLoopAVRSetAlertWp0.BackColor = System.Drawing.Color.White
        Me.cboLoopAVRSetAlertWp0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAVRSetAlertWp0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVRSetAlertWp0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAVRSetAlertWp0.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAVRSetAlertWp0.FormattingEnabled = True
        Me.cboLoopAVRSetAlertWp0.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopAVRSetAlertWp0.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAVRSetAlertWp0.Name = "cboLoopAVRSetAlertWp0"
        Me.cboLoopAVRSetAlertWp0.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopAVRSetAlertWp0.TabIndex = 78
        '
        'grpBLoopAWpSlewTT
        '
        Me.grpBLoopAWpSlewTT.Controls.Add(Me.pnlcboLoopAWpTableOtp)
        Me.grpBLoopAWpSlewTT.Controls.Add(Me.pnlcboLoopAWpDecayOtp)
        Me.grpBLoopAWpSlewTT.Controls.Add(Me.Label5)
        Me.grpBLoopAWpSlewTT.Controls.Add(Me.Label8)
        Me.grpBLoopAWpSlewTT.Controls.Add(Me.pnlcboLoopAWpSlowOtp)
        Me.grpBLoopAWpSlewTT.Controls.Add(Me.pnlcboLoopAWpFastOtp)
        Me.grpBLoopAWpSlewTT.Controls.Add(Me.Label9)
        Me.grpBLoopAWpSlewTT.Controls.Add(Me.Label12)
        Me.grpBLoopAWpSlewTT.Location = New System.Drawing.Point(47, 22)
        Me.grpBLoopAWpSlewTT.Name = "grpBLoopAWpSlewTT"
        Me.grpBLoopAWpSlewTT.Size = New System.Drawing.Size(285, 136)
        Me.grpBLoopAWpSlewTT.TabIndex = 132
        Me.grpBLoopAWpSlewTT.TabStop = False
        Me.grpBLoopAWpSlewTT.Text = "WP_SLEW_TT (5Bh)"
        '
        'pnlcboLoopAWpTableOtp
        '
        Me.pnlcboLoopAWpTableOtp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlcboLoopAWpTableOtp.Controls.Add(Me.cboLoopAWpTableOtp)
        Me.pnlcboLoopAWpTableOtp.Location = New System.Drawing.Point(109, 103)
        Me.pnlcboLoopAWpTableOtp.Name = "pnlcboLoopAWpTableOtp"
        Me.pnlcboLoopAWpTableOtp.Size = New System.Drawing.Size(115, 22)
        Me.pnlcboLoopAWpTableOtp.TabIndex = 136
        '
        'cboLoopAWpTableOtp
        '
        Me.cboLoopAWpTableOtp.BackColor = System.Drawing.Color.White
        Me.cboLoopAWpTableOtp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAWpTableOtp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAWpTableOtp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAWpTableOtp.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAWpTableOtp.FormattingEnabled = True
        Me.cboLoopAWpTableOtp.Items.AddRange(New Object() {"SetWP (Fast)", "SetWP (Slow) ", "SetWP (Decay)", "SetWP (Table)"})
        Me.cboLoopAWpTableOtp.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAWpTableOtp.Name = "cboLoopAWpTableOtp"
        Me.cboLoopAWpTableOtp.Size = New System.Drawing.Size(113, 21)
        Me.cboLoopAWpTableOtp.TabIndex = 107
        '
        'pnlcboLoopAWpDecayOtp
        '
        Me.pnlcboLoopAWpDecayOtp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlcboLoopAWpDecayOtp.Controls.Add(Me.cboLoopAWpDecayOtp)
        Me.pnlcboLoopAWpDecayOtp.Location = New System.Drawing.Point(109, 75)
        Me.pnlcboLoopAWpDecayOtp.Name = "pnlcboLoopAWpDecayOtp"
        Me.pnlcboLoopAWpDecayOtp.Size = New System.Drawing.Size(115, 22)
        Me.pnlcboLoopAWpDecayOtp.TabIndex = 137
        '
        'cboLoopAWpDecayOtp
        '
        Me.cboLoopAWpDecayOtp.BackColor = System.Drawing.Color.White
        Me.cboLoopAWpDecayOtp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAWpDecayOtp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAWpDecayOtp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAWpDecayOtp.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAWpDecayOtp.FormattingEnabled = True
        Me.cboLoopAWpDecayOtp.Items.AddRange(New Object() {"SetWP (Fast)", "SetWP (Slow) ", "SetWP (Decay)", "SetWP (Table)"})
        Me.cboLoopAWpDecayOtp.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAWpDecayOtp.Name = "cboLoopAWpDecayOtp"
        Me.cboLoopAWpDecayOtp.Size = New System.Drawing.Size(113, 21)
        Me.cboLoopAWpDecayOtp.TabIndex = 105
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(37, 109)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 13)
        Me.Label5.TabIndex = 106
        Me.Label5.Text = "TABLE [1:0]"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(35, 82)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 13)
        Me.Label8.TabIndex = 104
        Me.Label8.Text = "DECAY [3:2]"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlcboLoopAWpSlowOtp
        '
        Me.pnlcboLoopAWpSlowOtp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlcboLoopAWpSlowOtp.Controls.Add(Me.cboLoopAWpSlowOtp)
        Me.pnlcboLoopAWpSlowOtp.Location = New System.Drawing.Point(108, 48)
        Me.pnlcboLoopAWpSlowOtp.Name = "pnlcboLoopAWpSlowOtp"
        Me.pnlcboLoopAWpSlowOtp.Size = New System.Drawing.Size(115, 22)
        Me.pnlcboLoopAWpSlowOtp.TabIndex = 137
        '
        'cboLoopAWpSlowOtp
        '
        Me.cboLoopAWpSlowOtp.BackColor = System.Drawing.Color.White
        Me.cboLoopAWpSlowOtp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAWpSlowOtp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAWpSlowOtp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAWpSlowOtp.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAWpSlowOtp.FormattingEnabled = True
        Me.cboLoopAWpSlowOtp.Items.AddRange(New Object() {"SetWP (Fast)", "SetWP (Slow) ", "SetWP (Decay)", "SetWP (Table)"})
        Me.cboLoopAWpSlowOtp.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAWpSlowOtp.Name = "cboLoopAWpSlowOtp"
        Me.cboLoopAWpSlowOtp.Size = New System.Drawing.Size(113, 21)
        Me.cboLoopAWpSlowOtp.TabIndex = 103
        '
        'pnlcboLoopAWpFastOtp
        '
        Me.pnlcboLoopAWpFastOtp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlcboLoopAWpFastOtp.Controls.Add(Me.cboLoopAWpFastOtp)
        Me.pnlcboLoopAWpFastOtp.Location = New System.Drawing.Point(109, 22)
        Me.pnlcboLoopAWpFastOtp.Name = "pnlcboLoopAWpFastOtp"
        Me.pnlcboLoopAWpFastOtp.Size = New System.Drawing.Size(115, 22)
        Me.pnlcboLoopAWpFastOtp.TabIndex = 137
        '
        'cboLoopAWpFastOtp
        '
        Me.cboLoopAWpFastOtp.BackColor = System.Drawing.Color.White
        Me.cboLoopAWpFastOtp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAWpFastOtp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAWpFastOtp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAWpFastOtp.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAWpFastOtp.FormattingEnabled = True
        Me.cboLoopAWpFastOtp.Items.AddRange(New Object() {"SetWP (Fast)", "SetWP (Slow) ", "SetWP (Decay)", "SetWP (Table)"})
        Me.cboLoopAWpFastOtp.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAWpFastOtp.Name = "cboLoopAWpFastOtp"
        Me.cboLoopAWpFastOtp.Size = New System.Drawing.Size(113, 21)
        Me.cboLoopAWpFastOtp.TabIndex = 101
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(39, 52)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 13)
        Me.Label9.TabIndex = 102
        Me.Label9.Text = "SLOW [5:4]"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(44, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 13)
        Me.Label12.TabIndex = 100
        Me.Label12.Text = "FAST [7:6]"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabLoopAI2CWorkPoint
        '
        Me.tabLoopAI2CWorkPoint.Controls.Add(Me.pnlLoopAWp0)
        Me.tabLoopAI2CWorkPoint.Controls.Add(Me.grpLoopAWp)
        Me.tabLoopAI2CWorkPoint.Controls.Add(Me.pnlLoopAWp7)
        Me.tabLoopAI2CWorkPoint.Controls.Add(Me.pnlLoopAWp6)
        Me.tabLoopAI2CWorkPoint.Controls.Add(Me.pnlLoopAWp5)
        Me.tabLoopAI2CWorkPoint.Controls.Add(Me.pnlLoopAWp4)
        Me.tabLoopAI2CWorkPoint.Controls.Add(Me.pnlLoopAWp1)
        Me.tabLoopAI2CWorkPoint.Controls.Add(Me.pnlLoopAWp2)
        Me.tabLoopAI2CWorkPoint.Controls.Add(Me.pnlLoopAWp3)
        Me.tabLoopAI2CWorkPoint.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopAI2CWorkPoint.Name = "tabLoopAI2CWorkPoint"
        Me.tabLoopAI2CWorkPoint.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopAI2CWorkPoint.Size = New System.Drawing.Size(868, 557)
        Me.tabLoopAI2CWorkPoint.TabIndex = 0
        Me.tabLoopAI2CWorkPoint.Text = "SVID Emulator through I2C for Work Point     "
        Me.tabLoopAI2CWorkPoint.UseVisualStyleBackColor = True
        '
        'pnlLoopAWp0
        '
        Me.pnlLoopAWp0.Controls.Add(Me.Label1)
        Me.pnlLoopAWp0.Controls.Add(Me.Label2)
        Me.pnlLoopAWp0.Controls.Add(Me.PanelcboLoopAAlertWp0)
        Me.pnlLoopAWp0.Controls.Add(Me.PanelcboLoopASlewRateWp0)
        Me.pnlLoopAWp0.Enabled = False
        Me.pnlLoopAWp0.Location = New System.Drawing.Point(6, 21)
        Me.pnlLoopAWp0.Name = "pnlLoopAWp0"
        Me.pnlLoopAWp0.Size = New System.Drawing.Size(407, 52)
        Me.pnlLoopAWp0.TabIndex = 131
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(10, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 13)
        Me.Label1.TabIndex = 77
        Me.Label1.Text = "WP0 Slew Rate (57h) [6:4]"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(54, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 74
        Me.Label2.Text = "WP0 Alert (57h) [7]"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelcboLoopAAlertWp0
        '
        Me.PanelcboLoopAAlertWp0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAAlertWp0.Controls.Add(Me.cboLoopAAlertWp0)
        Me.PanelcboLoopAAlertWp0.Location = New System.Drawing.Point(176, 3)
        Me.PanelcboLoopAAlertWp0.Name = "PanelcboLoopAAlertWp0"
        Me.PanelcboLoopAAlertWp0.Size = New System.Drawing.Size(190, 22)
        Me.PanelcboLoopAAlertWp0.TabIndex = 135
        '
        'cboLoopAAlertWp0
        '
        Me.cboLoopAAlertWp0.BackColor = System.Drawing.Color.White
        Me.cboLoopAAlertWp0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAAlertWp0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAlertWp0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAAlertWp0.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAAlertWp0.FormattingEnabled = True
        Me.cboLoopAAlertWp0.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopAAlertWp0.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAAlertWp0.Name = "cboLoopAAlertWp0"
        Me.cboLoopAAlertWp0.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopAAlertWp0.TabIndex = 78
        '
        'PanelcboLoopASlewRateWp0
        '
        Me.PanelcboLoopASlewRateWp0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopASlewRateWp0.Controls.Add(Me.cboLoopASlewRateWp0)
        Me.PanelcboLoopASlewRateWp0.Location = New System.Drawing.Point(176, 28)
        Me.PanelcboLoopASlewRateWp0.Name = "PanelcboLoopASlewRateWp0"
        Me.PanelcboLoopASlewRateWp0.Size = New System.Drawing.Size(190, 22)
        Me.PanelcboLoopASlewRateWp0.TabIndex = 136
        '
        'cboLoopASlewRateWp0
        '
        Me.cboLoopASlewRateWp0.BackColor = System.Drawing.Color.White
        Me.cboLoopASlewRateWp0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopASlewRateWp0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASlewRateWp0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopASlewRateWp0.ForeColor = System.Drawing.Color.Black
        Me.cboLoopASlewRateWp0.FormattingEnabled = True
        Me.cboLoopASlewRateWp0.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopASlewRateWp0.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopASlewRateWp0.Name = "cboLoopASlewRateWp0"
        Me.cboLoopASlewRateWp0.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopASlewRateWp0.TabIndex = 76
        '
        'grpLoopAWp
        '
        Me.grpLoopAWp.Controls.Add(Me.PanelcboLoopAWpTable)
        Me.grpLoopAWp.Controls.Add(Me.PanelcboLoopAWpDecay)
        Me.grpLoopAWp.Controls.Add(Me.Label174)
        Me.grpLoopAWp.Controls.Add(Me.Label186)
        Me.grpLoopAWp.Controls.Add(Me.PanelcboLoopAWpSlow)
        Me.grpLoopAWp.Controls.Add(Me.PanelcboLoopAWpFast)
        Me.grpLoopAWp.Controls.Add(Me.Label173)
        Me.grpLoopAWp.Controls.Add(Me.Label172)
        Me.grpLoopAWp.Enabled = False
        Me.grpLoopAWp.Location = New System.Drawing.Point(65, 312)
        Me.grpLoopAWp.Name = "grpLoopAWp"
        Me.grpLoopAWp.Size = New System.Drawing.Size(523, 76)
        Me.grpLoopAWp.TabIndex = 129
        Me.grpLoopAWp.TabStop = False
        Me.grpLoopAWp.Text = "WP_SLEW_TT (5Bh)"
        '
        'PanelcboLoopAWpTable
        '
        Me.PanelcboLoopAWpTable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAWpTable.Controls.Add(Me.cboLoopAWpTable)
        Me.PanelcboLoopAWpTable.Location = New System.Drawing.Point(363, 47)
        Me.PanelcboLoopAWpTable.Name = "PanelcboLoopAWpTable"
        Me.PanelcboLoopAWpTable.Size = New System.Drawing.Size(115, 22)
        Me.PanelcboLoopAWpTable.TabIndex = 136
        '
        'cboLoopAWpTable
        '
        Me.cboLoopAWpTable.BackColor = System.Drawing.Color.White
        Me.cboLoopAWpTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAWpTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAWpTable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAWpTable.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAWpTable.FormattingEnabled = True
        Me.cboLoopAWpTable.Items.AddRange(New Object() {"SetWP(Fast)", "SetWP(Slow) ", "SetWP(Decay)", "SetWP(Table)"})
        Me.cboLoopAWpTable.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAWpTable.Name = "cboLoopAWpTable"
        Me.cboLoopAWpTable.Size = New System.Drawing.Size(113, 21)
        Me.cboLoopAWpTable.TabIndex = 107
        '
        'PanelcboLoopAWpDecay
        '
        Me.PanelcboLoopAWpDecay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAWpDecay.Controls.Add(Me.cboLoopAWpDecay)
        Me.PanelcboLoopAWpDecay.Location = New System.Drawing.Point(363, 19)
        Me.PanelcboLoopAWpDecay.Name = "PanelcboLoopAWpDecay"
        Me.PanelcboLoopAWpDecay.Size = New System.Drawing.Size(115, 22)
        Me.PanelcboLoopAWpDecay.TabIndex = 137
        '
        'cboLoopAWpDecay
        '
        Me.cboLoopAWpDecay.BackColor = System.Drawing.Color.White
        Me.cboLoopAWpDecay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAWpDecay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAWpDecay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAWpDecay.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAWpDecay.FormattingEnabled = True
        Me.cboLoopAWpDecay.Items.AddRange(New Object() {"SetWP(Fast)", "SetWP(Slow) ", "SetWP(Decay)", "SetWP(Table)"})
        Me.cboLoopAWpDecay.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAWpDecay.Name = "cboLoopAWpDecay"
        Me.cboLoopAWpDecay.Size = New System.Drawing.Size(113, 21)
        Me.cboLoopAWpDecay.TabIndex = 105
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label174.ForeColor = System.Drawing.Color.Black
        Me.Label174.Location = New System.Drawing.Point(291, 53)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(65, 13)
        Me.Label174.TabIndex = 106
        Me.Label174.Text = "TABLE [1:0]"
        Me.Label174.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label186.ForeColor = System.Drawing.Color.Black
        Me.Label186.Location = New System.Drawing.Point(289, 26)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(67, 13)
        Me.Label186.TabIndex = 104
        Me.Label186.Text = "DECAY [3:2]"
        Me.Label186.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelcboLoopAWpSlow
        '
        Me.PanelcboLoopAWpSlow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAWpSlow.Controls.Add(Me.cboLoopAWpSlow)
        Me.PanelcboLoopAWpSlow.Location = New System.Drawing.Point(108, 48)
        Me.PanelcboLoopAWpSlow.Name = "PanelcboLoopAWpSlow"
        Me.PanelcboLoopAWpSlow.Size = New System.Drawing.Size(115, 22)
        Me.PanelcboLoopAWpSlow.TabIndex = 137
        '
        'cboLoopAWpSlow
        '
        Me.cboLoopAWpSlow.BackColor = System.Drawing.Color.White
        Me.cboLoopAWpSlow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAWpSlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAWpSlow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAWpSlow.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAWpSlow.FormattingEnabled = True
        Me.cboLoopAWpSlow.Items.AddRange(New Object() {"SetWP(Fast)", "SetWP(Slow) ", "SetWP(Decay)", "SetWP(Table)"})
        Me.cboLoopAWpSlow.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAWpSlow.Name = "cboLoopAWpSlow"
        Me.cboLoopAWpSlow.Size = New System.Drawing.Size(113, 21)
        Me.cboLoopAWpSlow.TabIndex = 103
        '
        'PanelcboLoopAWpFast
        '
        Me.PanelcboLoopAWpFast.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAWpFast.Controls.Add(Me.cboLoopAWpFast)
        Me.PanelcboLoopAWpFast.Location = New System.Drawing.Point(109, 22)
        Me.PanelcboLoopAWpFast.Name = "PanelcboLoopAWpFast"
        Me.PanelcboLoopAWpFast.Size = New System.Drawing.Size(115, 22)
        Me.PanelcboLoopAWpFast.TabIndex = 137
        '
        'cboLoopAWpFast
        '
        Me.cboLoopAWpFast.BackColor = System.Drawing.Color.White
        Me.cboLoopAWpFast.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAWpFast.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAWpFast.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAWpFast.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAWpFast.FormattingEnabled = True
        Me.cboLoopAWpFast.Items.AddRange(New Object() {"SetWP(Fast)", "SetWP(Slow) ", "SetWP(Decay)", "SetWP(Table)"})
        Me.cboLoopAWpFast.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAWpFast.Name = "cboLoopAWpFast"
        Me.cboLoopAWpFast.Size = New System.Drawing.Size(113, 21)
        Me.cboLoopAWpFast.TabIndex = 101
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label173.ForeColor = System.Drawing.Color.Black
        Me.Label173.Location = New System.Drawing.Point(39, 52)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(63, 13)
        Me.Label173.TabIndex = 102
        Me.Label173.Text = "SLOW [5:4]"
        Me.Label173.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label172.ForeColor = System.Drawing.Color.Black
        Me.Label172.Location = New System.Drawing.Point(44, 25)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(58, 13)
        Me.Label172.TabIndex = 100
        Me.Label172.Text = "FAST [7:6]"
        Me.Label172.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlLoopAWp7
        '
        Me.pnlLoopAWp7.Controls.Add(Me.Label20)
        Me.pnlLoopAWp7.Controls.Add(Me.PanelcboLoopASlewRateWp7)
        Me.pnlLoopAWp7.Controls.Add(Me.PanelcboLoopAAlertWp7)
        Me.pnlLoopAWp7.Controls.Add(Me.Label19)
        Me.pnlLoopAWp7.Enabled = False
        Me.pnlLoopAWp7.Location = New System.Drawing.Point(428, 251)
        Me.pnlLoopAWp7.Name = "pnlLoopAWp7"
        Me.pnlLoopAWp7.Size = New System.Drawing.Size(398, 53)
        Me.pnlLoopAWp7.TabIndex = 133
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(61, 9)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(98, 13)
        Me.Label20.TabIndex = 123
        Me.Label20.Text = "WP7 Alert (5Ah) [3]"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelcboLoopASlewRateWp7
        '
        Me.PanelcboLoopASlewRateWp7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopASlewRateWp7.Controls.Add(Me.cboLoopASlewRateWp7)
        Me.PanelcboLoopASlewRateWp7.Location = New System.Drawing.Point(170, 27)
        Me.PanelcboLoopASlewRateWp7.Name = "PanelcboLoopASlewRateWp7"
        Me.PanelcboLoopASlewRateWp7.Size = New System.Drawing.Size(190, 22)
        Me.PanelcboLoopASlewRateWp7.TabIndex = 137
        '
        'cboLoopASlewRateWp7
        '
        Me.cboLoopASlewRateWp7.BackColor = System.Drawing.Color.White
        Me.cboLoopASlewRateWp7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopASlewRateWp7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASlewRateWp7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopASlewRateWp7.ForeColor = System.Drawing.Color.Black
        Me.cboLoopASlewRateWp7.FormattingEnabled = True
        Me.cboLoopASlewRateWp7.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopASlewRateWp7.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopASlewRateWp7.Name = "cboLoopASlewRateWp7"
        Me.cboLoopASlewRateWp7.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopASlewRateWp7.TabIndex = 125
        '
        'PanelcboLoopAAlertWp7
        '
        Me.PanelcboLoopAAlertWp7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAAlertWp7.Controls.Add(Me.cboLoopAAlertWp7)
        Me.PanelcboLoopAAlertWp7.Location = New System.Drawing.Point(170, 3)
        Me.PanelcboLoopAAlertWp7.Name = "PanelcboLoopAAlertWp7"
        Me.PanelcboLoopAAlertWp7.Size = New System.Drawing.Size(190, 22)
        Me.PanelcboLoopAAlertWp7.TabIndex = 137
        '
        'cboLoopAAlertWp7
        '
        Me.cboLoopAAlertWp7.BackColor = System.Drawing.Color.White
        Me.cboLoopAAlertWp7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAAlertWp7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAlertWp7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAAlertWp7.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAAlertWp7.FormattingEnabled = True
        Me.cboLoopAAlertWp7.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopAAlertWp7.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAAlertWp7.Name = "cboLoopAAlertWp7"
        Me.cboLoopAAlertWp7.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopAAlertWp7.TabIndex = 127
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(22, 34)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(135, 13)
        Me.Label19.TabIndex = 126
        Me.Label19.Text = "WP7 Slew Rate (5Ah) [2:0]"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlLoopAWp6
        '
        Me.pnlLoopAWp6.Controls.Add(Me.Label162)
        Me.pnlLoopAWp6.Controls.Add(Me.Label161)
        Me.pnlLoopAWp6.Controls.Add(Me.PanelcboLoopAAlertWp6)
        Me.pnlLoopAWp6.Controls.Add(Me.PanelcboLoopASlewRateWp6)
        Me.pnlLoopAWp6.Enabled = False
        Me.pnlLoopAWp6.Location = New System.Drawing.Point(428, 175)
        Me.pnlLoopAWp6.Name = "pnlLoopAWp6"
        Me.pnlLoopAWp6.Size = New System.Drawing.Size(398, 53)
        Me.pnlLoopAWp6.TabIndex = 133
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label162.ForeColor = System.Drawing.Color.Black
        Me.Label162.Location = New System.Drawing.Point(61, 8)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(98, 13)
        Me.Label162.TabIndex = 116
        Me.Label162.Text = "WP6 Alert (5Ah) [7]"
        Me.Label162.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label161.ForeColor = System.Drawing.Color.Black
        Me.Label161.Location = New System.Drawing.Point(22, 33)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(135, 13)
        Me.Label161.TabIndex = 119
        Me.Label161.Text = "WP6 Slew Rate (5Ah) [6:4]"
        Me.Label161.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelcboLoopAAlertWp6
        '
        Me.PanelcboLoopAAlertWp6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAAlertWp6.Controls.Add(Me.cboLoopAAlertWp6)
        Me.PanelcboLoopAAlertWp6.Location = New System.Drawing.Point(170, 3)
        Me.PanelcboLoopAAlertWp6.Name = "PanelcboLoopAAlertWp6"
        Me.PanelcboLoopAAlertWp6.Size = New System.Drawing.Size(190, 22)
        Me.PanelcboLoopAAlertWp6.TabIndex = 137
        '
        'cboLoopAAlertWp6
        '
        Me.cboLoopAAlertWp6.BackColor = System.Drawing.Color.White
        Me.cboLoopAAlertWp6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAAlertWp6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAlertWp6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAAlertWp6.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAAlertWp6.FormattingEnabled = True
        Me.cboLoopAAlertWp6.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopAAlertWp6.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAAlertWp6.Name = "cboLoopAAlertWp6"
        Me.cboLoopAAlertWp6.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopAAlertWp6.TabIndex = 120
        '
        'PanelcboLoopASlewRateWp6
        '
        Me.PanelcboLoopASlewRateWp6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopASlewRateWp6.Controls.Add(Me.cboLoopASlewRateWp6)
        Me.PanelcboLoopASlewRateWp6.Location = New System.Drawing.Point(170, 27)
        Me.PanelcboLoopASlewRateWp6.Name = "PanelcboLoopASlewRateWp6"
        Me.PanelcboLoopASlewRateWp6.Size = New System.Drawing.Size(190, 22)
        Me.PanelcboLoopASlewRateWp6.TabIndex = 137
        '
        'cboLoopASlewRateWp6
        '
        Me.cboLoopASlewRateWp6.BackColor = System.Drawing.Color.White
        Me.cboLoopASlewRateWp6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopASlewRateWp6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASlewRateWp6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopASlewRateWp6.ForeColor = System.Drawing.Color.Black
        Me.cboLoopASlewRateWp6.FormattingEnabled = True
        Me.cboLoopASlewRateWp6.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopASlewRateWp6.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopASlewRateWp6.Name = "cboLoopASlewRateWp6"
        Me.cboLoopASlewRateWp6.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopASlewRateWp6.TabIndex = 118
        '
        'pnlLoopAWp5
        '
        Me.pnlLoopAWp5.Controls.Add(Me.PanelcboLoopASlewRateWp5)
        Me.pnlLoopAWp5.Controls.Add(Me.Label166)
        Me.pnlLoopAWp5.Controls.Add(Me.PanelcboLoopAAlertWp5)
        Me.pnlLoopAWp5.Controls.Add(Me.Label165)
        Me.pnlLoopAWp5.Enabled = False
        Me.pnlLoopAWp5.Location = New System.Drawing.Point(428, 99)
        Me.pnlLoopAWp5.Name = "pnlLoopAWp5"
        Me.pnlLoopAWp5.Size = New System.Drawing.Size(398, 53)
        Me.pnlLoopAWp5.TabIndex = 133
        '
        'PanelcboLoopASlewRateWp5
        '
        Me.PanelcboLoopASlewRateWp5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopASlewRateWp5.Controls.Add(Me.cboLoopASlewRateWp5)
        Me.PanelcboLoopASlewRateWp5.Location = New System.Drawing.Point(169, 27)
        Me.PanelcboLoopASlewRateWp5.Name = "PanelcboLoopASlewRateWp5"
        Me.PanelcboLoopASlewRateWp5.Size = New System.Drawing.Size(190, 22)
        Me.PanelcboLoopASlewRateWp5.TabIndex = 137
        '
        'cboLoopASlewRateWp5
        '
        Me.cboLoopASlewRateWp5.BackColor = System.Drawing.Color.White
        Me.cboLoopASlewRateWp5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopASlewRateWp5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASlewRateWp5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopASlewRateWp5.ForeColor = System.Drawing.Color.Black
        Me.cboLoopASlewRateWp5.FormattingEnabled = True
        Me.cboLoopASlewRateWp5.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopASlewRateWp5.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopASlewRateWp5.Name = "cboLoopASlewRateWp5"
        Me.cboLoopASlewRateWp5.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopASlewRateWp5.TabIndex = 111
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label166.ForeColor = System.Drawing.Color.Black
        Me.Label166.Location = New System.Drawing.Point(63, 8)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(97, 13)
        Me.Label166.TabIndex = 109
        Me.Label166.Text = "WP5 Alert (59h) [3]"
        Me.Label166.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelcboLoopAAlertWp5
        '
        Me.PanelcboLoopAAlertWp5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAAlertWp5.Controls.Add(Me.cboLoopAAlertWp5)
        Me.PanelcboLoopAAlertWp5.Location = New System.Drawing.Point(169, 3)
        Me.PanelcboLoopAAlertWp5.Name = "PanelcboLoopAAlertWp5"
        Me.PanelcboLoopAAlertWp5.Size = New System.Drawing.Size(190, 22)
        Me.PanelcboLoopAAlertWp5.TabIndex = 137
        '
        'cboLoopAAlertWp5
        '
        Me.cboLoopAAlertWp5.BackColor = System.Drawing.Color.White
        Me.cboLoopAAlertWp5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAAlertWp5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAlertWp5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAAlertWp5.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAAlertWp5.FormattingEnabled = True
        Me.cboLoopAAlertWp5.Items.AddRange(New Object() {"Disabled", "Enabled (VID >00h)"})
        Me.cboLoopAAlertWp5.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAAlertWp5.Name = "cboLoopAAlertWp5"
        Me.cboLoopAAlertWp5.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopAAlertWp5.TabIndex = 113
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label165.ForeColor = System.Drawing.Color.Black
        Me.Label165.Location = New System.Drawing.Point(19, 33)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(134, 13)
        Me.Label165.TabIndex = 112
        Me.Label165.Text = "WP5 Slew Rate (59h) [2:0]"
        Me.Label165.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlLoopAWp4
        '
        Me.pnlLoopAWp4.Controls.Add(Me.Label170)
        Me.pnlLoopAWp4.Controls.Add(Me.Label169)
        Me.pnlLoopAWp4.Controls.Add(Me.PanelcboLoopASlewRateWp4)
        Me.pnlLoopAWp4.Controls.Add(Me.PanelcboLoopAAlertWp4)
        Me.pnlLoopAWp4.Enabled = False
        Me.pnlLoopAWp4.Location = New System.Drawing.Point(428, 23)
        Me.pnlLoopAWp4.Name = "pnlLoopAWp4"
        Me.pnlLoopAWp4.Size = New System.Drawing.Size(398, 53)
        Me.pnlLoopAWp4.TabIndex = 133
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label170.ForeColor = System.Drawing.Color.Black
        Me.Label170.Location = New System.Drawing.Point(64, 8)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(97, 13)
        Me.Label170.TabIndex = 102
        Me.Label170.Text = "WP4 Alert (59h) [7]"
        Me.Label170.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label169.ForeColor = System.Drawing.Color.Black
        Me.Label169.Location = New System.Drawing.Point(20, 33)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(134, 13)
        Me.Label169.TabIndex = 105
        Me.Label169.Text = "WP4 Slew Rate (59h) [6:4]"
        Me.Label169.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelcboLoopASlewRateWp4
        '
        Me.PanelcboLoopASlewRateWp4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    End Sub

End Class
