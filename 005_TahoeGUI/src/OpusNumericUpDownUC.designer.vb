<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OpusNumericUpDownUC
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
        Me.nudLoopB = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBUnit = New System.Windows.Forms.Label()
        Me.nudLoopA = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAUnit = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudLoopC = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblLoopCUnit = New System.Windows.Forms.Label()
        CType(Me.nudLoopB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(112, 63)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 20)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Loop B"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(113, 24)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 20)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Loop A"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudLoopB
        '
        Me.nudLoopB.Location = New System.Drawing.Point(186, 60)
        Me.nudLoopB.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.nudLoopB.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopB.Name = "nudLoopB"
        Me.nudLoopB.Size = New System.Drawing.Size(93, 26)
        Me.nudLoopB.TabIndex = 9
        Me.nudLoopB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBUnit
        '
        Me.lblLoopBUnit.AutoSize = True
        Me.lblLoopBUnit.Location = New System.Drawing.Point(282, 66)
        Me.lblLoopBUnit.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLoopBUnit.Name = "lblLoopBUnit"
        Me.lblLoopBUnit.Size = New System.Drawing.Size(35, 20)
        Me.lblLoopBUnit.TabIndex = 8
        Me.lblLoopBUnit.Text = "unit"
        Me.lblLoopBUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudLoopA
        '
        Me.nudLoopA.Location = New System.Drawing.Point(186, 21)
        Me.nudLoopA.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.nudLoopA.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopA.Name = "nudLoopA"
        Me.nudLoopA.Size = New System.Drawing.Size(93, 26)
        Me.nudLoopA.TabIndex = 7
        Me.nudLoopA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAUnit
        '
        Me.lblLoopAUnit.AutoSize = True
        Me.lblLoopAUnit.Location = New System.Drawing.Point(282, 25)
        Me.lblLoopAUnit.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLoopAUnit.Name = "lblLoopAUnit"
        Me.lblLoopAUnit.Size = New System.Drawing.Size(35, 20)
        Me.lblLoopAUnit.TabIndex = 6
        Me.lblLoopAUnit.Text = "unit"
        Me.lblLoopAUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(112, 102)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 20)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Loop C"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudLoopC
        '
        Me.nudLoopC.Location = New System.Drawing.Point(186, 98)
        Me.nudLoopC.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.nudLoopC.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopC.Name = "nudLoopC"
        Me.nudLoopC.Size = New System.Drawing.Size(93, 26)
        Me.nudLoopC.TabIndex = 13
        Me.nudLoopC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(282, 104)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 20)
        Me.Label2.TabIndex = 12
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLoopCUnit
        '
        Me.lblLoopCUnit.AutoSize = True
        Me.lblLoopCUnit.Location = New System.Drawing.Point(284, 100)
        Me.lblLoopCUnit.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLoopCUnit.Name = "lblLoopCUnit"
        Me.lblLoopCUnit.Size = New System.Drawing.Size(35, 20)
        Me.lblLoopCUnit.TabIndex = 15
        Me.lblLoopCUnit.Text = "unit"
        Me.lblLoopCUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OpusNumericUpDown3UC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblLoopCUnit)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.nudLoopC)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nudLoopB)
        Me.Controls.Add(Me.lblLoopBUnit)
        Me.Controls.Add(Me.nudLoopA)
        Me.Controls.Add(Me.lblLoopAUnit)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "OpusNumericUpDown3UC"
        Me.Size = New System.Drawing.Size(394, 144)
        CType(Me.nudLoopB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudLoopB As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBUnit As System.Windows.Forms.Label
    Friend WithEvents nudLoopA As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAUnit As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudLoopC As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblLoopCUnit As System.Windows.Forms.Label

End Class
