<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StatusByteUC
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
        Me.pnlStatusByte = New System.Windows.Forms.Panel()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.lblStatusByte0 = New System.Windows.Forms.Label()
        Me.lblStatusByte7 = New System.Windows.Forms.Label()
        Me.lblStatusByte6 = New System.Windows.Forms.Label()
        Me.lblStatusByte5 = New System.Windows.Forms.Label()
        Me.lblStatusByte4 = New System.Windows.Forms.Label()
        Me.lblStatusByte3 = New System.Windows.Forms.Label()
        Me.lblStatusByte2 = New System.Windows.Forms.Label()
        Me.lblStatusByte1 = New System.Windows.Forms.Label()
        Me.lblLoopBbyte0 = New System.Windows.Forms.Label()
        Me.lblLoopBbyte1 = New System.Windows.Forms.Label()
        Me.lblLoopBbyte2 = New System.Windows.Forms.Label()
        Me.lblLoopAbyte0 = New System.Windows.Forms.Label()
        Me.lblLoopBbyte3 = New System.Windows.Forms.Label()
        Me.lblLoopBbyte4 = New System.Windows.Forms.Label()
        Me.lblLoopAbyte1 = New System.Windows.Forms.Label()
        Me.lblLoopBbyte5 = New System.Windows.Forms.Label()
        Me.lblLoopAbyte2 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.lblLoopBbyte6 = New System.Windows.Forms.Label()
        Me.lblLoopBbyte7 = New System.Windows.Forms.Label()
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
        Me.pnlStatusByte.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlStatusByte
        '
        Me.pnlStatusByte.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlStatusByte.Controls.Add(Me.Label50)
        Me.pnlStatusByte.Controls.Add(Me.Label51)
        Me.pnlStatusByte.Controls.Add(Me.lblStatusByte0)
        Me.pnlStatusByte.Controls.Add(Me.lblStatusByte7)
        Me.pnlStatusByte.Controls.Add(Me.lblStatusByte6)
        Me.pnlStatusByte.Controls.Add(Me.lblStatusByte5)
        Me.pnlStatusByte.Controls.Add(Me.lblStatusByte4)
        Me.pnlStatusByte.Controls.Add(Me.lblStatusByte3)
        Me.pnlStatusByte.Controls.Add(Me.lblStatusByte2)
        Me.pnlStatusByte.Controls.Add(Me.lblStatusByte1)
        Me.pnlStatusByte.Controls.Add(Me.lblLoopBbyte0)
        Me.pnlStatusByte.Controls.Add(Me.lblLoopBbyte1)
        Me.pnlStatusByte.Controls.Add(Me.lblLoopBbyte2)
        Me.pnlStatusByte.Controls.Add(Me.lblLoopAbyte0)
        Me.pnlStatusByte.Controls.Add(Me.lblLoopBbyte3)
        Me.pnlStatusByte.Controls.Add(Me.lblLoopBbyte4)
        Me.pnlStatusByte.Controls.Add(Me.lblLoopAbyte1)
        Me.pnlStatusByte.Controls.Add(Me.lblLoopBbyte5)
        Me.pnlStatusByte.Controls.Add(Me.lblLoopAbyte2)
        Me.pnlStatusByte.Controls.Add(Me.Label102)
        Me.pnlStatusByte.Controls.Add(Me.lblLoopBbyte6)
        Me.pnlStatusByte.Controls.Add(Me.lblLoopBbyte7)
        Me.pnlStatusByte.Controls.Add(Me.lblLoopAbyte3)
        Me.pnlStatusByte.Controls.Add(Me.Label109)
        Me.pnlStatusByte.Controls.Add(Me.lblLoopAbyte4)
        Me.pnlStatusByte.Controls.Add(Me.Label114)
        Me.pnlStatusByte.Controls.Add(Me.lblLoopAbyte5)
        Me.pnlStatusByte.Controls.Add(Me.Label118)
        Me.pnlStatusByte.Controls.Add(Me.lblLoopAbyte6)
        Me.pnlStatusByte.Controls.Add(Me.Label120)
        Me.pnlStatusByte.Controls.Add(Me.lblLoopAbyte7)
        Me.pnlStatusByte.Controls.Add(Me.Label122)
        Me.pnlStatusByte.Controls.Add(Me.Label123)
        Me.pnlStatusByte.Controls.Add(Me.Label124)
        Me.pnlStatusByte.Location = New System.Drawing.Point(0, 0)
        Me.pnlStatusByte.Name = "pnlStatusByte"
        Me.pnlStatusByte.Size = New System.Drawing.Size(263, 205)
        Me.pnlStatusByte.TabIndex = 869
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(44, 13)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(15, 13)
        Me.Label50.TabIndex = 82
        Me.Label50.Text = "B"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(24, 13)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(15, 13)
        Me.Label51.TabIndex = 81
        Me.Label51.Text = "A"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatusByte0
        '
        Me.lblStatusByte0.AutoSize = True
        Me.lblStatusByte0.Location = New System.Drawing.Point(60, 177)
        Me.lblStatusByte0.Name = "lblStatusByte0"
        Me.lblStatusByte0.Size = New System.Drawing.Size(97, 13)
        Me.lblStatusByte0.TabIndex = 70
        Me.lblStatusByte0.Text = "None of the Above"
        Me.lblStatusByte0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatusByte7
        '
        Me.lblStatusByte7.AutoSize = True
        Me.lblStatusByte7.Location = New System.Drawing.Point(60, 30)
        Me.lblStatusByte7.Name = "lblStatusByte7"
        Me.lblStatusByte7.Size = New System.Drawing.Size(52, 13)
        Me.lblStatusByte7.TabIndex = 62
        Me.lblStatusByte7.Text = "Not Used"
        Me.lblStatusByte7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatusByte6
        '
        Me.lblStatusByte6.AutoSize = True
        Me.lblStatusByte6.Location = New System.Drawing.Point(60, 51)
        Me.lblStatusByte6.Name = "lblStatusByte6"
        Me.lblStatusByte6.Size = New System.Drawing.Size(53, 13)
        Me.lblStatusByte6.TabIndex = 61
        Me.lblStatusByte6.Text = "Unit is Off"
        Me.lblStatusByte6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatusByte5
        '
        Me.lblStatusByte5.AutoSize = True
        Me.lblStatusByte5.Location = New System.Drawing.Point(60, 72)
        Me.lblStatusByte5.Name = "lblStatusByte5"
        Me.lblStatusByte5.Size = New System.Drawing.Size(98, 13)
        Me.lblStatusByte5.TabIndex = 60
        Me.lblStatusByte5.Text = "VOUT_OV_FAULT"
        Me.lblStatusByte5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatusByte4
        '
        Me.lblStatusByte4.AutoSize = True
        Me.lblStatusByte4.Location = New System.Drawing.Point(60, 93)
        Me.lblStatusByte4.Name = "lblStatusByte4"
        Me.lblStatusByte4.Size = New System.Drawing.Size(94, 13)
        Me.lblStatusByte4.TabIndex = 59
        Me.lblStatusByte4.Text = "IOUT_OC_FAULT"
        Me.lblStatusByte4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatusByte3
        '
        Me.lblStatusByte3.AutoSize = True
        Me.lblStatusByte3.Location = New System.Drawing.Point(60, 114)
        Me.lblStatusByte3.Name = "lblStatusByte3"
        Me.lblStatusByte3.Size = New System.Drawing.Size(86, 13)
        Me.lblStatusByte3.TabIndex = 58
        Me.lblStatusByte3.Text = "VIN_UV_FAULT"
        Me.lblStatusByte3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatusByte2
        '
        Me.lblStatusByte2.AutoSize = True
        Me.lblStatusByte2.Location = New System.Drawing.Point(60, 135)
        Me.lblStatusByte2.Name = "lblStatusByte2"
        Me.lblStatusByte2.Size = New System.Drawing.Size(93, 13)
        Me.lblStatusByte2.TabIndex = 57
        Me.lblStatusByte2.Text = "Temperature Fault"
        Me.lblStatusByte2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatusByte1
        '
        Me.lblStatusByte1.AutoSize = True
        Me.lblStatusByte1.Location = New System.Drawing.Point(60, 156)
        Me.lblStatusByte1.Name = "lblStatusByte1"
        Me.lblStatusByte1.Size = New System.Drawing.Size(137, 13)
        Me.lblStatusByte1.TabIndex = 56
        Me.lblStatusByte1.Text = "Comm, Memory, Logic Fault"
        Me.lblStatusByte1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLoopBbyte0
        '
        Me.lblLoopBbyte0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBbyte0.Location = New System.Drawing.Point(45, 179)
        Me.lblLoopBbyte0.Name = "lblLoopBbyte0"
        Me.lblLoopBbyte0.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopBbyte0.TabIndex = 46
        Me.lblLoopBbyte0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBbyte1
        '
        Me.lblLoopBbyte1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBbyte1.Location = New System.Drawing.Point(45, 158)
        Me.lblLoopBbyte1.Name = "lblLoopBbyte1"
        Me.lblLoopBbyte1.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopBbyte1.TabIndex = 45
        Me.lblLoopBbyte1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBbyte2
        '
        Me.lblLoopBbyte2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBbyte2.Location = New System.Drawing.Point(45, 137)
        Me.lblLoopBbyte2.Name = "lblLoopBbyte2"
        Me.lblLoopBbyte2.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopBbyte2.TabIndex = 44
        Me.lblLoopBbyte2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAbyte0
        '
        Me.lblLoopAbyte0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAbyte0.Location = New System.Drawing.Point(27, 179)
        Me.lblLoopAbyte0.Name = "lblLoopAbyte0"
        Me.lblLoopAbyte0.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAbyte0.TabIndex = 38
        Me.lblLoopAbyte0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBbyte3
        '
        Me.lblLoopBbyte3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBbyte3.Location = New System.Drawing.Point(45, 116)
        Me.lblLoopBbyte3.Name = "lblLoopBbyte3"
        Me.lblLoopBbyte3.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopBbyte3.TabIndex = 43
        Me.lblLoopBbyte3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBbyte4
        '
        Me.lblLoopBbyte4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBbyte4.Location = New System.Drawing.Point(45, 95)
        Me.lblLoopBbyte4.Name = "lblLoopBbyte4"
        Me.lblLoopBbyte4.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopBbyte4.TabIndex = 42
        Me.lblLoopBbyte4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAbyte1
        '
        Me.lblLoopAbyte1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAbyte1.Location = New System.Drawing.Point(27, 158)
        Me.lblLoopAbyte1.Name = "lblLoopAbyte1"
        Me.lblLoopAbyte1.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAbyte1.TabIndex = 37
        Me.lblLoopAbyte1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBbyte5
        '
        Me.lblLoopBbyte5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBbyte5.Location = New System.Drawing.Point(45, 74)
        Me.lblLoopBbyte5.Name = "lblLoopBbyte5"
        Me.lblLoopBbyte5.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopBbyte5.TabIndex = 41
        Me.lblLoopBbyte5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAbyte2
        '
        Me.lblLoopAbyte2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAbyte2.Location = New System.Drawing.Point(27, 137)
        Me.lblLoopAbyte2.Name = "lblLoopAbyte2"
        Me.lblLoopAbyte2.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAbyte2.TabIndex = 36
        Me.lblLoopAbyte2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(12, 177)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(13, 13)
        Me.Label102.TabIndex = 54
        Me.Label102.Text = "0"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBbyte6
        '
        Me.lblLoopBbyte6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBbyte6.Location = New System.Drawing.Point(45, 53)
        Me.lblLoopBbyte6.Name = "lblLoopBbyte6"
        Me.lblLoopBbyte6.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopBbyte6.TabIndex = 40
        Me.lblLoopBbyte6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBbyte7
        '
        Me.lblLoopBbyte7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBbyte7.Location = New System.Drawing.Point(45, 32)
        Me.lblLoopBbyte7.Name = "lblLoopBbyte7"
        Me.lblLoopBbyte7.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopBbyte7.TabIndex = 39
        Me.lblLoopBbyte7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAbyte3
        '
        Me.lblLoopAbyte3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAbyte3.Location = New System.Drawing.Point(27, 116)
        Me.lblLoopAbyte3.Name = "lblLoopAbyte3"
        Me.lblLoopAbyte3.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAbyte3.TabIndex = 35
        Me.lblLoopAbyte3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(12, 156)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(13, 13)
        Me.Label109.TabIndex = 53
        Me.Label109.Text = "1"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAbyte4
        '
        Me.lblLoopAbyte4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAbyte4.Location = New System.Drawing.Point(27, 95)
        Me.lblLoopAbyte4.Name = "lblLoopAbyte4"
        Me.lblLoopAbyte4.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAbyte4.TabIndex = 34
        Me.lblLoopAbyte4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(12, 135)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(13, 13)
        Me.Label114.TabIndex = 52
        Me.Label114.Text = "2"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAbyte5
        '
        Me.lblLoopAbyte5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAbyte5.Location = New System.Drawing.Point(27, 74)
        Me.lblLoopAbyte5.Name = "lblLoopAbyte5"
        Me.lblLoopAbyte5.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAbyte5.TabIndex = 33
        Me.lblLoopAbyte5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(12, 114)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(13, 13)
        Me.Label118.TabIndex = 51
        Me.Label118.Text = "3"
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAbyte6
        '
        Me.lblLoopAbyte6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAbyte6.Location = New System.Drawing.Point(27, 53)
        Me.lblLoopAbyte6.Name = "lblLoopAbyte6"
        Me.lblLoopAbyte6.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAbyte6.TabIndex = 32
        Me.lblLoopAbyte6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Location = New System.Drawing.Point(12, 30)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(13, 13)
        Me.Label120.TabIndex = 47
        Me.Label120.Text = "7"
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAbyte7
        '
        Me.lblLoopAbyte7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAbyte7.Location = New System.Drawing.Point(27, 32)
        Me.lblLoopAbyte7.Name = "lblLoopAbyte7"
        Me.lblLoopAbyte7.Size = New System.Drawing.Size(10, 10)
        Me.lblLoopAbyte7.TabIndex = 29
        Me.lblLoopAbyte7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(12, 51)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(13, 13)
        Me.Label122.TabIndex = 48
        Me.Label122.Text = "6"
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(12, 93)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(13, 13)
        Me.Label123.TabIndex = 50
        Me.Label123.Text = "4"
        Me.Label123.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(12, 72)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(13, 13)
        Me.Label124.TabIndex = 49
        Me.Label124.Text = "5"
        Me.Label124.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusByteUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.pnlStatusByte)
        Me.Name = "StatusByteUC"
        Me.Size = New System.Drawing.Size(261, 203)
        Me.pnlStatusByte.ResumeLayout(False)
        Me.pnlStatusByte.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlStatusByte As System.Windows.Forms.Panel
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents lblStatusByte0 As System.Windows.Forms.Label
    Friend WithEvents lblStatusByte7 As System.Windows.Forms.Label
    Friend WithEvents lblStatusByte6 As System.Windows.Forms.Label
    Friend WithEvents lblStatusByte5 As System.Windows.Forms.Label
    Friend WithEvents lblStatusByte4 As System.Windows.Forms.Label
    Friend WithEvents lblStatusByte3 As System.Windows.Forms.Label
    Friend WithEvents lblStatusByte2 As System.Windows.Forms.Label
    Friend WithEvents lblStatusByte1 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBbyte0 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBbyte1 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBbyte2 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAbyte0 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBbyte3 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBbyte4 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAbyte1 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBbyte5 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAbyte2 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBbyte6 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBbyte7 As System.Windows.Forms.Label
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
