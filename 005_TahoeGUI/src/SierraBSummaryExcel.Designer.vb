<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SierraBSummaryExcel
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.radGUIRegistersConfig = New System.Windows.Forms.RadioButton()
        Me.radFullRegistersConfig = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(277, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Do you want to generate the summary?"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(54, 137)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(155, 137)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'radGUIRegistersConfig
        '
        Me.radGUIRegistersConfig.AutoSize = True
        Me.radGUIRegistersConfig.Location = New System.Drawing.Point(42, 99)
        Me.radGUIRegistersConfig.Name = "radGUIRegistersConfig"
        Me.radGUIRegistersConfig.Size = New System.Drawing.Size(255, 17)
        Me.radGUIRegistersConfig.TabIndex = 3
        Me.radGUIRegistersConfig.Text = "Generate Summary of GUI Display Registers only"
        Me.radGUIRegistersConfig.UseVisualStyleBackColor = True
        '
        'radFullRegistersConfig
        '
        Me.radFullRegistersConfig.AutoSize = True
        Me.radFullRegistersConfig.Checked = True
        Me.radFullRegistersConfig.Location = New System.Drawing.Point(42, 66)
        Me.radFullRegistersConfig.Name = "radFullRegistersConfig"
        Me.radFullRegistersConfig.Size = New System.Drawing.Size(188, 17)
        Me.radFullRegistersConfig.TabIndex = 4
        Me.radFullRegistersConfig.TabStop = True
        Me.radFullRegistersConfig.Text = "Generate Summary of All Registers"
        Me.radFullRegistersConfig.UseVisualStyleBackColor = True
        '
        'SierraBSummaryExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 193)
        Me.Controls.Add(Me.radFullRegistersConfig)
        Me.Controls.Add(Me.radGUIRegistersConfig)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label1)
        Me.Name = "SierraBSummaryExcel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sierra B/C Summary"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents radGUIRegistersConfig As System.Windows.Forms.RadioButton
    Friend WithEvents radFullRegistersConfig As System.Windows.Forms.RadioButton
End Class
