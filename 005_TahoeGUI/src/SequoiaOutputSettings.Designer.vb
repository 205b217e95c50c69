<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SequoiaOutputSettings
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tbcTopLevel = New System.Windows.Forms.TabControl()
        Me.tpgLoopA = New System.Windows.Forms.TabPage()
        Me.tpgLoopB = New System.Windows.Forms.TabPage()
        Me.tbcTopLevel.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbcTopLevel
        '
        Me.tbcTopLevel.Controls.Add(Me.tpgLoopA)
        Me.tbcTopLevel.Controls.Add(Me.tpgLoopB)
        Me.tbcTopLevel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbcTopLevel.Name = "tbcTopLevel"
        Me.tbcTopLevel.SelectedIndex = 0
        Me.tbcTopLevel.TabIndex = 0
        '
        'tpgLoopA
        '
        Me.tpgLoopA.Name = "tpgLoopA"
        Me.tpgLoopA.TabIndex = 0
        Me.tpgLoopA.Text = "Loop A"
        '
        'tpgLoopB
        '
        Me.tpgLoopB.Name = "tpgLoopB"
        Me.tpgLoopB.TabIndex = 1
        Me.tpgLoopB.Text = "Loop B"
        '
        'SequoiaOutputSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.Name = "SequoiaOutputSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Output Settings"
        Me.tbcTopLevel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbcTopLevel As System.Windows.Forms.TabControl
    Friend WithEvents tpgLoopA As System.Windows.Forms.TabPage
    Friend WithEvents tpgLoopB As System.Windows.Forms.TabPage
End Class
