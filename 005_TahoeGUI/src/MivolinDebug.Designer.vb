<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MivolinDebug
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
        Me.components = New System.ComponentModel.Container()
        Me.nudLowByte = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.nudHighByte = New System.Windows.Forms.NumericUpDown()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudHour = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudMinute = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudSecond = New System.Windows.Forms.NumericUpDown()
        Me.lblHighByte = New System.Windows.Forms.Label()
        Me.lblLowByte = New System.Windows.Forms.Label()
        Me.tmrLogger = New System.Windows.Forms.Timer(Me.components)
        Me.Label649 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtLogger = New System.Windows.Forms.TextBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudAddress = New System.Windows.Forms.NumericUpDown()
        CType(Me.nudLowByte, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHighByte, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMinute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSecond, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.nudAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'nudLowByte
        '
        Me.nudLowByte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.nudLowByte.Hexadecimal = True
        Me.nudLowByte.Location = New System.Drawing.Point(95, 92)
        Me.nudLowByte.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLowByte.Name = "nudLowByte"
        Me.nudLowByte.Size = New System.Drawing.Size(50, 21)
        Me.nudLowByte.TabIndex = 855
        Me.nudLowByte.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label15.Location = New System.Drawing.Point(18, 66)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(75, 16)
        Me.Label15.TabIndex = 854
        Me.Label15.Text = "High Byte x"
        '
        'nudHighByte
        '
        Me.nudHighByte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.nudHighByte.Hexadecimal = True
        Me.nudHighByte.Location = New System.Drawing.Point(95, 64)
        Me.nudHighByte.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudHighByte.Name = "nudHighByte"
        Me.nudHighByte.Size = New System.Drawing.Size(50, 21)
        Me.nudHighByte.TabIndex = 853
        Me.nudHighByte.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnStart
        '
        Me.btnStart.BackColor = System.Drawing.Color.LightGray
        Me.btnStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnStart.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnStart.Location = New System.Drawing.Point(50, 176)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(105, 25)
        Me.btnStart.TabIndex = 850
        Me.btnStart.Text = "Start"
        Me.btnStart.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(39, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 16)
        Me.Label1.TabIndex = 857
        Me.Label1.Text = "Trigger Threshold"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(21, 94)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 16)
        Me.Label2.TabIndex = 858
        Me.Label2.Text = "Low Byte x"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(38, 125)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 16)
        Me.Label3.TabIndex = 860
        Me.Label3.Text = "H"
        '
        'nudHour
        '
        Me.nudHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.nudHour.Location = New System.Drawing.Point(26, 144)
        Me.nudHour.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudHour.Name = "nudHour"
        Me.nudHour.Size = New System.Drawing.Size(50, 21)
        Me.nudHour.TabIndex = 859
        Me.nudHour.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(97, 125)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 16)
        Me.Label4.TabIndex = 862
        Me.Label4.Text = "M"
        '
        'nudMinute
        '
        Me.nudMinute.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.nudMinute.Location = New System.Drawing.Point(90, 144)
        Me.nudMinute.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudMinute.Name = "nudMinute"
        Me.nudMinute.Size = New System.Drawing.Size(50, 21)
        Me.nudMinute.TabIndex = 861
        Me.nudMinute.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(163, 125)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 16)
        Me.Label5.TabIndex = 864
        Me.Label5.Text = "S"
        '
        'nudSecond
        '
        Me.nudSecond.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.nudSecond.Location = New System.Drawing.Point(154, 144)
        Me.nudSecond.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudSecond.Name = "nudSecond"
        Me.nudSecond.Size = New System.Drawing.Size(50, 21)
        Me.nudSecond.TabIndex = 863
        Me.nudSecond.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblHighByte
        '
        Me.lblHighByte.AutoSize = True
        Me.lblHighByte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblHighByte.ForeColor = System.Drawing.Color.Black
        Me.lblHighByte.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblHighByte.Location = New System.Drawing.Point(151, 66)
        Me.lblHighByte.Name = "lblHighByte"
        Me.lblHighByte.Size = New System.Drawing.Size(35, 16)
        Me.lblHighByte.TabIndex = 865
        Me.lblHighByte.Text = "0x00"
        '
        'lblLowByte
        '
        Me.lblLowByte.AutoSize = True
        Me.lblLowByte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblLowByte.ForeColor = System.Drawing.Color.Black
        Me.lblLowByte.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblLowByte.Location = New System.Drawing.Point(151, 94)
        Me.lblLowByte.Name = "lblLowByte"
        Me.lblLowByte.Size = New System.Drawing.Size(35, 16)
        Me.lblLowByte.TabIndex = 866
        Me.lblLowByte.Text = "0x00"
        '
        'tmrLogger
        '
        Me.tmrLogger.Interval = 1000
        '
        'Label649
        '
        Me.Label649.AutoSize = True
        Me.Label649.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label649.ForeColor = System.Drawing.Color.Black
        Me.Label649.Location = New System.Drawing.Point(76, 144)
        Me.Label649.Name = "Label649"
        Me.Label649.Size = New System.Drawing.Size(15, 19)
        Me.Label649.TabIndex = 868
        Me.Label649.Text = ":"
        Me.Label649.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(140, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 19)
        Me.Label6.TabIndex = 869
        Me.Label6.Text = ":"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtLogger
        '
        Me.txtLogger.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLogger.Location = New System.Drawing.Point(219, 12)
        Me.txtLogger.Multiline = True
        Me.txtLogger.Name = "txtLogger"
        Me.txtLogger.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLogger.Size = New System.Drawing.Size(109, 189)
        Me.txtLogger.TabIndex = 870
        Me.txtLogger.Text = "  No. Lo Hi"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 218)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(330, 22)
        Me.StatusStrip1.TabIndex = 871
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssMessage
        '
        Me.tssMessage.AutoSize = False
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(309, 17)
        Me.tssMessage.Text = "Ready"
        Me.tssMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(24, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 16)
        Me.Label7.TabIndex = 873
        Me.Label7.Text = "Address x"
        '
        'nudAddress
        '
        Me.nudAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.nudAddress.Hexadecimal = True
        Me.nudAddress.Location = New System.Drawing.Point(95, 15)
        Me.nudAddress.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudAddress.Name = "nudAddress"
        Me.nudAddress.Size = New System.Drawing.Size(50, 21)
        Me.nudAddress.TabIndex = 872
        Me.nudAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudAddress.Value = New Decimal(New Integer() {47, 0, 0, 0})
        '
        'MivolinDebug
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(330, 240)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.nudAddress)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.txtLogger)
        Me.Controls.Add(Me.lblLowByte)
        Me.Controls.Add(Me.lblHighByte)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.nudSecond)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.nudMinute)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nudHour)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.nudLowByte)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.nudHighByte)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.Label649)
        Me.Controls.Add(Me.Label6)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MivolinDebug"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MivolinDebug"
        CType(Me.nudLowByte, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHighByte, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMinute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSecond, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.nudAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents nudLowByte As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents nudHighByte As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudHour As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudMinute As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudSecond As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblHighByte As System.Windows.Forms.Label
    Friend WithEvents lblLowByte As System.Windows.Forms.Label
    Friend WithEvents tmrLogger As System.Windows.Forms.Timer
    Friend WithEvents Label649 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtLogger As System.Windows.Forms.TextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudAddress As System.Windows.Forms.NumericUpDown
End Class
