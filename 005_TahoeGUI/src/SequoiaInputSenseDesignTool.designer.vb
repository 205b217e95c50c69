<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SequoiaInputSenseDesignTool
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SequoiaInputSenseDesignTool))
        Me.grpInputSenseDesign = New System.Windows.Forms.GroupBox()
        Me.PanelcboInputSenseType = New System.Windows.Forms.Panel()
        Me.cboInputSenseType = New System.Windows.Forms.ComboBox()
        Me.pnlAmpGain = New System.Windows.Forms.Panel()
        Me.nudCurrentSenseAmpGain = New System.Windows.Forms.NumericUpDown()
        Me.lblCurrentSenseAMPGain = New System.Windows.Forms.Label()
        Me.pnlIin1 = New System.Windows.Forms.Panel()
        Me.nudRshunt = New System.Windows.Forms.NumericUpDown()
        Me.lblIinMax = New System.Windows.Forms.Label()
        Me.lblIinMaxUnit = New System.Windows.Forms.Label()
        Me.lblRshunt = New System.Windows.Forms.Label()
        Me.nudIinMax = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlPiSense2 = New System.Windows.Forms.Panel()
        Me.txtRSNRp = New System.Windows.Forms.TextBox()
        Me.lblRSNRp = New System.Windows.Forms.Label()
        Me.lblRSNRpUnit = New System.Windows.Forms.Label()
        Me.pnlVinMax = New System.Windows.Forms.Panel()
        Me.PanelcboVinMax = New System.Windows.Forms.Panel()
        Me.cboVinMax = New System.Windows.Forms.ComboBox()
        Me.lblVinMax = New System.Windows.Forms.Label()
        Me.lblRSNC1Unit = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtRecC1 = New System.Windows.Forms.TextBox()
        Me.lblRSNC1 = New System.Windows.Forms.Label()
        Me.lblRSNR2Unit = New System.Windows.Forms.Label()
        Me.lblRSNR1Unit = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtRecR2 = New System.Windows.Forms.TextBox()
        Me.txtRecR1 = New System.Windows.Forms.TextBox()
        Me.lblRSNR2 = New System.Windows.Forms.Label()
        Me.lblRSNR1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblInputSenseType = New System.Windows.Forms.Label()
        Me.grpSelectedSenseNetwork = New System.Windows.Forms.GroupBox()
        Me.pnlIin2 = New System.Windows.Forms.Panel()
        Me.txtIinSenseGain = New System.Windows.Forms.TextBox()
        Me.lblIinSenseGain = New System.Windows.Forms.Label()
        Me.lblIinMaxDigitized = New System.Windows.Forms.Label()
        Me.txtIinMaxDigitized = New System.Windows.Forms.TextBox()
        Me.lblIinMaxDigitizedUnit = New System.Windows.Forms.Label()
        Me.pnlPiSense1 = New System.Windows.Forms.Panel()
        Me.nudSSNRp = New System.Windows.Forms.NumericUpDown()
        Me.chkUseRp = New System.Windows.Forms.CheckBox()
        Me.lblSSNRpUnit = New System.Windows.Forms.Label()
        Me.pnlRecR1R2 = New System.Windows.Forms.Panel()
        Me.nudSSNR1 = New System.Windows.Forms.NumericUpDown()
        Me.lblSSNR1 = New System.Windows.Forms.Label()
        Me.lblSSNR2 = New System.Windows.Forms.Label()
        Me.nudSSNR2 = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSSNR1Unit = New System.Windows.Forms.Label()
        Me.lblSSNR2Unit = New System.Windows.Forms.Label()
        Me.lblVinMaxDigitizedUnit = New System.Windows.Forms.Label()
        Me.txtVinMaxDigitized = New System.Windows.Forms.TextBox()
        Me.lblVinMaxDigitized = New System.Windows.Forms.Label()
        Me.txtVinSenseGain = New System.Windows.Forms.TextBox()
        Me.lblVinSenseGain = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grpInputSenseCircuitDiagram = New System.Windows.Forms.GroupBox()
        Me.picInputSenseType = New System.Windows.Forms.PictureBox()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.grpInputSenseDesign.SuspendLayout()
        Me.PanelcboInputSenseType.SuspendLayout()
        Me.pnlAmpGain.SuspendLayout()
        CType(Me.nudCurrentSenseAmpGain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlIin1.SuspendLayout()
        CType(Me.nudRshunt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIinMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPiSense2.SuspendLayout()
        Me.pnlVinMax.SuspendLayout()
        Me.PanelcboVinMax.SuspendLayout()
        Me.grpSelectedSenseNetwork.SuspendLayout()
        Me.pnlIin2.SuspendLayout()
        Me.pnlPiSense1.SuspendLayout()
        CType(Me.nudSSNRp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRecR1R2.SuspendLayout()
        CType(Me.nudSSNR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSSNR2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpInputSenseCircuitDiagram.SuspendLayout()
        CType(Me.picInputSenseType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpInputSenseDesign
        '
        Me.grpInputSenseDesign.BackColor = System.Drawing.Color.Azure
        Me.grpInputSenseDesign.Controls.Add(Me.PanelcboInputSenseType)
        Me.grpInputSenseDesign.Controls.Add(Me.pnlAmpGain)
        Me.grpInputSenseDesign.Controls.Add(Me.pnlIin1)
        Me.grpInputSenseDesign.Controls.Add(Me.pnlPiSense2)
        Me.grpInputSenseDesign.Controls.Add(Me.pnlVinMax)
        Me.grpInputSenseDesign.Controls.Add(Me.lblRSNC1Unit)
        Me.grpInputSenseDesign.Controls.Add(Me.Label10)
        Me.grpInputSenseDesign.Controls.Add(Me.txtRecC1)
        Me.grpInputSenseDesign.Controls.Add(Me.lblRSNC1)
        Me.grpInputSenseDesign.Controls.Add(Me.lblRSNR2Unit)
        Me.grpInputSenseDesign.Controls.Add(Me.lblRSNR1Unit)
        Me.grpInputSenseDesign.Controls.Add(Me.Label9)
        Me.grpInputSenseDesign.Controls.Add(Me.txtRecR2)
        Me.grpInputSenseDesign.Controls.Add(Me.txtRecR1)
        Me.grpInputSenseDesign.Controls.Add(Me.lblRSNR2)
        Me.grpInputSenseDesign.Controls.Add(Me.lblRSNR1)
        Me.grpInputSenseDesign.Controls.Add(Me.Label6)
        Me.grpInputSenseDesign.Controls.Add(Me.Label3)
        Me.grpInputSenseDesign.Controls.Add(Me.lblInputSenseType)
        Me.grpInputSenseDesign.Controls.Add(Me.grpSelectedSenseNetwork)
        Me.grpInputSenseDesign.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpInputSenseDesign.ForeColor = System.Drawing.Color.Blue
        Me.grpInputSenseDesign.Location = New System.Drawing.Point(264, 12)
        Me.grpInputSenseDesign.Name = "grpInputSenseDesign"
        Me.grpInputSenseDesign.Size = New System.Drawing.Size(496, 413)
        Me.grpInputSenseDesign.TabIndex = 1
        Me.grpInputSenseDesign.TabStop = False
        Me.grpInputSenseDesign.Text = "Input Sense Design"
        '
        'PanelcboInputSenseType
        '
        Me.PanelcboInputSenseType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboInputSenseType.Controls.Add(Me.cboInputSenseType)
        Me.PanelcboInputSenseType.Location = New System.Drawing.Point(227, 18)
        Me.PanelcboInputSenseType.Name = "PanelcboInputSenseType"
        Me.PanelcboInputSenseType.Size = New System.Drawing.Size(213, 25)
        Me.PanelcboInputSenseType.TabIndex = 49
        '
        'cboInputSenseType
        '
        Me.cboInputSenseType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboInputSenseType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInputSenseType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboInputSenseType.FormattingEnabled = True
        Me.cboInputSenseType.Items.AddRange(New Object() {"Disabled/Estimate", "PI Sense", "Current Sense Amplifier"})
        Me.cboInputSenseType.Location = New System.Drawing.Point(0, 0)
        Me.cboInputSenseType.Name = "cboInputSenseType"
        Me.cboInputSenseType.Size = New System.Drawing.Size(211, 23)
        Me.cboInputSenseType.TabIndex = 18
        '
        'pnlAmpGain
        '
        Me.pnlAmpGain.Controls.Add(Me.nudCurrentSenseAmpGain)
        Me.pnlAmpGain.Controls.Add(Me.lblCurrentSenseAMPGain)
        Me.pnlAmpGain.Location = New System.Drawing.Point(6, 187)
        Me.pnlAmpGain.Name = "pnlAmpGain"
        Me.pnlAmpGain.Size = New System.Drawing.Size(172, 37)
        Me.pnlAmpGain.TabIndex = 44
        '
        'nudCurrentSenseAmpGain
        '
        Me.nudCurrentSenseAmpGain.Location = New System.Drawing.Point(98, 6)
        Me.nudCurrentSenseAmpGain.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudCurrentSenseAmpGain.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCurrentSenseAmpGain.Name = "nudCurrentSenseAmpGain"
        Me.nudCurrentSenseAmpGain.Size = New System.Drawing.Size(55, 22)
        Me.nudCurrentSenseAmpGain.TabIndex = 64
        Me.nudCurrentSenseAmpGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudCurrentSenseAmpGain.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'lblCurrentSenseAMPGain
        '
        Me.lblCurrentSenseAMPGain.AutoSize = True
        Me.lblCurrentSenseAMPGain.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentSenseAMPGain.ForeColor = System.Drawing.Color.Black
        Me.lblCurrentSenseAMPGain.Location = New System.Drawing.Point(9, 3)
        Me.lblCurrentSenseAMPGain.Name = "lblCurrentSenseAMPGain"
        Me.lblCurrentSenseAMPGain.Size = New System.Drawing.Size(87, 30)
        Me.lblCurrentSenseAMPGain.TabIndex = 45
        Me.lblCurrentSenseAMPGain.Text = "Current Sense" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AMP Gain" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'pnlIin1
        '
        Me.pnlIin1.Controls.Add(Me.nudRshunt)
        Me.pnlIin1.Controls.Add(Me.lblIinMax)
        Me.pnlIin1.Controls.Add(Me.lblIinMaxUnit)
        Me.pnlIin1.Controls.Add(Me.lblRshunt)
        Me.pnlIin1.Controls.Add(Me.nudIinMax)
        Me.pnlIin1.Controls.Add(Me.Label5)
        Me.pnlIin1.Location = New System.Drawing.Point(6, 118)
        Me.pnlIin1.Name = "pnlIin1"
        Me.pnlIin1.Size = New System.Drawing.Size(190, 65)
        Me.pnlIin1.TabIndex = 45
        '
        'nudRshunt
        '
        Me.nudRshunt.DecimalPlaces = 1
        Me.nudRshunt.Location = New System.Drawing.Point(70, 35)
        Me.nudRshunt.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudRshunt.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudRshunt.Name = "nudRshunt"
        Me.nudRshunt.Size = New System.Drawing.Size(76, 22)
        Me.nudRshunt.TabIndex = 63
        Me.nudRshunt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudRshunt.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblIinMax
        '
        Me.lblIinMax.AutoSize = True
        Me.lblIinMax.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIinMax.ForeColor = System.Drawing.Color.Black
        Me.lblIinMax.Location = New System.Drawing.Point(16, 9)
        Me.lblIinMax.Name = "lblIinMax"
        Me.lblIinMax.Size = New System.Drawing.Size(49, 15)
        Me.lblIinMax.TabIndex = 39
        Me.lblIinMax.Text = "Iin Max"
        '
        'lblIinMaxUnit
        '
        Me.lblIinMaxUnit.AutoSize = True
        Me.lblIinMaxUnit.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIinMaxUnit.ForeColor = System.Drawing.Color.Black
        Me.lblIinMaxUnit.Location = New System.Drawing.Point(155, 9)
        Me.lblIinMaxUnit.Name = "lblIinMaxUnit"
        Me.lblIinMaxUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblIinMaxUnit.TabIndex = 41
        Me.lblIinMaxUnit.Text = "A"
        '
        'lblRshunt
        '
        Me.lblRshunt.AutoSize = True
        Me.lblRshunt.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRshunt.ForeColor = System.Drawing.Color.Black
        Me.lblRshunt.Location = New System.Drawing.Point(15, 37)
        Me.lblRshunt.Name = "lblRshunt"
        Me.lblRshunt.Size = New System.Drawing.Size(47, 15)
        Me.lblRshunt.TabIndex = 42
        Me.lblRshunt.Text = "Rshunt"
        '
        'nudIinMax
        '
        Me.nudIinMax.Location = New System.Drawing.Point(71, 7)
        Me.nudIinMax.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudIinMax.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudIinMax.Name = "nudIinMax"
        Me.nudIinMax.Size = New System.Drawing.Size(78, 22)
        Me.nudIinMax.TabIndex = 62
        Me.nudIinMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudIinMax.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(154, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 15)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "mΩ"
        '
        'pnlPiSense2
        '
        Me.pnlPiSense2.Controls.Add(Me.txtRSNRp)
        Me.pnlPiSense2.Controls.Add(Me.lblRSNRp)
        Me.pnlPiSense2.Controls.Add(Me.lblRSNRpUnit)
        Me.pnlPiSense2.Location = New System.Drawing.Point(41, 358)
        Me.pnlPiSense2.Name = "pnlPiSense2"
        Me.pnlPiSense2.Size = New System.Drawing.Size(150, 36)
        Me.pnlPiSense2.TabIndex = 46
        '
        'txtRSNRp
        '
        Me.txtRSNRp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRSNRp.Enabled = False
        Me.txtRSNRp.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRSNRp.Location = New System.Drawing.Point(37, 8)
        Me.txtRSNRp.Name = "txtRSNRp"
        Me.txtRSNRp.ReadOnly = True
        Me.txtRSNRp.Size = New System.Drawing.Size(78, 22)
        Me.txtRSNRp.TabIndex = 58
        Me.txtRSNRp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblRSNRp
        '
        Me.lblRSNRp.AutoSize = True
        Me.lblRSNRp.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRSNRp.ForeColor = System.Drawing.Color.Black
        Me.lblRSNRp.Location = New System.Drawing.Point(8, 11)
        Me.lblRSNRp.Name = "lblRSNRp"
        Me.lblRSNRp.Size = New System.Drawing.Size(23, 15)
        Me.lblRSNRp.TabIndex = 56
        Me.lblRSNRp.Text = "Rp"
        '
        'lblRSNRpUnit
        '
        Me.lblRSNRpUnit.AutoSize = True
        Me.lblRSNRpUnit.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRSNRpUnit.ForeColor = System.Drawing.Color.Black
        Me.lblRSNRpUnit.Location = New System.Drawing.Point(121, 11)
        Me.lblRSNRpUnit.Name = "lblRSNRpUnit"
        Me.lblRSNRpUnit.Size = New System.Drawing.Size(24, 15)
        Me.lblRSNRpUnit.TabIndex = 61
        Me.lblRSNRpUnit.Text = "KΩ"
        '
        'pnlVinMax
        '
        Me.pnlVinMax.Controls.Add(Me.PanelcboVinMax)
        Me.pnlVinMax.Controls.Add(Me.lblVinMax)
        Me.pnlVinMax.Location = New System.Drawing.Point(6, 79)
        Me.pnlVinMax.Name = "pnlVinMax"
        Me.pnlVinMax.Size = New System.Drawing.Size(172, 35)
        Me.pnlVinMax.TabIndex = 43
        '
        'PanelcboVinMax
        '
        Me.PanelcboVinMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboVinMax.Controls.Add(Me.cboVinMax)
        Me.PanelcboVinMax.Location = New System.Drawing.Point(67, 4)
        Me.PanelcboVinMax.Name = "PanelcboVinMax"
        Me.PanelcboVinMax.Size = New System.Drawing.Size(102, 26)
        Me.PanelcboVinMax.TabIndex = 61
        '
        'cboVinMax
        '
        Me.cboVinMax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboVinMax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVinMax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboVinMax.FormattingEnabled = True
        Me.cboVinMax.Items.AddRange(New Object() {"8V", "16V", "24V"})
        Me.cboVinMax.Location = New System.Drawing.Point(0, 0)
        Me.cboVinMax.Name = "cboVinMax"
        Me.cboVinMax.Size = New System.Drawing.Size(100, 23)
        Me.cboVinMax.TabIndex = 41
        '
        'lblVinMax
        '
        Me.lblVinMax.AutoSize = True
        Me.lblVinMax.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVinMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVinMax.Location = New System.Drawing.Point(14, 9)
        Me.lblVinMax.Name = "lblVinMax"
        Me.lblVinMax.Size = New System.Drawing.Size(55, 15)
        Me.lblVinMax.TabIndex = 40
        Me.lblVinMax.Text = "Vin Max"
        '
        'lblRSNC1Unit
        '
        Me.lblRSNC1Unit.AutoSize = True
        Me.lblRSNC1Unit.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRSNC1Unit.ForeColor = System.Drawing.Color.Black
        Me.lblRSNC1Unit.Location = New System.Drawing.Point(162, 333)
        Me.lblRSNC1Unit.Name = "lblRSNC1Unit"
        Me.lblRSNC1Unit.Size = New System.Drawing.Size(21, 15)
        Me.lblRSNC1Unit.TabIndex = 60
        Me.lblRSNC1Unit.Text = "nF"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(162, 333)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(0, 15)
        Me.Label10.TabIndex = 59
        '
        'txtRecC1
        '
        Me.txtRecC1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRecC1.Enabled = False
        Me.txtRecC1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRecC1.Location = New System.Drawing.Point(78, 330)
        Me.txtRecC1.Name = "txtRecC1"
        Me.txtRecC1.ReadOnly = True
        Me.txtRecC1.Size = New System.Drawing.Size(78, 22)
        Me.txtRecC1.TabIndex = 57
        Me.txtRecC1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblRSNC1
        '
        Me.lblRSNC1.AutoSize = True
        Me.lblRSNC1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRSNC1.ForeColor = System.Drawing.Color.Black
        Me.lblRSNC1.Location = New System.Drawing.Point(49, 333)
        Me.lblRSNC1.Name = "lblRSNC1"
        Me.lblRSNC1.Size = New System.Drawing.Size(23, 15)
        Me.lblRSNC1.TabIndex = 55
        Me.lblRSNC1.Text = "C1"
        '
        'lblRSNR2Unit
        '
        Me.lblRSNR2Unit.AutoSize = True
        Me.lblRSNR2Unit.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRSNR2Unit.ForeColor = System.Drawing.Color.Black
        Me.lblRSNR2Unit.Location = New System.Drawing.Point(162, 305)
        Me.lblRSNR2Unit.Name = "lblRSNR2Unit"
        Me.lblRSNR2Unit.Size = New System.Drawing.Size(24, 15)
        Me.lblRSNR2Unit.TabIndex = 54
        Me.lblRSNR2Unit.Text = "KΩ"
        '
        'lblRSNR1Unit
        '
        Me.lblRSNR1Unit.AutoSize = True
        Me.lblRSNR1Unit.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRSNR1Unit.ForeColor = System.Drawing.Color.Black
        Me.lblRSNR1Unit.Location = New System.Drawing.Point(162, 277)
        Me.lblRSNR1Unit.Name = "lblRSNR1Unit"
        Me.lblRSNR1Unit.Size = New System.Drawing.Size(24, 15)
        Me.lblRSNR1Unit.TabIndex = 53
        Me.lblRSNR1Unit.Text = "KΩ"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(162, 277)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(0, 15)
        Me.Label9.TabIndex = 52
        '
        'txtRecR2
        '
        Me.txtRecR2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRecR2.Enabled = False
        Me.txtRecR2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRecR2.Location = New System.Drawing.Point(78, 302)
        Me.txtRecR2.Name = "txtRecR2"
        Me.txtRecR2.ReadOnly = True
        Me.txtRecR2.Size = New System.Drawing.Size(78, 22)
        Me.txtRecR2.TabIndex = 51
        Me.txtRecR2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRecR1
        '
        Me.txtRecR1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRecR1.Enabled = False
        Me.txtRecR1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRecR1.Location = New System.Drawing.Point(78, 274)
        Me.txtRecR1.Name = "txtRecR1"
        Me.txtRecR1.ReadOnly = True
        Me.txtRecR1.Size = New System.Drawing.Size(78, 22)
        Me.txtRecR1.TabIndex = 50
        Me.txtRecR1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblRSNR2
        '
        Me.lblRSNR2.AutoSize = True
        Me.lblRSNR2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRSNR2.ForeColor = System.Drawing.Color.Black
        Me.lblRSNR2.Location = New System.Drawing.Point(49, 305)
        Me.lblRSNR2.Name = "lblRSNR2"
        Me.lblRSNR2.Size = New System.Drawing.Size(23, 15)
        Me.lblRSNR2.TabIndex = 49
        Me.lblRSNR2.Text = "R2"
        '
        'lblRSNR1
        '
        Me.lblRSNR1.AutoSize = True
        Me.lblRSNR1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRSNR1.ForeColor = System.Drawing.Color.Black
        Me.lblRSNR1.Location = New System.Drawing.Point(49, 277)
        Me.lblRSNR1.Name = "lblRSNR1"
        Me.lblRSNR1.Size = New System.Drawing.Size(23, 15)
        Me.lblRSNR1.TabIndex = 48
        Me.lblRSNR1.Text = "R1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(3, 238)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(143, 39)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "Recommended " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        Sense Network:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(6, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 13)
        Me.Label3.TabIndex = 39
        Me.Label3.Text = "Enter Design Targets:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblInputSenseType
        '
        Me.lblInputSenseType.AutoSize = True
        Me.lblInputSenseType.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInputSenseType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInputSenseType.Location = New System.Drawing.Point(73, 23)
        Me.lblInputSenseType.Name = "lblInputSenseType"
        Me.lblInputSenseType.Size = New System.Drawing.Size(154, 15)
        Me.lblInputSenseType.TabIndex = 17
        Me.lblInputSenseType.Text = "Input Current Sense Type"
        '
        'grpSelectedSenseNetwork
        '
        Me.grpSelectedSenseNetwork.CausesValidation = False
        Me.grpSelectedSenseNetwork.Controls.Add(Me.pnlIin2)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.pnlPiSense1)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.pnlRecR1R2)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.lblVinMaxDigitizedUnit)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.txtVinMaxDigitized)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.lblVinMaxDigitized)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.txtVinSenseGain)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.lblVinSenseGain)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.Label2)
        Me.grpSelectedSenseNetwork.ForeColor = System.Drawing.Color.Blue
        Me.grpSelectedSenseNetwork.Location = New System.Drawing.Point(197, 54)
        Me.grpSelectedSenseNetwork.Name = "grpSelectedSenseNetwork"
        Me.grpSelectedSenseNetwork.Size = New System.Drawing.Size(280, 340)
        Me.grpSelectedSenseNetwork.TabIndex = 16
        Me.grpSelectedSenseNetwork.TabStop = False
        Me.grpSelectedSenseNetwork.Text = "Selected Sense Network based on recommended"
        '
        'pnlIin2
        '
        Me.pnlIin2.Controls.Add(Me.txtIinSenseGain)
        Me.pnlIin2.Controls.Add(Me.lblIinSenseGain)
        Me.pnlIin2.Controls.Add(Me.lblIinMaxDigitized)
        Me.pnlIin2.Controls.Add(Me.txtIinMaxDigitized)
        Me.pnlIin2.Controls.Add(Me.lblIinMaxDigitizedUnit)
        Me.pnlIin2.Location = New System.Drawing.Point(30, 241)
        Me.pnlIin2.Name = "pnlIin2"
        Me.pnlIin2.Size = New System.Drawing.Size(220, 65)
        Me.pnlIin2.TabIndex = 48
        '
        'txtIinSenseGain
        '
        Me.txtIinSenseGain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIinSenseGain.Enabled = False
        Me.txtIinSenseGain.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIinSenseGain.Location = New System.Drawing.Point(117, 7)
        Me.txtIinSenseGain.Name = "txtIinSenseGain"
        Me.txtIinSenseGain.ReadOnly = True
        Me.txtIinSenseGain.Size = New System.Drawing.Size(78, 22)
        Me.txtIinSenseGain.TabIndex = 32
        Me.txtIinSenseGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblIinSenseGain
        '
        Me.lblIinSenseGain.AutoSize = True
        Me.lblIinSenseGain.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIinSenseGain.ForeColor = System.Drawing.Color.Black
        Me.lblIinSenseGain.Location = New System.Drawing.Point(24, 9)
        Me.lblIinSenseGain.Name = "lblIinSenseGain"
        Me.lblIinSenseGain.Size = New System.Drawing.Size(88, 15)
        Me.lblIinSenseGain.TabIndex = 31
        Me.lblIinSenseGain.Text = "Iin Sense Gain"
        '
        'lblIinMaxDigitized
        '
        Me.lblIinMaxDigitized.AutoSize = True
        Me.lblIinMaxDigitized.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIinMaxDigitized.ForeColor = System.Drawing.Color.Black
        Me.lblIinMaxDigitized.Location = New System.Drawing.Point(9, 39)
        Me.lblIinMaxDigitized.Name = "lblIinMaxDigitized"
        Me.lblIinMaxDigitized.Size = New System.Drawing.Size(106, 15)
        Me.lblIinMaxDigitized.TabIndex = 33
        Me.lblIinMaxDigitized.Text = "Iin Max Digitized"
        '
        'txtIinMaxDigitized
        '
        Me.txtIinMaxDigitized.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIinMaxDigitized.Enabled = False
        Me.txtIinMaxDigitized.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIinMaxDigitized.Location = New System.Drawing.Point(117, 35)
        Me.txtIinMaxDigitized.Name = "txtIinMaxDigitized"
        Me.txtIinMaxDigitized.ReadOnly = True
        Me.txtIinMaxDigitized.Size = New System.Drawing.Size(78, 22)
        Me.txtIinMaxDigitized.TabIndex = 34
        Me.txtIinMaxDigitized.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblIinMaxDigitizedUnit
        '
        Me.lblIinMaxDigitizedUnit.AutoSize = True
        Me.lblIinMaxDigitizedUnit.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIinMaxDigitizedUnit.ForeColor = System.Drawing.Color.Black
        Me.lblIinMaxDigitizedUnit.Location = New System.Drawing.Point(197, 38)
        Me.lblIinMaxDigitizedUnit.Name = "lblIinMaxDigitizedUnit"
        Me.lblIinMaxDigitizedUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblIinMaxDigitizedUnit.TabIndex = 37
        Me.lblIinMaxDigitizedUnit.Text = "A"
        '
        'pnlPiSense1
        '
        Me.pnlPiSense1.Controls.Add(Me.nudSSNRp)
        Me.pnlPiSense1.Controls.Add(Me.chkUseRp)
        Me.pnlPiSense1.Controls.Add(Me.lblSSNRpUnit)
        Me.pnlPiSense1.Location = New System.Drawing.Point(71, 126)
        Me.pnlPiSense1.Name = "pnlPiSense1"
        Me.pnlPiSense1.Size = New System.Drawing.Size(187, 35)
        Me.pnlPiSense1.TabIndex = 44
        '
        'nudSSNRp
        '
        Me.nudSSNRp.DecimalPlaces = 3
        Me.nudSSNRp.Location = New System.Drawing.Point(80, 7)
        Me.nudSSNRp.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudSSNRp.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudSSNRp.Name = "nudSSNRp"
        Me.nudSSNRp.Size = New System.Drawing.Size(71, 22)
        Me.nudSSNRp.TabIndex = 41
        Me.nudSSNRp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudSSNRp.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkUseRp
        '
        Me.chkUseRp.AutoSize = True
        Me.chkUseRp.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseRp.ForeColor = System.Drawing.Color.Black
        Me.chkUseRp.Location = New System.Drawing.Point(9, 9)
        Me.chkUseRp.Name = "chkUseRp"
        Me.chkUseRp.Size = New System.Drawing.Size(67, 19)
        Me.chkUseRp.TabIndex = 23
        Me.chkUseRp.Text = "Use Rp"
        Me.chkUseRp.UseVisualStyleBackColor = True
        '
        'lblSSNRpUnit
        '
        Me.lblSSNRpUnit.AutoSize = True
        Me.lblSSNRpUnit.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSNRpUnit.ForeColor = System.Drawing.Color.Black
        Me.lblSSNRpUnit.Location = New System.Drawing.Point(154, 10)
        Me.lblSSNRpUnit.Name = "lblSSNRpUnit"
        Me.lblSSNRpUnit.Size = New System.Drawing.Size(24, 15)
        Me.lblSSNRpUnit.TabIndex = 27
        Me.lblSSNRpUnit.Text = "KΩ"
        '
        'pnlRecR1R2
        '
        Me.pnlRecR1R2.Controls.Add(Me.nudSSNR1)
        Me.pnlRecR1R2.Controls.Add(Me.lblSSNR1)
        Me.pnlRecR1R2.Controls.Add(Me.lblSSNR2)
        Me.pnlRecR1R2.Controls.Add(Me.nudSSNR2)
        Me.pnlRecR1R2.Controls.Add(Me.Label1)
        Me.pnlRecR1R2.Controls.Add(Me.lblSSNR1Unit)
        Me.pnlRecR1R2.Controls.Add(Me.lblSSNR2Unit)
        Me.pnlRecR1R2.Location = New System.Drawing.Point(113, 40)
        Me.pnlRecR1R2.Name = "pnlRecR1R2"
        Me.pnlRecR1R2.Size = New System.Drawing.Size(145, 71)
        Me.pnlRecR1R2.TabIndex = 33
        '
        'nudSSNR1
        '
        Me.nudSSNR1.DecimalPlaces = 3
        Me.nudSSNR1.Location = New System.Drawing.Point(39, 6)
        Me.nudSSNR1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudSSNR1.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudSSNR1.Name = "nudSSNR1"
        Me.nudSSNR1.Size = New System.Drawing.Size(71, 22)
        Me.nudSSNR1.TabIndex = 39
        Me.nudSSNR1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudSSNR1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblSSNR1
        '
        Me.lblSSNR1.AutoSize = True
        Me.lblSSNR1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSNR1.ForeColor = System.Drawing.Color.Black
        Me.lblSSNR1.Location = New System.Drawing.Point(14, 9)
        Me.lblSSNR1.Name = "lblSSNR1"
        Me.lblSSNR1.Size = New System.Drawing.Size(23, 15)
        Me.lblSSNR1.TabIndex = 0
        Me.lblSSNR1.Text = "R1"
        '
        'lblSSNR2
        '
        Me.lblSSNR2.AutoSize = True
        Me.lblSSNR2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSNR2.ForeColor = System.Drawing.Color.Black
        Me.lblSSNR2.Location = New System.Drawing.Point(14, 46)
        Me.lblSSNR2.Name = "lblSSNR2"
        Me.lblSSNR2.Size = New System.Drawing.Size(23, 15)
        Me.lblSSNR2.TabIndex = 2
        Me.lblSSNR2.Text = "R2"
        '
        'nudSSNR2
        '
        Me.nudSSNR2.DecimalPlaces = 3
        Me.nudSSNR2.Location = New System.Drawing.Point(39, 43)
        Me.nudSSNR2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudSSNR2.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nudSSNR2.Name = "nudSSNR2"
        Me.nudSSNR2.Size = New System.Drawing.Size(71, 22)
        Me.nudSSNR2.TabIndex = 40
        Me.nudSSNR2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudSSNR2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(112, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 15)
        Me.Label1.TabIndex = 24
        '
        'lblSSNR1Unit
        '
        Me.lblSSNR1Unit.AutoSize = True
        Me.lblSSNR1Unit.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSNR1Unit.ForeColor = System.Drawing.Color.Black
        Me.lblSSNR1Unit.Location = New System.Drawing.Point(113, 10)
        Me.lblSSNR1Unit.Name = "lblSSNR1Unit"
        Me.lblSSNR1Unit.Size = New System.Drawing.Size(24, 15)
        Me.lblSSNR1Unit.TabIndex = 25
        Me.lblSSNR1Unit.Text = "KΩ"
        '
        'lblSSNR2Unit
        '
        Me.lblSSNR2Unit.AutoSize = True
        Me.lblSSNR2Unit.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSNR2Unit.ForeColor = System.Drawing.Color.Black
        Me.lblSSNR2Unit.Location = New System.Drawing.Point(112, 46)
        Me.lblSSNR2Unit.Name = "lblSSNR2Unit"
        Me.lblSSNR2Unit.Size = New System.Drawing.Size(24, 15)
        Me.lblSSNR2Unit.TabIndex = 26
        Me.lblSSNR2Unit.Text = "KΩ"
        '
        'lblVinMaxDigitizedUnit
        '
        Me.lblVinMaxDigitizedUnit.AutoSize = True
        Me.lblVinMaxDigitizedUnit.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVinMaxDigitizedUnit.ForeColor = System.Drawing.Color.Black
        Me.lblVinMaxDigitizedUnit.Location = New System.Drawing.Point(227, 317)
        Me.lblVinMaxDigitizedUnit.Name = "lblVinMaxDigitizedUnit"
        Me.lblVinMaxDigitizedUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblVinMaxDigitizedUnit.TabIndex = 38
        Me.lblVinMaxDigitizedUnit.Text = "V"
        '
        'txtVinMaxDigitized
        '
        Me.txtVinMaxDigitized.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVinMaxDigitized.Enabled = False
        Me.txtVinMaxDigitized.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVinMaxDigitized.Location = New System.Drawing.Point(147, 313)
        Me.txtVinMaxDigitized.Name = "txtVinMaxDigitized"
        Me.txtVinMaxDigitized.ReadOnly = True
        Me.txtVinMaxDigitized.Size = New System.Drawing.Size(78, 22)
        Me.txtVinMaxDigitized.TabIndex = 36
        Me.txtVinMaxDigitized.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblVinMaxDigitized
        '
        Me.lblVinMaxDigitized.AutoSize = True
        Me.lblVinMaxDigitized.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVinMaxDigitized.ForeColor = System.Drawing.Color.Black
        Me.lblVinMaxDigitized.Location = New System.Drawing.Point(33, 316)
        Me.lblVinMaxDigitized.Name = "lblVinMaxDigitized"
        Me.lblVinMaxDigitized.Size = New System.Drawing.Size(112, 15)
        Me.lblVinMaxDigitized.TabIndex = 35
        Me.lblVinMaxDigitized.Text = "Vin Max Digitized"
        '
        'txtVinSenseGain
        '
        Me.txtVinSenseGain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVinSenseGain.Enabled = False
        Me.txtVinSenseGain.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVinSenseGain.Location = New System.Drawing.Point(147, 213)
        Me.txtVinSenseGain.Name = "txtVinSenseGain"
        Me.txtVinSenseGain.ReadOnly = True
        Me.txtVinSenseGain.Size = New System.Drawing.Size(78, 22)
        Me.txtVinSenseGain.TabIndex = 30
        Me.txtVinSenseGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblVinSenseGain
        '
        Me.lblVinSenseGain.AutoSize = True
        Me.lblVinSenseGain.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVinSenseGain.ForeColor = System.Drawing.Color.Black
        Me.lblVinSenseGain.Location = New System.Drawing.Point(49, 216)
        Me.lblVinSenseGain.Name = "lblVinSenseGain"
        Me.lblVinSenseGain.Size = New System.Drawing.Size(94, 15)
        Me.lblVinSenseGain.TabIndex = 29
        Me.lblVinSenseGain.Text = "Vin Sense Gain"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(42, 186)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(183, 13)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Calculated Characteristics:"
        '
        'grpInputSenseCircuitDiagram
        '
        Me.grpInputSenseCircuitDiagram.BackColor = System.Drawing.Color.Azure
        Me.grpInputSenseCircuitDiagram.Controls.Add(Me.picInputSenseType)
        Me.grpInputSenseCircuitDiagram.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpInputSenseCircuitDiagram.ForeColor = System.Drawing.Color.Blue
        Me.grpInputSenseCircuitDiagram.Location = New System.Drawing.Point(12, 12)
        Me.grpInputSenseCircuitDiagram.Name = "grpInputSenseCircuitDiagram"
        Me.grpInputSenseCircuitDiagram.Size = New System.Drawing.Size(239, 364)
        Me.grpInputSenseCircuitDiagram.TabIndex = 0
        Me.grpInputSenseCircuitDiagram.TabStop = False
        Me.grpInputSenseCircuitDiagram.Text = "Input Sense Circuit Diagram"
        '
        'picInputSenseType
        '
        Me.picInputSenseType.Image = My.Resources.Resources.InputSenseDisabledEstimate
        Me.picInputSenseType.Location = New System.Drawing.Point(6, 20)
        Me.picInputSenseType.Name = "picInputSenseType"
        Me.picInputSenseType.Size = New System.Drawing.Size(227, 332)
        Me.picInputSenseType.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picInputSenseType.TabIndex = 0
        Me.picInputSenseType.TabStop = False
        '
        'btnCopy
        '
        Me.btnCopy.Location = New System.Drawing.Point(12, 388)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(154, 27)
        Me.btnCopy.TabIndex = 43
        Me.btnCopy.Text = "Copy to Input Setting"
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'WarningProvider
        '
        Me.WarningProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.WarningProvider.ContainerControl = Me
        Me.WarningProvider.Icon = CType(resources.GetObject("WarningProvider.Icon"), System.Drawing.Icon)
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider1.ContainerControl = Me
        Me.ErrorProvider1.Icon = CType(resources.GetObject("ErrorProvider1.Icon"), System.Drawing.Icon)
        '
        'tmrErrorProvider
        '
        Me.tmrErrorProvider.Interval = 500
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp.BackgroundImage = My.Resources.Resources.HelpFileIcon
        Me.btnHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnHelp.FlatAppearance.BorderSize = 0
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Location = New System.Drawing.Point(188, 384)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(39, 34)
        Me.btnHelp.TabIndex = 897
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'SequoiaInputSenseDesignTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(763, 427)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCopy)
        Me.Controls.Add(Me.grpInputSenseCircuitDiagram)
        Me.Controls.Add(Me.grpInputSenseDesign)
        Me.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SequoiaInputSenseDesignTool"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Input Sense Design Tool"
        Me.grpInputSenseDesign.ResumeLayout(False)
        Me.grpInputSenseDesign.PerformLayout()
        Me.PanelcboInputSenseType.ResumeLayout(False)
        Me.pnlAmpGain.ResumeLayout(False)
        Me.pnlAmpGain.PerformLayout()
        CType(Me.nudCurrentSenseAmpGain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlIin1.ResumeLayout(False)
        Me.pnlIin1.PerformLayout()
        CType(Me.nudRshunt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIinMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPiSense2.ResumeLayout(False)
        Me.pnlPiSense2.PerformLayout()
        Me.pnlVinMax.ResumeLayout(False)
        Me.pnlVinMax.PerformLayout()
        Me.PanelcboVinMax.ResumeLayout(False)
        Me.grpSelectedSenseNetwork.ResumeLayout(False)
        Me.grpSelectedSenseNetwork.PerformLayout()
        Me.pnlIin2.ResumeLayout(False)
        Me.pnlIin2.PerformLayout()
        Me.pnlPiSense1.ResumeLayout(False)
        Me.pnlPiSense1.PerformLayout()
        CType(Me.nudSSNRp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRecR1R2.ResumeLayout(False)
        Me.pnlRecR1R2.PerformLayout()
        CType(Me.nudSSNR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSSNR2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpInputSenseCircuitDiagram.ResumeLayout(False)
        CType(Me.picInputSenseType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpInputSenseDesign As System.Windows.Forms.GroupBox
    Friend WithEvents grpInputSenseCircuitDiagram As System.Windows.Forms.GroupBox
    Friend WithEvents grpSelectedSenseNetwork As System.Windows.Forms.GroupBox
    Friend WithEvents lblSSNR2 As System.Windows.Forms.Label
    Friend WithEvents lblSSNR1 As System.Windows.Forms.Label
    Friend WithEvents picInputSenseType As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkUseRp As System.Windows.Forms.CheckBox
    Friend WithEvents lblSSNR1Unit As System.Windows.Forms.Label
    Friend WithEvents lblVinMaxDigitizedUnit As System.Windows.Forms.Label
    Friend WithEvents lblIinMaxDigitizedUnit As System.Windows.Forms.Label
    Friend WithEvents txtVinMaxDigitized As System.Windows.Forms.TextBox
    Friend WithEvents lblVinMaxDigitized As System.Windows.Forms.Label
    Friend WithEvents txtIinMaxDigitized As System.Windows.Forms.TextBox
    Friend WithEvents lblIinMaxDigitized As System.Windows.Forms.Label
    Friend WithEvents txtIinSenseGain As System.Windows.Forms.TextBox
    Friend WithEvents lblIinSenseGain As System.Windows.Forms.Label
    Friend WithEvents txtVinSenseGain As System.Windows.Forms.TextBox
    Friend WithEvents lblVinSenseGain As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblSSNRpUnit As System.Windows.Forms.Label
    Friend WithEvents lblSSNR2Unit As System.Windows.Forms.Label
    Friend WithEvents lblVinMax As System.Windows.Forms.Label
    Friend WithEvents cboVinMax As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblInputSenseType As System.Windows.Forms.Label
    Friend WithEvents cboInputSenseType As System.Windows.Forms.ComboBox
    Friend WithEvents lblIinMaxUnit As System.Windows.Forms.Label
    Friend WithEvents lblIinMax As System.Windows.Forms.Label
    Friend WithEvents lblRSNR2Unit As System.Windows.Forms.Label
    Friend WithEvents lblRSNR1Unit As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtRecR2 As System.Windows.Forms.TextBox
    Friend WithEvents txtRecR1 As System.Windows.Forms.TextBox
    Friend WithEvents lblRSNR2 As System.Windows.Forms.Label
    Friend WithEvents lblRSNR1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblCurrentSenseAMPGain As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblRshunt As System.Windows.Forms.Label
    Friend WithEvents lblRSNRpUnit As System.Windows.Forms.Label
    Friend WithEvents lblRSNC1Unit As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtRSNRp As System.Windows.Forms.TextBox
    Friend WithEvents txtRecC1 As System.Windows.Forms.TextBox
    Friend WithEvents lblRSNRp As System.Windows.Forms.Label
    Friend WithEvents lblRSNC1 As System.Windows.Forms.Label
    Friend WithEvents nudCurrentSenseAmpGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRshunt As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudIinMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSSNRp As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSSNR2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSSNR1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents pnlRecR1R2 As System.Windows.Forms.Panel
    Friend WithEvents pnlVinMax As System.Windows.Forms.Panel
    Friend WithEvents pnlAmpGain As System.Windows.Forms.Panel
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents pnlIin1 As System.Windows.Forms.Panel
    Friend WithEvents pnlPiSense2 As System.Windows.Forms.Panel
    Friend WithEvents pnlIin2 As System.Windows.Forms.Panel
    Friend WithEvents pnlPiSense1 As System.Windows.Forms.Panel
    Friend WithEvents PanelcboInputSenseType As System.Windows.Forms.Panel
    Friend WithEvents PanelcboVinMax As System.Windows.Forms.Panel
    Friend WithEvents btnHelp As System.Windows.Forms.Button
End Class
