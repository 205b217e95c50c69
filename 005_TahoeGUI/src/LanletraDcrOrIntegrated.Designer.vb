<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LanletraDcrOrIntegrated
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
        Me.radSvi2Dcr = New System.Windows.Forms.RadioButton()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.radSvi2Integrated = New System.Windows.Forms.RadioButton()
        Me.radPwmIntegrated = New System.Windows.Forms.RadioButton()
        Me.radPwmDcr = New System.Windows.Forms.RadioButton()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'radSvi2Dcr
        '
        Me.radSvi2Dcr.AutoSize = True
        Me.radSvi2Dcr.Checked = True
        Me.radSvi2Dcr.Location = New System.Drawing.Point(75, 63)
        Me.radSvi2Dcr.Name = "radSvi2Dcr"
        Me.radSvi2Dcr.Size = New System.Drawing.Size(134, 17)
        Me.radSvi2Dcr.TabIndex = 0
        Me.radSvi2Dcr.TabStop = True
        Me.radSvi2Dcr.Text = "LANLETRA SVI2 DCR Sense"
        Me.radSvi2Dcr.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(105, 218)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'radSvi2Integrated
        '
        Me.radSvi2Integrated.AutoSize = True
        Me.radSvi2Integrated.Location = New System.Drawing.Point(75, 98)
        Me.radSvi2Integrated.Name = "radSvi2Integrated"
        Me.radSvi2Integrated.Size = New System.Drawing.Size(126, 17)
        Me.radSvi2Integrated.TabIndex = 2
        Me.radSvi2Integrated.Text = "LANLETRA SVI2 Integrated"
        Me.radSvi2Integrated.UseVisualStyleBackColor = True
        '
        'radPwmIntegrated
        '
        Me.radPwmIntegrated.AutoSize = True
        Me.radPwmIntegrated.Location = New System.Drawing.Point(75, 168)
        Me.radPwmIntegrated.Name = "radPwmIntegrated"
        Me.radPwmIntegrated.Size = New System.Drawing.Size(103, 17)
        Me.radPwmIntegrated.TabIndex = 4
        Me.radPwmIntegrated.Text = "PWM Integrated"
        Me.radPwmIntegrated.UseVisualStyleBackColor = True
        '
        'radPwmDcr
        '
        Me.radPwmDcr.AutoSize = True
        Me.radPwmDcr.Location = New System.Drawing.Point(75, 133)
        Me.radPwmDcr.Name = "radPwmDcr"
        Me.radPwmDcr.Size = New System.Drawing.Size(111, 17)
        Me.radPwmDcr.TabIndex = 3
        Me.radPwmDcr.Text = "PWM DCR Sense"
        Me.radPwmDcr.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(65, 29)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(149, 12)
        Me.Label31.TabIndex = 65
        Me.Label31.Text = "Select Current Sense Type"
        '
        'LanletraDcrOrIntegrated
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.radPwmIntegrated)
        Me.Controls.Add(Me.radPwmDcr)
        Me.Controls.Add(Me.radSvi2Integrated)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.radSvi2Dcr)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LanletraDcrOrIntegrated"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AMDorPWM"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents radSvi2Dcr As System.Windows.Forms.RadioButton
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents radSvi2Integrated As System.Windows.Forms.RadioButton
    Friend WithEvents radPwmIntegrated As System.Windows.Forms.RadioButton
    Friend WithEvents radPwmDcr As System.Windows.Forms.RadioButton
    Friend WithEvents Label31 As System.Windows.Forms.Label
End Class
