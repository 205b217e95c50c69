Partial Class SierraBCurrentSense
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.Label48.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(83, 17)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(31, 14)
        Me.Label48.TabIndex = 89
        Me.Label48.Text = "Gain"
        '
        'lblLoopBCalIoffsetUnit2
        '
        Me.lblLoopBCalIoffsetUnit2.AutoSize = True
        Me.lblLoopBCalIoffsetUnit2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBCalIoffsetUnit2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBCalIoffsetUnit2.Location = New System.Drawing.Point(54, 65)
        Me.lblLoopBCalIoffsetUnit2.Name = "lblLoopBCalIoffsetUnit2"
        Me.lblLoopBCalIoffsetUnit2.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopBCalIoffsetUnit2.TabIndex = 83
        Me.lblLoopBCalIoffsetUnit2.Text = "A"
        '
        'lblLoopBCalIoffsetUnit4
        '
        Me.lblLoopBCalIoffsetUnit4.AutoSize = True
        Me.lblLoopBCalIoffsetUnit4.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBCalIoffsetUnit4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBCalIoffsetUnit4.Location = New System.Drawing.Point(54, 119)
        Me.lblLoopBCalIoffsetUnit4.Name = "lblLoopBCalIoffsetUnit4"
        Me.lblLoopBCalIoffsetUnit4.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopBCalIoffsetUnit4.TabIndex = 84
        Me.lblLoopBCalIoffsetUnit4.Text = "A"
        '
        'lblLoopBCalIoffsetUnit3
        '
        Me.lblLoopBCalIoffsetUnit3.AutoSize = True
        Me.lblLoopBCalIoffsetUnit3.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBCalIoffsetUnit3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBCalIoffsetUnit3.Location = New System.Drawing.Point(54, 92)
        Me.lblLoopBCalIoffsetUnit3.Name = "lblLoopBCalIoffsetUnit3"
        Me.lblLoopBCalIoffsetUnit3.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopBCalIoffsetUnit3.TabIndex = 82
        Me.lblLoopBCalIoffsetUnit3.Text = "A"
        '
        'lblLoopBCalIoffsetUnit1
        '
        Me.lblLoopBCalIoffsetUnit1.AutoSize = True
        Me.lblLoopBCalIoffsetUnit1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBCalIoffsetUnit1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBCalIoffsetUnit1.Location = New System.Drawing.Point(53, 38)
        Me.lblLoopBCalIoffsetUnit1.Name = "lblLoopBCalIoffsetUnit1"
        Me.lblLoopBCalIoffsetUnit1.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopBCalIoffsetUnit1.TabIndex = 81
        Me.lblLoopBCalIoffsetUnit1.Text = "A"
        '
        'txtLoopBCalIoffset4
        '
        Me.txtLoopBCalIoffset4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBCalIoffset4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBCalIoffset4.Location = New System.Drawing.Point(5, 115)
        Me.txtLoopBCalIoffset4.Name = "txtLoopBCalIoffset4"
        Me.txtLoopBCalIoffset4.ReadOnly = True
        Me.txtLoopBCalIoffset4.Size = New System.Drawing.Size(47, 22)
        Me.txtLoopBCalIoffset4.TabIndex = 76
        Me.txtLoopBCalIoffset4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBCalIoffset3
        '
        Me.txtLoopBCalIoffset3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBCalIoffset3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBCalIoffset3.Location = New System.Drawing.Point(5, 88)
        Me.txtLoopBCalIoffset3.Name = "txtLoopBCalIoffset3"
        Me.txtLoopBCalIoffset3.ReadOnly = True
        Me.txtLoopBCalIoffset3.Size = New System.Drawing.Size(47, 22)
        Me.txtLoopBCalIoffset3.TabIndex = 75
        Me.txtLoopBCalIoffset3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBCalIoffset2
        '
        Me.txtLoopBCalIoffset2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBCalIoffset2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBCalIoffset2.Location = New System.Drawing.Point(5, 61)
        Me.txtLoopBCalIoffset2.Name = "txtLoopBCalIoffset2"
        Me.txtLoopBCalIoffset2.ReadOnly = True
        Me.txtLoopBCalIoffset2.Size = New System.Drawing.Size(47, 22)
        Me.txtLoopBCalIoffset2.TabIndex = 74
        Me.txtLoopBCalIoffset2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBCalIoffset1
        '
        Me.txtLoopBCalIoffset1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBCalIoffset1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBCalIoffset1.Location = New System.Drawing.Point(5, 34)
        Me.txtLoopBCalIoffset1.Name = "txtLoopBCalIoffset1"
        Me.txtLoopBCalIoffset1.ReadOnly = True
        Me.txtLoopBCalIoffset1.Size = New System.Drawing.Size(46, 22)
        Me.txtLoopBCalIoffset1.TabIndex = 73
        Me.txtLoopBCalIoffset1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkLoopBUpdate0)
        Me.GroupBox5.Controls.Add(Me.chkLoopBUpdate1)
        Me.GroupBox5.Controls.Add(Me.nudLoopBIoffset1)
        Me.GroupBox5.Controls.Add(Me.nudLoopBTotalPS1)
        Me.GroupBox5.Controls.Add(Me.nudLoopBIoffset3)
        Me.GroupBox5.Controls.Add(Me.chkLoopBUpdate3)
        Me.GroupBox5.Controls.Add(Me.Label57)
        Me.GroupBox5.Controls.Add(Me.chkLoopBUpdate2)
        Me.GroupBox5.Controls.Add(Me.nudLoopBIoffset4)
        Me.GroupBox5.Controls.Add(Me.nudLoopBTotalPS0)
        Me.GroupBox5.Controls.Add(Me.nudLoopBTotalPS3)
        Me.GroupBox5.Controls.Add(Me.Label58)
        Me.GroupBox5.Controls.Add(Me.Label59)
        Me.GroupBox5.Controls.Add(Me.Label60)
        Me.GroupBox5.Controls.Add(Me.nudLoopBTotalPS2)
        Me.GroupBox5.Controls.Add(Me.nudLoopBIoffset2)
        Me.GroupBox5.Controls.Add(Me.lblLoopBIoffsetUnit2)
        Me.GroupBox5.Controls.Add(Me.lblLoopBIoffsetUnit4)
        Me.GroupBox5.Controls.Add(Me.lblLoopBIoffsetUnit3)
        Me.GroupBox5.Controls.Add(Me.Label65)
        Me.GroupBox5.Controls.Add(Me.nudLoopBGain1)
        Me.GroupBox5.Controls.Add(Me.lblLoopBIoffsetUnit1)
        Me.GroupBox5.Controls.Add(Me.nudLoopBGain3)
        Me.GroupBox5.Controls.Add(Me.nudLoopBGain4)
        Me.GroupBox5.Controls.Add(Me.Label70)
        Me.GroupBox5.Controls.Add(Me.nudLoopBGain2)
        Me.GroupBox5.Location = New System.Drawing.Point(215, 33)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(183, 369)
        Me.GroupBox5.TabIndex = 57
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Register Values"
        '
        'chkLoopBUpdate0
        '
        Me.chkLoopBUpdate0.AutoSize = True
        Me.chkLoopBUpdate0.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopBUpdate0.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopBUpdate0.Location = New System.Drawing.Point(96, 259)
        Me.chkLoopBUpdate0.Name = "chkLoopBUpdate0"
        Me.chkLoopBUpdate0.Size = New System.Drawing.Size(71, 19)
        Me.chkLoopBUpdate0.TabIndex = 71
        Me.chkLoopBUpdate0.Tag = "0"
        Me.chkLoopBUpdate0.Text = "Update"
        Me.chkLoopBUpdate0.UseVisualStyleBackColor = True
        '
        'chkLoopBUpdate1
        '
        Me.chkLoopBUpdate1.AutoSize = True
        Me.chkLoopBUpdate1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopBUpdate1.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopBUpdate1.Location = New System.Drawing.Point(96, 286)
        Me.chkLoopBUpdate1.Name = "chkLoopBUpdate1"
        Me.chkLoopBUpdate1.Size = New System.Drawing.Size(71, 19)
        Me.chkLoopBUpdate1.TabIndex = 72
        Me.chkLoopBUpdate1.Tag = "1"
        Me.chkLoopBUpdate1.Text = "Update"
        Me.chkLoopBUpdate1.UseVisualStyleBackColor = True
        '
        'nudLoopBIoffset1
        '
        Me.nudLoopBIoffset1.BackColor = System.Drawing.Color.White
        Me.nudLoopBIoffset1.DecimalPlaces = 3
        Me.nudLoopBIoffset1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBIoffset1.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopBIoffset1.Location = New System.Drawing.Point(8, 34)
        Me.nudLoopBIoffset1.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopBIoffset1.Minimum = New Decimal(New Integer() {16, 0, 0, Integer.MinValue})
        Me.nudLoopBIoffset1.Name = "nudLoopBIoffset1"
        Me.nudLoopBIoffset1.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBIoffset1.TabIndex = 56
        Me.nudLoopBIoffset1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBTotalPS1
        '
        Me.nudLoopBTotalPS1.BackColor = System.Drawing.Color.White
        Me.nudLoopBTotalPS1.DecimalPlaces = 3
        Me.nudLoopBTotalPS1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBTotalPS1.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopBTotalPS1.Location = New System.Drawing.Point(8, 285)
        Me.nudLoopBTotalPS1.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopBTotalPS1.Minimum = New Decimal(New Integer() {16, 0, 0, Integer.MinValue})
        Me.nudLoopBTotalPS1.Name = "nudLoopBTotalPS1"
        Me.nudLoopBTotalPS1.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBTotalPS1.TabIndex = 64
        Me.nudLoopBTotalPS1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBIoffset3
        '
        Me.nudLoopBIoffset3.BackColor = System.Drawing.Color.White
        Me.nudLoopBIoffset3.DecimalPlaces = 3
        Me.nudLoopBIoffset3.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBIoffset3.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopBIoffset3.Location = New System.Drawing.Point(8, 90)
        Me.nudLoopBIoffset3.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopBIoffset3.Minimum = New Decimal(New Integer() {16, 0, 0, Integer.MinValue})
        Me.nudLoopBIoffset3.Name = "nudLoopBIoffset3"
        Me.nudLoopBIoffset3.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBIoffset3.TabIndex = 59
        Me.nudLoopBIoffset3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkLoopBUpdate3
        '
        Me.chkLoopBUpdate3.AutoSize = True
        Me.chkLoopBUpdate3.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopBUpdate3.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopBUpdate3.Location = New System.Drawing.Point(96, 339)
        Me.chkLoopBUpdate3.Name = "chkLoopBUpdate3"
        Me.chkLoopBUpdate3.Size = New System.Drawing.Size(71, 19)
        Me.chkLoopBUpdate3.TabIndex = 74
        Me.chkLoopBUpdate3.Tag = "3"
        Me.chkLoopBUpdate3.Text = "Update"
        Me.chkLoopBUpdate3.UseVisualStyleBackColor = True
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(78, 289)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(14, 14)
        Me.Label57.TabIndex = 69
        Me.Label57.Text = "A"
        '
        'chkLoopBUpdate2
        '
        Me.chkLoopBUpdate2.AutoSize = True
        Me.chkLoopBUpdate2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopBUpdate2.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopBUpdate2.Location = New System.Drawing.Point(96, 313)
        Me.chkLoopBUpdate2.Name = "chkLoopBUpdate2"
        Me.chkLoopBUpdate2.Size = New System.Drawing.Size(71, 19)
        Me.chkLoopBUpdate2.TabIndex = 73
        Me.chkLoopBUpdate2.Tag = "2"
        Me.chkLoopBUpdate2.Text = "Update"
        Me.chkLoopBUpdate2.UseVisualStyleBackColor = True
        '
        'nudLoopBIoffset4
        '
        Me.nudLoopBIoffset4.BackColor = System.Drawing.Color.White
        Me.nudLoopBIoffset4.DecimalPlaces = 3
        Me.nudLoopBIoffset4.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBIoffset4.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopBIoffset4.Location = New System.Drawing.Point(8, 118)
        Me.nudLoopBIoffset4.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopBIoffset4.Minimum = New Decimal(New Integer() {16, 0, 0, Integer.MinValue})
        Me.nudLoopBIoffset4.Name = "nudLoopBIoffset4"
        Me.nudLoopBIoffset4.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBIoffset4.TabIndex = 61
        Me.nudLoopBIoffset4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBTotalPS0
        '
        Me.nudLoopBTotalPS0.BackColor = System.Drawing.Color.White
        Me.nudLoopBTotalPS0.DecimalPlaces = 3
        Me.nudLoopBTotalPS0.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBTotalPS0.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopBTotalPS0.Location = New System.Drawing.Point(8, 258)
        Me.nudLoopBTotalPS0.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopBTotalPS0.Minimum = New Decimal(New Integer() {16, 0, 0, Integer.MinValue})
        Me.nudLoopBTotalPS0.Name = "nudLoopBTotalPS0"
        Me.nudLoopBTotalPS0.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBTotalPS0.TabIndex = 63
        Me.nudLoopBTotalPS0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBTotalPS3
        '
        Me.nudLoopBTotalPS3.BackColor = System.Drawing.Color.White
        Me.nudLoopBTotalPS3.DecimalPlaces = 3
        Me.nudLoopBTotalPS3.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBTotalPS3.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopBTotalPS3.Location = New System.Drawing.Point(8, 339)
        Me.nudLoopBTotalPS3.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopBTotalPS3.Minimum = New Decimal(New Integer() {16, 0, 0, Integer.MinValue})
        Me.nudLoopBTotalPS3.Name = "nudLoopBTotalPS3"
        Me.nudLoopBTotalPS3.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBTotalPS3.TabIndex = 66
        Me.nudLoopBTotalPS3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(77, 262)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(14, 14)
        Me.Label58.TabIndex = 67
        Me.Label58.Text = "A"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label59.Location = New System.Drawing.Point(77, 316)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(14, 14)
        Me.Label59.TabIndex = 68
        Me.Label59.Text = "A"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label60.Location = New System.Drawing.Point(78, 343)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(14, 14)
        Me.Label60.TabIndex = 70
        Me.Label60.Text = "A"
        '
        'nudLoopBTotalPS2
        '
        Me.nudLoopBTotalPS2.BackColor = System.Drawing.Color.White
        Me.nudLoopBTotalPS2.DecimalPlaces = 3
        Me.nudLoopBTotalPS2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBTotalPS2.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopBTotalPS2.Location = New System.Drawing.Point(8, 312)
        Me.nudLoopBTotalPS2.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopBTotalPS2.Minimum = New Decimal(New Integer() {16, 0, 0, Integer.MinValue})
        Me.nudLoopBTotalPS2.Name = "nudLoopBTotalPS2"
        Me.nudLoopBTotalPS2.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBTotalPS2.TabIndex = 65
        Me.nudLoopBTotalPS2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBIoffset2
        '
        Me.nudLoopBIoffset2.BackColor = System.Drawing.Color.White
        Me.nudLoopBIoffset2.DecimalPlaces = 3
        Me.nudLoopBIoffset2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBIoffset2.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopBIoffset2.Location = New System.Drawing.Point(8, 62)
        Me.nudLoopBIoffset2.Maximum = New Decimal(New Integer() {15825, 0, 0, 196608})
        Me.nudLoopBIoffset2.Minimum = New Decimal(New Integer() {16, 0, 0, Integer.MinValue})
        Me.nudLoopBIoffset2.Name = "nudLoopBIoffset2"
        Me.nudLoopBIoffset2.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBIoffset2.TabIndex = 58
        Me.nudLoopBIoffset2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBIoffsetUnit2
        '
        Me.lblLoopBIoffsetUnit2.AutoSize = True
        Me.lblLoopBIoffsetUnit2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBIoffsetUnit2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBIoffsetUnit2.Location = New System.Drawing.Point(78, 67)
        Me.lblLoopBIoffsetUnit2.Name = "lblLoopBIoffsetUnit2"
        Me.lblLoopBIoffsetUnit2.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopBIoffsetUnit2.TabIndex = 43
        Me.lblLoopBIoffsetUnit2.Text = "A"
        '
        'lblLoopBIoffsetUnit4
        '
        Me.lblLoopBIoffsetUnit4.AutoSize = True
        Me.lblLoopBIoffsetUnit4.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBIoffsetUnit4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBIoffsetUnit4.Location = New System.Drawing.Point(78, 121)
        Me.lblLoopBIoffsetUnit4.Name = "lblLoopBIoffsetUnit4"
        Me.lblLoopBIoffsetUnit4.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopBIoffsetUnit4.TabIndex = 45
        Me.lblLoopBIoffsetUnit4.Text = "A"
        '
        'lblLoopBIoffsetUnit3
        '
        Me.lblLoopBIoffsetUnit3.AutoSize = True
        Me.lblLoopBIoffsetUnit3.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBIoffsetUnit3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBIoffsetUnit3.Location = New System.Drawing.Point(77, 94)
        Me.lblLoopBIoffsetUnit3.Name = "lblLoopBIoffsetUnit3"
        Me.lblLoopBIoffsetUnit3.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopBIoffsetUnit3.TabIndex = 39
        Me.lblLoopBIoffsetUnit3.Text = "A"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label65.Location = New System.Drawing.Point(107, 20)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(31, 14)
        Me.Label65.TabIndex = 62
        Me.Label65.Text = "Gain"
        '
        'nudLoopBGain1
        '
        Me.nudLoopBGain1.BackColor = System.Drawing.Color.White
        Me.nudLoopBGain1.DecimalPlaces = 4
        Me.nudLoopBGain1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBGain1.Increment = New Decimal(New Integer() {1953125, 0, 0, 589824})
        Me.nudLoopBGain1.Location = New System.Drawing.Point(96, 37)
        Me.nudLoopBGain1.Maximum = New Decimal(New Integer() {199805, 0, 0, 327680})
        Me.nudLoopBGain1.Name = "nudLoopBGain1"
        Me.nudLoopBGain1.Size = New System.Drawing.Size(80, 20)
        Me.nudLoopBGain1.TabIndex = 54
        Me.nudLoopBGain1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBIoffsetUnit1
        '
        Me.lblLoopBIoffsetUnit1.AutoSize = True
        Me.lblLoopBIoffsetUnit1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBIoffsetUnit1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBIoffsetUnit1.Location = New System.Drawing.Point(77, 39)
        Me.lblLoopBIoffsetUnit1.Name = "lblLoopBIoffsetUnit1"
        Me.lblLoopBIoffsetUnit1.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopBIoffsetUnit1.TabIndex = 33
        Me.lblLoopBIoffsetUnit1.Text = "A"
        '
        'nudLoopBGain3
        '
        Me.nudLoopBGain3.BackColor = System.Drawing.Color.White
        Me.nudLoopBGain3.DecimalPlaces = 4
        Me.nudLoopBGain3.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBGain3.Increment = New Decimal(New Integer() {1953125, 0, 0, 589824})
        Me.nudLoopBGain3.Location = New System.Drawing.Point(96, 91)
        Me.nudLoopBGain3.Maximum = New Decimal(New Integer() {199805, 0, 0, 327680})
        Me.nudLoopBGain3.Name = "nudLoopBGain3"
        Me.nudLoopBGain3.Size = New System.Drawing.Size(80, 20)
        Me.nudLoopBGain3.TabIndex = 56
        Me.nudLoopBGain3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBGain4
        '
        Me.nudLoopBGain4.BackColor = System.Drawing.Color.White
        Me.nudLoopBGain4.DecimalPlaces = 4
        Me.nudLoopBGain4.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBGain4.Increment = New Decimal(New Integer() {1953125, 0, 0, 589824})
        Me.nudLoopBGain4.Location = New System.Drawing.Point(96, 118)
        Me.nudLoopBGain4.Maximum = New Decimal(New Integer() {199805, 0, 0, 327680})
        Me.nudLoopBGain4.Name = "nudLoopBGain4"
        Me.nudLoopBGain4.Size = New System.Drawing.Size(80, 20)
        Me.nudLoopBGain4.TabIndex = 57
        Me.nudLoopBGain4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label70.Location = New System.Drawing.Point(18, 19)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(42, 14)
        Me.Label70.TabIndex = 30
        Me.Label70.Text = "Ioffset"
        '
        'nudLoopBGain2
        '
        Me.nudLoopBGain2.BackColor = System.Drawing.Color.White
        Me.nudLoopBGain2.DecimalPlaces = 4
        Me.nudLoopBGain2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBGain2.Increment = New Decimal(New Integer() {1953125, 0, 0, 589824})
        Me.nudLoopBGain2.Location = New System.Drawing.Point(96, 64)
        Me.nudLoopBGain2.Maximum = New Decimal(New Integer() {199805, 0, 0, 327680})
        Me.nudLoopBGain2.Name = "nudLoopBGain2"
        Me.nudLoopBGain2.Size = New System.Drawing.Size(80, 20)
        Me.nudLoopBGain2.TabIndex = 55
        Me.nudLoopBGain2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkLoopBPh1
        '
        Me.chkLoopBPh1.AutoSize = True
        Me.chkLoopBPh1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopBPh1.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopBPh1.Location = New System.Drawing.Point(14, 69)
        Me.chkLoopBPh1.Name = "chkLoopBPh1"
        Me.chkLoopBPh1.Size = New System.Drawing.Size(48, 17)
        Me.chkLoopBPh1.TabIndex = 63
        Me.chkLoopBPh1.Text = "Ph1"
        Me.chkLoopBPh1.UseVisualStyleBackColor = True
        '
        'chkLoopBPh2
        '
        Me.chkLoopBPh2.AutoSize = True
        Me.chkLoopBPh2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopBPh2.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopBPh2.Location = New System.Drawing.Point(14, 96)
        Me.chkLoopBPh2.Name = "chkLoopBPh2"
        Me.chkLoopBPh2.Size = New System.Drawing.Size(48, 17)
        Me.chkLoopBPh2.TabIndex = 64
        Me.chkLoopBPh2.Text = "Ph2"
        Me.chkLoopBPh2.UseVisualStyleBackColor = True
        '
        'chkLoopBPh4
        '
        Me.chkLoopBPh4.AutoSize = True
        Me.chkLoopBPh4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopBPh4.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopBPh4.Location = New System.Drawing.Point(14, 149)
        Me.chkLoopBPh4.Name = "chkLoopBPh4"
        Me.chkLoopBPh4.Size = New System.Drawing.Size(48, 17)
        Me.chkLoopBPh4.TabIndex = 66
        Me.chkLoopBPh4.Text = "Ph4"
        Me.chkLoopBPh4.UseVisualStyleBackColor = True
        '
        'chkLoopBPh3
        '
        Me.chkLoopBPh3.AutoSize = True
        Me.chkLoopBPh3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopBPh3.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopBPh3.Location = New System.Drawing.Point(14, 123)
        Me.chkLoopBPh3.Name = "chkLoopBPh3"
        Me.chkLoopBPh3.Size = New System.Drawing.Size(48, 17)
        Me.chkLoopBPh3.TabIndex = 65
        Me.chkLoopBPh3.Text = "Ph3"
        Me.chkLoopBPh3.UseVisualStyleBackColor = True
        '
        'grpLoopACal
        '
        Me.grpLoopACal.Controls.Add(Me.btnLoopACopyCal)
        Me.grpLoopACal.Controls.Add(Me.btnLoopACalibrate)
        Me.grpLoopACal.Controls.Add(Me.chkLoopAPh8)
        Me.grpLoopACal.Controls.Add(Me.Label34)
        Me.grpLoopACal.Controls.Add(Me.Label33)
        Me.grpLoopACal.Controls.Add(Me.chkLoopAPh7)
        Me.grpLoopACal.Controls.Add(Me.Label32)
        Me.grpLoopACal.Controls.Add(Me.Label31)
        Me.grpLoopACal.Controls.Add(Me.chkLoopAPh6)
        Me.grpLoopACal.Controls.Add(Me.GroupBox3)
        Me.grpLoopACal.Controls.Add(Me.GroupBox4)
        Me.grpLoopACal.Controls.Add(Me.chkLoopAPh5)
        Me.grpLoopACal.Controls.Add(Me.chkLoopAPh1)
        Me.grpLoopACal.Controls.Add(Me.chkLoopAPh2)
        Me.grpLoopACal.Controls.Add(Me.chkLoopAPh4)
        Me.grpLoopACal.Controls.Add(Me.chkLoopAPh3)
        Me.grpLoopACal.Location = New System.Drawing.Point(6, 6)
        Me.grpLoopACal.Name = "grpLoopACal"
        Me.grpLoopACal.Size = New System.Drawing.Size(407, 474)
        Me.grpLoopACal.TabIndex = 55
        Me.grpLoopACal.TabStop = False
        Me.grpLoopACal.Text = "Loop A"
        '
        'btnLoopACopyCal
        '
        Me.btnLoopACopyCal.Location = New System.Drawing.Point(208, 413)
        Me.btnLoopACopyCal.Name = "btnLoopACopyCal"
        Me.btnLoopACopyCal.Size = New System.Drawing.Size(172, 46)
        Me.btnLoopACopyCal.TabIndex = 72
        Me.btnLoopACopyCal.Text = "Copy Calibration Values to Registers"
        Me.btnLoopACopyCal.UseVisualStyleBackColor = True
        '
        'btnLoopACalibrate
        '
        Me.btnLoopACalibrate.Location = New System.Drawing.Point(38, 422)
        Me.btnLoopACalibrate.Name = "btnLoopACalibrate"
        Me.btnLoopACalibrate.Size = New System.Drawing.Size(120, 27)
        Me.btnLoopACalibrate.TabIndex = 71
        Me.btnLoopACalibrate.Text = "Begin Calibration"
        Me.btnLoopACalibrate.UseVisualStyleBackColor = True
        '
        'chkLoopAPh8
        '
        Me.chkLoopAPh8.AutoSize = True
        Me.chkLoopAPh8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopAPh8.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopAPh8.Location = New System.Drawing.Point(14, 258)
        Me.chkLoopAPh8.Name = "chkLoopAPh8"
        Me.chkLoopAPh8.Size = New System.Drawing.Size(48, 17)
        Me.chkLoopAPh8.TabIndex = 70
        Me.chkLoopAPh8.Text = "Ph8"
        Me.chkLoopAPh8.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Blue
        Me.Label34.Location = New System.Drawing.Point(4, 322)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(63, 13)
        Me.Label34.TabIndex = 62
        Me.Label34.Text = "Total PS1"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Blue
        Me.Label33.Location = New System.Drawing.Point(4, 349)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(63, 13)
        Me.Label33.TabIndex = 61
        Me.Label33.Text = "Total PS2"
        '
        'chkLoopAPh7
        '
        Me.chkLoopAPh7.AutoSize = True
        Me.chkLoopAPh7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopAPh7.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopAPh7.Location = New System.Drawing.Point(14, 231)
        Me.chkLoopAPh7.Name = "chkLoopAPh7"
        Me.chkLoopAPh7.Size = New System.Drawing.Size(48, 17)
        Me.chkLoopAPh7.TabIndex = 69
        Me.chkLoopAPh7.Text = "Ph7"
        Me.chkLoopAPh7.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Blue
        Me.Label32.Location = New System.Drawing.Point(4, 376)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(63, 13)
        Me.Label32.TabIndex = 60
        Me.Label32.Text = "Total PS3"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Blue
        Me.Label31.Location = New System.Drawing.Point(5, 293)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(63, 13)
        Me.Label31.TabIndex = 59
        Me.Label31.Text = "Total PS0"
        '
        'chkLoopAPh6
        '
        Me.chkLoopAPh6.AutoSize = True
        Me.chkLoopAPh6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopAPh6.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopAPh6.Location = New System.Drawing.Point(14, 204)
        Me.chkLoopAPh6.Name = "chkLoopAPh6"
        Me.chkLoopAPh6.Size = New System.Drawing.Size(48, 17)
        Me.chkLoopAPh6.TabIndex = 68
        Me.chkLoopAPh6.Text = "Ph6"
        Me.chkLoopAPh6.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Controls.Add(Me.txtLoopATotalPS3)
        Me.GroupBox3.Controls.Add(Me.txtLoopATotalPS2)
        Me.GroupBox3.Controls.Add(Me.txtLoopATotalPS1)
        Me.GroupBox3.Controls.Add(Me.txtLoopATotalPS0)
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
    End Sub

End Class
