<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NumericUpDownUC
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
        Me.pnlLiteral = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudLoopB = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBUnit = New System.Windows.Forms.Label()
        Me.nudLoopA = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAUnit = New System.Windows.Forms.Label()
        Me.pnlLiteral.SuspendLayout()
        CType(Me.nudLoopB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlLiteral
        '
        Me.pnlLiteral.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlLiteral.Controls.Add(Me.Label4)
        Me.pnlLiteral.Controls.Add(Me.Label3)
        Me.pnlLiteral.Controls.Add(Me.nudLoopB)
        Me.pnlLiteral.Controls.Add(Me.lblLoopBUnit)
        Me.pnlLiteral.Controls.Add(Me.nudLoopA)
        Me.pnlLiteral.Controls.Add(Me.lblLoopAUnit)
        Me.pnlLiteral.Location = New System.Drawing.Point(0, 0)
        Me.pnlLiteral.Name = "pnlLiteral"
        Me.pnlLiteral.Size = New System.Drawing.Size(263, 74)
        Me.pnlLiteral.TabIndex = 866
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(54, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Loop B"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(54, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Loop A"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudLoopB
        '
        Me.nudLoopB.Location = New System.Drawing.Point(103, 41)
        Me.nudLoopB.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopB.Name = "nudLoopB"
        Me.nudLoopB.Size = New System.Drawing.Size(62, 20)
        Me.nudLoopB.TabIndex = 3
        Me.nudLoopB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBUnit
        '
        Me.lblLoopBUnit.AutoSize = True
        Me.lblLoopBUnit.Location = New System.Drawing.Point(167, 45)
        Me.lblLoopBUnit.Name = "lblLoopBUnit"
        Me.lblLoopBUnit.Size = New System.Drawing.Size(0, 13)
        Me.lblLoopBUnit.TabIndex = 2
        Me.lblLoopBUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudLoopA
        '
        Me.nudLoopA.Location = New System.Drawing.Point(103, 13)
        Me.nudLoopA.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopA.Name = "nudLoopA"
        Me.nudLoopA.Size = New System.Drawing.Size(62, 20)
        Me.nudLoopA.TabIndex = 1
        Me.nudLoopA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAUnit
        '
        Me.lblLoopAUnit.AutoSize = True
        Me.lblLoopAUnit.Location = New System.Drawing.Point(167, 17)
        Me.lblLoopAUnit.Name = "lblLoopAUnit"
        Me.lblLoopAUnit.Size = New System.Drawing.Size(0, 13)
        Me.lblLoopAUnit.TabIndex = 0
        Me.lblLoopAUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumericUpDownUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlLiteral)
        Me.Name = "NumericUpDownUC"
        Me.Size = New System.Drawing.Size(263, 74)
        Me.pnlLiteral.ResumeLayout(False)
        Me.pnlLiteral.PerformLayout()
        CType(Me.nudLoopB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlLiteral As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudLoopB As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBUnit As System.Windows.Forms.Label
    Friend WithEvents nudLoopA As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAUnit As System.Windows.Forms.Label

End Class
