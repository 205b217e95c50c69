<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ControlBitsUC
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
        Me.pnlControlBits = New System.Windows.Forms.Panel()
        Me.lblLoopBControlBit0 = New System.Windows.Forms.Label()
        Me.lblLoopBControlBit1 = New System.Windows.Forms.Label()
        Me.lblLoopBControlBite2 = New System.Windows.Forms.Label()
        Me.lblLoopBControlBit3 = New System.Windows.Forms.Label()
        Me.lblLoopBControlBit4 = New System.Windows.Forms.Label()
        Me.lblLoopBControlBit5 = New System.Windows.Forms.Label()
        Me.lblLoopBControlBit6 = New System.Windows.Forms.Label()
        Me.lblLoopBControlBit7 = New System.Windows.Forms.Label()
        Me.lblLoopAControlBit0 = New System.Windows.Forms.Label()
        Me.lblLoopAControlBit1 = New System.Windows.Forms.Label()
        Me.lblLoopAControlBit2 = New System.Windows.Forms.Label()
        Me.lblLoopAControlBit3 = New System.Windows.Forms.Label()
        Me.lblLoopAControlBit4 = New System.Windows.Forms.Label()
        Me.lblLoopAControlBit5 = New System.Windows.Forms.Label()
        Me.lblLoopAControlBit6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblLoopAControlBit7 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.pnlControlBits.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlControlBits
        '
        Me.pnlControlBits.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlControlBits.Controls.Add(Me.lblLoopBControlBit0)
        Me.pnlControlBits.Controls.Add(Me.lblLoopBControlBit1)
        Me.pnlControlBits.Controls.Add(Me.lblLoopBControlBite2)
        Me.pnlControlBits.Controls.Add(Me.lblLoopBControlBit3)
        Me.pnlControlBits.Controls.Add(Me.lblLoopBControlBit4)
        Me.pnlControlBits.Controls.Add(Me.lblLoopBControlBit5)
        Me.pnlControlBits.Controls.Add(Me.lblLoopBControlBit6)
        Me.pnlControlBits.Controls.Add(Me.lblLoopBControlBit7)
        Me.pnlControlBits.Controls.Add(Me.lblLoopAControlBit0)
        Me.pnlControlBits.Controls.Add(Me.lblLoopAControlBit1)
        Me.pnlControlBits.Controls.Add(Me.lblLoopAControlBit2)
        Me.pnlControlBits.Controls.Add(Me.lblLoopAControlBit3)
        Me.pnlControlBits.Controls.Add(Me.lblLoopAControlBit4)
        Me.pnlControlBits.Controls.Add(Me.lblLoopAControlBit5)
        Me.pnlControlBits.Controls.Add(Me.lblLoopAControlBit6)
        Me.pnlControlBits.Controls.Add(Me.Label1)
        Me.pnlControlBits.Controls.Add(Me.Label2)
        Me.pnlControlBits.Controls.Add(Me.lblLoopAControlBit7)
        Me.pnlControlBits.Controls.Add(Me.Label21)
        Me.pnlControlBits.Controls.Add(Me.Label22)
        Me.pnlControlBits.Controls.Add(Me.Label23)
        Me.pnlControlBits.Controls.Add(Me.Label24)
        Me.pnlControlBits.Controls.Add(Me.Label25)
        Me.pnlControlBits.Controls.Add(Me.Label26)
        Me.pnlControlBits.Controls.Add(Me.Label27)
        Me.pnlControlBits.Controls.Add(Me.Label28)
        Me.pnlControlBits.Location = New System.Drawing.Point(0, 0)
        Me.pnlControlBits.Name = "pnlControlBits"
        Me.pnlControlBits.Size = New System.Drawing.Size(263, 74)
        Me.pnlControlBits.TabIndex = 867
        '
        'lblLoopBControlBit0
        '
        Me.lblLoopBControlBit0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBControlBit0.Location = New System.Drawing.Point(212, 42)
        Me.lblLoopBControlBit0.Name = "lblLoopBControlBit0"
        Me.lblLoopBControlBit0.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopBControlBit0.TabIndex = 20
        Me.lblLoopBControlBit0.Text = "0"
        Me.lblLoopBControlBit0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBControlBit1
        '
        Me.lblLoopBControlBit1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBControlBit1.Location = New System.Drawing.Point(193, 42)
        Me.lblLoopBControlBit1.Name = "lblLoopBControlBit1"
        Me.lblLoopBControlBit1.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopBControlBit1.TabIndex = 19
        Me.lblLoopBControlBit1.Text = "0"
        Me.lblLoopBControlBit1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBControlBite2
        '
        Me.lblLoopBControlBite2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBControlBite2.Location = New System.Drawing.Point(174, 42)
        Me.lblLoopBControlBite2.Name = "lblLoopBControlBite2"
        Me.lblLoopBControlBite2.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopBControlBite2.TabIndex = 18
        Me.lblLoopBControlBite2.Text = "0"
        Me.lblLoopBControlBite2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBControlBit3
        '
        Me.lblLoopBControlBit3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBControlBit3.Location = New System.Drawing.Point(155, 42)
        Me.lblLoopBControlBit3.Name = "lblLoopBControlBit3"
        Me.lblLoopBControlBit3.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopBControlBit3.TabIndex = 17
        Me.lblLoopBControlBit3.Text = "0"
        Me.lblLoopBControlBit3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBControlBit4
        '
        Me.lblLoopBControlBit4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBControlBit4.Location = New System.Drawing.Point(136, 42)
        Me.lblLoopBControlBit4.Name = "lblLoopBControlBit4"
        Me.lblLoopBControlBit4.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopBControlBit4.TabIndex = 16
        Me.lblLoopBControlBit4.Text = "0"
        Me.lblLoopBControlBit4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBControlBit5
        '
        Me.lblLoopBControlBit5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBControlBit5.Location = New System.Drawing.Point(117, 42)
        Me.lblLoopBControlBit5.Name = "lblLoopBControlBit5"
        Me.lblLoopBControlBit5.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopBControlBit5.TabIndex = 15
        Me.lblLoopBControlBit5.Text = "0"
        Me.lblLoopBControlBit5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBControlBit6
        '
        Me.lblLoopBControlBit6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBControlBit6.Location = New System.Drawing.Point(98, 42)
        Me.lblLoopBControlBit6.Name = "lblLoopBControlBit6"
        Me.lblLoopBControlBit6.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopBControlBit6.TabIndex = 14
        Me.lblLoopBControlBit6.Text = "0"
        Me.lblLoopBControlBit6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBControlBit7
        '
        Me.lblLoopBControlBit7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBControlBit7.Location = New System.Drawing.Point(79, 42)
        Me.lblLoopBControlBit7.Name = "lblLoopBControlBit7"
        Me.lblLoopBControlBit7.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopBControlBit7.TabIndex = 13
        Me.lblLoopBControlBit7.Text = "0"
        Me.lblLoopBControlBit7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAControlBit0
        '
        Me.lblLoopAControlBit0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAControlBit0.Location = New System.Drawing.Point(212, 21)
        Me.lblLoopAControlBit0.Name = "lblLoopAControlBit0"
        Me.lblLoopAControlBit0.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopAControlBit0.TabIndex = 12
        Me.lblLoopAControlBit0.Text = "0"
        Me.lblLoopAControlBit0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAControlBit1
        '
        Me.lblLoopAControlBit1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAControlBit1.Location = New System.Drawing.Point(193, 21)
        Me.lblLoopAControlBit1.Name = "lblLoopAControlBit1"
        Me.lblLoopAControlBit1.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopAControlBit1.TabIndex = 11
        Me.lblLoopAControlBit1.Text = "0"
        Me.lblLoopAControlBit1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAControlBit2
        '
        Me.lblLoopAControlBit2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAControlBit2.Location = New System.Drawing.Point(174, 21)
        Me.lblLoopAControlBit2.Name = "lblLoopAControlBit2"
        Me.lblLoopAControlBit2.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopAControlBit2.TabIndex = 10
        Me.lblLoopAControlBit2.Text = "0"
        Me.lblLoopAControlBit2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAControlBit3
        '
        Me.lblLoopAControlBit3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAControlBit3.Location = New System.Drawing.Point(155, 21)
        Me.lblLoopAControlBit3.Name = "lblLoopAControlBit3"
        Me.lblLoopAControlBit3.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopAControlBit3.TabIndex = 9
        Me.lblLoopAControlBit3.Text = "0"
        Me.lblLoopAControlBit3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAControlBit4
        '
        Me.lblLoopAControlBit4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAControlBit4.Location = New System.Drawing.Point(136, 21)
        Me.lblLoopAControlBit4.Name = "lblLoopAControlBit4"
        Me.lblLoopAControlBit4.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopAControlBit4.TabIndex = 8
        Me.lblLoopAControlBit4.Text = "0"
        Me.lblLoopAControlBit4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAControlBit5
        '
        Me.lblLoopAControlBit5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAControlBit5.Location = New System.Drawing.Point(117, 21)
        Me.lblLoopAControlBit5.Name = "lblLoopAControlBit5"
        Me.lblLoopAControlBit5.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopAControlBit5.TabIndex = 7
        Me.lblLoopAControlBit5.Text = "0"
        Me.lblLoopAControlBit5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAControlBit6
        '
        Me.lblLoopAControlBit6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAControlBit6.Location = New System.Drawing.Point(98, 21)
        Me.lblLoopAControlBit6.Name = "lblLoopAControlBit6"
        Me.lblLoopAControlBit6.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopAControlBit6.TabIndex = 6
        Me.lblLoopAControlBit6.Text = "0"
        Me.lblLoopAControlBit6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(30, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Loop B"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(30, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Loop A"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLoopAControlBit7
        '
        Me.lblLoopAControlBit7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAControlBit7.Location = New System.Drawing.Point(79, 21)
        Me.lblLoopAControlBit7.Name = "lblLoopAControlBit7"
        Me.lblLoopAControlBit7.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopAControlBit7.TabIndex = 2
        Me.lblLoopAControlBit7.Text = "0"
        Me.lblLoopAControlBit7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(212, 4)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(18, 18)
        Me.Label21.TabIndex = 28
        Me.Label21.Text = "0"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(193, 4)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(18, 18)
        Me.Label22.TabIndex = 27
        Me.Label22.Text = "1"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(174, 4)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(18, 18)
        Me.Label23.TabIndex = 26
        Me.Label23.Text = "2"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(155, 4)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(18, 18)
        Me.Label24.TabIndex = 25
        Me.Label24.Text = "3"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(136, 4)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(18, 18)
        Me.Label25.TabIndex = 24
        Me.Label25.Text = "4"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(117, 4)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(18, 18)
        Me.Label26.TabIndex = 23
        Me.Label26.Text = "5"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(98, 4)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(18, 18)
        Me.Label27.TabIndex = 22
        Me.Label27.Text = "6"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(79, 4)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(18, 18)
        Me.Label28.TabIndex = 21
        Me.Label28.Text = "7"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CControlBitsUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlControlBits)
        Me.Name = "CControlBitsUC"
        Me.Size = New System.Drawing.Size(263, 74)
        Me.pnlControlBits.ResumeLayout(False)
        Me.pnlControlBits.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlControlBits As System.Windows.Forms.Panel
    Friend WithEvents lblLoopBControlBit0 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBControlBit1 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBControlBite2 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBControlBit3 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBControlBit4 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBControlBit5 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBControlBit6 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBControlBit7 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAControlBit0 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAControlBit1 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAControlBit2 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAControlBit3 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAControlBit4 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAControlBit5 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAControlBit6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAControlBit7 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
End Class
