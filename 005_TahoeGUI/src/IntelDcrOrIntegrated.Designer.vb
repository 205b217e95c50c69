<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IntelDcrOrIntegrated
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
        Me.radIntelIntegrated = New System.Windows.Forms.RadioButton()
        Me.radIntelDcr = New System.Windows.Forms.RadioButton()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'radIntelIntegrated
        '
        Me.radIntelIntegrated.AutoSize = True
        Me.radIntelIntegrated.Location = New System.Drawing.Point(76, 86)
        Me.radIntelIntegrated.Name = "radIntelIntegrated"
        Me.radIntelIntegrated.Size = New System.Drawing.Size(143, 17)
        Me.radIntelIntegrated.TabIndex = 4
        Me.radIntelIntegrated.Text = "Integrated Current Sense"
        Me.radIntelIntegrated.UseVisualStyleBackColor = True
        '
        'radIntelDcr
        '
        Me.radIntelDcr.AutoSize = True
        Me.radIntelDcr.Checked = True
        Me.radIntelDcr.Location = New System.Drawing.Point(76, 57)
        Me.radIntelDcr.Name = "radIntelDcr"
        Me.radIntelDcr.Size = New System.Drawing.Size(118, 17)
        Me.radIntelDcr.TabIndex = 3
        Me.radIntelDcr.TabStop = True
        Me.radIntelDcr.Text = "DCR Current Sense"
        Me.radIntelDcr.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(103, 129)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(55, 22)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(149, 12)
        Me.Label31.TabIndex = 66
        Me.Label31.Text = "Select Current Sense Type"
        '
        'IntelDcrOrIntegrated
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 180)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.radIntelIntegrated)
        Me.Controls.Add(Me.radIntelDcr)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "IntelDcrOrIntegrated"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IntelDcrOrIntegrated"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents radIntelIntegrated As System.Windows.Forms.RadioButton
    Friend WithEvents radIntelDcr As System.Windows.Forms.RadioButton
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label31 As System.Windows.Forms.Label
End Class
