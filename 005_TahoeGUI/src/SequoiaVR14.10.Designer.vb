Partial Class SequoiaVR14
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart11()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SequoiaVR14))
        Me.Label122.Location = New System.Drawing.Point(317, 133)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(123, 13)
        Me.Label122.TabIndex = 100
        Me.Label122.Text = "PWRSTATE_SUP (51h)"
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(321, 106)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(119, 13)
        Me.Label121.TabIndex = 99
        Me.Label121.Text = "EXP_ACCURACY (70h)"
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Location = New System.Drawing.Point(352, 81)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(88, 13)
        Me.Label120.TabIndex = 98
        Me.Label120.Text = "High_PWR (50h)"
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelcboPsysAllCallSelection
        '
        Me.PanelcboPsysAllCallSelection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboPsysAllCallSelection.Controls.Add(Me.cboPsysAllCallSelection)
        Me.PanelcboPsysAllCallSelection.Location = New System.Drawing.Point(127, 156)
        Me.PanelcboPsysAllCallSelection.Name = "PanelcboPsysAllCallSelection"
        Me.PanelcboPsysAllCallSelection.Size = New System.Drawing.Size(160, 23)
        Me.PanelcboPsysAllCallSelection.TabIndex = 92
        '
        'cboPsysAllCallSelection
        '
        Me.cboPsysAllCallSelection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboPsysAllCallSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPsysAllCallSelection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboPsysAllCallSelection.FormattingEnabled = True
        Me.cboPsysAllCallSelection.Items.AddRange(New Object() {"No All Call", "on Addr 0xF", "on Addr 0xE", "on both Addr 0xE and 0xF"})
        Me.cboPsysAllCallSelection.Location = New System.Drawing.Point(0, 0)
        Me.cboPsysAllCallSelection.Name = "cboPsysAllCallSelection"
        Me.cboPsysAllCallSelection.Size = New System.Drawing.Size(158, 21)
        Me.cboPsysAllCallSelection.TabIndex = 78
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Location = New System.Drawing.Point(313, 56)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(127, 13)
        Me.Label119.TabIndex = 97
        Me.Label119.Text = "Extended Capability (09h)"
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelcboPsysProtocolID
        '
        Me.PanelcboPsysProtocolID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboPsysProtocolID.Controls.Add(Me.cboPsysProtocolID)
        Me.PanelcboPsysProtocolID.Location = New System.Drawing.Point(127, 128)
        Me.PanelcboPsysProtocolID.Name = "PanelcboPsysProtocolID"
        Me.PanelcboPsysProtocolID.Size = New System.Drawing.Size(160, 23)
        Me.PanelcboPsysProtocolID.TabIndex = 92
        '
        'cboPsysProtocolID
        '
        Me.cboPsysProtocolID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboPsysProtocolID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPsysProtocolID.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboPsysProtocolID.FormattingEnabled = True
        Me.cboPsysProtocolID.Items.AddRange(New Object() {"VR14 Psys Device", "IMVP9 Psys Device"})
        Me.cboPsysProtocolID.Location = New System.Drawing.Point(0, 0)
        Me.cboPsysProtocolID.Name = "cboPsysProtocolID"
        Me.cboPsysProtocolID.Size = New System.Drawing.Size(158, 21)
        Me.cboPsysProtocolID.TabIndex = 76
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(519, 159)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(14, 13)
        Me.Label118.TabIndex = 96
        Me.Label118.Text = "V"
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(341, 159)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(99, 13)
        Me.Label117.TabIndex = 95
        Me.Label117.Text = "Max Sense Voltage"
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPsysHighPwr
        '
        Me.txtPsysHighPwr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysHighPwr.Enabled = False
        Me.txtPsysHighPwr.Location = New System.Drawing.Point(448, 77)
        Me.txtPsysHighPwr.Name = "txtPsysHighPwr"
        Me.txtPsysHighPwr.ReadOnly = True
        Me.txtPsysHighPwr.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysHighPwr.TabIndex = 93
        Me.txtPsysHighPwr.Text = "00"
        Me.txtPsysHighPwr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPsysExpAccuracy
        '
        Me.txtPsysExpAccuracy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysExpAccuracy.Enabled = False
        Me.txtPsysExpAccuracy.Location = New System.Drawing.Point(448, 103)
        Me.txtPsysExpAccuracy.Name = "txtPsysExpAccuracy"
        Me.txtPsysExpAccuracy.ReadOnly = True
        Me.txtPsysExpAccuracy.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysExpAccuracy.TabIndex = 92
        Me.txtPsysExpAccuracy.Text = "00"
        Me.txtPsysExpAccuracy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPsysPwrStateSup
        '
        Me.txtPsysPwrStateSup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysPwrStateSup.Enabled = False
        Me.txtPsysPwrStateSup.Location = New System.Drawing.Point(448, 129)
        Me.txtPsysPwrStateSup.Name = "txtPsysPwrStateSup"
        Me.txtPsysPwrStateSup.ReadOnly = True
        Me.txtPsysPwrStateSup.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysPwrStateSup.TabIndex = 91
        Me.txtPsysPwrStateSup.Text = "00"
        Me.txtPsysPwrStateSup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPsysExtCapacity
        '
        Me.txtPsysExtCapacity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPsysExtCapacity.Enabled = False
        Me.txtPsysExtCapacity.Location = New System.Drawing.Point(448, 52)
        Me.txtPsysExtCapacity.Name = "txtPsysExtCapacity"
        Me.txtPsysExtCapacity.ReadOnly = True
        Me.txtPsysExtCapacity.Size = New System.Drawing.Size(67, 20)
        Me.txtPsysExtCapacity.TabIndex = 90
        Me.txtPsysExtCapacity.Text = "00"
        Me.txtPsysExtCapacity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.Location = New System.Drawing.Point(35, 159)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(85, 13)
        Me.Label116.TabIndex = 79
        Me.Label116.Text = "All Call Selection"
        Me.Label116.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.Location = New System.Drawing.Point(33, 132)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(87, 13)
        Me.Label115.TabIndex = 77
        Me.Label115.Text = "Protocol ID (05h)"
        Me.Label115.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.Location = New System.Drawing.Point(10, 105)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(110, 13)
        Me.Label112.TabIndex = 75
        Me.Label112.Text = "Icc In Max Resolution"
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(196, 80)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(14, 13)
        Me.Label113.TabIndex = 73
        Me.Label113.Text = "A"
        '
        'nudPsysIccInMax
        '
        Me.nudPsysIccInMax.Location = New System.Drawing.Point(127, 77)
        Me.nudPsysIccInMax.Maximum = New Decimal(New Integer() {1020, 0, 0, 0})
        Me.nudPsysIccInMax.Name = "nudPsysIccInMax"
        Me.nudPsysIccInMax.Size = New System.Drawing.Size(67, 20)
        Me.nudPsysIccInMax.TabIndex = 71
        Me.nudPsysIccInMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(36, 80)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(84, 13)
        Me.Label114.TabIndex = 72
        Me.Label114.Text = "Icc In Max (20h)"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(11, 54)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(110, 13)
        Me.Label67.TabIndex = 70
        Me.Label67.Text = "PwrIn Max Resolution"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.Label145.Location = New System.Drawing.Point(281, 30)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(159, 13)
        Me.Label145.TabIndex = 59
        Me.Label145.Text = "Capability (06h) (1 byte) (in HEX)"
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
        Me.nudPsysMaxPin.Enabled = False
        Me.nudPsysMaxPin.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudPsysMaxPin.Location = New System.Drawing.Point(127, 26)
        Me.nudPsysMaxPin.Maximum = New Decimal(New Integer() {8160, 0, 0, 0})
        Me.nudPsysMaxPin.Name = "nudPsysMaxPin"
        Me.nudPsysMaxPin.ReadOnly = True
        Me.nudPsysMaxPin.Size = New System.Drawing.Size(67, 20)
        Me.nudPsysMaxPin.TabIndex = 60
        Me.nudPsysMaxPin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPsysMaxPin.Value = New Decimal(New Integer() {3175, 0, 0, 131072})
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Location = New System.Drawing.Point(37, 30)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(85, 13)
        Me.Label129.TabIndex = 61
        Me.Label129.Text = "PwrIn Max (2Eh)"
        Me.Label129.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.btnRefresh.Location = New System.Drawing.Point(358, 660)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 69
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(550, 660)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 68
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Enabled = False
        Me.btnWrite.Location = New System.Drawing.Point(161, 660)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 67
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'timerSVIDTelemetry
        '
        Me.timerSVIDTelemetry.Interval = 500
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp.BackgroundImage = My.Resources.Resources.HelpFileIcon
        Me.btnHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnHelp.FlatAppearance.BorderSize = 0
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Location = New System.Drawing.Point(677, 656)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(39, 34)
        Me.btnHelp.TabIndex = 896
        Me.btnHelp.UseVisualStyleBackColor = False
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
        'SequoiaVR14
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(909, 691)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.Name = "SequoiaVR14"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Intel SVID"
        Me.tbcTopLevel.ResumeLayout(False)
        Me.tabLoopA.ResumeLayout(False)
        Me.tabLoopA.PerformLayout()
        Me.PanelcboLoopASvidSupport.ResumeLayout(False)
        Me.tbcLoopA.ResumeLayout(False)
        Me.tabLoopATelemetry.ResumeLayout(False)
        Me.tabLoopATelemetry.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        CType(Me.picLoopAVRSettled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopAThermalAlert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopAICCMaxError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopAParityError, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopADataFrameError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopASvidSetting.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.PanelcboLoopAAlertAtVboot.ResumeLayout(False)
        Me.PanelcboLoopAPs4VrReady.ResumeLayout(False)
        Me.PanelcboLoopAVidDacHigh.ResumeLayout(False)
        Me.grpLoopAVR13HC.ResumeLayout(False)
        Me.grpLoopAVR13HC.PerformLayout()
        CType(Me.nudLoopAIccMaxAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPinMaxAdd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.PanelcboLoopAVIDTable.ResumeLayout(False)
        Me.PanelcboLoopAVoutMax.ResumeLayout(False)
        Me.PanelcboLoopAVboot.ResumeLayout(False)
        CType(Me.nudLoopAMaxVidOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAVoutFullScale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.PanelcboLoopAIccMaxAlert.ResumeLayout(False)
        CType(Me.nudLoopAIccMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpVR13HC.ResumeLayout(False)
        Me.grpVR13HC.PerformLayout()
        Me.PanelcboLoopAPoutSource.ResumeLayout(False)
        Me.PanelcboLoopAIoutSource.ResumeLayout(False)
        Me.PanelcboLoopAVoutSource.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PanelcboLoopADefaultLockVid.ResumeLayout(False)
        Me.PanelcboLoopADefaultSetVid0v.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudLoopACapability, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopALotCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopADateCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelcboLoopAProtocolID.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.PanelcboLoopAIoutScaling.ResumeLayout(False)
        Me.PanelcboLoopAAllCallAddress.ResumeLayout(False)
        Me.PanelcboLoopASetVidFastBehavior.ResumeLayout(False)
        Me.PanelcboLoopASetVid0vBehavior.ResumeLayout(False)
        Me.PanelcboLoopASRSlow.ResumeLayout(False)
        CType(Me.nudLoopATolerance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopATempMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopASRFast, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopASVIDEmulator.ResumeLayout(False)
        Me.tabLoopASVIDEmulator.PerformLayout()
        Me.PanelcboLoopAHcActive.ResumeLayout(False)
        CType(Me.nudLoopAPinAlertAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPinAlert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopAI2CMultiVRConfig.ResumeLayout(False)
        Me.grpLoopAI2CMultiVRConfig.PerformLayout()
        Me.Panel1cboLoopAb3FastPsysLoopUses.ResumeLayout(False)
        Me.PanelcboLoopAb2FastPsysLoopUses.ResumeLayout(False)
        Me.PanelcboLoopALockVid.ResumeLayout(False)
        Me.PanelcboLoopASetVid0v.ResumeLayout(False)
        Me.pnlLoopAi2c.ResumeLayout(False)
        Me.pnlLoopAi2c.PerformLayout()
        Me.PanelcboLoopANegvrenAct.ResumeLayout(False)
        Me.PanelcboLoopAPhshedAct.ResumeLayout(False)
        Me.PanelcboLoopAAllCallAct.ResumeLayout(False)
        Me.PanelcboLoopAI2CPowerState.ResumeLayout(False)
        Me.PanelcboLoopAI2CVoutMax.ResumeLayout(False)
        Me.PanelcboLoopAI2CSlewRateSlow.ResumeLayout(False)
        CType(Me.nudLoopAI2CVidOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopANoI2CWorkPoint.ResumeLayout(False)
        Me.grpBLoopAWPSlewRate.ResumeLayout(False)
        Me.grpBLoopAWPSlewRate.PerformLayout()
        Me.Panel35.ResumeLayout(False)
        Me.Panel36.ResumeLayout(False)
        Me.Panel37.ResumeLayout(False)
        Me.Panel38.ResumeLayout(False)
        Me.Panel39.ResumeLayout(False)
        Me.Panel40.ResumeLayout(False)
        Me.Panel41.ResumeLayout(False)
        Me.Panel42.ResumeLayout(False)
        Me.grpBLoopAWPVRSettlAlert.ResumeLayout(False)
        Me.grpBLoopAWPVRSettlAlert.PerformLayout()
        Me.pnlcboLoopAVRSetAlertWp7.ResumeLayout(False)
        Me.pnlcboLoopAVRSetAlertWp6.ResumeLayout(False)
        Me.pnlcboLoopAVRSetAlertWp5.ResumeLayout(False)
        Me.pnlcboLoopAVRSetAlertWp4.ResumeLayout(False)
        Me.pnlcboLoopAVRSetAlertWp2.ResumeLayout(False)
        Me.pnlcboLoopAVRSetAlertWp1.ResumeLayout(False)
        Me.pnlcboLoopAVRSetAlertWp3.ResumeLayout(False)
        Me.pnlcboLoopAVRSetAlertWp0.ResumeLayout(False)
        Me.grpBLoopAWpSlewTT.ResumeLayout(False)
        Me.grpBLoopAWpSlewTT.PerformLayout()
        Me.pnlcboLoopAWpTableOtp.ResumeLayout(False)
        Me.pnlcboLoopAWpDecayOtp.ResumeLayout(False)
        Me.pnlcboLoopAWpSlowOtp.ResumeLayout(False)
        Me.pnlcboLoopAWpFastOtp.ResumeLayout(False)
        Me.tabLoopAI2CWorkPoint.ResumeLayout(False)
        Me.pnlLoopAWp0.ResumeLayout(False)
        Me.pnlLoopAWp0.PerformLayout()
        Me.PanelcboLoopAAlertWp0.ResumeLayout(False)
        Me.PanelcboLoopASlewRateWp0.ResumeLayout(False)
        Me.grpLoopAWp.ResumeLayout(False)
        Me.grpLoopAWp.PerformLayout()
        Me.PanelcboLoopAWpTable.ResumeLayout(False)
        Me.PanelcboLoopAWpDecay.ResumeLayout(False)
        Me.PanelcboLoopAWpSlow.ResumeLayout(False)
        Me.PanelcboLoopAWpFast.ResumeLayout(False)
        Me.pnlLoopAWp7.ResumeLayout(False)
        Me.pnlLoopAWp7.PerformLayout()
        Me.PanelcboLoopASlewRateWp7.ResumeLayout(False)
        Me.PanelcboLoopAAlertWp7.ResumeLayout(False)
        Me.pnlLoopAWp6.ResumeLayout(False)
        Me.pnlLoopAWp6.PerformLayout()
        Me.PanelcboLoopAAlertWp6.ResumeLayout(False)
        Me.PanelcboLoopASlewRateWp6.ResumeLayout(False)
        Me.pnlLoopAWp5.ResumeLayout(False)
        Me.pnlLoopAWp5.PerformLayout()
        Me.PanelcboLoopASlewRateWp5.ResumeLayout(False)
        Me.PanelcboLoopAAlertWp5.ResumeLayout(False)
        Me.pnlLoopAWp4.ResumeLayout(False)
        Me.pnlLoopAWp4.PerformLayout()
        Me.PanelcboLoopASlewRateWp4.ResumeLayout(False)
        Me.PanelcboLoopAAlertWp4.ResumeLayout(False)
        Me.pnlLoopAWp1.ResumeLayout(False)
        Me.pnlLoopAWp1.PerformLayout()
        Me.PanelcboLoopAAlertWp1.ResumeLayout(False)
        Me.PanelcboLoopASlewRateWp1.ResumeLayout(False)
        Me.pnlLoopAWp2.ResumeLayout(False)
        Me.pnlLoopAWp2.PerformLayout()
        Me.PanelcboLoopAAlertWp2.ResumeLayout(False)
        Me.PanelcboLoopASlewRateWp2.ResumeLayout(False)
        Me.pnlLoopAWp3.ResumeLayout(False)
        Me.pnlLoopAWp3.PerformLayout()
        Me.PanelcboLoopASlewRateWp3.ResumeLayout(False)
        Me.PanelcboLoopAAlertWp3.ResumeLayout(False)
        Me.tabLoopB.ResumeLayout(False)
        Me.tabLoopB.PerformLayout()
        Me.Panel12.ResumeLayout(False)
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
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.grpLoopBVR13HC.ResumeLayout(False)
        Me.grpLoopBVR13HC.PerformLayout()
        CType(Me.nudLoopBIccMaxAdd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        CType(Me.nudLoopBMaxVidOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBVoutFullScale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.nudLoopBICCMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.Panel20.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.nudLoopBPinMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBTolerance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBTempMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBSRFast, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopBSVIDEmulator.ResumeLayout(False)
        Me.tabLoopBSVIDEmulator.PerformLayout()
        Me.PanelcboLoopBHcActive.ResumeLayout(False)
        CType(Me.nudLoopBPinAlertAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBPinAlert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopBI2CMultiVRConfig.ResumeLayout(False)
        Me.grpLoopBI2CMultiVRConfig.PerformLayout()
        Me.PanelcboLoopBb3FastPsysLoopUses.ResumeLayout(False)
        Me.PanelcboLoopBb2FastPsysLoopUses.ResumeLayout(False)
        Me.PanelcboLoopBLockVid.ResumeLayout(False)
        Me.PanelcboLoopBSetVid0v.ResumeLayout(False)
        Me.pnlLoopBi2c.ResumeLayout(False)
        Me.pnlLoopBi2c.PerformLayout()
        Me.PanelcboLoopBNegvrenAct.ResumeLayout(False)
        Me.PanelcboLoopBPhshedAct.ResumeLayout(False)
        Me.PanelcboLoopBAllCallAct.ResumeLayout(False)
        Me.Panel1cboLoopBAllCallAct.ResumeLayout(False)
        Me.PanelcboLoopBI2CVoutMax.ResumeLayout(False)
        Me.Panel1cboLoopBI2CSlewRateSlow.ResumeLayout(False)
        CType(Me.nudLoopBI2CVIDOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopBNoI2CWorkPoint.ResumeLayout(False)
        Me.grpBLoopBWPSlewRate.ResumeLayout(False)
        Me.grpBLoopBWPSlewRate.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.Panel23.ResumeLayout(False)
        Me.Panel24.ResumeLayout(False)
        Me.Panel25.ResumeLayout(False)
        Me.Panel26.ResumeLayout(False)
        Me.Panel27.ResumeLayout(False)
        Me.grpBLoopBWPVRSettlAlert.ResumeLayout(False)
        Me.grpBLoopBWPVRSettlAlert.PerformLayout()
        Me.Panel28.ResumeLayout(False)
        Me.Panel29.ResumeLayout(False)
        Me.Panel30.ResumeLayout(False)
        Me.Panel31.ResumeLayout(False)
        Me.Panel32.ResumeLayout(False)
        Me.Panel33.ResumeLayout(False)
        Me.Panel34.ResumeLayout(False)
        Me.Panel43.ResumeLayout(False)
        Me.grpBLoopBWpSlewTT.ResumeLayout(False)
        Me.grpBLoopBWpSlewTT.PerformLayout()
        Me.Panel44.ResumeLayout(False)
        Me.Panel45.ResumeLayout(False)
        Me.Panel46.ResumeLayout(False)
        Me.Panel47.ResumeLayout(False)
        Me.tabLoopBAlertWp0.ResumeLayout(False)
        Me.grpLoopBWp.ResumeLayout(False)
        Me.grpLoopBWp.PerformLayout()
        Me.PanelcboLoopBWpTable.ResumeLayout(False)
        Me.PanelcboLoopBWpSlow.ResumeLayout(False)
        Me.PanelcboLoopBWpDecay.ResumeLayout(False)
        Me.PanelcboLoopBWpFast.ResumeLayout(False)
        Me.pnlLoopBWp3.ResumeLayout(False)
        Me.pnlLoopBWp3.PerformLayout()
        Me.PanelcboLoopBAlertWp3.ResumeLayout(False)
        Me.PanelcboLoopBSlewRateWp3.ResumeLayout(False)
        Me.pnlLoopBWp2.ResumeLayout(False)
        Me.pnlLoopBWp2.PerformLayout()
        Me.PanelcboLoopBAlertWp2.ResumeLayout(False)
        Me.PanelcboLoopBSlewRateWp2.ResumeLayout(False)
        Me.pnlLoopBWp1.ResumeLayout(False)
        Me.pnlLoopBWp1.PerformLayout()
        Me.PanelcboLoopBSlewRateWp1.ResumeLayout(False)
        Me.PanelcboLoopBAlertWp1.ResumeLayout(False)
        Me.pnlLoopBWp0.ResumeLayout(False)
        Me.pnlLoopBWp0.PerformLayout()
        Me.PanelcboLoopBSlewRateWp0.ResumeLayout(False)
        Me.PanelcboLoopBAlertWp0.ResumeLayout(False)
        Me.pnlLoopBWp5.ResumeLayout(False)
        Me.pnlLoopBWp5.PerformLayout()
        Me.PanelcboLoopBSlewRateWp5.ResumeLayout(False)
        Me.PanelcboLoopBAlertWp5.ResumeLayout(False)
        Me.pnlLoopBWp4.ResumeLayout(False)
        Me.pnlLoopBWp4.PerformLayout()
        Me.PanelcboLoopBSlewRateWp4.ResumeLayout(False)
        Me.PanelcboLoopBAlertWp4.ResumeLayout(False)
        Me.pnlLoopBWp7.ResumeLayout(False)
        Me.pnlLoopBWp7.PerformLayout()
        Me.PanelcboLoopBSlewRateWp7.ResumeLayout(False)
        Me.PanelcboLoopBAlertWp7.ResumeLayout(False)
        Me.pnlLoopBWp6.ResumeLayout(False)
        Me.pnlLoopBWp6.PerformLayout()
        Me.PanelcboLoopBSlewRateWp6.ResumeLayout(False)
        Me.PanelcboLoopBAlertWp6.ResumeLayout(False)
        Me.tabSvidAddress.ResumeLayout(False)
        Me.tabSvidAddress.PerformLayout()
        Me.PanelcboInputPowerSensorSVIDAddressOpt3.ResumeLayout(False)
        Me.PanelcboInputPowerSensorSVIDAddressOpt2.ResumeLayout(False)
        Me.PanelcboSVIDAddressSetting.ResumeLayout(False)
        Me.PanelcboLoopBAddressBase.ResumeLayout(False)
        Me.PanelcboLoopAAddressBase.ResumeLayout(False)
        Me.PanelcboInputPowerSensorSVIDAddressOpt1.ResumeLayout(False)
        CType(Me.dgvSvidAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPsys.ResumeLayout(False)
        Me.tabPsys.PerformLayout()
        Me.PanelcboPsysResetCondition.ResumeLayout(False)
        Me.PanelcboPsysSource.ResumeLayout(False)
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
        Me.PanelcboPsysPin.ResumeLayout(False)
        Me.PanelcboPsysIin.ResumeLayout(False)
        Me.PanelcboPsysVin.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.PanelcboPsysAllCallSelection.ResumeLayout(False)
        Me.PanelcboPsysProtocolID.ResumeLayout(False)
        CType(Me.nudPsysIccInMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPsysCapacity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPsysMaxPin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
