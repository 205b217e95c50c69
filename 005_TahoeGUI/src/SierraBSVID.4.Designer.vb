Partial Class SierraBSVID
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(38, 13)
        Me.Label110.TabIndex = 25
        Me.Label110.Text = "mV/us"
        '
        'Label111
        '
        Me.Label111.Location = New System.Drawing.Point(54, 30)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(80, 13)
        Me.Label111.TabIndex = 23
        Me.Label111.Text = "SR-Fast (24h)"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabLoopBSVIDEmulatorThroughI2C
        '
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.Label173)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.cboLoopBHcActive)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.nudLoopBPinAlertAdd)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.Label171)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.Label172)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.Label169)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.txtLoopBActualPinAlert)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.Label170)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.txtLoopBI2CVID)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.pnlLoopBTest)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.Label66)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.nudLoopBI2CIVID3I)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.nudLoopBI2CIVID2I)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.nudLoopBI2CIVID1I)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.cboLoopBI2CIVID3VID)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.Label48)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.cboLoopBI2CIVID2VID)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.cboLoopBI2CIVID1VID)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.grpLoopBI2CMultiVRConfig)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.chkLoopBI2CEnabledWriteFunction)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.grpLoopBI2CWP)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopBI2CPinAlert)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopBI2CVIDOffset)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopBI2CPowerState)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.lblLoopBI2CVoutMax)
        Me.tabLoopBSVIDEmulatorThroughI2C.Controls.Add(Me.Label134)
        Me.tabLoopBSVIDEmulatorThroughI2C.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopBSVIDEmulatorThroughI2C.Name = "tabLoopBSVIDEmulatorThroughI2C"
        Me.tabLoopBSVIDEmulatorThroughI2C.Size = New System.Drawing.Size(637, 461)
        Me.tabLoopBSVIDEmulatorThroughI2C.TabIndex = 2
        Me.tabLoopBSVIDEmulatorThroughI2C.Text = "SVID Emulator Through I2C                 "
        Me.tabLoopBSVIDEmulatorThroughI2C.UseVisualStyleBackColor = True
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label173.ForeColor = System.Drawing.Color.Blue
        Me.Label173.Location = New System.Drawing.Point(10, 271)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(127, 13)
        Me.Label173.TabIndex = 77
        Me.Label173.Text = "HC_Active (2Ah : b6)"
        Me.Label173.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopBHcActive
        '
        Me.cboLoopBHcActive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBHcActive.FormattingEnabled = True
        Me.cboLoopBHcActive.Items.AddRange(New Object() {"Not Active", "Active"})
        Me.cboLoopBHcActive.Location = New System.Drawing.Point(139, 268)
        Me.cboLoopBHcActive.Name = "cboLoopBHcActive"
        Me.cboLoopBHcActive.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopBHcActive.TabIndex = 76
        '
        'nudLoopBPinAlertAdd
        '
        Me.nudLoopBPinAlertAdd.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopBPinAlertAdd.Location = New System.Drawing.Point(139, 216)
        Me.nudLoopBPinAlertAdd.Maximum = New Decimal(New Integer() {1020, 0, 0, 0})
        Me.nudLoopBPinAlertAdd.Name = "nudLoopBPinAlertAdd"
        Me.nudLoopBPinAlertAdd.Size = New System.Drawing.Size(99, 20)
        Me.nudLoopBPinAlertAdd.TabIndex = 73
        Me.nudLoopBPinAlertAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.Location = New System.Drawing.Point(242, 219)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(18, 13)
        Me.Label171.TabIndex = 75
        Me.Label171.Text = "W"
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label172.ForeColor = System.Drawing.Color.Blue
        Me.Label172.Location = New System.Drawing.Point(23, 219)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(114, 13)
        Me.Label172.TabIndex = 74
        Me.Label172.Text = "Pin Alert Add (52h)"
        Me.Label172.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.Location = New System.Drawing.Point(244, 245)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(18, 13)
        Me.Label169.TabIndex = 72
        Me.Label169.Text = "W"
        '
        'txtLoopBActualPinAlert
        '
        Me.txtLoopBActualPinAlert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBActualPinAlert.Location = New System.Drawing.Point(139, 242)
        Me.txtLoopBActualPinAlert.Name = "txtLoopBActualPinAlert"
        Me.txtLoopBActualPinAlert.ReadOnly = True
        Me.txtLoopBActualPinAlert.Size = New System.Drawing.Size(99, 20)
        Me.txtLoopBActualPinAlert.TabIndex = 71
        Me.txtLoopBActualPinAlert.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label170.ForeColor = System.Drawing.Color.Blue
        Me.Label170.Location = New System.Drawing.Point(41, 245)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(95, 13)
        Me.Label170.TabIndex = 70
        Me.Label170.Text = "Actual Pin Alert"
        Me.Label170.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopBI2CVID
        '
        Me.txtLoopBI2CVID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBI2CVID.Enabled = False
        Me.txtLoopBI2CVID.Location = New System.Drawing.Point(139, 33)
        Me.txtLoopBI2CVID.Name = "txtLoopBI2CVID"
        Me.txtLoopBI2CVID.Size = New System.Drawing.Size(99, 20)
        Me.txtLoopBI2CVID.TabIndex = 50
        '
        'pnlLoopBTest
        '
        Me.pnlLoopBTest.Controls.Add(Me.cboLoopBI2CSRSlow)
        Me.pnlLoopBTest.Controls.Add(Me.cboLoopBI2CVoutMax)
        Me.pnlLoopBTest.Controls.Add(Me.cboLoopBI2CPowerState)
        Me.pnlLoopBTest.Controls.Add(Me.nudLoopBI2CVIDOffset)
        Me.pnlLoopBTest.Controls.Add(Me.nudLoopBPinAlert)
        Me.pnlLoopBTest.Controls.Add(Me.lblLoopBI2CVoutMaxUnit)
        Me.pnlLoopBTest.Controls.Add(Me.lblLoopBI2CVIDOffsetUnit)
        Me.pnlLoopBTest.Controls.Add(Me.lblLoopBI2CPinAlertUnit)
        Me.pnlLoopBTest.Enabled = False
        Me.pnlLoopBTest.Location = New System.Drawing.Point(136, 58)
        Me.pnlLoopBTest.Name = "pnlLoopBTest"
        Me.pnlLoopBTest.Size = New System.Drawing.Size(142, 147)
        Me.pnlLoopBTest.TabIndex = 53
        '
        'cboLoopBI2CSRSlow
        '
        Me.cboLoopBI2CSRSlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CSRSlow.FormattingEnabled = True
        Me.cboLoopBI2CSRSlow.Items.AddRange(New Object() {"1/2 of SR-Fast", "1/4 of SR-Fast", "1/8 of SR-Fast", "1/16 of SR-Fast"})
        Me.cboLoopBI2CSRSlow.Location = New System.Drawing.Point(4, 7)
        Me.cboLoopBI2CSRSlow.Name = "cboLoopBI2CSRSlow"
        Me.cboLoopBI2CSRSlow.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopBI2CSRSlow.TabIndex = 1
        '
        'cboLoopBI2CVoutMax
        '
        Me.cboLoopBI2CVoutMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CVoutMax.FormattingEnabled = True
        Me.cboLoopBI2CVoutMax.Location = New System.Drawing.Point(4, 34)
        Me.cboLoopBI2CVoutMax.Name = "cboLoopBI2CVoutMax"
        Me.cboLoopBI2CVoutMax.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopBI2CVoutMax.TabIndex = 2
        '
        'cboLoopBI2CPowerState
        '
        Me.cboLoopBI2CPowerState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CPowerState.FormattingEnabled = True
        Me.cboLoopBI2CPowerState.Items.AddRange(New Object() {"PS0", "PS1", "PS2", "PS3", "PS4"})
        Me.cboLoopBI2CPowerState.Location = New System.Drawing.Point(4, 61)
        Me.cboLoopBI2CPowerState.Name = "cboLoopBI2CPowerState"
        Me.cboLoopBI2CPowerState.Size = New System.Drawing.Size(99, 21)
        Me.cboLoopBI2CPowerState.TabIndex = 3
        '
        'nudLoopBI2CVIDOffset
        '
        Me.nudLoopBI2CVIDOffset.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBI2CVIDOffset.Location = New System.Drawing.Point(4, 90)
        Me.nudLoopBI2CVIDOffset.Maximum = New Decimal(New Integer() {635, 0, 0, 0})
        Me.nudLoopBI2CVIDOffset.Minimum = New Decimal(New Integer() {640, 0, 0, -2147483648})
        Me.nudLoopBI2CVIDOffset.Name = "nudLoopBI2CVIDOffset"
        Me.nudLoopBI2CVIDOffset.Size = New System.Drawing.Size(99, 20)
        Me.nudLoopBI2CVIDOffset.TabIndex = 4
        Me.nudLoopBI2CVIDOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBPinAlert
        '
        Me.nudLoopBPinAlert.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopBPinAlert.Location = New System.Drawing.Point(4, 116)
        Me.nudLoopBPinAlert.Maximum = New Decimal(New Integer() {510, 0, 0, 0})
        Me.nudLoopBPinAlert.Name = "nudLoopBPinAlert"
        Me.nudLoopBPinAlert.Size = New System.Drawing.Size(99, 20)
        Me.nudLoopBPinAlert.TabIndex = 5
        Me.nudLoopBPinAlert.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBI2CVoutMaxUnit
        '
        Me.lblLoopBI2CVoutMaxUnit.AutoSize = True
        Me.lblLoopBI2CVoutMaxUnit.Location = New System.Drawing.Point(106, 39)
        Me.lblLoopBI2CVoutMaxUnit.Name = "lblLoopBI2CVoutMaxUnit"
        Me.lblLoopBI2CVoutMaxUnit.Size = New System.Drawing.Size(14, 13)
        Me.lblLoopBI2CVoutMaxUnit.TabIndex = 43
        Me.lblLoopBI2CVoutMaxUnit.Text = "V"
        '
        'lblLoopBI2CVIDOffsetUnit
        '
        Me.lblLoopBI2CVIDOffsetUnit.AutoSize = True
        Me.lblLoopBI2CVIDOffsetUnit.Location = New System.Drawing.Point(106, 95)
        Me.lblLoopBI2CVIDOffsetUnit.Name = "lblLoopBI2CVIDOffsetUnit"
        Me.lblLoopBI2CVIDOffsetUnit.Size = New System.Drawing.Size(22, 13)
        Me.lblLoopBI2CVIDOffsetUnit.TabIndex = 44
        Me.lblLoopBI2CVIDOffsetUnit.Text = "mV"
        '
        'lblLoopBI2CPinAlertUnit
        '
        Me.lblLoopBI2CPinAlertUnit.AutoSize = True
        Me.lblLoopBI2CPinAlertUnit.Location = New System.Drawing.Point(109, 123)
        Me.lblLoopBI2CPinAlertUnit.Name = "lblLoopBI2CPinAlertUnit"
        Me.lblLoopBI2CPinAlertUnit.Size = New System.Drawing.Size(18, 13)
        Me.lblLoopBI2CPinAlertUnit.TabIndex = 47
        Me.lblLoopBI2CPinAlertUnit.Text = "W"
        '
        'Label66
        '
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.Blue
        Me.Label66.Location = New System.Drawing.Point(29, 59)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(105, 36)
        Me.Label66.TabIndex = 52
        Me.Label66.Text = "Slow Slew Rate Selection (2Ah)"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopBI2CIVID3I
        '
        Me.nudLoopBI2CIVID3I.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBI2CIVID3I.Location = New System.Drawing.Point(555, 169)
        Me.nudLoopBI2CIVID3I.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBI2CIVID3I.Name = "nudLoopBI2CIVID3I"
        Me.nudLoopBI2CIVID3I.Size = New System.Drawing.Size(30, 20)
        Me.nudLoopBI2CIVID3I.TabIndex = 1
        Me.nudLoopBI2CIVID3I.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBI2CIVID3I.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBI2CIVID3I.Visible = False
        '
        'nudLoopBI2CIVID2I
        '
        Me.nudLoopBI2CIVID2I.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBI2CIVID2I.Location = New System.Drawing.Point(555, 115)
        Me.nudLoopBI2CIVID2I.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBI2CIVID2I.Name = "nudLoopBI2CIVID2I"
        Me.nudLoopBI2CIVID2I.Size = New System.Drawing.Size(30, 20)
        Me.nudLoopBI2CIVID2I.TabIndex = 1
        Me.nudLoopBI2CIVID2I.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBI2CIVID2I.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBI2CIVID2I.Visible = False
        '
        'nudLoopBI2CIVID1I
        '
        Me.nudLoopBI2CIVID1I.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBI2CIVID1I.Location = New System.Drawing.Point(555, 61)
        Me.nudLoopBI2CIVID1I.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBI2CIVID1I.Name = "nudLoopBI2CIVID1I"
        Me.nudLoopBI2CIVID1I.Size = New System.Drawing.Size(30, 20)
        Me.nudLoopBI2CIVID1I.TabIndex = 1
        Me.nudLoopBI2CIVID1I.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBI2CIVID1I.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBI2CIVID1I.Visible = False
        '
        'cboLoopBI2CIVID3VID
        '
        Me.cboLoopBI2CIVID3VID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CIVID3VID.FormattingEnabled = True
        Me.cboLoopBI2CIVID3VID.Location = New System.Drawing.Point(555, 141)
        Me.cboLoopBI2CIVID3VID.Name = "cboLoopBI2CIVID3VID"
        Me.cboLoopBI2CIVID3VID.Size = New System.Drawing.Size(30, 21)
        Me.cboLoopBI2CIVID3VID.TabIndex = 0
        Me.cboLoopBI2CIVID3VID.Visible = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(242, 37)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(14, 13)
        Me.Label48.TabIndex = 51
        Me.Label48.Text = "V"
        '
        'cboLoopBI2CIVID2VID
        '
        Me.cboLoopBI2CIVID2VID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CIVID2VID.FormattingEnabled = True
        Me.cboLoopBI2CIVID2VID.Location = New System.Drawing.Point(555, 87)
        Me.cboLoopBI2CIVID2VID.Name = "cboLoopBI2CIVID2VID"
        Me.cboLoopBI2CIVID2VID.Size = New System.Drawing.Size(30, 21)
        Me.cboLoopBI2CIVID2VID.TabIndex = 0
        Me.cboLoopBI2CIVID2VID.Visible = False
        '
        'cboLoopBI2CIVID1VID
        '
        Me.cboLoopBI2CIVID1VID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CIVID1VID.FormattingEnabled = True
        Me.cboLoopBI2CIVID1VID.Location = New System.Drawing.Point(555, 33)
        Me.cboLoopBI2CIVID1VID.Name = "cboLoopBI2CIVID1VID"
        Me.cboLoopBI2CIVID1VID.Size = New System.Drawing.Size(30, 21)
        Me.cboLoopBI2CIVID1VID.TabIndex = 0
        Me.cboLoopBI2CIVID1VID.Visible = False
        '
        'grpLoopBI2CMultiVRConfig
        '
        Me.grpLoopBI2CMultiVRConfig.Controls.Add(Me.cboLoopBI2CMultiVRConfigBit1)
        Me.grpLoopBI2CMultiVRConfig.Controls.Add(Me.Label55)
        Me.grpLoopBI2CMultiVRConfig.Controls.Add(Me.cboLoopBI2CMultiVRConfigBit0)
        Me.grpLoopBI2CMultiVRConfig.Controls.Add(Me.Label56)
        Me.grpLoopBI2CMultiVRConfig.Enabled = False
        Me.grpLoopBI2CMultiVRConfig.Location = New System.Drawing.Point(271, 298)
        Me.grpLoopBI2CMultiVRConfig.Name = "grpLoopBI2CMultiVRConfig"
        Me.grpLoopBI2CMultiVRConfig.Size = New System.Drawing.Size(314, 77)
        Me.grpLoopBI2CMultiVRConfig.TabIndex = 8
        Me.grpLoopBI2CMultiVRConfig.TabStop = False
        Me.grpLoopBI2CMultiVRConfig.Text = "Default Multi-VR Config (34h)"
        '
        'cboLoopBI2CMultiVRConfigBit1
        '
        Me.cboLoopBI2CMultiVRConfigBit1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CMultiVRConfigBit1.FormattingEnabled = True
        Me.cboLoopBI2CMultiVRConfigBit1.Items.AddRange(New Object() {"Unlocked", "Locked"})
        Me.cboLoopBI2CMultiVRConfigBit1.Location = New System.Drawing.Point(157, 46)
        Me.cboLoopBI2CMultiVRConfigBit1.Name = "cboLoopBI2CMultiVRConfigBit1"
        Me.cboLoopBI2CMultiVRConfigBit1.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopBI2CMultiVRConfigBit1.TabIndex = 1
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
        'cboLoopBI2CMultiVRConfigBit0
        '
        Me.cboLoopBI2CMultiVRConfigBit0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBI2CMultiVRConfigBit0.FormattingEnabled = True
        Me.cboLoopBI2CMultiVRConfigBit0.Items.AddRange(New Object() {"VR_Ready De-assert", "VR_Ready Assert"})
        Me.cboLoopBI2CMultiVRConfigBit0.Location = New System.Drawing.Point(157, 19)
        Me.cboLoopBI2CMultiVRConfigBit0.Name = "cboLoopBI2CMultiVRConfigBit0"
        Me.cboLoopBI2CMultiVRConfigBit0.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopBI2CMultiVRConfigBit0.TabIndex = 0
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
        'chkLoopBI2CEnabledWriteFunction
        '
        Me.chkLoopBI2CEnabledWriteFunction.AutoSize = True
        Me.chkLoopBI2CEnabledWriteFunction.Location = New System.Drawing.Point(85, 348)
        Me.chkLoopBI2CEnabledWriteFunction.Name = "chkLoopBI2CEnabledWriteFunction"
        Me.chkLoopBI2CEnabledWriteFunction.Size = New System.Drawing.Size(137, 17)
        Me.chkLoopBI2CEnabledWriteFunction.TabIndex = 10
        Me.chkLoopBI2CEnabledWriteFunction.Text = "Enabled Write Function"
        Me.chkLoopBI2CEnabledWriteFunction.UseVisualStyleBackColor = True
        '
        'grpLoopBI2CWP
        '
        Me.grpLoopBI2CWP.Controls.Add(Me.Label164)
        Me.grpLoopBI2CWP.Controls.Add(Me.txtLoopBI2CWP4)
        Me.grpLoopBI2CWP.Controls.Add(Me.Label165)
        Me.grpLoopBI2CWP.Controls.Add(Me.txtLoopBI2CWP3)
        Me.grpLoopBI2CWP.Controls.Add(Me.Label166)
        Me.grpLoopBI2CWP.Controls.Add(Me.txtLoopBI2CWP2)
        Me.grpLoopBI2CWP.Controls.Add(Me.Label167)
        Me.grpLoopBI2CWP.Controls.Add(Me.txtLoopBI2CWP1)
        Me.grpLoopBI2CWP.Controls.Add(Me.Label168)
        Me.grpLoopBI2CWP.Controls.Add(Me.txtLoopBI2CWP0)
        Me.grpLoopBI2CWP.Controls.Add(Me.Label118)
        Me.grpLoopBI2CWP.Controls.Add(Me.Label119)
        Me.grpLoopBI2CWP.Controls.Add(Me.Label120)
        Me.grpLoopBI2CWP.Controls.Add(Me.Label121)
        Me.grpLoopBI2CWP.Controls.Add(Me.Label122)
        Me.grpLoopBI2CWP.Location = New System.Drawing.Point(309, 30)
        Me.grpLoopBI2CWP.Name = "grpLoopBI2CWP"
        Me.grpLoopBI2CWP.Size = New System.Drawing.Size(213, 175)
        Me.grpLoopBI2CWP.TabIndex = 6
        Me.grpLoopBI2CWP.TabStop = False
        Me.grpLoopBI2CWP.Text = "Work Point"
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Location = New System.Drawing.Point(169, 137)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(14, 13)
        Me.Label164.TabIndex = 93
        Me.Label164.Text = "V"
        '
        'txtLoopBI2CWP4
        '
        Me.txtLoopBI2CWP4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBI2CWP4.Location = New System.Drawing.Point(90, 133)
        Me.txtLoopBI2CWP4.Name = "txtLoopBI2CWP4"
        Me.txtLoopBI2CWP4.ReadOnly = True
        Me.txtLoopBI2CWP4.Size = New System.Drawing.Size(77, 20)
        Me.txtLoopBI2CWP4.TabIndex = 92
        Me.txtLoopBI2CWP4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Location = New System.Drawing.Point(169, 110)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(14, 13)
        Me.Label165.TabIndex = 91
        Me.Label165.Text = "V"
        '
        'txtLoopBI2CWP3
        '
        Me.txtLoopBI2CWP3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBI2CWP3.Location = New System.Drawing.Point(90, 106)
        Me.txtLoopBI2CWP3.Name = "txtLoopBI2CWP3"
        Me.txtLoopBI2CWP3.ReadOnly = True
        Me.txtLoopBI2CWP3.Size = New System.Drawing.Size(77, 20)
        Me.txtLoopBI2CWP3.TabIndex = 90
        Me.txtLoopBI2CWP3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.Location = New System.Drawing.Point(169, 83)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(14, 13)
        Me.Label166.TabIndex = 89
        Me.Label166.Text = "V"
        '
        'txtLoopBI2CWP2
        '
        Me.txtLoopBI2CWP2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBI2CWP2.Location = New System.Drawing.Point(90, 79)
        Me.txtLoopBI2CWP2.Name = "txtLoopBI2CWP2"
        Me.txtLoopBI2CWP2.ReadOnly = True
        Me.txtLoopBI2CWP2.Size = New System.Drawing.Size(77, 20)
        Me.txtLoopBI2CWP2.TabIndex = 88
        Me.txtLoopBI2CWP2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.Location = New System.Drawing.Point(169, 56)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(14, 13)
        Me.Label167.TabIndex = 87
        Me.Label167.Text = "V"
        '
        'txtLoopBI2CWP1
        '
        Me.txtLoopBI2CWP1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBI2CWP1.Location = New System.Drawing.Point(90, 52)
        Me.txtLoopBI2CWP1.Name = "txtLoopBI2CWP1"
        Me.txtLoopBI2CWP1.ReadOnly = True
        Me.txtLoopBI2CWP1.Size = New System.Drawing.Size(77, 20)
        Me.txtLoopBI2CWP1.TabIndex = 86
        Me.txtLoopBI2CWP1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.Location = New System.Drawing.Point(169, 28)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(14, 13)
        Me.Label168.TabIndex = 85
        Me.Label168.Text = "V"
        '
        'txtLoopBI2CWP0
        '
        Me.txtLoopBI2CWP0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBI2CWP0.Location = New System.Drawing.Point(90, 24)
        Me.txtLoopBI2CWP0.Name = "txtLoopBI2CWP0"
        Me.txtLoopBI2CWP0.ReadOnly = True
        Me.txtLoopBI2CWP0.Size = New System.Drawing.Size(77, 20)
        Me.txtLoopBI2CWP0.TabIndex = 84
        Me.txtLoopBI2CWP0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.ForeColor = System.Drawing.Color.Blue
        Me.Label118.Location = New System.Drawing.Point(16, 136)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(68, 13)
        Me.Label118.TabIndex = 48
        Me.Label118.Text = "WP4 (3Eh)"
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.ForeColor = System.Drawing.Color.Blue
        Me.Label119.Location = New System.Drawing.Point(16, 109)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(69, 13)
        Me.Label119.TabIndex = 46
        Me.Label119.Text = "WP3 (3Dh)"
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.ForeColor = System.Drawing.Color.Blue
        Me.Label120.Location = New System.Drawing.Point(16, 82)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(68, 13)
        Me.Label120.TabIndex = 44
        Me.Label120.Text = "WP2 (3Ch)"
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.ForeColor = System.Drawing.Color.Blue
        Me.Label121.Location = New System.Drawing.Point(16, 55)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(68, 13)
        Me.Label121.TabIndex = 42
        Me.Label121.Text = "WP1 (3Bh)"
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.ForeColor = System.Drawing.Color.Blue
        Me.Label122.Location = New System.Drawing.Point(16, 28)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(68, 13)
        Me.Label122.TabIndex = 40
        Me.Label122.Text = "WP0 (3Ah)"
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopBI2CPinAlert
        '
        Me.lblLoopBI2CPinAlert.AutoSize = True
        Me.lblLoopBI2CPinAlert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBI2CPinAlert.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBI2CPinAlert.Location = New System.Drawing.Point(43, 178)
        Me.lblLoopBI2CPinAlert.Name = "lblLoopBI2CPinAlert"
        Me.lblLoopBI2CPinAlert.Size = New System.Drawing.Size(88, 13)
        Me.lblLoopBI2CPinAlert.TabIndex = 46
        Me.lblLoopBI2CPinAlert.Text = "Pin Alert (2Fh)"
        Me.lblLoopBI2CPinAlert.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopBI2CVIDOffset
        '
        Me.lblLoopBI2CVIDOffset.AutoSize = True
        Me.lblLoopBI2CVIDOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBI2CVIDOffset.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBI2CVIDOffset.Location = New System.Drawing.Point(33, 151)
        Me.lblLoopBI2CVIDOffset.Name = "lblLoopBI2CVIDOffset"
        Me.lblLoopBI2CVIDOffset.Size = New System.Drawing.Size(99, 13)
        Me.lblLoopBI2CVIDOffset.TabIndex = 42
        Me.lblLoopBI2CVIDOffset.Text = "VID Offset (33h)"
        Me.lblLoopBI2CVIDOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopBI2CPowerState
        '
        Me.lblLoopBI2CPowerState.AutoSize = True
        Me.lblLoopBI2CPowerState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBI2CPowerState.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBI2CPowerState.Location = New System.Drawing.Point(24, 124)
        Me.lblLoopBI2CPowerState.Name = "lblLoopBI2CPowerState"
        Me.lblLoopBI2CPowerState.Size = New System.Drawing.Size(109, 13)
        Me.lblLoopBI2CPowerState.TabIndex = 40
        Me.lblLoopBI2CPowerState.Text = "Power State (32h)"
        Me.lblLoopBI2CPowerState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopBI2CVoutMax
        '
        Me.lblLoopBI2CVoutMax.AutoSize = True
        Me.lblLoopBI2CVoutMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBI2CVoutMax.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBI2CVoutMax.Location = New System.Drawing.Point(38, 97)
        Me.lblLoopBI2CVoutMax.Name = "lblLoopBI2CVoutMax"
        Me.lblLoopBI2CVoutMax.Size = New System.Drawing.Size(93, 13)
        Me.lblLoopBI2CVoutMax.TabIndex = 38
        Me.lblLoopBI2CVoutMax.Text = "Vout Max (30h)"
        Me.lblLoopBI2CVoutMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label134.ForeColor = System.Drawing.Color.Blue
        Me.Label134.Location = New System.Drawing.Point(81, 36)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(51, 13)
        Me.Label134.TabIndex = 32
        Me.Label134.Text = "I2C VID"
        Me.Label134.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabMISC
        '
        Me.tabMISC.BackColor = System.Drawing.Color.Azure
        Me.tabMISC.Controls.Add(Me.GroupBox21)
        Me.tabMISC.Controls.Add(Me.chkVbootWhenVADDRGND)
        Me.tabMISC.Controls.Add(Me.Label138)
        Me.tabMISC.Controls.Add(Me.cboVRReadyInPS4)
        Me.tabMISC.Controls.Add(Me.Label137)
        Me.tabMISC.Controls.Add(Me.cboAlertOnVboot)
        Me.tabMISC.Controls.Add(Me.Label136)
        Me.tabMISC.Controls.Add(Me.cboVIDDACHigh)
        Me.tabMISC.Location = New System.Drawing.Point(4, 22)
        Me.tabMISC.Name = "tabMISC"
        Me.tabMISC.Size = New System.Drawing.Size(654, 499)
        Me.tabMISC.TabIndex = 2
        Me.tabMISC.Text = "MISC"
        '
        'GroupBox21
        '
        Me.GroupBox21.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox21.Controls.Add(Me.nudMiscLotCode)
        Me.GroupBox21.Controls.Add(Me.nudMiscDateCode)
        Me.GroupBox21.Controls.Add(Me.Label142)
        Me.GroupBox21.Controls.Add(Me.Label141)
        Me.GroupBox21.Controls.Add(Me.txtMiscProductRevision)
        Me.GroupBox21.Controls.Add(Me.Label140)
        Me.GroupBox21.Controls.Add(Me.txtMiscProductID)
        Me.GroupBox21.Controls.Add(Me.Label139)
        Me.GroupBox21.Location = New System.Drawing.Point(168, 173)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(274, 199)
        Me.GroupBox21.TabIndex = 61
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Identification Register (Displayed in HEX)"
        '
        'nudMiscLotCode
        '
        Me.nudMiscLotCode.Hexadecimal = True
        Me.nudMiscLotCode.Location = New System.Drawing.Point(167, 124)
        Me.nudMiscLotCode.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudMiscLotCode.Name = "nudMiscLotCode"
        Me.nudMiscLotCode.Size = New System.Drawing.Size(45, 20)
        Me.nudMiscLotCode.TabIndex = 73
        Me.nudMiscLotCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudMiscLotCode.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudMiscDateCode
        '
        Me.nudMiscDateCode.Hexadecimal = True
        Me.nudMiscDateCode.Location = New System.Drawing.Point(167, 98)
        Me.nudMiscDateCode.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudMiscDateCode.Name = "nudMiscDateCode"
        Me.nudMiscDateCode.Size = New System.Drawing.Size(45, 20)
        Me.nudMiscDateCode.TabIndex = 72
        Me.nudMiscDateCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudMiscDateCode.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label142
        '
        Me.Label142.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label142.Location = New System.Drawing.Point(75, 126)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(86, 13)
        Me.Label142.TabIndex = 68
        Me.Label142.Text = "Lot Code (04h)"
        Me.Label142.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label141
        '
        Me.Label141.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label141.Location = New System.Drawing.Point(67, 100)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(94, 13)
        Me.Label141.TabIndex = 66
        Me.Label141.Text = "Date Code (03h)"
        Me.Label141.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMiscProductRevision
        '
        Me.txtMiscProductRevision.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMiscProductRevision.Enabled = False
        Me.txtMiscProductRevision.Location = New System.Drawing.Point(167, 71)
        Me.txtMiscProductRevision.Name = "txtMiscProductRevision"
        Me.txtMiscProductRevision.ReadOnly = True
        Me.txtMiscProductRevision.Size = New System.Drawing.Size(35, 20)
        Me.txtMiscProductRevision.TabIndex = 65
        Me.txtMiscProductRevision.Text = "00"
        Me.txtMiscProductRevision.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label140
        '
        Me.Label140.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label140.Location = New System.Drawing.Point(37, 73)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(124, 13)
        Me.Label140.TabIndex = 64
        Me.Label140.Text = "Product Revision (02h)"
        Me.Label140.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMiscProductID
        '
        Me.txtMiscProductID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMiscProductID.Enabled = False
        Me.txtMiscProductID.Location = New System.Drawing.Point(167, 45)
        Me.txtMiscProductID.Name = "txtMiscProductID"
        Me.txtMiscProductID.ReadOnly = True
        Me.txtMiscProductID.Size = New System.Drawing.Size(35, 20)
        Me.txtMiscProductID.TabIndex = 63
        Me.txtMiscProductID.Text = "00"
        Me.txtMiscProductID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label139
        '
        Me.Label139.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label139.Location = New System.Drawing.Point(67, 47)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(94, 13)
        Me.Label139.TabIndex = 62
        Me.Label139.Text = "Product ID (01h)"
        Me.Label139.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkVbootWhenVADDRGND
        '
        Me.chkVbootWhenVADDRGND.AutoSize = True
        Me.chkVbootWhenVADDRGND.Location = New System.Drawing.Point(137, 116)
        Me.chkVbootWhenVADDRGND.Name = "chkVbootWhenVADDRGND"
        Me.chkVbootWhenVADDRGND.Size = New System.Drawing.Size(277, 17)
        Me.chkVbootWhenVADDRGND.TabIndex = 60
        Me.chkVbootWhenVADDRGND.Text = "Enabled Vboot is 0.8V When VADDR is Tied to GND"
        Me.chkVbootWhenVADDRGND.UseVisualStyleBackColor = True
        '
        'Label138
        '
        Me.Label138.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label138.Location = New System.Drawing.Point(154, 82)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(147, 13)
        Me.Label138.TabIndex = 36
        Me.Label138.Text = "VR_Ready Behavior in PS4"
        Me.Label138.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboVRReadyInPS4
        '
        Me.cboVRReadyInPS4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVRReadyInPS4.FormattingEnabled = True
        Me.cboVRReadyInPS4.Items.AddRange(New Object() {"Assert", "De-assert"})
        Me.cboVRReadyInPS4.Location = New System.Drawing.Point(307, 79)
        Me.cboVRReadyInPS4.Name = "cboVRReadyInPS4"
        Me.cboVRReadyInPS4.Size = New System.Drawing.Size(123, 21)
        Me.cboVRReadyInPS4.TabIndex = 35
        '
        'Label137
        '
        Me.Label137.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label137.Location = New System.Drawing.Point(148, 55)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(153, 13)
        Me.Label137.TabIndex = 34
        Me.Label137.Text = "SVID Alert Behavior at Vboot"
        Me.Label137.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboAlertOnVboot
        '
        Me.cboAlertOnVboot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlertOnVboot.FormattingEnabled = True
        Me.cboAlertOnVboot.Items.AddRange(New Object() {"Alert asserts", "No alert assertion"})
        Me.cboAlertOnVboot.Location = New System.Drawing.Point(307, 52)
        Me.cboAlertOnVboot.Name = "cboAlertOnVboot"
        Me.cboAlertOnVboot.Size = New System.Drawing.Size(123, 21)
        Me.cboAlertOnVboot.TabIndex = 33
        '
        'Label136
        '
        Me.Label136.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label136.Location = New System.Drawing.Point(116, 28)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(185, 13)
        Me.Label136.TabIndex = 32
        Me.Label136.Text = """VID DAC HIGH"" Function Enabled"
        Me.Label136.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboVIDDACHigh
        '
        Me.cboVIDDACHigh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVIDDACHigh.FormattingEnabled = True
        Me.cboVIDDACHigh.Items.AddRange(New Object() {"Disabled", "Enabled"})
        Me.cboVIDDACHigh.Location = New System.Drawing.Point(307, 25)
        Me.cboVIDDACHigh.Name = "cboVIDDACHigh"
        Me.cboVIDDACHigh.Size = New System.Drawing.Size(123, 21)
        Me.cboVIDDACHigh.TabIndex = 31
        '
        'tabSvidAddress
        '
        Me.tabSvidAddress.BackColor = System.Drawing.Color.Azure
        Me.tabSvidAddress.Controls.Add(Me.cboInputPowerSensorSVIDAddressOpt2)
        Me.tabSvidAddress.Controls.Add(Me.cboInputPowerSensorSVIDAddressOpt3)
        Me.tabSvidAddress.Controls.Add(Me.Label186)
        Me.tabSvidAddress.Controls.Add(Me.Label174)
        Me.tabSvidAddress.Controls.Add(Me.grpInputPowerSensorRail)
        Me.tabSvidAddress.Controls.Add(Me.Label175)
        Me.tabSvidAddress.Controls.Add(Me.GroupBox22)
        Me.tabSvidAddress.Controls.Add(Me.cboInputPowerSensorSVIDAddressOpt1)
        Me.tabSvidAddress.Location = New System.Drawing.Point(4, 22)
        Me.tabSvidAddress.Name = "tabSvidAddress"
        Me.tabSvidAddress.Size = New System.Drawing.Size(654, 499)
        Me.tabSvidAddress.TabIndex = 3
        Me.tabSvidAddress.Text = "SVID Address and Input Power Sensor      "
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label186.Location = New System.Drawing.Point(317, 73)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(179, 13)
        Me.Label186.TabIndex = 73
        Me.Label186.Text = "PwrIn Sense SVID Address Option 3"
        Me.Label186.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label174.Location = New System.Drawing.Point(317, 45)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(179, 13)
        Me.Label174.TabIndex = 71
        Me.Label174.Text = "PwrIn Sense SVID Address Option 2"
        Me.Label174.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpInputPowerSensorRail
        '
        Me.grpInputPowerSensorRail.BackColor = System.Drawing.Color.Transparent
        Me.grpInputPowerSensorRail.Controls.Add(Me.Label156)
        Me.grpInputPowerSensorRail.Controls.Add(Me.cboResetCondition)
        Me.grpInputPowerSensorRail.Controls.Add(Me.GroupBox25)
        Me.grpInputPowerSensorRail.Controls.Add(Me.grpPowerSensor)
        Me.grpInputPowerSensorRail.Location = New System.Drawing.Point(298, 99)
        Me.grpInputPowerSensorRail.Name = "grpInputPowerSensorRail"
        Me.grpInputPowerSensorRail.Size = New System.Drawing.Size(351, 397)
        Me.grpInputPowerSensorRail.TabIndex = 69
        Me.grpInputPowerSensorRail.TabStop = False
        Me.grpInputPowerSensorRail.Text = "Input Power Sensor Rail"
        '
        'Label156
        '
        Me.Label156.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label156.Location = New System.Drawing.Point(6, 371)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(188, 17)
        Me.Label156.TabIndex = 44
        Me.Label156.Text = "SVID register reload/reset Condition"
        Me.Label156.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboResetCondition
        '
        Me.cboResetCondition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboResetCondition.FormattingEnabled = True
        Me.cboResetCondition.Items.AddRange(New Object() {"Follow Loop A", "Follow Loop B"})
        Me.cboResetCondition.Location = New System.Drawing.Point(201, 367)
        Me.cboResetCondition.Name = "cboResetCondition"
        Me.cboResetCondition.Size = New System.Drawing.Size(103, 21)
        Me.cboResetCondition.TabIndex = 43
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.Label67)
        Me.GroupBox25.Controls.Add(Me.txtActualPinAlert)
        Me.GroupBox25.Controls.Add(Me.Label112)
        Me.GroupBox25.Controls.Add(Me.nudPinAlertAdd)
        Me.GroupBox25.Controls.Add(Me.Label113)
        Me.GroupBox25.Controls.Add(Me.Label114)
        Me.GroupBox25.Controls.Add(Me.nudPinAlert)
        Me.GroupBox25.Controls.Add(Me.Label181)
        Me.GroupBox25.Controls.Add(Me.Label182)
        Me.GroupBox25.Controls.Add(Me.Label180)
        Me.GroupBox25.Controls.Add(Me.cboPowerState)
        Me.GroupBox25.Controls.Add(Me.chkEnableSVIDEmulatorThroughI2C)
        Me.GroupBox25.Location = New System.Drawing.Point(6, 212)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(339, 150)
        Me.GroupBox25.TabIndex = 1
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "SVID Emulator Through I2C"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(166, 127)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(18, 13)
        Me.Label67.TabIndex = 75
        Me.Label67.Text = "W"
        '
        'txtActualPinAlert
        '
        Me.txtActualPinAlert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtActualPinAlert.Location = New System.Drawing.Point(99, 123)
        Me.txtActualPinAlert.Name = "txtActualPinAlert"
        Me.txtActualPinAlert.ReadOnly = True
        Me.txtActualPinAlert.Size = New System.Drawing.Size(59, 20)
        Me.txtActualPinAlert.TabIndex = 74
        Me.txtActualPinAlert.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label112
        '
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.ForeColor = System.Drawing.Color.Black
        Me.Label112.Location = New System.Drawing.Point(6, 126)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(91, 15)
        Me.Label112.TabIndex = 73
        Me.Label112.Text = "Actual Pin Alert"
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudPinAlertAdd
        '
        Me.nudPinAlertAdd.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudPinAlertAdd.Location = New System.Drawing.Point(98, 97)
        Me.nudPinAlertAdd.Maximum = New Decimal(New Integer() {510, 0, 0, 0})
        Me.nudPinAlertAdd.Name = "nudPinAlertAdd"
        Me.nudPinAlertAdd.ReadOnly = True
        Me.nudPinAlertAdd.Size = New System.Drawing.Size(77, 20)
        Me.nudPinAlertAdd.TabIndex = 70
        Me.nudPinAlertAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(181, 99)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(18, 13)
        Me.Label113.TabIndex = 72
        Me.Label113.Text = "W"
        '
        'Label114
        '
        Me.Label114.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.ForeColor = System.Drawing.Color.Black
        Me.Label114.Location = New System.Drawing.Point(17, 103)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(75, 13)
        Me.Label114.TabIndex = 71
        Me.Label114.Text = "Pin Alert Add (52h)"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudPinAlert
        '
        Me.nudPinAlert.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudPinAlert.Location = New System.Drawing.Point(98, 71)
        Me.nudPinAlert.Maximum = New Decimal(New Integer() {510, 0, 0, 0})
        Me.nudPinAlert.Name = "nudPinAlert"
        Me.nudPinAlert.ReadOnly = True
        Me.nudPinAlert.Size = New System.Drawing.Size(75, 20)
        Me.nudPinAlert.TabIndex = 51
        Me.nudPinAlert.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.Location = New System.Drawing.Point(179, 75)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(18, 13)
        Me.Label181.TabIndex = 50
        Me.Label181.Text = "W"
        '
        'Label182
        '
        Me.Label182.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label182.ForeColor = System.Drawing.Color.Black
        Me.Label182.Location = New System.Drawing.Point(31, 72)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(54, 13)
        Me.Label182.TabIndex = 49
        Me.Label182.Text = "Pin Alert (2Fh)"
        Me.Label182.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label180
        '
        Me.Label180.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label180.ForeColor = System.Drawing.Color.Black
        Me.Label180.Location = New System.Drawing.Point(23, 47)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(70, 18)
        Me.Label180.TabIndex = 42
        Me.Label180.Text = "Power State (32h)"
        Me.Label180.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPowerState
        '
        Me.cboPowerState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPowerState.FormattingEnabled = True
        Me.cboPowerState.Items.AddRange(New Object() {"PS0", "PS1", "PS2", "PS3", "PS4"})
        Me.cboPowerState.Location = New System.Drawing.Point(97, 44)
        Me.cboPowerState.Name = "cboPowerState"
        Me.cboPowerState.Size = New System.Drawing.Size(94, 21)
        Me.cboPowerState.TabIndex = 41
        '
        'chkEnableSVIDEmulatorThroughI2C
        '
        Me.chkEnableSVIDEmulatorThroughI2C.AutoSize = True
        Me.chkEnableSVIDEmulatorThroughI2C.Checked = True
        Me.chkEnableSVIDEmulatorThroughI2C.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnableSVIDEmulatorThroughI2C.Location = New System.Drawing.Point(97, 21)
        Me.chkEnableSVIDEmulatorThroughI2C.Name = "chkEnableSVIDEmulatorThroughI2C"
        Me.chkEnableSVIDEmulatorThroughI2C.Size = New System.Drawing.Size(59, 17)
        Me.chkEnableSVIDEmulatorThroughI2C.TabIndex = 0
        Me.chkEnableSVIDEmulatorThroughI2C.Text = "Enable"
        Me.chkEnableSVIDEmulatorThroughI2C.UseVisualStyleBackColor = True
        '
        'grpPowerSensor
        '
        Me.grpPowerSensor.Controls.Add(Me.txtCapability)
        Me.grpPowerSensor.Controls.Add(Me.Label143)
        Me.grpPowerSensor.Controls.Add(Me.txtPinMaxAdd)
        Me.grpPowerSensor.Controls.Add(Me.Label115)
        Me.grpPowerSensor.Controls.Add(Me.txtActualMaxPin)
        Me.grpPowerSensor.Controls.Add(Me.Label116)
        Me.grpPowerSensor.Controls.Add(Me.Label117)
        Me.grpPowerSensor.Controls.Add(Me.Label128)
        Me.grpPowerSensor.Controls.Add(Me.cboAllCallSelection)
        Me.grpPowerSensor.Controls.Add(Me.Label179)
        Me.grpPowerSensor.Controls.Add(Me.cboProtocolID)
        Me.grpPowerSensor.Controls.Add(Me.Label178)
        Me.grpPowerSensor.Controls.Add(Me.Label177)
        Me.grpPowerSensor.Controls.Add(Me.txtMaxInputPower)
        Me.grpPowerSensor.Controls.Add(Me.Label176)
        Me.grpPowerSensor.Location = New System.Drawing.Point(6, 21)
        Me.grpPowerSensor.Name = "grpPowerSensor"
        Me.grpPowerSensor.Size = New System.Drawing.Size(339, 185)
        Me.grpPowerSensor.TabIndex = 0
        Me.grpPowerSensor.TabStop = False
        Me.grpPowerSensor.Text = "Platform Performance && Identification Register"
        '
        'txtCapability
        '
        Me.txtCapability.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCapability.Location = New System.Drawing.Point(223, 156)
        Me.txtCapability.MaxLength = 2
        Me.txtCapability.Name = "txtCapability"
        Me.txtCapability.Size = New System.Drawing.Size(35, 20)
        Me.txtCapability.TabIndex = 81
        Me.txtCapability.Text = "00"
        Me.txtCapability.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label143
        '
        Me.Label143.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label143.Location = New System.Drawing.Point(31, 158)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(186, 13)
        Me.Label143.TabIndex = 80
        Me.Label143.Text = "Capability (06h) (1 byte) (in HEX)"
        Me.Label143.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPinMaxAdd
        '
        Me.txtPinMaxAdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPinMaxAdd.Location = New System.Drawing.Point(159, 49)
        Me.txtPinMaxAdd.Name = "txtPinMaxAdd"
        Me.txtPinMaxAdd.ReadOnly = True
        Me.txtPinMaxAdd.Size = New System.Drawing.Size(99, 20)
        Me.txtPinMaxAdd.TabIndex = 79
        Me.txtPinMaxAdd.Text = "100"
        Me.txtPinMaxAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(264, 79)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(18, 13)
        Me.Label115.TabIndex = 78
        Me.Label115.Text = "W"
        '
        'txtActualMaxPin
        '
        Me.txtActualMaxPin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtActualMaxPin.Location = New System.Drawing.Point(159, 76)
        Me.txtActualMaxPin.Name = "txtActualMaxPin"
        Me.txtActualMaxPin.ReadOnly = True
        Me.txtActualMaxPin.Size = New System.Drawing.Size(99, 20)
        Me.txtActualMaxPin.TabIndex = 77
        Me.txtActualMaxPin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label116
        '
        Me.Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.Location = New System.Drawing.Point(47, 79)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(110, 13)
        Me.Label116.TabIndex = 76
        Me.Label116.Text = "Actual Input Power"
        Me.Label116.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(264, 51)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(18, 13)
        Me.Label117.TabIndex = 75
        Me.Label117.Text = "W"
        '
        'Label128
        '
        Me.Label128.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label128.Location = New System.Drawing.Point(8, 52)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(149, 13)
        Me.Label128.TabIndex = 74
        Me.Label128.Text = "Max Input Power Add (51h)"
        Me.Label128.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboAllCallSelection
        '
        Me.cboAllCallSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAllCallSelection.FormattingEnabled = True
        Me.cboAllCallSelection.Items.AddRange(New Object() {"No All Call", "on Addr 0xF", "on Addr 0xE", "on both Addr 0xE and 0xF"})
        Me.cboAllCallSelection.Location = New System.Drawing.Point(99, 129)
        Me.cboAllCallSelection.Name = "cboAllCallSelection"
        Me.cboAllCallSelection.Size = New System.Drawing.Size(159, 21)
        Me.cboAllCallSelection.TabIndex = 71
        '
        'Label179
        '
        Me.Label179.Location = New System.Drawing.Point(-2, 132)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(95, 13)
        Me.Label179.TabIndex = 72
        Me.Label179.Text = "AllCall Selection"
        Me.Label179.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboProtocolID
        '
        Me.cboProtocolID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProtocolID.FormattingEnabled = True
        Me.cboProtocolID.Items.AddRange(New Object() {"0x0 (N/A)", "0x1 (VR12/IMVP7)", "0x2 (VR12.5)", "0x3 (VR12.6)", "0x4 (VR13 with 10mV Table)", "0x5 (IMVP8)", "0x6 (VR12.1)", "0x7 (VR13 with 5 mV Table)", "0x8 (IMVP9)", "0x9 (Others)", "0xA (Others)", "0xB (Others)", "0xC (Others)", "0xD (IMVP9 Psys Device)"})
        Me.cboProtocolID.Location = New System.Drawing.Point(99, 102)
        Me.cboProtocolID.Name = "cboProtocolID"
        Me.cboProtocolID.Size = New System.Drawing.Size(159, 21)
        Me.cboProtocolID.TabIndex = 70
        '
        'Label178
        '
        Me.Label178.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label178.Location = New System.Drawing.Point(-7, 105)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(100, 13)
        Me.Label178.TabIndex = 68
        Me.Label178.Text = "Protocol ID (05h)"
        Me.Label178.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label177.Location = New System.Drawing.Point(264, 25)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(18, 13)
        Me.Label177.TabIndex = 69
        Me.Label177.Text = "W"
        Me.Label177.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMaxInputPower
        '
        Me.txtMaxInputPower.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMaxInputPower.Location = New System.Drawing.Point(159, 21)
    End Sub

End Class
