<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class i2cBusForm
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
        Me.btnScanSMBus = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.rad100KHz = New System.Windows.Forms.RadioButton()
        Me.rad200KHz = New System.Windows.Forms.RadioButton()
        Me.rad400KHz = New System.Windows.Forms.RadioButton()
        Me.rad1MHz = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkSkipAddresses = New System.Windows.Forms.CheckBox()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnScanSMBus
        '
        Me.btnScanSMBus.BackColor = System.Drawing.SystemColors.Control
        Me.btnScanSMBus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScanSMBus.Location = New System.Drawing.Point(110, 182)
        Me.btnScanSMBus.Name = "btnScanSMBus"
        Me.btnScanSMBus.Size = New System.Drawing.Size(159, 32)
        Me.btnScanSMBus.TabIndex = 551
        Me.btnScanSMBus.Text = "Scan i2c/PMBus Address"
        Me.btnScanSMBus.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 220)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(394, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 569
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssMessage
        '
        Me.tssMessage.AutoSize = False
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(355, 17)
        Me.tssMessage.Text = "Ready"
        Me.tssMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rad100KHz
        '
        Me.rad100KHz.AutoSize = True
        Me.rad100KHz.Checked = True
        Me.rad100KHz.Location = New System.Drawing.Point(313, 36)
        Me.rad100KHz.Name = "rad100KHz"
        Me.rad100KHz.Size = New System.Drawing.Size(66, 17)
        Me.rad100KHz.TabIndex = 572
        Me.rad100KHz.TabStop = True
        Me.rad100KHz.Text = "100 KHz"
        Me.rad100KHz.UseVisualStyleBackColor = True
        '
        'rad200KHz
        '
        Me.rad200KHz.AutoSize = True
        Me.rad200KHz.Location = New System.Drawing.Point(313, 59)
        Me.rad200KHz.Name = "rad200KHz"
        Me.rad200KHz.Size = New System.Drawing.Size(66, 17)
        Me.rad200KHz.TabIndex = 573
        Me.rad200KHz.Text = "200 KHz"
        Me.rad200KHz.UseVisualStyleBackColor = True
        '
        'rad400KHz
        '
        Me.rad400KHz.AutoSize = True
        Me.rad400KHz.Location = New System.Drawing.Point(313, 82)
        Me.rad400KHz.Name = "rad400KHz"
        Me.rad400KHz.Size = New System.Drawing.Size(66, 17)
        Me.rad400KHz.TabIndex = 574
        Me.rad400KHz.Text = "400 KHz"
        Me.rad400KHz.UseVisualStyleBackColor = True
        '
        'rad1MHz
        '
        Me.rad1MHz.AutoSize = True
        Me.rad1MHz.Location = New System.Drawing.Point(313, 105)
        Me.rad1MHz.Name = "rad1MHz"
        Me.rad1MHz.Size = New System.Drawing.Size(56, 17)
        Me.rad1MHz.TabIndex = 575
        Me.rad1MHz.Text = "1 MHz"
        Me.rad1MHz.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(310, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 13)
        Me.Label3.TabIndex = 576
        Me.Label3.Text = "Dongle Speed"
        '
        'chkSkipAddresses
        '
        Me.chkSkipAddresses.AutoSize = True
        Me.chkSkipAddresses.Checked = True
        Me.chkSkipAddresses.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSkipAddresses.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.chkSkipAddresses.ForeColor = System.Drawing.Color.DarkRed
        Me.chkSkipAddresses.Location = New System.Drawing.Point(55, 161)
        Me.chkSkipAddresses.Name = "chkSkipAddresses"
        Me.chkSkipAddresses.Size = New System.Drawing.Size(284, 20)
        Me.chkSkipAddresses.TabIndex = 579
        Me.chkSkipAddresses.Text = "Skip Address 0x00 - 0x07, 0x0C, 0x78 - 0x7F "
        Me.chkSkipAddresses.UseVisualStyleBackColor = True
        '
        'i2cBusForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(394, 242)
        Me.Controls.Add(Me.chkSkipAddresses)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.rad1MHz)
        Me.Controls.Add(Me.rad400KHz)
        Me.Controls.Add(Me.rad200KHz)
        Me.Controls.Add(Me.rad100KHz)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnScanSMBus)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "i2cBusForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "i2c Address and Speed "
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnScanSMBus As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents rad100KHz As System.Windows.Forms.RadioButton
    Friend WithEvents rad200KHz As System.Windows.Forms.RadioButton
    Friend WithEvents rad400KHz As System.Windows.Forms.RadioButton
    Friend WithEvents rad1MHz As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkSkipAddresses As System.Windows.Forms.CheckBox
End Class
