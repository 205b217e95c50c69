Imports TahoeGUI
Namespace Global.MilaTia
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Register_Tool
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Register_Tool))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lblAraAddress = New System.Windows.Forms.Label()
        Me.btnSendARA = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtFlagValue = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnSetFlag = New System.Windows.Forms.Button()
        Me.cboFlagList = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnMsRead = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnDebug = New System.Windows.Forms.Button()
        Me.btnWritePattern = New System.Windows.Forms.Button()
        Me.rad00toFF = New System.Windows.Forms.RadioButton()
        Me.radData = New System.Windows.Forms.RadioButton()
        Me.txtData = New System.Windows.Forms.TextBox()
        Me.btnReadEEPROM = New System.Windows.Forms.Button()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.radOneByOne = New System.Windows.Forms.RadioButton()
        Me.nudToAddress = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.nudFromAddress = New System.Windows.Forms.NumericUpDown()
        Me.picRead = New System.Windows.Forms.PictureBox()
        Me.picReceive = New System.Windows.Forms.PictureBox()
        Me.picWrite = New System.Windows.Forms.PictureBox()
        Me.lblReceivedPEC = New System.Windows.Forms.TextBox()
        Me.Label626 = New System.Windows.Forms.Label()
        Me.lblExpectedPEC = New System.Windows.Forms.TextBox()
        Me.Label625 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblCorrectTxPEC = New System.Windows.Forms.TextBox()
        Me.chkEnablePEC = New System.Windows.Forms.CheckBox()
        Me.chkInsertPecError = New System.Windows.Forms.CheckBox()
        Me.txtRxData8 = New System.Windows.Forms.TextBox()
        Me.txtRxData7 = New System.Windows.Forms.TextBox()
        Me.txtRxData6 = New System.Windows.Forms.TextBox()
        Me.txtRxData5 = New System.Windows.Forms.TextBox()
        Me.txtTxData8 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtTxData7 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtRxData4 = New System.Windows.Forms.TextBox()
        Me.txtRxData3 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtTxData6 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nudNoTxData = New System.Windows.Forms.NumericUpDown()
        Me.txtTxData5 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTxData4 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSlaveAddress = New System.Windows.Forms.TextBox()
        Me.btnReceiveOnly = New System.Windows.Forms.Button()
        Me.txtTxData3 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.btnRead = New System.Windows.Forms.Button()
        Me.btnSendOnly = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTxData1 = New System.Windows.Forms.TextBox()
        Me.txtRxData2 = New System.Windows.Forms.TextBox()
        Me.txtTxData2 = New System.Windows.Forms.TextBox()
        Me.txtRxData1 = New System.Windows.Forms.TextBox()
        Me.nudNoRxData = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nudI2CSpeed = New System.Windows.Forms.NumericUpDown()
        Me.btnSetI2CSpeed = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.btnUnsupportedCommands_Test = New System.Windows.Forms.Button()
        Me.btnOPERATION_Test = New System.Windows.Forms.Button()
        Me.btnWRITE_PROTECT_Test = New System.Windows.Forms.Button()
        Me.btnPAGE_PLUS_WRITE_Test = New System.Windows.Forms.Button()
        Me.btnPAGE_PLUS_READ_Test = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnStopStartTest = New System.Windows.Forms.Button()
        Me.btnTimeoutTest = New System.Windows.Forms.Button()
        Me.txtTimeoutData = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.txtTimeoutReg = New System.Windows.Forms.TextBox()
        Me.txtTimeoutAddr = New System.Windows.Forms.TextBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.tabGroupCommand = New System.Windows.Forms.TabPage()
        Me.lbxCommandFile = New System.Windows.Forms.ListBox()
        Me.lbxSearchResult = New System.Windows.Forms.ListBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.btnGroupCmdSave = New System.Windows.Forms.Button()
        Me.btnGroupCmdLoad = New System.Windows.Forms.Button()
        Me.btnGroupCmdMoveUp = New System.Windows.Forms.Button()
        Me.btnGroupCmdSend = New System.Windows.Forms.Button()
        Me.btnGroupCmdMoveDown = New System.Windows.Forms.Button()
        Me.lvwGroupCmd = New System.Windows.Forms.ListView()
        Me.No = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Register = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Page = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Address = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Offset = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Length = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Value = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.NewValue = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnGroupCmdDeleteAll = New System.Windows.Forms.Button()
        Me.btnGroupCmdDelete = New System.Windows.Forms.Button()
        Me.btnGroupCmdEdit = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.lblWrtReadData = New System.Windows.Forms.Label()
        Me.lblCounter = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.nudSecond = New System.Windows.Forms.NumericUpDown()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.nudMinute = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.nudHour = New System.Windows.Forms.NumericUpDown()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.Label649 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtWrtWriteData = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtWRTregister = New System.Windows.Forms.TextBox()
        Me.txtWRTaddress = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.tmrLogger = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.nudToAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFromAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picReceive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWrite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNoTxData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNoRxData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudI2CSpeed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tabGroupCommand.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.nudSecond, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMinute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHour, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.tabGroupCommand)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(4, 7)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(634, 463)
        Me.TabControl1.TabIndex = 851
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lblAraAddress)
        Me.TabPage1.Controls.Add(Me.btnSendARA)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(626, 437)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Page1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lblAraAddress
        '
        Me.lblAraAddress.AutoSize = True
        Me.lblAraAddress.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAraAddress.Location = New System.Drawing.Point(47, 409)
        Me.lblAraAddress.Name = "lblAraAddress"
        Me.lblAraAddress.Size = New System.Drawing.Size(135, 13)
        Me.lblAraAddress.TabIndex = 806
        Me.lblAraAddress.Text = "Slave Address : 0000 0000"
        '
        'btnSendARA
        '
        Me.btnSendARA.BackColor = System.Drawing.Color.Khaki
        Me.btnSendARA.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSendARA.Location = New System.Drawing.Point(188, 404)
        Me.btnSendARA.Name = "btnSendARA"
        Me.btnSendARA.Size = New System.Drawing.Size(92, 23)
        Me.btnSendARA.TabIndex = 805
        Me.btnSendARA.Text = "Send ARA"
        Me.btnSendARA.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.txtFlagValue)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.btnSetFlag)
        Me.GroupBox4.Controls.Add(Me.cboFlagList)
        Me.GroupBox4.Enabled = False
        Me.GroupBox4.Location = New System.Drawing.Point(56, 299)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(188, 92)
        Me.GroupBox4.TabIndex = 804
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Set Flag"
        '
        'txtFlagValue
        '
        Me.txtFlagValue.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtFlagValue.Location = New System.Drawing.Point(76, 56)
        Me.txtFlagValue.MaxLength = 2
        Me.txtFlagValue.Name = "txtFlagValue"
        Me.txtFlagValue.Size = New System.Drawing.Size(29, 22)
        Me.txtFlagValue.TabIndex = 795
        Me.txtFlagValue.Text = "00"
        Me.txtFlagValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(23, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 16)
        Me.Label5.TabIndex = 794
        Me.Label5.Text = "Value x"
        '
        'btnSetFlag
        '
        Me.btnSetFlag.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnSetFlag.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSetFlag.Location = New System.Drawing.Point(112, 55)
        Me.btnSetFlag.Name = "btnSetFlag"
        Me.btnSetFlag.Size = New System.Drawing.Size(53, 25)
        Me.btnSetFlag.TabIndex = 793
        Me.btnSetFlag.Text = "Set"
        Me.btnSetFlag.UseVisualStyleBackColor = True
        '
        'cboFlagList
        '
        Me.cboFlagList.BackColor = System.Drawing.Color.White
        Me.cboFlagList.FormattingEnabled = True
        Me.cboFlagList.Items.AddRange(New Object() {"Ignore NAK"})
        Me.cboFlagList.Location = New System.Drawing.Point(33, 21)
        Me.cboFlagList.Name = "cboFlagList"
        Me.cboFlagList.Size = New System.Drawing.Size(123, 21)
        Me.cboFlagList.TabIndex = 792
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.btnMsRead)
        Me.GroupBox3.Controls.Add(Me.Panel1)
        Me.GroupBox3.Controls.Add(Me.picRead)
        Me.GroupBox3.Controls.Add(Me.picReceive)
        Me.GroupBox3.Controls.Add(Me.picWrite)
        Me.GroupBox3.Controls.Add(Me.lblReceivedPEC)
        Me.GroupBox3.Controls.Add(Me.Label626)
        Me.GroupBox3.Controls.Add(Me.lblExpectedPEC)
        Me.GroupBox3.Controls.Add(Me.Label625)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.lblCorrectTxPEC)
        Me.GroupBox3.Controls.Add(Me.chkEnablePEC)
        Me.GroupBox3.Controls.Add(Me.chkInsertPecError)
        Me.GroupBox3.Controls.Add(Me.txtRxData8)
        Me.GroupBox3.Controls.Add(Me.txtRxData7)
        Me.GroupBox3.Controls.Add(Me.txtRxData6)
        Me.GroupBox3.Controls.Add(Me.txtRxData5)
        Me.GroupBox3.Controls.Add(Me.txtTxData8)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.txtTxData7)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.txtRxData4)
        Me.GroupBox3.Controls.Add(Me.txtRxData3)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.txtTxData6)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.nudNoTxData)
        Me.GroupBox3.Controls.Add(Me.txtTxData5)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.txtTxData4)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.txtSlaveAddress)
        Me.GroupBox3.Controls.Add(Me.btnReceiveOnly)
        Me.GroupBox3.Controls.Add(Me.txtTxData3)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label34)
        Me.GroupBox3.Controls.Add(Me.btnRead)
        Me.GroupBox3.Controls.Add(Me.btnSendOnly)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.txtTxData1)
        Me.GroupBox3.Controls.Add(Me.txtRxData2)
        Me.GroupBox3.Controls.Add(Me.txtTxData2)
        Me.GroupBox3.Controls.Add(Me.txtRxData1)
        Me.GroupBox3.Controls.Add(Me.nudNoRxData)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(516, 270)
        Me.GroupBox3.TabIndex = 803
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Send/Receive"
        '
        'btnMsRead
        '
        Me.btnMsRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnMsRead.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnMsRead.Location = New System.Drawing.Point(423, 132)
        Me.btnMsRead.Name = "btnMsRead"
        Me.btnMsRead.Size = New System.Drawing.Size(90, 25)
        Me.btnMsRead.TabIndex = 909
        Me.btnMsRead.Text = "MS Read"
        Me.btnMsRead.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnDebug)
        Me.Panel1.Controls.Add(Me.btnWritePattern)
        Me.Panel1.Controls.Add(Me.rad00toFF)
        Me.Panel1.Controls.Add(Me.radData)
        Me.Panel1.Controls.Add(Me.txtData)
        Me.Panel1.Controls.Add(Me.btnReadEEPROM)
        Me.Panel1.Controls.Add(Me.RadioButton1)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.radOneByOne)
        Me.Panel1.Controls.Add(Me.nudToAddress)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.nudFromAddress)
        Me.Panel1.Location = New System.Drawing.Point(19, 171)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(479, 93)
        Me.Panel1.TabIndex = 908
        '
        'btnDebug
        '
        Me.btnDebug.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnDebug.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnDebug.Location = New System.Drawing.Point(375, 56)
        Me.btnDebug.Name = "btnDebug"
        Me.btnDebug.Size = New System.Drawing.Size(93, 25)
        Me.btnDebug.TabIndex = 861
        Me.btnDebug.Text = "Debug"
        Me.btnDebug.UseVisualStyleBackColor = True
        '
        'btnWritePattern
        '
        Me.btnWritePattern.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnWritePattern.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnWritePattern.Location = New System.Drawing.Point(264, 56)
        Me.btnWritePattern.Name = "btnWritePattern"
        Me.btnWritePattern.Size = New System.Drawing.Size(105, 25)
        Me.btnWritePattern.TabIndex = 857
        Me.btnWritePattern.Text = "Write Pattern"
        Me.btnWritePattern.UseVisualStyleBackColor = True
        '
        'rad00toFF
        '
        Me.rad00toFF.AutoSize = True
        Me.rad00toFF.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.rad00toFF.Location = New System.Drawing.Point(276, 11)
        Me.rad00toFF.Name = "rad00toFF"
        Me.rad00toFF.Size = New System.Drawing.Size(93, 17)
        Me.rad00toFF.TabIndex = 859
        Me.rad00toFF.Text = "Address Value"
        Me.rad00toFF.UseVisualStyleBackColor = True
        '
        'radData
        '
        Me.radData.AutoSize = True
        Me.radData.Checked = True
        Me.radData.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.radData.Location = New System.Drawing.Point(277, 30)
        Me.radData.Name = "radData"
        Me.radData.Size = New System.Drawing.Size(48, 17)
        Me.radData.TabIndex = 858
        Me.radData.TabStop = True
        Me.radData.Text = "Data"
        Me.radData.UseVisualStyleBackColor = True
        '
        'txtData
        '
        Me.txtData.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtData.Location = New System.Drawing.Point(331, 34)
        Me.txtData.MaxLength = 2
        Me.txtData.Name = "txtData"
        Me.txtData.Size = New System.Drawing.Size(29, 22)
        Me.txtData.TabIndex = 860
        Me.txtData.Text = "00"
        Me.txtData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnReadEEPROM
        '
        Me.btnReadEEPROM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnReadEEPROM.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnReadEEPROM.Location = New System.Drawing.Point(140, 56)
        Me.btnReadEEPROM.Name = "btnReadEEPROM"
        Me.btnReadEEPROM.Size = New System.Drawing.Size(94, 25)
        Me.btnReadEEPROM.TabIndex = 850
        Me.btnReadEEPROM.Text = "Read Block"
        Me.btnReadEEPROM.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RadioButton1.Location = New System.Drawing.Point(155, 33)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(75, 17)
        Me.RadioButton1.TabIndex = 851
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Sequential"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label16.Location = New System.Drawing.Point(29, 48)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(34, 16)
        Me.Label16.TabIndex = 856
        Me.Label16.Text = "To x"
        '
        'radOneByOne
        '
        Me.radOneByOne.AutoSize = True
        Me.radOneByOne.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.radOneByOne.Location = New System.Drawing.Point(154, 14)
        Me.radOneByOne.Name = "radOneByOne"
        Me.radOneByOne.Size = New System.Drawing.Size(80, 17)
        Me.radOneByOne.TabIndex = 852
        Me.radOneByOne.Text = "One by one"
        Me.radOneByOne.UseVisualStyleBackColor = True
        '
        'nudToAddress
        '
        Me.nudToAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.nudToAddress.Hexadecimal = True
        Me.nudToAddress.Location = New System.Drawing.Point(66, 46)
        Me.nudToAddress.Maximum = New Decimal(New Integer() {254, 0, 0, 0})
        Me.nudToAddress.Name = "nudToAddress"
        Me.nudToAddress.Size = New System.Drawing.Size(50, 21)
        Me.nudToAddress.TabIndex = 855
        Me.nudToAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudToAddress.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label15.Location = New System.Drawing.Point(16, 21)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(48, 16)
        Me.Label15.TabIndex = 854
        Me.Label15.Text = "From x"
        '
        'nudFromAddress
        '
        Me.nudFromAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.nudFromAddress.Hexadecimal = True
        Me.nudFromAddress.Location = New System.Drawing.Point(66, 19)
        Me.nudFromAddress.Maximum = New Decimal(New Integer() {254, 0, 0, 0})
        Me.nudFromAddress.Name = "nudFromAddress"
        Me.nudFromAddress.Size = New System.Drawing.Size(50, 21)
        Me.nudFromAddress.TabIndex = 853
        Me.nudFromAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'picRead
        '
        Me.picRead.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picRead.Location = New System.Drawing.Point(519, 113)
        Me.picRead.Name = "picRead"
        Me.picRead.Size = New System.Drawing.Size(22, 22)
        Me.picRead.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picRead.TabIndex = 907
        Me.picRead.TabStop = False
        '
        'picReceive
        '
        Me.picReceive.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picReceive.Location = New System.Drawing.Point(519, 75)
        Me.picReceive.Name = "picReceive"
        Me.picReceive.Size = New System.Drawing.Size(22, 22)
        Me.picReceive.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picReceive.TabIndex = 906
        Me.picReceive.TabStop = False
        '
        'picWrite
        '
        Me.picWrite.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picWrite.Location = New System.Drawing.Point(519, 37)
        Me.picWrite.Name = "picWrite"
        Me.picWrite.Size = New System.Drawing.Size(22, 22)
        Me.picWrite.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWrite.TabIndex = 905
        Me.picWrite.TabStop = False
        '
        'lblReceivedPEC
        '
        Me.lblReceivedPEC.BackColor = System.Drawing.Color.White
        Me.lblReceivedPEC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblReceivedPEC.Location = New System.Drawing.Point(363, 139)
        Me.lblReceivedPEC.Name = "lblReceivedPEC"
        Me.lblReceivedPEC.ReadOnly = True
        Me.lblReceivedPEC.Size = New System.Drawing.Size(48, 20)
        Me.lblReceivedPEC.TabIndex = 595
        Me.lblReceivedPEC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label626
        '
        Me.Label626.AutoSize = True
        Me.Label626.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label626.Location = New System.Drawing.Point(285, 117)
        Me.Label626.Name = "Label626"
        Me.Label626.Size = New System.Drawing.Size(76, 13)
        Me.Label626.TabIndex = 596
        Me.Label626.Text = "Expected PEC"
        '
        'lblExpectedPEC
        '
        Me.lblExpectedPEC.BackColor = System.Drawing.Color.White
        Me.lblExpectedPEC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblExpectedPEC.Location = New System.Drawing.Point(363, 114)
        Me.lblExpectedPEC.Name = "lblExpectedPEC"
        Me.lblExpectedPEC.ReadOnly = True
        Me.lblExpectedPEC.Size = New System.Drawing.Size(48, 20)
        Me.lblExpectedPEC.TabIndex = 594
        Me.lblExpectedPEC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label625
        '
        Me.Label625.AutoSize = True
        Me.Label625.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label625.Location = New System.Drawing.Point(284, 143)
        Me.Label625.Name = "Label625"
        Me.Label625.Size = New System.Drawing.Size(77, 13)
        Me.Label625.TabIndex = 597
        Me.Label625.Text = "Received PEC"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label17.Location = New System.Drawing.Point(164, 117)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(56, 13)
        Me.Label17.TabIndex = 593
        Me.Label17.Text = "Write PEC"
        '
        'lblCorrectTxPEC
        '
        Me.lblCorrectTxPEC.BackColor = System.Drawing.Color.White
        Me.lblCorrectTxPEC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblCorrectTxPEC.Location = New System.Drawing.Point(223, 114)
        Me.lblCorrectTxPEC.Name = "lblCorrectTxPEC"
        Me.lblCorrectTxPEC.ReadOnly = True
        Me.lblCorrectTxPEC.Size = New System.Drawing.Size(48, 20)
        Me.lblCorrectTxPEC.TabIndex = 592
        Me.lblCorrectTxPEC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkEnablePEC
        '
        Me.chkEnablePEC.AutoSize = True
        Me.chkEnablePEC.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkEnablePEC.Location = New System.Drawing.Point(15, 117)
        Me.chkEnablePEC.Name = "chkEnablePEC"
        Me.chkEnablePEC.Size = New System.Drawing.Size(110, 17)
        Me.chkEnablePEC.TabIndex = 591
        Me.chkEnablePEC.Text = "Enable R/W PEC"
        Me.chkEnablePEC.UseVisualStyleBackColor = True
        '
        'chkInsertPecError
        '
        Me.chkInsertPecError.AutoSize = True
        Me.chkInsertPecError.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkInsertPecError.Location = New System.Drawing.Point(15, 141)
        Me.chkInsertPecError.Name = "chkInsertPecError"
        Me.chkInsertPecError.Size = New System.Drawing.Size(129, 17)
        Me.chkInsertPecError.TabIndex = 590
        Me.chkInsertPecError.Text = "Insert Write PEC Error"
        Me.chkInsertPecError.UseVisualStyleBackColor = True
        '
        'txtRxData8
        '
        Me.txtRxData8.BackColor = System.Drawing.Color.White
        Me.txtRxData8.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtRxData8.Location = New System.Drawing.Point(382, 80)
        Me.txtRxData8.MaxLength = 2
        Me.txtRxData8.Name = "txtRxData8"
        Me.txtRxData8.Size = New System.Drawing.Size(29, 22)
        Me.txtRxData8.TabIndex = 589
        Me.txtRxData8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRxData7
        '
        Me.txtRxData7.BackColor = System.Drawing.Color.White
        Me.txtRxData7.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtRxData7.Location = New System.Drawing.Point(347, 80)
        Me.txtRxData7.MaxLength = 2
        Me.txtRxData7.Name = "txtRxData7"
        Me.txtRxData7.Size = New System.Drawing.Size(29, 22)
        Me.txtRxData7.TabIndex = 588
        Me.txtRxData7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRxData6
        '
        Me.txtRxData6.BackColor = System.Drawing.Color.White
        Me.txtRxData6.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtRxData6.Location = New System.Drawing.Point(312, 79)
        Me.txtRxData6.MaxLength = 2
        Me.txtRxData6.Name = "txtRxData6"
        Me.txtRxData6.Size = New System.Drawing.Size(29, 22)
        Me.txtRxData6.TabIndex = 587
        Me.txtRxData6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRxData5
        '
        Me.txtRxData5.BackColor = System.Drawing.Color.White
        Me.txtRxData5.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtRxData5.Location = New System.Drawing.Point(277, 79)
        Me.txtRxData5.MaxLength = 2
        Me.txtRxData5.Name = "txtRxData5"
        Me.txtRxData5.Size = New System.Drawing.Size(29, 22)
        Me.txtRxData5.TabIndex = 586
        Me.txtRxData5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTxData8
        '
        Me.txtTxData8.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtTxData8.Location = New System.Drawing.Point(383, 42)
        Me.txtTxData8.MaxLength = 2
        Me.txtTxData8.Name = "txtTxData8"
        Me.txtTxData8.Size = New System.Drawing.Size(29, 22)
        Me.txtTxData8.TabIndex = 583
        Me.txtTxData8.Text = "00"
        Me.txtTxData8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label18.Location = New System.Drawing.Point(386, 24)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(25, 16)
        Me.Label18.TabIndex = 582
        Me.Label18.Text = "D8"
        '
        'txtTxData7
        '
        Me.txtTxData7.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtTxData7.Location = New System.Drawing.Point(348, 42)
        Me.txtTxData7.MaxLength = 2
        Me.txtTxData7.Name = "txtTxData7"
        Me.txtTxData7.Size = New System.Drawing.Size(29, 22)
        Me.txtTxData7.TabIndex = 581
        Me.txtTxData7.Text = "00"
        Me.txtTxData7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label19.Location = New System.Drawing.Point(351, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(25, 16)
        Me.Label19.TabIndex = 580
        Me.Label19.Text = "D7"
        '
        'txtRxData4
        '
        Me.txtRxData4.BackColor = System.Drawing.Color.White
        Me.txtRxData4.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtRxData4.Location = New System.Drawing.Point(242, 80)
        Me.txtRxData4.MaxLength = 2
        Me.txtRxData4.Name = "txtRxData4"
        Me.txtRxData4.Size = New System.Drawing.Size(29, 22)
        Me.txtRxData4.TabIndex = 579
        Me.txtRxData4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRxData3
        '
        Me.txtRxData3.BackColor = System.Drawing.Color.White
        Me.txtRxData3.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtRxData3.Location = New System.Drawing.Point(207, 80)
        Me.txtRxData3.MaxLength = 2
        Me.txtRxData3.Name = "txtRxData3"
        Me.txtRxData3.Size = New System.Drawing.Size(29, 22)
        Me.txtRxData3.TabIndex = 578
        Me.txtRxData3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(83, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 16)
        Me.Label11.TabIndex = 577
        Me.Label11.Text = "#Data"
        '
        'txtTxData6
        '
        Me.txtTxData6.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtTxData6.Location = New System.Drawing.Point(313, 43)
        Me.txtTxData6.MaxLength = 2
        Me.txtTxData6.Name = "txtTxData6"
        Me.txtTxData6.Size = New System.Drawing.Size(29, 22)
        Me.txtTxData6.TabIndex = 576
        Me.txtTxData6.Text = "00"
        Me.txtTxData6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(316, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 16)
        Me.Label10.TabIndex = 575
        Me.Label10.Text = "D6"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(53, 45)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 16)
        Me.Label8.TabIndex = 574
        Me.Label8.Text = "Tx"
        '
        'nudNoTxData
        '
        Me.nudNoTxData.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.nudNoTxData.Location = New System.Drawing.Point(79, 43)
        Me.nudNoTxData.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nudNoTxData.Name = "nudNoTxData"
        Me.nudNoTxData.Size = New System.Drawing.Size(50, 21)
        Me.nudNoTxData.TabIndex = 573
        Me.nudNoTxData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudNoTxData.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtTxData5
        '
        Me.txtTxData5.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtTxData5.Location = New System.Drawing.Point(278, 42)
        Me.txtTxData5.MaxLength = 2
        Me.txtTxData5.Name = "txtTxData5"
        Me.txtTxData5.Size = New System.Drawing.Size(29, 22)
        Me.txtTxData5.TabIndex = 572
        Me.txtTxData5.Text = "00"
        Me.txtTxData5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(281, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(25, 16)
        Me.Label7.TabIndex = 571
        Me.Label7.Text = "D5"
        '
        'txtTxData4
        '
        Me.txtTxData4.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtTxData4.Location = New System.Drawing.Point(243, 42)
        Me.txtTxData4.MaxLength = 2
        Me.txtTxData4.Name = "txtTxData4"
        Me.txtTxData4.Size = New System.Drawing.Size(29, 22)
        Me.txtTxData4.TabIndex = 570
        Me.txtTxData4.Text = "00"
        Me.txtTxData4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(246, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 16)
        Me.Label6.TabIndex = 569
        Me.Label6.Text = "D4"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(176, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 16)
        Me.Label1.TabIndex = 229
        Me.Label1.Text = "D2"
        '
        'txtSlaveAddress
        '
        Me.txtSlaveAddress.BackColor = System.Drawing.Color.White
        Me.txtSlaveAddress.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtSlaveAddress.Location = New System.Drawing.Point(16, 43)
        Me.txtSlaveAddress.MaxLength = 2
        Me.txtSlaveAddress.Name = "txtSlaveAddress"
        Me.txtSlaveAddress.Size = New System.Drawing.Size(29, 22)
        Me.txtSlaveAddress.TabIndex = 225
        Me.txtSlaveAddress.Text = "10"
        Me.txtSlaveAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnReceiveOnly
        '
        Me.btnReceiveOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnReceiveOnly.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnReceiveOnly.Location = New System.Drawing.Point(424, 58)
        Me.btnReceiveOnly.Name = "btnReceiveOnly"
        Me.btnReceiveOnly.Size = New System.Drawing.Size(89, 25)
        Me.btnReceiveOnly.TabIndex = 221
        Me.btnReceiveOnly.Text = "Receive Only"
        Me.btnReceiveOnly.UseVisualStyleBackColor = True
        '
        'txtTxData3
        '
        Me.txtTxData3.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtTxData3.Location = New System.Drawing.Point(208, 42)
        Me.txtTxData3.MaxLength = 2
        Me.txtTxData3.Name = "txtTxData3"
        Me.txtTxData3.Size = New System.Drawing.Size(29, 22)
        Me.txtTxData3.TabIndex = 568
        Me.txtTxData3.Text = "00"
        Me.txtTxData3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(12, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 16)
        Me.Label9.TabIndex = 224
        Me.Label9.Text = "Addr"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(211, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 16)
        Me.Label4.TabIndex = 567
        Me.Label4.Text = "D3"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label34.Location = New System.Drawing.Point(141, 24)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(25, 16)
        Me.Label34.TabIndex = 223
        Me.Label34.Text = "D1"
        '
        'btnRead
        '
        Me.btnRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnRead.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnRead.Location = New System.Drawing.Point(423, 95)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(90, 25)
        Me.btnRead.TabIndex = 564
        Me.btnRead.Text = "Read"
        Me.btnRead.UseVisualStyleBackColor = True
        '
        'btnSendOnly
        '
        Me.btnSendOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnSendOnly.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSendOnly.Location = New System.Drawing.Point(424, 21)
        Me.btnSendOnly.Name = "btnSendOnly"
        Me.btnSendOnly.Size = New System.Drawing.Size(89, 25)
        Me.btnSendOnly.TabIndex = 222
        Me.btnSendOnly.Text = "Write"
        Me.btnSendOnly.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(53, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 16)
        Me.Label2.TabIndex = 563
        Me.Label2.Text = "Rx"
        '
        'txtTxData1
        '
        Me.txtTxData1.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtTxData1.Location = New System.Drawing.Point(138, 42)
        Me.txtTxData1.MaxLength = 2
        Me.txtTxData1.Name = "txtTxData1"
        Me.txtTxData1.Size = New System.Drawing.Size(29, 22)
        Me.txtTxData1.TabIndex = 228
        Me.txtTxData1.Text = "20"
        Me.txtTxData1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRxData2
        '
        Me.txtRxData2.BackColor = System.Drawing.Color.White
        Me.txtRxData2.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtRxData2.Location = New System.Drawing.Point(172, 80)
        Me.txtRxData2.MaxLength = 2
        Me.txtRxData2.Name = "txtRxData2"
        Me.txtRxData2.Size = New System.Drawing.Size(29, 22)
        Me.txtRxData2.TabIndex = 562
        Me.txtRxData2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTxData2
        '
        Me.txtTxData2.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtTxData2.Location = New System.Drawing.Point(173, 42)
        Me.txtTxData2.MaxLength = 2
        Me.txtTxData2.Name = "txtTxData2"
        Me.txtTxData2.Size = New System.Drawing.Size(29, 22)
        Me.txtTxData2.TabIndex = 230
        Me.txtTxData2.Text = "00"
        Me.txtTxData2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRxData1
        '
        Me.txtRxData1.BackColor = System.Drawing.Color.White
        Me.txtRxData1.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.txtRxData1.Location = New System.Drawing.Point(137, 80)
        Me.txtRxData1.MaxLength = 2
        Me.txtRxData1.Name = "txtRxData1"
        Me.txtRxData1.Size = New System.Drawing.Size(29, 22)
        Me.txtRxData1.TabIndex = 561
        Me.txtRxData1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudNoRxData
        '
        Me.nudNoRxData.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.nudNoRxData.Location = New System.Drawing.Point(79, 80)
        Me.nudNoRxData.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudNoRxData.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudNoRxData.Name = "nudNoRxData"
        Me.nudNoRxData.Size = New System.Drawing.Size(50, 21)
        Me.nudNoRxData.TabIndex = 560
        Me.nudNoRxData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudNoRxData.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.nudI2CSpeed)
        Me.GroupBox1.Controls.Add(Me.btnSetI2CSpeed)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(284, 299)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(187, 92)
        Me.GroupBox1.TabIndex = 801
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Set i2c Speed"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(86, 56)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(83, 16)
        Me.Label14.TabIndex = 797
        Me.Label14.Text = "12 = 100 KHz"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(89, 40)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(76, 16)
        Me.Label13.TabIndex = 796
        Me.Label13.Text = "2 = 400 KHz"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(89, 26)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 16)
        Me.Label12.TabIndex = 795
        Me.Label12.Text = "0 = 1 MHz"
        '
        'nudI2CSpeed
        '
        Me.nudI2CSpeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.nudI2CSpeed.Location = New System.Drawing.Point(17, 23)
        Me.nudI2CSpeed.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudI2CSpeed.Name = "nudI2CSpeed"
        Me.nudI2CSpeed.Size = New System.Drawing.Size(50, 21)
        Me.nudI2CSpeed.TabIndex = 794
        Me.nudI2CSpeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudI2CSpeed.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'btnSetI2CSpeed
        '
        Me.btnSetI2CSpeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnSetI2CSpeed.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSetI2CSpeed.Location = New System.Drawing.Point(17, 51)
        Me.btnSetI2CSpeed.Name = "btnSetI2CSpeed"
        Me.btnSetI2CSpeed.Size = New System.Drawing.Size(50, 25)
        Me.btnSetI2CSpeed.TabIndex = 793
        Me.btnSetI2CSpeed.Text = "Set"
        Me.btnSetI2CSpeed.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button7)
        Me.TabPage2.Controls.Add(Me.Button6)
        Me.TabPage2.Controls.Add(Me.Button5)
        Me.TabPage2.Controls.Add(Me.btnUnsupportedCommands_Test)
        Me.TabPage2.Controls.Add(Me.btnOPERATION_Test)
        Me.TabPage2.Controls.Add(Me.btnWRITE_PROTECT_Test)
        Me.TabPage2.Controls.Add(Me.btnPAGE_PLUS_WRITE_Test)
        Me.TabPage2.Controls.Add(Me.btnPAGE_PLUS_READ_Test)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(626, 437)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Page2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button7.Location = New System.Drawing.Point(425, 344)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(91, 26)
        Me.Button7.TabIndex = 810
        Me.Button7.Text = "Test Everything"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button6.Location = New System.Drawing.Point(425, 405)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(91, 23)
        Me.Button6.TabIndex = 809
        Me.Button6.Text = "STOP TEST"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button5.Location = New System.Drawing.Point(425, 376)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(91, 23)
        Me.Button5.TabIndex = 808
        Me.Button5.Text = "DataGenTest"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'btnUnsupportedCommands_Test
        '
        Me.btnUnsupportedCommands_Test.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnUnsupportedCommands_Test.Location = New System.Drawing.Point(16, 259)
        Me.btnUnsupportedCommands_Test.Name = "btnUnsupportedCommands_Test"
        Me.btnUnsupportedCommands_Test.Size = New System.Drawing.Size(148, 77)
        Me.btnUnsupportedCommands_Test.TabIndex = 807
        Me.btnUnsupportedCommands_Test.Text = "Unsupported Commands Test"
        Me.btnUnsupportedCommands_Test.UseVisualStyleBackColor = True
        '
        'btnOPERATION_Test
        '
        Me.btnOPERATION_Test.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnOPERATION_Test.Location = New System.Drawing.Point(185, 186)
        Me.btnOPERATION_Test.Name = "btnOPERATION_Test"
        Me.btnOPERATION_Test.Size = New System.Drawing.Size(146, 44)
        Me.btnOPERATION_Test.TabIndex = 806
        Me.btnOPERATION_Test.Text = "OPERATION Test"
        Me.btnOPERATION_Test.UseVisualStyleBackColor = True
        '
        'btnWRITE_PROTECT_Test
        '
        Me.btnWRITE_PROTECT_Test.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnWRITE_PROTECT_Test.Location = New System.Drawing.Point(18, 186)
        Me.btnWRITE_PROTECT_Test.Name = "btnWRITE_PROTECT_Test"
        Me.btnWRITE_PROTECT_Test.Size = New System.Drawing.Size(146, 44)
        Me.btnWRITE_PROTECT_Test.TabIndex = 805
        Me.btnWRITE_PROTECT_Test.Text = "WRITE_PROTECT Test"
        Me.btnWRITE_PROTECT_Test.UseVisualStyleBackColor = True
        '
        'btnPAGE_PLUS_WRITE_Test
        '
        Me.btnPAGE_PLUS_WRITE_Test.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnPAGE_PLUS_WRITE_Test.Location = New System.Drawing.Point(185, 128)
        Me.btnPAGE_PLUS_WRITE_Test.Name = "btnPAGE_PLUS_WRITE_Test"
        Me.btnPAGE_PLUS_WRITE_Test.Size = New System.Drawing.Size(146, 40)
        Me.btnPAGE_PLUS_WRITE_Test.TabIndex = 804
        Me.btnPAGE_PLUS_WRITE_Test.Text = "PAGE_PLUS_WRITE Test"
        Me.btnPAGE_PLUS_WRITE_Test.UseVisualStyleBackColor = True
        '
        'btnPAGE_PLUS_READ_Test
        '
        Me.btnPAGE_PLUS_READ_Test.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnPAGE_PLUS_READ_Test.Location = New System.Drawing.Point(18, 128)
        Me.btnPAGE_PLUS_READ_Test.Name = "btnPAGE_PLUS_READ_Test"
        Me.btnPAGE_PLUS_READ_Test.Size = New System.Drawing.Size(146, 40)
        Me.btnPAGE_PLUS_READ_Test.TabIndex = 803
        Me.btnPAGE_PLUS_READ_Test.Text = "PAGE_PLUS_READ Test"
        Me.btnPAGE_PLUS_READ_Test.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.btnStopStartTest)
        Me.GroupBox2.Controls.Add(Me.btnTimeoutTest)
        Me.GroupBox2.Controls.Add(Me.txtTimeoutData)
        Me.GroupBox2.Controls.Add(Me.Label89)
        Me.GroupBox2.Controls.Add(Me.txtTimeoutReg)
        Me.GroupBox2.Controls.Add(Me.txtTimeoutAddr)
        Me.GroupBox2.Controls.Add(Me.Label82)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 22)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(277, 98)
        Me.GroupBox2.TabIndex = 802
        Me.GroupBox2.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(53, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 16)
        Me.Label3.TabIndex = 802
        Me.Label3.Text = "Data 0x"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnStopStartTest
        '
        Me.btnStopStartTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnStopStartTest.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnStopStartTest.Location = New System.Drawing.Point(160, 57)
        Me.btnStopStartTest.Name = "btnStopStartTest"
        Me.btnStopStartTest.Size = New System.Drawing.Size(106, 27)
        Me.btnStopStartTest.TabIndex = 801
        Me.btnStopStartTest.Text = "Stop Start Test"
        Me.btnStopStartTest.UseVisualStyleBackColor = True
        '
        'btnTimeoutTest
        '
        Me.btnTimeoutTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnTimeoutTest.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnTimeoutTest.Location = New System.Drawing.Point(160, 19)
        Me.btnTimeoutTest.Name = "btnTimeoutTest"
        Me.btnTimeoutTest.Size = New System.Drawing.Size(106, 27)
        Me.btnTimeoutTest.TabIndex = 796
        Me.btnTimeoutTest.Text = "Timeout Test"
        Me.btnTimeoutTest.UseVisualStyleBackColor = True
        '
        'txtTimeoutData
        '
        Me.txtTimeoutData.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtTimeoutData.Location = New System.Drawing.Point(108, 70)
        Me.txtTimeoutData.Name = "txtTimeoutData"
        Me.txtTimeoutData.Size = New System.Drawing.Size(29, 22)
        Me.txtTimeoutData.TabIndex = 803
        Me.txtTimeoutData.Text = "66"
        Me.txtTimeoutData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label89.ForeColor = System.Drawing.Color.Black
        Me.Label89.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label89.Location = New System.Drawing.Point(15, 17)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(91, 16)
        Me.Label89.TabIndex = 799
        Me.Label89.Text = "Slave Addr 0x"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTimeoutReg
        '
        Me.txtTimeoutReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtTimeoutReg.Location = New System.Drawing.Point(108, 42)
        Me.txtTimeoutReg.Name = "txtTimeoutReg"
        Me.txtTimeoutReg.Size = New System.Drawing.Size(29, 22)
        Me.txtTimeoutReg.TabIndex = 798
        Me.txtTimeoutReg.Text = "3E"
        Me.txtTimeoutReg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTimeoutAddr
        '
        Me.txtTimeoutAddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtTimeoutAddr.Location = New System.Drawing.Point(108, 14)
        Me.txtTimeoutAddr.Name = "txtTimeoutAddr"
        Me.txtTimeoutAddr.Size = New System.Drawing.Size(29, 22)
        Me.txtTimeoutAddr.TabIndex = 800
        Me.txtTimeoutAddr.Text = "08"
        Me.txtTimeoutAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label82.ForeColor = System.Drawing.Color.Black
        Me.Label82.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label82.Location = New System.Drawing.Point(31, 45)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(75, 16)
        Me.Label82.TabIndex = 797
        Me.Label82.Text = "Register 0x"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabGroupCommand
        '
        Me.tabGroupCommand.Controls.Add(Me.lbxCommandFile)
        Me.tabGroupCommand.Controls.Add(Me.lbxSearchResult)
        Me.tabGroupCommand.Controls.Add(Me.TextBox4)
        Me.tabGroupCommand.Controls.Add(Me.btnGroupCmdSave)
        Me.tabGroupCommand.Controls.Add(Me.btnGroupCmdLoad)
        Me.tabGroupCommand.Controls.Add(Me.btnGroupCmdMoveUp)
        Me.tabGroupCommand.Controls.Add(Me.btnGroupCmdSend)
        Me.tabGroupCommand.Controls.Add(Me.btnGroupCmdMoveDown)
        Me.tabGroupCommand.Controls.Add(Me.lvwGroupCmd)
        Me.tabGroupCommand.Controls.Add(Me.btnGroupCmdDeleteAll)
        Me.tabGroupCommand.Controls.Add(Me.btnGroupCmdDelete)
        Me.tabGroupCommand.Controls.Add(Me.btnGroupCmdEdit)
        Me.tabGroupCommand.Location = New System.Drawing.Point(4, 22)
        Me.tabGroupCommand.Name = "tabGroupCommand"
        Me.tabGroupCommand.Size = New System.Drawing.Size(626, 437)
        Me.tabGroupCommand.TabIndex = 2
        Me.tabGroupCommand.Text = "Group Command"
        Me.tabGroupCommand.UseVisualStyleBackColor = True
        '
        'lbxCommandFile
        '
        Me.lbxCommandFile.FormattingEnabled = True
        Me.lbxCommandFile.Location = New System.Drawing.Point(484, 147)
        Me.lbxCommandFile.Name = "lbxCommandFile"
        Me.lbxCommandFile.Size = New System.Drawing.Size(138, 108)
        Me.lbxCommandFile.TabIndex = 834
        '
        'lbxSearchResult
        '
        Me.lbxSearchResult.FormattingEnabled = True
        Me.lbxSearchResult.Location = New System.Drawing.Point(484, 33)
        Me.lbxSearchResult.Name = "lbxSearchResult"
        Me.lbxSearchResult.Size = New System.Drawing.Size(138, 108)
        Me.lbxSearchResult.TabIndex = 833
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.White
        Me.TextBox4.Font = New System.Drawing.Font("Courier New", 9.75!)
        Me.TextBox4.Location = New System.Drawing.Point(484, 5)
        Me.TextBox4.MaxLength = 2
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(81, 22)
        Me.TextBox4.TabIndex = 832
        '
        'btnGroupCmdSave
        '
        Me.btnGroupCmdSave.BackColor = System.Drawing.Color.YellowGreen
        Me.btnGroupCmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnGroupCmdSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnGroupCmdSave.Location = New System.Drawing.Point(556, 266)
        Me.btnGroupCmdSave.Name = "btnGroupCmdSave"
        Me.btnGroupCmdSave.Size = New System.Drawing.Size(66, 25)
        Me.btnGroupCmdSave.TabIndex = 828
        Me.btnGroupCmdSave.Text = "Save"
        Me.btnGroupCmdSave.UseVisualStyleBackColor = False
        '
        'btnGroupCmdLoad
        '
        Me.btnGroupCmdLoad.BackColor = System.Drawing.Color.YellowGreen
        Me.btnGroupCmdLoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnGroupCmdLoad.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnGroupCmdLoad.Location = New System.Drawing.Point(484, 266)
        Me.btnGroupCmdLoad.Name = "btnGroupCmdLoad"
        Me.btnGroupCmdLoad.Size = New System.Drawing.Size(66, 25)
        Me.btnGroupCmdLoad.TabIndex = 827
        Me.btnGroupCmdLoad.Text = "Load"
        Me.btnGroupCmdLoad.UseVisualStyleBackColor = False
        '
        'btnGroupCmdMoveUp
        '
        Me.btnGroupCmdMoveUp.BackColor = System.Drawing.Color.Transparent
        Me.btnGroupCmdMoveUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnGroupCmdMoveUp.Image = CType(resources.GetObject("btnGroupCmdMoveUp.Image"), System.Drawing.Image)
        Me.btnGroupCmdMoveUp.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnGroupCmdMoveUp.Location = New System.Drawing.Point(337, 258)
        Me.btnGroupCmdMoveUp.Name = "btnGroupCmdMoveUp"
        Me.btnGroupCmdMoveUp.Size = New System.Drawing.Size(33, 33)
        Me.btnGroupCmdMoveUp.TabIndex = 831
        Me.btnGroupCmdMoveUp.UseVisualStyleBackColor = False
        '
        'btnGroupCmdSend
        '
        Me.btnGroupCmdSend.BackColor = System.Drawing.Color.Khaki
        Me.btnGroupCmdSend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnGroupCmdSend.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnGroupCmdSend.Location = New System.Drawing.Point(177, 266)
        Me.btnGroupCmdSend.Name = "btnGroupCmdSend"
        Me.btnGroupCmdSend.Size = New System.Drawing.Size(86, 25)
        Me.btnGroupCmdSend.TabIndex = 829
        Me.btnGroupCmdSend.Text = "Send"
        Me.btnGroupCmdSend.UseVisualStyleBackColor = False
        '
        'btnGroupCmdMoveDown
        '
        Me.btnGroupCmdMoveDown.BackColor = System.Drawing.Color.Transparent
        Me.btnGroupCmdMoveDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnGroupCmdMoveDown.Image = CType(resources.GetObject("btnGroupCmdMoveDown.Image"), System.Drawing.Image)
        Me.btnGroupCmdMoveDown.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnGroupCmdMoveDown.Location = New System.Drawing.Point(386, 258)
        Me.btnGroupCmdMoveDown.Name = "btnGroupCmdMoveDown"
        Me.btnGroupCmdMoveDown.Size = New System.Drawing.Size(33, 33)
        Me.btnGroupCmdMoveDown.TabIndex = 830
        Me.btnGroupCmdMoveDown.UseVisualStyleBackColor = False
        '
        'lvwGroupCmd
        '
        Me.lvwGroupCmd.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.No, Me.Register, Me.Page, Me.Address, Me.Offset, Me.Length, Me.Value, Me.NewValue})
        Me.lvwGroupCmd.FullRowSelect = True
        Me.lvwGroupCmd.GridLines = True
        Me.lvwGroupCmd.Location = New System.Drawing.Point(3, 3)
        Me.lvwGroupCmd.Name = "lvwGroupCmd"
        Me.lvwGroupCmd.Size = New System.Drawing.Size(475, 252)
        Me.lvwGroupCmd.TabIndex = 811
        Me.lvwGroupCmd.UseCompatibleStateImageBehavior = False
        Me.lvwGroupCmd.View = System.Windows.Forms.View.Details
        '
        'No
        '
        Me.No.Text = "No."
        Me.No.Width = 30
        '
        'Register
        '
        Me.Register.Text = "Register"
        Me.Register.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Register.Width = 120
        '
        'Page
        '
        Me.Page.Text = "Page"
        Me.Page.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Page.Width = 40
        '
        'Address
        '
        Me.Address.Text = "Addr"
        Me.Address.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Address.Width = 40
        '
        'Offset
        '
        Me.Offset.Text = "Offset"
        Me.Offset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Offset.Width = 40
        '
        'Length
        '
        Me.Length.Text = "Len"
        Me.Length.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Length.Width = 40
        '
        'Value
        '
        Me.Value.Text = "Value"
        Me.Value.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NewValue
        '
        Me.NewValue.Text = "New Value"
        Me.NewValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NewValue.Width = 80
        '
        'btnGroupCmdDeleteAll
        '
        Me.btnGroupCmdDeleteAll.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnGroupCmdDeleteAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnGroupCmdDeleteAll.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnGroupCmdDeleteAll.Location = New System.Drawing.Point(105, 266)
        Me.btnGroupCmdDeleteAll.Name = "btnGroupCmdDeleteAll"
        Me.btnGroupCmdDeleteAll.Size = New System.Drawing.Size(66, 25)
        Me.btnGroupCmdDeleteAll.TabIndex = 826
        Me.btnGroupCmdDeleteAll.Text = "Delete All"
        Me.btnGroupCmdDeleteAll.UseVisualStyleBackColor = False
        '
        'btnGroupCmdDelete
        '
        Me.btnGroupCmdDelete.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnGroupCmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnGroupCmdDelete.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnGroupCmdDelete.Location = New System.Drawing.Point(33, 266)
        Me.btnGroupCmdDelete.Name = "btnGroupCmdDelete"
        Me.btnGroupCmdDelete.Size = New System.Drawing.Size(66, 25)
        Me.btnGroupCmdDelete.TabIndex = 823
        Me.btnGroupCmdDelete.Text = "Delete"
        Me.btnGroupCmdDelete.UseVisualStyleBackColor = False
        '
        'btnGroupCmdEdit
        '
        Me.btnGroupCmdEdit.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnGroupCmdEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnGroupCmdEdit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnGroupCmdEdit.Location = New System.Drawing.Point(571, 3)
        Me.btnGroupCmdEdit.Name = "btnGroupCmdEdit"
        Me.btnGroupCmdEdit.Size = New System.Drawing.Size(51, 25)
        Me.btnGroupCmdEdit.TabIndex = 825
        Me.btnGroupCmdEdit.Text = "Search"
        Me.btnGroupCmdEdit.UseVisualStyleBackColor = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Button4)
        Me.TabPage3.Controls.Add(Me.Button3)
        Me.TabPage3.Controls.Add(Me.Button2)
        Me.TabPage3.Controls.Add(Me.TextBox3)
        Me.TabPage3.Controls.Add(Me.TextBox2)
        Me.TabPage3.Controls.Add(Me.TextBox1)
        Me.TabPage3.Controls.Add(Me.Button1)
        Me.TabPage3.Controls.Add(Me.GroupBox6)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(626, 437)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "Page3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button4.Location = New System.Drawing.Point(412, 279)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 852
        Me.Button4.Text = "CRC Calc"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button3.Location = New System.Drawing.Point(409, 246)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 851
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button2.Location = New System.Drawing.Point(339, 352)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(148, 75)
        Me.Button2.TabIndex = 850
        Me.Button2.Text = "Soft Off After Startup"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(313, 307)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(100, 20)
        Me.TextBox3.TabIndex = 849
        Me.TextBox3.Text = "False"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(180, 333)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(100, 20)
        Me.TextBox2.TabIndex = 848
        Me.TextBox2.Text = "0"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(180, 307)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 847
        Me.TextBox1.Text = "0000"
        '
        'Button1
        '
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(189, 378)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 846
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox6.Controls.Add(Me.lblWrtReadData)
        Me.GroupBox6.Controls.Add(Me.lblCounter)
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.nudSecond)
        Me.GroupBox6.Controls.Add(Me.Label25)
        Me.GroupBox6.Controls.Add(Me.nudMinute)
        Me.GroupBox6.Controls.Add(Me.Label26)
        Me.GroupBox6.Controls.Add(Me.nudHour)
        Me.GroupBox6.Controls.Add(Me.btnStart)
        Me.GroupBox6.Controls.Add(Me.Label649)
        Me.GroupBox6.Controls.Add(Me.Label27)
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Controls.Add(Me.txtWrtWriteData)
        Me.GroupBox6.Controls.Add(Me.Label22)
        Me.GroupBox6.Controls.Add(Me.txtWRTregister)
        Me.GroupBox6.Controls.Add(Me.txtWRTaddress)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Location = New System.Drawing.Point(142, 28)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(241, 242)
        Me.GroupBox6.TabIndex = 845
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Register Write/Read Test"
        '
        'lblWrtReadData
        '
        Me.lblWrtReadData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWrtReadData.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblWrtReadData.ForeColor = System.Drawing.Color.Black
        Me.lblWrtReadData.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblWrtReadData.Location = New System.Drawing.Point(152, 103)
        Me.lblWrtReadData.Name = "lblWrtReadData"
        Me.lblWrtReadData.Size = New System.Drawing.Size(28, 20)
        Me.lblWrtReadData.TabIndex = 880
        Me.lblWrtReadData.Text = "00"
        Me.lblWrtReadData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCounter
        '
        Me.lblCounter.AutoSize = True
        Me.lblCounter.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblCounter.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblCounter.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCounter.Location = New System.Drawing.Point(111, 210)
        Me.lblCounter.Name = "lblCounter"
        Me.lblCounter.Size = New System.Drawing.Size(19, 20)
        Me.lblCounter.TabIndex = 879
        Me.lblCounter.Text = "0"
        Me.lblCounter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label24.Location = New System.Drawing.Point(168, 127)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(18, 16)
        Me.Label24.TabIndex = 876
        Me.Label24.Text = "S"
        '
        'nudSecond
        '
        Me.nudSecond.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.nudSecond.Location = New System.Drawing.Point(159, 146)
        Me.nudSecond.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudSecond.Name = "nudSecond"
        Me.nudSecond.Size = New System.Drawing.Size(50, 21)
        Me.nudSecond.TabIndex = 875
        Me.nudSecond.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label25.Location = New System.Drawing.Point(102, 127)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(20, 16)
        Me.Label25.TabIndex = 874
        Me.Label25.Text = "M"
        '
        'nudMinute
        '
        Me.nudMinute.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.nudMinute.Location = New System.Drawing.Point(95, 146)
        Me.nudMinute.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudMinute.Name = "nudMinute"
        Me.nudMinute.Size = New System.Drawing.Size(50, 21)
        Me.nudMinute.TabIndex = 873
        Me.nudMinute.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label26.Location = New System.Drawing.Point(43, 127)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(19, 16)
        Me.Label26.TabIndex = 872
        Me.Label26.Text = "H"
        '
        'nudHour
        '
        Me.nudHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.nudHour.Location = New System.Drawing.Point(31, 146)
        Me.nudHour.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudHour.Name = "nudHour"
        Me.nudHour.Size = New System.Drawing.Size(50, 21)
        Me.nudHour.TabIndex = 871
        Me.nudHour.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudHour.Value = New Decimal(New Integer() {24, 0, 0, 0})
        '
        'btnStart
        '
        Me.btnStart.BackColor = System.Drawing.Color.LightGray
        Me.btnStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.btnStart.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnStart.Location = New System.Drawing.Point(82, 178)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(77, 25)
        Me.btnStart.TabIndex = 870
        Me.btnStart.Text = "Start"
        Me.btnStart.UseVisualStyleBackColor = False
        '
        'Label649
        '
        Me.Label649.AutoSize = True
        Me.Label649.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label649.ForeColor = System.Drawing.Color.Black
        Me.Label649.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label649.Location = New System.Drawing.Point(81, 146)
        Me.Label649.Name = "Label649"
        Me.Label649.Size = New System.Drawing.Size(15, 19)
        Me.Label649.TabIndex = 877
        Me.Label649.Text = ":"
        Me.Label649.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label27.Location = New System.Drawing.Point(145, 146)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(15, 19)
        Me.Label27.TabIndex = 878
        Me.Label27.Text = ":"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label20.Location = New System.Drawing.Point(59, 105)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(90, 16)
        Me.Label20.TabIndex = 804
        Me.Label20.Text = "Read Data 0x"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label21.Location = New System.Drawing.Point(62, 77)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(87, 16)
        Me.Label21.TabIndex = 802
        Me.Label21.Text = "Write Data 0x"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtWrtWriteData
        '
        Me.txtWrtWriteData.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtWrtWriteData.Location = New System.Drawing.Point(152, 74)
        Me.txtWrtWriteData.Name = "txtWrtWriteData"
        Me.txtWrtWriteData.Size = New System.Drawing.Size(29, 22)
        Me.txtWrtWriteData.TabIndex = 803
        Me.txtWrtWriteData.Text = "55"
        Me.txtWrtWriteData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label22.Location = New System.Drawing.Point(59, 21)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(91, 16)
        Me.Label22.TabIndex = 799
        Me.Label22.Text = "Slave Addr 0x"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtWRTregister
        '
        Me.txtWRTregister.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtWRTregister.Location = New System.Drawing.Point(152, 46)
        Me.txtWRTregister.Name = "txtWRTregister"
        Me.txtWRTregister.Size = New System.Drawing.Size(29, 22)
        Me.txtWRTregister.TabIndex = 798
        Me.txtWRTregister.Text = "4C"
        Me.txtWRTregister.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtWRTaddress
        '
        Me.txtWRTaddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtWRTaddress.Location = New System.Drawing.Point(152, 18)
        Me.txtWRTaddress.Name = "txtWRTaddress"
        Me.txtWRTaddress.Size = New System.Drawing.Size(29, 22)
        Me.txtWRTaddress.TabIndex = 800
        Me.txtWRTaddress.Text = "08"
        Me.txtWRTaddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label23.Location = New System.Drawing.Point(75, 49)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(75, 16)
        Me.Label23.TabIndex = 797
        Me.Label23.Text = "Register 0x"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tmrLogger
        '
        Me.tmrLogger.Interval = 1000
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 481)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(641, 22)
        Me.StatusStrip1.TabIndex = 852
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssMessage
        '
        Me.tssMessage.AutoSize = False
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(510, 17)
        Me.tssMessage.Text = "Ready"
        Me.tssMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Register_Tool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(641, 503)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Register_Tool"
        Me.Text = "Register_Tool"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nudToAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFromAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRead, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picReceive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWrite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudNoTxData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudNoRxData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudI2CSpeed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tabGroupCommand.ResumeLayout(False)
        Me.tabGroupCommand.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.nudSecond, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMinute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHour, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents lblAraAddress As System.Windows.Forms.Label
    Friend WithEvents btnSendARA As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFlagValue As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnSetFlag As System.Windows.Forms.Button
    Friend WithEvents cboFlagList As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnMsRead As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnDebug As System.Windows.Forms.Button
    Friend WithEvents btnWritePattern As System.Windows.Forms.Button
    Friend WithEvents rad00toFF As System.Windows.Forms.RadioButton
    Friend WithEvents radData As System.Windows.Forms.RadioButton
    Friend WithEvents txtData As System.Windows.Forms.TextBox
    Friend WithEvents btnReadEEPROM As System.Windows.Forms.Button
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents radOneByOne As System.Windows.Forms.RadioButton
    Friend WithEvents nudToAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents nudFromAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents picRead As System.Windows.Forms.PictureBox
    Friend WithEvents picReceive As System.Windows.Forms.PictureBox
    Friend WithEvents picWrite As System.Windows.Forms.PictureBox
    Friend WithEvents lblReceivedPEC As System.Windows.Forms.TextBox
    Friend WithEvents Label626 As System.Windows.Forms.Label
    Friend WithEvents lblExpectedPEC As System.Windows.Forms.TextBox
    Friend WithEvents Label625 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblCorrectTxPEC As System.Windows.Forms.TextBox
    Friend WithEvents chkEnablePEC As System.Windows.Forms.CheckBox
    Friend WithEvents chkInsertPecError As System.Windows.Forms.CheckBox
    Friend WithEvents txtRxData8 As System.Windows.Forms.TextBox
    Friend WithEvents txtRxData7 As System.Windows.Forms.TextBox
    Friend WithEvents txtRxData6 As System.Windows.Forms.TextBox
    Friend WithEvents txtRxData5 As System.Windows.Forms.TextBox
    Friend WithEvents txtTxData8 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtTxData7 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtRxData4 As System.Windows.Forms.TextBox
    Friend WithEvents txtRxData3 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtTxData6 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudNoTxData As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtTxData5 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTxData4 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSlaveAddress As System.Windows.Forms.TextBox
    Friend WithEvents btnReceiveOnly As System.Windows.Forms.Button
    Friend WithEvents txtTxData3 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents btnSendOnly As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTxData1 As System.Windows.Forms.TextBox
    Friend WithEvents txtRxData2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTxData2 As System.Windows.Forms.TextBox
    Friend WithEvents txtRxData1 As System.Windows.Forms.TextBox
    Friend WithEvents nudNoRxData As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents nudI2CSpeed As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSetI2CSpeed As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents btnUnsupportedCommands_Test As System.Windows.Forms.Button
    Friend WithEvents btnOPERATION_Test As System.Windows.Forms.Button
    Friend WithEvents btnWRITE_PROTECT_Test As System.Windows.Forms.Button
    Friend WithEvents btnPAGE_PLUS_WRITE_Test As System.Windows.Forms.Button
    Friend WithEvents btnPAGE_PLUS_READ_Test As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnStopStartTest As System.Windows.Forms.Button
    Friend WithEvents btnTimeoutTest As System.Windows.Forms.Button
    Friend WithEvents txtTimeoutData As System.Windows.Forms.TextBox
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents txtTimeoutReg As System.Windows.Forms.TextBox
    Friend WithEvents txtTimeoutAddr As System.Windows.Forms.TextBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents tabGroupCommand As System.Windows.Forms.TabPage
    Friend WithEvents btnGroupCmdMoveUp As System.Windows.Forms.Button
    Friend WithEvents btnGroupCmdMoveDown As System.Windows.Forms.Button
    Friend WithEvents btnGroupCmdSend As System.Windows.Forms.Button
    Friend WithEvents btnGroupCmdSave As System.Windows.Forms.Button
    Friend WithEvents btnGroupCmdLoad As System.Windows.Forms.Button
    Friend WithEvents btnGroupCmdDeleteAll As System.Windows.Forms.Button
    Friend WithEvents btnGroupCmdEdit As System.Windows.Forms.Button
    Friend WithEvents btnGroupCmdDelete As System.Windows.Forms.Button
    Friend WithEvents lvwGroupCmd As System.Windows.Forms.ListView
    Friend WithEvents No As System.Windows.Forms.ColumnHeader
    Friend WithEvents Address As System.Windows.Forms.ColumnHeader
    Friend WithEvents Register As System.Windows.Forms.ColumnHeader
    Friend WithEvents Page As System.Windows.Forms.ColumnHeader
    Friend WithEvents Offset As System.Windows.Forms.ColumnHeader
    Friend WithEvents Length As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lblWrtReadData As System.Windows.Forms.Label
    Friend WithEvents lblCounter As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents nudSecond As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents nudMinute As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents nudHour As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents Label649 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtWrtWriteData As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtWRTregister As System.Windows.Forms.TextBox
    Friend WithEvents txtWRTaddress As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents tmrLogger As System.Windows.Forms.Timer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbxCommandFile As System.Windows.Forms.ListBox
    Friend WithEvents lbxSearchResult As System.Windows.Forms.ListBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Value As System.Windows.Forms.ColumnHeader
    Friend WithEvents NewValue As System.Windows.Forms.ColumnHeader
End Class
End Namespace
