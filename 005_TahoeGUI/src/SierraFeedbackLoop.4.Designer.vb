Partial Class SierraFeedbackLoop
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.Label112.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label112.Location = New System.Drawing.Point(25, 174)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(35, 15)
        Me.Label112.TabIndex = 45
        Me.Label112.Text = "Kfp2"
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label113.Location = New System.Drawing.Point(42, 90)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(18, 15)
        Me.Label113.TabIndex = 44
        Me.Label113.Text = "Ki"
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label114.Location = New System.Drawing.Point(37, 62)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(23, 15)
        Me.Label114.TabIndex = 41
        Me.Label114.Text = "Kp"
        '
        'GroupBox15
        '
        Me.GroupBox15.BackColor = System.Drawing.Color.Azure
        Me.GroupBox15.Controls.Add(Me.radLoopBComplexZeroes)
        Me.GroupBox15.Controls.Add(Me.radLoopBRealZeroes)
        Me.GroupBox15.Controls.Add(Me.nudLoopBAvpBW)
        Me.GroupBox15.Controls.Add(Me.nudLoopBZ2)
        Me.GroupBox15.Controls.Add(Me.nudLoopBGain1Hz)
        Me.GroupBox15.Controls.Add(Me.nudLoopBP2)
        Me.GroupBox15.Controls.Add(Me.nudLoopBP1)
        Me.GroupBox15.Controls.Add(Me.Label115)
        Me.GroupBox15.Controls.Add(Me.Label116)
        Me.GroupBox15.Controls.Add(Me.Label117)
        Me.GroupBox15.Controls.Add(Me.Label118)
        Me.GroupBox15.Controls.Add(Me.Label119)
        Me.GroupBox15.Controls.Add(Me.Label120)
        Me.GroupBox15.Controls.Add(Me.lblLoopBZhigh)
        Me.GroupBox15.Controls.Add(Me.Label121)
        Me.GroupBox15.Controls.Add(Me.Label122)
        Me.GroupBox15.Controls.Add(Me.Label123)
        Me.GroupBox15.Controls.Add(Me.nudLoopBZ1)
        Me.GroupBox15.Controls.Add(Me.Label124)
        Me.GroupBox15.Controls.Add(Me.lblLoopBZLow)
        Me.GroupBox15.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox15.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(181, 217)
        Me.GroupBox15.TabIndex = 0
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Poles/Zeroes"
        '
        'radLoopBComplexZeroes
        '
        Me.radLoopBComplexZeroes.AutoSize = True
        Me.radLoopBComplexZeroes.Location = New System.Drawing.Point(100, 193)
        Me.radLoopBComplexZeroes.Name = "radLoopBComplexZeroes"
        Me.radLoopBComplexZeroes.Size = New System.Drawing.Size(77, 19)
        Me.radLoopBComplexZeroes.TabIndex = 59
        Me.radLoopBComplexZeroes.TabStop = True
        Me.radLoopBComplexZeroes.Text = "Complex"
        Me.radLoopBComplexZeroes.UseVisualStyleBackColor = True
        '
        'radLoopBRealZeroes
        '
        Me.radLoopBRealZeroes.AutoSize = True
        Me.radLoopBRealZeroes.Location = New System.Drawing.Point(6, 193)
        Me.radLoopBRealZeroes.Name = "radLoopBRealZeroes"
        Me.radLoopBRealZeroes.Size = New System.Drawing.Size(93, 19)
        Me.radLoopBRealZeroes.TabIndex = 58
        Me.radLoopBRealZeroes.TabStop = True
        Me.radLoopBRealZeroes.Text = "Real Zeroes"
        Me.radLoopBRealZeroes.UseVisualStyleBackColor = True
        '
        'nudLoopBAvpBW
        '
        Me.nudLoopBAvpBW.Location = New System.Drawing.Point(73, 165)
        Me.nudLoopBAvpBW.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopBAvpBW.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBAvpBW.Name = "nudLoopBAvpBW"
        Me.nudLoopBAvpBW.Size = New System.Drawing.Size(65, 22)
        Me.nudLoopBAvpBW.TabIndex = 5
        Me.nudLoopBAvpBW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBAvpBW.Value = New Decimal(New Integer() {11, 0, 0, 0})
        '
        'nudLoopBZ2
        '
        Me.nudLoopBZ2.Location = New System.Drawing.Point(73, 25)
        Me.nudLoopBZ2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopBZ2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBZ2.Name = "nudLoopBZ2"
        Me.nudLoopBZ2.Size = New System.Drawing.Size(65, 22)
        Me.nudLoopBZ2.TabIndex = 0
        Me.nudLoopBZ2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBZ2.Value = New Decimal(New Integer() {21, 0, 0, 0})
        '
        'nudLoopBGain1Hz
        '
        Me.nudLoopBGain1Hz.Location = New System.Drawing.Point(73, 137)
        Me.nudLoopBGain1Hz.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopBGain1Hz.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBGain1Hz.Name = "nudLoopBGain1Hz"
        Me.nudLoopBGain1Hz.Size = New System.Drawing.Size(65, 22)
        Me.nudLoopBGain1Hz.TabIndex = 4
        Me.nudLoopBGain1Hz.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBGain1Hz.Value = New Decimal(New Integer() {95, 0, 0, 0})
        '
        'nudLoopBP2
        '
        Me.nudLoopBP2.Location = New System.Drawing.Point(73, 109)
        Me.nudLoopBP2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopBP2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBP2.Name = "nudLoopBP2"
        Me.nudLoopBP2.Size = New System.Drawing.Size(65, 22)
        Me.nudLoopBP2.TabIndex = 3
        Me.nudLoopBP2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBP2.Value = New Decimal(New Integer() {91, 0, 0, 0})
        '
        'nudLoopBP1
        '
        Me.nudLoopBP1.Location = New System.Drawing.Point(73, 81)
        Me.nudLoopBP1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopBP1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBP1.Name = "nudLoopBP1"
        Me.nudLoopBP1.Size = New System.Drawing.Size(65, 22)
        Me.nudLoopBP1.TabIndex = 2
        Me.nudLoopBP1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBP1.Value = New Decimal(New Integer() {224, 0, 0, 0})
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label115.Location = New System.Drawing.Point(140, 140)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(22, 15)
        Me.Label115.TabIndex = 57
        Me.Label115.Text = "dB"
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label116.Location = New System.Drawing.Point(140, 29)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(31, 15)
        Me.Label116.TabIndex = 56
        Me.Label116.Text = "KHz"
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label117.Location = New System.Drawing.Point(140, 84)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(31, 15)
        Me.Label117.TabIndex = 55
        Me.Label117.Text = "KHz"
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label118.Location = New System.Drawing.Point(140, 113)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(31, 15)
        Me.Label118.TabIndex = 54
        Me.Label118.Text = "KHz"
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label119.Location = New System.Drawing.Point(140, 169)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(31, 15)
        Me.Label119.TabIndex = 53
        Me.Label119.Text = "KHz"
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.BackColor = System.Drawing.Color.Transparent
        Me.Label120.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.ForeColor = System.Drawing.Color.Blue
        Me.Label120.Location = New System.Drawing.Point(18, 169)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(56, 15)
        Me.Label120.TabIndex = 51
        Me.Label120.Text = "AVP BW"
        '
        'lblLoopBZhigh
        '
        Me.lblLoopBZhigh.AutoSize = True
        Me.lblLoopBZhigh.BackColor = System.Drawing.Color.Transparent
        Me.lblLoopBZhigh.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBZhigh.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBZhigh.Location = New System.Drawing.Point(21, 29)
        Me.lblLoopBZhigh.Name = "lblLoopBZhigh"
        Me.lblLoopBZhigh.Size = New System.Drawing.Size(49, 15)
        Me.lblLoopBZhigh.TabIndex = 44
        Me.lblLoopBZhigh.Text = "Z_High"
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.BackColor = System.Drawing.Color.Transparent
        Me.Label121.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.ForeColor = System.Drawing.Color.Blue
        Me.Label121.Location = New System.Drawing.Point(23, 112)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(45, 15)
        Me.Label121.TabIndex = 50
        Me.Label121.Text = "P_Low"
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.BackColor = System.Drawing.Color.Transparent
        Me.Label122.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.ForeColor = System.Drawing.Color.Blue
        Me.Label122.Location = New System.Drawing.Point(22, 84)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(49, 15)
        Me.Label122.TabIndex = 49
        Me.Label122.Text = "P_High"
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label123.Location = New System.Drawing.Point(140, 57)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(31, 15)
        Me.Label123.TabIndex = 48
        Me.Label123.Text = "KHz"
        '
        'nudLoopBZ1
        '
        Me.nudLoopBZ1.Location = New System.Drawing.Point(73, 53)
        Me.nudLoopBZ1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopBZ1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBZ1.Name = "nudLoopBZ1"
        Me.nudLoopBZ1.Size = New System.Drawing.Size(65, 22)
        Me.nudLoopBZ1.TabIndex = 1
        Me.nudLoopBZ1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBZ1.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.BackColor = System.Drawing.Color.Transparent
        Me.Label124.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.ForeColor = System.Drawing.Color.Blue
        Me.Label124.Location = New System.Drawing.Point(4, 141)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(71, 15)
        Me.Label124.TabIndex = 45
        Me.Label124.Text = "Gain@1Hz"
        '
        'lblLoopBZLow
        '
        Me.lblLoopBZLow.AutoSize = True
        Me.lblLoopBZLow.BackColor = System.Drawing.Color.Transparent
        Me.lblLoopBZLow.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBZLow.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBZLow.Location = New System.Drawing.Point(22, 57)
        Me.lblLoopBZLow.Name = "lblLoopBZLow"
        Me.lblLoopBZLow.Size = New System.Drawing.Size(45, 15)
        Me.lblLoopBZLow.TabIndex = 41
        Me.lblLoopBZLow.Text = "Z_Low"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label127)
        Me.TabPage5.Controls.Add(Me.GroupBox16)
        Me.TabPage5.Controls.Add(Me.GroupBox17)
        Me.TabPage5.Controls.Add(Me.nudLoopBPIDReduction)
        Me.TabPage5.Controls.Add(Me.txtLoopBStartupRate)
        Me.TabPage5.Controls.Add(Me.Label134)
        Me.TabPage5.Controls.Add(Me.Label135)
        Me.TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(815, 296)
        Me.TabPage5.TabIndex = 1
        Me.TabPage5.Text = "Soft Start"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label127.Location = New System.Drawing.Point(445, 65)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(46, 15)
        Me.Label127.TabIndex = 74
        Me.Label127.Text = "mV/µs"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.txtLoopBSsMaxPhKd)
        Me.GroupBox16.Controls.Add(Me.txtLoopBSsMaxPhKi)
        Me.GroupBox16.Controls.Add(Me.txtLoopBSsMaxPhKp)
        Me.GroupBox16.Controls.Add(Me.Label128)
        Me.GroupBox16.Controls.Add(Me.Label129)
        Me.GroupBox16.Controls.Add(Me.Label130)
        Me.GroupBox16.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox16.Location = New System.Drawing.Point(415, 125)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(106, 124)
        Me.GroupBox16.TabIndex = 73
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Max Phase"
        '
        'txtLoopBSsMaxPhKd
        '
        Me.txtLoopBSsMaxPhKd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBSsMaxPhKd.Enabled = False
        Me.txtLoopBSsMaxPhKd.Location = New System.Drawing.Point(48, 81)
        Me.txtLoopBSsMaxPhKd.Name = "txtLoopBSsMaxPhKd"
        Me.txtLoopBSsMaxPhKd.ReadOnly = True
        Me.txtLoopBSsMaxPhKd.Size = New System.Drawing.Size(36, 22)
        Me.txtLoopBSsMaxPhKd.TabIndex = 75
        Me.txtLoopBSsMaxPhKd.TabStop = False
        Me.txtLoopBSsMaxPhKd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBSsMaxPhKi
        '
        Me.txtLoopBSsMaxPhKi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBSsMaxPhKi.Enabled = False
        Me.txtLoopBSsMaxPhKi.Location = New System.Drawing.Point(48, 52)
        Me.txtLoopBSsMaxPhKi.Name = "txtLoopBSsMaxPhKi"
        Me.txtLoopBSsMaxPhKi.ReadOnly = True
        Me.txtLoopBSsMaxPhKi.Size = New System.Drawing.Size(36, 22)
        Me.txtLoopBSsMaxPhKi.TabIndex = 74
        Me.txtLoopBSsMaxPhKi.TabStop = False
        Me.txtLoopBSsMaxPhKi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBSsMaxPhKp
        '
        Me.txtLoopBSsMaxPhKp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBSsMaxPhKp.Enabled = False
        Me.txtLoopBSsMaxPhKp.Location = New System.Drawing.Point(48, 24)
        Me.txtLoopBSsMaxPhKp.Name = "txtLoopBSsMaxPhKp"
        Me.txtLoopBSsMaxPhKp.ReadOnly = True
        Me.txtLoopBSsMaxPhKp.Size = New System.Drawing.Size(36, 22)
        Me.txtLoopBSsMaxPhKp.TabIndex = 73
        Me.txtLoopBSsMaxPhKp.TabStop = False
        Me.txtLoopBSsMaxPhKp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label128.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label128.Location = New System.Drawing.Point(19, 85)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(23, 15)
        Me.Label128.TabIndex = 72
        Me.Label128.Text = "Kd"
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label129.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label129.Location = New System.Drawing.Point(24, 57)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(18, 15)
        Me.Label129.TabIndex = 71
        Me.Label129.Text = "Ki"
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label130.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label130.Location = New System.Drawing.Point(19, 29)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(23, 15)
        Me.Label130.TabIndex = 70
        Me.Label130.Text = "Kp"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.txtLoopBSsActualKd)
        Me.GroupBox17.Controls.Add(Me.txtLoopBSsActualKi)
        Me.GroupBox17.Controls.Add(Me.txtLoopBSsActualKp)
        Me.GroupBox17.Controls.Add(Me.Label131)
        Me.GroupBox17.Controls.Add(Me.Label132)
        Me.GroupBox17.Controls.Add(Me.Label133)
        Me.GroupBox17.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox17.Location = New System.Drawing.Point(293, 125)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(106, 124)
        Me.GroupBox17.TabIndex = 69
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Actual"
        '
        'txtLoopBSsActualKd
        '
        Me.txtLoopBSsActualKd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBSsActualKd.Enabled = False
        Me.txtLoopBSsActualKd.Location = New System.Drawing.Point(48, 81)
        Me.txtLoopBSsActualKd.Name = "txtLoopBSsActualKd"
        Me.txtLoopBSsActualKd.ReadOnly = True
        Me.txtLoopBSsActualKd.Size = New System.Drawing.Size(36, 22)
        Me.txtLoopBSsActualKd.TabIndex = 75
        Me.txtLoopBSsActualKd.TabStop = False
        Me.txtLoopBSsActualKd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBSsActualKi
        '
        Me.txtLoopBSsActualKi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBSsActualKi.Enabled = False
        Me.txtLoopBSsActualKi.Location = New System.Drawing.Point(48, 52)
        Me.txtLoopBSsActualKi.Name = "txtLoopBSsActualKi"
        Me.txtLoopBSsActualKi.ReadOnly = True
        Me.txtLoopBSsActualKi.Size = New System.Drawing.Size(36, 22)
        Me.txtLoopBSsActualKi.TabIndex = 74
        Me.txtLoopBSsActualKi.TabStop = False
        Me.txtLoopBSsActualKi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBSsActualKp
        '
        Me.txtLoopBSsActualKp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBSsActualKp.Enabled = False
        Me.txtLoopBSsActualKp.Location = New System.Drawing.Point(48, 24)
        Me.txtLoopBSsActualKp.Name = "txtLoopBSsActualKp"
        Me.txtLoopBSsActualKp.ReadOnly = True
        Me.txtLoopBSsActualKp.Size = New System.Drawing.Size(36, 22)
        Me.txtLoopBSsActualKp.TabIndex = 73
        Me.txtLoopBSsActualKp.TabStop = False
        Me.txtLoopBSsActualKp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label131.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label131.Location = New System.Drawing.Point(19, 85)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(23, 15)
        Me.Label131.TabIndex = 72
        Me.Label131.Text = "Kd"
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label132.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label132.Location = New System.Drawing.Point(24, 57)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(18, 15)
        Me.Label132.TabIndex = 71
        Me.Label132.Text = "Ki"
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label133.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label133.Location = New System.Drawing.Point(19, 29)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(23, 15)
        Me.Label133.TabIndex = 70
        Me.Label133.Text = "Kp"
        '
        'nudLoopBPIDReduction
        '
        Me.nudLoopBPIDReduction.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBPIDReduction.Location = New System.Drawing.Point(419, 97)
        Me.nudLoopBPIDReduction.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.nudLoopBPIDReduction.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBPIDReduction.Name = "nudLoopBPIDReduction"
        Me.nudLoopBPIDReduction.Size = New System.Drawing.Size(49, 22)
        Me.nudLoopBPIDReduction.TabIndex = 59
        Me.nudLoopBPIDReduction.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBPIDReduction.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'txtLoopBStartupRate
        '
        Me.txtLoopBStartupRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBStartupRate.Enabled = False
        Me.txtLoopBStartupRate.Location = New System.Drawing.Point(383, 60)
        Me.txtLoopBStartupRate.Name = "txtLoopBStartupRate"
        Me.txtLoopBStartupRate.ReadOnly = True
        Me.txtLoopBStartupRate.Size = New System.Drawing.Size(55, 22)
        Me.txtLoopBStartupRate.TabIndex = 67
        Me.txtLoopBStartupRate.TabStop = False
        Me.txtLoopBStartupRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label134.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label134.Location = New System.Drawing.Point(328, 100)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(89, 15)
        Me.Label134.TabIndex = 66
        Me.Label134.Text = "PID Reduction"
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label135.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label135.Location = New System.Drawing.Point(300, 64)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(81, 15)
        Me.Label135.TabIndex = 41
        Me.Label135.Text = "Startup Rate"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Label136)
        Me.TabPage6.Controls.Add(Me.Label137)
        Me.TabPage6.Controls.Add(Me.Label138)
        Me.TabPage6.Controls.Add(Me.txtLoopBESReff)
        Me.TabPage6.Controls.Add(Me.Label139)
        Me.TabPage6.Controls.Add(Me.txtLoopBCtotal)
        Me.TabPage6.Controls.Add(Me.GroupBox18)
        Me.TabPage6.Controls.Add(Me.GroupBox19)
        Me.TabPage6.Controls.Add(Me.GroupBox20)
        Me.TabPage6.Controls.Add(Me.GroupBox21)
        Me.TabPage6.Controls.Add(Me.GroupBox22)
        Me.TabPage6.Controls.Add(Me.GroupBox23)
        Me.TabPage6.Controls.Add(Me.picLoopBModel)
        Me.TabPage6.Controls.Add(Me.GroupBox24)
        Me.TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(815, 296)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "Model"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label136.Location = New System.Drawing.Point(298, 260)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(27, 15)
        Me.Label136.TabIndex = 57
        Me.Label136.Text = "mΩ"
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label137.Location = New System.Drawing.Point(128, 261)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(21, 15)
        Me.Label137.TabIndex = 56
        Me.Label137.Text = "µF"
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label138.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label138.Location = New System.Drawing.Point(172, 260)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(47, 15)
        Me.Label138.TabIndex = 54
        Me.Label138.Text = "ESR eff"
        '
        'txtLoopBESReff
        '
        Me.txtLoopBESReff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBESReff.Enabled = False
        Me.txtLoopBESReff.Location = New System.Drawing.Point(222, 257)
        Me.txtLoopBESReff.Name = "txtLoopBESReff"
        Me.txtLoopBESReff.ReadOnly = True
        Me.txtLoopBESReff.Size = New System.Drawing.Size(73, 22)
        Me.txtLoopBESReff.TabIndex = 53
        Me.txtLoopBESReff.TabStop = False
        Me.txtLoopBESReff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label139.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label139.Location = New System.Drawing.Point(8, 260)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(43, 15)
        Me.Label139.TabIndex = 51
        Me.Label139.Text = "Ctotal"
        '
        'txtLoopBCtotal
        '
        Me.txtLoopBCtotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBCtotal.Enabled = False
        Me.txtLoopBCtotal.Location = New System.Drawing.Point(53, 257)
        Me.txtLoopBCtotal.Name = "txtLoopBCtotal"
        Me.txtLoopBCtotal.ReadOnly = True
        Me.txtLoopBCtotal.Size = New System.Drawing.Size(73, 22)
        Me.txtLoopBCtotal.TabIndex = 50
        Me.txtLoopBCtotal.TabStop = False
        Me.txtLoopBCtotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox18
        '
        Me.GroupBox18.BackColor = System.Drawing.Color.Azure
        Me.GroupBox18.Controls.Add(Me.nudLoopBRL2)
        Me.GroupBox18.Controls.Add(Me.nudLoopBL2)
        Me.GroupBox18.Controls.Add(Me.Label140)
        Me.GroupBox18.Controls.Add(Me.Label141)
        Me.GroupBox18.Controls.Add(Me.Label142)
        Me.GroupBox18.Controls.Add(Me.Label143)
        Me.GroupBox18.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox18.Location = New System.Drawing.Point(359, 93)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(152, 80)
        Me.GroupBox18.TabIndex = 5
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Parasitic Inductor"
        '
        'nudLoopBRL2
        '
        Me.nudLoopBRL2.DecimalPlaces = 3
        Me.nudLoopBRL2.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBRL2.Location = New System.Drawing.Point(40, 49)
        Me.nudLoopBRL2.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudLoopBRL2.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudLoopBRL2.Name = "nudLoopBRL2"
        Me.nudLoopBRL2.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopBRL2.TabIndex = 1
        Me.nudLoopBRL2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBRL2.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'nudLoopBL2
        '
        Me.nudLoopBL2.DecimalPlaces = 1
        Me.nudLoopBL2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudLoopBL2.Location = New System.Drawing.Point(40, 21)
        Me.nudLoopBL2.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudLoopBL2.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudLoopBL2.Name = "nudLoopBL2"
        Me.nudLoopBL2.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopBL2.TabIndex = 0
        Me.nudLoopBL2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBL2.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label140.ForeColor = System.Drawing.Color.Blue
        Me.Label140.Location = New System.Drawing.Point(9, 53)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(30, 15)
        Me.Label140.TabIndex = 44
        Me.Label140.Text = "RL2"
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label141.Location = New System.Drawing.Point(115, 53)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(27, 15)
        Me.Label141.TabIndex = 43
        Me.Label141.Text = "mΩ"
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label142.ForeColor = System.Drawing.Color.Blue
        Me.Label142.Location = New System.Drawing.Point(17, 25)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(22, 15)
        Me.Label142.TabIndex = 41
        Me.Label142.Text = "L2"
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label143.Location = New System.Drawing.Point(115, 25)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(23, 15)
        Me.Label143.TabIndex = 39
        Me.Label143.Text = "nH"
        '
        'GroupBox19
        '
        Me.GroupBox19.BackColor = System.Drawing.Color.Azure
        Me.GroupBox19.Controls.Add(Me.Label144)
        Me.GroupBox19.Controls.Add(Me.nudLoopBExtRfb)
        Me.GroupBox19.Controls.Add(Me.nudLoopBExtCfb)
        Me.GroupBox19.Controls.Add(Me.Label145)
        Me.GroupBox19.Controls.Add(Me.Label146)
        Me.GroupBox19.Controls.Add(Me.Label147)
        Me.GroupBox19.Controls.Add(Me.Label148)
        Me.GroupBox19.Controls.Add(Me.txtLoopBExtVsenFilterPole)
        Me.GroupBox19.Controls.Add(Me.Label149)
        Me.GroupBox19.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox19.Location = New System.Drawing.Point(359, 179)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(152, 110)
        Me.GroupBox19.TabIndex = 6
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Ext. Vsen Filter"
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label144.Location = New System.Drawing.Point(115, 81)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(34, 15)
        Me.Label144.TabIndex = 48
        Me.Label144.Text = "MHz"
        '
        'nudLoopBExtRfb
        '
        Me.nudLoopBExtRfb.Location = New System.Drawing.Point(53, 49)
        Me.nudLoopBExtRfb.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudLoopBExtRfb.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudLoopBExtRfb.Name = "nudLoopBExtRfb"
        Me.nudLoopBExtRfb.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopBExtRfb.TabIndex = 1
        Me.nudLoopBExtRfb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBExtRfb.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'nudLoopBExtCfb
        '
        Me.nudLoopBExtCfb.DecimalPlaces = 1
        Me.nudLoopBExtCfb.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBExtCfb.Location = New System.Drawing.Point(53, 21)
        Me.nudLoopBExtCfb.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopBExtCfb.Name = "nudLoopBExtCfb"
        Me.nudLoopBExtCfb.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopBExtCfb.TabIndex = 0
        Me.nudLoopBExtCfb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBExtCfb.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label145.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label145.Location = New System.Drawing.Point(8, 81)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(31, 15)
        Me.Label145.TabIndex = 45
        Me.Label145.Text = "Pole"
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label146.ForeColor = System.Drawing.Color.Blue
        Me.Label146.Location = New System.Drawing.Point(-1, 52)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(52, 15)
        Me.Label146.TabIndex = 44
        Me.Label146.Text = "Rfb ext"
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label147.Location = New System.Drawing.Point(128, 53)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(16, 15)
        Me.Label147.TabIndex = 43
        Me.Label147.Text = "Ω"
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label148.ForeColor = System.Drawing.Color.Blue
        Me.Label148.Location = New System.Drawing.Point(2, 25)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(53, 15)
        Me.Label148.TabIndex = 41
        Me.Label148.Text = "Cfb ext"
        '
        'txtLoopBExtVsenFilterPole
        '
        Me.txtLoopBExtVsenFilterPole.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBExtVsenFilterPole.Enabled = False
        Me.txtLoopBExtVsenFilterPole.Location = New System.Drawing.Point(40, 78)
        Me.txtLoopBExtVsenFilterPole.Name = "txtLoopBExtVsenFilterPole"
        Me.txtLoopBExtVsenFilterPole.ReadOnly = True
        Me.txtLoopBExtVsenFilterPole.Size = New System.Drawing.Size(73, 22)
        Me.txtLoopBExtVsenFilterPole.TabIndex = 38
        Me.txtLoopBExtVsenFilterPole.TabStop = False
        Me.txtLoopBExtVsenFilterPole.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label149.Location = New System.Drawing.Point(128, 25)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(22, 15)
        Me.Label149.TabIndex = 39
        Me.Label149.Text = "pF"
        '
        'GroupBox20
        '
        Me.GroupBox20.BackColor = System.Drawing.Color.Azure
        Me.GroupBox20.Controls.Add(Me.nudLoopBLbuckDCR)
        Me.GroupBox20.Controls.Add(Me.nudLoopBLbuck)
        Me.GroupBox20.Controls.Add(Me.Label150)
        Me.GroupBox20.Controls.Add(Me.Label151)
        Me.GroupBox20.Controls.Add(Me.Label152)
        Me.GroupBox20.Controls.Add(Me.Label153)
        Me.GroupBox20.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox20.Location = New System.Drawing.Point(359, 6)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(152, 80)
        Me.GroupBox20.TabIndex = 4
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Lbuck"
        '
        'nudLoopBLbuckDCR
        '
        Me.nudLoopBLbuckDCR.DecimalPlaces = 1
        Me.nudLoopBLbuckDCR.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBLbuckDCR.Location = New System.Drawing.Point(40, 49)
        Me.nudLoopBLbuckDCR.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudLoopBLbuckDCR.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudLoopBLbuckDCR.Name = "nudLoopBLbuckDCR"
        Me.nudLoopBLbuckDCR.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopBLbuckDCR.TabIndex = 1
        Me.nudLoopBLbuckDCR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBLbuckDCR.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'nudLoopBLbuck
        '
        Me.nudLoopBLbuck.DecimalPlaces = 1
        Me.nudLoopBLbuck.Font = New System.Drawing.Font("Lucida Sans", 8.0!)
        Me.nudLoopBLbuck.Increment = New Decimal(New Integer() {32, 0, 0, 65536})
        Me.nudLoopBLbuck.Location = New System.Drawing.Point(40, 21)
        Me.nudLoopBLbuck.Maximum = New Decimal(New Integer() {65504, 0, 0, 65536})
        Me.nudLoopBLbuck.Minimum = New Decimal(New Integer() {32, 0, 0, 65536})
        Me.nudLoopBLbuck.Name = "nudLoopBLbuck"
        Me.nudLoopBLbuck.Size = New System.Drawing.Size(73, 20)
        Me.nudLoopBLbuck.TabIndex = 0
        Me.nudLoopBLbuck.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBLbuck.Value = New Decimal(New Integer() {65504, 0, 0, 65536})
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label150.ForeColor = System.Drawing.Color.Blue
        Me.Label150.Location = New System.Drawing.Point(6, 53)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(33, 15)
        Me.Label150.TabIndex = 44
        Me.Label150.Text = "DCR"
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label151.Location = New System.Drawing.Point(115, 53)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(27, 15)
        Me.Label151.TabIndex = 43
        Me.Label151.Text = "mΩ"
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label152.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label152.Location = New System.Drawing.Point(25, 25)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(13, 15)
        Me.Label152.TabIndex = 41
        Me.Label152.Text = "L"
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label153.Location = New System.Drawing.Point(115, 25)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(23, 15)
        Me.Label153.TabIndex = 39
        Me.Label153.Text = "nH"
        '
        'GroupBox21
        '
        Me.GroupBox21.BackColor = System.Drawing.Color.Azure
        Me.GroupBox21.Controls.Add(Me.nudLoopBBank4Ncap)
        Me.GroupBox21.Controls.Add(Me.nudLoopBBank4RC)
        Me.GroupBox21.Controls.Add(Me.nudLoopBBank4C)
        Me.GroupBox21.Controls.Add(Me.Label154)
        Me.GroupBox21.Controls.Add(Me.Label155)
        Me.GroupBox21.Controls.Add(Me.Label156)
        Me.GroupBox21.Controls.Add(Me.Label157)
        Me.GroupBox21.Controls.Add(Me.Label158)
        Me.GroupBox21.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox21.Location = New System.Drawing.Point(181, 130)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(172, 118)
        Me.GroupBox21.TabIndex = 3
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Cap Bank 4"
        '
        'nudLoopBBank4Ncap
        '
        Me.nudLoopBBank4Ncap.Location = New System.Drawing.Point(64, 82)
        Me.nudLoopBBank4Ncap.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudLoopBBank4Ncap.Name = "nudLoopBBank4Ncap"
        Me.nudLoopBBank4Ncap.Size = New System.Drawing.Size(50, 22)
        Me.nudLoopBBank4Ncap.TabIndex = 2
        Me.nudLoopBBank4Ncap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBBank4Ncap.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'nudLoopBBank4RC
        '
        Me.nudLoopBBank4RC.DecimalPlaces = 3
        Me.nudLoopBBank4RC.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBBank4RC.Location = New System.Drawing.Point(40, 49)
        Me.nudLoopBBank4RC.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudLoopBBank4RC.Name = "nudLoopBBank4RC"
        Me.nudLoopBBank4RC.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopBBank4RC.TabIndex = 1
        Me.nudLoopBBank4RC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBBank4RC.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nudLoopBBank4C
        '
        Me.nudLoopBBank4C.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBBank4C.Location = New System.Drawing.Point(40, 21)
        Me.nudLoopBBank4C.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopBBank4C.Name = "nudLoopBBank4C"
        Me.nudLoopBBank4C.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopBBank4C.TabIndex = 0
        Me.nudLoopBBank4C.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBBank4C.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label154.ForeColor = System.Drawing.Color.Blue
        Me.Label154.Location = New System.Drawing.Point(3, 84)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(60, 15)
        Me.Label154.TabIndex = 45
        Me.Label154.Text = "# of Cap"
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label155.ForeColor = System.Drawing.Color.Blue
        Me.Label155.Location = New System.Drawing.Point(8, 52)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(30, 15)
        Me.Label155.TabIndex = 44
        Me.Label155.Text = "Rc4"
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label156.Location = New System.Drawing.Point(115, 53)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(55, 15)
        Me.Label156.TabIndex = 43
        Me.Label156.Text = "mΩ/unit"
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label157.ForeColor = System.Drawing.Color.Blue
        Me.Label157.Location = New System.Drawing.Point(15, 25)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(24, 15)
        Me.Label157.TabIndex = 41
        Me.Label157.Text = "C4"
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label158.Location = New System.Drawing.Point(115, 25)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(49, 15)
        Me.Label158.TabIndex = 39
        Me.Label158.Text = "µF/unit"
        '
        'GroupBox22
        '
        Me.GroupBox22.BackColor = System.Drawing.Color.Azure
        Me.GroupBox22.Controls.Add(Me.nudLoopBBank2Ncap)
        Me.GroupBox22.Controls.Add(Me.nudLoopBBank2Rc)
        Me.GroupBox22.Controls.Add(Me.nudLoopBBank2C)
        Me.GroupBox22.Controls.Add(Me.Label159)
        Me.GroupBox22.Controls.Add(Me.Label160)
        Me.GroupBox22.Controls.Add(Me.Label161)
        Me.GroupBox22.Controls.Add(Me.Label162)
        Me.GroupBox22.Controls.Add(Me.Label163)
        Me.GroupBox22.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox22.Location = New System.Drawing.Point(181, 6)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(172, 118)
        Me.GroupBox22.TabIndex = 2
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Cap Bank 2"
        '
        'nudLoopBBank2Ncap
        '
        Me.nudLoopBBank2Ncap.Location = New System.Drawing.Point(64, 82)
        Me.nudLoopBBank2Ncap.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudLoopBBank2Ncap.Name = "nudLoopBBank2Ncap"
        Me.nudLoopBBank2Ncap.Size = New System.Drawing.Size(50, 22)
        Me.nudLoopBBank2Ncap.TabIndex = 2
        Me.nudLoopBBank2Ncap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBBank2Ncap.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'nudLoopBBank2Rc
        '
        Me.nudLoopBBank2Rc.DecimalPlaces = 3
        Me.nudLoopBBank2Rc.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBBank2Rc.Location = New System.Drawing.Point(40, 49)
        Me.nudLoopBBank2Rc.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudLoopBBank2Rc.Name = "nudLoopBBank2Rc"
        Me.nudLoopBBank2Rc.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopBBank2Rc.TabIndex = 1
        Me.nudLoopBBank2Rc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBBank2Rc.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nudLoopBBank2C
        '
        Me.nudLoopBBank2C.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBBank2C.Location = New System.Drawing.Point(40, 21)
        Me.nudLoopBBank2C.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopBBank2C.Name = "nudLoopBBank2C"
        Me.nudLoopBBank2C.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopBBank2C.TabIndex = 0
        Me.nudLoopBBank2C.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBBank2C.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label159.ForeColor = System.Drawing.Color.Blue
        Me.Label159.Location = New System.Drawing.Point(3, 84)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(60, 15)
        Me.Label159.TabIndex = 45
        Me.Label159.Text = "# of Cap"
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label160.ForeColor = System.Drawing.Color.Blue
        Me.Label160.Location = New System.Drawing.Point(8, 52)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(30, 15)
        Me.Label160.TabIndex = 44
        Me.Label160.Text = "Rc2"
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label161.Location = New System.Drawing.Point(115, 53)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(55, 15)
        Me.Label161.TabIndex = 43
        Me.Label161.Text = "mΩ/unit"
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label162.ForeColor = System.Drawing.Color.Blue
        Me.Label162.Location = New System.Drawing.Point(15, 25)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(24, 15)
        Me.Label162.TabIndex = 41
        Me.Label162.Text = "C2"
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label163.Location = New System.Drawing.Point(115, 25)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(49, 15)
        Me.Label163.TabIndex = 39
        Me.Label163.Text = "µF/unit"
        '
        'GroupBox23
        '
        Me.GroupBox23.BackColor = System.Drawing.Color.Azure
        Me.GroupBox23.Controls.Add(Me.nudLoopBBank3Ncap)
        Me.GroupBox23.Controls.Add(Me.nudLoopBBank3Rc)
        Me.GroupBox23.Controls.Add(Me.nudLoopBBank3C)
        Me.GroupBox23.Controls.Add(Me.Label164)
        Me.GroupBox23.Controls.Add(Me.Label165)
        Me.GroupBox23.Controls.Add(Me.Label166)
        Me.GroupBox23.Controls.Add(Me.Label167)
        Me.GroupBox23.Controls.Add(Me.Label168)
        Me.GroupBox23.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox23.Location = New System.Drawing.Point(3, 130)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(172, 118)
        Me.GroupBox23.TabIndex = 1
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "Cap Bank 3"
        '
        'nudLoopBBank3Ncap
        '
        Me.nudLoopBBank3Ncap.Location = New System.Drawing.Point(64, 82)
        Me.nudLoopBBank3Ncap.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudLoopBBank3Ncap.Name = "nudLoopBBank3Ncap"
        Me.nudLoopBBank3Ncap.Size = New System.Drawing.Size(50, 22)
        Me.nudLoopBBank3Ncap.TabIndex = 2
        Me.nudLoopBBank3Ncap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBBank3Ncap.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'nudLoopBBank3Rc
        '
        Me.nudLoopBBank3Rc.DecimalPlaces = 3
        Me.nudLoopBBank3Rc.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBBank3Rc.Location = New System.Drawing.Point(40, 49)
        Me.nudLoopBBank3Rc.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudLoopBBank3Rc.Name = "nudLoopBBank3Rc"
        Me.nudLoopBBank3Rc.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopBBank3Rc.TabIndex = 1
        Me.nudLoopBBank3Rc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBBank3Rc.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nudLoopBBank3C
        '
        Me.nudLoopBBank3C.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBBank3C.Location = New System.Drawing.Point(40, 21)
        Me.nudLoopBBank3C.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopBBank3C.Name = "nudLoopBBank3C"
        Me.nudLoopBBank3C.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopBBank3C.TabIndex = 0
        Me.nudLoopBBank3C.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBBank3C.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label164.ForeColor = System.Drawing.Color.Blue
        Me.Label164.Location = New System.Drawing.Point(3, 84)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(60, 15)
        Me.Label164.TabIndex = 45
        Me.Label164.Text = "# of Cap"
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label165.ForeColor = System.Drawing.Color.Blue
        Me.Label165.Location = New System.Drawing.Point(8, 52)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(30, 15)
        Me.Label165.TabIndex = 44
        Me.Label165.Text = "Rc3"
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label166.Location = New System.Drawing.Point(115, 53)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(55, 15)
        Me.Label166.TabIndex = 43
        Me.Label166.Text = "mΩ/unit"
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label167.ForeColor = System.Drawing.Color.Blue
        Me.Label167.Location = New System.Drawing.Point(15, 25)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(24, 15)
        Me.Label167.TabIndex = 41
        Me.Label167.Text = "C3"
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label168.Location = New System.Drawing.Point(115, 25)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(49, 15)
        Me.Label168.TabIndex = 39
        Me.Label168.Text = "µF/unit"
        '
        'picLoopBModel
        '
        Me.picLoopBModel.BackColor = System.Drawing.Color.Transparent
        Me.picLoopBModel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLoopBModel.Image = My.Resources.Resources.PidOutput2
        Me.picLoopBModel.Location = New System.Drawing.Point(517, 12)
        Me.picLoopBModel.Name = "picLoopBModel"
        Me.picLoopBModel.Size = New System.Drawing.Size(295, 278)
        Me.picLoopBModel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLoopBModel.TabIndex = 4
        Me.picLoopBModel.TabStop = False
        '
        'GroupBox24
        '
        Me.GroupBox24.BackColor = System.Drawing.Color.Azure
        Me.GroupBox24.Controls.Add(Me.nudLoopBBank1Ncap)
        Me.GroupBox24.Controls.Add(Me.nudLoopBBank1Rc)
        Me.GroupBox24.Controls.Add(Me.nudLoopBBank1C)
        Me.GroupBox24.Controls.Add(Me.Label169)
        Me.GroupBox24.Controls.Add(Me.Label170)
        Me.GroupBox24.Controls.Add(Me.Label171)
        Me.GroupBox24.Controls.Add(Me.Label172)
        Me.GroupBox24.Controls.Add(Me.Label173)
        Me.GroupBox24.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox24.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(172, 118)
        Me.GroupBox24.TabIndex = 0
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Cap Bank 1"
        '
        'nudLoopBBank1Ncap
        '
        Me.nudLoopBBank1Ncap.Location = New System.Drawing.Point(64, 82)
        Me.nudLoopBBank1Ncap.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudLoopBBank1Ncap.Name = "nudLoopBBank1Ncap"
        Me.nudLoopBBank1Ncap.Size = New System.Drawing.Size(50, 22)
        Me.nudLoopBBank1Ncap.TabIndex = 2
        Me.nudLoopBBank1Ncap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBBank1Ncap.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'nudLoopBBank1Rc
        '
        Me.nudLoopBBank1Rc.DecimalPlaces = 3
        Me.nudLoopBBank1Rc.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBBank1Rc.Location = New System.Drawing.Point(40, 49)
        Me.nudLoopBBank1Rc.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudLoopBBank1Rc.Name = "nudLoopBBank1Rc"
        Me.nudLoopBBank1Rc.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopBBank1Rc.TabIndex = 1
        Me.nudLoopBBank1Rc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBBank1Rc.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nudLoopBBank1C
        '
        Me.nudLoopBBank1C.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBBank1C.Location = New System.Drawing.Point(40, 21)
        Me.nudLoopBBank1C.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopBBank1C.Name = "nudLoopBBank1C"
        Me.nudLoopBBank1C.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopBBank1C.TabIndex = 0
        Me.nudLoopBBank1C.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBBank1C.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label169.ForeColor = System.Drawing.Color.Blue
        Me.Label169.Location = New System.Drawing.Point(3, 84)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(60, 15)
        Me.Label169.TabIndex = 45
        Me.Label169.Text = "# of Cap"
        '
        'Label170
        '
        Me.Label170.AutoSize = True
    End Sub

End Class
