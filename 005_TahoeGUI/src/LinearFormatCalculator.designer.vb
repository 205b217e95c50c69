<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LinearFormatCalculator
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LinearFormatCalculator))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtSigned = New System.Windows.Forms.TextBox
        Me.nudUMantissa = New System.Windows.Forms.NumericUpDown
        Me.lblExactValue = New System.Windows.Forms.Label
        Me.btnLinearToValue = New System.Windows.Forms.Button
        Me.btnLinearToByte = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.nudMantissa = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.nudExponent = New System.Windows.Forms.NumericUpDown
        Me.txtValue = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnByteToLinear = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtHighByte = New System.Windows.Forms.TextBox
        Me.txtLowByte = New System.Windows.Forms.TextBox
        Me.btnValueToLinear = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.nudVout = New System.Windows.Forms.NumericUpDown
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblActualVout = New System.Windows.Forms.Label
        Me.btnVout2Byte = New System.Windows.Forms.Button
        Me.btnByte2Vout = New System.Windows.Forms.Button
        Me.lblVout = New System.Windows.Forms.Label
        Me.lblVoutCommand = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblVoutMode = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.nudVoutModeExp = New System.Windows.Forms.NumericUpDown
        Me.lblVoutModeExp = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtVoutCommandHigh = New System.Windows.Forms.TextBox
        Me.txtVoutCommandLow = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudUMantissa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMantissa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudExponent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudVout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVoutModeExp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.GroupBox2.Controls.Add(Me.txtSigned)
        Me.GroupBox2.Controls.Add(Me.nudUMantissa)
        Me.GroupBox2.Controls.Add(Me.lblExactValue)
        Me.GroupBox2.Controls.Add(Me.btnLinearToValue)
        Me.GroupBox2.Controls.Add(Me.btnLinearToByte)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.nudMantissa)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.nudExponent)
        Me.GroupBox2.Controls.Add(Me.txtValue)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.btnByteToLinear)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtHighByte)
        Me.GroupBox2.Controls.Add(Me.txtLowByte)
        Me.GroupBox2.Controls.Add(Me.btnValueToLinear)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(554, 100)
        Me.GroupBox2.TabIndex = 582
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Linear11 Calculator"
        '
        'txtSigned
        '
        Me.txtSigned.BackColor = System.Drawing.Color.White
        Me.txtSigned.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSigned.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSigned.Location = New System.Drawing.Point(180, 42)
        Me.txtSigned.Name = "txtSigned"
        Me.txtSigned.Size = New System.Drawing.Size(59, 26)
        Me.txtSigned.TabIndex = 591
        Me.txtSigned.Text = "0"
        Me.txtSigned.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudUMantissa
        '
        Me.nudUMantissa.Enabled = False
        Me.nudUMantissa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudUMantissa.Location = New System.Drawing.Point(447, 71)
        Me.nudUMantissa.Maximum = New Decimal(New Integer() {2047, 0, 0, 0})
        Me.nudUMantissa.Name = "nudUMantissa"
        Me.nudUMantissa.ReadOnly = True
        Me.nudUMantissa.Size = New System.Drawing.Size(58, 26)
        Me.nudUMantissa.TabIndex = 588
        Me.nudUMantissa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudUMantissa.Visible = False
        '
        'lblExactValue
        '
        Me.lblExactValue.AutoSize = True
        Me.lblExactValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExactValue.ForeColor = System.Drawing.Color.Black
        Me.lblExactValue.Location = New System.Drawing.Point(245, 81)
        Me.lblExactValue.Name = "lblExactValue"
        Me.lblExactValue.Size = New System.Drawing.Size(95, 16)
        Me.lblExactValue.TabIndex = 587
        Me.lblExactValue.Text = "Exact Value : 0"
        '
        'btnLinearToValue
        '
        Me.btnLinearToValue.BackColor = System.Drawing.Color.Transparent
        Me.btnLinearToValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLinearToValue.Image = CType(resources.GetObject("btnLinearToValue.Image"), System.Drawing.Image)
        Me.btnLinearToValue.Location = New System.Drawing.Point(129, 57)
        Me.btnLinearToValue.Name = "btnLinearToValue"
        Me.btnLinearToValue.Size = New System.Drawing.Size(32, 32)
        Me.btnLinearToValue.TabIndex = 563
        Me.btnLinearToValue.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnLinearToValue.UseVisualStyleBackColor = False
        '
        'btnLinearToByte
        '
        Me.btnLinearToByte.BackColor = System.Drawing.Color.Transparent
        Me.btnLinearToByte.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLinearToByte.Image = My.Resources.Resources.NextSquare_32x32
        Me.btnLinearToByte.Location = New System.Drawing.Point(393, 19)
        Me.btnLinearToByte.Name = "btnLinearToByte"
        Me.btnLinearToByte.Size = New System.Drawing.Size(32, 32)
        Me.btnLinearToByte.TabIndex = 562
        Me.btnLinearToByte.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(357, 45)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 20)
        Me.Label7.TabIndex = 561
        Me.Label7.Text = ")"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(245, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 20)
        Me.Label5.TabIndex = 560
        Me.Label5.Text = "x (2 ^"
        '
        'nudMantissa
        '
        Me.nudMantissa.BackColor = System.Drawing.Color.Coral
        Me.nudMantissa.Enabled = False
        Me.nudMantissa.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudMantissa.Location = New System.Drawing.Point(19, 76)
        Me.nudMantissa.Maximum = New Decimal(New Integer() {1023, 0, 0, 0})
        Me.nudMantissa.Minimum = New Decimal(New Integer() {1024, 0, 0, -2147483648})
        Me.nudMantissa.Name = "nudMantissa"
        Me.nudMantissa.ReadOnly = True
        Me.nudMantissa.Size = New System.Drawing.Size(58, 26)
        Me.nudMantissa.TabIndex = 550
        Me.nudMantissa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudMantissa.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(444, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 16)
        Me.Label4.TabIndex = 559
        Me.Label4.Text = "High"
        '
        'nudExponent
        '
        Me.nudExponent.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudExponent.Location = New System.Drawing.Point(296, 42)
        Me.nudExponent.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudExponent.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudExponent.Name = "nudExponent"
        Me.nudExponent.Size = New System.Drawing.Size(58, 26)
        Me.nudExponent.TabIndex = 552
        Me.nudExponent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtValue
        '
        Me.txtValue.BackColor = System.Drawing.Color.White
        Me.txtValue.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValue.Location = New System.Drawing.Point(6, 42)
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Size = New System.Drawing.Size(116, 26)
        Me.txtValue.TabIndex = 546
        Me.txtValue.Text = "0"
        Me.txtValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(293, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 553
        Me.Label3.Text = "Exponent"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(488, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 16)
        Me.Label6.TabIndex = 558
        Me.Label6.Text = "Low"
        '
        'btnByteToLinear
        '
        Me.btnByteToLinear.BackColor = System.Drawing.Color.Transparent
        Me.btnByteToLinear.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnByteToLinear.Image = CType(resources.GetObject("btnByteToLinear.Image"), System.Drawing.Image)
        Me.btnByteToLinear.Location = New System.Drawing.Point(393, 56)
        Me.btnByteToLinear.Name = "btnByteToLinear"
        Me.btnByteToLinear.Size = New System.Drawing.Size(32, 32)
        Me.btnByteToLinear.TabIndex = 555
        Me.btnByteToLinear.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnByteToLinear.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(18, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 547
        Me.Label1.Text = "Decimal Value"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(177, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 16)
        Me.Label2.TabIndex = 551
        Me.Label2.Text = "Mantissa"
        '
        'txtHighByte
        '
        Me.txtHighByte.BackColor = System.Drawing.Color.White
        Me.txtHighByte.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHighByte.Location = New System.Drawing.Point(447, 41)
        Me.txtHighByte.Name = "txtHighByte"
        Me.txtHighByte.Size = New System.Drawing.Size(29, 26)
        Me.txtHighByte.TabIndex = 557
        Me.txtHighByte.Text = "00"
        Me.txtHighByte.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLowByte
        '
        Me.txtLowByte.BackColor = System.Drawing.Color.White
        Me.txtLowByte.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLowByte.Location = New System.Drawing.Point(489, 41)
        Me.txtLowByte.Name = "txtLowByte"
        Me.txtLowByte.Size = New System.Drawing.Size(29, 26)
        Me.txtLowByte.TabIndex = 556
        Me.txtLowByte.Text = "00"
        Me.txtLowByte.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnValueToLinear
        '
        Me.btnValueToLinear.BackColor = System.Drawing.Color.Transparent
        Me.btnValueToLinear.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnValueToLinear.Image = My.Resources.Resources.NextSquare_32x32
        Me.btnValueToLinear.Location = New System.Drawing.Point(129, 16)
        Me.btnValueToLinear.Name = "btnValueToLinear"
        Me.btnValueToLinear.Size = New System.Drawing.Size(32, 32)
        Me.btnValueToLinear.TabIndex = 548
        Me.btnValueToLinear.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(188, Byte), Integer), CType(CType(116, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.nudVout)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.lblActualVout)
        Me.GroupBox1.Controls.Add(Me.btnVout2Byte)
        Me.GroupBox1.Controls.Add(Me.btnByte2Vout)
        Me.GroupBox1.Controls.Add(Me.lblVout)
        Me.GroupBox1.Controls.Add(Me.lblVoutCommand)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.lblVoutMode)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.nudVoutModeExp)
        Me.GroupBox1.Controls.Add(Me.lblVoutModeExp)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtVoutCommandHigh)
        Me.GroupBox1.Controls.Add(Me.txtVoutCommandLow)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 119)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(555, 302)
        Me.GroupBox1.TabIndex = 581
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Linear16 Calculator"
        '
        'nudVout
        '
        Me.nudVout.DecimalPlaces = 3
        Me.nudVout.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudVout.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudVout.Location = New System.Drawing.Point(153, 245)
        Me.nudVout.Maximum = New Decimal(New Integer() {256, 0, 0, 0})
        Me.nudVout.Name = "nudVout"
        Me.nudVout.Size = New System.Drawing.Size(80, 29)
        Me.nudVout.TabIndex = 594
        Me.nudVout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudVout.Value = New Decimal(New Integer() {1000, 0, 0, 196608})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(233, 246)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 29)
        Me.Label13.TabIndex = 593
        Me.Label13.Text = "V"
        '
        'lblActualVout
        '
        Me.lblActualVout.AutoSize = True
        Me.lblActualVout.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActualVout.ForeColor = System.Drawing.Color.Blue
        Me.lblActualVout.Location = New System.Drawing.Point(372, 245)
        Me.lblActualVout.Name = "lblActualVout"
        Me.lblActualVout.Size = New System.Drawing.Size(99, 29)
        Me.lblActualVout.TabIndex = 591
        Me.lblActualVout.Text = "1.000 V"
        '
        'btnVout2Byte
        '
        Me.btnVout2Byte.BackColor = System.Drawing.Color.Transparent
        Me.btnVout2Byte.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVout2Byte.Image = My.Resources.Resources.NextSquare_32x32
        Me.btnVout2Byte.Location = New System.Drawing.Point(311, 244)
        Me.btnVout2Byte.Name = "btnVout2Byte"
        Me.btnVout2Byte.Size = New System.Drawing.Size(32, 32)
        Me.btnVout2Byte.TabIndex = 580
        Me.btnVout2Byte.UseVisualStyleBackColor = False
        '
        'btnByte2Vout
        '
        Me.btnByte2Vout.BackColor = System.Drawing.Color.Transparent
        Me.btnByte2Vout.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnByte2Vout.Image = CType(resources.GetObject("btnByte2Vout.Image"), System.Drawing.Image)
        Me.btnByte2Vout.Location = New System.Drawing.Point(273, 244)
        Me.btnByte2Vout.Name = "btnByte2Vout"
        Me.btnByte2Vout.Size = New System.Drawing.Size(32, 32)
        Me.btnByte2Vout.TabIndex = 590
        Me.btnByte2Vout.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnByte2Vout.UseVisualStyleBackColor = False
        '
        'lblVout
        '
        Me.lblVout.AutoSize = True
        Me.lblVout.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVout.ForeColor = System.Drawing.Color.Blue
        Me.lblVout.Location = New System.Drawing.Point(78, 245)
        Me.lblVout.Name = "lblVout"
        Me.lblVout.Size = New System.Drawing.Size(79, 29)
        Me.lblVout.TabIndex = 589
        Me.lblVout.Text = "Vout :"
        '
        'lblVoutCommand
        '
        Me.lblVoutCommand.AutoSize = True
        Me.lblVoutCommand.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVoutCommand.ForeColor = System.Drawing.Color.Black
        Me.lblVoutCommand.Location = New System.Drawing.Point(256, 206)
        Me.lblVoutCommand.Name = "lblVoutCommand"
        Me.lblVoutCommand.Size = New System.Drawing.Size(129, 16)
        Me.lblVoutCommand.TabIndex = 588
        Me.lblVoutCommand.Text = "0000 0001 0000 0000"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(339, 160)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(135, 16)
        Me.Label11.TabIndex = 587
        Me.Label11.Text = "VOUT_COMMAND"
        '
        'lblVoutMode
        '
        Me.lblVoutMode.AutoSize = True
        Me.lblVoutMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVoutMode.ForeColor = System.Drawing.Color.Black
        Me.lblVoutMode.Location = New System.Drawing.Point(58, 206)
        Me.lblVoutMode.Name = "lblVoutMode"
        Me.lblVoutMode.Size = New System.Drawing.Size(67, 16)
        Me.lblVoutMode.TabIndex = 586
        Me.lblVoutMode.Text = "0001 1000"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(88, 160)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(102, 16)
        Me.Label14.TabIndex = 585
        Me.Label14.Text = "VOUT_MODE"
        '
        'nudVoutModeExp
        '
        Me.nudVoutModeExp.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudVoutModeExp.Location = New System.Drawing.Point(131, 201)
        Me.nudVoutModeExp.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudVoutModeExp.Minimum = New Decimal(New Integer() {16, 0, 0, -2147483648})
        Me.nudVoutModeExp.Name = "nudVoutModeExp"
        Me.nudVoutModeExp.Size = New System.Drawing.Size(59, 26)
        Me.nudVoutModeExp.TabIndex = 580
        Me.nudVoutModeExp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudVoutModeExp.Value = New Decimal(New Integer() {8, 0, 0, -2147483648})
        '
        'lblVoutModeExp
        '
        Me.lblVoutModeExp.AutoSize = True
        Me.lblVoutModeExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVoutModeExp.ForeColor = System.Drawing.Color.Black
        Me.lblVoutModeExp.Location = New System.Drawing.Point(128, 183)
        Me.lblVoutModeExp.Name = "lblVoutModeExp"
        Me.lblVoutModeExp.Size = New System.Drawing.Size(64, 16)
        Me.lblVoutModeExp.TabIndex = 581
        Me.lblVoutModeExp.Text = "Exponent"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(385, 184)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 16)
        Me.Label8.TabIndex = 577
        Me.Label8.Text = "High"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(422, 184)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 16)
        Me.Label9.TabIndex = 576
        Me.Label9.Text = "Low"
        '
        'txtVoutCommandHigh
        '
        Me.txtVoutCommandHigh.BackColor = System.Drawing.Color.White
        Me.txtVoutCommandHigh.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVoutCommandHigh.Location = New System.Drawing.Point(388, 202)
        Me.txtVoutCommandHigh.MaxLength = 2
        Me.txtVoutCommandHigh.Name = "txtVoutCommandHigh"
        Me.txtVoutCommandHigh.Size = New System.Drawing.Size(29, 26)
        Me.txtVoutCommandHigh.TabIndex = 575
        Me.txtVoutCommandHigh.Text = "01"
        Me.txtVoutCommandHigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtVoutCommandLow
        '
        Me.txtVoutCommandLow.BackColor = System.Drawing.Color.White
        Me.txtVoutCommandLow.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVoutCommandLow.Location = New System.Drawing.Point(423, 202)
        Me.txtVoutCommandLow.MaxLength = 2
        Me.txtVoutCommandLow.Name = "txtVoutCommandLow"
        Me.txtVoutCommandLow.Size = New System.Drawing.Size(29, 26)
        Me.txtVoutCommandLow.TabIndex = 574
        Me.txtVoutCommandLow.Text = "00"
        Me.txtVoutCommandLow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(90, 17)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(375, 130)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'LinearFormatCalculator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(578, 428)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "LinearFormatCalculator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LinearFormatCalculator"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudUMantissa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMantissa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudExponent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudVout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVoutModeExp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblExactValue As System.Windows.Forms.Label
    Friend WithEvents btnLinearToValue As System.Windows.Forms.Button
    Friend WithEvents btnLinearToByte As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudMantissa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudExponent As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtValue As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnByteToLinear As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtHighByte As System.Windows.Forms.TextBox
    Friend WithEvents txtLowByte As System.Windows.Forms.TextBox
    Friend WithEvents btnValueToLinear As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents nudVout As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblActualVout As System.Windows.Forms.Label
    Friend WithEvents btnVout2Byte As System.Windows.Forms.Button
    Friend WithEvents btnByte2Vout As System.Windows.Forms.Button
    Friend WithEvents lblVout As System.Windows.Forms.Label
    Friend WithEvents lblVoutCommand As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblVoutMode As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents nudVoutModeExp As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblVoutModeExp As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtVoutCommandHigh As System.Windows.Forms.TextBox
    Friend WithEvents txtVoutCommandLow As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents nudUMantissa As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtSigned As System.Windows.Forms.TextBox
End Class
