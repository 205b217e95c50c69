<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TOB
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
    Me.cboAppMode = New System.Windows.Forms.ComboBox()
    Me.Label491 = New System.Windows.Forms.Label()
    Me.Label404 = New System.Windows.Forms.Label()
    Me.cboDevicePersonality = New System.Windows.Forms.ComboBox()
    Me.Label333 = New System.Windows.Forms.Label()
    Me.Label334 = New System.Windows.Forms.Label()
    Me.nudPhaseCurrent = New System.Windows.Forms.NumericUpDown()
    Me.Label318 = New System.Windows.Forms.Label()
    Me.Label328 = New System.Windows.Forms.Label()
    Me.nudOCP = New System.Windows.Forms.NumericUpDown()
    Me.Label302 = New System.Windows.Forms.Label()
    Me.Label304 = New System.Windows.Forms.Label()
    Me.nudAdcGainError = New System.Windows.Forms.NumericUpDown()
    Me.Label316 = New System.Windows.Forms.Label()
    Me.cboMarketSegment = New System.Windows.Forms.ComboBox()
    Me.picTOB = New System.Windows.Forms.PictureBox()
    Me.Label294 = New System.Windows.Forms.Label()
    Me.picImon = New System.Windows.Forms.PictureBox()
    Me.nudNtcTol = New System.Windows.Forms.NumericUpDown()
    Me.Label303 = New System.Windows.Forms.Label()
    Me.Label321 = New System.Windows.Forms.Label()
    Me.nudIsenseOffset = New System.Windows.Forms.NumericUpDown()
    Me.Label320 = New System.Windows.Forms.Label()
    Me.btnPlot = New System.Windows.Forms.Button()
    Me.Label314 = New System.Windows.Forms.Label()
    Me.Label313 = New System.Windows.Forms.Label()
    Me.nudDcrLotTol = New System.Windows.Forms.NumericUpDown()
    Me.Label312 = New System.Windows.Forms.Label()
    Me.Label315 = New System.Windows.Forms.Label()
    Me.Label311 = New System.Windows.Forms.Label()
    Me.nudVID = New System.Windows.Forms.NumericUpDown()
    Me.Label424 = New System.Windows.Forms.Label()
    Me.nudLoadline = New System.Windows.Forms.NumericUpDown()
    Me.nudNphase = New System.Windows.Forms.NumericUpDown()
    Me.Label287 = New System.Windows.Forms.Label()
    Me.nudTchange = New System.Windows.Forms.NumericUpDown()
    Me.Label288 = New System.Windows.Forms.Label()
    Me.Label422 = New System.Windows.Forms.Label()
    Me.Label289 = New System.Windows.Forms.Label()
    Me.Label310 = New System.Windows.Forms.Label()
    Me.Label290 = New System.Windows.Forms.Label()
    Me.nudRipple = New System.Windows.Forms.NumericUpDown()
    Me.Label292 = New System.Windows.Forms.Label()
    Me.Label309 = New System.Windows.Forms.Label()
    Me.nudDCR = New System.Windows.Forms.NumericUpDown()
    Me.Label308 = New System.Windows.Forms.Label()
    Me.nudIoutMax = New System.Windows.Forms.NumericUpDown()
    Me.nudTmismatch = New System.Windows.Forms.NumericUpDown()
    Me.Label396 = New System.Windows.Forms.Label()
    Me.Label307 = New System.Windows.Forms.Label()
    Me.nudDcrUnitTol = New System.Windows.Forms.NumericUpDown()
    Me.Label306 = New System.Windows.Forms.Label()
    Me.Label305 = New System.Windows.Forms.Label()
    Me.btnExit = New System.Windows.Forms.Button()
    Me.cboLoop = New System.Windows.Forms.ComboBox()
    CType(Me.nudPhaseCurrent, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudOCP, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudAdcGainError, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.picTOB, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.picImon, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudNtcTol, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudIsenseOffset, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudDcrLotTol, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudVID, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudLoadline, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudNphase, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudTchange, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudRipple, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudDCR, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudIoutMax, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudTmismatch, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.nudDcrUnitTol, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'cboAppMode
    '
    Me.cboAppMode.FormattingEnabled = True
    Me.cboAppMode.Items.AddRange(New Object() {"VR 12.0", "VR 12.5"})
    Me.cboAppMode.Location = New System.Drawing.Point(731, 354)
    Me.cboAppMode.Name = "cboAppMode"
    Me.cboAppMode.Size = New System.Drawing.Size(121, 21)
    Me.cboAppMode.TabIndex = 998
    '
    'Label491
    '
    Me.Label491.AutoSize = True
    Me.Label491.Location = New System.Drawing.Point(639, 358)
    Me.Label491.Name = "Label491"
    Me.Label491.Size = New System.Drawing.Size(89, 13)
    Me.Label491.TabIndex = 997
    Me.Label491.Text = "Application Mode"
    '
    'Label404
    '
    Me.Label404.AutoSize = True
    Me.Label404.Location = New System.Drawing.Point(379, 357)
    Me.Label404.Name = "Label404"
    Me.Label404.Size = New System.Drawing.Size(95, 13)
    Me.Label404.TabIndex = 996
    Me.Label404.Text = "Device Personality"
    '
    'cboDevicePersonality
    '
    Me.cboDevicePersonality.FormattingEnabled = True
    Me.cboDevicePersonality.Items.AddRange(New Object() {"Intel", "LANLETRA"})
    Me.cboDevicePersonality.Location = New System.Drawing.Point(492, 354)
    Me.cboDevicePersonality.Name = "cboDevicePersonality"
    Me.cboDevicePersonality.Size = New System.Drawing.Size(121, 21)
    Me.cboDevicePersonality.TabIndex = 995
    '
    'Label333
    '
    Me.Label333.AutoSize = True
    Me.Label333.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label333.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label333.Location = New System.Drawing.Point(644, 414)
    Me.Label333.Name = "Label333"
    Me.Label333.Size = New System.Drawing.Size(143, 15)
    Me.Label333.TabIndex = 993
    Me.Label333.Text = "Phase Current Threshold"
    Me.Label333.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label334
    '
    Me.Label334.AutoSize = True
    Me.Label334.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label334.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label334.Location = New System.Drawing.Point(854, 414)
    Me.Label334.Name = "Label334"
    Me.Label334.Size = New System.Drawing.Size(14, 15)
    Me.Label334.TabIndex = 992
    Me.Label334.Text = "A"
    Me.Label334.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'nudPhaseCurrent
    '
    Me.nudPhaseCurrent.Increment = New Decimal(New Integer() {2, 0, 0, 0})
    Me.nudPhaseCurrent.Location = New System.Drawing.Point(789, 412)
    Me.nudPhaseCurrent.Maximum = New Decimal(New Integer() {62, 0, 0, 0})
    Me.nudPhaseCurrent.Name = "nudPhaseCurrent"
    Me.nudPhaseCurrent.Size = New System.Drawing.Size(63, 20)
    Me.nudPhaseCurrent.TabIndex = 994
    Me.nudPhaseCurrent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudPhaseCurrent.Value = New Decimal(New Integer() {30, 0, 0, 0})
    '
    'Label318
    '
    Me.Label318.AutoSize = True
    Me.Label318.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label318.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label318.Location = New System.Drawing.Point(634, 466)
    Me.Label318.Name = "Label318"
    Me.Label318.Size = New System.Drawing.Size(153, 15)
    Me.Label318.TabIndex = 990
    Me.Label318.Text = " OCP Threshold Per Phase"
    Me.Label318.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label328
    '
    Me.Label328.AutoSize = True
    Me.Label328.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label328.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label328.Location = New System.Drawing.Point(854, 466)
    Me.Label328.Name = "Label328"
    Me.Label328.Size = New System.Drawing.Size(14, 15)
    Me.Label328.TabIndex = 989
    Me.Label328.Text = "A"
    Me.Label328.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'nudOCP
    '
    Me.nudOCP.Increment = New Decimal(New Integer() {2, 0, 0, 0})
    Me.nudOCP.Location = New System.Drawing.Point(789, 464)
    Me.nudOCP.Maximum = New Decimal(New Integer() {62, 0, 0, 0})
    Me.nudOCP.Name = "nudOCP"
    Me.nudOCP.Size = New System.Drawing.Size(63, 20)
    Me.nudOCP.TabIndex = 991
    Me.nudOCP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudOCP.Value = New Decimal(New Integer() {45, 0, 0, 0})
    '
    'Label302
    '
    Me.Label302.AutoSize = True
    Me.Label302.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label302.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label302.Location = New System.Drawing.Point(854, 492)
    Me.Label302.Name = "Label302"
    Me.Label302.Size = New System.Drawing.Size(18, 15)
    Me.Label302.TabIndex = 988
    Me.Label302.Text = "%"
    Me.Label302.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label304
    '
    Me.Label304.AutoSize = True
    Me.Label304.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label304.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label304.Location = New System.Drawing.Point(609, 492)
    Me.Label304.Name = "Label304"
    Me.Label304.Size = New System.Drawing.Size(178, 15)
    Me.Label304.TabIndex = 986
    Me.Label304.Text = "Corrected ADC Gain Error @ 3σ"
    Me.Label304.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'nudAdcGainError
    '
    Me.nudAdcGainError.DecimalPlaces = 1
    Me.nudAdcGainError.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
    Me.nudAdcGainError.Location = New System.Drawing.Point(789, 490)
    Me.nudAdcGainError.Name = "nudAdcGainError"
    Me.nudAdcGainError.Size = New System.Drawing.Size(63, 20)
    Me.nudAdcGainError.TabIndex = 987
    Me.nudAdcGainError.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudAdcGainError.Value = New Decimal(New Integer() {1, 0, 0, 0})
    '
    'Label316
    '
    Me.Label316.AutoSize = True
    Me.Label316.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label316.ForeColor = System.Drawing.Color.Black
    Me.Label316.Location = New System.Drawing.Point(171, 360)
    Me.Label316.Name = "Label316"
    Me.Label316.Size = New System.Drawing.Size(85, 13)
    Me.Label316.TabIndex = 984
    Me.Label316.Text = "Market Segment"
    Me.Label316.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.Label316.Visible = False
    '
    'cboMarketSegment
    '
    Me.cboMarketSegment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboMarketSegment.FormattingEnabled = True
    Me.cboMarketSegment.Items.AddRange(New Object() {"Server", "Desktop", "Mobility"})
    Me.cboMarketSegment.Location = New System.Drawing.Point(258, 355)
    Me.cboMarketSegment.Name = "cboMarketSegment"
    Me.cboMarketSegment.Size = New System.Drawing.Size(79, 21)
    Me.cboMarketSegment.TabIndex = 985
    Me.cboMarketSegment.Tag = ""
    Me.cboMarketSegment.Visible = False
    '
    'picTOB
    '
    Me.picTOB.BackColor = System.Drawing.Color.Transparent
    Me.picTOB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.picTOB.Location = New System.Drawing.Point(4, 7)
    Me.picTOB.Name = "picTOB"
    Me.picTOB.Size = New System.Drawing.Size(470, 337)
    Me.picTOB.TabIndex = 966
    Me.picTOB.TabStop = False
    Me.picTOB.WaitOnLoad = True
    '
    'Label294
    '
    Me.Label294.AutoSize = True
    Me.Label294.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label294.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label294.Location = New System.Drawing.Point(547, 466)
    Me.Label294.Name = "Label294"
    Me.Label294.Size = New System.Drawing.Size(18, 15)
    Me.Label294.TabIndex = 982
    Me.Label294.Text = "%"
    Me.Label294.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'picImon
    '
    Me.picImon.BackColor = System.Drawing.Color.Transparent
    Me.picImon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.picImon.Location = New System.Drawing.Point(492, 7)
    Me.picImon.Name = "picImon"
    Me.picImon.Size = New System.Drawing.Size(470, 337)
    Me.picImon.TabIndex = 983
    Me.picImon.TabStop = False
    Me.picImon.WaitOnLoad = True
    '
    'nudNtcTol
    '
    Me.nudNtcTol.DecimalPlaces = 1
    Me.nudNtcTol.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
    Me.nudNtcTol.Location = New System.Drawing.Point(482, 464)
    Me.nudNtcTol.Name = "nudNtcTol"
    Me.nudNtcTol.Size = New System.Drawing.Size(63, 20)
    Me.nudNtcTol.TabIndex = 981
    Me.nudNtcTol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudNtcTol.Value = New Decimal(New Integer() {10, 0, 0, 65536})
    '
    'Label303
    '
    Me.Label303.AutoSize = True
    Me.Label303.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label303.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label303.Location = New System.Drawing.Point(327, 466)
    Me.Label303.Name = "Label303"
    Me.Label303.Size = New System.Drawing.Size(153, 15)
    Me.Label303.TabIndex = 980
    Me.Label303.Text = "NTC Initial Tolerance @ 3σ"
    Me.Label303.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label321
    '
    Me.Label321.AutoSize = True
    Me.Label321.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label321.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label321.Location = New System.Drawing.Point(547, 492)
    Me.Label321.Name = "Label321"
    Me.Label321.Size = New System.Drawing.Size(18, 15)
    Me.Label321.TabIndex = 979
    Me.Label321.Text = "%"
    Me.Label321.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'nudIsenseOffset
    '
    Me.nudIsenseOffset.DecimalPlaces = 1
    Me.nudIsenseOffset.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
    Me.nudIsenseOffset.Location = New System.Drawing.Point(482, 490)
    Me.nudIsenseOffset.Name = "nudIsenseOffset"
    Me.nudIsenseOffset.Size = New System.Drawing.Size(63, 20)
    Me.nudIsenseOffset.TabIndex = 978
    Me.nudIsenseOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudIsenseOffset.Value = New Decimal(New Integer() {3, 0, 0, 65536})
    '
    'Label320
    '
    Me.Label320.AutoSize = True
    Me.Label320.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label320.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label320.Location = New System.Drawing.Point(308, 492)
    Me.Label320.Name = "Label320"
    Me.Label320.Size = New System.Drawing.Size(172, 15)
    Me.Label320.TabIndex = 977
    Me.Label320.Text = "Controller VID Tolerance @ 3σ"
    Me.Label320.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'btnPlot
    '
    Me.btnPlot.BackColor = System.Drawing.Color.DarkKhaki
    Me.btnPlot.Location = New System.Drawing.Point(884, 386)
    Me.btnPlot.Name = "btnPlot"
    Me.btnPlot.Size = New System.Drawing.Size(63, 39)
    Me.btnPlot.TabIndex = 971
    Me.btnPlot.Text = "Plot"
    Me.btnPlot.UseVisualStyleBackColor = False
    '
    'Label314
    '
    Me.Label314.AutoSize = True
    Me.Label314.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label314.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label314.Location = New System.Drawing.Point(547, 441)
    Me.Label314.Name = "Label314"
    Me.Label314.Size = New System.Drawing.Size(18, 15)
    Me.Label314.TabIndex = 974
    Me.Label314.Text = "%"
    Me.Label314.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label313
    '
    Me.Label313.AutoSize = True
    Me.Label313.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label313.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label313.Location = New System.Drawing.Point(229, 440)
    Me.Label313.Name = "Label313"
    Me.Label313.Size = New System.Drawing.Size(20, 15)
    Me.Label313.TabIndex = 947
    Me.Label313.Text = "°C"
    Me.Label313.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'nudDcrLotTol
    '
    Me.nudDcrLotTol.DecimalPlaces = 1
    Me.nudDcrLotTol.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
    Me.nudDcrLotTol.Location = New System.Drawing.Point(482, 438)
    Me.nudDcrLotTol.Name = "nudDcrLotTol"
    Me.nudDcrLotTol.Size = New System.Drawing.Size(63, 20)
    Me.nudDcrLotTol.TabIndex = 975
    Me.nudDcrLotTol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudDcrLotTol.Value = New Decimal(New Integer() {17, 0, 0, 65536})
    '
    'Label312
    '
    Me.Label312.AutoSize = True
    Me.Label312.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label312.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label312.Location = New System.Drawing.Point(13, 441)
    Me.Label312.Name = "Label312"
    Me.Label312.Size = New System.Drawing.Size(149, 15)
    Me.Label312.TabIndex = 946
    Me.Label312.Text = "Temp. Change from 25 °C"
    Me.Label312.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label315
    '
    Me.Label315.AutoSize = True
    Me.Label315.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label315.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label315.Location = New System.Drawing.Point(306, 440)
    Me.Label315.Name = "Label315"
    Me.Label315.Size = New System.Drawing.Size(174, 15)
    Me.Label315.TabIndex = 976
    Me.Label315.Text = "DCR Lot-to-lot Tolerance @ 3σ"
    Me.Label315.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label311
    '
    Me.Label311.AutoSize = True
    Me.Label311.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label311.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label311.Location = New System.Drawing.Point(674, 440)
    Me.Label311.Name = "Label311"
    Me.Label311.Size = New System.Drawing.Size(113, 15)
    Me.Label311.TabIndex = 954
    Me.Label311.Text = "Max Output Current"
    Me.Label311.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'nudVID
    '
    Me.nudVID.DecimalPlaces = 3
    Me.nudVID.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
    Me.nudVID.Location = New System.Drawing.Point(164, 386)
    Me.nudVID.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
    Me.nudVID.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
    Me.nudVID.Name = "nudVID"
    Me.nudVID.Size = New System.Drawing.Size(63, 20)
    Me.nudVID.TabIndex = 973
    Me.nudVID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudVID.Value = New Decimal(New Integer() {1000, 0, 0, 196608})
    '
    'Label424
    '
    Me.Label424.AutoSize = True
    Me.Label424.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label424.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label424.Location = New System.Drawing.Point(704, 388)
    Me.Label424.Name = "Label424"
    Me.Label424.Size = New System.Drawing.Size(83, 15)
    Me.Label424.TabIndex = 955
    Me.Label424.Text = "No. of Phases"
    Me.Label424.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'nudLoadline
    '
    Me.nudLoadline.DecimalPlaces = 1
    Me.nudLoadline.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
    Me.nudLoadline.Location = New System.Drawing.Point(164, 412)
    Me.nudLoadline.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
    Me.nudLoadline.Name = "nudLoadline"
    Me.nudLoadline.Size = New System.Drawing.Size(63, 20)
    Me.nudLoadline.TabIndex = 972
    Me.nudLoadline.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudLoadline.Value = New Decimal(New Integer() {8, 0, 0, 65536})
    '
    'nudNphase
    '
    Me.nudNphase.Location = New System.Drawing.Point(789, 386)
    Me.nudNphase.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
    Me.nudNphase.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
    Me.nudNphase.Name = "nudNphase"
    Me.nudNphase.Size = New System.Drawing.Size(63, 20)
    Me.nudNphase.TabIndex = 956
    Me.nudNphase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudNphase.Value = New Decimal(New Integer() {4, 0, 0, 0})
    '
    'Label287
    '
    Me.Label287.AutoSize = True
    Me.Label287.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label287.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label287.Location = New System.Drawing.Point(229, 414)
    Me.Label287.Name = "Label287"
    Me.Label287.Size = New System.Drawing.Size(28, 15)
    Me.Label287.TabIndex = 970
    Me.Label287.Text = "mΩ"
    Me.Label287.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'nudTchange
    '
    Me.nudTchange.Location = New System.Drawing.Point(164, 438)
    Me.nudTchange.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
    Me.nudTchange.Name = "nudTchange"
    Me.nudTchange.Size = New System.Drawing.Size(63, 20)
    Me.nudTchange.TabIndex = 957
    Me.nudTchange.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudTchange.Value = New Decimal(New Integer() {80, 0, 0, 0})
    '
    'Label288
    '
    Me.Label288.AutoSize = True
    Me.Label288.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label288.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label288.Location = New System.Drawing.Point(100, 414)
    Me.Label288.Name = "Label288"
    Me.Label288.Size = New System.Drawing.Size(62, 15)
    Me.Label288.TabIndex = 969
    Me.Label288.Text = "Load Line"
    Me.Label288.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label422
    '
    Me.Label422.AutoSize = True
    Me.Label422.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label422.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label422.Location = New System.Drawing.Point(228, 490)
    Me.Label422.Name = "Label422"
    Me.Label422.Size = New System.Drawing.Size(25, 15)
    Me.Label422.TabIndex = 959
    Me.Label422.Text = "mV"
    Me.Label422.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label289
    '
    Me.Label289.AutoSize = True
    Me.Label289.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label289.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label289.Location = New System.Drawing.Point(229, 388)
    Me.Label289.Name = "Label289"
    Me.Label289.Size = New System.Drawing.Size(14, 15)
    Me.Label289.TabIndex = 968
    Me.Label289.Text = "V"
    Me.Label289.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label310
    '
    Me.Label310.AutoSize = True
    Me.Label310.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label310.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label310.Location = New System.Drawing.Point(88, 492)
    Me.Label310.Name = "Label310"
    Me.Label310.Size = New System.Drawing.Size(74, 15)
    Me.Label310.TabIndex = 958
    Me.Label310.Text = "Peak Ripple"
    Me.Label310.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label290
    '
    Me.Label290.AutoSize = True
    Me.Label290.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label290.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label290.Location = New System.Drawing.Point(136, 388)
    Me.Label290.Name = "Label290"
    Me.Label290.Size = New System.Drawing.Size(26, 15)
    Me.Label290.TabIndex = 967
    Me.Label290.Text = "VID"
    Me.Label290.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'nudRipple
    '
    Me.nudRipple.DecimalPlaces = 1
    Me.nudRipple.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
    Me.nudRipple.Location = New System.Drawing.Point(164, 490)
    Me.nudRipple.Name = "nudRipple"
    Me.nudRipple.Size = New System.Drawing.Size(63, 20)
    Me.nudRipple.TabIndex = 960
    Me.nudRipple.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudRipple.Value = New Decimal(New Integer() {4, 0, 0, 0})
    '
    'Label292
    '
    Me.Label292.AutoSize = True
    Me.Label292.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label292.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label292.Location = New System.Drawing.Point(229, 466)
    Me.Label292.Name = "Label292"
    Me.Label292.Size = New System.Drawing.Size(18, 15)
    Me.Label292.TabIndex = 965
    Me.Label292.Text = "%"
    Me.Label292.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label309
    '
    Me.Label309.AutoSize = True
    Me.Label309.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label309.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label309.Location = New System.Drawing.Point(31, 466)
    Me.Label309.Name = "Label309"
    Me.Label309.Size = New System.Drawing.Size(131, 15)
    Me.Label309.TabIndex = 961
    Me.Label309.Text = "Temp. Mismatch @ 3σ"
    Me.Label309.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'nudDCR
    '
    Me.nudDCR.DecimalPlaces = 2
    Me.nudDCR.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
    Me.nudDCR.Location = New System.Drawing.Point(482, 386)
    Me.nudDCR.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
    Me.nudDCR.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
    Me.nudDCR.Name = "nudDCR"
    Me.nudDCR.Size = New System.Drawing.Size(63, 20)
    Me.nudDCR.TabIndex = 964
    Me.nudDCR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudDCR.Value = New Decimal(New Integer() {25, 0, 0, 131072})
    '
    'Label308
    '
    Me.Label308.AutoSize = True
    Me.Label308.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label308.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label308.Location = New System.Drawing.Point(854, 440)
    Me.Label308.Name = "Label308"
    Me.Label308.Size = New System.Drawing.Size(14, 15)
    Me.Label308.TabIndex = 948
    Me.Label308.Text = "A"
    Me.Label308.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'nudIoutMax
    '
    Me.nudIoutMax.Increment = New Decimal(New Integer() {10, 0, 0, 0})
    Me.nudIoutMax.Location = New System.Drawing.Point(789, 438)
    Me.nudIoutMax.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
    Me.nudIoutMax.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
    Me.nudIoutMax.Name = "nudIoutMax"
    Me.nudIoutMax.Size = New System.Drawing.Size(63, 20)
    Me.nudIoutMax.TabIndex = 963
    Me.nudIoutMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudIoutMax.Value = New Decimal(New Integer() {150, 0, 0, 0})
    '
    'nudTmismatch
    '
    Me.nudTmismatch.Location = New System.Drawing.Point(164, 464)
    Me.nudTmismatch.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
    Me.nudTmismatch.Name = "nudTmismatch"
    Me.nudTmismatch.Size = New System.Drawing.Size(63, 20)
    Me.nudTmismatch.TabIndex = 962
    Me.nudTmismatch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudTmismatch.Value = New Decimal(New Integer() {5, 0, 0, 0})
    '
    'Label396
    '
    Me.Label396.AutoSize = True
    Me.Label396.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label396.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label396.Location = New System.Drawing.Point(547, 414)
    Me.Label396.Name = "Label396"
    Me.Label396.Size = New System.Drawing.Size(18, 15)
    Me.Label396.TabIndex = 951
    Me.Label396.Text = "%"
    Me.Label396.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label307
    '
    Me.Label307.AutoSize = True
    Me.Label307.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label307.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label307.Location = New System.Drawing.Point(289, 388)
    Me.Label307.Name = "Label307"
    Me.Label307.Size = New System.Drawing.Size(191, 15)
    Me.Label307.TabIndex = 949
    Me.Label307.Text = "Inductor DCR including Core Loss"
    Me.Label307.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'nudDcrUnitTol
    '
    Me.nudDcrUnitTol.DecimalPlaces = 1
    Me.nudDcrUnitTol.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
    Me.nudDcrUnitTol.Location = New System.Drawing.Point(482, 412)
    Me.nudDcrUnitTol.Name = "nudDcrUnitTol"
    Me.nudDcrUnitTol.Size = New System.Drawing.Size(63, 20)
    Me.nudDcrUnitTol.TabIndex = 952
    Me.nudDcrUnitTol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudDcrUnitTol.Value = New Decimal(New Integer() {70, 0, 0, 65536})
    '
    'Label306
    '
    Me.Label306.AutoSize = True
    Me.Label306.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label306.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label306.Location = New System.Drawing.Point(547, 388)
    Me.Label306.Name = "Label306"
    Me.Label306.Size = New System.Drawing.Size(28, 15)
    Me.Label306.TabIndex = 950
    Me.Label306.Text = "mΩ"
    Me.Label306.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label305
    '
    Me.Label305.AutoSize = True
    Me.Label305.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label305.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label305.Location = New System.Drawing.Point(294, 414)
    Me.Label305.Name = "Label305"
    Me.Label305.Size = New System.Drawing.Size(186, 15)
    Me.Label305.TabIndex = 953
    Me.Label305.Text = "DCR Unit-to-unit Tolerance @ 3σ"
    Me.Label305.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'btnExit
    '
    Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.btnExit.Location = New System.Drawing.Point(884, 466)
    Me.btnExit.Name = "btnExit"
    Me.btnExit.Size = New System.Drawing.Size(63, 39)
    Me.btnExit.TabIndex = 945
    Me.btnExit.Text = "Exit"
    '
    'cboLoop
    '
    Me.cboLoop.FormattingEnabled = True
    Me.cboLoop.Location = New System.Drawing.Point(16, 382)
    Me.cboLoop.Name = "cboLoop"
    Me.cboLoop.Size = New System.Drawing.Size(104, 21)
    Me.cboLoop.TabIndex = 944
    Me.cboLoop.Visible = False
    '
    'TOB
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(967, 516)
    Me.Controls.Add(Me.cboAppMode)
    Me.Controls.Add(Me.Label491)
    Me.Controls.Add(Me.Label404)
    Me.Controls.Add(Me.cboDevicePersonality)
    Me.Controls.Add(Me.Label333)
    Me.Controls.Add(Me.Label334)
    Me.Controls.Add(Me.nudPhaseCurrent)
    Me.Controls.Add(Me.Label318)
    Me.Controls.Add(Me.Label328)
    Me.Controls.Add(Me.nudOCP)
    Me.Controls.Add(Me.Label302)
    Me.Controls.Add(Me.Label304)
    Me.Controls.Add(Me.nudAdcGainError)
    Me.Controls.Add(Me.Label316)
    Me.Controls.Add(Me.cboMarketSegment)
    Me.Controls.Add(Me.picTOB)
    Me.Controls.Add(Me.Label294)
    Me.Controls.Add(Me.picImon)
    Me.Controls.Add(Me.nudNtcTol)
    Me.Controls.Add(Me.Label303)
    Me.Controls.Add(Me.Label321)
    Me.Controls.Add(Me.nudIsenseOffset)
    Me.Controls.Add(Me.Label320)
    Me.Controls.Add(Me.btnPlot)
    Me.Controls.Add(Me.Label314)
    Me.Controls.Add(Me.Label313)
    Me.Controls.Add(Me.nudDcrLotTol)
    Me.Controls.Add(Me.Label312)
    Me.Controls.Add(Me.Label315)
    Me.Controls.Add(Me.Label311)
    Me.Controls.Add(Me.nudVID)
    Me.Controls.Add(Me.Label424)
    Me.Controls.Add(Me.nudLoadline)
    Me.Controls.Add(Me.nudNphase)
    Me.Controls.Add(Me.Label287)
    Me.Controls.Add(Me.nudTchange)
    Me.Controls.Add(Me.Label288)
    Me.Controls.Add(Me.Label422)
    Me.Controls.Add(Me.Label289)
    Me.Controls.Add(Me.Label310)
    Me.Controls.Add(Me.Label290)
    Me.Controls.Add(Me.nudRipple)
    Me.Controls.Add(Me.Label292)
    Me.Controls.Add(Me.Label309)
    Me.Controls.Add(Me.nudDCR)
    Me.Controls.Add(Me.Label308)
    Me.Controls.Add(Me.nudIoutMax)
    Me.Controls.Add(Me.nudTmismatch)
    Me.Controls.Add(Me.Label396)
    Me.Controls.Add(Me.Label307)
    Me.Controls.Add(Me.nudDcrUnitTol)
    Me.Controls.Add(Me.Label306)
    Me.Controls.Add(Me.Label305)
    Me.Controls.Add(Me.btnExit)
    Me.Controls.Add(Me.cboLoop)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "TOB"
    Me.Text = "TOB"
    CType(Me.nudPhaseCurrent, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudOCP, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudAdcGainError, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.picTOB, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.picImon, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudNtcTol, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudIsenseOffset, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudDcrLotTol, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudVID, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudLoadline, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudNphase, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudTchange, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudRipple, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudDCR, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudIoutMax, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudTmismatch, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.nudDcrUnitTol, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents cboAppMode As System.Windows.Forms.ComboBox
  Friend WithEvents Label491 As System.Windows.Forms.Label
  Friend WithEvents Label404 As System.Windows.Forms.Label
  Friend WithEvents cboDevicePersonality As System.Windows.Forms.ComboBox
  Friend WithEvents Label333 As System.Windows.Forms.Label
  Friend WithEvents Label334 As System.Windows.Forms.Label
  Friend WithEvents nudPhaseCurrent As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label318 As System.Windows.Forms.Label
  Friend WithEvents Label328 As System.Windows.Forms.Label
  Friend WithEvents nudOCP As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label302 As System.Windows.Forms.Label
  Friend WithEvents Label304 As System.Windows.Forms.Label
  Friend WithEvents nudAdcGainError As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label316 As System.Windows.Forms.Label
  Friend WithEvents cboMarketSegment As System.Windows.Forms.ComboBox
  Friend WithEvents picTOB As System.Windows.Forms.PictureBox
  Friend WithEvents Label294 As System.Windows.Forms.Label
  Friend WithEvents picImon As System.Windows.Forms.PictureBox
  Friend WithEvents nudNtcTol As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label303 As System.Windows.Forms.Label
  Friend WithEvents Label321 As System.Windows.Forms.Label
  Friend WithEvents nudIsenseOffset As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label320 As System.Windows.Forms.Label
  Friend WithEvents btnPlot As System.Windows.Forms.Button
  Friend WithEvents Label314 As System.Windows.Forms.Label
  Friend WithEvents Label313 As System.Windows.Forms.Label
  Friend WithEvents nudDcrLotTol As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label312 As System.Windows.Forms.Label
  Friend WithEvents Label315 As System.Windows.Forms.Label
  Friend WithEvents Label311 As System.Windows.Forms.Label
  Friend WithEvents nudVID As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label424 As System.Windows.Forms.Label
  Friend WithEvents nudLoadline As System.Windows.Forms.NumericUpDown
  Friend WithEvents nudNphase As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label287 As System.Windows.Forms.Label
  Friend WithEvents nudTchange As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label288 As System.Windows.Forms.Label
  Friend WithEvents Label422 As System.Windows.Forms.Label
  Friend WithEvents Label289 As System.Windows.Forms.Label
  Friend WithEvents Label310 As System.Windows.Forms.Label
  Friend WithEvents Label290 As System.Windows.Forms.Label
  Friend WithEvents nudRipple As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label292 As System.Windows.Forms.Label
  Friend WithEvents Label309 As System.Windows.Forms.Label
  Friend WithEvents nudDCR As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label308 As System.Windows.Forms.Label
  Friend WithEvents nudIoutMax As System.Windows.Forms.NumericUpDown
  Friend WithEvents nudTmismatch As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label396 As System.Windows.Forms.Label
  Friend WithEvents Label307 As System.Windows.Forms.Label
  Friend WithEvents nudDcrUnitTol As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label306 As System.Windows.Forms.Label
  Friend WithEvents Label305 As System.Windows.Forms.Label
  Friend WithEvents btnExit As System.Windows.Forms.Button
  Friend WithEvents cboLoop As System.Windows.Forms.ComboBox
End Class
