<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SierraBPMBusConfiguration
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SierraBPMBusConfiguration))
        Me.tbcPMBus = New System.Windows.Forms.TabControl()
        Me.tabLoopA = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboLoopAVrenPolarity = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboLoopAStartupLogic = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cboLoopAVoutCommand = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtLoopAVoutMode = New System.Windows.Forms.TextBox()
        Me.cboLoopAOperation = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboLoopAMarginLow = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboLoopAMarginHigh = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tabLoopB = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.cboLoopBVrenPolarity = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboLoopBStartupLogic = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cboLoopBVoutCommand = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtLoopBVoutMode = New System.Windows.Forms.TextBox()
        Me.cboLoopBOperation = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cboLoopBMarginLow = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cboLoopBMarginHigh = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.tbcPMBus.SuspendLayout()
        Me.tabLoopA.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tabLoopB.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbcPMBus
        '
        Me.tbcPMBus.Controls.Add(Me.tabLoopA)
        Me.tbcPMBus.Controls.Add(Me.tabLoopB)
        Me.tbcPMBus.Font = New System.Drawing.Font("Lucida Sans", 9.0!)
        Me.tbcPMBus.Location = New System.Drawing.Point(3, 1)
        Me.tbcPMBus.Name = "tbcPMBus"
        Me.tbcPMBus.SelectedIndex = 0
        Me.tbcPMBus.Size = New System.Drawing.Size(398, 311)
        Me.tbcPMBus.TabIndex = 1
        '
        'tabLoopA
        '
        Me.tabLoopA.BackColor = System.Drawing.Color.Azure
        Me.tabLoopA.Controls.Add(Me.GroupBox1)
        Me.tabLoopA.Controls.Add(Me.GroupBox2)
        Me.tabLoopA.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabLoopA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabLoopA.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopA.Name = "tabLoopA"
        Me.tabLoopA.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopA.Size = New System.Drawing.Size(390, 283)
        Me.tabLoopA.TabIndex = 0
        Me.tabLoopA.Text = "Loop A"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboLoopAVrenPolarity)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cboLoopAStartupLogic)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 184)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(381, 93)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "On/Off Config"
        '
        'cboLoopAVrenPolarity
        '
        Me.cboLoopAVrenPolarity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVrenPolarity.FormattingEnabled = True
        Me.cboLoopAVrenPolarity.Items.AddRange(New Object() {"Active Low", "Active High"})
        Me.cboLoopAVrenPolarity.Location = New System.Drawing.Point(101, 54)
        Me.cboLoopAVrenPolarity.Name = "cboLoopAVrenPolarity"
        Me.cboLoopAVrenPolarity.Size = New System.Drawing.Size(112, 23)
        Me.cboLoopAVrenPolarity.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 15)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "VREN Polarity"
        '
        'cboLoopAStartupLogic
        '
        Me.cboLoopAStartupLogic.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAStartupLogic.FormattingEnabled = True
        Me.cboLoopAStartupLogic.Items.AddRange(New Object() {"Vin is Good", "VR_EN pin", "Operation Command", "VR_EN pin and Operation Command"})
        Me.cboLoopAStartupLogic.Location = New System.Drawing.Point(101, 26)
        Me.cboLoopAStartupLogic.Name = "cboLoopAStartupLogic"
        Me.cboLoopAStartupLogic.Size = New System.Drawing.Size(246, 23)
        Me.cboLoopAStartupLogic.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 15)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Start up Logic"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboLoopAVoutCommand)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtLoopAVoutMode)
        Me.GroupBox2.Controls.Add(Me.cboLoopAOperation)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.cboLoopAMarginLow)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.cboLoopAMarginHigh)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(378, 165)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Vout Related"
        '
        'cboLoopAVoutCommand
        '
        Me.cboLoopAVoutCommand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAVoutCommand.FormattingEnabled = True
        Me.cboLoopAVoutCommand.Items.AddRange(New Object() {"Disabled", "Auto Phasing Enabled only", "Both Auto Phase and PFM Enabled"})
        Me.cboLoopAVoutCommand.Location = New System.Drawing.Point(139, 135)
        Me.cboLoopAVoutCommand.Name = "cboLoopAVoutCommand"
        Me.cboLoopAVoutCommand.Size = New System.Drawing.Size(71, 23)
        Me.cboLoopAVoutCommand.TabIndex = 54
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(37, 139)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 15)
        Me.Label9.TabIndex = 55
        Me.Label9.Text = "Vout Command"
        '
        'txtLoopAVoutMode
        '
        Me.txtLoopAVoutMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAVoutMode.Enabled = False
        Me.txtLoopAVoutMode.Location = New System.Drawing.Point(139, 23)
        Me.txtLoopAVoutMode.Name = "txtLoopAVoutMode"
        Me.txtLoopAVoutMode.ReadOnly = True
        Me.txtLoopAVoutMode.Size = New System.Drawing.Size(71, 22)
        Me.txtLoopAVoutMode.TabIndex = 53
        Me.txtLoopAVoutMode.Text = "0"
        Me.txtLoopAVoutMode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboLoopAOperation
        '
        Me.cboLoopAOperation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAOperation.FormattingEnabled = True
        Me.cboLoopAOperation.Items.AddRange(New Object() {"Immediate Off", "Soft Off", "Output On", "Margin Low Ignore Fault", "Margin Low", "Margin High Ignore Fault", "Margin High"})
        Me.cboLoopAOperation.Location = New System.Drawing.Point(139, 106)
        Me.cboLoopAOperation.Name = "cboLoopAOperation"
        Me.cboLoopAOperation.Size = New System.Drawing.Size(190, 23)
        Me.cboLoopAOperation.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 110)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(129, 15)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Operation Command"
        '
        'cboLoopAMarginLow
        '
        Me.cboLoopAMarginLow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAMarginLow.FormattingEnabled = True
        Me.cboLoopAMarginLow.Items.AddRange(New Object() {"Disabled", "Auto Phasing Enabled only", "Both Auto Phase and PFM Enabled"})
        Me.cboLoopAMarginLow.Location = New System.Drawing.Point(139, 78)
        Me.cboLoopAMarginLow.Name = "cboLoopAMarginLow"
        Me.cboLoopAMarginLow.Size = New System.Drawing.Size(71, 23)
        Me.cboLoopAMarginLow.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 82)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(127, 15)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Margin Low Voltage"
        '
        'cboLoopAMarginHigh
        '
        Me.cboLoopAMarginHigh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAMarginHigh.FormattingEnabled = True
        Me.cboLoopAMarginHigh.Items.AddRange(New Object() {"Disabled", "Auto Phasing Enabled only", "Both Auto Phase and PFM Enabled"})
        Me.cboLoopAMarginHigh.Location = New System.Drawing.Point(139, 50)
        Me.cboLoopAMarginHigh.Name = "cboLoopAMarginHigh"
        Me.cboLoopAMarginHigh.Size = New System.Drawing.Size(71, 23)
        Me.cboLoopAMarginHigh.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 53)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(129, 15)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Margin High Voltage"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(30, 26)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(107, 15)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Vout Mode (Hex)"
        '
        'tabLoopB
        '
        Me.tabLoopB.BackColor = System.Drawing.Color.Azure
        Me.tabLoopB.Controls.Add(Me.GroupBox8)
        Me.tabLoopB.Controls.Add(Me.GroupBox3)
        Me.tabLoopB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabLoopB.Location = New System.Drawing.Point(4, 24)
        Me.tabLoopB.Name = "tabLoopB"
        Me.tabLoopB.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLoopB.Size = New System.Drawing.Size(390, 283)
        Me.tabLoopB.TabIndex = 1
        Me.tabLoopB.Text = "Loop B"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cboLoopBVrenPolarity)
        Me.GroupBox8.Controls.Add(Me.Label2)
        Me.GroupBox8.Controls.Add(Me.cboLoopBStartupLogic)
        Me.GroupBox8.Controls.Add(Me.Label3)
        Me.GroupBox8.Location = New System.Drawing.Point(3, 184)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(381, 93)
        Me.GroupBox8.TabIndex = 1
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "On/Off Config"
        '
        'cboLoopBVrenPolarity
        '
        Me.cboLoopBVrenPolarity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVrenPolarity.FormattingEnabled = True
        Me.cboLoopBVrenPolarity.Items.AddRange(New Object() {"Active Low", "Active High"})
        Me.cboLoopBVrenPolarity.Location = New System.Drawing.Point(101, 53)
        Me.cboLoopBVrenPolarity.Name = "cboLoopBVrenPolarity"
        Me.cboLoopBVrenPolarity.Size = New System.Drawing.Size(112, 23)
        Me.cboLoopBVrenPolarity.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 15)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "VREN Polarity"
        '
        'cboLoopBStartupLogic
        '
        Me.cboLoopBStartupLogic.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBStartupLogic.FormattingEnabled = True
        Me.cboLoopBStartupLogic.Items.AddRange(New Object() {"Vin is Good", "VR_EN pin", "Operation Command", "VR_EN pin and Operation Command"})
        Me.cboLoopBStartupLogic.Location = New System.Drawing.Point(101, 25)
        Me.cboLoopBStartupLogic.Name = "cboLoopBStartupLogic"
        Me.cboLoopBStartupLogic.Size = New System.Drawing.Size(246, 23)
        Me.cboLoopBStartupLogic.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Start up Logic"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cboLoopBVoutCommand)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.txtLoopBVoutMode)
        Me.GroupBox3.Controls.Add(Me.cboLoopBOperation)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.cboLoopBMarginLow)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.cboLoopBMarginHigh)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(378, 165)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Vout Related"
        '
        'cboLoopBVoutCommand
        '
        Me.cboLoopBVoutCommand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBVoutCommand.FormattingEnabled = True
        Me.cboLoopBVoutCommand.Items.AddRange(New Object() {"Disabled", "Auto Phasing Enabled only", "Both Auto Phase and PFM Enabled"})
        Me.cboLoopBVoutCommand.Location = New System.Drawing.Point(139, 135)
        Me.cboLoopBVoutCommand.Name = "cboLoopBVoutCommand"
        Me.cboLoopBVoutCommand.Size = New System.Drawing.Size(71, 23)
        Me.cboLoopBVoutCommand.TabIndex = 56
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(37, 139)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 15)
        Me.Label10.TabIndex = 57
        Me.Label10.Text = "Vout Command"
        '
        'txtLoopBVoutMode
        '
        Me.txtLoopBVoutMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBVoutMode.Enabled = False
        Me.txtLoopBVoutMode.Location = New System.Drawing.Point(139, 23)
        Me.txtLoopBVoutMode.Name = "txtLoopBVoutMode"
        Me.txtLoopBVoutMode.ReadOnly = True
        Me.txtLoopBVoutMode.Size = New System.Drawing.Size(71, 22)
        Me.txtLoopBVoutMode.TabIndex = 53
        Me.txtLoopBVoutMode.Text = "0"
        Me.txtLoopBVoutMode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboLoopBOperation
        '
        Me.cboLoopBOperation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBOperation.FormattingEnabled = True
        Me.cboLoopBOperation.Items.AddRange(New Object() {"Immediate Off", "Soft Off", "Output On", "Margin Low Ignore Fault", "Margin Low", "Margin High Ignore Fault", "Margin High"})
        Me.cboLoopBOperation.Location = New System.Drawing.Point(139, 106)
        Me.cboLoopBOperation.Name = "cboLoopBOperation"
        Me.cboLoopBOperation.Size = New System.Drawing.Size(190, 23)
        Me.cboLoopBOperation.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(8, 110)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(129, 15)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "Operation Command"
        '
        'cboLoopBMarginLow
        '
        Me.cboLoopBMarginLow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBMarginLow.FormattingEnabled = True
        Me.cboLoopBMarginLow.Items.AddRange(New Object() {"Disabled", "Auto Phasing Enabled only", "Both Auto Phase and PFM Enabled"})
        Me.cboLoopBMarginLow.Location = New System.Drawing.Point(139, 78)
        Me.cboLoopBMarginLow.Name = "cboLoopBMarginLow"
        Me.cboLoopBMarginLow.Size = New System.Drawing.Size(71, 23)
        Me.cboLoopBMarginLow.TabIndex = 2
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 82)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(127, 15)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "Margin Low Voltage"
        '
        'cboLoopBMarginHigh
        '
        Me.cboLoopBMarginHigh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBMarginHigh.FormattingEnabled = True
        Me.cboLoopBMarginHigh.Items.AddRange(New Object() {"Disabled", "Auto Phasing Enabled only", "Both Auto Phase and PFM Enabled"})
        Me.cboLoopBMarginHigh.Location = New System.Drawing.Point(139, 50)
        Me.cboLoopBMarginHigh.Name = "cboLoopBMarginHigh"
        Me.cboLoopBMarginHigh.Size = New System.Drawing.Size(71, 23)
        Me.cboLoopBMarginHigh.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 53)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(129, 15)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "Margin High Voltage"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(30, 26)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(107, 15)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Vout Mode (Hex)"
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(48, 360)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 85
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(221, 327)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 84
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(47, 327)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 83
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'tmrErrorProvider
        '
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
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp.BackgroundImage = My.Resources.Resources.HelpFileIcon
        Me.btnHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnHelp.FlatAppearance.BorderSize = 0
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Location = New System.Drawing.Point(240, 360)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(39, 34)
        Me.btnHelp.TabIndex = 921
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'SierraBPMBusConfiguration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(405, 402)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.tbcPMBus)
        Me.Name = "SierraBPMBusConfiguration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SierraB_PMBus_Configuration"
        Me.tbcPMBus.ResumeLayout(False)
        Me.tabLoopA.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tabLoopB.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbcPMBus As System.Windows.Forms.TabControl
    Friend WithEvents tabLoopA As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cboLoopBOperation As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cboLoopBMarginLow As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cboLoopBMarginHigh As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents tabLoopB As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboLoopAVrenPolarity As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboLoopAStartupLogic As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtLoopAVoutMode As System.Windows.Forms.TextBox
    Friend WithEvents cboLoopAOperation As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboLoopAMarginLow As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboLoopAMarginHigh As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents cboLoopBVrenPolarity As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboLoopBStartupLogic As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBVoutMode As System.Windows.Forms.TextBox
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents cboLoopAVoutCommand As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboLoopBVoutCommand As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
End Class
