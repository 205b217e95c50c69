Partial Class TahoeNonLinearControl
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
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
        Me.btnHelp.Location = New System.Drawing.Point(799, 464)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 27)
        Me.btnHelp.TabIndex = 66
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'TahoeNonLinearControl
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
        Me.Name = "TahoeNonLinearControl"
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
        CType(Me.nudLoopBNonLinearFeedForwardKi, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.nudLoopANonLinearFeedForwardKi, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.ResumeLayout(False)

    End Sub

End Class
