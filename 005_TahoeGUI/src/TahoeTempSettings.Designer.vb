<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TahoeTempSettings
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TahoeTempSettings))
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.nudLoopBOtpShutdown = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudLoopAOtpShutdown = New System.Windows.Forms.NumericUpDown()
        Me.cboShutdownResponse = New System.Windows.Forms.ComboBox()
        Me.lblLoopBFsw = New System.Windows.Forms.Label()
        Me.nudLoopBTempOffset = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBPS1State = New System.Windows.Forms.Label()
        Me.nudLoopATempOffset = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBPS0State = New System.Windows.Forms.Label()
        Me.cboLoopBTempSource = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboLoopATempSource = New System.Windows.Forms.ComboBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.nudLoopBVRHOT = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopAVRHOT = New System.Windows.Forms.NumericUpDown()
        Me.grpLoopA = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.grpLoopB = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnThermalNTC = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        CType(Me.nudLoopBOtpShutdown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAOtpShutdown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBTempOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopATempOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBVRHOT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAVRHOT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopA.SuspendLayout()
        Me.grpLoopB.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(227, 138)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 15)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "°C"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(37, 138)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(125, 15)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "VR_HOT (Temp Alert)"
        '
        'nudLoopBOtpShutdown
        '
        Me.nudLoopBOtpShutdown.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopBOtpShutdown.Location = New System.Drawing.Point(164, 108)
        Me.nudLoopBOtpShutdown.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudLoopBOtpShutdown.Name = "nudLoopBOtpShutdown"
        Me.nudLoopBOtpShutdown.Size = New System.Drawing.Size(61, 22)
        Me.nudLoopBOtpShutdown.TabIndex = 2
        Me.nudLoopBOtpShutdown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBOtpShutdown.Value = New Decimal(New Integer() {135, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(69, 112)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 15)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "OTP Shutdown"
        '
        'nudLoopAOtpShutdown
        '
        Me.nudLoopAOtpShutdown.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopAOtpShutdown.Location = New System.Drawing.Point(160, 108)
        Me.nudLoopAOtpShutdown.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudLoopAOtpShutdown.Name = "nudLoopAOtpShutdown"
        Me.nudLoopAOtpShutdown.Size = New System.Drawing.Size(61, 22)
        Me.nudLoopAOtpShutdown.TabIndex = 2
        Me.nudLoopAOtpShutdown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAOtpShutdown.Value = New Decimal(New Integer() {135, 0, 0, 0})
        '
        'cboShutdownResponse
        '
        Me.cboShutdownResponse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShutdownResponse.FormattingEnabled = True
        Me.cboShutdownResponse.Items.AddRange(New Object() {"Ignore", "Hiccup", "Latch"})
        Me.cboShutdownResponse.Location = New System.Drawing.Point(168, 12)
        Me.cboShutdownResponse.Name = "cboShutdownResponse"
        Me.cboShutdownResponse.Size = New System.Drawing.Size(81, 23)
        Me.cboShutdownResponse.TabIndex = 0
        '
        'lblLoopBFsw
        '
        Me.lblLoopBFsw.AutoSize = True
        Me.lblLoopBFsw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBFsw.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBFsw.Location = New System.Drawing.Point(49, 16)
        Me.lblLoopBFsw.Name = "lblLoopBFsw"
        Me.lblLoopBFsw.Size = New System.Drawing.Size(116, 15)
        Me.lblLoopBFsw.TabIndex = 17
        Me.lblLoopBFsw.Text = "Shutdown response"
        '
        'nudLoopBTempOffset
        '
        Me.nudLoopBTempOffset.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopBTempOffset.DecimalPlaces = 2
        Me.nudLoopBTempOffset.Location = New System.Drawing.Point(164, 81)
        Me.nudLoopBTempOffset.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoopBTempOffset.Name = "nudLoopBTempOffset"
        Me.nudLoopBTempOffset.Size = New System.Drawing.Size(61, 22)
        Me.nudLoopBTempOffset.TabIndex = 1
        Me.nudLoopBTempOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBTempOffset.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblLoopBPS1State
        '
        Me.lblLoopBPS1State.AutoSize = True
        Me.lblLoopBPS1State.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPS1State.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBPS1State.Location = New System.Drawing.Point(88, 83)
        Me.lblLoopBPS1State.Name = "lblLoopBPS1State"
        Me.lblLoopBPS1State.Size = New System.Drawing.Size(73, 15)
        Me.lblLoopBPS1State.TabIndex = 4
        Me.lblLoopBPS1State.Text = "Temp Offset"
        '
        'nudLoopATempOffset
        '
        Me.nudLoopATempOffset.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopATempOffset.DecimalPlaces = 2
        Me.nudLoopATempOffset.Location = New System.Drawing.Point(160, 81)
        Me.nudLoopATempOffset.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudLoopATempOffset.Name = "nudLoopATempOffset"
        Me.nudLoopATempOffset.Size = New System.Drawing.Size(61, 22)
        Me.nudLoopATempOffset.TabIndex = 1
        Me.nudLoopATempOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopATempOffset.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblLoopBPS0State
        '
        Me.lblLoopBPS0State.AutoSize = True
        Me.lblLoopBPS0State.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBPS0State.ForeColor = System.Drawing.Color.Black
        Me.lblLoopBPS0State.Location = New System.Drawing.Point(84, 85)
        Me.lblLoopBPS0State.Name = "lblLoopBPS0State"
        Me.lblLoopBPS0State.Size = New System.Drawing.Size(73, 15)
        Me.lblLoopBPS0State.TabIndex = 2
        Me.lblLoopBPS0State.Text = "Temp Offset"
        '
        'cboLoopBTempSource
        '
        Me.cboLoopBTempSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBTempSource.FormattingEnabled = True
        Me.cboLoopBTempSource.Items.AddRange(New Object() {"BTSEN with NTC", "BTSEN with Integrated Tsense", "Disabled", "Follow Loop A"})
        Me.cboLoopBTempSource.Location = New System.Drawing.Point(30, 46)
        Me.cboLoopBTempSource.Name = "cboLoopBTempSource"
        Me.cboLoopBTempSource.Size = New System.Drawing.Size(195, 23)
        Me.cboLoopBTempSource.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(39, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 15)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Temp Source"
        '
        'cboLoopATempSource
        '
        Me.cboLoopATempSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopATempSource.FormattingEnabled = True
        Me.cboLoopATempSource.Items.AddRange(New Object() {"ATSEN with NTC", "ATSEN with Integrated Tsense", "Disabled"})
        Me.cboLoopATempSource.Location = New System.Drawing.Point(26, 46)
        Me.cboLoopATempSource.Name = "cboLoopATempSource"
        Me.cboLoopATempSource.Size = New System.Drawing.Size(195, 23)
        Me.cboLoopATempSource.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(351, 236)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Enabled = False
        Me.btnWrite.Location = New System.Drawing.Point(47, 236)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 3
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'tmrErrorProvider
        '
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
        'errWriteButton
        '
        Me.errWriteButton.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errWriteButton.ContainerControl = Me
        Me.errWriteButton.Icon = CType(resources.GetObject("errWriteButton.Icon"), System.Drawing.Icon)
        '
        'nudLoopBVRHOT
        '
        Me.nudLoopBVRHOT.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopBVRHOT.Location = New System.Drawing.Point(164, 136)
        Me.nudLoopBVRHOT.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudLoopBVRHOT.Name = "nudLoopBVRHOT"
        Me.nudLoopBVRHOT.Size = New System.Drawing.Size(61, 22)
        Me.nudLoopBVRHOT.TabIndex = 3
        Me.nudLoopBVRHOT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBVRHOT.Value = New Decimal(New Integer() {135, 0, 0, 0})
        '
        'nudLoopAVRHOT
        '
        Me.nudLoopAVRHOT.BackColor = System.Drawing.SystemColors.Window
        Me.nudLoopAVRHOT.Location = New System.Drawing.Point(160, 136)
        Me.nudLoopAVRHOT.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudLoopAVRHOT.Name = "nudLoopAVRHOT"
        Me.nudLoopAVRHOT.Size = New System.Drawing.Size(61, 22)
        Me.nudLoopAVRHOT.TabIndex = 3
        Me.nudLoopAVRHOT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAVRHOT.Value = New Decimal(New Integer() {135, 0, 0, 0})
        '
        'grpLoopA
        '
        Me.grpLoopA.Controls.Add(Me.Label4)
        Me.grpLoopA.Controls.Add(Me.Label9)
        Me.grpLoopA.Controls.Add(Me.cboLoopATempSource)
        Me.grpLoopA.Controls.Add(Me.lblLoopBPS0State)
        Me.grpLoopA.Controls.Add(Me.nudLoopATempOffset)
        Me.grpLoopA.Controls.Add(Me.Label12)
        Me.grpLoopA.Controls.Add(Me.Label13)
        Me.grpLoopA.Controls.Add(Me.Label7)
        Me.grpLoopA.Controls.Add(Me.nudLoopAVRHOT)
        Me.grpLoopA.Controls.Add(Me.nudLoopAOtpShutdown)
        Me.grpLoopA.ForeColor = System.Drawing.Color.Blue
        Me.grpLoopA.Location = New System.Drawing.Point(11, 41)
        Me.grpLoopA.Name = "grpLoopA"
        Me.grpLoopA.Size = New System.Drawing.Size(267, 172)
        Me.grpLoopA.TabIndex = 1
        Me.grpLoopA.TabStop = False
        Me.grpLoopA.Text = "Loop A"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(27, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 15)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Temp Source"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(224, 112)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(20, 15)
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "°C"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(223, 140)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(20, 15)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "°C"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(33, 140)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(125, 15)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "VR_HOT (Temp Alert)"
        '
        'grpLoopB
        '
        Me.grpLoopB.Controls.Add(Me.Label10)
        Me.grpLoopB.Controls.Add(Me.Label14)
        Me.grpLoopB.Controls.Add(Me.cboLoopBTempSource)
        Me.grpLoopB.Controls.Add(Me.nudLoopBTempOffset)
        Me.grpLoopB.Controls.Add(Me.lblLoopBPS1State)
        Me.grpLoopB.Controls.Add(Me.Label1)
        Me.grpLoopB.Controls.Add(Me.nudLoopBOtpShutdown)
        Me.grpLoopB.Controls.Add(Me.nudLoopBVRHOT)
        Me.grpLoopB.Controls.Add(Me.Label8)
        Me.grpLoopB.Controls.Add(Me.Label11)
        Me.grpLoopB.ForeColor = System.Drawing.Color.Blue
        Me.grpLoopB.Location = New System.Drawing.Point(301, 41)
        Me.grpLoopB.Name = "grpLoopB"
        Me.grpLoopB.Size = New System.Drawing.Size(274, 172)
        Me.grpLoopB.TabIndex = 2
        Me.grpLoopB.TabStop = False
        Me.grpLoopB.Text = "Loop B"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(227, 112)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(20, 15)
        Me.Label10.TabIndex = 32
        Me.Label10.Text = "°C"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(73, 112)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(89, 15)
        Me.Label14.TabIndex = 31
        Me.Label14.Text = "OTP Shutdown"
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(199, 236)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 62
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnThermalNTC
        '
        Me.btnThermalNTC.Location = New System.Drawing.Point(427, 10)
        Me.btnThermalNTC.Name = "btnThermalNTC"
        Me.btnThermalNTC.Size = New System.Drawing.Size(134, 25)
        Me.btnThermalNTC.TabIndex = 63
        Me.btnThermalNTC.Text = "Custom NTC Design"
        Me.btnThermalNTC.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(458, 236)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 27)
        Me.btnHelp.TabIndex = 64
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'TahoeTempSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Azure
        Me.ClientSize = New System.Drawing.Size(583, 283)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnThermalNTC)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.grpLoopB)
        Me.Controls.Add(Me.grpLoopA)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.cboShutdownResponse)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.lblLoopBFsw)
        Me.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "TahoeTempSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Temp Settings"
        CType(Me.nudLoopBOtpShutdown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAOtpShutdown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBTempOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopATempOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBVRHOT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAVRHOT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopA.ResumeLayout(False)
        Me.grpLoopA.PerformLayout()
        Me.grpLoopB.ResumeLayout(False)
        Me.grpLoopB.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblLoopBFsw As System.Windows.Forms.Label
    Friend WithEvents nudLoopBTempOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBPS1State As System.Windows.Forms.Label
    Friend WithEvents nudLoopATempOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBPS0State As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents cboShutdownResponse As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoopATempSource As System.Windows.Forms.ComboBox
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBOtpShutdown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAOtpShutdown As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboLoopBTempSource As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBVRHOT As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopAVRHOT As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpLoopB As System.Windows.Forms.GroupBox
    Friend WithEvents grpLoopA As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnThermalNTC As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
End Class
