Partial Class SierraBCurrentSense
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SierraBCurrentSense))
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
        Me.nudLoopAIOffset1.TabIndex = 31
        Me.nudLoopAIOffset1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkLoopAPh5
        '
        Me.chkLoopAPh5.AutoSize = True
        Me.chkLoopAPh5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopAPh5.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopAPh5.Location = New System.Drawing.Point(14, 175)
        Me.chkLoopAPh5.Name = "chkLoopAPh5"
        Me.chkLoopAPh5.Size = New System.Drawing.Size(48, 17)
        Me.chkLoopAPh5.TabIndex = 67
        Me.chkLoopAPh5.Text = "Ph5"
        Me.chkLoopAPh5.UseVisualStyleBackColor = True
        '
        'chkLoopAPh1
        '
        Me.chkLoopAPh1.AutoSize = True
        Me.chkLoopAPh1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopAPh1.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopAPh1.Location = New System.Drawing.Point(14, 69)
        Me.chkLoopAPh1.Name = "chkLoopAPh1"
        Me.chkLoopAPh1.Size = New System.Drawing.Size(48, 17)
        Me.chkLoopAPh1.TabIndex = 63
        Me.chkLoopAPh1.Text = "Ph1"
        Me.chkLoopAPh1.UseVisualStyleBackColor = True
        '
        'chkLoopAPh2
        '
        Me.chkLoopAPh2.AutoSize = True
        Me.chkLoopAPh2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopAPh2.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopAPh2.Location = New System.Drawing.Point(14, 96)
        Me.chkLoopAPh2.Name = "chkLoopAPh2"
        Me.chkLoopAPh2.Size = New System.Drawing.Size(48, 17)
        Me.chkLoopAPh2.TabIndex = 64
        Me.chkLoopAPh2.Text = "Ph2"
        Me.chkLoopAPh2.UseVisualStyleBackColor = True
        '
        'chkLoopAPh4
        '
        Me.chkLoopAPh4.AutoSize = True
        Me.chkLoopAPh4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopAPh4.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopAPh4.Location = New System.Drawing.Point(14, 149)
        Me.chkLoopAPh4.Name = "chkLoopAPh4"
        Me.chkLoopAPh4.Size = New System.Drawing.Size(48, 17)
        Me.chkLoopAPh4.TabIndex = 66
        Me.chkLoopAPh4.Text = "Ph4"
        Me.chkLoopAPh4.UseVisualStyleBackColor = True
        '
        'chkLoopAPh3
        '
        Me.chkLoopAPh3.AutoSize = True
        Me.chkLoopAPh3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopAPh3.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopAPh3.Location = New System.Drawing.Point(14, 123)
        Me.chkLoopAPh3.Name = "chkLoopAPh3"
        Me.chkLoopAPh3.Size = New System.Drawing.Size(48, 17)
        Me.chkLoopAPh3.TabIndex = 65
        Me.chkLoopAPh3.Text = "Ph3"
        Me.chkLoopAPh3.UseVisualStyleBackColor = True
        '
        'nudLoopAPS3IOffset
        '
        Me.nudLoopAPS3IOffset.BackColor = System.Drawing.Color.White
        Me.nudLoopAPS3IOffset.DecimalPlaces = 2
        Me.nudLoopAPS3IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAPS3IOffset.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopAPS3IOffset.Location = New System.Drawing.Point(119, 12)
        Me.nudLoopAPS3IOffset.Maximum = New Decimal(New Integer() {1575, 0, 0, 131072})
        Me.nudLoopAPS3IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopAPS3IOffset.Name = "nudLoopAPS3IOffset"
        Me.nudLoopAPS3IOffset.Size = New System.Drawing.Size(39, 20)
        Me.nudLoopAPS3IOffset.TabIndex = 5
        Me.nudLoopAPS3IOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPS3IOffset.Visible = False
        '
        'nudLoopAPS1IOffset
        '
        Me.nudLoopAPS1IOffset.BackColor = System.Drawing.Color.White
        Me.nudLoopAPS1IOffset.DecimalPlaces = 2
        Me.nudLoopAPS1IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAPS1IOffset.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopAPS1IOffset.Location = New System.Drawing.Point(164, 12)
        Me.nudLoopAPS1IOffset.Maximum = New Decimal(New Integer() {1575, 0, 0, 131072})
        Me.nudLoopAPS1IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopAPS1IOffset.Name = "nudLoopAPS1IOffset"
        Me.nudLoopAPS1IOffset.Size = New System.Drawing.Size(39, 20)
        Me.nudLoopAPS1IOffset.TabIndex = 3
        Me.nudLoopAPS1IOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPS1IOffset.Visible = False
        '
        'nudLoopAPS2IOffset
        '
        Me.nudLoopAPS2IOffset.BackColor = System.Drawing.Color.White
        Me.nudLoopAPS2IOffset.DecimalPlaces = 2
        Me.nudLoopAPS2IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAPS2IOffset.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopAPS2IOffset.Location = New System.Drawing.Point(26, 12)
        Me.nudLoopAPS2IOffset.Maximum = New Decimal(New Integer() {1575, 0, 0, 131072})
        Me.nudLoopAPS2IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopAPS2IOffset.Name = "nudLoopAPS2IOffset"
        Me.nudLoopAPS2IOffset.Size = New System.Drawing.Size(39, 20)
        Me.nudLoopAPS2IOffset.TabIndex = 4
        Me.nudLoopAPS2IOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPS2IOffset.Visible = False
        '
        'nudLoopAPS0IOffset
        '
        Me.nudLoopAPS0IOffset.BackColor = System.Drawing.Color.White
        Me.nudLoopAPS0IOffset.DecimalPlaces = 2
        Me.nudLoopAPS0IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAPS0IOffset.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopAPS0IOffset.Location = New System.Drawing.Point(71, 12)
        Me.nudLoopAPS0IOffset.Maximum = New Decimal(New Integer() {1575, 0, 0, 131072})
        Me.nudLoopAPS0IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopAPS0IOffset.Name = "nudLoopAPS0IOffset"
        Me.nudLoopAPS0IOffset.Size = New System.Drawing.Size(39, 20)
        Me.nudLoopAPS0IOffset.TabIndex = 2
        Me.nudLoopAPS0IOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPS0IOffset.Visible = False
        '
        'nudLoopBPS3IOffset
        '
        Me.nudLoopBPS3IOffset.BackColor = System.Drawing.Color.White
        Me.nudLoopBPS3IOffset.DecimalPlaces = 2
        Me.nudLoopBPS3IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBPS3IOffset.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBPS3IOffset.Location = New System.Drawing.Point(345, 12)
        Me.nudLoopBPS3IOffset.Maximum = New Decimal(New Integer() {1575, 0, 0, 131072})
        Me.nudLoopBPS3IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopBPS3IOffset.Name = "nudLoopBPS3IOffset"
        Me.nudLoopBPS3IOffset.Size = New System.Drawing.Size(36, 20)
        Me.nudLoopBPS3IOffset.TabIndex = 5
        Me.nudLoopBPS3IOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBPS3IOffset.Visible = False
        '
        'nudLoopBPS1IOffset
        '
        Me.nudLoopBPS1IOffset.BackColor = System.Drawing.Color.White
        Me.nudLoopBPS1IOffset.DecimalPlaces = 2
        Me.nudLoopBPS1IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBPS1IOffset.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBPS1IOffset.Location = New System.Drawing.Point(303, 12)
        Me.nudLoopBPS1IOffset.Maximum = New Decimal(New Integer() {1575, 0, 0, 131072})
        Me.nudLoopBPS1IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopBPS1IOffset.Name = "nudLoopBPS1IOffset"
        Me.nudLoopBPS1IOffset.Size = New System.Drawing.Size(36, 20)
        Me.nudLoopBPS1IOffset.TabIndex = 3
        Me.nudLoopBPS1IOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBPS1IOffset.Visible = False
        '
        'nudLoopBPS2IOffset
        '
        Me.nudLoopBPS2IOffset.BackColor = System.Drawing.Color.White
        Me.nudLoopBPS2IOffset.DecimalPlaces = 2
        Me.nudLoopBPS2IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBPS2IOffset.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBPS2IOffset.Location = New System.Drawing.Point(258, 12)
        Me.nudLoopBPS2IOffset.Maximum = New Decimal(New Integer() {1575, 0, 0, 131072})
        Me.nudLoopBPS2IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopBPS2IOffset.Name = "nudLoopBPS2IOffset"
        Me.nudLoopBPS2IOffset.Size = New System.Drawing.Size(36, 20)
        Me.nudLoopBPS2IOffset.TabIndex = 4
        Me.nudLoopBPS2IOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBPS2IOffset.Visible = False
        '
        'nudLoopBPS0IOffset
        '
        Me.nudLoopBPS0IOffset.BackColor = System.Drawing.Color.White
        Me.nudLoopBPS0IOffset.DecimalPlaces = 2
        Me.nudLoopBPS0IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBPS0IOffset.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBPS0IOffset.Location = New System.Drawing.Point(216, 12)
        Me.nudLoopBPS0IOffset.Maximum = New Decimal(New Integer() {1575, 0, 0, 131072})
        Me.nudLoopBPS0IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopBPS0IOffset.Name = "nudLoopBPS0IOffset"
        Me.nudLoopBPS0IOffset.Size = New System.Drawing.Size(36, 20)
        Me.nudLoopBPS0IOffset.TabIndex = 2
        Me.nudLoopBPS0IOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBPS0IOffset.Visible = False
        '
        'btnCurrentSenseDesignTool
        '
        Me.btnCurrentSenseDesignTool.Location = New System.Drawing.Point(458, 19)
        Me.btnCurrentSenseDesignTool.Name = "btnCurrentSenseDesignTool"
        Me.btnCurrentSenseDesignTool.Size = New System.Drawing.Size(184, 25)
        Me.btnCurrentSenseDesignTool.TabIndex = 5
        Me.btnCurrentSenseDesignTool.Text = "Current Sense Design Tool"
        Me.btnCurrentSenseDesignTool.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(60, 579)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 1
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(468, 579)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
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
        'WarningProvider
        '
        Me.WarningProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.WarningProvider.ContainerControl = Me
        Me.WarningProvider.Icon = CType(resources.GetObject("WarningProvider.Icon"), System.Drawing.Icon)
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider1.ContainerControl = Me
        Me.ErrorProvider1.Icon = CType(resources.GetObject("ErrorProvider1.Icon"), System.Drawing.Icon)
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(229, 579)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 61
        Me.btnRefresh.Text = "Read from Device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp.BackgroundImage = My.Resources.Resources.HelpFileIcon
        Me.btnHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnHelp.FlatAppearance.BorderSize = 0
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Location = New System.Drawing.Point(603, 575)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(39, 34)
        Me.btnHelp.TabIndex = 907
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'SierraBCurrentSense
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(851, 618)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.Controls.Add(Me.btnCurrentSenseDesignTool)
        Me.Controls.Add(Me.nudLoopAPS0IOffset)
        Me.Controls.Add(Me.nudLoopAPS1IOffset)
        Me.Controls.Add(Me.nudLoopAPS3IOffset)
        Me.Controls.Add(Me.nudLoopAPS2IOffset)
        Me.Controls.Add(Me.nudLoopBPS0IOffset)
        Me.Controls.Add(Me.nudLoopBPS2IOffset)
        Me.Controls.Add(Me.nudLoopBPS1IOffset)
        Me.Controls.Add(Me.nudLoopBPS3IOffset)
        Me.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SierraBCurrentSense"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Current Sense"
        Me.tbcTopLevel.ResumeLayout(False)
        Me.tabLoopA.ResumeLayout(False)
        Me.tabLoopA.PerformLayout()
        Me.pnlLoopAControls.ResumeLayout(False)
        CType(Me.picLoopACurrentSenseCircuit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_LoopA_CurrentReadingTuning.ResumeLayout(False)
        Me.grp_LoopA_CurrentReadingTuning.PerformLayout()
        CType(Me.nudLoopAPositionAdjust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAVoutIoffsetAdjust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAVoutGainAdjust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIsenGainTC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_LoopA_IsenseGainAdjustByIout.ResumeLayout(false)
        Me.grp_LoopA_IsenseGainAdjustByIout.PerformLayout
        CType(Me.nudLoopAGainAdjust,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopACondition,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopAIsenGain,System.ComponentModel.ISupportInitialize).EndInit
        Me.grp_LoopA_ExistingNetwork.ResumeLayout(false)
        Me.grp_LoopA_ExistingNetwork.PerformLayout
        CType(Me.nudLoopARb,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopAMismatch,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopARc,System.ComponentModel.ISupportInitialize).EndInit
        Me.tabLoopB.ResumeLayout(false)
        Me.tabLoopB.PerformLayout
        Me.pnlLoopBControls.ResumeLayout(false)
        Me.grp_LoopB_CurrentReadingTuning.ResumeLayout(false)
        Me.grp_LoopB_CurrentReadingTuning.PerformLayout
        CType(Me.nudLoopBPositionAdjust,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopBVoutIoffsetAdjust,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopBVoutGainAdjust,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopBIsenGainTC,System.ComponentModel.ISupportInitialize).EndInit
        Me.grp_LoopB_IsenseGainAdjustByIout.ResumeLayout(false)
        Me.grp_LoopB_IsenseGainAdjustByIout.PerformLayout
        CType(Me.nudLoopBGainAdjust,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopBCondition,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopBIsenGain,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.picLoopBCurrentSenseCircuit,System.ComponentModel.ISupportInitialize).EndInit
        Me.grp_LoopB_ExistingNetwork.ResumeLayout(false)
        Me.grp_LoopB_ExistingNetwork.PerformLayout
        CType(Me.nudLoopBRb,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopBMismatch,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopBRc,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabPage1.ResumeLayout(false)
        Me.grpLoopBCal.ResumeLayout(false)
        Me.grpLoopBCal.PerformLayout
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        Me.GroupBox5.ResumeLayout(false)
        Me.GroupBox5.PerformLayout
        CType(Me.nudLoopBIoffset1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopBTotalPS1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopBIoffset3,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopBIoffset4,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopBTotalPS0,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopBTotalPS3,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopBTotalPS2,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopBIoffset2,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopBGain1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopBGain3,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopBGain4,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopBGain2,System.ComponentModel.ISupportInitialize).EndInit
        Me.grpLoopACal.ResumeLayout(false)
        Me.grpLoopACal.PerformLayout
        Me.GroupBox3.ResumeLayout(false)
        Me.GroupBox3.PerformLayout
        Me.GroupBox4.ResumeLayout(false)
        Me.GroupBox4.PerformLayout
        CType(Me.nudLoopATotalPS1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopATotalPS0,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopATotalPS3,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopATotalPS2,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopAIOffset3,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopAIOffset2,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopAIOffset4,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopAIOffset6,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopAIOffset5,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopAGain1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopAIOffset8,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopAGain7,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopAGain8,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopAGain5,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopAGain3,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopAGain6,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopAIOffset7,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopAGain4,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopAGain2,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopAIOffset1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopAPS3IOffset,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopAPS1IOffset,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopAPS2IOffset,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopAPS0IOffset,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopBPS3IOffset,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopBPS1IOffset,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopBPS2IOffset,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.nudLoopBPS0IOffset,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.errWriteButton,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.WarningProvider,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.ErrorProvider1,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
End Class
