<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SequoiaCurrentBalance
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SequoiaCurrentBalance))
        Me.tbcTopLevel = New System.Windows.Forms.TabControl
        Me.tabLoopA = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.cboLoopABlackTime = New System.Windows.Forms.ComboBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.cboLoopADetectionDuration = New System.Windows.Forms.ComboBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.nudLoopAThreshold = New System.Windows.Forms.NumericUpDown
        Me.Label35 = New System.Windows.Forms.Label
        Me.txtLoopABaseFsw = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtLoopANewFswActual = New System.Windows.Forms.TextBox
        Me.nudLoopANewFsw = New System.Windows.Forms.NumericUpDown
        Me.Label33 = New System.Windows.Forms.Label
        Me.nudLoopAIsenGainAdjust = New System.Windows.Forms.NumericUpDown
        Me.Label34 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblLoopAPh2 = New System.Windows.Forms.Label
        Me.lblLoopAPh8 = New System.Windows.Forms.Label
        Me.lblLoopAPercent8 = New System.Windows.Forms.Label
        Me.nudLoopAOffsetPh2 = New System.Windows.Forms.NumericUpDown
        Me.nudLoopAOffsetPh8 = New System.Windows.Forms.NumericUpDown
        Me.lblLoopAPh7 = New System.Windows.Forms.Label
        Me.lblLoopAPercent7 = New System.Windows.Forms.Label
        Me.nudLoopAOffsetPh7 = New System.Windows.Forms.NumericUpDown
        Me.lblLoopAPh6 = New System.Windows.Forms.Label
        Me.lblLoopAPercent6 = New System.Windows.Forms.Label
        Me.nudLoopAOffsetPh6 = New System.Windows.Forms.NumericUpDown
        Me.lblLoopAPh5 = New System.Windows.Forms.Label
        Me.lblLoopAPercent5 = New System.Windows.Forms.Label
        Me.nudLoopAOffsetPh5 = New System.Windows.Forms.NumericUpDown
        Me.lblLoopAPh4 = New System.Windows.Forms.Label
        Me.lblLoopAPercent4 = New System.Windows.Forms.Label
        Me.nudLoopAOffsetPh4 = New System.Windows.Forms.NumericUpDown
        Me.lblLoopAPh3 = New System.Windows.Forms.Label
        Me.lblLoopAPercent3 = New System.Windows.Forms.Label
        Me.nudLoopAOffsetPh3 = New System.Windows.Forms.NumericUpDown
        Me.lblLoopAPercent2 = New System.Windows.Forms.Label
        Me.txtLoopAOffsetPh1 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtLoopABW = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtLoopAZ1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.nudLoopAKi = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.nudLoopAKp = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.tabLoopB = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.cboLoopBBlackTime = New System.Windows.Forms.ComboBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.cboLoopBDetectionDuration = New System.Windows.Forms.ComboBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.nudLoopBThreshold = New System.Windows.Forms.NumericUpDown
        Me.Label45 = New System.Windows.Forms.Label
        Me.txtLoopBBaseFsw = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.txtLoopBNewFswActual = New System.Windows.Forms.TextBox
        Me.nudLoopBNewFsw = New System.Windows.Forms.NumericUpDown
        Me.Label47 = New System.Windows.Forms.Label
        Me.nudLoopBIsenGainAdjust = New System.Windows.Forms.NumericUpDown
        Me.Label48 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.lblLoopBPh4 = New System.Windows.Forms.Label
        Me.lblLoopBPercent4 = New System.Windows.Forms.Label
        Me.nudLoopBOffsetPh4 = New System.Windows.Forms.NumericUpDown
        Me.lblLoopBPh3 = New System.Windows.Forms.Label
        Me.lblLoopBPercent3 = New System.Windows.Forms.Label
        Me.nudLoopBOffsetPh3 = New System.Windows.Forms.NumericUpDown
        Me.lblLoopBPh2 = New System.Windows.Forms.Label
        Me.lblLoopBPercent2 = New System.Windows.Forms.Label
        Me.txtLoopBOffsetPh1 = New System.Windows.Forms.TextBox
        Me.nudLoopBOffsetPh2 = New System.Windows.Forms.NumericUpDown
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtLoopBBW = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtLoopBZ1 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.nudLoopBKi = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.nudLoopBKp = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnWrite = New System.Windows.Forms.Button
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.tbcTopLevel.SuspendLayout()
        Me.tabLoopA.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudLoopAThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopANewFsw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAIsenGainAdjust, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudLoopAOffsetPh2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAOffsetPh8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAOffsetPh7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAOffsetPh6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAOffsetPh5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAOffsetPh4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAOffsetPh3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudLoopAKi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopAKp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopB.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.nudLoopBThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBNewFsw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBIsenGainAdjust, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.nudLoopBOffsetPh4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBOffsetPh3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBOffsetPh2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudLoopBKi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBKp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbcTopLevel
        '
        Me.tbcTopLevel.Controls.Add(Me.tabLoopA)
        Me.tbcTopLevel.Controls.Add(Me.tabLoopB)
        Me.tbcTopLevel.Location = New System.Drawing.Point(12, 12)
        Me.tbcTopLevel.Name = "tbcTopLevel"
        Me.tbcTopLevel.SelectedIndex = 0
        Me.tbcTopLevel.Size = New System.Drawing.Size(749, 320)
        Me.tbcTopLevel.TabIndex = 0
        '
        'tabLoopA
        '
        Me.tabLoopA.Controls.Add(Me.GroupBox4)
        Me.tabLoopA.Controls.Add(Me.GroupBox3)
        Me.tabLoopA.Controls.Add(Me.GroupBox1)
        Me.tabLoopA.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopA.Name = "tabLoopA"
        Me.tabLoopA.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopA.Size = New System.Drawing.Size(741, 294)
        Me.tabLoopA.TabIndex = 0
        Me.tabLoopA.Text = "Loop A"
        Me.tabLoopA.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Azure
        Me.GroupBox4.Controls.Add(Me.Label43)
        Me.GroupBox4.Controls.Add(Me.cboLoopABlackTime)
        Me.GroupBox4.Controls.Add(Me.Label38)
        Me.GroupBox4.Controls.Add(Me.cboLoopADetectionDuration)
        Me.GroupBox4.Controls.Add(Me.Label36)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.nudLoopAThreshold)
        Me.GroupBox4.Controls.Add(Me.Label35)
        Me.GroupBox4.Controls.Add(Me.txtLoopABaseFsw)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.txtLoopANewFswActual)
        Me.GroupBox4.Controls.Add(Me.nudLoopANewFsw)
        Me.GroupBox4.Controls.Add(Me.Label33)
        Me.GroupBox4.Controls.Add(Me.nudLoopAIsenGainAdjust)
        Me.GroupBox4.Controls.Add(Me.Label34)
        Me.GroupBox4.Location = New System.Drawing.Point(322, 108)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(414, 180)
        Me.GroupBox4.TabIndex = 10
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Dynamic Frequency Control"
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(67, 86)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(162, 13)
        Me.Label43.TabIndex = 22
        Me.Label43.Text = "Current Imbalance Threshold"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopABlackTime
        '
        Me.cboLoopABlackTime.BackColor = System.Drawing.Color.White
        Me.cboLoopABlackTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopABlackTime.FormattingEnabled = True
        Me.cboLoopABlackTime.Items.AddRange(New Object() {"0 Fsw cycle", "1 Fsw cycle", "2 Fsw cycles", "3 Fsw cycles", "4 Fsw cycles", "5 Fsw cycles", "6 Fsw cycles", "7 Fsw cycles", "8 Fsw cycles", "9 Fsw cycles", "10 Fsw cycles", "11 Fsw cycles", "12 Fsw cycles", "13 Fsw cycles", "14 Fsw cycles", "15 Fsw cycles"})
        Me.cboLoopABlackTime.Location = New System.Drawing.Point(281, 133)
        Me.cboLoopABlackTime.Name = "cboLoopABlackTime"
        Me.cboLoopABlackTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopABlackTime.Size = New System.Drawing.Size(105, 21)
        Me.cboLoopABlackTime.TabIndex = 20
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(5, 134)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(263, 18)
        Me.Label38.TabIndex = 21
        Me.Label38.Text = "Blank time for condition detector after Fsw change"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopADetectionDuration
        '
        Me.cboLoopADetectionDuration.BackColor = System.Drawing.Color.White
        Me.cboLoopADetectionDuration.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopADetectionDuration.FormattingEnabled = True
        Me.cboLoopADetectionDuration.Items.AddRange(New Object() {"2 Fsw cycle", "3 Fsw cycles", "4 Fsw cycles", "5 Fsw cycles", "6 Fsw cycles", "7 Fsw cycles", "8 Fsw cycles", "9 Fsw cycles"})
        Me.cboLoopADetectionDuration.Location = New System.Drawing.Point(231, 108)
        Me.cboLoopADetectionDuration.Name = "cboLoopADetectionDuration"
        Me.cboLoopADetectionDuration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopADetectionDuration.Size = New System.Drawing.Size(89, 21)
        Me.cboLoopADetectionDuration.TabIndex = 16
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(25, 112)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(204, 13)
        Me.Label36.TabIndex = 17
        Me.Label36.Text = "Current Imbalance Detection Duration"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(324, 85)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(14, 13)
        Me.Label16.TabIndex = 15
        Me.Label16.Text = "A"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(64, 60)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(165, 13)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "Isen Gain Adjust for New Fsw"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label15.Visible = False
        '
        'nudLoopAThreshold
        '
        Me.nudLoopAThreshold.DecimalPlaces = 4
        Me.nudLoopAThreshold.Location = New System.Drawing.Point(231, 82)
        Me.nudLoopAThreshold.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAThreshold.Name = "nudLoopAThreshold"
        Me.nudLoopAThreshold.Size = New System.Drawing.Size(89, 20)
        Me.nudLoopAThreshold.TabIndex = 13
        Me.nudLoopAThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(126, 33)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(26, 13)
        Me.Label35.TabIndex = 11
        Me.Label35.Text = "kHz"
        '
        'txtLoopABaseFsw
        '
        Me.txtLoopABaseFsw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopABaseFsw.Enabled = False
        Me.txtLoopABaseFsw.Location = New System.Drawing.Point(77, 30)
        Me.txtLoopABaseFsw.Name = "txtLoopABaseFsw"
        Me.txtLoopABaseFsw.Size = New System.Drawing.Size(49, 20)
        Me.txtLoopABaseFsw.TabIndex = 10
        Me.txtLoopABaseFsw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(339, 34)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(26, 13)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "kHz"
        '
        'txtLoopANewFswActual
        '
        Me.txtLoopANewFswActual.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopANewFswActual.Enabled = False
        Me.txtLoopANewFswActual.Location = New System.Drawing.Point(288, 30)
        Me.txtLoopANewFswActual.Name = "txtLoopANewFswActual"
        Me.txtLoopANewFswActual.Size = New System.Drawing.Size(49, 20)
        Me.txtLoopANewFswActual.TabIndex = 5
        Me.txtLoopANewFswActual.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopANewFsw
        '
        Me.nudLoopANewFsw.Location = New System.Drawing.Point(231, 30)
        Me.nudLoopANewFsw.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudLoopANewFsw.Minimum = New Decimal(New Integer() {8, 0, 0, -2147483648})
        Me.nudLoopANewFsw.Name = "nudLoopANewFsw"
        Me.nudLoopANewFsw.Size = New System.Drawing.Size(49, 20)
        Me.nudLoopANewFsw.TabIndex = 3
        Me.nudLoopANewFsw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(178, 33)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(51, 13)
        Me.Label33.TabIndex = 2
        Me.Label33.Text = "New Fsw"
        '
        'nudLoopAIsenGainAdjust
        '
        Me.nudLoopAIsenGainAdjust.Location = New System.Drawing.Point(231, 56)
        Me.nudLoopAIsenGainAdjust.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAIsenGainAdjust.Name = "nudLoopAIsenGainAdjust"
        Me.nudLoopAIsenGainAdjust.Size = New System.Drawing.Size(49, 20)
        Me.nudLoopAIsenGainAdjust.TabIndex = 1
        Me.nudLoopAIsenGainAdjust.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAIsenGainAdjust.Visible = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(22, 33)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(53, 13)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "Base Fsw"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Azure
        Me.GroupBox3.Controls.Add(Me.lblLoopAPh2)
        Me.GroupBox3.Controls.Add(Me.lblLoopAPh8)
        Me.GroupBox3.Controls.Add(Me.lblLoopAPercent8)
        Me.GroupBox3.Controls.Add(Me.nudLoopAOffsetPh2)
        Me.GroupBox3.Controls.Add(Me.nudLoopAOffsetPh8)
        Me.GroupBox3.Controls.Add(Me.lblLoopAPh7)
        Me.GroupBox3.Controls.Add(Me.lblLoopAPercent7)
        Me.GroupBox3.Controls.Add(Me.nudLoopAOffsetPh7)
        Me.GroupBox3.Controls.Add(Me.lblLoopAPh6)
        Me.GroupBox3.Controls.Add(Me.lblLoopAPercent6)
        Me.GroupBox3.Controls.Add(Me.nudLoopAOffsetPh6)
        Me.GroupBox3.Controls.Add(Me.lblLoopAPh5)
        Me.GroupBox3.Controls.Add(Me.lblLoopAPercent5)
        Me.GroupBox3.Controls.Add(Me.nudLoopAOffsetPh5)
        Me.GroupBox3.Controls.Add(Me.lblLoopAPh4)
        Me.GroupBox3.Controls.Add(Me.lblLoopAPercent4)
        Me.GroupBox3.Controls.Add(Me.nudLoopAOffsetPh4)
        Me.GroupBox3.Controls.Add(Me.lblLoopAPh3)
        Me.GroupBox3.Controls.Add(Me.lblLoopAPercent3)
        Me.GroupBox3.Controls.Add(Me.nudLoopAOffsetPh3)
        Me.GroupBox3.Controls.Add(Me.lblLoopAPercent2)
        Me.GroupBox3.Controls.Add(Me.txtLoopAOffsetPh1)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(730, 96)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Adding Offset Current for Thermal Balance"
        '
        'lblLoopAPh2
        '
        Me.lblLoopAPh2.AutoSize = True
        Me.lblLoopAPh2.Location = New System.Drawing.Point(131, 32)
        Me.lblLoopAPh2.Name = "lblLoopAPh2"
        Me.lblLoopAPh2.Size = New System.Drawing.Size(26, 13)
        Me.lblLoopAPh2.TabIndex = 8
        Me.lblLoopAPh2.Text = "Ph2"
        '
        'lblLoopAPh8
        '
        Me.lblLoopAPh8.AutoSize = True
        Me.lblLoopAPh8.Location = New System.Drawing.Point(649, 32)
        Me.lblLoopAPh8.Name = "lblLoopAPh8"
        Me.lblLoopAPh8.Size = New System.Drawing.Size(26, 13)
        Me.lblLoopAPh8.TabIndex = 26
        Me.lblLoopAPh8.Text = "Ph8"
        '
        'lblLoopAPercent8
        '
        Me.lblLoopAPercent8.AutoSize = True
        Me.lblLoopAPercent8.Location = New System.Drawing.Point(707, 53)
        Me.lblLoopAPercent8.Name = "lblLoopAPercent8"
        Me.lblLoopAPercent8.Size = New System.Drawing.Size(15, 13)
        Me.lblLoopAPercent8.TabIndex = 25
        Me.lblLoopAPercent8.Text = "%"
        '
        'nudLoopAOffsetPh2
        '
        Me.nudLoopAOffsetPh2.DecimalPlaces = 4
        Me.nudLoopAOffsetPh2.Location = New System.Drawing.Point(111, 50)
        Me.nudLoopAOffsetPh2.Maximum = New Decimal(New Integer() {234375, 0, 0, 262144})
        Me.nudLoopAOffsetPh2.Minimum = New Decimal(New Integer() {25, 0, 0, -2147483648})
        Me.nudLoopAOffsetPh2.Name = "nudLoopAOffsetPh2"
        Me.nudLoopAOffsetPh2.Size = New System.Drawing.Size(65, 20)
        Me.nudLoopAOffsetPh2.TabIndex = 3
        Me.nudLoopAOffsetPh2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopAOffsetPh8
        '
        Me.nudLoopAOffsetPh8.DecimalPlaces = 4
        Me.nudLoopAOffsetPh8.Location = New System.Drawing.Point(639, 50)
        Me.nudLoopAOffsetPh8.Maximum = New Decimal(New Integer() {234375, 0, 0, 262144})
        Me.nudLoopAOffsetPh8.Minimum = New Decimal(New Integer() {25, 0, 0, -2147483648})
        Me.nudLoopAOffsetPh8.Name = "nudLoopAOffsetPh8"
        Me.nudLoopAOffsetPh8.Size = New System.Drawing.Size(65, 20)
        Me.nudLoopAOffsetPh8.TabIndex = 24
        Me.nudLoopAOffsetPh8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAPh7
        '
        Me.lblLoopAPh7.AutoSize = True
        Me.lblLoopAPh7.Location = New System.Drawing.Point(559, 33)
        Me.lblLoopAPh7.Name = "lblLoopAPh7"
        Me.lblLoopAPh7.Size = New System.Drawing.Size(26, 13)
        Me.lblLoopAPh7.TabIndex = 23
        Me.lblLoopAPh7.Text = "Ph7"
        '
        'lblLoopAPercent7
        '
        Me.lblLoopAPercent7.AutoSize = True
        Me.lblLoopAPercent7.Location = New System.Drawing.Point(619, 53)
        Me.lblLoopAPercent7.Name = "lblLoopAPercent7"
        Me.lblLoopAPercent7.Size = New System.Drawing.Size(15, 13)
        Me.lblLoopAPercent7.TabIndex = 22
        Me.lblLoopAPercent7.Text = "%"
        '
        'nudLoopAOffsetPh7
        '
        Me.nudLoopAOffsetPh7.DecimalPlaces = 4
        Me.nudLoopAOffsetPh7.Location = New System.Drawing.Point(551, 50)
        Me.nudLoopAOffsetPh7.Maximum = New Decimal(New Integer() {234375, 0, 0, 262144})
        Me.nudLoopAOffsetPh7.Minimum = New Decimal(New Integer() {25, 0, 0, -2147483648})
        Me.nudLoopAOffsetPh7.Name = "nudLoopAOffsetPh7"
        Me.nudLoopAOffsetPh7.Size = New System.Drawing.Size(65, 20)
        Me.nudLoopAOffsetPh7.TabIndex = 21
        Me.nudLoopAOffsetPh7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAPh6
        '
        Me.lblLoopAPh6.AutoSize = True
        Me.lblLoopAPh6.Location = New System.Drawing.Point(472, 32)
        Me.lblLoopAPh6.Name = "lblLoopAPh6"
        Me.lblLoopAPh6.Size = New System.Drawing.Size(26, 13)
        Me.lblLoopAPh6.TabIndex = 20
        Me.lblLoopAPh6.Text = "Ph6"
        '
        'lblLoopAPercent6
        '
        Me.lblLoopAPercent6.AutoSize = True
        Me.lblLoopAPercent6.Location = New System.Drawing.Point(531, 53)
        Me.lblLoopAPercent6.Name = "lblLoopAPercent6"
        Me.lblLoopAPercent6.Size = New System.Drawing.Size(15, 13)
        Me.lblLoopAPercent6.TabIndex = 19
        Me.lblLoopAPercent6.Text = "%"
        '
        'nudLoopAOffsetPh6
        '
        Me.nudLoopAOffsetPh6.DecimalPlaces = 4
        Me.nudLoopAOffsetPh6.Location = New System.Drawing.Point(463, 50)
        Me.nudLoopAOffsetPh6.Maximum = New Decimal(New Integer() {234375, 0, 0, 262144})
        Me.nudLoopAOffsetPh6.Minimum = New Decimal(New Integer() {25, 0, 0, -2147483648})
        Me.nudLoopAOffsetPh6.Name = "nudLoopAOffsetPh6"
        Me.nudLoopAOffsetPh6.Size = New System.Drawing.Size(65, 20)
        Me.nudLoopAOffsetPh6.TabIndex = 18
        Me.nudLoopAOffsetPh6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAPh5
        '
        Me.lblLoopAPh5.AutoSize = True
        Me.lblLoopAPh5.Location = New System.Drawing.Point(384, 32)
        Me.lblLoopAPh5.Name = "lblLoopAPh5"
        Me.lblLoopAPh5.Size = New System.Drawing.Size(26, 13)
        Me.lblLoopAPh5.TabIndex = 17
        Me.lblLoopAPh5.Text = "Ph5"
        '
        'lblLoopAPercent5
        '
        Me.lblLoopAPercent5.AutoSize = True
        Me.lblLoopAPercent5.Location = New System.Drawing.Point(443, 53)
        Me.lblLoopAPercent5.Name = "lblLoopAPercent5"
        Me.lblLoopAPercent5.Size = New System.Drawing.Size(15, 13)
        Me.lblLoopAPercent5.TabIndex = 16
        Me.lblLoopAPercent5.Text = "%"
        '
        'nudLoopAOffsetPh5
        '
        Me.nudLoopAOffsetPh5.DecimalPlaces = 4
        Me.nudLoopAOffsetPh5.Location = New System.Drawing.Point(375, 50)
        Me.nudLoopAOffsetPh5.Maximum = New Decimal(New Integer() {234375, 0, 0, 262144})
        Me.nudLoopAOffsetPh5.Minimum = New Decimal(New Integer() {25, 0, 0, -2147483648})
        Me.nudLoopAOffsetPh5.Name = "nudLoopAOffsetPh5"
        Me.nudLoopAOffsetPh5.Size = New System.Drawing.Size(65, 20)
        Me.nudLoopAOffsetPh5.TabIndex = 15
        Me.nudLoopAOffsetPh5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAPh4
        '
        Me.lblLoopAPh4.AutoSize = True
        Me.lblLoopAPh4.Location = New System.Drawing.Point(298, 33)
        Me.lblLoopAPh4.Name = "lblLoopAPh4"
        Me.lblLoopAPh4.Size = New System.Drawing.Size(26, 13)
        Me.lblLoopAPh4.TabIndex = 14
        Me.lblLoopAPh4.Text = "Ph4"
        '
        'lblLoopAPercent4
        '
        Me.lblLoopAPercent4.AutoSize = True
        Me.lblLoopAPercent4.Location = New System.Drawing.Point(355, 53)
        Me.lblLoopAPercent4.Name = "lblLoopAPercent4"
        Me.lblLoopAPercent4.Size = New System.Drawing.Size(15, 13)
        Me.lblLoopAPercent4.TabIndex = 13
        Me.lblLoopAPercent4.Text = "%"
        '
        'nudLoopAOffsetPh4
        '
        Me.nudLoopAOffsetPh4.DecimalPlaces = 4
        Me.nudLoopAOffsetPh4.Location = New System.Drawing.Point(287, 50)
        Me.nudLoopAOffsetPh4.Maximum = New Decimal(New Integer() {234375, 0, 0, 262144})
        Me.nudLoopAOffsetPh4.Minimum = New Decimal(New Integer() {25, 0, 0, -2147483648})
        Me.nudLoopAOffsetPh4.Name = "nudLoopAOffsetPh4"
        Me.nudLoopAOffsetPh4.Size = New System.Drawing.Size(65, 20)
        Me.nudLoopAOffsetPh4.TabIndex = 12
        Me.nudLoopAOffsetPh4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAPh3
        '
        Me.lblLoopAPh3.AutoSize = True
        Me.lblLoopAPh3.Location = New System.Drawing.Point(209, 33)
        Me.lblLoopAPh3.Name = "lblLoopAPh3"
        Me.lblLoopAPh3.Size = New System.Drawing.Size(26, 13)
        Me.lblLoopAPh3.TabIndex = 11
        Me.lblLoopAPh3.Text = "Ph3"
        '
        'lblLoopAPercent3
        '
        Me.lblLoopAPercent3.AutoSize = True
        Me.lblLoopAPercent3.Location = New System.Drawing.Point(267, 53)
        Me.lblLoopAPercent3.Name = "lblLoopAPercent3"
        Me.lblLoopAPercent3.Size = New System.Drawing.Size(15, 13)
        Me.lblLoopAPercent3.TabIndex = 10
        Me.lblLoopAPercent3.Text = "%"
        '
        'nudLoopAOffsetPh3
        '
        Me.nudLoopAOffsetPh3.DecimalPlaces = 4
        Me.nudLoopAOffsetPh3.Location = New System.Drawing.Point(199, 50)
        Me.nudLoopAOffsetPh3.Maximum = New Decimal(New Integer() {234375, 0, 0, 262144})
        Me.nudLoopAOffsetPh3.Minimum = New Decimal(New Integer() {25, 0, 0, -2147483648})
        Me.nudLoopAOffsetPh3.Name = "nudLoopAOffsetPh3"
        Me.nudLoopAOffsetPh3.Size = New System.Drawing.Size(65, 20)
        Me.nudLoopAOffsetPh3.TabIndex = 9
        Me.nudLoopAOffsetPh3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAPercent2
        '
        Me.lblLoopAPercent2.AutoSize = True
        Me.lblLoopAPercent2.Location = New System.Drawing.Point(179, 53)
        Me.lblLoopAPercent2.Name = "lblLoopAPercent2"
        Me.lblLoopAPercent2.Size = New System.Drawing.Size(15, 13)
        Me.lblLoopAPercent2.TabIndex = 7
        Me.lblLoopAPercent2.Text = "%"
        '
        'txtLoopAOffsetPh1
        '
        Me.txtLoopAOffsetPh1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAOffsetPh1.Enabled = False
        Me.txtLoopAOffsetPh1.Location = New System.Drawing.Point(7, 50)
        Me.txtLoopAOffsetPh1.Name = "txtLoopAOffsetPh1"
        Me.txtLoopAOffsetPh1.Size = New System.Drawing.Size(65, 20)
        Me.txtLoopAOffsetPh1.TabIndex = 6
        Me.txtLoopAOffsetPh1.Text = "0"
        Me.txtLoopAOffsetPh1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(29, 32)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(26, 13)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "Ph1"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(74, 53)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(15, 13)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "%"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Azure
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtLoopABW)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtLoopAZ1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.nudLoopAKi)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.nudLoopAKp)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(47, 140)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(258, 148)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Current Balance Compensator"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(208, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(26, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "kHz"
        '
        'txtLoopABW
        '
        Me.txtLoopABW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopABW.Enabled = False
        Me.txtLoopABW.Location = New System.Drawing.Point(159, 69)
        Me.txtLoopABW.Name = "txtLoopABW"
        Me.txtLoopABW.Size = New System.Drawing.Size(49, 20)
        Me.txtLoopABW.TabIndex = 8
        Me.txtLoopABW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(133, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "BW"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(93, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "kHz"
        '
        'txtLoopAZ1
        '
        Me.txtLoopAZ1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAZ1.Enabled = False
        Me.txtLoopAZ1.Location = New System.Drawing.Point(44, 69)
        Me.txtLoopAZ1.Name = "txtLoopAZ1"
        Me.txtLoopAZ1.Size = New System.Drawing.Size(49, 20)
        Me.txtLoopAZ1.TabIndex = 5
        Me.txtLoopAZ1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Z1"
        '
        'nudLoopAKi
        '
        Me.nudLoopAKi.Location = New System.Drawing.Point(159, 30)
        Me.nudLoopAKi.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAKi.Name = "nudLoopAKi"
        Me.nudLoopAKi.Size = New System.Drawing.Size(49, 20)
        Me.nudLoopAKi.TabIndex = 3
        Me.nudLoopAKi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(133, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Ki"
        '
        'nudLoopAKp
        '
        Me.nudLoopAKp.Location = New System.Drawing.Point(44, 30)
        Me.nudLoopAKp.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopAKp.Name = "nudLoopAKp"
        Me.nudLoopAKp.Size = New System.Drawing.Size(49, 20)
        Me.nudLoopAKp.TabIndex = 1
        Me.nudLoopAKp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Kp"
        '
        'tabLoopB
        '
        Me.tabLoopB.Controls.Add(Me.GroupBox5)
        Me.tabLoopB.Controls.Add(Me.GroupBox6)
        Me.tabLoopB.Controls.Add(Me.GroupBox2)
        Me.tabLoopB.Location = New System.Drawing.Point(4, 22)
        Me.tabLoopB.Name = "tabLoopB"
        Me.tabLoopB.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopB.Size = New System.Drawing.Size(741, 294)
        Me.tabLoopB.TabIndex = 1
        Me.tabLoopB.Text = "Loop B"
        Me.tabLoopB.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Azure
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.Label49)
        Me.GroupBox5.Controls.Add(Me.cboLoopBBlackTime)
        Me.GroupBox5.Controls.Add(Me.Label39)
        Me.GroupBox5.Controls.Add(Me.cboLoopBDetectionDuration)
        Me.GroupBox5.Controls.Add(Me.Label41)
        Me.GroupBox5.Controls.Add(Me.Label42)
        Me.GroupBox5.Controls.Add(Me.nudLoopBThreshold)
        Me.GroupBox5.Controls.Add(Me.Label45)
        Me.GroupBox5.Controls.Add(Me.txtLoopBBaseFsw)
        Me.GroupBox5.Controls.Add(Me.Label46)
        Me.GroupBox5.Controls.Add(Me.txtLoopBNewFswActual)
        Me.GroupBox5.Controls.Add(Me.nudLoopBNewFsw)
        Me.GroupBox5.Controls.Add(Me.Label47)
        Me.GroupBox5.Controls.Add(Me.nudLoopBIsenGainAdjust)
        Me.GroupBox5.Controls.Add(Me.Label48)
        Me.GroupBox5.Location = New System.Drawing.Point(342, 108)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(394, 166)
        Me.GroupBox5.TabIndex = 12
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Dynamic Frequency Control"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(77, 60)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(152, 13)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "Isen Gain Adjust for New Fsw"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label14.Visible = False
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(80, 86)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(149, 13)
        Me.Label49.TabIndex = 22
        Me.Label49.Text = "Current Imbalance Threshold"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopBBlackTime
        '
        Me.cboLoopBBlackTime.BackColor = System.Drawing.Color.White
        Me.cboLoopBBlackTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBBlackTime.FormattingEnabled = True
        Me.cboLoopBBlackTime.Items.AddRange(New Object() {"0 Fsw cycle", "1 Fsw cycle", "2 Fsw cycles", "3 Fsw cycles", "4 Fsw cycles", "5 Fsw cycles", "6 Fsw cycles", "7 Fsw cycles", "8 Fsw cycles", "9 Fsw cycles", "10 Fsw cycles", "11 Fsw cycles", "12 Fsw cycles", "13 Fsw cycles", "14 Fsw cycles", "15 Fsw cycles"})
        Me.cboLoopBBlackTime.Location = New System.Drawing.Point(256, 133)
        Me.cboLoopBBlackTime.Name = "cboLoopBBlackTime"
        Me.cboLoopBBlackTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBBlackTime.Size = New System.Drawing.Size(106, 21)
        Me.cboLoopBBlackTime.TabIndex = 20
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(4, 136)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(251, 13)
        Me.Label39.TabIndex = 21
        Me.Label39.Text = "Blank time for condition detector after Fsw change"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboLoopBDetectionDuration
        '
        Me.cboLoopBDetectionDuration.BackColor = System.Drawing.Color.White
        Me.cboLoopBDetectionDuration.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBDetectionDuration.FormattingEnabled = True
        Me.cboLoopBDetectionDuration.Items.AddRange(New Object() {"2 Fsw cycle", "3 Fsw cycles", "4 Fsw cycles", "5 Fsw cycles", "6 Fsw cycles", "7 Fsw cycles", "8 Fsw cycles", "9 Fsw cycles"})
        Me.cboLoopBDetectionDuration.Location = New System.Drawing.Point(231, 108)
        Me.cboLoopBDetectionDuration.Name = "cboLoopBDetectionDuration"
        Me.cboLoopBDetectionDuration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBDetectionDuration.Size = New System.Drawing.Size(89, 21)
        Me.cboLoopBDetectionDuration.TabIndex = 16
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(22, 112)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(207, 13)
        Me.Label41.TabIndex = 17
        Me.Label41.Text = "Current Imbalance Detection Duration"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(322, 85)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(14, 13)
        Me.Label42.TabIndex = 15
        Me.Label42.Text = "A"
        '
        'nudLoopBThreshold
        '
        Me.nudLoopBThreshold.DecimalPlaces = 4
        Me.nudLoopBThreshold.Location = New System.Drawing.Point(231, 82)
        Me.nudLoopBThreshold.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBThreshold.Name = "nudLoopBThreshold"
        Me.nudLoopBThreshold.Size = New System.Drawing.Size(89, 20)
        Me.nudLoopBThreshold.TabIndex = 13
        Me.nudLoopBThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(126, 33)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(26, 13)
        Me.Label45.TabIndex = 11
        Me.Label45.Text = "kHz"
        '
        'txtLoopBBaseFsw
        '
        Me.txtLoopBBaseFsw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBBaseFsw.Enabled = False
        Me.txtLoopBBaseFsw.Location = New System.Drawing.Point(77, 30)
        Me.txtLoopBBaseFsw.Name = "txtLoopBBaseFsw"
        Me.txtLoopBBaseFsw.Size = New System.Drawing.Size(49, 20)
        Me.txtLoopBBaseFsw.TabIndex = 10
        Me.txtLoopBBaseFsw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(339, 34)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(26, 13)
        Me.Label46.TabIndex = 9
        Me.Label46.Text = "kHz"
        '
        'txtLoopBNewFswActual
        '
        Me.txtLoopBNewFswActual.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBNewFswActual.Enabled = False
        Me.txtLoopBNewFswActual.Location = New System.Drawing.Point(288, 30)
        Me.txtLoopBNewFswActual.Name = "txtLoopBNewFswActual"
        Me.txtLoopBNewFswActual.Size = New System.Drawing.Size(49, 20)
        Me.txtLoopBNewFswActual.TabIndex = 5
        Me.txtLoopBNewFswActual.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBNewFsw
        '
        Me.nudLoopBNewFsw.Location = New System.Drawing.Point(231, 30)
        Me.nudLoopBNewFsw.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudLoopBNewFsw.Minimum = New Decimal(New Integer() {8, 0, 0, -2147483648})
        Me.nudLoopBNewFsw.Name = "nudLoopBNewFsw"
        Me.nudLoopBNewFsw.Size = New System.Drawing.Size(49, 20)
        Me.nudLoopBNewFsw.TabIndex = 3
        Me.nudLoopBNewFsw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(178, 33)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(51, 13)
        Me.Label47.TabIndex = 2
        Me.Label47.Text = "New Fsw"
        '
        'nudLoopBIsenGainAdjust
        '
        Me.nudLoopBIsenGainAdjust.Location = New System.Drawing.Point(231, 56)
        Me.nudLoopBIsenGainAdjust.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBIsenGainAdjust.Name = "nudLoopBIsenGainAdjust"
        Me.nudLoopBIsenGainAdjust.Size = New System.Drawing.Size(49, 20)
        Me.nudLoopBIsenGainAdjust.TabIndex = 1
        Me.nudLoopBIsenGainAdjust.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBIsenGainAdjust.Visible = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(22, 33)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(53, 13)
        Me.Label48.TabIndex = 0
        Me.Label48.Text = "Base Fsw"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Azure
        Me.GroupBox6.Controls.Add(Me.lblLoopBPh4)
        Me.GroupBox6.Controls.Add(Me.lblLoopBPercent4)
        Me.GroupBox6.Controls.Add(Me.nudLoopBOffsetPh4)
        Me.GroupBox6.Controls.Add(Me.lblLoopBPh3)
        Me.GroupBox6.Controls.Add(Me.lblLoopBPercent3)
        Me.GroupBox6.Controls.Add(Me.nudLoopBOffsetPh3)
        Me.GroupBox6.Controls.Add(Me.lblLoopBPh2)
        Me.GroupBox6.Controls.Add(Me.lblLoopBPercent2)
        Me.GroupBox6.Controls.Add(Me.txtLoopBOffsetPh1)
        Me.GroupBox6.Controls.Add(Me.nudLoopBOffsetPh2)
        Me.GroupBox6.Controls.Add(Me.Label63)
        Me.GroupBox6.Controls.Add(Me.Label64)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(730, 96)
        Me.GroupBox6.TabIndex = 11
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Adding Offset Current for Thermal Balance"
        '
        'lblLoopBPh4
        '
        Me.lblLoopBPh4.AutoSize = True
        Me.lblLoopBPh4.Location = New System.Drawing.Point(298, 33)
        Me.lblLoopBPh4.Name = "lblLoopBPh4"
        Me.lblLoopBPh4.Size = New System.Drawing.Size(26, 13)
        Me.lblLoopBPh4.TabIndex = 14
        Me.lblLoopBPh4.Text = "Ph4"
        '
        'lblLoopBPercent4
        '
        Me.lblLoopBPercent4.AutoSize = True
        Me.lblLoopBPercent4.Location = New System.Drawing.Point(355, 53)
        Me.lblLoopBPercent4.Name = "lblLoopBPercent4"
        Me.lblLoopBPercent4.Size = New System.Drawing.Size(15, 13)
        Me.lblLoopBPercent4.TabIndex = 13
        Me.lblLoopBPercent4.Text = "%"
        '
        'nudLoopBOffsetPh4
        '
        Me.nudLoopBOffsetPh4.DecimalPlaces = 4
        Me.nudLoopBOffsetPh4.Increment = New Decimal(New Integer() {15625, 0, 0, 262144})
        Me.nudLoopBOffsetPh4.Location = New System.Drawing.Point(287, 50)
        Me.nudLoopBOffsetPh4.Maximum = New Decimal(New Integer() {234375, 0, 0, 262144})
        Me.nudLoopBOffsetPh4.Minimum = New Decimal(New Integer() {25, 0, 0, -2147483648})
        Me.nudLoopBOffsetPh4.Name = "nudLoopBOffsetPh4"
        Me.nudLoopBOffsetPh4.Size = New System.Drawing.Size(65, 20)
        Me.nudLoopBOffsetPh4.TabIndex = 12
        Me.nudLoopBOffsetPh4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBPh3
        '
        Me.lblLoopBPh3.AutoSize = True
        Me.lblLoopBPh3.Location = New System.Drawing.Point(209, 33)
        Me.lblLoopBPh3.Name = "lblLoopBPh3"
        Me.lblLoopBPh3.Size = New System.Drawing.Size(26, 13)
        Me.lblLoopBPh3.TabIndex = 11
        Me.lblLoopBPh3.Text = "Ph3"
        '
        'lblLoopBPercent3
        '
        Me.lblLoopBPercent3.AutoSize = True
        Me.lblLoopBPercent3.Location = New System.Drawing.Point(267, 53)
        Me.lblLoopBPercent3.Name = "lblLoopBPercent3"
        Me.lblLoopBPercent3.Size = New System.Drawing.Size(15, 13)
        Me.lblLoopBPercent3.TabIndex = 10
        Me.lblLoopBPercent3.Text = "%"
        '
        'nudLoopBOffsetPh3
        '
        Me.nudLoopBOffsetPh3.DecimalPlaces = 4
        Me.nudLoopBOffsetPh3.Increment = New Decimal(New Integer() {15625, 0, 0, 262144})
        Me.nudLoopBOffsetPh3.Location = New System.Drawing.Point(199, 50)
        Me.nudLoopBOffsetPh3.Maximum = New Decimal(New Integer() {234375, 0, 0, 262144})
        Me.nudLoopBOffsetPh3.Minimum = New Decimal(New Integer() {25, 0, 0, -2147483648})
        Me.nudLoopBOffsetPh3.Name = "nudLoopBOffsetPh3"
        Me.nudLoopBOffsetPh3.Size = New System.Drawing.Size(65, 20)
        Me.nudLoopBOffsetPh3.TabIndex = 9
        Me.nudLoopBOffsetPh3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBPh2
        '
        Me.lblLoopBPh2.AutoSize = True
        Me.lblLoopBPh2.Location = New System.Drawing.Point(131, 32)
        Me.lblLoopBPh2.Name = "lblLoopBPh2"
        Me.lblLoopBPh2.Size = New System.Drawing.Size(26, 13)
        Me.lblLoopBPh2.TabIndex = 8
        Me.lblLoopBPh2.Text = "Ph2"
        '
        'lblLoopBPercent2
        '
        Me.lblLoopBPercent2.AutoSize = True
        Me.lblLoopBPercent2.Location = New System.Drawing.Point(179, 53)
        Me.lblLoopBPercent2.Name = "lblLoopBPercent2"
        Me.lblLoopBPercent2.Size = New System.Drawing.Size(15, 13)
        Me.lblLoopBPercent2.TabIndex = 7
        Me.lblLoopBPercent2.Text = "%"
        '
        'txtLoopBOffsetPh1
        '
        Me.txtLoopBOffsetPh1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBOffsetPh1.Enabled = False
        Me.txtLoopBOffsetPh1.Location = New System.Drawing.Point(7, 50)
        Me.txtLoopBOffsetPh1.Name = "txtLoopBOffsetPh1"
        Me.txtLoopBOffsetPh1.Size = New System.Drawing.Size(65, 20)
        Me.txtLoopBOffsetPh1.TabIndex = 6
        Me.txtLoopBOffsetPh1.Text = "0"
        Me.txtLoopBOffsetPh1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBOffsetPh2
        '
        Me.nudLoopBOffsetPh2.DecimalPlaces = 4
        Me.nudLoopBOffsetPh2.Increment = New Decimal(New Integer() {15625, 0, 0, 262144})
        Me.nudLoopBOffsetPh2.Location = New System.Drawing.Point(111, 50)
        Me.nudLoopBOffsetPh2.Maximum = New Decimal(New Integer() {234375, 0, 0, 262144})
        Me.nudLoopBOffsetPh2.Minimum = New Decimal(New Integer() {25, 0, 0, -2147483648})
        Me.nudLoopBOffsetPh2.Name = "nudLoopBOffsetPh2"
        Me.nudLoopBOffsetPh2.Size = New System.Drawing.Size(65, 20)
        Me.nudLoopBOffsetPh2.TabIndex = 3
        Me.nudLoopBOffsetPh2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(29, 32)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(26, 13)
        Me.Label63.TabIndex = 2
        Me.Label63.Text = "Ph1"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(74, 53)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(15, 13)
        Me.Label64.TabIndex = 0
        Me.Label64.Text = "%"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Azure
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtLoopBBW)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtLoopBZ1)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.nudLoopBKi)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.nudLoopBKp)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Location = New System.Drawing.Point(47, 140)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(252, 135)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Current Balance Compensator"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(208, 72)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(26, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "kHz"
        '
        'txtLoopBBW
        '
        Me.txtLoopBBW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBBW.Enabled = False
        Me.txtLoopBBW.Location = New System.Drawing.Point(159, 69)
        Me.txtLoopBBW.Name = "txtLoopBBW"
        Me.txtLoopBBW.Size = New System.Drawing.Size(49, 20)
        Me.txtLoopBBW.TabIndex = 8
        Me.txtLoopBBW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(133, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(25, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "BW"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(93, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(26, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "kHz"
        '
        'txtLoopBZ1
        '
        Me.txtLoopBZ1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBZ1.Enabled = False
        Me.txtLoopBZ1.Location = New System.Drawing.Point(44, 69)
        Me.txtLoopBZ1.Name = "txtLoopBZ1"
        Me.txtLoopBZ1.Size = New System.Drawing.Size(49, 20)
        Me.txtLoopBZ1.TabIndex = 5
        Me.txtLoopBZ1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(18, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(20, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Z1"
        '
        'nudLoopBKi
        '
        Me.nudLoopBKi.Location = New System.Drawing.Point(159, 30)
        Me.nudLoopBKi.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBKi.Name = "nudLoopBKi"
        Me.nudLoopBKi.Size = New System.Drawing.Size(49, 20)
        Me.nudLoopBKi.TabIndex = 3
        Me.nudLoopBKi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(133, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Ki"
        '
        'nudLoopBKp
        '
        Me.nudLoopBKp.Location = New System.Drawing.Point(44, 30)
        Me.nudLoopBKp.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBKp.Name = "nudLoopBKp"
        Me.nudLoopBKp.Size = New System.Drawing.Size(49, 20)
        Me.nudLoopBKp.TabIndex = 1
        Me.nudLoopBKp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(18, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(20, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Kp"
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Lucida Sans", 9.0!)
        Me.btnClose.Location = New System.Drawing.Point(541, 352)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Font = New System.Drawing.Font("Lucida Sans", 9.0!)
        Me.btnWrite.Location = New System.Drawing.Point(69, 352)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 7
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider1.ContainerControl = Me
        Me.ErrorProvider1.Icon = CType(resources.GetObject("ErrorProvider1.Icon"), System.Drawing.Icon)
        '
        'WarningProvider
        '
        Me.WarningProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.WarningProvider.ContainerControl = Me
        Me.WarningProvider.Icon = CType(resources.GetObject("WarningProvider.Icon"), System.Drawing.Icon)
        '
        'tmrErrorProvider
        '
        Me.tmrErrorProvider.Interval = 500
        '
        'errWriteButton
        '
        Me.errWriteButton.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errWriteButton.ContainerControl = Me
        Me.errWriteButton.Icon = CType(resources.GetObject("errWriteButton.Icon"), System.Drawing.Icon)
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(269, 352)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 61
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp.BackgroundImage = My.Resources.Resources.HelpFileIcon
        Me.btnHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnHelp.FlatAppearance.BorderSize = 0
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Location = New System.Drawing.Point(674, 345)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(39, 34)
        Me.btnHelp.TabIndex = 893
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'SequoiaCurrentBalance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(760, 398)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "SequoiaCurrentBalance"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SequoiaCurrentBalance"
        Me.tbcTopLevel.ResumeLayout(False)
        Me.tabLoopA.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nudLoopAThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopANewFsw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAIsenGainAdjust, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudLoopAOffsetPh2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAOffsetPh8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAOffsetPh7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAOffsetPh6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAOffsetPh5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAOffsetPh4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAOffsetPh3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudLoopAKi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopAKp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopB.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.nudLoopBThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBNewFsw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBIsenGainAdjust, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.nudLoopBOffsetPh4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBOffsetPh3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBOffsetPh2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudLoopBKi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBKp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbcTopLevel As System.Windows.Forms.TabControl
    Friend WithEvents tabLoopA As System.Windows.Forms.TabPage
    Friend WithEvents tabLoopB As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtLoopABW As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLoopAZ1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAKi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAKp As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBBW As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBZ1 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBKi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBKp As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAThreshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtLoopABaseFsw As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtLoopANewFswActual As System.Windows.Forms.TextBox
    Friend WithEvents nudLoopANewFsw As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAIsenGainAdjust As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLoopAPh8 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAPercent8 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAOffsetPh8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAPh7 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAPercent7 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAOffsetPh7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAPh6 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAPercent6 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAOffsetPh6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAPh5 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAPercent5 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAOffsetPh5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAPh4 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAPercent4 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAOffsetPh4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAPh3 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAPercent3 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAOffsetPh3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAPercent2 As System.Windows.Forms.Label
    Friend WithEvents txtLoopAOffsetPh1 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cboLoopABlackTime As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents cboLoopADetectionDuration As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cboLoopBBlackTime As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents cboLoopBDetectionDuration As System.Windows.Forms.ComboBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBThreshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBBaseFsw As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBNewFswActual As System.Windows.Forms.TextBox
    Friend WithEvents nudLoopBNewFsw As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBIsenGainAdjust As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLoopBPh4 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBPercent4 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBOffsetPh4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBPh3 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBPercent3 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBOffsetPh3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBPh2 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBPercent2 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBOffsetPh1 As System.Windows.Forms.TextBox
    Friend WithEvents nudLoopBOffsetPh2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAPh2 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAOffsetPh2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnHelp As System.Windows.Forms.Button
End Class
