<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ThermalNTC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ThermalNTC))
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label476 = New System.Windows.Forms.Label()
        Me.Label480 = New System.Windows.Forms.Label()
        Me.nudChilNTC = New System.Windows.Forms.NumericUpDown()
        Me.Label481 = New System.Windows.Forms.Label()
        Me.nudChilBeta = New System.Windows.Forms.NumericUpDown()
        Me.Label482 = New System.Windows.Forms.Label()
        Me.nudChilFixed = New System.Windows.Forms.NumericUpDown()
        Me.Label483 = New System.Windows.Forms.Label()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.picLoop1Thermal = New System.Windows.Forms.PictureBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.nudThermalSeries = New System.Windows.Forms.NumericUpDown()
        Me.Label484 = New System.Windows.Forms.Label()
        Me.Label485 = New System.Windows.Forms.Label()
        Me.Label487 = New System.Windows.Forms.Label()
        Me.nudThermalNTC = New System.Windows.Forms.NumericUpDown()
        Me.Label503 = New System.Windows.Forms.Label()
        Me.nudThermalBeta = New System.Windows.Forms.NumericUpDown()
        Me.Label504 = New System.Windows.Forms.Label()
        Me.nudThermalFixed = New System.Windows.Forms.NumericUpDown()
        Me.Label505 = New System.Windows.Forms.Label()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.GroupBox6.SuspendLayout()
        CType(Me.nudChilNTC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudChilBeta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudChilFixed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLoop1Thermal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.nudThermalSeries, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudThermalNTC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudThermalBeta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudThermalFixed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.White
        Me.GroupBox6.Controls.Add(Me.Button3)
        Me.GroupBox6.Controls.Add(Me.Label476)
        Me.GroupBox6.Controls.Add(Me.Label480)
        Me.GroupBox6.Controls.Add(Me.nudChilNTC)
        Me.GroupBox6.Controls.Add(Me.Label481)
        Me.GroupBox6.Controls.Add(Me.nudChilBeta)
        Me.GroupBox6.Controls.Add(Me.Label482)
        Me.GroupBox6.Controls.Add(Me.nudChilFixed)
        Me.GroupBox6.Controls.Add(Me.Label483)
        Me.GroupBox6.Controls.Add(Me.PictureBox7)
        Me.GroupBox6.Enabled = False
        Me.GroupBox6.Location = New System.Drawing.Point(9, 11)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(203, 214)
        Me.GroupBox6.TabIndex = 505
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Pink : IR Thermal Sensor Curve"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Magenta
        Me.Button3.Location = New System.Drawing.Point(10, 28)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(51, 21)
        Me.Button3.TabIndex = 490
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Label476
        '
        Me.Label476.AutoSize = True
        Me.Label476.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label476.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label476.Location = New System.Drawing.Point(63, 165)
        Me.Label476.Name = "Label476"
        Me.Label476.Size = New System.Drawing.Size(18, 12)
        Me.Label476.TabIndex = 476
        Me.Label476.Text = "KΩ"
        Me.Label476.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label480
        '
        Me.Label480.AutoSize = True
        Me.Label480.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label480.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label480.Location = New System.Drawing.Point(14, 106)
        Me.Label480.Name = "Label480"
        Me.Label480.Size = New System.Drawing.Size(54, 13)
        Me.Label480.TabIndex = 474
        Me.Label480.Text = "β-Const."
        Me.Label480.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudChilNTC
        '
        Me.nudChilNTC.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudChilNTC.Location = New System.Drawing.Point(16, 162)
        Me.nudChilNTC.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudChilNTC.Name = "nudChilNTC"
        Me.nudChilNTC.Size = New System.Drawing.Size(45, 18)
        Me.nudChilNTC.TabIndex = 473
        Me.nudChilNTC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudChilNTC.Value = New Decimal(New Integer() {47, 0, 0, 0})
        '
        'Label481
        '
        Me.Label481.AutoSize = True
        Me.Label481.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label481.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label481.Location = New System.Drawing.Point(12, 147)
        Me.Label481.Name = "Label481"
        Me.Label481.Size = New System.Drawing.Size(58, 13)
        Me.Label481.TabIndex = 472
        Me.Label481.Text = "Rth 25°C"
        Me.Label481.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudChilBeta
        '
        Me.nudChilBeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudChilBeta.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudChilBeta.Location = New System.Drawing.Point(16, 121)
        Me.nudChilBeta.Maximum = New Decimal(New Integer() {5500, 0, 0, 0})
        Me.nudChilBeta.Minimum = New Decimal(New Integer() {2500, 0, 0, 0})
        Me.nudChilBeta.Name = "nudChilBeta"
        Me.nudChilBeta.Size = New System.Drawing.Size(45, 18)
        Me.nudChilBeta.TabIndex = 475
        Me.nudChilBeta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudChilBeta.Value = New Decimal(New Integer() {4150, 0, 0, 0})
        '
        'Label482
        '
        Me.Label482.AutoSize = True
        Me.Label482.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label482.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label482.Location = New System.Drawing.Point(128, 42)
        Me.Label482.Name = "Label482"
        Me.Label482.Size = New System.Drawing.Size(47, 13)
        Me.Label482.TabIndex = 479
        Me.Label482.Text = "100 μA"
        Me.Label482.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudChilFixed
        '
        Me.nudChilFixed.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudChilFixed.Location = New System.Drawing.Point(122, 139)
        Me.nudChilFixed.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudChilFixed.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudChilFixed.Name = "nudChilFixed"
        Me.nudChilFixed.Size = New System.Drawing.Size(45, 18)
        Me.nudChilFixed.TabIndex = 481
        Me.nudChilFixed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudChilFixed.Value = New Decimal(New Integer() {13, 0, 0, 0})
        '
        'Label483
        '
        Me.Label483.AutoSize = True
        Me.Label483.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label483.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label483.Location = New System.Drawing.Point(169, 142)
        Me.Label483.Name = "Label483"
        Me.Label483.Size = New System.Drawing.Size(18, 12)
        Me.Label483.TabIndex = 482
        Me.Label483.Text = "KΩ"
        Me.Label483.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(83, 28)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(95, 172)
        Me.PictureBox7.TabIndex = 478
        Me.PictureBox7.TabStop = False
        '
        'picLoop1Thermal
        '
        Me.picLoop1Thermal.BackColor = System.Drawing.Color.Transparent
        Me.picLoop1Thermal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLoop1Thermal.Location = New System.Drawing.Point(218, 11)
        Me.picLoop1Thermal.Name = "picLoop1Thermal"
        Me.picLoop1Thermal.Size = New System.Drawing.Size(586, 463)
        Me.picLoop1Thermal.TabIndex = 503
        Me.picLoop1Thermal.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.White
        Me.GroupBox5.Controls.Add(Me.Button2)
        Me.GroupBox5.Controls.Add(Me.nudThermalSeries)
        Me.GroupBox5.Controls.Add(Me.Label484)
        Me.GroupBox5.Controls.Add(Me.Label485)
        Me.GroupBox5.Controls.Add(Me.Label487)
        Me.GroupBox5.Controls.Add(Me.nudThermalNTC)
        Me.GroupBox5.Controls.Add(Me.Label503)
        Me.GroupBox5.Controls.Add(Me.nudThermalBeta)
        Me.GroupBox5.Controls.Add(Me.Label504)
        Me.GroupBox5.Controls.Add(Me.nudThermalFixed)
        Me.GroupBox5.Controls.Add(Me.Label505)
        Me.GroupBox5.Controls.Add(Me.PictureBox8)
        Me.GroupBox5.Location = New System.Drawing.Point(9, 231)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(203, 243)
        Me.GroupBox5.TabIndex = 504
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Green : Customer Thermal Sensor"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Green
        Me.Button2.Location = New System.Drawing.Point(13, 32)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(51, 21)
        Me.Button2.TabIndex = 489
        Me.Button2.UseVisualStyleBackColor = False
        '
        'nudThermalSeries
        '
        Me.nudThermalSeries.DecimalPlaces = 1
        Me.nudThermalSeries.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudThermalSeries.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudThermalSeries.Location = New System.Drawing.Point(125, 86)
        Me.nudThermalSeries.Name = "nudThermalSeries"
        Me.nudThermalSeries.Size = New System.Drawing.Size(45, 18)
        Me.nudThermalSeries.TabIndex = 487
        Me.nudThermalSeries.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudThermalSeries.Value = New Decimal(New Integer() {11, 0, 0, 65536})
        '
        'Label484
        '
        Me.Label484.AutoSize = True
        Me.Label484.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label484.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label484.Location = New System.Drawing.Point(63, 198)
        Me.Label484.Name = "Label484"
        Me.Label484.Size = New System.Drawing.Size(18, 12)
        Me.Label484.TabIndex = 476
        Me.Label484.Text = "KΩ"
        Me.Label484.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label485
        '
        Me.Label485.AutoSize = True
        Me.Label485.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label485.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label485.Location = New System.Drawing.Point(172, 89)
        Me.Label485.Name = "Label485"
        Me.Label485.Size = New System.Drawing.Size(18, 12)
        Me.Label485.TabIndex = 488
        Me.Label485.Text = "KΩ"
        Me.Label485.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label487
        '
        Me.Label487.AutoSize = True
        Me.Label487.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label487.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label487.Location = New System.Drawing.Point(13, 139)
        Me.Label487.Name = "Label487"
        Me.Label487.Size = New System.Drawing.Size(54, 13)
        Me.Label487.TabIndex = 474
        Me.Label487.Text = "β-Const."
        Me.Label487.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudThermalNTC
        '
        Me.nudThermalNTC.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudThermalNTC.Location = New System.Drawing.Point(15, 195)
        Me.nudThermalNTC.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudThermalNTC.Name = "nudThermalNTC"
        Me.nudThermalNTC.Size = New System.Drawing.Size(45, 18)
        Me.nudThermalNTC.TabIndex = 473
        Me.nudThermalNTC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudThermalNTC.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label503
        '
        Me.Label503.AutoSize = True
        Me.Label503.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label503.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label503.Location = New System.Drawing.Point(11, 180)
        Me.Label503.Name = "Label503"
        Me.Label503.Size = New System.Drawing.Size(58, 13)
        Me.Label503.TabIndex = 472
        Me.Label503.Text = "Rth 25°C"
        Me.Label503.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudThermalBeta
        '
        Me.nudThermalBeta.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudThermalBeta.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudThermalBeta.Location = New System.Drawing.Point(15, 154)
        Me.nudThermalBeta.Maximum = New Decimal(New Integer() {5500, 0, 0, 0})
        Me.nudThermalBeta.Minimum = New Decimal(New Integer() {2500, 0, 0, 0})
        Me.nudThermalBeta.Name = "nudThermalBeta"
        Me.nudThermalBeta.Size = New System.Drawing.Size(45, 18)
        Me.nudThermalBeta.TabIndex = 475
        Me.nudThermalBeta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudThermalBeta.Value = New Decimal(New Integer() {3570, 0, 0, 0})
        '
        'Label504
        '
        Me.Label504.AutoSize = True
        Me.Label504.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label504.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label504.Location = New System.Drawing.Point(131, 32)
        Me.Label504.Name = "Label504"
        Me.Label504.Size = New System.Drawing.Size(47, 13)
        Me.Label504.TabIndex = 479
        Me.Label504.Text = "100 μA"
        Me.Label504.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudThermalFixed
        '
        Me.nudThermalFixed.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudThermalFixed.Location = New System.Drawing.Point(125, 168)
        Me.nudThermalFixed.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudThermalFixed.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudThermalFixed.Name = "nudThermalFixed"
        Me.nudThermalFixed.Size = New System.Drawing.Size(45, 18)
        Me.nudThermalFixed.TabIndex = 481
        Me.nudThermalFixed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudThermalFixed.Value = New Decimal(New Integer() {33, 0, 0, 0})
        '
        'Label505
        '
        Me.Label505.AutoSize = True
        Me.Label505.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label505.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label505.Location = New System.Drawing.Point(172, 171)
        Me.Label505.Name = "Label505"
        Me.Label505.Size = New System.Drawing.Size(18, 12)
        Me.Label505.TabIndex = 482
        Me.Label505.Text = "KΩ"
        Me.Label505.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(86, 19)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(102, 210)
        Me.PictureBox8.TabIndex = 478
        Me.PictureBox8.TabStop = False
        '
        'ThermalNTC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(813, 485)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.picLoop1Thermal)
        Me.Controls.Add(Me.GroupBox5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ThermalNTC"
        Me.Text = "ThermalNTC"
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.nudChilNTC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudChilBeta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudChilFixed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLoop1Thermal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.nudThermalSeries, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudThermalNTC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudThermalBeta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudThermalFixed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label476 As System.Windows.Forms.Label
    Friend WithEvents Label480 As System.Windows.Forms.Label
    Friend WithEvents nudChilNTC As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label481 As System.Windows.Forms.Label
    Friend WithEvents nudChilBeta As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label482 As System.Windows.Forms.Label
    Friend WithEvents nudChilFixed As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label483 As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents picLoop1Thermal As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents nudThermalSeries As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label484 As System.Windows.Forms.Label
    Friend WithEvents Label485 As System.Windows.Forms.Label
    Friend WithEvents Label487 As System.Windows.Forms.Label
    Friend WithEvents nudThermalNTC As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label503 As System.Windows.Forms.Label
    Friend WithEvents nudThermalBeta As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label504 As System.Windows.Forms.Label
    Friend WithEvents nudThermalFixed As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label505 As System.Windows.Forms.Label
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
End Class
