<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CapabilityUC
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
        Me.lblCapability1 = New System.Windows.Forms.Label()
        Me.lblCapability2 = New System.Windows.Forms.Label()
        Me.lblCapability3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblCapability1
        '
        Me.lblCapability1.AutoSize = True
        Me.lblCapability1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCapability1.Location = New System.Drawing.Point(15, 10)
        Me.lblCapability1.Name = "lblCapability1"
        Me.lblCapability1.Size = New System.Drawing.Size(93, 13)
        Me.lblCapability1.TabIndex = 581
        Me.lblCapability1.Text = "PEC is supported"""
        Me.lblCapability1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCapability2
        '
        Me.lblCapability2.AutoSize = True
        Me.lblCapability2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCapability2.Location = New System.Drawing.Point(15, 30)
        Me.lblCapability2.Name = "lblCapability2"
        Me.lblCapability2.Size = New System.Drawing.Size(153, 13)
        Me.lblCapability2.TabIndex = 582
        Me.lblCapability2.Text = "- Maximum bus speed is 1 MHz"
        Me.lblCapability2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCapability3
        '
        Me.lblCapability3.AutoSize = True
        Me.lblCapability3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCapability3.Location = New System.Drawing.Point(15, 50)
        Me.lblCapability3.Name = "lblCapability3"
        Me.lblCapability3.Size = New System.Drawing.Size(232, 13)
        Me.lblCapability3.TabIndex = 583
        Me.lblCapability3.Text = "- The device does not have a AMBALERT# pin"
        Me.lblCapability3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(171, 13)
        Me.Label1.TabIndex = 584
        Me.Label1.Text = "- Numeric data is in LINEAR format"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 13)
        Me.Label2.TabIndex = 585
        Me.Label2.Text = "- AVSBus is not supported"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CapabilityUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblCapability3)
        Me.Controls.Add(Me.lblCapability2)
        Me.Controls.Add(Me.lblCapability1)
        Me.Name = "CapabilityUC"
        Me.Size = New System.Drawing.Size(263, 117)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCapability1 As System.Windows.Forms.Label
    Friend WithEvents lblCapability2 As System.Windows.Forms.Label
    Friend WithEvents lblCapability3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
