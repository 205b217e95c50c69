Partial Class SierraBVR14
    Inherits System.Windows.Forms.Form

	<System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SierraBVR14))
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(22, 54)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(98, 13)
        Me.Label67.TabIndex = 70
        Me.Label67.Text = "Pin Max Resolution"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPsysPinMaxResolution
        '
        Me.cboPsysPinMaxResolution.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPsysPinMaxResolution.FormattingEnabled = True
        Me.cboPsysPinMaxResolution.Items.AddRange(New Object() {"2W", "4W", "8W"})
        Me.cboPsysPinMaxResolution.Location = New System.Drawing.Point(127, 50)
        Me.cboPsysPinMaxResolution.Name = "cboPsysPinMaxResolution"
        Me.cboPsysPinMaxResolution.Size = New System.Drawing.Size(67, 21)
        Me.cboPsysPinMaxResolution.TabIndex = 69
        '
        'nudPsysCapacity
        '
        Me.nudPsysCapacity.Hexadecimal = True
        Me.nudPsysCapacity.Location = New System.Drawing.Point(448, 26)
        Me.nudPsysCapacity.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudPsysCapacity.Name = "nudPsysCapacity"
        Me.nudPsysCapacity.Size = New System.Drawing.Size(67, 20)
        Me.nudPsysCapacity.TabIndex = 58
        Me.nudPsysCapacity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPsysCapacity.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Location = New System.Drawing.Point(361, 30)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(79, 13)
        Me.Label145.TabIndex = 59
        Me.Label145.Text = "Capability (06h)"
        Me.Label145.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Location = New System.Drawing.Point(196, 29)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(18, 13)
        Me.Label148.TabIndex = 65
        Me.Label148.Text = "W"
        '
        'nudPsysMaxPin
        '
        Me.nudPsysMaxPin.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudPsysMaxPin.Location = New System.Drawing.Point(127, 26)
        Me.nudPsysMaxPin.Maximum = New Decimal(New Integer() {510, 0, 0, 0})
        Me.nudPsysMaxPin.Name = "nudPsysMaxPin"
        Me.nudPsysMaxPin.Size = New System.Drawing.Size(67, 20)
        Me.nudPsysMaxPin.TabIndex = 60
        Me.nudPsysMaxPin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPsysMaxPin.Value = New Decimal(New Integer() {3175, 0, 0, 131072})
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Location = New System.Drawing.Point(5, 30)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(115, 13)
        Me.Label129.TabIndex = 61
        Me.Label129.Text = "Max Input Power (2Eh)"
        Me.Label129.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkLoopAEnableVR14
        '
        Me.chkLoopAEnableVR14.Location = New System.Drawing.Point(235, 4)
        Me.chkLoopAEnableVR14.Name = "chkLoopAEnableVR14"
        Me.chkLoopAEnableVR14.Size = New System.Drawing.Size(150, 24)
        Me.chkLoopAEnableVR14.TabIndex = 8
        Me.chkLoopAEnableVR14.Text = "Enable Loop A VR14"
        Me.chkLoopAEnableVR14.UseVisualStyleBackColor = True
        '
        'chkLoopBEnableVR14
        '
        Me.chkLoopBEnableVR14.Location = New System.Drawing.Point(391, 4)
        Me.chkLoopBEnableVR14.Name = "chkLoopBEnableVR14"
        Me.chkLoopBEnableVR14.Size = New System.Drawing.Size(142, 24)
        Me.chkLoopBEnableVR14.TabIndex = 7
        Me.chkLoopBEnableVR14.Text = "Enable Loop B VR14"
        Me.chkLoopBEnableVR14.UseVisualStyleBackColor = True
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
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(583, 527)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 27)
        Me.btnHelp.TabIndex = 70
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(295, 527)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 69
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(487, 527)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 68
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(98, 527)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 67
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "XADDR"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 50
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 60
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "LoopA SVID Address"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 90
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "LoopB SVID Address"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 90
        '
        'Xaddr
        '
        Me.Xaddr.HeaderText = "XADDR"
        Me.Xaddr.MaxInputLength = 50
        Me.Xaddr.Name = "Xaddr"
        Me.Xaddr.ReadOnly = True
        Me.Xaddr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Xaddr.Width = 60
        '
        'LoopA
        '
        Me.LoopA.HeaderText = "LoopA SVID Address"
        Me.LoopA.Name = "LoopA"
        Me.LoopA.ReadOnly = True
        Me.LoopA.Width = 90
        '
        'LoopB
        '
        Me.LoopB.HeaderText = "LoopB SVID Address"
        Me.LoopB.Name = "LoopB"
        Me.LoopB.ReadOnly = True
        Me.LoopB.Width = 90
        '
        'GroupBox1
        '
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(414, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(312, 18)
        Me.GroupBox1.TabIndex = 56
        Me.GroupBox1.TabStop = False
        '
        'SierraBVR14
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 572)
        Me.Controls.Add(Me.chkLoopAEnableVR14)
        Me.Controls.Add(Me.chkLoopBEnableVR14)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.Name = "SierraBVR14"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SierraBVR14"
        Me.tbcTopLevel.ResumeLayout(False)
        Me.tabLoopA.ResumeLayout(False)
        Me.tbcLoopA.ResumeLayout(False)
        Me.tabLoopASvidSetting.ResumeLayout(False)
        Me.tabLoopASvidSetting.PerformLayout()
        CType(Me.nudLoopAMaxVidOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpVR13HC.ResumeLayout(False)
        Me.grpVR13HC.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudLoopAVoutFullScale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopATolerance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopATempMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIccMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopASRFast, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopASVIDEmulator.ResumeLayout(False)
        Me.tabLoopASVIDEmulator.PerformLayout()
        CType(Me.nudLoopAI2CVidOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopAI2CMultiVRConfig.ResumeLayout(False)
        Me.grpLoopAI2CMultiVRConfig.PerformLayout()
        Me.pnlLoopAi2c.ResumeLayout(False)
        Me.pnlLoopAi2c.PerformLayout()
        Me.tabLoopAWorkPoint.ResumeLayout(False)
        Me.tabLoopAWorkPoint.PerformLayout()
        Me.pnlLoopAWp0.ResumeLayout(False)
        Me.pnlLoopAWp0.PerformLayout()
        Me.grpLoopAWp.ResumeLayout(False)
        Me.grpLoopAWp.PerformLayout()
        Me.pnlLoopAWp1.ResumeLayout(False)
        Me.pnlLoopAWp1.PerformLayout()
        Me.pnlLoopAWp2.ResumeLayout(False)
        Me.pnlLoopAWp2.PerformLayout()
        Me.pnlLoopAWp3.ResumeLayout(False)
        Me.pnlLoopAWp3.PerformLayout()
        Me.pnlLoopAWp7.ResumeLayout(False)
        Me.pnlLoopAWp7.PerformLayout()
        Me.pnlLoopAWp6.ResumeLayout(False)
        Me.pnlLoopAWp6.PerformLayout()
        Me.pnlLoopAWp5.ResumeLayout(False)
        Me.pnlLoopAWp5.PerformLayout()
        Me.pnlLoopAWp4.ResumeLayout(False)
        Me.pnlLoopAWp4.PerformLayout()
        Me.tabLoopB.ResumeLayout(False)
        Me.tbcLoopB.ResumeLayout(False)
        Me.tabLoopBSvidSetting.ResumeLayout(False)
        Me.tabLoopBSvidSetting.PerformLayout()
        CType(Me.nudLoopBMaxVidOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        CType(Me.nudLoopBVoutFullScale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBTolerance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBTempMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBICCMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBSRFast, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopBSVIDEmulator.ResumeLayout(False)
        Me.tabLoopBSVIDEmulator.PerformLayout()
        CType(Me.nudLoopBI2CVIDOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopBI2CMultiVRConfig.ResumeLayout(False)
        Me.pnlLoopBi2c.ResumeLayout(False)
        Me.pnlLoopBi2c.PerformLayout()
        Me.tabLoopBAlertWp0.ResumeLayout(False)
        Me.tabLoopBAlertWp0.PerformLayout()
        Me.grpLoopBWp.ResumeLayout(False)
        Me.grpLoopBWp.PerformLayout()
        Me.pnlLoopBWp0.ResumeLayout(False)
        Me.pnlLoopBWp0.PerformLayout()
        Me.pnlLoopBWp1.ResumeLayout(False)
        Me.pnlLoopBWp1.PerformLayout()
        Me.pnlLoopBWp2.ResumeLayout(False)
        Me.pnlLoopBWp2.PerformLayout()
        Me.pnlLoopBWp3.ResumeLayout(False)
        Me.pnlLoopBWp3.PerformLayout()
        Me.pnlLoopBWp7.ResumeLayout(False)
        Me.pnlLoopBWp7.PerformLayout()
        Me.pnlLoopBWp6.ResumeLayout(False)
        Me.pnlLoopBWp6.PerformLayout()
        Me.pnlLoopBWp5.ResumeLayout(False)
        Me.pnlLoopBWp5.PerformLayout()
        Me.pnlLoopBWp4.ResumeLayout(False)
        Me.pnlLoopBWp4.PerformLayout()
        Me.tabMISC.ResumeLayout(False)
        Me.tabMISC.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        CType(Me.nudMiscConfigID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMiscLotCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMiscDateCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSvidAddress.ResumeLayout(False)
        Me.tabSvidAddress.PerformLayout()
        CType(Me.dgvSvidAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPsys.ResumeLayout(False)
        Me.tabPsys.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.pnlPsys.ResumeLayout(False)
        Me.pnlPsys.PerformLayout()
        CType(Me.nudPsysAssertion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPsysWarning2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPsysDeassertion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPsysWarning1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPsysCritical, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        CType(Me.nudPsysVinFullScale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPsysIccInMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPsysCapacity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPsysMaxPin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
