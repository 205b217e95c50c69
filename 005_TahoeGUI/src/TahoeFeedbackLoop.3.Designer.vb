Partial Class TahoeFeedbackLoop
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        nudLoopBIndexKp.Value = 55
        Label112.AutoSize = True
        Label112.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label112.ForeColor = System.Drawing.SystemColors.ControlText
        Label112.Location = New System.Drawing.Point(25, 174)
        Label112.Name = "Label112"
        Label112.Size = New System.Drawing.Size(35, 15)
        Label112.TabIndex = 45
        Label112.Text = "Kfp2"
        Label113.AutoSize = True
        Label113.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label113.ForeColor = System.Drawing.SystemColors.ControlText
        Label113.Location = New System.Drawing.Point(42, 90)
        Label113.Name = "Label113"
        Label113.Size = New System.Drawing.Size(18, 15)
        Label113.TabIndex = 44
        Label113.Text = "Ki"
        Label114.AutoSize = True
        Label114.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label114.ForeColor = System.Drawing.SystemColors.ControlText
        Label114.Location = New System.Drawing.Point(37, 62)
        Label114.Name = "Label114"
        Label114.Size = New System.Drawing.Size(23, 15)
        Label114.TabIndex = 41
        Label114.Text = "Kp"
        GroupBox15.BackColor = System.Drawing.Color.Azure
        GroupBox15.Controls.Add(Me.radLoopBComplexZeroes)
        GroupBox15.Controls.Add(Me.radLoopBRealZeroes)
        GroupBox15.Controls.Add(Me.nudLoopBAvpBW)
        GroupBox15.Controls.Add(Me.nudLoopBZ2)
        GroupBox15.Controls.Add(Me.nudLoopBGain1Hz)
        GroupBox15.Controls.Add(Me.nudLoopBP2)
        GroupBox15.Controls.Add(Me.nudLoopBP1)
        GroupBox15.Controls.Add(Label115)
        GroupBox15.Controls.Add(Label116)
        GroupBox15.Controls.Add(Label117)
        GroupBox15.Controls.Add(Label118)
        GroupBox15.Controls.Add(Label119)
        GroupBox15.Controls.Add(Me.Label120)
        GroupBox15.Controls.Add(Me.lblLoopBZhigh)
        GroupBox15.Controls.Add(Me.Label121)
        GroupBox15.Controls.Add(Me.Label122)
        GroupBox15.Controls.Add(Me.Label123)
        GroupBox15.Controls.Add(Me.nudLoopBZ1)
        GroupBox15.Controls.Add(Me.Label124)
        GroupBox15.Controls.Add(Me.lblLoopBZLow)
        GroupBox15.ForeColor = System.Drawing.Color.Blue
        GroupBox15.Location = New System.Drawing.Point(6, 6)
        GroupBox15.Name = "GroupBox15"
        GroupBox15.Size = New System.Drawing.Size(181, 217)
        GroupBox15.TabIndex = 0
        GroupBox15.TabStop = False
        GroupBox15.Text = "Poles/Zeroes"
        radLoopBComplexZeroes.AutoSize = True
        radLoopBComplexZeroes.Location = New System.Drawing.Point(100, 193)
        radLoopBComplexZeroes.Name = "radLoopBComplexZeroes"
        radLoopBComplexZeroes.Size = New System.Drawing.Size(77, 19)
        radLoopBComplexZeroes.TabIndex = 59
        radLoopBComplexZeroes.TabStop = True
        radLoopBComplexZeroes.Text = "Complex"
        radLoopBComplexZeroes.UseVisualStyleBackColor = True
        radLoopBRealZeroes.AutoSize = True
        radLoopBRealZeroes.Location = New System.Drawing.Point(6, 193)
        radLoopBRealZeroes.Name = "radLoopBRealZeroes"
        radLoopBRealZeroes.Size = New System.Drawing.Size(93, 19)
        radLoopBRealZeroes.TabIndex = 58
        radLoopBRealZeroes.TabStop = True
        radLoopBRealZeroes.Text = "Real Zeroes"
        radLoopBRealZeroes.UseVisualStyleBackColor = True
        nudLoopBAvpBW.Location = New System.Drawing.Point(73, 165)
        nudLoopBAvpBW.Maximum = 10000
        nudLoopBAvpBW.Minimum = 1
        nudLoopBAvpBW.Name = "nudLoopBAvpBW"
        nudLoopBAvpBW.Size = New System.Drawing.Size(65, 22)
        nudLoopBAvpBW.TabIndex = 5
        nudLoopBAvpBW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopBAvpBW.Value = 10000
        nudLoopBZ2.Location = New System.Drawing.Point(73, 25)
        nudLoopBZ2.Maximum = 10000
        nudLoopBZ2.Minimum = 1
        nudLoopBZ2.Name = "nudLoopBZ2"
        nudLoopBZ2.Size = New System.Drawing.Size(65, 22)
        nudLoopBZ2.TabIndex = 0
        nudLoopBZ2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopBZ2.Value = 10000
        nudLoopBGain1Hz.Location = New System.Drawing.Point(73, 137)
        nudLoopBGain1Hz.Maximum = 10000
        nudLoopBGain1Hz.Minimum = 1
        nudLoopBGain1Hz.Name = "nudLoopBGain1Hz"
        nudLoopBGain1Hz.Size = New System.Drawing.Size(65, 22)
        nudLoopBGain1Hz.TabIndex = 4
        nudLoopBGain1Hz.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopBGain1Hz.Value = 10000
        nudLoopBP2.Location = New System.Drawing.Point(73, 109)
        nudLoopBP2.Maximum = 10000
        nudLoopBP2.Minimum = 1
        nudLoopBP2.Name = "nudLoopBP2"
        nudLoopBP2.Size = New System.Drawing.Size(65, 22)
        nudLoopBP2.TabIndex = 3
        nudLoopBP2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopBP2.Value = 10000
        nudLoopBP1.Location = New System.Drawing.Point(73, 81)
        nudLoopBP1.Maximum = 10000
        nudLoopBP1.Minimum = 1
        nudLoopBP1.Name = "nudLoopBP1"
        nudLoopBP1.Size = New System.Drawing.Size(65, 22)
        nudLoopBP1.TabIndex = 2
        nudLoopBP1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopBP1.Value = 10000
        Label115.AutoSize = True
        Label115.ForeColor = System.Drawing.SystemColors.ControlText
        Label115.Location = New System.Drawing.Point(140, 140)
        Label115.Name = "Label115"
        Label115.Size = New System.Drawing.Size(22, 15)
        Label115.TabIndex = 57
        Label115.Text = "dB"
        Label116.AutoSize = True
        Label116.ForeColor = System.Drawing.SystemColors.ControlText
        Label116.Location = New System.Drawing.Point(140, 29)
        Label116.Name = "Label116"
        Label116.Size = New System.Drawing.Size(31, 15)
        Label116.TabIndex = 56
        Label116.Text = "KHz"
        Label117.AutoSize = True
        Label117.ForeColor = System.Drawing.SystemColors.ControlText
        Label117.Location = New System.Drawing.Point(140, 84)
        Label117.Name = "Label117"
        Label117.Size = New System.Drawing.Size(31, 15)
        Label117.TabIndex = 55
        Label117.Text = "KHz"
        Label118.AutoSize = True
        Label118.ForeColor = System.Drawing.SystemColors.ControlText
        Label118.Location = New System.Drawing.Point(140, 113)
        Label118.Name = "Label118"
        Label118.Size = New System.Drawing.Size(31, 15)
        Label118.TabIndex = 54
        Label118.Text = "KHz"
        Label119.AutoSize = True
        Label119.ForeColor = System.Drawing.SystemColors.ControlText
        Label119.Location = New System.Drawing.Point(140, 169)
        Label119.Name = "Label119"
        Label119.Size = New System.Drawing.Size(31, 15)
        Label119.TabIndex = 53
        Label119.Text = "KHz"
        Label120.AutoSize = True
        Label120.BackColor = System.Drawing.Color.Transparent
        Label120.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label120.ForeColor = System.Drawing.Color.Blue
        Label120.Location = New System.Drawing.Point(18, 169)
        Label120.Name = "Label120"
        Label120.Size = New System.Drawing.Size(56, 15)
        Label120.TabIndex = 51
        Label120.Text = "AVP BW"
        lblLoopBZhigh.AutoSize = True
        lblLoopBZhigh.BackColor = System.Drawing.Color.Transparent
        lblLoopBZhigh.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblLoopBZhigh.ForeColor = System.Drawing.Color.Blue
        lblLoopBZhigh.Location = New System.Drawing.Point(21, 29)
        lblLoopBZhigh.Name = "lblLoopBZhigh"
        lblLoopBZhigh.Size = New System.Drawing.Size(49, 15)
        lblLoopBZhigh.TabIndex = 44
        lblLoopBZhigh.Text = "Z_High"
        Label121.AutoSize = True
        Label121.BackColor = System.Drawing.Color.Transparent
        Label121.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label121.ForeColor = System.Drawing.Color.Blue
        Label121.Location = New System.Drawing.Point(23, 112)
        Label121.Name = "Label121"
        Label121.Size = New System.Drawing.Size(45, 15)
        Label121.TabIndex = 50
        Label121.Text = "P_Low"
        Label122.AutoSize = True
        Label122.BackColor = System.Drawing.Color.Transparent
        Label122.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label122.ForeColor = System.Drawing.Color.Blue
        Label122.Location = New System.Drawing.Point(22, 84)
        Label122.Name = "Label122"
        Label122.Size = New System.Drawing.Size(49, 15)
        Label122.TabIndex = 49
        Label122.Text = "P_High"
        Label123.AutoSize = True
        Label123.ForeColor = System.Drawing.SystemColors.ControlText
        Label123.Location = New System.Drawing.Point(140, 57)
        Label123.Name = "Label123"
        Label123.Size = New System.Drawing.Size(31, 15)
        Label123.TabIndex = 48
        Label123.Text = "KHz"
        nudLoopBZ1.Location = New System.Drawing.Point(73, 53)
        nudLoopBZ1.Maximum = 10000
        nudLoopBZ1.Minimum = 1
        nudLoopBZ1.Name = "nudLoopBZ1"
        nudLoopBZ1.Size = New System.Drawing.Size(65, 22)
        nudLoopBZ1.TabIndex = 1
        nudLoopBZ1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopBZ1.Value = 10000
        Label124.AutoSize = True
        Label124.BackColor = System.Drawing.Color.Transparent
        Label124.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label124.ForeColor = System.Drawing.Color.Blue
        Label124.Location = New System.Drawing.Point(4, 141)
        Label124.Name = "Label124"
        Label124.Size = New System.Drawing.Size(71, 15)
        Label124.TabIndex = 45
        Label124.Text = "Gain@1Hz"
        lblLoopBZLow.AutoSize = True
        lblLoopBZLow.BackColor = System.Drawing.Color.Transparent
        lblLoopBZLow.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblLoopBZLow.ForeColor = System.Drawing.Color.Blue
        lblLoopBZLow.Location = New System.Drawing.Point(22, 57)
        lblLoopBZLow.Name = "lblLoopBZLow"
        lblLoopBZLow.Size = New System.Drawing.Size(45, 15)
        lblLoopBZLow.TabIndex = 41
        lblLoopBZLow.Text = "Z_Low"
        TabPage5.Controls.Add(Label127)
        TabPage5.Controls.Add(Me.GroupBox16)
        TabPage5.Controls.Add(Me.GroupBox17)
        TabPage5.Controls.Add(Me.nudLoopBPIDReduction)
        TabPage5.Controls.Add(Me.txtLoopBStartupRate)
        TabPage5.Controls.Add(Me.Label134)
        TabPage5.Controls.Add(Me.Label135)
        TabPage5.Location = New System.Drawing.Point(4, 24)
        TabPage5.Name = "TabPage5"
        TabPage5.Padding = New System.Windows.Forms.Padding(3)
        TabPage5.Size = New System.Drawing.Size(815, 296)
        TabPage5.TabIndex = 1
        TabPage5.Text = "Soft Start"
        TabPage5.UseVisualStyleBackColor = True
        Label127.AutoSize = True
        Label127.ForeColor = System.Drawing.SystemColors.ControlText
        Label127.Location = New System.Drawing.Point(445, 65)
        Label127.Name = "Label127"
        Label127.Size = New System.Drawing.Size(46, 15)
        Label127.TabIndex = 74
        Label127.Text = "mV/µs"
        GroupBox16.Controls.Add(Me.txtLoopBSsMaxPhKd)
        GroupBox16.Controls.Add(Me.txtLoopBSsMaxPhKi)
        GroupBox16.Controls.Add(Me.txtLoopBSsMaxPhKp)
        GroupBox16.Controls.Add(Me.Label128)
        GroupBox16.Controls.Add(Me.Label129)
        GroupBox16.Controls.Add(Me.Label130)
        GroupBox16.ForeColor = System.Drawing.Color.Blue
        GroupBox16.Location = New System.Drawing.Point(415, 125)
        GroupBox16.Name = "GroupBox16"
        GroupBox16.Size = New System.Drawing.Size(106, 124)
        GroupBox16.TabIndex = 73
        GroupBox16.TabStop = False
        GroupBox16.Text = "Max Phase"
        txtLoopBSsMaxPhKd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtLoopBSsMaxPhKd.Enabled = False
        txtLoopBSsMaxPhKd.Location = New System.Drawing.Point(48, 81)
        txtLoopBSsMaxPhKd.Name = "txtLoopBSsMaxPhKd"
        txtLoopBSsMaxPhKd.ReadOnly = True
        txtLoopBSsMaxPhKd.Size = New System.Drawing.Size(36, 22)
        txtLoopBSsMaxPhKd.TabIndex = 75
        txtLoopBSsMaxPhKd.TabStop = False
        txtLoopBSsMaxPhKd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        txtLoopBSsMaxPhKi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtLoopBSsMaxPhKi.Enabled = False
        txtLoopBSsMaxPhKi.Location = New System.Drawing.Point(48, 52)
        txtLoopBSsMaxPhKi.Name = "txtLoopBSsMaxPhKi"
        txtLoopBSsMaxPhKi.ReadOnly = True
        txtLoopBSsMaxPhKi.Size = New System.Drawing.Size(36, 22)
        txtLoopBSsMaxPhKi.TabIndex = 74
        txtLoopBSsMaxPhKi.TabStop = False
        txtLoopBSsMaxPhKi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        txtLoopBSsMaxPhKp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtLoopBSsMaxPhKp.Enabled = False
        txtLoopBSsMaxPhKp.Location = New System.Drawing.Point(48, 24)
        txtLoopBSsMaxPhKp.Name = "txtLoopBSsMaxPhKp"
        txtLoopBSsMaxPhKp.ReadOnly = True
        txtLoopBSsMaxPhKp.Size = New System.Drawing.Size(36, 22)
        txtLoopBSsMaxPhKp.TabIndex = 73
        txtLoopBSsMaxPhKp.TabStop = False
        txtLoopBSsMaxPhKp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Label128.AutoSize = True
        Label128.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label128.ForeColor = System.Drawing.SystemColors.ControlText
        Label128.Location = New System.Drawing.Point(19, 85)
        Label128.Name = "Label128"
        Label128.Size = New System.Drawing.Size(23, 15)
        Label128.TabIndex = 72
        Label128.Text = "Kd"
        Label129.AutoSize = True
        Label129.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label129.ForeColor = System.Drawing.SystemColors.ControlText
        Label129.Location = New System.Drawing.Point(24, 57)
        Label129.Name = "Label129"
        Label129.Size = New System.Drawing.Size(18, 15)
        Label129.TabIndex = 71
        Label129.Text = "Ki"
        Label130.AutoSize = True
        Label130.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label130.ForeColor = System.Drawing.SystemColors.ControlText
        Label130.Location = New System.Drawing.Point(19, 29)
        Label130.Name = "Label130"
        Label130.Size = New System.Drawing.Size(23, 15)
        Label130.TabIndex = 70
        Label130.Text = "Kp"
        GroupBox17.Controls.Add(Me.txtLoopBSsActualKd)
        GroupBox17.Controls.Add(Me.txtLoopBSsActualKi)
        GroupBox17.Controls.Add(Me.txtLoopBSsActualKp)
        GroupBox17.Controls.Add(Me.Label131)
        GroupBox17.Controls.Add(Me.Label132)
        GroupBox17.Controls.Add(Me.Label133)
        GroupBox17.ForeColor = System.Drawing.Color.Blue
        GroupBox17.Location = New System.Drawing.Point(293, 125)
        GroupBox17.Name = "GroupBox17"
        GroupBox17.Size = New System.Drawing.Size(106, 124)
        GroupBox17.TabIndex = 69
        GroupBox17.TabStop = False
        GroupBox17.Text = "Actual"
        txtLoopBSsActualKd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtLoopBSsActualKd.Enabled = False
        txtLoopBSsActualKd.Location = New System.Drawing.Point(48, 81)
        txtLoopBSsActualKd.Name = "txtLoopBSsActualKd"
        txtLoopBSsActualKd.ReadOnly = True
        txtLoopBSsActualKd.Size = New System.Drawing.Size(36, 22)
        txtLoopBSsActualKd.TabIndex = 75
        txtLoopBSsActualKd.TabStop = False
        txtLoopBSsActualKd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        txtLoopBSsActualKi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtLoopBSsActualKi.Enabled = False
        txtLoopBSsActualKi.Location = New System.Drawing.Point(48, 52)
        txtLoopBSsActualKi.Name = "txtLoopBSsActualKi"
        txtLoopBSsActualKi.ReadOnly = True
        txtLoopBSsActualKi.Size = New System.Drawing.Size(36, 22)
        txtLoopBSsActualKi.TabIndex = 74
        txtLoopBSsActualKi.TabStop = False
        txtLoopBSsActualKi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        txtLoopBSsActualKp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtLoopBSsActualKp.Enabled = False
        txtLoopBSsActualKp.Location = New System.Drawing.Point(48, 24)
        txtLoopBSsActualKp.Name = "txtLoopBSsActualKp"
        txtLoopBSsActualKp.ReadOnly = True
        txtLoopBSsActualKp.Size = New System.Drawing.Size(36, 22)
        txtLoopBSsActualKp.TabIndex = 73
        txtLoopBSsActualKp.TabStop = False
        txtLoopBSsActualKp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Label131.AutoSize = True
        Label131.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label131.ForeColor = System.Drawing.SystemColors.ControlText
        Label131.Location = New System.Drawing.Point(19, 85)
        Label131.Name = "Label131"
        Label131.Size = New System.Drawing.Size(23, 15)
        Label131.TabIndex = 72
        Label131.Text = "Kd"
        Label132.AutoSize = True
        Label132.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label132.ForeColor = System.Drawing.SystemColors.ControlText
        Label132.Location = New System.Drawing.Point(24, 57)
        Label132.Name = "Label132"
        Label132.Size = New System.Drawing.Size(18, 15)
        Label132.TabIndex = 71
        Label132.Text = "Ki"
        Label133.AutoSize = True
        Label133.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label133.ForeColor = System.Drawing.SystemColors.ControlText
        Label133.Location = New System.Drawing.Point(19, 29)
        Label133.Name = "Label133"
        Label133.Size = New System.Drawing.Size(23, 15)
        Label133.TabIndex = 70
        Label133.Text = "Kp"
        nudLoopBPIDReduction.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        nudLoopBPIDReduction.Location = New System.Drawing.Point(419, 97)
        nudLoopBPIDReduction.Maximum = 14
        nudLoopBPIDReduction.Minimum = 1
        nudLoopBPIDReduction.Name = "nudLoopBPIDReduction"
        nudLoopBPIDReduction.Size = New System.Drawing.Size(49, 22)
        nudLoopBPIDReduction.TabIndex = 59
        nudLoopBPIDReduction.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopBPIDReduction.Value = 14
        txtLoopBStartupRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtLoopBStartupRate.Enabled = False
        txtLoopBStartupRate.Location = New System.Drawing.Point(383, 60)
        txtLoopBStartupRate.Name = "txtLoopBStartupRate"
        txtLoopBStartupRate.ReadOnly = True
        txtLoopBStartupRate.Size = New System.Drawing.Size(55, 22)
        txtLoopBStartupRate.TabIndex = 67
        txtLoopBStartupRate.TabStop = False
        txtLoopBStartupRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Label134.AutoSize = True
        Label134.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label134.ForeColor = System.Drawing.SystemColors.ControlText
        Label134.Location = New System.Drawing.Point(328, 100)
        Label134.Name = "Label134"
        Label134.Size = New System.Drawing.Size(89, 15)
        Label134.TabIndex = 66
        Label134.Text = "PID Reduction"
        Label135.AutoSize = True
        Label135.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label135.ForeColor = System.Drawing.SystemColors.ControlText
        Label135.Location = New System.Drawing.Point(300, 64)
        Label135.Name = "Label135"
        Label135.Size = New System.Drawing.Size(81, 15)
        Label135.TabIndex = 41
        Label135.Text = "Startup Rate"
        TabPage6.Controls.Add(Me.Label136)
        TabPage6.Controls.Add(Me.Label137)
        TabPage6.Controls.Add(Me.Label138)
        TabPage6.Controls.Add(Me.txtLoopBESReff)
        TabPage6.Controls.Add(Me.Label139)
        TabPage6.Controls.Add(Me.txtLoopBCtotal)
        TabPage6.Controls.Add(Me.GroupBox18)
        TabPage6.Controls.Add(Me.GroupBox19)
        TabPage6.Controls.Add(Me.GroupBox20)
        TabPage6.Controls.Add(Me.GroupBox21)
        TabPage6.Controls.Add(Me.GroupBox22)
        TabPage6.Controls.Add(Me.GroupBox23)
        TabPage6.Controls.Add(Me.picLoopBModel)
        TabPage6.Controls.Add(Me.GroupBox24)
        TabPage6.Location = New System.Drawing.Point(4, 24)
        TabPage6.Name = "TabPage6"
        TabPage6.Padding = New System.Windows.Forms.Padding(3)
        TabPage6.Size = New System.Drawing.Size(815, 296)
        TabPage6.TabIndex = 2
        TabPage6.Text = "Model"
        TabPage6.UseVisualStyleBackColor = True
        Label136.AutoSize = True
        Label136.ForeColor = System.Drawing.SystemColors.ControlText
        Label136.Location = New System.Drawing.Point(298, 260)
        Label136.Name = "Label136"
        Label136.Size = New System.Drawing.Size(27, 15)
        Label136.TabIndex = 57
        Label136.Text = "mΩ"
        Label137.AutoSize = True
        Label137.ForeColor = System.Drawing.SystemColors.ControlText
        Label137.Location = New System.Drawing.Point(128, 261)
        Label137.Name = "Label137"
        Label137.Size = New System.Drawing.Size(21, 15)
        Label137.TabIndex = 56
        Label137.Text = "µF"
        Label138.AutoSize = True
        Label138.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label138.ForeColor = System.Drawing.SystemColors.ControlText
        Label138.Location = New System.Drawing.Point(172, 260)
        Label138.Name = "Label138"
        Label138.Size = New System.Drawing.Size(47, 15)
        Label138.TabIndex = 54
        Label138.Text = "ESR eff"
        txtLoopBESReff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtLoopBESReff.Enabled = False
        txtLoopBESReff.Location = New System.Drawing.Point(222, 257)
        txtLoopBESReff.Name = "txtLoopBESReff"
        txtLoopBESReff.ReadOnly = True
        txtLoopBESReff.Size = New System.Drawing.Size(73, 22)
        txtLoopBESReff.TabIndex = 53
        txtLoopBESReff.TabStop = False
        txtLoopBESReff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Label139.AutoSize = True
        Label139.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label139.ForeColor = System.Drawing.SystemColors.ControlText
        Label139.Location = New System.Drawing.Point(8, 260)
        Label139.Name = "Label139"
        Label139.Size = New System.Drawing.Size(43, 15)
        Label139.TabIndex = 51
        Label139.Text = "Ctotal"
        txtLoopBCtotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtLoopBCtotal.Enabled = False
        txtLoopBCtotal.Location = New System.Drawing.Point(53, 257)
        txtLoopBCtotal.Name = "txtLoopBCtotal"
        txtLoopBCtotal.ReadOnly = True
        txtLoopBCtotal.Size = New System.Drawing.Size(73, 22)
        txtLoopBCtotal.TabIndex = 50
        txtLoopBCtotal.TabStop = False
        txtLoopBCtotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        GroupBox18.BackColor = System.Drawing.Color.Azure
        GroupBox18.Controls.Add(Me.nudLoopBRL2)
        GroupBox18.Controls.Add(Me.nudLoopBL2)
        GroupBox18.Controls.Add(Me.Label140)
        GroupBox18.Controls.Add(Me.Label141)
        GroupBox18.Controls.Add(Me.Label142)
        GroupBox18.Controls.Add(Me.Label143)
        GroupBox18.ForeColor = System.Drawing.Color.Blue
        GroupBox18.Location = New System.Drawing.Point(359, 93)
        GroupBox18.Name = "GroupBox18"
        GroupBox18.Size = New System.Drawing.Size(152, 80)
        GroupBox18.TabIndex = 5
        GroupBox18.TabStop = False
        GroupBox18.Text = "Parasitic Inductor"
        nudLoopBRL2.DecimalPlaces = 3
        nudLoopBRL2.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        nudLoopBRL2.Location = New System.Drawing.Point(40, 49)
        nudLoopBRL2.Maximum = 10
        nudLoopBRL2.Minimum = 1.0E-03D
        nudLoopBRL2.Name = "nudLoopBRL2"
        nudLoopBRL2.Size = New System.Drawing.Size(73, 22)
        nudLoopBRL2.TabIndex = 1
        nudLoopBRL2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopBRL2.Value = 10
        nudLoopBL2.DecimalPlaces = 1
        nudLoopBL2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        nudLoopBL2.Location = New System.Drawing.Point(40, 21)
        nudLoopBL2.Maximum = 200
        nudLoopBL2.Minimum = 0.1D
        nudLoopBL2.Name = "nudLoopBL2"
        nudLoopBL2.Size = New System.Drawing.Size(73, 22)
        nudLoopBL2.TabIndex = 0
        nudLoopBL2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopBL2.Value = 200
        Label140.AutoSize = True
        Label140.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label140.ForeColor = System.Drawing.Color.Blue
        Label140.Location = New System.Drawing.Point(9, 53)
        Label140.Name = "Label140"
        Label140.Size = New System.Drawing.Size(30, 15)
        Label140.TabIndex = 44
        Label140.Text = "RL2"
        Label141.AutoSize = True
        Label141.ForeColor = System.Drawing.SystemColors.ControlText
        Label141.Location = New System.Drawing.Point(115, 53)
        Label141.Name = "Label141"
        Label141.Size = New System.Drawing.Size(27, 15)
        Label141.TabIndex = 43
        Label141.Text = "mΩ"
        Label142.AutoSize = True
        Label142.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label142.ForeColor = System.Drawing.Color.Blue
        Label142.Location = New System.Drawing.Point(17, 25)
        Label142.Name = "Label142"
        Label142.Size = New System.Drawing.Size(22, 15)
        Label142.TabIndex = 41
        Label142.Text = "L2"
        Label143.AutoSize = True
        Label143.ForeColor = System.Drawing.SystemColors.ControlText
        Label143.Location = New System.Drawing.Point(115, 25)
        Label143.Name = "Label143"
        Label143.Size = New System.Drawing.Size(23, 15)
        Label143.TabIndex = 39
        Label143.Text = "nH"
        GroupBox19.BackColor = System.Drawing.Color.Azure
        GroupBox19.Controls.Add(Me.Label144)
        GroupBox19.Controls.Add(Me.nudLoopBExtRfb)
        GroupBox19.Controls.Add(Me.nudLoopBExtCfb)
        GroupBox19.Controls.Add(Me.Label145)
        GroupBox19.Controls.Add(Me.Label146)
        GroupBox19.Controls.Add(Me.Label147)
        GroupBox19.Controls.Add(Me.Label148)
        GroupBox19.Controls.Add(Me.txtLoopBExtVsenFilterPole)
        GroupBox19.Controls.Add(Me.Label149)
        GroupBox19.ForeColor = System.Drawing.Color.Blue
        GroupBox19.Location = New System.Drawing.Point(359, 179)
        GroupBox19.Name = "GroupBox19"
        GroupBox19.Size = New System.Drawing.Size(152, 110)
        GroupBox19.TabIndex = 6
        GroupBox19.TabStop = False
        GroupBox19.Text = "Ext. Vsen Filter"
        Label144.AutoSize = True
        Label144.ForeColor = System.Drawing.SystemColors.ControlText
        Label144.Location = New System.Drawing.Point(115, 81)
        Label144.Name = "Label144"
        Label144.Size = New System.Drawing.Size(34, 15)
        Label144.TabIndex = 48
        Label144.Text = "MHz"
        nudLoopBExtRfb.Location = New System.Drawing.Point(53, 49)
        nudLoopBExtRfb.Maximum = 1000
        nudLoopBExtRfb.Minimum = 1.0E-03D
        nudLoopBExtRfb.Name = "nudLoopBExtRfb"
        nudLoopBExtRfb.Size = New System.Drawing.Size(73, 22)
        nudLoopBExtRfb.TabIndex = 1
        nudLoopBExtRfb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopBExtRfb.Value = 1000
        nudLoopBExtCfb.DecimalPlaces = 1
        nudLoopBExtCfb.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        nudLoopBExtCfb.Location = New System.Drawing.Point(53, 21)
        nudLoopBExtCfb.Maximum = 10000
        nudLoopBExtCfb.Name = "nudLoopBExtCfb"
        nudLoopBExtCfb.Size = New System.Drawing.Size(73, 22)
        nudLoopBExtCfb.TabIndex = 0
        nudLoopBExtCfb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopBExtCfb.Value = 1000
        Label145.AutoSize = True
        Label145.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label145.ForeColor = System.Drawing.SystemColors.ControlText
        Label145.Location = New System.Drawing.Point(8, 81)
        Label145.Name = "Label145"
        Label145.Size = New System.Drawing.Size(31, 15)
        Label145.TabIndex = 45
        Label145.Text = "Pole"
        Label146.AutoSize = True
        Label146.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label146.ForeColor = System.Drawing.Color.Blue
        Label146.Location = New System.Drawing.Point(-1, 52)
        Label146.Name = "Label146"
        Label146.Size = New System.Drawing.Size(52, 15)
        Label146.TabIndex = 44
        Label146.Text = "Rfb ext"
        Label147.AutoSize = True
        Label147.ForeColor = System.Drawing.SystemColors.ControlText
        Label147.Location = New System.Drawing.Point(128, 53)
        Label147.Name = "Label147"
        Label147.Size = New System.Drawing.Size(16, 15)
        Label147.TabIndex = 43
        Label147.Text = "Ω"
        Label148.AutoSize = True
        Label148.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label148.ForeColor = System.Drawing.Color.Blue
        Label148.Location = New System.Drawing.Point(2, 25)
        Label148.Name = "Label148"
        Label148.Size = New System.Drawing.Size(53, 15)
        Label148.TabIndex = 41
        Label148.Text = "Cfb ext"
        txtLoopBExtVsenFilterPole.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtLoopBExtVsenFilterPole.Enabled = False
        txtLoopBExtVsenFilterPole.Location = New System.Drawing.Point(40, 78)
        txtLoopBExtVsenFilterPole.Name = "txtLoopBExtVsenFilterPole"
        txtLoopBExtVsenFilterPole.ReadOnly = True
        txtLoopBExtVsenFilterPole.Size = New System.Drawing.Size(73, 22)
        txtLoopBExtVsenFilterPole.TabIndex = 38
        txtLoopBExtVsenFilterPole.TabStop = False
        txtLoopBExtVsenFilterPole.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Label149.AutoSize = True
        Label149.ForeColor = System.Drawing.SystemColors.ControlText
        Label149.Location = New System.Drawing.Point(128, 25)
        Label149.Name = "Label149"
        Label149.Size = New System.Drawing.Size(22, 15)
        Label149.TabIndex = 39
        Label149.Text = "pF"
        GroupBox20.BackColor = System.Drawing.Color.Azure
        GroupBox20.Controls.Add(Me.nudLoopBLbuckDCR)
        GroupBox20.Controls.Add(Me.nudLoopBLbuck)
        GroupBox20.Controls.Add(Me.Label150)
        GroupBox20.Controls.Add(Me.Label151)
        GroupBox20.Controls.Add(Me.Label152)
        GroupBox20.Controls.Add(Me.Label153)
        GroupBox20.ForeColor = System.Drawing.Color.Blue
        GroupBox20.Location = New System.Drawing.Point(359, 6)
        GroupBox20.Name = "GroupBox20"
        GroupBox20.Size = New System.Drawing.Size(152, 80)
        GroupBox20.TabIndex = 4
        GroupBox20.TabStop = False
        GroupBox20.Text = "Lbuck"
        nudLoopBLbuckDCR.DecimalPlaces = 1
        nudLoopBLbuckDCR.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        nudLoopBLbuckDCR.Location = New System.Drawing.Point(40, 49)
        nudLoopBLbuckDCR.Maximum = 20
        nudLoopBLbuckDCR.Minimum = 0.1D
        nudLoopBLbuckDCR.Name = "nudLoopBLbuckDCR"
        nudLoopBLbuckDCR.Size = New System.Drawing.Size(73, 22)
        nudLoopBLbuckDCR.TabIndex = 1
        nudLoopBLbuckDCR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopBLbuckDCR.Value = 20
        nudLoopBLbuck.DecimalPlaces = 1
        nudLoopBLbuck.Font = New System.Drawing.Font("Lucida Sans", 8.0!)
        nudLoopBLbuck.Increment = New Decimal(New Integer() {32, 0, 0, 65536})
        nudLoopBLbuck.Location = New System.Drawing.Point(40, 21)
        nudLoopBLbuck.Maximum = New Decimal(New Integer() {65504, 0, 0, 65536})
        nudLoopBLbuck.Minimum = New Decimal(New Integer() {32, 0, 0, 65536})
        nudLoopBLbuck.Name = "nudLoopBLbuck"
        nudLoopBLbuck.Size = New System.Drawing.Size(73, 20)
        nudLoopBLbuck.TabIndex = 0
        nudLoopBLbuck.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopBLbuck.Value = New Decimal(New Integer() {65504, 0, 0, 65536})
        Label150.AutoSize = True
        Label150.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label150.ForeColor = System.Drawing.Color.Blue
        Label150.Location = New System.Drawing.Point(6, 53)
        Label150.Name = "Label150"
        Label150.Size = New System.Drawing.Size(33, 15)
        Label150.TabIndex = 44
        Label150.Text = "DCR"
        Label151.AutoSize = True
        Label151.ForeColor = System.Drawing.SystemColors.ControlText
        Label151.Location = New System.Drawing.Point(115, 53)
        Label151.Name = "Label151"
        Label151.Size = New System.Drawing.Size(27, 15)
        Label151.TabIndex = 43
        Label151.Text = "mΩ"
        Label152.AutoSize = True
        Label152.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label152.ForeColor = System.Drawing.SystemColors.ControlText
        Label152.Location = New System.Drawing.Point(25, 25)
        Label152.Name = "Label152"
        Label152.Size = New System.Drawing.Size(13, 15)
        Label152.TabIndex = 41
        Label152.Text = "L"
        Label153.AutoSize = True
        Label153.ForeColor = System.Drawing.SystemColors.ControlText
        Label153.Location = New System.Drawing.Point(115, 25)
        Label153.Name = "Label153"
        Label153.Size = New System.Drawing.Size(23, 15)
        Label153.TabIndex = 39
        Label153.Text = "nH"
        GroupBox21.BackColor = System.Drawing.Color.Azure
        GroupBox21.Controls.Add(Me.nudLoopBBank4Ncap)
        GroupBox21.Controls.Add(Me.nudLoopBBank4RC)
        GroupBox21.Controls.Add(Me.nudLoopBBank4C)
        GroupBox21.Controls.Add(Me.Label154)
        GroupBox21.Controls.Add(Me.Label155)
        GroupBox21.Controls.Add(Me.Label156)
        GroupBox21.Controls.Add(Me.Label157)
        GroupBox21.Controls.Add(Me.Label158)
        GroupBox21.ForeColor = System.Drawing.Color.Blue
        GroupBox21.Location = New System.Drawing.Point(181, 130)
        GroupBox21.Name = "GroupBox21"
        GroupBox21.Size = New System.Drawing.Size(172, 118)
        GroupBox21.TabIndex = 3
        GroupBox21.TabStop = False
        GroupBox21.Text = "Cap Bank 4"
        nudLoopBBank4Ncap.Location = New System.Drawing.Point(64, 82)
        nudLoopBBank4Ncap.Maximum = 200
        nudLoopBBank4Ncap.Name = "nudLoopBBank4Ncap"
        nudLoopBBank4Ncap.Size = New System.Drawing.Size(50, 22)
        nudLoopBBank4Ncap.TabIndex = 2
        nudLoopBBank4Ncap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopBBank4Ncap.Value = 200
        nudLoopBBank4RC.DecimalPlaces = 3
        nudLoopBBank4RC.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        nudLoopBBank4RC.Location = New System.Drawing.Point(40, 49)
        nudLoopBBank4RC.Minimum = 1.0E-03D
        nudLoopBBank4RC.Name = "nudLoopBBank4RC"
        nudLoopBBank4RC.Size = New System.Drawing.Size(73, 22)
        nudLoopBBank4RC.TabIndex = 1
        nudLoopBBank4RC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopBBank4RC.Value = 100
        nudLoopBBank4C.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        nudLoopBBank4C.Location = New System.Drawing.Point(40, 21)
        nudLoopBBank4C.Maximum = 10000
        nudLoopBBank4C.Name = "nudLoopBBank4C"
        nudLoopBBank4C.Size = New System.Drawing.Size(73, 22)
        nudLoopBBank4C.TabIndex = 0
        nudLoopBBank4C.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopBBank4C.Value = 10000
        Label154.AutoSize = True
        Label154.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label154.ForeColor = System.Drawing.Color.Blue
        Label154.Location = New System.Drawing.Point(3, 84)
        Label154.Name = "Label154"
        Label154.Size = New System.Drawing.Size(60, 15)
        Label154.TabIndex = 45
        Label154.Text = "# of Cap"
        Label155.AutoSize = True
        Label155.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label155.ForeColor = System.Drawing.Color.Blue
        Label155.Location = New System.Drawing.Point(8, 52)
        Label155.Name = "Label155"
        Label155.Size = New System.Drawing.Size(30, 15)
        Label155.TabIndex = 44
        Label155.Text = "Rc4"
        Label156.AutoSize = True
        Label156.ForeColor = System.Drawing.SystemColors.ControlText
        Label156.Location = New System.Drawing.Point(115, 53)
        Label156.Name = "Label156"
        Label156.Size = New System.Drawing.Size(55, 15)
        Label156.TabIndex = 43
        Label156.Text = "mΩ/unit"
        Label157.AutoSize = True
        Label157.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label157.ForeColor = System.Drawing.Color.Blue
        Label157.Location = New System.Drawing.Point(15, 25)
        Label157.Name = "Label157"
        Label157.Size = New System.Drawing.Size(24, 15)
        Label157.TabIndex = 41
        Label157.Text = "C4"
        Label158.AutoSize = True
        Label158.ForeColor = System.Drawing.SystemColors.ControlText
        Label158.Location = New System.Drawing.Point(115, 25)
        Label158.Name = "Label158"
        Label158.Size = New System.Drawing.Size(49, 15)
        Label158.TabIndex = 39
        Label158.Text = "µF/unit"
        GroupBox22.BackColor = System.Drawing.Color.Azure
        GroupBox22.Controls.Add(Me.nudLoopBBank2Ncap)
        GroupBox22.Controls.Add(Me.nudLoopBBank2Rc)
        GroupBox22.Controls.Add(Me.nudLoopBBank2C)
        GroupBox22.Controls.Add(Me.Label159)
        GroupBox22.Controls.Add(Me.Label160)
        GroupBox22.Controls.Add(Me.Label161)
        GroupBox22.Controls.Add(Me.Label162)
        GroupBox22.Controls.Add(Me.Label163)
        GroupBox22.ForeColor = System.Drawing.Color.Blue
        GroupBox22.Location = New System.Drawing.Point(181, 6)
        GroupBox22.Name = "GroupBox22"
        GroupBox22.Size = New System.Drawing.Size(172, 118)
        GroupBox22.TabIndex = 2
        GroupBox22.TabStop = False
        GroupBox22.Text = "Cap Bank 2"
        nudLoopBBank2Ncap.Location = New System.Drawing.Point(64, 82)
        nudLoopBBank2Ncap.Maximum = 200
        nudLoopBBank2Ncap.Name = "nudLoopBBank2Ncap"
        nudLoopBBank2Ncap.Size = New System.Drawing.Size(50, 22)
        nudLoopBBank2Ncap.TabIndex = 2
        nudLoopBBank2Ncap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopBBank2Ncap.Value = 200
        nudLoopBBank2Rc.DecimalPlaces = 3
        nudLoopBBank2Rc.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        nudLoopBBank2Rc.Location = New System.Drawing.Point(40, 49)
        nudLoopBBank2Rc.Minimum = 1.0E-03D
        nudLoopBBank2Rc.Name = "nudLoopBBank2Rc"
        nudLoopBBank2Rc.Size = New System.Drawing.Size(73, 22)
        nudLoopBBank2Rc.TabIndex = 1
        nudLoopBBank2Rc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopBBank2Rc.Value = 100
        nudLoopBBank2C.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        nudLoopBBank2C.Location = New System.Drawing.Point(40, 21)
        nudLoopBBank2C.Maximum = 10000
        nudLoopBBank2C.Name = "nudLoopBBank2C"
        nudLoopBBank2C.Size = New System.Drawing.Size(73, 22)
        nudLoopBBank2C.TabIndex = 0
        nudLoopBBank2C.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopBBank2C.Value = 10000
        Label159.AutoSize = True
        Label159.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label159.ForeColor = System.Drawing.Color.Blue
        Label159.Location = New System.Drawing.Point(3, 84)
        Label159.Name = "Label159"
        Label159.Size = New System.Drawing.Size(60, 15)
        Label159.TabIndex = 45
        Label159.Text = "# of Cap"
        Label160.AutoSize = True
        Label160.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label160.ForeColor = System.Drawing.Color.Blue
        Label160.Location = New System.Drawing.Point(8, 52)
        Label160.Name = "Label160"
        Label160.Size = New System.Drawing.Size(30, 15)
        Label160.TabIndex = 44
        Label160.Text = "Rc2"
        Label161.AutoSize = True
        Label161.ForeColor = System.Drawing.SystemColors.ControlText
        Label161.Location = New System.Drawing.Point(115, 53)
        Label161.Name = "Label161"
        Label161.Size = New System.Drawing.Size(55, 15)
        Label161.TabIndex = 43
        Label161.Text = "mΩ/unit"
        Label162.AutoSize = True
        Label162.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label162.ForeColor = System.Drawing.Color.Blue
        Label162.Location = New System.Drawing.Point(15, 25)
        Label162.Name = "Label162"
        Label162.Size = New System.Drawing.Size(24, 15)
        Label162.TabIndex = 41
        Label162.Text = "C2"
        Label163.AutoSize = True
        Label163.ForeColor = System.Drawing.SystemColors.ControlText
        Label163.Location = New System.Drawing.Point(115, 25)
        Label163.Name = "Label163"
        Label163.Size = New System.Drawing.Size(49, 15)
        Label163.TabIndex = 39
        Label163.Text = "µF/unit"
        GroupBox23.BackColor = System.Drawing.Color.Azure
        GroupBox23.Controls.Add(Me.nudLoopBBank3Ncap)
        GroupBox23.Controls.Add(Me.nudLoopBBank3Rc)
        GroupBox23.Controls.Add(Me.nudLoopBBank3C)
        GroupBox23.Controls.Add(Me.Label164)
        GroupBox23.Controls.Add(Me.Label165)
        GroupBox23.Controls.Add(Me.Label166)
        GroupBox23.Controls.Add(Me.Label167)
        GroupBox23.Controls.Add(Me.Label168)
        GroupBox23.ForeColor = System.Drawing.Color.Blue
        GroupBox23.Location = New System.Drawing.Point(3, 130)
        GroupBox23.Name = "GroupBox23"
        GroupBox23.Size = New System.Drawing.Size(172, 118)
        GroupBox23.TabIndex = 1
        GroupBox23.TabStop = False
        GroupBox23.Text = "Cap Bank 3"
        nudLoopBBank3Ncap.Location = New System.Drawing.Point(64, 82)
        nudLoopBBank3Ncap.Maximum = 200
        nudLoopBBank3Ncap.Name = "nudLoopBBank3Ncap"
        nudLoopBBank3Ncap.Size = New System.Drawing.Size(50, 22)
        nudLoopBBank3Ncap.TabIndex = 2
        nudLoopBBank3Ncap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopBBank3Ncap.Value = 200
        nudLoopBBank3Rc.DecimalPlaces = 3
        nudLoopBBank3Rc.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        nudLoopBBank3Rc.Location = New System.Drawing.Point(40, 49)
        nudLoopBBank3Rc.Minimum = 1.0E-03D
        nudLoopBBank3Rc.Name = "nudLoopBBank3Rc"
        nudLoopBBank3Rc.Size = New System.Drawing.Size(73, 22)
        nudLoopBBank3Rc.TabIndex = 1
        nudLoopBBank3Rc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopBBank3Rc.Value = 100
        nudLoopBBank3C.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        nudLoopBBank3C.Location = New System.Drawing.Point(40, 21)
        nudLoopBBank3C.Maximum = 10000
        nudLoopBBank3C.Name = "nudLoopBBank3C"
        nudLoopBBank3C.Size = New System.Drawing.Size(73, 22)
        nudLoopBBank3C.TabIndex = 0
        nudLoopBBank3C.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopBBank3C.Value = 10000
        Label164.AutoSize = True
        Label164.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label164.ForeColor = System.Drawing.Color.Blue
        Label164.Location = New System.Drawing.Point(3, 84)
        Label164.Name = "Label164"
        Label164.Size = New System.Drawing.Size(60, 15)
        Label164.TabIndex = 45
        Label164.Text = "# of Cap"
        Label165.AutoSize = True
        Label165.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label165.ForeColor = System.Drawing.Color.Blue
        Label165.Location = New System.Drawing.Point(8, 52)
        Label165.Name = "Label165"
        Label165.Size = New System.Drawing.Size(30, 15)
        Label165.TabIndex = 44
        Label165.Text = "Rc3"
        Label166.AutoSize = True
        Label166.ForeColor = System.Drawing.SystemColors.ControlText
        Label166.Location = New System.Drawing.Point(115, 53)
        Label166.Name = "Label166"
        Label166.Size = New System.Drawing.Size(55, 15)
        Label166.TabIndex = 43
        Label166.Text = "mΩ/unit"
        Label167.AutoSize = True
        Label167.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label167.ForeColor = System.Drawing.Color.Blue
        Label167.Location = New System.Drawing.Point(15, 25)
        Label167.Name = "Label167"
        Label167.Size = New System.Drawing.Size(24, 15)
        Label167.TabIndex = 41
        Label167.Text = "C3"
        Label168.AutoSize = True
        Label168.ForeColor = System.Drawing.SystemColors.ControlText
        Label168.Location = New System.Drawing.Point(115, 25)
        Label168.Name = "Label168"
        Label168.Size = New System.Drawing.Size(49, 15)
        Label168.TabIndex = 39
        Label168.Text = "µF/unit"
        picLoopBModel.BackColor = System.Drawing.Color.Transparent
        picLoopBModel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        picLoopBModel.Image = My.Resources.Resources.PidOutput2
        picLoopBModel.Location = New System.Drawing.Point(517, 12)
        picLoopBModel.Name = "picLoopBModel"
        picLoopBModel.Size = New System.Drawing.Size(295, 278)
        picLoopBModel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        picLoopBModel.TabIndex = 4
        picLoopBModel.TabStop = False
        GroupBox24.BackColor = System.Drawing.Color.Azure
        GroupBox24.Controls.Add(Me.nudLoopBBank1Ncap)
        GroupBox24.Controls.Add(Me.nudLoopBBank1Rc)
        GroupBox24.Controls.Add(Me.nudLoopBBank1C)
        GroupBox24.Controls.Add(Me.Label169)
        GroupBox24.Controls.Add(Me.Label170)
        GroupBox24.Controls.Add(Me.Label171)
        GroupBox24.Controls.Add(Me.Label172)
        GroupBox24.Controls.Add(Me.Label173)
        GroupBox24.ForeColor = System.Drawing.Color.Blue
        GroupBox24.Location = New System.Drawing.Point(3, 6)
        GroupBox24.Name = "GroupBox24"
        GroupBox24.Size = New System.Drawing.Size(172, 118)
        GroupBox24.TabIndex = 0
        GroupBox24.TabStop = False
        GroupBox24.Text = "Cap Bank 1"
        nudLoopBBank1Ncap.Location = New System.Drawing.Point(64, 82)
        nudLoopBBank1Ncap.Maximum = 200
        nudLoopBBank1Ncap.Name = "nudLoopBBank1Ncap"
        nudLoopBBank1Ncap.Size = New System.Drawing.Size(50, 22)
        nudLoopBBank1Ncap.TabIndex = 2
        nudLoopBBank1Ncap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopBBank1Ncap.Value = 200
        nudLoopBBank1Rc.DecimalPlaces = 3
        nudLoopBBank1Rc.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        nudLoopBBank1Rc.Location = New System.Drawing.Point(40, 49)
        nudLoopBBank1Rc.Minimum = 1.0E-03D
        nudLoopBBank1Rc.Name = "nudLoopBBank1Rc"
        nudLoopBBank1Rc.Size = New System.Drawing.Size(73, 22)
        nudLoopBBank1Rc.TabIndex = 1
        nudLoopBBank1Rc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopBBank1Rc.Value = 100
        nudLoopBBank1C.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        nudLoopBBank1C.Location = New System.Drawing.Point(40, 21)
        nudLoopBBank1C.Maximum = 10000
        nudLoopBBank1C.Name = "nudLoopBBank1C"
        nudLoopBBank1C.Size = New System.Drawing.Size(73, 22)
        nudLoopBBank1C.TabIndex = 0
        nudLoopBBank1C.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudLoopBBank1C.Value = 10000
        Label169.AutoSize = True
        Label169.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label169.ForeColor = System.Drawing.Color.Blue
        Label169.Location = New System.Drawing.Point(3, 84)
        Label169.Name = "Label169"
        Label169.Size = New System.Drawing.Size(60, 15)
        Label169.TabIndex = 45
    End Sub

End Class
