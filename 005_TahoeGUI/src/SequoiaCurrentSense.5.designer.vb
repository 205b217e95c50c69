Partial Class SequoiaCurrentSense
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SequoiaCurrentSense))
        Me.nudLoopAIOffset1.TabIndex = 31
        Me.nudLoopAIOffset1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.chkLoopAPh5.AutoSize = True
        Me.chkLoopAPh5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopAPh5.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopAPh5.Location = New System.Drawing.Point(14, 175)
        Me.chkLoopAPh5.Name = "chkLoopAPh5"
        Me.chkLoopAPh5.Size = New System.Drawing.Size(48, 17)
        Me.chkLoopAPh5.TabIndex = 67
        Me.chkLoopAPh5.Text = "Ph5"
        Me.chkLoopAPh5.UseVisualStyleBackColor = True
        '
        'chkLoopAPh1
        '
        Me.chkLoopAPh1.AutoSize = True
        Me.chkLoopAPh1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopAPh1.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopAPh1.Location = New System.Drawing.Point(14, 69)
        Me.chkLoopAPh1.Name = "chkLoopAPh1"
        Me.chkLoopAPh1.Size = New System.Drawing.Size(48, 17)
        Me.chkLoopAPh1.TabIndex = 63
        Me.chkLoopAPh1.Text = "Ph1"
        Me.chkLoopAPh1.UseVisualStyleBackColor = True
        '
        'chkLoopAPh2
        '
        Me.chkLoopAPh2.AutoSize = True
        Me.chkLoopAPh2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopAPh2.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopAPh2.Location = New System.Drawing.Point(14, 96)
        Me.chkLoopAPh2.Name = "chkLoopAPh2"
        Me.chkLoopAPh2.Size = New System.Drawing.Size(48, 17)
        Me.chkLoopAPh2.TabIndex = 64
        Me.chkLoopAPh2.Text = "Ph2"
        Me.chkLoopAPh2.UseVisualStyleBackColor = True
        '
        'chkLoopAPh4
        '
        Me.chkLoopAPh4.AutoSize = True
        Me.chkLoopAPh4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopAPh4.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopAPh4.Location = New System.Drawing.Point(14, 149)
        Me.chkLoopAPh4.Name = "chkLoopAPh4"
        Me.chkLoopAPh4.Size = New System.Drawing.Size(48, 17)
        Me.chkLoopAPh4.TabIndex = 66
        Me.chkLoopAPh4.Text = "Ph4"
        Me.chkLoopAPh4.UseVisualStyleBackColor = True
        '
        'chkLoopAPh3
        '
        Me.chkLoopAPh3.AutoSize = True
        Me.chkLoopAPh3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopAPh3.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopAPh3.Location = New System.Drawing.Point(14, 123)
        Me.chkLoopAPh3.Name = "chkLoopAPh3"
        Me.chkLoopAPh3.Size = New System.Drawing.Size(48, 17)
        Me.chkLoopAPh3.TabIndex = 65
        Me.chkLoopAPh3.Text = "Ph3"
        Me.chkLoopAPh3.UseVisualStyleBackColor = True
        '
        'btnCurrentSenseDesignTool
        '
        Me.btnCurrentSenseDesignTool.Location = New System.Drawing.Point(458, 19)
        Me.btnCurrentSenseDesignTool.Name = "btnCurrentSenseDesignTool"
        Me.btnCurrentSenseDesignTool.Size = New System.Drawing.Size(184, 25)
        Me.btnCurrentSenseDesignTool.TabIndex = 5
        Me.btnCurrentSenseDesignTool.Text = "Current Sense Design Tool"
        Me.btnCurrentSenseDesignTool.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(60, 579)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 1
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(468, 579)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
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
        'WarningProvider
        '
        Me.WarningProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.WarningProvider.ContainerControl = Me
        Me.WarningProvider.Icon = CType(resources.GetObject("WarningProvider.Icon"), System.Drawing.Icon)
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider1.ContainerControl = Me
        Me.ErrorProvider1.Icon = CType(resources.GetObject("ErrorProvider1.Icon"), System.Drawing.Icon)
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(229, 579)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 61
        Me.btnRefresh.Text = "Read from Device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp.BackgroundImage = My.Resources.Resources.HelpFileIcon
        Me.btnHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnHelp.FlatAppearance.BorderSize = 0
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Location = New System.Drawing.Point(609, 575)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(41, 34)
        Me.btnHelp.TabIndex = 897
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'SequoiaCurrentSense
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(851, 618)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.Controls.Add(Me.btnCurrentSenseDesignTool)
        Me.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SequoiaCurrentSense"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Current Sense"
        Me.tbcTopLevel.ResumeLayout(False)
        Me.tabLoopA.ResumeLayout(False)
        Me.tabLoopA.PerformLayout()
        Me.pnlLoopAControls.ResumeLayout(False)
        CType(Me.picLoopACurrentSenseCircuit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_LoopA_CurrentReadingTuning.ResumeLayout(False)
        Me.grp_LoopA_CurrentReadingTuning.PerformLayout()
        CType(Me.nudLoopAPositionAdjust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAVoutIoffsetAdjust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAVoutGainAdjust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIsenGainTC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_LoopA_IsenseGainAdjustByIout.ResumeLayout(False)
        Me.grp_LoopA_IsenseGainAdjustByIout.PerformLayout()
        CType(Me.nudLoopAGainAdjust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopACondition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIsenGain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_LoopA_ExistingNetwork.ResumeLayout(False)
        Me.grp_LoopA_ExistingNetwork.PerformLayout()
        CType(Me.nudLoopARb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAMismatch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopARc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPS0IOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPS1IOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPS2IOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAPS3IOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopB.ResumeLayout(False)
        Me.tabLoopB.PerformLayout()
        Me.pnlLoopBControls.ResumeLayout(False)
        Me.grp_LoopB_CurrentReadingTuning.ResumeLayout(False)
        Me.grp_LoopB_CurrentReadingTuning.PerformLayout()
        CType(Me.nudLoopBPositionAdjust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBVoutIoffsetAdjust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBIsenGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBVoutGainAdjust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBIsenGainTC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_LoopB_IsenseGainAdjustByIout.ResumeLayout(False)
        Me.grp_LoopB_IsenseGainAdjustByIout.PerformLayout()
        CType(Me.nudLoopBGainAdjust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBCondition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoopBCurrentSenseCircuit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_LoopB_ExistingNetwork.ResumeLayout(False)
        Me.grp_LoopB_ExistingNetwork.PerformLayout()
        CType(Me.nudLoopBRb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBMismatch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBRc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBPS0IOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBPS3IOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBPS1IOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBPS2IOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.grpLoopBCal.ResumeLayout(False)
        Me.grpLoopBCal.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.nudLoopBIoffset1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBTotalPS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBIoffset3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBIoffset4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBTotalPS0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBTotalPS3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBTotalPS2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBIoffset2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBGain1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBGain3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBGain4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBGain2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopACal.ResumeLayout(False)
        Me.grpLoopACal.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nudLoopATotalPS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopATotalPS0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopATotalPS3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopATotalPS2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIOffset3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIOffset2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIOffset4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIOffset6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIOffset5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAGain1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIOffset8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAGain7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAGain8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAGain5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAGain3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAGain6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIOffset7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAGain4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAGain2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIOffset1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
