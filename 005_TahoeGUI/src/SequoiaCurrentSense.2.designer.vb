Partial Class SequoiaCurrentSense
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.lblLoopARbUnit.Location = New System.Drawing.Point(200, 81)
        Me.lblLoopARbUnit.Name = "lblLoopARbUnit"
        Me.lblLoopARbUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopARbUnit.TabIndex = 55
        Me.lblLoopARbUnit.Text = ChrW(937)
        '
        'lbl_LoopA_ExistingCharacteristics
        '
        Me.lbl_LoopA_ExistingCharacteristics.AutoSize = True
        Me.lbl_LoopA_ExistingCharacteristics.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopA_ExistingCharacteristics.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_ExistingCharacteristics.Location = New System.Drawing.Point(17, 30)
        Me.lbl_LoopA_ExistingCharacteristics.Name = "lbl_LoopA_ExistingCharacteristics"
        Me.lbl_LoopA_ExistingCharacteristics.Size = New System.Drawing.Size(238, 12)
        Me.lbl_LoopA_ExistingCharacteristics.TabIndex = 46
        Me.lbl_LoopA_ExistingCharacteristics.Text = "Enter parameters of existing network:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblLoopAtLDCR
        '
        Me.lblLoopAtLDCR.AutoSize = True
        Me.lblLoopAtLDCR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAtLDCR.Location = New System.Drawing.Point(65, 257)
        Me.lblLoopAtLDCR.Name = "lblLoopAtLDCR"
        Me.lblLoopAtLDCR.Size = New System.Drawing.Size(59, 15)
        Me.lblLoopAtLDCR.TabIndex = 65
        Me.lblLoopAtLDCR.Text = "τ (L/DCR)"
        '
        'lblLoopACb
        '
        Me.lblLoopACb.AutoSize = True
        Me.lblLoopACb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopACb.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopACb.Location = New System.Drawing.Point(102, 51)
        Me.lblLoopACb.Name = "lblLoopACb"
        Me.lblLoopACb.Size = New System.Drawing.Size(22, 13)
        Me.lblLoopACb.TabIndex = 48
        Me.lblLoopACb.Text = "Cb"
        '
        'lblLoopARb
        '
        Me.lblLoopARb.AutoSize = True
        Me.lblLoopARb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopARb.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopARb.Location = New System.Drawing.Point(102, 82)
        Me.lblLoopARb.Name = "lblLoopARb"
        Me.lblLoopARb.Size = New System.Drawing.Size(23, 13)
        Me.lblLoopARb.TabIndex = 53
        Me.lblLoopARb.Text = "Rb"
        '
        'lblLoopAtNetworkUnit
        '
        Me.lblLoopAtNetworkUnit.AutoSize = True
        Me.lblLoopAtNetworkUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAtNetworkUnit.Location = New System.Drawing.Point(203, 282)
        Me.lblLoopAtNetworkUnit.Name = "lblLoopAtNetworkUnit"
        Me.lblLoopAtNetworkUnit.Size = New System.Drawing.Size(21, 15)
        Me.lblLoopAtNetworkUnit.TabIndex = 68
        Me.lblLoopAtNetworkUnit.Text = "µS"
        '
        'lblLoopAtLDCRUnit
        '
        Me.lblLoopAtLDCRUnit.AutoSize = True
        Me.lblLoopAtLDCRUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAtLDCRUnit.Location = New System.Drawing.Point(203, 257)
        Me.lblLoopAtLDCRUnit.Name = "lblLoopAtLDCRUnit"
        Me.lblLoopAtLDCRUnit.Size = New System.Drawing.Size(21, 15)
        Me.lblLoopAtLDCRUnit.TabIndex = 66
        Me.lblLoopAtLDCRUnit.Text = "µS"
        '
        'cboLoopACb
        '
        Me.cboLoopACb.BackColor = System.Drawing.Color.White
        Me.cboLoopACb.FormattingEnabled = True
        Me.cboLoopACb.Items.AddRange(New Object() {"0.10", "0.15", "0.22", "0.33", "0.47", "0.68", "1.00", "1.50", "2.20", "3.30", "4.70", "6.80", "10.0", "22.0"})
        Me.cboLoopACb.Location = New System.Drawing.Point(127, 48)
        Me.cboLoopACb.Name = "cboLoopACb"
        Me.cboLoopACb.Size = New System.Drawing.Size(71, 23)
        Me.cboLoopACb.TabIndex = 43
        Me.cboLoopACb.Text = "0.10"
        '
        'lblLoopACbUnit
        '
        Me.lblLoopACbUnit.AutoSize = True
        Me.lblLoopACbUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopACbUnit.Location = New System.Drawing.Point(201, 51)
        Me.lblLoopACbUnit.Name = "lblLoopACbUnit"
        Me.lblLoopACbUnit.Size = New System.Drawing.Size(21, 15)
        Me.lblLoopACbUnit.TabIndex = 51
        Me.lblLoopACbUnit.Text = "µF"
        '
        'lblLoopAtNetwork
        '
        Me.lblLoopAtNetwork.AutoSize = True
        Me.lblLoopAtNetwork.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAtNetwork.Location = New System.Drawing.Point(53, 282)
        Me.lblLoopAtNetwork.Name = "lblLoopAtNetwork"
        Me.lblLoopAtNetwork.Size = New System.Drawing.Size(71, 15)
        Me.lblLoopAtNetwork.TabIndex = 67
        Me.lblLoopAtNetwork.Text = "τ (network)"
        '
        'chkLoopAUseRc
        '
        Me.chkLoopAUseRc.AutoSize = True
        Me.chkLoopAUseRc.Checked = True
        Me.chkLoopAUseRc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLoopAUseRc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopAUseRc.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopAUseRc.Location = New System.Drawing.Point(35, 109)
        Me.chkLoopAUseRc.Name = "chkLoopAUseRc"
        Me.chkLoopAUseRc.Size = New System.Drawing.Size(90, 17)
        Me.chkLoopAUseRc.TabIndex = 57
        Me.chkLoopAUseRc.Text = "Use Rc/Rb"
        Me.chkLoopAUseRc.UseVisualStyleBackColor = True
        '
        'txtLoopAImaxCapability
        '
        Me.txtLoopAImaxCapability.BackColor = System.Drawing.Color.White
        Me.txtLoopAImaxCapability.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAImaxCapability.Enabled = False
        Me.txtLoopAImaxCapability.Location = New System.Drawing.Point(130, 317)
        Me.txtLoopAImaxCapability.Name = "txtLoopAImaxCapability"
        Me.txtLoopAImaxCapability.ReadOnly = True
        Me.txtLoopAImaxCapability.Size = New System.Drawing.Size(71, 22)
        Me.txtLoopAImaxCapability.TabIndex = 0
        Me.txtLoopAImaxCapability.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopAImaxRequirement
        '
        Me.txtLoopAImaxRequirement.BackColor = System.Drawing.Color.White
        Me.txtLoopAImaxRequirement.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAImaxRequirement.Enabled = False
        Me.txtLoopAImaxRequirement.Location = New System.Drawing.Point(130, 355)
        Me.txtLoopAImaxRequirement.Name = "txtLoopAImaxRequirement"
        Me.txtLoopAImaxRequirement.ReadOnly = True
        Me.txtLoopAImaxRequirement.Size = New System.Drawing.Size(71, 22)
        Me.txtLoopAImaxRequirement.TabIndex = 1
        Me.txtLoopAImaxRequirement.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_LoopA_ImaxRequirementUnit
        '
        Me.lbl_LoopA_ImaxRequirementUnit.AutoSize = True
        Me.lbl_LoopA_ImaxRequirementUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_ImaxRequirementUnit.Location = New System.Drawing.Point(203, 358)
        Me.lbl_LoopA_ImaxRequirementUnit.Name = "lbl_LoopA_ImaxRequirementUnit"
        Me.lbl_LoopA_ImaxRequirementUnit.Size = New System.Drawing.Size(37, 15)
        Me.lbl_LoopA_ImaxRequirementUnit.TabIndex = 42
        Me.lbl_LoopA_ImaxRequirementUnit.Text = "A/ph"
        '
        'lbl_LoopA_ImaxRequirement
        '
        Me.lbl_LoopA_ImaxRequirement.AutoSize = True
        Me.lbl_LoopA_ImaxRequirement.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_ImaxRequirement.Location = New System.Drawing.Point(46, 351)
        Me.lbl_LoopA_ImaxRequirement.Name = "lbl_LoopA_ImaxRequirement"
        Me.lbl_LoopA_ImaxRequirement.Size = New System.Drawing.Size(77, 30)
        Me.lbl_LoopA_ImaxRequirement.TabIndex = 41
        Me.lbl_LoopA_ImaxRequirement.Text = "Min. Imax" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "requirement" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lbl_LoopA_ImaxRequirement.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_LoopA_ImaxCapabilityUnit
        '
        Me.lbl_LoopA_ImaxCapabilityUnit.AutoSize = True
        Me.lbl_LoopA_ImaxCapabilityUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_ImaxCapabilityUnit.Location = New System.Drawing.Point(203, 320)
        Me.lbl_LoopA_ImaxCapabilityUnit.Name = "lbl_LoopA_ImaxCapabilityUnit"
        Me.lbl_LoopA_ImaxCapabilityUnit.Size = New System.Drawing.Size(37, 15)
        Me.lbl_LoopA_ImaxCapabilityUnit.TabIndex = 39
        Me.lbl_LoopA_ImaxCapabilityUnit.Text = "A/ph"
        '
        'lbl_LoopA_ImaxCapability
        '
        Me.lbl_LoopA_ImaxCapability.AutoSize = True
        Me.lbl_LoopA_ImaxCapability.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_ImaxCapability.Location = New System.Drawing.Point(35, 315)
        Me.lbl_LoopA_ImaxCapability.Name = "lbl_LoopA_ImaxCapability"
        Me.lbl_LoopA_ImaxCapability.Size = New System.Drawing.Size(94, 30)
        Me.lbl_LoopA_ImaxCapability.TabIndex = 38
        Me.lbl_LoopA_ImaxCapability.Text = "Imax digitized" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "       Capability" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'nudLoopAPS0IOffset
        '
        Me.nudLoopAPS0IOffset.BackColor = System.Drawing.Color.White
        Me.nudLoopAPS0IOffset.DecimalPlaces = 2
        Me.nudLoopAPS0IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAPS0IOffset.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopAPS0IOffset.Location = New System.Drawing.Point(707, 79)
        Me.nudLoopAPS0IOffset.Maximum = New Decimal(New Integer() {1575, 0, 0, 131072})
        Me.nudLoopAPS0IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopAPS0IOffset.Name = "nudLoopAPS0IOffset"
        Me.nudLoopAPS0IOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAPS0IOffset.TabIndex = 2
        Me.nudLoopAPS0IOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPS0IOffset.Visible = False
        '
        'lblLoopAPS0Offset
        '
        Me.lblLoopAPS0Offset.AutoSize = True
        Me.lblLoopAPS0Offset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPS0Offset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPS0Offset.Location = New System.Drawing.Point(709, 62)
        Me.lblLoopAPS0Offset.Name = "lblLoopAPS0Offset"
        Me.lblLoopAPS0Offset.Size = New System.Drawing.Size(65, 14)
        Me.lblLoopAPS0Offset.TabIndex = 2
        Me.lblLoopAPS0Offset.Text = "PS0 Ioffset"
        Me.lblLoopAPS0Offset.Visible = False
        '
        'lblLoopAPS0Unit
        '
        Me.lblLoopAPS0Unit.AutoSize = True
        Me.lblLoopAPS0Unit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPS0Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPS0Unit.Location = New System.Drawing.Point(776, 83)
        Me.lblLoopAPS0Unit.Name = "lblLoopAPS0Unit"
        Me.lblLoopAPS0Unit.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopAPS0Unit.TabIndex = 4
        Me.lblLoopAPS0Unit.Text = "A"
        Me.lblLoopAPS0Unit.Visible = False
        '
        'lblLoopAPS1Offset
        '
        Me.lblLoopAPS1Offset.AutoSize = True
        Me.lblLoopAPS1Offset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPS1Offset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPS1Offset.Location = New System.Drawing.Point(704, 106)
        Me.lblLoopAPS1Offset.Name = "lblLoopAPS1Offset"
        Me.lblLoopAPS1Offset.Size = New System.Drawing.Size(65, 14)
        Me.lblLoopAPS1Offset.TabIndex = 8
        Me.lblLoopAPS1Offset.Text = "PS1 Ioffset"
        Me.lblLoopAPS1Offset.Visible = False
        '
        'lblLoopAPS3Offset
        '
        Me.lblLoopAPS3Offset.AutoSize = True
        Me.lblLoopAPS3Offset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPS3Offset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPS3Offset.Location = New System.Drawing.Point(704, 221)
        Me.lblLoopAPS3Offset.Name = "lblLoopAPS3Offset"
        Me.lblLoopAPS3Offset.Size = New System.Drawing.Size(65, 14)
        Me.lblLoopAPS3Offset.TabIndex = 11
        Me.lblLoopAPS3Offset.Text = "PS3 Ioffset"
        Me.lblLoopAPS3Offset.Visible = False
        '
        'lblLoopAPS2Offset
        '
        Me.lblLoopAPS2Offset.AutoSize = True
        Me.lblLoopAPS2Offset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPS2Offset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPS2Offset.Location = New System.Drawing.Point(704, 156)
        Me.lblLoopAPS2Offset.Name = "lblLoopAPS2Offset"
        Me.lblLoopAPS2Offset.Size = New System.Drawing.Size(65, 14)
        Me.lblLoopAPS2Offset.TabIndex = 5
        Me.lblLoopAPS2Offset.Text = "PS2 Ioffset"
        Me.lblLoopAPS2Offset.Visible = False
        '
        'nudLoopAPS1IOffset
        '
        Me.nudLoopAPS1IOffset.BackColor = System.Drawing.Color.White
        Me.nudLoopAPS1IOffset.DecimalPlaces = 2
        Me.nudLoopAPS1IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAPS1IOffset.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopAPS1IOffset.Location = New System.Drawing.Point(702, 124)
        Me.nudLoopAPS1IOffset.Maximum = New Decimal(New Integer() {1575, 0, 0, 131072})
        Me.nudLoopAPS1IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopAPS1IOffset.Name = "nudLoopAPS1IOffset"
        Me.nudLoopAPS1IOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAPS1IOffset.TabIndex = 3
        Me.nudLoopAPS1IOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPS1IOffset.Visible = False
        '
        'lblLoopAPS1Unit
        '
        Me.lblLoopAPS1Unit.AutoSize = True
        Me.lblLoopAPS1Unit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPS1Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPS1Unit.Location = New System.Drawing.Point(772, 128)
        Me.lblLoopAPS1Unit.Name = "lblLoopAPS1Unit"
        Me.lblLoopAPS1Unit.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopAPS1Unit.TabIndex = 10
        Me.lblLoopAPS1Unit.Text = "A"
        Me.lblLoopAPS1Unit.Visible = False
        '
        'lbl_LoopA_IsenGain
        '
        Me.lbl_LoopA_IsenGain.AutoSize = True
        Me.lbl_LoopA_IsenGain.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopA_IsenGain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopA_IsenGain.Location = New System.Drawing.Point(709, 279)
        Me.lbl_LoopA_IsenGain.Name = "lbl_LoopA_IsenGain"
        Me.lbl_LoopA_IsenGain.Size = New System.Drawing.Size(57, 14)
        Me.lbl_LoopA_IsenGain.TabIndex = 0
        Me.lbl_LoopA_IsenGain.Text = "Isen Gain"
        Me.lbl_LoopA_IsenGain.Visible = False
        '
        'nudLoopAPS2IOffset
        '
        Me.nudLoopAPS2IOffset.BackColor = System.Drawing.Color.White
        Me.nudLoopAPS2IOffset.DecimalPlaces = 2
        Me.nudLoopAPS2IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAPS2IOffset.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopAPS2IOffset.Location = New System.Drawing.Point(707, 178)
        Me.nudLoopAPS2IOffset.Maximum = New Decimal(New Integer() {1575, 0, 0, 131072})
        Me.nudLoopAPS2IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopAPS2IOffset.Name = "nudLoopAPS2IOffset"
        Me.nudLoopAPS2IOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAPS2IOffset.TabIndex = 4
        Me.nudLoopAPS2IOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPS2IOffset.Visible = False
        '
        'lblLoopAPS3Unit
        '
        Me.lblLoopAPS3Unit.AutoSize = True
        Me.lblLoopAPS3Unit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPS3Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPS3Unit.Location = New System.Drawing.Point(772, 249)
        Me.lblLoopAPS3Unit.Name = "lblLoopAPS3Unit"
        Me.lblLoopAPS3Unit.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopAPS3Unit.TabIndex = 13
        Me.lblLoopAPS3Unit.Text = "A"
        Me.lblLoopAPS3Unit.Visible = False
        '
        'lblLoopAPS2Unit
        '
        Me.lblLoopAPS2Unit.AutoSize = True
        Me.lblLoopAPS2Unit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAPS2Unit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAPS2Unit.Location = New System.Drawing.Point(776, 182)
        Me.lblLoopAPS2Unit.Name = "lblLoopAPS2Unit"
        Me.lblLoopAPS2Unit.Size = New System.Drawing.Size(14, 14)
        Me.lblLoopAPS2Unit.TabIndex = 7
        Me.lblLoopAPS2Unit.Text = "A"
        Me.lblLoopAPS2Unit.Visible = False
        '
        'nudLoopAPS3IOffset
        '
        Me.nudLoopAPS3IOffset.BackColor = System.Drawing.Color.White
        Me.nudLoopAPS3IOffset.DecimalPlaces = 2
        Me.nudLoopAPS3IOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAPS3IOffset.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopAPS3IOffset.Location = New System.Drawing.Point(702, 245)
        Me.nudLoopAPS3IOffset.Maximum = New Decimal(New Integer() {1575, 0, 0, 131072})
        Me.nudLoopAPS3IOffset.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudLoopAPS3IOffset.Name = "nudLoopAPS3IOffset"
        Me.nudLoopAPS3IOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAPS3IOffset.TabIndex = 5
        Me.nudLoopAPS3IOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAPS3IOffset.Visible = False
        '
        'tabLoopB
        '
        Me.tabLoopB.BackColor = System.Drawing.Color.Azure
        Me.tabLoopB.Controls.Add(Me.cboLoopBCurrentSenseType)
        Me.tabLoopB.Controls.Add(Me.cboLoopBPowerStage)
        Me.tabLoopB.Controls.Add(Me.pnlLoopBControls)
        Me.tabLoopB.Controls.Add(Me.Label3)
        Me.tabLoopB.Controls.Add(Me.Label71)
        Me.tabLoopB.Controls.Add(Me.lbl_LoopB_IsenGain)
        Me.tabLoopB.Controls.Add(Me.lblLoopBPS0IOffset)
        Me.tabLoopB.Controls.Add(Me.lblLoopBPS1IOffset)
        Me.tabLoopB.Controls.Add(Me.lblLoopBPS2IOffset)
        Me.tabLoopB.Controls.Add(Me.lblLoopBPS3IOffset)
        Me.tabLoopB.Controls.Add(Me.nudLoopBPS0IOffset)
        Me.tabLoopB.Controls.Add(Me.lblLoopBPS3Unit)
        Me.tabLoopB.Controls.Add(Me.lblLoopBPS0Unit)
        Me.tabLoopB.Controls.Add(Me.nudLoopBPS3IOffset)
        Me.tabLoopB.Controls.Add(Me.nudLoopBPS1IOffset)
        Me.tabLoopB.Controls.Add(Me.lblLoopBPS2Unit)
        Me.tabLoopB.Controls.Add(Me.lblLoopBPS1Unit)
        Me.tabLoopB.Controls.Add(Me.nudLoopBPS2IOffset)
        Me.tabLoopB.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopB.Name = "tabLoopB"
        Me.tabLoopB.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopB.Size = New System.Drawing.Size(831, 486)
        Me.tabLoopB.TabIndex = 1
        Me.tabLoopB.Text = "Loop B"
        '
        'cboLoopBCurrentSenseType
        '
        Me.cboLoopBCurrentSenseType.BackColor = System.Drawing.Color.White
        Me.cboLoopBCurrentSenseType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBCurrentSenseType.FormattingEnabled = True
        Me.cboLoopBCurrentSenseType.Items.AddRange(New Object() {"DCR", "Non-DCR"})
        Me.cboLoopBCurrentSenseType.Location = New System.Drawing.Point(195, 11)
        Me.cboLoopBCurrentSenseType.Name = "cboLoopBCurrentSenseType"
        Me.cboLoopBCurrentSenseType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBCurrentSenseType.Size = New System.Drawing.Size(128, 23)
        Me.cboLoopBCurrentSenseType.TabIndex = 15
        '
        'cboLoopBPowerStage
        '
        Me.cboLoopBPowerStage.BackColor = System.Drawing.Color.White
        Me.cboLoopBPowerStage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBPowerStage.FormattingEnabled = True
        Me.cboLoopBPowerStage.Items.AddRange(New Object() {"N/A (DCR)", "Traveler/Voyager", "Big Rock", "N/A (Sense Resistor)"})
        Me.cboLoopBPowerStage.Location = New System.Drawing.Point(468, 11)
        Me.cboLoopBPowerStage.Name = "cboLoopBPowerStage"
        Me.cboLoopBPowerStage.Size = New System.Drawing.Size(138, 23)
        Me.cboLoopBPowerStage.TabIndex = 0
        '
        'pnlLoopBControls
        '
        Me.pnlLoopBControls.Controls.Add(Me.grp_LoopB_CurrentReadingTuning)
        Me.pnlLoopBControls.Controls.Add(Me.picLoopBCurrentSenseCircuit)
        Me.pnlLoopBControls.Controls.Add(Me.grp_LoopB_ExistingNetwork)
        Me.pnlLoopBControls.Location = New System.Drawing.Point(10, 33)
        Me.pnlLoopBControls.Name = "pnlLoopBControls"
        Me.pnlLoopBControls.Size = New System.Drawing.Size(660, 447)
        Me.pnlLoopBControls.TabIndex = 16
        '
        'grp_LoopB_CurrentReadingTuning
        '
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.Label15)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.chkLoopBIsenGain)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.Label12)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.Label13)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.nudLoopBPositionAdjust)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.nudLoopBVoutIoffsetAdjust)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.nudLoopBIsenGain)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.Label7)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.Label8)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.nudLoopBVoutGainAdjust)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.Label9)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.nudLoopBIsenGainTC)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.grp_LoopB_IsenseGainAdjustByIout)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.lbl_LoopB_DCRTCUnit)
        Me.grp_LoopB_CurrentReadingTuning.Controls.Add(Me.lbl_LoopB_DCRTC)
        Me.grp_LoopB_CurrentReadingTuning.ForeColor = System.Drawing.Color.Blue
        Me.grp_LoopB_CurrentReadingTuning.Location = New System.Drawing.Point(3, 172)
        Me.grp_LoopB_CurrentReadingTuning.Name = "grp_LoopB_CurrentReadingTuning"
        Me.grp_LoopB_CurrentReadingTuning.Size = New System.Drawing.Size(385, 272)
        Me.grp_LoopB_CurrentReadingTuning.TabIndex = 9
        Me.grp_LoopB_CurrentReadingTuning.TabStop = False
        Me.grp_LoopB_CurrentReadingTuning.Text = "Current Reading Tuning"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(296, 183)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(45, 15)
        Me.Label15.TabIndex = 68
        Me.Label15.Text = "APC/V"
        '
        'chkLoopBIsenGain
        '
        Me.chkLoopBIsenGain.AutoSize = True
        Me.chkLoopBIsenGain.Checked = True
        Me.chkLoopBIsenGain.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLoopBIsenGain.ForeColor = System.Drawing.Color.Black
        Me.chkLoopBIsenGain.Location = New System.Drawing.Point(106, 31)
        Me.chkLoopBIsenGain.Name = "chkLoopBIsenGain"
        Me.chkLoopBIsenGain.Size = New System.Drawing.Size(79, 19)
        Me.chkLoopBIsenGain.TabIndex = 67
        Me.chkLoopBIsenGain.Text = "Isen Gain"
        Me.chkLoopBIsenGain.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(33, 242)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(154, 15)
        Me.Label12.TabIndex = 65
        Me.Label12.Text = "Sampling Position Adjust"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(263, 242)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(20, 15)
        Me.Label13.TabIndex = 64
        Me.Label13.Text = "ns"
        '
        'nudLoopBPositionAdjust
        '
        Me.nudLoopBPositionAdjust.BackColor = System.Drawing.Color.White
        Me.nudLoopBPositionAdjust.Increment = New Decimal(New Integer() {40, 0, 0, 0})
        Me.nudLoopBPositionAdjust.Location = New System.Drawing.Point(189, 239)
        Me.nudLoopBPositionAdjust.Maximum = New Decimal(New Integer() {440, 0, 0, 0})
        Me.nudLoopBPositionAdjust.Minimum = New Decimal(New Integer() {160, 0, 0, -2147483648})
        Me.nudLoopBPositionAdjust.Name = "nudLoopBPositionAdjust"
        Me.nudLoopBPositionAdjust.Size = New System.Drawing.Size(71, 22)
        Me.nudLoopBPositionAdjust.TabIndex = 63
        Me.nudLoopBPositionAdjust.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBPositionAdjust.Value = New Decimal(New Integer() {160, 0, 0, 0})
        '
        'nudLoopBVoutIoffsetAdjust
        '
        Me.nudLoopBVoutIoffsetAdjust.BackColor = System.Drawing.Color.White
        Me.nudLoopBVoutIoffsetAdjust.DecimalPlaces = 7
        Me.nudLoopBVoutIoffsetAdjust.Increment = New Decimal(New Integer() {61035, 0, 0, 458752})
        Me.nudLoopBVoutIoffsetAdjust.Location = New System.Drawing.Point(189, 211)
        Me.nudLoopBVoutIoffsetAdjust.Maximum = New Decimal(New Integer() {7751465, 0, 0, 458752})
        Me.nudLoopBVoutIoffsetAdjust.Minimum = New Decimal(New Integer() {7812500, 0, 0, -2147024896})
        Me.nudLoopBVoutIoffsetAdjust.Name = "nudLoopBVoutIoffsetAdjust"
        Me.nudLoopBVoutIoffsetAdjust.Size = New System.Drawing.Size(101, 22)
        Me.nudLoopBVoutIoffsetAdjust.TabIndex = 24
        Me.nudLoopBVoutIoffsetAdjust.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBIsenGain
        '
        Me.nudLoopBIsenGain.BackColor = System.Drawing.Color.White
        Me.nudLoopBIsenGain.DecimalPlaces = 4
        Me.nudLoopBIsenGain.Enabled = False
        Me.nudLoopBIsenGain.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBIsenGain.Increment = New Decimal(New Integer() {1953125, 0, 0, 589824})
        Me.nudLoopBIsenGain.Location = New System.Drawing.Point(189, 31)
        Me.nudLoopBIsenGain.Maximum = New Decimal(New Integer() {1998047, 0, 0, 393216})
        Me.nudLoopBIsenGain.Name = "nudLoopBIsenGain"
        Me.nudLoopBIsenGain.Size = New System.Drawing.Size(79, 20)
        Me.nudLoopBIsenGain.TabIndex = 0
        Me.nudLoopBIsenGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBIsenGain.Value = New Decimal(New Integer() {1953125, 0, 0, 589824})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(48, 215)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(139, 15)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "Ioffset Adjust by Vout"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(294, 215)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(31, 15)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "A/V"
        '
        'nudLoopBVoutGainAdjust
        '
        Me.nudLoopBVoutGainAdjust.BackColor = System.Drawing.Color.White
        Me.nudLoopBVoutGainAdjust.DecimalPlaces = 7
        Me.nudLoopBVoutGainAdjust.Increment = New Decimal(New Integer() {15259, 0, 0, 458752})
        Me.nudLoopBVoutGainAdjust.Location = New System.Drawing.Point(189, 181)
        Me.nudLoopBVoutGainAdjust.Maximum = New Decimal(New Integer() {1937893, 0, 0, 458752})
        Me.nudLoopBVoutGainAdjust.Minimum = New Decimal(New Integer() {1953125, 0, 0, -2147024896})
        Me.nudLoopBVoutGainAdjust.Name = "nudLoopBVoutGainAdjust"
        Me.nudLoopBVoutGainAdjust.Size = New System.Drawing.Size(101, 22)
        Me.nudLoopBVoutGainAdjust.TabIndex = 23
        Me.nudLoopBVoutGainAdjust.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(32, 185)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(155, 15)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "Isen Gain Adjust by Vout"
        '
        'nudLoopBIsenGainTC
        '
        Me.nudLoopBIsenGainTC.BackColor = System.Drawing.Color.White
        Me.nudLoopBIsenGainTC.DecimalPlaces = 2
        Me.nudLoopBIsenGainTC.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBIsenGainTC.Increment = New Decimal(New Integer() {12207031, 0, 0, 327680})
        Me.nudLoopBIsenGainTC.Location = New System.Drawing.Point(189, 57)
        Me.nudLoopBIsenGainTC.Maximum = New Decimal(New Integer() {3112794, 0, 0, 131072})
        Me.nudLoopBIsenGainTC.Minimum = New Decimal(New Integer() {312501, 0, 0, -2147483648})
        Me.nudLoopBIsenGainTC.Name = "nudLoopBIsenGainTC"
        Me.nudLoopBIsenGainTC.Size = New System.Drawing.Size(79, 20)
        Me.nudLoopBIsenGainTC.TabIndex = 1
        Me.nudLoopBIsenGainTC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grp_LoopB_IsenseGainAdjustByIout
        '
        Me.grp_LoopB_IsenseGainAdjustByIout.Controls.Add(Me.nudLoopBGainAdjust)
        Me.grp_LoopB_IsenseGainAdjustByIout.Controls.Add(Me.nudLoopBCondition)
        Me.grp_LoopB_IsenseGainAdjustByIout.Controls.Add(Me.lbl_LoopB_GainAdjust)
        Me.grp_LoopB_IsenseGainAdjustByIout.Controls.Add(Me.lbl_LoopB_ConditionUnit)
        Me.grp_LoopB_IsenseGainAdjustByIout.Controls.Add(Me.lbl_LoopB_Condition)
        Me.grp_LoopB_IsenseGainAdjustByIout.ForeColor = System.Drawing.Color.Blue
        Me.grp_LoopB_IsenseGainAdjustByIout.Location = New System.Drawing.Point(90, 86)
        Me.grp_LoopB_IsenseGainAdjustByIout.Name = "grp_LoopB_IsenseGainAdjustByIout"
        Me.grp_LoopB_IsenseGainAdjustByIout.Size = New System.Drawing.Size(243, 79)
        Me.grp_LoopB_IsenseGainAdjustByIout.TabIndex = 17
        Me.grp_LoopB_IsenseGainAdjustByIout.TabStop = False
        Me.grp_LoopB_IsenseGainAdjustByIout.Text = "Isense Gain Adjust by Iout"
        '
        'nudLoopBGainAdjust
        '
        Me.nudLoopBGainAdjust.BackColor = System.Drawing.Color.White
        Me.nudLoopBGainAdjust.DecimalPlaces = 3
        Me.nudLoopBGainAdjust.Increment = New Decimal(New Integer() {15625, 0, 0, 393216})
        Me.nudLoopBGainAdjust.Location = New System.Drawing.Point(99, 51)
        Me.nudLoopBGainAdjust.Maximum = New Decimal(New Integer() {984375, 0, 0, 393216})
        Me.nudLoopBGainAdjust.Name = "nudLoopBGainAdjust"
        Me.nudLoopBGainAdjust.Size = New System.Drawing.Size(83, 22)
        Me.nudLoopBGainAdjust.TabIndex = 13
        Me.nudLoopBGainAdjust.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBCondition
        '
        Me.nudLoopBCondition.BackColor = System.Drawing.Color.White
        Me.nudLoopBCondition.DecimalPlaces = 3
        Me.nudLoopBCondition.Increment = New Decimal(New Integer() {97656, 0, 0, 524288})
        Me.nudLoopBCondition.Location = New System.Drawing.Point(99, 21)
        Me.nudLoopBCondition.Maximum = New Decimal(New Integer() {12402344, 0, 0, 524288})
        Me.nudLoopBCondition.Minimum = New Decimal(New Integer() {125, 0, 0, -2147287040})
        Me.nudLoopBCondition.Name = "nudLoopBCondition"
        Me.nudLoopBCondition.Size = New System.Drawing.Size(83, 22)
        Me.nudLoopBCondition.TabIndex = 12
        Me.nudLoopBCondition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_LoopB_GainAdjust
        '
        Me.lbl_LoopB_GainAdjust.AutoSize = True
        Me.lbl_LoopB_GainAdjust.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopB_GainAdjust.Location = New System.Drawing.Point(20, 54)
        Me.lbl_LoopB_GainAdjust.Name = "lbl_LoopB_GainAdjust"
        Me.lbl_LoopB_GainAdjust.Size = New System.Drawing.Size(76, 15)
        Me.lbl_LoopB_GainAdjust.TabIndex = 11
        Me.lbl_LoopB_GainAdjust.Text = "Gain Adjust"
        '
        'lbl_LoopB_ConditionUnit
        '
        Me.lbl_LoopB_ConditionUnit.AutoSize = True
        Me.lbl_LoopB_ConditionUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopB_ConditionUnit.Location = New System.Drawing.Point(185, 25)
        Me.lbl_LoopB_ConditionUnit.Name = "lbl_LoopB_ConditionUnit"
        Me.lbl_LoopB_ConditionUnit.Size = New System.Drawing.Size(35, 15)
        Me.lbl_LoopB_ConditionUnit.TabIndex = 10
        Me.lbl_LoopB_ConditionUnit.Text = "A/Ph"
        '
        'lbl_LoopB_Condition
        '
        Me.lbl_LoopB_Condition.AutoSize = True
        Me.lbl_LoopB_Condition.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopB_Condition.Location = New System.Drawing.Point(31, 24)
        Me.lbl_LoopB_Condition.Name = "lbl_LoopB_Condition"
        Me.lbl_LoopB_Condition.Size = New System.Drawing.Size(64, 15)
        Me.lbl_LoopB_Condition.TabIndex = 8
        Me.lbl_LoopB_Condition.Text = "Condition"
        '
        'lbl_LoopB_DCRTCUnit
        '
        Me.lbl_LoopB_DCRTCUnit.AutoSize = True
        Me.lbl_LoopB_DCRTCUnit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopB_DCRTCUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopB_DCRTCUnit.Location = New System.Drawing.Point(267, 60)
        Me.lbl_LoopB_DCRTCUnit.Name = "lbl_LoopB_DCRTCUnit"
        Me.lbl_LoopB_DCRTCUnit.Size = New System.Drawing.Size(48, 14)
        Me.lbl_LoopB_DCRTCUnit.TabIndex = 16
        Me.lbl_LoopB_DCRTCUnit.Text = "ppm/°C"
        '
        'lbl_LoopB_DCRTC
        '
        Me.lbl_LoopB_DCRTC.AutoSize = True
        Me.lbl_LoopB_DCRTC.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopB_DCRTC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopB_DCRTC.Location = New System.Drawing.Point(111, 60)
        Me.lbl_LoopB_DCRTC.Name = "lbl_LoopB_DCRTC"
        Me.lbl_LoopB_DCRTC.Size = New System.Drawing.Size(75, 14)
        Me.lbl_LoopB_DCRTC.TabIndex = 14
        Me.lbl_LoopB_DCRTC.Text = "Isen Gain TC"
        '
        'picLoopBCurrentSenseCircuit
        '
        Me.picLoopBCurrentSenseCircuit.Location = New System.Drawing.Point(31, 10)
        Me.picLoopBCurrentSenseCircuit.Name = "picLoopBCurrentSenseCircuit"
        Me.picLoopBCurrentSenseCircuit.Size = New System.Drawing.Size(282, 156)
        Me.picLoopBCurrentSenseCircuit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLoopBCurrentSenseCircuit.TabIndex = 0
        Me.picLoopBCurrentSenseCircuit.TabStop = False
        '
        'grp_LoopB_ExistingNetwork
        '
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBtMismatch)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.txtLoopBtNetwork)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.txtLoopBDCReff)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lbl_LoopB_CalculatedCharacteristics)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.txtLoopBtLDCR)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBtMismatchUnit)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBDCReff)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.txtLoopBLeff)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.chkLoopBUseRc)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBDCReffUnit)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBRcUnit)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.nudLoopBRb)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBLeff)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.nudLoopBMismatch)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBLeffUnit)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.nudLoopBRc)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBRbUnit)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lbl_LoopB_ExistingCharacteristics)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBtLDCR)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBCb)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBRb)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBtNetworkUnit)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBtLDCRUnit)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.cboLoopBCb)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBCbUnit)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lblLoopBtNetwork)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.txtLoopBImaxCapability)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.txtLoopBImaxRequirement)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lbl_LoopB_ImaxRequirementUnit)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lbl_LoopB_ImaxRequirement)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lbl_LoopB_ImaxCapabilityUnit)
        Me.grp_LoopB_ExistingNetwork.Controls.Add(Me.lbl_LoopB_ImaxCapability)
        Me.grp_LoopB_ExistingNetwork.ForeColor = System.Drawing.Color.Blue
        Me.grp_LoopB_ExistingNetwork.Location = New System.Drawing.Point(394, 16)
        Me.grp_LoopB_ExistingNetwork.Name = "grp_LoopB_ExistingNetwork"
        Me.grp_LoopB_ExistingNetwork.Size = New System.Drawing.Size(263, 404)
        Me.grp_LoopB_ExistingNetwork.TabIndex = 10
        Me.grp_LoopB_ExistingNetwork.TabStop = False
        Me.grp_LoopB_ExistingNetwork.Text = "Existing Network"
        '
        'lblLoopBtMismatch
        '
        Me.lblLoopBtMismatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBtMismatch.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBtMismatch.Location = New System.Drawing.Point(48, 129)
        Me.lblLoopBtMismatch.Name = "lblLoopBtMismatch"
        Me.lblLoopBtMismatch.Size = New System.Drawing.Size(76, 40)
        Me.lblLoopBtMismatch.TabIndex = 75
        Me.lblLoopBtMismatch.Text = "τ (network) mismatch measured"
        Me.lblLoopBtMismatch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLoopBtNetwork
        '
        Me.txtLoopBtNetwork.BackColor = System.Drawing.Color.White
        Me.txtLoopBtNetwork.Enabled = False
        Me.txtLoopBtNetwork.Location = New System.Drawing.Point(130, 279)
        Me.txtLoopBtNetwork.Name = "txtLoopBtNetwork"
        Me.txtLoopBtNetwork.Size = New System.Drawing.Size(71, 22)
        Me.txtLoopBtNetwork.TabIndex = 60
        Me.txtLoopBtNetwork.Text = "1"
        Me.txtLoopBtNetwork.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBDCReff
        '
        Me.txtLoopBDCReff.BackColor = System.Drawing.Color.White
        Me.txtLoopBDCReff.Enabled = False
        Me.txtLoopBDCReff.Location = New System.Drawing.Point(130, 196)
        Me.txtLoopBDCReff.Name = "txtLoopBDCReff"
        Me.txtLoopBDCReff.Size = New System.Drawing.Size(71, 22)
        Me.txtLoopBDCReff.TabIndex = 55
        Me.txtLoopBDCReff.Text = "1"
        Me.txtLoopBDCReff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_LoopB_CalculatedCharacteristics
        '
        Me.lbl_LoopB_CalculatedCharacteristics.AutoSize = True
        Me.lbl_LoopB_CalculatedCharacteristics.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopB_CalculatedCharacteristics.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopB_CalculatedCharacteristics.Location = New System.Drawing.Point(58, 176)
        Me.lbl_LoopB_CalculatedCharacteristics.Name = "lbl_LoopB_CalculatedCharacteristics"
        Me.lbl_LoopB_CalculatedCharacteristics.Size = New System.Drawing.Size(170, 12)
        Me.lbl_LoopB_CalculatedCharacteristics.TabIndex = 66
        Me.lbl_LoopB_CalculatedCharacteristics.Text = "Calculated Characteristics:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtLoopBtLDCR
        '
        Me.txtLoopBtLDCR.BackColor = System.Drawing.Color.White
        Me.txtLoopBtLDCR.Enabled = False
        Me.txtLoopBtLDCR.Location = New System.Drawing.Point(130, 254)
        Me.txtLoopBtLDCR.Name = "txtLoopBtLDCR"
        Me.txtLoopBtLDCR.Size = New System.Drawing.Size(71, 22)
        Me.txtLoopBtLDCR.TabIndex = 57
        Me.txtLoopBtLDCR.Text = "1"
        Me.txtLoopBtLDCR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBtMismatchUnit
        '
        Me.lblLoopBtMismatchUnit.AutoSize = True
        Me.lblLoopBtMismatchUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBtMismatchUnit.Location = New System.Drawing.Point(201, 139)
        Me.lblLoopBtMismatchUnit.Name = "lblLoopBtMismatchUnit"
        Me.lblLoopBtMismatchUnit.Size = New System.Drawing.Size(15, 15)
        Me.lblLoopBtMismatchUnit.TabIndex = 65
        Me.lblLoopBtMismatchUnit.Text = "%"
        '
        'lblLoopBDCReff
        '
        Me.lblLoopBDCReff.AutoSize = True
        Me.lblLoopBDCReff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBDCReff.Location = New System.Drawing.Point(39, 201)
        Me.lblLoopBDCReff.Name = "lblLoopBDCReff"
        Me.lblLoopBDCReff.Size = New System.Drawing.Size(85, 15)
        Me.lblLoopBDCReff.TabIndex = 67
        Me.lblLoopBDCReff.Text = "DCReff@25°C"
        '
        'txtLoopBLeff
        '
        Me.txtLoopBLeff.BackColor = System.Drawing.Color.White
        Me.txtLoopBLeff.Enabled = False
        Me.txtLoopBLeff.Location = New System.Drawing.Point(130, 226)
        Me.txtLoopBLeff.Name = "txtLoopBLeff"
        Me.txtLoopBLeff.Size = New System.Drawing.Size(71, 22)
        Me.txtLoopBLeff.TabIndex = 56
        Me.txtLoopBLeff.Text = "1"
        Me.txtLoopBLeff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkLoopBUseRc
        '
        Me.chkLoopBUseRc.AutoSize = True
        Me.chkLoopBUseRc.Checked = True
        Me.chkLoopBUseRc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLoopBUseRc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopBUseRc.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopBUseRc.Location = New System.Drawing.Point(35, 109)
        Me.chkLoopBUseRc.Name = "chkLoopBUseRc"
        Me.chkLoopBUseRc.Size = New System.Drawing.Size(90, 17)
        Me.chkLoopBUseRc.TabIndex = 63
        Me.chkLoopBUseRc.Text = "Use Rc/Rb"
        Me.chkLoopBUseRc.UseVisualStyleBackColor = True
        '
        'lblLoopBDCReffUnit
        '
        Me.lblLoopBDCReffUnit.AutoSize = True
        Me.lblLoopBDCReffUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBDCReffUnit.Location = New System.Drawing.Point(203, 201)
        Me.lblLoopBDCReffUnit.Name = "lblLoopBDCReffUnit"
        Me.lblLoopBDCReffUnit.Size = New System.Drawing.Size(27, 15)
        Me.lblLoopBDCReffUnit.TabIndex = 68
        Me.lblLoopBDCReffUnit.Text = "mΩ"
        '
        'lblLoopBRcUnit
        '
        Me.lblLoopBRcUnit.AutoSize = True
        Me.lblLoopBRcUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBRcUnit.Location = New System.Drawing.Point(200, 110)
        Me.lblLoopBRcUnit.Name = "lblLoopBRcUnit"
        Me.lblLoopBRcUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopBRcUnit.TabIndex = 62
        Me.lblLoopBRcUnit.Text = ChrW(937)
        '
        'nudLoopBRb
        '
        Me.nudLoopBRb.BackColor = System.Drawing.Color.White
        Me.nudLoopBRb.Location = New System.Drawing.Point(127, 78)
        Me.nudLoopBRb.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudLoopBRb.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBRb.Name = "nudLoopBRb"
        Me.nudLoopBRb.Size = New System.Drawing.Size(71, 22)
        Me.nudLoopBRb.TabIndex = 50
        Me.nudLoopBRb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBRb.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblLoopBLeff
        '
        Me.lblLoopBLeff.AutoSize = True
        Me.lblLoopBLeff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBLeff.Location = New System.Drawing.Point(58, 229)
        Me.lblLoopBLeff.Name = "lblLoopBLeff"
        Me.lblLoopBLeff.Size = New System.Drawing.Size(66, 15)
        Me.lblLoopBLeff.TabIndex = 69
        Me.lblLoopBLeff.Text = "Leff@25°C"
        '
        'nudLoopBMismatch
        '
        Me.nudLoopBMismatch.BackColor = System.Drawing.Color.White
        Me.nudLoopBMismatch.Location = New System.Drawing.Point(127, 136)
        Me.nudLoopBMismatch.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.nudLoopBMismatch.Minimum = New Decimal(New Integer() {300, 0, 0, -2147483648})
        Me.nudLoopBMismatch.Name = "nudLoopBMismatch"
        Me.nudLoopBMismatch.Size = New System.Drawing.Size(71, 22)
        Me.nudLoopBMismatch.TabIndex = 53
        Me.nudLoopBMismatch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBLeffUnit
        '
        Me.lblLoopBLeffUnit.AutoSize = True
        Me.lblLoopBLeffUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBLeffUnit.Location = New System.Drawing.Point(203, 229)
        Me.lblLoopBLeffUnit.Name = "lblLoopBLeffUnit"
        Me.lblLoopBLeffUnit.Size = New System.Drawing.Size(23, 15)
        Me.lblLoopBLeffUnit.TabIndex = 70
        Me.lblLoopBLeffUnit.Text = "nH"
        '
        'nudLoopBRc
        '
        Me.nudLoopBRc.BackColor = System.Drawing.Color.White
        Me.nudLoopBRc.Location = New System.Drawing.Point(127, 107)
        Me.nudLoopBRc.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudLoopBRc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBRc.Name = "nudLoopBRc"
        Me.nudLoopBRc.Size = New System.Drawing.Size(71, 22)
        Me.nudLoopBRc.TabIndex = 51
        Me.nudLoopBRc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBRc.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblLoopBRbUnit
        '
        Me.lblLoopBRbUnit.AutoSize = True
        Me.lblLoopBRbUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBRbUnit.Location = New System.Drawing.Point(200, 81)
        Me.lblLoopBRbUnit.Name = "lblLoopBRbUnit"
        Me.lblLoopBRbUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblLoopBRbUnit.TabIndex = 61
        Me.lblLoopBRbUnit.Text = ChrW(937)
        '
        'lbl_LoopB_ExistingCharacteristics
        '
        Me.lbl_LoopB_ExistingCharacteristics.AutoSize = True
        Me.lbl_LoopB_ExistingCharacteristics.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopB_ExistingCharacteristics.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopB_ExistingCharacteristics.Location = New System.Drawing.Point(17, 30)
        Me.lbl_LoopB_ExistingCharacteristics.Name = "lbl_LoopB_ExistingCharacteristics"
        Me.lbl_LoopB_ExistingCharacteristics.Size = New System.Drawing.Size(238, 12)
        Me.lbl_LoopB_ExistingCharacteristics.TabIndex = 52
        Me.lbl_LoopB_ExistingCharacteristics.Text = "Enter parameters of existing network:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblLoopBtLDCR
        '
        Me.lblLoopBtLDCR.AutoSize = True
        Me.lblLoopBtLDCR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBtLDCR.Location = New System.Drawing.Point(65, 257)
        Me.lblLoopBtLDCR.Name = "lblLoopBtLDCR"
        Me.lblLoopBtLDCR.Size = New System.Drawing.Size(59, 15)
        Me.lblLoopBtLDCR.TabIndex = 71
        Me.lblLoopBtLDCR.Text = "τ (L/DCR)"
        '
        'lblLoopBCb
        '
        Me.lblLoopBCb.AutoSize = True
        Me.lblLoopBCb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBCb.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBCb.Location = New System.Drawing.Point(102, 51)
        Me.lblLoopBCb.Name = "lblLoopBCb"
        Me.lblLoopBCb.Size = New System.Drawing.Size(22, 13)
        Me.lblLoopBCb.TabIndex = 54
        Me.lblLoopBCb.Text = "Cb"
        '
        'lblLoopBRb
        '
        Me.lblLoopBRb.AutoSize = True
        Me.lblLoopBRb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBRb.ForeColor = System.Drawing.Color.Blue
        Me.lblLoopBRb.Location = New System.Drawing.Point(102, 82)
        Me.lblLoopBRb.Name = "lblLoopBRb"
        Me.lblLoopBRb.Size = New System.Drawing.Size(23, 13)
        Me.lblLoopBRb.TabIndex = 59
        Me.lblLoopBRb.Text = "Rb"
        '
        'lblLoopBtNetworkUnit
        '
        Me.lblLoopBtNetworkUnit.AutoSize = True
        Me.lblLoopBtNetworkUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBtNetworkUnit.Location = New System.Drawing.Point(203, 282)
        Me.lblLoopBtNetworkUnit.Name = "lblLoopBtNetworkUnit"
        Me.lblLoopBtNetworkUnit.Size = New System.Drawing.Size(21, 15)
        Me.lblLoopBtNetworkUnit.TabIndex = 74
        Me.lblLoopBtNetworkUnit.Text = "µS"
        '
        'lblLoopBtLDCRUnit
        '
        Me.lblLoopBtLDCRUnit.AutoSize = True
        Me.lblLoopBtLDCRUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBtLDCRUnit.Location = New System.Drawing.Point(203, 257)
        Me.lblLoopBtLDCRUnit.Name = "lblLoopBtLDCRUnit"
        Me.lblLoopBtLDCRUnit.Size = New System.Drawing.Size(21, 15)
        Me.lblLoopBtLDCRUnit.TabIndex = 72
        Me.lblLoopBtLDCRUnit.Text = "µS"
        '
        'cboLoopBCb
        '
        Me.cboLoopBCb.BackColor = System.Drawing.Color.White
        Me.cboLoopBCb.FormattingEnabled = True
        Me.cboLoopBCb.Items.AddRange(New Object() {"0.10", "0.15", "0.22", "0.33", "0.47", "0.68", "1.00", "1.50", "2.20", "3.30", "4.70", "6.80", "10.0", "22.0"})
        Me.cboLoopBCb.Location = New System.Drawing.Point(127, 48)
        Me.cboLoopBCb.Name = "cboLoopBCb"
        Me.cboLoopBCb.Size = New System.Drawing.Size(71, 23)
        Me.cboLoopBCb.TabIndex = 49
        Me.cboLoopBCb.Text = "0.10"
        '
        'lblLoopBCbUnit
        '
        Me.lblLoopBCbUnit.AutoSize = True
        Me.lblLoopBCbUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBCbUnit.Location = New System.Drawing.Point(201, 51)
        Me.lblLoopBCbUnit.Name = "lblLoopBCbUnit"
        Me.lblLoopBCbUnit.Size = New System.Drawing.Size(21, 15)
        Me.lblLoopBCbUnit.TabIndex = 58
        Me.lblLoopBCbUnit.Text = "µF"
        '
        'lblLoopBtNetwork
        '
        Me.lblLoopBtNetwork.AutoSize = True
        Me.lblLoopBtNetwork.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBtNetwork.Location = New System.Drawing.Point(53, 282)
        Me.lblLoopBtNetwork.Name = "lblLoopBtNetwork"
        Me.lblLoopBtNetwork.Size = New System.Drawing.Size(71, 15)
        Me.lblLoopBtNetwork.TabIndex = 73
        Me.lblLoopBtNetwork.Text = "τ (network)"
        '
        'txtLoopBImaxCapability
        '
        Me.txtLoopBImaxCapability.BackColor = System.Drawing.Color.White
        Me.txtLoopBImaxCapability.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBImaxCapability.Enabled = False
        Me.txtLoopBImaxCapability.Location = New System.Drawing.Point(130, 317)
        Me.txtLoopBImaxCapability.Name = "txtLoopBImaxCapability"
        Me.txtLoopBImaxCapability.ReadOnly = True
        Me.txtLoopBImaxCapability.Size = New System.Drawing.Size(71, 22)
        Me.txtLoopBImaxCapability.TabIndex = 0
        Me.txtLoopBImaxCapability.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBImaxRequirement
        '
        Me.txtLoopBImaxRequirement.BackColor = System.Drawing.Color.White
        Me.txtLoopBImaxRequirement.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBImaxRequirement.Enabled = False
        Me.txtLoopBImaxRequirement.Location = New System.Drawing.Point(130, 355)
        Me.txtLoopBImaxRequirement.Name = "txtLoopBImaxRequirement"
        Me.txtLoopBImaxRequirement.ReadOnly = True
        Me.txtLoopBImaxRequirement.Size = New System.Drawing.Size(71, 22)
        Me.txtLoopBImaxRequirement.TabIndex = 1
        Me.txtLoopBImaxRequirement.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_LoopB_ImaxRequirementUnit
        '
        Me.lbl_LoopB_ImaxRequirementUnit.AutoSize = True
        Me.lbl_LoopB_ImaxRequirementUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopB_ImaxRequirementUnit.Location = New System.Drawing.Point(203, 358)
        Me.lbl_LoopB_ImaxRequirementUnit.Name = "lbl_LoopB_ImaxRequirementUnit"
        Me.lbl_LoopB_ImaxRequirementUnit.Size = New System.Drawing.Size(37, 15)
        Me.lbl_LoopB_ImaxRequirementUnit.TabIndex = 42
        Me.lbl_LoopB_ImaxRequirementUnit.Text = "A/ph"
        '
        'lbl_LoopB_ImaxRequirement
        '
        Me.lbl_LoopB_ImaxRequirement.AutoSize = True
        Me.lbl_LoopB_ImaxRequirement.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopB_ImaxRequirement.Location = New System.Drawing.Point(46, 351)
        Me.lbl_LoopB_ImaxRequirement.Name = "lbl_LoopB_ImaxRequirement"
        Me.lbl_LoopB_ImaxRequirement.Size = New System.Drawing.Size(77, 30)
        Me.lbl_LoopB_ImaxRequirement.TabIndex = 41
        Me.lbl_LoopB_ImaxRequirement.Text = "Min. Imax" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "requirement" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lbl_LoopB_ImaxRequirement.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl_LoopB_ImaxCapabilityUnit
        '
        Me.lbl_LoopB_ImaxCapabilityUnit.AutoSize = True
        Me.lbl_LoopB_ImaxCapabilityUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopB_ImaxCapabilityUnit.Location = New System.Drawing.Point(203, 320)
        Me.lbl_LoopB_ImaxCapabilityUnit.Name = "lbl_LoopB_ImaxCapabilityUnit"
        Me.lbl_LoopB_ImaxCapabilityUnit.Size = New System.Drawing.Size(37, 15)
        Me.lbl_LoopB_ImaxCapabilityUnit.TabIndex = 39
        Me.lbl_LoopB_ImaxCapabilityUnit.Text = "A/ph"
        '
        'lbl_LoopB_ImaxCapability
        '
        Me.lbl_LoopB_ImaxCapability.AutoSize = True
        Me.lbl_LoopB_ImaxCapability.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopB_ImaxCapability.Location = New System.Drawing.Point(35, 315)
        Me.lbl_LoopB_ImaxCapability.Name = "lbl_LoopB_ImaxCapability"
        Me.lbl_LoopB_ImaxCapability.Size = New System.Drawing.Size(94, 30)
        Me.lbl_LoopB_ImaxCapability.TabIndex = 38
        Me.lbl_LoopB_ImaxCapability.Text = "Imax digitized" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "       Capability" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(385, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 15)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Power Stage"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(74, 16)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(120, 15)
        Me.Label71.TabIndex = 6
        Me.Label71.Text = "Current Sense Type"
        '
        'lbl_LoopB_IsenGain
        '
        Me.lbl_LoopB_IsenGain.AutoSize = True
        Me.lbl_LoopB_IsenGain.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LoopB_IsenGain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LoopB_IsenGain.Location = New System.Drawing.Point(719, 49)
        Me.lbl_LoopB_IsenGain.Name = "lbl_LoopB_IsenGain"
    End Sub

End Class
