<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CommonNudUC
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
        Me.nudLoop = New System.Windows.Forms.NumericUpDown()
        Me.lblUnit = New System.Windows.Forms.Label()
        CType(Me.nudLoop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'nudLoop
        '
        Me.nudLoop.DecimalPlaces = 3
        Me.nudLoop.Location = New System.Drawing.Point(66, 26)
        Me.nudLoop.Name = "nudLoop"
        Me.nudLoop.Size = New System.Drawing.Size(87, 20)
        Me.nudLoop.TabIndex = 3
        Me.nudLoop.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblUnit
        '
        Me.lblUnit.AutoSize = True
        Me.lblUnit.Location = New System.Drawing.Point(155, 30)
        Me.lblUnit.Name = "lblUnit"
        Me.lblUnit.Size = New System.Drawing.Size(39, 13)
        Me.lblUnit.TabIndex = 2
        Me.lblUnit.Text = "Label1"
        Me.lblUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CommonNudUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.nudLoop)
        Me.Controls.Add(Me.lblUnit)
        Me.Name = "CommonNudUC"
        Me.Size = New System.Drawing.Size(261, 72)
        CType(Me.nudLoop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents nudLoop As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblUnit As System.Windows.Forms.Label

End Class
