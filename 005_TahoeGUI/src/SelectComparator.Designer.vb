<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectComparator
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
        Me.radSequoia = New System.Windows.Forms.RadioButton()
        Me.radSierraB = New System.Windows.Forms.RadioButton()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.radSierraA = New System.Windows.Forms.RadioButton()
        Me.radTahoe = New System.Windows.Forms.RadioButton()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        'radSequoia
        Me.radSequoia.AutoSize = True
        Me.radSequoia.Location = New System.Drawing.Point(59, 127)
        Me.radSequoia.Name = "radSequoia"
        Me.radSequoia.Size = New System.Drawing.Size(64, 17)
        Me.radSequoia.TabIndex = 585
        Me.radSequoia.Text = "Sequoia"
        Me.radSequoia.UseVisualStyleBackColor = True
        'radSierraB
        Me.radSierraB.AutoSize = True
        Me.radSierraB.Checked = True
        Me.radSierraB.Location = New System.Drawing.Point(59, 100)
        Me.radSierraB.Name = "radSierraB"
        Me.radSierraB.Size = New System.Drawing.Size(74, 17)
        Me.radSierraB.TabIndex = 584
        Me.radSierraB.Text = "Sierra B/C"
        Me.radSierraB.UseVisualStyleBackColor = True
        'btnOK
        Me.btnOK.Location = New System.Drawing.Point(52, 165)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 583
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        'radSierraA
        Me.radSierraA.AutoSize = True
        Me.radSierraA.Location = New System.Drawing.Point(59, 73)
        Me.radSierraA.Name = "radSierraA"
        Me.radSierraA.Size = New System.Drawing.Size(62, 17)
        Me.radSierraA.TabIndex = 587
        Me.radSierraA.Text = "Sierra A"
        Me.radSierraA.UseVisualStyleBackColor = True
        'radTahoe
        Me.radTahoe.AutoSize = True
        Me.radTahoe.Location = New System.Drawing.Point(59, 46)
        Me.radTahoe.Name = "radTahoe"
        Me.radTahoe.Size = New System.Drawing.Size(56, 17)
        Me.radTahoe.TabIndex = 586
        Me.radTahoe.Text = "Tahoe"
        Me.radTahoe.UseVisualStyleBackColor = True
        'Label31
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(33, 22)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(141, 12)
        Me.Label31.TabIndex = 588
        Me.Label31.Text = "Select a Device Family"
        'SelectComparator
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(186, 210)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.radSierraA)
        Me.Controls.Add(Me.radTahoe)
        Me.Controls.Add(Me.radSequoia)
        Me.Controls.Add(Me.radSierraB)
        Me.Controls.Add(Me.btnOK)
        Me.Name = "SelectComparator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Comparator_Selection"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents radSequoia As System.Windows.Forms.RadioButton
    Friend WithEvents radSierraB As System.Windows.Forms.RadioButton
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents radSierraA As System.Windows.Forms.RadioButton
    Friend WithEvents radTahoe As System.Windows.Forms.RadioButton
    Friend WithEvents Label31 As System.Windows.Forms.Label
End Class
