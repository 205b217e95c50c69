<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SierraBOnOffSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SierraBOnOffSettings))
        Me.tbcTopLevel = New System.Windows.Forms.TabControl()
        Me.tabLoopA = New System.Windows.Forms.TabPage()
        Me.cboLoopAVRReadyAssertFor = New System.Windows.Forms.ComboBox()
        Me.lblLoopAVRReadyAssertFor = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtLoopATurnOffDelay = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grpLoopACommandedShutdownResponse = New System.Windows.Forms.GroupBox()
        Me.radLoopAProgrammedShutdown = New System.Windows.Forms.RadioButton()
        Me.radLoopAHiZShutdown = New System.Windows.Forms.RadioButton()
        Me.lblLoopAShutdownRateUnit = New System.Windows.Forms.Label()
        Me.txtLoopAShutdownRate = New System.Windows.Forms.TextBox()
        Me.nudLoopATurnOffDelay = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopAShutdownRate = New System.Windows.Forms.Label()
        Me.lblLoopATurnOffDelay = New System.Windows.Forms.Label()
        Me.grpTurnOn = New System.Windows.Forms.GroupBox()
        Me.cboLoopARateOption = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLoopATurnOnDelay = New System.Windows.Forms.TextBox()
        Me.lblLoopAUsingUnit = New System.Windows.Forms.Label()
        Me.txtLoopAUsing = New System.Windows.Forms.TextBox()
        Me.lblLoopAUsing = New System.Windows.Forms.Label()
        Me.chkLoopAOutenActiveHi = New System.Windows.Forms.CheckBox()
        Me.LoopAStartUpRateUnit = New System.Windows.Forms.Label()
        Me.txtLoopAStartUpRate = New System.Windows.Forms.TextBox()
        Me.lblLoopAStartUpRate = New System.Windows.Forms.Label()
        Me.nudLoopAStartUpShutdownRateIndex = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopATurnOnDelay = New System.Windows.Forms.NumericUpDown()
        Me.lblTurnOnDelayUnit = New System.Windows.Forms.Label()
        Me.lblLoopAStartUpShutdownRateIndex = New System.Windows.Forms.Label()
        Me.lblLoopATurnOnDelay = New System.Windows.Forms.Label()
        Me.cboLoopAStartupRate = New System.Windows.Forms.ComboBox()
        Me.lblLoopAStartupRateSelection = New System.Windows.Forms.Label()
        Me.cboLoopAVRReadyAssertAt = New System.Windows.Forms.ComboBox()
        Me.lblLoopAVRReadyAssertAt = New System.Windows.Forms.Label()
        Me.tabLoopB = New System.Windows.Forms.TabPage()
        Me.grpLoopBTurnOff = New System.Windows.Forms.GroupBox()
        Me.txtLoopBTurnOffDelay = New System.Windows.Forms.TextBox()
        Me.grpLoopBCommandedShutdownResponse = New System.Windows.Forms.GroupBox()
        Me.radLoopBProgrammedShutdown = New System.Windows.Forms.RadioButton()
        Me.radLoopBHiZShutdown = New System.Windows.Forms.RadioButton()
        Me.lblLoopBTurnOffDelayUnit = New System.Windows.Forms.Label()
        Me.lblLoopBShutdownRateUnit = New System.Windows.Forms.Label()
        Me.txtLoopBShutdownRate = New System.Windows.Forms.TextBox()
        Me.nudLoopBTurnOffDelay = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBShutdownRate = New System.Windows.Forms.Label()
        Me.lblLoopBTurnOffDelay = New System.Windows.Forms.Label()
        Me.grpLoopBTurnOn = New System.Windows.Forms.GroupBox()
        Me.cboLoopBRateOption = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtLoopBTurnOnDelay = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblLoopBUsingUnit = New System.Windows.Forms.Label()
        Me.txtLoopBUsing = New System.Windows.Forms.TextBox()
        Me.lblLoopBUsing = New System.Windows.Forms.Label()
        Me.chkLoopBOutenActiveHi = New System.Windows.Forms.CheckBox()
        Me.LoopBStartUpRateUnit = New System.Windows.Forms.Label()
        Me.txtLoopBStartUpRate = New System.Windows.Forms.TextBox()
        Me.lblLoopBStartUpRate = New System.Windows.Forms.Label()
        Me.nudLoopBStartUpShutdownRateIndex = New System.Windows.Forms.NumericUpDown()
        Me.nudLoopBTurnOnDelay = New System.Windows.Forms.NumericUpDown()
        Me.lblLoopBStartUpShutdownRateIndex = New System.Windows.Forms.Label()
        Me.lblLoopBTurnOnDelay = New System.Windows.Forms.Label()
        Me.cboLoopBStartupRate = New System.Windows.Forms.ComboBox()
        Me.lblLoopBStartupRateSelection = New System.Windows.Forms.Label()
        Me.lblVRShutdownOnFault = New System.Windows.Forms.Label()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.cboVRShutdownOnFault = New System.Windows.Forms.ComboBox()
        Me.nudConfigDelay = New System.Windows.Forms.NumericUpDown()
        Me.lblConfigDelayUnit = New System.Windows.Forms.Label()
        Me.lblConfigDelay = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnPMBus = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.tbcTopLevel.SuspendLayout()
        Me.tabLoopA.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpLoopACommandedShutdownResponse.SuspendLayout()
        CType(Me.nudLoopATurnOffDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTurnOn.SuspendLayout()
        CType(Me.nudLoopAStartUpShutdownRateIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopATurnOnDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLoopB.SuspendLayout()
        Me.grpLoopBTurnOff.SuspendLayout()
        Me.grpLoopBCommandedShutdownResponse.SuspendLayout()
        CType(Me.nudLoopBTurnOffDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopBTurnOn.SuspendLayout()
        CType(Me.nudLoopBStartUpShutdownRateIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLoopBTurnOnDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudConfigDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbcTopLevel
        '
        Me.tbcTopLevel.Controls.Add(Me.tabLoopA)
        Me.tbcTopLevel.Controls.Add(Me.tabLoopB)
        Me.tbcTopLevel.Location = New System.Drawing.Point(3, 73)
        Me.tbcTopLevel.Name = "tbcTopLevel"
        Me.tbcTopLevel.SelectedIndex = 0
        Me.tbcTopLevel.Size = New System.Drawing.Size(633, 375)
        Me.tbcTopLevel.TabIndex = 0
        '
        'tabLoopA
        '
        Me.tabLoopA.BackColor = System.Drawing.Color.Azure
        Me.tabLoopA.Controls.Add(Me.cboLoopAVRReadyAssertFor)
        Me.tabLoopA.Controls.Add(Me.lblLoopAVRReadyAssertFor)
        Me.tabLoopA.Controls.Add(Me.GroupBox1)
        Me.tabLoopA.Controls.Add(Me.grpTurnOn)
        Me.tabLoopA.Controls.Add(Me.cboLoopAVRReadyAssertAt)
        Me.tabLoopA.Controls.Add(Me.lblLoopAVRReadyAssertAt)
        Me.tabLoopA.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabLoopA.ForeColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.tabLoopA.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopA.Name = "tabLoopA"
        Me.tabLoopA.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopA.Size = New System.Drawing.Size(625, 347)
        Me.tabLoopA.TabIndex = 0
        Me.tabLoopA.Text = "Loop A"
        '
        'cboLoopAVRReadyAssertFor
        '
        Me.cboLoopAVRReadyAssertFor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVRReadyAssertFor.FormattingEnabled = True
        Me.cboLoopAVRReadyAssertFor.Items.AddRange(New Object() {"Loop A Only", "All Active Loop"})
        Me.cboLoopAVRReadyAssertFor.Location = New System.Drawing.Point(363, 302)
        Me.cboLoopAVRReadyAssertFor.Name = "cboLoopAVRReadyAssertFor"
        Me.cboLoopAVRReadyAssertFor.Size = New System.Drawing.Size(185, 23)
        Me.cboLoopAVRReadyAssertFor.TabIndex = 28
        '
        'lblLoopAVRReadyAssertFor
        '
        Me.lblLoopAVRReadyAssertFor.AutoSize = True
        Me.lblLoopAVRReadyAssertFor.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAVRReadyAssertFor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAVRReadyAssertFor.Location = New System.Drawing.Point(360, 284)
        Me.lblLoopAVRReadyAssertFor.Name = "lblLoopAVRReadyAssertFor"
        Me.lblLoopAVRReadyAssertFor.Size = New System.Drawing.Size(136, 15)
        Me.lblLoopAVRReadyAssertFor.TabIndex = 27
        Me.lblLoopAVRReadyAssertFor.Text = "VR_READY Asserts for"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtLoopATurnOffDelay)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.grpLoopACommandedShutdownResponse)
        Me.GroupBox1.Controls.Add(Me.lblLoopAShutdownRateUnit)
        Me.GroupBox1.Controls.Add(Me.txtLoopAShutdownRate)
        Me.GroupBox1.Controls.Add(Me.nudLoopATurnOffDelay)
        Me.GroupBox1.Controls.Add(Me.lblLoopAShutdownRate)
        Me.GroupBox1.Controls.Add(Me.lblLoopATurnOffDelay)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(329, 17)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(290, 200)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Turn Off"
        '
        'txtLoopATurnOffDelay
        '
        Me.txtLoopATurnOffDelay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopATurnOffDelay.Enabled = False
        Me.txtLoopATurnOffDelay.Location = New System.Drawing.Point(184, 29)
        Me.txtLoopATurnOffDelay.Name = "txtLoopATurnOffDelay"
        Me.txtLoopATurnOffDelay.Size = New System.Drawing.Size(61, 22)
        Me.txtLoopATurnOffDelay.TabIndex = 32
        Me.txtLoopATurnOffDelay.Text = "0"
        Me.txtLoopATurnOffDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(247, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 15)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "ms"
        '
        'grpLoopACommandedShutdownResponse
        '
        Me.grpLoopACommandedShutdownResponse.Controls.Add(Me.radLoopAProgrammedShutdown)
        Me.grpLoopACommandedShutdownResponse.Controls.Add(Me.radLoopAHiZShutdown)
        Me.grpLoopACommandedShutdownResponse.ForeColor = System.Drawing.Color.Blue
        Me.grpLoopACommandedShutdownResponse.Location = New System.Drawing.Point(19, 94)
        Me.grpLoopACommandedShutdownResponse.Name = "grpLoopACommandedShutdownResponse"
        Me.grpLoopACommandedShutdownResponse.Size = New System.Drawing.Size(240, 87)
        Me.grpLoopACommandedShutdownResponse.TabIndex = 28
        Me.grpLoopACommandedShutdownResponse.TabStop = False
        Me.grpLoopACommandedShutdownResponse.Text = "Commanded Shutdown Response"
        '
        'radLoopAProgrammedShutdown
        '
        Me.radLoopAProgrammedShutdown.AutoSize = True
        Me.radLoopAProgrammedShutdown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radLoopAProgrammedShutdown.Location = New System.Drawing.Point(41, 52)
        Me.radLoopAProgrammedShutdown.Name = "radLoopAProgrammedShutdown"
        Me.radLoopAProgrammedShutdown.Size = New System.Drawing.Size(163, 19)
        Me.radLoopAProgrammedShutdown.TabIndex = 1
        Me.radLoopAProgrammedShutdown.TabStop = True
        Me.radLoopAProgrammedShutdown.Text = "Programmed Shutdown"
        Me.radLoopAProgrammedShutdown.UseVisualStyleBackColor = True
        '
        'radLoopAHiZShutdown
        '
        Me.radLoopAHiZShutdown.AutoSize = True
        Me.radLoopAHiZShutdown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radLoopAHiZShutdown.Location = New System.Drawing.Point(41, 27)
        Me.radLoopAHiZShutdown.Name = "radLoopAHiZShutdown"
        Me.radLoopAHiZShutdown.Size = New System.Drawing.Size(112, 19)
        Me.radLoopAHiZShutdown.TabIndex = 0
        Me.radLoopAHiZShutdown.TabStop = True
        Me.radLoopAHiZShutdown.Text = "Hi-Z Shutdown"
        Me.radLoopAHiZShutdown.UseVisualStyleBackColor = True
        '
        'lblLoopAShutdownRateUnit
        '
        Me.lblLoopAShutdownRateUnit.AutoSize = True
        Me.lblLoopAShutdownRateUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAShutdownRateUnit.Location = New System.Drawing.Point(197, 62)
        Me.lblLoopAShutdownRateUnit.Name = "lblLoopAShutdownRateUnit"
        Me.lblLoopAShutdownRateUnit.Size = New System.Drawing.Size(46, 15)
        Me.lblLoopAShutdownRateUnit.TabIndex = 27
        Me.lblLoopAShutdownRateUnit.Text = "mV/us"
        '
        'txtLoopAShutdownRate
        '
        Me.txtLoopAShutdownRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAShutdownRate.Enabled = False
        Me.txtLoopAShutdownRate.Location = New System.Drawing.Point(121, 59)
        Me.txtLoopAShutdownRate.Name = "txtLoopAShutdownRate"
        Me.txtLoopAShutdownRate.Size = New System.Drawing.Size(73, 22)
        Me.txtLoopAShutdownRate.TabIndex = 26
        Me.txtLoopAShutdownRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopATurnOffDelay
        '
        Me.nudLoopATurnOffDelay.Location = New System.Drawing.Point(121, 29)
        Me.nudLoopATurnOffDelay.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopATurnOffDelay.Name = "nudLoopATurnOffDelay"
        Me.nudLoopATurnOffDelay.Size = New System.Drawing.Size(57, 22)
        Me.nudLoopATurnOffDelay.TabIndex = 12
        Me.nudLoopATurnOffDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopATurnOffDelay.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        '
        'lblLoopAShutdownRate
        '
        Me.lblLoopAShutdownRate.AutoSize = True
        Me.lblLoopAShutdownRate.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAShutdownRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAShutdownRate.Location = New System.Drawing.Point(21, 63)
        Me.lblLoopAShutdownRate.Name = "lblLoopAShutdownRate"
        Me.lblLoopAShutdownRate.Size = New System.Drawing.Size(98, 15)
        Me.lblLoopAShutdownRate.TabIndex = 12
        Me.lblLoopAShutdownRate.Text = "Shutdown Rate"
        '
        'lblLoopATurnOffDelay
        '
        Me.lblLoopATurnOffDelay.AutoSize = True
        Me.lblLoopATurnOffDelay.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopATurnOffDelay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopATurnOffDelay.Location = New System.Drawing.Point(29, 33)
        Me.lblLoopATurnOffDelay.Name = "lblLoopATurnOffDelay"
        Me.lblLoopATurnOffDelay.Size = New System.Drawing.Size(90, 15)
        Me.lblLoopATurnOffDelay.TabIndex = 9
        Me.lblLoopATurnOffDelay.Text = "Turn Off Delay"
        '
        'grpTurnOn
        '
        Me.grpTurnOn.Controls.Add(Me.cboLoopARateOption)
        Me.grpTurnOn.Controls.Add(Me.Label2)
        Me.grpTurnOn.Controls.Add(Me.txtLoopATurnOnDelay)
        Me.grpTurnOn.Controls.Add(Me.lblLoopAUsingUnit)
        Me.grpTurnOn.Controls.Add(Me.txtLoopAUsing)
        Me.grpTurnOn.Controls.Add(Me.lblLoopAUsing)
        Me.grpTurnOn.Controls.Add(Me.chkLoopAOutenActiveHi)
        Me.grpTurnOn.Controls.Add(Me.LoopAStartUpRateUnit)
        Me.grpTurnOn.Controls.Add(Me.txtLoopAStartUpRate)
        Me.grpTurnOn.Controls.Add(Me.lblLoopAStartUpRate)
        Me.grpTurnOn.Controls.Add(Me.nudLoopAStartUpShutdownRateIndex)
        Me.grpTurnOn.Controls.Add(Me.nudLoopATurnOnDelay)
        Me.grpTurnOn.Controls.Add(Me.lblTurnOnDelayUnit)
        Me.grpTurnOn.Controls.Add(Me.lblLoopAStartUpShutdownRateIndex)
        Me.grpTurnOn.Controls.Add(Me.lblLoopATurnOnDelay)
        Me.grpTurnOn.Controls.Add(Me.cboLoopAStartupRate)
        Me.grpTurnOn.Controls.Add(Me.lblLoopAStartupRateSelection)
        Me.grpTurnOn.ForeColor = System.Drawing.Color.Blue
        Me.grpTurnOn.Location = New System.Drawing.Point(11, 17)
        Me.grpTurnOn.Name = "grpTurnOn"
        Me.grpTurnOn.Size = New System.Drawing.Size(312, 324)
        Me.grpTurnOn.TabIndex = 16
        Me.grpTurnOn.TabStop = False
        Me.grpTurnOn.Text = "Turn On"
        '
        'cboLoopARateOption
        '
        Me.cboLoopARateOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopARateOption.FormattingEnabled = True
        Me.cboLoopARateOption.Items.AddRange(New Object() {"Follow SR slow setting", "Programmable"})
        Me.cboLoopARateOption.Location = New System.Drawing.Point(77, 83)
        Me.cboLoopARateOption.Name = "cboLoopARateOption"
        Me.cboLoopARateOption.Size = New System.Drawing.Size(185, 23)
        Me.cboLoopARateOption.TabIndex = 28
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(74, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(195, 15)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Start-up/Shutdown Rate Option"
        '
        'txtLoopATurnOnDelay
        '
        Me.txtLoopATurnOnDelay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopATurnOnDelay.Enabled = False
        Me.txtLoopATurnOnDelay.Location = New System.Drawing.Point(169, 29)
        Me.txtLoopATurnOnDelay.Name = "txtLoopATurnOnDelay"
        Me.txtLoopATurnOnDelay.Size = New System.Drawing.Size(61, 22)
        Me.txtLoopATurnOnDelay.TabIndex = 26
        Me.txtLoopATurnOnDelay.Text = "0"
        Me.txtLoopATurnOnDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAUsingUnit
        '
        Me.lblLoopAUsingUnit.AutoSize = True
        Me.lblLoopAUsingUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAUsingUnit.Location = New System.Drawing.Point(207, 299)
        Me.lblLoopAUsingUnit.Name = "lblLoopAUsingUnit"
        Me.lblLoopAUsingUnit.Size = New System.Drawing.Size(25, 15)
        Me.lblLoopAUsingUnit.TabIndex = 25
        Me.lblLoopAUsingUnit.Text = "pin"
        '
        'txtLoopAUsing
        '
        Me.txtLoopAUsing.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAUsing.Enabled = False
        Me.txtLoopAUsing.Location = New System.Drawing.Point(122, 296)
        Me.txtLoopAUsing.Name = "txtLoopAUsing"
        Me.txtLoopAUsing.Size = New System.Drawing.Size(83, 22)
        Me.txtLoopAUsing.TabIndex = 24
        Me.txtLoopAUsing.Text = "Not Used"
        Me.txtLoopAUsing.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAUsing
        '
        Me.lblLoopAUsing.AutoSize = True
        Me.lblLoopAUsing.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAUsing.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAUsing.Location = New System.Drawing.Point(81, 299)
        Me.lblLoopAUsing.Name = "lblLoopAUsing"
        Me.lblLoopAUsing.Size = New System.Drawing.Size(39, 15)
        Me.lblLoopAUsing.TabIndex = 23
        Me.lblLoopAUsing.Text = "Using"
        '
        'chkLoopAOutenActiveHi
        '
        Me.chkLoopAOutenActiveHi.AutoSize = True
        Me.chkLoopAOutenActiveHi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopAOutenActiveHi.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopAOutenActiveHi.Location = New System.Drawing.Point(84, 271)
        Me.chkLoopAOutenActiveHi.Name = "chkLoopAOutenActiveHi"
        Me.chkLoopAOutenActiveHi.Size = New System.Drawing.Size(132, 19)
        Me.chkLoopAOutenActiveHi.TabIndex = 22
        Me.chkLoopAOutenActiveHi.Text = "OUTEN Active Hi"
        Me.chkLoopAOutenActiveHi.UseVisualStyleBackColor = True
        '
        'LoopAStartUpRateUnit
        '
        Me.LoopAStartUpRateUnit.AutoSize = True
        Me.LoopAStartUpRateUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LoopAStartUpRateUnit.Location = New System.Drawing.Point(218, 237)
        Me.LoopAStartUpRateUnit.Name = "LoopAStartUpRateUnit"
        Me.LoopAStartUpRateUnit.Size = New System.Drawing.Size(46, 15)
        Me.LoopAStartUpRateUnit.TabIndex = 21
        Me.LoopAStartUpRateUnit.Text = "mV/us"
        '
        'txtLoopAStartUpRate
        '
        Me.txtLoopAStartUpRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAStartUpRate.Enabled = False
        Me.txtLoopAStartUpRate.Location = New System.Drawing.Point(139, 233)
        Me.txtLoopAStartUpRate.Name = "txtLoopAStartUpRate"
        Me.txtLoopAStartUpRate.Size = New System.Drawing.Size(77, 22)
        Me.txtLoopAStartUpRate.TabIndex = 20
        Me.txtLoopAStartUpRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopAStartUpRate
        '
        Me.lblLoopAStartUpRate.AutoSize = True
        Me.lblLoopAStartUpRate.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAStartUpRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAStartUpRate.Location = New System.Drawing.Point(52, 236)
        Me.lblLoopAStartUpRate.Name = "lblLoopAStartUpRate"
        Me.lblLoopAStartUpRate.Size = New System.Drawing.Size(85, 15)
        Me.lblLoopAStartUpRate.TabIndex = 19
        Me.lblLoopAStartUpRate.Text = "Start-up Rate"
        '
        'nudLoopAStartUpShutdownRateIndex
        '
        Me.nudLoopAStartUpShutdownRateIndex.Location = New System.Drawing.Point(214, 124)
        Me.nudLoopAStartUpShutdownRateIndex.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.nudLoopAStartUpShutdownRateIndex.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopAStartUpShutdownRateIndex.Name = "nudLoopAStartUpShutdownRateIndex"
        Me.nudLoopAStartUpShutdownRateIndex.Size = New System.Drawing.Size(58, 22)
        Me.nudLoopAStartUpShutdownRateIndex.TabIndex = 13
        Me.nudLoopAStartUpShutdownRateIndex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopAStartUpShutdownRateIndex.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudLoopATurnOnDelay
        '
        Me.nudLoopATurnOnDelay.Location = New System.Drawing.Point(105, 29)
        Me.nudLoopATurnOnDelay.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopATurnOnDelay.Name = "nudLoopATurnOnDelay"
        Me.nudLoopATurnOnDelay.Size = New System.Drawing.Size(58, 22)
        Me.nudLoopATurnOnDelay.TabIndex = 12
        Me.nudLoopATurnOnDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopATurnOnDelay.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        '
        'lblTurnOnDelayUnit
        '
        Me.lblTurnOnDelayUnit.AutoSize = True
        Me.lblTurnOnDelayUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTurnOnDelayUnit.Location = New System.Drawing.Point(233, 32)
        Me.lblTurnOnDelayUnit.Name = "lblTurnOnDelayUnit"
        Me.lblTurnOnDelayUnit.Size = New System.Drawing.Size(24, 15)
        Me.lblTurnOnDelayUnit.TabIndex = 18
        Me.lblTurnOnDelayUnit.Text = "ms"
        '
        'lblLoopAStartUpShutdownRateIndex
        '
        Me.lblLoopAStartUpShutdownRateIndex.AutoSize = True
        Me.lblLoopAStartUpShutdownRateIndex.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAStartUpShutdownRateIndex.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAStartUpShutdownRateIndex.Location = New System.Drawing.Point(24, 128)
        Me.lblLoopAStartUpShutdownRateIndex.Name = "lblLoopAStartUpShutdownRateIndex"
        Me.lblLoopAStartUpShutdownRateIndex.Size = New System.Drawing.Size(187, 15)
        Me.lblLoopAStartUpShutdownRateIndex.TabIndex = 12
        Me.lblLoopAStartUpShutdownRateIndex.Text = "Start-up/Shutdown Rate Index"
        '
        'lblLoopATurnOnDelay
        '
        Me.lblLoopATurnOnDelay.AutoSize = True
        Me.lblLoopATurnOnDelay.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopATurnOnDelay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopATurnOnDelay.Location = New System.Drawing.Point(14, 33)
        Me.lblLoopATurnOnDelay.Name = "lblLoopATurnOnDelay"
        Me.lblLoopATurnOnDelay.Size = New System.Drawing.Size(89, 15)
        Me.lblLoopATurnOnDelay.TabIndex = 9
        Me.lblLoopATurnOnDelay.Text = "Turn On Delay"
        '
        'cboLoopAStartupRate
        '
        Me.cboLoopAStartupRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAStartupRate.FormattingEnabled = True
        Me.cboLoopAStartupRate.Items.AddRange(New Object() {"Start-up/Shutdown rate index", "1/2 of Start-up/Shutdown rate index", "1/4 of Start-up/Shutdown rate index", "1/8 of Start-up/Shutdown rate index", "1/16 of Start-up/Shutdown rate index", "1/32 of Start-up/Shutdown rate index", "1/64 of Start-up/Shutdown rate index"})
        Me.cboLoopAStartupRate.Location = New System.Drawing.Point(23, 177)
        Me.cboLoopAStartupRate.Name = "cboLoopAStartupRate"
        Me.cboLoopAStartupRate.Size = New System.Drawing.Size(269, 23)
        Me.cboLoopAStartupRate.TabIndex = 11
        '
        'lblLoopAStartupRateSelection
        '
        Me.lblLoopAStartupRateSelection.AutoSize = True
        Me.lblLoopAStartupRateSelection.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAStartupRateSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAStartupRateSelection.Location = New System.Drawing.Point(20, 159)
        Me.lblLoopAStartupRateSelection.Name = "lblLoopAStartupRateSelection"
        Me.lblLoopAStartupRateSelection.Size = New System.Drawing.Size(143, 15)
        Me.lblLoopAStartupRateSelection.TabIndex = 2
        Me.lblLoopAStartupRateSelection.Text = "Start-up Rate Selection"
        '
        'cboLoopAVRReadyAssertAt
        '
        Me.cboLoopAVRReadyAssertAt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVRReadyAssertAt.FormattingEnabled = True
        Me.cboLoopAVRReadyAssertAt.Items.AddRange(New Object() {"After Soft Start", "Beginning of Soft Start"})
        Me.cboLoopAVRReadyAssertAt.Location = New System.Drawing.Point(363, 246)
        Me.cboLoopAVRReadyAssertAt.Name = "cboLoopAVRReadyAssertAt"
        Me.cboLoopAVRReadyAssertAt.Size = New System.Drawing.Size(185, 23)
        Me.cboLoopAVRReadyAssertAt.TabIndex = 11
        '
        'lblLoopAVRReadyAssertAt
        '
        Me.lblLoopAVRReadyAssertAt.AutoSize = True
        Me.lblLoopAVRReadyAssertAt.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopAVRReadyAssertAt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopAVRReadyAssertAt.Location = New System.Drawing.Point(360, 228)
        Me.lblLoopAVRReadyAssertAt.Name = "lblLoopAVRReadyAssertAt"
        Me.lblLoopAVRReadyAssertAt.Size = New System.Drawing.Size(132, 15)
        Me.lblLoopAVRReadyAssertAt.TabIndex = 2
        Me.lblLoopAVRReadyAssertAt.Text = "VR_READY Asserts at"
        '
        'tabLoopB
        '
        Me.tabLoopB.BackColor = System.Drawing.Color.Azure
        Me.tabLoopB.Controls.Add(Me.grpLoopBTurnOff)
        Me.tabLoopB.Controls.Add(Me.grpLoopBTurnOn)
        Me.tabLoopB.ForeColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.tabLoopB.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopB.Name = "tabLoopB"
        Me.tabLoopB.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopB.Size = New System.Drawing.Size(625, 347)
        Me.tabLoopB.TabIndex = 1
        Me.tabLoopB.Text = "Loop B"
        '
        'grpLoopBTurnOff
        '
        Me.grpLoopBTurnOff.BackColor = System.Drawing.Color.Azure
        Me.grpLoopBTurnOff.Controls.Add(Me.txtLoopBTurnOffDelay)
        Me.grpLoopBTurnOff.Controls.Add(Me.grpLoopBCommandedShutdownResponse)
        Me.grpLoopBTurnOff.Controls.Add(Me.lblLoopBTurnOffDelayUnit)
        Me.grpLoopBTurnOff.Controls.Add(Me.lblLoopBShutdownRateUnit)
        Me.grpLoopBTurnOff.Controls.Add(Me.txtLoopBShutdownRate)
        Me.grpLoopBTurnOff.Controls.Add(Me.nudLoopBTurnOffDelay)
        Me.grpLoopBTurnOff.Controls.Add(Me.lblLoopBShutdownRate)
        Me.grpLoopBTurnOff.Controls.Add(Me.lblLoopBTurnOffDelay)
        Me.grpLoopBTurnOff.ForeColor = System.Drawing.Color.Blue
        Me.grpLoopBTurnOff.Location = New System.Drawing.Point(329, 17)
        Me.grpLoopBTurnOff.Name = "grpLoopBTurnOff"
        Me.grpLoopBTurnOff.Size = New System.Drawing.Size(290, 200)
        Me.grpLoopBTurnOff.TabIndex = 34
        Me.grpLoopBTurnOff.TabStop = False
        Me.grpLoopBTurnOff.Text = "Turn Off"
        '
        'txtLoopBTurnOffDelay
        '
        Me.txtLoopBTurnOffDelay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBTurnOffDelay.Enabled = False
        Me.txtLoopBTurnOffDelay.Location = New System.Drawing.Point(184, 29)
        Me.txtLoopBTurnOffDelay.Name = "txtLoopBTurnOffDelay"
        Me.txtLoopBTurnOffDelay.Size = New System.Drawing.Size(61, 22)
        Me.txtLoopBTurnOffDelay.TabIndex = 30
        Me.txtLoopBTurnOffDelay.Text = "VR_EN"
        Me.txtLoopBTurnOffDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grpLoopBCommandedShutdownResponse
        '
        Me.grpLoopBCommandedShutdownResponse.Controls.Add(Me.radLoopBProgrammedShutdown)
        Me.grpLoopBCommandedShutdownResponse.Controls.Add(Me.radLoopBHiZShutdown)
        Me.grpLoopBCommandedShutdownResponse.ForeColor = System.Drawing.Color.Blue
        Me.grpLoopBCommandedShutdownResponse.Location = New System.Drawing.Point(19, 94)
        Me.grpLoopBCommandedShutdownResponse.Name = "grpLoopBCommandedShutdownResponse"
        Me.grpLoopBCommandedShutdownResponse.Size = New System.Drawing.Size(240, 87)
        Me.grpLoopBCommandedShutdownResponse.TabIndex = 28
        Me.grpLoopBCommandedShutdownResponse.TabStop = False
        Me.grpLoopBCommandedShutdownResponse.Text = "Commanded Shutdown Response"
        '
        'radLoopBProgrammedShutdown
        '
        Me.radLoopBProgrammedShutdown.AutoSize = True
        Me.radLoopBProgrammedShutdown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radLoopBProgrammedShutdown.Location = New System.Drawing.Point(41, 52)
        Me.radLoopBProgrammedShutdown.Name = "radLoopBProgrammedShutdown"
        Me.radLoopBProgrammedShutdown.Size = New System.Drawing.Size(163, 19)
        Me.radLoopBProgrammedShutdown.TabIndex = 1
        Me.radLoopBProgrammedShutdown.TabStop = True
        Me.radLoopBProgrammedShutdown.Text = "Programmed Shutdown"
        Me.radLoopBProgrammedShutdown.UseVisualStyleBackColor = True
        '
        'radLoopBHiZShutdown
        '
        Me.radLoopBHiZShutdown.AutoSize = True
        Me.radLoopBHiZShutdown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.radLoopBHiZShutdown.Location = New System.Drawing.Point(41, 27)
        Me.radLoopBHiZShutdown.Name = "radLoopBHiZShutdown"
        Me.radLoopBHiZShutdown.Size = New System.Drawing.Size(112, 19)
        Me.radLoopBHiZShutdown.TabIndex = 0
        Me.radLoopBHiZShutdown.TabStop = True
        Me.radLoopBHiZShutdown.Text = "Hi-Z Shutdown"
        Me.radLoopBHiZShutdown.UseVisualStyleBackColor = True
        '
        'lblLoopBTurnOffDelayUnit
        '
        Me.lblLoopBTurnOffDelayUnit.AutoSize = True
        Me.lblLoopBTurnOffDelayUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBTurnOffDelayUnit.Location = New System.Drawing.Point(247, 33)
        Me.lblLoopBTurnOffDelayUnit.Name = "lblLoopBTurnOffDelayUnit"
        Me.lblLoopBTurnOffDelayUnit.Size = New System.Drawing.Size(24, 15)
        Me.lblLoopBTurnOffDelayUnit.TabIndex = 18
        Me.lblLoopBTurnOffDelayUnit.Text = "ms"
        '
        'lblLoopBShutdownRateUnit
        '
        Me.lblLoopBShutdownRateUnit.AutoSize = True
        Me.lblLoopBShutdownRateUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBShutdownRateUnit.Location = New System.Drawing.Point(197, 62)
        Me.lblLoopBShutdownRateUnit.Name = "lblLoopBShutdownRateUnit"
        Me.lblLoopBShutdownRateUnit.Size = New System.Drawing.Size(46, 15)
        Me.lblLoopBShutdownRateUnit.TabIndex = 27
        Me.lblLoopBShutdownRateUnit.Text = "mV/us"
        '
        'txtLoopBShutdownRate
        '
        Me.txtLoopBShutdownRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBShutdownRate.Enabled = False
        Me.txtLoopBShutdownRate.Location = New System.Drawing.Point(121, 59)
        Me.txtLoopBShutdownRate.Name = "txtLoopBShutdownRate"
        Me.txtLoopBShutdownRate.Size = New System.Drawing.Size(73, 22)
        Me.txtLoopBShutdownRate.TabIndex = 26
        Me.txtLoopBShutdownRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudLoopBTurnOffDelay
        '
        Me.nudLoopBTurnOffDelay.Location = New System.Drawing.Point(121, 29)
        Me.nudLoopBTurnOffDelay.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopBTurnOffDelay.Name = "nudLoopBTurnOffDelay"
        Me.nudLoopBTurnOffDelay.Size = New System.Drawing.Size(57, 22)
        Me.nudLoopBTurnOffDelay.TabIndex = 12
        Me.nudLoopBTurnOffDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBTurnOffDelay.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        '
        'lblLoopBShutdownRate
        '
        Me.lblLoopBShutdownRate.AutoSize = True
        Me.lblLoopBShutdownRate.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBShutdownRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBShutdownRate.Location = New System.Drawing.Point(21, 63)
        Me.lblLoopBShutdownRate.Name = "lblLoopBShutdownRate"
        Me.lblLoopBShutdownRate.Size = New System.Drawing.Size(98, 15)
        Me.lblLoopBShutdownRate.TabIndex = 12
        Me.lblLoopBShutdownRate.Text = "Shutdown Rate"
        '
        'lblLoopBTurnOffDelay
        '
        Me.lblLoopBTurnOffDelay.AutoSize = True
        Me.lblLoopBTurnOffDelay.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBTurnOffDelay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBTurnOffDelay.Location = New System.Drawing.Point(29, 33)
        Me.lblLoopBTurnOffDelay.Name = "lblLoopBTurnOffDelay"
        Me.lblLoopBTurnOffDelay.Size = New System.Drawing.Size(90, 15)
        Me.lblLoopBTurnOffDelay.TabIndex = 9
        Me.lblLoopBTurnOffDelay.Text = "Turn Off Delay"
        '
        'grpLoopBTurnOn
        '
        Me.grpLoopBTurnOn.BackColor = System.Drawing.Color.Azure
        Me.grpLoopBTurnOn.Controls.Add(Me.cboLoopBRateOption)
        Me.grpLoopBTurnOn.Controls.Add(Me.Label4)
        Me.grpLoopBTurnOn.Controls.Add(Me.txtLoopBTurnOnDelay)
        Me.grpLoopBTurnOn.Controls.Add(Me.Label1)
        Me.grpLoopBTurnOn.Controls.Add(Me.lblLoopBUsingUnit)
        Me.grpLoopBTurnOn.Controls.Add(Me.txtLoopBUsing)
        Me.grpLoopBTurnOn.Controls.Add(Me.lblLoopBUsing)
        Me.grpLoopBTurnOn.Controls.Add(Me.chkLoopBOutenActiveHi)
        Me.grpLoopBTurnOn.Controls.Add(Me.LoopBStartUpRateUnit)
        Me.grpLoopBTurnOn.Controls.Add(Me.txtLoopBStartUpRate)
        Me.grpLoopBTurnOn.Controls.Add(Me.lblLoopBStartUpRate)
        Me.grpLoopBTurnOn.Controls.Add(Me.nudLoopBStartUpShutdownRateIndex)
        Me.grpLoopBTurnOn.Controls.Add(Me.nudLoopBTurnOnDelay)
        Me.grpLoopBTurnOn.Controls.Add(Me.lblLoopBStartUpShutdownRateIndex)
        Me.grpLoopBTurnOn.Controls.Add(Me.lblLoopBTurnOnDelay)
        Me.grpLoopBTurnOn.Controls.Add(Me.cboLoopBStartupRate)
        Me.grpLoopBTurnOn.Controls.Add(Me.lblLoopBStartupRateSelection)
        Me.grpLoopBTurnOn.ForeColor = System.Drawing.Color.Blue
        Me.grpLoopBTurnOn.Location = New System.Drawing.Point(11, 17)
        Me.grpLoopBTurnOn.Name = "grpLoopBTurnOn"
        Me.grpLoopBTurnOn.Size = New System.Drawing.Size(312, 324)
        Me.grpLoopBTurnOn.TabIndex = 33
        Me.grpLoopBTurnOn.TabStop = False
        Me.grpLoopBTurnOn.Text = "Turn On"
        '
        'cboLoopBRateOption
        '
        Me.cboLoopBRateOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBRateOption.FormattingEnabled = True
        Me.cboLoopBRateOption.Items.AddRange(New Object() {"Follow SR slow setting", "Programmable"})
        Me.cboLoopBRateOption.Location = New System.Drawing.Point(77, 83)
        Me.cboLoopBRateOption.Name = "cboLoopBRateOption"
        Me.cboLoopBRateOption.Size = New System.Drawing.Size(185, 23)
        Me.cboLoopBRateOption.TabIndex = 30
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(74, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(195, 15)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Start-up/Shutdown Rate Option"
        '
        'txtLoopBTurnOnDelay
        '
        Me.txtLoopBTurnOnDelay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBTurnOnDelay.Enabled = False
        Me.txtLoopBTurnOnDelay.Location = New System.Drawing.Point(169, 29)
        Me.txtLoopBTurnOnDelay.Name = "txtLoopBTurnOnDelay"
        Me.txtLoopBTurnOnDelay.Size = New System.Drawing.Size(61, 22)
        Me.txtLoopBTurnOnDelay.TabIndex = 28
        Me.txtLoopBTurnOnDelay.Text = "VR_EN"
        Me.txtLoopBTurnOnDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(233, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 15)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "ms"
        '
        'lblLoopBUsingUnit
        '
        Me.lblLoopBUsingUnit.AutoSize = True
        Me.lblLoopBUsingUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBUsingUnit.Location = New System.Drawing.Point(207, 299)
        Me.lblLoopBUsingUnit.Name = "lblLoopBUsingUnit"
        Me.lblLoopBUsingUnit.Size = New System.Drawing.Size(25, 15)
        Me.lblLoopBUsingUnit.TabIndex = 25
        Me.lblLoopBUsingUnit.Text = "pin"
        '
        'txtLoopBUsing
        '
        Me.txtLoopBUsing.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBUsing.Enabled = False
        Me.txtLoopBUsing.Location = New System.Drawing.Point(122, 296)
        Me.txtLoopBUsing.Name = "txtLoopBUsing"
        Me.txtLoopBUsing.Size = New System.Drawing.Size(83, 22)
        Me.txtLoopBUsing.TabIndex = 24
        Me.txtLoopBUsing.Text = "VR_EN"
        Me.txtLoopBUsing.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBUsing
        '
        Me.lblLoopBUsing.AutoSize = True
        Me.lblLoopBUsing.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBUsing.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBUsing.Location = New System.Drawing.Point(81, 299)
        Me.lblLoopBUsing.Name = "lblLoopBUsing"
        Me.lblLoopBUsing.Size = New System.Drawing.Size(39, 15)
        Me.lblLoopBUsing.TabIndex = 23
        Me.lblLoopBUsing.Text = "Using"
        '
        'chkLoopBOutenActiveHi
        '
        Me.chkLoopBOutenActiveHi.AutoSize = True
        Me.chkLoopBOutenActiveHi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLoopBOutenActiveHi.ForeColor = System.Drawing.Color.Blue
        Me.chkLoopBOutenActiveHi.Location = New System.Drawing.Point(84, 271)
        Me.chkLoopBOutenActiveHi.Name = "chkLoopBOutenActiveHi"
        Me.chkLoopBOutenActiveHi.Size = New System.Drawing.Size(132, 19)
        Me.chkLoopBOutenActiveHi.TabIndex = 22
        Me.chkLoopBOutenActiveHi.Text = "OUTEN Active Hi"
        Me.chkLoopBOutenActiveHi.UseVisualStyleBackColor = True
        '
        'LoopBStartUpRateUnit
        '
        Me.LoopBStartUpRateUnit.AutoSize = True
        Me.LoopBStartUpRateUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LoopBStartUpRateUnit.Location = New System.Drawing.Point(218, 237)
        Me.LoopBStartUpRateUnit.Name = "LoopBStartUpRateUnit"
        Me.LoopBStartUpRateUnit.Size = New System.Drawing.Size(46, 15)
        Me.LoopBStartUpRateUnit.TabIndex = 21
        Me.LoopBStartUpRateUnit.Text = "mV/us"
        '
        'txtLoopBStartUpRate
        '
        Me.txtLoopBStartUpRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBStartUpRate.Enabled = False
        Me.txtLoopBStartUpRate.Location = New System.Drawing.Point(139, 233)
        Me.txtLoopBStartUpRate.Name = "txtLoopBStartUpRate"
        Me.txtLoopBStartUpRate.Size = New System.Drawing.Size(77, 22)
        Me.txtLoopBStartUpRate.TabIndex = 20
        Me.txtLoopBStartUpRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLoopBStartUpRate
        '
        Me.lblLoopBStartUpRate.AutoSize = True
        Me.lblLoopBStartUpRate.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBStartUpRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBStartUpRate.Location = New System.Drawing.Point(52, 236)
        Me.lblLoopBStartUpRate.Name = "lblLoopBStartUpRate"
        Me.lblLoopBStartUpRate.Size = New System.Drawing.Size(85, 15)
        Me.lblLoopBStartUpRate.TabIndex = 19
        Me.lblLoopBStartUpRate.Text = "Start-up Rate"
        '
        'nudLoopBStartUpShutdownRateIndex
        '
        Me.nudLoopBStartUpShutdownRateIndex.Location = New System.Drawing.Point(214, 124)
        Me.nudLoopBStartUpShutdownRateIndex.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.nudLoopBStartUpShutdownRateIndex.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLoopBStartUpShutdownRateIndex.Name = "nudLoopBStartUpShutdownRateIndex"
        Me.nudLoopBStartUpShutdownRateIndex.Size = New System.Drawing.Size(58, 22)
        Me.nudLoopBStartUpShutdownRateIndex.TabIndex = 13
        Me.nudLoopBStartUpShutdownRateIndex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBStartUpShutdownRateIndex.Value = New Decimal(New Integer() {6000, 0, 0, 196608})
        '
        'nudLoopBTurnOnDelay
        '
        Me.nudLoopBTurnOnDelay.Location = New System.Drawing.Point(105, 29)
        Me.nudLoopBTurnOnDelay.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudLoopBTurnOnDelay.Name = "nudLoopBTurnOnDelay"
        Me.nudLoopBTurnOnDelay.Size = New System.Drawing.Size(58, 22)
        Me.nudLoopBTurnOnDelay.TabIndex = 12
        Me.nudLoopBTurnOnDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLoopBTurnOnDelay.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        '
        'lblLoopBStartUpShutdownRateIndex
        '
        Me.lblLoopBStartUpShutdownRateIndex.AutoSize = True
        Me.lblLoopBStartUpShutdownRateIndex.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBStartUpShutdownRateIndex.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBStartUpShutdownRateIndex.Location = New System.Drawing.Point(24, 128)
        Me.lblLoopBStartUpShutdownRateIndex.Name = "lblLoopBStartUpShutdownRateIndex"
        Me.lblLoopBStartUpShutdownRateIndex.Size = New System.Drawing.Size(187, 15)
        Me.lblLoopBStartUpShutdownRateIndex.TabIndex = 12
        Me.lblLoopBStartUpShutdownRateIndex.Text = "Start-up/Shutdown Rate Index"
        '
        'lblLoopBTurnOnDelay
        '
        Me.lblLoopBTurnOnDelay.AutoSize = True
        Me.lblLoopBTurnOnDelay.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBTurnOnDelay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBTurnOnDelay.Location = New System.Drawing.Point(14, 33)
        Me.lblLoopBTurnOnDelay.Name = "lblLoopBTurnOnDelay"
        Me.lblLoopBTurnOnDelay.Size = New System.Drawing.Size(89, 15)
        Me.lblLoopBTurnOnDelay.TabIndex = 9
        Me.lblLoopBTurnOnDelay.Text = "Turn On Delay"
        '
        'cboLoopBStartupRate
        '
        Me.cboLoopBStartupRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBStartupRate.FormattingEnabled = True
        Me.cboLoopBStartupRate.Items.AddRange(New Object() {"Start-up/Shutdown rate index", "1/2 of Start-up/Shutdown rate index", "1/4 of Start-up/Shutdown rate index", "1/8 of Start-up/Shutdown rate index", "1/16 of Start-up/Shutdown rate index", "1/32 of Start-up/Shutdown rate index", "1/64 of Start-up/Shutdown rate index"})
        Me.cboLoopBStartupRate.Location = New System.Drawing.Point(23, 177)
        Me.cboLoopBStartupRate.Name = "cboLoopBStartupRate"
        Me.cboLoopBStartupRate.Size = New System.Drawing.Size(269, 23)
        Me.cboLoopBStartupRate.TabIndex = 11
        '
        'lblLoopBStartupRateSelection
        '
        Me.lblLoopBStartupRateSelection.AutoSize = True
        Me.lblLoopBStartupRateSelection.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoopBStartupRateSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLoopBStartupRateSelection.Location = New System.Drawing.Point(20, 159)
        Me.lblLoopBStartupRateSelection.Name = "lblLoopBStartupRateSelection"
        Me.lblLoopBStartupRateSelection.Size = New System.Drawing.Size(143, 15)
        Me.lblLoopBStartupRateSelection.TabIndex = 2
        Me.lblLoopBStartupRateSelection.Text = "Start-up Rate Selection"
        '
        'lblVRShutdownOnFault
        '
        Me.lblVRShutdownOnFault.AutoSize = True
        Me.lblVRShutdownOnFault.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVRShutdownOnFault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVRShutdownOnFault.Location = New System.Drawing.Point(275, 26)
        Me.lblVRShutdownOnFault.Name = "lblVRShutdownOnFault"
        Me.lblVRShutdownOnFault.Size = New System.Drawing.Size(137, 15)
        Me.lblVRShutdownOnFault.TabIndex = 4
        Me.lblVRShutdownOnFault.Text = "VR Shutdown on fault"
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(35, 463)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 2
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(436, 463)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'tmrErrorProvider
        '
        '
        'cboVRShutdownOnFault
        '
        Me.cboVRShutdownOnFault.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVRShutdownOnFault.FormattingEnabled = True
        Me.cboVRShutdownOnFault.Items.AddRange(New Object() {"All Rails Shutdown", "Faulted Rails Only"})
        Me.cboVRShutdownOnFault.Location = New System.Drawing.Point(414, 22)
        Me.cboVRShutdownOnFault.Name = "cboVRShutdownOnFault"
        Me.cboVRShutdownOnFault.Size = New System.Drawing.Size(166, 23)
        Me.cboVRShutdownOnFault.TabIndex = 21
        '
        'nudConfigDelay
        '
        Me.nudConfigDelay.DecimalPlaces = 1
        Me.nudConfigDelay.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.nudConfigDelay.Location = New System.Drawing.Point(414, 51)
        Me.nudConfigDelay.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudConfigDelay.Name = "nudConfigDelay"
        Me.nudConfigDelay.Size = New System.Drawing.Size(88, 22)
        Me.nudConfigDelay.TabIndex = 22
        Me.nudConfigDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudConfigDelay.Value = New Decimal(New Integer() {1500, 0, 0, 65536})
        '
        'lblConfigDelayUnit
        '
        Me.lblConfigDelayUnit.AutoSize = True
        Me.lblConfigDelayUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConfigDelayUnit.Location = New System.Drawing.Point(502, 55)
        Me.lblConfigDelayUnit.Name = "lblConfigDelayUnit"
        Me.lblConfigDelayUnit.Size = New System.Drawing.Size(24, 15)
        Me.lblConfigDelayUnit.TabIndex = 23
        Me.lblConfigDelayUnit.Text = "ms"
        '
        'lblConfigDelay
        '
        Me.lblConfigDelay.AutoSize = True
        Me.lblConfigDelay.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfigDelay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConfigDelay.Location = New System.Drawing.Point(330, 55)
        Me.lblConfigDelay.Name = "lblConfigDelay"
        Me.lblConfigDelay.Size = New System.Drawing.Size(82, 15)
        Me.lblConfigDelay.TabIndex = 21
        Me.lblConfigDelay.Text = "Config Delay"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider1.ContainerControl = Me
        Me.ErrorProvider1.Icon = CType(resources.GetObject("ErrorProvider1.Icon"), System.Drawing.Icon)
        '
        'errWriteButton
        '
        Me.errWriteButton.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errWriteButton.ContainerControl = Me
        Me.errWriteButton.Icon = CType(resources.GetObject("errWriteButton.Icon"), System.Drawing.Icon)
        '
        'WarningProvider
        '
        Me.WarningProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.WarningProvider.ContainerControl = Me
        Me.WarningProvider.Icon = CType(resources.GetObject("WarningProvider.Icon"), System.Drawing.Icon)
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(200, 463)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 61
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnPMBus
        '
        Me.btnPMBus.Location = New System.Drawing.Point(57, 20)
        Me.btnPMBus.Name = "btnPMBus"
        Me.btnPMBus.Size = New System.Drawing.Size(139, 27)
        Me.btnPMBus.TabIndex = 67
        Me.btnPMBus.Text = "PMBus Configuration"
        Me.btnPMBus.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp.BackgroundImage = My.Resources.Resources.HelpFileIcon
        Me.btnHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnHelp.FlatAppearance.BorderSize = 0
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Location = New System.Drawing.Point(536, 459)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(39, 34)
        Me.btnHelp.TabIndex = 917
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'SierraBOnOffSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(648, 502)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnPMBus)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.nudConfigDelay)
        Me.Controls.Add(Me.lblConfigDelayUnit)
        Me.Controls.Add(Me.cboVRShutdownOnFault)
        Me.Controls.Add(Me.lblConfigDelay)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.Controls.Add(Me.lblVRShutdownOnFault)
        Me.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SierraBOnOffSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "On/Off Settings"
        Me.tbcTopLevel.ResumeLayout(False)
        Me.tabLoopA.ResumeLayout(False)
        Me.tabLoopA.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpLoopACommandedShutdownResponse.ResumeLayout(False)
        Me.grpLoopACommandedShutdownResponse.PerformLayout()
        CType(Me.nudLoopATurnOffDelay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTurnOn.ResumeLayout(False)
        Me.grpTurnOn.PerformLayout()
        CType(Me.nudLoopAStartUpShutdownRateIndex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopATurnOnDelay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLoopB.ResumeLayout(False)
        Me.grpLoopBTurnOff.ResumeLayout(False)
        Me.grpLoopBTurnOff.PerformLayout()
        Me.grpLoopBCommandedShutdownResponse.ResumeLayout(False)
        Me.grpLoopBCommandedShutdownResponse.PerformLayout()
        CType(Me.nudLoopBTurnOffDelay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopBTurnOn.ResumeLayout(False)
        Me.grpLoopBTurnOn.PerformLayout()
        CType(Me.nudLoopBStartUpShutdownRateIndex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLoopBTurnOnDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudConfigDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbcTopLevel As System.Windows.Forms.TabControl
    Friend WithEvents tabLoopB As System.Windows.Forms.TabPage
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents tabLoopA As System.Windows.Forms.TabPage
    Friend WithEvents grpTurnOn As System.Windows.Forms.GroupBox
    Friend WithEvents nudLoopAStartUpShutdownRateIndex As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopATurnOnDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTurnOnDelayUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopAStartUpShutdownRateIndex As System.Windows.Forms.Label
    Friend WithEvents lblLoopATurnOnDelay As System.Windows.Forms.Label
    Friend WithEvents lblVRShutdownOnFault As System.Windows.Forms.Label
    Friend WithEvents cboLoopAStartupRate As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopAStartupRateSelection As System.Windows.Forms.Label
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents nudConfigDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblConfigDelayUnit As System.Windows.Forms.Label
    Friend WithEvents cboVRShutdownOnFault As System.Windows.Forms.ComboBox
    Friend WithEvents lblConfigDelay As System.Windows.Forms.Label
    Friend WithEvents lblLoopAUsingUnit As System.Windows.Forms.Label
    Friend WithEvents txtLoopAUsing As System.Windows.Forms.TextBox
    Friend WithEvents lblLoopAUsing As System.Windows.Forms.Label
    Friend WithEvents chkLoopAOutenActiveHi As System.Windows.Forms.CheckBox
    Friend WithEvents LoopAStartUpRateUnit As System.Windows.Forms.Label
    Friend WithEvents txtLoopAStartUpRate As System.Windows.Forms.TextBox
    Friend WithEvents lblLoopAStartUpRate As System.Windows.Forms.Label
    Friend WithEvents cboLoopAVRReadyAssertFor As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopAVRReadyAssertFor As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grpLoopACommandedShutdownResponse As System.Windows.Forms.GroupBox
    Friend WithEvents radLoopAProgrammedShutdown As System.Windows.Forms.RadioButton
    Friend WithEvents radLoopAHiZShutdown As System.Windows.Forms.RadioButton
    Friend WithEvents lblLoopAShutdownRateUnit As System.Windows.Forms.Label
    Friend WithEvents txtLoopAShutdownRate As System.Windows.Forms.TextBox
    Friend WithEvents nudLoopATurnOffDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAShutdownRate As System.Windows.Forms.Label
    Friend WithEvents lblLoopATurnOffDelay As System.Windows.Forms.Label
    Friend WithEvents cboLoopAVRReadyAssertAt As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopAVRReadyAssertAt As System.Windows.Forms.Label
    Friend WithEvents grpLoopBTurnOff As System.Windows.Forms.GroupBox
    Friend WithEvents grpLoopBCommandedShutdownResponse As System.Windows.Forms.GroupBox
    Friend WithEvents radLoopBProgrammedShutdown As System.Windows.Forms.RadioButton
    Friend WithEvents radLoopBHiZShutdown As System.Windows.Forms.RadioButton
    Friend WithEvents lblLoopBShutdownRateUnit As System.Windows.Forms.Label
    Friend WithEvents txtLoopBShutdownRate As System.Windows.Forms.TextBox
    Friend WithEvents nudLoopBTurnOffDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBTurnOffDelayUnit As System.Windows.Forms.Label
    Friend WithEvents lblLoopBShutdownRate As System.Windows.Forms.Label
    Friend WithEvents lblLoopBTurnOffDelay As System.Windows.Forms.Label
    Friend WithEvents grpLoopBTurnOn As System.Windows.Forms.GroupBox
    Friend WithEvents lblLoopBUsingUnit As System.Windows.Forms.Label
    Friend WithEvents txtLoopBUsing As System.Windows.Forms.TextBox
    Friend WithEvents lblLoopBUsing As System.Windows.Forms.Label
    Friend WithEvents chkLoopBOutenActiveHi As System.Windows.Forms.CheckBox
    Friend WithEvents LoopBStartUpRateUnit As System.Windows.Forms.Label
    Friend WithEvents txtLoopBStartUpRate As System.Windows.Forms.TextBox
    Friend WithEvents lblLoopBStartUpRate As System.Windows.Forms.Label
    Friend WithEvents nudLoopBStartUpShutdownRateIndex As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBTurnOnDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBStartUpShutdownRateIndex As System.Windows.Forms.Label
    Friend WithEvents lblLoopBTurnOnDelay As System.Windows.Forms.Label
    Friend WithEvents cboLoopBStartupRate As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopBStartupRateSelection As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtLoopATurnOnDelay As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopBTurnOnDelay As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtLoopATurnOffDelay As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBTurnOffDelay As System.Windows.Forms.TextBox
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents cboLoopARateOption As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboLoopBRateOption As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnPMBus As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
End Class
