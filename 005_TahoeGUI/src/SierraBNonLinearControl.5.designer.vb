Partial Class SierraBNonLinearControl
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(22, 15)
        Me.Label165.TabIndex = 62
        Me.Label165.Text = "F2"
        '
        'txtLoopAF2
        '
        Me.txtLoopAF2.Enabled = False
        Me.txtLoopAF2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAF2.Location = New System.Drawing.Point(390, 166)
        Me.txtLoopAF2.Name = "txtLoopAF2"
        Me.txtLoopAF2.ReadOnly = True
        Me.txtLoopAF2.Size = New System.Drawing.Size(94, 22)
        Me.txtLoopAF2.TabIndex = 61
        Me.txtLoopAF2.TabStop = False
        Me.txtLoopAF2.Text = "100"
        Me.txtLoopAF2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label166.Location = New System.Drawing.Point(486, 170)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(31, 15)
        Me.Label166.TabIndex = 60
        Me.Label166.Text = "KHz"
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Location = New System.Drawing.Point(362, 142)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(22, 15)
        Me.Label164.TabIndex = 59
        Me.Label164.Text = "F1"
        '
        'txtLoopAF1
        '
        Me.txtLoopAF1.Enabled = False
        Me.txtLoopAF1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopAF1.Location = New System.Drawing.Point(390, 138)
        Me.txtLoopAF1.Name = "txtLoopAF1"
        Me.txtLoopAF1.ReadOnly = True
        Me.txtLoopAF1.Size = New System.Drawing.Size(94, 22)
        Me.txtLoopAF1.TabIndex = 58
        Me.txtLoopAF1.TabStop = False
        Me.txtLoopAF1.Text = "100"
        Me.txtLoopAF1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label163.Location = New System.Drawing.Point(486, 142)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(31, 15)
        Me.Label163.TabIndex = 57
        Me.Label163.Text = "KHz"
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Location = New System.Drawing.Point(311, 26)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(77, 15)
        Me.Label162.TabIndex = 56
        Me.Label162.Text = "AC Loadline"
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.Location = New System.Drawing.Point(335, 86)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(53, 15)
        Me.Label160.TabIndex = 53
        Me.Label160.Text = "Kp_AVP"
        '
        'txtLoopALoadlineSlope
        '
        Me.txtLoopALoadlineSlope.Enabled = False
        Me.txtLoopALoadlineSlope.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopALoadlineSlope.Location = New System.Drawing.Point(390, 52)
        Me.txtLoopALoadlineSlope.Name = "txtLoopALoadlineSlope"
        Me.txtLoopALoadlineSlope.ReadOnly = True
        Me.txtLoopALoadlineSlope.Size = New System.Drawing.Size(94, 22)
        Me.txtLoopALoadlineSlope.TabIndex = 52
        Me.txtLoopALoadlineSlope.TabStop = False
        Me.txtLoopALoadlineSlope.Text = "100"
        Me.txtLoopALoadlineSlope.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopALLSlopeUnit
        '
        Me.nudLoopALLSlopeUnit.AutoSize = True
        Me.nudLoopALLSlopeUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudLoopALLSlopeUnit.Location = New System.Drawing.Point(486, 56)
        Me.nudLoopALLSlopeUnit.Name = "nudLoopALLSlopeUnit"
        Me.nudLoopALLSlopeUnit.Size = New System.Drawing.Size(27, 15)
        Me.nudLoopALLSlopeUnit.TabIndex = 10
        Me.nudLoopALLSlopeUnit.Text = "mΩ"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(296, 55)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(92, 15)
        Me.Label76.TabIndex = 0
        Me.Label76.Text = "Loadline slope"
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.Label72)
        Me.GroupBox24.Controls.Add(Me.Label71)
        Me.GroupBox24.Controls.Add(Me.Label69)
        Me.GroupBox24.Controls.Add(Me.Label68)
        Me.GroupBox24.Controls.Add(Me.nudLoopANonLinearNegativeVerror)
        Me.GroupBox24.Controls.Add(Me.nudLoopANonLinearPositiveVerror)
        Me.GroupBox24.Controls.Add(Me.GroupBox25)
        Me.GroupBox24.Controls.Add(Me.GroupBox27)
        Me.GroupBox24.Controls.Add(Me.GroupBox26)
        Me.GroupBox24.Controls.Add(Me.Label66)
        Me.GroupBox24.Controls.Add(Me.Label67)
        Me.GroupBox24.Location = New System.Drawing.Point(195, 19)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(578, 117)
        Me.GroupBox24.TabIndex = 0
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Non-Linear Ki"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(258, 73)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(18, 15)
        Me.Label72.TabIndex = 3
        Me.Label72.Text = "Ki"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(258, 47)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(18, 15)
        Me.Label71.TabIndex = 2
        Me.Label71.Text = "Ki"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(202, 73)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(27, 15)
        Me.Label69.TabIndex = 1
        Me.Label69.Text = "mV"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(202, 47)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(27, 15)
        Me.Label68.TabIndex = 0
        Me.Label68.Text = "mV"
        '
        'nudLoopANonLinearNegativeVerror
        '
        Me.nudLoopANonLinearNegativeVerror.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopANonLinearNegativeVerror.Location = New System.Drawing.Point(152, 71)
        Me.nudLoopANonLinearNegativeVerror.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudLoopANonLinearNegativeVerror.Minimum = New Decimal(New Integer() {35, 0, 0, -2147483648})
        Me.nudLoopANonLinearNegativeVerror.Name = "nudLoopANonLinearNegativeVerror"
        Me.nudLoopANonLinearNegativeVerror.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopANonLinearNegativeVerror.TabIndex = 1
        Me.nudLoopANonLinearNegativeVerror.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopANonLinearPositiveVerror
        '
        Me.nudLoopANonLinearPositiveVerror.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLoopANonLinearPositiveVerror.Location = New System.Drawing.Point(152, 44)
        Me.nudLoopANonLinearPositiveVerror.Maximum = New Decimal(New Integer() {35, 0, 0, 0})
        Me.nudLoopANonLinearPositiveVerror.Name = "nudLoopANonLinearPositiveVerror"
        Me.nudLoopANonLinearPositiveVerror.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopANonLinearPositiveVerror.TabIndex = 0
        Me.nudLoopANonLinearPositiveVerror.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.txtLoopANonLinearNegativeVerrorKiSteadyState)
        Me.GroupBox25.Controls.Add(Me.txtLoopANonLinearPositiveVerrorKiSteadyState)
        Me.GroupBox25.Location = New System.Drawing.Point(455, 25)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(108, 74)
        Me.GroupBox25.TabIndex = 16
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "Steady State"
        '
        'txtLoopANonLinearNegativeVerrorKiSteadyState
        '
        Me.txtLoopANonLinearNegativeVerrorKiSteadyState.Enabled = False
        Me.txtLoopANonLinearNegativeVerrorKiSteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopANonLinearNegativeVerrorKiSteadyState.Location = New System.Drawing.Point(37, 47)
        Me.txtLoopANonLinearNegativeVerrorKiSteadyState.Name = "txtLoopANonLinearNegativeVerrorKiSteadyState"
        Me.txtLoopANonLinearNegativeVerrorKiSteadyState.ReadOnly = True
        Me.txtLoopANonLinearNegativeVerrorKiSteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopANonLinearNegativeVerrorKiSteadyState.TabIndex = 53
        Me.txtLoopANonLinearNegativeVerrorKiSteadyState.TabStop = False
        Me.txtLoopANonLinearNegativeVerrorKiSteadyState.Text = "100"
        '
        'txtLoopANonLinearPositiveVerrorKiSteadyState
        '
        Me.txtLoopANonLinearPositiveVerrorKiSteadyState.Enabled = False
        Me.txtLoopANonLinearPositiveVerrorKiSteadyState.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopANonLinearPositiveVerrorKiSteadyState.Location = New System.Drawing.Point(37, 20)
        Me.txtLoopANonLinearPositiveVerrorKiSteadyState.Name = "txtLoopANonLinearPositiveVerrorKiSteadyState"
        Me.txtLoopANonLinearPositiveVerrorKiSteadyState.ReadOnly = True
        Me.txtLoopANonLinearPositiveVerrorKiSteadyState.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopANonLinearPositiveVerrorKiSteadyState.TabIndex = 52
        Me.txtLoopANonLinearPositiveVerrorKiSteadyState.TabStop = False
        Me.txtLoopANonLinearPositiveVerrorKiSteadyState.Text = "100"
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.nudLoopANlNegVerrKiDelta)
        Me.GroupBox27.Controls.Add(Me.nudLoopANlPosVerrKiDelta)
        Me.GroupBox27.Location = New System.Drawing.Point(279, 25)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(70, 74)
        Me.GroupBox27.TabIndex = 14
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "Delta"
        '
        'nudLoopANlNegVerrKiDelta
        '
        Me.nudLoopANlNegVerrKiDelta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopANlNegVerrKiDelta.Location = New System.Drawing.Point(11, 47)
        Me.nudLoopANlNegVerrKiDelta.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.nudLoopANlNegVerrKiDelta.Name = "nudLoopANlNegVerrKiDelta"
        Me.nudLoopANlNegVerrKiDelta.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopANlNegVerrKiDelta.TabIndex = 1
        Me.nudLoopANlNegVerrKiDelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopANlPosVerrKiDelta
        '
        Me.nudLoopANlPosVerrKiDelta.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudLoopANlPosVerrKiDelta.Location = New System.Drawing.Point(11, 20)
        Me.nudLoopANlPosVerrKiDelta.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.nudLoopANlPosVerrKiDelta.Name = "nudLoopANlPosVerrKiDelta"
        Me.nudLoopANlPosVerrKiDelta.Size = New System.Drawing.Size(48, 22)
        Me.nudLoopANlPosVerrKiDelta.TabIndex = 0
        Me.nudLoopANlPosVerrKiDelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.txtLoopANonLinearNegativeVerrorKiActual)
        Me.GroupBox26.Controls.Add(Me.txtLoopANonLinearPositiveVerrorKiActual)
        Me.GroupBox26.Location = New System.Drawing.Point(356, 25)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(93, 74)
        Me.GroupBox26.TabIndex = 15
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "Actual"
        '
        'txtLoopANonLinearNegativeVerrorKiActual
        '
        Me.txtLoopANonLinearNegativeVerrorKiActual.Enabled = False
        Me.txtLoopANonLinearNegativeVerrorKiActual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopANonLinearNegativeVerrorKiActual.Location = New System.Drawing.Point(16, 47)
        Me.txtLoopANonLinearNegativeVerrorKiActual.Name = "txtLoopANonLinearNegativeVerrorKiActual"
        Me.txtLoopANonLinearNegativeVerrorKiActual.ReadOnly = True
        Me.txtLoopANonLinearNegativeVerrorKiActual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopANonLinearNegativeVerrorKiActual.TabIndex = 52
        Me.txtLoopANonLinearNegativeVerrorKiActual.TabStop = False
        Me.txtLoopANonLinearNegativeVerrorKiActual.Text = "100"
        '
        'txtLoopANonLinearPositiveVerrorKiActual
        '
        Me.txtLoopANonLinearPositiveVerrorKiActual.Enabled = False
        Me.txtLoopANonLinearPositiveVerrorKiActual.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLoopANonLinearPositiveVerrorKiActual.Location = New System.Drawing.Point(16, 20)
        Me.txtLoopANonLinearPositiveVerrorKiActual.Name = "txtLoopANonLinearPositiveVerrorKiActual"
        Me.txtLoopANonLinearPositiveVerrorKiActual.ReadOnly = True
        Me.txtLoopANonLinearPositiveVerrorKiActual.Size = New System.Drawing.Size(34, 22)
        Me.txtLoopANonLinearPositiveVerrorKiActual.TabIndex = 51
        Me.txtLoopANonLinearPositiveVerrorKiActual.TabStop = False
        Me.txtLoopANonLinearPositiveVerrorKiActual.Text = "100"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(44, 73)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(104, 15)
        Me.Label66.TabIndex = 13
        Me.Label66.Text = "Negative Verror:"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(51, 47)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(96, 15)
        Me.Label67.TabIndex = 12
        Me.Label67.Text = "Positive Verror:"
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(382, 464)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 62
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp.BackgroundImage = My.Resources.Resources.HelpFileIcon
        Me.btnHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnHelp.FlatAppearance.BorderSize = 0
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Location = New System.Drawing.Point(817, 460)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(39, 34)
        Me.btnHelp.TabIndex = 916
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'lblLoopADvidSRBoostUnits
        '
        Me.lblLoopADvidSRBoostUnits.AutoSize = True
        Me.lblLoopADvidSRBoostUnits.Location = New System.Drawing.Point(906, 315)
        Me.lblLoopADvidSRBoostUnits.Name = "lblLoopADvidSRBoostUnits"
        Me.lblLoopADvidSRBoostUnits.Size = New System.Drawing.Size(46, 15)
        Me.lblLoopADvidSRBoostUnits.TabIndex = 27
        Me.lblLoopADvidSRBoostUnits.Text = "mV/μs"
        '
        'nudLoopADvidSlewRateBoost
        '
        Me.nudLoopADvidSlewRateBoost.Location = New System.Drawing.Point(836, 311)
        Me.nudLoopADvidSlewRateBoost.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoopADvidSlewRateBoost.Name = "nudLoopADvidSlewRateBoost"
        Me.nudLoopADvidSlewRateBoost.Size = New System.Drawing.Size(64, 22)
        Me.nudLoopADvidSlewRateBoost.TabIndex = 26
        Me.nudLoopADvidSlewRateBoost.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopADvidSlewRateBoost
        '
        Me.lblLoopADvidSlewRateBoost.AutoSize = True
        Me.lblLoopADvidSlewRateBoost.Location = New System.Drawing.Point(692, 315)
        Me.lblLoopADvidSlewRateBoost.Name = "lblLoopADvidSlewRateBoost"
        Me.lblLoopADvidSlewRateBoost.Size = New System.Drawing.Size(142, 15)
        Me.lblLoopADvidSlewRateBoost.TabIndex = 25
        Me.lblLoopADvidSlewRateBoost.Text = "DVID Slew Rate Boost:"
        '
        'lblLoopBDvidSlewRateBoostUnits
        '
        Me.lblLoopBDvidSlewRateBoostUnits.AutoSize = True
        Me.lblLoopBDvidSlewRateBoostUnits.Location = New System.Drawing.Point(907, 310)
        Me.lblLoopBDvidSlewRateBoostUnits.Name = "lblLoopBDvidSlewRateBoostUnits"
        Me.lblLoopBDvidSlewRateBoostUnits.Size = New System.Drawing.Size(46, 15)
        Me.lblLoopBDvidSlewRateBoostUnits.TabIndex = 30
        Me.lblLoopBDvidSlewRateBoostUnits.Text = "mV/μs"
        '
        'nudLoopBDvidSlewRateBoost
        '
        Me.nudLoopBDvidSlewRateBoost.Location = New System.Drawing.Point(837, 306)
        Me.nudLoopBDvidSlewRateBoost.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoopBDvidSlewRateBoost.Name = "nudLoopBDvidSlewRateBoost"
        Me.nudLoopBDvidSlewRateBoost.Size = New System.Drawing.Size(64, 22)
        Me.nudLoopBDvidSlewRateBoost.TabIndex = 29
        Me.nudLoopBDvidSlewRateBoost.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBDvidSlewRateBoost
        '
        Me.lblLoopBDvidSlewRateBoost.AutoSize = True
        Me.lblLoopBDvidSlewRateBoost.Location = New System.Drawing.Point(693, 308)
        Me.lblLoopBDvidSlewRateBoost.Name = "lblLoopBDvidSlewRateBoost"
        Me.lblLoopBDvidSlewRateBoost.Size = New System.Drawing.Size(142, 15)
        Me.lblLoopBDvidSlewRateBoost.TabIndex = 28
        Me.lblLoopBDvidSlewRateBoost.Text = "DVID Slew Rate Boost:"
        '
        'SierraBNonLinearControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(1009, 503)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "SierraBNonLinearControl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "NonLinear Control"
        Me.tabLoopB.ResumeLayout(False)
        Me.tbcLoopB.ResumeLayout(False)
        Me.tbcLoopBATR.ResumeLayout(False)
        Me.GroupBox29.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        Me.pnlLoopBAtrlMinMax.ResumeLayout(False)
        Me.pnlLoopBAtrlMinMax.PerformLayout()
        CType(Me.nudLoopBAtrlHysteresis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBAtrlOnThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox31.PerformLayout()
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox32.PerformLayout()
        Me.GroupBox33.ResumeLayout(False)
        Me.GroupBox33.PerformLayout()
        Me.GroupBox34.ResumeLayout(False)
        CType(Me.nudLoopBAtrKpDelta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBAtrlKiDelta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox35.ResumeLayout(False)
        Me.GroupBox36.ResumeLayout(False)
        Me.GroupBox36.PerformLayout()
        CType(Me.nudLoopBATRH2Threshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox37.ResumeLayout(False)
        Me.GroupBox37.PerformLayout()
        CType(Me.nudLoopBATRH1Threshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcLoopBFatr.ResumeLayout(False)
        Me.GroupBox51.ResumeLayout(False)
        Me.GroupBox51.PerformLayout()
        CType(Me.nudLoopBOffsetPS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBOffsetPS0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox38.ResumeLayout(False)
        Me.GroupBox38.PerformLayout()
        Me.GroupBox39.ResumeLayout(False)
        Me.GroupBox39.PerformLayout()
        Me.GroupBox40.ResumeLayout(False)
        Me.GroupBox40.PerformLayout()
        Me.GroupBox41.ResumeLayout(False)
        CType(Me.nudLoopBFatrKfp2Delta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBFatrKfp1Delta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBFatrKdDelta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBFatrKpDelta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox42.ResumeLayout(False)
        Me.GroupBox42.PerformLayout()
        Me.GroupBox43.ResumeLayout(False)
        Me.GroupBox43.PerformLayout()
        CType(Me.nudLoopBFatrIbalKp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox44.ResumeLayout(False)
        Me.GroupBox45.ResumeLayout(False)
        Me.GroupBox45.PerformLayout()
        CType(Me.nudLoopBFatrDetector2MinFreq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBFatrDetector2VerrorThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox46.ResumeLayout(False)
        Me.GroupBox46.PerformLayout()
        CType(Me.nudLoopBFatrDetector1MinFreq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBFatrDetector1VerrorThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcLoopBDVID.ResumeLayout(False)
        Me.tbcLoopBDVID.PerformLayout()
        Me.GroupBox47.ResumeLayout(False)
        Me.GroupBox47.PerformLayout()
        CType(Me.nudLoopBDvidNegativeStepVoffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBDvidNegativeStepVoffsetDuration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp.ResumeLayout(False)
        Me.pnlLoopBUnderShootGain.ResumeLayout(False)
        Me.pnlLoopBUnderShootGain.PerformLayout()
        CType(Me.nudLoopBDvidUndershootVoltageGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBDvidUndershootCurrentGain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLoopBUndershootTracker.ResumeLayout(False)
        Me.pnlLoopBUndershootTracker.PerformLayout()
        CType(Me.trkLoopBDvidUndershoot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox49.ResumeLayout(False)
        Me.GroupBox49.PerformLayout()
        CType(Me.nudLoopBDvidDecayOperationVoffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox50.ResumeLayout(False)
        Me.GroupBox50.PerformLayout()
        CType(Me.nudLoopBDvidPositiveStepVoffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBDvidPositiveStepVoffsetDuration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDvidOvershoot.ResumeLayout(False)
        Me.pnlLoopBOvershootGain.ResumeLayout(False)
        Me.pnlLoopBOvershootGain.PerformLayout()
        CType(Me.nudLoopBDvidOvershootVoltageGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBDvidOvershootCurrentGain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLoopBOvershootTracker.ResumeLayout(False)
        Me.pnlLoopBOvershootTracker.PerformLayout()
        CType(Me.trkLoopBDvidOvershoot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBDvidEsrCompensationIndex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcLoopBNonLinear.ResumeLayout(False)
        Me.GroupBox52.ResumeLayout(False)
        Me.GroupBox52.PerformLayout()
        CType(Me.picLoopBFilter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBKpAvp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBKpAvpF2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox53.ResumeLayout(False)
        Me.GroupBox53.PerformLayout()
        CType(Me.nudLoopBNonLinearNegativeVerror, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBNonLinearPositiveVerror, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox54.ResumeLayout(False)
        Me.GroupBox54.PerformLayout()
        Me.GroupBox55.ResumeLayout(False)
        CType(Me.nudLoopBNlNegVerrKiDelta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBNlPosVerrKiDelta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox56.ResumeLayout(False)
        Me.GroupBox56.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopAATR.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.pnlLoopAAtrlMinMax.ResumeLayout(False)
        Me.pnlLoopAAtrlMinMax.PerformLayout()
        CType(Me.nudLoopAAtrlHysteresis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAAtrlOnThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.nudLoopAAtrKpDelta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAAtrlKiDelta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudLoopAAtrh2Threshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudLoopAAtrh1Threshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopAFatr.ResumeLayout(False)
        Me.GroupBox48.ResumeLayout(False)
        Me.GroupBox48.PerformLayout()
        CType(Me.nudLoopAOffsetPS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAOffsetPS0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        CType(Me.nudLoopAFatrKfp2Delta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAFatrKfp1Delta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAFatrKdDelta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAFatrKpDelta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.nudLoopAFatrIbalKp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.nudLoopAFatrDetector2MinFreq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAFatrDetector2VerrorThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.nudLoopAFatrDetector1MinFreq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAFatrDetector1VerrorThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcTopLevel.ResumeLayout(False)
        Me.tabLoopA.ResumeLayout(False)
        Me.tbcLoopA.ResumeLayout(False)
        Me.tabLoopADVID.ResumeLayout(False)
        Me.tabLoopADVID.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        CType(Me.nudLoopADvidNegativeStepVoffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopADvidNegativeStepVoffsetDuration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox22.ResumeLayout(False)
        Me.pnlLoopAUndershootTracker.ResumeLayout(False)
        Me.pnlLoopAUndershootTracker.PerformLayout()
        CType(Me.trkLoopADvidUndershoot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLoopAUndershootGain.ResumeLayout(False)
        Me.pnlLoopAUndershootGain.PerformLayout()
        CType(Me.nudLoopADvidUndershootVoltageGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopADvidUndershootCurrentGain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        CType(Me.nudLoopADvidDecayOperationVoffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        CType(Me.nudLoopADvidPositiveStepVoffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopADvidPositiveStepVoffsetDuration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox19.ResumeLayout(False)
        Me.pnlLoopAOvershootGain.ResumeLayout(False)
        Me.pnlLoopAOvershootGain.PerformLayout()
        CType(Me.nudLoopADvidOvershootVoltageGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopADvidOvershootCurrentGain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLoopAOvershootTracker.ResumeLayout(False)
        Me.pnlLoopAOvershootTracker.PerformLayout()
        CType(Me.trkLoopADvidOvershoot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopADvidESRCompensationIndex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopANonLinear.ResumeLayout(False)
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        CType(Me.picLoopAFilter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAKpAvp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAKpAvpF2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        CType(Me.nudLoopANonLinearNegativeVerror, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopANonLinearPositiveVerror, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        Me.GroupBox27.ResumeLayout(False)
        CType(Me.nudLoopANlNegVerrKiDelta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopANlPosVerrKiDelta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        CType(Me.nudLoopADvidSlewRateBoost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBDvidSlewRateBoost, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
