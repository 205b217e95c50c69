<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SierraMfrSpecific44UC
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
        Me.txtLoopAIout = New System.Windows.Forms.TextBox()
        Me.txtLoopAVout = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblLoopBUnit = New System.Windows.Forms.Label()
        Me.lblLoopAUnit = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLoopBIout = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLoopBVout = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtLoopAIout
        '
        Me.txtLoopAIout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAIout.Location = New System.Drawing.Point(78, 20)
        Me.txtLoopAIout.Name = "txtLoopAIout"
        Me.txtLoopAIout.ReadOnly = True
        Me.txtLoopAIout.Size = New System.Drawing.Size(54, 20)
        Me.txtLoopAIout.TabIndex = 1
        Me.txtLoopAIout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopAVout
        '
        Me.txtLoopAVout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAVout.Location = New System.Drawing.Point(164, 21)
        Me.txtLoopAVout.Name = "txtLoopAVout"
        Me.txtLoopAVout.ReadOnly = True
        Me.txtLoopAVout.Size = New System.Drawing.Size(54, 20)
        Me.txtLoopAVout.TabIndex = 2
        Me.txtLoopAVout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(29, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Loop B"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(29, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Loop A"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLoopBUnit
        '
        Me.lblLoopBUnit.AutoSize = True
        Me.lblLoopBUnit.Location = New System.Drawing.Point(220, 25)
        Me.lblLoopBUnit.Name = "lblLoopBUnit"
        Me.lblLoopBUnit.Size = New System.Drawing.Size(14, 13)
        Me.lblLoopBUnit.TabIndex = 7
        Me.lblLoopBUnit.Text = "V"
        Me.lblLoopBUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLoopAUnit
        '
        Me.lblLoopAUnit.AutoSize = True
        Me.lblLoopAUnit.Location = New System.Drawing.Point(134, 24)
        Me.lblLoopAUnit.Name = "lblLoopAUnit"
        Me.lblLoopAUnit.Size = New System.Drawing.Size(14, 13)
        Me.lblLoopAUnit.TabIndex = 6
        Me.lblLoopAUnit.Text = "A"
        Me.lblLoopAUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(134, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(14, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "A"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLoopBIout
        '
        Me.txtLoopBIout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBIout.Location = New System.Drawing.Point(78, 46)
        Me.txtLoopBIout.Name = "txtLoopBIout"
        Me.txtLoopBIout.ReadOnly = True
        Me.txtLoopBIout.Size = New System.Drawing.Size(54, 20)
        Me.txtLoopBIout.TabIndex = 10
        Me.txtLoopBIout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(220, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(14, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "V"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLoopBVout
        '
        Me.txtLoopBVout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBVout.Location = New System.Drawing.Point(164, 48)
        Me.txtLoopBVout.Name = "txtLoopBVout"
        Me.txtLoopBVout.ReadOnly = True
        Me.txtLoopBVout.Size = New System.Drawing.Size(54, 20)
        Me.txtLoopBVout.TabIndex = 12
        Me.txtLoopBVout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(79, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Peak Iout"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(177, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Vout"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MfrSpecific44UC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.txtLoopAVout)
        Me.Controls.Add(Me.txtLoopAIout)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLoopBVout)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtLoopBIout)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblLoopBUnit)
        Me.Controls.Add(Me.lblLoopAUnit)
        Me.Name = "MfrSpecific44UC"
        Me.Size = New System.Drawing.Size(261, 72)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtLoopAIout As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopAVout As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopAUnit As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBIout As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBVout As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
