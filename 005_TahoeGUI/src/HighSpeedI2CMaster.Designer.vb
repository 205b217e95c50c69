<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HighSpeedI2CMaster
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.txtlowhigh = New System.Windows.Forms.TextBox()
        Me.txtlowlow = New System.Windows.Forms.TextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.txthighhigh = New System.Windows.Forms.TextBox()
        Me.txthighlow = New System.Windows.Forms.TextBox()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.txtdata = New System.Windows.Forms.TextBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.txtregister = New System.Windows.Forms.TextBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.txtaddress = New System.Windows.Forms.TextBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.txtholdhigh = New System.Windows.Forms.TextBox()
        Me.txtholdlow = New System.Windows.Forms.TextBox()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(534, 182)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(25, 13)
        Me.Label107.TabIndex = 42
        Me.Label107.Text = "120"
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(530, 156)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(13, 13)
        Me.Label108.TabIndex = 41
        Me.Label108.Text = "0"
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(531, 131)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(48, 13)
        Me.Label109.TabIndex = 40
        Me.Label109.Text = "400KHz:"
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(462, 182)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(25, 13)
        Me.Label105.TabIndex = 39
        Me.Label105.Text = "250"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(458, 156)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(13, 13)
        Me.Label104.TabIndex = 38
        Me.Label104.Text = "1"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(459, 131)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(48, 13)
        Me.Label103.TabIndex = 37
        Me.Label103.Text = "100KHz:"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(526, 27)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(53, 13)
        Me.Label102.TabIndex = 36
        Me.Label102.Text = "Low Time"
        '
        'txtlowhigh
        '
        Me.txtlowhigh.Location = New System.Drawing.Point(538, 55)
        Me.txtlowhigh.Name = "txtlowhigh"
        Me.txtlowhigh.Size = New System.Drawing.Size(32, 20)
        Me.txtlowhigh.TabIndex = 35
        Me.txtlowhigh.Text = "1"
        '
        'txtlowlow
        '
        Me.txtlowlow.Location = New System.Drawing.Point(538, 83)
        Me.txtlowlow.Name = "txtlowlow"
        Me.txtlowlow.Size = New System.Drawing.Size(33, 20)
        Me.txtlowlow.TabIndex = 34
        Me.txtlowlow.Text = "250"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(450, 27)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(55, 13)
        Me.Label101.TabIndex = 33
        Me.Label101.Text = "High Time"
        '
        'txthighhigh
        '
        Me.txthighhigh.Location = New System.Drawing.Point(462, 55)
        Me.txthighhigh.Name = "txthighhigh"
        Me.txthighhigh.Size = New System.Drawing.Size(32, 20)
        Me.txthighhigh.TabIndex = 32
        Me.txthighhigh.Text = "1"
        '
        'txthighlow
        '
        Me.txthighlow.Location = New System.Drawing.Point(462, 83)
        Me.txthighlow.Name = "txthighlow"
        Me.txthighlow.Size = New System.Drawing.Size(33, 20)
        Me.txthighlow.TabIndex = 31
        Me.txthighlow.Text = "250"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(393, 27)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(30, 13)
        Me.Label100.TabIndex = 30
        Me.Label100.Text = "Data"
        '
        'txtdata
        '
        Me.txtdata.Location = New System.Drawing.Point(400, 55)
        Me.txtdata.Name = "txtdata"
        Me.txtdata.Size = New System.Drawing.Size(38, 20)
        Me.txtdata.TabIndex = 29
        Me.txtdata.Text = "AA"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(321, 27)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(46, 13)
        Me.Label99.TabIndex = 28
        Me.Label99.Text = "Register"
        '
        'txtregister
        '
        Me.txtregister.Location = New System.Drawing.Point(328, 55)
        Me.txtregister.Name = "txtregister"
        Me.txtregister.Size = New System.Drawing.Size(38, 20)
        Me.txtregister.TabIndex = 27
        Me.txtregister.Text = "88"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(260, 27)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(45, 13)
        Me.Label98.TabIndex = 26
        Me.Label98.Text = "Address"
        '
        'txtaddress
        '
        Me.txtaddress.Location = New System.Drawing.Point(267, 55)
        Me.txtaddress.Name = "txtaddress"
        Me.txtaddress.Size = New System.Drawing.Size(38, 20)
        Me.txtaddress.TabIndex = 25
        Me.txtaddress.Text = "08"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(185, 27)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(55, 13)
        Me.Label97.TabIndex = 24
        Me.Label97.Text = "Hold Time"
        '
        'txtholdhigh
        '
        Me.txtholdhigh.Location = New System.Drawing.Point(197, 55)
        Me.txtholdhigh.Name = "txtholdhigh"
        Me.txtholdhigh.Size = New System.Drawing.Size(32, 20)
        Me.txtholdhigh.TabIndex = 23
        Me.txtholdhigh.Text = "1"
        '
        'txtholdlow
        '
        Me.txtholdlow.Location = New System.Drawing.Point(197, 83)
        Me.txtholdlow.Name = "txtholdlow"
        Me.txtholdlow.Size = New System.Drawing.Size(33, 20)
        Me.txtholdlow.TabIndex = 22
        Me.txtholdlow.Text = "0"
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(242, 147)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(124, 31)
        Me.Button22.TabIndex = 43
        Me.Button22.Text = "Button22"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'HighSpeedI2CMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(711, 283)
        Me.Controls.Add(Me.Button22)
        Me.Controls.Add(Me.Label107)
        Me.Controls.Add(Me.Label108)
        Me.Controls.Add(Me.Label109)
        Me.Controls.Add(Me.Label105)
        Me.Controls.Add(Me.Label104)
        Me.Controls.Add(Me.Label103)
        Me.Controls.Add(Me.Label102)
        Me.Controls.Add(Me.txtlowhigh)
        Me.Controls.Add(Me.txtlowlow)
        Me.Controls.Add(Me.Label101)
        Me.Controls.Add(Me.txthighhigh)
        Me.Controls.Add(Me.txthighlow)
        Me.Controls.Add(Me.Label100)
        Me.Controls.Add(Me.txtdata)
        Me.Controls.Add(Me.Label99)
        Me.Controls.Add(Me.txtregister)
        Me.Controls.Add(Me.Label98)
        Me.Controls.Add(Me.txtaddress)
        Me.Controls.Add(Me.Label97)
        Me.Controls.Add(Me.txtholdhigh)
        Me.Controls.Add(Me.txtholdlow)
        Me.Name = "HighSpeedI2CMaster"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "HighSpeedI2CMaster"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents txtlowhigh As System.Windows.Forms.TextBox
    Friend WithEvents txtlowlow As System.Windows.Forms.TextBox
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents txthighhigh As System.Windows.Forms.TextBox
    Friend WithEvents txthighlow As System.Windows.Forms.TextBox
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents txtdata As System.Windows.Forms.TextBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents txtregister As System.Windows.Forms.TextBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents txtaddress As System.Windows.Forms.TextBox
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents txtholdhigh As System.Windows.Forms.TextBox
    Friend WithEvents txtholdlow As System.Windows.Forms.TextBox
    Friend WithEvents Button22 As System.Windows.Forms.Button
End Class
