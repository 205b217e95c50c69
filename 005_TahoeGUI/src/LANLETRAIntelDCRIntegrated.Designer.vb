<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LANLETRAIntelDCRIntegrated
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
        Me.Label31 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.radLanletraDcr = New System.Windows.Forms.RadioButton()
        Me.radLanletraIntegrated = New System.Windows.Forms.RadioButton()
        Me.radIntelIntegrated = New System.Windows.Forms.RadioButton()
        Me.radIntelDcr = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(60, 24)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(164, 12)
        Me.Label31.TabIndex = 71
        Me.Label31.Text = "Select Current Sense Type"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(100, 213)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 67
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'radLanletraDcr
        '
        Me.radLanletraDcr.AutoSize = True
        Me.radLanletraDcr.Checked = True
        Me.radLanletraDcr.Location = New System.Drawing.Point(70, 58)
        Me.radLanletraDcr.Name = "radLanletraDcr"
        Me.radLanletraDcr.Size = New System.Drawing.Size(145, 17)
        Me.radLanletraDcr.TabIndex = 66
        Me.radLanletraDcr.TabStop = True
        Me.radLanletraDcr.Text = "LANLETRA DCR Current Sense"
        Me.radLanletraDcr.UseVisualStyleBackColor = True
        '
        'radLanletraIntegrated
        '
        Me.radLanletraIntegrated.AutoSize = True
        Me.radLanletraIntegrated.Location = New System.Drawing.Point(70, 93)
        Me.radLanletraIntegrated.Name = "radLanletraIntegrated"
        Me.radLanletraIntegrated.Size = New System.Drawing.Size(170, 17)
        Me.radLanletraIntegrated.TabIndex = 68
        Me.radLanletraIntegrated.Text = "LANLETRA Integrated Current Sense"
        Me.radLanletraIntegrated.UseVisualStyleBackColor = True
        '
        'radIntelIntegrated
        '
        Me.radIntelIntegrated.AutoSize = True
        Me.radIntelIntegrated.Location = New System.Drawing.Point(70, 163)
        Me.radIntelIntegrated.Name = "radIntelIntegrated"
        Me.radIntelIntegrated.Size = New System.Drawing.Size(166, 17)
        Me.radIntelIntegrated.TabIndex = 73
        Me.radIntelIntegrated.Text = "Intel Integrated Current Sense"
        Me.radIntelIntegrated.UseVisualStyleBackColor = True
        '
        'radIntelDcr
        '
        Me.radIntelDcr.AutoSize = True
        Me.radIntelDcr.Location = New System.Drawing.Point(70, 128)
        Me.radIntelDcr.Name = "radIntelDcr"
        Me.radIntelDcr.Size = New System.Drawing.Size(141, 17)
        Me.radIntelDcr.TabIndex = 72
        Me.radIntelDcr.Text = "Intel DCR Current Sense"
        Me.radIntelDcr.UseVisualStyleBackColor = True
        '
        'LANLETRAIntelDCRIntegrated
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 261)
        Me.Controls.Add(Me.radIntelIntegrated)
        Me.Controls.Add(Me.radIntelDcr)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.radLanletraIntegrated)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.radLanletraDcr)
        Me.Name = "LANLETRAIntelDCRIntegrated"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LANLETRAIntelDCRIntegrated"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents radLanletraDcr As System.Windows.Forms.RadioButton
    Friend WithEvents radLanletraIntegrated As System.Windows.Forms.RadioButton
    Friend WithEvents radIntelIntegrated As System.Windows.Forms.RadioButton
    Friend WithEvents radIntelDcr As System.Windows.Forms.RadioButton
End Class
