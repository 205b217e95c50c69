Partial Class SequoiaSVID
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SequoiaSVID))
        Me.nudPsysCounter1.Location = New System.Drawing.Point(316, 29)
        Me.nudPsysCounter1.Name = "nudPsysCounter1"
        Me.nudPsysCounter1.ReadOnly = True
        Me.nudPsysCounter1.Size = New System.Drawing.Size(67, 20)
        Me.nudPsysCounter1.TabIndex = 88
        Me.nudPsysCounter1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPsysCounter1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'chkPsysEnableWrite
        '
        Me.chkPsysEnableWrite.AutoSize = True
        Me.chkPsysEnableWrite.Location = New System.Drawing.Point(166, 252)
        Me.chkPsysEnableWrite.Name = "chkPsysEnableWrite"
        Me.chkPsysEnableWrite.Size = New System.Drawing.Size(125, 17)
        Me.chkPsysEnableWrite.TabIndex = 82
        Me.chkPsysEnableWrite.Text = "Enable write function"
        Me.chkPsysEnableWrite.UseVisualStyleBackColor = True
        '
        'txtPsysCounter2
        '
        Me.txtPsysCounter2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysCounter2.Enabled = False
        Me.txtPsysCounter2.Location = New System.Drawing.Point(391, 55)
        Me.txtPsysCounter2.Name = "txtPsysCounter2"
        Me.txtPsysCounter2.ReadOnly = True
        Me.txtPsysCounter2.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysCounter2.TabIndex = 73
        Me.txtPsysCounter2.Text = "1.000"
        Me.txtPsysCounter2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label150
        '
        Me.Label150.Location = New System.Drawing.Point(138, 33)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(173, 13)
        Me.Label150.TabIndex = 86
        Me.Label150.Text = "Psys Warning 1 Counter (4Eh)"
        Me.Label150.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label160.Location = New System.Drawing.Point(460, 31)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(20, 15)
        Me.Label160.TabIndex = 51
        Me.Label160.Text = "µs"
        '
        'Label151
        '
        Me.Label151.Location = New System.Drawing.Point(137, 59)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(174, 13)
        Me.Label151.TabIndex = 85
        Me.Label151.Text = "Psys Warning 2 Counter (4Dh)"
        Me.Label151.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPsysCounter1
        '
        Me.txtPsysCounter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysCounter1.Enabled = False
        Me.txtPsysCounter1.Location = New System.Drawing.Point(391, 29)
        Me.txtPsysCounter1.Name = "txtPsysCounter1"
        Me.txtPsysCounter1.ReadOnly = True
        Me.txtPsysCounter1.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysCounter1.TabIndex = 70
        Me.txtPsysCounter1.Text = "1.000"
        Me.txtPsysCounter1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label132.Location = New System.Drawing.Point(460, 57)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(20, 15)
        Me.Label132.TabIndex = 71
        Me.Label132.Text = "µs"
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
        Me.btnRefresh.Location = New System.Drawing.Point(234, 494)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 61
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(522, 494)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 27)
        Me.btnHelp.TabIndex = 66
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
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
        'SequoiaSVID
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(670, 533)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SequoiaSVID"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sequoia_SVID"
        Me.tbcTopLevel.ResumeLayout(False)
        Me.tabLoopA.ResumeLayout(False)
        Me.tbcLoopA.ResumeLayout(False)
        Me.tabLoopATelemetry.ResumeLayout(False)
        Me.tabLoopATelemetry.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.picLoopAVRSettled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopAThermalAlert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopAICCMaxError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopAParityError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopADataFrameError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopASvidSetting.ResumeLayout(False)
        Me.tabLoopASvidSetting.PerformLayout()
        Me.grpVR13HC.ResumeLayout(False)
        Me.grpVR13HC.PerformLayout()
        CType(Me.nudLoopAIccMaxAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPinMaxAdd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudLoopACapability, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudLoopAVinFullScale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPinMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopATolerance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopATempMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAICCMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopASRFast, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopASVIDEmulatorThroughI2C.ResumeLayout(False)
        Me.tabLoopASVIDEmulatorThroughI2C.PerformLayout()
        Me.pnlLoopATest.ResumeLayout(False)
        Me.pnlLoopATest.PerformLayout()
        CType(Me.nudLoopAI2CVIDOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLoopAEmulatorHC.ResumeLayout(False)
        Me.pnlLoopAEmulatorHC.PerformLayout()
        CType(Me.nudLoopAI2CPinAlertAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAI2CPinAlert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAI2CIVID3I, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopAI2CMultiVRConfig.ResumeLayout(False)
        Me.grpLoopAI2CMultiVRConfig.PerformLayout()
        CType(Me.nudLoopAI2CIVID2I, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopAI2CWP.ResumeLayout(False)
        Me.grpLoopAI2CWP.PerformLayout()
        CType(Me.nudLoopAI2CIVID1I, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopB.ResumeLayout(False)
        Me.tbcLoopB.ResumeLayout(False)
        Me.tabLoopBTelemetry.ResumeLayout(False)
        Me.tabLoopBTelemetry.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        CType(Me.picLoopBVRSettled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopBThermalAlert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopBICCMaxError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopBParityError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopBDataFrameError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopBSvidSetting.ResumeLayout(False)
        Me.tabLoopBSvidSetting.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.nudLoopBCapability, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        CType(Me.nudLoopBVinFullScale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBPinMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBTolerance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBTempMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBICCMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBSRFast, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopBSVIDEmulatorThroughI2C.ResumeLayout(False)
        Me.tabLoopBSVIDEmulatorThroughI2C.PerformLayout()
        Me.pnlLoopBTest.ResumeLayout(False)
        CType(Me.nudLoopBI2CVIDOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBI2CPinAlert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBI2CIVID3I, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBI2CIVID2I, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBI2CIVID1I, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopBI2CMultiVRConfig.ResumeLayout(False)
        Me.grpLoopBI2CWP.ResumeLayout(False)
        Me.grpLoopBI2CWP.PerformLayout()
        Me.tabMISC.ResumeLayout(False)
        Me.tabMISC.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        CType(Me.nudMiscLotCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMiscDateCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSvidAddress.ResumeLayout(False)
        Me.tabSvidAddress.PerformLayout()
        Me.grpInputPowerSensorRail.ResumeLayout(False)
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        CType(Me.nudPinAlertAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPinAlert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPowerSensor.ResumeLayout(False)
        Me.grpPowerSensor.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        CType(Me.dgvSvidAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPsys.ResumeLayout(False)
        Me.tabPsys.PerformLayout()
        Me.grpPsysInputPower.ResumeLayout(False)
        Me.grpPsysInputPower.PerformLayout()
        CType(Me.nudPsysPinOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPsysPinGain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        CType(Me.nudPsysCounter2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPsys.ResumeLayout(False)
        Me.pnlPsys.PerformLayout()
        CType(Me.nudPsysDeassertion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPsysAssertion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPsysWarning2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPsysWarning1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPsysCritical, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPsysCounter1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
