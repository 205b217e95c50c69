<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MalibuR1InputSettings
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
        Me.grpVinSense = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.nudVinOff = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboVinOvpResponse = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudVinOVP = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudVinOn = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboVinSource = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboIinSenseMode = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboIinRsense = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudIinOffset = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nudIinSenseGain = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudMaxInputPower = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.cboInputSense = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.grpVinSense.SuspendLayout()
        CType(Me.nudVinOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVinOVP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVinOn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudIinOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIinSenseGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMaxInputPower, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpVinSense
        '
        Me.grpVinSense.BackColor = System.Drawing.Color.White
        Me.grpVinSense.Controls.Add(Me.Label14)
        Me.grpVinSense.Controls.Add(Me.nudVinOff)
        Me.grpVinSense.Controls.Add(Me.Label15)
        Me.grpVinSense.Controls.Add(Me.Label13)
        Me.grpVinSense.Controls.Add(Me.Label11)
        Me.grpVinSense.Controls.Add(Me.cboVinOvpResponse)
        Me.grpVinSense.Controls.Add(Me.Label4)
        Me.grpVinSense.Controls.Add(Me.nudVinOVP)
        Me.grpVinSense.Controls.Add(Me.Label3)
        Me.grpVinSense.Controls.Add(Me.nudVinOn)
        Me.grpVinSense.Controls.Add(Me.Label2)
        Me.grpVinSense.Controls.Add(Me.cboVinSource)
        Me.grpVinSense.Controls.Add(Me.Label1)
        Me.grpVinSense.Location = New System.Drawing.Point(12, 12)
        Me.grpVinSense.Name = "grpVinSense"
        Me.grpVinSense.Size = New System.Drawing.Size(256, 191)
        Me.grpVinSense.TabIndex = 1198
        Me.grpVinSense.TabStop = False
        Me.grpVinSense.Text = "Vin Sense"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(168, 94)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(14, 15)
        Me.Label14.TabIndex = 1219
        Me.Label14.Text = "V"
        '
        'nudVinOff
        '
        Me.nudVinOff.DecimalPlaces = 1
        Me.nudVinOff.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudVinOff.Location = New System.Drawing.Point(85, 92)
        Me.nudVinOff.Maximum = New Decimal(New Integer() {315, 0, 0, 65536})
        Me.nudVinOff.Name = "nudVinOff"
        Me.nudVinOff.Size = New System.Drawing.Size(80, 20)
        Me.nudVinOff.TabIndex = 1217
        Me.nudVinOff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(43, 96)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(39, 13)
        Me.Label15.TabIndex = 1218
        Me.Label15.Text = "Vin Off"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(169, 130)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(14, 15)
        Me.Label13.TabIndex = 1216
        Me.Label13.Text = "V"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(168, 60)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(14, 15)
        Me.Label11.TabIndex = 1215
        Me.Label11.Text = "V"
        '
        'cboVinOvpResponse
        '
        Me.cboVinOvpResponse.FormattingEnabled = True
        Me.cboVinOvpResponse.Items.AddRange(New Object() {"Ignore", "Shutdown"})
        Me.cboVinOvpResponse.Location = New System.Drawing.Point(115, 160)
        Me.cboVinOvpResponse.Name = "cboVinOvpResponse"
        Me.cboVinOvpResponse.Size = New System.Drawing.Size(121, 21)
        Me.cboVinOvpResponse.TabIndex = 1207
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 164)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 13)
        Me.Label4.TabIndex = 1206
        Me.Label4.Text = "Vin OVP Response"
        '
        'nudVinOVP
        '
        Me.nudVinOVP.DecimalPlaces = 2
        Me.nudVinOVP.Increment = New Decimal(New Integer() {625, 0, 0, 262144})
        Me.nudVinOVP.Location = New System.Drawing.Point(85, 127)
        Me.nudVinOVP.Maximum = New Decimal(New Integer() {639375, 0, 0, 262144})
        Me.nudVinOVP.Name = "nudVinOVP"
        Me.nudVinOVP.Size = New System.Drawing.Size(80, 20)
        Me.nudVinOVP.TabIndex = 1204
        Me.nudVinOVP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(35, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 1205
        Me.Label3.Text = "Vin OVP"
        '
        'nudVinOn
        '
        Me.nudVinOn.DecimalPlaces = 1
        Me.nudVinOn.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudVinOn.Location = New System.Drawing.Point(85, 58)
        Me.nudVinOn.Maximum = New Decimal(New Integer() {315, 0, 0, 65536})
        Me.nudVinOn.Name = "nudVinOn"
        Me.nudVinOn.Size = New System.Drawing.Size(80, 20)
        Me.nudVinOn.TabIndex = 1201
        Me.nudVinOn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(43, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 1203
        Me.Label2.Text = "Vin On"
        '
        'cboVinSource
        '
        Me.cboVinSource.FormattingEnabled = True
        Me.cboVinSource.Items.AddRange(New Object() {"VIN(0)", "Fixed 12V VIN(1)"})
        Me.cboVinSource.Location = New System.Drawing.Point(85, 23)
        Me.cboVinSource.Name = "cboVinSource"
        Me.cboVinSource.Size = New System.Drawing.Size(121, 21)
        Me.cboVinSource.TabIndex = 1202
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 1200
        Me.Label1.Text = "Vin Source"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.cboIinSenseMode)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.cboIinRsense)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.nudIinOffset)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.nudIinSenseGain)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(291, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(245, 177)
        Me.GroupBox1.TabIndex = 1199
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Iin Sense and Input Power"
        '
        'cboIinSenseMode
        '
        Me.cboIinSenseMode.FormattingEnabled = True
        Me.cboIinSenseMode.Items.AddRange(New Object() {"Calculated", "External R-sense", "Calculated + External R-sense", ""})
        Me.cboIinSenseMode.Location = New System.Drawing.Point(97, 28)
        Me.cboIinSenseMode.Name = "cboIinSenseMode"
        Me.cboIinSenseMode.Size = New System.Drawing.Size(131, 21)
        Me.cboIinSenseMode.TabIndex = 1204
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(14, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 13)
        Me.Label8.TabIndex = 1203
        Me.Label8.Text = "Iin Sense Mode"
        '
        'cboIinRsense
        '
        Me.cboIinRsense.FormattingEnabled = True
        Me.cboIinRsense.Items.AddRange(New Object() {"0.2 mΩ ", "0.5 mΩ", "1 mΩ", "2 mΩ", "3 mΩ", "4 mΩ", "5 mΩ", "6 mΩ", "7 mΩ", "8 mΩ", "9 mΩ", "10 mΩ"})
        Me.cboIinRsense.Location = New System.Drawing.Point(97, 136)
        Me.cboIinRsense.Name = "cboIinRsense"
        Me.cboIinRsense.Size = New System.Drawing.Size(131, 21)
        Me.cboIinRsense.TabIndex = 1213
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(38, 139)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 1212
        Me.Label5.Text = "Iin Rsense"
        '
        'nudIinOffset
        '
        Me.nudIinOffset.Location = New System.Drawing.Point(97, 100)
        Me.nudIinOffset.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.nudIinOffset.Minimum = New Decimal(New Integer() {32, 0, 0, -2147483648})
        Me.nudIinOffset.Name = "nudIinOffset"
        Me.nudIinOffset.Size = New System.Drawing.Size(131, 20)
        Me.nudIinOffset.TabIndex = 1210
        Me.nudIinOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(45, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 13)
        Me.Label6.TabIndex = 1211
        Me.Label6.Text = "Iin Offset"
        '
        'nudIinSenseGain
        '
        Me.nudIinSenseGain.Location = New System.Drawing.Point(97, 64)
        Me.nudIinSenseGain.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudIinSenseGain.Name = "nudIinSenseGain"
        Me.nudIinSenseGain.Size = New System.Drawing.Size(131, 20)
        Me.nudIinSenseGain.TabIndex = 1208
        Me.nudIinSenseGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 67)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 13)
        Me.Label7.TabIndex = 1209
        Me.Label7.Text = "Iin Sense Gain"
        '
        'nudMaxInputPower
        '
        Me.nudMaxInputPower.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudMaxInputPower.Location = New System.Drawing.Point(359, 219)
        Me.nudMaxInputPower.Maximum = New Decimal(New Integer() {510, 0, 0, 0})
        Me.nudMaxInputPower.Name = "nudMaxInputPower"
        Me.nudMaxInputPower.Size = New System.Drawing.Size(120, 20)
        Me.nudMaxInputPower.TabIndex = 1212
        Me.nudMaxInputPower.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(335, 200)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(165, 13)
        Me.Label9.TabIndex = 1213
        Me.Label9.Text = "Input Power Protection Threshold"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(482, 221)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(18, 15)
        Me.Label12.TabIndex = 1214
        Me.Label12.Text = "W"
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(28, 260)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(100, 27)
        Me.btnWrite.TabIndex = 1217
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(433, 260)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 1216
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(182, 260)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(102, 27)
        Me.btnRefresh.TabIndex = 1215
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'cboInputSense
        '
        Me.cboInputSense.FormattingEnabled = True
        Me.cboInputSense.Items.AddRange(New Object() {"Enable", "Disable"})
        Me.cboInputSense.Location = New System.Drawing.Point(125, 219)
        Me.cboInputSense.Name = "cboInputSense"
        Me.cboInputSense.Size = New System.Drawing.Size(121, 21)
        Me.cboInputSense.TabIndex = 1219
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 223)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 13)
        Me.Label10.TabIndex = 1218
        Me.Label10.Text = "Input Sense Circuitry"
        '
        'MalibuR1InputSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Azure
        Me.ClientSize = New System.Drawing.Size(549, 309)
        Me.Controls.Add(Me.cboInputSense)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.nudMaxInputPower)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpVinSense)
        Me.Name = "MalibuR1InputSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MalibuR1InputSettings"
        Me.grpVinSense.ResumeLayout(False)
        Me.grpVinSense.PerformLayout()
        CType(Me.nudVinOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVinOVP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVinOn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudIinOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIinSenseGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMaxInputPower, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpVinSense As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudVinOn As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboVinSource As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboVinOvpResponse As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudVinOVP As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboIinSenseMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboIinRsense As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudIinOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudIinSenseGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudMaxInputPower As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents cboInputSense As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents nudVinOff As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
End Class
