Partial Class SierraBVR14
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.Label168.Location = New System.Drawing.Point(618, 17)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(14, 13)
        Me.Label168.TabIndex = 107
        Me.Label168.Text = "V"
        '
        'cboLoopAAlertWp4
        '
        Me.cboLoopAAlertWp4.BackColor = System.Drawing.Color.White
        Me.cboLoopAAlertWp4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAlertWp4.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAAlertWp4.FormattingEnabled = True
        Me.cboLoopAAlertWp4.Items.AddRange(New Object() {"Alert is disabled", "Enabled if and only WPx VID > 00h"})
        Me.cboLoopAAlertWp4.Location = New System.Drawing.Point(169, 3)
        Me.cboLoopAAlertWp4.Name = "cboLoopAAlertWp4"
        Me.cboLoopAAlertWp4.Size = New System.Drawing.Size(193, 21)
        Me.cboLoopAAlertWp4.TabIndex = 106
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label169.ForeColor = System.Drawing.Color.Blue
        Me.Label169.Location = New System.Drawing.Point(7, 33)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(159, 13)
        Me.Label169.TabIndex = 105
        Me.Label169.Text = "WP4 Slew Rate (59h) [6:4]"
        Me.Label169.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopASlewRateWp4
        '
        Me.cboLoopASlewRateWp4.BackColor = System.Drawing.Color.White
        Me.cboLoopASlewRateWp4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASlewRateWp4.ForeColor = System.Drawing.Color.Black
        Me.cboLoopASlewRateWp4.FormattingEnabled = True
        Me.cboLoopASlewRateWp4.Items.AddRange(New Object() {"Fast Slew Rate", "Fast Slew Rate / 2", "Fast Slew Rate / 4", "Fast Slew Rate / 8", "Fast Slew Rate / 16", "Slow Slew Rate", "Decay"})
        Me.cboLoopASlewRateWp4.Location = New System.Drawing.Point(169, 29)
        Me.cboLoopASlewRateWp4.Name = "cboLoopASlewRateWp4"
        Me.cboLoopASlewRateWp4.Size = New System.Drawing.Size(193, 21)
        Me.cboLoopASlewRateWp4.TabIndex = 104
        '
        'txtLoopAWp4
        '
        Me.txtLoopAWp4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAWp4.Location = New System.Drawing.Point(549, 13)
        Me.txtLoopAWp4.Name = "txtLoopAWp4"
        Me.txtLoopAWp4.ReadOnly = True
        Me.txtLoopAWp4.Size = New System.Drawing.Size(66, 20)
        Me.txtLoopAWp4.TabIndex = 103
        Me.txtLoopAWp4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label170.ForeColor = System.Drawing.Color.Blue
        Me.Label170.Location = New System.Drawing.Point(51, 8)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(116, 13)
        Me.Label170.TabIndex = 102
        Me.Label170.Text = "WP4 Alert (59h) [7]"
        Me.Label170.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label171.ForeColor = System.Drawing.Color.Blue
        Me.Label171.Location = New System.Drawing.Point(479, 17)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(68, 13)
        Me.Label171.TabIndex = 101
        Me.Label171.Text = "WP4 (3Eh)"
        Me.Label171.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(241, 243)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(14, 13)
        Me.Label9.TabIndex = 100
        Me.Label9.Text = "V"
        '
        'txtLoopAWp3
        '
        Me.txtLoopAWp3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAWp3.Location = New System.Drawing.Point(172, 239)
        Me.txtLoopAWp3.Name = "txtLoopAWp3"
        Me.txtLoopAWp3.ReadOnly = True
        Me.txtLoopAWp3.Size = New System.Drawing.Size(66, 20)
        Me.txtLoopAWp3.TabIndex = 96
        Me.txtLoopAWp3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(102, 243)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(69, 13)
        Me.Label12.TabIndex = 94
        Me.Label12.Text = "WP3 (3Dh)"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(241, 167)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(14, 13)
        Me.Label13.TabIndex = 93
        Me.Label13.Text = "V"
        '
        'txtLoopAWp2
        '
        Me.txtLoopAWp2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAWp2.Location = New System.Drawing.Point(172, 163)
        Me.txtLoopAWp2.Name = "txtLoopAWp2"
        Me.txtLoopAWp2.ReadOnly = True
        Me.txtLoopAWp2.Size = New System.Drawing.Size(66, 20)
        Me.txtLoopAWp2.TabIndex = 89
        Me.txtLoopAWp2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(102, 167)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(68, 13)
        Me.Label17.TabIndex = 87
        Me.Label17.Text = "WP2 (3Ch)"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(241, 91)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(14, 13)
        Me.Label5.TabIndex = 86
        Me.Label5.Text = "V"
        '
        'txtLoopAWp1
        '
        Me.txtLoopAWp1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAWp1.Location = New System.Drawing.Point(172, 87)
        Me.txtLoopAWp1.Name = "txtLoopAWp1"
        Me.txtLoopAWp1.ReadOnly = True
        Me.txtLoopAWp1.Size = New System.Drawing.Size(66, 20)
        Me.txtLoopAWp1.TabIndex = 82
        Me.txtLoopAWp1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(102, 91)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 13)
        Me.Label8.TabIndex = 80
        Me.Label8.Text = "WP1 (3Bh)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(241, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 13)
        Me.Label4.TabIndex = 79
        Me.Label4.Text = "V"
        '
        'txtLoopAWp0
        '
        Me.txtLoopAWp0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAWp0.Location = New System.Drawing.Point(172, 13)
        Me.txtLoopAWp0.Name = "txtLoopAWp0"
        Me.txtLoopAWp0.ReadOnly = True
        Me.txtLoopAWp0.Size = New System.Drawing.Size(66, 20)
        Me.txtLoopAWp0.TabIndex = 75
        Me.txtLoopAWp0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(102, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 73
        Me.Label3.Text = "WP0 (3Ah)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlLoopAWp1
        '
        Me.pnlLoopAWp1.Controls.Add(Me.cboLoopAAlertWp1)
        Me.pnlLoopAWp1.Controls.Add(Me.Label7)
        Me.pnlLoopAWp1.Controls.Add(Me.cboLoopASlewRateWp1)
        Me.pnlLoopAWp1.Controls.Add(Me.Label6)
        Me.pnlLoopAWp1.Enabled = False
        Me.pnlLoopAWp1.Location = New System.Drawing.Point(6, 108)
        Me.pnlLoopAWp1.Name = "pnlLoopAWp1"
        Me.pnlLoopAWp1.Size = New System.Drawing.Size(365, 52)
        Me.pnlLoopAWp1.TabIndex = 134
        '
        'cboLoopAAlertWp1
        '
        Me.cboLoopAAlertWp1.BackColor = System.Drawing.Color.White
        Me.cboLoopAAlertWp1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAlertWp1.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAAlertWp1.FormattingEnabled = True
        Me.cboLoopAAlertWp1.Items.AddRange(New Object() {"Alert is disabled", "Enabled if and only WPx VID > 00h"})
        Me.cboLoopAAlertWp1.Location = New System.Drawing.Point(166, 3)
        Me.cboLoopAAlertWp1.Name = "cboLoopAAlertWp1"
        Me.cboLoopAAlertWp1.Size = New System.Drawing.Size(195, 21)
        Me.cboLoopAAlertWp1.TabIndex = 85
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(48, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(116, 13)
        Me.Label7.TabIndex = 81
        Me.Label7.Text = "WP1 Alert (57h) [3]"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopASlewRateWp1
        '
        Me.cboLoopASlewRateWp1.BackColor = System.Drawing.Color.White
        Me.cboLoopASlewRateWp1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASlewRateWp1.ForeColor = System.Drawing.Color.Black
        Me.cboLoopASlewRateWp1.FormattingEnabled = True
        Me.cboLoopASlewRateWp1.Items.AddRange(New Object() {"Fast Slew Rate", "Fast Slew Rate / 2", "Fast Slew Rate / 4", "Fast Slew Rate / 8", "Fast Slew Rate / 16", "Slow Slew Rate", "Decay"})
        Me.cboLoopASlewRateWp1.Location = New System.Drawing.Point(166, 29)
        Me.cboLoopASlewRateWp1.Name = "cboLoopASlewRateWp1"
        Me.cboLoopASlewRateWp1.Size = New System.Drawing.Size(195, 21)
        Me.cboLoopASlewRateWp1.TabIndex = 83
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(4, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(159, 13)
        Me.Label6.TabIndex = 84
        Me.Label6.Text = "WP1 Slew Rate (57h) [2:0]"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlLoopAWp2
        '
        Me.pnlLoopAWp2.Controls.Add(Me.cboLoopAAlertWp2)
        Me.pnlLoopAWp2.Controls.Add(Me.Label15)
        Me.pnlLoopAWp2.Controls.Add(Me.cboLoopASlewRateWp2)
        Me.pnlLoopAWp2.Controls.Add(Me.Label14)
        Me.pnlLoopAWp2.Enabled = False
        Me.pnlLoopAWp2.Location = New System.Drawing.Point(6, 186)
        Me.pnlLoopAWp2.Name = "pnlLoopAWp2"
        Me.pnlLoopAWp2.Size = New System.Drawing.Size(365, 52)
        Me.pnlLoopAWp2.TabIndex = 133
        '
        'cboLoopAAlertWp2
        '
        Me.cboLoopAAlertWp2.BackColor = System.Drawing.Color.White
        Me.cboLoopAAlertWp2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAlertWp2.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAAlertWp2.FormattingEnabled = True
        Me.cboLoopAAlertWp2.Items.AddRange(New Object() {"Alert is disabled", "Enabled if and only WPx VID > 00h"})
        Me.cboLoopAAlertWp2.Location = New System.Drawing.Point(166, 3)
        Me.cboLoopAAlertWp2.Name = "cboLoopAAlertWp2"
        Me.cboLoopAAlertWp2.Size = New System.Drawing.Size(195, 21)
        Me.cboLoopAAlertWp2.TabIndex = 92
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(48, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(116, 13)
        Me.Label15.TabIndex = 88
        Me.Label15.Text = "WP2 Alert (58h) [7]"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopASlewRateWp2
        '
        Me.cboLoopASlewRateWp2.BackColor = System.Drawing.Color.White
        Me.cboLoopASlewRateWp2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASlewRateWp2.ForeColor = System.Drawing.Color.Black
        Me.cboLoopASlewRateWp2.FormattingEnabled = True
        Me.cboLoopASlewRateWp2.Items.AddRange(New Object() {"Fast Slew Rate", "Fast Slew Rate / 2", "Fast Slew Rate / 4", "Fast Slew Rate / 8", "Fast Slew Rate / 16", "Slow Slew Rate", "Decay"})
        Me.cboLoopASlewRateWp2.Location = New System.Drawing.Point(166, 29)
        Me.cboLoopASlewRateWp2.Name = "cboLoopASlewRateWp2"
        Me.cboLoopASlewRateWp2.Size = New System.Drawing.Size(195, 21)
        Me.cboLoopASlewRateWp2.TabIndex = 90
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(4, 33)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(159, 13)
        Me.Label14.TabIndex = 91
        Me.Label14.Text = "WP2 Slew Rate (58h) [6:4]"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlLoopAWp3
        '
        Me.pnlLoopAWp3.Controls.Add(Me.cboLoopAAlertWp3)
        Me.pnlLoopAWp3.Controls.Add(Me.Label11)
        Me.pnlLoopAWp3.Controls.Add(Me.cboLoopASlewRateWp3)
        Me.pnlLoopAWp3.Controls.Add(Me.Label10)
        Me.pnlLoopAWp3.Enabled = False
        Me.pnlLoopAWp3.Location = New System.Drawing.Point(6, 262)
        Me.pnlLoopAWp3.Name = "pnlLoopAWp3"
        Me.pnlLoopAWp3.Size = New System.Drawing.Size(365, 52)
        Me.pnlLoopAWp3.TabIndex = 133
        '
        'cboLoopAAlertWp3
        '
        Me.cboLoopAAlertWp3.BackColor = System.Drawing.Color.White
        Me.cboLoopAAlertWp3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAlertWp3.ForeColor = System.Drawing.Color.Black
        Me.cboLoopAAlertWp3.FormattingEnabled = True
        Me.cboLoopAAlertWp3.Items.AddRange(New Object() {"Alert is disabled", "Enabled if and only WPx VID > 00h"})
        Me.cboLoopAAlertWp3.Location = New System.Drawing.Point(166, 3)
        Me.cboLoopAAlertWp3.Name = "cboLoopAAlertWp3"
        Me.cboLoopAAlertWp3.Size = New System.Drawing.Size(195, 21)
        Me.cboLoopAAlertWp3.TabIndex = 99
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(48, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(116, 13)
        Me.Label11.TabIndex = 95
        Me.Label11.Text = "WP3 Alert (58h) [3]"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopASlewRateWp3
        '
        Me.cboLoopASlewRateWp3.BackColor = System.Drawing.Color.White
        Me.cboLoopASlewRateWp3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASlewRateWp3.ForeColor = System.Drawing.Color.Black
        Me.cboLoopASlewRateWp3.FormattingEnabled = True
        Me.cboLoopASlewRateWp3.Items.AddRange(New Object() {"Fast Slew Rate", "Fast Slew Rate / 2", "Fast Slew Rate / 4", "Fast Slew Rate / 8", "Fast Slew Rate / 16", "Slow Slew Rate", "Decay"})
        Me.cboLoopASlewRateWp3.Location = New System.Drawing.Point(166, 29)
        Me.cboLoopASlewRateWp3.Name = "cboLoopASlewRateWp3"
        Me.cboLoopASlewRateWp3.Size = New System.Drawing.Size(195, 21)
        Me.cboLoopASlewRateWp3.TabIndex = 97
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(4, 33)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(159, 13)
        Me.Label10.TabIndex = 98
        Me.Label10.Text = "WP3 Slew Rate (58h) [2:0]"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlLoopAWp7
        '
        Me.pnlLoopAWp7.Controls.Add(Me.cboLoopAAlertWp7)
        Me.pnlLoopAWp7.Controls.Add(Me.Label20)
        Me.pnlLoopAWp7.Controls.Add(Me.cboLoopASlewRateWp7)
        Me.pnlLoopAWp7.Controls.Add(Me.Label19)
        Me.pnlLoopAWp7.Enabled = False
        Me.pnlLoopAWp7.Location = New System.Drawing.Point(380, 262)
        Me.pnlLoopAWp7.Name = "pnlLoopAWp7"
        Me.pnlLoopAWp7.Size = New System.Drawing.Size(368, 53)
        Me.pnlLoopAWp7.TabIndex = 133
        '
        'pnlLoopAWp6
        '
        Me.pnlLoopAWp6.Controls.Add(Me.cboLoopAAlertWp6)
        Me.pnlLoopAWp6.Controls.Add(Me.Label162)
        Me.pnlLoopAWp6.Controls.Add(Me.cboLoopASlewRateWp6)
        Me.pnlLoopAWp6.Controls.Add(Me.Label161)
        Me.pnlLoopAWp6.Enabled = False
        Me.pnlLoopAWp6.Location = New System.Drawing.Point(380, 186)
        Me.pnlLoopAWp6.Name = "pnlLoopAWp6"
        Me.pnlLoopAWp6.Size = New System.Drawing.Size(368, 53)
        Me.pnlLoopAWp6.TabIndex = 133
        '
        'pnlLoopAWp5
        '
        Me.pnlLoopAWp5.Controls.Add(Me.cboLoopAAlertWp5)
        Me.pnlLoopAWp5.Controls.Add(Me.Label166)
        Me.pnlLoopAWp5.Controls.Add(Me.cboLoopASlewRateWp5)
        Me.pnlLoopAWp5.Controls.Add(Me.Label165)
        Me.pnlLoopAWp5.Enabled = False
        Me.pnlLoopAWp5.Location = New System.Drawing.Point(380, 110)
        Me.pnlLoopAWp5.Name = "pnlLoopAWp5"
        Me.pnlLoopAWp5.Size = New System.Drawing.Size(368, 53)
        Me.pnlLoopAWp5.TabIndex = 133
        '
        'pnlLoopAWp4
        '
        Me.pnlLoopAWp4.Controls.Add(Me.cboLoopAAlertWp4)
        Me.pnlLoopAWp4.Controls.Add(Me.Label170)
        Me.pnlLoopAWp4.Controls.Add(Me.cboLoopASlewRateWp4)
        Me.pnlLoopAWp4.Controls.Add(Me.Label169)
        Me.pnlLoopAWp4.Enabled = False
        Me.pnlLoopAWp4.Location = New System.Drawing.Point(380, 34)
        Me.pnlLoopAWp4.Name = "pnlLoopAWp4"
        Me.pnlLoopAWp4.Size = New System.Drawing.Size(368, 53)
        Me.pnlLoopAWp4.TabIndex = 133
        '
        'tabLoopB
        '
        Me.tabLoopB.BackColor = System.Drawing.Color.Azure
        Me.tabLoopB.Controls.Add(Me.tbcLoopB)
        Me.tabLoopB.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopB.Name = "tabLoopB"
        Me.tabLoopB.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopB.Size = New System.Drawing.Size(774, 463)
        Me.tabLoopB.TabIndex = 1
        Me.tabLoopB.Text = "Loop B"
        '
        'tbcLoopB
        '
        Me.tbcLoopB.Controls.Add(Me.tabLoopBSvidSetting)
        Me.tbcLoopB.Controls.Add(Me.tabLoopBSVIDEmulator)
        Me.tbcLoopB.Controls.Add(Me.tabLoopBAlertWp0)
        Me.tbcLoopB.Location = New System.Drawing.Point(6, 13)
        Me.tbcLoopB.Name = "tbcLoopB"
        Me.tbcLoopB.SelectedIndex = 0
        Me.tbcLoopB.Size = New System.Drawing.Size(765, 434)
        Me.tbcLoopB.TabIndex = 1
        '
        'tabLoopBSvidSetting
        '
        Me.tabLoopBSvidSetting.Controls.Add(Me.nudLoopBMaxVidOffset)
        Me.tabLoopBSvidSetting.Controls.Add(Me.Label175)
        Me.tabLoopBSvidSetting.Controls.Add(Me.Label176)
        Me.tabLoopBSvidSetting.Controls.Add(Me.GroupBox7)
        Me.tabLoopBSvidSetting.Controls.Add(Me.cboLoopBVidSettingBehavior)
        Me.tabLoopBSvidSetting.Controls.Add(Me.Label217)
        Me.tabLoopBSvidSetting.Controls.Add(Me.cboLoopBSetVidFastBehavior)
        Me.tabLoopBSvidSetting.Controls.Add(Me.cboLoopBSetVid0vBehavior)
        Me.tabLoopBSvidSetting.Controls.Add(Me.Label219)
        Me.tabLoopBSvidSetting.Controls.Add(Me.Label220)
        Me.tabLoopBSvidSetting.Controls.Add(Me.chkLoopBEnableVidReject)
        Me.tabLoopBSvidSetting.Controls.Add(Me.cboLoopBIoutScaling)
        Me.tabLoopBSvidSetting.Controls.Add(Me.Label88)
        Me.tabLoopBSvidSetting.Controls.Add(Me.cboLoopBAllCallSelection)
        Me.tabLoopBSvidSetting.Controls.Add(Me.Label89)
        Me.tabLoopBSvidSetting.Controls.Add(Me.cboLoopBVIDTable)
        Me.tabLoopBSvidSetting.Controls.Add(Me.Label90)
        Me.tabLoopBSvidSetting.Controls.Add(Me.GroupBox12)
        Me.tabLoopBSvidSetting.Controls.Add(Me.GroupBox13)
        Me.tabLoopBSvidSetting.Controls.Add(Me.GroupBox14)
        Me.tabLoopBSvidSetting.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopBSvidSetting.Name = "tabLoopBSvidSetting"
        Me.tabLoopBSvidSetting.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopBSvidSetting.Size = New System.Drawing.Size(757, 408)
        Me.tabLoopBSvidSetting.TabIndex = 1
        Me.tabLoopBSvidSetting.Text = "Platform Performance & Identification Register       "
        Me.tabLoopBSvidSetting.UseVisualStyleBackColor = True
        '
        'nudLoopBMaxVidOffset
        '
        Me.nudLoopBMaxVidOffset.DecimalPlaces = 3
        Me.nudLoopBMaxVidOffset.Location = New System.Drawing.Point(648, 103)
        Me.nudLoopBMaxVidOffset.Name = "nudLoopBMaxVidOffset"
        Me.nudLoopBMaxVidOffset.Size = New System.Drawing.Size(65, 20)
        Me.nudLoopBMaxVidOffset.TabIndex = 84
        Me.nudLoopBMaxVidOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBMaxVidOffset.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.Location = New System.Drawing.Point(717, 106)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(14, 13)
        Me.Label175.TabIndex = 85
        Me.Label175.Text = "V"
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.Location = New System.Drawing.Point(558, 106)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(88, 13)
        Me.Label176.TabIndex = 83
        Me.Label176.Text = "Max VID + Offset"
        Me.Label176.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cboLoopBPoutSource)
        Me.GroupBox7.Controls.Add(Me.Label221)
        Me.GroupBox7.Controls.Add(Me.cboLoopBIoutSource)
        Me.GroupBox7.Controls.Add(Me.cboLoopBVoutSource)
        Me.GroupBox7.Controls.Add(Me.Label222)
        Me.GroupBox7.Controls.Add(Me.Label223)
        Me.GroupBox7.Location = New System.Drawing.Point(590, 285)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(147, 110)
        Me.GroupBox7.TabIndex = 82
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "SVID Telemetry Source"
        '
        'cboLoopBPoutSource
        '
        Me.cboLoopBPoutSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBPoutSource.FormattingEnabled = True
        Me.cboLoopBPoutSource.Items.AddRange(New Object() {"Block Size", "Slow Filter"})
        Me.cboLoopBPoutSource.Location = New System.Drawing.Point(44, 76)
        Me.cboLoopBPoutSource.Name = "cboLoopBPoutSource"
        Me.cboLoopBPoutSource.Size = New System.Drawing.Size(79, 21)
        Me.cboLoopBPoutSource.TabIndex = 65
        '
        'Label221
        '
        Me.Label221.AutoSize = True
        Me.Label221.Location = New System.Drawing.Point(13, 23)
        Me.Label221.Name = "Label221"
        Me.Label221.Size = New System.Drawing.Size(29, 13)
        Me.Label221.TabIndex = 59
        Me.Label221.Text = "Vout"
        Me.Label221.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopBIoutSource
        '
        Me.cboLoopBIoutSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBIoutSource.FormattingEnabled = True
        Me.cboLoopBIoutSource.Items.AddRange(New Object() {"Block Size", "Slow Filter"})
        Me.cboLoopBIoutSource.Location = New System.Drawing.Point(44, 49)
        Me.cboLoopBIoutSource.Name = "cboLoopBIoutSource"
        Me.cboLoopBIoutSource.Size = New System.Drawing.Size(79, 21)
        Me.cboLoopBIoutSource.TabIndex = 64
        '
        'cboLoopBVoutSource
        '
        Me.cboLoopBVoutSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVoutSource.FormattingEnabled = True
        Me.cboLoopBVoutSource.Items.AddRange(New Object() {"Block Size", "Slow Filter"})
        Me.cboLoopBVoutSource.Location = New System.Drawing.Point(44, 22)
        Me.cboLoopBVoutSource.Name = "cboLoopBVoutSource"
        Me.cboLoopBVoutSource.Size = New System.Drawing.Size(79, 21)
        Me.cboLoopBVoutSource.TabIndex = 63
        '
        'Label222
        '
        Me.Label222.AutoSize = True
        Me.Label222.Location = New System.Drawing.Point(17, 51)
        Me.Label222.Name = "Label222"
        Me.Label222.Size = New System.Drawing.Size(25, 13)
        Me.Label222.TabIndex = 56
        Me.Label222.Text = "Iout"
        Me.Label222.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label223
        '
        Me.Label223.AutoSize = True
        Me.Label223.Location = New System.Drawing.Point(13, 78)
        Me.Label223.Name = "Label223"
        Me.Label223.Size = New System.Drawing.Size(29, 13)
        Me.Label223.TabIndex = 53
        Me.Label223.Text = "Pout"
        Me.Label223.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopBVidSettingBehavior
        '
        Me.cboLoopBVidSettingBehavior.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVidSettingBehavior.FormattingEnabled = True
        Me.cboLoopBVidSettingBehavior.Items.AddRange(New Object() {"VID code only", "VID code + Offset"})
        Me.cboLoopBVidSettingBehavior.Location = New System.Drawing.Point(536, 244)
        Me.cboLoopBVidSettingBehavior.Name = "cboLoopBVidSettingBehavior"
        Me.cboLoopBVidSettingBehavior.Size = New System.Drawing.Size(177, 21)
        Me.cboLoopBVidSettingBehavior.TabIndex = 81
        '
        'Label217
        '
        Me.Label217.AutoSize = True
        Me.Label217.Location = New System.Drawing.Point(537, 229)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New System.Drawing.Size(133, 13)
        Me.Label217.TabIndex = 80
        Me.Label217.Text = "VID Setting (31h) Behavior"
        Me.Label217.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopBSetVidFastBehavior
        '
        Me.cboLoopBSetVidFastBehavior.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSetVidFastBehavior.FormattingEnabled = True
        Me.cboLoopBSetVidFastBehavior.Items.AddRange(New Object() {"Fast slew rate", "Slow slew rate"})
        Me.cboLoopBSetVidFastBehavior.Location = New System.Drawing.Point(536, 198)
        Me.cboLoopBSetVidFastBehavior.Name = "cboLoopBSetVidFastBehavior"
        Me.cboLoopBSetVidFastBehavior.Size = New System.Drawing.Size(177, 21)
        Me.cboLoopBSetVidFastBehavior.TabIndex = 79
        '
        'cboLoopBSetVid0vBehavior
        '
        Me.cboLoopBSetVid0vBehavior.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSetVid0vBehavior.FormattingEnabled = True
        Me.cboLoopBSetVid0vBehavior.Items.AddRange(New Object() {"Always used Decay", "Follow Command"})
        Me.cboLoopBSetVid0vBehavior.Location = New System.Drawing.Point(536, 151)
        Me.cboLoopBSetVid0vBehavior.Name = "cboLoopBSetVid0vBehavior"
        Me.cboLoopBSetVid0vBehavior.Size = New System.Drawing.Size(177, 21)
        Me.cboLoopBSetVid0vBehavior.TabIndex = 78
        '
        'Label219
        '
        Me.Label219.AutoSize = True
        Me.Label219.Location = New System.Drawing.Point(533, 133)
        Me.Label219.Name = "Label219"
        Me.Label219.Size = New System.Drawing.Size(113, 13)
        Me.Label219.TabIndex = 75
        Me.Label219.Text = "SetVID to 0V behavior"
        Me.Label219.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label220
        '
        Me.Label220.AutoSize = True
        Me.Label220.Location = New System.Drawing.Point(537, 182)
        Me.Label220.Name = "Label220"
        Me.Label220.Size = New System.Drawing.Size(109, 13)
        Me.Label220.TabIndex = 74
        Me.Label220.Text = "SetVID Fast Behavior"
        Me.Label220.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkLoopBEnableVidReject
        '
        Me.chkLoopBEnableVidReject.Location = New System.Drawing.Point(42, 354)
        Me.chkLoopBEnableVidReject.Name = "chkLoopBEnableVidReject"
        Me.chkLoopBEnableVidReject.Size = New System.Drawing.Size(193, 41)
        Me.chkLoopBEnableVidReject.TabIndex = 6
        Me.chkLoopBEnableVidReject.Text = "Enabled VID Reject if SVID+Offset is higher than Vout Max"
        Me.chkLoopBEnableVidReject.UseVisualStyleBackColor = True
        '
        'cboLoopBIoutScaling
        '
        Me.cboLoopBIoutScaling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBIoutScaling.FormattingEnabled = True
        Me.cboLoopBIoutScaling.Items.AddRange(New Object() {"100%", "98.83%", "97.66%", "96.49%", "95.32%", "94.15%", "92.98%", "91.81%", "90.64%", "89.47%", "88.30%", "87.13%", "85.96%", "84.79%", "83.62%", "82.45%"})
        Me.cboLoopBIoutScaling.Location = New System.Drawing.Point(648, 75)
        Me.cboLoopBIoutScaling.Name = "cboLoopBIoutScaling"
        Me.cboLoopBIoutScaling.Size = New System.Drawing.Size(83, 21)
        Me.cboLoopBIoutScaling.TabIndex = 5
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(516, 78)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(126, 13)
        Me.Label88.TabIndex = 61
        Me.Label88.Text = "SVID Iout Report Scaling"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopBAllCallSelection
        '
        Me.cboLoopBAllCallSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAllCallSelection.FormattingEnabled = True
        Me.cboLoopBAllCallSelection.Items.AddRange(New Object() {"No AllCall", "Addr 0xF", "Addr 0xE", "Both Addr 0xE & 0xF"})
        Me.cboLoopBAllCallSelection.Location = New System.Drawing.Point(601, 49)
        Me.cboLoopBAllCallSelection.Name = "cboLoopBAllCallSelection"
        Me.cboLoopBAllCallSelection.Size = New System.Drawing.Size(130, 21)
        Me.cboLoopBAllCallSelection.TabIndex = 4
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(514, 52)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(82, 13)
        Me.Label89.TabIndex = 59
        Me.Label89.Text = "AllCall Selection"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopBVIDTable
        '
        Me.cboLoopBVIDTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVIDTable.FormattingEnabled = True
        Me.cboLoopBVIDTable.Items.AddRange(New Object() {"10mV (VR12.5, VR13)", "5mV", "10mV (IMVP9)"})
        Me.cboLoopBVIDTable.Location = New System.Drawing.Point(601, 22)
        Me.cboLoopBVIDTable.Name = "cboLoopBVIDTable"
        Me.cboLoopBVIDTable.Size = New System.Drawing.Size(130, 21)
        Me.cboLoopBVIDTable.TabIndex = 3
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(538, 26)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(55, 13)
        Me.Label90.TabIndex = 57
        Me.Label90.Text = "VID Table"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.cboLoopBDefaultLockVid)
        Me.GroupBox12.Controls.Add(Me.Label91)
        Me.GroupBox12.Controls.Add(Me.cboLoopBDefaultSetVid0v)
        Me.GroupBox12.Controls.Add(Me.Label92)
        Me.GroupBox12.Location = New System.Drawing.Point(287, 319)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(280, 77)
        Me.GroupBox12.TabIndex = 2
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Default Multi-VR Config (34h)"
        '
        'cboLoopBDefaultLockVid
        '
        Me.cboLoopBDefaultLockVid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBDefaultLockVid.FormattingEnabled = True
        Me.cboLoopBDefaultLockVid.Items.AddRange(New Object() {"Unlocked", "Locked"})
        Me.cboLoopBDefaultLockVid.Location = New System.Drawing.Point(133, 46)
        Me.cboLoopBDefaultLockVid.Name = "cboLoopBDefaultLockVid"
        Me.cboLoopBDefaultLockVid.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopBDefaultLockVid.TabIndex = 1
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(37, 50)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(89, 13)
        Me.Label91.TabIndex = 55
        Me.Label91.Text = "b1: Lock VID/PS"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopBDefaultSetVid0v
        '
        Me.cboLoopBDefaultSetVid0v.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBDefaultSetVid0v.FormattingEnabled = True
        Me.cboLoopBDefaultSetVid0v.Items.AddRange(New Object() {"VR_Ready De-assert", "VR_Ready Assert"})
        Me.cboLoopBDefaultSetVid0v.Location = New System.Drawing.Point(133, 19)
        Me.cboLoopBDefaultSetVid0v.Name = "cboLoopBDefaultSetVid0v"
        Me.cboLoopBDefaultSetVid0v.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopBDefaultSetVid0v.TabIndex = 0
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(11, 22)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(116, 13)
        Me.Label92.TabIndex = 53
        Me.Label92.Text = "b0: When SetVID 0.0V"
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.txtLoopBNegVrenAct)
        Me.GroupBox13.Controls.Add(Me.Label123)
        Me.GroupBox13.Controls.Add(Me.txtLoopBNegVrenSup)
        Me.GroupBox13.Controls.Add(Me.Label154)
        Me.GroupBox13.Controls.Add(Me.txtLoopBPhshedAct)
        Me.GroupBox13.Controls.Add(Me.Label210)
        Me.GroupBox13.Controls.Add(Me.txtLoopBPhshedSup)
        Me.GroupBox13.Controls.Add(Me.Label211)
        Me.GroupBox13.Controls.Add(Me.txtLoopBPwrStateSup)
        Me.GroupBox13.Controls.Add(Me.Label212)
        Me.GroupBox13.Controls.Add(Me.txtLoopBExpAccuracy)
        Me.GroupBox13.Controls.Add(Me.Label213)
        Me.GroupBox13.Controls.Add(Me.txtLoopBHighPwr)
        Me.GroupBox13.Controls.Add(Me.Label214)
        Me.GroupBox13.Controls.Add(Me.txtLoopBExtendedCapacity)
        Me.GroupBox13.Controls.Add(Me.Label215)
        Me.GroupBox13.Controls.Add(Me.txtLoopBCapacity)
        Me.GroupBox13.Controls.Add(Me.Label216)
        Me.GroupBox13.Controls.Add(Me.cboLoopBProtocolID)
        Me.GroupBox13.Controls.Add(Me.Label93)
        Me.GroupBox13.Location = New System.Drawing.Point(287, 6)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(223, 298)
        Me.GroupBox13.TabIndex = 1
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Identification Register (HEX)"
        '
        'txtLoopBNegVrenAct
        '
        Me.txtLoopBNegVrenAct.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBNegVrenAct.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBNegVrenAct.Location = New System.Drawing.Point(142, 266)
        Me.txtLoopBNegVrenAct.Name = "txtLoopBNegVrenAct"
        Me.txtLoopBNegVrenAct.ReadOnly = True
        Me.txtLoopBNegVrenAct.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopBNegVrenAct.TabIndex = 90
        Me.txtLoopBNegVrenAct.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(26, 270)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(114, 13)
        Me.Label123.TabIndex = 89
        Me.Label123.Text = "NEGVREN_ACT (55h)"
        Me.Label123.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopBNegVrenSup
        '
        Me.txtLoopBNegVrenSup.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBNegVrenSup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBNegVrenSup.Location = New System.Drawing.Point(142, 242)
        Me.txtLoopBNegVrenSup.Name = "txtLoopBNegVrenSup"
        Me.txtLoopBNegVrenSup.ReadOnly = True
        Me.txtLoopBNegVrenSup.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopBNegVrenSup.TabIndex = 88
        Me.txtLoopBNegVrenSup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Location = New System.Drawing.Point(25, 246)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(115, 13)
        Me.Label154.TabIndex = 87
        Me.Label154.Text = "NEGVREN_SUP (54h)"
        Me.Label154.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopBPhshedAct
        '
        Me.txtLoopBPhshedAct.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBPhshedAct.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBPhshedAct.Location = New System.Drawing.Point(142, 218)
        Me.txtLoopBPhshedAct.Name = "txtLoopBPhshedAct"
        Me.txtLoopBPhshedAct.ReadOnly = True
        Me.txtLoopBPhshedAct.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopBPhshedAct.TabIndex = 86
        Me.txtLoopBPhshedAct.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label210
        '
        Me.Label210.AutoSize = True
        Me.Label210.Location = New System.Drawing.Point(34, 222)
        Me.Label210.Name = "Label210"
        Me.Label210.Size = New System.Drawing.Size(106, 13)
        Me.Label210.TabIndex = 85
        Me.Label210.Text = "PHSHED_ACT (53h)"
        Me.Label210.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopBPhshedSup
        '
        Me.txtLoopBPhshedSup.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBPhshedSup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBPhshedSup.Location = New System.Drawing.Point(142, 194)
        Me.txtLoopBPhshedSup.Name = "txtLoopBPhshedSup"
        Me.txtLoopBPhshedSup.ReadOnly = True
        Me.txtLoopBPhshedSup.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopBPhshedSup.TabIndex = 84
        Me.txtLoopBPhshedSup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label211
        '
        Me.Label211.AutoSize = True
        Me.Label211.Location = New System.Drawing.Point(33, 198)
        Me.Label211.Name = "Label211"
        Me.Label211.Size = New System.Drawing.Size(107, 13)
        Me.Label211.TabIndex = 83
        Me.Label211.Text = "PHSHED_SUP (52h)"
        Me.Label211.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopBPwrStateSup
        '
        Me.txtLoopBPwrStateSup.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBPwrStateSup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBPwrStateSup.Location = New System.Drawing.Point(142, 169)
        Me.txtLoopBPwrStateSup.Name = "txtLoopBPwrStateSup"
        Me.txtLoopBPwrStateSup.ReadOnly = True
        Me.txtLoopBPwrStateSup.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopBPwrStateSup.TabIndex = 82
        Me.txtLoopBPwrStateSup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label212
        '
        Me.Label212.AutoSize = True
        Me.Label212.Location = New System.Drawing.Point(17, 173)
        Me.Label212.Name = "Label212"
        Me.Label212.Size = New System.Drawing.Size(123, 13)
        Me.Label212.TabIndex = 81
        Me.Label212.Text = "PWRSTATE_SUP (51h)"
        Me.Label212.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopBExpAccuracy
        '
        Me.txtLoopBExpAccuracy.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBExpAccuracy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBExpAccuracy.Location = New System.Drawing.Point(142, 144)
        Me.txtLoopBExpAccuracy.Name = "txtLoopBExpAccuracy"
        Me.txtLoopBExpAccuracy.ReadOnly = True
        Me.txtLoopBExpAccuracy.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopBExpAccuracy.TabIndex = 80
        Me.txtLoopBExpAccuracy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label213
        '
        Me.Label213.AutoSize = True
        Me.Label213.Location = New System.Drawing.Point(21, 148)
        Me.Label213.Name = "Label213"
        Me.Label213.Size = New System.Drawing.Size(119, 13)
        Me.Label213.TabIndex = 79
        Me.Label213.Text = "EXP_ACCURACY (70h)"
        Me.Label213.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopBHighPwr
        '
        Me.txtLoopBHighPwr.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBHighPwr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBHighPwr.Location = New System.Drawing.Point(142, 118)
        Me.txtLoopBHighPwr.Name = "txtLoopBHighPwr"
        Me.txtLoopBHighPwr.ReadOnly = True
        Me.txtLoopBHighPwr.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopBHighPwr.TabIndex = 78
        Me.txtLoopBHighPwr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label214
        '
        Me.Label214.AutoSize = True
        Me.Label214.Location = New System.Drawing.Point(52, 122)
        Me.Label214.Name = "Label214"
        Me.Label214.Size = New System.Drawing.Size(88, 13)
        Me.Label214.TabIndex = 77
        Me.Label214.Text = "High_PWR (50h)"
        Me.Label214.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopBExtendedCapacity
        '
        Me.txtLoopBExtendedCapacity.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBExtendedCapacity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBExtendedCapacity.Location = New System.Drawing.Point(143, 92)
        Me.txtLoopBExtendedCapacity.Name = "txtLoopBExtendedCapacity"
        Me.txtLoopBExtendedCapacity.ReadOnly = True
        Me.txtLoopBExtendedCapacity.Size = New System.Drawing.Size(35, 20)
        Me.txtLoopBExtendedCapacity.TabIndex = 76
        Me.txtLoopBExtendedCapacity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label215
        '
        Me.Label215.AutoSize = True
        Me.Label215.Location = New System.Drawing.Point(18, 96)
        Me.Label215.Name = "Label215"
        Me.Label215.Size = New System.Drawing.Size(123, 13)
        Me.Label215.TabIndex = 75
        Me.Label215.Text = "Extended Capacity (09h)"
        Me.Label215.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopBCapacity
        '
        Me.txtLoopBCapacity.BackColor = System.Drawing.Color.White
        Me.txtLoopBCapacity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBCapacity.Location = New System.Drawing.Point(143, 66)
        Me.txtLoopBCapacity.MaxLength = 2
        Me.txtLoopBCapacity.Name = "txtLoopBCapacity"
        Me.txtLoopBCapacity.Size = New System.Drawing.Size(34, 20)
        Me.txtLoopBCapacity.TabIndex = 74
        Me.txtLoopBCapacity.Text = "0"
        Me.txtLoopBCapacity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label216
        '
        Me.Label216.AutoSize = True
        Me.Label216.Location = New System.Drawing.Point(60, 69)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New System.Drawing.Size(79, 13)
        Me.Label216.TabIndex = 73
        Me.Label216.Text = "Capability (06h)"
        Me.Label216.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopBProtocolID
        '
        Me.cboLoopBProtocolID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBProtocolID.FormattingEnabled = True
        Me.cboLoopBProtocolID.Items.AddRange(New Object() {"0x9 (VR14 with 5mV VID Table)", "0xA (VR14 with 10mV VID Table)", "0xB (Others)"})
        Me.cboLoopBProtocolID.Location = New System.Drawing.Point(14, 38)
        Me.cboLoopBProtocolID.Name = "cboLoopBProtocolID"
        Me.cboLoopBProtocolID.Size = New System.Drawing.Size(175, 21)
        Me.cboLoopBProtocolID.TabIndex = 0
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(11, 22)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(87, 13)
        Me.Label93.TabIndex = 53
        Me.Label93.Text = "Protocol ID (05h)"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label94)
        Me.GroupBox14.Controls.Add(Me.Label95)
        Me.GroupBox14.Controls.Add(Me.cboLoopBIccMaxResolution)
        Me.GroupBox14.Controls.Add(Me.cboLoopBPoutResolution)
        Me.GroupBox14.Controls.Add(Me.Label57)
        Me.GroupBox14.Controls.Add(Me.nudLoopBVoutFullScale)
        Me.GroupBox14.Controls.Add(Me.Label126)
        Me.GroupBox14.Controls.Add(Me.Label127)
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
        Me.GroupBox14.Size = New System.Drawing.Size(275, 336)
        Me.GroupBox14.TabIndex = 0
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Platform Performance Registers"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(205, 114)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(14, 13)
        Me.Label94.TabIndex = 62
        Me.Label94.Text = "A"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(40, 114)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(93, 13)
        Me.Label95.TabIndex = 61
        Me.Label95.Text = "Icc Max resolution"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopBIccMaxResolution
        '
        Me.cboLoopBIccMaxResolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBIccMaxResolution.Enabled = False
        Me.cboLoopBIccMaxResolution.FormattingEnabled = True
        Me.cboLoopBIccMaxResolution.Items.AddRange(New Object() {"1A", "2A", "4A"})
        Me.cboLoopBIccMaxResolution.Location = New System.Drawing.Point(136, 110)
        Me.cboLoopBIccMaxResolution.Name = "cboLoopBIccMaxResolution"
        Me.cboLoopBIccMaxResolution.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopBIccMaxResolution.TabIndex = 60
        '
        'cboLoopBPoutResolution
        '
        Me.cboLoopBPoutResolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBPoutResolution.FormattingEnabled = True
        Me.cboLoopBPoutResolution.Items.AddRange(New Object() {"1W", "2W", "4W"})
        Me.cboLoopBPoutResolution.Location = New System.Drawing.Point(136, 301)
        Me.cboLoopBPoutResolution.Name = "cboLoopBPoutResolution"
        Me.cboLoopBPoutResolution.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopBPoutResolution.TabIndex = 59
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(52, 305)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(82, 13)
        Me.Label57.TabIndex = 58
        Me.Label57.Text = "Pout Resolution"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopBVoutFullScale
        '
        Me.nudLoopBVoutFullScale.DecimalPlaces = 3
        Me.nudLoopBVoutFullScale.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudLoopBVoutFullScale.Location = New System.Drawing.Point(136, 275)
        Me.nudLoopBVoutFullScale.Maximum = New Decimal(New Integer() {65535, 0, 0, 131072})
        Me.nudLoopBVoutFullScale.Name = "nudLoopBVoutFullScale"
        Me.nudLoopBVoutFullScale.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBVoutFullScale.TabIndex = 54
        Me.nudLoopBVoutFullScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBVoutFullScale.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Location = New System.Drawing.Point(205, 279)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(14, 13)
        Me.Label126.TabIndex = 56
        Me.Label126.Text = "V"
        '
        'Label127
        '
        Me.Label127.Location = New System.Drawing.Point(3, 279)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(131, 13)
        Me.Label127.TabIndex = 55
        Me.Label127.Text = "Vout Full Scale (0Dh/0Eh)"
        Me.Label127.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnLoopBLoadlineSlope
        '
        Me.btnLoopBLoadlineSlope.Location = New System.Drawing.Point(230, 250)
        Me.btnLoopBLoadlineSlope.Name = "btnLoopBLoadlineSlope"
        Me.btnLoopBLoadlineSlope.Size = New System.Drawing.Size(38, 23)
        Me.btnLoopBLoadlineSlope.TabIndex = 7
        Me.btnLoopBLoadlineSlope.Text = "Edit"
        Me.btnLoopBLoadlineSlope.UseVisualStyleBackColor = True
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(205, 255)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(24, 13)
        Me.Label96.TabIndex = 47
        Me.Label96.Text = "mΩ"
        '
        'txtLoopBLoadlineSlope
        '
        Me.txtLoopBLoadlineSlope.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBLoadlineSlope.Enabled = False
        Me.txtLoopBLoadlineSlope.Location = New System.Drawing.Point(136, 252)
        Me.txtLoopBLoadlineSlope.Name = "txtLoopBLoadlineSlope"
        Me.txtLoopBLoadlineSlope.ReadOnly = True
        Me.txtLoopBLoadlineSlope.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopBLoadlineSlope.TabIndex = 46
        Me.txtLoopBLoadlineSlope.Text = "1.000"
        Me.txtLoopBLoadlineSlope.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label97
        '
        Me.Label97.Location = New System.Drawing.Point(22, 256)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(112, 13)
        Me.Label97.TabIndex = 45
        Me.Label97.Text = "Loadline Slope (23h)"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(205, 227)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(14, 13)
        Me.Label98.TabIndex = 44
        Me.Label98.Text = "V"
        '
        'Label99
        '
        Me.Label99.Location = New System.Drawing.Point(47, 227)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(87, 13)
        Me.Label99.TabIndex = 43
        Me.Label99.Text = "Vout Max (30h)"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopBVoutMax
        '
        Me.cboLoopBVoutMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVoutMax.FormattingEnabled = True
        Me.cboLoopBVoutMax.Location = New System.Drawing.Point(136, 223)
        Me.cboLoopBVoutMax.Name = "cboLoopBVoutMax"
        Me.cboLoopBVoutMax.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopBVoutMax.TabIndex = 6
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(205, 198)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(14, 13)
        Me.Label100.TabIndex = 41
        Me.Label100.Text = "V"
        '
        'Label101
        '
        Me.Label101.Location = New System.Drawing.Point(64, 198)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(70, 13)
        Me.Label101.TabIndex = 40
        Me.Label101.Text = "Vboot (26h)"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopBVboot
        '
        Me.cboLoopBVboot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVboot.FormattingEnabled = True
        Me.cboLoopBVboot.Location = New System.Drawing.Point(136, 194)
        Me.cboLoopBVboot.Name = "cboLoopBVboot"
        Me.cboLoopBVboot.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopBVboot.TabIndex = 5
        '
        'nudLoopBTolerance
        '
        Me.nudLoopBTolerance.Location = New System.Drawing.Point(136, 166)
        Me.nudLoopBTolerance.Name = "nudLoopBTolerance"
        Me.nudLoopBTolerance.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBTolerance.TabIndex = 4
        Me.nudLoopBTolerance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBTolerance.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(205, 169)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(22, 13)
        Me.Label102.TabIndex = 37
        Me.Label102.Text = "mV"
        '
        'Label103
        '
        Me.Label103.Location = New System.Drawing.Point(44, 169)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(90, 13)
        Me.Label103.TabIndex = 36
        Me.Label103.Text = "Tolerance (27h)"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopBTempMax
        '
        Me.nudLoopBTempMax.Location = New System.Drawing.Point(136, 138)
        Me.nudLoopBTempMax.Name = "nudLoopBTempMax"
        Me.nudLoopBTempMax.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBTempMax.TabIndex = 3
        Me.nudLoopBTempMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBTempMax.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(205, 141)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(18, 13)
        Me.Label104.TabIndex = 34
        Me.Label104.Text = "°C"
        '
        'Label105
        '
        Me.Label105.Location = New System.Drawing.Point(41, 131)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(94, 35)
        Me.Label105.TabIndex = 33
        Me.Label105.Text = "Temp Max (22h) VR_HOT"
    End Sub

End Class
