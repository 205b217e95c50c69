<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SierraBCurrentSenseDesignTool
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
        Me.txtISenseGain = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudTauMargin = New System.Windows.Forms.NumericUpDown()
        Me.nudL = New System.Windows.Forms.NumericUpDown()
        Me.lblSSNRcUnit = New System.Windows.Forms.Label()
        Me.lblSSNRbUnit = New System.Windows.Forms.Label()
        Me.lblRecCb = New System.Windows.Forms.Label()
        Me.lblISenseGain = New System.Windows.Forms.Label()
        Me.lblRecRcUnit = New System.Windows.Forms.Label()
        Me.lblSSNRc = New System.Windows.Forms.Label()
        Me.lblRecRbUnit = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtRecRc = New System.Windows.Forms.TextBox()
        Me.txtRecRb = New System.Windows.Forms.TextBox()
        Me.lblRecRc = New System.Windows.Forms.Label()
        Me.lblTauLDCR = New System.Windows.Forms.Label()
        Me.chkUseRc = New System.Windows.Forms.CheckBox()
        Me.lblRecRb = New System.Windows.Forms.Label()
        Me.lblTauNetwork = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblTauMargin = New System.Windows.Forms.Label()
        Me.lblDesiredImaxUnit = New System.Windows.Forms.Label()
        Me.lblDesiredImax = New System.Windows.Forms.Label()
        Me.lblLUnit = New System.Windows.Forms.Label()
        Me.lblDCR = New System.Windows.Forms.Label()
        Me.lblL = New System.Windows.Forms.Label()
        Me.cboRecCb = New System.Windows.Forms.ComboBox()
        Me.txtTauLDCR = New System.Windows.Forms.TextBox()
        Me.lblSSNRb = New System.Windows.Forms.Label()
        Me.picCurrentSenseType = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudSSNRc = New System.Windows.Forms.NumericUpDown()
        Me.nudSSNRb = New System.Windows.Forms.NumericUpDown()
        Me.lblTauMarginCalculatedUnit = New System.Windows.Forms.Label()
        Me.lblTauNetworkUnit = New System.Windows.Forms.Label()
        Me.txtTauMarginCalculated = New System.Windows.Forms.TextBox()
        Me.lblTauMarginCalculated = New System.Windows.Forms.Label()
        Me.grpSelectedSenseNetwork = New System.Windows.Forms.GroupBox()
        Me.lblTauLDCRUnit = New System.Windows.Forms.Label()
        Me.lblImaxDigitizedUnit = New System.Windows.Forms.Label()
        Me.txtImaxDigitized = New System.Windows.Forms.TextBox()
        Me.lblImaxDigitized = New System.Windows.Forms.Label()
        Me.lblSSNCbUnit = New System.Windows.Forms.Label()
        Me.txtSSNCb = New System.Windows.Forms.TextBox()
        Me.lblSSNCb = New System.Windows.Forms.Label()
        Me.txtTauNetwork = New System.Windows.Forms.TextBox()
        Me.grpInputSenseDesign = New System.Windows.Forms.GroupBox()
        Me.lblRecCbUnit = New System.Windows.Forms.Label()
        Me.lblTauMarginUnit = New System.Windows.Forms.Label()
        Me.txtDesiredImax = New System.Windows.Forms.TextBox()
        Me.lblDCRUnit = New System.Windows.Forms.Label()
        Me.nudDCR = New System.Windows.Forms.NumericUpDown()
        Me.grpCurrentSenseCircuitDiagram = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cboCurrentSenseType = New System.Windows.Forms.ComboBox()
        Me.nudDesiredImax = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.nudNumberOfPhases = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.nudVout = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.nudVin = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.nudFsw = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnCoppyLoopA = New System.Windows.Forms.Button()
        Me.btnCopyLoopB = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        CType(Me.nudTauMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCurrentSenseType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSSNRc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSSNRb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSelectedSenseNetwork.SuspendLayout()
        Me.grpInputSenseDesign.SuspendLayout()
        CType(Me.nudDCR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCurrentSenseCircuitDiagram.SuspendLayout()
        CType(Me.nudDesiredImax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNumberOfPhases, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFsw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtISenseGain
        '
        Me.txtISenseGain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtISenseGain.Enabled = False
        Me.txtISenseGain.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtISenseGain.Location = New System.Drawing.Point(149, 163)
        Me.txtISenseGain.Name = "txtISenseGain"
        Me.txtISenseGain.ReadOnly = True
        Me.txtISenseGain.Size = New System.Drawing.Size(78, 22)
        Me.txtISenseGain.TabIndex = 30
        Me.txtISenseGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(44, 136)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(183, 13)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Calculated Characteristics:"
        '
        'nudTauMargin
        '
        Me.nudTauMargin.Location = New System.Drawing.Point(129, 178)
        Me.nudTauMargin.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudTauMargin.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTauMargin.Name = "nudTauMargin"
        Me.nudTauMargin.Size = New System.Drawing.Size(78, 22)
        Me.nudTauMargin.TabIndex = 64
        Me.nudTauMargin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudTauMargin.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudL
        '
        Me.nudL.Location = New System.Drawing.Point(129, 102)
        Me.nudL.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudL.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudL.Name = "nudL"
        Me.nudL.Size = New System.Drawing.Size(78, 22)
        Me.nudL.TabIndex = 62
        Me.nudL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudL.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'lblSSNRcUnit
        '
        Me.lblSSNRcUnit.AutoSize = True
        Me.lblSSNRcUnit.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSNRcUnit.ForeColor = System.Drawing.Color.Black
        Me.lblSSNRcUnit.Location = New System.Drawing.Point(230, 94)
        Me.lblSSNRcUnit.Name = "lblSSNRcUnit"
        Me.lblSSNRcUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSSNRcUnit.TabIndex = 27
        Me.lblSSNRcUnit.Text = "Ω"
        '
        'lblSSNRbUnit
        '
        Me.lblSSNRbUnit.AutoSize = True
        Me.lblSSNRbUnit.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSNRbUnit.ForeColor = System.Drawing.Color.Black
        Me.lblSSNRbUnit.Location = New System.Drawing.Point(230, 63)
        Me.lblSSNRbUnit.Name = "lblSSNRbUnit"
        Me.lblSSNRbUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblSSNRbUnit.TabIndex = 26
        Me.lblSSNRbUnit.Text = "Ω"
        '
        'lblRecCb
        '
        Me.lblRecCb.AutoSize = True
        Me.lblRecCb.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecCb.ForeColor = System.Drawing.Color.Black
        Me.lblRecCb.Location = New System.Drawing.Point(79, 270)
        Me.lblRecCb.Name = "lblRecCb"
        Me.lblRecCb.Size = New System.Drawing.Size(23, 15)
        Me.lblRecCb.TabIndex = 55
        Me.lblRecCb.Text = "Cb"
        '
        'lblISenseGain
        '
        Me.lblISenseGain.AutoSize = True
        Me.lblISenseGain.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblISenseGain.ForeColor = System.Drawing.Color.Black
        Me.lblISenseGain.Location = New System.Drawing.Point(38, 167)
        Me.lblISenseGain.Name = "lblISenseGain"
        Me.lblISenseGain.Size = New System.Drawing.Size(108, 14)
        Me.lblISenseGain.TabIndex = 29
        Me.lblISenseGain.Text = "Isense Gain to Use"
        '
        'lblRecRcUnit
        '
        Me.lblRecRcUnit.AutoSize = True
        Me.lblRecRcUnit.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecRcUnit.ForeColor = System.Drawing.Color.Black
        Me.lblRecRcUnit.Location = New System.Drawing.Point(193, 326)
        Me.lblRecRcUnit.Name = "lblRecRcUnit"
        Me.lblRecRcUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblRecRcUnit.TabIndex = 54
        Me.lblRecRcUnit.Text = "Ω"
        '
        'lblSSNRc
        '
        Me.lblSSNRc.AutoSize = True
        Me.lblSSNRc.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSNRc.ForeColor = System.Drawing.Color.Black
        Me.lblSSNRc.Location = New System.Drawing.Point(120, 92)
        Me.lblSSNRc.Name = "lblSSNRc"
        Me.lblSSNRc.Size = New System.Drawing.Size(22, 15)
        Me.lblSSNRc.TabIndex = 4
        Me.lblSSNRc.Text = "Rc"
        '
        'lblRecRbUnit
        '
        Me.lblRecRbUnit.AutoSize = True
        Me.lblRecRbUnit.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecRbUnit.ForeColor = System.Drawing.Color.Black
        Me.lblRecRbUnit.Location = New System.Drawing.Point(193, 298)
        Me.lblRecRbUnit.Name = "lblRecRbUnit"
        Me.lblRecRbUnit.Size = New System.Drawing.Size(16, 15)
        Me.lblRecRbUnit.TabIndex = 53
        Me.lblRecRbUnit.Text = "Ω"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(193, 298)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(0, 15)
        Me.Label9.TabIndex = 52
        '
        'txtRecRc
        '
        Me.txtRecRc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRecRc.Enabled = False
        Me.txtRecRc.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRecRc.Location = New System.Drawing.Point(109, 323)
        Me.txtRecRc.Name = "txtRecRc"
        Me.txtRecRc.ReadOnly = True
        Me.txtRecRc.Size = New System.Drawing.Size(78, 22)
        Me.txtRecRc.TabIndex = 51
        Me.txtRecRc.Text = "1000"
        Me.txtRecRc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRecRb
        '
        Me.txtRecRb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRecRb.Enabled = False
        Me.txtRecRb.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRecRb.Location = New System.Drawing.Point(109, 295)
        Me.txtRecRb.Name = "txtRecRb"
        Me.txtRecRb.ReadOnly = True
        Me.txtRecRb.Size = New System.Drawing.Size(78, 22)
        Me.txtRecRb.TabIndex = 50
        Me.txtRecRb.Text = "1000"
        Me.txtRecRb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblRecRc
        '
        Me.lblRecRc.AutoSize = True
        Me.lblRecRc.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecRc.ForeColor = System.Drawing.Color.Black
        Me.lblRecRc.Location = New System.Drawing.Point(80, 326)
        Me.lblRecRc.Name = "lblRecRc"
        Me.lblRecRc.Size = New System.Drawing.Size(22, 15)
        Me.lblRecRc.TabIndex = 49
        Me.lblRecRc.Text = "Rc"
        '
        'lblTauLDCR
        '
        Me.lblTauLDCR.AutoSize = True
        Me.lblTauLDCR.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTauLDCR.ForeColor = System.Drawing.Color.Black
        Me.lblTauLDCR.Location = New System.Drawing.Point(76, 194)
        Me.lblTauLDCR.Name = "lblTauLDCR"
        Me.lblTauLDCR.Size = New System.Drawing.Size(63, 15)
        Me.lblTauLDCR.TabIndex = 31
        Me.lblTauLDCR.Text = " τ (L/DCR)"
        '
        'chkUseRc
        '
        Me.chkUseRc.AutoSize = True
        Me.chkUseRc.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseRc.ForeColor = System.Drawing.Color.Black
        Me.chkUseRc.Location = New System.Drawing.Point(28, 91)
        Me.chkUseRc.Name = "chkUseRc"
        Me.chkUseRc.Size = New System.Drawing.Size(66, 19)
        Me.chkUseRc.TabIndex = 23
        Me.chkUseRc.Text = "Use Rc"
        Me.chkUseRc.UseVisualStyleBackColor = True
        '
        'lblRecRb
        '
        Me.lblRecRb.AutoSize = True
        Me.lblRecRb.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecRb.ForeColor = System.Drawing.Color.Black
        Me.lblRecRb.Location = New System.Drawing.Point(80, 298)
        Me.lblRecRb.Name = "lblRecRb"
        Me.lblRecRb.Size = New System.Drawing.Size(23, 15)
        Me.lblRecRb.TabIndex = 48
        Me.lblRecRb.Text = "Rb"
        '
        'lblTauNetwork
        '
        Me.lblTauNetwork.AutoSize = True
        Me.lblTauNetwork.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTauNetwork.ForeColor = System.Drawing.Color.Black
        Me.lblTauNetwork.Location = New System.Drawing.Point(70, 222)
        Me.lblTauNetwork.Name = "lblTauNetwork"
        Me.lblTauNetwork.Size = New System.Drawing.Size(71, 15)
        Me.lblTauNetwork.TabIndex = 33
        Me.lblTauNetwork.Text = "τ (network)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(37, 220)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(143, 39)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "Recommended " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "        Sense Network:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblTauMargin
        '
        Me.lblTauMargin.AutoSize = True
        Me.lblTauMargin.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTauMargin.ForeColor = System.Drawing.Color.Black
        Me.lblTauMargin.Location = New System.Drawing.Point(66, 180)
        Me.lblTauMargin.Name = "lblTauMargin"
        Me.lblTauMargin.Size = New System.Drawing.Size(56, 15)
        Me.lblTauMargin.TabIndex = 45
        Me.lblTauMargin.Text = "τ margin"
        '
        'lblDesiredImaxUnit
        '
        Me.lblDesiredImaxUnit.AutoSize = True
        Me.lblDesiredImaxUnit.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesiredImaxUnit.ForeColor = System.Drawing.Color.Black
        Me.lblDesiredImaxUnit.Location = New System.Drawing.Point(211, 142)
        Me.lblDesiredImaxUnit.Name = "lblDesiredImaxUnit"
        Me.lblDesiredImaxUnit.Size = New System.Drawing.Size(29, 15)
        Me.lblDesiredImaxUnit.TabIndex = 44
        Me.lblDesiredImaxUnit.Text = "A/ϕ"
        '
        'lblDesiredImax
        '
        Me.lblDesiredImax.AutoSize = True
        Me.lblDesiredImax.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesiredImax.ForeColor = System.Drawing.Color.Black
        Me.lblDesiredImax.Location = New System.Drawing.Point(39, 142)
        Me.lblDesiredImax.Name = "lblDesiredImax"
        Me.lblDesiredImax.Size = New System.Drawing.Size(83, 15)
        Me.lblDesiredImax.TabIndex = 42
        Me.lblDesiredImax.Text = "Desired Imax"
        '
        'lblLUnit
        '
        Me.lblLUnit.AutoSize = True
        Me.lblLUnit.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLUnit.ForeColor = System.Drawing.Color.Black
        Me.lblLUnit.Location = New System.Drawing.Point(211, 104)
        Me.lblLUnit.Name = "lblLUnit"
        Me.lblLUnit.Size = New System.Drawing.Size(23, 15)
        Me.lblLUnit.TabIndex = 41
        Me.lblLUnit.Text = "nH"
        '
        'lblDCR
        '
        Me.lblDCR.AutoSize = True
        Me.lblDCR.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDCR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDCR.Location = New System.Drawing.Point(91, 68)
        Me.lblDCR.Name = "lblDCR"
        Me.lblDCR.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblDCR.Size = New System.Drawing.Size(32, 15)
        Me.lblDCR.TabIndex = 40
        Me.lblDCR.Text = "DCR"
        Me.lblDCR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblL
        '
        Me.lblL.AutoSize = True
        Me.lblL.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL.ForeColor = System.Drawing.Color.Black
        Me.lblL.Location = New System.Drawing.Point(110, 104)
        Me.lblL.Name = "lblL"
        Me.lblL.Size = New System.Drawing.Size(13, 15)
        Me.lblL.TabIndex = 39
        Me.lblL.Text = "L"
        '
        'cboRecCb
        '
        Me.cboRecCb.FormattingEnabled = True
        Me.cboRecCb.Items.AddRange(New Object() {"0.10", "0.15", "0.22", "0.33", "0.47", "0.68", "1.00", "1.50", "2.20", "3.30", "4.70", "6.80", "10.0", "22.0"})
        Me.cboRecCb.Location = New System.Drawing.Point(111, 267)
        Me.cboRecCb.Name = "cboRecCb"
        Me.cboRecCb.Size = New System.Drawing.Size(78, 23)
        Me.cboRecCb.TabIndex = 41
        Me.cboRecCb.Text = "0.22"
        '
        'txtTauLDCR
        '
        Me.txtTauLDCR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTauLDCR.Enabled = False
        Me.txtTauLDCR.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTauLDCR.Location = New System.Drawing.Point(149, 191)
        Me.txtTauLDCR.Name = "txtTauLDCR"
        Me.txtTauLDCR.ReadOnly = True
        Me.txtTauLDCR.Size = New System.Drawing.Size(78, 22)
        Me.txtTauLDCR.TabIndex = 32
        Me.txtTauLDCR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSSNRb
        '
        Me.lblSSNRb.AutoSize = True
        Me.lblSSNRb.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSNRb.ForeColor = System.Drawing.Color.Black
        Me.lblSSNRb.Location = New System.Drawing.Point(120, 61)
        Me.lblSSNRb.Name = "lblSSNRb"
        Me.lblSSNRb.Size = New System.Drawing.Size(23, 15)
        Me.lblSSNRb.TabIndex = 2
        Me.lblSSNRb.Text = "Rb"
        '
        'picCurrentSenseType
        '
        Me.picCurrentSenseType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.picCurrentSenseType.Image = My.Resources.Resources.CurrentSenseDCR
        Me.picCurrentSenseType.Location = New System.Drawing.Point(6, 20)
        Me.picCurrentSenseType.Name = "picCurrentSenseType"
        Me.picCurrentSenseType.Size = New System.Drawing.Size(262, 173)
        Me.picCurrentSenseType.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picCurrentSenseType.TabIndex = 0
        Me.picCurrentSenseType.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(37, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 13)
        Me.Label3.TabIndex = 39
        Me.Label3.Text = "Enter Design Targets:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'nudSSNRc
        '
        Me.nudSSNRc.Enabled = False
        Me.nudSSNRc.Location = New System.Drawing.Point(156, 90)
        Me.nudSSNRc.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudSSNRc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSSNRc.Name = "nudSSNRc"
        Me.nudSSNRc.Size = New System.Drawing.Size(71, 22)
        Me.nudSSNRc.TabIndex = 41
        Me.nudSSNRc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudSSNRc.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'nudSSNRb
        '
        Me.nudSSNRb.Location = New System.Drawing.Point(156, 59)
        Me.nudSSNRb.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudSSNRb.Name = "nudSSNRb"
        Me.nudSSNRb.Size = New System.Drawing.Size(71, 22)
        Me.nudSSNRb.TabIndex = 40
        Me.nudSSNRb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudSSNRb.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'lblTauMarginCalculatedUnit
        '
        Me.lblTauMarginCalculatedUnit.AutoSize = True
        Me.lblTauMarginCalculatedUnit.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTauMarginCalculatedUnit.ForeColor = System.Drawing.Color.Black
        Me.lblTauMarginCalculatedUnit.Location = New System.Drawing.Point(233, 250)
        Me.lblTauMarginCalculatedUnit.Name = "lblTauMarginCalculatedUnit"
        Me.lblTauMarginCalculatedUnit.Size = New System.Drawing.Size(15, 15)
        Me.lblTauMarginCalculatedUnit.TabIndex = 38
        Me.lblTauMarginCalculatedUnit.Text = "%"
        '
        'lblTauNetworkUnit
        '
        Me.lblTauNetworkUnit.AutoSize = True
        Me.lblTauNetworkUnit.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTauNetworkUnit.ForeColor = System.Drawing.Color.Black
        Me.lblTauNetworkUnit.Location = New System.Drawing.Point(233, 222)
        Me.lblTauNetworkUnit.Name = "lblTauNetworkUnit"
        Me.lblTauNetworkUnit.Size = New System.Drawing.Size(20, 15)
        Me.lblTauNetworkUnit.TabIndex = 37
        Me.lblTauNetworkUnit.Text = "μs"
        '
        'txtTauMarginCalculated
        '
        Me.txtTauMarginCalculated.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTauMarginCalculated.Enabled = False
        Me.txtTauMarginCalculated.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTauMarginCalculated.Location = New System.Drawing.Point(149, 247)
        Me.txtTauMarginCalculated.Name = "txtTauMarginCalculated"
        Me.txtTauMarginCalculated.ReadOnly = True
        Me.txtTauMarginCalculated.Size = New System.Drawing.Size(78, 22)
        Me.txtTauMarginCalculated.TabIndex = 36
        Me.txtTauMarginCalculated.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTauMarginCalculated
        '
        Me.lblTauMarginCalculated.AutoSize = True
        Me.lblTauMarginCalculated.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTauMarginCalculated.ForeColor = System.Drawing.Color.Black
        Me.lblTauMarginCalculated.Location = New System.Drawing.Point(84, 250)
        Me.lblTauMarginCalculated.Name = "lblTauMarginCalculated"
        Me.lblTauMarginCalculated.Size = New System.Drawing.Size(56, 15)
        Me.lblTauMarginCalculated.TabIndex = 35
        Me.lblTauMarginCalculated.Text = "τ margin"
        '
        'grpSelectedSenseNetwork
        '
        Me.grpSelectedSenseNetwork.CausesValidation = False
        Me.grpSelectedSenseNetwork.Controls.Add(Me.lblTauLDCRUnit)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.lblImaxDigitizedUnit)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.txtImaxDigitized)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.lblImaxDigitized)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.lblSSNCbUnit)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.txtSSNCb)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.lblSSNCb)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.nudSSNRc)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.nudSSNRb)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.lblTauMarginCalculatedUnit)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.lblTauNetworkUnit)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.txtTauMarginCalculated)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.lblTauMarginCalculated)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.txtTauNetwork)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.lblTauNetwork)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.txtTauLDCR)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.lblTauLDCR)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.txtISenseGain)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.lblISenseGain)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.Label2)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.lblSSNRcUnit)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.lblSSNRbUnit)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.chkUseRc)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.lblSSNRc)
        Me.grpSelectedSenseNetwork.Controls.Add(Me.lblSSNRb)
        Me.grpSelectedSenseNetwork.ForeColor = System.Drawing.Color.Blue
        Me.grpSelectedSenseNetwork.Location = New System.Drawing.Point(267, 41)
        Me.grpSelectedSenseNetwork.Name = "grpSelectedSenseNetwork"
        Me.grpSelectedSenseNetwork.Size = New System.Drawing.Size(280, 322)
        Me.grpSelectedSenseNetwork.TabIndex = 16
        Me.grpSelectedSenseNetwork.TabStop = False
        Me.grpSelectedSenseNetwork.Text = "Selected Sense Network based on recommended"
        '
        'lblTauLDCRUnit
        '
        Me.lblTauLDCRUnit.AutoSize = True
        Me.lblTauLDCRUnit.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTauLDCRUnit.ForeColor = System.Drawing.Color.Black
        Me.lblTauLDCRUnit.Location = New System.Drawing.Point(233, 194)
        Me.lblTauLDCRUnit.Name = "lblTauLDCRUnit"
        Me.lblTauLDCRUnit.Size = New System.Drawing.Size(20, 15)
        Me.lblTauLDCRUnit.TabIndex = 77
        Me.lblTauLDCRUnit.Text = "μs"
        '
        'lblImaxDigitizedUnit
        '
        Me.lblImaxDigitizedUnit.AutoSize = True
        Me.lblImaxDigitizedUnit.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImaxDigitizedUnit.ForeColor = System.Drawing.Color.Black
        Me.lblImaxDigitizedUnit.Location = New System.Drawing.Point(233, 277)
        Me.lblImaxDigitizedUnit.Name = "lblImaxDigitizedUnit"
        Me.lblImaxDigitizedUnit.Size = New System.Drawing.Size(29, 15)
        Me.lblImaxDigitizedUnit.TabIndex = 76
        Me.lblImaxDigitizedUnit.Text = "A/ϕ"
        '
        'txtImaxDigitized
        '
        Me.txtImaxDigitized.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtImaxDigitized.Enabled = False
        Me.txtImaxDigitized.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImaxDigitized.Location = New System.Drawing.Point(149, 274)
        Me.txtImaxDigitized.Name = "txtImaxDigitized"
        Me.txtImaxDigitized.ReadOnly = True
        Me.txtImaxDigitized.Size = New System.Drawing.Size(78, 22)
        Me.txtImaxDigitized.TabIndex = 75
        Me.txtImaxDigitized.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblImaxDigitized
        '
        Me.lblImaxDigitized.AutoSize = True
        Me.lblImaxDigitized.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImaxDigitized.ForeColor = System.Drawing.Color.Black
        Me.lblImaxDigitized.Location = New System.Drawing.Point(51, 277)
        Me.lblImaxDigitized.Name = "lblImaxDigitized"
        Me.lblImaxDigitized.Size = New System.Drawing.Size(92, 15)
        Me.lblImaxDigitized.TabIndex = 74
        Me.lblImaxDigitized.Text = "Imax Digitized"
        '
        'lblSSNCbUnit
        '
        Me.lblSSNCbUnit.AutoSize = True
        Me.lblSSNCbUnit.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSNCbUnit.ForeColor = System.Drawing.Color.Black
        Me.lblSSNCbUnit.Location = New System.Drawing.Point(229, 31)
        Me.lblSSNCbUnit.Name = "lblSSNCbUnit"
        Me.lblSSNCbUnit.Size = New System.Drawing.Size(21, 15)
        Me.lblSSNCbUnit.TabIndex = 73
        Me.lblSSNCbUnit.Text = "μF"
        '
        'txtSSNCb
        '
        Me.txtSSNCb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSSNCb.Enabled = False
        Me.txtSSNCb.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSSNCb.Location = New System.Drawing.Point(156, 28)
        Me.txtSSNCb.Name = "txtSSNCb"
        Me.txtSSNCb.ReadOnly = True
        Me.txtSSNCb.Size = New System.Drawing.Size(71, 22)
        Me.txtSSNCb.TabIndex = 72
        Me.txtSSNCb.Text = "0.22"
        Me.txtSSNCb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtSSNCb.WordWrap = False
        '
        'lblSSNCb
        '
        Me.lblSSNCb.AutoSize = True
        Me.lblSSNCb.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSNCb.ForeColor = System.Drawing.Color.Black
        Me.lblSSNCb.Location = New System.Drawing.Point(120, 31)
        Me.lblSSNCb.Name = "lblSSNCb"
        Me.lblSSNCb.Size = New System.Drawing.Size(23, 15)
        Me.lblSSNCb.TabIndex = 71
        Me.lblSSNCb.Text = "Cb"
        '
        'txtTauNetwork
        '
        Me.txtTauNetwork.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTauNetwork.Enabled = False
        Me.txtTauNetwork.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTauNetwork.Location = New System.Drawing.Point(149, 219)
        Me.txtTauNetwork.Name = "txtTauNetwork"
        Me.txtTauNetwork.ReadOnly = True
        Me.txtTauNetwork.Size = New System.Drawing.Size(78, 22)
        Me.txtTauNetwork.TabIndex = 34
        Me.txtTauNetwork.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grpInputSenseDesign
        '
        Me.grpInputSenseDesign.BackColor = System.Drawing.Color.Azure
        Me.grpInputSenseDesign.Controls.Add(Me.lblRecCbUnit)
        Me.grpInputSenseDesign.Controls.Add(Me.lblTauMarginUnit)
        Me.grpInputSenseDesign.Controls.Add(Me.txtDesiredImax)
        Me.grpInputSenseDesign.Controls.Add(Me.lblDCRUnit)
        Me.grpInputSenseDesign.Controls.Add(Me.nudDCR)
        Me.grpInputSenseDesign.Controls.Add(Me.nudTauMargin)
        Me.grpInputSenseDesign.Controls.Add(Me.nudL)
        Me.grpInputSenseDesign.Controls.Add(Me.lblRecCb)
        Me.grpInputSenseDesign.Controls.Add(Me.lblRecRcUnit)
        Me.grpInputSenseDesign.Controls.Add(Me.lblRecRbUnit)
        Me.grpInputSenseDesign.Controls.Add(Me.Label9)
        Me.grpInputSenseDesign.Controls.Add(Me.txtRecRc)
        Me.grpInputSenseDesign.Controls.Add(Me.txtRecRb)
        Me.grpInputSenseDesign.Controls.Add(Me.lblRecRc)
        Me.grpInputSenseDesign.Controls.Add(Me.lblRecRb)
        Me.grpInputSenseDesign.Controls.Add(Me.Label6)
        Me.grpInputSenseDesign.Controls.Add(Me.lblTauMargin)
        Me.grpInputSenseDesign.Controls.Add(Me.lblDesiredImaxUnit)
        Me.grpInputSenseDesign.Controls.Add(Me.lblDesiredImax)
        Me.grpInputSenseDesign.Controls.Add(Me.lblLUnit)
        Me.grpInputSenseDesign.Controls.Add(Me.lblDCR)
        Me.grpInputSenseDesign.Controls.Add(Me.lblL)
        Me.grpInputSenseDesign.Controls.Add(Me.cboRecCb)
        Me.grpInputSenseDesign.Controls.Add(Me.Label3)
        Me.grpInputSenseDesign.Controls.Add(Me.grpSelectedSenseNetwork)
        Me.grpInputSenseDesign.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpInputSenseDesign.ForeColor = System.Drawing.Color.Blue
        Me.grpInputSenseDesign.Location = New System.Drawing.Point(333, 14)
        Me.grpInputSenseDesign.Name = "grpInputSenseDesign"
        Me.grpInputSenseDesign.Size = New System.Drawing.Size(553, 364)
        Me.grpInputSenseDesign.TabIndex = 1
        Me.grpInputSenseDesign.TabStop = False
        Me.grpInputSenseDesign.Text = "Current Sense Network Design Tool"
        '
        'lblRecCbUnit
        '
        Me.lblRecCbUnit.AutoSize = True
        Me.lblRecCbUnit.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecCbUnit.ForeColor = System.Drawing.Color.Black
        Me.lblRecCbUnit.Location = New System.Drawing.Point(193, 272)
        Me.lblRecCbUnit.Name = "lblRecCbUnit"
        Me.lblRecCbUnit.Size = New System.Drawing.Size(21, 15)
        Me.lblRecCbUnit.TabIndex = 70
        Me.lblRecCbUnit.Text = "μF"
        '
        'lblTauMarginUnit
        '
        Me.lblTauMarginUnit.AutoSize = True
        Me.lblTauMarginUnit.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTauMarginUnit.ForeColor = System.Drawing.Color.Black
        Me.lblTauMarginUnit.Location = New System.Drawing.Point(211, 180)
        Me.lblTauMarginUnit.Name = "lblTauMarginUnit"
        Me.lblTauMarginUnit.Size = New System.Drawing.Size(15, 15)
        Me.lblTauMarginUnit.TabIndex = 69
        Me.lblTauMarginUnit.Text = "%"
        '
        'txtDesiredImax
        '
        Me.txtDesiredImax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDesiredImax.Enabled = False
        Me.txtDesiredImax.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesiredImax.Location = New System.Drawing.Point(129, 139)
        Me.txtDesiredImax.Name = "txtDesiredImax"
        Me.txtDesiredImax.ReadOnly = True
        Me.txtDesiredImax.Size = New System.Drawing.Size(78, 22)
        Me.txtDesiredImax.TabIndex = 68
        Me.txtDesiredImax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDCRUnit
        '
        Me.lblDCRUnit.AutoSize = True
        Me.lblDCRUnit.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDCRUnit.ForeColor = System.Drawing.Color.Black
        Me.lblDCRUnit.Location = New System.Drawing.Point(211, 67)
        Me.lblDCRUnit.Name = "lblDCRUnit"
        Me.lblDCRUnit.Size = New System.Drawing.Size(27, 15)
        Me.lblDCRUnit.TabIndex = 67
        Me.lblDCRUnit.Text = "mΩ"
        '
        'nudDCR
        '
        Me.nudDCR.DecimalPlaces = 2
        Me.nudDCR.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudDCR.Location = New System.Drawing.Point(129, 65)
        Me.nudDCR.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudDCR.Name = "nudDCR"
        Me.nudDCR.Size = New System.Drawing.Size(78, 22)
        Me.nudDCR.TabIndex = 66
        Me.nudDCR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudDCR.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'grpCurrentSenseCircuitDiagram
        '
        Me.grpCurrentSenseCircuitDiagram.BackColor = System.Drawing.Color.Azure
        Me.grpCurrentSenseCircuitDiagram.Controls.Add(Me.picCurrentSenseType)
        Me.grpCurrentSenseCircuitDiagram.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCurrentSenseCircuitDiagram.ForeColor = System.Drawing.Color.Blue
        Me.grpCurrentSenseCircuitDiagram.Location = New System.Drawing.Point(41, 65)
        Me.grpCurrentSenseCircuitDiagram.Name = "grpCurrentSenseCircuitDiagram"
        Me.grpCurrentSenseCircuitDiagram.Size = New System.Drawing.Size(274, 199)
        Me.grpCurrentSenseCircuitDiagram.TabIndex = 0
        Me.grpCurrentSenseCircuitDiagram.TabStop = False
        Me.grpCurrentSenseCircuitDiagram.Text = "Current Sense Circuit Diagram"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(51, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(120, 15)
        Me.Label24.TabIndex = 79
        Me.Label24.Text = "Current Sense Type"
        '
        'cboCurrentSenseType
        '
        Me.cboCurrentSenseType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurrentSenseType.FormattingEnabled = True
        Me.cboCurrentSenseType.Items.AddRange(New Object() {"DCR", "Traveler/Voyager", "BigRock", "Sense Resistor", "Sapphire/Denali"})
        Me.cboCurrentSenseType.Location = New System.Drawing.Point(178, 17)
        Me.cboCurrentSenseType.Name = "cboCurrentSenseType"
        Me.cboCurrentSenseType.Size = New System.Drawing.Size(115, 21)
        Me.cboCurrentSenseType.TabIndex = 78
        '
        'nudDesiredImax
        '
        Me.nudDesiredImax.Location = New System.Drawing.Point(199, 391)
        Me.nudDesiredImax.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudDesiredImax.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDesiredImax.Name = "nudDesiredImax"
        Me.nudDesiredImax.Size = New System.Drawing.Size(78, 20)
        Me.nudDesiredImax.TabIndex = 77
        Me.nudDesiredImax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudDesiredImax.Value = New Decimal(New Integer() {180, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(283, 393)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(16, 15)
        Me.Label16.TabIndex = 76
        Me.Label16.Text = "A"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(27, 393)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(162, 15)
        Me.Label17.TabIndex = 75
        Me.Label17.Text = "Desired Imax (Include OCP)"
        '
        'nudNumberOfPhases
        '
        Me.nudNumberOfPhases.Location = New System.Drawing.Point(199, 361)
        Me.nudNumberOfPhases.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.nudNumberOfPhases.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudNumberOfPhases.Name = "nudNumberOfPhases"
        Me.nudNumberOfPhases.Size = New System.Drawing.Size(78, 20)
        Me.nudNumberOfPhases.TabIndex = 74
        Me.nudNumberOfPhases.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudNumberOfPhases.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(283, 363)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(14, 15)
        Me.Label14.TabIndex = 73
        Me.Label14.Text = "ϕ"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(118, 363)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(74, 15)
        Me.Label15.TabIndex = 72
        Me.Label15.Text = "# of Phases"
        '
        'nudVout
        '
        Me.nudVout.DecimalPlaces = 1
        Me.nudVout.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudVout.Location = New System.Drawing.Point(199, 331)
        Me.nudVout.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nudVout.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudVout.Name = "nudVout"
        Me.nudVout.Size = New System.Drawing.Size(78, 20)
        Me.nudVout.TabIndex = 71
        Me.nudVout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudVout.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(283, 333)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(16, 15)
        Me.Label12.TabIndex = 70
        Me.Label12.Text = "V"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(159, 333)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(36, 15)
        Me.Label13.TabIndex = 69
        Me.Label13.Text = "Vout"
        '
        'nudVin
        '
        Me.nudVin.Location = New System.Drawing.Point(199, 300)
        Me.nudVin.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudVin.Name = "nudVin"
        Me.nudVin.Size = New System.Drawing.Size(78, 20)
        Me.nudVin.TabIndex = 68
        Me.nudVin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudVin.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(283, 302)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(16, 15)
        Me.Label8.TabIndex = 67
        Me.Label8.Text = "V"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(167, 303)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(26, 15)
        Me.Label11.TabIndex = 66
        Me.Label11.Text = "Vin"
        '
        'nudFsw
        '
        Me.nudFsw.Location = New System.Drawing.Point(199, 270)
        Me.nudFsw.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudFsw.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudFsw.Name = "nudFsw"
        Me.nudFsw.Size = New System.Drawing.Size(78, 20)
        Me.nudFsw.TabIndex = 65
        Me.nudFsw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudFsw.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(283, 272)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 15)
        Me.Label4.TabIndex = 64
        Me.Label4.Text = "KHz"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(164, 272)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 15)
        Me.Label7.TabIndex = 63
        Me.Label7.Text = "Fsw"
        '
        'btnCoppyLoopA
        '
        Me.btnCoppyLoopA.Location = New System.Drawing.Point(359, 393)
        Me.btnCoppyLoopA.Name = "btnCoppyLoopA"
        Me.btnCoppyLoopA.Size = New System.Drawing.Size(180, 27)
        Me.btnCoppyLoopA.TabIndex = 80
        Me.btnCoppyLoopA.Text = "Copy to Loop A Current Sense"
        Me.btnCoppyLoopA.UseVisualStyleBackColor = True
        '
        'btnCopyLoopB
        '
        Me.btnCopyLoopB.Location = New System.Drawing.Point(561, 393)
        Me.btnCopyLoopB.Name = "btnCopyLoopB"
        Me.btnCopyLoopB.Size = New System.Drawing.Size(180, 27)
        Me.btnCopyLoopB.TabIndex = 81
        Me.btnCopyLoopB.Text = "Copy to Loop B Current Sense"
        Me.btnCopyLoopB.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp.BackgroundImage = My.Resources.Resources.HelpFileIcon
        Me.btnHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnHelp.FlatAppearance.BorderSize = 0
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Location = New System.Drawing.Point(788, 389)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(39, 34)
        Me.btnHelp.TabIndex = 905
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'SierraBCurrentSenseDesignTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(887, 431)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCopyLoopB)
        Me.Controls.Add(Me.btnCoppyLoopA)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.cboCurrentSenseType)
        Me.Controls.Add(Me.nudDesiredImax)
        Me.Controls.Add(Me.grpInputSenseDesign)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.grpCurrentSenseCircuitDiagram)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.nudNumberOfPhases)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.nudFsw)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.nudVout)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.nudVin)
        Me.Controls.Add(Me.Label13)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "SierraBCurrentSenseDesignTool"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Current Sense Design Tool"
        CType(Me.nudTauMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCurrentSenseType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSSNRc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSSNRb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSelectedSenseNetwork.ResumeLayout(False)
        Me.grpSelectedSenseNetwork.PerformLayout()
        Me.grpInputSenseDesign.ResumeLayout(False)
        Me.grpInputSenseDesign.PerformLayout()
        CType(Me.nudDCR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCurrentSenseCircuitDiagram.ResumeLayout(False)
        CType(Me.nudDesiredImax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudNumberOfPhases, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFsw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtISenseGain As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudTauMargin As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudL As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSSNRcUnit As System.Windows.Forms.Label
    Friend WithEvents lblSSNRbUnit As System.Windows.Forms.Label
    Friend WithEvents lblRecCb As System.Windows.Forms.Label
    Friend WithEvents lblISenseGain As System.Windows.Forms.Label
    Friend WithEvents lblRecRcUnit As System.Windows.Forms.Label
    Friend WithEvents lblSSNRc As System.Windows.Forms.Label
    Friend WithEvents lblRecRbUnit As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtRecRc As System.Windows.Forms.TextBox
    Friend WithEvents txtRecRb As System.Windows.Forms.TextBox
    Friend WithEvents lblRecRc As System.Windows.Forms.Label
    Friend WithEvents lblTauLDCR As System.Windows.Forms.Label
    Friend WithEvents chkUseRc As System.Windows.Forms.CheckBox
    Friend WithEvents lblRecRb As System.Windows.Forms.Label
    Friend WithEvents lblTauNetwork As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblTauMargin As System.Windows.Forms.Label
    Friend WithEvents lblDesiredImaxUnit As System.Windows.Forms.Label
    Friend WithEvents lblDesiredImax As System.Windows.Forms.Label
    Friend WithEvents lblLUnit As System.Windows.Forms.Label
    Friend WithEvents lblDCR As System.Windows.Forms.Label
    Friend WithEvents lblL As System.Windows.Forms.Label
    Friend WithEvents cboRecCb As System.Windows.Forms.ComboBox
    Friend WithEvents txtTauLDCR As System.Windows.Forms.TextBox
    Friend WithEvents lblSSNRb As System.Windows.Forms.Label
    Friend WithEvents picCurrentSenseType As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudSSNRc As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSSNRb As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTauMarginCalculatedUnit As System.Windows.Forms.Label
    Friend WithEvents lblTauNetworkUnit As System.Windows.Forms.Label
    Friend WithEvents txtTauMarginCalculated As System.Windows.Forms.TextBox
    Friend WithEvents lblTauMarginCalculated As System.Windows.Forms.Label
    Friend WithEvents grpSelectedSenseNetwork As System.Windows.Forms.GroupBox
    Friend WithEvents txtTauNetwork As System.Windows.Forms.TextBox
    Friend WithEvents grpInputSenseDesign As System.Windows.Forms.GroupBox
    Friend WithEvents grpCurrentSenseCircuitDiagram As System.Windows.Forms.GroupBox
    Friend WithEvents nudDesiredImax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents nudNumberOfPhases As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents nudVout As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents nudVin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents nudFsw As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblRecCbUnit As System.Windows.Forms.Label
    Friend WithEvents lblTauMarginUnit As System.Windows.Forms.Label
    Friend WithEvents txtDesiredImax As System.Windows.Forms.TextBox
    Friend WithEvents lblDCRUnit As System.Windows.Forms.Label
    Friend WithEvents nudDCR As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTauLDCRUnit As System.Windows.Forms.Label
    Friend WithEvents lblImaxDigitizedUnit As System.Windows.Forms.Label
    Friend WithEvents txtImaxDigitized As System.Windows.Forms.TextBox
    Friend WithEvents lblImaxDigitized As System.Windows.Forms.Label
    Friend WithEvents lblSSNCbUnit As System.Windows.Forms.Label
    Friend WithEvents txtSSNCb As System.Windows.Forms.TextBox
    Friend WithEvents lblSSNCb As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cboCurrentSenseType As System.Windows.Forms.ComboBox
    Friend WithEvents btnCoppyLoopA As System.Windows.Forms.Button
    Friend WithEvents btnCopyLoopB As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
End Class
