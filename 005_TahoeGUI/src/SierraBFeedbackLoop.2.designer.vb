Partial Class SierraBFeedbackLoop
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()

        '
        'GroupBox9
        '
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(238, 238)
        Me.GroupBox9.TabIndex = 4
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "PID Coefficients"
        '
        'txtLoopANphKpAVP
        '
        Me.txtLoopANphKpAVP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopANphKpAVP.Enabled = False
        Me.txtLoopANphKpAVP.Location = New System.Drawing.Point(143, 198)
        Me.txtLoopANphKpAVP.Name = "txtLoopANphKpAVP"
        Me.txtLoopANphKpAVP.ReadOnly = True
        Me.txtLoopANphKpAVP.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopANphKpAVP.TabIndex = 72
        Me.txtLoopANphKpAVP.TabStop = False
        Me.txtLoopANphKpAVP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopANphKfp2
        '
        Me.txtLoopANphKfp2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopANphKfp2.Enabled = False
        Me.txtLoopANphKfp2.Location = New System.Drawing.Point(143, 170)
        Me.txtLoopANphKfp2.Name = "txtLoopANphKfp2"
        Me.txtLoopANphKfp2.ReadOnly = True
        Me.txtLoopANphKfp2.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopANphKfp2.TabIndex = 71
        Me.txtLoopANphKfp2.TabStop = False
        Me.txtLoopANphKfp2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopANphKfp1
        '
        Me.txtLoopANphKfp1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopANphKfp1.Enabled = False
        Me.txtLoopANphKfp1.Location = New System.Drawing.Point(143, 143)
        Me.txtLoopANphKfp1.Name = "txtLoopANphKfp1"
        Me.txtLoopANphKfp1.ReadOnly = True
        Me.txtLoopANphKfp1.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopANphKfp1.TabIndex = 70
        Me.txtLoopANphKfp1.TabStop = False
        Me.txtLoopANphKfp1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopANphKd
        '
        Me.txtLoopANphKd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopANphKd.Enabled = False
        Me.txtLoopANphKd.Location = New System.Drawing.Point(143, 115)
        Me.txtLoopANphKd.Name = "txtLoopANphKd"
        Me.txtLoopANphKd.ReadOnly = True
        Me.txtLoopANphKd.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopANphKd.TabIndex = 69
        Me.txtLoopANphKd.TabStop = False
        Me.txtLoopANphKd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopANphKi
        '
        Me.txtLoopANphKi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopANphKi.Enabled = False
        Me.txtLoopANphKi.Location = New System.Drawing.Point(143, 86)
        Me.txtLoopANphKi.Name = "txtLoopANphKi"
        Me.txtLoopANphKi.ReadOnly = True
        Me.txtLoopANphKi.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopANphKi.TabIndex = 68
        Me.txtLoopANphKi.TabStop = False
        Me.txtLoopANphKi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopANphKp
        '
        Me.txtLoopANphKp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopANphKp.Enabled = False
        Me.txtLoopANphKp.Location = New System.Drawing.Point(143, 58)
        Me.txtLoopANphKp.Name = "txtLoopANphKp"
        Me.txtLoopANphKp.ReadOnly = True
        Me.txtLoopANphKp.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopANphKp.TabIndex = 67
        Me.txtLoopANphKp.TabStop = False
        Me.txtLoopANphKp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label67.Location = New System.Drawing.Point(37, 36)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(74, 15)
        Me.Label67.TabIndex = 66
        Me.Label67.Text = "Index (1 Ph)"
        '
        'cboLoopASelectedPhase
        '
        Me.cboLoopASelectedPhase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASelectedPhase.FormattingEnabled = True
        Me.cboLoopASelectedPhase.Items.AddRange(New Object() {"1 Ph", "2 Ph", "3 Ph", "4 Ph", "5 Ph", "6 Ph", "7 Ph", "8 Ph"})
        Me.cboLoopASelectedPhase.Location = New System.Drawing.Point(143, 11)
        Me.cboLoopASelectedPhase.Name = "cboLoopASelectedPhase"
        Me.cboLoopASelectedPhase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopASelectedPhase.Size = New System.Drawing.Size(67, 23)
        Me.cboLoopASelectedPhase.TabIndex = 0
        '
        'nudLoopAIndexKpAVP
        '
        Me.nudLoopAIndexKpAVP.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopAIndexKpAVP.Location = New System.Drawing.Point(62, 198)
        Me.nudLoopAIndexKpAVP.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudLoopAIndexKpAVP.Name = "nudLoopAIndexKpAVP"
        Me.nudLoopAIndexKpAVP.Size = New System.Drawing.Size(49, 22)
        Me.nudLoopAIndexKpAVP.TabIndex = 6
        Me.nudLoopAIndexKpAVP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAIndexKpAVP.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label62.Location = New System.Drawing.Point(42, 14)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(95, 15)
        Me.Label62.TabIndex = 63
        Me.Label62.Text = "Selected Phase"
        '
        'nudLoopAIndexKi
        '
        Me.nudLoopAIndexKi.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopAIndexKi.Location = New System.Drawing.Point(62, 86)
        Me.nudLoopAIndexKi.Maximum = New Decimal(New Integer() {55, 0, 0, 0})
        Me.nudLoopAIndexKi.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopAIndexKi.Name = "nudLoopAIndexKi"
        Me.nudLoopAIndexKi.Size = New System.Drawing.Size(49, 22)
        Me.nudLoopAIndexKi.TabIndex = 2
        Me.nudLoopAIndexKi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAIndexKi.Value = New Decimal(New Integer() {55, 0, 0, 0})
        '
        'nudLoopAIndexKfp2
        '
        Me.nudLoopAIndexKfp2.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopAIndexKfp2.Location = New System.Drawing.Point(62, 170)
        Me.nudLoopAIndexKfp2.Maximum = New Decimal(New Integer() {55, 0, 0, 0})
        Me.nudLoopAIndexKfp2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopAIndexKfp2.Name = "nudLoopAIndexKfp2"
        Me.nudLoopAIndexKfp2.Size = New System.Drawing.Size(49, 22)
        Me.nudLoopAIndexKfp2.TabIndex = 5
        Me.nudLoopAIndexKfp2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAIndexKfp2.Value = New Decimal(New Integer() {55, 0, 0, 0})
        '
        'nudLoopAIndexKfp1
        '
        Me.nudLoopAIndexKfp1.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopAIndexKfp1.Location = New System.Drawing.Point(62, 142)
        Me.nudLoopAIndexKfp1.Maximum = New Decimal(New Integer() {55, 0, 0, 0})
        Me.nudLoopAIndexKfp1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopAIndexKfp1.Name = "nudLoopAIndexKfp1"
        Me.nudLoopAIndexKfp1.Size = New System.Drawing.Size(49, 22)
        Me.nudLoopAIndexKfp1.TabIndex = 4
        Me.nudLoopAIndexKfp1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAIndexKfp1.Value = New Decimal(New Integer() {55, 0, 0, 0})
        '
        'nudLoopAIndexKd
        '
        Me.nudLoopAIndexKd.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopAIndexKd.Location = New System.Drawing.Point(62, 114)
        Me.nudLoopAIndexKd.Maximum = New Decimal(New Integer() {119, 0, 0, 0})
        Me.nudLoopAIndexKd.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopAIndexKd.Name = "nudLoopAIndexKd"
        Me.nudLoopAIndexKd.Size = New System.Drawing.Size(49, 22)
        Me.nudLoopAIndexKd.TabIndex = 3
        Me.nudLoopAIndexKd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAIndexKd.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label71.Location = New System.Drawing.Point(9, 202)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(51, 15)
        Me.Label71.TabIndex = 51
        Me.Label71.Text = "Kp AVP"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label72.Location = New System.Drawing.Point(25, 145)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(35, 15)
        Me.Label72.TabIndex = 50
        Me.Label72.Text = "Kfp1"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label73.Location = New System.Drawing.Point(37, 118)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(23, 15)
        Me.Label73.TabIndex = 49
        Me.Label73.Text = "Kd"
        '
        'nudLoopAIndexKp
        '
        Me.nudLoopAIndexKp.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopAIndexKp.Location = New System.Drawing.Point(62, 58)
        Me.nudLoopAIndexKp.Maximum = New Decimal(New Integer() {55, 0, 0, 0})
        Me.nudLoopAIndexKp.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopAIndexKp.Name = "nudLoopAIndexKp"
        Me.nudLoopAIndexKp.Size = New System.Drawing.Size(49, 22)
        Me.nudLoopAIndexKp.TabIndex = 1
        Me.nudLoopAIndexKp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAIndexKp.Value = New Decimal(New Integer() {31, 0, 0, 0})
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label75.Location = New System.Drawing.Point(25, 174)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(35, 15)
        Me.Label75.TabIndex = 45
        Me.Label75.Text = "Kfp2"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label76.Location = New System.Drawing.Point(42, 90)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(18, 15)
        Me.Label76.TabIndex = 44
        Me.Label76.Text = "Ki"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label77.Location = New System.Drawing.Point(37, 62)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(23, 15)
        Me.Label77.TabIndex = 41
        Me.Label77.Text = "Kp"
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Azure
        Me.GroupBox8.Controls.Add(Me.radLoopAComplexZeroes)
        Me.GroupBox8.Controls.Add(Me.radLoopARealZeroes)
        Me.GroupBox8.Controls.Add(Me.nudLoopAAvpBW)
        Me.GroupBox8.Controls.Add(Me.nudLoopAZ2)
        Me.GroupBox8.Controls.Add(Me.nudLoopAGain1Hz)
        Me.GroupBox8.Controls.Add(Me.nudLoopAP2)
        Me.GroupBox8.Controls.Add(Me.nudLoopAP1)
        Me.GroupBox8.Controls.Add(Me.Label66)
        Me.GroupBox8.Controls.Add(Me.Label65)
        Me.GroupBox8.Controls.Add(Me.Label64)
        Me.GroupBox8.Controls.Add(Me.Label59)
        Me.GroupBox8.Controls.Add(Me.Label57)
        Me.GroupBox8.Controls.Add(Me.Label63)
        Me.GroupBox8.Controls.Add(Me.Label60)
        Me.GroupBox8.Controls.Add(Me.Label61)
        Me.GroupBox8.Controls.Add(Me.Label52)
        Me.GroupBox8.Controls.Add(Me.Label55)
        Me.GroupBox8.Controls.Add(Me.lblLoopAZhigh)
        Me.GroupBox8.Controls.Add(Me.nudLoopAZ1)
        Me.GroupBox8.Controls.Add(Me.lblLoopAZlow)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox8.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(181, 216)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Poles/Zeroes"
        '
        'radLoopAComplexZeroes
        '
        Me.radLoopAComplexZeroes.AutoSize = True
        Me.radLoopAComplexZeroes.Location = New System.Drawing.Point(100, 193)
        Me.radLoopAComplexZeroes.Name = "radLoopAComplexZeroes"
        Me.radLoopAComplexZeroes.Size = New System.Drawing.Size(77, 19)
        Me.radLoopAComplexZeroes.TabIndex = 61
        Me.radLoopAComplexZeroes.TabStop = True
        Me.radLoopAComplexZeroes.Text = "Complex"
        Me.radLoopAComplexZeroes.UseVisualStyleBackColor = True
        '
        'radLoopARealZeroes
        '
        Me.radLoopARealZeroes.AutoSize = True
        Me.radLoopARealZeroes.Location = New System.Drawing.Point(6, 193)
        Me.radLoopARealZeroes.Name = "radLoopARealZeroes"
        Me.radLoopARealZeroes.Size = New System.Drawing.Size(93, 19)
        Me.radLoopARealZeroes.TabIndex = 60
        Me.radLoopARealZeroes.TabStop = True
        Me.radLoopARealZeroes.Text = "Real Zeroes"
        Me.radLoopARealZeroes.UseVisualStyleBackColor = True
        '
        'nudLoopAAvpBW
        '
        Me.nudLoopAAvpBW.Location = New System.Drawing.Point(73, 165)
        Me.nudLoopAAvpBW.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopAAvpBW.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopAAvpBW.Name = "nudLoopAAvpBW"
        Me.nudLoopAAvpBW.Size = New System.Drawing.Size(65, 22)
        Me.nudLoopAAvpBW.TabIndex = 5
        Me.nudLoopAAvpBW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAAvpBW.Value = New Decimal(New Integer() {11, 0, 0, 0})
        '
        'nudLoopAZ2
        '
        Me.nudLoopAZ2.Location = New System.Drawing.Point(73, 25)
        Me.nudLoopAZ2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopAZ2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopAZ2.Name = "nudLoopAZ2"
        Me.nudLoopAZ2.Size = New System.Drawing.Size(65, 22)
        Me.nudLoopAZ2.TabIndex = 0
        Me.nudLoopAZ2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAZ2.Value = New Decimal(New Integer() {17, 0, 0, 0})
        '
        'nudLoopAGain1Hz
        '
        Me.nudLoopAGain1Hz.Location = New System.Drawing.Point(73, 137)
        Me.nudLoopAGain1Hz.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopAGain1Hz.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopAGain1Hz.Name = "nudLoopAGain1Hz"
        Me.nudLoopAGain1Hz.Size = New System.Drawing.Size(65, 22)
        Me.nudLoopAGain1Hz.TabIndex = 4
        Me.nudLoopAGain1Hz.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAGain1Hz.Value = New Decimal(New Integer() {95, 0, 0, 0})
        '
        'nudLoopAP2
        '
        Me.nudLoopAP2.Location = New System.Drawing.Point(73, 109)
        Me.nudLoopAP2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopAP2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopAP2.Name = "nudLoopAP2"
        Me.nudLoopAP2.Size = New System.Drawing.Size(65, 22)
        Me.nudLoopAP2.TabIndex = 3
        Me.nudLoopAP2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAP2.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'nudLoopAP1
        '
        Me.nudLoopAP1.Location = New System.Drawing.Point(73, 81)
        Me.nudLoopAP1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopAP1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopAP1.Name = "nudLoopAP1"
        Me.nudLoopAP1.Size = New System.Drawing.Size(65, 22)
        Me.nudLoopAP1.TabIndex = 2
        Me.nudLoopAP1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAP1.Value = New Decimal(New Integer() {39, 0, 0, 0})
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label66.Location = New System.Drawing.Point(140, 140)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(22, 15)
        Me.Label66.TabIndex = 57
        Me.Label66.Text = "dB"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label65.Location = New System.Drawing.Point(140, 29)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(31, 15)
        Me.Label65.TabIndex = 56
        Me.Label65.Text = "KHz"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label64.Location = New System.Drawing.Point(140, 84)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(31, 15)
        Me.Label64.TabIndex = 55
        Me.Label64.Text = "KHz"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label59.Location = New System.Drawing.Point(140, 113)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(31, 15)
        Me.Label59.TabIndex = 54
        Me.Label59.Text = "KHz"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(140, 169)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(31, 15)
        Me.Label57.TabIndex = 53
        Me.Label57.Text = "KHz"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.Blue
        Me.Label63.Location = New System.Drawing.Point(18, 169)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(56, 15)
        Me.Label63.TabIndex = 51
        Me.Label63.Text = "AVP BW"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Blue
        Me.Label60.Location = New System.Drawing.Point(23, 112)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(45, 15)
        Me.Label60.TabIndex = 50
        Me.Label60.Text = "P_Low"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Blue
        Me.Label61.Location = New System.Drawing.Point(22, 84)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(49, 15)
        Me.Label61.TabIndex = 49
        Me.Label61.Text = "P_High"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label52.Location = New System.Drawing.Point(140, 57)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(31, 15)
        Me.Label52.TabIndex = 48
        Me.Label52.Text = "KHz"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Blue
        Me.Label55.Location = New System.Drawing.Point(4, 141)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(71, 15)
        Me.Label55.TabIndex = 45
        Me.Label55.Text = "Gain@1Hz"
        '
        'lblLoopAZhigh
        '
        Me.lblLoopAZhigh.AutoSize = True
        Me.lblLoopAZhigh.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAZhigh.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAZhigh.Location = New System.Drawing.Point(21, 29)
        Me.lblLoopAZhigh.Name = "lblLoopAZhigh"
        Me.lblLoopAZhigh.Size = New System.Drawing.Size(49, 15)
        Me.lblLoopAZhigh.TabIndex = 44
        Me.lblLoopAZhigh.Text = "Z_High"
        '
        'nudLoopAZ1
        '
        Me.nudLoopAZ1.Location = New System.Drawing.Point(73, 53)
        Me.nudLoopAZ1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopAZ1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopAZ1.Name = "nudLoopAZ1"
        Me.nudLoopAZ1.Size = New System.Drawing.Size(65, 22)
        Me.nudLoopAZ1.TabIndex = 1
        Me.nudLoopAZ1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAZ1.Value = New Decimal(New Integer() {21, 0, 0, 0})
        '
        'lblLoopAZlow
        '
        Me.lblLoopAZlow.AutoSize = True
        Me.lblLoopAZlow.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAZlow.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAZlow.Location = New System.Drawing.Point(22, 57)
        Me.lblLoopAZlow.Name = "lblLoopAZlow"
        Me.lblLoopAZlow.Size = New System.Drawing.Size(45, 15)
        Me.lblLoopAZlow.TabIndex = 41
        Me.lblLoopAZlow.Text = "Z_Low"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label105)
        Me.TabPage2.Controls.Add(Me.GroupBox14)
        Me.TabPage2.Controls.Add(Me.GroupBox13)
        Me.TabPage2.Controls.Add(Me.nudLoopAPidReduction)
        Me.TabPage2.Controls.Add(Me.txtLoopAStartupRate)
        Me.TabPage2.Controls.Add(Me.Label100)
        Me.TabPage2.Controls.Add(Me.Label107)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(815, 296)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Soft Start"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label105.Location = New System.Drawing.Point(445, 65)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(46, 15)
        Me.Label105.TabIndex = 74
        Me.Label105.Text = "mV/µs"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.txtLoopASsMaxPhKd)
        Me.GroupBox14.Controls.Add(Me.txtLoopASsMaxPhKi)
        Me.GroupBox14.Controls.Add(Me.txtLoopASsMaxPhKp)
        Me.GroupBox14.Controls.Add(Me.Label101)
        Me.GroupBox14.Controls.Add(Me.Label102)
        Me.GroupBox14.Controls.Add(Me.Label103)
        Me.GroupBox14.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox14.Location = New System.Drawing.Point(415, 125)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(106, 124)
        Me.GroupBox14.TabIndex = 73
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Max Phase"
        '
        'txtLoopASsMaxPhKd
        '
        Me.txtLoopASsMaxPhKd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopASsMaxPhKd.Enabled = False
        Me.txtLoopASsMaxPhKd.Location = New System.Drawing.Point(48, 81)
        Me.txtLoopASsMaxPhKd.Name = "txtLoopASsMaxPhKd"
        Me.txtLoopASsMaxPhKd.ReadOnly = True
        Me.txtLoopASsMaxPhKd.Size = New System.Drawing.Size(36, 22)
        Me.txtLoopASsMaxPhKd.TabIndex = 75
        Me.txtLoopASsMaxPhKd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopASsMaxPhKi
        '
        Me.txtLoopASsMaxPhKi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopASsMaxPhKi.Enabled = False
        Me.txtLoopASsMaxPhKi.Location = New System.Drawing.Point(48, 52)
        Me.txtLoopASsMaxPhKi.Name = "txtLoopASsMaxPhKi"
        Me.txtLoopASsMaxPhKi.ReadOnly = True
        Me.txtLoopASsMaxPhKi.Size = New System.Drawing.Size(36, 22)
        Me.txtLoopASsMaxPhKi.TabIndex = 74
        Me.txtLoopASsMaxPhKi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopASsMaxPhKp
        '
        Me.txtLoopASsMaxPhKp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopASsMaxPhKp.Enabled = False
        Me.txtLoopASsMaxPhKp.Location = New System.Drawing.Point(48, 24)
        Me.txtLoopASsMaxPhKp.Name = "txtLoopASsMaxPhKp"
        Me.txtLoopASsMaxPhKp.ReadOnly = True
        Me.txtLoopASsMaxPhKp.Size = New System.Drawing.Size(36, 22)
        Me.txtLoopASsMaxPhKp.TabIndex = 73
        Me.txtLoopASsMaxPhKp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label101.Location = New System.Drawing.Point(19, 85)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(23, 15)
        Me.Label101.TabIndex = 72
        Me.Label101.Text = "Kd"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label102.Location = New System.Drawing.Point(24, 57)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(18, 15)
        Me.Label102.TabIndex = 71
        Me.Label102.Text = "Ki"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label103.Location = New System.Drawing.Point(19, 29)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(23, 15)
        Me.Label103.TabIndex = 70
        Me.Label103.Text = "Kp"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.txtLoopASsActualKd)
        Me.GroupBox13.Controls.Add(Me.txtLoopASsActualKi)
        Me.GroupBox13.Controls.Add(Me.txtLoopASsActualKp)
        Me.GroupBox13.Controls.Add(Me.Label1)
        Me.GroupBox13.Controls.Add(Me.Label2)
        Me.GroupBox13.Controls.Add(Me.Label87)
        Me.GroupBox13.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox13.Location = New System.Drawing.Point(293, 125)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(106, 124)
        Me.GroupBox13.TabIndex = 69
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Actual"
        '
        'txtLoopASsActualKd
        '
        Me.txtLoopASsActualKd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopASsActualKd.Enabled = False
        Me.txtLoopASsActualKd.Location = New System.Drawing.Point(48, 81)
        Me.txtLoopASsActualKd.Name = "txtLoopASsActualKd"
        Me.txtLoopASsActualKd.ReadOnly = True
        Me.txtLoopASsActualKd.Size = New System.Drawing.Size(36, 22)
        Me.txtLoopASsActualKd.TabIndex = 75
        Me.txtLoopASsActualKd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopASsActualKi
        '
        Me.txtLoopASsActualKi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopASsActualKi.Enabled = False
        Me.txtLoopASsActualKi.Location = New System.Drawing.Point(48, 52)
        Me.txtLoopASsActualKi.Name = "txtLoopASsActualKi"
        Me.txtLoopASsActualKi.ReadOnly = True
        Me.txtLoopASsActualKi.Size = New System.Drawing.Size(36, 22)
        Me.txtLoopASsActualKi.TabIndex = 74
        Me.txtLoopASsActualKi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopASsActualKp
        '
        Me.txtLoopASsActualKp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopASsActualKp.Enabled = False
        Me.txtLoopASsActualKp.Location = New System.Drawing.Point(48, 24)
        Me.txtLoopASsActualKp.Name = "txtLoopASsActualKp"
        Me.txtLoopASsActualKp.ReadOnly = True
        Me.txtLoopASsActualKp.Size = New System.Drawing.Size(36, 22)
        Me.txtLoopASsActualKp.TabIndex = 73
        Me.txtLoopASsActualKp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(19, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 15)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "Kd"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(24, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(18, 15)
        Me.Label2.TabIndex = 71
        Me.Label2.Text = "Ki"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label87.Location = New System.Drawing.Point(19, 29)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(23, 15)
        Me.Label87.TabIndex = 70
        Me.Label87.Text = "Kp"
        '
        'nudLoopAPidReduction
        '
        Me.nudLoopAPidReduction.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopAPidReduction.Location = New System.Drawing.Point(419, 97)
        Me.nudLoopAPidReduction.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.nudLoopAPidReduction.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopAPidReduction.Name = "nudLoopAPidReduction"
        Me.nudLoopAPidReduction.Size = New System.Drawing.Size(49, 22)
        Me.nudLoopAPidReduction.TabIndex = 59
        Me.nudLoopAPidReduction.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPidReduction.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'txtLoopAStartupRate
        '
        Me.txtLoopAStartupRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAStartupRate.Enabled = False
        Me.txtLoopAStartupRate.Location = New System.Drawing.Point(383, 60)
        Me.txtLoopAStartupRate.Name = "txtLoopAStartupRate"
        Me.txtLoopAStartupRate.ReadOnly = True
        Me.txtLoopAStartupRate.Size = New System.Drawing.Size(55, 22)
        Me.txtLoopAStartupRate.TabIndex = 67
        Me.txtLoopAStartupRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label100.Location = New System.Drawing.Point(328, 100)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(89, 15)
        Me.Label100.TabIndex = 66
        Me.Label100.Text = "PID Reduction"
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label107.Location = New System.Drawing.Point(300, 64)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(81, 15)
        Me.Label107.TabIndex = 41
        Me.Label107.Text = "Startup Rate"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label36)
        Me.TabPage3.Controls.Add(Me.Label54)
        Me.TabPage3.Controls.Add(Me.Label53)
        Me.TabPage3.Controls.Add(Me.txtLoopAESReff)
        Me.TabPage3.Controls.Add(Me.Label51)
        Me.TabPage3.Controls.Add(Me.txtLoopACtotal)
        Me.TabPage3.Controls.Add(Me.GroupBox7)
        Me.TabPage3.Controls.Add(Me.GroupBox6)
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Controls.Add(Me.GroupBox2)
        Me.TabPage3.Controls.Add(Me.picLoopAModel)
        Me.TabPage3.Controls.Add(Me.grpTurnOn)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(815, 296)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Model"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(298, 260)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(27, 15)
        Me.Label36.TabIndex = 57
        Me.Label36.Text = "mΩ"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Location = New System.Drawing.Point(128, 261)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(21, 15)
        Me.Label54.TabIndex = 56
        Me.Label54.Text = "µF"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label53.Location = New System.Drawing.Point(172, 260)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(47, 15)
        Me.Label53.TabIndex = 54
        Me.Label53.Text = "ESR eff"
        '
        'txtLoopAESReff
        '
        Me.txtLoopAESReff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAESReff.Enabled = False
        Me.txtLoopAESReff.Location = New System.Drawing.Point(222, 257)
        Me.txtLoopAESReff.Name = "txtLoopAESReff"
        Me.txtLoopAESReff.ReadOnly = True
        Me.txtLoopAESReff.Size = New System.Drawing.Size(73, 22)
        Me.txtLoopAESReff.TabIndex = 53
        Me.txtLoopAESReff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(8, 260)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(43, 15)
        Me.Label51.TabIndex = 51
        Me.Label51.Text = "Ctotal"
        '
        'txtLoopACtotal
        '
        Me.txtLoopACtotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopACtotal.Enabled = False
        Me.txtLoopACtotal.Location = New System.Drawing.Point(53, 257)
        Me.txtLoopACtotal.Name = "txtLoopACtotal"
        Me.txtLoopACtotal.ReadOnly = True
        Me.txtLoopACtotal.Size = New System.Drawing.Size(73, 22)
        Me.txtLoopACtotal.TabIndex = 50
        Me.txtLoopACtotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Azure
        Me.GroupBox7.Controls.Add(Me.nudLoopARL2)
        Me.GroupBox7.Controls.Add(Me.nudLoopAL2)
        Me.GroupBox7.Controls.Add(Me.Label47)
        Me.GroupBox7.Controls.Add(Me.Label48)
        Me.GroupBox7.Controls.Add(Me.Label49)
        Me.GroupBox7.Controls.Add(Me.Label50)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox7.Location = New System.Drawing.Point(359, 93)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(152, 80)
        Me.GroupBox7.TabIndex = 48
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Parasitic Inductor"
        '
        'nudLoopARL2
        '
        Me.nudLoopARL2.DecimalPlaces = 3
        Me.nudLoopARL2.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopARL2.Location = New System.Drawing.Point(40, 49)
        Me.nudLoopARL2.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudLoopARL2.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudLoopARL2.Name = "nudLoopARL2"
        Me.nudLoopARL2.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopARL2.TabIndex = 47
        Me.nudLoopARL2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopARL2.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'nudLoopAL2
        '
        Me.nudLoopAL2.DecimalPlaces = 1
        Me.nudLoopAL2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudLoopAL2.Location = New System.Drawing.Point(40, 21)
        Me.nudLoopAL2.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudLoopAL2.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudLoopAL2.Name = "nudLoopAL2"
        Me.nudLoopAL2.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopAL2.TabIndex = 46
        Me.nudLoopAL2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAL2.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Blue
        Me.Label47.Location = New System.Drawing.Point(9, 53)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(30, 15)
        Me.Label47.TabIndex = 44
        Me.Label47.Text = "RL2"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(115, 53)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(27, 15)
        Me.Label48.TabIndex = 43
        Me.Label48.Text = "mΩ"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Blue
        Me.Label49.Location = New System.Drawing.Point(17, 25)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(22, 15)
        Me.Label49.TabIndex = 41
        Me.Label49.Text = "L2"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(115, 25)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(23, 15)
        Me.Label50.TabIndex = 39
        Me.Label50.Text = "nH"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Azure
        Me.GroupBox6.Controls.Add(Me.Label46)
        Me.GroupBox6.Controls.Add(Me.nudLoopAExtRfb)
        Me.GroupBox6.Controls.Add(Me.nudLoopAExtCfb)
        Me.GroupBox6.Controls.Add(Me.Label41)
        Me.GroupBox6.Controls.Add(Me.Label42)
        Me.GroupBox6.Controls.Add(Me.Label43)
        Me.GroupBox6.Controls.Add(Me.Label44)
        Me.GroupBox6.Controls.Add(Me.txtLoopAExtVsenFilterPole)
        Me.GroupBox6.Controls.Add(Me.Label45)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox6.Location = New System.Drawing.Point(359, 179)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(152, 110)
        Me.GroupBox6.TabIndex = 49
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Ext. Vsen Filter"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(115, 81)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(34, 15)
        Me.Label46.TabIndex = 48
        Me.Label46.Text = "MHz"
        '
        'nudLoopAExtRfb
        '
        Me.nudLoopAExtRfb.Location = New System.Drawing.Point(53, 49)
        Me.nudLoopAExtRfb.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudLoopAExtRfb.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudLoopAExtRfb.Name = "nudLoopAExtRfb"
        Me.nudLoopAExtRfb.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopAExtRfb.TabIndex = 47
        Me.nudLoopAExtRfb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAExtRfb.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'nudLoopAExtCfb
        '
        Me.nudLoopAExtCfb.DecimalPlaces = 1
        Me.nudLoopAExtCfb.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopAExtCfb.Location = New System.Drawing.Point(53, 21)
        Me.nudLoopAExtCfb.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopAExtCfb.Name = "nudLoopAExtCfb"
        Me.nudLoopAExtCfb.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopAExtCfb.TabIndex = 46
        Me.nudLoopAExtCfb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAExtCfb.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(8, 81)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(31, 15)
        Me.Label41.TabIndex = 45
        Me.Label41.Text = "Pole"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Blue
        Me.Label42.Location = New System.Drawing.Point(-1, 52)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(52, 15)
        Me.Label42.TabIndex = 44
        Me.Label42.Text = "Rfb ext"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(128, 53)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(16, 15)
        Me.Label43.TabIndex = 43
        Me.Label43.Text = "Ω"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Blue
        Me.Label44.Location = New System.Drawing.Point(2, 25)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(53, 15)
        Me.Label44.TabIndex = 41
        Me.Label44.Text = "Cfb ext"
        '
        'txtLoopAExtVsenFilterPole
        '
        Me.txtLoopAExtVsenFilterPole.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAExtVsenFilterPole.Enabled = False
        Me.txtLoopAExtVsenFilterPole.Location = New System.Drawing.Point(40, 78)
        Me.txtLoopAExtVsenFilterPole.Name = "txtLoopAExtVsenFilterPole"
        Me.txtLoopAExtVsenFilterPole.ReadOnly = True
        Me.txtLoopAExtVsenFilterPole.Size = New System.Drawing.Size(73, 22)
        Me.txtLoopAExtVsenFilterPole.TabIndex = 38
        Me.txtLoopAExtVsenFilterPole.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(128, 25)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(22, 15)
        Me.Label45.TabIndex = 39
        Me.Label45.Text = "pF"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Azure
        Me.GroupBox5.Controls.Add(Me.nudLoopALbuckDCR)
        Me.GroupBox5.Controls.Add(Me.nudLoopALbuck)
        Me.GroupBox5.Controls.Add(Me.Label37)
        Me.GroupBox5.Controls.Add(Me.Label38)
        Me.GroupBox5.Controls.Add(Me.Label39)
        Me.GroupBox5.Controls.Add(Me.Label40)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox5.Location = New System.Drawing.Point(359, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(152, 80)
        Me.GroupBox5.TabIndex = 20
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Lbuck"
        '
        'nudLoopALbuckDCR
        '
        Me.nudLoopALbuckDCR.DecimalPlaces = 1
        Me.nudLoopALbuckDCR.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopALbuckDCR.Location = New System.Drawing.Point(40, 49)
        Me.nudLoopALbuckDCR.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudLoopALbuckDCR.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudLoopALbuckDCR.Name = "nudLoopALbuckDCR"
        Me.nudLoopALbuckDCR.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopALbuckDCR.TabIndex = 47
        Me.nudLoopALbuckDCR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopALbuckDCR.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'nudLoopALbuck
        '
        Me.nudLoopALbuck.DecimalPlaces = 1
        Me.nudLoopALbuck.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopALbuck.Increment = New Decimal(New Integer() {32, 0, 0, 65536})
        Me.nudLoopALbuck.Location = New System.Drawing.Point(40, 21)
        Me.nudLoopALbuck.Maximum = New Decimal(New Integer() {65504, 0, 0, 65536})
        Me.nudLoopALbuck.Minimum = New Decimal(New Integer() {32, 0, 0, 65536})
        Me.nudLoopALbuck.Name = "nudLoopALbuck"
        Me.nudLoopALbuck.Size = New System.Drawing.Size(73, 20)
        Me.nudLoopALbuck.TabIndex = 46
        Me.nudLoopALbuck.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopALbuck.Value = New Decimal(New Integer() {65504, 0, 0, 65536})
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Blue
        Me.Label37.Location = New System.Drawing.Point(6, 53)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(33, 15)
        Me.Label37.TabIndex = 44
        Me.Label37.Text = "DCR"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(115, 53)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(27, 15)
        Me.Label38.TabIndex = 43
        Me.Label38.Text = "mΩ"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(25, 25)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(13, 15)
        Me.Label39.TabIndex = 41
        Me.Label39.Text = "L"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(115, 25)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(23, 15)
        Me.Label40.TabIndex = 39
        Me.Label40.Text = "nH"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Azure
        Me.GroupBox3.Controls.Add(Me.nudLoopABank4Ncap)
        Me.GroupBox3.Controls.Add(Me.nudLoopABank4RC)
        Me.GroupBox3.Controls.Add(Me.nudLoopABank4C)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox3.Location = New System.Drawing.Point(181, 130)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(172, 118)
        Me.GroupBox3.TabIndex = 19
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Cap Bank 4"
        '
        'nudLoopABank4Ncap
        '
        Me.nudLoopABank4Ncap.Location = New System.Drawing.Point(64, 82)
        Me.nudLoopABank4Ncap.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudLoopABank4Ncap.Name = "nudLoopABank4Ncap"
        Me.nudLoopABank4Ncap.Size = New System.Drawing.Size(50, 22)
        Me.nudLoopABank4Ncap.TabIndex = 48
        Me.nudLoopABank4Ncap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopABank4Ncap.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'nudLoopABank4RC
        '
        Me.nudLoopABank4RC.DecimalPlaces = 3
        Me.nudLoopABank4RC.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopABank4RC.Location = New System.Drawing.Point(40, 49)
        Me.nudLoopABank4RC.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudLoopABank4RC.Name = "nudLoopABank4RC"
        Me.nudLoopABank4RC.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopABank4RC.TabIndex = 47
        Me.nudLoopABank4RC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopABank4RC.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nudLoopABank4C
        '
        Me.nudLoopABank4C.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopABank4C.Location = New System.Drawing.Point(40, 21)
        Me.nudLoopABank4C.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopABank4C.Name = "nudLoopABank4C"
        Me.nudLoopABank4C.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopABank4C.TabIndex = 46
        Me.nudLoopABank4C.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopABank4C.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Blue
        Me.Label26.Location = New System.Drawing.Point(3, 84)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(60, 15)
        Me.Label26.TabIndex = 45
        Me.Label26.Text = "# of Cap"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Blue
        Me.Label27.Location = New System.Drawing.Point(8, 52)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(30, 15)
        Me.Label27.TabIndex = 44
        Me.Label27.Text = "Rc4"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(115, 53)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(55, 15)
        Me.Label28.TabIndex = 43
        Me.Label28.Text = "mΩ/unit"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Blue
        Me.Label29.Location = New System.Drawing.Point(15, 25)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(24, 15)
        Me.Label29.TabIndex = 41
        Me.Label29.Text = "C4"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(115, 25)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(49, 15)
        Me.Label30.TabIndex = 39
        Me.Label30.Text = "µF/unit"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Azure
        Me.GroupBox4.Controls.Add(Me.nudLoopABank2Ncap)
        Me.GroupBox4.Controls.Add(Me.nudLoopABank2Rc)
        Me.GroupBox4.Controls.Add(Me.nudLoopABank2C)
        Me.GroupBox4.Controls.Add(Me.Label31)
        Me.GroupBox4.Controls.Add(Me.Label32)
        Me.GroupBox4.Controls.Add(Me.Label33)
        Me.GroupBox4.Controls.Add(Me.Label34)
        Me.GroupBox4.Controls.Add(Me.Label35)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox4.Location = New System.Drawing.Point(181, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(172, 118)
        Me.GroupBox4.TabIndex = 18
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Cap Bank 2"
        '
        'nudLoopABank2Ncap
        '
        Me.nudLoopABank2Ncap.Location = New System.Drawing.Point(64, 82)
        Me.nudLoopABank2Ncap.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudLoopABank2Ncap.Name = "nudLoopABank2Ncap"
        Me.nudLoopABank2Ncap.Size = New System.Drawing.Size(50, 22)
        Me.nudLoopABank2Ncap.TabIndex = 48
        Me.nudLoopABank2Ncap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopABank2Ncap.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'nudLoopABank2Rc
        '
        Me.nudLoopABank2Rc.DecimalPlaces = 3
        Me.nudLoopABank2Rc.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopABank2Rc.Location = New System.Drawing.Point(40, 49)
        Me.nudLoopABank2Rc.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudLoopABank2Rc.Name = "nudLoopABank2Rc"
        Me.nudLoopABank2Rc.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopABank2Rc.TabIndex = 47
        Me.nudLoopABank2Rc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopABank2Rc.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nudLoopABank2C
        '
        Me.nudLoopABank2C.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopABank2C.Location = New System.Drawing.Point(40, 21)
        Me.nudLoopABank2C.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopABank2C.Name = "nudLoopABank2C"
        Me.nudLoopABank2C.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopABank2C.TabIndex = 46
        Me.nudLoopABank2C.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopABank2C.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Blue
        Me.Label31.Location = New System.Drawing.Point(3, 84)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(60, 15)
        Me.Label31.TabIndex = 45
        Me.Label31.Text = "# of Cap"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Blue
        Me.Label32.Location = New System.Drawing.Point(8, 52)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(30, 15)
        Me.Label32.TabIndex = 44
        Me.Label32.Text = "Rc2"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(115, 53)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(55, 15)
        Me.Label33.TabIndex = 43
        Me.Label33.Text = "mΩ/unit"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Blue
        Me.Label34.Location = New System.Drawing.Point(15, 25)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(24, 15)
        Me.Label34.TabIndex = 41
        Me.Label34.Text = "C2"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(115, 25)
    End Sub

End Class
