<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Oracle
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
        Me.btnFxiProductID = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnFxiProductID
        '
        Me.btnFxiProductID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnFxiProductID.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnFxiProductID.Location = New System.Drawing.Point(79, 100)
        Me.btnFxiProductID.Name = "btnFxiProductID"
        Me.btnFxiProductID.Size = New System.Drawing.Size(129, 47)
        Me.btnFxiProductID.TabIndex = 794
        Me.btnFxiProductID.Text = "Fix Product ID"
        Me.btnFxiProductID.UseVisualStyleBackColor = True
        '
        'Oracle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 261)
        Me.Controls.Add(Me.btnFxiProductID)
        Me.Name = "Oracle"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Oracle"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnFxiProductID As Button
End Class
