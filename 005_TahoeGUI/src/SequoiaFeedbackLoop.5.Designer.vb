Partial Class SequoiaFeedbackLoop
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SequoiaFeedbackLoop))
        '
        'Label165
        '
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
        Me.Label170.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label170.ForeColor = System.Drawing.Color.Blue
        Me.Label170.Location = New System.Drawing.Point(8, 52)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(30, 15)
        Me.Label170.TabIndex = 44
        Me.Label170.Text = "Rc1"
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label171.Location = New System.Drawing.Point(115, 53)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(55, 15)
        Me.Label171.TabIndex = 43
        Me.Label171.Text = "mΩ/unit"
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label172.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label172.Location = New System.Drawing.Point(15, 25)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(23, 15)
        Me.Label172.TabIndex = 41
        Me.Label172.Text = "C1"
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label173.Location = New System.Drawing.Point(115, 25)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(49, 15)
        Me.Label173.TabIndex = 39
        Me.Label173.Text = "µF/unit"
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label174.Location = New System.Drawing.Point(177, 259)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(16, 15)
        Me.Label174.TabIndex = 57
        Me.Label174.Text = "V"
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label175.Location = New System.Drawing.Point(177, 259)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(0, 15)
        Me.Label175.TabIndex = 56
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.BackColor = System.Drawing.Color.Transparent
        Me.Label176.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label176.ForeColor = System.Drawing.Color.Blue
        Me.Label176.Location = New System.Drawing.Point(21, 259)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(79, 15)
        Me.Label176.TabIndex = 54
        Me.Label176.Text = "Vin Normal"
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label177.Location = New System.Drawing.Point(177, 231)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(0, 15)
        Me.Label177.TabIndex = 53
        '
        'txtLoopBNph
        '
        Me.txtLoopBNph.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBNph.Enabled = False
        Me.txtLoopBNph.Location = New System.Drawing.Point(98, 228)
        Me.txtLoopBNph.Name = "txtLoopBNph"
        Me.txtLoopBNph.ReadOnly = True
        Me.txtLoopBNph.Size = New System.Drawing.Size(73, 22)
        Me.txtLoopBNph.TabIndex = 52
        Me.txtLoopBNph.TabStop = False
        Me.txtLoopBNph.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label178
        '
        Me.Label178.AutoSize = True
        Me.Label178.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label178.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label178.Location = New System.Drawing.Point(65, 230)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(31, 15)
        Me.Label178.TabIndex = 51
        Me.Label178.Text = "Nph"
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label179.Location = New System.Drawing.Point(177, 203)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(31, 15)
        Me.Label179.TabIndex = 50
        Me.Label179.Text = "KHz"
        '
        'txtLoopBFsw
        '
        Me.txtLoopBFsw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBFsw.Enabled = False
        Me.txtLoopBFsw.Location = New System.Drawing.Point(98, 200)
        Me.txtLoopBFsw.Name = "txtLoopBFsw"
        Me.txtLoopBFsw.ReadOnly = True
        Me.txtLoopBFsw.Size = New System.Drawing.Size(73, 22)
        Me.txtLoopBFsw.TabIndex = 49
        Me.txtLoopBFsw.TabStop = False
        Me.txtLoopBFsw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label180.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label180.Location = New System.Drawing.Point(65, 202)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(31, 15)
        Me.Label180.TabIndex = 48
        Me.Label180.Text = "Fsw"
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label181.Location = New System.Drawing.Point(177, 175)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(31, 15)
        Me.Label181.TabIndex = 47
        Me.Label181.Text = "KHz"
        '
        'txtLoopBDoublePole
        '
        Me.txtLoopBDoublePole.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBDoublePole.Enabled = False
        Me.txtLoopBDoublePole.Location = New System.Drawing.Point(98, 172)
        Me.txtLoopBDoublePole.Name = "txtLoopBDoublePole"
        Me.txtLoopBDoublePole.ReadOnly = True
        Me.txtLoopBDoublePole.Size = New System.Drawing.Size(73, 22)
        Me.txtLoopBDoublePole.TabIndex = 46
        Me.txtLoopBDoublePole.TabStop = False
        Me.txtLoopBDoublePole.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label182.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label182.Location = New System.Drawing.Point(17, 175)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(77, 15)
        Me.Label182.TabIndex = 45
        Me.Label182.Text = "Double Pole"
        '
        'GroupBox25
        '
        Me.GroupBox25.BackColor = System.Drawing.Color.Azure
        Me.GroupBox25.Controls.Add(Me.Label183)
        Me.GroupBox25.Controls.Add(Me.txtLoopBGM)
        Me.GroupBox25.Controls.Add(Me.Label184)
        Me.GroupBox25.Controls.Add(Me.Label185)
        Me.GroupBox25.Controls.Add(Me.txtLoopBPM)
        Me.GroupBox25.Controls.Add(Me.Label186)
        Me.GroupBox25.Controls.Add(Me.Label187)
        Me.GroupBox25.Controls.Add(Me.txtLoopBBW)
        Me.GroupBox25.Controls.Add(Me.Label188)
        Me.GroupBox25.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox25.Location = New System.Drawing.Point(18, 55)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(191, 107)
        Me.GroupBox25.TabIndex = 44
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "Phase/Gain Margin"
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label183.Location = New System.Drawing.Point(130, 82)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(22, 15)
        Me.Label183.TabIndex = 31
        Me.Label183.Text = "dB"
        '
        'txtLoopBGM
        '
        Me.txtLoopBGM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBGM.Enabled = False
        Me.txtLoopBGM.Location = New System.Drawing.Point(55, 78)
        Me.txtLoopBGM.Name = "txtLoopBGM"
        Me.txtLoopBGM.ReadOnly = True
        Me.txtLoopBGM.Size = New System.Drawing.Size(73, 22)
        Me.txtLoopBGM.TabIndex = 30
        Me.txtLoopBGM.TabStop = False
        Me.txtLoopBGM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label184.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label184.Location = New System.Drawing.Point(26, 81)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(27, 15)
        Me.Label184.TabIndex = 29
        Me.Label184.Text = "GM"
        '
        'Label185
        '
        Me.Label185.AutoSize = True
        Me.Label185.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label185.Location = New System.Drawing.Point(130, 54)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(30, 15)
        Me.Label185.TabIndex = 28
        Me.Label185.Text = "deg"
        '
        'txtLoopBPM
        '
        Me.txtLoopBPM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBPM.Enabled = False
        Me.txtLoopBPM.Location = New System.Drawing.Point(55, 50)
        Me.txtLoopBPM.Name = "txtLoopBPM"
        Me.txtLoopBPM.ReadOnly = True
        Me.txtLoopBPM.Size = New System.Drawing.Size(73, 22)
        Me.txtLoopBPM.TabIndex = 27
        Me.txtLoopBPM.TabStop = False
        Me.txtLoopBPM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label186.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label186.Location = New System.Drawing.Point(29, 53)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(24, 15)
        Me.Label186.TabIndex = 26
        Me.Label186.Text = "PM"
        '
        'Label187
        '
        Me.Label187.AutoSize = True
        Me.Label187.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label187.Location = New System.Drawing.Point(130, 26)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(31, 15)
        Me.Label187.TabIndex = 25
        Me.Label187.Text = "KHz"
        '
        'txtLoopBBW
        '
        Me.txtLoopBBW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBBW.Enabled = False
        Me.txtLoopBBW.Location = New System.Drawing.Point(55, 22)
        Me.txtLoopBBW.Name = "txtLoopBBW"
        Me.txtLoopBBW.ReadOnly = True
        Me.txtLoopBBW.Size = New System.Drawing.Size(73, 22)
        Me.txtLoopBBW.TabIndex = 24
        Me.txtLoopBBW.TabStop = False
        Me.txtLoopBBW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label188
        '
        Me.Label188.AutoSize = True
        Me.Label188.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label188.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label188.Location = New System.Drawing.Point(28, 25)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(25, 15)
        Me.Label188.TabIndex = 23
        Me.Label188.Text = "BW"
        '
        'Label189
        '
        Me.Label189.AutoSize = True
        Me.Label189.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label189.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label189.Location = New System.Drawing.Point(22, 8)
        Me.Label189.Name = "Label189"
        Me.Label189.Size = New System.Drawing.Size(96, 15)
        Me.Label189.TabIndex = 41
        Me.Label189.Text = "Bode Plot Type"
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(241, 662)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 1
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(628, 662)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider1.ContainerControl = Me
        Me.ErrorProvider1.Icon = CType(resources.GetObject("ErrorProvider1.Icon"), System.Drawing.Icon)
        '
        'WarningProvider
        '
        Me.WarningProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.WarningProvider.ContainerControl = Me
        Me.WarningProvider.Icon = CType(resources.GetObject("WarningProvider.Icon"), System.Drawing.Icon)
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
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(411, 662)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 3
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.Location = New System.Drawing.Point(12, 662)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(145, 27)
        Me.btnExport.TabIndex = 4
        Me.btnExport.Text = "Export Bode Plot Data"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp.BackgroundImage = My.Resources.Resources.HelpFileIcon
        Me.btnHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnHelp.FlatAppearance.BorderSize = 0
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Location = New System.Drawing.Point(749, 657)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(39, 34)
        Me.btnHelp.TabIndex = 898
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'SequoiaFeedbackLoop
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(836, 705)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SequoiaFeedbackLoop"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Feedback Loop"
        Me.tbcTopLevel.ResumeLayout(False)
        Me.tabLoopA.ResumeLayout(False)
        Me.tabLoopA.PerformLayout()
        CType(Me.nudLoopAVinNormal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelcboLoopAPlotType.ResumeLayout(False)
        CType(Me.chtLoopA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcLoopA.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.PanelcboLoopAPidScaling.ResumeLayout(False)
        CType(Me.nudLoopAFeedForwardKp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.nudLoopARecVout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.PanelcboLoopASelectedPhase.ResumeLayout(False)
        CType(Me.nudLoopAIndexKpAVP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIndexKi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIndexKfp2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIndexKfp1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIndexKd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIndexKp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.nudLoopAAvpBW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAZ2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAGain1Hz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAP2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAP1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAZ1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.nudLoopAPidReduction, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.nudLoopARL2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAL2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.nudLoopAExtRfb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAExtCfb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.nudLoopALbuckDCR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopALbuck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudLoopABank4Ncap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopABank4RC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopABank4C, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nudLoopABank2Ncap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopABank2Rc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopABank2C, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudLoopABank3Ncap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopABank3Rc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopABank3C, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopAModel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTurnOn.ResumeLayout(False)
        Me.grpTurnOn.PerformLayout()
        CType(Me.nudLoopABank1Ncap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopABank1Rc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopABank1C, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tabLoopB.ResumeLayout(False)
        Me.tabLoopB.PerformLayout()
        CType(Me.chtLoopB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelcboLoopBPlotType.ResumeLayout(False)
        CType(Me.nudLoopBVinNormal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcLoopB.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.PanelcboLoopBPidScaling.ResumeLayout(False)
        CType(Me.nudLoopBFeedForwardKp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.nudLoopBRecVout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.PanelcboLoopBSelectedPhase.ResumeLayout(False)
        CType(Me.nudLoopBIndexKpAvp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBIndexKi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBIndexKfp2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBIndexKfp1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBIndexKd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBIndexKp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        CType(Me.nudLoopBAvpBW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBZ2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBGain1Hz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBP2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBP1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBZ1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        CType(Me.nudLoopBPIDReduction, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        CType(Me.nudLoopBRL2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBL2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        CType(Me.nudLoopBExtRfb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBExtCfb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        CType(Me.nudLoopBLbuckDCR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBLbuck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        CType(Me.nudLoopBBank4Ncap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBBank4RC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBBank4C, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        CType(Me.nudLoopBBank2Ncap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBBank2Rc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBBank2C, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        CType(Me.nudLoopBBank3Ncap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBBank3Rc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBBank3C, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopBModel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        CType(Me.nudLoopBBank1Ncap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBBank1Rc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBBank1C, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
