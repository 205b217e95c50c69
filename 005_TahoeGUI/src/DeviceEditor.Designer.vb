<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeviceEditor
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
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudI2cAddress = New System.Windows.Forms.NumericUpDown()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.nudPmbusAddress = New System.Windows.Forms.NumericUpDown()
        Me.lblPmbusAddress = New System.Windows.Forms.Label()
        CType(Me.nudI2cAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPmbusAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'btnCancel
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(149, 126)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(55, 24)
        Me.btnCancel.TabIndex = 563
        Me.btnCancel.Text = "Cancel"
        'btnOK
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(65, 126)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(55, 24)
        Me.btnOK.TabIndex = 562
        Me.btnOK.Text = "OK"
        'lblPassword
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(53, 16)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(60, 13)
        Me.lblPassword.TabIndex = 565
        Me.lblPassword.Text = "Description"
        Me.lblPassword.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(37, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 566
        Me.Label1.Text = "i2c Address 0x"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'nudI2cAddress
        Me.nudI2cAddress.Hexadecimal = True
        Me.nudI2cAddress.Location = New System.Drawing.Point(115, 46)
        Me.nudI2cAddress.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudI2cAddress.Name = "nudI2cAddress"
        Me.nudI2cAddress.Size = New System.Drawing.Size(62, 20)
        Me.nudI2cAddress.TabIndex = 567
        Me.nudI2cAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudI2cAddress.Value = New Decimal(New Integer() {16, 0, 0, 0})
        'txtDescription
        Me.txtDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescription.Location = New System.Drawing.Point(115, 12)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(154, 20)
        Me.txtDescription.TabIndex = 568
        'nudPmbusAddress
        Me.nudPmbusAddress.Hexadecimal = True
        Me.nudPmbusAddress.Location = New System.Drawing.Point(115, 80)
        Me.nudPmbusAddress.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudPmbusAddress.Name = "nudPmbusAddress"
        Me.nudPmbusAddress.Size = New System.Drawing.Size(62, 20)
        Me.nudPmbusAddress.TabIndex = 570
        Me.nudPmbusAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPmbusAddress.Value = New Decimal(New Integer() {64, 0, 0, 0})
        'lblPmbusAddress
        Me.lblPmbusAddress.AutoSize = True
        Me.lblPmbusAddress.Location = New System.Drawing.Point(17, 84)
        Me.lblPmbusAddress.Name = "lblPmbusAddress"
        Me.lblPmbusAddress.Size = New System.Drawing.Size(96, 13)
        Me.lblPmbusAddress.TabIndex = 569
        Me.lblPmbusAddress.Text = "PMBus Address 0x"
        Me.lblPmbusAddress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'DeviceEditor
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(291, 162)
        Me.Controls.Add(Me.nudPmbusAddress)
        Me.Controls.Add(Me.lblPmbusAddress)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.nudI2cAddress)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DeviceEditor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DeviceEditor"
        CType(Me.nudI2cAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPmbusAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudI2cAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents nudPmbusAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPmbusAddress As System.Windows.Forms.Label
End Class
