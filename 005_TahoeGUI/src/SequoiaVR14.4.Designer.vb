Partial Class SequoiaVR14
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.cboLoopAIoutScaling.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAIoutScaling.FormattingEnabled = True
        Me.cboLoopAIoutScaling.Items.AddRange(New Object() {"100%", "97.50%", "95.00%", "92.50%", "90.00%", "87.50%", "85.00%", "82.50%", "80.00%", "77.50%", "75.00%", "72.50%", "70.00%", "67.50%", "65.00%", "62.50%"})
        Me.cboLoopAIoutScaling.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAIoutScaling.Name = "cboLoopAIoutScaling"
        Me.cboLoopAIoutScaling.Size = New System.Drawing.Size(123, 21)
        Me.cboLoopAIoutScaling.TabIndex = 5
        '
        'PanelcboLoopAAllCallAddress
        '
        Me.PanelcboLoopAAllCallAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAAllCallAddress.Controls.Add(Me.cboLoopAAllCallAddress)
        Me.PanelcboLoopAAllCallAddress.Location = New System.Drawing.Point(136, 135)
        Me.PanelcboLoopAAllCallAddress.Name = "PanelcboLoopAAllCallAddress"
        Me.PanelcboLoopAAllCallAddress.Size = New System.Drawing.Size(125, 23)
        Me.PanelcboLoopAAllCallAddress.TabIndex = 95
        '
        'cboLoopAAllCallAddress
        '
        Me.cboLoopAAllCallAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAAllCallAddress.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAllCallAddress.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAAllCallAddress.FormattingEnabled = True
        Me.cboLoopAAllCallAddress.Items.AddRange(New Object() {"No AllCall", "Addr 0xF", "Addr 0xE", "Both Addr 0xE & 0xF"})
        Me.cboLoopAAllCallAddress.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAAllCallAddress.Name = "cboLoopAAllCallAddress"
        Me.cboLoopAAllCallAddress.Size = New System.Drawing.Size(123, 21)
        Me.cboLoopAAllCallAddress.TabIndex = 4
        '
        'PanelcboLoopASetVidFastBehavior
        '
        Me.PanelcboLoopASetVidFastBehavior.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopASetVidFastBehavior.Controls.Add(Me.cboLoopASetVidFastBehavior)
        Me.PanelcboLoopASetVidFastBehavior.Location = New System.Drawing.Point(136, 188)
        Me.PanelcboLoopASetVidFastBehavior.Name = "PanelcboLoopASetVidFastBehavior"
        Me.PanelcboLoopASetVidFastBehavior.Size = New System.Drawing.Size(125, 23)
        Me.PanelcboLoopASetVidFastBehavior.TabIndex = 94
        '
        'cboLoopASetVidFastBehavior
        '
        Me.cboLoopASetVidFastBehavior.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopASetVidFastBehavior.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASetVidFastBehavior.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopASetVidFastBehavior.FormattingEnabled = True
        Me.cboLoopASetVidFastBehavior.Items.AddRange(New Object() {"Fast slew rate", "Slow slew rate"})
        Me.cboLoopASetVidFastBehavior.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopASetVidFastBehavior.Name = "cboLoopASetVidFastBehavior"
        Me.cboLoopASetVidFastBehavior.Size = New System.Drawing.Size(123, 21)
        Me.cboLoopASetVidFastBehavior.TabIndex = 85
        '
        'PanelcboLoopASetVid0vBehavior
        '
        Me.PanelcboLoopASetVid0vBehavior.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopASetVid0vBehavior.Controls.Add(Me.cboLoopASetVid0vBehavior)
        Me.PanelcboLoopASetVid0vBehavior.Location = New System.Drawing.Point(136, 161)
        Me.PanelcboLoopASetVid0vBehavior.Name = "PanelcboLoopASetVid0vBehavior"
        Me.PanelcboLoopASetVid0vBehavior.Size = New System.Drawing.Size(125, 23)
        Me.PanelcboLoopASetVid0vBehavior.TabIndex = 94
        '
        'cboLoopASetVid0vBehavior
        '
        Me.cboLoopASetVid0vBehavior.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopASetVid0vBehavior.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASetVid0vBehavior.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopASetVid0vBehavior.FormattingEnabled = True
        Me.cboLoopASetVid0vBehavior.Items.AddRange(New Object() {"Always used Decay", "Follow Command"})
        Me.cboLoopASetVid0vBehavior.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopASetVid0vBehavior.Name = "cboLoopASetVid0vBehavior"
        Me.cboLoopASetVid0vBehavior.Size = New System.Drawing.Size(123, 21)
        Me.cboLoopASetVid0vBehavior.TabIndex = 84
        '
        'Label287
        '
        Me.Label287.Location = New System.Drawing.Point(35, 246)
        Me.Label287.Name = "Label287"
        Me.Label287.Size = New System.Drawing.Size(96, 17)
        Me.Label287.TabIndex = 93
        Me.Label287.Text = "PwrIn Max (2Eh)"
        Me.Label287.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label288
        '
        Me.Label288.AutoSize = True
        Me.Label288.Location = New System.Drawing.Point(205, 247)
        Me.Label288.Name = "Label288"
        Me.Label288.Size = New System.Drawing.Size(18, 13)
        Me.Label288.TabIndex = 94
        Me.Label288.Text = "W"
        '
        'PanelcboLoopASRSlow
        '
        Me.PanelcboLoopASRSlow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopASRSlow.Controls.Add(Me.cboLoopASRSlow)
        Me.PanelcboLoopASRSlow.Location = New System.Drawing.Point(136, 50)
        Me.PanelcboLoopASRSlow.Name = "PanelcboLoopASRSlow"
        Me.PanelcboLoopASRSlow.Size = New System.Drawing.Size(70, 23)
        Me.PanelcboLoopASRSlow.TabIndex = 93
        '
        'cboLoopASRSlow
        '
        Me.cboLoopASRSlow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopASRSlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASRSlow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopASRSlow.FormattingEnabled = True
        Me.cboLoopASRSlow.Items.AddRange(New Object() {"1/2", "1/4", "1/8", "1/16"})
        Me.cboLoopASRSlow.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopASRSlow.Name = "cboLoopASRSlow"
        Me.cboLoopASRSlow.Size = New System.Drawing.Size(68, 21)
        Me.cboLoopASRSlow.TabIndex = 1
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(32, 222)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(98, 13)
        Me.Label43.TabIndex = 61
        Me.Label43.Text = "Iout Report Scaling"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopAPinMaxResolution
        '
        Me.txtLoopAPinMaxResolution.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopAPinMaxResolution.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAPinMaxResolution.Location = New System.Drawing.Point(136, 267)
        Me.txtLoopAPinMaxResolution.Name = "txtLoopAPinMaxResolution"
        Me.txtLoopAPinMaxResolution.ReadOnly = True
        Me.txtLoopAPinMaxResolution.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopAPinMaxResolution.TabIndex = 91
        Me.txtLoopAPinMaxResolution.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAPinMaxResolution
        '
        Me.lblLoopAPinMaxResolution.AutoSize = True
        Me.lblLoopAPinMaxResolution.Location = New System.Drawing.Point(21, 270)
        Me.lblLoopAPinMaxResolution.Name = "lblLoopAPinMaxResolution"
        Me.lblLoopAPinMaxResolution.Size = New System.Drawing.Size(110, 13)
        Me.lblLoopAPinMaxResolution.TabIndex = 90
        Me.lblLoopAPinMaxResolution.Text = "PwrIn Max Resolution"
        Me.lblLoopAPinMaxResolution.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopAPoutResolution
        '
        Me.txtLoopAPoutResolution.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLoopAPoutResolution.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAPoutResolution.Location = New System.Drawing.Point(136, 293)
        Me.txtLoopAPoutResolution.Name = "txtLoopAPoutResolution"
        Me.txtLoopAPoutResolution.ReadOnly = True
        Me.txtLoopAPoutResolution.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopAPoutResolution.TabIndex = 68
        Me.txtLoopAPoutResolution.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.Location = New System.Drawing.Point(21, 192)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(109, 13)
        Me.Label179.TabIndex = 82
        Me.Label179.Text = "SetVID Fast Behavior"
        Me.Label179.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label178
        '
        Me.Label178.AutoSize = True
        Me.Label178.Location = New System.Drawing.Point(17, 165)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(114, 13)
        Me.Label178.TabIndex = 83
        Me.Label178.Text = "SetVID to 0V Behavior"
        Me.Label178.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.Location = New System.Drawing.Point(51, 139)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(79, 13)
        Me.Label177.TabIndex = 86
        Me.Label177.Text = "All Call Address"
        Me.Label177.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAPoutResolution
        '
        Me.lblLoopAPoutResolution.AutoSize = True
        Me.lblLoopAPoutResolution.Location = New System.Drawing.Point(49, 296)
        Me.lblLoopAPoutResolution.Name = "lblLoopAPoutResolution"
        Me.lblLoopAPoutResolution.Size = New System.Drawing.Size(82, 13)
        Me.lblLoopAPoutResolution.TabIndex = 49
        Me.lblLoopAPoutResolution.Text = "Pout Resolution"
        Me.lblLoopAPoutResolution.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopATolerance
        '
        Me.nudLoopATolerance.Location = New System.Drawing.Point(136, 107)
        Me.nudLoopATolerance.Name = "nudLoopATolerance"
        Me.nudLoopATolerance.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopATolerance.TabIndex = 4
        Me.nudLoopATolerance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopATolerance.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(205, 110)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(22, 13)
        Me.Label28.TabIndex = 37
        Me.Label28.Text = "mV"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(44, 110)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(87, 13)
        Me.Label29.TabIndex = 36
        Me.Label29.Text = "Tolerance (27h)"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopATempMax
        '
        Me.nudLoopATempMax.Location = New System.Drawing.Point(136, 79)
        Me.nudLoopATempMax.Name = "nudLoopATempMax"
        Me.nudLoopATempMax.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopATempMax.TabIndex = 3
        Me.nudLoopATempMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopATempMax.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(205, 82)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(18, 13)
        Me.Label26.TabIndex = 34
        Me.Label26.Text = "°C"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(44, 72)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(91, 35)
        Me.Label27.TabIndex = 33
        Me.Label27.Text = "Temp Max (22h) VR_HOT"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(206, 55)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(57, 13)
        Me.Label23.TabIndex = 29
        Me.Label23.Text = "of SR-Fast"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(18, 54)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(116, 13)
        Me.Label22.TabIndex = 28
        Me.Label22.Text = "SR-Slow Setting (25h)"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopASRFast
        '
        Me.nudLoopASRFast.Location = New System.Drawing.Point(136, 22)
        Me.nudLoopASRFast.Maximum = New Decimal(New Integer() {55, 0, 0, 0})
        Me.nudLoopASRFast.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopASRFast.Name = "nudLoopASRFast"
        Me.nudLoopASRFast.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopASRFast.TabIndex = 0
        Me.nudLoopASRFast.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopASRFast.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(205, 25)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(38, 13)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "mV/us"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(57, 25)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(77, 13)
        Me.Label21.TabIndex = 23
        Me.Label21.Text = "SR-Fast (24h)"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabLoopASVIDEmulator
        '
        Me.tabLoopASVIDEmulator.Controls.Add(Me.PanelcboLoopAHcActive)
        Me.tabLoopASVIDEmulator.Controls.Add(Me.Label324)
        Me.tabLoopASVIDEmulator.Controls.Add(Me.Label325)
        Me.tabLoopASVIDEmulator.Controls.Add(Me.txtLoopAActualPinAlert)
        Me.tabLoopASVIDEmulator.Controls.Add(Me.Label326)
        Me.tabLoopASVIDEmulator.Controls.Add(Me.Label327)
        Me.tabLoopASVIDEmulator.Controls.Add(Me.Label328)
        Me.tabLoopASVIDEmulator.Controls.Add(Me.nudLoopAPinAlertAdd)
        Me.tabLoopASVIDEmulator.Controls.Add(Me.Label329)
        Me.tabLoopASVIDEmulator.Controls.Add(Me.Label330)
        Me.tabLoopASVIDEmulator.Controls.Add(Me.nudLoopAPinAlert)
        Me.tabLoopASVIDEmulator.Controls.Add(Me.Label180)
        Me.tabLoopASVIDEmulator.Controls.Add(Me.txtLoopAI2cVid)
        Me.tabLoopASVIDEmulator.Controls.Add(Me.Label47)
        Me.tabLoopASVIDEmulator.Controls.Add(Me.grpLoopAI2CMultiVRConfig)
        Me.tabLoopASVIDEmulator.Controls.Add(Me.chkLoopAI2CEnabledWrite)
        Me.tabLoopASVIDEmulator.Controls.Add(Me.pnlLoopAi2c)
        Me.tabLoopASVIDEmulator.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopASVIDEmulator.Name = "tabLoopASVIDEmulator"
        Me.tabLoopASVIDEmulator.Size = New System.Drawing.Size(868, 557)
        Me.tabLoopASVIDEmulator.TabIndex = 2
        Me.tabLoopASVIDEmulator.Text = "SVID Emulator Through I2C     "
        Me.tabLoopASVIDEmulator.UseVisualStyleBackColor = True
        '
        'PanelcboLoopAHcActive
        '
        Me.PanelcboLoopAHcActive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAHcActive.Controls.Add(Me.cboLoopAHcActive)
        Me.PanelcboLoopAHcActive.Location = New System.Drawing.Point(583, 313)
        Me.PanelcboLoopAHcActive.Name = "PanelcboLoopAHcActive"
        Me.PanelcboLoopAHcActive.Size = New System.Drawing.Size(135, 23)
        Me.PanelcboLoopAHcActive.TabIndex = 190
        '
        'cboLoopAHcActive
        '
        Me.cboLoopAHcActive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAHcActive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAHcActive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAHcActive.FormattingEnabled = True
        Me.cboLoopAHcActive.Items.AddRange(New Object() {"Not Active", "Active"})
        Me.cboLoopAHcActive.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAHcActive.Name = "cboLoopAHcActive"
        Me.cboLoopAHcActive.Size = New System.Drawing.Size(133, 21)
        Me.cboLoopAHcActive.TabIndex = 187
        '
        'Label324
        '
        Me.Label324.AutoSize = True
        Me.Label324.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label324.ForeColor = System.Drawing.Color.Blue
        Me.Label324.Location = New System.Drawing.Point(467, 319)
        Me.Label324.Name = "Label324"
        Me.Label324.Size = New System.Drawing.Size(109, 13)
        Me.Label324.TabIndex = 188
        Me.Label324.Text = "HC Active(2Ah[6])"
        Me.Label324.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label325
        '
        Me.Label325.AutoSize = True
        Me.Label325.Location = New System.Drawing.Point(687, 292)
        Me.Label325.Name = "Label325"
        Me.Label325.Size = New System.Drawing.Size(18, 13)
        Me.Label325.TabIndex = 186
        Me.Label325.Text = "W"
        '
        'txtLoopAActualPinAlert
        '
        Me.txtLoopAActualPinAlert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAActualPinAlert.Location = New System.Drawing.Point(585, 288)
        Me.txtLoopAActualPinAlert.Name = "txtLoopAActualPinAlert"
        Me.txtLoopAActualPinAlert.ReadOnly = True
        Me.txtLoopAActualPinAlert.Size = New System.Drawing.Size(99, 20)
        Me.txtLoopAActualPinAlert.TabIndex = 185
        Me.txtLoopAActualPinAlert.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label326
        '
        Me.Label326.AutoSize = True
        Me.Label326.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label326.ForeColor = System.Drawing.Color.Blue
        Me.Label326.Location = New System.Drawing.Point(483, 292)
        Me.Label326.Name = "Label326"
        Me.Label326.Size = New System.Drawing.Size(95, 13)
        Me.Label326.TabIndex = 184
        Me.Label326.Text = "Actual Pin Alert"
        Me.Label326.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label327
        '
        Me.Label327.AutoSize = True
        Me.Label327.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label327.ForeColor = System.Drawing.Color.Blue
        Me.Label327.Location = New System.Drawing.Point(450, 261)
        Me.Label327.Name = "Label327"
        Me.Label327.Size = New System.Drawing.Size(128, 13)
        Me.Label327.TabIndex = 182
        Me.Label327.Text = "PwrIn Alert Add (52h)"
        Me.Label327.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label328
        '
        Me.Label328.AutoSize = True
        Me.Label328.Location = New System.Drawing.Point(687, 261)
        Me.Label328.Name = "Label328"
        Me.Label328.Size = New System.Drawing.Size(18, 13)
        Me.Label328.TabIndex = 183
        Me.Label328.Text = "W"
        '
        'nudLoopAPinAlertAdd
        '
        Me.nudLoopAPinAlertAdd.Increment = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudLoopAPinAlertAdd.Location = New System.Drawing.Point(585, 258)
        Me.nudLoopAPinAlertAdd.Maximum = New Decimal(New Integer() {1020, 0, 0, 0})
        Me.nudLoopAPinAlertAdd.Name = "nudLoopAPinAlertAdd"
        Me.nudLoopAPinAlertAdd.Size = New System.Drawing.Size(99, 20)
        Me.nudLoopAPinAlertAdd.TabIndex = 181
        Me.nudLoopAPinAlertAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label329
        '
        Me.Label329.AutoSize = True
        Me.Label329.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label329.ForeColor = System.Drawing.Color.Blue
        Me.Label329.Location = New System.Drawing.Point(475, 232)
        Me.Label329.Name = "Label329"
        Me.Label329.Size = New System.Drawing.Size(102, 13)
        Me.Label329.TabIndex = 179
        Me.Label329.Text = "PwrIn Alert (2Fh)"
        Me.Label329.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label330
        '
        Me.Label330.AutoSize = True
        Me.Label330.Location = New System.Drawing.Point(687, 231)
        Me.Label330.Name = "Label330"
        Me.Label330.Size = New System.Drawing.Size(18, 13)
        Me.Label330.TabIndex = 180
        Me.Label330.Text = "W"
        '
        'nudLoopAPinAlert
        '
        Me.nudLoopAPinAlert.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAPinAlert.Location = New System.Drawing.Point(585, 228)
        Me.nudLoopAPinAlert.Maximum = New Decimal(New Integer() {510, 0, 0, 0})
        Me.nudLoopAPinAlert.Name = "nudLoopAPinAlert"
        Me.nudLoopAPinAlert.Size = New System.Drawing.Size(99, 20)
        Me.nudLoopAPinAlert.TabIndex = 178
        Me.nudLoopAPinAlert.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label180.ForeColor = System.Drawing.Color.Blue
        Me.Label180.Location = New System.Drawing.Point(45, 55)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(122, 13)
        Me.Label180.TabIndex = 77
        Me.Label180.Text = "VID_SETTING (31h)"
        Me.Label180.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopAI2cVid
        '
        Me.txtLoopAI2cVid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAI2cVid.Enabled = False
        Me.txtLoopAI2cVid.Location = New System.Drawing.Point(169, 52)
        Me.txtLoopAI2cVid.Name = "txtLoopAI2cVid"
        Me.txtLoopAI2cVid.Size = New System.Drawing.Size(99, 20)
        Me.txtLoopAI2cVid.TabIndex = 48
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(270, 56)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(14, 13)
        Me.Label47.TabIndex = 49
        Me.Label47.Text = "V"
        '
        'grpLoopAI2CMultiVRConfig
        '
        Me.grpLoopAI2CMultiVRConfig.Controls.Add(Me.lblLoopAb3FastPsysLoopUses)
        Me.grpLoopAI2CMultiVRConfig.Controls.Add(Me.lblLoopAb2FastPsysLoopUses)
        Me.grpLoopAI2CMultiVRConfig.Controls.Add(Me.Panel1cboLoopAb3FastPsysLoopUses)
        Me.grpLoopAI2CMultiVRConfig.Controls.Add(Me.PanelcboLoopAb2FastPsysLoopUses)
        Me.grpLoopAI2CMultiVRConfig.Controls.Add(Me.Label44)
        Me.grpLoopAI2CMultiVRConfig.Controls.Add(Me.PanelcboLoopALockVid)
        Me.grpLoopAI2CMultiVRConfig.Controls.Add(Me.PanelcboLoopASetVid0v)
        Me.grpLoopAI2CMultiVRConfig.Controls.Add(Me.Label46)
        Me.grpLoopAI2CMultiVRConfig.Enabled = False
        Me.grpLoopAI2CMultiVRConfig.Location = New System.Drawing.Point(428, 83)
        Me.grpLoopAI2CMultiVRConfig.Name = "grpLoopAI2CMultiVRConfig"
        Me.grpLoopAI2CMultiVRConfig.Size = New System.Drawing.Size(328, 139)
        Me.grpLoopAI2CMultiVRConfig.TabIndex = 8
        Me.grpLoopAI2CMultiVRConfig.TabStop = False
        Me.grpLoopAI2CMultiVRConfig.Text = "Multi-VR Config (34h)"
        '
        'lblLoopAb3FastPsysLoopUses
        '
        Me.lblLoopAb3FastPsysLoopUses.AutoSize = True
        Me.lblLoopAb3FastPsysLoopUses.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAb3FastPsysLoopUses.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAb3FastPsysLoopUses.Location = New System.Drawing.Point(7, 109)
        Me.lblLoopAb3FastPsysLoopUses.Name = "lblLoopAb3FastPsysLoopUses"
        Me.lblLoopAb3FastPsysLoopUses.Size = New System.Drawing.Size(147, 13)
        Me.lblLoopAb3FastPsysLoopUses.TabIndex = 191
        Me.lblLoopAb3FastPsysLoopUses.Text = "b3: Fast Psys Loop Uses"
        Me.lblLoopAb3FastPsysLoopUses.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAb2FastPsysLoopUses
        '
        Me.lblLoopAb2FastPsysLoopUses.AutoSize = True
        Me.lblLoopAb2FastPsysLoopUses.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAb2FastPsysLoopUses.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAb2FastPsysLoopUses.Location = New System.Drawing.Point(7, 82)
        Me.lblLoopAb2FastPsysLoopUses.Name = "lblLoopAb2FastPsysLoopUses"
        Me.lblLoopAb2FastPsysLoopUses.Size = New System.Drawing.Size(147, 13)
        Me.lblLoopAb2FastPsysLoopUses.TabIndex = 191
        Me.lblLoopAb2FastPsysLoopUses.Text = "b2: Fast Psys Loop Uses"
        Me.lblLoopAb2FastPsysLoopUses.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1cboLoopAb3FastPsysLoopUses
        '
        Me.Panel1cboLoopAb3FastPsysLoopUses.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1cboLoopAb3FastPsysLoopUses.Controls.Add(Me.cboLoopAb3FastPsysLoopUses)
        Me.Panel1cboLoopAb3FastPsysLoopUses.Location = New System.Drawing.Point(159, 104)
        Me.Panel1cboLoopAb3FastPsysLoopUses.Name = "Panel1cboLoopAb3FastPsysLoopUses"
        Me.Panel1cboLoopAb3FastPsysLoopUses.Size = New System.Drawing.Size(135, 23)
        Me.Panel1cboLoopAb3FastPsysLoopUses.TabIndex = 192
        '
        'cboLoopAb3FastPsysLoopUses
        '
        Me.cboLoopAb3FastPsysLoopUses.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAb3FastPsysLoopUses.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAb3FastPsysLoopUses.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAb3FastPsysLoopUses.FormattingEnabled = True
        Me.cboLoopAb3FastPsysLoopUses.Items.AddRange(New Object() {"Psys", "Vsys"})
        Me.cboLoopAb3FastPsysLoopUses.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAb3FastPsysLoopUses.Name = "cboLoopAb3FastPsysLoopUses"
        Me.cboLoopAb3FastPsysLoopUses.Size = New System.Drawing.Size(133, 21)
        Me.cboLoopAb3FastPsysLoopUses.TabIndex = 1
        '
        'PanelcboLoopAb2FastPsysLoopUses
        '
        Me.PanelcboLoopAb2FastPsysLoopUses.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAb2FastPsysLoopUses.Controls.Add(Me.cboLoopAb2FastPsysLoopUses)
        Me.PanelcboLoopAb2FastPsysLoopUses.Location = New System.Drawing.Point(159, 76)
        Me.PanelcboLoopAb2FastPsysLoopUses.Name = "PanelcboLoopAb2FastPsysLoopUses"
        Me.PanelcboLoopAb2FastPsysLoopUses.Size = New System.Drawing.Size(135, 23)
        Me.PanelcboLoopAb2FastPsysLoopUses.TabIndex = 192
        '
        'cboLoopAb2FastPsysLoopUses
        '
        Me.cboLoopAb2FastPsysLoopUses.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAb2FastPsysLoopUses.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAb2FastPsysLoopUses.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAb2FastPsysLoopUses.FormattingEnabled = True
        Me.cboLoopAb2FastPsysLoopUses.Items.AddRange(New Object() {"Psys", "Vsys"})
        Me.cboLoopAb2FastPsysLoopUses.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAb2FastPsysLoopUses.Name = "cboLoopAb2FastPsysLoopUses"
        Me.cboLoopAb2FastPsysLoopUses.Size = New System.Drawing.Size(133, 21)
        Me.cboLoopAb2FastPsysLoopUses.TabIndex = 1
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Blue
        Me.Label44.Location = New System.Drawing.Point(49, 49)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(104, 13)
        Me.Label44.TabIndex = 55
        Me.Label44.Text = "b1: Lock VID/PS"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelcboLoopALockVid
        '
        Me.PanelcboLoopALockVid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopALockVid.Controls.Add(Me.cboLoopALockVid)
        Me.PanelcboLoopALockVid.Location = New System.Drawing.Point(159, 47)
        Me.PanelcboLoopALockVid.Name = "PanelcboLoopALockVid"
        Me.PanelcboLoopALockVid.Size = New System.Drawing.Size(135, 23)
        Me.PanelcboLoopALockVid.TabIndex = 190
        '
        'cboLoopALockVid
        '
        Me.cboLoopALockVid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopALockVid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopALockVid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopALockVid.FormattingEnabled = True
        Me.cboLoopALockVid.Items.AddRange(New Object() {"Unlocked", "Locked"})
        Me.cboLoopALockVid.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopALockVid.Name = "cboLoopALockVid"
        Me.cboLoopALockVid.Size = New System.Drawing.Size(133, 21)
        Me.cboLoopALockVid.TabIndex = 1
        '
        'PanelcboLoopASetVid0v
        '
        Me.PanelcboLoopASetVid0v.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopASetVid0v.Controls.Add(Me.cboLoopASetVid0v)
        Me.PanelcboLoopASetVid0v.Location = New System.Drawing.Point(159, 17)
        Me.PanelcboLoopASetVid0v.Name = "PanelcboLoopASetVid0v"
        Me.PanelcboLoopASetVid0v.Size = New System.Drawing.Size(135, 23)
        Me.PanelcboLoopASetVid0v.TabIndex = 190
        '
        'cboLoopASetVid0v
        '
        Me.cboLoopASetVid0v.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopASetVid0v.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASetVid0v.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopASetVid0v.FormattingEnabled = True
        Me.cboLoopASetVid0v.Items.AddRange(New Object() {"VR_Ready De-assert", "VR_Ready Assert"})
        Me.cboLoopASetVid0v.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopASetVid0v.Name = "cboLoopASetVid0v"
        Me.cboLoopASetVid0v.Size = New System.Drawing.Size(133, 21)
        Me.cboLoopASetVid0v.TabIndex = 0
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Blue
        Me.Label46.Location = New System.Drawing.Point(17, 23)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(136, 13)
        Me.Label46.TabIndex = 53
        Me.Label46.Text = "b0: When SetVID = 0V"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkLoopAI2CEnabledWrite
        '
        Me.chkLoopAI2CEnabledWrite.AutoSize = True
        Me.chkLoopAI2CEnabledWrite.Location = New System.Drawing.Point(310, 371)
        Me.chkLoopAI2CEnabledWrite.Name = "chkLoopAI2CEnabledWrite"
        Me.chkLoopAI2CEnabledWrite.Size = New System.Drawing.Size(131, 17)
        Me.chkLoopAI2CEnabledWrite.TabIndex = 10
        Me.chkLoopAI2CEnabledWrite.Text = "Enable Write Function"
        Me.chkLoopAI2CEnabledWrite.UseVisualStyleBackColor = True
        '
        'pnlLoopAi2c
        '
        Me.pnlLoopAi2c.Controls.Add(Me.lblLoopAI2CSRSlow)
        Me.pnlLoopAi2c.Controls.Add(Me.lblLoopAI2CVoutMax)
        Me.pnlLoopAi2c.Controls.Add(Me.lblLoopAI2CPowerState)
        Me.pnlLoopAi2c.Controls.Add(Me.PanelcboLoopANegvrenAct)
        Me.pnlLoopAi2c.Controls.Add(Me.lblLoopAI2CVIDOffset)
        Me.pnlLoopAi2c.Controls.Add(Me.PanelcboLoopAPhshedAct)
        Me.pnlLoopAi2c.Controls.Add(Me.lblLoopAI2CVoutMaxUnit)
        Me.pnlLoopAi2c.Controls.Add(Me.PanelcboLoopAAllCallAct)
        Me.pnlLoopAi2c.Controls.Add(Me.PanelcboLoopAI2CPowerState)
        Me.pnlLoopAi2c.Controls.Add(Me.PanelcboLoopAI2CVoutMax)
        Me.pnlLoopAi2c.Controls.Add(Me.PanelcboLoopAI2CSlewRateSlow)
        Me.pnlLoopAi2c.Controls.Add(Me.lblLoopAI2CVIDOffsetUnit)
        Me.pnlLoopAi2c.Controls.Add(Me.nudLoopAI2CVidOffset)
        Me.pnlLoopAi2c.Controls.Add(Me.Label65)
        Me.pnlLoopAi2c.Controls.Add(Me.Label59)
        Me.pnlLoopAi2c.Controls.Add(Me.lblLoopAHcActive)
        Me.pnlLoopAi2c.Enabled = False
        Me.pnlLoopAi2c.Location = New System.Drawing.Point(24, 83)
        Me.pnlLoopAi2c.Name = "pnlLoopAi2c"
        Me.pnlLoopAi2c.Size = New System.Drawing.Size(387, 238)
        Me.pnlLoopAi2c.TabIndex = 73
        '
        'lblLoopAI2CSRSlow
        '
        Me.lblLoopAI2CSRSlow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAI2CSRSlow.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAI2CSRSlow.Location = New System.Drawing.Point(35, 8)
        Me.lblLoopAI2CSRSlow.Name = "lblLoopAI2CSRSlow"
        Me.lblLoopAI2CSRSlow.Size = New System.Drawing.Size(105, 36)
        Me.lblLoopAI2CSRSlow.TabIndex = 36
        Me.lblLoopAI2CSRSlow.Text = "Slow Slew Rate Selection (2Ah)"
        Me.lblLoopAI2CSRSlow.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAI2CVoutMax
        '
        Me.lblLoopAI2CVoutMax.AutoSize = True
        Me.lblLoopAI2CVoutMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAI2CVoutMax.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAI2CVoutMax.Location = New System.Drawing.Point(44, 46)
        Me.lblLoopAI2CVoutMax.Name = "lblLoopAI2CVoutMax"
        Me.lblLoopAI2CVoutMax.Size = New System.Drawing.Size(93, 13)
        Me.lblLoopAI2CVoutMax.TabIndex = 38
        Me.lblLoopAI2CVoutMax.Text = "Vout Max (30h)"
        Me.lblLoopAI2CVoutMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAI2CPowerState
        '
        Me.lblLoopAI2CPowerState.AutoSize = True
        Me.lblLoopAI2CPowerState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAI2CPowerState.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAI2CPowerState.Location = New System.Drawing.Point(30, 72)
        Me.lblLoopAI2CPowerState.Name = "lblLoopAI2CPowerState"
        Me.lblLoopAI2CPowerState.Size = New System.Drawing.Size(109, 13)
        Me.lblLoopAI2CPowerState.TabIndex = 40
        Me.lblLoopAI2CPowerState.Text = "Power State (32h)"
        Me.lblLoopAI2CPowerState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelcboLoopANegvrenAct
        '
        Me.PanelcboLoopANegvrenAct.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopANegvrenAct.Controls.Add(Me.cboLoopANegvrenAct)
        Me.PanelcboLoopANegvrenAct.Location = New System.Drawing.Point(150, 195)
        Me.PanelcboLoopANegvrenAct.Name = "PanelcboLoopANegvrenAct"
        Me.PanelcboLoopANegvrenAct.Size = New System.Drawing.Size(133, 23)
        Me.PanelcboLoopANegvrenAct.TabIndex = 190
        '
        'cboLoopANegvrenAct
        '
        Me.cboLoopANegvrenAct.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopANegvrenAct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopANegvrenAct.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopANegvrenAct.FormattingEnabled = True
        Me.cboLoopANegvrenAct.Items.AddRange(New Object() {"Decay", "Other Method"})
        Me.cboLoopANegvrenAct.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopANegvrenAct.Name = "cboLoopANegvrenAct"
        Me.cboLoopANegvrenAct.Size = New System.Drawing.Size(131, 21)
        Me.cboLoopANegvrenAct.TabIndex = 70
        '
        'lblLoopAI2CVIDOffset
        '
        Me.lblLoopAI2CVIDOffset.AutoSize = True
        Me.lblLoopAI2CVIDOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAI2CVIDOffset.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAI2CVIDOffset.Location = New System.Drawing.Point(39, 97)
        Me.lblLoopAI2CVIDOffset.Name = "lblLoopAI2CVIDOffset"
        Me.lblLoopAI2CVIDOffset.Size = New System.Drawing.Size(99, 13)
        Me.lblLoopAI2CVIDOffset.TabIndex = 42
        Me.lblLoopAI2CVIDOffset.Text = "VID Offset (33h)"
        Me.lblLoopAI2CVIDOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelcboLoopAPhshedAct
        '
        Me.PanelcboLoopAPhshedAct.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAPhshedAct.Controls.Add(Me.cboLoopAPhshedAct)
        Me.PanelcboLoopAPhshedAct.Location = New System.Drawing.Point(149, 157)
        Me.PanelcboLoopAPhshedAct.Name = "PanelcboLoopAPhshedAct"
        Me.PanelcboLoopAPhshedAct.Size = New System.Drawing.Size(153, 23)
        Me.PanelcboLoopAPhshedAct.TabIndex = 190
        '
        'cboLoopAPhshedAct
        '
        Me.cboLoopAPhshedAct.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAPhshedAct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAPhshedAct.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAPhshedAct.FormattingEnabled = True
        Me.cboLoopAPhshedAct.Items.AddRange(New Object() {"Automatic", "Manual", "Disabled"})
        Me.cboLoopAPhshedAct.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAPhshedAct.Name = "cboLoopAPhshedAct"
        Me.cboLoopAPhshedAct.Size = New System.Drawing.Size(151, 21)
        Me.cboLoopAPhshedAct.TabIndex = 75
        '
        'lblLoopAI2CVoutMaxUnit
        '
        Me.lblLoopAI2CVoutMaxUnit.AutoSize = True
        Me.lblLoopAI2CVoutMaxUnit.Location = New System.Drawing.Point(252, 45)
        Me.lblLoopAI2CVoutMaxUnit.Name = "lblLoopAI2CVoutMaxUnit"
        Me.lblLoopAI2CVoutMaxUnit.Size = New System.Drawing.Size(14, 13)
        Me.lblLoopAI2CVoutMaxUnit.TabIndex = 43
        Me.lblLoopAI2CVoutMaxUnit.Text = "V"
        '
        'PanelcboLoopAAllCallAct
        '
        Me.PanelcboLoopAAllCallAct.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAAllCallAct.Controls.Add(Me.cboLoopAAllCallAct)
        Me.PanelcboLoopAAllCallAct.Location = New System.Drawing.Point(150, 124)
        Me.PanelcboLoopAAllCallAct.Name = "PanelcboLoopAAllCallAct"
        Me.PanelcboLoopAAllCallAct.Size = New System.Drawing.Size(153, 23)
        Me.PanelcboLoopAAllCallAct.TabIndex = 190
        '
        'cboLoopAAllCallAct
        '
        Me.cboLoopAAllCallAct.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAAllCallAct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAllCallAct.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAAllCallAct.FormattingEnabled = True
        Me.cboLoopAAllCallAct.Items.AddRange(New Object() {"No all call", "Addr 0xF", "Addr 0xE", "Addr 0xE and 0xF"})
        Me.cboLoopAAllCallAct.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAAllCallAct.Name = "cboLoopAAllCallAct"
        Me.cboLoopAAllCallAct.Size = New System.Drawing.Size(151, 21)
        Me.cboLoopAAllCallAct.TabIndex = 76
        '
        'PanelcboLoopAI2CPowerState
        '
        Me.PanelcboLoopAI2CPowerState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAI2CPowerState.Controls.Add(Me.cboLoopAI2CPowerState)
        Me.PanelcboLoopAI2CPowerState.Location = New System.Drawing.Point(150, 67)
        Me.PanelcboLoopAI2CPowerState.Name = "PanelcboLoopAI2CPowerState"
        Me.PanelcboLoopAI2CPowerState.Size = New System.Drawing.Size(100, 23)
        Me.PanelcboLoopAI2CPowerState.TabIndex = 190
        '
        'cboLoopAI2CPowerState
        '
        Me.cboLoopAI2CPowerState.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAI2CPowerState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2CPowerState.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAI2CPowerState.FormattingEnabled = True
        Me.cboLoopAI2CPowerState.Items.AddRange(New Object() {"PS0", "PS1", "PS2", "PS3", "PS4"})
        Me.cboLoopAI2CPowerState.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAI2CPowerState.Name = "cboLoopAI2CPowerState"
        Me.cboLoopAI2CPowerState.Size = New System.Drawing.Size(98, 21)
        Me.cboLoopAI2CPowerState.TabIndex = 3
        '
        'PanelcboLoopAI2CVoutMax
        '
        Me.PanelcboLoopAI2CVoutMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAI2CVoutMax.Controls.Add(Me.cboLoopAI2CVoutMax)
        Me.PanelcboLoopAI2CVoutMax.Location = New System.Drawing.Point(150, 39)
        Me.PanelcboLoopAI2CVoutMax.Name = "PanelcboLoopAI2CVoutMax"
        Me.PanelcboLoopAI2CVoutMax.Size = New System.Drawing.Size(100, 23)
        Me.PanelcboLoopAI2CVoutMax.TabIndex = 190
        '
        'cboLoopAI2CVoutMax
        '
        Me.cboLoopAI2CVoutMax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAI2CVoutMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2CVoutMax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAI2CVoutMax.FormattingEnabled = True
        Me.cboLoopAI2CVoutMax.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAI2CVoutMax.Name = "cboLoopAI2CVoutMax"
        Me.cboLoopAI2CVoutMax.Size = New System.Drawing.Size(98, 21)
        Me.cboLoopAI2CVoutMax.TabIndex = 2
        '
        'PanelcboLoopAI2CSlewRateSlow
        '
        Me.PanelcboLoopAI2CSlewRateSlow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAI2CSlewRateSlow.Controls.Add(Me.cboLoopAI2CSlewRateSlow)
        Me.PanelcboLoopAI2CSlewRateSlow.Location = New System.Drawing.Point(151, 10)
        Me.PanelcboLoopAI2CSlewRateSlow.Name = "PanelcboLoopAI2CSlewRateSlow"
        Me.PanelcboLoopAI2CSlewRateSlow.Size = New System.Drawing.Size(100, 23)
        Me.PanelcboLoopAI2CSlewRateSlow.TabIndex = 189
        '
        'cboLoopAI2CSlewRateSlow
        '
        Me.cboLoopAI2CSlewRateSlow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAI2CSlewRateSlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2CSlewRateSlow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAI2CSlewRateSlow.FormattingEnabled = True
        Me.cboLoopAI2CSlewRateSlow.Items.AddRange(New Object() {"1/2 of SR-Fast", "1/4 of SR-Fast", "1/8 of SR-Fast", "1/16 of SR-Fast"})
        Me.cboLoopAI2CSlewRateSlow.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAI2CSlewRateSlow.Name = "cboLoopAI2CSlewRateSlow"
        Me.cboLoopAI2CSlewRateSlow.Size = New System.Drawing.Size(98, 21)
        Me.cboLoopAI2CSlewRateSlow.TabIndex = 1
        '
        'lblLoopAI2CVIDOffsetUnit
        '
        Me.lblLoopAI2CVIDOffsetUnit.AutoSize = True
        Me.lblLoopAI2CVIDOffsetUnit.Location = New System.Drawing.Point(252, 97)
        Me.lblLoopAI2CVIDOffsetUnit.Name = "lblLoopAI2CVIDOffsetUnit"
        Me.lblLoopAI2CVIDOffsetUnit.Size = New System.Drawing.Size(22, 13)
        Me.lblLoopAI2CVIDOffsetUnit.TabIndex = 44
        Me.lblLoopAI2CVIDOffsetUnit.Text = "mV"
        '
        'nudLoopAI2CVidOffset
        '
        Me.nudLoopAI2CVidOffset.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAI2CVidOffset.Location = New System.Drawing.Point(150, 95)
        Me.nudLoopAI2CVidOffset.Maximum = New Decimal(New Integer() {635, 0, 0, 0})
        Me.nudLoopAI2CVidOffset.Minimum = New Decimal(New Integer() {640, 0, 0, -2147483648})
        Me.nudLoopAI2CVidOffset.Name = "nudLoopAI2CVidOffset"
        Me.nudLoopAI2CVidOffset.Size = New System.Drawing.Size(99, 20)
        Me.nudLoopAI2CVidOffset.TabIndex = 4
        Me.nudLoopAI2CVidOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label65
        '
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.Blue
        Me.Label65.Location = New System.Drawing.Point(6, 156)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(131, 27)
        Me.Label65.TabIndex = 67
        Me.Label65.Text = "Phase Shedding Method (53h)"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Blue
        Me.Label59.Location = New System.Drawing.Point(12, 128)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(128, 13)
        Me.Label59.TabIndex = 74
        Me.Label59.Text = "All Call Address (0Fh)"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAHcActive
        '
        Me.lblLoopAHcActive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAHcActive.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAHcActive.Location = New System.Drawing.Point(30, 188)
        Me.lblLoopAHcActive.Name = "lblLoopAHcActive"
        Me.lblLoopAHcActive.Size = New System.Drawing.Size(111, 34)
        Me.lblLoopAHcActive.TabIndex = 71
        Me.lblLoopAHcActive.Text = "VR_EN Neg Edge Response (55h)"
        Me.lblLoopAHcActive.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabLoopANoI2CWorkPoint
        '
        Me.tabLoopANoI2CWorkPoint.Controls.Add(Me.grpBLoopAWPSlewRate)
        Me.tabLoopANoI2CWorkPoint.Controls.Add(Me.grpBLoopAWPVRSettlAlert)
        Me.tabLoopANoI2CWorkPoint.Controls.Add(Me.grpBLoopAWpSlewTT)
        Me.tabLoopANoI2CWorkPoint.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopANoI2CWorkPoint.Name = "tabLoopANoI2CWorkPoint"
        Me.tabLoopANoI2CWorkPoint.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopANoI2CWorkPoint.Size = New System.Drawing.Size(868, 557)
        Me.tabLoopANoI2CWorkPoint.TabIndex = 4
        Me.tabLoopANoI2CWorkPoint.Text = "SVID Emulator Work Point     "
        Me.tabLoopANoI2CWorkPoint.UseVisualStyleBackColor = True
        '
        'grpBLoopAWPSlewRate
        '
        Me.grpBLoopAWPSlewRate.Controls.Add(Me.Label45)
        Me.grpBLoopAWPSlewRate.Controls.Add(Me.Panel35)
        Me.grpBLoopAWPSlewRate.Controls.Add(Me.Label49)
        Me.grpBLoopAWPSlewRate.Controls.Add(Me.Panel36)
        Me.grpBLoopAWPSlewRate.Controls.Add(Me.Label50)
        Me.grpBLoopAWPSlewRate.Controls.Add(Me.Panel37)
        Me.grpBLoopAWPSlewRate.Controls.Add(Me.Label51)
        Me.grpBLoopAWPSlewRate.Controls.Add(Me.Panel38)
        Me.grpBLoopAWPSlewRate.Controls.Add(Me.Label53)
        Me.grpBLoopAWPSlewRate.Controls.Add(Me.Panel39)
        Me.grpBLoopAWPSlewRate.Controls.Add(Me.Label57)
        Me.grpBLoopAWPSlewRate.Controls.Add(Me.Panel40)
        Me.grpBLoopAWPSlewRate.Controls.Add(Me.Label63)
        Me.grpBLoopAWPSlewRate.Controls.Add(Me.Panel41)
        Me.grpBLoopAWPSlewRate.Controls.Add(Me.Label68)
        Me.grpBLoopAWPSlewRate.Controls.Add(Me.Panel42)
        Me.grpBLoopAWPSlewRate.Enabled = False
        Me.grpBLoopAWPSlewRate.Location = New System.Drawing.Point(437, 195)
        Me.grpBLoopAWPSlewRate.Name = "grpBLoopAWPSlewRate"
        Me.grpBLoopAWPSlewRate.Size = New System.Drawing.Size(328, 288)
        Me.grpBLoopAWPSlewRate.TabIndex = 154
        Me.grpBLoopAWPSlewRate.TabStop = False
        Me.grpBLoopAWPSlewRate.Text = "WP_Slew Rate (57h/58h/59h/5Ah)"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(10, 255)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(83, 13)
        Me.Label45.TabIndex = 152
        Me.Label45.Text = "WP7 (5Ah) [2:0]"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel35
        '
        Me.Panel35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel35.Controls.Add(Me.cboLoopASRWp7)
        Me.Panel35.Location = New System.Drawing.Point(96, 250)
        Me.Panel35.Name = "Panel35"
        Me.Panel35.Size = New System.Drawing.Size(190, 22)
        Me.Panel35.TabIndex = 153
        '
        'cboLoopASRWp7
        '
        Me.cboLoopASRWp7.BackColor = System.Drawing.Color.White
        Me.cboLoopASRWp7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopASRWp7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASRWp7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopASRWp7.ForeColor = System.Drawing.Color.Black
        Me.cboLoopASRWp7.FormattingEnabled = True
        Me.cboLoopASRWp7.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopASRWp7.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopASRWp7.Name = "cboLoopASRWp7"
        Me.cboLoopASRWp7.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopASRWp7.TabIndex = 78
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Black
        Me.Label49.Location = New System.Drawing.Point(10, 220)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(83, 13)
        Me.Label49.TabIndex = 150
        Me.Label49.Text = "WP6 (5Ah) [6:4]"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel36
        '
        Me.Panel36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel36.Controls.Add(Me.cboLoopASRWp6)
        Me.Panel36.Location = New System.Drawing.Point(96, 215)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(190, 22)
        Me.Panel36.TabIndex = 151
        '
        'cboLoopASRWp6
        '
        Me.cboLoopASRWp6.BackColor = System.Drawing.Color.White
        Me.cboLoopASRWp6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopASRWp6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASRWp6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopASRWp6.ForeColor = System.Drawing.Color.Black
        Me.cboLoopASRWp6.FormattingEnabled = True
        Me.cboLoopASRWp6.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopASRWp6.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopASRWp6.Name = "cboLoopASRWp6"
        Me.cboLoopASRWp6.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopASRWp6.TabIndex = 78
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Location = New System.Drawing.Point(10, 186)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(82, 13)
        Me.Label50.TabIndex = 148
        Me.Label50.Text = "WP5 (59h) [2:0]"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel37
        '
        Me.Panel37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel37.Controls.Add(Me.cboLoopASRWp5)
        Me.Panel37.Location = New System.Drawing.Point(96, 181)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(190, 22)
        Me.Panel37.TabIndex = 149
        '
        'cboLoopASRWp5
        '
        Me.cboLoopASRWp5.BackColor = System.Drawing.Color.White
        Me.cboLoopASRWp5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopASRWp5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASRWp5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopASRWp5.ForeColor = System.Drawing.Color.Black
        Me.cboLoopASRWp5.FormattingEnabled = True
        Me.cboLoopASRWp5.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopASRWp5.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopASRWp5.Name = "cboLoopASRWp5"
        Me.cboLoopASRWp5.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopASRWp5.TabIndex = 78
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.Black
        Me.Label51.Location = New System.Drawing.Point(10, 155)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(82, 13)
        Me.Label51.TabIndex = 146
        Me.Label51.Text = "WP4 (59h) [6:4]"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel38
        '
        Me.Panel38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel38.Controls.Add(Me.cboLoopASRWp4)
        Me.Panel38.Location = New System.Drawing.Point(96, 150)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(190, 22)
        Me.Panel38.TabIndex = 147
        '
        'cboLoopASRWp4
        '
        Me.cboLoopASRWp4.BackColor = System.Drawing.Color.White
        Me.cboLoopASRWp4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopASRWp4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASRWp4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopASRWp4.ForeColor = System.Drawing.Color.Black
        Me.cboLoopASRWp4.FormattingEnabled = True
        Me.cboLoopASRWp4.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopASRWp4.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopASRWp4.Name = "cboLoopASRWp4"
        Me.cboLoopASRWp4.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopASRWp4.TabIndex = 78
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.Black
        Me.Label53.Location = New System.Drawing.Point(10, 90)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(82, 13)
        Me.Label53.TabIndex = 144
        Me.Label53.Text = "WP2 (58h) [6:4]"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel39
        '
        Me.Panel39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel39.Controls.Add(Me.cboLoopASRWp2)
        Me.Panel39.Location = New System.Drawing.Point(96, 85)
        Me.Panel39.Name = "Panel39"
        Me.Panel39.Size = New System.Drawing.Size(190, 22)
        Me.Panel39.TabIndex = 145
        '
        'cboLoopASRWp2
        '
        Me.cboLoopASRWp2.BackColor = System.Drawing.Color.White
        Me.cboLoopASRWp2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopASRWp2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASRWp2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopASRWp2.ForeColor = System.Drawing.Color.Black
        Me.cboLoopASRWp2.FormattingEnabled = True
        Me.cboLoopASRWp2.Items.AddRange(New Object() {"SR-fast", "1/2 of SR-fast", "1/4 of SR-fast", "1/8 of SR-fast", "1/16 of SR-fast", "SR-slow", "Decay"})
        Me.cboLoopASRWp2.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopASRWp2.Name = "cboLoopASRWp2"
        Me.cboLoopASRWp2.Size = New System.Drawing.Size(188, 21)
        Me.cboLoopASRWp2.TabIndex = 78
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.Black
        Me.Label57.Location = New System.Drawing.Point(10, 57)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(82, 13)
        Me.Label57.TabIndex = 142
        Me.Label57.Text = "WP1 (57h) [2:0]"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel40
        '
        Me.Panel40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel40.Controls.Add(Me.cboLoopASRWp1)
        Me.Panel40.Location = New System.Drawing.Point(96, 52)
        Me.Panel40.Name = "Panel40"
        Me.Panel40.Size = New System.Drawing.Size(190, 22)
        Me.Panel40.TabIndex = 143
        '
        'cboLoopASRWp1
        '
        Me.cboLoopASRWp1.BackColor = System.Drawing.Color.White
    End Sub
End Class
