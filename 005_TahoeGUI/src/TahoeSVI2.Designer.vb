<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TahoeSVI2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TahoeSVI2))
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.cboHeaderSetting = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.grpLoopA = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nudLoopAIccMax = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudLoopADefaultOffset = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudLoopAVotfcDelay = New System.Windows.Forms.NumericUpDown()
        Me.grpLoopB = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nudLoopBIccMax = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudLoopBDefaultOffset = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudLoopBVotfcDelay = New System.Windows.Forms.NumericUpDown()
        Me.chkEnableSVI2 = New System.Windows.Forms.CheckBox()
        Me.chkEnableLanletraOCP = New System.Windows.Forms.CheckBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopA.SuspendLayout()
        CType(Me.nudLoopAIccMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopADefaultOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAVotfcDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopB.SuspendLayout()
        CType(Me.nudLoopBIccMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBDefaultOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBVotfcDelay, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(310, 258)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 52
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(12, 258)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 51
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'cboHeaderSetting
        '
        Me.cboHeaderSetting.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHeaderSetting.FormattingEnabled = True
        Me.cboHeaderSetting.Items.AddRange(New Object() {"Loop A: VDD1, Loop B: VDD2", "Loop A: VDD2, Loop B: VDD1"})
        Me.cboHeaderSetting.Location = New System.Drawing.Point(116, 44)
        Me.cboHeaderSetting.Name = "cboHeaderSetting"
        Me.cboHeaderSetting.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboHeaderSetting.Size = New System.Drawing.Size(220, 21)
        Me.cboHeaderSetting.TabIndex = 1
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(25, 47)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(88, 14)
        Me.Label31.TabIndex = 45
        Me.Label31.Text = "Header Setting"
        '
        'grpLoopA
        '
        Me.grpLoopA.Controls.Add(Me.Label11)
        Me.grpLoopA.Controls.Add(Me.Label12)
        Me.grpLoopA.Controls.Add(Me.nudLoopAIccMax)
        Me.grpLoopA.Controls.Add(Me.Label8)
        Me.grpLoopA.Controls.Add(Me.Label1)
        Me.grpLoopA.Controls.Add(Me.Label3)
        Me.grpLoopA.Controls.Add(Me.nudLoopADefaultOffset)
        Me.grpLoopA.Controls.Add(Me.Label2)
        Me.grpLoopA.Controls.Add(Me.nudLoopAVotfcDelay)
        Me.grpLoopA.ForeColor = System.Drawing.Color.Blue
        Me.grpLoopA.Location = New System.Drawing.Point(12, 115)
        Me.grpLoopA.Name = "grpLoopA"
        Me.grpLoopA.Size = New System.Drawing.Size(228, 119)
        Me.grpLoopA.TabIndex = 3
        Me.grpLoopA.TabStop = False
        Me.grpLoopA.Text = "Loop A"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(200, 82)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(14, 14)
        Me.Label11.TabIndex = 63
        Me.Label11.Text = "A"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(80, 83)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(49, 14)
        Me.Label12.TabIndex = 62
        Me.Label12.Text = "Icc Max"
        '
        'nudLoopAIccMax
        '
        Me.nudLoopAIccMax.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAIccMax.Location = New System.Drawing.Point(131, 80)
        Me.nudLoopAIccMax.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAIccMax.Name = "nudLoopAIccMax"
        Me.nudLoopAIccMax.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAIccMax.TabIndex = 61
        Me.nudLoopAIccMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(199, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 14)
        Me.Label8.TabIndex = 58
        Me.Label8.Text = "mV"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(196, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 14)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "ns"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(17, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 14)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "Default SVI2 Offset"
        '
        'nudLoopADefaultOffset
        '
        Me.nudLoopADefaultOffset.DecimalPlaces = 2
        Me.nudLoopADefaultOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopADefaultOffset.Location = New System.Drawing.Point(130, 50)
        Me.nudLoopADefaultOffset.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopADefaultOffset.Name = "nudLoopADefaultOffset"
        Me.nudLoopADefaultOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopADefaultOffset.TabIndex = 1
        Me.nudLoopADefaultOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(50, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 14)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "VOTFC Delay"
        '
        'nudLoopAVotfcDelay
        '
        Me.nudLoopAVotfcDelay.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAVotfcDelay.Location = New System.Drawing.Point(130, 19)
        Me.nudLoopAVotfcDelay.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAVotfcDelay.Name = "nudLoopAVotfcDelay"
        Me.nudLoopAVotfcDelay.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAVotfcDelay.TabIndex = 0
        Me.nudLoopAVotfcDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grpLoopB
        '
        Me.grpLoopB.Controls.Add(Me.Label9)
        Me.grpLoopB.Controls.Add(Me.Label10)
        Me.grpLoopB.Controls.Add(Me.nudLoopBIccMax)
        Me.grpLoopB.Controls.Add(Me.Label7)
        Me.grpLoopB.Controls.Add(Me.Label6)
        Me.grpLoopB.Controls.Add(Me.Label4)
        Me.grpLoopB.Controls.Add(Me.nudLoopBDefaultOffset)
        Me.grpLoopB.Controls.Add(Me.Label5)
        Me.grpLoopB.Controls.Add(Me.nudLoopBVotfcDelay)
        Me.grpLoopB.ForeColor = System.Drawing.Color.Blue
        Me.grpLoopB.Location = New System.Drawing.Point(246, 115)
        Me.grpLoopB.Name = "grpLoopB"
        Me.grpLoopB.Size = New System.Drawing.Size(224, 119)
        Me.grpLoopB.TabIndex = 4
        Me.grpLoopB.TabStop = False
        Me.grpLoopB.Text = "Loop B"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(199, 82)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(14, 14)
        Me.Label9.TabIndex = 60
        Me.Label9.Text = "A"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(79, 83)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 14)
        Me.Label10.TabIndex = 59
        Me.Label10.Text = "Icc Max"
        '
        'nudLoopBIccMax
        '
        Me.nudLoopBIccMax.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBIccMax.Location = New System.Drawing.Point(130, 80)
        Me.nudLoopBIccMax.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBIccMax.Name = "nudLoopBIccMax"
        Me.nudLoopBIccMax.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBIccMax.TabIndex = 58
        Me.nudLoopBIccMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(199, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 14)
        Me.Label7.TabIndex = 57
        Me.Label7.Text = "mV"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(199, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 14)
        Me.Label6.TabIndex = 56
        Me.Label6.Text = "ns"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(17, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 14)
        Me.Label4.TabIndex = 54
        Me.Label4.Text = "Default SVI2 Offset"
        '
        'nudLoopBDefaultOffset
        '
        Me.nudLoopBDefaultOffset.DecimalPlaces = 2
        Me.nudLoopBDefaultOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBDefaultOffset.Location = New System.Drawing.Point(130, 50)
        Me.nudLoopBDefaultOffset.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBDefaultOffset.Name = "nudLoopBDefaultOffset"
        Me.nudLoopBDefaultOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBDefaultOffset.TabIndex = 1
        Me.nudLoopBDefaultOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(50, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 14)
        Me.Label5.TabIndex = 52
        Me.Label5.Text = "VOTFC Delay"
        '
        'nudLoopBVotfcDelay
        '
        Me.nudLoopBVotfcDelay.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBVotfcDelay.Location = New System.Drawing.Point(130, 19)
        Me.nudLoopBVotfcDelay.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBVotfcDelay.Name = "nudLoopBVotfcDelay"
        Me.nudLoopBVotfcDelay.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBVotfcDelay.TabIndex = 0
        Me.nudLoopBVotfcDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkEnableSVI2
        '
        Me.chkEnableSVI2.AutoSize = True
        Me.chkEnableSVI2.Checked = True
        Me.chkEnableSVI2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnableSVI2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnableSVI2.Location = New System.Drawing.Point(116, 12)
        Me.chkEnableSVI2.Name = "chkEnableSVI2"
        Me.chkEnableSVI2.Size = New System.Drawing.Size(129, 17)
        Me.chkEnableSVI2.TabIndex = 0
        Me.chkEnableSVI2.Text = "Enable SVI2 Function"
        Me.chkEnableSVI2.UseVisualStyleBackColor = True
        '
        'chkEnableLanletraOCP
        '
        Me.chkEnableLanletraOCP.AutoSize = True
        Me.chkEnableLanletraOCP.Checked = True
        Me.chkEnableLanletraOCP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnableLanletraOCP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnableLanletraOCP.Location = New System.Drawing.Point(116, 81)
        Me.chkEnableLanletraOCP.Name = "chkEnableLanletraOCP"
        Me.chkEnableLanletraOCP.Size = New System.Drawing.Size(111, 17)
        Me.chkEnableLanletraOCP.TabIndex = 2
        Me.chkEnableLanletraOCP.Text = "Enable LANLETRA OCP"
        Me.chkEnableLanletraOCP.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(158, 258)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 61
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(395, 258)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 27)
        Me.btnHelp.TabIndex = 66
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'TahoeSVI2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(482, 304)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.chkEnableLanletraOCP)
        Me.Controls.Add(Me.chkEnableSVI2)
        Me.Controls.Add(Me.grpLoopB)
        Me.Controls.Add(Me.grpLoopA)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.cboHeaderSetting)
        Me.Controls.Add(Me.Label31)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "TahoeSVI2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tahoe_SVI2"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopA.ResumeLayout(False)
        Me.grpLoopA.PerformLayout()
        CType(Me.nudLoopAIccMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopADefaultOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAVotfcDelay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopB.ResumeLayout(False)
        Me.grpLoopB.PerformLayout()
        CType(Me.nudLoopBIccMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBDefaultOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBVotfcDelay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents cboHeaderSetting As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents grpLoopB As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBDefaultOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBVotfcDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpLoopA As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudLoopADefaultOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAVotfcDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkEnableLanletraOCP As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableSVI2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBIccMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAIccMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnHelp As System.Windows.Forms.Button
End Class
