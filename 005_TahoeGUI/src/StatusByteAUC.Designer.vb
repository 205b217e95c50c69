<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StatusByteAUC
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
        Me.lblStatusByte0 = New System.Windows.Forms.Label()
        Me.lblStatusByte7 = New System.Windows.Forms.Label()
        Me.lblStatusByte6 = New System.Windows.Forms.Label()
        Me.lblStatusByte5 = New System.Windows.Forms.Label()
        Me.lblStatusByte4 = New System.Windows.Forms.Label()
        Me.lblStatusByte3 = New System.Windows.Forms.Label()
        Me.lblStatusByte2 = New System.Windows.Forms.Label()
        Me.lblStatusByte1 = New System.Windows.Forms.Label()
        Me.lblLoopAbyte0 = New System.Windows.Forms.Label()
        Me.lblLoopAbyte1 = New System.Windows.Forms.Label()
        Me.lblLoopAbyte2 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.lblLoopAbyte3 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.lblLoopAbyte4 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.lblLoopAbyte5 = New System.Windows.Forms.Label()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.lblLoopAbyte6 = New System.Windows.Forms.Label()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.lblLoopAbyte7 = New System.Windows.Forms.Label()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblStatusByte0
        '
        Me.lblStatusByte0.AutoSize = True
        Me.lblStatusByte0.Location = New System.Drawing.Point(87, 169)
        Me.lblStatusByte0.Name = "lblStatusByte0"
        Me.lblStatusByte0.Size = New System.Drawing.Size(97, 13)
        Me.lblStatusByte0.TabIndex = 114
        Me.lblStatusByte0.Text = "None of the Above"
        Me.lblStatusByte0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatusByte7
        '
        Me.lblStatusByte7.AutoSize = True
        Me.lblStatusByte7.Location = New System.Drawing.Point(87, 22)
        Me.lblStatusByte7.Name = "lblStatusByte7"
        Me.lblStatusByte7.Size = New System.Drawing.Size(52, 13)
        Me.lblStatusByte7.TabIndex = 113
        Me.lblStatusByte7.Text = "Not Used"
        Me.lblStatusByte7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatusByte6
        '
        Me.lblStatusByte6.AutoSize = True
        Me.lblStatusByte6.Location = New System.Drawing.Point(87, 43)
        Me.lblStatusByte6.Name = "lblStatusByte6"
        Me.lblStatusByte6.Size = New System.Drawing.Size(53, 13)
        Me.lblStatusByte6.TabIndex = 112
        Me.lblStatusByte6.Text = "Unit is Off"
        Me.lblStatusByte6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatusByte5
        '
        Me.lblStatusByte5.AutoSize = True
        Me.lblStatusByte5.Location = New System.Drawing.Point(87, 64)
        Me.lblStatusByte5.Name = "lblStatusByte5"
        Me.lblStatusByte5.Size = New System.Drawing.Size(98, 13)
        Me.lblStatusByte5.TabIndex = 111
        Me.lblStatusByte5.Text = "VOUT_OV_FAULT"
        Me.lblStatusByte5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatusByte4
        '
        Me.lblStatusByte4.AutoSize = True
        Me.lblStatusByte4.Location = New System.Drawing.Point(87, 85)
        Me.lblStatusByte4.Name = "lblStatusByte4"
        Me.lblStatusByte4.Size = New System.Drawing.Size(94, 13)
        Me.lblStatusByte4.TabIndex = 110
        Me.lblStatusByte4.Text = "IOUT_OC_FAULT"
        Me.lblStatusByte4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatusByte3
        '
        Me.lblStatusByte3.AutoSize = True
        Me.lblStatusByte3.Location = New System.Drawing.Point(87, 106)
        Me.lblStatusByte3.Name = "lblStatusByte3"
        Me.lblStatusByte3.Size = New System.Drawing.Size(86, 13)
        Me.lblStatusByte3.TabIndex = 109
        Me.lblStatusByte3.Text = "VIN_UV_FAULT"
        Me.lblStatusByte3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatusByte2
        '
        Me.lblStatusByte2.AutoSize = True
        Me.lblStatusByte2.Location = New System.Drawing.Point(87, 127)
        Me.lblStatusByte2.Name = "lblStatusByte2"
        Me.lblStatusByte2.Size = New System.Drawing.Size(93, 13)
        Me.lblStatusByte2.TabIndex = 108
        Me.lblStatusByte2.Text = "Temperature Fault"
        Me.lblStatusByte2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatusByte1
        '
        Me.lblStatusByte1.AutoSize = True
        Me.lblStatusByte1.Location = New System.Drawing.Point(87, 148)
        Me.lblStatusByte1.Name = "lblStatusByte1"
        Me.lblStatusByte1.Size = New System.Drawing.Size(137, 13)
        Me.lblStatusByte1.TabIndex = 107
        Me.lblStatusByte1.Text = "Comm, Memory, Logic Fault"
        Me.lblStatusByte1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLoopAbyte0
        '
        Me.lblLoopAbyte0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAbyte0.Location = New System.Drawing.Point(76, 171)
        Me.lblLoopAbyte0.Name = "lblLoopAbyte0"
        Me.lblLoopAbyte0.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAbyte0.TabIndex = 90
        Me.lblLoopAbyte0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAbyte1
        '
        Me.lblLoopAbyte1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAbyte1.Location = New System.Drawing.Point(76, 150)
        Me.lblLoopAbyte1.Name = "lblLoopAbyte1"
        Me.lblLoopAbyte1.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAbyte1.TabIndex = 89
        Me.lblLoopAbyte1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAbyte2
        '
        Me.lblLoopAbyte2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAbyte2.Location = New System.Drawing.Point(76, 129)
        Me.lblLoopAbyte2.Name = "lblLoopAbyte2"
        Me.lblLoopAbyte2.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAbyte2.TabIndex = 88
        Me.lblLoopAbyte2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(61, 169)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(13, 13)
        Me.Label102.TabIndex = 106
        Me.Label102.Text = "0"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAbyte3
        '
        Me.lblLoopAbyte3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAbyte3.Location = New System.Drawing.Point(76, 108)
        Me.lblLoopAbyte3.Name = "lblLoopAbyte3"
        Me.lblLoopAbyte3.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAbyte3.TabIndex = 87
        Me.lblLoopAbyte3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(61, 148)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(13, 13)
        Me.Label109.TabIndex = 105
        Me.Label109.Text = "1"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAbyte4
        '
        Me.lblLoopAbyte4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAbyte4.Location = New System.Drawing.Point(76, 87)
        Me.lblLoopAbyte4.Name = "lblLoopAbyte4"
        Me.lblLoopAbyte4.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAbyte4.TabIndex = 86
        Me.lblLoopAbyte4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(61, 127)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(13, 13)
        Me.Label114.TabIndex = 104
        Me.Label114.Text = "2"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAbyte5
        '
        Me.lblLoopAbyte5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAbyte5.Location = New System.Drawing.Point(76, 66)
        Me.lblLoopAbyte5.Name = "lblLoopAbyte5"
        Me.lblLoopAbyte5.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAbyte5.TabIndex = 85
        Me.lblLoopAbyte5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(61, 106)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(13, 13)
        Me.Label118.TabIndex = 103
        Me.Label118.Text = "3"
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAbyte6
        '
        Me.lblLoopAbyte6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAbyte6.Location = New System.Drawing.Point(76, 45)
        Me.lblLoopAbyte6.Name = "lblLoopAbyte6"
        Me.lblLoopAbyte6.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAbyte6.TabIndex = 84
        Me.lblLoopAbyte6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Location = New System.Drawing.Point(61, 22)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(13, 13)
        Me.Label120.TabIndex = 99
        Me.Label120.Text = "7"
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAbyte7
        '
        Me.lblLoopAbyte7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAbyte7.Location = New System.Drawing.Point(76, 24)
        Me.lblLoopAbyte7.Name = "lblLoopAbyte7"
        Me.lblLoopAbyte7.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAbyte7.TabIndex = 83
        Me.lblLoopAbyte7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(61, 43)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(13, 13)
        Me.Label122.TabIndex = 100
        Me.Label122.Text = "6"
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(61, 85)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(13, 13)
        Me.Label123.TabIndex = 102
        Me.Label123.Text = "4"
        Me.Label123.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(61, 64)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(13, 13)
        Me.Label124.TabIndex = 101
        Me.Label124.Text = "5"
        Me.Label124.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusByteAUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.lblStatusByte0)
        Me.Controls.Add(Me.lblStatusByte7)
        Me.Controls.Add(Me.lblStatusByte6)
        Me.Controls.Add(Me.lblStatusByte5)
        Me.Controls.Add(Me.lblStatusByte4)
        Me.Controls.Add(Me.lblStatusByte3)
        Me.Controls.Add(Me.lblStatusByte2)
        Me.Controls.Add(Me.lblStatusByte1)
        Me.Controls.Add(Me.lblLoopAbyte0)
        Me.Controls.Add(Me.lblLoopAbyte1)
        Me.Controls.Add(Me.lblLoopAbyte2)
        Me.Controls.Add(Me.Label102)
        Me.Controls.Add(Me.lblLoopAbyte3)
        Me.Controls.Add(Me.Label109)
        Me.Controls.Add(Me.lblLoopAbyte4)
        Me.Controls.Add(Me.Label114)
        Me.Controls.Add(Me.lblLoopAbyte5)
        Me.Controls.Add(Me.Label118)
        Me.Controls.Add(Me.lblLoopAbyte6)
        Me.Controls.Add(Me.Label120)
        Me.Controls.Add(Me.lblLoopAbyte7)
        Me.Controls.Add(Me.Label122)
        Me.Controls.Add(Me.Label123)
        Me.Controls.Add(Me.Label124)
        Me.Name = "StatusByteAUC"
        Me.Size = New System.Drawing.Size(261, 203)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblStatusByte0 As System.Windows.Forms.Label
    Friend WithEvents lblStatusByte7 As System.Windows.Forms.Label
    Friend WithEvents lblStatusByte6 As System.Windows.Forms.Label
    Friend WithEvents lblStatusByte5 As System.Windows.Forms.Label
    Friend WithEvents lblStatusByte4 As System.Windows.Forms.Label
    Friend WithEvents lblStatusByte3 As System.Windows.Forms.Label
    Friend WithEvents lblStatusByte2 As System.Windows.Forms.Label
    Friend WithEvents lblStatusByte1 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAbyte0 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAbyte1 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAbyte2 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAbyte3 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAbyte4 As System.Windows.Forms.Label
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAbyte5 As System.Windows.Forms.Label
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAbyte6 As System.Windows.Forms.Label
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAbyte7 As System.Windows.Forms.Label
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents Label124 As System.Windows.Forms.Label

End Class
