<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MalibuR2TrimPatch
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
        Me.btnProgram = New System.Windows.Forms.Button()
        Me.picWrite = New System.Windows.Forms.PictureBox()
        Me.lblI2CAddress = New System.Windows.Forms.Label()
        Me.lblTrimOTPLeft = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        CType(Me.picWrite, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnProgram
        '
        Me.btnProgram.Location = New System.Drawing.Point(53, 87)
        Me.btnProgram.Name = "btnProgram"
        Me.btnProgram.Size = New System.Drawing.Size(94, 35)
        Me.btnProgram.TabIndex = 1013
        Me.btnProgram.Text = "Fix COT_TON"
        Me.btnProgram.UseVisualStyleBackColor = True
        '
        'picWrite
        '
        Me.picWrite.Location = New System.Drawing.Point(155, 95)
        Me.picWrite.Name = "picWrite"
        Me.picWrite.Size = New System.Drawing.Size(22, 22)
        Me.picWrite.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWrite.TabIndex = 1014
        Me.picWrite.TabStop = False
        '
        'lblI2CAddress
        '
        Me.lblI2CAddress.AutoSize = True
        Me.lblI2CAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblI2CAddress.Location = New System.Drawing.Point(19, 15)
        Me.lblI2CAddress.Name = "lblI2CAddress"
        Me.lblI2CAddress.Size = New System.Drawing.Size(164, 20)
        Me.lblI2CAddress.TabIndex = 1016
        Me.lblI2CAddress.Text = "Selected Device 0x3E"
        '
        'lblTrimOTPLeft
        '
        Me.lblTrimOTPLeft.AutoSize = True
        Me.lblTrimOTPLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrimOTPLeft.Location = New System.Drawing.Point(32, 46)
        Me.lblTrimOTPLeft.Name = "lblTrimOTPLeft"
        Me.lblTrimOTPLeft.Size = New System.Drawing.Size(127, 20)
        Me.lblTrimOTPLeft.TabIndex = 1017
        Me.lblTrimOTPLeft.Text = "Trim OTP Left : 0"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(53, 147)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(94, 35)
        Me.btnExit.TabIndex = 1018
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'MalibuR2TrimPatch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(201, 194)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.lblTrimOTPLeft)
        Me.Controls.Add(Me.lblI2CAddress)
        Me.Controls.Add(Me.picWrite)
        Me.Controls.Add(Me.btnProgram)
        Me.Name = "MalibuR2TrimPatch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TrimPatch"
        CType(Me.picWrite, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnProgram As System.Windows.Forms.Button
    Friend WithEvents picWrite As System.Windows.Forms.PictureBox
    Friend WithEvents cboAddress As System.Windows.Forms.ComboBox
    Friend WithEvents lblI2CAddress As System.Windows.Forms.Label
    Friend WithEvents btnRefreshAddress As System.Windows.Forms.Button
    Friend WithEvents lblTrimOTPLeft As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
End Class
