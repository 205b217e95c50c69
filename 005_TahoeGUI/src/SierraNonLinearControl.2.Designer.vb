Partial Class SierraNonLinearControl
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SierraNonLinearControl))
        Me.nudLoopBDvidEsrCompensationIndex.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBDvidEsrCompensationIndex.Name = "nudLoopBDvidEsrCompensationIndex"
        Me.nudLoopBDvidEsrCompensationIndex.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBDvidEsrCompensationIndex.TabIndex = 17
        Me.nudLoopBDvidEsrCompensationIndex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBDvidEsrCompensationIndex.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Location = New System.Drawing.Point(510, 26)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(157, 15)
        Me.Label134.TabIndex = 16
        Me.Label134.Text = "ESR Compensation Index:"
        '
        'chkLoopBDvidAdvancedSettings
        '
        Me.chkLoopBDvidAdvancedSettings.AutoSize = True
        Me.chkLoopBDvidAdvancedSettings.Location = New System.Drawing.Point(295, 57)
        Me.chkLoopBDvidAdvancedSettings.Name = "chkLoopBDvidAdvancedSettings"
        Me.chkLoopBDvidAdvancedSettings.Size = New System.Drawing.Size(138, 19)
        Me.chkLoopBDvidAdvancedSettings.TabIndex = 15
        Me.chkLoopBDvidAdvancedSettings.Text = "Advanced Settings"
        Me.chkLoopBDvidAdvancedSettings.UseVisualStyleBackColor = True
        '
        'btnLoopBDefaultDvidSetting
        '
        Me.btnLoopBDefaultDvidSetting.Location = New System.Drawing.Point(295, 15)
        Me.btnLoopBDefaultDvidSetting.Name = "btnLoopBDefaultDvidSetting"
        Me.btnLoopBDefaultDvidSetting.Size = New System.Drawing.Size(171, 36)
        Me.btnLoopBDefaultDvidSetting.TabIndex = 14
        Me.btnLoopBDefaultDvidSetting.Text = "Default DVID Setting"
        Me.btnLoopBDefaultDvidSetting.UseVisualStyleBackColor = True
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Location = New System.Drawing.Point(201, 45)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(46, 15)
        Me.Label135.TabIndex = 13
        Me.Label135.Text = "mV/μs"
        '
        'txtLoopBDvidSRSlow
        '
        Me.txtLoopBDvidSRSlow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBDvidSRSlow.Location = New System.Drawing.Point(144, 42)
        Me.txtLoopBDvidSRSlow.Name = "txtLoopBDvidSRSlow"
        Me.txtLoopBDvidSRSlow.ReadOnly = True
        Me.txtLoopBDvidSRSlow.Size = New System.Drawing.Size(51, 22)
        Me.txtLoopBDvidSRSlow.TabIndex = 12
        Me.txtLoopBDvidSRSlow.TabStop = False
        Me.txtLoopBDvidSRSlow.Text = "10"
        Me.txtLoopBDvidSRSlow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Location = New System.Drawing.Point(83, 45)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(59, 15)
        Me.Label136.TabIndex = 11
        Me.Label136.Text = "SR-Slow:"
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Location = New System.Drawing.Point(201, 18)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(46, 15)
        Me.Label137.TabIndex = 10
        Me.Label137.Text = "mV/μs"
        '
        'txtLoopBDvidSRFast
        '
        Me.txtLoopBDvidSRFast.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBDvidSRFast.Location = New System.Drawing.Point(144, 15)
        Me.txtLoopBDvidSRFast.Name = "txtLoopBDvidSRFast"
        Me.txtLoopBDvidSRFast.ReadOnly = True
        Me.txtLoopBDvidSRFast.Size = New System.Drawing.Size(51, 22)
        Me.txtLoopBDvidSRFast.TabIndex = 9
        Me.txtLoopBDvidSRFast.TabStop = False
        Me.txtLoopBDvidSRFast.Text = "10"
        Me.txtLoopBDvidSRFast.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Location = New System.Drawing.Point(83, 18)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(55, 15)
        Me.Label138.TabIndex = 8
        Me.Label138.Text = "SR-Fast:"
        '
        'tbcLoopBNonLinear
        '
        Me.tbcLoopBNonLinear.BackColor = System.Drawing.Color.Azure
        Me.tbcLoopBNonLinear.Controls.Add(Me.GroupBox52)
        Me.tbcLoopBNonLinear.Controls.Add(Me.GroupBox53)
        Me.tbcLoopBNonLinear.Location = New System.Drawing.Point(4, 24)
        Me.tbcLoopBNonLinear.Name = "tbcLoopBNonLinear"
        Me.tbcLoopBNonLinear.Size = New System.Drawing.Size(969, 375)
        Me.tbcLoopBNonLinear.TabIndex = 3
        Me.tbcLoopBNonLinear.Text = "Non-Linear"
        '
        'GroupBox52
        '
        Me.GroupBox52.Controls.Add(Me.nudLoopBNonLinearFeedForwardKi)
        Me.GroupBox52.Controls.Add(Me.Label139)
        Me.GroupBox52.Location = New System.Drawing.Point(382, 238)
        Me.GroupBox52.Name = "GroupBox52"
        Me.GroupBox52.Size = New System.Drawing.Size(205, 50)
        Me.GroupBox52.TabIndex = 1
        Me.GroupBox52.TabStop = False
        Me.GroupBox52.Text = "Feed Forward"
        Me.GroupBox52.Visible = False
        '
        'nudLoopBNonLinearFeedForwardKi
        '
        Me.nudLoopBNonLinearFeedForwardKi.Location = New System.Drawing.Point(134, 20)
        Me.nudLoopBNonLinearFeedForwardKi.Maximum = New Decimal(New Integer() {27, 0, 0, 0})
        Me.nudLoopBNonLinearFeedForwardKi.Name = "nudLoopBNonLinearFeedForwardKi"
        Me.nudLoopBNonLinearFeedForwardKi.Size = New System.Drawing.Size(62, 22)
        Me.nudLoopBNonLinearFeedForwardKi.TabIndex = 0
        Me.nudLoopBNonLinearFeedForwardKi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Location = New System.Drawing.Point(6, 22)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(104, 15)
        Me.Label139.TabIndex = 0
        Me.Label139.Text = "Feed Foward Ki:"
        '
        'GroupBox53
        '
        Me.GroupBox53.Controls.Add(Me.Label140)
        Me.GroupBox53.Controls.Add(Me.Label141)
        Me.GroupBox53.Controls.Add(Me.Label142)
        Me.GroupBox53.Controls.Add(Me.Label143)
        Me.GroupBox53.Controls.Add(Me.nudLoopBNonLinearNegativeVerror)
        Me.GroupBox53.Controls.Add(Me.nudLoopBNonLinearPositiveVerror)
        Me.GroupBox53.Controls.Add(Me.GroupBox54)
        Me.GroupBox53.Controls.Add(Me.GroupBox55)
        Me.GroupBox53.Controls.Add(Me.GroupBox56)
        Me.GroupBox53.Controls.Add(Me.Label144)
        Me.GroupBox53.Controls.Add(Me.Label145)
        Me.GroupBox53.Location = New System.Drawing.Point(195, 82)
        Me.GroupBox53.Name = "GroupBox53"
        Me.GroupBox53.Size = New System.Drawing.Size(578, 125)
        Me.GroupBox53.TabIndex = 0
        Me.GroupBox53.TabStop = False
        Me.GroupBox53.Text = "Non-Linear Ki"
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.Location = New System.Drawing.Point(258, 73)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(18, 15)
        Me.Label140.TabIndex = 3
        Me.Label140.Text = "Ki"
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.Location = New System.Drawing.Point(258, 47)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(18, 15)
        Me.Label141.TabIndex = 2
        Me.Label141.Text = "Ki"
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.Location = New System.Drawing.Point(202, 73)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(27, 15)
        Me.Label142.TabIndex = 1
        Me.Label142.Text = "mV"
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.Location = New System.Drawing.Point(202, 47)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(27, 15)
        Me.Label143.TabIndex = 0
        Me.Label143.Text = "mV"
        '
        'nudLoopBNonLinearNegativeVerror
        '
        Me.nudLoopBNonLinearNegativeVerror.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBNonLinearNegativeVerror.Location = New System.Drawing.Point(152, 71)
        Me.nudLoopBNonLinearNegativeVerror.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLoopBNonLinearNegativeVerror.Minimum = New Decimal(New Integer() {35, 0, 0, -2147483648})
        Me.nudLoopBNonLinearNegativeVerror.Name = "nudLoopBNonLinearNegativeVerror"
        Me.nudLoopBNonLinearNegativeVerror.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBNonLinearNegativeVerror.TabIndex = 1
        Me.nudLoopBNonLinearNegativeVerror.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBNonLinearPositiveVerror
        '
        Me.nudLoopBNonLinearPositiveVerror.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBNonLinearPositiveVerror.Location = New System.Drawing.Point(152, 44)
        Me.nudLoopBNonLinearPositiveVerror.Maximum = New Decimal(New Integer() {35, 0, 0, 0})
        Me.nudLoopBNonLinearPositiveVerror.Name = "nudLoopBNonLinearPositiveVerror"
        Me.nudLoopBNonLinearPositiveVerror.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBNonLinearPositiveVerror.TabIndex = 0
        Me.nudLoopBNonLinearPositiveVerror.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox54
        '
        Me.GroupBox54.Controls.Add(Me.txtLoopBNonLinearNegativeVerrorKiSteadyState)
        Me.GroupBox54.Controls.Add(Me.txtLoopBNonLinearPositiveVerrorKiSteadyState)
        Me.GroupBox54.Location = New System.Drawing.Point(433, 25)
        Me.GroupBox54.Name = "GroupBox54"
        Me.GroupBox54.Size = New System.Drawing.Size(108, 74)
        Me.GroupBox54.TabIndex = 16
        Me.GroupBox54.TabStop = False
        Me.GroupBox54.Text = "Steady State"
        '
        'txtLoopBNonLinearNegativeVerrorKiSteadyState
        '
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.Enabled = False
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.Location = New System.Drawing.Point(37, 47)
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.Name = "txtLoopBNonLinearNegativeVerrorKiSteadyState"
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.ReadOnly = True
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.TabIndex = 53
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.TabStop = False
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.Text = "100"
        '
        'txtLoopBNonLinearPositiveVerrorKiSteadyState
        '
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.Enabled = False
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.Location = New System.Drawing.Point(37, 20)
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.Name = "txtLoopBNonLinearPositiveVerrorKiSteadyState"
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.ReadOnly = True
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.TabIndex = 52
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.TabStop = False
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.Text = "100"
        '
        'GroupBox55
        '
        Me.GroupBox55.Controls.Add(Me.nudLoopBNlNegVerrKiDelta)
        Me.GroupBox55.Controls.Add(Me.nudLoopBNlPosVerrKiDelta)
        Me.GroupBox55.Location = New System.Drawing.Point(279, 25)
        Me.GroupBox55.Name = "GroupBox55"
        Me.GroupBox55.Size = New System.Drawing.Size(70, 74)
        Me.GroupBox55.TabIndex = 14
        Me.GroupBox55.TabStop = False
        Me.GroupBox55.Text = "Delta"
        '
        'nudLoopBNlNegVerrKiDelta
        '
        Me.nudLoopBNlNegVerrKiDelta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopBNlNegVerrKiDelta.Location = New System.Drawing.Point(11, 47)
        Me.nudLoopBNlNegVerrKiDelta.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.nudLoopBNlNegVerrKiDelta.Name = "nudLoopBNlNegVerrKiDelta"
        Me.nudLoopBNlNegVerrKiDelta.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBNlNegVerrKiDelta.TabIndex = 1
        Me.nudLoopBNlNegVerrKiDelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBNlPosVerrKiDelta
        '
        Me.nudLoopBNlPosVerrKiDelta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopBNlPosVerrKiDelta.Location = New System.Drawing.Point(11, 20)
        Me.nudLoopBNlPosVerrKiDelta.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.nudLoopBNlPosVerrKiDelta.Name = "nudLoopBNlPosVerrKiDelta"
        Me.nudLoopBNlPosVerrKiDelta.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBNlPosVerrKiDelta.TabIndex = 0
        Me.nudLoopBNlPosVerrKiDelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox56
        '
        Me.GroupBox56.Controls.Add(Me.txtLoopBNonLinearNegativeVerrorKiActual)
        Me.GroupBox56.Controls.Add(Me.txtLoopBNonLinearPositiveVerrorKiActual)
        Me.GroupBox56.Location = New System.Drawing.Point(356, 25)
        Me.GroupBox56.Name = "GroupBox56"
        Me.GroupBox56.Size = New System.Drawing.Size(64, 74)
        Me.GroupBox56.TabIndex = 15
        Me.GroupBox56.TabStop = False
        Me.GroupBox56.Text = "Actual"
        '
        'txtLoopBNonLinearNegativeVerrorKiActual
        '
        Me.txtLoopBNonLinearNegativeVerrorKiActual.Enabled = False
        Me.txtLoopBNonLinearNegativeVerrorKiActual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBNonLinearNegativeVerrorKiActual.Location = New System.Drawing.Point(16, 47)
        Me.txtLoopBNonLinearNegativeVerrorKiActual.Name = "txtLoopBNonLinearNegativeVerrorKiActual"
        Me.txtLoopBNonLinearNegativeVerrorKiActual.ReadOnly = True
        Me.txtLoopBNonLinearNegativeVerrorKiActual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBNonLinearNegativeVerrorKiActual.TabIndex = 52
        Me.txtLoopBNonLinearNegativeVerrorKiActual.TabStop = False
        Me.txtLoopBNonLinearNegativeVerrorKiActual.Text = "100"
        '
        'txtLoopBNonLinearPositiveVerrorKiActual
        '
        Me.txtLoopBNonLinearPositiveVerrorKiActual.Enabled = False
        Me.txtLoopBNonLinearPositiveVerrorKiActual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBNonLinearPositiveVerrorKiActual.Location = New System.Drawing.Point(16, 20)
        Me.txtLoopBNonLinearPositiveVerrorKiActual.Name = "txtLoopBNonLinearPositiveVerrorKiActual"
        Me.txtLoopBNonLinearPositiveVerrorKiActual.ReadOnly = True
        Me.txtLoopBNonLinearPositiveVerrorKiActual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBNonLinearPositiveVerrorKiActual.TabIndex = 51
        Me.txtLoopBNonLinearPositiveVerrorKiActual.TabStop = False
        Me.txtLoopBNonLinearPositiveVerrorKiActual.Text = "100"
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Location = New System.Drawing.Point(44, 73)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(104, 15)
        Me.Label144.TabIndex = 13
        Me.Label144.Text = "Negative Verror:"
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Location = New System.Drawing.Point(51, 47)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(96, 15)
        Me.Label145.TabIndex = 12
        Me.Label145.Text = "Positive Verror:"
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
        'errWriteButton
        '
        Me.errWriteButton.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errWriteButton.ContainerControl = Me
        Me.errWriteButton.Icon = CType(resources.GetObject("errWriteButton.Icon"), System.Drawing.Icon)
        '
        'tabLoopAATR
        '
        Me.tabLoopAATR.BackColor = System.Drawing.Color.Azure
        Me.tabLoopAATR.Controls.Add(Me.GroupBox5)
        Me.tabLoopAATR.Controls.Add(Me.GroupBox4)
        Me.tabLoopAATR.Controls.Add(Me.GroupBox3)
        Me.tabLoopAATR.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabLoopAATR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabLoopAATR.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopAATR.Name = "tabLoopAATR"
        Me.tabLoopAATR.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopAATR.Size = New System.Drawing.Size(969, 375)
        Me.tabLoopAATR.TabIndex = 0
        Me.tabLoopAATR.Text = "ATR"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.PictureBox1)
        Me.GroupBox5.Controls.Add(Me.GroupBox9)
        Me.GroupBox5.Location = New System.Drawing.Point(393, 13)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(569, 357)
        Me.GroupBox5.TabIndex = 9
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Load Releasing - ATRL"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(6, 221)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(556, 130)
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.pnlLoopAAtrlMinMax)
        Me.GroupBox9.Controls.Add(Me.cboLoopAAtrlControlMethod)
        Me.GroupBox9.Controls.Add(Me.Label22)
        Me.GroupBox9.Controls.Add(Me.Label13)
        Me.GroupBox9.Controls.Add(Me.nudLoopAAtrlHysteresis)
        Me.GroupBox9.Controls.Add(Me.Label14)
        Me.GroupBox9.Controls.Add(Me.Label12)
        Me.GroupBox9.Controls.Add(Me.nudLoopAAtrlOnThreshold)
        Me.GroupBox9.Controls.Add(Me.Label11)
        Me.GroupBox9.Controls.Add(Me.btnLoopAAtrlDefaultHiZSetting)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 20)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(556, 195)
        Me.GroupBox9.TabIndex = 9
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "ATRL Control"
        '
        'pnlLoopAAtrlMinMax
        '
        Me.pnlLoopAAtrlMinMax.Controls.Add(Me.Label29)
        Me.pnlLoopAAtrlMinMax.Controls.Add(Me.cboLoopAAtrlMinTonTime)
        Me.pnlLoopAAtrlMinMax.Controls.Add(Me.Label30)
        Me.pnlLoopAAtrlMinMax.Controls.Add(Me.Label28)
        Me.pnlLoopAAtrlMinMax.Controls.Add(Me.cboLoopAAtrlMinCurrent)
        Me.pnlLoopAAtrlMinMax.Controls.Add(Me.Label27)
        Me.pnlLoopAAtrlMinMax.Controls.Add(Me.Label25)
        Me.pnlLoopAAtrlMinMax.Controls.Add(Me.cboLoopAAtrlMinOffTime)
        Me.pnlLoopAAtrlMinMax.Controls.Add(Me.Label26)
        Me.pnlLoopAAtrlMinMax.Controls.Add(Me.Label24)
        Me.pnlLoopAAtrlMinMax.Controls.Add(Me.cboLoopAAtrlMaxOnTime)
        Me.pnlLoopAAtrlMinMax.Controls.Add(Me.Label23)
        Me.pnlLoopAAtrlMinMax.Location = New System.Drawing.Point(232, 55)
        Me.pnlLoopAAtrlMinMax.Name = "pnlLoopAAtrlMinMax"
        Me.pnlLoopAAtrlMinMax.Size = New System.Drawing.Size(318, 129)
        Me.pnlLoopAAtrlMinMax.TabIndex = 67
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(286, 99)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(20, 15)
        Me.Label29.TabIndex = 66
        Me.Label29.Text = "ns"
        '
        'cboLoopAAtrlMinTonTime
        '
        Me.cboLoopAAtrlMinTonTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrlMinTonTime.FormattingEnabled = True
        Me.cboLoopAAtrlMinTonTime.Items.AddRange(New Object() {"0", "45", "90", "135", "180", "225", "270", "315"})
        Me.cboLoopAAtrlMinTonTime.Location = New System.Drawing.Point(186, 95)
        Me.cboLoopAAtrlMinTonTime.Name = "cboLoopAAtrlMinTonTime"
        Me.cboLoopAAtrlMinTonTime.Size = New System.Drawing.Size(98, 23)
        Me.cboLoopAAtrlMinTonTime.TabIndex = 65
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(13, 99)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(171, 15)
        Me.Label30.TabIndex = 64
        Me.Label30.Text = "Min Ton Time for ATRL Hi-Z:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(285, 70)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(16, 15)
        Me.Label28.TabIndex = 63
        Me.Label28.Text = "A"
        '
        'cboLoopAAtrlMinCurrent
        '
        Me.cboLoopAAtrlMinCurrent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrlMinCurrent.FormattingEnabled = True
        Me.cboLoopAAtrlMinCurrent.Items.AddRange(New Object() {"0", "2", "4", "6", "8", "10", "12", "15"})
        Me.cboLoopAAtrlMinCurrent.Location = New System.Drawing.Point(186, 67)
        Me.cboLoopAAtrlMinCurrent.Name = "cboLoopAAtrlMinCurrent"
        Me.cboLoopAAtrlMinCurrent.Size = New System.Drawing.Size(98, 23)
        Me.cboLoopAAtrlMinCurrent.TabIndex = 62
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(25, 71)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(159, 15)
        Me.Label27.TabIndex = 61
        Me.Label27.Text = "Min Current for ATRL Hi-Z:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(284, 42)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(20, 15)
        Me.Label25.TabIndex = 60
        Me.Label25.Text = "ns"
        '
        'cboLoopAAtrlMinOffTime
        '
        Me.cboLoopAAtrlMinOffTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrlMinOffTime.FormattingEnabled = True
        Me.cboLoopAAtrlMinOffTime.Items.AddRange(New Object() {"200", "400", "600", "900", "1200", "1600", "2000", "2600"})
        Me.cboLoopAAtrlMinOffTime.Location = New System.Drawing.Point(186, 39)
        Me.cboLoopAAtrlMinOffTime.Name = "cboLoopAAtrlMinOffTime"
        Me.cboLoopAAtrlMinOffTime.Size = New System.Drawing.Size(98, 23)
        Me.cboLoopAAtrlMinOffTime.TabIndex = 59
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(99, 43)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(85, 15)
        Me.Label26.TabIndex = 58
        Me.Label26.Text = "Min Off Time:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(284, 14)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(20, 15)
        Me.Label24.TabIndex = 57
        Me.Label24.Text = "ns"
        '
        'cboLoopAAtrlMaxOnTime
        '
        Me.cboLoopAAtrlMaxOnTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrlMaxOnTime.FormattingEnabled = True
        Me.cboLoopAAtrlMaxOnTime.Items.AddRange(New Object() {"200", "400", "600", "900", "1200", "1600", "2000", "2600"})
        Me.cboLoopAAtrlMaxOnTime.Location = New System.Drawing.Point(186, 11)
        Me.cboLoopAAtrlMaxOnTime.Name = "cboLoopAAtrlMaxOnTime"
        Me.cboLoopAAtrlMaxOnTime.Size = New System.Drawing.Size(98, 23)
        Me.cboLoopAAtrlMaxOnTime.TabIndex = 56
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(96, 15)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(88, 15)
        Me.Label23.TabIndex = 55
        Me.Label23.Text = "Max On Time:"
        '
        'cboLoopAAtrlControlMethod
        '
        Me.cboLoopAAtrlControlMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrlControlMethod.FormattingEnabled = True
        Me.cboLoopAAtrlControlMethod.Items.AddRange(New Object() {"Hi-Z", "Disabled", "Low Side On"})
        Me.cboLoopAAtrlControlMethod.Location = New System.Drawing.Point(128, 132)
        Me.cboLoopAAtrlControlMethod.Name = "cboLoopAAtrlControlMethod"
        Me.cboLoopAAtrlControlMethod.Size = New System.Drawing.Size(98, 23)
        Me.cboLoopAAtrlControlMethod.TabIndex = 54
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(22, 136)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(104, 15)
        Me.Label22.TabIndex = 18
        Me.Label22.Text = "Control Method:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(176, 107)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(27, 15)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "mV"
        '
        'nudLoopAAtrlHysteresis
        '
        Me.nudLoopAAtrlHysteresis.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAAtrlHysteresis.Location = New System.Drawing.Point(128, 105)
        Me.nudLoopAAtrlHysteresis.Maximum = New Decimal(New Integer() {155, 0, 0, 0})
        Me.nudLoopAAtrlHysteresis.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAAtrlHysteresis.Name = "nudLoopAAtrlHysteresis"
        Me.nudLoopAAtrlHysteresis.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopAAtrlHysteresis.TabIndex = 16
        Me.nudLoopAAtrlHysteresis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAAtrlHysteresis.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(21, 108)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(105, 15)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "ATRL Hysteresis:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(176, 80)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 15)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "mV"
        '
        'nudLoopAAtrlOnThreshold
        '
        Me.nudLoopAAtrlOnThreshold.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAAtrlOnThreshold.Location = New System.Drawing.Point(128, 78)
        Me.nudLoopAAtrlOnThreshold.Maximum = New Decimal(New Integer() {155, 0, 0, 0})
        Me.nudLoopAAtrlOnThreshold.Name = "nudLoopAAtrlOnThreshold"
        Me.nudLoopAAtrlOnThreshold.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopAAtrlOnThreshold.TabIndex = 13
        Me.nudLoopAAtrlOnThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(4, 81)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(122, 15)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "ATRL On Threshold:"
        '
        'btnLoopAAtrlDefaultHiZSetting
        '
        Me.btnLoopAAtrlDefaultHiZSetting.Location = New System.Drawing.Point(11, 20)
        Me.btnLoopAAtrlDefaultHiZSetting.Name = "btnLoopAAtrlDefaultHiZSetting"
        Me.btnLoopAAtrlDefaultHiZSetting.Size = New System.Drawing.Size(171, 36)
        Me.btnLoopAAtrlDefaultHiZSetting.TabIndex = 0
        Me.btnLoopAAtrlDefaultHiZSetting.Text = "Default Hi-Z ATRL Setting"
        Me.btnLoopAAtrlDefaultHiZSetting.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBox8)
        Me.GroupBox4.Controls.Add(Me.GroupBox7)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.GroupBox6)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 256)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(368, 114)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "PID Coefficient"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.txtLoopAAtrKpSteadyState)
        Me.GroupBox8.Controls.Add(Me.txtLoopAAtrKiSteadyState)
        Me.GroupBox8.Controls.Add(Me.cboLoopAAtrPhaseCount)
        Me.GroupBox8.Location = New System.Drawing.Point(251, 11)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(101, 99)
        Me.GroupBox8.TabIndex = 12
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Steady State"
        '
        'txtLoopAAtrKpSteadyState
        '
        Me.txtLoopAAtrKpSteadyState.Enabled = False
        Me.txtLoopAAtrKpSteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAAtrKpSteadyState.Location = New System.Drawing.Point(32, 70)
        Me.txtLoopAAtrKpSteadyState.Name = "txtLoopAAtrKpSteadyState"
        Me.txtLoopAAtrKpSteadyState.ReadOnly = True
        Me.txtLoopAAtrKpSteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAAtrKpSteadyState.TabIndex = 53
        Me.txtLoopAAtrKpSteadyState.Text = "100"
        Me.txtLoopAAtrKpSteadyState.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopAAtrKiSteadyState
        '
        Me.txtLoopAAtrKiSteadyState.Enabled = False
        Me.txtLoopAAtrKiSteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAAtrKiSteadyState.Location = New System.Drawing.Point(32, 43)
        Me.txtLoopAAtrKiSteadyState.Name = "txtLoopAAtrKiSteadyState"
        Me.txtLoopAAtrKiSteadyState.ReadOnly = True
        Me.txtLoopAAtrKiSteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAAtrKiSteadyState.TabIndex = 52
        Me.txtLoopAAtrKiSteadyState.Text = "100"
        Me.txtLoopAAtrKiSteadyState.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboLoopAAtrPhaseCount
        '
        Me.cboLoopAAtrPhaseCount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrPhaseCount.FormattingEnabled = True
        Me.cboLoopAAtrPhaseCount.Items.AddRange(New Object() {"1 Ph"})
        Me.cboLoopAAtrPhaseCount.Location = New System.Drawing.Point(17, 15)
        Me.cboLoopAAtrPhaseCount.Name = "cboLoopAAtrPhaseCount"
        Me.cboLoopAAtrPhaseCount.Size = New System.Drawing.Size(58, 23)
        Me.cboLoopAAtrPhaseCount.TabIndex = 5
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.txtLoopAAtrKpActual)
        Me.GroupBox7.Controls.Add(Me.txtLoopAAtrKiActual)
        Me.GroupBox7.Location = New System.Drawing.Point(177, 32)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(60, 75)
        Me.GroupBox7.TabIndex = 11
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Actual"
        '
        'txtLoopAAtrKpActual
        '
        Me.txtLoopAAtrKpActual.Enabled = False
        Me.txtLoopAAtrKpActual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAAtrKpActual.Location = New System.Drawing.Point(12, 47)
        Me.txtLoopAAtrKpActual.Name = "txtLoopAAtrKpActual"
        Me.txtLoopAAtrKpActual.ReadOnly = True
        Me.txtLoopAAtrKpActual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAAtrKpActual.TabIndex = 52
        Me.txtLoopAAtrKpActual.Text = "100"
        Me.txtLoopAAtrKpActual.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopAAtrKiActual
        '
        Me.txtLoopAAtrKiActual.Enabled = False
        Me.txtLoopAAtrKiActual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAAtrKiActual.Location = New System.Drawing.Point(12, 20)
        Me.txtLoopAAtrKiActual.Name = "txtLoopAAtrKiActual"
        Me.txtLoopAAtrKiActual.ReadOnly = True
        Me.txtLoopAAtrKiActual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAAtrKiActual.TabIndex = 51
        Me.txtLoopAAtrKiActual.Text = "100"
        Me.txtLoopAAtrKiActual.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(22, 82)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(85, 15)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "ATR Kp (AVP)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(49, 55)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 15)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Ki (ATRL)"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.nudLoopAAtrKpDelta)
        Me.GroupBox6.Controls.Add(Me.nudLoopAAtrlKiDelta)
        Me.GroupBox6.Location = New System.Drawing.Point(103, 32)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(60, 75)
        Me.GroupBox6.TabIndex = 10
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Delta"
        '
        'nudLoopAAtrKpDelta
        '
        Me.nudLoopAAtrKpDelta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAAtrKpDelta.Location = New System.Drawing.Point(6, 47)
        Me.nudLoopAAtrKpDelta.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.nudLoopAAtrKpDelta.Name = "nudLoopAAtrKpDelta"
        Me.nudLoopAAtrKpDelta.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopAAtrKpDelta.TabIndex = 5
        Me.nudLoopAAtrKpDelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopAAtrlKiDelta
        '
        Me.nudLoopAAtrlKiDelta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAAtrlKiDelta.Location = New System.Drawing.Point(6, 20)
        Me.nudLoopAAtrlKiDelta.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLoopAAtrlKiDelta.Minimum = New Decimal(New Integer() {14, 0, 0, -2147483648})
        Me.nudLoopAAtrlKiDelta.Name = "nudLoopAAtrlKiDelta"
        Me.nudLoopAAtrlKiDelta.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopAAtrlKiDelta.TabIndex = 4
        Me.nudLoopAAtrlKiDelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox2)
        Me.GroupBox3.Controls.Add(Me.GroupBox1)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(368, 209)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Loading - ATRH"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label146)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.cboLoopAAtrh2OnTime)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.cboLoopAAtrh2OffTime)
        Me.GroupBox2.Controls.Add(Me.nudLoopAAtrh2Threshold)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.cboLoopAAtrh2Control)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 93)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(355, 112)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ATRH2"
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Location = New System.Drawing.Point(173, 54)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(27, 15)
        Me.Label146.TabIndex = 11
        Me.Label146.Text = "mV"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(303, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 15)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "ns"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(182, 82)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 15)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "On Time:"
        '
        'cboLoopAAtrh2OnTime
        '
        Me.cboLoopAAtrh2OnTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrh2OnTime.FormattingEnabled = True
        Me.cboLoopAAtrh2OnTime.Items.AddRange(New Object() {"50", "100", "150", "200", "250", "300", "350", "400"})
        Me.cboLoopAAtrh2OnTime.Location = New System.Drawing.Point(243, 79)
        Me.cboLoopAAtrh2OnTime.Name = "cboLoopAAtrh2OnTime"
        Me.cboLoopAAtrh2OnTime.Size = New System.Drawing.Size(58, 23)
        Me.cboLoopAAtrh2OnTime.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(141, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(20, 15)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "ns"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 82)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 15)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Off Time:"
        '
        'cboLoopAAtrh2OffTime
        '
        Me.cboLoopAAtrh2OffTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrh2OffTime.FormattingEnabled = True
        Me.cboLoopAAtrh2OffTime.Items.AddRange(New Object() {"300", "400", "450", "500", "550", "600", "800", "1000"})
        Me.cboLoopAAtrh2OffTime.Location = New System.Drawing.Point(83, 79)
        Me.cboLoopAAtrh2OffTime.Name = "cboLoopAAtrh2OffTime"
        Me.cboLoopAAtrh2OffTime.Size = New System.Drawing.Size(58, 23)
        Me.cboLoopAAtrh2OffTime.TabIndex = 4
        '
        'nudLoopAAtrh2Threshold
        '
        Me.nudLoopAAtrh2Threshold.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAAtrh2Threshold.Location = New System.Drawing.Point(122, 50)
        Me.nudLoopAAtrh2Threshold.Maximum = New Decimal(New Integer() {155, 0, 0, 0})
        Me.nudLoopAAtrh2Threshold.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAAtrh2Threshold.Name = "nudLoopAAtrh2Threshold"
        Me.nudLoopAAtrh2Threshold.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopAAtrh2Threshold.TabIndex = 3
        Me.nudLoopAAtrh2Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAAtrh2Threshold.Value = New Decimal(New Integer() {155, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "ATRH2 Threshold"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(25, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 15)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "ATRH2 Control"
        '
        'cboLoopAAtrh2Control
        '
        Me.cboLoopAAtrh2Control.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrh2Control.FormattingEnabled = True
        Me.cboLoopAAtrh2Control.Items.AddRange(New Object() {"Disabled", "Enabled with Pulse Control"})
        Me.cboLoopAAtrh2Control.Location = New System.Drawing.Point(122, 22)
        Me.cboLoopAAtrh2Control.Name = "cboLoopAAtrh2Control"
        Me.cboLoopAAtrh2Control.Size = New System.Drawing.Size(224, 23)
        Me.cboLoopAAtrh2Control.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label70)
        Me.GroupBox1.Controls.Add(Me.nudLoopAAtrh1Threshold)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.cboLoopAAtrh1Control)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 20)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(355, 67)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ATRH1"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(172, 45)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(27, 15)
        Me.Label70.TabIndex = 10
        Me.Label70.Text = "mV"
        '
        'nudLoopAAtrh1Threshold
        '
        Me.nudLoopAAtrh1Threshold.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAAtrh1Threshold.Location = New System.Drawing.Point(122, 42)
        Me.nudLoopAAtrh1Threshold.Maximum = New Decimal(New Integer() {155, 0, 0, 0})
        Me.nudLoopAAtrh1Threshold.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAAtrh1Threshold.Name = "nudLoopAAtrh1Threshold"
        Me.nudLoopAAtrh1Threshold.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopAAtrh1Threshold.TabIndex = 3
        Me.nudLoopAAtrh1Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAAtrh1Threshold.Value = New Decimal(New Integer() {155, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "ATRH1 Threshold"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(25, 18)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(95, 15)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "ATRH1 Control"
        '
        'cboLoopAAtrh1Control
        '
        Me.cboLoopAAtrh1Control.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrh1Control.FormattingEnabled = True
        Me.cboLoopAAtrh1Control.Items.AddRange(New Object() {"Disabled", "Enabled with 0.5 Normal Pulse", "Enabled with 0.375 Normal Pulse", "Enabled with 0.25 Normal Pulse", "Enabled with 0.125 Normal Pulse"})
        Me.cboLoopAAtrh1Control.Location = New System.Drawing.Point(122, 14)
        Me.cboLoopAAtrh1Control.Name = "cboLoopAAtrh1Control"
        Me.cboLoopAAtrh1Control.Size = New System.Drawing.Size(224, 23)
        Me.cboLoopAAtrh1Control.TabIndex = 1
        '
        'tabLoopAFatr
        '
        Me.tabLoopAFatr.BackColor = System.Drawing.Color.Azure
        Me.tabLoopAFatr.Controls.Add(Me.GroupBox48)
        Me.tabLoopAFatr.Controls.Add(Me.GroupBox15)
        Me.tabLoopAFatr.Controls.Add(Me.GroupBox14)
        Me.tabLoopAFatr.Controls.Add(Me.GroupBox11)
        Me.tabLoopAFatr.Controls.Add(Me.GroupBox10)
        Me.tabLoopAFatr.Controls.Add(Me.btnLoopADisableFatr)
        Me.tabLoopAFatr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabLoopAFatr.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopAFatr.Name = "tabLoopAFatr"
        Me.tabLoopAFatr.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopAFatr.Size = New System.Drawing.Size(969, 375)
        Me.tabLoopAFatr.TabIndex = 1
        Me.tabLoopAFatr.Text = "FATR"
        '
        'GroupBox48
        '
        Me.GroupBox48.Controls.Add(Me.Label153)
        Me.GroupBox48.Controls.Add(Me.nudLoopAOffsetPS1)
        Me.GroupBox48.Controls.Add(Me.Label154)
        Me.GroupBox48.Controls.Add(Me.Label152)
        Me.GroupBox48.Controls.Add(Me.nudLoopAOffsetPS0)
        Me.GroupBox48.Controls.Add(Me.Label150)
        Me.GroupBox48.Controls.Add(Me.cboLoopAVoutOffset)
        Me.GroupBox48.Controls.Add(Me.Label151)
        Me.GroupBox48.Location = New System.Drawing.Point(622, 252)
        Me.GroupBox48.Name = "GroupBox48"
        Me.GroupBox48.Size = New System.Drawing.Size(337, 116)
        Me.GroupBox48.TabIndex = 11
        Me.GroupBox48.TabStop = False
        Me.GroupBox48.Text = "FATR Vout Offset"
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Location = New System.Drawing.Point(271, 88)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(27, 15)
        Me.Label153.TabIndex = 14
        Me.Label153.Text = "mV"
        '
        'nudLoopAOffsetPS1
        '
        Me.nudLoopAOffsetPS1.DecimalPlaces = 2
        Me.nudLoopAOffsetPS1.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAOffsetPS1.Location = New System.Drawing.Point(198, 85)
        Me.nudLoopAOffsetPS1.Maximum = New Decimal(New Integer() {75, 0, 0, 0})
        Me.nudLoopAOffsetPS1.Name = "nudLoopAOffsetPS1"
        Me.nudLoopAOffsetPS1.Size = New System.Drawing.Size(71, 22)
        Me.nudLoopAOffsetPS1.TabIndex = 13
        Me.nudLoopAOffsetPS1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAOffsetPS1.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Location = New System.Drawing.Point(32, 88)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(164, 15)
        Me.Label154.TabIndex = 12
        Me.Label154.Text = "Offset voltage in PS1 state"
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Location = New System.Drawing.Point(271, 60)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(27, 15)
        Me.Label152.TabIndex = 11
        Me.Label152.Text = "mV"
        '
        'nudLoopAOffsetPS0
        '
        Me.nudLoopAOffsetPS0.DecimalPlaces = 2
        Me.nudLoopAOffsetPS0.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAOffsetPS0.Location = New System.Drawing.Point(198, 57)
        Me.nudLoopAOffsetPS0.Maximum = New Decimal(New Integer() {75, 0, 0, 0})
        Me.nudLoopAOffsetPS0.Name = "nudLoopAOffsetPS0"
        Me.nudLoopAOffsetPS0.Size = New System.Drawing.Size(71, 22)
        Me.nudLoopAOffsetPS0.TabIndex = 10
        Me.nudLoopAOffsetPS0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAOffsetPS0.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.Location = New System.Drawing.Point(32, 60)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(164, 15)
        Me.Label150.TabIndex = 9
        Me.Label150.Text = "Offset voltage in PS0 state"
        '
        'cboLoopAVoutOffset
        '
        Me.cboLoopAVoutOffset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVoutOffset.FormattingEnabled = True
        Me.cboLoopAVoutOffset.Items.AddRange(New Object() {"No change", "For Detector 1", "For Detector 2"})
        Me.cboLoopAVoutOffset.Location = New System.Drawing.Point(163, 28)
        Me.cboLoopAVoutOffset.Name = "cboLoopAVoutOffset"
        Me.cboLoopAVoutOffset.Size = New System.Drawing.Size(124, 23)
        Me.cboLoopAVoutOffset.TabIndex = 0
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Location = New System.Drawing.Point(86, 32)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(75, 15)
        Me.Label151.TabIndex = 0
        Me.Label151.Text = "Offset Vout"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.GroupBox16)
        Me.GroupBox15.Controls.Add(Me.GroupBox17)
        Me.GroupBox15.Controls.Add(Me.GroupBox18)
        Me.GroupBox15.Controls.Add(Me.Label16)
        Me.GroupBox15.Controls.Add(Me.Label15)
        Me.GroupBox15.Controls.Add(Me.Label8)
        Me.GroupBox15.Controls.Add(Me.cboLoopAFatrAdjustPid)
        Me.GroupBox15.Controls.Add(Me.Label45)
        Me.GroupBox15.Controls.Add(Me.Label46)
        Me.GroupBox15.Location = New System.Drawing.Point(623, 11)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(337, 230)
        Me.GroupBox15.TabIndex = 10
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "FATR PID Coefficient"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.txtLoopAFatrKfp2SteadyState)
        Me.GroupBox16.Controls.Add(Me.txtLoopAFatrKfp1SteadyState)
        Me.GroupBox16.Controls.Add(Me.txtLoopAFatrKdSteadyState)
        Me.GroupBox16.Controls.Add(Me.txtLoopAFatrKpSteadyState)
        Me.GroupBox16.Controls.Add(Me.cboLoopAFatrPhaseCount)
        Me.GroupBox16.Location = New System.Drawing.Point(226, 61)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(105, 153)
        Me.GroupBox16.TabIndex = 16
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Steady State"
        '
        'txtLoopAFatrKfp2SteadyState
        '
        Me.txtLoopAFatrKfp2SteadyState.Enabled = False
        Me.txtLoopAFatrKfp2SteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAFatrKfp2SteadyState.Location = New System.Drawing.Point(28, 124)
        Me.txtLoopAFatrKfp2SteadyState.Name = "txtLoopAFatrKfp2SteadyState"
        Me.txtLoopAFatrKfp2SteadyState.ReadOnly = True
        Me.txtLoopAFatrKfp2SteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAFatrKfp2SteadyState.TabIndex = 55
        Me.txtLoopAFatrKfp2SteadyState.TabStop = False
        Me.txtLoopAFatrKfp2SteadyState.Text = "100"
        '
        'txtLoopAFatrKfp1SteadyState
        '
        Me.txtLoopAFatrKfp1SteadyState.Enabled = False
        Me.txtLoopAFatrKfp1SteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAFatrKfp1SteadyState.Location = New System.Drawing.Point(28, 97)
        Me.txtLoopAFatrKfp1SteadyState.Name = "txtLoopAFatrKfp1SteadyState"
        Me.txtLoopAFatrKfp1SteadyState.ReadOnly = True
        Me.txtLoopAFatrKfp1SteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAFatrKfp1SteadyState.TabIndex = 54
        Me.txtLoopAFatrKfp1SteadyState.TabStop = False
        Me.txtLoopAFatrKfp1SteadyState.Text = "100"
        '
        'txtLoopAFatrKdSteadyState
        '
        Me.txtLoopAFatrKdSteadyState.Enabled = False
        Me.txtLoopAFatrKdSteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAFatrKdSteadyState.Location = New System.Drawing.Point(28, 70)
        Me.txtLoopAFatrKdSteadyState.Name = "txtLoopAFatrKdSteadyState"
        Me.txtLoopAFatrKdSteadyState.ReadOnly = True
        Me.txtLoopAFatrKdSteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAFatrKdSteadyState.TabIndex = 53
        Me.txtLoopAFatrKdSteadyState.TabStop = False
        Me.txtLoopAFatrKdSteadyState.Text = "100"
        '
        'txtLoopAFatrKpSteadyState
        '
        Me.txtLoopAFatrKpSteadyState.Enabled = False
        Me.txtLoopAFatrKpSteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAFatrKpSteadyState.Location = New System.Drawing.Point(28, 43)
        Me.txtLoopAFatrKpSteadyState.Name = "txtLoopAFatrKpSteadyState"
        Me.txtLoopAFatrKpSteadyState.ReadOnly = True
        Me.txtLoopAFatrKpSteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAFatrKpSteadyState.TabIndex = 52
        Me.txtLoopAFatrKpSteadyState.TabStop = False
        Me.txtLoopAFatrKpSteadyState.Text = "100"
        '
        'cboLoopAFatrPhaseCount
        '
        Me.cboLoopAFatrPhaseCount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAFatrPhaseCount.FormattingEnabled = True
        Me.cboLoopAFatrPhaseCount.Items.AddRange(New Object() {"1 Ph"})
        Me.cboLoopAFatrPhaseCount.Location = New System.Drawing.Point(17, 15)
        Me.cboLoopAFatrPhaseCount.Name = "cboLoopAFatrPhaseCount"
        Me.cboLoopAFatrPhaseCount.Size = New System.Drawing.Size(58, 23)
        Me.cboLoopAFatrPhaseCount.TabIndex = 0
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.txtLoopAFatrKfp2Actual)
        Me.GroupBox17.Controls.Add(Me.txtLoopAFatrKfp1Actual)
        Me.GroupBox17.Controls.Add(Me.txtLoopAFatrKdActual)
        Me.GroupBox17.Controls.Add(Me.txtLoopAFatrKpActual)
        Me.GroupBox17.Location = New System.Drawing.Point(158, 85)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(62, 129)
        Me.GroupBox17.TabIndex = 15
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Actual"
        '
        'txtLoopAFatrKfp2Actual
        '
        Me.txtLoopAFatrKfp2Actual.Enabled = False
        Me.txtLoopAFatrKfp2Actual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAFatrKfp2Actual.Location = New System.Drawing.Point(15, 101)
        Me.txtLoopAFatrKfp2Actual.Name = "txtLoopAFatrKfp2Actual"
        Me.txtLoopAFatrKfp2Actual.ReadOnly = True
        Me.txtLoopAFatrKfp2Actual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAFatrKfp2Actual.TabIndex = 54
        Me.txtLoopAFatrKfp2Actual.TabStop = False
        Me.txtLoopAFatrKfp2Actual.Text = "100"
        '
        'txtLoopAFatrKfp1Actual
        '
        Me.txtLoopAFatrKfp1Actual.Enabled = False
        Me.txtLoopAFatrKfp1Actual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAFatrKfp1Actual.Location = New System.Drawing.Point(15, 74)
        Me.txtLoopAFatrKfp1Actual.Name = "txtLoopAFatrKfp1Actual"
        Me.txtLoopAFatrKfp1Actual.ReadOnly = True
        Me.txtLoopAFatrKfp1Actual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAFatrKfp1Actual.TabIndex = 53
        Me.txtLoopAFatrKfp1Actual.TabStop = False
        Me.txtLoopAFatrKfp1Actual.Text = "100"
        '
        'txtLoopAFatrKdActual
        '
        Me.txtLoopAFatrKdActual.Enabled = False
        Me.txtLoopAFatrKdActual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAFatrKdActual.Location = New System.Drawing.Point(15, 47)
        Me.txtLoopAFatrKdActual.Name = "txtLoopAFatrKdActual"
        Me.txtLoopAFatrKdActual.ReadOnly = True
        Me.txtLoopAFatrKdActual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAFatrKdActual.TabIndex = 52
        Me.txtLoopAFatrKdActual.TabStop = False
        Me.txtLoopAFatrKdActual.Text = "100"
        '
        'txtLoopAFatrKpActual
        '
        Me.txtLoopAFatrKpActual.Enabled = False
        Me.txtLoopAFatrKpActual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAFatrKpActual.Location = New System.Drawing.Point(15, 20)
        Me.txtLoopAFatrKpActual.Name = "txtLoopAFatrKpActual"
        Me.txtLoopAFatrKpActual.ReadOnly = True
        Me.txtLoopAFatrKpActual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAFatrKpActual.TabIndex = 51
        Me.txtLoopAFatrKpActual.TabStop = False
        Me.txtLoopAFatrKpActual.Text = "100"
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.nudLoopAFatrKfp2Delta)
        Me.GroupBox18.Controls.Add(Me.nudLoopAFatrKfp1Delta)
        Me.GroupBox18.Controls.Add(Me.nudLoopAFatrKdDelta)
        Me.GroupBox18.Controls.Add(Me.nudLoopAFatrKpDelta)
        Me.GroupBox18.Location = New System.Drawing.Point(53, 85)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(99, 129)
        Me.GroupBox18.TabIndex = 14
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Delta"
        '
        'nudLoopAFatrKfp2Delta
        '
        Me.nudLoopAFatrKfp2Delta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAFatrKfp2Delta.Location = New System.Drawing.Point(10, 100)
        Me.nudLoopAFatrKfp2Delta.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLoopAFatrKfp2Delta.Minimum = New Decimal(New Integer() {14, 0, 0, -2147483648})
        Me.nudLoopAFatrKfp2Delta.Name = "nudLoopAFatrKfp2Delta"
        Me.nudLoopAFatrKfp2Delta.Size = New System.Drawing.Size(52, 22)
        Me.nudLoopAFatrKfp2Delta.TabIndex = 3
        Me.nudLoopAFatrKfp2Delta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAFatrKfp2Delta.Value = New Decimal(New Integer() {14, 0, 0, -2147483648})
        '
        'nudLoopAFatrKfp1Delta
        '
        Me.nudLoopAFatrKfp1Delta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAFatrKfp1Delta.Location = New System.Drawing.Point(10, 74)
        Me.nudLoopAFatrKfp1Delta.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLoopAFatrKfp1Delta.Minimum = New Decimal(New Integer() {14, 0, 0, -2147483648})
        Me.nudLoopAFatrKfp1Delta.Name = "nudLoopAFatrKfp1Delta"
        Me.nudLoopAFatrKfp1Delta.Size = New System.Drawing.Size(52, 22)
        Me.nudLoopAFatrKfp1Delta.TabIndex = 2
        Me.nudLoopAFatrKfp1Delta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAFatrKfp1Delta.Value = New Decimal(New Integer() {14, 0, 0, -2147483648})
        '
        'nudLoopAFatrKdDelta
        '
        Me.nudLoopAFatrKdDelta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAFatrKdDelta.Location = New System.Drawing.Point(10, 47)
        Me.nudLoopAFatrKdDelta.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLoopAFatrKdDelta.Minimum = New Decimal(New Integer() {14, 0, 0, -2147483648})
        Me.nudLoopAFatrKdDelta.Name = "nudLoopAFatrKdDelta"
        Me.nudLoopAFatrKdDelta.Size = New System.Drawing.Size(52, 22)
        Me.nudLoopAFatrKdDelta.TabIndex = 1
    End Sub
End Class
