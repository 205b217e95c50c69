Partial Class SequoiaVR14
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        '
        'cboLoopBSRSlow
        '
        Me.cboLoopBSRSlow.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBSRSlow.Name = "cboLoopBSRSlow"
        Me.cboLoopBSRSlow.Size = New System.Drawing.Size(68, 21)
        Me.cboLoopBSRSlow.TabIndex = 0
        '
        'nudLoopBPinMax
        '
        Me.nudLoopBPinMax.Enabled = False
        Me.nudLoopBPinMax.Location = New System.Drawing.Point(136, 243)
        Me.nudLoopBPinMax.Maximum = New Decimal(New Integer() {8160, 0, 0, 0})
        Me.nudLoopBPinMax.Name = "nudLoopBPinMax"
        Me.nudLoopBPinMax.ReadOnly = True
        Me.nudLoopBPinMax.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBPinMax.TabIndex = 97
        Me.nudLoopBPinMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBPinMax.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label89
        '
        Me.Label89.Location = New System.Drawing.Point(28, 246)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(102, 17)
        Me.Label89.TabIndex = 98
        Me.Label89.Text = "PwrIn Max (2Eh)"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label296
        '
        Me.Label296.AutoSize = True
        Me.Label296.Location = New System.Drawing.Point(205, 247)
        Me.Label296.Name = "Label296"
        Me.Label296.Size = New System.Drawing.Size(18, 13)
        Me.Label296.TabIndex = 99
        Me.Label296.Text = "W"
        '
        'txtLoopBPinMaxResolution
        '
        Me.txtLoopBPinMaxResolution.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBPinMaxResolution.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBPinMaxResolution.Location = New System.Drawing.Point(136, 267)
        Me.txtLoopBPinMaxResolution.Name = "txtLoopBPinMaxResolution"
        Me.txtLoopBPinMaxResolution.ReadOnly = True
        Me.txtLoopBPinMaxResolution.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopBPinMaxResolution.TabIndex = 96
        Me.txtLoopBPinMaxResolution.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBPinMaxResolution
        '
        Me.lblLoopBPinMaxResolution.AutoSize = True
        Me.lblLoopBPinMaxResolution.Location = New System.Drawing.Point(21, 270)
        Me.lblLoopBPinMaxResolution.Name = "lblLoopBPinMaxResolution"
        Me.lblLoopBPinMaxResolution.Size = New System.Drawing.Size(110, 13)
        Me.lblLoopBPinMaxResolution.TabIndex = 95
        Me.lblLoopBPinMaxResolution.Text = "PwrIn Max Resolution"
        Me.lblLoopBPinMaxResolution.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopBPoutResolution
        '
        Me.txtLoopBPoutResolution.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopBPoutResolution.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBPoutResolution.Location = New System.Drawing.Point(136, 293)
        Me.txtLoopBPoutResolution.Name = "txtLoopBPoutResolution"
        Me.txtLoopBPoutResolution.ReadOnly = True
        Me.txtLoopBPoutResolution.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopBPoutResolution.TabIndex = 69
        Me.txtLoopBPoutResolution.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBPoutResolution
        '
        Me.lblLoopBPoutResolution.AutoSize = True
        Me.lblLoopBPoutResolution.Location = New System.Drawing.Point(50, 296)
        Me.lblLoopBPoutResolution.Name = "lblLoopBPoutResolution"
        Me.lblLoopBPoutResolution.Size = New System.Drawing.Size(82, 13)
        Me.lblLoopBPoutResolution.TabIndex = 58
        Me.lblLoopBPoutResolution.Text = "Pout Resolution"
        Me.lblLoopBPoutResolution.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(32, 222)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(98, 13)
        Me.Label88.TabIndex = 61
        Me.Label88.Text = "Iout Report Scaling"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label220
        '
        Me.Label220.AutoSize = True
        Me.Label220.Location = New System.Drawing.Point(21, 192)
        Me.Label220.Name = "Label220"
        Me.Label220.Size = New System.Drawing.Size(109, 13)
        Me.Label220.TabIndex = 74
        Me.Label220.Text = "SetVID Fast Behavior"
        Me.Label220.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label219
        '
        Me.Label219.AutoSize = True
        Me.Label219.Location = New System.Drawing.Point(17, 165)
        Me.Label219.Name = "Label219"
        Me.Label219.Size = New System.Drawing.Size(114, 13)
        Me.Label219.TabIndex = 75
        Me.Label219.Text = "SetVID to 0V Behavior"
        Me.Label219.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopBTolerance
        '
        Me.nudLoopBTolerance.Location = New System.Drawing.Point(136, 107)
        Me.nudLoopBTolerance.Name = "nudLoopBTolerance"
        Me.nudLoopBTolerance.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBTolerance.TabIndex = 4
        Me.nudLoopBTolerance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBTolerance.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(205, 110)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(22, 13)
        Me.Label102.TabIndex = 37
        Me.Label102.Text = "mV"
        '
        'Label103
        '
        Me.Label103.Location = New System.Drawing.Point(44, 110)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(87, 13)
        Me.Label103.TabIndex = 36
        Me.Label103.Text = "Tolerance (27h)"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopBTempMax
        '
        Me.nudLoopBTempMax.Location = New System.Drawing.Point(136, 79)
        Me.nudLoopBTempMax.Name = "nudLoopBTempMax"
        Me.nudLoopBTempMax.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBTempMax.TabIndex = 3
        Me.nudLoopBTempMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBTempMax.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(205, 82)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(18, 13)
        Me.Label104.TabIndex = 34
        Me.Label104.Text = "°C"
        '
        'Label105
        '
        Me.Label105.Location = New System.Drawing.Point(44, 72)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(91, 35)
        Me.Label105.TabIndex = 33
        Me.Label105.Text = "Temp Max (22h) VR_HOT"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(206, 55)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(57, 13)
        Me.Label108.TabIndex = 29
        Me.Label108.Text = "of SR-Fast"
        '
        'Label109
        '
        Me.Label109.Location = New System.Drawing.Point(15, 54)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(119, 13)
        Me.Label109.TabIndex = 28
        Me.Label109.Text = "SR-Slow Setting (25h)"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopBSRFast
        '
        Me.nudLoopBSRFast.Location = New System.Drawing.Point(136, 22)
        Me.nudLoopBSRFast.Maximum = New Decimal(New Integer() {55, 0, 0, 0})
        Me.nudLoopBSRFast.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBSRFast.Name = "nudLoopBSRFast"
        Me.nudLoopBSRFast.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBSRFast.TabIndex = 0
        Me.nudLoopBSRFast.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBSRFast.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(205, 25)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(38, 13)
        Me.Label110.TabIndex = 25
        Me.Label110.Text = "mV/us"
        '
        'Label111
        '
        Me.Label111.Location = New System.Drawing.Point(54, 25)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(80, 13)
        Me.Label111.TabIndex = 23
        Me.Label111.Text = "SR-Fast (24h)"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabLoopBSVIDEmulator
        '
        Me.tabLoopBSVIDEmulator.Controls.Add(Me.PanelcboLoopBHcActive)
        Me.tabLoopBSVIDEmulator.Controls.Add(Me.Label323)
        Me.tabLoopBSVIDEmulator.Controls.Add(Me.Label321)
        Me.tabLoopBSVIDEmulator.Controls.Add(Me.txtLoopBActualPin)
        Me.tabLoopBSVIDEmulator.Controls.Add(Me.Label322)
        Me.tabLoopBSVIDEmulator.Controls.Add(Me.Label319)
        Me.tabLoopBSVIDEmulator.Controls.Add(Me.Label320)
        Me.tabLoopBSVIDEmulator.Controls.Add(Me.nudLoopBPinAlertAdd)
        Me.tabLoopBSVIDEmulator.Controls.Add(Me.Label317)
        Me.tabLoopBSVIDEmulator.Controls.Add(Me.Label318)
        Me.tabLoopBSVIDEmulator.Controls.Add(Me.nudLoopBPinAlert)
        Me.tabLoopBSVIDEmulator.Controls.Add(Me.txtLoopBI2CVID)
        Me.tabLoopBSVIDEmulator.Controls.Add(Me.Label48)
        Me.tabLoopBSVIDEmulator.Controls.Add(Me.grpLoopBI2CMultiVRConfig)
        Me.tabLoopBSVIDEmulator.Controls.Add(Me.chkLoopBI2CEnabledWrite)
        Me.tabLoopBSVIDEmulator.Controls.Add(Me.Label134)
        Me.tabLoopBSVIDEmulator.Controls.Add(Me.pnlLoopBi2c)
        Me.tabLoopBSVIDEmulator.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopBSVIDEmulator.Name = "tabLoopBSVIDEmulator"
        Me.tabLoopBSVIDEmulator.Size = New System.Drawing.Size(860, 559)
        Me.tabLoopBSVIDEmulator.TabIndex = 2
        Me.tabLoopBSVIDEmulator.Text = "SVID Emulator Through I2C     "
        Me.tabLoopBSVIDEmulator.UseVisualStyleBackColor = True
        '
        'PanelcboLoopBHcActive
        '
        Me.PanelcboLoopBHcActive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBHcActive.Controls.Add(Me.cboLoopBHcActive)
        Me.PanelcboLoopBHcActive.Location = New System.Drawing.Point(561, 320)
        Me.PanelcboLoopBHcActive.Name = "PanelcboLoopBHcActive"
        Me.PanelcboLoopBHcActive.Size = New System.Drawing.Size(140, 23)
        Me.PanelcboLoopBHcActive.TabIndex = 179
        '
        'cboLoopBHcActive
        '
        Me.cboLoopBHcActive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBHcActive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBHcActive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBHcActive.FormattingEnabled = True
        Me.cboLoopBHcActive.Items.AddRange(New Object() {"Not Active", "Active"})
        Me.cboLoopBHcActive.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBHcActive.Name = "cboLoopBHcActive"
        Me.cboLoopBHcActive.Size = New System.Drawing.Size(138, 21)
        Me.cboLoopBHcActive.TabIndex = 176
        '
        'Label323
        '
        Me.Label323.AutoSize = True
        Me.Label323.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label323.ForeColor = System.Drawing.Color.Blue
        Me.Label323.Location = New System.Drawing.Point(441, 322)
        Me.Label323.Name = "Label323"
        Me.Label323.Size = New System.Drawing.Size(109, 13)
        Me.Label323.TabIndex = 177
        Me.Label323.Text = "HC Active(2Ah[6])"
        Me.Label323.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label321
        '
        Me.Label321.AutoSize = True
        Me.Label321.Location = New System.Drawing.Point(663, 295)
        Me.Label321.Name = "Label321"
        Me.Label321.Size = New System.Drawing.Size(18, 13)
        Me.Label321.TabIndex = 175
        Me.Label321.Text = "W"
        '
        'txtLoopBActualPin
        '
        Me.txtLoopBActualPin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBActualPin.Location = New System.Drawing.Point(561, 291)
        Me.txtLoopBActualPin.Name = "txtLoopBActualPin"
        Me.txtLoopBActualPin.ReadOnly = True
        Me.txtLoopBActualPin.Size = New System.Drawing.Size(99, 20)
        Me.txtLoopBActualPin.TabIndex = 174
        Me.txtLoopBActualPin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label322
        '
        Me.Label322.AutoSize = True
        Me.Label322.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label322.ForeColor = System.Drawing.Color.Blue
        Me.Label322.Location = New System.Drawing.Point(460, 295)
        Me.Label322.Name = "Label322"
        Me.Label322.Size = New System.Drawing.Size(95, 13)
        Me.Label322.TabIndex = 173
        Me.Label322.Text = "Actual Pin Alert"
        Me.Label322.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label319
        '
        Me.Label319.AutoSize = True
        Me.Label319.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label319.ForeColor = System.Drawing.Color.Blue
        Me.Label319.Location = New System.Drawing.Point(440, 264)
        Me.Label319.Name = "Label319"
        Me.Label319.Size = New System.Drawing.Size(114, 13)
        Me.Label319.TabIndex = 58
        Me.Label319.Text = "Pin Alert Add (52h)"
        Me.Label319.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label320
        '
        Me.Label320.AutoSize = True
        Me.Label320.Location = New System.Drawing.Point(663, 264)
        Me.Label320.Name = "Label320"
        Me.Label320.Size = New System.Drawing.Size(18, 13)
        Me.Label320.TabIndex = 59
        Me.Label320.Text = "W"
        '
        'nudLoopBPinAlertAdd
        '
        Me.nudLoopBPinAlertAdd.Increment = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudLoopBPinAlertAdd.Location = New System.Drawing.Point(561, 261)
        Me.nudLoopBPinAlertAdd.Maximum = New Decimal(New Integer() {1020, 0, 0, 0})
        Me.nudLoopBPinAlertAdd.Name = "nudLoopBPinAlertAdd"
        Me.nudLoopBPinAlertAdd.Size = New System.Drawing.Size(99, 20)
        Me.nudLoopBPinAlertAdd.TabIndex = 57
        Me.nudLoopBPinAlertAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label317
        '
        Me.Label317.AutoSize = True
        Me.Label317.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label317.ForeColor = System.Drawing.Color.Blue
        Me.Label317.Location = New System.Drawing.Point(466, 235)
        Me.Label317.Name = "Label317"
        Me.Label317.Size = New System.Drawing.Size(88, 13)
        Me.Label317.TabIndex = 55
        Me.Label317.Text = "Pin Alert (2Fh)"
        Me.Label317.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label318
        '
        Me.Label318.AutoSize = True
        Me.Label318.Location = New System.Drawing.Point(663, 234)
        Me.Label318.Name = "Label318"
        Me.Label318.Size = New System.Drawing.Size(18, 13)
        Me.Label318.TabIndex = 56
        Me.Label318.Text = "W"
        '
        'nudLoopBPinAlert
        '
        Me.nudLoopBPinAlert.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopBPinAlert.Location = New System.Drawing.Point(561, 231)
        Me.nudLoopBPinAlert.Maximum = New Decimal(New Integer() {510, 0, 0, 0})
        Me.nudLoopBPinAlert.Name = "nudLoopBPinAlert"
        Me.nudLoopBPinAlert.Size = New System.Drawing.Size(99, 20)
        Me.nudLoopBPinAlert.TabIndex = 54
        Me.nudLoopBPinAlert.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBI2CVID
        '
        Me.txtLoopBI2CVID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBI2CVID.Enabled = False
        Me.txtLoopBI2CVID.Location = New System.Drawing.Point(158, 51)
        Me.txtLoopBI2CVID.Name = "txtLoopBI2CVID"
        Me.txtLoopBI2CVID.Size = New System.Drawing.Size(99, 20)
        Me.txtLoopBI2CVID.TabIndex = 50
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(260, 53)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(14, 13)
        Me.Label48.TabIndex = 51
        Me.Label48.Text = "V"
        '
        'grpLoopBI2CMultiVRConfig
        '
        Me.grpLoopBI2CMultiVRConfig.Controls.Add(Me.lblLoopBb3FastPsysLoopUses)
        Me.grpLoopBI2CMultiVRConfig.Controls.Add(Me.lblLoopBb2FastPsysLoopUses)
        Me.grpLoopBI2CMultiVRConfig.Controls.Add(Me.PanelcboLoopBb3FastPsysLoopUses)
        Me.grpLoopBI2CMultiVRConfig.Controls.Add(Me.PanelcboLoopBb2FastPsysLoopUses)
        Me.grpLoopBI2CMultiVRConfig.Controls.Add(Me.PanelcboLoopBLockVid)
        Me.grpLoopBI2CMultiVRConfig.Controls.Add(Me.PanelcboLoopBSetVid0v)
        Me.grpLoopBI2CMultiVRConfig.Controls.Add(Me.Label55)
        Me.grpLoopBI2CMultiVRConfig.Controls.Add(Me.Label56)
        Me.grpLoopBI2CMultiVRConfig.Enabled = False
        Me.grpLoopBI2CMultiVRConfig.Location = New System.Drawing.Point(404, 87)
        Me.grpLoopBI2CMultiVRConfig.Name = "grpLoopBI2CMultiVRConfig"
        Me.grpLoopBI2CMultiVRConfig.Size = New System.Drawing.Size(328, 138)
        Me.grpLoopBI2CMultiVRConfig.TabIndex = 8
        Me.grpLoopBI2CMultiVRConfig.TabStop = False
        Me.grpLoopBI2CMultiVRConfig.Text = "Multi-VR Config (34h)"
        '
        'lblLoopBb3FastPsysLoopUses
        '
        Me.lblLoopBb3FastPsysLoopUses.AutoSize = True
        Me.lblLoopBb3FastPsysLoopUses.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBb3FastPsysLoopUses.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBb3FastPsysLoopUses.Location = New System.Drawing.Point(6, 106)
        Me.lblLoopBb3FastPsysLoopUses.Name = "lblLoopBb3FastPsysLoopUses"
        Me.lblLoopBb3FastPsysLoopUses.Size = New System.Drawing.Size(147, 13)
        Me.lblLoopBb3FastPsysLoopUses.TabIndex = 193
        Me.lblLoopBb3FastPsysLoopUses.Text = "b3: Fast Psys Loop Uses"
        Me.lblLoopBb3FastPsysLoopUses.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopBb2FastPsysLoopUses
        '
        Me.lblLoopBb2FastPsysLoopUses.AutoSize = True
        Me.lblLoopBb2FastPsysLoopUses.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBb2FastPsysLoopUses.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBb2FastPsysLoopUses.Location = New System.Drawing.Point(6, 79)
        Me.lblLoopBb2FastPsysLoopUses.Name = "lblLoopBb2FastPsysLoopUses"
        Me.lblLoopBb2FastPsysLoopUses.Size = New System.Drawing.Size(147, 13)
        Me.lblLoopBb2FastPsysLoopUses.TabIndex = 194
        Me.lblLoopBb2FastPsysLoopUses.Text = "b2: Fast Psys Loop Uses"
        Me.lblLoopBb2FastPsysLoopUses.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelcboLoopBb3FastPsysLoopUses
        '
        Me.PanelcboLoopBb3FastPsysLoopUses.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBb3FastPsysLoopUses.Controls.Add(Me.cboLoopBb3FastPsysLoopUses)
        Me.PanelcboLoopBb3FastPsysLoopUses.Location = New System.Drawing.Point(158, 101)
        Me.PanelcboLoopBb3FastPsysLoopUses.Name = "PanelcboLoopBb3FastPsysLoopUses"
        Me.PanelcboLoopBb3FastPsysLoopUses.Size = New System.Drawing.Size(139, 23)
        Me.PanelcboLoopBb3FastPsysLoopUses.TabIndex = 195
        '
        'cboLoopBb3FastPsysLoopUses
        '
        Me.cboLoopBb3FastPsysLoopUses.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBb3FastPsysLoopUses.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBb3FastPsysLoopUses.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBb3FastPsysLoopUses.FormattingEnabled = True
        Me.cboLoopBb3FastPsysLoopUses.Items.AddRange(New Object() {"Psys", "Vsys"})
        Me.cboLoopBb3FastPsysLoopUses.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBb3FastPsysLoopUses.Name = "cboLoopBb3FastPsysLoopUses"
        Me.cboLoopBb3FastPsysLoopUses.Size = New System.Drawing.Size(137, 21)
        Me.cboLoopBb3FastPsysLoopUses.TabIndex = 1
        '
        'PanelcboLoopBb2FastPsysLoopUses
        '
        Me.PanelcboLoopBb2FastPsysLoopUses.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBb2FastPsysLoopUses.Controls.Add(Me.cboLoopBb2FastPsysLoopUses)
        Me.PanelcboLoopBb2FastPsysLoopUses.Location = New System.Drawing.Point(158, 73)
        Me.PanelcboLoopBb2FastPsysLoopUses.Name = "PanelcboLoopBb2FastPsysLoopUses"
        Me.PanelcboLoopBb2FastPsysLoopUses.Size = New System.Drawing.Size(139, 23)
        Me.PanelcboLoopBb2FastPsysLoopUses.TabIndex = 196
        '
        'cboLoopBb2FastPsysLoopUses
        '
        Me.cboLoopBb2FastPsysLoopUses.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBb2FastPsysLoopUses.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBb2FastPsysLoopUses.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBb2FastPsysLoopUses.FormattingEnabled = True
        Me.cboLoopBb2FastPsysLoopUses.Items.AddRange(New Object() {"Psys", "Vsys"})
        Me.cboLoopBb2FastPsysLoopUses.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBb2FastPsysLoopUses.Name = "cboLoopBb2FastPsysLoopUses"
        Me.cboLoopBb2FastPsysLoopUses.Size = New System.Drawing.Size(137, 21)
        Me.cboLoopBb2FastPsysLoopUses.TabIndex = 1
        '
        'PanelcboLoopBLockVid
        '
        Me.PanelcboLoopBLockVid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBLockVid.Controls.Add(Me.cboLoopBLockVid)
        Me.PanelcboLoopBLockVid.Location = New System.Drawing.Point(157, 45)
        Me.PanelcboLoopBLockVid.Name = "PanelcboLoopBLockVid"
        Me.PanelcboLoopBLockVid.Size = New System.Drawing.Size(140, 23)
        Me.PanelcboLoopBLockVid.TabIndex = 179
        '
        'cboLoopBLockVid
        '
        Me.cboLoopBLockVid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBLockVid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBLockVid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBLockVid.FormattingEnabled = True
        Me.cboLoopBLockVid.Items.AddRange(New Object() {"Unlocked", "Locked"})
        Me.cboLoopBLockVid.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBLockVid.Name = "cboLoopBLockVid"
        Me.cboLoopBLockVid.Size = New System.Drawing.Size(138, 21)
        Me.cboLoopBLockVid.TabIndex = 1
        '
        'PanelcboLoopBSetVid0v
        '
        Me.PanelcboLoopBSetVid0v.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBSetVid0v.Controls.Add(Me.cboLoopBSetVid0v)
        Me.PanelcboLoopBSetVid0v.Location = New System.Drawing.Point(157, 16)
        Me.PanelcboLoopBSetVid0v.Name = "PanelcboLoopBSetVid0v"
        Me.PanelcboLoopBSetVid0v.Size = New System.Drawing.Size(140, 23)
        Me.PanelcboLoopBSetVid0v.TabIndex = 179
        '
        'cboLoopBSetVid0v
        '
        Me.cboLoopBSetVid0v.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBSetVid0v.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSetVid0v.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBSetVid0v.FormattingEnabled = True
        Me.cboLoopBSetVid0v.Items.AddRange(New Object() {"VR_Ready De-assert", "VR_Ready Assert"})
        Me.cboLoopBSetVid0v.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBSetVid0v.Name = "cboLoopBSetVid0v"
        Me.cboLoopBSetVid0v.Size = New System.Drawing.Size(138, 21)
        Me.cboLoopBSetVid0v.TabIndex = 0
        '
        'Label55
        '
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Blue
        Me.Label55.Location = New System.Drawing.Point(34, 49)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(119, 13)
        Me.Label55.TabIndex = 55
        Me.Label55.Text = "b1: Lock VID/PS"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label56
        '
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Blue
        Me.Label56.Location = New System.Drawing.Point(7, 23)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(146, 13)
        Me.Label56.TabIndex = 53
        Me.Label56.Text = "b0: When SetVID = 0V"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkLoopBI2CEnabledWrite
        '
        Me.chkLoopBI2CEnabledWrite.AutoSize = True
        Me.chkLoopBI2CEnabledWrite.Location = New System.Drawing.Point(324, 383)
        Me.chkLoopBI2CEnabledWrite.Name = "chkLoopBI2CEnabledWrite"
        Me.chkLoopBI2CEnabledWrite.Size = New System.Drawing.Size(131, 17)
        Me.chkLoopBI2CEnabledWrite.TabIndex = 10
        Me.chkLoopBI2CEnabledWrite.Text = "Enable Write Function"
        Me.chkLoopBI2CEnabledWrite.UseVisualStyleBackColor = True
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label134.ForeColor = System.Drawing.Color.Blue
        Me.Label134.Location = New System.Drawing.Point(34, 54)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(122, 13)
        Me.Label134.TabIndex = 32
        Me.Label134.Text = "VID_SETTING (31h)"
        Me.Label134.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlLoopBi2c
        '
        Me.pnlLoopBi2c.Controls.Add(Me.lblLoopBI2CVoutMax)
        Me.pnlLoopBi2c.Controls.Add(Me.lblLoopBI2CPowerState)
        Me.pnlLoopBi2c.Controls.Add(Me.lblLoopBI2CVIDOffset)
        Me.pnlLoopBi2c.Controls.Add(Me.PanelcboLoopBNegvrenAct)
        Me.pnlLoopBi2c.Controls.Add(Me.lblLoopBI2CVoutMaxUnit)
        Me.pnlLoopBi2c.Controls.Add(Me.PanelcboLoopBPhshedAct)
        Me.pnlLoopBi2c.Controls.Add(Me.PanelcboLoopBAllCallAct)
        Me.pnlLoopBi2c.Controls.Add(Me.Panel1cboLoopBAllCallAct)
        Me.pnlLoopBi2c.Controls.Add(Me.PanelcboLoopBI2CVoutMax)
        Me.pnlLoopBi2c.Controls.Add(Me.Panel1cboLoopBI2CSlewRateSlow)
        Me.pnlLoopBi2c.Controls.Add(Me.lblLoopBI2CVIDOffsetUnit)
        Me.pnlLoopBi2c.Controls.Add(Me.Label66)
        Me.pnlLoopBi2c.Controls.Add(Me.nudLoopBI2CVIDOffset)
        Me.pnlLoopBi2c.Controls.Add(Me.Label62)
        Me.pnlLoopBi2c.Controls.Add(Me.Label60)
        Me.pnlLoopBi2c.Controls.Add(Me.Label61)
        Me.pnlLoopBi2c.Enabled = False
        Me.pnlLoopBi2c.Location = New System.Drawing.Point(9, 87)
        Me.pnlLoopBi2c.Name = "pnlLoopBi2c"
        Me.pnlLoopBi2c.Size = New System.Drawing.Size(389, 237)
        Me.pnlLoopBi2c.TabIndex = 53
        '
        'lblLoopBI2CVoutMax
        '
        Me.lblLoopBI2CVoutMax.AutoSize = True
        Me.lblLoopBI2CVoutMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBI2CVoutMax.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBI2CVoutMax.Location = New System.Drawing.Point(48, 44)
        Me.lblLoopBI2CVoutMax.Name = "lblLoopBI2CVoutMax"
        Me.lblLoopBI2CVoutMax.Size = New System.Drawing.Size(93, 13)
        Me.lblLoopBI2CVoutMax.TabIndex = 38
        Me.lblLoopBI2CVoutMax.Text = "Vout Max (30h)"
        Me.lblLoopBI2CVoutMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopBI2CPowerState
        '
        Me.lblLoopBI2CPowerState.AutoSize = True
        Me.lblLoopBI2CPowerState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBI2CPowerState.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBI2CPowerState.Location = New System.Drawing.Point(34, 71)
        Me.lblLoopBI2CPowerState.Name = "lblLoopBI2CPowerState"
        Me.lblLoopBI2CPowerState.Size = New System.Drawing.Size(109, 13)
        Me.lblLoopBI2CPowerState.TabIndex = 40
        Me.lblLoopBI2CPowerState.Text = "Power State (32h)"
        Me.lblLoopBI2CPowerState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopBI2CVIDOffset
        '
        Me.lblLoopBI2CVIDOffset.AutoSize = True
        Me.lblLoopBI2CVIDOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBI2CVIDOffset.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBI2CVIDOffset.Location = New System.Drawing.Point(43, 98)
        Me.lblLoopBI2CVIDOffset.Name = "lblLoopBI2CVIDOffset"
        Me.lblLoopBI2CVIDOffset.Size = New System.Drawing.Size(99, 13)
        Me.lblLoopBI2CVIDOffset.TabIndex = 42
        Me.lblLoopBI2CVIDOffset.Text = "VID Offset (33h)"
        Me.lblLoopBI2CVIDOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelcboLoopBNegvrenAct
        '
        Me.PanelcboLoopBNegvrenAct.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBNegvrenAct.Controls.Add(Me.cboLoopBNegvrenAct)
        Me.PanelcboLoopBNegvrenAct.Location = New System.Drawing.Point(149, 200)
        Me.PanelcboLoopBNegvrenAct.Name = "PanelcboLoopBNegvrenAct"
        Me.PanelcboLoopBNegvrenAct.Size = New System.Drawing.Size(149, 23)
        Me.PanelcboLoopBNegvrenAct.TabIndex = 179
        '
        'cboLoopBNegvrenAct
        '
        Me.cboLoopBNegvrenAct.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBNegvrenAct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBNegvrenAct.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBNegvrenAct.FormattingEnabled = True
        Me.cboLoopBNegvrenAct.Items.AddRange(New Object() {"Decay", "Other Method"})
        Me.cboLoopBNegvrenAct.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBNegvrenAct.Name = "cboLoopBNegvrenAct"
        Me.cboLoopBNegvrenAct.Size = New System.Drawing.Size(147, 21)
        Me.cboLoopBNegvrenAct.TabIndex = 81
        '
        'lblLoopBI2CVoutMaxUnit
        '
        Me.lblLoopBI2CVoutMaxUnit.AutoSize = True
        Me.lblLoopBI2CVoutMaxUnit.Location = New System.Drawing.Point(251, 43)
        Me.lblLoopBI2CVoutMaxUnit.Name = "lblLoopBI2CVoutMaxUnit"
        Me.lblLoopBI2CVoutMaxUnit.Size = New System.Drawing.Size(14, 13)
        Me.lblLoopBI2CVoutMaxUnit.TabIndex = 43
        Me.lblLoopBI2CVoutMaxUnit.Text = "V"
        '
        'PanelcboLoopBPhshedAct
        '
        Me.PanelcboLoopBPhshedAct.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBPhshedAct.Controls.Add(Me.cboLoopBPhshedAct)
        Me.PanelcboLoopBPhshedAct.Location = New System.Drawing.Point(148, 159)
        Me.PanelcboLoopBPhshedAct.Name = "PanelcboLoopBPhshedAct"
        Me.PanelcboLoopBPhshedAct.Size = New System.Drawing.Size(150, 23)
        Me.PanelcboLoopBPhshedAct.TabIndex = 179
        '
        'cboLoopBPhshedAct
        '
        Me.cboLoopBPhshedAct.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBPhshedAct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBPhshedAct.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBPhshedAct.FormattingEnabled = True
        Me.cboLoopBPhshedAct.Items.AddRange(New Object() {"Automatic", "Manual", "Disabled"})
        Me.cboLoopBPhshedAct.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBPhshedAct.Name = "cboLoopBPhshedAct"
        Me.cboLoopBPhshedAct.Size = New System.Drawing.Size(148, 21)
        Me.cboLoopBPhshedAct.TabIndex = 82
        '
        'PanelcboLoopBAllCallAct
        '
        Me.PanelcboLoopBAllCallAct.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBAllCallAct.Controls.Add(Me.cboLoopBAllCallAct)
        Me.PanelcboLoopBAllCallAct.Location = New System.Drawing.Point(149, 124)
        Me.PanelcboLoopBAllCallAct.Name = "PanelcboLoopBAllCallAct"
        Me.PanelcboLoopBAllCallAct.Size = New System.Drawing.Size(148, 23)
        Me.PanelcboLoopBAllCallAct.TabIndex = 179
        '
        'cboLoopBAllCallAct
        '
        Me.cboLoopBAllCallAct.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBAllCallAct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAllCallAct.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBAllCallAct.FormattingEnabled = True
        Me.cboLoopBAllCallAct.Items.AddRange(New Object() {"No all call", "Addr 0xF", "Addr 0xE", "Addr 0xE and 0xF"})
        Me.cboLoopBAllCallAct.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBAllCallAct.Name = "cboLoopBAllCallAct"
        Me.cboLoopBAllCallAct.Size = New System.Drawing.Size(146, 21)
        Me.cboLoopBAllCallAct.TabIndex = 83
        '
        'Panel1cboLoopBAllCallAct
        '
        Me.Panel1cboLoopBAllCallAct.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1cboLoopBAllCallAct.Controls.Add(Me.cboLoopBI2CPowerState)
        Me.Panel1cboLoopBAllCallAct.Location = New System.Drawing.Point(150, 69)
        Me.Panel1cboLoopBAllCallAct.Name = "Panel1cboLoopBAllCallAct"
        Me.Panel1cboLoopBAllCallAct.Size = New System.Drawing.Size(100, 23)
        Me.Panel1cboLoopBAllCallAct.TabIndex = 179
        '
        'cboLoopBI2CPowerState
        '
        Me.cboLoopBI2CPowerState.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBI2CPowerState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CPowerState.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBI2CPowerState.FormattingEnabled = True
        Me.cboLoopBI2CPowerState.Items.AddRange(New Object() {"PS0", "PS1", "PS2", "PS3", "PS4"})
        Me.cboLoopBI2CPowerState.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBI2CPowerState.Name = "cboLoopBI2CPowerState"
        Me.cboLoopBI2CPowerState.Size = New System.Drawing.Size(98, 21)
        Me.cboLoopBI2CPowerState.TabIndex = 3
        '
        'PanelcboLoopBI2CVoutMax
        '
        Me.PanelcboLoopBI2CVoutMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBI2CVoutMax.Controls.Add(Me.cboLoopBI2CVoutMax)
        Me.PanelcboLoopBI2CVoutMax.Location = New System.Drawing.Point(149, 38)
        Me.PanelcboLoopBI2CVoutMax.Name = "PanelcboLoopBI2CVoutMax"
        Me.PanelcboLoopBI2CVoutMax.Size = New System.Drawing.Size(100, 23)
        Me.PanelcboLoopBI2CVoutMax.TabIndex = 179
        '
        'cboLoopBI2CVoutMax
        '
        Me.cboLoopBI2CVoutMax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBI2CVoutMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CVoutMax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBI2CVoutMax.FormattingEnabled = True
        Me.cboLoopBI2CVoutMax.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBI2CVoutMax.Name = "cboLoopBI2CVoutMax"
        Me.cboLoopBI2CVoutMax.Size = New System.Drawing.Size(98, 21)
        Me.cboLoopBI2CVoutMax.TabIndex = 2
        '
        'Panel1cboLoopBI2CSlewRateSlow
        '
        Me.Panel1cboLoopBI2CSlewRateSlow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1cboLoopBI2CSlewRateSlow.Controls.Add(Me.cboLoopBI2CSlewRateSlow)
        Me.Panel1cboLoopBI2CSlewRateSlow.Location = New System.Drawing.Point(150, 11)
        Me.Panel1cboLoopBI2CSlewRateSlow.Name = "Panel1cboLoopBI2CSlewRateSlow"
        Me.Panel1cboLoopBI2CSlewRateSlow.Size = New System.Drawing.Size(150, 23)
        Me.Panel1cboLoopBI2CSlewRateSlow.TabIndex = 178
        '
        'cboLoopBI2CSlewRateSlow
        '
        Me.cboLoopBI2CSlewRateSlow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBI2CSlewRateSlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CSlewRateSlow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBI2CSlewRateSlow.FormattingEnabled = True
        Me.cboLoopBI2CSlewRateSlow.Items.AddRange(New Object() {"1/2 of SR-Fast", "1/4 of SR-Fast", "1/8 of SR-Fast", "1/16 of SR-Fast"})
        Me.cboLoopBI2CSlewRateSlow.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBI2CSlewRateSlow.Name = "cboLoopBI2CSlewRateSlow"
        Me.cboLoopBI2CSlewRateSlow.Size = New System.Drawing.Size(148, 21)
        Me.cboLoopBI2CSlewRateSlow.TabIndex = 1
        '
        'lblLoopBI2CVIDOffsetUnit
        '
        Me.lblLoopBI2CVIDOffsetUnit.AutoSize = True
        Me.lblLoopBI2CVIDOffsetUnit.Location = New System.Drawing.Point(251, 99)
        Me.lblLoopBI2CVIDOffsetUnit.Name = "lblLoopBI2CVIDOffsetUnit"
        Me.lblLoopBI2CVIDOffsetUnit.Size = New System.Drawing.Size(22, 13)
        Me.lblLoopBI2CVIDOffsetUnit.TabIndex = 44
        Me.lblLoopBI2CVIDOffsetUnit.Text = "mV"
        '
        'Label66
        '
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.Blue
        Me.Label66.Location = New System.Drawing.Point(39, 6)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(105, 36)
        Me.Label66.TabIndex = 52
        Me.Label66.Text = "Slow Slew Rate Selection (2Ah)"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopBI2CVIDOffset
        '
        Me.nudLoopBI2CVIDOffset.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBI2CVIDOffset.Location = New System.Drawing.Point(149, 96)
        Me.nudLoopBI2CVIDOffset.Maximum = New Decimal(New Integer() {635, 0, 0, 0})
        Me.nudLoopBI2CVIDOffset.Minimum = New Decimal(New Integer() {640, 0, 0, -2147483648})
        Me.nudLoopBI2CVIDOffset.Name = "nudLoopBI2CVIDOffset"
        Me.nudLoopBI2CVIDOffset.Size = New System.Drawing.Size(99, 20)
        Me.nudLoopBI2CVIDOffset.TabIndex = 4
        Me.nudLoopBI2CVIDOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label62
        '
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.Blue
        Me.Label62.Location = New System.Drawing.Point(30, 154)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(105, 35)
        Me.Label62.TabIndex = 77
        Me.Label62.Text = "Phase Shedding Method (53h)"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label60
        '
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Blue
        Me.Label60.Location = New System.Drawing.Point(3, 118)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(139, 30)
        Me.Label60.TabIndex = 80
        Me.Label60.Text = "All Call Address (0Fh)"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label61
        '
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Blue
        Me.Label61.Location = New System.Drawing.Point(24, 200)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(111, 28)
        Me.Label61.TabIndex = 79
        Me.Label61.Text = "VR_EN Neg Edge Response (55h)"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabLoopBNoI2CWorkPoint
        '
        Me.tabLoopBNoI2CWorkPoint.Controls.Add(Me.grpBLoopBWPSlewRate)
        Me.tabLoopBNoI2CWorkPoint.Controls.Add(Me.grpBLoopBWPVRSettlAlert)
        Me.tabLoopBNoI2CWorkPoint.Controls.Add(Me.grpBLoopBWpSlewTT)
        Me.tabLoopBNoI2CWorkPoint.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopBNoI2CWorkPoint.Name = "tabLoopBNoI2CWorkPoint"
        Me.tabLoopBNoI2CWorkPoint.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopBNoI2CWorkPoint.Size = New System.Drawing.Size(860, 559)
        Me.tabLoopBNoI2CWorkPoint.TabIndex = 4
        Me.tabLoopBNoI2CWorkPoint.Text = "SVID Emulator Work Point     "
        Me.tabLoopBNoI2CWorkPoint.UseVisualStyleBackColor = True
        '
        'grpBLoopBWPSlewRate
        '
        Me.grpBLoopBWPSlewRate.Controls.Add(Me.Label3)
        Me.grpBLoopBWPSlewRate.Controls.Add(Me.Panel10)
        Me.grpBLoopBWPSlewRate.Controls.Add(Me.Label4)
        Me.grpBLoopBWPSlewRate.Controls.Add(Me.Panel11)
        Me.grpBLoopBWPSlewRate.Controls.Add(Me.Label69)
        Me.grpBLoopBWPSlewRate.Controls.Add(Me.Panel22)
        Me.grpBLoopBWPSlewRate.Controls.Add(Me.Label70)
        Me.grpBLoopBWPSlewRate.Controls.Add(Me.Panel23)
        Me.grpBLoopBWPSlewRate.Controls.Add(Me.Label71)
        Me.grpBLoopBWPSlewRate.Controls.Add(Me.Panel24)
        Me.grpBLoopBWPSlewRate.Controls.Add(Me.Label72)
        Me.grpBLoopBWPSlewRate.Controls.Add(Me.Panel25)
        Me.grpBLoopBWPSlewRate.Controls.Add(Me.Label73)
        Me.grpBLoopBWPSlewRate.Controls.Add(Me.Panel26)
        Me.grpBLoopBWPSlewRate.Controls.Add(Me.Label74)
        Me.grpBLoopBWPSlewRate.Controls.Add(Me.Panel27)
        Me.grpBLoopBWPSlewRate.Enabled = False
        Me.grpBLoopBWPSlewRate.Location = New System.Drawing.Point(461, 222)
        Me.grpBLoopBWPSlewRate.Name = "grpBLoopBWPSlewRate"
        Me.grpBLoopBWPSlewRate.Size = New System.Drawing.Size(328, 288)
        Me.grpBLoopBWPSlewRate.TabIndex = 157
        Me.grpBLoopBWPSlewRate.TabStop = False
        Me.grpBLoopBWPSlewRate.Text = "WP_Slew Rate (57h/58h/59h/5Ah)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(10, 255)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 13)
        Me.Label3.TabIndex = 152
        Me.Label3.Text = "WP7 (5Ah) [2:0]"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.cboLoopBSRWp7)
        Me.Panel10.Location = New System.Drawing.Point(96, 250)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(190, 22)
        Me.Panel10.TabIndex = 153
        '
        'cboLoopBSRWp7
        '
        Me.cboLoopBSRWp7.BackColor = System.Drawing.Color.White
        Me.cboLoopBSRWp7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBSRWp7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSRWp7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBSRWp7.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBSRWp7.FormattingEnabled = True
        Me.cboLoopBSRWp7.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopBSRWp7.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBSRWp7.Name = "cboLoopBSRWp7"
        Me.cboLoopBSRWp7.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopBSRWp7.TabIndex = 78
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(10, 220)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 13)
        Me.Label4.TabIndex = 150
        Me.Label4.Text = "WP6 (5Ah) [6:4]"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.cboLoopBSRWp6)
        Me.Panel11.Location = New System.Drawing.Point(96, 215)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(190, 22)
        Me.Panel11.TabIndex = 151
        '
        'cboLoopBSRWp6
        '
        Me.cboLoopBSRWp6.BackColor = System.Drawing.Color.White
        Me.cboLoopBSRWp6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBSRWp6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSRWp6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBSRWp6.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBSRWp6.FormattingEnabled = True
        Me.cboLoopBSRWp6.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopBSRWp6.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBSRWp6.Name = "cboLoopBSRWp6"
        Me.cboLoopBSRWp6.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopBSRWp6.TabIndex = 78
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.Black
        Me.Label69.Location = New System.Drawing.Point(10, 186)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(82, 13)
        Me.Label69.TabIndex = 148
        Me.Label69.Text = "WP5 (59h) [2:0]"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel22
        '
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Controls.Add(Me.cboLoopBSRWp5)
        Me.Panel22.Location = New System.Drawing.Point(96, 181)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(190, 22)
        Me.Panel22.TabIndex = 149
        '
        'cboLoopBSRWp5
        '
        Me.cboLoopBSRWp5.BackColor = System.Drawing.Color.White
        Me.cboLoopBSRWp5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBSRWp5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSRWp5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBSRWp5.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBSRWp5.FormattingEnabled = True
        Me.cboLoopBSRWp5.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopBSRWp5.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBSRWp5.Name = "cboLoopBSRWp5"
        Me.cboLoopBSRWp5.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopBSRWp5.TabIndex = 78
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.Black
        Me.Label70.Location = New System.Drawing.Point(10, 155)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(82, 13)
        Me.Label70.TabIndex = 146
        Me.Label70.Text = "WP4 (59h) [6:4]"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel23
        '
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel23.Controls.Add(Me.cboLoopBSRWp4)
        Me.Panel23.Location = New System.Drawing.Point(96, 150)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(190, 22)
        Me.Panel23.TabIndex = 147
        '
        'cboLoopBSRWp4
        '
        Me.cboLoopBSRWp4.BackColor = System.Drawing.Color.White
        Me.cboLoopBSRWp4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBSRWp4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSRWp4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBSRWp4.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBSRWp4.FormattingEnabled = True
        Me.cboLoopBSRWp4.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopBSRWp4.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBSRWp4.Name = "cboLoopBSRWp4"
        Me.cboLoopBSRWp4.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopBSRWp4.TabIndex = 78
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.Black
        Me.Label71.Location = New System.Drawing.Point(10, 90)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(82, 13)
        Me.Label71.TabIndex = 144
        Me.Label71.Text = "WP2 (58h) [6:4]"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel24
        '
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel24.Controls.Add(Me.cboLoopBSRWp2)
        Me.Panel24.Location = New System.Drawing.Point(96, 85)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(190, 22)
        Me.Panel24.TabIndex = 145
        '
        'cboLoopBSRWp2
        '
        Me.cboLoopBSRWp2.BackColor = System.Drawing.Color.White
        Me.cboLoopBSRWp2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBSRWp2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSRWp2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBSRWp2.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBSRWp2.FormattingEnabled = True
        Me.cboLoopBSRWp2.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopBSRWp2.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBSRWp2.Name = "cboLoopBSRWp2"
        Me.cboLoopBSRWp2.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopBSRWp2.TabIndex = 78
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.Black
        Me.Label72.Location = New System.Drawing.Point(10, 57)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(82, 13)
        Me.Label72.TabIndex = 142
        Me.Label72.Text = "WP1 (57h) [2:0]"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel25
        '
        Me.Panel25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel25.Controls.Add(Me.cboLoopBSRWp1)
        Me.Panel25.Location = New System.Drawing.Point(96, 52)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(190, 22)
        Me.Panel25.TabIndex = 143
        '
        'cboLoopBSRWp1
        '
        Me.cboLoopBSRWp1.BackColor = System.Drawing.Color.White
        Me.cboLoopBSRWp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBSRWp1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSRWp1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBSRWp1.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBSRWp1.FormattingEnabled = True
        Me.cboLoopBSRWp1.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopBSRWp1.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBSRWp1.Name = "cboLoopBSRWp1"
        Me.cboLoopBSRWp1.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopBSRWp1.TabIndex = 78
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.Black
        Me.Label73.Location = New System.Drawing.Point(10, 121)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(82, 13)
        Me.Label73.TabIndex = 140
        Me.Label73.Text = "WP3 (58h) [2:0]"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel26
        '
        Me.Panel26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel26.Controls.Add(Me.cboLoopBSRWp3)
        Me.Panel26.Location = New System.Drawing.Point(96, 116)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(190, 22)
        Me.Panel26.TabIndex = 141
        '
        'cboLoopBSRWp3
        '
        Me.cboLoopBSRWp3.BackColor = System.Drawing.Color.White
        Me.cboLoopBSRWp3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBSRWp3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSRWp3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBSRWp3.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBSRWp3.FormattingEnabled = True
        Me.cboLoopBSRWp3.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopBSRWp3.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBSRWp3.Name = "cboLoopBSRWp3"
        Me.cboLoopBSRWp3.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopBSRWp3.TabIndex = 78
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.Black
        Me.Label74.Location = New System.Drawing.Point(10, 29)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(82, 13)
        Me.Label74.TabIndex = 138
        Me.Label74.Text = "WP0 (57h) [6:4]"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel27
        '
        Me.Panel27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel27.Controls.Add(Me.cboLoopBSRWp0)
        Me.Panel27.Location = New System.Drawing.Point(96, 24)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(190, 22)
        Me.Panel27.TabIndex = 139
        '
        'cboLoopBSRWp0
        '
        Me.cboLoopBSRWp0.BackColor = System.Drawing.Color.White
        Me.cboLoopBSRWp0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBSRWp0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSRWp0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBSRWp0.ForeColor = System.Drawing.Color.Black
        Me.cboLoopBSRWp0.FormattingEnabled = True
        Me.cboLoopBSRWp0.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopBSRWp0.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBSRWp0.Name = "cboLoopBSRWp0"
        Me.cboLoopBSRWp0.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopBSRWp0.TabIndex = 78
        '
        'grpBLoopBWPVRSettlAlert
        '
        Me.grpBLoopBWPVRSettlAlert.Controls.Add(Me.Label75)
        Me.grpBLoopBWPVRSettlAlert.Controls.Add(Me.Panel28)
        Me.grpBLoopBWPVRSettlAlert.Controls.Add(Me.Label76)
        Me.grpBLoopBWPVRSettlAlert.Controls.Add(Me.Panel29)
        Me.grpBLoopBWPVRSettlAlert.Controls.Add(Me.Label77)
        Me.grpBLoopBWPVRSettlAlert.Controls.Add(Me.Panel30)
        Me.grpBLoopBWPVRSettlAlert.Controls.Add(Me.Label78)
        Me.grpBLoopBWPVRSettlAlert.Controls.Add(Me.Panel31)
        Me.grpBLoopBWPVRSettlAlert.Controls.Add(Me.Label79)
        Me.grpBLoopBWPVRSettlAlert.Controls.Add(Me.Panel32)
        Me.grpBLoopBWPVRSettlAlert.Controls.Add(Me.Label80)
        Me.grpBLoopBWPVRSettlAlert.Controls.Add(Me.Panel33)
    End Sub

End Class
