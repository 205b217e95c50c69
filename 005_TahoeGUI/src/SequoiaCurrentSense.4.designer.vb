Partial Class SequoiaCurrentSense
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.GroupBox3.Controls.Add(Me.txtLoopACalGain8)
        Me.GroupBox3.Controls.Add(Me.txtLoopACalGain7)
        Me.GroupBox3.Controls.Add(Me.txtLoopACalGain6)
        Me.GroupBox3.Controls.Add(Me.txtLoopACalGain5)
        Me.GroupBox3.Controls.Add(Me.txtLoopACalGain4)
        Me.GroupBox3.Controls.Add(Me.txtLoopACalGain3)
        Me.GroupBox3.Controls.Add(Me.txtLoopACalGain2)
        Me.GroupBox3.Controls.Add(Me.txtLoopACalGain1)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.lblLoopACalIoffsetUnit2)
        Me.GroupBox3.Controls.Add(Me.lblLoopACalIoffsetUnit4)
        Me.GroupBox3.Controls.Add(Me.lblLoopACalIoffsetUnit3)
        Me.GroupBox3.Controls.Add(Me.lblLoopACalIoffsetUnit6)
        Me.GroupBox3.Controls.Add(Me.lblLoopACalIoffsetUnit5)
        Me.GroupBox3.Controls.Add(Me.lblLoopACalIoffsetUnit1)
        Me.GroupBox3.Controls.Add(Me.lblLoopACalIoffsetUnit7)
        Me.GroupBox3.Controls.Add(Me.lblLoopACalIoffsetUnit8)
        Me.GroupBox3.Controls.Add(Me.txtLoopACalIoffset8)
        Me.GroupBox3.Controls.Add(Me.txtLoopACalIoffset7)
        Me.GroupBox3.Controls.Add(Me.txtLoopACalIoffset6)
        Me.GroupBox3.Controls.Add(Me.txtLoopACalIoffset5)
        Me.GroupBox3.Controls.Add(Me.txtLoopACalIoffset4)
        Me.GroupBox3.Controls.Add(Me.txtLoopACalIoffset3)
        Me.GroupBox3.Controls.Add(Me.txtLoopACalIoffset2)
        Me.GroupBox3.Controls.Add(Me.txtLoopACalIoffset1)
        Me.GroupBox3.Location = New System.Drawing.Point(63, 33)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(146, 369)
        Me.GroupBox3.TabIndex = 58
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Calibration Values"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(54, 289)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(14, 14)
        Me.Label27.TabIndex = 105
        Me.Label27.Text = "A"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(54, 260)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(14, 14)
        Me.Label28.TabIndex = 103
        Me.Label28.Text = "A"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(54, 316)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(14, 14)
        Me.Label29.TabIndex = 104
        Me.Label29.Text = "A"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(54, 343)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(14, 14)
        Me.Label30.TabIndex = 106
        Me.Label30.Text = "A"
        '
        'txtLoopATotalPS3
        '
        Me.txtLoopATotalPS3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopATotalPS3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopATotalPS3.Location = New System.Drawing.Point(5, 339)
        Me.txtLoopATotalPS3.Name = "txtLoopATotalPS3"
        Me.txtLoopATotalPS3.ReadOnly = True
        Me.txtLoopATotalPS3.Size = New System.Drawing.Size(47, 22)
        Me.txtLoopATotalPS3.TabIndex = 102
        Me.txtLoopATotalPS3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopATotalPS2
        '
        Me.txtLoopATotalPS2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopATotalPS2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopATotalPS2.Location = New System.Drawing.Point(5, 312)
        Me.txtLoopATotalPS2.Name = "txtLoopATotalPS2"
        Me.txtLoopATotalPS2.ReadOnly = True
        Me.txtLoopATotalPS2.Size = New System.Drawing.Size(47, 22)
        Me.txtLoopATotalPS2.TabIndex = 101
        Me.txtLoopATotalPS2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopATotalPS1
        '
        Me.txtLoopATotalPS1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopATotalPS1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopATotalPS1.Location = New System.Drawing.Point(5, 285)
        Me.txtLoopATotalPS1.Name = "txtLoopATotalPS1"
        Me.txtLoopATotalPS1.ReadOnly = True
        Me.txtLoopATotalPS1.Size = New System.Drawing.Size(47, 22)
        Me.txtLoopATotalPS1.TabIndex = 100
        Me.txtLoopATotalPS1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopATotalPS0
        '
        Me.txtLoopATotalPS0.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopATotalPS0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopATotalPS0.Location = New System.Drawing.Point(5, 257)
        Me.txtLoopATotalPS0.Name = "txtLoopATotalPS0"
        Me.txtLoopATotalPS0.ReadOnly = True
        Me.txtLoopATotalPS0.Size = New System.Drawing.Size(47, 22)
        Me.txtLoopATotalPS0.TabIndex = 99
        Me.txtLoopATotalPS0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopACalGain8
        '
        Me.txtLoopACalGain8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopACalGain8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopACalGain8.Location = New System.Drawing.Point(76, 223)
        Me.txtLoopACalGain8.Name = "txtLoopACalGain8"
        Me.txtLoopACalGain8.ReadOnly = True
        Me.txtLoopACalGain8.Size = New System.Drawing.Size(64, 22)
        Me.txtLoopACalGain8.TabIndex = 98
        Me.txtLoopACalGain8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopACalGain7
        '
        Me.txtLoopACalGain7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopACalGain7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopACalGain7.Location = New System.Drawing.Point(76, 196)
        Me.txtLoopACalGain7.Name = "txtLoopACalGain7"
        Me.txtLoopACalGain7.ReadOnly = True
        Me.txtLoopACalGain7.Size = New System.Drawing.Size(64, 22)
        Me.txtLoopACalGain7.TabIndex = 97
        Me.txtLoopACalGain7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopACalGain6
        '
        Me.txtLoopACalGain6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopACalGain6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopACalGain6.Location = New System.Drawing.Point(76, 169)
        Me.txtLoopACalGain6.Name = "txtLoopACalGain6"
        Me.txtLoopACalGain6.ReadOnly = True
        Me.txtLoopACalGain6.Size = New System.Drawing.Size(64, 22)
        Me.txtLoopACalGain6.TabIndex = 96
        Me.txtLoopACalGain6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopACalGain5
        '
        Me.txtLoopACalGain5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopACalGain5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopACalGain5.Location = New System.Drawing.Point(76, 141)
        Me.txtLoopACalGain5.Name = "txtLoopACalGain5"
        Me.txtLoopACalGain5.ReadOnly = True
        Me.txtLoopACalGain5.Size = New System.Drawing.Size(64, 22)
        Me.txtLoopACalGain5.TabIndex = 95
        Me.txtLoopACalGain5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopACalGain4
        '
        Me.txtLoopACalGain4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopACalGain4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopACalGain4.Location = New System.Drawing.Point(76, 115)
        Me.txtLoopACalGain4.Name = "txtLoopACalGain4"
        Me.txtLoopACalGain4.ReadOnly = True
        Me.txtLoopACalGain4.Size = New System.Drawing.Size(64, 22)
        Me.txtLoopACalGain4.TabIndex = 94
        Me.txtLoopACalGain4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopACalGain3
        '
        Me.txtLoopACalGain3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopACalGain3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopACalGain3.Location = New System.Drawing.Point(76, 88)
        Me.txtLoopACalGain3.Name = "txtLoopACalGain3"
        Me.txtLoopACalGain3.ReadOnly = True
        Me.txtLoopACalGain3.Size = New System.Drawing.Size(64, 22)
        Me.txtLoopACalGain3.TabIndex = 93
        Me.txtLoopACalGain3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopACalGain2
        '
        Me.txtLoopACalGain2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopACalGain2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopACalGain2.Location = New System.Drawing.Point(76, 61)
        Me.txtLoopACalGain2.Name = "txtLoopACalGain2"
        Me.txtLoopACalGain2.ReadOnly = True
        Me.txtLoopACalGain2.Size = New System.Drawing.Size(64, 22)
        Me.txtLoopACalGain2.TabIndex = 92
        Me.txtLoopACalGain2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopACalGain1
        '
        Me.txtLoopACalGain1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopACalGain1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopACalGain1.Location = New System.Drawing.Point(76, 34)
        Me.txtLoopACalGain1.Name = "txtLoopACalGain1"
        Me.txtLoopACalGain1.ReadOnly = True
        Me.txtLoopACalGain1.Size = New System.Drawing.Size(64, 22)
        Me.txtLoopACalGain1.TabIndex = 91
        Me.txtLoopACalGain1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(8, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(42, 14)
        Me.Label26.TabIndex = 90
        Me.Label26.Text = "Ioffset"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(83, 17)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(31, 14)
        Me.Label25.TabIndex = 89
        Me.Label25.Text = "Gain"
        '
        'lblLoopACalIoffsetUnit2
        '
        Me.lblLoopACalIoffsetUnit2.AutoSize = True
        Me.lblLoopACalIoffsetUnit2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopACalIoffsetUnit2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopACalIoffsetUnit2.Location = New System.Drawing.Point(54, 65)
        Me.lblLoopACalIoffsetUnit2.Name = "lblLoopACalIoffsetUnit2"
        Me.lblLoopACalIoffsetUnit2.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopACalIoffsetUnit2.TabIndex = 83
        Me.lblLoopACalIoffsetUnit2.Text = "A"
        '
        'lblLoopACalIoffsetUnit4
        '
        Me.lblLoopACalIoffsetUnit4.AutoSize = True
        Me.lblLoopACalIoffsetUnit4.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopACalIoffsetUnit4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopACalIoffsetUnit4.Location = New System.Drawing.Point(54, 119)
        Me.lblLoopACalIoffsetUnit4.Name = "lblLoopACalIoffsetUnit4"
        Me.lblLoopACalIoffsetUnit4.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopACalIoffsetUnit4.TabIndex = 84
        Me.lblLoopACalIoffsetUnit4.Text = "A"
        '
        'lblLoopACalIoffsetUnit3
        '
        Me.lblLoopACalIoffsetUnit3.AutoSize = True
        Me.lblLoopACalIoffsetUnit3.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopACalIoffsetUnit3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopACalIoffsetUnit3.Location = New System.Drawing.Point(54, 92)
        Me.lblLoopACalIoffsetUnit3.Name = "lblLoopACalIoffsetUnit3"
        Me.lblLoopACalIoffsetUnit3.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopACalIoffsetUnit3.TabIndex = 82
        Me.lblLoopACalIoffsetUnit3.Text = "A"
        '
        'lblLoopACalIoffsetUnit6
        '
        Me.lblLoopACalIoffsetUnit6.AutoSize = True
        Me.lblLoopACalIoffsetUnit6.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopACalIoffsetUnit6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopACalIoffsetUnit6.Location = New System.Drawing.Point(54, 173)
        Me.lblLoopACalIoffsetUnit6.Name = "lblLoopACalIoffsetUnit6"
        Me.lblLoopACalIoffsetUnit6.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopACalIoffsetUnit6.TabIndex = 87
        Me.lblLoopACalIoffsetUnit6.Text = "A"
        '
        'lblLoopACalIoffsetUnit5
        '
        Me.lblLoopACalIoffsetUnit5.AutoSize = True
        Me.lblLoopACalIoffsetUnit5.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopACalIoffsetUnit5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopACalIoffsetUnit5.Location = New System.Drawing.Point(54, 144)
        Me.lblLoopACalIoffsetUnit5.Name = "lblLoopACalIoffsetUnit5"
        Me.lblLoopACalIoffsetUnit5.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopACalIoffsetUnit5.TabIndex = 85
        Me.lblLoopACalIoffsetUnit5.Text = "A"
        '
        'lblLoopACalIoffsetUnit1
        '
        Me.lblLoopACalIoffsetUnit1.AutoSize = True
        Me.lblLoopACalIoffsetUnit1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopACalIoffsetUnit1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopACalIoffsetUnit1.Location = New System.Drawing.Point(53, 38)
        Me.lblLoopACalIoffsetUnit1.Name = "lblLoopACalIoffsetUnit1"
        Me.lblLoopACalIoffsetUnit1.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopACalIoffsetUnit1.TabIndex = 81
        Me.lblLoopACalIoffsetUnit1.Text = "A"
        '
        'lblLoopACalIoffsetUnit7
        '
        Me.lblLoopACalIoffsetUnit7.AutoSize = True
        Me.lblLoopACalIoffsetUnit7.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopACalIoffsetUnit7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopACalIoffsetUnit7.Location = New System.Drawing.Point(54, 200)
        Me.lblLoopACalIoffsetUnit7.Name = "lblLoopACalIoffsetUnit7"
        Me.lblLoopACalIoffsetUnit7.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopACalIoffsetUnit7.TabIndex = 86
        Me.lblLoopACalIoffsetUnit7.Text = "A"
        '
        'lblLoopACalIoffsetUnit8
        '
        Me.lblLoopACalIoffsetUnit8.AutoSize = True
        Me.lblLoopACalIoffsetUnit8.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopACalIoffsetUnit8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopACalIoffsetUnit8.Location = New System.Drawing.Point(54, 227)
        Me.lblLoopACalIoffsetUnit8.Name = "lblLoopACalIoffsetUnit8"
        Me.lblLoopACalIoffsetUnit8.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopACalIoffsetUnit8.TabIndex = 88
        Me.lblLoopACalIoffsetUnit8.Text = "A"
        '
        'txtLoopACalIoffset8
        '
        Me.txtLoopACalIoffset8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopACalIoffset8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopACalIoffset8.Location = New System.Drawing.Point(5, 223)
        Me.txtLoopACalIoffset8.Name = "txtLoopACalIoffset8"
        Me.txtLoopACalIoffset8.ReadOnly = True
        Me.txtLoopACalIoffset8.Size = New System.Drawing.Size(47, 22)
        Me.txtLoopACalIoffset8.TabIndex = 80
        Me.txtLoopACalIoffset8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopACalIoffset7
        '
        Me.txtLoopACalIoffset7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopACalIoffset7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopACalIoffset7.Location = New System.Drawing.Point(5, 196)
        Me.txtLoopACalIoffset7.Name = "txtLoopACalIoffset7"
        Me.txtLoopACalIoffset7.ReadOnly = True
        Me.txtLoopACalIoffset7.Size = New System.Drawing.Size(47, 22)
        Me.txtLoopACalIoffset7.TabIndex = 79
        Me.txtLoopACalIoffset7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopACalIoffset6
        '
        Me.txtLoopACalIoffset6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopACalIoffset6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopACalIoffset6.Location = New System.Drawing.Point(5, 169)
        Me.txtLoopACalIoffset6.Name = "txtLoopACalIoffset6"
        Me.txtLoopACalIoffset6.ReadOnly = True
        Me.txtLoopACalIoffset6.Size = New System.Drawing.Size(47, 22)
        Me.txtLoopACalIoffset6.TabIndex = 78
        Me.txtLoopACalIoffset6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopACalIoffset5
        '
        Me.txtLoopACalIoffset5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopACalIoffset5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopACalIoffset5.Location = New System.Drawing.Point(5, 141)
        Me.txtLoopACalIoffset5.Name = "txtLoopACalIoffset5"
        Me.txtLoopACalIoffset5.ReadOnly = True
        Me.txtLoopACalIoffset5.Size = New System.Drawing.Size(47, 22)
        Me.txtLoopACalIoffset5.TabIndex = 77
        Me.txtLoopACalIoffset5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopACalIoffset4
        '
        Me.txtLoopACalIoffset4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopACalIoffset4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopACalIoffset4.Location = New System.Drawing.Point(5, 115)
        Me.txtLoopACalIoffset4.Name = "txtLoopACalIoffset4"
        Me.txtLoopACalIoffset4.ReadOnly = True
        Me.txtLoopACalIoffset4.Size = New System.Drawing.Size(47, 22)
        Me.txtLoopACalIoffset4.TabIndex = 76
        Me.txtLoopACalIoffset4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopACalIoffset3
        '
        Me.txtLoopACalIoffset3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopACalIoffset3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopACalIoffset3.Location = New System.Drawing.Point(5, 88)
        Me.txtLoopACalIoffset3.Name = "txtLoopACalIoffset3"
        Me.txtLoopACalIoffset3.ReadOnly = True
        Me.txtLoopACalIoffset3.Size = New System.Drawing.Size(47, 22)
        Me.txtLoopACalIoffset3.TabIndex = 75
        Me.txtLoopACalIoffset3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopACalIoffset2
        '
        Me.txtLoopACalIoffset2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopACalIoffset2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopACalIoffset2.Location = New System.Drawing.Point(5, 61)
        Me.txtLoopACalIoffset2.Name = "txtLoopACalIoffset2"
        Me.txtLoopACalIoffset2.ReadOnly = True
        Me.txtLoopACalIoffset2.Size = New System.Drawing.Size(47, 22)
        Me.txtLoopACalIoffset2.TabIndex = 74
        Me.txtLoopACalIoffset2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopACalIoffset1
        '
        Me.txtLoopACalIoffset1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopACalIoffset1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopACalIoffset1.Location = New System.Drawing.Point(5, 34)
        Me.txtLoopACalIoffset1.Name = "txtLoopACalIoffset1"
        Me.txtLoopACalIoffset1.ReadOnly = True
        Me.txtLoopACalIoffset1.Size = New System.Drawing.Size(46, 22)
        Me.txtLoopACalIoffset1.TabIndex = 73
        Me.txtLoopACalIoffset1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkLoopAUpdate0)
        Me.GroupBox4.Controls.Add(Me.chkLoopAUpdate1)
        Me.GroupBox4.Controls.Add(Me.nudLoopATotalPS1)
        Me.GroupBox4.Controls.Add(Me.chkLoopAUpdate3)
        Me.GroupBox4.Controls.Add(Me.Label35)
        Me.GroupBox4.Controls.Add(Me.chkLoopAUpdate2)
        Me.GroupBox4.Controls.Add(Me.nudLoopATotalPS0)
        Me.GroupBox4.Controls.Add(Me.nudLoopATotalPS3)
        Me.GroupBox4.Controls.Add(Me.Label36)
        Me.GroupBox4.Controls.Add(Me.Label37)
        Me.GroupBox4.Controls.Add(Me.Label38)
        Me.GroupBox4.Controls.Add(Me.nudLoopATotalPS2)
        Me.GroupBox4.Controls.Add(Me.nudLoopAIOffset3)
        Me.GroupBox4.Controls.Add(Me.nudLoopAIOffset2)
        Me.GroupBox4.Controls.Add(Me.lblLoopAIoffsetUnit2)
        Me.GroupBox4.Controls.Add(Me.nudLoopAIOffset4)
        Me.GroupBox4.Controls.Add(Me.lblLoopAIoffsetUnit4)
        Me.GroupBox4.Controls.Add(Me.nudLoopAIOffset6)
        Me.GroupBox4.Controls.Add(Me.lblLoopAIoffsetUnit3)
        Me.GroupBox4.Controls.Add(Me.lblLoopAIoffsetUnit6)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.nudLoopAIOffset5)
        Me.GroupBox4.Controls.Add(Me.nudLoopAGain1)
        Me.GroupBox4.Controls.Add(Me.nudLoopAIOffset8)
        Me.GroupBox4.Controls.Add(Me.nudLoopAGain7)
        Me.GroupBox4.Controls.Add(Me.lblLoopAIoffsetUnit5)
        Me.GroupBox4.Controls.Add(Me.nudLoopAGain8)
        Me.GroupBox4.Controls.Add(Me.lblLoopAIoffsetUnit1)
        Me.GroupBox4.Controls.Add(Me.nudLoopAGain5)
        Me.GroupBox4.Controls.Add(Me.lblLoopAIoffsetUnit7)
        Me.GroupBox4.Controls.Add(Me.nudLoopAGain3)
        Me.GroupBox4.Controls.Add(Me.lblLoopAIoffsetUnit8)
        Me.GroupBox4.Controls.Add(Me.nudLoopAGain6)
        Me.GroupBox4.Controls.Add(Me.nudLoopAIOffset7)
        Me.GroupBox4.Controls.Add(Me.nudLoopAGain4)
        Me.GroupBox4.Controls.Add(Me.lblLoopAPh1Offset)
        Me.GroupBox4.Controls.Add(Me.nudLoopAGain2)
        Me.GroupBox4.Controls.Add(Me.nudLoopAIOffset1)
        Me.GroupBox4.Location = New System.Drawing.Point(215, 33)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(183, 369)
        Me.GroupBox4.TabIndex = 57
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Register Values"
        '
        'chkLoopAUpdate0
        '
        Me.chkLoopAUpdate0.AutoSize = True
        Me.chkLoopAUpdate0.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopAUpdate0.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopAUpdate0.Location = New System.Drawing.Point(96, 259)
        Me.chkLoopAUpdate0.Name = "chkLoopAUpdate0"
        Me.chkLoopAUpdate0.Size = New System.Drawing.Size(71, 19)
        Me.chkLoopAUpdate0.TabIndex = 71
        Me.chkLoopAUpdate0.Tag = "0"
        Me.chkLoopAUpdate0.Text = "Update"
        Me.chkLoopAUpdate0.UseVisualStyleBackColor = True
        '
        'chkLoopAUpdate1
        '
        Me.chkLoopAUpdate1.AutoSize = True
        Me.chkLoopAUpdate1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopAUpdate1.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopAUpdate1.Location = New System.Drawing.Point(96, 286)
        Me.chkLoopAUpdate1.Name = "chkLoopAUpdate1"
        Me.chkLoopAUpdate1.Size = New System.Drawing.Size(71, 19)
        Me.chkLoopAUpdate1.TabIndex = 72
        Me.chkLoopAUpdate1.Tag = "1"
        Me.chkLoopAUpdate1.Text = "Update"
        Me.chkLoopAUpdate1.UseVisualStyleBackColor = True
        '
        'nudLoopATotalPS1
        '
        Me.nudLoopATotalPS1.BackColor = System.Drawing.Color.White
        Me.nudLoopATotalPS1.DecimalPlaces = 3
        Me.nudLoopATotalPS1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopATotalPS1.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopATotalPS1.Location = New System.Drawing.Point(8, 285)
        Me.nudLoopATotalPS1.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopATotalPS1.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopATotalPS1.Name = "nudLoopATotalPS1"
        Me.nudLoopATotalPS1.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopATotalPS1.TabIndex = 64
        Me.nudLoopATotalPS1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkLoopAUpdate3
        '
        Me.chkLoopAUpdate3.AutoSize = True
        Me.chkLoopAUpdate3.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopAUpdate3.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopAUpdate3.Location = New System.Drawing.Point(96, 339)
        Me.chkLoopAUpdate3.Name = "chkLoopAUpdate3"
        Me.chkLoopAUpdate3.Size = New System.Drawing.Size(71, 19)
        Me.chkLoopAUpdate3.TabIndex = 74
        Me.chkLoopAUpdate3.Tag = "3"
        Me.chkLoopAUpdate3.Text = "Update"
        Me.chkLoopAUpdate3.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(78, 289)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(14, 14)
        Me.Label35.TabIndex = 69
        Me.Label35.Text = "A"
        '
        'chkLoopAUpdate2
        '
        Me.chkLoopAUpdate2.AutoSize = True
        Me.chkLoopAUpdate2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopAUpdate2.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopAUpdate2.Location = New System.Drawing.Point(96, 313)
        Me.chkLoopAUpdate2.Name = "chkLoopAUpdate2"
        Me.chkLoopAUpdate2.Size = New System.Drawing.Size(71, 19)
        Me.chkLoopAUpdate2.TabIndex = 73
        Me.chkLoopAUpdate2.Tag = "2"
        Me.chkLoopAUpdate2.Text = "Update"
        Me.chkLoopAUpdate2.UseVisualStyleBackColor = True
        '
        'nudLoopATotalPS0
        '
        Me.nudLoopATotalPS0.BackColor = System.Drawing.Color.White
        Me.nudLoopATotalPS0.DecimalPlaces = 3
        Me.nudLoopATotalPS0.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopATotalPS0.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopATotalPS0.Location = New System.Drawing.Point(8, 258)
        Me.nudLoopATotalPS0.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopATotalPS0.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopATotalPS0.Name = "nudLoopATotalPS0"
        Me.nudLoopATotalPS0.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopATotalPS0.TabIndex = 63
        Me.nudLoopATotalPS0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopATotalPS3
        '
        Me.nudLoopATotalPS3.BackColor = System.Drawing.Color.White
        Me.nudLoopATotalPS3.DecimalPlaces = 3
        Me.nudLoopATotalPS3.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopATotalPS3.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopATotalPS3.Location = New System.Drawing.Point(8, 339)
        Me.nudLoopATotalPS3.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopATotalPS3.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopATotalPS3.Name = "nudLoopATotalPS3"
        Me.nudLoopATotalPS3.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopATotalPS3.TabIndex = 66
        Me.nudLoopATotalPS3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(77, 262)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(14, 14)
        Me.Label36.TabIndex = 67
        Me.Label36.Text = "A"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(77, 316)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(14, 14)
        Me.Label37.TabIndex = 68
        Me.Label37.Text = "A"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(78, 343)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(14, 14)
        Me.Label38.TabIndex = 70
        Me.Label38.Text = "A"
        '
        'nudLoopATotalPS2
        '
        Me.nudLoopATotalPS2.BackColor = System.Drawing.Color.White
        Me.nudLoopATotalPS2.DecimalPlaces = 3
        Me.nudLoopATotalPS2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopATotalPS2.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopATotalPS2.Location = New System.Drawing.Point(8, 312)
        Me.nudLoopATotalPS2.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopATotalPS2.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopATotalPS2.Name = "nudLoopATotalPS2"
        Me.nudLoopATotalPS2.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopATotalPS2.TabIndex = 65
        Me.nudLoopATotalPS2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopAIOffset3
        '
        Me.nudLoopAIOffset3.BackColor = System.Drawing.Color.White
        Me.nudLoopAIOffset3.DecimalPlaces = 3
        Me.nudLoopAIOffset3.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAIOffset3.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopAIOffset3.Location = New System.Drawing.Point(8, 90)
        Me.nudLoopAIOffset3.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopAIOffset3.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopAIOffset3.Name = "nudLoopAIOffset3"
        Me.nudLoopAIOffset3.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAIOffset3.TabIndex = 34
        Me.nudLoopAIOffset3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopAIOffset2
        '
        Me.nudLoopAIOffset2.BackColor = System.Drawing.Color.White
        Me.nudLoopAIOffset2.DecimalPlaces = 3
        Me.nudLoopAIOffset2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAIOffset2.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopAIOffset2.Location = New System.Drawing.Point(8, 63)
        Me.nudLoopAIOffset2.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopAIOffset2.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopAIOffset2.Name = "nudLoopAIOffset2"
        Me.nudLoopAIOffset2.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAIOffset2.TabIndex = 32
        Me.nudLoopAIOffset2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAIoffsetUnit2
        '
        Me.lblLoopAIoffsetUnit2.AutoSize = True
        Me.lblLoopAIoffsetUnit2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAIoffsetUnit2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAIoffsetUnit2.Location = New System.Drawing.Point(78, 67)
        Me.lblLoopAIoffsetUnit2.Name = "lblLoopAIoffsetUnit2"
        Me.lblLoopAIoffsetUnit2.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopAIoffsetUnit2.TabIndex = 43
        Me.lblLoopAIoffsetUnit2.Text = "A"
        '
        'nudLoopAIOffset4
        '
        Me.nudLoopAIOffset4.BackColor = System.Drawing.Color.White
        Me.nudLoopAIOffset4.DecimalPlaces = 3
        Me.nudLoopAIOffset4.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAIOffset4.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopAIOffset4.Location = New System.Drawing.Point(8, 117)
        Me.nudLoopAIOffset4.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopAIOffset4.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopAIOffset4.Name = "nudLoopAIOffset4"
        Me.nudLoopAIOffset4.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAIOffset4.TabIndex = 36
        Me.nudLoopAIOffset4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAIoffsetUnit4
        '
        Me.lblLoopAIoffsetUnit4.AutoSize = True
        Me.lblLoopAIoffsetUnit4.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAIoffsetUnit4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAIoffsetUnit4.Location = New System.Drawing.Point(78, 121)
        Me.lblLoopAIoffsetUnit4.Name = "lblLoopAIoffsetUnit4"
        Me.lblLoopAIoffsetUnit4.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopAIoffsetUnit4.TabIndex = 45
        Me.lblLoopAIoffsetUnit4.Text = "A"
        '
        'nudLoopAIOffset6
        '
        Me.nudLoopAIOffset6.BackColor = System.Drawing.Color.White
        Me.nudLoopAIOffset6.DecimalPlaces = 3
        Me.nudLoopAIOffset6.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAIOffset6.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopAIOffset6.Location = New System.Drawing.Point(8, 171)
        Me.nudLoopAIOffset6.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopAIOffset6.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopAIOffset6.Name = "nudLoopAIOffset6"
        Me.nudLoopAIOffset6.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAIOffset6.TabIndex = 38
        Me.nudLoopAIOffset6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAIoffsetUnit3
        '
        Me.lblLoopAIoffsetUnit3.AutoSize = True
        Me.lblLoopAIoffsetUnit3.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAIoffsetUnit3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAIoffsetUnit3.Location = New System.Drawing.Point(77, 94)
        Me.lblLoopAIoffsetUnit3.Name = "lblLoopAIoffsetUnit3"
        Me.lblLoopAIoffsetUnit3.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopAIoffsetUnit3.TabIndex = 39
        Me.lblLoopAIoffsetUnit3.Text = "A"
        '
        'lblLoopAIoffsetUnit6
        '
        Me.lblLoopAIoffsetUnit6.AutoSize = True
        Me.lblLoopAIoffsetUnit6.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAIoffsetUnit6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAIoffsetUnit6.Location = New System.Drawing.Point(78, 175)
        Me.lblLoopAIoffsetUnit6.Name = "lblLoopAIoffsetUnit6"
        Me.lblLoopAIoffsetUnit6.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopAIoffsetUnit6.TabIndex = 51
        Me.lblLoopAIoffsetUnit6.Text = "A"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(107, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(31, 14)
        Me.Label16.TabIndex = 62
        Me.Label16.Text = "Gain"
        '
        'nudLoopAIOffset5
        '
        Me.nudLoopAIOffset5.BackColor = System.Drawing.Color.White
        Me.nudLoopAIOffset5.DecimalPlaces = 3
        Me.nudLoopAIOffset5.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAIOffset5.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopAIOffset5.Location = New System.Drawing.Point(8, 144)
        Me.nudLoopAIOffset5.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopAIOffset5.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopAIOffset5.Name = "nudLoopAIOffset5"
        Me.nudLoopAIOffset5.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAIOffset5.TabIndex = 37
        Me.nudLoopAIOffset5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopAGain1
        '
        Me.nudLoopAGain1.BackColor = System.Drawing.Color.White
        Me.nudLoopAGain1.DecimalPlaces = 4
        Me.nudLoopAGain1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAGain1.Increment = New Decimal(New Integer() {1953125, 0, 0, 589824})
        Me.nudLoopAGain1.Location = New System.Drawing.Point(96, 37)
        Me.nudLoopAGain1.Maximum = New Decimal(New Integer() {199805, 0, 0, 327680})
        Me.nudLoopAGain1.Name = "nudLoopAGain1"
        Me.nudLoopAGain1.Size = New System.Drawing.Size(80, 20)
        Me.nudLoopAGain1.TabIndex = 54
        Me.nudLoopAGain1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopAIOffset8
        '
        Me.nudLoopAIOffset8.BackColor = System.Drawing.Color.White
        Me.nudLoopAIOffset8.DecimalPlaces = 3
        Me.nudLoopAIOffset8.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAIOffset8.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopAIOffset8.Location = New System.Drawing.Point(8, 225)
        Me.nudLoopAIOffset8.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopAIOffset8.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopAIOffset8.Name = "nudLoopAIOffset8"
        Me.nudLoopAIOffset8.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAIOffset8.TabIndex = 42
        Me.nudLoopAIOffset8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopAGain7
        '
        Me.nudLoopAGain7.BackColor = System.Drawing.Color.White
        Me.nudLoopAGain7.DecimalPlaces = 4
        Me.nudLoopAGain7.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAGain7.Increment = New Decimal(New Integer() {1953125, 0, 0, 589824})
        Me.nudLoopAGain7.Location = New System.Drawing.Point(96, 199)
        Me.nudLoopAGain7.Maximum = New Decimal(New Integer() {199805, 0, 0, 327680})
        Me.nudLoopAGain7.Name = "nudLoopAGain7"
        Me.nudLoopAGain7.Size = New System.Drawing.Size(80, 20)
        Me.nudLoopAGain7.TabIndex = 60
        Me.nudLoopAGain7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAIoffsetUnit5
        '
        Me.lblLoopAIoffsetUnit5.AutoSize = True
        Me.lblLoopAIoffsetUnit5.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAIoffsetUnit5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAIoffsetUnit5.Location = New System.Drawing.Point(77, 148)
        Me.lblLoopAIoffsetUnit5.Name = "lblLoopAIoffsetUnit5"
        Me.lblLoopAIoffsetUnit5.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopAIoffsetUnit5.TabIndex = 47
        Me.lblLoopAIoffsetUnit5.Text = "A"
        '
        'nudLoopAGain8
        '
        Me.nudLoopAGain8.BackColor = System.Drawing.Color.White
        Me.nudLoopAGain8.DecimalPlaces = 4
        Me.nudLoopAGain8.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAGain8.Increment = New Decimal(New Integer() {1953125, 0, 0, 589824})
        Me.nudLoopAGain8.Location = New System.Drawing.Point(96, 226)
        Me.nudLoopAGain8.Maximum = New Decimal(New Integer() {199805, 0, 0, 327680})
        Me.nudLoopAGain8.Name = "nudLoopAGain8"
        Me.nudLoopAGain8.Size = New System.Drawing.Size(80, 20)
        Me.nudLoopAGain8.TabIndex = 61
        Me.nudLoopAGain8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAIoffsetUnit1
        '
        Me.lblLoopAIoffsetUnit1.AutoSize = True
        Me.lblLoopAIoffsetUnit1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAIoffsetUnit1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAIoffsetUnit1.Location = New System.Drawing.Point(77, 39)
        Me.lblLoopAIoffsetUnit1.Name = "lblLoopAIoffsetUnit1"
        Me.lblLoopAIoffsetUnit1.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopAIoffsetUnit1.TabIndex = 33
        Me.lblLoopAIoffsetUnit1.Text = "A"
        '
        'nudLoopAGain5
        '
        Me.nudLoopAGain5.BackColor = System.Drawing.Color.White
        Me.nudLoopAGain5.DecimalPlaces = 4
        Me.nudLoopAGain5.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAGain5.Increment = New Decimal(New Integer() {1953125, 0, 0, 589824})
        Me.nudLoopAGain5.Location = New System.Drawing.Point(96, 145)
        Me.nudLoopAGain5.Maximum = New Decimal(New Integer() {199805, 0, 0, 327680})
        Me.nudLoopAGain5.Name = "nudLoopAGain5"
        Me.nudLoopAGain5.Size = New System.Drawing.Size(80, 20)
        Me.nudLoopAGain5.TabIndex = 58
        Me.nudLoopAGain5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAIoffsetUnit7
        '
        Me.lblLoopAIoffsetUnit7.AutoSize = True
        Me.lblLoopAIoffsetUnit7.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAIoffsetUnit7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAIoffsetUnit7.Location = New System.Drawing.Point(77, 202)
        Me.lblLoopAIoffsetUnit7.Name = "lblLoopAIoffsetUnit7"
        Me.lblLoopAIoffsetUnit7.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopAIoffsetUnit7.TabIndex = 49
        Me.lblLoopAIoffsetUnit7.Text = "A"
        '
        'nudLoopAGain3
        '
        Me.nudLoopAGain3.BackColor = System.Drawing.Color.White
        Me.nudLoopAGain3.DecimalPlaces = 4
        Me.nudLoopAGain3.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAGain3.Increment = New Decimal(New Integer() {1953125, 0, 0, 589824})
        Me.nudLoopAGain3.Location = New System.Drawing.Point(96, 91)
        Me.nudLoopAGain3.Maximum = New Decimal(New Integer() {199805, 0, 0, 327680})
        Me.nudLoopAGain3.Name = "nudLoopAGain3"
        Me.nudLoopAGain3.Size = New System.Drawing.Size(80, 20)
        Me.nudLoopAGain3.TabIndex = 56
        Me.nudLoopAGain3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAIoffsetUnit8
        '
        Me.lblLoopAIoffsetUnit8.AutoSize = True
        Me.lblLoopAIoffsetUnit8.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAIoffsetUnit8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAIoffsetUnit8.Location = New System.Drawing.Point(78, 229)
        Me.lblLoopAIoffsetUnit8.Name = "lblLoopAIoffsetUnit8"
        Me.lblLoopAIoffsetUnit8.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopAIoffsetUnit8.TabIndex = 53
        Me.lblLoopAIoffsetUnit8.Text = "A"
        '
        'nudLoopAGain6
        '
        Me.nudLoopAGain6.BackColor = System.Drawing.Color.White
        Me.nudLoopAGain6.DecimalPlaces = 4
        Me.nudLoopAGain6.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAGain6.Increment = New Decimal(New Integer() {1953125, 0, 0, 589824})
        Me.nudLoopAGain6.Location = New System.Drawing.Point(96, 172)
        Me.nudLoopAGain6.Maximum = New Decimal(New Integer() {199805, 0, 0, 327680})
        Me.nudLoopAGain6.Name = "nudLoopAGain6"
        Me.nudLoopAGain6.Size = New System.Drawing.Size(80, 20)
        Me.nudLoopAGain6.TabIndex = 59
        Me.nudLoopAGain6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopAIOffset7
        '
        Me.nudLoopAIOffset7.BackColor = System.Drawing.Color.White
        Me.nudLoopAIOffset7.DecimalPlaces = 3
        Me.nudLoopAIOffset7.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAIOffset7.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopAIOffset7.Location = New System.Drawing.Point(8, 198)
        Me.nudLoopAIOffset7.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopAIOffset7.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopAIOffset7.Name = "nudLoopAIOffset7"
        Me.nudLoopAIOffset7.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAIOffset7.TabIndex = 40
        Me.nudLoopAIOffset7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopAGain4
        '
        Me.nudLoopAGain4.BackColor = System.Drawing.Color.White
        Me.nudLoopAGain4.DecimalPlaces = 4
        Me.nudLoopAGain4.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAGain4.Increment = New Decimal(New Integer() {1953125, 0, 0, 589824})
        Me.nudLoopAGain4.Location = New System.Drawing.Point(96, 118)
        Me.nudLoopAGain4.Maximum = New Decimal(New Integer() {199805, 0, 0, 327680})
        Me.nudLoopAGain4.Name = "nudLoopAGain4"
        Me.nudLoopAGain4.Size = New System.Drawing.Size(80, 20)
        Me.nudLoopAGain4.TabIndex = 57
        Me.nudLoopAGain4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAPh1Offset
        '
        Me.lblLoopAPh1Offset.AutoSize = True
        Me.lblLoopAPh1Offset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPh1Offset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPh1Offset.Location = New System.Drawing.Point(18, 19)
        Me.lblLoopAPh1Offset.Name = "lblLoopAPh1Offset"
        Me.lblLoopAPh1Offset.Size = New System.Drawing.Size(42, 14)
        Me.lblLoopAPh1Offset.TabIndex = 30
        Me.lblLoopAPh1Offset.Text = "Ioffset"
        '
        'nudLoopAGain2
        '
        Me.nudLoopAGain2.BackColor = System.Drawing.Color.White
        Me.nudLoopAGain2.DecimalPlaces = 4
        Me.nudLoopAGain2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAGain2.Increment = New Decimal(New Integer() {1953125, 0, 0, 589824})
        Me.nudLoopAGain2.Location = New System.Drawing.Point(96, 64)
        Me.nudLoopAGain2.Maximum = New Decimal(New Integer() {199805, 0, 0, 327680})
        Me.nudLoopAGain2.Name = "nudLoopAGain2"
        Me.nudLoopAGain2.Size = New System.Drawing.Size(80, 20)
        Me.nudLoopAGain2.TabIndex = 55
        Me.nudLoopAGain2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopAIOffset1
        '
        Me.nudLoopAIOffset1.BackColor = System.Drawing.Color.White
        Me.nudLoopAIOffset1.DecimalPlaces = 3
        Me.nudLoopAIOffset1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAIOffset1.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopAIOffset1.Location = New System.Drawing.Point(8, 36)
        Me.nudLoopAIOffset1.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopAIOffset1.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopAIOffset1.Name = "nudLoopAIOffset1"
        Me.nudLoopAIOffset1.Size = New System.Drawing.Size(67, 20)
    End Sub

End Class
