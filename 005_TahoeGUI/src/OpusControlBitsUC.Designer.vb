<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OpusControlBitsUC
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
        Me.lblLoopBControlBit0 = New System.Windows.Forms.Label
        Me.lblLoopBControlBit1 = New System.Windows.Forms.Label
        Me.lblLoopBControlBit2 = New System.Windows.Forms.Label
        Me.lblLoopBControlBit3 = New System.Windows.Forms.Label
        Me.lblLoopBControlBit4 = New System.Windows.Forms.Label
        Me.lblLoopBControlBit5 = New System.Windows.Forms.Label
        Me.lblLoopBControlBit6 = New System.Windows.Forms.Label
        Me.lblLoopBControlBit7 = New System.Windows.Forms.Label
        Me.lblLoopAControlBit0 = New System.Windows.Forms.Label
        Me.lblLoopAControlBit1 = New System.Windows.Forms.Label
        Me.lblLoopAControlBit2 = New System.Windows.Forms.Label
        Me.lblLoopAControlBit3 = New System.Windows.Forms.Label
        Me.lblLoopAControlBit4 = New System.Windows.Forms.Label
        Me.lblLoopAControlBit5 = New System.Windows.Forms.Label
        Me.lblLoopAControlBit6 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblLoopAControlBit7 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.lblLoopCControlBit0 = New System.Windows.Forms.Label
        Me.lblLoopCControlBit1 = New System.Windows.Forms.Label
        Me.lblLoopCControlBit2 = New System.Windows.Forms.Label
        Me.lblLoopCControlBit3 = New System.Windows.Forms.Label
        Me.lblLoopCControlBit4 = New System.Windows.Forms.Label
        Me.lblLoopCControlBit5 = New System.Windows.Forms.Label
        Me.lblLoopCControlBit6 = New System.Windows.Forms.Label
        Me.lblLoopCControlBit7 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblLoopBControlBit0
        '
        Me.lblLoopBControlBit0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBControlBit0.Location = New System.Drawing.Point(214, 54)
        Me.lblLoopBControlBit0.Name = "lblLoopBControlBit0"
        Me.lblLoopBControlBit0.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopBControlBit0.TabIndex = 46
        Me.lblLoopBControlBit0.Text = "0"
        Me.lblLoopBControlBit0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBControlBit1
        '
        Me.lblLoopBControlBit1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBControlBit1.Location = New System.Drawing.Point(194, 54)
        Me.lblLoopBControlBit1.Name = "lblLoopBControlBit1"
        Me.lblLoopBControlBit1.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopBControlBit1.TabIndex = 45
        Me.lblLoopBControlBit1.Text = "0"
        Me.lblLoopBControlBit1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBControlBit2
        '
        Me.lblLoopBControlBit2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBControlBit2.Location = New System.Drawing.Point(176, 54)
        Me.lblLoopBControlBit2.Name = "lblLoopBControlBit2"
        Me.lblLoopBControlBit2.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopBControlBit2.TabIndex = 44
        Me.lblLoopBControlBit2.Text = "0"
        Me.lblLoopBControlBit2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBControlBit3
        '
        Me.lblLoopBControlBit3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBControlBit3.Location = New System.Drawing.Point(157, 54)
        Me.lblLoopBControlBit3.Name = "lblLoopBControlBit3"
        Me.lblLoopBControlBit3.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopBControlBit3.TabIndex = 43
        Me.lblLoopBControlBit3.Text = "0"
        Me.lblLoopBControlBit3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBControlBit4
        '
        Me.lblLoopBControlBit4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBControlBit4.Location = New System.Drawing.Point(137, 54)
        Me.lblLoopBControlBit4.Name = "lblLoopBControlBit4"
        Me.lblLoopBControlBit4.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopBControlBit4.TabIndex = 42
        Me.lblLoopBControlBit4.Text = "0"
        Me.lblLoopBControlBit4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBControlBit5
        '
        Me.lblLoopBControlBit5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBControlBit5.Location = New System.Drawing.Point(118, 54)
        Me.lblLoopBControlBit5.Name = "lblLoopBControlBit5"
        Me.lblLoopBControlBit5.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopBControlBit5.TabIndex = 41
        Me.lblLoopBControlBit5.Text = "0"
        Me.lblLoopBControlBit5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBControlBit6
        '
        Me.lblLoopBControlBit6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBControlBit6.Location = New System.Drawing.Point(100, 54)
        Me.lblLoopBControlBit6.Name = "lblLoopBControlBit6"
        Me.lblLoopBControlBit6.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopBControlBit6.TabIndex = 40
        Me.lblLoopBControlBit6.Text = "0"
        Me.lblLoopBControlBit6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopBControlBit7
        '
        Me.lblLoopBControlBit7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopBControlBit7.Location = New System.Drawing.Point(80, 54)
        Me.lblLoopBControlBit7.Name = "lblLoopBControlBit7"
        Me.lblLoopBControlBit7.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopBControlBit7.TabIndex = 39
        Me.lblLoopBControlBit7.Text = "0"
        Me.lblLoopBControlBit7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAControlBit0
        '
        Me.lblLoopAControlBit0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAControlBit0.Location = New System.Drawing.Point(214, 31)
        Me.lblLoopAControlBit0.Name = "lblLoopAControlBit0"
        Me.lblLoopAControlBit0.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopAControlBit0.TabIndex = 38
        Me.lblLoopAControlBit0.Text = "0"
        Me.lblLoopAControlBit0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAControlBit1
        '
        Me.lblLoopAControlBit1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAControlBit1.Location = New System.Drawing.Point(194, 31)
        Me.lblLoopAControlBit1.Name = "lblLoopAControlBit1"
        Me.lblLoopAControlBit1.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopAControlBit1.TabIndex = 37
        Me.lblLoopAControlBit1.Text = "0"
        Me.lblLoopAControlBit1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAControlBit2
        '
        Me.lblLoopAControlBit2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAControlBit2.Location = New System.Drawing.Point(176, 31)
        Me.lblLoopAControlBit2.Name = "lblLoopAControlBit2"
        Me.lblLoopAControlBit2.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopAControlBit2.TabIndex = 36
        Me.lblLoopAControlBit2.Text = "0"
        Me.lblLoopAControlBit2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAControlBit3
        '
        Me.lblLoopAControlBit3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAControlBit3.Location = New System.Drawing.Point(157, 31)
        Me.lblLoopAControlBit3.Name = "lblLoopAControlBit3"
        Me.lblLoopAControlBit3.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopAControlBit3.TabIndex = 35
        Me.lblLoopAControlBit3.Text = "0"
        Me.lblLoopAControlBit3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAControlBit4
        '
        Me.lblLoopAControlBit4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAControlBit4.Location = New System.Drawing.Point(137, 31)
        Me.lblLoopAControlBit4.Name = "lblLoopAControlBit4"
        Me.lblLoopAControlBit4.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopAControlBit4.TabIndex = 34
        Me.lblLoopAControlBit4.Text = "0"
        Me.lblLoopAControlBit4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAControlBit5
        '
        Me.lblLoopAControlBit5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAControlBit5.Location = New System.Drawing.Point(118, 31)
        Me.lblLoopAControlBit5.Name = "lblLoopAControlBit5"
        Me.lblLoopAControlBit5.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopAControlBit5.TabIndex = 33
        Me.lblLoopAControlBit5.Text = "0"
        Me.lblLoopAControlBit5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopAControlBit6
        '
        Me.lblLoopAControlBit6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAControlBit6.Location = New System.Drawing.Point(100, 31)
        Me.lblLoopAControlBit6.Name = "lblLoopAControlBit6"
        Me.lblLoopAControlBit6.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopAControlBit6.TabIndex = 32
        Me.lblLoopAControlBit6.Text = "0"
        Me.lblLoopAControlBit6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(32, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Loop B"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(32, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Loop A"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLoopAControlBit7
        '
        Me.lblLoopAControlBit7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopAControlBit7.Location = New System.Drawing.Point(80, 31)
        Me.lblLoopAControlBit7.Name = "lblLoopAControlBit7"
        Me.lblLoopAControlBit7.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopAControlBit7.TabIndex = 29
        Me.lblLoopAControlBit7.Text = "0"
        Me.lblLoopAControlBit7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(214, 14)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(18, 18)
        Me.Label21.TabIndex = 54
        Me.Label21.Text = "0"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(194, 14)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(18, 18)
        Me.Label22.TabIndex = 53
        Me.Label22.Text = "1"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(176, 14)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(18, 18)
        Me.Label23.TabIndex = 52
        Me.Label23.Text = "2"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(157, 14)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(18, 18)
        Me.Label24.TabIndex = 51
        Me.Label24.Text = "3"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(137, 14)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(18, 18)
        Me.Label25.TabIndex = 50
        Me.Label25.Text = "4"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(118, 14)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(18, 18)
        Me.Label26.TabIndex = 49
        Me.Label26.Text = "5"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(100, 14)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(18, 18)
        Me.Label27.TabIndex = 48
        Me.Label27.Text = "6"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(80, 14)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(18, 18)
        Me.Label28.TabIndex = 47
        Me.Label28.Text = "7"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopCControlBit0
        '
        Me.lblLoopCControlBit0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopCControlBit0.Location = New System.Drawing.Point(214, 78)
        Me.lblLoopCControlBit0.Name = "lblLoopCControlBit0"
        Me.lblLoopCControlBit0.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopCControlBit0.TabIndex = 63
        Me.lblLoopCControlBit0.Text = "0"
        Me.lblLoopCControlBit0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopCControlBit1
        '
        Me.lblLoopCControlBit1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopCControlBit1.Location = New System.Drawing.Point(194, 78)
        Me.lblLoopCControlBit1.Name = "lblLoopCControlBit1"
        Me.lblLoopCControlBit1.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopCControlBit1.TabIndex = 62
        Me.lblLoopCControlBit1.Text = "0"
        Me.lblLoopCControlBit1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopCControlBit2
        '
        Me.lblLoopCControlBit2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopCControlBit2.Location = New System.Drawing.Point(176, 78)
        Me.lblLoopCControlBit2.Name = "lblLoopCControlBit2"
        Me.lblLoopCControlBit2.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopCControlBit2.TabIndex = 61
        Me.lblLoopCControlBit2.Text = "0"
        Me.lblLoopCControlBit2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopCControlBit3
        '
        Me.lblLoopCControlBit3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopCControlBit3.Location = New System.Drawing.Point(157, 78)
        Me.lblLoopCControlBit3.Name = "lblLoopCControlBit3"
        Me.lblLoopCControlBit3.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopCControlBit3.TabIndex = 60
        Me.lblLoopCControlBit3.Text = "0"
        Me.lblLoopCControlBit3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopCControlBit4
        '
        Me.lblLoopCControlBit4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopCControlBit4.Location = New System.Drawing.Point(137, 78)
        Me.lblLoopCControlBit4.Name = "lblLoopCControlBit4"
        Me.lblLoopCControlBit4.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopCControlBit4.TabIndex = 59
        Me.lblLoopCControlBit4.Text = "0"
        Me.lblLoopCControlBit4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopCControlBit5
        '
        Me.lblLoopCControlBit5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopCControlBit5.Location = New System.Drawing.Point(118, 78)
        Me.lblLoopCControlBit5.Name = "lblLoopCControlBit5"
        Me.lblLoopCControlBit5.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopCControlBit5.TabIndex = 58
        Me.lblLoopCControlBit5.Text = "0"
        Me.lblLoopCControlBit5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopCControlBit6
        '
        Me.lblLoopCControlBit6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopCControlBit6.Location = New System.Drawing.Point(100, 78)
        Me.lblLoopCControlBit6.Name = "lblLoopCControlBit6"
        Me.lblLoopCControlBit6.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopCControlBit6.TabIndex = 57
        Me.lblLoopCControlBit6.Text = "0"
        Me.lblLoopCControlBit6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLoopCControlBit7
        '
        Me.lblLoopCControlBit7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLoopCControlBit7.Location = New System.Drawing.Point(80, 78)
        Me.lblLoopCControlBit7.Name = "lblLoopCControlBit7"
        Me.lblLoopCControlBit7.Size = New System.Drawing.Size(18, 18)
        Me.lblLoopCControlBit7.TabIndex = 56
        Me.lblLoopCControlBit7.Text = "0"
        Me.lblLoopCControlBit7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(32, 80)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(47, 13)
        Me.Label11.TabIndex = 55
        Me.Label11.Text = "Loop C"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OpusControlBitsUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblLoopCControlBit0)
        Me.Controls.Add(Me.lblLoopCControlBit1)
        Me.Controls.Add(Me.lblLoopCControlBit2)
        Me.Controls.Add(Me.lblLoopCControlBit3)
        Me.Controls.Add(Me.lblLoopCControlBit4)
        Me.Controls.Add(Me.lblLoopCControlBit5)
        Me.Controls.Add(Me.lblLoopCControlBit6)
        Me.Controls.Add(Me.lblLoopCControlBit7)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblLoopBControlBit0)
        Me.Controls.Add(Me.lblLoopBControlBit1)
        Me.Controls.Add(Me.lblLoopBControlBit2)
        Me.Controls.Add(Me.lblLoopBControlBit3)
        Me.Controls.Add(Me.lblLoopBControlBit4)
        Me.Controls.Add(Me.lblLoopBControlBit5)
        Me.Controls.Add(Me.lblLoopBControlBit6)
        Me.Controls.Add(Me.lblLoopBControlBit7)
        Me.Controls.Add(Me.lblLoopAControlBit0)
        Me.Controls.Add(Me.lblLoopAControlBit1)
        Me.Controls.Add(Me.lblLoopAControlBit2)
        Me.Controls.Add(Me.lblLoopAControlBit3)
        Me.Controls.Add(Me.lblLoopAControlBit4)
        Me.Controls.Add(Me.lblLoopAControlBit5)
        Me.Controls.Add(Me.lblLoopAControlBit6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblLoopAControlBit7)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label28)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "OpusControlBitsUC"
        Me.Size = New System.Drawing.Size(263, 115)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblLoopBControlBit0 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBControlBit1 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBControlBit2 As System.Windows.Forms.Label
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
    Friend WithEvents lblLoopCControlBit0 As System.Windows.Forms.Label
    Friend WithEvents lblLoopCControlBit1 As System.Windows.Forms.Label
    Friend WithEvents lblLoopCControlBit2 As System.Windows.Forms.Label
    Friend WithEvents lblLoopCControlBit3 As System.Windows.Forms.Label
    Friend WithEvents lblLoopCControlBit4 As System.Windows.Forms.Label
    Friend WithEvents lblLoopCControlBit5 As System.Windows.Forms.Label
    Friend WithEvents lblLoopCControlBit6 As System.Windows.Forms.Label
    Friend WithEvents lblLoopCControlBit7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label

End Class
