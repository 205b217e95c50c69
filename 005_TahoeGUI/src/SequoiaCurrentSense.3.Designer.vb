Partial Class SequoiaCurrentSense
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.lbl_LoopB_IsenGain.Size = New System.Drawing.Size(57, 14)
        Me.lbl_LoopB_IsenGain.TabIndex = 0
        Me.lbl_LoopB_IsenGain.Text = "Isen Gain"
        Me.lbl_LoopB_IsenGain.Visible = False
        '
        'lblLoopBPS0IOffset
        '
        Me.lblLoopBPS0IOffset.AutoSize = True
        Me.lblLoopBPS0IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPS0IOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPS0IOffset.Location = New System.Drawing.Point(702, 127)
        Me.lblLoopBPS0IOffset.Name = "lblLoopBPS0IOffset"
        Me.lblLoopBPS0IOffset.Size = New System.Drawing.Size(65, 14)
        Me.lblLoopBPS0IOffset.TabIndex = 2
        Me.lblLoopBPS0IOffset.Text = "PS0 Ioffset"
        Me.lblLoopBPS0IOffset.Visible = False
        '
        'lblLoopBPS1IOffset
        '
        Me.lblLoopBPS1IOffset.AutoSize = True
        Me.lblLoopBPS1IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPS1IOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPS1IOffset.Location = New System.Drawing.Point(702, 192)
        Me.lblLoopBPS1IOffset.Name = "lblLoopBPS1IOffset"
        Me.lblLoopBPS1IOffset.Size = New System.Drawing.Size(65, 14)
        Me.lblLoopBPS1IOffset.TabIndex = 8
        Me.lblLoopBPS1IOffset.Text = "PS1 Ioffset"
        Me.lblLoopBPS1IOffset.Visible = False
        '
        'lblLoopBPS2IOffset
        '
        Me.lblLoopBPS2IOffset.AutoSize = True
        Me.lblLoopBPS2IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPS2IOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPS2IOffset.Location = New System.Drawing.Point(702, 245)
        Me.lblLoopBPS2IOffset.Name = "lblLoopBPS2IOffset"
        Me.lblLoopBPS2IOffset.Size = New System.Drawing.Size(65, 14)
        Me.lblLoopBPS2IOffset.TabIndex = 5
        Me.lblLoopBPS2IOffset.Text = "PS2 Ioffset"
        Me.lblLoopBPS2IOffset.Visible = False
        '
        'lblLoopBPS3IOffset
        '
        Me.lblLoopBPS3IOffset.AutoSize = True
        Me.lblLoopBPS3IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPS3IOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPS3IOffset.Location = New System.Drawing.Point(702, 303)
        Me.lblLoopBPS3IOffset.Name = "lblLoopBPS3IOffset"
        Me.lblLoopBPS3IOffset.Size = New System.Drawing.Size(65, 14)
        Me.lblLoopBPS3IOffset.TabIndex = 11
        Me.lblLoopBPS3IOffset.Text = "PS3 Ioffset"
        Me.lblLoopBPS3IOffset.Visible = False
        '
        'nudLoopBPS0IOffset
        '
        Me.nudLoopBPS0IOffset.BackColor = System.Drawing.Color.White
        Me.nudLoopBPS0IOffset.DecimalPlaces = 2
        Me.nudLoopBPS0IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBPS0IOffset.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBPS0IOffset.Location = New System.Drawing.Point(705, 144)
        Me.nudLoopBPS0IOffset.Maximum = New Decimal(New Integer() {1575, 0, 0, 131072})
        Me.nudLoopBPS0IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopBPS0IOffset.Name = "nudLoopBPS0IOffset"
        Me.nudLoopBPS0IOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBPS0IOffset.TabIndex = 2
        Me.nudLoopBPS0IOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBPS0IOffset.Visible = False
        '
        'lblLoopBPS3Unit
        '
        Me.lblLoopBPS3Unit.AutoSize = True
        Me.lblLoopBPS3Unit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPS3Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPS3Unit.Location = New System.Drawing.Point(775, 324)
        Me.lblLoopBPS3Unit.Name = "lblLoopBPS3Unit"
        Me.lblLoopBPS3Unit.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopBPS3Unit.TabIndex = 13
        Me.lblLoopBPS3Unit.Text = "A"
        Me.lblLoopBPS3Unit.Visible = False
        '
        'lblLoopBPS0Unit
        '
        Me.lblLoopBPS0Unit.AutoSize = True
        Me.lblLoopBPS0Unit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPS0Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPS0Unit.Location = New System.Drawing.Point(774, 148)
        Me.lblLoopBPS0Unit.Name = "lblLoopBPS0Unit"
        Me.lblLoopBPS0Unit.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopBPS0Unit.TabIndex = 4
        Me.lblLoopBPS0Unit.Text = "A"
        Me.lblLoopBPS0Unit.Visible = False
        '
        'nudLoopBPS3IOffset
        '
        Me.nudLoopBPS3IOffset.BackColor = System.Drawing.Color.White
        Me.nudLoopBPS3IOffset.DecimalPlaces = 2
        Me.nudLoopBPS3IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBPS3IOffset.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBPS3IOffset.Location = New System.Drawing.Point(705, 320)
        Me.nudLoopBPS3IOffset.Maximum = New Decimal(New Integer() {1575, 0, 0, 131072})
        Me.nudLoopBPS3IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopBPS3IOffset.Name = "nudLoopBPS3IOffset"
        Me.nudLoopBPS3IOffset.Size = New System.Drawing.Size(67, 20)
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
        Me.nudLoopBPS1IOffset.Location = New System.Drawing.Point(705, 209)
        Me.nudLoopBPS1IOffset.Maximum = New Decimal(New Integer() {1575, 0, 0, 131072})
        Me.nudLoopBPS1IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopBPS1IOffset.Name = "nudLoopBPS1IOffset"
        Me.nudLoopBPS1IOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBPS1IOffset.TabIndex = 3
        Me.nudLoopBPS1IOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBPS1IOffset.Visible = False
        '
        'lblLoopBPS2Unit
        '
        Me.lblLoopBPS2Unit.AutoSize = True
        Me.lblLoopBPS2Unit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPS2Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPS2Unit.Location = New System.Drawing.Point(774, 266)
        Me.lblLoopBPS2Unit.Name = "lblLoopBPS2Unit"
        Me.lblLoopBPS2Unit.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopBPS2Unit.TabIndex = 7
        Me.lblLoopBPS2Unit.Text = "A"
        Me.lblLoopBPS2Unit.Visible = False
        '
        'lblLoopBPS1Unit
        '
        Me.lblLoopBPS1Unit.AutoSize = True
        Me.lblLoopBPS1Unit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPS1Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBPS1Unit.Location = New System.Drawing.Point(775, 213)
        Me.lblLoopBPS1Unit.Name = "lblLoopBPS1Unit"
        Me.lblLoopBPS1Unit.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopBPS1Unit.TabIndex = 10
        Me.lblLoopBPS1Unit.Text = "A"
        Me.lblLoopBPS1Unit.Visible = False
        '
        'nudLoopBPS2IOffset
        '
        Me.nudLoopBPS2IOffset.BackColor = System.Drawing.Color.White
        Me.nudLoopBPS2IOffset.DecimalPlaces = 2
        Me.nudLoopBPS2IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBPS2IOffset.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBPS2IOffset.Location = New System.Drawing.Point(705, 262)
        Me.nudLoopBPS2IOffset.Maximum = New Decimal(New Integer() {1575, 0, 0, 131072})
        Me.nudLoopBPS2IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopBPS2IOffset.Name = "nudLoopBPS2IOffset"
        Me.nudLoopBPS2IOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBPS2IOffset.TabIndex = 4
        Me.nudLoopBPS2IOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBPS2IOffset.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.grpLoopBCal)
        Me.TabPage1.Controls.Add(Me.grpLoopACal)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(831, 486)
        Me.TabPage1.TabIndex = 2
        Me.TabPage1.Text = "Calibration   "
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'grpLoopBCal
        '
        Me.grpLoopBCal.Controls.Add(Me.btnLoopBCopyCal)
        Me.grpLoopBCal.Controls.Add(Me.btnLoopBCalibrate)
        Me.grpLoopBCal.Controls.Add(Me.Label39)
        Me.grpLoopBCal.Controls.Add(Me.Label40)
        Me.grpLoopBCal.Controls.Add(Me.Label41)
        Me.grpLoopBCal.Controls.Add(Me.Label42)
        Me.grpLoopBCal.Controls.Add(Me.GroupBox2)
        Me.grpLoopBCal.Controls.Add(Me.GroupBox5)
        Me.grpLoopBCal.Controls.Add(Me.chkLoopBPh1)
        Me.grpLoopBCal.Controls.Add(Me.chkLoopBPh2)
        Me.grpLoopBCal.Controls.Add(Me.chkLoopBPh4)
        Me.grpLoopBCal.Controls.Add(Me.chkLoopBPh3)
        Me.grpLoopBCal.Enabled = False
        Me.grpLoopBCal.Location = New System.Drawing.Point(424, 6)
        Me.grpLoopBCal.Name = "grpLoopBCal"
        Me.grpLoopBCal.Size = New System.Drawing.Size(405, 474)
        Me.grpLoopBCal.TabIndex = 55
        Me.grpLoopBCal.TabStop = False
        Me.grpLoopBCal.Text = "Loop B"
        '
        'btnLoopBCopyCal
        '
        Me.btnLoopBCopyCal.Location = New System.Drawing.Point(208, 413)
        Me.btnLoopBCopyCal.Name = "btnLoopBCopyCal"
        Me.btnLoopBCopyCal.Size = New System.Drawing.Size(172, 46)
        Me.btnLoopBCopyCal.TabIndex = 72
        Me.btnLoopBCopyCal.Text = "Copy Calibration Values to Registers"
        Me.btnLoopBCopyCal.UseVisualStyleBackColor = True
        '
        'btnLoopBCalibrate
        '
        Me.btnLoopBCalibrate.Location = New System.Drawing.Point(38, 422)
        Me.btnLoopBCalibrate.Name = "btnLoopBCalibrate"
        Me.btnLoopBCalibrate.Size = New System.Drawing.Size(120, 27)
        Me.btnLoopBCalibrate.TabIndex = 71
        Me.btnLoopBCalibrate.Text = "Begin Calibration"
        Me.btnLoopBCalibrate.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Blue
        Me.Label39.Location = New System.Drawing.Point(4, 322)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(63, 13)
        Me.Label39.TabIndex = 62
        Me.Label39.Text = "Total PS1"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Blue
        Me.Label40.Location = New System.Drawing.Point(4, 349)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(63, 13)
        Me.Label40.TabIndex = 61
        Me.Label40.Text = "Total PS2"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Blue
        Me.Label41.Location = New System.Drawing.Point(4, 376)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(63, 13)
        Me.Label41.TabIndex = 60
        Me.Label41.Text = "Total PS3"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Blue
        Me.Label42.Location = New System.Drawing.Point(5, 293)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(63, 13)
        Me.Label42.TabIndex = 59
        Me.Label42.Text = "Total PS0"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label43)
        Me.GroupBox2.Controls.Add(Me.Label44)
        Me.GroupBox2.Controls.Add(Me.Label45)
        Me.GroupBox2.Controls.Add(Me.Label46)
        Me.GroupBox2.Controls.Add(Me.txtLoopBTotalPS3)
        Me.GroupBox2.Controls.Add(Me.txtLoopBTotalPS2)
        Me.GroupBox2.Controls.Add(Me.txtLoopBTotalPS1)
        Me.GroupBox2.Controls.Add(Me.txtLoopBTotalPS0)
        Me.GroupBox2.Controls.Add(Me.txtLoopBCalGain4)
        Me.GroupBox2.Controls.Add(Me.txtLoopBCalGain3)
        Me.GroupBox2.Controls.Add(Me.txtLoopBCalGain2)
        Me.GroupBox2.Controls.Add(Me.txtLoopBCalGain1)
        Me.GroupBox2.Controls.Add(Me.Label47)
        Me.GroupBox2.Controls.Add(Me.Label48)
        Me.GroupBox2.Controls.Add(Me.lblLoopBCalIoffsetUnit2)
        Me.GroupBox2.Controls.Add(Me.lblLoopBCalIoffsetUnit4)
        Me.GroupBox2.Controls.Add(Me.lblLoopBCalIoffsetUnit3)
        Me.GroupBox2.Controls.Add(Me.lblLoopBCalIoffsetUnit1)
        Me.GroupBox2.Controls.Add(Me.txtLoopBCalIoffset4)
        Me.GroupBox2.Controls.Add(Me.txtLoopBCalIoffset3)
        Me.GroupBox2.Controls.Add(Me.txtLoopBCalIoffset2)
        Me.GroupBox2.Controls.Add(Me.txtLoopBCalIoffset1)
        Me.GroupBox2.Location = New System.Drawing.Point(63, 33)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(146, 369)
        Me.GroupBox2.TabIndex = 58
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Calibration Values"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(54, 289)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(14, 14)
        Me.Label43.TabIndex = 105
        Me.Label43.Text = "A"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(54, 260)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(14, 14)
        Me.Label44.TabIndex = 103
        Me.Label44.Text = "A"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(54, 316)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(14, 14)
        Me.Label45.TabIndex = 104
        Me.Label45.Text = "A"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(54, 343)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(14, 14)
        Me.Label46.TabIndex = 106
        Me.Label46.Text = "A"
        '
        'txtLoopBTotalPS3
        '
        Me.txtLoopBTotalPS3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBTotalPS3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBTotalPS3.Location = New System.Drawing.Point(5, 339)
        Me.txtLoopBTotalPS3.Name = "txtLoopBTotalPS3"
        Me.txtLoopBTotalPS3.ReadOnly = True
        Me.txtLoopBTotalPS3.Size = New System.Drawing.Size(47, 22)
        Me.txtLoopBTotalPS3.TabIndex = 102
        Me.txtLoopBTotalPS3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBTotalPS2
        '
        Me.txtLoopBTotalPS2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBTotalPS2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBTotalPS2.Location = New System.Drawing.Point(5, 312)
        Me.txtLoopBTotalPS2.Name = "txtLoopBTotalPS2"
        Me.txtLoopBTotalPS2.ReadOnly = True
        Me.txtLoopBTotalPS2.Size = New System.Drawing.Size(47, 22)
        Me.txtLoopBTotalPS2.TabIndex = 101
        Me.txtLoopBTotalPS2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBTotalPS1
        '
        Me.txtLoopBTotalPS1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBTotalPS1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBTotalPS1.Location = New System.Drawing.Point(5, 285)
        Me.txtLoopBTotalPS1.Name = "txtLoopBTotalPS1"
        Me.txtLoopBTotalPS1.ReadOnly = True
        Me.txtLoopBTotalPS1.Size = New System.Drawing.Size(47, 22)
        Me.txtLoopBTotalPS1.TabIndex = 100
        Me.txtLoopBTotalPS1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBTotalPS0
        '
        Me.txtLoopBTotalPS0.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBTotalPS0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBTotalPS0.Location = New System.Drawing.Point(5, 257)
        Me.txtLoopBTotalPS0.Name = "txtLoopBTotalPS0"
        Me.txtLoopBTotalPS0.ReadOnly = True
        Me.txtLoopBTotalPS0.Size = New System.Drawing.Size(47, 22)
        Me.txtLoopBTotalPS0.TabIndex = 99
        Me.txtLoopBTotalPS0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBCalGain4
        '
        Me.txtLoopBCalGain4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBCalGain4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBCalGain4.Location = New System.Drawing.Point(76, 115)
        Me.txtLoopBCalGain4.Name = "txtLoopBCalGain4"
        Me.txtLoopBCalGain4.ReadOnly = True
        Me.txtLoopBCalGain4.Size = New System.Drawing.Size(64, 22)
        Me.txtLoopBCalGain4.TabIndex = 94
        Me.txtLoopBCalGain4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBCalGain3
        '
        Me.txtLoopBCalGain3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBCalGain3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBCalGain3.Location = New System.Drawing.Point(76, 88)
        Me.txtLoopBCalGain3.Name = "txtLoopBCalGain3"
        Me.txtLoopBCalGain3.ReadOnly = True
        Me.txtLoopBCalGain3.Size = New System.Drawing.Size(64, 22)
        Me.txtLoopBCalGain3.TabIndex = 93
        Me.txtLoopBCalGain3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBCalGain2
        '
        Me.txtLoopBCalGain2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBCalGain2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBCalGain2.Location = New System.Drawing.Point(76, 61)
        Me.txtLoopBCalGain2.Name = "txtLoopBCalGain2"
        Me.txtLoopBCalGain2.ReadOnly = True
        Me.txtLoopBCalGain2.Size = New System.Drawing.Size(64, 22)
        Me.txtLoopBCalGain2.TabIndex = 92
        Me.txtLoopBCalGain2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBCalGain1
        '
        Me.txtLoopBCalGain1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBCalGain1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBCalGain1.Location = New System.Drawing.Point(76, 34)
        Me.txtLoopBCalGain1.Name = "txtLoopBCalGain1"
        Me.txtLoopBCalGain1.ReadOnly = True
        Me.txtLoopBCalGain1.Size = New System.Drawing.Size(63, 22)
        Me.txtLoopBCalGain1.TabIndex = 91
        Me.txtLoopBCalGain1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(8, 16)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(42, 14)
        Me.Label47.TabIndex = 90
        Me.Label47.Text = "Ioffset"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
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
        Me.nudLoopBIoffset1.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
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
        Me.nudLoopBTotalPS1.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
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
        Me.nudLoopBIoffset3.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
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
        Me.nudLoopBIoffset4.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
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
        Me.nudLoopBTotalPS0.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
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
        Me.nudLoopBTotalPS3.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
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
        Me.nudLoopBTotalPS2.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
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
        Me.nudLoopBIoffset2.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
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
        Me.grpLoopACal.TabIndex = 54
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
    End Sub
End Class
