<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SierraMFRInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SierraMFRInfo))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtMfrRevision = New System.Windows.Forms.TextBox()
        Me.txtMfrLocation = New System.Windows.Forms.TextBox()
        Me.txtMfrID = New System.Windows.Forms.TextBox()
        Me.txtMfrModel = New System.Windows.Forms.TextBox()
        Me.txtMfrSerial = New System.Windows.Forms.TextBox()
        Me.txtMfrDate = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtUserData1 = New System.Windows.Forms.TextBox()
        Me.txtUserData0 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtChecksumRegister0 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtChecksumEMTP = New System.Windows.Forms.TextBox()
        Me.txtChecksumRegister1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtMfrRevisionAsc = New System.Windows.Forms.TextBox()
        Me.txtMfrLocationAsc = New System.Windows.Forms.TextBox()
        Me.txtMfrIdAsc = New System.Windows.Forms.TextBox()
        Me.txtMfrModelAsc = New System.Windows.Forms.TextBox()
        Me.txtMfrSerialAsc = New System.Windows.Forms.TextBox()
        Me.txtMfrDateAsc = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Azure
        Me.GroupBox1.Controls.Add(Me.txtMfrRevisionAsc)
        Me.GroupBox1.Controls.Add(Me.txtMfrLocationAsc)
        Me.GroupBox1.Controls.Add(Me.txtMfrIdAsc)
        Me.GroupBox1.Controls.Add(Me.txtMfrModelAsc)
        Me.GroupBox1.Controls.Add(Me.txtMfrSerialAsc)
        Me.GroupBox1.Controls.Add(Me.txtMfrDateAsc)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtMfrRevision)
        Me.GroupBox1.Controls.Add(Me.txtMfrLocation)
        Me.GroupBox1.Controls.Add(Me.txtMfrID)
        Me.GroupBox1.Controls.Add(Me.txtMfrModel)
        Me.GroupBox1.Controls.Add(Me.txtMfrSerial)
        Me.GroupBox1.Controls.Add(Me.txtMfrDate)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(318, 190)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "MFR Information"
        '
        'txtMfrRevision
        '
        Me.txtMfrRevision.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMfrRevision.Location = New System.Drawing.Point(154, 103)
        Me.txtMfrRevision.MaxLength = 2
        Me.txtMfrRevision.Name = "txtMfrRevision"
        Me.txtMfrRevision.Size = New System.Drawing.Size(24, 20)
        Me.txtMfrRevision.TabIndex = 3
        Me.txtMfrRevision.Text = "00"
        Me.txtMfrRevision.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMfrLocation
        '
        Me.txtMfrLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMfrLocation.Location = New System.Drawing.Point(154, 77)
        Me.txtMfrLocation.MaxLength = 2
        Me.txtMfrLocation.Name = "txtMfrLocation"
        Me.txtMfrLocation.Size = New System.Drawing.Size(24, 20)
        Me.txtMfrLocation.TabIndex = 2
        Me.txtMfrLocation.Text = "00"
        Me.txtMfrLocation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMfrID
        '
        Me.txtMfrID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMfrID.Location = New System.Drawing.Point(154, 24)
        Me.txtMfrID.MaxLength = 4
        Me.txtMfrID.Name = "txtMfrID"
        Me.txtMfrID.Size = New System.Drawing.Size(43, 20)
        Me.txtMfrID.TabIndex = 0
        Me.txtMfrID.Text = "0000"
        Me.txtMfrID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMfrModel
        '
        Me.txtMfrModel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMfrModel.Location = New System.Drawing.Point(154, 51)
        Me.txtMfrModel.MaxLength = 10
        Me.txtMfrModel.Name = "txtMfrModel"
        Me.txtMfrModel.Size = New System.Drawing.Size(71, 20)
        Me.txtMfrModel.TabIndex = 1
        Me.txtMfrModel.Text = "0000000000"
        Me.txtMfrModel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMfrSerial
        '
        Me.txtMfrSerial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMfrSerial.Location = New System.Drawing.Point(154, 155)
        Me.txtMfrSerial.MaxLength = 8
        Me.txtMfrSerial.Name = "txtMfrSerial"
        Me.txtMfrSerial.ReadOnly = True
        Me.txtMfrSerial.Size = New System.Drawing.Size(71, 20)
        Me.txtMfrSerial.TabIndex = 5
        Me.txtMfrSerial.TabStop = False
        Me.txtMfrSerial.Text = "00000000"
        Me.txtMfrSerial.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMfrDate
        '
        Me.txtMfrDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMfrDate.Location = New System.Drawing.Point(154, 129)
        Me.txtMfrDate.MaxLength = 8
        Me.txtMfrDate.Name = "txtMfrDate"
        Me.txtMfrDate.ReadOnly = True
        Me.txtMfrDate.Size = New System.Drawing.Size(71, 20)
        Me.txtMfrDate.TabIndex = 4
        Me.txtMfrDate.TabStop = False
        Me.txtMfrDate.Text = "00000000"
        Me.txtMfrDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(31, 157)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(117, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "MFR_SERIAL (4 bytes)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(40, 131)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(108, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "MFR_DATE (4 bytes)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(22, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(125, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "MFR_REVISION (1 byte)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(15, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(133, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "MFR_LOCATION (1 bytes)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(31, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "MFR_MODEL (5 bytes)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(58, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "MFR_ID (2 bytes)"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Azure
        Me.GroupBox2.Controls.Add(Me.txtUserData1)
        Me.GroupBox2.Controls.Add(Me.txtUserData0)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(336, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(222, 81)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "User Data"
        '
        'txtUserData1
        '
        Me.txtUserData1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUserData1.Location = New System.Drawing.Point(140, 50)
        Me.txtUserData1.MaxLength = 4
        Me.txtUserData1.Name = "txtUserData1"
        Me.txtUserData1.Size = New System.Drawing.Size(43, 20)
        Me.txtUserData1.TabIndex = 1
        Me.txtUserData1.Text = "0000"
        Me.txtUserData1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtUserData0
        '
        Me.txtUserData0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUserData0.Location = New System.Drawing.Point(140, 24)
        Me.txtUserData0.MaxLength = 4
        Me.txtUserData0.Name = "txtUserData0"
        Me.txtUserData0.Size = New System.Drawing.Size(43, 20)
        Me.txtUserData0.TabIndex = 0
        Me.txtUserData0.Text = "0000"
        Me.txtUserData0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(31, 53)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(107, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "User Data 1 (2 bytes)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(31, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(107, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "User Data 0 (2 bytes)"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Azure
        Me.GroupBox3.Controls.Add(Me.txtChecksumRegister0)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.txtChecksumEMTP)
        Me.GroupBox3.Controls.Add(Me.txtChecksumRegister1)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox3.Location = New System.Drawing.Point(336, 99)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(222, 103)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Checksum"
        '
        'txtChecksumRegister0
        '
        Me.txtChecksumRegister0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChecksumRegister0.Location = New System.Drawing.Point(140, 19)
        Me.txtChecksumRegister0.MaxLength = 8
        Me.txtChecksumRegister0.Name = "txtChecksumRegister0"
        Me.txtChecksumRegister0.ReadOnly = True
        Me.txtChecksumRegister0.Size = New System.Drawing.Size(65, 20)
        Me.txtChecksumRegister0.TabIndex = 13
        Me.txtChecksumRegister0.TabStop = False
        Me.txtChecksumRegister0.Text = "00000000"
        Me.txtChecksumRegister0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(5, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(133, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Register (MCFG_EN = 0)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtChecksumEMTP
        '
        Me.txtChecksumEMTP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChecksumEMTP.Location = New System.Drawing.Point(140, 72)
        Me.txtChecksumEMTP.MaxLength = 8
        Me.txtChecksumEMTP.Name = "txtChecksumEMTP"
        Me.txtChecksumEMTP.ReadOnly = True
        Me.txtChecksumEMTP.Size = New System.Drawing.Size(65, 20)
        Me.txtChecksumEMTP.TabIndex = 3
        Me.txtChecksumEMTP.TabStop = False
        Me.txtChecksumEMTP.Text = "00000000"
        Me.txtChecksumEMTP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtChecksumRegister1
        '
        Me.txtChecksumRegister1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtChecksumRegister1.Location = New System.Drawing.Point(140, 45)
        Me.txtChecksumRegister1.MaxLength = 8
        Me.txtChecksumRegister1.Name = "txtChecksumRegister1"
        Me.txtChecksumRegister1.ReadOnly = True
        Me.txtChecksumRegister1.Size = New System.Drawing.Size(65, 20)
        Me.txtChecksumRegister1.TabIndex = 2
        Me.txtChecksumRegister1.TabStop = False
        Me.txtChecksumRegister1.Text = "00000000"
        Me.txtChecksumRegister1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(5, 49)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(133, 13)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "Register (MCFG_EN = 1)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(107, 75)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "NVM"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(336, 221)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(16, 221)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 0
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'tmrErrorProvider
        '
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
        'errWriteButton
        '
        Me.errWriteButton.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errWriteButton.ContainerControl = Me
        Me.errWriteButton.Icon = CType(resources.GetObject("errWriteButton.Icon"), System.Drawing.Icon)
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(163, 221)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 61
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(430, 221)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 27)
        Me.btnHelp.TabIndex = 66
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(158, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "HEX"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(243, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(39, 13)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "ASCII"
        '
        'txtMfrRevisionAsc
        '
        Me.txtMfrRevisionAsc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMfrRevisionAsc.Location = New System.Drawing.Point(241, 103)
        Me.txtMfrRevisionAsc.MaxLength = 2
        Me.txtMfrRevisionAsc.Name = "txtMfrRevisionAsc"
        Me.txtMfrRevisionAsc.ReadOnly = True
        Me.txtMfrRevisionAsc.Size = New System.Drawing.Size(24, 20)
        Me.txtMfrRevisionAsc.TabIndex = 11
        Me.txtMfrRevisionAsc.Text = "00"
        Me.txtMfrRevisionAsc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMfrLocationAsc
        '
        Me.txtMfrLocationAsc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMfrLocationAsc.Location = New System.Drawing.Point(241, 77)
        Me.txtMfrLocationAsc.MaxLength = 2
        Me.txtMfrLocationAsc.Name = "txtMfrLocationAsc"
        Me.txtMfrLocationAsc.ReadOnly = True
        Me.txtMfrLocationAsc.Size = New System.Drawing.Size(24, 20)
        Me.txtMfrLocationAsc.TabIndex = 10
        Me.txtMfrLocationAsc.Text = "00"
        Me.txtMfrLocationAsc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMfrIdAsc
        '
        Me.txtMfrIdAsc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMfrIdAsc.Location = New System.Drawing.Point(241, 24)
        Me.txtMfrIdAsc.MaxLength = 4
        Me.txtMfrIdAsc.Name = "txtMfrIdAsc"
        Me.txtMfrIdAsc.ReadOnly = True
        Me.txtMfrIdAsc.Size = New System.Drawing.Size(43, 20)
        Me.txtMfrIdAsc.TabIndex = 8
        Me.txtMfrIdAsc.Text = "0000"
        Me.txtMfrIdAsc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMfrModelAsc
        '
        Me.txtMfrModelAsc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMfrModelAsc.Location = New System.Drawing.Point(241, 51)
        Me.txtMfrModelAsc.MaxLength = 10
        Me.txtMfrModelAsc.Name = "txtMfrModelAsc"
        Me.txtMfrModelAsc.ReadOnly = True
        Me.txtMfrModelAsc.Size = New System.Drawing.Size(71, 20)
        Me.txtMfrModelAsc.TabIndex = 9
        Me.txtMfrModelAsc.Text = "0000000000"
        Me.txtMfrModelAsc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMfrSerialAsc
        '
        Me.txtMfrSerialAsc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMfrSerialAsc.Location = New System.Drawing.Point(241, 155)
        Me.txtMfrSerialAsc.MaxLength = 8
        Me.txtMfrSerialAsc.Name = "txtMfrSerialAsc"
        Me.txtMfrSerialAsc.ReadOnly = True
        Me.txtMfrSerialAsc.Size = New System.Drawing.Size(71, 20)
        Me.txtMfrSerialAsc.TabIndex = 13
        Me.txtMfrSerialAsc.TabStop = False
        Me.txtMfrSerialAsc.Text = "00000000"
        Me.txtMfrSerialAsc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMfrDateAsc
        '
        Me.txtMfrDateAsc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMfrDateAsc.Location = New System.Drawing.Point(241, 129)
        Me.txtMfrDateAsc.MaxLength = 8
        Me.txtMfrDateAsc.Name = "txtMfrDateAsc"
        Me.txtMfrDateAsc.ReadOnly = True
        Me.txtMfrDateAsc.Size = New System.Drawing.Size(71, 20)
        Me.txtMfrDateAsc.TabIndex = 12
        Me.txtMfrDateAsc.TabStop = False
        Me.txtMfrDateAsc.Text = "00000000"
        Me.txtMfrDateAsc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SierraMFRInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(569, 260)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "SierraMFRInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SierraMFR"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMfrSerial As System.Windows.Forms.TextBox
    Friend WithEvents txtMfrDate As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtChecksumEMTP As System.Windows.Forms.TextBox
    Friend WithEvents txtChecksumRegister1 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents txtMfrModel As System.Windows.Forms.TextBox
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtMfrRevision As System.Windows.Forms.TextBox
    Friend WithEvents txtMfrLocation As System.Windows.Forms.TextBox
    Friend WithEvents txtMfrID As System.Windows.Forms.TextBox
    Friend WithEvents txtUserData1 As System.Windows.Forms.TextBox
    Friend WithEvents txtUserData0 As System.Windows.Forms.TextBox
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents txtChecksumRegister0 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents txtMfrRevisionAsc As System.Windows.Forms.TextBox
    Friend WithEvents txtMfrLocationAsc As System.Windows.Forms.TextBox
    Friend WithEvents txtMfrIdAsc As System.Windows.Forms.TextBox
    Friend WithEvents txtMfrModelAsc As System.Windows.Forms.TextBox
    Friend WithEvents txtMfrSerialAsc As System.Windows.Forms.TextBox
    Friend WithEvents txtMfrDateAsc As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
