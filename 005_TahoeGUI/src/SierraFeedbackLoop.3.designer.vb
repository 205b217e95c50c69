Partial Class SierraFeedbackLoop
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title4 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(49, 15)
        Me.Label35.TabIndex = 39
        Me.Label35.Text = "µF/unit"
        Me.GroupBox2.BackColor = System.Drawing.Color.Azure
        Me.GroupBox2.Controls.Add(Me.nudLoopABank3Ncap)
        Me.GroupBox2.Controls.Add(Me.nudLoopABank3Rc)
        Me.GroupBox2.Controls.Add(Me.nudLoopABank3C)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(3, 130)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(172, 118)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Cap Bank 3"
        '
        'nudLoopABank3Ncap
        '
        Me.nudLoopABank3Ncap.Location = New System.Drawing.Point(64, 82)
        Me.nudLoopABank3Ncap.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudLoopABank3Ncap.Name = "nudLoopABank3Ncap"
        Me.nudLoopABank3Ncap.Size = New System.Drawing.Size(50, 22)
        Me.nudLoopABank3Ncap.TabIndex = 48
        Me.nudLoopABank3Ncap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopABank3Ncap.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'nudLoopABank3Rc
        '
        Me.nudLoopABank3Rc.DecimalPlaces = 3
        Me.nudLoopABank3Rc.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopABank3Rc.Location = New System.Drawing.Point(40, 49)
        Me.nudLoopABank3Rc.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudLoopABank3Rc.Name = "nudLoopABank3Rc"
        Me.nudLoopABank3Rc.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopABank3Rc.TabIndex = 47
        Me.nudLoopABank3Rc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopABank3Rc.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nudLoopABank3C
        '
        Me.nudLoopABank3C.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopABank3C.Location = New System.Drawing.Point(40, 21)
        Me.nudLoopABank3C.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopABank3C.Name = "nudLoopABank3C"
        Me.nudLoopABank3C.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopABank3C.TabIndex = 46
        Me.nudLoopABank3C.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopABank3C.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Blue
        Me.Label21.Location = New System.Drawing.Point(3, 84)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(60, 15)
        Me.Label21.TabIndex = 45
        Me.Label21.Text = "# of Cap"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Blue
        Me.Label22.Location = New System.Drawing.Point(8, 52)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(30, 15)
        Me.Label22.TabIndex = 44
        Me.Label22.Text = "Rc3"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(115, 53)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(55, 15)
        Me.Label23.TabIndex = 43
        Me.Label23.Text = "mΩ/unit"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Blue
        Me.Label24.Location = New System.Drawing.Point(15, 25)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(24, 15)
        Me.Label24.TabIndex = 41
        Me.Label24.Text = "C3"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(115, 25)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(49, 15)
        Me.Label25.TabIndex = 39
        Me.Label25.Text = "µF/unit"
        '
        'picLoopAModel
        '
        Me.picLoopAModel.BackColor = System.Drawing.Color.Transparent
        Me.picLoopAModel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLoopAModel.Image = My.Resources.Resources.PidOutput2
        Me.picLoopAModel.Location = New System.Drawing.Point(517, 12)
        Me.picLoopAModel.Name = "picLoopAModel"
        Me.picLoopAModel.Size = New System.Drawing.Size(295, 278)
        Me.picLoopAModel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLoopAModel.TabIndex = 4
        Me.picLoopAModel.TabStop = False
        '
        'grpTurnOn
        '
        Me.grpTurnOn.BackColor = System.Drawing.Color.Azure
        Me.grpTurnOn.Controls.Add(Me.nudLoopABank1Ncap)
        Me.grpTurnOn.Controls.Add(Me.nudLoopABank1Rc)
        Me.grpTurnOn.Controls.Add(Me.nudLoopABank1C)
        Me.grpTurnOn.Controls.Add(Me.Label20)
        Me.grpTurnOn.Controls.Add(Me.Label18)
        Me.grpTurnOn.Controls.Add(Me.Label19)
        Me.grpTurnOn.Controls.Add(Me.Label17)
        Me.grpTurnOn.Controls.Add(Me.Label16)
        Me.grpTurnOn.ForeColor = System.Drawing.Color.Blue
        Me.grpTurnOn.Location = New System.Drawing.Point(3, 6)
        Me.grpTurnOn.Name = "grpTurnOn"
        Me.grpTurnOn.Size = New System.Drawing.Size(172, 118)
        Me.grpTurnOn.TabIndex = 16
        Me.grpTurnOn.TabStop = False
        Me.grpTurnOn.Text = "Cap Bank 1"
        '
        'nudLoopABank1Ncap
        '
        Me.nudLoopABank1Ncap.Location = New System.Drawing.Point(64, 82)
        Me.nudLoopABank1Ncap.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudLoopABank1Ncap.Name = "nudLoopABank1Ncap"
        Me.nudLoopABank1Ncap.Size = New System.Drawing.Size(50, 22)
        Me.nudLoopABank1Ncap.TabIndex = 48
        Me.nudLoopABank1Ncap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopABank1Ncap.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'nudLoopABank1Rc
        '
        Me.nudLoopABank1Rc.DecimalPlaces = 3
        Me.nudLoopABank1Rc.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopABank1Rc.Location = New System.Drawing.Point(40, 49)
        Me.nudLoopABank1Rc.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudLoopABank1Rc.Name = "nudLoopABank1Rc"
        Me.nudLoopABank1Rc.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopABank1Rc.TabIndex = 47
        Me.nudLoopABank1Rc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopABank1Rc.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nudLoopABank1C
        '
        Me.nudLoopABank1C.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopABank1C.Location = New System.Drawing.Point(40, 21)
        Me.nudLoopABank1C.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopABank1C.Name = "nudLoopABank1C"
        Me.nudLoopABank1C.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopABank1C.TabIndex = 46
        Me.nudLoopABank1C.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopABank1C.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Blue
        Me.Label20.Location = New System.Drawing.Point(3, 84)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(60, 15)
        Me.Label20.TabIndex = 45
        Me.Label20.Text = "# of Cap"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Blue
        Me.Label18.Location = New System.Drawing.Point(8, 52)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(30, 15)
        Me.Label18.TabIndex = 44
        Me.Label18.Text = "Rc1"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(115, 53)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(55, 15)
        Me.Label19.TabIndex = 43
        Me.Label19.Text = "mΩ/unit"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(15, 25)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(24, 15)
        Me.Label17.TabIndex = 41
        Me.Label17.Text = "C1"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(115, 25)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(49, 15)
        Me.Label16.TabIndex = 39
        Me.Label16.Text = "µF/unit"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(177, 259)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(16, 15)
        Me.Label15.TabIndex = 39
        Me.Label15.Text = "V"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(177, 259)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(0, 15)
        Me.Label13.TabIndex = 38
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(21, 259)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(79, 15)
        Me.Label14.TabIndex = 36
        Me.Label14.Text = "Vin Normal"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(177, 231)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(0, 15)
        Me.Label11.TabIndex = 35
        '
        'txtLoopANph
        '
        Me.txtLoopANph.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopANph.Enabled = False
        Me.txtLoopANph.Location = New System.Drawing.Point(98, 228)
        Me.txtLoopANph.Name = "txtLoopANph"
        Me.txtLoopANph.ReadOnly = True
        Me.txtLoopANph.Size = New System.Drawing.Size(73, 22)
        Me.txtLoopANph.TabIndex = 34
        Me.txtLoopANph.TabStop = False
        Me.txtLoopANph.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(65, 230)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 15)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "Nph"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(177, 203)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 15)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "KHz"
        '
        'txtLoopAFsw
        '
        Me.txtLoopAFsw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAFsw.Enabled = False
        Me.txtLoopAFsw.Location = New System.Drawing.Point(98, 200)
        Me.txtLoopAFsw.Name = "txtLoopAFsw"
        Me.txtLoopAFsw.ReadOnly = True
        Me.txtLoopAFsw.Size = New System.Drawing.Size(73, 22)
        Me.txtLoopAFsw.TabIndex = 31
        Me.txtLoopAFsw.TabStop = False
        Me.txtLoopAFsw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(65, 202)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 15)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "Fsw"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(177, 175)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 15)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "KHz"
        '
        'txtLoopADoublePole
        '
        Me.txtLoopADoublePole.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopADoublePole.Enabled = False
        Me.txtLoopADoublePole.Location = New System.Drawing.Point(98, 172)
        Me.txtLoopADoublePole.Name = "txtLoopADoublePole"
        Me.txtLoopADoublePole.ReadOnly = True
        Me.txtLoopADoublePole.Size = New System.Drawing.Size(73, 22)
        Me.txtLoopADoublePole.TabIndex = 28
        Me.txtLoopADoublePole.TabStop = False
        Me.txtLoopADoublePole.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(17, 175)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 15)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Double Pole"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Azure
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtLoopAGM)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtLoopAPM)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.lblLoopAUsingUnit)
        Me.GroupBox1.Controls.Add(Me.txtLoopABW)
        Me.GroupBox1.Controls.Add(Me.lblLoopAUsing)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(18, 55)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(191, 107)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Phase/Gain Margin"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(130, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 15)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "dB"
        '
        'txtLoopAGM
        '
        Me.txtLoopAGM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAGM.Enabled = False
        Me.txtLoopAGM.Location = New System.Drawing.Point(55, 78)
        Me.txtLoopAGM.Name = "txtLoopAGM"
        Me.txtLoopAGM.ReadOnly = True
        Me.txtLoopAGM.Size = New System.Drawing.Size(73, 22)
        Me.txtLoopAGM.TabIndex = 30
        Me.txtLoopAGM.TabStop = False
        Me.txtLoopAGM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(26, 81)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 15)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "GM"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(130, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 15)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "deg"
        '
        'txtLoopAPM
        '
        Me.txtLoopAPM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAPM.Enabled = False
        Me.txtLoopAPM.Location = New System.Drawing.Point(55, 50)
        Me.txtLoopAPM.Name = "txtLoopAPM"
        Me.txtLoopAPM.ReadOnly = True
        Me.txtLoopAPM.Size = New System.Drawing.Size(73, 22)
        Me.txtLoopAPM.TabIndex = 27
        Me.txtLoopAPM.TabStop = False
        Me.txtLoopAPM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(29, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 15)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "PM"
        '
        'lblLoopAUsingUnit
        '
        Me.lblLoopAUsingUnit.AutoSize = True
        Me.lblLoopAUsingUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAUsingUnit.Location = New System.Drawing.Point(130, 26)
        Me.lblLoopAUsingUnit.Name = "lblLoopAUsingUnit"
        Me.lblLoopAUsingUnit.Size = New System.Drawing.Size(31, 15)
        Me.lblLoopAUsingUnit.TabIndex = 25
        Me.lblLoopAUsingUnit.Text = "KHz"
        '
        'txtLoopABW
        '
        Me.txtLoopABW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopABW.Enabled = False
        Me.txtLoopABW.Location = New System.Drawing.Point(55, 22)
        Me.txtLoopABW.Name = "txtLoopABW"
        Me.txtLoopABW.ReadOnly = True
        Me.txtLoopABW.Size = New System.Drawing.Size(73, 22)
        Me.txtLoopABW.TabIndex = 24
        Me.txtLoopABW.TabStop = False
        Me.txtLoopABW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAUsing
        '
        Me.lblLoopAUsing.AutoSize = True
        Me.lblLoopAUsing.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAUsing.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAUsing.Location = New System.Drawing.Point(28, 25)
        Me.lblLoopAUsing.Name = "lblLoopAUsing"
        Me.lblLoopAUsing.Size = New System.Drawing.Size(25, 15)
        Me.lblLoopAUsing.TabIndex = 23
        Me.lblLoopAUsing.Text = "BW"
        '
        'cboLoopAPlotType
        '
        Me.cboLoopAPlotType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAPlotType.FormattingEnabled = True
        Me.cboLoopAPlotType.Items.AddRange(New Object() {"None", "Output Model", "Loop Gain with AVP", "Loop Gain w/o AVP", "Compensator", "Output Impedance with AVP", "Output Impedance w/o AVP"})
        Me.cboLoopAPlotType.Location = New System.Drawing.Point(18, 26)
        Me.cboLoopAPlotType.Name = "cboLoopAPlotType"
        Me.cboLoopAPlotType.Size = New System.Drawing.Size(191, 23)
        Me.cboLoopAPlotType.TabIndex = 0
        '
        'lblLoopAStartupRateSelection
        '
        Me.lblLoopAStartupRateSelection.AutoSize = True
        Me.lblLoopAStartupRateSelection.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAStartupRateSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAStartupRateSelection.Location = New System.Drawing.Point(22, 8)
        Me.lblLoopAStartupRateSelection.Name = "lblLoopAStartupRateSelection"
        Me.lblLoopAStartupRateSelection.Size = New System.Drawing.Size(96, 15)
        Me.lblLoopAStartupRateSelection.TabIndex = 2
        Me.lblLoopAStartupRateSelection.Text = "Bode Plot Type"
        '
        'tabLoopB
        '
        Me.tabLoopB.BackColor = System.Drawing.Color.Transparent
        Me.tabLoopB.Controls.Add(Me.chtLoopB)
        Me.tabLoopB.Controls.Add(Me.nudLoopBVinNormal)
        Me.tabLoopB.Controls.Add(Me.tbcLoopB)
        Me.tabLoopB.Controls.Add(Me.Label174)
        Me.tabLoopB.Controls.Add(Me.Label175)
        Me.tabLoopB.Controls.Add(Me.Label176)
        Me.tabLoopB.Controls.Add(Me.Label177)
        Me.tabLoopB.Controls.Add(Me.txtLoopBNph)
        Me.tabLoopB.Controls.Add(Me.Label178)
        Me.tabLoopB.Controls.Add(Me.Label179)
        Me.tabLoopB.Controls.Add(Me.txtLoopBFsw)
        Me.tabLoopB.Controls.Add(Me.Label180)
        Me.tabLoopB.Controls.Add(Me.Label181)
        Me.tabLoopB.Controls.Add(Me.txtLoopBDoublePole)
        Me.tabLoopB.Controls.Add(Me.Label182)
        Me.tabLoopB.Controls.Add(Me.GroupBox25)
        Me.tabLoopB.Controls.Add(Me.cboLoopBPlotType)
        Me.tabLoopB.Controls.Add(Me.Label189)
        Me.tabLoopB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabLoopB.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopB.Name = "tabLoopB"
        Me.tabLoopB.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopB.Size = New System.Drawing.Size(826, 613)
        Me.tabLoopB.TabIndex = 1
        Me.tabLoopB.Text = "Loop B"
        '
        'chtLoopB
        '
        Me.chtLoopB.BorderlineColor = System.Drawing.Color.Black
        Me.chtLoopB.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea4.AxisX.IsLabelAutoFit = False
        ChartArea4.AxisX.IsLogarithmic = True
        ChartArea4.AxisX.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea4.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea4.AxisX.Maximum = 1000.0R
        ChartArea4.AxisX.Minimum = 1.0R
        ChartArea4.AxisX.MinorGrid.Enabled = True
        ChartArea4.AxisX.MinorGrid.Interval = 1.0R
        ChartArea4.AxisX.MinorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea4.AxisX.Title = "Frequency (KHz)"
        ChartArea4.AxisX.TitleFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea4.AxisX2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[False]
        ChartArea4.AxisX2.IsLabelAutoFit = False
        ChartArea4.AxisX2.IsLogarithmic = True
        ChartArea4.AxisX2.LabelStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea4.AxisX2.MajorGrid.Enabled = False
        ChartArea4.AxisX2.Maximum = 1000.0R
        ChartArea4.AxisX2.Minimum = 0.1R
        ChartArea4.AxisX2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        ChartArea4.AxisY.Interval = 10.0R
        ChartArea4.AxisY.IsLabelAutoFit = False
        ChartArea4.AxisY.LabelStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea4.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea4.AxisY.Maximum = 50.0R
        ChartArea4.AxisY.Minimum = -50.0R
        ChartArea4.AxisY.Title = "Gain (dB)"
        ChartArea4.AxisY.TitleFont = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea4.AxisY.TitleForeColor = System.Drawing.Color.Blue
        ChartArea4.AxisY2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea4.AxisY2.Interval = 40.0R
        ChartArea4.AxisY2.IsLabelAutoFit = False
        ChartArea4.AxisY2.LabelStyle.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea4.AxisY2.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea4.AxisY2.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea4.AxisY2.Maximum = 200.0R
        ChartArea4.AxisY2.Minimum = -200.0R
        ChartArea4.AxisY2.Title = "Phase (deg)"
        ChartArea4.AxisY2.TitleFont = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea4.AxisY2.TitleForeColor = System.Drawing.Color.Red
        ChartArea4.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea4.BorderWidth = 2
        ChartArea4.Name = "ChartArea1"
        Me.chtLoopB.ChartAreas.Add(ChartArea4)
        Me.chtLoopB.Location = New System.Drawing.Point(221, 4)
        Me.chtLoopB.Name = "chtLoopB"
        Series4.BorderColor = System.Drawing.Color.Blue
        Series4.BorderWidth = 2
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series4.Color = System.Drawing.Color.Blue
        Series4.Name = "Gain"
        Series4.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Single]
        Series4.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Single]
        Series5.BorderColor = System.Drawing.Color.Red
        Series5.BorderWidth = 2
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series5.Color = System.Drawing.Color.Red
        Series5.Name = "Phase"
        Series5.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Single]
        Series5.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Series5.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Single]
        Me.chtLoopB.Series.Add(Series4)
        Me.chtLoopB.Series.Add(Series5)
        Me.chtLoopB.Size = New System.Drawing.Size(601, 275)
        Me.chtLoopB.SuppressExceptions = True
        Me.chtLoopB.TabIndex = 58
        Me.chtLoopB.Text = "Chart1"
        Title4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title4.Name = "Title1"
        Title4.Text = "Steady State Bode Plot"
        Me.chtLoopB.Titles.Add(Title4)
        '
        'nudLoopBVinNormal
        '
        Me.nudLoopBVinNormal.DecimalPlaces = 2
        Me.nudLoopBVinNormal.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBVinNormal.Location = New System.Drawing.Point(98, 257)
        Me.nudLoopBVinNormal.Maximum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.nudLoopBVinNormal.Name = "nudLoopBVinNormal"
        Me.nudLoopBVinNormal.Size = New System.Drawing.Size(73, 22)
        Me.nudLoopBVinNormal.TabIndex = 1
        Me.nudLoopBVinNormal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBVinNormal.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'tbcLoopB
        '
        Me.tbcLoopB.Controls.Add(Me.TabPage4)
        Me.tbcLoopB.Controls.Add(Me.TabPage5)
        Me.tbcLoopB.Controls.Add(Me.TabPage6)
        Me.tbcLoopB.Location = New System.Drawing.Point(3, 284)
        Me.tbcLoopB.Name = "tbcLoopB"
        Me.tbcLoopB.SelectedIndex = 0
        Me.tbcLoopB.Size = New System.Drawing.Size(823, 324)
        Me.tbcLoopB.TabIndex = 2
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.nudLoopBFeedForwardKp)
        Me.TabPage4.Controls.Add(Me.Label58)
        Me.TabPage4.Controls.Add(Me.btnLoopBPIDToPoles)
        Me.TabPage4.Controls.Add(Me.chkLoopBVinScaleEnable)
        Me.TabPage4.Controls.Add(Me.cboLoopBPidScaling)
        Me.TabPage4.Controls.Add(Me.Label88)
        Me.TabPage4.Controls.Add(Me.btnLoopBCopyToPID)
        Me.TabPage4.Controls.Add(Me.btnLoopBPolesToPID)
        Me.TabPage4.Controls.Add(Me.GroupBox11)
        Me.TabPage4.Controls.Add(Me.GroupBox12)
        Me.TabPage4.Controls.Add(Me.GroupBox15)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(815, 296)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "PID"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'nudLoopBFeedForwardKp
        '
        Me.nudLoopBFeedForwardKp.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBFeedForwardKp.Location = New System.Drawing.Point(325, 257)
        Me.nudLoopBFeedForwardKp.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.nudLoopBFeedForwardKp.Name = "nudLoopBFeedForwardKp"
        Me.nudLoopBFeedForwardKp.Size = New System.Drawing.Size(49, 22)
        Me.nudLoopBFeedForwardKp.TabIndex = 70
        Me.nudLoopBFeedForwardKp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBFeedForwardKp.Value = New Decimal(New Integer() {31, 0, 0, 0})
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(214, 261)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(109, 15)
        Me.Label58.TabIndex = 71
        Me.Label58.Text = "Feed Forward Kp"
        '
        'btnLoopBPIDToPoles
        '
        Me.btnLoopBPIDToPoles.ForeColor = System.Drawing.Color.Black
        Me.btnLoopBPIDToPoles.Location = New System.Drawing.Point(200, 29)
        Me.btnLoopBPIDToPoles.Name = "btnLoopBPIDToPoles"
        Me.btnLoopBPIDToPoles.Size = New System.Drawing.Size(47, 64)
        Me.btnLoopBPIDToPoles.TabIndex = 68
        Me.btnLoopBPIDToPoles.Text = "PID <<< Poles"
        Me.btnLoopBPIDToPoles.UseVisualStyleBackColor = True
        '
        'chkLoopBVinScaleEnable
        '
        Me.chkLoopBVinScaleEnable.AutoSize = True
        Me.chkLoopBVinScaleEnable.ForeColor = System.Drawing.Color.Black
        Me.chkLoopBVinScaleEnable.Location = New System.Drawing.Point(46, 274)
        Me.chkLoopBVinScaleEnable.Name = "chkLoopBVinScaleEnable"
        Me.chkLoopBVinScaleEnable.Size = New System.Drawing.Size(122, 19)
        Me.chkLoopBVinScaleEnable.TabIndex = 2
        Me.chkLoopBVinScaleEnable.Text = "Vin Scale Enable"
        Me.chkLoopBVinScaleEnable.UseVisualStyleBackColor = True
        '
        'cboLoopBPidScaling
        '
        Me.cboLoopBPidScaling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBPidScaling.FormattingEnabled = True
        Me.cboLoopBPidScaling.Items.AddRange(New Object() {"100%", "125%", "150%", "75%"})
        Me.cboLoopBPidScaling.Location = New System.Drawing.Point(130, 240)
        Me.cboLoopBPidScaling.Name = "cboLoopBPidScaling"
        Me.cboLoopBPidScaling.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBPidScaling.Size = New System.Drawing.Size(57, 23)
        Me.cboLoopBPidScaling.TabIndex = 1
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label88.Location = New System.Drawing.Point(12, 244)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(116, 15)
        Me.Label88.TabIndex = 66
        Me.Label88.Text = "PID Scaling Weight"
        '
        'btnLoopBCopyToPID
        '
        Me.btnLoopBCopyToPID.ForeColor = System.Drawing.Color.Black
        Me.btnLoopBCopyToPID.Location = New System.Drawing.Point(511, 106)
        Me.btnLoopBCopyToPID.Name = "btnLoopBCopyToPID"
        Me.btnLoopBCopyToPID.Size = New System.Drawing.Size(47, 64)
        Me.btnLoopBCopyToPID.TabIndex = 5
        Me.btnLoopBCopyToPID.Text = "Copy <<< PID"
        Me.btnLoopBCopyToPID.UseVisualStyleBackColor = True
        '
        'btnLoopBPolesToPID
        '
        Me.btnLoopBPolesToPID.ForeColor = System.Drawing.Color.Black
        Me.btnLoopBPolesToPID.Location = New System.Drawing.Point(200, 157)
        Me.btnLoopBPolesToPID.Name = "btnLoopBPolesToPID"
        Me.btnLoopBPolesToPID.Size = New System.Drawing.Size(47, 64)
        Me.btnLoopBPolesToPID.TabIndex = 3
        Me.btnLoopBPolesToPID.Text = "Poles >>> PID"
        Me.btnLoopBPolesToPID.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.BackColor = System.Drawing.Color.Azure
        Me.GroupBox11.Controls.Add(Me.btnLoopBRecCalculate)
        Me.GroupBox11.Controls.Add(Me.Label89)
        Me.GroupBox11.Controls.Add(Me.Label90)
        Me.GroupBox11.Controls.Add(Me.Label91)
        Me.GroupBox11.Controls.Add(Me.Label92)
        Me.GroupBox11.Controls.Add(Me.txtLoopBRecPM)
        Me.GroupBox11.Controls.Add(Me.txtLoopBRecBW)
        Me.GroupBox11.Controls.Add(Me.Label93)
        Me.GroupBox11.Controls.Add(Me.Label94)
        Me.GroupBox11.Controls.Add(Me.nudLoopBRecVout)
        Me.GroupBox11.Controls.Add(Me.txtLoopBRecKpAVP)
        Me.GroupBox11.Controls.Add(Me.txtLoopBRecKfp2)
        Me.GroupBox11.Controls.Add(Me.txtLoopBRecKfp1)
        Me.GroupBox11.Controls.Add(Me.txtLoopBRecKd)
        Me.GroupBox11.Controls.Add(Me.txtLoopBRecKi)
        Me.GroupBox11.Controls.Add(Me.txtLoopBRecKp)
        Me.GroupBox11.Controls.Add(Me.Label95)
        Me.GroupBox11.Controls.Add(Me.Label96)
        Me.GroupBox11.Controls.Add(Me.Label97)
        Me.GroupBox11.Controls.Add(Me.Label98)
        Me.GroupBox11.Controls.Add(Me.Label99)
        Me.GroupBox11.Controls.Add(Me.Label104)
        Me.GroupBox11.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox11.Location = New System.Drawing.Point(571, 6)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(238, 284)
        Me.GroupBox11.TabIndex = 6
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Recommended PID Coefficients"
        '
        'btnLoopBRecCalculate
        '
        Me.btnLoopBRecCalculate.Location = New System.Drawing.Point(150, 249)
        Me.btnLoopBRecCalculate.Name = "btnLoopBRecCalculate"
        Me.btnLoopBRecCalculate.Size = New System.Drawing.Size(75, 27)
        Me.btnLoopBRecCalculate.TabIndex = 1
        Me.btnLoopBRecCalculate.Text = "Calculate"
        Me.btnLoopBRecCalculate.UseVisualStyleBackColor = True
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        Me.Label89.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.Blue
        Me.Label89.Location = New System.Drawing.Point(14, 256)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(37, 15)
        Me.Label89.TabIndex = 80
        Me.Label89.Text = "Vout"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label90.Location = New System.Drawing.Point(121, 257)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(16, 15)
        Me.Label90.TabIndex = 79
        Me.Label90.Text = "V"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label91.Location = New System.Drawing.Point(171, 223)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(22, 15)
        Me.Label91.TabIndex = 78
        Me.Label91.Text = "dB"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label92.Location = New System.Drawing.Point(171, 195)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(31, 15)
        Me.Label92.TabIndex = 77
        Me.Label92.Text = "KHz"
        '
        'txtLoopBRecPM
        '
        Me.txtLoopBRecPM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBRecPM.Enabled = False
        Me.txtLoopBRecPM.Location = New System.Drawing.Point(102, 219)
        Me.txtLoopBRecPM.Name = "txtLoopBRecPM"
        Me.txtLoopBRecPM.ReadOnly = True
        Me.txtLoopBRecPM.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopBRecPM.TabIndex = 76
        Me.txtLoopBRecPM.TabStop = False
        Me.txtLoopBRecPM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBRecBW
        '
        Me.txtLoopBRecBW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBRecBW.Enabled = False
        Me.txtLoopBRecBW.Location = New System.Drawing.Point(102, 191)
        Me.txtLoopBRecBW.Name = "txtLoopBRecBW"
        Me.txtLoopBRecBW.ReadOnly = True
        Me.txtLoopBRecBW.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopBRecBW.TabIndex = 75
        Me.txtLoopBRecBW.TabStop = False
        Me.txtLoopBRecBW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label93.Location = New System.Drawing.Point(16, 223)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(84, 15)
        Me.Label93.TabIndex = 74
        Me.Label93.Text = "Phase Margin"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label94.Location = New System.Drawing.Point(75, 194)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(25, 15)
        Me.Label94.TabIndex = 73
        Me.Label94.Text = "BW"
        '
        'nudLoopBRecVout
        '
        Me.nudLoopBRecVout.DecimalPlaces = 2
        Me.nudLoopBRecVout.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudLoopBRecVout.Location = New System.Drawing.Point(52, 253)
        Me.nudLoopBRecVout.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudLoopBRecVout.Name = "nudLoopBRecVout"
        Me.nudLoopBRecVout.Size = New System.Drawing.Size(67, 22)
        Me.nudLoopBRecVout.TabIndex = 0
        Me.nudLoopBRecVout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBRecVout.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'txtLoopBRecKpAVP
        '
        Me.txtLoopBRecKpAVP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBRecKpAVP.Enabled = False
        Me.txtLoopBRecKpAVP.Location = New System.Drawing.Point(102, 163)
        Me.txtLoopBRecKpAVP.Name = "txtLoopBRecKpAVP"
        Me.txtLoopBRecKpAVP.ReadOnly = True
        Me.txtLoopBRecKpAVP.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopBRecKpAVP.TabIndex = 72
        Me.txtLoopBRecKpAVP.TabStop = False
        Me.txtLoopBRecKpAVP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBRecKfp2
        '
        Me.txtLoopBRecKfp2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBRecKfp2.Enabled = False
        Me.txtLoopBRecKfp2.Location = New System.Drawing.Point(102, 135)
        Me.txtLoopBRecKfp2.Name = "txtLoopBRecKfp2"
        Me.txtLoopBRecKfp2.ReadOnly = True
        Me.txtLoopBRecKfp2.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopBRecKfp2.TabIndex = 71
        Me.txtLoopBRecKfp2.TabStop = False
        Me.txtLoopBRecKfp2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBRecKfp1
        '
        Me.txtLoopBRecKfp1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBRecKfp1.Enabled = False
        Me.txtLoopBRecKfp1.Location = New System.Drawing.Point(102, 108)
        Me.txtLoopBRecKfp1.Name = "txtLoopBRecKfp1"
        Me.txtLoopBRecKfp1.ReadOnly = True
        Me.txtLoopBRecKfp1.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopBRecKfp1.TabIndex = 70
        Me.txtLoopBRecKfp1.TabStop = False
        Me.txtLoopBRecKfp1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBRecKd
        '
        Me.txtLoopBRecKd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBRecKd.Enabled = False
        Me.txtLoopBRecKd.Location = New System.Drawing.Point(102, 80)
        Me.txtLoopBRecKd.Name = "txtLoopBRecKd"
        Me.txtLoopBRecKd.ReadOnly = True
        Me.txtLoopBRecKd.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopBRecKd.TabIndex = 69
        Me.txtLoopBRecKd.TabStop = False
        Me.txtLoopBRecKd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBRecKi
        '
        Me.txtLoopBRecKi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBRecKi.Enabled = False
        Me.txtLoopBRecKi.Location = New System.Drawing.Point(102, 51)
        Me.txtLoopBRecKi.Name = "txtLoopBRecKi"
        Me.txtLoopBRecKi.ReadOnly = True
        Me.txtLoopBRecKi.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopBRecKi.TabIndex = 68
        Me.txtLoopBRecKi.TabStop = False
        Me.txtLoopBRecKi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBRecKp
        '
        Me.txtLoopBRecKp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBRecKp.Enabled = False
        Me.txtLoopBRecKp.Location = New System.Drawing.Point(102, 23)
        Me.txtLoopBRecKp.Name = "txtLoopBRecKp"
        Me.txtLoopBRecKp.ReadOnly = True
        Me.txtLoopBRecKp.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopBRecKp.TabIndex = 67
        Me.txtLoopBRecKp.TabStop = False
        Me.txtLoopBRecKp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label95.Location = New System.Drawing.Point(49, 166)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(51, 15)
        Me.Label95.TabIndex = 51
        Me.Label95.Text = "Kp AVP"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label96.Location = New System.Drawing.Point(65, 111)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(35, 15)
        Me.Label96.TabIndex = 50
        Me.Label96.Text = "Kfp1"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label97.Location = New System.Drawing.Point(77, 82)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(23, 15)
        Me.Label97.TabIndex = 49
        Me.Label97.Text = "Kd"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label98.Location = New System.Drawing.Point(65, 138)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(35, 15)
        Me.Label98.TabIndex = 45
        Me.Label98.Text = "Kfp2"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label99.Location = New System.Drawing.Point(82, 54)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(18, 15)
        Me.Label99.TabIndex = 44
        Me.Label99.Text = "Ki"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label104.Location = New System.Drawing.Point(77, 26)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(23, 15)
        Me.Label104.TabIndex = 41
        Me.Label104.Text = "Kp"
        '
        'GroupBox12
        '
        Me.GroupBox12.BackColor = System.Drawing.Color.Azure
        Me.GroupBox12.Controls.Add(Me.txtLoopBNphKpAVP)
        Me.GroupBox12.Controls.Add(Me.txtLoopBNphKfp2)
        Me.GroupBox12.Controls.Add(Me.txtLoopBNphKfp1)
        Me.GroupBox12.Controls.Add(Me.txtLoopBNphKd)
        Me.GroupBox12.Controls.Add(Me.txtLoopBNphKi)
        Me.GroupBox12.Controls.Add(Me.txtLoopBNphKp)
        Me.GroupBox12.Controls.Add(Me.Label106)
        Me.GroupBox12.Controls.Add(Me.cboLoopBSelectedPhase)
        Me.GroupBox12.Controls.Add(Me.Label108)
        Me.GroupBox12.Controls.Add(Me.nudLoopBIndexKpAvp)
        Me.GroupBox12.Controls.Add(Me.nudLoopBIndexKi)
        Me.GroupBox12.Controls.Add(Me.nudLoopBIndexKfp2)
        Me.GroupBox12.Controls.Add(Me.nudLoopBIndexKfp1)
        Me.GroupBox12.Controls.Add(Me.nudLoopBIndexKd)
        Me.GroupBox12.Controls.Add(Me.Label109)
        Me.GroupBox12.Controls.Add(Me.Label110)
        Me.GroupBox12.Controls.Add(Me.Label111)
        Me.GroupBox12.Controls.Add(Me.nudLoopBIndexKp)
        Me.GroupBox12.Controls.Add(Me.Label112)
        Me.GroupBox12.Controls.Add(Me.Label113)
        Me.GroupBox12.Controls.Add(Me.Label114)
        Me.GroupBox12.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox12.Location = New System.Drawing.Point(263, 6)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(238, 232)
        Me.GroupBox12.TabIndex = 4
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "PID Coefficients"
        '
        'txtLoopBNphKpAVP
        '
        Me.txtLoopBNphKpAVP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBNphKpAVP.Enabled = False
        Me.txtLoopBNphKpAVP.Location = New System.Drawing.Point(143, 198)
        Me.txtLoopBNphKpAVP.Name = "txtLoopBNphKpAVP"
        Me.txtLoopBNphKpAVP.ReadOnly = True
        Me.txtLoopBNphKpAVP.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopBNphKpAVP.TabIndex = 72
        Me.txtLoopBNphKpAVP.TabStop = False
        Me.txtLoopBNphKpAVP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBNphKfp2
        '
        Me.txtLoopBNphKfp2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBNphKfp2.Enabled = False
        Me.txtLoopBNphKfp2.Location = New System.Drawing.Point(143, 170)
        Me.txtLoopBNphKfp2.Name = "txtLoopBNphKfp2"
        Me.txtLoopBNphKfp2.ReadOnly = True
        Me.txtLoopBNphKfp2.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopBNphKfp2.TabIndex = 71
        Me.txtLoopBNphKfp2.TabStop = False
        Me.txtLoopBNphKfp2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBNphKfp1
        '
        Me.txtLoopBNphKfp1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBNphKfp1.Enabled = False
        Me.txtLoopBNphKfp1.Location = New System.Drawing.Point(143, 143)
        Me.txtLoopBNphKfp1.Name = "txtLoopBNphKfp1"
        Me.txtLoopBNphKfp1.ReadOnly = True
        Me.txtLoopBNphKfp1.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopBNphKfp1.TabIndex = 70
        Me.txtLoopBNphKfp1.TabStop = False
        Me.txtLoopBNphKfp1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBNphKd
        '
        Me.txtLoopBNphKd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBNphKd.Enabled = False
        Me.txtLoopBNphKd.Location = New System.Drawing.Point(143, 115)
        Me.txtLoopBNphKd.Name = "txtLoopBNphKd"
        Me.txtLoopBNphKd.ReadOnly = True
        Me.txtLoopBNphKd.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopBNphKd.TabIndex = 69
        Me.txtLoopBNphKd.TabStop = False
        Me.txtLoopBNphKd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBNphKi
        '
        Me.txtLoopBNphKi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBNphKi.Enabled = False
        Me.txtLoopBNphKi.Location = New System.Drawing.Point(143, 86)
        Me.txtLoopBNphKi.Name = "txtLoopBNphKi"
        Me.txtLoopBNphKi.ReadOnly = True
        Me.txtLoopBNphKi.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopBNphKi.TabIndex = 68
        Me.txtLoopBNphKi.TabStop = False
        Me.txtLoopBNphKi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBNphKp
        '
        Me.txtLoopBNphKp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBNphKp.Enabled = False
        Me.txtLoopBNphKp.Location = New System.Drawing.Point(143, 58)
        Me.txtLoopBNphKp.Name = "txtLoopBNphKp"
        Me.txtLoopBNphKp.ReadOnly = True
        Me.txtLoopBNphKp.Size = New System.Drawing.Size(67, 22)
        Me.txtLoopBNphKp.TabIndex = 67
        Me.txtLoopBNphKp.TabStop = False
        Me.txtLoopBNphKp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label106.Location = New System.Drawing.Point(37, 36)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(74, 15)
        Me.Label106.TabIndex = 66
        Me.Label106.Text = "Index (1 Ph)"
        '
        'cboLoopBSelectedPhase
        '
        Me.cboLoopBSelectedPhase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSelectedPhase.FormattingEnabled = True
        Me.cboLoopBSelectedPhase.Items.AddRange(New Object() {"1 Ph", "2 Ph"})
        Me.cboLoopBSelectedPhase.Location = New System.Drawing.Point(143, 11)
        Me.cboLoopBSelectedPhase.Name = "cboLoopBSelectedPhase"
        Me.cboLoopBSelectedPhase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBSelectedPhase.Size = New System.Drawing.Size(67, 23)
        Me.cboLoopBSelectedPhase.TabIndex = 0
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label108.Location = New System.Drawing.Point(42, 14)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(95, 15)
        Me.Label108.TabIndex = 63
        Me.Label108.Text = "Selected Phase"
        '
        'nudLoopBIndexKpAvp
        '
        Me.nudLoopBIndexKpAvp.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBIndexKpAvp.Location = New System.Drawing.Point(62, 198)
        Me.nudLoopBIndexKpAvp.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBIndexKpAvp.Name = "nudLoopBIndexKpAvp"
        Me.nudLoopBIndexKpAvp.Size = New System.Drawing.Size(49, 22)
        Me.nudLoopBIndexKpAvp.TabIndex = 6
        Me.nudLoopBIndexKpAvp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBIndexKpAvp.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nudLoopBIndexKi
        '
        Me.nudLoopBIndexKi.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBIndexKi.Location = New System.Drawing.Point(62, 86)
        Me.nudLoopBIndexKi.Maximum = New Decimal(New Integer() {55, 0, 0, 0})
        Me.nudLoopBIndexKi.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBIndexKi.Name = "nudLoopBIndexKi"
        Me.nudLoopBIndexKi.Size = New System.Drawing.Size(49, 22)
        Me.nudLoopBIndexKi.TabIndex = 2
        Me.nudLoopBIndexKi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBIndexKi.Value = New Decimal(New Integer() {55, 0, 0, 0})
        '
        'nudLoopBIndexKfp2
        '
        Me.nudLoopBIndexKfp2.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBIndexKfp2.Location = New System.Drawing.Point(62, 170)
        Me.nudLoopBIndexKfp2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBIndexKfp2.Name = "nudLoopBIndexKfp2"
        Me.nudLoopBIndexKfp2.Size = New System.Drawing.Size(49, 22)
        Me.nudLoopBIndexKfp2.TabIndex = 5
        Me.nudLoopBIndexKfp2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBIndexKfp2.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nudLoopBIndexKfp1
        '
        Me.nudLoopBIndexKfp1.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBIndexKfp1.Location = New System.Drawing.Point(62, 142)
        Me.nudLoopBIndexKfp1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBIndexKfp1.Name = "nudLoopBIndexKfp1"
        Me.nudLoopBIndexKfp1.Size = New System.Drawing.Size(49, 22)
        Me.nudLoopBIndexKfp1.TabIndex = 4
        Me.nudLoopBIndexKfp1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBIndexKfp1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'nudLoopBIndexKd
        '
        Me.nudLoopBIndexKd.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBIndexKd.Location = New System.Drawing.Point(62, 114)
        Me.nudLoopBIndexKd.Maximum = New Decimal(New Integer() {119, 0, 0, 0})
        Me.nudLoopBIndexKd.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBIndexKd.Name = "nudLoopBIndexKd"
        Me.nudLoopBIndexKd.Size = New System.Drawing.Size(49, 22)
        Me.nudLoopBIndexKd.TabIndex = 3
        Me.nudLoopBIndexKd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBIndexKd.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label109.Location = New System.Drawing.Point(9, 202)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(51, 15)
        Me.Label109.TabIndex = 51
        Me.Label109.Text = "Kp AVP"
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label110.Location = New System.Drawing.Point(25, 145)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(35, 15)
        Me.Label110.TabIndex = 50
        Me.Label110.Text = "Kfp1"
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label111.Location = New System.Drawing.Point(37, 118)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(23, 15)
        Me.Label111.TabIndex = 49
        Me.Label111.Text = "Kd"
        '
        'nudLoopBIndexKp
        '
        Me.nudLoopBIndexKp.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudLoopBIndexKp.Location = New System.Drawing.Point(62, 58)
        Me.nudLoopBIndexKp.Maximum = New Decimal(New Integer() {55, 0, 0, 0})
        Me.nudLoopBIndexKp.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBIndexKp.Name = "nudLoopBIndexKp"
        Me.nudLoopBIndexKp.Size = New System.Drawing.Size(49, 22)
        Me.nudLoopBIndexKp.TabIndex = 1
        Me.nudLoopBIndexKp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBIndexKp.Value = New Decimal(New Integer() {55, 0, 0, 0})
        '
        'Label112
        '
        Me.Label112.AutoSize = True
    End Sub

End Class
