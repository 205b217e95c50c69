<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SierraBBriveria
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
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SierraBBriveria))
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grpLoopA = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.nudLoopAGamerOffset = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudLoopAGamerVID = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkLoopAEnableGamerPin = New System.Windows.Forms.CheckBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.grpLoopB = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.nudLoopBGamerOffset = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBGamerVID = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkLoopBEnableGamerPin = New System.Windows.Forms.CheckBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnHelp = New System.Windows.Forms.Button()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopA.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudLoopAGamerOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAGamerVID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopB.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudLoopBGamerOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBGamerVID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'grpLoopA
        '
        Me.grpLoopA.BackColor = System.Drawing.Color.Azure
        Me.grpLoopA.Controls.Add(Me.GroupBox1)
        Me.grpLoopA.Controls.Add(Me.chkLoopAEnableGamerPin)
        Me.grpLoopA.ForeColor = System.Drawing.Color.Blue
        Me.grpLoopA.Location = New System.Drawing.Point(12, 12)
        Me.grpLoopA.Name = "grpLoopA"
        Me.grpLoopA.Size = New System.Drawing.Size(281, 147)
        Me.grpLoopA.TabIndex = 0
        Me.grpLoopA.TabStop = False
        Me.grpLoopA.Text = "Loop A"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.nudLoopAGamerOffset)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.nudLoopAGamerVID)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 52)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(250, 78)
        Me.GroupBox1.TabIndex = 61
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Gamer VID/Offset"
        '
        'nudLoopAGamerOffset
        '
        Me.nudLoopAGamerOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAGamerOffset.Location = New System.Drawing.Point(135, 47)
        Me.nudLoopAGamerOffset.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAGamerOffset.Name = "nudLoopAGamerOffset"
        Me.nudLoopAGamerOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAGamerOffset.TabIndex = 3
        Me.nudLoopAGamerOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Lucida Sans", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(45, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 14)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "Gamer Offset"
        '
        'nudLoopAGamerVID
        '
        Me.nudLoopAGamerVID.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAGamerVID.Location = New System.Drawing.Point(135, 21)
        Me.nudLoopAGamerVID.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAGamerVID.Name = "nudLoopAGamerVID"
        Me.nudLoopAGamerVID.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAGamerVID.TabIndex = 2
        Me.nudLoopAGamerVID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(61, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 14)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "Gamer VID"
        '
        'chkLoopAEnableGamerPin
        '
        Me.chkLoopAEnableGamerPin.AutoSize = True
        Me.chkLoopAEnableGamerPin.Checked = True
        Me.chkLoopAEnableGamerPin.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLoopAEnableGamerPin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLoopAEnableGamerPin.Location = New System.Drawing.Point(116, 19)
        Me.chkLoopAEnableGamerPin.Name = "chkLoopAEnableGamerPin"
        Me.chkLoopAEnableGamerPin.Size = New System.Drawing.Size(111, 17)
        Me.chkLoopAEnableGamerPin.TabIndex = 0
        Me.chkLoopAEnableGamerPin.Text = "Enable Gamer Pin"
        Me.chkLoopAEnableGamerPin.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(352, 198)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 59
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(40, 198)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 58
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'grpLoopB
        '
        Me.grpLoopB.BackColor = System.Drawing.Color.Azure
        Me.grpLoopB.Controls.Add(Me.GroupBox2)
        Me.grpLoopB.Controls.Add(Me.chkLoopBEnableGamerPin)
        Me.grpLoopB.ForeColor = System.Drawing.Color.Blue
        Me.grpLoopB.Location = New System.Drawing.Point(299, 12)
        Me.grpLoopB.Name = "grpLoopB"
        Me.grpLoopB.Size = New System.Drawing.Size(273, 147)
        Me.grpLoopB.TabIndex = 1
        Me.grpLoopB.TabStop = False
        Me.grpLoopB.Text = "Loop B"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.nudLoopBGamerOffset)
        Me.GroupBox2.Controls.Add(Me.nudLoopBGamerVID)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 52)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(250, 78)
        Me.GroupBox2.TabIndex = 62
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Gamer VID/Offset"
        '
        'nudLoopBGamerOffset
        '
        Me.nudLoopBGamerOffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBGamerOffset.Location = New System.Drawing.Point(134, 50)
        Me.nudLoopBGamerOffset.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBGamerOffset.Name = "nudLoopBGamerOffset"
        Me.nudLoopBGamerOffset.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBGamerOffset.TabIndex = 3
        Me.nudLoopBGamerOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBGamerVID
        '
        Me.nudLoopBGamerVID.BackColor = System.Drawing.SystemColors.Control
        Me.nudLoopBGamerVID.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBGamerVID.Location = New System.Drawing.Point(134, 24)
        Me.nudLoopBGamerVID.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBGamerVID.Name = "nudLoopBGamerVID"
        Me.nudLoopBGamerVID.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBGamerVID.TabIndex = 2
        Me.nudLoopBGamerVID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Lucida Sans", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(44, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 14)
        Me.Label4.TabIndex = 54
        Me.Label4.Text = "Gamer Offset"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Lucida Sans", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(60, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 14)
        Me.Label5.TabIndex = 52
        Me.Label5.Text = "Gamer VID"
        '
        'chkLoopBEnableGamerPin
        '
        Me.chkLoopBEnableGamerPin.AutoSize = True
        Me.chkLoopBEnableGamerPin.Checked = True
        Me.chkLoopBEnableGamerPin.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLoopBEnableGamerPin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLoopBEnableGamerPin.Location = New System.Drawing.Point(116, 19)
        Me.chkLoopBEnableGamerPin.Name = "chkLoopBEnableGamerPin"
        Me.chkLoopBEnableGamerPin.Size = New System.Drawing.Size(111, 17)
        Me.chkLoopBEnableGamerPin.TabIndex = 0
        Me.chkLoopBEnableGamerPin.Text = "Enable Gamer Pin"
        Me.chkLoopBEnableGamerPin.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(196, 198)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 60
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'WarningProvider
        '
        Me.WarningProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.WarningProvider.ContainerControl = Me
        Me.WarningProvider.Icon = CType(resources.GetObject("WarningProvider.Icon"), System.Drawing.Icon)
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp.BackgroundImage = My.Resources.Resources.HelpFileIcon
        Me.btnHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnHelp.FlatAppearance.BorderSize = 0
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Location = New System.Drawing.Point(463, 191)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(39, 34)
        Me.btnHelp.TabIndex = 903
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'SierraBBriveria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(580, 237)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.grpLoopB)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.grpLoopA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "SierraBBriveria"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SierraB_Briveria"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopA.ResumeLayout(False)
        Me.grpLoopA.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudLoopAGamerOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAGamerVID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopB.ResumeLayout(False)
        Me.grpLoopB.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudLoopBGamerOffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBGamerVID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    Friend WithEvents grpLoopA As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAGamerOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAGamerVID As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents chkLoopAEnableGamerPin As System.Windows.Forms.CheckBox
    Friend WithEvents grpLoopB As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkLoopBEnableGamerPin As System.Windows.Forms.CheckBox
    Friend WithEvents nudLoopBGamerOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBGamerVID As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
End Class
