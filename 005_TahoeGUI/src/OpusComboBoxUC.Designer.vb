<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OpusComboBoxUC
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
        Me.cboLoopB = New System.Windows.Forms.ComboBox()
        Me.cboLoopA = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboLoopC = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cboLoopB
        '
        Me.cboLoopB.BackColor = System.Drawing.Color.White
        Me.cboLoopB.FormattingEnabled = True
        Me.cboLoopB.Location = New System.Drawing.Point(60, 40)
        Me.cboLoopB.Name = "cboLoopB"
        Me.cboLoopB.Size = New System.Drawing.Size(195, 21)
        Me.cboLoopB.TabIndex = 17
        '
        'cboLoopA
        '
        Me.cboLoopA.BackColor = System.Drawing.Color.White
        Me.cboLoopA.FormattingEnabled = True
        Me.cboLoopA.Location = New System.Drawing.Point(59, 13)
        Me.cboLoopA.Name = "cboLoopA"
        Me.cboLoopA.Size = New System.Drawing.Size(195, 21)
        Me.cboLoopA.TabIndex = 16
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Loop B"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Loop A"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboLoopC
        '
        Me.cboLoopC.BackColor = System.Drawing.Color.White
        Me.cboLoopC.FormattingEnabled = True
        Me.cboLoopC.Location = New System.Drawing.Point(59, 67)
        Me.cboLoopC.Name = "cboLoopC"
        Me.cboLoopC.Size = New System.Drawing.Size(195, 21)
        Me.cboLoopC.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Loop C"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OpusComboBoxUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cboLoopC)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboLoopB)
        Me.Controls.Add(Me.cboLoopA)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Name = "OpusComboBoxUC"
        Me.Size = New System.Drawing.Size(263, 100)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboLoopB As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoopA As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboLoopC As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
