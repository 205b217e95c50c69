<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class nVidiaPwmEmulator
  Inherits System.Windows.Forms.Form

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.GroupBox7 = New System.Windows.Forms.GroupBox()
    Me.Label101 = New System.Windows.Forms.Label()
    Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
    Me.Label102 = New System.Windows.Forms.Label()
    Me.Label100 = New System.Windows.Forms.Label()
    Me.chkAltVID = New System.Windows.Forms.CheckBox()
    Me.radNV5mV = New System.Windows.Forms.RadioButton()
    Me.radNV10mV = New System.Windows.Forms.RadioButton()
    Me.btnVidiaOff = New System.Windows.Forms.Button()
    Me.btnNVoutSend = New System.Windows.Forms.Button()
    Me.nudnVidiaPW = New System.Windows.Forms.NumericUpDown()
    Me.lblnVidiaPW = New System.Windows.Forms.Label()
    Me.nudNVout = New System.Windows.Forms.NumericUpDown()
    Me.lblNVout = New System.Windows.Forms.Label()
    Me.GroupBox6 = New System.Windows.Forms.GroupBox()
    Me.chkOffsetTest = New System.Windows.Forms.CheckBox()
    Me.chk5mV = New System.Windows.Forms.CheckBox()
    Me.chk10mV = New System.Windows.Forms.CheckBox()
    Me.Label88 = New System.Windows.Forms.Label()
    Me.nudToPWM = New System.Windows.Forms.NumericUpDown()
    Me.lblToPWM = New System.Windows.Forms.Label()
    Me.Button5 = New System.Windows.Forms.Button()
    Me.nudPwmStepSize = New System.Windows.Forms.NumericUpDown()
    Me.Label87 = New System.Windows.Forms.Label()
    Me.Label80 = New System.Windows.Forms.Label()
    Me.nudFromPWM = New System.Windows.Forms.NumericUpDown()
    Me.lblFromPWM = New System.Windows.Forms.Label()
    Me.GroupBox7.SuspendLayout()
    CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudnVidiaPW, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudNVout, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupBox6.SuspendLayout()
    CType(Me.nudToPWM, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudPwmStepSize, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudFromPWM, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'GroupBox7
    '
    Me.GroupBox7.Controls.Add(Me.Label101)
    Me.GroupBox7.Controls.Add(Me.NumericUpDown1)
    Me.GroupBox7.Controls.Add(Me.Label102)
    Me.GroupBox7.Controls.Add(Me.Label100)
    Me.GroupBox7.Controls.Add(Me.chkAltVID)
    Me.GroupBox7.Controls.Add(Me.radNV5mV)
    Me.GroupBox7.Controls.Add(Me.radNV10mV)
    Me.GroupBox7.Controls.Add(Me.btnVidiaOff)
    Me.GroupBox7.Controls.Add(Me.btnNVoutSend)
    Me.GroupBox7.Controls.Add(Me.nudnVidiaPW)
    Me.GroupBox7.Controls.Add(Me.lblnVidiaPW)
    Me.GroupBox7.Controls.Add(Me.nudNVout)
    Me.GroupBox7.Controls.Add(Me.lblNVout)
    Me.GroupBox7.Location = New System.Drawing.Point(22, 49)
    Me.GroupBox7.Name = "GroupBox7"
    Me.GroupBox7.Size = New System.Drawing.Size(310, 211)
    Me.GroupBox7.TabIndex = 576
    Me.GroupBox7.TabStop = False
    Me.GroupBox7.Text = "GroupBox7"
    '
    'Label101
    '
    Me.Label101.AutoSize = True
    Me.Label101.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label101.Location = New System.Drawing.Point(48, 14)
    Me.Label101.Name = "Label101"
    Me.Label101.Size = New System.Drawing.Size(35, 15)
    Me.Label101.TabIndex = 579
    Me.Label101.Text = "Loop"
    '
    'NumericUpDown1
    '
    Me.NumericUpDown1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.NumericUpDown1.Location = New System.Drawing.Point(56, 31)
    Me.NumericUpDown1.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
    Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
    Me.NumericUpDown1.Name = "NumericUpDown1"
    Me.NumericUpDown1.ReadOnly = True
    Me.NumericUpDown1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
    Me.NumericUpDown1.Size = New System.Drawing.Size(55, 22)
    Me.NumericUpDown1.TabIndex = 580
    Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.NumericUpDown1.Value = New Decimal(New Integer() {3, 0, 0, 0})
    '
    'Label102
    '
    Me.Label102.AutoSize = True
    Me.Label102.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label102.Location = New System.Drawing.Point(113, 35)
    Me.Label102.Name = "Label102"
    Me.Label102.Size = New System.Drawing.Size(35, 15)
    Me.Label102.TabIndex = 581
    Me.Label102.Text = "27 ns"
    '
    'Label100
    '
    Me.Label100.AutoSize = True
    Me.Label100.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label100.Location = New System.Drawing.Point(113, 78)
    Me.Label100.Name = "Label100"
    Me.Label100.Size = New System.Drawing.Size(192, 15)
    Me.Label100.TabIndex = 578
    Me.Label100.Text = "Reg x2B[6] : pwm_moving_avg_en"
    '
    'chkAltVID
    '
    Me.chkAltVID.AutoSize = True
    Me.chkAltVID.Location = New System.Drawing.Point(116, 96)
    Me.chkAltVID.Name = "chkAltVID"
    Me.chkAltVID.Size = New System.Drawing.Size(71, 17)
    Me.chkAltVID.TabIndex = 577
    Me.chkAltVID.Text = "Alt VID+4"
    Me.chkAltVID.UseVisualStyleBackColor = True
    '
    'radNV5mV
    '
    Me.radNV5mV.AutoSize = True
    Me.radNV5mV.Location = New System.Drawing.Point(28, 100)
    Me.radNV5mV.Name = "radNV5mV"
    Me.radNV5mV.Size = New System.Drawing.Size(49, 17)
    Me.radNV5mV.TabIndex = 576
    Me.radNV5mV.Text = "5 mV"
    Me.radNV5mV.UseVisualStyleBackColor = True
    '
    'radNV10mV
    '
    Me.radNV10mV.AutoSize = True
    Me.radNV10mV.Checked = True
    Me.radNV10mV.Location = New System.Drawing.Point(28, 77)
    Me.radNV10mV.Name = "radNV10mV"
    Me.radNV10mV.Size = New System.Drawing.Size(55, 17)
    Me.radNV10mV.TabIndex = 575
    Me.radNV10mV.TabStop = True
    Me.radNV10mV.Text = "10 mV"
    Me.radNV10mV.UseVisualStyleBackColor = True
    '
    'btnVidiaOff
    '
    Me.btnVidiaOff.BackColor = System.Drawing.Color.DarkKhaki
    Me.btnVidiaOff.Location = New System.Drawing.Point(155, 164)
    Me.btnVidiaOff.Name = "btnVidiaOff"
    Me.btnVidiaOff.Size = New System.Drawing.Size(73, 29)
    Me.btnVidiaOff.TabIndex = 574
    Me.btnVidiaOff.Text = "PWM Off"
    Me.btnVidiaOff.UseVisualStyleBackColor = False
    '
    'btnNVoutSend
    '
    Me.btnNVoutSend.BackColor = System.Drawing.Color.DarkKhaki
    Me.btnNVoutSend.Location = New System.Drawing.Point(56, 164)
    Me.btnNVoutSend.Name = "btnNVoutSend"
    Me.btnNVoutSend.Size = New System.Drawing.Size(73, 29)
    Me.btnNVoutSend.TabIndex = 573
    Me.btnNVoutSend.Text = "PWM Send"
    Me.btnNVoutSend.UseVisualStyleBackColor = False
    '
    'nudnVidiaPW
    '
    Me.nudnVidiaPW.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.nudnVidiaPW.Location = New System.Drawing.Point(173, 129)
    Me.nudnVidiaPW.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
    Me.nudnVidiaPW.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
    Me.nudnVidiaPW.Name = "nudnVidiaPW"
    Me.nudnVidiaPW.ReadOnly = True
    Me.nudnVidiaPW.RightToLeft = System.Windows.Forms.RightToLeft.Yes
    Me.nudnVidiaPW.Size = New System.Drawing.Size(55, 22)
    Me.nudnVidiaPW.TabIndex = 571
    Me.nudnVidiaPW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudnVidiaPW.Value = New Decimal(New Integer() {27, 0, 0, 0})
    '
    'lblnVidiaPW
    '
    Me.lblnVidiaPW.AutoSize = True
    Me.lblnVidiaPW.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblnVidiaPW.Location = New System.Drawing.Point(230, 133)
    Me.lblnVidiaPW.Name = "lblnVidiaPW"
    Me.lblnVidiaPW.Size = New System.Drawing.Size(50, 15)
    Me.lblnVidiaPW.TabIndex = 572
    Me.lblnVidiaPW.Text = "3.456 us"
    '
    'nudNVout
    '
    Me.nudNVout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.nudNVout.Location = New System.Drawing.Point(56, 129)
    Me.nudNVout.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
    Me.nudNVout.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
    Me.nudNVout.Name = "nudNVout"
    Me.nudNVout.ReadOnly = True
    Me.nudNVout.RightToLeft = System.Windows.Forms.RightToLeft.Yes
    Me.nudNVout.Size = New System.Drawing.Size(55, 22)
    Me.nudNVout.TabIndex = 569
    Me.nudNVout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudNVout.Value = New Decimal(New Integer() {1, 0, 0, 0})
    '
    'lblNVout
    '
    Me.lblNVout.AutoSize = True
    Me.lblNVout.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblNVout.Location = New System.Drawing.Point(113, 133)
    Me.lblNVout.Name = "lblNVout"
    Me.lblNVout.Size = New System.Drawing.Size(45, 15)
    Me.lblNVout.TabIndex = 570
    Me.lblNVout.Text = "650 mV"
    '
    'GroupBox6
    '
    Me.GroupBox6.Controls.Add(Me.chkOffsetTest)
    Me.GroupBox6.Controls.Add(Me.chk5mV)
    Me.GroupBox6.Controls.Add(Me.chk10mV)
    Me.GroupBox6.Controls.Add(Me.Label88)
    Me.GroupBox6.Controls.Add(Me.nudToPWM)
    Me.GroupBox6.Controls.Add(Me.lblToPWM)
    Me.GroupBox6.Controls.Add(Me.Button5)
    Me.GroupBox6.Controls.Add(Me.nudPwmStepSize)
    Me.GroupBox6.Controls.Add(Me.Label87)
    Me.GroupBox6.Controls.Add(Me.Label80)
    Me.GroupBox6.Controls.Add(Me.nudFromPWM)
    Me.GroupBox6.Controls.Add(Me.lblFromPWM)
    Me.GroupBox6.Location = New System.Drawing.Point(365, 49)
    Me.GroupBox6.Name = "GroupBox6"
    Me.GroupBox6.Size = New System.Drawing.Size(234, 193)
    Me.GroupBox6.TabIndex = 577
    Me.GroupBox6.TabStop = False
    Me.GroupBox6.Text = "nVidia PWM Test"
    '
    'chkOffsetTest
    '
    Me.chkOffsetTest.AutoSize = True
    Me.chkOffsetTest.Location = New System.Drawing.Point(142, 25)
    Me.chkOffsetTest.Name = "chkOffsetTest"
    Me.chkOffsetTest.Size = New System.Drawing.Size(78, 17)
    Me.chkOffsetTest.TabIndex = 571
    Me.chkOffsetTest.Text = "Offset Test"
    Me.chkOffsetTest.UseVisualStyleBackColor = True
    '
    'chk5mV
    '
    Me.chk5mV.AutoSize = True
    Me.chk5mV.Location = New System.Drawing.Point(86, 25)
    Me.chk5mV.Name = "chk5mV"
    Me.chk5mV.Size = New System.Drawing.Size(50, 17)
    Me.chk5mV.TabIndex = 570
    Me.chk5mV.Text = "5 mV"
    Me.chk5mV.UseVisualStyleBackColor = True
    '
    'chk10mV
    '
    Me.chk10mV.AutoSize = True
    Me.chk10mV.Checked = True
    Me.chk10mV.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chk10mV.Location = New System.Drawing.Point(24, 25)
    Me.chk10mV.Name = "chk10mV"
    Me.chk10mV.Size = New System.Drawing.Size(56, 17)
    Me.chk10mV.TabIndex = 569
    Me.chk10mV.Text = "10 mV"
    Me.chk10mV.UseVisualStyleBackColor = True
    '
    'Label88
    '
    Me.Label88.AutoSize = True
    Me.Label88.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label88.Location = New System.Drawing.Point(128, 51)
    Me.Label88.Name = "Label88"
    Me.Label88.Size = New System.Drawing.Size(56, 15)
    Me.Label88.TabIndex = 566
    Me.Label88.Text = "To PWM"
    '
    'nudToPWM
    '
    Me.nudToPWM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.nudToPWM.Location = New System.Drawing.Point(130, 68)
    Me.nudToPWM.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
    Me.nudToPWM.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
    Me.nudToPWM.Name = "nudToPWM"
    Me.nudToPWM.ReadOnly = True
    Me.nudToPWM.RightToLeft = System.Windows.Forms.RightToLeft.Yes
    Me.nudToPWM.Size = New System.Drawing.Size(55, 22)
    Me.nudToPWM.TabIndex = 567
    Me.nudToPWM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudToPWM.Value = New Decimal(New Integer() {3, 0, 0, 0})
    '
    'lblToPWM
    '
    Me.lblToPWM.AutoSize = True
    Me.lblToPWM.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblToPWM.Location = New System.Drawing.Point(187, 72)
    Me.lblToPWM.Name = "lblToPWM"
    Me.lblToPWM.Size = New System.Drawing.Size(35, 15)
    Me.lblToPWM.TabIndex = 568
    Me.lblToPWM.Text = "27 ns"
    '
    'Button5
    '
    Me.Button5.BackColor = System.Drawing.Color.DarkKhaki
    Me.Button5.Location = New System.Drawing.Point(81, 150)
    Me.Button5.Name = "Button5"
    Me.Button5.Size = New System.Drawing.Size(73, 29)
    Me.Button5.TabIndex = 559
    Me.Button5.Text = "Start"
    Me.Button5.UseVisualStyleBackColor = False
    '
    'nudPwmStepSize
    '
    Me.nudPwmStepSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.nudPwmStepSize.Location = New System.Drawing.Point(81, 122)
    Me.nudPwmStepSize.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
    Me.nudPwmStepSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
    Me.nudPwmStepSize.Name = "nudPwmStepSize"
    Me.nudPwmStepSize.RightToLeft = System.Windows.Forms.RightToLeft.Yes
    Me.nudPwmStepSize.Size = New System.Drawing.Size(72, 22)
    Me.nudPwmStepSize.TabIndex = 565
    Me.nudPwmStepSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudPwmStepSize.Value = New Decimal(New Integer() {1, 0, 0, 0})
    '
    'Label87
    '
    Me.Label87.AutoSize = True
    Me.Label87.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label87.Location = New System.Drawing.Point(11, 51)
    Me.Label87.Name = "Label87"
    Me.Label87.Size = New System.Drawing.Size(69, 15)
    Me.Label87.TabIndex = 560
    Me.Label87.Text = "From PWM"
    '
    'Label80
    '
    Me.Label80.AutoSize = True
    Me.Label80.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label80.Location = New System.Drawing.Point(15, 105)
    Me.Label80.Name = "Label80"
    Me.Label80.Size = New System.Drawing.Size(204, 15)
    Me.Label80.TabIndex = 564
    Me.Label80.Text = "PWM Step Size (1 - 127) of Each Test"
    '
    'nudFromPWM
    '
    Me.nudFromPWM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.nudFromPWM.Location = New System.Drawing.Point(19, 68)
    Me.nudFromPWM.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
    Me.nudFromPWM.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
    Me.nudFromPWM.Name = "nudFromPWM"
    Me.nudFromPWM.ReadOnly = True
    Me.nudFromPWM.RightToLeft = System.Windows.Forms.RightToLeft.Yes
    Me.nudFromPWM.Size = New System.Drawing.Size(55, 22)
    Me.nudFromPWM.TabIndex = 561
    Me.nudFromPWM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudFromPWM.Value = New Decimal(New Integer() {3, 0, 0, 0})
    '
    'lblFromPWM
    '
    Me.lblFromPWM.AutoSize = True
    Me.lblFromPWM.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblFromPWM.Location = New System.Drawing.Point(76, 72)
    Me.lblFromPWM.Name = "lblFromPWM"
    Me.lblFromPWM.Size = New System.Drawing.Size(35, 15)
    Me.lblFromPWM.TabIndex = 562
    Me.lblFromPWM.Text = "27 ns"
    '
    'nVidiaPwmEmulator
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(657, 359)
    Me.Controls.Add(Me.GroupBox6)
    Me.Controls.Add(Me.GroupBox7)
    Me.MaximizeBox = False
    Me.Name = "nVidiaPwmEmulator"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "nVidiaPWM"
    Me.GroupBox7.ResumeLayout(False)
    Me.GroupBox7.PerformLayout()
    CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudnVidiaPW, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudNVout, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox6.ResumeLayout(False)
    Me.GroupBox6.PerformLayout()
    CType(Me.nudToPWM, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudPwmStepSize, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudFromPWM, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
  Friend WithEvents Label101 As System.Windows.Forms.Label
  Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label102 As System.Windows.Forms.Label
  Friend WithEvents Label100 As System.Windows.Forms.Label
  Friend WithEvents chkAltVID As System.Windows.Forms.CheckBox
  Friend WithEvents radNV5mV As System.Windows.Forms.RadioButton
  Friend WithEvents radNV10mV As System.Windows.Forms.RadioButton
  Friend WithEvents btnVidiaOff As System.Windows.Forms.Button
  Friend WithEvents btnNVoutSend As System.Windows.Forms.Button
  Friend WithEvents nudnVidiaPW As System.Windows.Forms.NumericUpDown
  Friend WithEvents lblnVidiaPW As System.Windows.Forms.Label
  Friend WithEvents nudNVout As System.Windows.Forms.NumericUpDown
  Friend WithEvents lblNVout As System.Windows.Forms.Label
  Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
  Friend WithEvents chkOffsetTest As System.Windows.Forms.CheckBox
  Friend WithEvents chk5mV As System.Windows.Forms.CheckBox
  Friend WithEvents chk10mV As System.Windows.Forms.CheckBox
  Friend WithEvents Label88 As System.Windows.Forms.Label
  Friend WithEvents nudToPWM As System.Windows.Forms.NumericUpDown
  Friend WithEvents lblToPWM As System.Windows.Forms.Label
  Friend WithEvents Button5 As System.Windows.Forms.Button
  Friend WithEvents nudPwmStepSize As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label87 As System.Windows.Forms.Label
  Friend WithEvents Label80 As System.Windows.Forms.Label
  Friend WithEvents nudFromPWM As System.Windows.Forms.NumericUpDown
  Friend WithEvents lblFromPWM As System.Windows.Forms.Label
End Class
