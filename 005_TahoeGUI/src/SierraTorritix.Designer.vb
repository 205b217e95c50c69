<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SierraTorritix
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SierraTorritix))
        Me.grpLoadlineScaling = New System.Windows.Forms.GroupBox()
        Me.grpLoopB = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboLoopBScaling = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.nudLoopBLoadline = New System.Windows.Forms.NumericUpDown()
        Me.txtLoopBScalingEff = New System.Windows.Forms.TextBox()
        Me.txtLoopBLoadlineEff = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.grpLoopA = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.nudLoopALoadline = New System.Windows.Forms.NumericUpDown()
        Me.txtLoopAScalingEff = New System.Windows.Forms.TextBox()
        Me.txtLoopALoadlineEff = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboLoopAScaling = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkDriverId3v3 = New System.Windows.Forms.CheckBox()
        Me.chkDriverId2v1 = New System.Windows.Forms.CheckBox()
        Me.chkDriverId1v2 = New System.Windows.Forms.CheckBox()
        Me.chkDriverId0V = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtDriverID = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudIoffset = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudIsenGain = New System.Windows.Forms.NumericUpDown()
        Me.nudIsenGainTc = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudGainAdjusted = New System.Windows.Forms.NumericUpDown()
        Me.nudCondition = New System.Windows.Forms.NumericUpDown()
        Me.chkEnableDriverID = New System.Windows.Forms.CheckBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cboPhaseSelection = New System.Windows.Forms.ComboBox()
        Me.grpLoadlineScaling.SuspendLayout()
        Me.grpLoopB.SuspendLayout()
        CType(Me.nudLoopBLoadline, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopA.SuspendLayout()
        CType(Me.nudLoopALoadline, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudIoffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIsenGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIsenGainTc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudGainAdjusted, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCondition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpLoadlineScaling
        '
        Me.grpLoadlineScaling.BackColor = System.Drawing.Color.Azure
        Me.grpLoadlineScaling.Controls.Add(Me.grpLoopB)
        Me.grpLoadlineScaling.Controls.Add(Me.grpLoopA)
        Me.grpLoadlineScaling.ForeColor = System.Drawing.Color.Blue
        Me.grpLoadlineScaling.Location = New System.Drawing.Point(12, 12)
        Me.grpLoadlineScaling.Name = "grpLoadlineScaling"
        Me.grpLoadlineScaling.Size = New System.Drawing.Size(454, 162)
        Me.grpLoadlineScaling.TabIndex = 1
        Me.grpLoadlineScaling.TabStop = False
        Me.grpLoadlineScaling.Text = "Loadline Scaling"
        '
        'grpLoopB
        '
        Me.grpLoopB.Controls.Add(Me.Label13)
        Me.grpLoopB.Controls.Add(Me.cboLoopBScaling)
        Me.grpLoopB.Controls.Add(Me.Label14)
        Me.grpLoopB.Controls.Add(Me.nudLoopBLoadline)
        Me.grpLoopB.Controls.Add(Me.txtLoopBScalingEff)
        Me.grpLoopB.Controls.Add(Me.txtLoopBLoadlineEff)
        Me.grpLoopB.Controls.Add(Me.Label15)
        Me.grpLoopB.Controls.Add(Me.Label16)
        Me.grpLoopB.Controls.Add(Me.Label17)
        Me.grpLoopB.Controls.Add(Me.Label18)
        Me.grpLoopB.Location = New System.Drawing.Point(233, 19)
        Me.grpLoopB.Name = "grpLoopB"
        Me.grpLoopB.Size = New System.Drawing.Size(209, 132)
        Me.grpLoopB.TabIndex = 66
        Me.grpLoopB.TabStop = False
        Me.grpLoopB.Text = "Loop B"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(175, 105)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(23, 13)
        Me.Label13.TabIndex = 73
        Me.Label13.Text = "mΩ"
        '
        'cboLoopBScaling
        '
        Me.cboLoopBScaling.BackColor = System.Drawing.SystemColors.Control
        Me.cboLoopBScaling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBScaling.FormattingEnabled = True
        Me.cboLoopBScaling.Items.AddRange(New Object() {"0%", "20%", "40%", "50%", "70%", "85%", "90%", "100%"})
        Me.cboLoopBScaling.Location = New System.Drawing.Point(107, 21)
        Me.cboLoopBScaling.Name = "cboLoopBScaling"
        Me.cboLoopBScaling.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopBScaling.Size = New System.Drawing.Size(66, 21)
        Me.cboLoopBScaling.TabIndex = 65
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(175, 52)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(23, 13)
        Me.Label14.TabIndex = 72
        Me.Label14.Text = "mΩ"
        '
        'nudLoopBLoadline
        '
        Me.nudLoopBLoadline.DecimalPlaces = 4
        Me.nudLoopBLoadline.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBLoadline.Location = New System.Drawing.Point(107, 48)
        Me.nudLoopBLoadline.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopBLoadline.Name = "nudLoopBLoadline"
        Me.nudLoopBLoadline.Size = New System.Drawing.Size(66, 20)
        Me.nudLoopBLoadline.TabIndex = 71
        Me.nudLoopBLoadline.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBScalingEff
        '
        Me.txtLoopBScalingEff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBScalingEff.Enabled = False
        Me.txtLoopBScalingEff.Location = New System.Drawing.Point(107, 75)
        Me.txtLoopBScalingEff.Name = "txtLoopBScalingEff"
        Me.txtLoopBScalingEff.ReadOnly = True
        Me.txtLoopBScalingEff.Size = New System.Drawing.Size(66, 20)
        Me.txtLoopBScalingEff.TabIndex = 69
        Me.txtLoopBScalingEff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBLoadlineEff
        '
        Me.txtLoopBLoadlineEff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBLoadlineEff.Enabled = False
        Me.txtLoopBLoadlineEff.Location = New System.Drawing.Point(107, 101)
        Me.txtLoopBLoadlineEff.Name = "txtLoopBLoadlineEff"
        Me.txtLoopBLoadlineEff.ReadOnly = True
        Me.txtLoopBLoadlineEff.Size = New System.Drawing.Size(66, 20)
        Me.txtLoopBLoadlineEff.TabIndex = 68
        Me.txtLoopBLoadlineEff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(35, 104)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 14)
        Me.Label15.TabIndex = 67
        Me.Label15.Text = "Loadline Eff"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(41, 78)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 14)
        Me.Label16.TabIndex = 66
        Me.Label16.Text = "Scaling Eff"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(13, 50)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(92, 14)
        Me.Label17.TabIndex = 65
        Me.Label17.Text = "Loadline Config"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(19, 24)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(86, 14)
        Me.Label18.TabIndex = 64
        Me.Label18.Text = "Scaling Config"
        '
        'grpLoopA
        '
        Me.grpLoopA.Controls.Add(Me.Label6)
        Me.grpLoopA.Controls.Add(Me.Label38)
        Me.grpLoopA.Controls.Add(Me.nudLoopALoadline)
        Me.grpLoopA.Controls.Add(Me.txtLoopAScalingEff)
        Me.grpLoopA.Controls.Add(Me.txtLoopALoadlineEff)
        Me.grpLoopA.Controls.Add(Me.Label12)
        Me.grpLoopA.Controls.Add(Me.Label11)
        Me.grpLoopA.Controls.Add(Me.Label10)
        Me.grpLoopA.Controls.Add(Me.cboLoopAScaling)
        Me.grpLoopA.Controls.Add(Me.Label31)
        Me.grpLoopA.Location = New System.Drawing.Point(9, 19)
        Me.grpLoopA.Name = "grpLoopA"
        Me.grpLoopA.Size = New System.Drawing.Size(209, 132)
        Me.grpLoopA.TabIndex = 65
        Me.grpLoopA.TabStop = False
        Me.grpLoopA.Text = "Loop A"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(175, 105)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 13)
        Me.Label6.TabIndex = 73
        Me.Label6.Text = "mΩ"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(175, 52)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(23, 13)
        Me.Label38.TabIndex = 72
        Me.Label38.Text = "mΩ"
        '
        'nudLoopALoadline
        '
        Me.nudLoopALoadline.DecimalPlaces = 4
        Me.nudLoopALoadline.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopALoadline.Location = New System.Drawing.Point(107, 48)
        Me.nudLoopALoadline.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudLoopALoadline.Name = "nudLoopALoadline"
        Me.nudLoopALoadline.Size = New System.Drawing.Size(66, 20)
        Me.nudLoopALoadline.TabIndex = 71
        Me.nudLoopALoadline.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopAScalingEff
        '
        Me.txtLoopAScalingEff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAScalingEff.Enabled = False
        Me.txtLoopAScalingEff.Location = New System.Drawing.Point(107, 75)
        Me.txtLoopAScalingEff.Name = "txtLoopAScalingEff"
        Me.txtLoopAScalingEff.ReadOnly = True
        Me.txtLoopAScalingEff.Size = New System.Drawing.Size(66, 20)
        Me.txtLoopAScalingEff.TabIndex = 69
        Me.txtLoopAScalingEff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopALoadlineEff
        '
        Me.txtLoopALoadlineEff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopALoadlineEff.Enabled = False
        Me.txtLoopALoadlineEff.Location = New System.Drawing.Point(107, 101)
        Me.txtLoopALoadlineEff.Name = "txtLoopALoadlineEff"
        Me.txtLoopALoadlineEff.ReadOnly = True
        Me.txtLoopALoadlineEff.Size = New System.Drawing.Size(66, 20)
        Me.txtLoopALoadlineEff.TabIndex = 68
        Me.txtLoopALoadlineEff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(35, 104)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 14)
        Me.Label12.TabIndex = 67
        Me.Label12.Text = "Loadline Eff"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(41, 78)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 14)
        Me.Label11.TabIndex = 66
        Me.Label11.Text = "Scaling Eff"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(13, 50)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(92, 14)
        Me.Label10.TabIndex = 65
        Me.Label10.Text = "Loadline Config"
        '
        'cboLoopAScaling
        '
        Me.cboLoopAScaling.BackColor = System.Drawing.SystemColors.Control
        Me.cboLoopAScaling.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAScaling.FormattingEnabled = True
        Me.cboLoopAScaling.Items.AddRange(New Object() {"0%", "20%", "40%", "50%", "70%", "85%", "90%", "100%"})
        Me.cboLoopAScaling.Location = New System.Drawing.Point(107, 21)
        Me.cboLoopAScaling.Name = "cboLoopAScaling"
        Me.cboLoopAScaling.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLoopAScaling.Size = New System.Drawing.Size(66, 21)
        Me.cboLoopAScaling.TabIndex = 1
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(19, 24)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(86, 14)
        Me.Label31.TabIndex = 64
        Me.Label31.Text = "Scaling Config"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.chkDriverId3v3)
        Me.GroupBox1.Controls.Add(Me.chkDriverId2v1)
        Me.GroupBox1.Controls.Add(Me.chkDriverId1v2)
        Me.GroupBox1.Controls.Add(Me.chkDriverId0V)
        Me.GroupBox1.Location = New System.Drawing.Point(50, 52)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(260, 47)
        Me.GroupBox1.TabIndex = 61
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Use for driver ID"
        '
        'chkDriverId3v3
        '
        Me.chkDriverId3v3.AutoSize = True
        Me.chkDriverId3v3.Checked = True
        Me.chkDriverId3v3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDriverId3v3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDriverId3v3.Location = New System.Drawing.Point(195, 19)
        Me.chkDriverId3v3.Name = "chkDriverId3v3"
        Me.chkDriverId3v3.Size = New System.Drawing.Size(48, 17)
        Me.chkDriverId3v3.TabIndex = 3
        Me.chkDriverId3v3.Text = "3.3V"
        Me.chkDriverId3v3.UseVisualStyleBackColor = True
        '
        'chkDriverId2v1
        '
        Me.chkDriverId2v1.AutoSize = True
        Me.chkDriverId2v1.Checked = True
        Me.chkDriverId2v1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDriverId2v1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDriverId2v1.Location = New System.Drawing.Point(133, 19)
        Me.chkDriverId2v1.Name = "chkDriverId2v1"
        Me.chkDriverId2v1.Size = New System.Drawing.Size(48, 17)
        Me.chkDriverId2v1.TabIndex = 2
        Me.chkDriverId2v1.Text = "2.1V"
        Me.chkDriverId2v1.UseVisualStyleBackColor = True
        '
        'chkDriverId1v2
        '
        Me.chkDriverId1v2.AutoSize = True
        Me.chkDriverId1v2.Checked = True
        Me.chkDriverId1v2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDriverId1v2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDriverId1v2.Location = New System.Drawing.Point(71, 19)
        Me.chkDriverId1v2.Name = "chkDriverId1v2"
        Me.chkDriverId1v2.Size = New System.Drawing.Size(48, 17)
        Me.chkDriverId1v2.TabIndex = 1
        Me.chkDriverId1v2.Text = "1.2V"
        Me.chkDriverId1v2.UseVisualStyleBackColor = True
        '
        'chkDriverId0V
        '
        Me.chkDriverId0V.AutoSize = True
        Me.chkDriverId0V.Checked = True
        Me.chkDriverId0V.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDriverId0V.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDriverId0V.Location = New System.Drawing.Point(18, 19)
        Me.chkDriverId0V.Name = "chkDriverId0V"
        Me.chkDriverId0V.Size = New System.Drawing.Size(39, 17)
        Me.chkDriverId0V.TabIndex = 0
        Me.chkDriverId0V.Text = "0V"
        Me.chkDriverId0V.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Azure
        Me.GroupBox2.Controls.Add(Me.txtDriverID)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.nudIoffset)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.nudIsenGain)
        Me.GroupBox2.Controls.Add(Me.nudIsenGainTc)
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.chkEnableDriverID)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(12, 190)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(454, 293)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Driver ID"
        '
        'txtDriverID
        '
        Me.txtDriverID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDriverID.Enabled = False
        Me.txtDriverID.Location = New System.Drawing.Point(271, 28)
        Me.txtDriverID.Name = "txtDriverID"
        Me.txtDriverID.ReadOnly = True
        Me.txtDriverID.Size = New System.Drawing.Size(66, 20)
        Me.txtDriverID.TabIndex = 79
        Me.txtDriverID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(215, 31)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(54, 14)
        Me.Label19.TabIndex = 78
        Me.Label19.Text = "Driver ID"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(236, 165)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 14)
        Me.Label8.TabIndex = 77
        Me.Label8.Text = "A/Phase"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(113, 165)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 14)
        Me.Label9.TabIndex = 76
        Me.Label9.Text = "Ioffset"
        '
        'nudIoffset
        '
        Me.nudIoffset.DecimalPlaces = 3
        Me.nudIoffset.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudIoffset.Location = New System.Drawing.Point(157, 162)
        Me.nudIoffset.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudIoffset.Name = "nudIoffset"
        Me.nudIoffset.Size = New System.Drawing.Size(77, 20)
        Me.nudIoffset.TabIndex = 75
        Me.nudIoffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(251, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 14)
        Me.Label4.TabIndex = 74
        Me.Label4.Text = "ppm/deg C"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(98, 138)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 14)
        Me.Label5.TabIndex = 73
        Me.Label5.Text = "Isen Gain"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(80, 113)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 14)
        Me.Label7.TabIndex = 72
        Me.Label7.Text = "Isen Gain TC"
        '
        'nudIsenGain
        '
        Me.nudIsenGain.DecimalPlaces = 4
        Me.nudIsenGain.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudIsenGain.Location = New System.Drawing.Point(157, 136)
        Me.nudIsenGain.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudIsenGain.Name = "nudIsenGain"
        Me.nudIsenGain.Size = New System.Drawing.Size(90, 20)
        Me.nudIsenGain.TabIndex = 71
        Me.nudIsenGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudIsenGainTc
        '
        Me.nudIsenGainTc.DecimalPlaces = 2
        Me.nudIsenGainTc.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudIsenGainTc.Increment = New Decimal(New Integer() {12207031, 0, 0, 327680})
        Me.nudIsenGainTc.Location = New System.Drawing.Point(157, 110)
        Me.nudIsenGainTc.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudIsenGainTc.Name = "nudIsenGainTc"
        Me.nudIsenGainTc.Size = New System.Drawing.Size(90, 20)
        Me.nudIsenGainTc.TabIndex = 70
        Me.nudIsenGainTc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.nudGainAdjusted)
        Me.GroupBox3.Controls.Add(Me.nudCondition)
        Me.GroupBox3.Location = New System.Drawing.Point(50, 202)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(260, 82)
        Me.GroupBox3.TabIndex = 61
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Isense Gain Adjusted by Iout"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(186, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 14)
        Me.Label3.TabIndex = 69
        Me.Label3.Text = "A/Phase"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(23, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 14)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "Gain Adjusted"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(45, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 14)
        Me.Label1.TabIndex = 67
        Me.Label1.Text = "Condition"
        '
        'nudGainAdjusted
        '
        Me.nudGainAdjusted.DecimalPlaces = 5
        Me.nudGainAdjusted.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudGainAdjusted.Location = New System.Drawing.Point(107, 49)
        Me.nudGainAdjusted.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudGainAdjusted.Name = "nudGainAdjusted"
        Me.nudGainAdjusted.Size = New System.Drawing.Size(77, 20)
        Me.nudGainAdjusted.TabIndex = 3
        Me.nudGainAdjusted.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudCondition
        '
        Me.nudCondition.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudCondition.Location = New System.Drawing.Point(107, 23)
        Me.nudCondition.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudCondition.Name = "nudCondition"
        Me.nudCondition.Size = New System.Drawing.Size(77, 20)
        Me.nudCondition.TabIndex = 2
        Me.nudCondition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkEnableDriverID
        '
        Me.chkEnableDriverID.AutoSize = True
        Me.chkEnableDriverID.Checked = True
        Me.chkEnableDriverID.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnableDriverID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkEnableDriverID.Location = New System.Drawing.Point(50, 29)
        Me.chkEnableDriverID.Name = "chkEnableDriverID"
        Me.chkEnableDriverID.Size = New System.Drawing.Size(143, 17)
        Me.chkEnableDriverID.TabIndex = 0
        Me.chkEnableDriverID.Text = "Enable driver ID function"
        Me.chkEnableDriverID.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.ForeColor = System.Drawing.Color.Black
        Me.btnRefresh.Location = New System.Drawing.Point(173, 539)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(118, 27)
        Me.btnRefresh.TabIndex = 64
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(354, 539)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(64, 27)
        Me.btnClose.TabIndex = 63
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(34, 539)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(96, 27)
        Me.btnWrite.TabIndex = 62
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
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
        'errWriteButton
        '
        Me.errWriteButton.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errWriteButton.ContainerControl = Me
        Me.errWriteButton.Icon = CType(resources.GetObject("errWriteButton.Icon"), System.Drawing.Icon)
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(66, 500)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(192, 14)
        Me.Label22.TabIndex = 83
        Me.Label22.Text = "Phase selection for P2CL indicator"
        '
        'cboPhaseSelection
        '
        Me.cboPhaseSelection.BackColor = System.Drawing.SystemColors.Control
        Me.cboPhaseSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPhaseSelection.FormattingEnabled = True
        Me.cboPhaseSelection.Items.AddRange(New Object() {"0%", "20%", "50%", "60%", "70%", "85%", "90%", "100%"})
        Me.cboPhaseSelection.Location = New System.Drawing.Point(261, 496)
        Me.cboPhaseSelection.Name = "cboPhaseSelection"
        Me.cboPhaseSelection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPhaseSelection.Size = New System.Drawing.Size(119, 21)
        Me.cboPhaseSelection.TabIndex = 82
        '
        'SierraTorritix
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(476, 578)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.cboPhaseSelection)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.grpLoadlineScaling)
        Me.Name = "SierraTorritix"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sierra_Torritix"
        Me.grpLoadlineScaling.ResumeLayout(False)
        Me.grpLoopB.ResumeLayout(False)
        Me.grpLoopB.PerformLayout()
        CType(Me.nudLoopBLoadline, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLoopA.ResumeLayout(False)
        Me.grpLoopA.PerformLayout()
        CType(Me.nudLoopALoadline, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudIoffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIsenGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIsenGainTc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudGainAdjusted, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCondition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpLoadlineScaling As System.Windows.Forms.GroupBox
    Friend WithEvents cboLoopBScaling As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoopAScaling As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkDriverId3v3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDriverId2v1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDriverId1v2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDriverId0V As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudIoffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudIsenGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudIsenGainTc As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudGainAdjusted As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudCondition As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkEnableDriverID As System.Windows.Forms.CheckBox
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    Friend WithEvents grpLoopA As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudLoopALoadline As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtLoopAScalingEff As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopALoadlineEff As System.Windows.Forms.TextBox
    Friend WithEvents grpLoopB As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBLoadline As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtLoopBScalingEff As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopBLoadlineEff As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtDriverID As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cboPhaseSelection As System.Windows.Forms.ComboBox
End Class
