Partial Class SierraBNonLinearControl
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SierraBNonLinearControl))
        Me.nudLoopBDvidOvershootVoltageGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label130.AutoSize = True
        Me.Label130.Location = New System.Drawing.Point(221, 8)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(138, 15)
        Me.Label130.TabIndex = 12
        Me.Label130.Text = "ESR Voltage Gain Adj:"
        Me.Label133.AutoSize = True
        Me.Label133.Location = New System.Drawing.Point(10, 8)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(122, 15)
        Me.Label133.TabIndex = 2
        Me.Label133.Text = "Current Comp Gain:"
        Me.nudLoopBDvidOvershootCurrentGain.DecimalPlaces = 3
        Me.nudLoopBDvidOvershootCurrentGain.Increment = New Decimal(New Integer() {125, 0, 0, 196608})
        Me.nudLoopBDvidOvershootCurrentGain.Location = New System.Drawing.Point(134, 4)
        Me.nudLoopBDvidOvershootCurrentGain.Maximum = New Decimal(New Integer() {5875, 0, 0, 196608})
        Me.nudLoopBDvidOvershootCurrentGain.Minimum = New Decimal(New Integer() {2, 0, 0, -2147483648})
        Me.nudLoopBDvidOvershootCurrentGain.Name = "nudLoopBDvidOvershootCurrentGain"
        Me.nudLoopBDvidOvershootCurrentGain.Size = New System.Drawing.Size(62, 22)
        Me.nudLoopBDvidOvershootCurrentGain.TabIndex = 3
        Me.nudLoopBDvidOvershootCurrentGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.pnlLoopBOvershootTracker.Controls.Add(Me.Label131)
        Me.pnlLoopBOvershootTracker.Controls.Add(Me.trkLoopBDvidOvershoot)
        Me.pnlLoopBOvershootTracker.Controls.Add(Me.Label132)
        Me.pnlLoopBOvershootTracker.Location = New System.Drawing.Point(19, 20)
        Me.pnlLoopBOvershootTracker.Name = "pnlLoopBOvershootTracker"
        Me.pnlLoopBOvershootTracker.Size = New System.Drawing.Size(418, 55)
        Me.pnlLoopBOvershootTracker.TabIndex = 23
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(10, 7)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(32, 15)
        Me.Label131.TabIndex = 11
        Me.Label131.Text = "Less"
        Me.trkLoopBDvidOvershoot.Location = New System.Drawing.Point(40, 5)
        Me.trkLoopBDvidOvershoot.Maximum = 31
        Me.trkLoopBDvidOvershoot.Name = "trkLoopBDvidOvershoot"
        Me.trkLoopBDvidOvershoot.Size = New System.Drawing.Size(332, 45)
        Me.trkLoopBDvidOvershoot.TabIndex = 9
        Me.Label132.AutoSize = True
        Me.Label132.Location = New System.Drawing.Point(375, 7)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(37, 15)
        Me.Label132.TabIndex = 10
        Me.Label132.Text = "More"
        Me.nudLoopBDvidEsrCompensationIndex.Location = New System.Drawing.Point(670, 24)
        Me.nudLoopBDvidEsrCompensationIndex.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBDvidEsrCompensationIndex.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBDvidEsrCompensationIndex.Name = "nudLoopBDvidEsrCompensationIndex"
        Me.nudLoopBDvidEsrCompensationIndex.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBDvidEsrCompensationIndex.TabIndex = 17
        Me.nudLoopBDvidEsrCompensationIndex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBDvidEsrCompensationIndex.Value = New Decimal(New Integer() {75, 0, 0, 0})
        Me.Label134.AutoSize = True
        Me.Label134.Location = New System.Drawing.Point(510, 26)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(157, 15)
        Me.Label134.TabIndex = 16
        Me.Label134.Text = "ESR Compensation Index:"
        Me.chkLoopBDvidAdvancedSettings.AutoSize = True
        Me.chkLoopBDvidAdvancedSettings.Location = New System.Drawing.Point(295, 57)
        Me.chkLoopBDvidAdvancedSettings.Name = "chkLoopBDvidAdvancedSettings"
        Me.chkLoopBDvidAdvancedSettings.Size = New System.Drawing.Size(138, 19)
        Me.chkLoopBDvidAdvancedSettings.TabIndex = 15
        Me.chkLoopBDvidAdvancedSettings.Text = "Advanced Settings"
        Me.chkLoopBDvidAdvancedSettings.UseVisualStyleBackColor = True
        Me.btnLoopBDefaultDvidSetting.Location = New System.Drawing.Point(295, 15)
        Me.btnLoopBDefaultDvidSetting.Name = "btnLoopBDefaultDvidSetting"
        Me.btnLoopBDefaultDvidSetting.Size = New System.Drawing.Size(171, 36)
        Me.btnLoopBDefaultDvidSetting.TabIndex = 14
        Me.btnLoopBDefaultDvidSetting.Text = "Default DVID Setting"
        Me.btnLoopBDefaultDvidSetting.UseVisualStyleBackColor = True
        Me.Label135.AutoSize = True
        Me.Label135.Location = New System.Drawing.Point(201, 45)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(46, 15)
        Me.Label135.TabIndex = 13
        Me.Label135.Text = "mV/μs"
        Me.txtLoopBDvidSRSlow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBDvidSRSlow.Location = New System.Drawing.Point(144, 42)
        Me.txtLoopBDvidSRSlow.Name = "txtLoopBDvidSRSlow"
        Me.txtLoopBDvidSRSlow.ReadOnly = True
        Me.txtLoopBDvidSRSlow.Size = New System.Drawing.Size(51, 22)
        Me.txtLoopBDvidSRSlow.TabIndex = 12
        Me.txtLoopBDvidSRSlow.TabStop = False
        Me.txtLoopBDvidSRSlow.Text = "10"
        Me.txtLoopBDvidSRSlow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label136.AutoSize = True
        Me.Label136.Location = New System.Drawing.Point(83, 45)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(59, 15)
        Me.Label136.TabIndex = 11
        Me.Label136.Text = "SR-Slow:"
        Me.Label137.AutoSize = True
        Me.Label137.Location = New System.Drawing.Point(201, 18)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(46, 15)
        Me.Label137.TabIndex = 10
        Me.Label137.Text = "mV/μs"
        Me.txtLoopBDvidSRFast.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBDvidSRFast.Location = New System.Drawing.Point(144, 15)
        Me.txtLoopBDvidSRFast.Name = "txtLoopBDvidSRFast"
        Me.txtLoopBDvidSRFast.ReadOnly = True
        Me.txtLoopBDvidSRFast.Size = New System.Drawing.Size(51, 22)
        Me.txtLoopBDvidSRFast.TabIndex = 9
        Me.txtLoopBDvidSRFast.TabStop = False
        Me.txtLoopBDvidSRFast.Text = "10"
        Me.txtLoopBDvidSRFast.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label138.AutoSize = True
        Me.Label138.Location = New System.Drawing.Point(83, 18)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(55, 15)
        Me.Label138.TabIndex = 8
        Me.Label138.Text = "SR-Fast:"
        Me.tbcLoopBNonLinear.BackColor = System.Drawing.Color.Azure
        Me.tbcLoopBNonLinear.Controls.Add(Me.GroupBox52)
        Me.tbcLoopBNonLinear.Controls.Add(Me.GroupBox53)
        Me.tbcLoopBNonLinear.Location = New System.Drawing.Point(4, 24)
        Me.tbcLoopBNonLinear.Name = "tbcLoopBNonLinear"
        Me.tbcLoopBNonLinear.Size = New System.Drawing.Size(969, 375)
        Me.tbcLoopBNonLinear.TabIndex = 3
        Me.tbcLoopBNonLinear.Text = "Non-Linear Ki/AC Loadline"
        Me.GroupBox52.Controls.Add(Me.lblLoopBEdit)
        Me.GroupBox52.Controls.Add(Me.cboLoopBLoadline)
        Me.GroupBox52.Controls.Add(Me.Label174)
        Me.GroupBox52.Controls.Add(Me.picLoopBFilter)
        Me.GroupBox52.Controls.Add(Me.Label139)
        Me.GroupBox52.Controls.Add(Me.txtLoopBF2)
        Me.GroupBox52.Controls.Add(Me.Label171)
        Me.GroupBox52.Controls.Add(Me.Label172)
        Me.GroupBox52.Controls.Add(Me.txtLoopBF1)
        Me.GroupBox52.Controls.Add(Me.Label173)
        Me.GroupBox52.Controls.Add(Me.nudLoopBKpAvp)
        Me.GroupBox52.Controls.Add(Me.Label161)
        Me.GroupBox52.Controls.Add(Me.Label168)
        Me.GroupBox52.Controls.Add(Me.Label169)
        Me.GroupBox52.Controls.Add(Me.Label170)
        Me.GroupBox52.Controls.Add(Me.nudLoopBKpAvpF2)
        Me.GroupBox52.Controls.Add(Me.txtLoopBLoadlineSlope)
        Me.GroupBox52.Location = New System.Drawing.Point(195, 161)
        Me.GroupBox52.Name = "GroupBox52"
        Me.GroupBox52.Size = New System.Drawing.Size(578, 211)
        Me.GroupBox52.TabIndex = 2
        Me.GroupBox52.TabStop = False
        Me.GroupBox52.Text = "AC Loadline"
        Me.lblLoopBEdit.AutoSize = True
        Me.lblLoopBEdit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBEdit.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBEdit.Location = New System.Drawing.Point(529, 63)
        Me.lblLoopBEdit.Name = "lblLoopBEdit"
        Me.lblLoopBEdit.Size = New System.Drawing.Size(30, 15)
        Me.lblLoopBEdit.TabIndex = 82
        Me.lblLoopBEdit.Text = "Edit"
        Me.cboLoopBLoadline.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBLoadline.FormattingEnabled = True
        Me.cboLoopBLoadline.Items.AddRange(New Object() {"Enabled", "Disabled"})
        Me.cboLoopBLoadline.Location = New System.Drawing.Point(400, 30)
        Me.cboLoopBLoadline.Name = "cboLoopBLoadline"
        Me.cboLoopBLoadline.Size = New System.Drawing.Size(94, 23)
        Me.cboLoopBLoadline.TabIndex = 68
        Me.Label174.AutoSize = True
        Me.Label174.Location = New System.Drawing.Point(321, 33)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(77, 15)
        Me.Label174.TabIndex = 67
        Me.Label174.Text = "AC Loadline"
        Me.picLoopBFilter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLoopBFilter.ErrorImage = Nothing
        Me.picLoopBFilter.InitialImage = Nothing
        Me.picLoopBFilter.Location = New System.Drawing.Point(27, 28)
        Me.picLoopBFilter.Name = "picLoopBFilter"
        Me.picLoopBFilter.Size = New System.Drawing.Size(261, 155)
        Me.picLoopBFilter.TabIndex = 81
        Me.picLoopBFilter.TabStop = False
        Me.Label139.AutoSize = True
        Me.Label139.Location = New System.Drawing.Point(372, 175)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(22, 15)
        Me.Label139.TabIndex = 80
        Me.Label139.Text = "F2"
        Me.txtLoopBF2.Enabled = False
        Me.txtLoopBF2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBF2.Location = New System.Drawing.Point(400, 171)
        Me.txtLoopBF2.Name = "txtLoopBF2"
        Me.txtLoopBF2.ReadOnly = True
        Me.txtLoopBF2.Size = New System.Drawing.Size(94, 22)
        Me.txtLoopBF2.TabIndex = 79
        Me.txtLoopBF2.TabStop = False
        Me.txtLoopBF2.Text = "100"
        Me.txtLoopBF2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label171.AutoSize = True
        Me.Label171.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label171.Location = New System.Drawing.Point(496, 175)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(31, 15)
        Me.Label171.TabIndex = 78
        Me.Label171.Text = "KHz"
        Me.Label172.AutoSize = True
        Me.Label172.Location = New System.Drawing.Point(372, 147)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(22, 15)
        Me.Label172.TabIndex = 77
        Me.Label172.Text = "F1"
        Me.txtLoopBF1.Enabled = False
        Me.txtLoopBF1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBF1.Location = New System.Drawing.Point(400, 143)
        Me.txtLoopBF1.Name = "txtLoopBF1"
        Me.txtLoopBF1.ReadOnly = True
        Me.txtLoopBF1.Size = New System.Drawing.Size(94, 22)
        Me.txtLoopBF1.TabIndex = 76
        Me.txtLoopBF1.TabStop = False
        Me.txtLoopBF1.Text = "100"
        Me.txtLoopBF1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label173.AutoSize = True
        Me.Label173.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label173.Location = New System.Drawing.Point(496, 147)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(31, 15)
        Me.Label173.TabIndex = 75
        Me.Label173.Text = "KHz"
        Me.nudLoopBKpAvp.Location = New System.Drawing.Point(400, 87)
        Me.nudLoopBKpAvp.Maximum = New Decimal(New Integer() {27, 0, 0, 0})
        Me.nudLoopBKpAvp.Name = "nudLoopBKpAvp"
        Me.nudLoopBKpAvp.Size = New System.Drawing.Size(68, 22)
        Me.nudLoopBKpAvp.TabIndex = 74
        Me.nudLoopBKpAvp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label161.AutoSize = True
        Me.Label161.Location = New System.Drawing.Point(324, 121)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(74, 15)
        Me.Label161.TabIndex = 73
        Me.Label161.Text = "Kp_AVP_F2"
        Me.Label168.AutoSize = True
        Me.Label168.Location = New System.Drawing.Point(345, 93)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(53, 15)
        Me.Label168.TabIndex = 71
        Me.Label168.Text = "Kp_AVP"
        Me.Label169.AutoSize = True
        Me.Label169.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label169.Location = New System.Drawing.Point(496, 63)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(27, 15)
        Me.Label169.TabIndex = 69
        Me.Label169.Text = "mΩ"
        Me.Label170.AutoSize = True
        Me.Label170.Location = New System.Drawing.Point(306, 62)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(92, 15)
        Me.Label170.TabIndex = 68
        Me.Label170.Text = "Loadline slope"
        Me.nudLoopBKpAvpF2.Location = New System.Drawing.Point(400, 115)
        Me.nudLoopBKpAvpF2.Maximum = New Decimal(New Integer() {27, 0, 0, 0})
        Me.nudLoopBKpAvpF2.Name = "nudLoopBKpAvpF2"
        Me.nudLoopBKpAvpF2.Size = New System.Drawing.Size(68, 22)
        Me.nudLoopBKpAvpF2.TabIndex = 64
        Me.nudLoopBKpAvpF2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtLoopBLoadlineSlope.Enabled = False
        Me.txtLoopBLoadlineSlope.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBLoadlineSlope.Location = New System.Drawing.Point(400, 59)
        Me.txtLoopBLoadlineSlope.Name = "txtLoopBLoadlineSlope"
        Me.txtLoopBLoadlineSlope.ReadOnly = True
        Me.txtLoopBLoadlineSlope.Size = New System.Drawing.Size(94, 22)
        Me.txtLoopBLoadlineSlope.TabIndex = 52
        Me.txtLoopBLoadlineSlope.TabStop = False
        Me.txtLoopBLoadlineSlope.Text = "100"
        Me.txtLoopBLoadlineSlope.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.GroupBox53.Location = New System.Drawing.Point(195, 19)
        Me.GroupBox53.Name = "GroupBox53"
        Me.GroupBox53.Size = New System.Drawing.Size(578, 125)
        Me.GroupBox53.TabIndex = 0
        Me.GroupBox53.TabStop = False
        Me.GroupBox53.Text = "Non-Linear Ki"
        Me.Label140.AutoSize = True
        Me.Label140.Location = New System.Drawing.Point(258, 73)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(18, 15)
        Me.Label140.TabIndex = 3
        Me.Label140.Text = "Ki"
        Me.Label141.AutoSize = True
        Me.Label141.Location = New System.Drawing.Point(258, 47)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(18, 15)
        Me.Label141.TabIndex = 2
        Me.Label141.Text = "Ki"
        Me.Label142.AutoSize = True
        Me.Label142.Location = New System.Drawing.Point(202, 73)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(27, 15)
        Me.Label142.TabIndex = 1
        Me.Label142.Text = "mV"
        Me.Label143.AutoSize = True
        Me.Label143.Location = New System.Drawing.Point(202, 47)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(27, 15)
        Me.Label143.TabIndex = 0
        Me.Label143.Text = "mV"
        Me.nudLoopBNonLinearNegativeVerror.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBNonLinearNegativeVerror.Location = New System.Drawing.Point(152, 71)
        Me.nudLoopBNonLinearNegativeVerror.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLoopBNonLinearNegativeVerror.Minimum = New Decimal(New Integer() {35, 0, 0, -2147483648})
        Me.nudLoopBNonLinearNegativeVerror.Name = "nudLoopBNonLinearNegativeVerror"
        Me.nudLoopBNonLinearNegativeVerror.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBNonLinearNegativeVerror.TabIndex = 1
        Me.nudLoopBNonLinearNegativeVerror.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBNonLinearPositiveVerror.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopBNonLinearPositiveVerror.Location = New System.Drawing.Point(152, 44)
        Me.nudLoopBNonLinearPositiveVerror.Maximum = New Decimal(New Integer() {35, 0, 0, 0})
        Me.nudLoopBNonLinearPositiveVerror.Name = "nudLoopBNonLinearPositiveVerror"
        Me.nudLoopBNonLinearPositiveVerror.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBNonLinearPositiveVerror.TabIndex = 0
        Me.nudLoopBNonLinearPositiveVerror.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.GroupBox54.Controls.Add(Me.txtLoopBNonLinearNegativeVerrorKiSteadyState)
        Me.GroupBox54.Controls.Add(Me.txtLoopBNonLinearPositiveVerrorKiSteadyState)
        Me.GroupBox54.Location = New System.Drawing.Point(455, 25)
        Me.GroupBox54.Name = "GroupBox54"
        Me.GroupBox54.Size = New System.Drawing.Size(108, 74)
        Me.GroupBox54.TabIndex = 16
        Me.GroupBox54.TabStop = False
        Me.GroupBox54.Text = "Steady State"
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.Enabled = False
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.Location = New System.Drawing.Point(37, 47)
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.Name = "txtLoopBNonLinearNegativeVerrorKiSteadyState"
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.ReadOnly = True
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.TabIndex = 53
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.TabStop = False
        Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.Text = "100"
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.Enabled = False
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.Location = New System.Drawing.Point(37, 20)
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.Name = "txtLoopBNonLinearPositiveVerrorKiSteadyState"
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.ReadOnly = True
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.TabIndex = 52
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.TabStop = False
        Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.Text = "100"
        Me.GroupBox55.Controls.Add(Me.nudLoopBNlNegVerrKiDelta)
        Me.GroupBox55.Controls.Add(Me.nudLoopBNlPosVerrKiDelta)
        Me.GroupBox55.Location = New System.Drawing.Point(279, 25)
        Me.GroupBox55.Name = "GroupBox55"
        Me.GroupBox55.Size = New System.Drawing.Size(70, 74)
        Me.GroupBox55.TabIndex = 14
        Me.GroupBox55.TabStop = False
        Me.GroupBox55.Text = "Delta"
        Me.nudLoopBNlNegVerrKiDelta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopBNlNegVerrKiDelta.Location = New System.Drawing.Point(11, 47)
        Me.nudLoopBNlNegVerrKiDelta.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.nudLoopBNlNegVerrKiDelta.Name = "nudLoopBNlNegVerrKiDelta"
        Me.nudLoopBNlNegVerrKiDelta.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBNlNegVerrKiDelta.TabIndex = 1
        Me.nudLoopBNlNegVerrKiDelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBNlPosVerrKiDelta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopBNlPosVerrKiDelta.Location = New System.Drawing.Point(11, 20)
        Me.nudLoopBNlPosVerrKiDelta.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.nudLoopBNlPosVerrKiDelta.Name = "nudLoopBNlPosVerrKiDelta"
        Me.nudLoopBNlPosVerrKiDelta.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopBNlPosVerrKiDelta.TabIndex = 0
        Me.nudLoopBNlPosVerrKiDelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.GroupBox56.Controls.Add(Me.txtLoopBNonLinearNegativeVerrorKiActual)
        Me.GroupBox56.Controls.Add(Me.txtLoopBNonLinearPositiveVerrorKiActual)
        Me.GroupBox56.Location = New System.Drawing.Point(356, 25)
        Me.GroupBox56.Name = "GroupBox56"
        Me.GroupBox56.Size = New System.Drawing.Size(91, 74)
        Me.GroupBox56.TabIndex = 15
        Me.GroupBox56.TabStop = False
        Me.GroupBox56.Text = "Actual"
        Me.txtLoopBNonLinearNegativeVerrorKiActual.Enabled = False
        Me.txtLoopBNonLinearNegativeVerrorKiActual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBNonLinearNegativeVerrorKiActual.Location = New System.Drawing.Point(16, 47)
        Me.txtLoopBNonLinearNegativeVerrorKiActual.Name = "txtLoopBNonLinearNegativeVerrorKiActual"
        Me.txtLoopBNonLinearNegativeVerrorKiActual.ReadOnly = True
        Me.txtLoopBNonLinearNegativeVerrorKiActual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBNonLinearNegativeVerrorKiActual.TabIndex = 52
        Me.txtLoopBNonLinearNegativeVerrorKiActual.TabStop = False
        Me.txtLoopBNonLinearNegativeVerrorKiActual.Text = "100"
        Me.txtLoopBNonLinearPositiveVerrorKiActual.Enabled = False
        Me.txtLoopBNonLinearPositiveVerrorKiActual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopBNonLinearPositiveVerrorKiActual.Location = New System.Drawing.Point(16, 20)
        Me.txtLoopBNonLinearPositiveVerrorKiActual.Name = "txtLoopBNonLinearPositiveVerrorKiActual"
        Me.txtLoopBNonLinearPositiveVerrorKiActual.ReadOnly = True
        Me.txtLoopBNonLinearPositiveVerrorKiActual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopBNonLinearPositiveVerrorKiActual.TabIndex = 51
        Me.txtLoopBNonLinearPositiveVerrorKiActual.TabStop = False
        Me.txtLoopBNonLinearPositiveVerrorKiActual.Text = "100"
        Me.Label144.AutoSize = True
        Me.Label144.Location = New System.Drawing.Point(44, 73)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(104, 15)
        Me.Label144.TabIndex = 13
        Me.Label144.Text = "Negative Verror:"
        Me.Label145.AutoSize = True
        Me.Label145.Location = New System.Drawing.Point(51, 47)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(96, 15)
        Me.Label145.TabIndex = 12
        Me.Label145.Text = "Positive Verror:"
        Me.ErrorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider1.ContainerControl = Me
        Me.ErrorProvider1.Icon = CType(resources.GetObject("ErrorProvider1.Icon"), System.Drawing.Icon)
        Me.WarningProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.WarningProvider.ContainerControl = Me
        Me.WarningProvider.Icon = CType(resources.GetObject("WarningProvider.Icon"), System.Drawing.Icon)
        Me.errWriteButton.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errWriteButton.ContainerControl = Me
        Me.errWriteButton.Icon = CType(resources.GetObject("errWriteButton.Icon"), System.Drawing.Icon)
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
        Me.GroupBox5.Controls.Add(Me.PictureBox1)
        Me.GroupBox5.Controls.Add(Me.GroupBox9)
        Me.GroupBox5.Location = New System.Drawing.Point(393, 13)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(569, 357)
        Me.GroupBox5.TabIndex = 9
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Load Releasing - ATRL"
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(6, 221)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(556, 130)
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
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
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(286, 99)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(20, 15)
        Me.Label29.TabIndex = 66
        Me.Label29.Text = "ns"
        Me.cboLoopAAtrlMinTonTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrlMinTonTime.FormattingEnabled = True
        Me.cboLoopAAtrlMinTonTime.Items.AddRange(New Object() {"0", "45", "90", "135", "180", "225", "270", "315"})
        Me.cboLoopAAtrlMinTonTime.Location = New System.Drawing.Point(186, 95)
        Me.cboLoopAAtrlMinTonTime.Name = "cboLoopAAtrlMinTonTime"
        Me.cboLoopAAtrlMinTonTime.Size = New System.Drawing.Size(98, 23)
        Me.cboLoopAAtrlMinTonTime.TabIndex = 65
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(13, 99)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(171, 15)
        Me.Label30.TabIndex = 64
        Me.Label30.Text = "Min Ton Time for ATRL Hi-Z:"
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(285, 70)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(16, 15)
        Me.Label28.TabIndex = 63
        Me.Label28.Text = "A"
        Me.cboLoopAAtrlMinCurrent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrlMinCurrent.FormattingEnabled = True
        Me.cboLoopAAtrlMinCurrent.Items.AddRange(New Object() {"0", "2", "4", "6", "8", "10", "12", "15"})
        Me.cboLoopAAtrlMinCurrent.Location = New System.Drawing.Point(186, 67)
        Me.cboLoopAAtrlMinCurrent.Name = "cboLoopAAtrlMinCurrent"
        Me.cboLoopAAtrlMinCurrent.Size = New System.Drawing.Size(98, 23)
        Me.cboLoopAAtrlMinCurrent.TabIndex = 62
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(25, 71)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(159, 15)
        Me.Label27.TabIndex = 61
        Me.Label27.Text = "Min Current for ATRL Hi-Z:"
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(284, 42)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(20, 15)
        Me.Label25.TabIndex = 60
        Me.Label25.Text = "ns"
        Me.cboLoopAAtrlMinOffTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrlMinOffTime.FormattingEnabled = True
        Me.cboLoopAAtrlMinOffTime.Items.AddRange(New Object() {"200", "400", "600", "900", "1200", "1600", "2000", "2600"})
        Me.cboLoopAAtrlMinOffTime.Location = New System.Drawing.Point(186, 39)
        Me.cboLoopAAtrlMinOffTime.Name = "cboLoopAAtrlMinOffTime"
        Me.cboLoopAAtrlMinOffTime.Size = New System.Drawing.Size(98, 23)
        Me.cboLoopAAtrlMinOffTime.TabIndex = 59
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(99, 43)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(85, 15)
        Me.Label26.TabIndex = 58
        Me.Label26.Text = "Min Off Time:"
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(284, 14)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(20, 15)
        Me.Label24.TabIndex = 57
        Me.Label24.Text = "ns"
        Me.cboLoopAAtrlMaxOnTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrlMaxOnTime.FormattingEnabled = True
        Me.cboLoopAAtrlMaxOnTime.Items.AddRange(New Object() {"200", "400", "600", "900", "1200", "1600", "2000", "2600"})
        Me.cboLoopAAtrlMaxOnTime.Location = New System.Drawing.Point(186, 11)
        Me.cboLoopAAtrlMaxOnTime.Name = "cboLoopAAtrlMaxOnTime"
        Me.cboLoopAAtrlMaxOnTime.Size = New System.Drawing.Size(98, 23)
        Me.cboLoopAAtrlMaxOnTime.TabIndex = 56
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(96, 15)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(88, 15)
        Me.Label23.TabIndex = 55
        Me.Label23.Text = "Max On Time:"
        Me.cboLoopAAtrlControlMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrlControlMethod.FormattingEnabled = True
        Me.cboLoopAAtrlControlMethod.Items.AddRange(New Object() {"Hi-Z", "Disabled", "Low Side On"})
        Me.cboLoopAAtrlControlMethod.Location = New System.Drawing.Point(128, 132)
        Me.cboLoopAAtrlControlMethod.Name = "cboLoopAAtrlControlMethod"
        Me.cboLoopAAtrlControlMethod.Size = New System.Drawing.Size(98, 23)
        Me.cboLoopAAtrlControlMethod.TabIndex = 54
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(22, 136)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(104, 15)
        Me.Label22.TabIndex = 18
        Me.Label22.Text = "Control Method:"
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(176, 107)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(27, 15)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "mV"
        Me.nudLoopAAtrlHysteresis.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAAtrlHysteresis.Location = New System.Drawing.Point(128, 105)
        Me.nudLoopAAtrlHysteresis.Maximum = New Decimal(New Integer() {155, 0, 0, 0})
        Me.nudLoopAAtrlHysteresis.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAAtrlHysteresis.Name = "nudLoopAAtrlHysteresis"
        Me.nudLoopAAtrlHysteresis.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopAAtrlHysteresis.TabIndex = 16
        Me.nudLoopAAtrlHysteresis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAAtrlHysteresis.Value = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(21, 108)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(105, 15)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "ATRL Hysteresis:"
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(176, 80)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 15)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "mV"
        Me.nudLoopAAtrlOnThreshold.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAAtrlOnThreshold.Location = New System.Drawing.Point(128, 78)
        Me.nudLoopAAtrlOnThreshold.Maximum = New Decimal(New Integer() {155, 0, 0, 0})
        Me.nudLoopAAtrlOnThreshold.Name = "nudLoopAAtrlOnThreshold"
        Me.nudLoopAAtrlOnThreshold.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopAAtrlOnThreshold.TabIndex = 13
        Me.nudLoopAAtrlOnThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(4, 81)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(122, 15)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "ATRL On Threshold:"
        Me.btnLoopAAtrlDefaultHiZSetting.Location = New System.Drawing.Point(11, 20)
        Me.btnLoopAAtrlDefaultHiZSetting.Name = "btnLoopAAtrlDefaultHiZSetting"
        Me.btnLoopAAtrlDefaultHiZSetting.Size = New System.Drawing.Size(171, 36)
        Me.btnLoopAAtrlDefaultHiZSetting.TabIndex = 0
        Me.btnLoopAAtrlDefaultHiZSetting.Text = "Default Hi-Z ATRL Setting"
        Me.btnLoopAAtrlDefaultHiZSetting.UseVisualStyleBackColor = True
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
        Me.GroupBox8.Controls.Add(Me.txtLoopAAtrKpSteadyState)
        Me.GroupBox8.Controls.Add(Me.txtLoopAAtrKiSteadyState)
        Me.GroupBox8.Controls.Add(Me.cboLoopAAtrPhaseCount)
        Me.GroupBox8.Location = New System.Drawing.Point(251, 11)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(101, 99)
        Me.GroupBox8.TabIndex = 12
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Steady State"
        Me.txtLoopAAtrKpSteadyState.Enabled = False
        Me.txtLoopAAtrKpSteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAAtrKpSteadyState.Location = New System.Drawing.Point(32, 70)
        Me.txtLoopAAtrKpSteadyState.Name = "txtLoopAAtrKpSteadyState"
        Me.txtLoopAAtrKpSteadyState.ReadOnly = True
        Me.txtLoopAAtrKpSteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAAtrKpSteadyState.TabIndex = 53
        Me.txtLoopAAtrKpSteadyState.Text = "100"
        Me.txtLoopAAtrKpSteadyState.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtLoopAAtrKiSteadyState.Enabled = False
        Me.txtLoopAAtrKiSteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAAtrKiSteadyState.Location = New System.Drawing.Point(32, 43)
        Me.txtLoopAAtrKiSteadyState.Name = "txtLoopAAtrKiSteadyState"
        Me.txtLoopAAtrKiSteadyState.ReadOnly = True
        Me.txtLoopAAtrKiSteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAAtrKiSteadyState.TabIndex = 52
        Me.txtLoopAAtrKiSteadyState.Text = "100"
        Me.txtLoopAAtrKiSteadyState.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.cboLoopAAtrPhaseCount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrPhaseCount.FormattingEnabled = True
        Me.cboLoopAAtrPhaseCount.Items.AddRange(New Object() {"1 Ph"})
        Me.cboLoopAAtrPhaseCount.Location = New System.Drawing.Point(17, 15)
        Me.cboLoopAAtrPhaseCount.Name = "cboLoopAAtrPhaseCount"
        Me.cboLoopAAtrPhaseCount.Size = New System.Drawing.Size(58, 23)
        Me.cboLoopAAtrPhaseCount.TabIndex = 5
        Me.GroupBox7.Controls.Add(Me.txtLoopAAtrKpActual)
        Me.GroupBox7.Controls.Add(Me.txtLoopAAtrKiActual)
        Me.GroupBox7.Location = New System.Drawing.Point(177, 32)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(60, 75)
        Me.GroupBox7.TabIndex = 11
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Actual"
        Me.txtLoopAAtrKpActual.Enabled = False
        Me.txtLoopAAtrKpActual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAAtrKpActual.Location = New System.Drawing.Point(12, 47)
        Me.txtLoopAAtrKpActual.Name = "txtLoopAAtrKpActual"
        Me.txtLoopAAtrKpActual.ReadOnly = True
        Me.txtLoopAAtrKpActual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAAtrKpActual.TabIndex = 52
        Me.txtLoopAAtrKpActual.Text = "100"
        Me.txtLoopAAtrKpActual.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtLoopAAtrKiActual.Enabled = False
        Me.txtLoopAAtrKiActual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAAtrKiActual.Location = New System.Drawing.Point(12, 20)
        Me.txtLoopAAtrKiActual.Name = "txtLoopAAtrKiActual"
        Me.txtLoopAAtrKiActual.ReadOnly = True
        Me.txtLoopAAtrKiActual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopAAtrKiActual.TabIndex = 51
        Me.txtLoopAAtrKiActual.Text = "100"
        Me.txtLoopAAtrKiActual.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(5, 82)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(94, 15)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "ATRH Kp (AVP)"
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(39, 55)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 15)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Ki (ATRL)"
        Me.GroupBox6.Controls.Add(Me.nudLoopAAtrKpDelta)
        Me.GroupBox6.Controls.Add(Me.nudLoopAAtrlKiDelta)
        Me.GroupBox6.Location = New System.Drawing.Point(103, 32)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(62, 75)
        Me.GroupBox6.TabIndex = 10
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Delta"
        Me.nudLoopAAtrKpDelta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAAtrKpDelta.Location = New System.Drawing.Point(6, 47)
        Me.nudLoopAAtrKpDelta.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.nudLoopAAtrKpDelta.Name = "nudLoopAAtrKpDelta"
        Me.nudLoopAAtrKpDelta.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopAAtrKpDelta.TabIndex = 5
        Me.nudLoopAAtrKpDelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAAtrlKiDelta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopAAtrlKiDelta.Location = New System.Drawing.Point(6, 20)
        Me.nudLoopAAtrlKiDelta.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLoopAAtrlKiDelta.Minimum = New Decimal(New Integer() {14, 0, 0, -2147483648})
        Me.nudLoopAAtrlKiDelta.Name = "nudLoopAAtrlKiDelta"
        Me.nudLoopAAtrlKiDelta.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopAAtrlKiDelta.TabIndex = 4
        Me.nudLoopAAtrlKiDelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.GroupBox3.Controls.Add(Me.GroupBox2)
        Me.GroupBox3.Controls.Add(Me.GroupBox1)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(368, 209)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Loading - ATRH"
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
        Me.Label146.AutoSize = True
        Me.Label146.Location = New System.Drawing.Point(173, 54)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(27, 15)
        Me.Label146.TabIndex = 11
        Me.Label146.Text = "mV"
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(303, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 15)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "ns"
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(182, 82)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 15)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "On Time:"
        Me.cboLoopAAtrh2OnTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrh2OnTime.FormattingEnabled = True
        Me.cboLoopAAtrh2OnTime.Items.AddRange(New Object() {"50", "100", "150", "200", "250", "300", "350", "400"})
        Me.cboLoopAAtrh2OnTime.Location = New System.Drawing.Point(243, 79)
        Me.cboLoopAAtrh2OnTime.Name = "cboLoopAAtrh2OnTime"
        Me.cboLoopAAtrh2OnTime.Size = New System.Drawing.Size(58, 23)
        Me.cboLoopAAtrh2OnTime.TabIndex = 7
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(141, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(20, 15)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "ns"
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 82)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 15)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Off Time:"
        Me.cboLoopAAtrh2OffTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrh2OffTime.FormattingEnabled = True
        Me.cboLoopAAtrh2OffTime.Items.AddRange(New Object() {"300", "400", "450", "500", "550", "600", "800", "1000"})
        Me.cboLoopAAtrh2OffTime.Location = New System.Drawing.Point(83, 79)
        Me.cboLoopAAtrh2OffTime.Name = "cboLoopAAtrh2OffTime"
        Me.cboLoopAAtrh2OffTime.Size = New System.Drawing.Size(58, 23)
        Me.cboLoopAAtrh2OffTime.TabIndex = 4
        Me.nudLoopAAtrh2Threshold.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAAtrh2Threshold.Location = New System.Drawing.Point(122, 50)
        Me.nudLoopAAtrh2Threshold.Maximum = New Decimal(New Integer() {155, 0, 0, 0})
        Me.nudLoopAAtrh2Threshold.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAAtrh2Threshold.Name = "nudLoopAAtrh2Threshold"
        Me.nudLoopAAtrh2Threshold.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopAAtrh2Threshold.TabIndex = 3
        Me.nudLoopAAtrh2Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAAtrh2Threshold.Value = New Decimal(New Integer() {155, 0, 0, 0})
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "ATRH2 Threshold"
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(25, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 15)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "ATRH2 Control"
        Me.cboLoopAAtrh2Control.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrh2Control.FormattingEnabled = True
        Me.cboLoopAAtrh2Control.Items.AddRange(New Object() {"Disabled", "Enabled with Pulse Control"})
        Me.cboLoopAAtrh2Control.Location = New System.Drawing.Point(122, 22)
        Me.cboLoopAAtrh2Control.Name = "cboLoopAAtrh2Control"
        Me.cboLoopAAtrh2Control.Size = New System.Drawing.Size(224, 23)
        Me.cboLoopAAtrh2Control.TabIndex = 1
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
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(172, 45)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(27, 15)
        Me.Label70.TabIndex = 10
        Me.Label70.Text = "mV"
        Me.nudLoopAAtrh1Threshold.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAAtrh1Threshold.Location = New System.Drawing.Point(122, 42)
        Me.nudLoopAAtrh1Threshold.Maximum = New Decimal(New Integer() {155, 0, 0, 0})
        Me.nudLoopAAtrh1Threshold.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAAtrh1Threshold.Name = "nudLoopAAtrh1Threshold"
        Me.nudLoopAAtrh1Threshold.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopAAtrh1Threshold.TabIndex = 3
        Me.nudLoopAAtrh1Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAAtrh1Threshold.Value = New Decimal(New Integer() {155, 0, 0, 0})
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "ATRH1 Threshold"
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(25, 18)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(95, 15)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "ATRH1 Control"
        Me.cboLoopAAtrh1Control.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAAtrh1Control.FormattingEnabled = True
        Me.cboLoopAAtrh1Control.Items.AddRange(New Object() {"Disabled", "Enabled with 0.5 Normal Pulse", "Enabled with 0.375 Normal Pulse", "Enabled with 0.25 Normal Pulse", "Enabled with 0.125 Normal Pulse"})
        Me.cboLoopAAtrh1Control.Location = New System.Drawing.Point(122, 14)
        Me.cboLoopAAtrh1Control.Name = "cboLoopAAtrh1Control"
        Me.cboLoopAAtrh1Control.Size = New System.Drawing.Size(224, 23)
        Me.cboLoopAAtrh1Control.TabIndex = 1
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
        Me.Label153.AutoSize = True
        Me.Label153.Location = New System.Drawing.Point(271, 88)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(27, 15)
        Me.Label153.TabIndex = 14
        Me.Label153.Text = "mV"
        Me.nudLoopAOffsetPS1.DecimalPlaces = 2
        Me.nudLoopAOffsetPS1.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAOffsetPS1.Location = New System.Drawing.Point(198, 85)
        Me.nudLoopAOffsetPS1.Maximum = New Decimal(New Integer() {75, 0, 0, 0})
        Me.nudLoopAOffsetPS1.Name = "nudLoopAOffsetPS1"
        Me.nudLoopAOffsetPS1.Size = New System.Drawing.Size(71, 22)
        Me.nudLoopAOffsetPS1.TabIndex = 13
        Me.nudLoopAOffsetPS1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAOffsetPS1.Value = New Decimal(New Integer() {75, 0, 0, 0})
        Me.Label154.AutoSize = True
        Me.Label154.Location = New System.Drawing.Point(32, 88)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(164, 15)
        Me.Label154.TabIndex = 12
        Me.Label154.Text = "Offset voltage in PS1 state"
        Me.Label152.AutoSize = True
        Me.Label152.Location = New System.Drawing.Point(271, 60)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(27, 15)
        Me.Label152.TabIndex = 11
        Me.Label152.Text = "mV"
        Me.nudLoopAOffsetPS0.DecimalPlaces = 2
        Me.nudLoopAOffsetPS0.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopAOffsetPS0.Location = New System.Drawing.Point(198, 57)
        Me.nudLoopAOffsetPS0.Maximum = New Decimal(New Integer() {75, 0, 0, 0})
        Me.nudLoopAOffsetPS0.Name = "nudLoopAOffsetPS0"
        Me.nudLoopAOffsetPS0.Size = New System.Drawing.Size(71, 22)
        Me.nudLoopAOffsetPS0.TabIndex = 10
        Me.nudLoopAOffsetPS0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAOffsetPS0.Value = New Decimal(New Integer() {75, 0, 0, 0})
        Me.Label150.AutoSize = True
        Me.Label150.Location = New System.Drawing.Point(32, 60)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(164, 15)
        Me.Label150.TabIndex = 9
        Me.Label150.Text = "Offset voltage in PS0 state"
        Me.cboLoopAVoutOffset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVoutOffset.FormattingEnabled = True
        Me.cboLoopAVoutOffset.Items.AddRange(New Object() {"No change", "For Detector 1", "For Detector 2"})
        Me.cboLoopAVoutOffset.Location = New System.Drawing.Point(163, 28)
        Me.cboLoopAVoutOffset.Name = "cboLoopAVoutOffset"
        Me.cboLoopAVoutOffset.Size = New System.Drawing.Size(124, 23)
        Me.cboLoopAVoutOffset.TabIndex = 0
        Me.Label151.AutoSize = True
        Me.Label151.Location = New System.Drawing.Point(86, 32)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(75, 15)
        Me.Label151.TabIndex = 0
        Me.Label151.Text = "Offset Vout"
        Me.GroupBox15.Controls.Add(Me.GroupBox16)
        Me.GroupBox15.Controls.Add(Me.GroupBox17)
        Me.GroupBox15.Controls.Add(Me.GroupBox18)
    End Sub

End Class
