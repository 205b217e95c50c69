<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComboBoxUC
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboLoopA = New System.Windows.Forms.ComboBox()
        Me.cboLoopB = New System.Windows.Forms.ComboBox()
        Me.PanelcboLoopA = New System.Windows.Forms.Panel()
        Me.PanelcboLoopB = New System.Windows.Forms.Panel()
        Me.PanelcboLoopA.SuspendLayout()
        Me.PanelcboLoopB.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Loop B"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Loop A"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboLoopA
        '
        Me.cboLoopA.BackColor = System.Drawing.Color.White
        Me.cboLoopA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopA.FormattingEnabled = True
        Me.cboLoopA.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopA.Name = "cboLoopA"
        Me.cboLoopA.Size = New System.Drawing.Size(198, 21)
        Me.cboLoopA.TabIndex = 12
        '
        'cboLoopB
        '
        Me.cboLoopB.BackColor = System.Drawing.Color.White
        Me.cboLoopB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopB.FormattingEnabled = True
        Me.cboLoopB.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopB.Name = "cboLoopB"
        Me.cboLoopB.Size = New System.Drawing.Size(198, 21)
        Me.cboLoopB.TabIndex = 13
        '
        'PanelcboLoopA
        '
        Me.PanelcboLoopA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopA.Controls.Add(Me.cboLoopA)
        Me.PanelcboLoopA.Location = New System.Drawing.Point(53, 12)
        Me.PanelcboLoopA.Name = "PanelcboLoopA"
        Me.PanelcboLoopA.Size = New System.Drawing.Size(200, 23)
        Me.PanelcboLoopA.TabIndex = 14
        '
        'PanelcboLoopB
        '
        Me.PanelcboLoopB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopB.Controls.Add(Me.cboLoopB)
        Me.PanelcboLoopB.Location = New System.Drawing.Point(53, 43)
        Me.PanelcboLoopB.Name = "PanelcboLoopB"
        Me.PanelcboLoopB.Size = New System.Drawing.Size(200, 23)
        Me.PanelcboLoopB.TabIndex = 15
        '
        'ComboBoxUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.PanelcboLoopB)
        Me.Controls.Add(Me.PanelcboLoopA)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Name = "ComboBoxUC"
        Me.Size = New System.Drawing.Size(263, 74)
        Me.PanelcboLoopA.ResumeLayout(False)
        Me.PanelcboLoopB.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboLoopB As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoopA As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PanelcboLoopA As System.Windows.Forms.Panel
    Friend WithEvents PanelcboLoopB As System.Windows.Forms.Panel

End Class
