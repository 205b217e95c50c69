<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TahoePWM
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TahoePWM))
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.chkEnablePWM = New System.Windows.Forms.CheckBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.cboDynamicVoltageControl = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudVoutDC0 = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudVoutDC100 = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudLoopBVboot = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudLoopAVboot = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboVidControlType = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboVbootSelection = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.cboVidTable = New System.Windows.Forms.ComboBox()
        Me.lblLoopAVIDTable = New System.Windows.Forms.Label()
        Me.btnHelp = New System.Windows.Forms.Button()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVoutDC0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVoutDC100, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBVboot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAVboot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider1.ContainerControl = Me
        Me.ErrorProvider1.Icon = CType(resources.GetObject("ErrorProvider1.Icon"), System.Drawing.Icon)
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
        'chkEnablePWM
        '
        Me.chkEnablePWM.AutoSize = True
        Me.chkEnablePWM.Checked = True
        Me.chkEnablePWM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnablePWM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnablePWM.Location = New System.Drawing.Point(104, 21)
        Me.chkEnablePWM.Name = "chkEnablePWM"
        Me.chkEnablePWM.Size = New System.Drawing.Size(154, 17)
        Me.chkEnablePWM.TabIndex = 0
        Me.chkEnablePWM.Text = "Enable PWM-VID Function"
        Me.chkEnablePWM.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(425, 183)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 9
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(39, 183)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 8
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'cboDynamicVoltageControl
        '
        Me.cboDynamicVoltageControl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDynamicVoltageControl.FormattingEnabled = True
        Me.cboDynamicVoltageControl.Items.AddRange(New Object() {"Disabled", "Enabled"})
        Me.cboDynamicVoltageControl.Location = New System.Drawing.Point(164, 45)
        Me.cboDynamicVoltageControl.Name = "cboDynamicVoltageControl"
        Me.cboDynamicVoltageControl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDynamicVoltageControl.Size = New System.Drawing.Size(118, 21)
        Me.cboDynamicVoltageControl.TabIndex = 1
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(21, 48)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(141, 14)
        Me.Label31.TabIndex = 58
        Me.Label31.Text = "Dynamic Voltage Control"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(326, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 14)
        Me.Label3.TabIndex = 67
        Me.Label3.Text = "Vout (duty Cycle = 0%)"
        '
        'nudVoutDC0
        '
        Me.nudVoutDC0.DecimalPlaces = 5
        Me.nudVoutDC0.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudVoutDC0.Location = New System.Drawing.Point(456, 68)
        Me.nudVoutDC0.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudVoutDC0.Name = "nudVoutDC0"
        Me.nudVoutDC0.Size = New System.Drawing.Size(74, 20)
        Me.nudVoutDC0.TabIndex = 5
        Me.nudVoutDC0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(312, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(142, 14)
        Me.Label2.TabIndex = 65
        Me.Label2.Text = "Vout (duty Cycle = 100%)"
        '
        'nudVoutDC100
        '
        Me.nudVoutDC100.DecimalPlaces = 5
        Me.nudVoutDC100.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudVoutDC100.Location = New System.Drawing.Point(456, 42)
        Me.nudVoutDC100.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudVoutDC100.Name = "nudVoutDC100"
        Me.nudVoutDC100.Size = New System.Drawing.Size(74, 20)
        Me.nudVoutDC100.TabIndex = 4
        Me.nudVoutDC100.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(375, 132)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 14)
        Me.Label1.TabIndex = 71
        Me.Label1.Text = "Loop B Vboot"
        '
        'nudLoopBVboot
        '
        Me.nudLoopBVboot.DecimalPlaces = 5
        Me.nudLoopBVboot.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBVboot.Increment = New Decimal(New Integer() {5, 0, 0, 196608})
        Me.nudLoopBVboot.Location = New System.Drawing.Point(456, 129)
        Me.nudLoopBVboot.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBVboot.Name = "nudLoopBVboot"
        Me.nudLoopBVboot.Size = New System.Drawing.Size(74, 20)
        Me.nudLoopBVboot.TabIndex = 0
        Me.nudLoopBVboot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(375, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 14)
        Me.Label4.TabIndex = 69
        Me.Label4.Text = "Loop A Vboot"
        '
        'nudLoopAVboot
        '
        Me.nudLoopAVboot.DecimalPlaces = 5
        Me.nudLoopAVboot.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAVboot.Increment = New Decimal(New Integer() {5, 0, 0, 196608})
        Me.nudLoopAVboot.Location = New System.Drawing.Point(456, 99)
        Me.nudLoopAVboot.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAVboot.Name = "nudLoopAVboot"
        Me.nudLoopAVboot.Size = New System.Drawing.Size(74, 20)
        Me.nudLoopAVboot.TabIndex = 6
        Me.nudLoopAVboot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(532, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(14, 14)
        Me.Label5.TabIndex = 72
        Me.Label5.Text = "V"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(532, 102)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 14)
        Me.Label6.TabIndex = 73
        Me.Label6.Text = "V"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(532, 132)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(14, 14)
        Me.Label7.TabIndex = 74
        Me.Label7.Text = "V"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(532, 71)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(14, 14)
        Me.Label8.TabIndex = 75
        Me.Label8.Text = "V"
        '
        'cboVidControlType
        '
        Me.cboVidControlType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVidControlType.FormattingEnabled = True
        Me.cboVidControlType.Items.AddRange(New Object() {"Analog", "Digital"})
        Me.cboVidControlType.Location = New System.Drawing.Point(164, 99)
        Me.cboVidControlType.Name = "cboVidControlType"
        Me.cboVidControlType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboVidControlType.Size = New System.Drawing.Size(118, 21)
        Me.cboVidControlType.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(36, 102)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(126, 14)
        Me.Label9.TabIndex = 76
        Me.Label9.Text = "PWM VID Control Type"
        '
        'cboVbootSelection
        '
        Me.cboVbootSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVbootSelection.FormattingEnabled = True
        Me.cboVbootSelection.Items.AddRange(New Object() {"Vboot", "PWM VID Voltage"})
        Me.cboVbootSelection.Location = New System.Drawing.Point(164, 72)
        Me.cboVbootSelection.Name = "cboVbootSelection"
        Me.cboVbootSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboVbootSelection.Size = New System.Drawing.Size(118, 21)
        Me.cboVbootSelection.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(68, 75)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(94, 14)
        Me.Label10.TabIndex = 78
        Me.Label10.Text = "Vboot Selection"
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(207, 183)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 79
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'cboVidTable
        '
        Me.cboVidTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVidTable.FormattingEnabled = True
        Me.cboVidTable.Items.AddRange(New Object() {"5mV", "6.25mV", "10mV"})
        Me.cboVidTable.Location = New System.Drawing.Point(164, 129)
        Me.cboVidTable.Name = "cboVidTable"
        Me.cboVidTable.Size = New System.Drawing.Size(118, 21)
        Me.cboVidTable.TabIndex = 80
        '
        'lblLoopAVIDTable
        '
        Me.lblLoopAVIDTable.AutoSize = True
        Me.lblLoopAVIDTable.Location = New System.Drawing.Point(107, 133)
        Me.lblLoopAVIDTable.Name = "lblLoopAVIDTable"
        Me.lblLoopAVIDTable.Size = New System.Drawing.Size(55, 13)
        Me.lblLoopAVIDTable.TabIndex = 81
        Me.lblLoopAVIDTable.Text = "VID Table"
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(525, 183)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 27)
        Me.btnHelp.TabIndex = 82
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'TahoePWM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Azure
        Me.ClientSize = New System.Drawing.Size(638, 234)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cboVidTable)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblLoopAVIDTable)
        Me.Controls.Add(Me.nudLoopBVboot)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.cboVbootSelection)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cboVidControlType)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.nudLoopAVboot)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nudVoutDC0)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nudVoutDC100)
        Me.Controls.Add(Me.chkEnablePWM)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.cboDynamicVoltageControl)
        Me.Controls.Add(Me.Label31)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "TahoePWM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tahoe_PWM"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVoutDC0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVoutDC100, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBVboot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAVboot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    Friend WithEvents chkEnablePWM As System.Windows.Forms.CheckBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents cboDynamicVoltageControl As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBVboot As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAVboot As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudVoutDC0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudVoutDC100 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboVbootSelection As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboVidControlType As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents cboVidTable As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopAVIDTable As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
End Class
