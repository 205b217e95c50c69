Partial Class SierraBSVID
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.cboLoopAI2CIVID3VID.Size = New System.Drawing.Size(28, 21)
        Me.cboLoopAI2CIVID3VID.TabIndex = 0
        Me.cboLoopAI2CIVID3VID.Visible = False
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.Location = New System.Drawing.Point(569, 111)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(14, 13)
        Me.Label184.TabIndex = 61
        Me.Label184.Text = "A"
        Me.Label184.Visible = False
        '
        'nudLoopAI2CIVID1I
        '
        Me.nudLoopAI2CIVID1I.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAI2CIVID1I.Location = New System.Drawing.Point(535, 57)
        Me.nudLoopAI2CIVID1I.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAI2CIVID1I.Name = "nudLoopAI2CIVID1I"
        Me.nudLoopAI2CIVID1I.Size = New System.Drawing.Size(28, 20)
        Me.nudLoopAI2CIVID1I.TabIndex = 2
        Me.nudLoopAI2CIVID1I.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAI2CIVID1I.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopAI2CIVID1I.Visible = False
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.Location = New System.Drawing.Point(569, 64)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(14, 13)
        Me.Label183.TabIndex = 59
        Me.Label183.Text = "A"
        Me.Label183.Visible = False
        '
        'cboLoopAI2CIVID2VID
        '
        Me.cboLoopAI2CIVID2VID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAI2CIVID2VID.FormattingEnabled = True
        Me.cboLoopAI2CIVID2VID.Location = New System.Drawing.Point(535, 83)
        Me.cboLoopAI2CIVID2VID.Name = "cboLoopAI2CIVID2VID"
        Me.cboLoopAI2CIVID2VID.Size = New System.Drawing.Size(28, 21)
        Me.cboLoopAI2CIVID2VID.TabIndex = 0
        Me.cboLoopAI2CIVID2VID.Visible = False
        '
        'lblLoopAI2CVIDOffset
        '
        Me.lblLoopAI2CVIDOffset.AutoSize = True
        Me.lblLoopAI2CVIDOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAI2CVIDOffset.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAI2CVIDOffset.Location = New System.Drawing.Point(30, 130)
        Me.lblLoopAI2CVIDOffset.Name = "lblLoopAI2CVIDOffset"
        Me.lblLoopAI2CVIDOffset.Size = New System.Drawing.Size(99, 13)
        Me.lblLoopAI2CVIDOffset.TabIndex = 42
        Me.lblLoopAI2CVIDOffset.Text = "VID Offset (33h)"
        Me.lblLoopAI2CVIDOffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAI2CPowerState
        '
        Me.lblLoopAI2CPowerState.AutoSize = True
        Me.lblLoopAI2CPowerState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAI2CPowerState.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAI2CPowerState.Location = New System.Drawing.Point(21, 105)
        Me.lblLoopAI2CPowerState.Name = "lblLoopAI2CPowerState"
        Me.lblLoopAI2CPowerState.Size = New System.Drawing.Size(109, 13)
        Me.lblLoopAI2CPowerState.TabIndex = 40
        Me.lblLoopAI2CPowerState.Text = "Power State (32h)"
        Me.lblLoopAI2CPowerState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAI2CVoutMax
        '
        Me.lblLoopAI2CVoutMax.AutoSize = True
        Me.lblLoopAI2CVoutMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAI2CVoutMax.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAI2CVoutMax.Location = New System.Drawing.Point(35, 79)
        Me.lblLoopAI2CVoutMax.Name = "lblLoopAI2CVoutMax"
        Me.lblLoopAI2CVoutMax.Size = New System.Drawing.Size(93, 13)
        Me.lblLoopAI2CVoutMax.TabIndex = 38
        Me.lblLoopAI2CVoutMax.Text = "Vout Max (30h)"
        Me.lblLoopAI2CVoutMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopAI2CSRSlow
        '
        Me.lblLoopAI2CSRSlow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAI2CSRSlow.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopAI2CSRSlow.Location = New System.Drawing.Point(26, 37)
        Me.lblLoopAI2CSRSlow.Name = "lblLoopAI2CSRSlow"
        Me.lblLoopAI2CSRSlow.Size = New System.Drawing.Size(105, 36)
        Me.lblLoopAI2CSRSlow.TabIndex = 36
        Me.lblLoopAI2CSRSlow.Text = "Slow Slew Rate Selection (2Ah)"
        Me.lblLoopAI2CSRSlow.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Blue
        Me.Label45.Location = New System.Drawing.Point(78, 18)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(51, 13)
        Me.Label45.TabIndex = 32
        Me.Label45.Text = "I2C VID"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabLoopB
        '
        Me.tabLoopB.BackColor = System.Drawing.Color.Azure
        Me.tabLoopB.Controls.Add(Me.tbcLoopB)
        Me.tabLoopB.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopB.Name = "tabLoopB"
        Me.tabLoopB.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopB.Size = New System.Drawing.Size(654, 499)
        Me.tabLoopB.TabIndex = 1
        Me.tabLoopB.Text = "Loop B"
        '
        'tbcLoopB
        '
        Me.tbcLoopB.Controls.Add(Me.tabLoopBTelemetry)
        Me.tbcLoopB.Controls.Add(Me.tabLoopBSvidSetting)
        Me.tbcLoopB.Controls.Add(Me.tabLoopBSVIDEmulatorThroughI2C)
        Me.tbcLoopB.Location = New System.Drawing.Point(6, 6)
        Me.tbcLoopB.Name = "tbcLoopB"
        Me.tbcLoopB.SelectedIndex = 0
        Me.tbcLoopB.Size = New System.Drawing.Size(645, 487)
        Me.tbcLoopB.TabIndex = 1
        '
        'tabLoopBTelemetry
        '
        Me.tabLoopBTelemetry.Controls.Add(Me.lblLoopBManualVidUnitHex)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBManualVidHex)
        Me.tabLoopBTelemetry.Controls.Add(Me.lblLoopBManualVidUnit)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBManualVid)
        Me.tabLoopBTelemetry.Controls.Add(Me.lblLoopBManualVid)
        Me.tabLoopBTelemetry.Controls.Add(Me.lblLoopBVIDSetHex)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBVIDSetting31hHex)
        Me.tabLoopBTelemetry.Controls.Add(Me.lblLoopBVidSet31hUnit)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBVIDSetting31h)
        Me.tabLoopBTelemetry.Controls.Add(Me.lblLoopBVIDSetting31h)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label68)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBEnableToSVIDReadyDEC)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label69)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label70)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBSRSlowDEC)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label71)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label72)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBTelePin)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label73)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBTeleIout)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label74)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBTemperatureHEX)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label75)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBTeleActualPin)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label76)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label77)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBTeleActualIout)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label78)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBTemperatureZoneHEX)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label79)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label80)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBTemperatureDEC)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label81)
        Me.tabLoopBTelemetry.Controls.Add(Me.GroupBox11)
        Me.tabLoopBTelemetry.Controls.Add(Me.txtLoopBSVIDAddress)
        Me.tabLoopBTelemetry.Controls.Add(Me.Label87)
        Me.tabLoopBTelemetry.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopBTelemetry.Name = "tabLoopBTelemetry"
        Me.tabLoopBTelemetry.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopBTelemetry.Size = New System.Drawing.Size(637, 461)
        Me.tabLoopBTelemetry.TabIndex = 0
        Me.tabLoopBTelemetry.Text = "Telemetry"
        Me.tabLoopBTelemetry.UseVisualStyleBackColor = True
        '
        'lblLoopBManualVidUnitHex
        '
        Me.lblLoopBManualVidUnitHex.AutoSize = True
        Me.lblLoopBManualVidUnitHex.Location = New System.Drawing.Point(257, 319)
        Me.lblLoopBManualVidUnitHex.Name = "lblLoopBManualVidUnitHex"
        Me.lblLoopBManualVidUnitHex.Size = New System.Drawing.Size(29, 13)
        Me.lblLoopBManualVidUnitHex.TabIndex = 45
        Me.lblLoopBManualVidUnitHex.Text = "HEX"
        '
        'txtLoopBManualVidHex
        '
        Me.txtLoopBManualVidHex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBManualVidHex.Location = New System.Drawing.Point(219, 316)
        Me.txtLoopBManualVidHex.Name = "txtLoopBManualVidHex"
        Me.txtLoopBManualVidHex.ReadOnly = True
        Me.txtLoopBManualVidHex.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBManualVidHex.TabIndex = 42
        Me.txtLoopBManualVidHex.Text = "100"
        Me.txtLoopBManualVidHex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBManualVidUnit
        '
        Me.lblLoopBManualVidUnit.AutoSize = True
        Me.lblLoopBManualVidUnit.Location = New System.Drawing.Point(184, 319)
        Me.lblLoopBManualVidUnit.Name = "lblLoopBManualVidUnit"
        Me.lblLoopBManualVidUnit.Size = New System.Drawing.Size(14, 13)
        Me.lblLoopBManualVidUnit.TabIndex = 44
        Me.lblLoopBManualVidUnit.Text = "V"
        '
        'txtLoopBManualVid
        '
        Me.txtLoopBManualVid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBManualVid.Location = New System.Drawing.Point(144, 316)
        Me.txtLoopBManualVid.Name = "txtLoopBManualVid"
        Me.txtLoopBManualVid.ReadOnly = True
        Me.txtLoopBManualVid.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBManualVid.TabIndex = 41
        Me.txtLoopBManualVid.Text = "0.000"
        Me.txtLoopBManualVid.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBManualVid
        '
        Me.lblLoopBManualVid.AutoSize = True
        Me.lblLoopBManualVid.Location = New System.Drawing.Point(73, 319)
        Me.lblLoopBManualVid.Name = "lblLoopBManualVid"
        Me.lblLoopBManualVid.Size = New System.Drawing.Size(63, 13)
        Me.lblLoopBManualVid.TabIndex = 43
        Me.lblLoopBManualVid.Text = "Manual VID"
        Me.lblLoopBManualVid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLoopBVIDSetHex
        '
        Me.lblLoopBVIDSetHex.AutoSize = True
        Me.lblLoopBVIDSetHex.Location = New System.Drawing.Point(257, 293)
        Me.lblLoopBVIDSetHex.Name = "lblLoopBVIDSetHex"
        Me.lblLoopBVIDSetHex.Size = New System.Drawing.Size(29, 13)
        Me.lblLoopBVIDSetHex.TabIndex = 40
        Me.lblLoopBVIDSetHex.Text = "HEX"
        '
        'txtLoopBVIDSetting31hHex
        '
        Me.txtLoopBVIDSetting31hHex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBVIDSetting31hHex.Location = New System.Drawing.Point(219, 290)
        Me.txtLoopBVIDSetting31hHex.Name = "txtLoopBVIDSetting31hHex"
        Me.txtLoopBVIDSetting31hHex.ReadOnly = True
        Me.txtLoopBVIDSetting31hHex.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBVIDSetting31hHex.TabIndex = 37
        Me.txtLoopBVIDSetting31hHex.Text = "100"
        Me.txtLoopBVIDSetting31hHex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBVidSet31hUnit
        '
        Me.lblLoopBVidSet31hUnit.AutoSize = True
        Me.lblLoopBVidSet31hUnit.Location = New System.Drawing.Point(184, 293)
        Me.lblLoopBVidSet31hUnit.Name = "lblLoopBVidSet31hUnit"
        Me.lblLoopBVidSet31hUnit.Size = New System.Drawing.Size(14, 13)
        Me.lblLoopBVidSet31hUnit.TabIndex = 39
        Me.lblLoopBVidSet31hUnit.Text = "V"
        '
        'txtLoopBVIDSetting31h
        '
        Me.txtLoopBVIDSetting31h.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBVIDSetting31h.Location = New System.Drawing.Point(144, 290)
        Me.txtLoopBVIDSetting31h.Name = "txtLoopBVIDSetting31h"
        Me.txtLoopBVIDSetting31h.ReadOnly = True
        Me.txtLoopBVIDSetting31h.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBVIDSetting31h.TabIndex = 36
        Me.txtLoopBVIDSetting31h.Text = "0.000"
        Me.txtLoopBVIDSetting31h.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBVIDSetting31h
        '
        Me.lblLoopBVIDSetting31h.AutoSize = True
        Me.lblLoopBVIDSetting31h.Location = New System.Drawing.Point(50, 293)
        Me.lblLoopBVIDSetting31h.Name = "lblLoopBVIDSetting31h"
        Me.lblLoopBVIDSetting31h.Size = New System.Drawing.Size(88, 13)
        Me.lblLoopBVIDSetting31h.TabIndex = 38
        Me.lblLoopBVIDSetting31h.Text = "VID Setting (31h)"
        Me.lblLoopBVIDSetting31h.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(504, 215)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(18, 13)
        Me.Label68.TabIndex = 25
        Me.Label68.Text = "us"
        '
        'txtLoopBEnableToSVIDReadyDEC
        '
        Me.txtLoopBEnableToSVIDReadyDEC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBEnableToSVIDReadyDEC.Location = New System.Drawing.Point(466, 212)
        Me.txtLoopBEnableToSVIDReadyDEC.Name = "txtLoopBEnableToSVIDReadyDEC"
        Me.txtLoopBEnableToSVIDReadyDEC.ReadOnly = True
        Me.txtLoopBEnableToSVIDReadyDEC.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBEnableToSVIDReadyDEC.TabIndex = 24
        Me.txtLoopBEnableToSVIDReadyDEC.Text = "100"
        Me.txtLoopBEnableToSVIDReadyDEC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(318, 215)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(143, 13)
        Me.Label69.TabIndex = 23
        Me.Label69.Text = "Enable to SVID Ready (2Dh)"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(504, 185)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(38, 13)
        Me.Label70.TabIndex = 22
        Me.Label70.Text = "mV/us"
        '
        'txtLoopBSRSlowDEC
        '
        Me.txtLoopBSRSlowDEC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBSRSlowDEC.Location = New System.Drawing.Point(466, 182)
        Me.txtLoopBSRSlowDEC.Name = "txtLoopBSRSlowDEC"
        Me.txtLoopBSRSlowDEC.ReadOnly = True
        Me.txtLoopBSRSlowDEC.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBSRSlowDEC.TabIndex = 21
        Me.txtLoopBSRSlowDEC.Text = "10"
        Me.txtLoopBSRSlowDEC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(385, 185)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(75, 13)
        Me.Label71.TabIndex = 20
        Me.Label71.Text = "SR-Slow (25h)"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(257, 267)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(29, 13)
        Me.Label72.TabIndex = 19
        Me.Label72.Text = "HEX"
        '
        'txtLoopBTelePin
        '
        Me.txtLoopBTelePin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBTelePin.Location = New System.Drawing.Point(219, 264)
        Me.txtLoopBTelePin.Name = "txtLoopBTelePin"
        Me.txtLoopBTelePin.ReadOnly = True
        Me.txtLoopBTelePin.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBTelePin.TabIndex = 18
        Me.txtLoopBTelePin.Text = "100"
        Me.txtLoopBTelePin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(257, 241)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(29, 13)
        Me.Label73.TabIndex = 17
        Me.Label73.Text = "HEX"
        '
        'txtLoopBTeleIout
        '
        Me.txtLoopBTeleIout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBTeleIout.Location = New System.Drawing.Point(219, 238)
        Me.txtLoopBTeleIout.Name = "txtLoopBTeleIout"
        Me.txtLoopBTeleIout.ReadOnly = True
        Me.txtLoopBTeleIout.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBTeleIout.TabIndex = 16
        Me.txtLoopBTeleIout.Text = "100"
        Me.txtLoopBTeleIout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(257, 188)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(29, 13)
        Me.Label74.TabIndex = 15
        Me.Label74.Text = "HEX"
        '
        'txtLoopBTemperatureHEX
        '
        Me.txtLoopBTemperatureHEX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBTemperatureHEX.Location = New System.Drawing.Point(219, 185)
        Me.txtLoopBTemperatureHEX.Name = "txtLoopBTemperatureHEX"
        Me.txtLoopBTemperatureHEX.ReadOnly = True
        Me.txtLoopBTemperatureHEX.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBTemperatureHEX.TabIndex = 14
        Me.txtLoopBTemperatureHEX.Text = "100"
        Me.txtLoopBTemperatureHEX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(182, 267)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(18, 13)
        Me.Label75.TabIndex = 13
        Me.Label75.Text = "W"
        '
        'txtLoopBTeleActualPin
        '
        Me.txtLoopBTeleActualPin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBTeleActualPin.Location = New System.Drawing.Point(144, 264)
        Me.txtLoopBTeleActualPin.Name = "txtLoopBTeleActualPin"
        Me.txtLoopBTeleActualPin.ReadOnly = True
        Me.txtLoopBTeleActualPin.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBTeleActualPin.TabIndex = 12
        Me.txtLoopBTeleActualPin.Text = "20"
        Me.txtLoopBTeleActualPin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label76
        '
        Me.Label76.Location = New System.Drawing.Point(46, 267)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(94, 13)
        Me.Label76.TabIndex = 11
        Me.Label76.Text = "Pin (1Bh)"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(182, 241)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(14, 13)
        Me.Label77.TabIndex = 10
        Me.Label77.Text = "A"
        '
        'txtLoopBTeleActualIout
        '
        Me.txtLoopBTeleActualIout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBTeleActualIout.Location = New System.Drawing.Point(144, 238)
        Me.txtLoopBTeleActualIout.Name = "txtLoopBTeleActualIout"
        Me.txtLoopBTeleActualIout.ReadOnly = True
        Me.txtLoopBTeleActualIout.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBTeleActualIout.TabIndex = 9
        Me.txtLoopBTeleActualIout.Text = "20"
        Me.txtLoopBTeleActualIout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label78
        '
        Me.Label78.Location = New System.Drawing.Point(46, 241)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(94, 13)
        Me.Label78.TabIndex = 8
        Me.Label78.Text = "Iout (15h)"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopBTemperatureZoneHEX
        '
        Me.txtLoopBTemperatureZoneHEX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBTemperatureZoneHEX.Location = New System.Drawing.Point(144, 212)
        Me.txtLoopBTemperatureZoneHEX.Name = "txtLoopBTemperatureZoneHEX"
        Me.txtLoopBTemperatureZoneHEX.ReadOnly = True
        Me.txtLoopBTemperatureZoneHEX.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBTemperatureZoneHEX.TabIndex = 7
        Me.txtLoopBTemperatureZoneHEX.Text = "123"
        Me.txtLoopBTemperatureZoneHEX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(18, 215)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(122, 13)
        Me.Label79.TabIndex = 6
        Me.Label79.Text = "Temperature Zone (12h)"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(182, 188)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(18, 13)
        Me.Label80.TabIndex = 5
        Me.Label80.Text = "°C"
        '
        'txtLoopBTemperatureDEC
        '
        Me.txtLoopBTemperatureDEC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBTemperatureDEC.Location = New System.Drawing.Point(144, 185)
        Me.txtLoopBTemperatureDEC.Name = "txtLoopBTemperatureDEC"
        Me.txtLoopBTemperatureDEC.ReadOnly = True
        Me.txtLoopBTemperatureDEC.Size = New System.Drawing.Size(37, 20)
        Me.txtLoopBTemperatureDEC.TabIndex = 4
        Me.txtLoopBTemperatureDEC.Text = "123"
        Me.txtLoopBTemperatureDEC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(46, 188)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(94, 13)
        Me.Label81.TabIndex = 3
        Me.Label81.Text = "Temperature (17h)"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label82)
        Me.GroupBox11.Controls.Add(Me.picLoopBVRSettled)
        Me.GroupBox11.Controls.Add(Me.Label83)
        Me.GroupBox11.Controls.Add(Me.picLoopBThermalAlert)
        Me.GroupBox11.Controls.Add(Me.Label84)
        Me.GroupBox11.Controls.Add(Me.picLoopBICCMaxError)
        Me.GroupBox11.Controls.Add(Me.Label85)
        Me.GroupBox11.Controls.Add(Me.picLoopBParityError)
        Me.GroupBox11.Controls.Add(Me.Label86)
        Me.GroupBox11.Controls.Add(Me.picLoopBDataFrameError)
        Me.GroupBox11.Location = New System.Drawing.Point(26, 66)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(350, 91)
        Me.GroupBox11.TabIndex = 2
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Status (11h, 10h)"
        '
        'Label82
        '
        Me.Label82.Location = New System.Drawing.Point(288, 58)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(50, 27)
        Me.Label82.TabIndex = 9
        Me.Label82.Text = "VR Settled"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLoopBVRSettled
        '
        Me.picLoopBVRSettled.BackgroundImage = My.Resources.Resources.WhiteGreen
        Me.picLoopBVRSettled.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopBVRSettled.Location = New System.Drawing.Point(294, 19)
        Me.picLoopBVRSettled.Name = "picLoopBVRSettled"
        Me.picLoopBVRSettled.Size = New System.Drawing.Size(38, 38)
        Me.picLoopBVRSettled.TabIndex = 8
        Me.picLoopBVRSettled.TabStop = False
        '
        'Label83
        '
        Me.Label83.Location = New System.Drawing.Point(213, 58)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(63, 27)
        Me.Label83.TabIndex = 7
        Me.Label83.Text = "Thermal Alert"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLoopBThermalAlert
        '
        Me.picLoopBThermalAlert.BackgroundImage = My.Resources.Resources.WhiteGreen
        Me.picLoopBThermalAlert.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopBThermalAlert.Location = New System.Drawing.Point(225, 19)
        Me.picLoopBThermalAlert.Name = "picLoopBThermalAlert"
        Me.picLoopBThermalAlert.Size = New System.Drawing.Size(38, 38)
        Me.picLoopBThermalAlert.TabIndex = 6
        Me.picLoopBThermalAlert.TabStop = False
        '
        'Label84
        '
        Me.Label84.Location = New System.Drawing.Point(144, 58)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(63, 27)
        Me.Label84.TabIndex = 5
        Me.Label84.Text = "ICC Max Error"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLoopBICCMaxError
        '
        Me.picLoopBICCMaxError.BackgroundImage = My.Resources.Resources.WhiteGreen
        Me.picLoopBICCMaxError.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopBICCMaxError.Location = New System.Drawing.Point(156, 19)
        Me.picLoopBICCMaxError.Name = "picLoopBICCMaxError"
        Me.picLoopBICCMaxError.Size = New System.Drawing.Size(38, 38)
        Me.picLoopBICCMaxError.TabIndex = 4
        Me.picLoopBICCMaxError.TabStop = False
        '
        'Label85
        '
        Me.Label85.Location = New System.Drawing.Point(82, 58)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(50, 27)
        Me.Label85.TabIndex = 3
        Me.Label85.Text = "Parity Error"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLoopBParityError
        '
        Me.picLoopBParityError.BackgroundImage = My.Resources.Resources.WhiteGreen
        Me.picLoopBParityError.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopBParityError.Location = New System.Drawing.Point(87, 19)
        Me.picLoopBParityError.Name = "picLoopBParityError"
        Me.picLoopBParityError.Size = New System.Drawing.Size(38, 38)
        Me.picLoopBParityError.TabIndex = 2
        Me.picLoopBParityError.TabStop = False
        '
        'Label86
        '
        Me.Label86.Location = New System.Drawing.Point(1, 58)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(70, 27)
        Me.Label86.TabIndex = 1
        Me.Label86.Text = "Data Frame Error"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLoopBDataFrameError
        '
        Me.picLoopBDataFrameError.BackgroundImage = My.Resources.Resources.WhiteGreen
        Me.picLoopBDataFrameError.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopBDataFrameError.Location = New System.Drawing.Point(18, 19)
        Me.picLoopBDataFrameError.Name = "picLoopBDataFrameError"
        Me.picLoopBDataFrameError.Size = New System.Drawing.Size(38, 38)
        Me.picLoopBDataFrameError.TabIndex = 0
        Me.picLoopBDataFrameError.TabStop = False
        '
        'txtLoopBSVIDAddress
        '
        Me.txtLoopBSVIDAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBSVIDAddress.Location = New System.Drawing.Point(117, 24)
        Me.txtLoopBSVIDAddress.Name = "txtLoopBSVIDAddress"
        Me.txtLoopBSVIDAddress.ReadOnly = True
        Me.txtLoopBSVIDAddress.Size = New System.Drawing.Size(28, 20)
        Me.txtLoopBSVIDAddress.TabIndex = 1
        Me.txtLoopBSVIDAddress.Text = "A"
        Me.txtLoopBSVIDAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(38, 27)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(73, 13)
        Me.Label87.TabIndex = 0
        Me.Label87.Text = "SVID Address"
        '
        'tabLoopBSvidSetting
        '
        Me.tabLoopBSvidSetting.Controls.Add(Me.cboLoopBVr13HcSupport)
        Me.tabLoopBSvidSetting.Controls.Add(Me.grpLoopBVR13HC)
        Me.tabLoopBSvidSetting.Controls.Add(Me.Label194)
        Me.tabLoopBSvidSetting.Controls.Add(Me.chkLoopBRejectVIDOverVoutMax)
        Me.tabLoopBSvidSetting.Controls.Add(Me.cboLoopBSVIDIoutReportScaling)
        Me.tabLoopBSvidSetting.Controls.Add(Me.Label88)
        Me.tabLoopBSvidSetting.Controls.Add(Me.cboLoopBAllCallSelection)
        Me.tabLoopBSvidSetting.Controls.Add(Me.Label89)
        Me.tabLoopBSvidSetting.Controls.Add(Me.cboLoopBVIDTable)
        Me.tabLoopBSvidSetting.Controls.Add(Me.Label90)
        Me.tabLoopBSvidSetting.Controls.Add(Me.GroupBox12)
        Me.tabLoopBSvidSetting.Controls.Add(Me.GroupBox13)
        Me.tabLoopBSvidSetting.Controls.Add(Me.GroupBox14)
        Me.tabLoopBSvidSetting.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopBSvidSetting.Name = "tabLoopBSvidSetting"
        Me.tabLoopBSvidSetting.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopBSvidSetting.Size = New System.Drawing.Size(637, 461)
        Me.tabLoopBSvidSetting.TabIndex = 1
        Me.tabLoopBSvidSetting.Text = "Platform Performance & Identification Register       "
        Me.tabLoopBSvidSetting.UseVisualStyleBackColor = True
        '
        'cboLoopBVr13HcSupport
        '
        Me.cboLoopBVr13HcSupport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVr13HcSupport.FormattingEnabled = True
        Me.cboLoopBVr13HcSupport.Items.AddRange(New Object() {"No", "Yes"})
        Me.cboLoopBVr13HcSupport.Location = New System.Drawing.Point(39, 388)
        Me.cboLoopBVr13HcSupport.Name = "cboLoopBVr13HcSupport"
        Me.cboLoopBVr13HcSupport.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopBVr13HcSupport.TabIndex = 65
        '
        'grpLoopBVR13HC
        '
        Me.grpLoopBVR13HC.Controls.Add(Me.txtLoopBPinMaxAdd)
        Me.grpLoopBVR13HC.Controls.Add(Me.nudLoopBIccMaxAdd)
        Me.grpLoopBVR13HC.Controls.Add(Me.Label195)
        Me.grpLoopBVR13HC.Controls.Add(Me.Label196)
        Me.grpLoopBVR13HC.Controls.Add(Me.Label197)
        Me.grpLoopBVR13HC.Controls.Add(Me.Label198)
        Me.grpLoopBVR13HC.Controls.Add(Me.Label199)
        Me.grpLoopBVR13HC.Controls.Add(Me.txtLoopBActualPinMax)
        Me.grpLoopBVR13HC.Controls.Add(Me.Label200)
        Me.grpLoopBVR13HC.Controls.Add(Me.Label201)
        Me.grpLoopBVR13HC.Controls.Add(Me.txtLoopBActualIccMax)
        Me.grpLoopBVR13HC.Controls.Add(Me.Label202)
        Me.grpLoopBVR13HC.Location = New System.Drawing.Point(173, 357)
        Me.grpLoopBVR13HC.Name = "grpLoopBVR13HC"
        Me.grpLoopBVR13HC.Size = New System.Drawing.Size(430, 67)
        Me.grpLoopBVR13HC.TabIndex = 65
        Me.grpLoopBVR13HC.TabStop = False
        Me.grpLoopBVR13HC.Text = "VR13 HC"
        '
        'txtLoopBPinMaxAdd
        '
        Me.txtLoopBPinMaxAdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBPinMaxAdd.Enabled = False
        Me.txtLoopBPinMaxAdd.Location = New System.Drawing.Point(147, 41)
        Me.txtLoopBPinMaxAdd.Name = "txtLoopBPinMaxAdd"
        Me.txtLoopBPinMaxAdd.ReadOnly = True
        Me.txtLoopBPinMaxAdd.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopBPinMaxAdd.TabIndex = 61
        Me.txtLoopBPinMaxAdd.Text = "1.000"
        Me.txtLoopBPinMaxAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBIccMaxAdd
        '
        Me.nudLoopBIccMaxAdd.Location = New System.Drawing.Point(147, 17)
        Me.nudLoopBIccMaxAdd.Name = "nudLoopBIccMaxAdd"
        Me.nudLoopBIccMaxAdd.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBIccMaxAdd.TabIndex = 58
        Me.nudLoopBIccMaxAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBIccMaxAdd.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label195
        '
        Me.Label195.AutoSize = True
        Me.Label195.Location = New System.Drawing.Point(216, 20)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(14, 13)
        Me.Label195.TabIndex = 60
        Me.Label195.Text = "A"
        '
        'Label196
        '
        Me.Label196.AutoSize = True
        Me.Label196.Location = New System.Drawing.Point(50, 20)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(94, 13)
        Me.Label196.TabIndex = 59
        Me.Label196.Text = "Icc Max Add (50h)"
        Me.Label196.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label197
        '
        Me.Label197.AutoSize = True
        Me.Label197.Location = New System.Drawing.Point(216, 45)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(18, 13)
        Me.Label197.TabIndex = 57
        Me.Label197.Text = "W"
        '
        'Label198
        '
        Me.Label198.AutoSize = True
        Me.Label198.Location = New System.Drawing.Point(51, 45)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(94, 13)
        Me.Label198.TabIndex = 56
        Me.Label198.Text = "Pin Max Add (51h)"
        Me.Label198.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label199
        '
        Me.Label199.AutoSize = True
        Me.Label199.Location = New System.Drawing.Point(402, 45)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New System.Drawing.Size(18, 13)
        Me.Label199.TabIndex = 54
        Me.Label199.Text = "W"
        '
        'txtLoopBActualPinMax
        '
        Me.txtLoopBActualPinMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBActualPinMax.Enabled = False
        Me.txtLoopBActualPinMax.Location = New System.Drawing.Point(333, 42)
        Me.txtLoopBActualPinMax.Name = "txtLoopBActualPinMax"
        Me.txtLoopBActualPinMax.ReadOnly = True
        Me.txtLoopBActualPinMax.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopBActualPinMax.TabIndex = 52
        Me.txtLoopBActualPinMax.Text = "1.000"
        Me.txtLoopBActualPinMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label200
        '
        Me.Label200.AutoSize = True
        Me.Label200.Location = New System.Drawing.Point(253, 47)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(78, 13)
        Me.Label200.TabIndex = 53
        Me.Label200.Text = "Actual Pin Max"
        Me.Label200.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label201
        '
        Me.Label201.AutoSize = True
        Me.Label201.Location = New System.Drawing.Point(402, 18)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(14, 13)
        Me.Label201.TabIndex = 51
        Me.Label201.Text = "A"
        '
        'txtLoopBActualIccMax
        '
        Me.txtLoopBActualIccMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBActualIccMax.Enabled = False
        Me.txtLoopBActualIccMax.Location = New System.Drawing.Point(333, 14)
        Me.txtLoopBActualIccMax.Name = "txtLoopBActualIccMax"
        Me.txtLoopBActualIccMax.ReadOnly = True
        Me.txtLoopBActualIccMax.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopBActualIccMax.TabIndex = 46
        Me.txtLoopBActualIccMax.Text = "1.000"
        Me.txtLoopBActualIccMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label202
        '
        Me.Label202.AutoSize = True
        Me.Label202.Location = New System.Drawing.Point(253, 17)
        Me.Label202.Name = "Label202"
        Me.Label202.Size = New System.Drawing.Size(78, 13)
        Me.Label202.TabIndex = 47
        Me.Label202.Text = "Actual Icc Max"
        Me.Label202.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label194
        '
        Me.Label194.AutoSize = True
        Me.Label194.Location = New System.Drawing.Point(14, 367)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(132, 13)
        Me.Label194.TabIndex = 66
        Me.Label194.Text = "VR13HC Support (2Ah:b7)"
        Me.Label194.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkLoopBRejectVIDOverVoutMax
        '
        Me.chkLoopBRejectVIDOverVoutMax.Location = New System.Drawing.Point(318, 284)
        Me.chkLoopBRejectVIDOverVoutMax.Name = "chkLoopBRejectVIDOverVoutMax"
        Me.chkLoopBRejectVIDOverVoutMax.Size = New System.Drawing.Size(251, 40)
        Me.chkLoopBRejectVIDOverVoutMax.TabIndex = 6
        Me.chkLoopBRejectVIDOverVoutMax.Text = "Enabled VID Reject if SVID+Offset is higher than Vout Max"
        Me.chkLoopBRejectVIDOverVoutMax.UseVisualStyleBackColor = True
        '
        'cboLoopBSVIDIoutReportScaling
        '
        Me.cboLoopBSVIDIoutReportScaling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSVIDIoutReportScaling.FormattingEnabled = True
        Me.cboLoopBSVIDIoutReportScaling.Items.AddRange(New Object() {"100%", "97.5%", "95%", "92.5%", "90%", "87.5%", "85%", "82.5%", "80%", "77.5%", "75%", "72.5%", "70%", "67.5%", "65%", "62.5%"})
        Me.cboLoopBSVIDIoutReportScaling.Location = New System.Drawing.Point(448, 257)
        Me.cboLoopBSVIDIoutReportScaling.Name = "cboLoopBSVIDIoutReportScaling"
        Me.cboLoopBSVIDIoutReportScaling.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopBSVIDIoutReportScaling.TabIndex = 5
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(316, 260)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(126, 13)
        Me.Label88.TabIndex = 61
        Me.Label88.Text = "SVID Iout Report Scaling"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopBAllCallSelection
        '
        Me.cboLoopBAllCallSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBAllCallSelection.FormattingEnabled = True
        Me.cboLoopBAllCallSelection.Items.AddRange(New Object() {"No AllCall", "Addr 0xF", "Addr 0xE", "Both Addr 0xE & 0xF"})
        Me.cboLoopBAllCallSelection.Location = New System.Drawing.Point(448, 230)
        Me.cboLoopBAllCallSelection.Name = "cboLoopBAllCallSelection"
        Me.cboLoopBAllCallSelection.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopBAllCallSelection.TabIndex = 4
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(360, 233)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(82, 13)
        Me.Label89.TabIndex = 59
        Me.Label89.Text = "AllCall Selection"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopBVIDTable
        '
        Me.cboLoopBVIDTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVIDTable.FormattingEnabled = True
        Me.cboLoopBVIDTable.Items.AddRange(New Object() {"10mV (VR12.5, VR13)", "5mV", "10mV (IMVP9)"})
        Me.cboLoopBVIDTable.Location = New System.Drawing.Point(448, 203)
        Me.cboLoopBVIDTable.Name = "cboLoopBVIDTable"
        Me.cboLoopBVIDTable.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopBVIDTable.TabIndex = 3
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(387, 206)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(55, 13)
        Me.Label90.TabIndex = 57
        Me.Label90.Text = "VID Table"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.cboLoopBDefaultMultiVRConfigBit1)
        Me.GroupBox12.Controls.Add(Me.Label91)
        Me.GroupBox12.Controls.Add(Me.cboLoopBDefaultMultiVRConfigBit0)
        Me.GroupBox12.Controls.Add(Me.Label92)
        Me.GroupBox12.Location = New System.Drawing.Point(323, 114)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(280, 77)
        Me.GroupBox12.TabIndex = 2
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Default Multi-VR (34h)"
        '
        'cboLoopBDefaultMultiVRConfigBit1
        '
        Me.cboLoopBDefaultMultiVRConfigBit1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBDefaultMultiVRConfigBit1.FormattingEnabled = True
        Me.cboLoopBDefaultMultiVRConfigBit1.Items.AddRange(New Object() {"Unlocked", "Locked"})
        Me.cboLoopBDefaultMultiVRConfigBit1.Location = New System.Drawing.Point(133, 46)
        Me.cboLoopBDefaultMultiVRConfigBit1.Name = "cboLoopBDefaultMultiVRConfigBit1"
        Me.cboLoopBDefaultMultiVRConfigBit1.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopBDefaultMultiVRConfigBit1.TabIndex = 1
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(37, 50)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(89, 13)
        Me.Label91.TabIndex = 55
        Me.Label91.Text = "b1: Lock VID/PS"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopBDefaultMultiVRConfigBit0
        '
        Me.cboLoopBDefaultMultiVRConfigBit0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBDefaultMultiVRConfigBit0.FormattingEnabled = True
        Me.cboLoopBDefaultMultiVRConfigBit0.Items.AddRange(New Object() {"VR_Ready De-assert", "VR_Ready Assert"})
        Me.cboLoopBDefaultMultiVRConfigBit0.Location = New System.Drawing.Point(133, 19)
        Me.cboLoopBDefaultMultiVRConfigBit0.Name = "cboLoopBDefaultMultiVRConfigBit0"
        Me.cboLoopBDefaultMultiVRConfigBit0.Size = New System.Drawing.Size(135, 21)
        Me.cboLoopBDefaultMultiVRConfigBit0.TabIndex = 0
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(11, 22)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(116, 13)
        Me.Label92.TabIndex = 53
        Me.Label92.Text = "b0: When SetVID 0.0V"
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.nudLoopBCapability)
        Me.GroupBox13.Controls.Add(Me.Label154)
        Me.GroupBox13.Controls.Add(Me.cboLoopBProtocolID)
        Me.GroupBox13.Controls.Add(Me.Label93)
        Me.GroupBox13.Location = New System.Drawing.Point(321, 6)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(282, 86)
        Me.GroupBox13.TabIndex = 1
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Identification Register (Displayed in HEX)"
        '
        'nudLoopBCapability
        '
        Me.nudLoopBCapability.Hexadecimal = True
        Me.nudLoopBCapability.Location = New System.Drawing.Point(201, 55)
        Me.nudLoopBCapability.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBCapability.Name = "nudLoopBCapability"
        Me.nudLoopBCapability.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBCapability.TabIndex = 56
        Me.nudLoopBCapability.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBCapability.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label154
        '
        Me.Label154.Location = New System.Drawing.Point(14, 58)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(185, 13)
        Me.Label154.TabIndex = 57
        Me.Label154.Text = "Capability (06h) (1 byte Hex)"
        Me.Label154.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopBProtocolID
        '
        Me.cboLoopBProtocolID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBProtocolID.FormattingEnabled = True
        Me.cboLoopBProtocolID.Items.AddRange(New Object() {"0x0 (N/A)", "0x1 (VR12/IMVP7)", "0x2 (VR12.5)", "0x3 (VR12.6)", "0x4 (VR13 with 10mV Table)", "0x5 (IMVP8)", "0x6 (VR12.1)", "0x7 (VR13 with 5 mV Table)", "0x8 (IMVP9)", "0x9 (Others)", "0xA (Others)"})
        Me.cboLoopBProtocolID.Location = New System.Drawing.Point(104, 19)
        Me.cboLoopBProtocolID.Name = "cboLoopBProtocolID"
        Me.cboLoopBProtocolID.Size = New System.Drawing.Size(164, 21)
        Me.cboLoopBProtocolID.TabIndex = 0
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(11, 22)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(87, 13)
        Me.Label93.TabIndex = 53
        Me.Label93.Text = "Protocol ID (05h)"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.txtLoopBPinMax)
        Me.GroupBox14.Controls.Add(Me.nudLoopBVinFullScale)
        Me.GroupBox14.Controls.Add(Me.Label126)
        Me.GroupBox14.Controls.Add(Me.Label127)
        Me.GroupBox14.Controls.Add(Me.Label94)
        Me.GroupBox14.Controls.Add(Me.Label95)
        Me.GroupBox14.Controls.Add(Me.btnLoopBLoadlineSlope)
        Me.GroupBox14.Controls.Add(Me.Label96)
        Me.GroupBox14.Controls.Add(Me.txtLoopBLoadlineSlope)
        Me.GroupBox14.Controls.Add(Me.Label97)
        Me.GroupBox14.Controls.Add(Me.Label98)
        Me.GroupBox14.Controls.Add(Me.Label99)
        Me.GroupBox14.Controls.Add(Me.cboLoopBVoutMax)
        Me.GroupBox14.Controls.Add(Me.Label100)
        Me.GroupBox14.Controls.Add(Me.Label101)
        Me.GroupBox14.Controls.Add(Me.cboLoopBVboot)
        Me.GroupBox14.Controls.Add(Me.nudLoopBTolerance)
        Me.GroupBox14.Controls.Add(Me.Label102)
        Me.GroupBox14.Controls.Add(Me.Label103)
        Me.GroupBox14.Controls.Add(Me.nudLoopBTempMax)
        Me.GroupBox14.Controls.Add(Me.Label104)
        Me.GroupBox14.Controls.Add(Me.Label105)
        Me.GroupBox14.Controls.Add(Me.nudLoopBIccMax)
        Me.GroupBox14.Controls.Add(Me.Label106)
        Me.GroupBox14.Controls.Add(Me.Label107)
        Me.GroupBox14.Controls.Add(Me.Label108)
        Me.GroupBox14.Controls.Add(Me.Label109)
        Me.GroupBox14.Controls.Add(Me.cboLoopBSRSlow)
        Me.GroupBox14.Controls.Add(Me.nudLoopBSRFast)
        Me.GroupBox14.Controls.Add(Me.Label110)
        Me.GroupBox14.Controls.Add(Me.Label111)
        Me.GroupBox14.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(275, 313)
        Me.GroupBox14.TabIndex = 0
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Platform Performance Registers"
        '
        'txtLoopBPinMax
        '
        Me.txtLoopBPinMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBPinMax.Enabled = False
        Me.txtLoopBPinMax.Location = New System.Drawing.Point(136, 252)
        Me.txtLoopBPinMax.Name = "txtLoopBPinMax"
        Me.txtLoopBPinMax.ReadOnly = True
        Me.txtLoopBPinMax.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopBPinMax.TabIndex = 57
        Me.txtLoopBPinMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBVinFullScale
        '
        Me.nudLoopBVinFullScale.DecimalPlaces = 2
        Me.nudLoopBVinFullScale.Enabled = False
        Me.nudLoopBVinFullScale.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudLoopBVinFullScale.Location = New System.Drawing.Point(136, 281)
        Me.nudLoopBVinFullScale.Maximum = New Decimal(New Integer() {65535, 0, 0, 131072})
        Me.nudLoopBVinFullScale.Name = "nudLoopBVinFullScale"
        Me.nudLoopBVinFullScale.ReadOnly = True
        Me.nudLoopBVinFullScale.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBVinFullScale.TabIndex = 54
        Me.nudLoopBVinFullScale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBVinFullScale.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Location = New System.Drawing.Point(205, 285)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(14, 13)
        Me.Label126.TabIndex = 56
        Me.Label126.Text = "V"
        '
        'Label127
        '
        Me.Label127.Location = New System.Drawing.Point(3, 285)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(131, 13)
        Me.Label127.TabIndex = 55
        Me.Label127.Text = "Vin Full Scale (0Bh/0Ch)"
        Me.Label127.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(205, 258)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(18, 13)
        Me.Label94.TabIndex = 50
        Me.Label94.Text = "W"
        '
        'Label95
        '
        Me.Label95.Location = New System.Drawing.Point(11, 257)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(123, 13)
        Me.Label95.TabIndex = 49
        Me.Label95.Text = "Max Input Power (2Eh)"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnLoopBLoadlineSlope
        '
        Me.btnLoopBLoadlineSlope.Location = New System.Drawing.Point(230, 224)
        Me.btnLoopBLoadlineSlope.Name = "btnLoopBLoadlineSlope"
        Me.btnLoopBLoadlineSlope.Size = New System.Drawing.Size(38, 23)
        Me.btnLoopBLoadlineSlope.TabIndex = 7
        Me.btnLoopBLoadlineSlope.Text = "Edit"
        Me.btnLoopBLoadlineSlope.UseVisualStyleBackColor = True
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(203, 230)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(24, 13)
        Me.Label96.TabIndex = 47
        Me.Label96.Text = "mΩ"
        '
        'txtLoopBLoadlineSlope
        '
        Me.txtLoopBLoadlineSlope.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBLoadlineSlope.Enabled = False
        Me.txtLoopBLoadlineSlope.Location = New System.Drawing.Point(136, 226)
        Me.txtLoopBLoadlineSlope.Name = "txtLoopBLoadlineSlope"
        Me.txtLoopBLoadlineSlope.ReadOnly = True
        Me.txtLoopBLoadlineSlope.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopBLoadlineSlope.TabIndex = 46
        Me.txtLoopBLoadlineSlope.Text = "1.000"
        Me.txtLoopBLoadlineSlope.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label97
        '
        Me.Label97.Location = New System.Drawing.Point(22, 230)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(112, 13)
        Me.Label97.TabIndex = 45
        Me.Label97.Text = "Loadline Slope (23h)"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(205, 201)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(14, 13)
        Me.Label98.TabIndex = 44
        Me.Label98.Text = "V"
        '
        'Label99
        '
        Me.Label99.Location = New System.Drawing.Point(47, 201)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(87, 13)
        Me.Label99.TabIndex = 43
        Me.Label99.Text = "Vout Max (30h)"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopBVoutMax
        '
        Me.cboLoopBVoutMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVoutMax.FormattingEnabled = True
        Me.cboLoopBVoutMax.Location = New System.Drawing.Point(136, 197)
        Me.cboLoopBVoutMax.Name = "cboLoopBVoutMax"
        Me.cboLoopBVoutMax.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopBVoutMax.TabIndex = 6
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(205, 172)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(14, 13)
        Me.Label100.TabIndex = 41
        Me.Label100.Text = "V"
        '
        'Label101
        '
        Me.Label101.Location = New System.Drawing.Point(64, 172)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(70, 13)
        Me.Label101.TabIndex = 40
        Me.Label101.Text = "Vboot (26h)"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopBVboot
        '
        Me.cboLoopBVboot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVboot.FormattingEnabled = True
        Me.cboLoopBVboot.Location = New System.Drawing.Point(136, 168)
        Me.cboLoopBVboot.Name = "cboLoopBVboot"
        Me.cboLoopBVboot.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopBVboot.TabIndex = 5
        '
        'nudLoopBTolerance
        '
        Me.nudLoopBTolerance.Location = New System.Drawing.Point(136, 140)
        Me.nudLoopBTolerance.Name = "nudLoopBTolerance"
        Me.nudLoopBTolerance.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBTolerance.TabIndex = 4
        Me.nudLoopBTolerance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBTolerance.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(205, 143)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(22, 13)
        Me.Label102.TabIndex = 37
        Me.Label102.Text = "mV"
        '
        'Label103
        '
        Me.Label103.Location = New System.Drawing.Point(44, 143)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(90, 13)
        Me.Label103.TabIndex = 36
        Me.Label103.Text = "Tolerance (27h)"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudLoopBTempMax
        '
        Me.nudLoopBTempMax.Location = New System.Drawing.Point(136, 112)
        Me.nudLoopBTempMax.Name = "nudLoopBTempMax"
        Me.nudLoopBTempMax.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBTempMax.TabIndex = 3
        Me.nudLoopBTempMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBTempMax.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(205, 115)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(18, 13)
        Me.Label104.TabIndex = 34
        Me.Label104.Text = "°C"
        '
        'Label105
        '
        Me.Label105.Location = New System.Drawing.Point(41, 105)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(94, 35)
        Me.Label105.TabIndex = 33
        Me.Label105.Text = "Temp Max (22h) VR_HOT"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudLoopBIccMax
        '
        Me.nudLoopBIccMax.Location = New System.Drawing.Point(136, 84)
        Me.nudLoopBIccMax.Name = "nudLoopBIccMax"
        Me.nudLoopBIccMax.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBIccMax.TabIndex = 2
        Me.nudLoopBIccMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBIccMax.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(205, 87)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(14, 13)
        Me.Label106.TabIndex = 31
        Me.Label106.Text = "A"
        '
        'Label107
        '
        Me.Label107.Location = New System.Drawing.Point(52, 87)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(82, 13)
        Me.Label107.TabIndex = 30
        Me.Label107.Text = "Icc Max (21h)"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(205, 60)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(57, 13)
        Me.Label108.TabIndex = 29
        Me.Label108.Text = "of SR-Fast"
        '
        'Label109
        '
        Me.Label109.Location = New System.Drawing.Point(15, 59)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(119, 13)
        Me.Label109.TabIndex = 28
        Me.Label109.Text = "SR-Slow Setting (25h)"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopBSRSlow
        '
        Me.cboLoopBSRSlow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSRSlow.FormattingEnabled = True
        Me.cboLoopBSRSlow.Items.AddRange(New Object() {"1/2", "1/4", "1/8", "1/16"})
        Me.cboLoopBSRSlow.Location = New System.Drawing.Point(136, 55)
        Me.cboLoopBSRSlow.Name = "cboLoopBSRSlow"
        Me.cboLoopBSRSlow.Size = New System.Drawing.Size(67, 21)
        Me.cboLoopBSRSlow.TabIndex = 1
        '
        'nudLoopBSRFast
        '
        Me.nudLoopBSRFast.Location = New System.Drawing.Point(136, 27)
        Me.nudLoopBSRFast.Maximum = New Decimal(New Integer() {55, 0, 0, 0})
        Me.nudLoopBSRFast.Name = "nudLoopBSRFast"
        Me.nudLoopBSRFast.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBSRFast.TabIndex = 0
        Me.nudLoopBSRFast.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBSRFast.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(205, 30)
    End Sub

End Class
