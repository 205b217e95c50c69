<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TahoeCurrentBalance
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TahoeCurrentBalance))
        Me.tbcTopLevel = New System.Windows.Forms.TabControl()
        Me.tabLoopA = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtLoopABW = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtLoopAZ1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudLoopAKi = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudLoopAKp = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tabLoopB = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtLoopBBW = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtLoopBZ1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nudLoopBKi = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.nudLoopBKp = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.tbcTopLevel.SuspendLayout()
        Me.tabLoopA.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudLoopAKi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAKp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopB.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudLoopBKi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBKp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbcTopLevel
        '
        Me.tbcTopLevel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcTopLevel.Controls.Add(Me.tabLoopA)
        Me.tbcTopLevel.Controls.Add(Me.tabLoopB)
        Me.tbcTopLevel.Location = New System.Drawing.Point(12, 12)
        Me.tbcTopLevel.Name = "tbcTopLevel"
        Me.tbcTopLevel.SelectedIndex = 0
        Me.tbcTopLevel.Size = New System.Drawing.Size(270, 142)
        Me.tbcTopLevel.TabIndex = 0
        '
        'tabLoopA
        '
        Me.tabLoopA.Controls.Add(Me.GroupBox1)
        Me.tabLoopA.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopA.Name = "tabLoopA"
        Me.tabLoopA.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopA.Size = New System.Drawing.Size(262, 116)
        Me.tabLoopA.TabIndex = 0
        Me.tabLoopA.Text = "Loop A"
        Me.tabLoopA.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Azure
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtLoopABW)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtLoopAZ1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.nudLoopAKi)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.nudLoopAKp)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(250, 104)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Current Balance Compensator"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(208, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(26, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "kHz"
        '
        'txtLoopABW
        '
        Me.txtLoopABW.Enabled = False
        Me.txtLoopABW.Location = New System.Drawing.Point(159, 69)
        Me.txtLoopABW.Name = "txtLoopABW"
        Me.txtLoopABW.Size = New System.Drawing.Size(49, 20)
        Me.txtLoopABW.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(133, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "BW"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(93, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "kHz"
        '
        'txtLoopAZ1
        '
        Me.txtLoopAZ1.Enabled = False
        Me.txtLoopAZ1.Location = New System.Drawing.Point(44, 69)
        Me.txtLoopAZ1.Name = "txtLoopAZ1"
        Me.txtLoopAZ1.Size = New System.Drawing.Size(49, 20)
        Me.txtLoopAZ1.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Z1"
        '
        'nudLoopAKi
        '
        Me.nudLoopAKi.Location = New System.Drawing.Point(159, 30)
        Me.nudLoopAKi.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAKi.Name = "nudLoopAKi"
        Me.nudLoopAKi.Size = New System.Drawing.Size(49, 20)
        Me.nudLoopAKi.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(133, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Ki"
        '
        'nudLoopAKp
        '
        Me.nudLoopAKp.Location = New System.Drawing.Point(44, 30)
        Me.nudLoopAKp.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAKp.Name = "nudLoopAKp"
        Me.nudLoopAKp.Size = New System.Drawing.Size(49, 20)
        Me.nudLoopAKp.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Kp"
        '
        'tabLoopB
        '
        Me.tabLoopB.Controls.Add(Me.GroupBox2)
        Me.tabLoopB.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopB.Name = "tabLoopB"
        Me.tabLoopB.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopB.Size = New System.Drawing.Size(262, 116)
        Me.tabLoopB.TabIndex = 1
        Me.tabLoopB.Text = "Loop B"
        Me.tabLoopB.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.Azure
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtLoopBBW)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtLoopBZ1)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.nudLoopBKi)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.nudLoopBKp)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(244, 104)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Current Balance Compensator"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(208, 72)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(26, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "kHz"
        '
        'txtLoopBBW
        '
        Me.txtLoopBBW.Enabled = False
        Me.txtLoopBBW.Location = New System.Drawing.Point(159, 69)
        Me.txtLoopBBW.Name = "txtLoopBBW"
        Me.txtLoopBBW.Size = New System.Drawing.Size(49, 20)
        Me.txtLoopBBW.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(133, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(25, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "BW"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(93, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(26, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "kHz"
        '
        'txtLoopBZ1
        '
        Me.txtLoopBZ1.Enabled = False
        Me.txtLoopBZ1.Location = New System.Drawing.Point(44, 69)
        Me.txtLoopBZ1.Name = "txtLoopBZ1"
        Me.txtLoopBZ1.Size = New System.Drawing.Size(49, 20)
        Me.txtLoopBZ1.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(18, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(20, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Z1"
        '
        'nudLoopBKi
        '
        Me.nudLoopBKi.Location = New System.Drawing.Point(159, 30)
        Me.nudLoopBKi.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBKi.Name = "nudLoopBKi"
        Me.nudLoopBKi.Size = New System.Drawing.Size(49, 20)
        Me.nudLoopBKi.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(133, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Ki"
        '
        'nudLoopBKp
        '
        Me.nudLoopBKp.Location = New System.Drawing.Point(44, 30)
        Me.nudLoopBKp.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBKp.Name = "nudLoopBKp"
        Me.nudLoopBKp.Size = New System.Drawing.Size(49, 20)
        Me.nudLoopBKp.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(18, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(20, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Kp"
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Lucida Sans", 9.0!)
        Me.btnClose.Location = New System.Drawing.Point(181, 172)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Font = New System.Drawing.Font("Lucida Sans", 9.0!)
        Me.btnWrite.Location = New System.Drawing.Point(33, 172)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 7
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider1.ContainerControl = Me
        Me.ErrorProvider1.Icon = CType(resources.GetObject("ErrorProvider1.Icon"), System.Drawing.Icon)
        '
        'WarningProvider
        '
        Me.WarningProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.WarningProvider.ContainerControl = Me
        Me.WarningProvider.Icon = CType(resources.GetObject("WarningProvider.Icon"), System.Drawing.Icon)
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
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(33, 212)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 61
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(181, 212)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 27)
        Me.btnHelp.TabIndex = 65
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'TahoeCurrentBalance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(294, 251)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "TahoeCurrentBalance"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TahoeCurrentBalance"
        Me.tbcTopLevel.ResumeLayout(False)
        Me.tabLoopA.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudLoopAKi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAKp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopB.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudLoopBKi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBKp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbcTopLevel As System.Windows.Forms.TabControl
    Friend WithEvents tabLoopA As System.Windows.Forms.TabPage
    Friend WithEvents tabLoopB As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtLoopABW As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLoopAZ1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAKi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAKp As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBBW As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBZ1 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBKi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBKp As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
End Class
