<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MalibuRegisterTable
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MalibuRegisterTable))
        Me.lbxSearchResult = New System.Windows.Forms.ListBox()
        Me.txtKeyWord = New System.Windows.Forms.TextBox()
        Me.tbcRegister = New System.Windows.Forms.TabControl()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblRegisterDecoded = New System.Windows.Forms.Label()
        Me.btnReadRegister = New System.Windows.Forms.Button()
        Me.lblRegisterAddress = New System.Windows.Forms.Label()
        Me.btnWriteRegister = New System.Windows.Forms.Button()
        Me.nudRegisterValue = New System.Windows.Forms.NumericUpDown()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.cmsGroupCommand = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmDeleteCommand = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEditName = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmLoadCommand = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnGroupLoad = New System.Windows.Forms.Button()
        Me.btnGroupDeleteAllCommands = New System.Windows.Forms.Button()
        Me.tabRegMapOrGrpCommand = New System.Windows.Forms.TabControl()
        Me.tabRegisterMap = New System.Windows.Forms.TabPage()
        Me.dgvRegisterTable = New System.Windows.Forms.DataGridView()
        Me.txtWordAddress = New System.Windows.Forms.TextBox()
        Me.btnWordRead = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.btnWordWrite = New System.Windows.Forms.Button()
        Me.txtWordData = New System.Windows.Forms.TextBox()
        Me.tabGroupCommand = New System.Windows.Forms.TabPage()
        Me.txtGroupDesription = New System.Windows.Forms.TextBox()
        Me.btnGroupRead = New System.Windows.Forms.Button()
        Me.lbxGroupCommand = New System.Windows.Forms.ListBox()
        Me.dgvGroupCommand = New System.Windows.Forms.DataGridView()
        Me.colRegister = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAddress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Value = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnGroupSave = New System.Windows.Forms.Button()
        Me.btnGroupCmdMoveUp = New System.Windows.Forms.Button()
        Me.btnGroupWrite = New System.Windows.Forms.Button()
        Me.btnGroupCmdMoveDown = New System.Windows.Forms.Button()
        Me.btnGroupDeleteSingleCommand = New System.Windows.Forms.Button()
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        CType(Me.nudRegisterValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsGroupCommand.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabRegMapOrGrpCommand.SuspendLayout()
        Me.tabRegisterMap.SuspendLayout()
        CType(Me.dgvRegisterTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGroupCommand.SuspendLayout()
        CType(Me.dgvGroupCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbxSearchResult
        '
        Me.lbxSearchResult.FormattingEnabled = True
        Me.lbxSearchResult.Location = New System.Drawing.Point(233, 32)
        Me.lbxSearchResult.Name = "lbxSearchResult"
        Me.lbxSearchResult.Size = New System.Drawing.Size(160, 290)
        Me.lbxSearchResult.Sorted = True
        Me.lbxSearchResult.TabIndex = 975
        '
        'txtKeyWord
        '
        Me.txtKeyWord.BackColor = System.Drawing.Color.PapayaWhip
        Me.txtKeyWord.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKeyWord.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKeyWord.ForeColor = System.Drawing.Color.Gray
        Me.txtKeyWord.Location = New System.Drawing.Point(233, 4)
        Me.txtKeyWord.MaxLength = 30
        Me.txtKeyWord.Name = "txtKeyWord"
        Me.txtKeyWord.Size = New System.Drawing.Size(132, 20)
        Me.txtKeyWord.TabIndex = 974
        Me.txtKeyWord.Text = "Enter register key word"
        '
        'tbcRegister
        '
        Me.tbcRegister.Location = New System.Drawing.Point(3, 2)
        Me.tbcRegister.Multiline = True
        Me.tbcRegister.Name = "tbcRegister"
        Me.tbcRegister.SelectedIndex = 0
        Me.tbcRegister.Size = New System.Drawing.Size(224, 320)
        Me.tbcRegister.TabIndex = 964
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblRegisterDecoded)
        Me.Panel1.Controls.Add(Me.btnReadRegister)
        Me.Panel1.Controls.Add(Me.lblRegisterAddress)
        Me.Panel1.Controls.Add(Me.btnWriteRegister)
        Me.Panel1.Controls.Add(Me.nudRegisterValue)
        Me.Panel1.Location = New System.Drawing.Point(233, 328)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(160, 97)
        Me.Panel1.TabIndex = 958
        '
        'lblRegisterDecoded
        '
        Me.lblRegisterDecoded.BackColor = System.Drawing.Color.OldLace
        Me.lblRegisterDecoded.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRegisterDecoded.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegisterDecoded.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRegisterDecoded.Location = New System.Drawing.Point(1, 25)
        Me.lblRegisterDecoded.Name = "lblRegisterDecoded"
        Me.lblRegisterDecoded.Size = New System.Drawing.Size(156, 33)
        Me.lblRegisterDecoded.TabIndex = 364
        Me.lblRegisterDecoded.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnReadRegister
        '
        Me.btnReadRegister.BackColor = System.Drawing.Color.White
        Me.btnReadRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReadRegister.Location = New System.Drawing.Point(17, 65)
        Me.btnReadRegister.Name = "btnReadRegister"
        Me.btnReadRegister.Size = New System.Drawing.Size(55, 25)
        Me.btnReadRegister.TabIndex = 354
        Me.btnReadRegister.Text = "Read"
        Me.btnReadRegister.UseVisualStyleBackColor = False
        '
        'lblRegisterAddress
        '
        Me.lblRegisterAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegisterAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRegisterAddress.Location = New System.Drawing.Point(5, 3)
        Me.lblRegisterAddress.Name = "lblRegisterAddress"
        Me.lblRegisterAddress.Size = New System.Drawing.Size(67, 15)
        Me.lblRegisterAddress.TabIndex = 278
        Me.lblRegisterAddress.Text = "0x00[15:0]"
        Me.lblRegisterAddress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnWriteRegister
        '
        Me.btnWriteRegister.BackColor = System.Drawing.Color.White
        Me.btnWriteRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWriteRegister.Location = New System.Drawing.Point(84, 65)
        Me.btnWriteRegister.Name = "btnWriteRegister"
        Me.btnWriteRegister.Size = New System.Drawing.Size(55, 25)
        Me.btnWriteRegister.TabIndex = 353
        Me.btnWriteRegister.Text = "Write"
        Me.btnWriteRegister.UseVisualStyleBackColor = False
        '
        'nudRegisterValue
        '
        Me.nudRegisterValue.Hexadecimal = True
        Me.nudRegisterValue.Location = New System.Drawing.Point(80, 2)
        Me.nudRegisterValue.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudRegisterValue.Name = "nudRegisterValue"
        Me.nudRegisterValue.Size = New System.Drawing.Size(54, 20)
        Me.nudRegisterValue.TabIndex = 279
        Me.nudRegisterValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDescription
        '
        Me.txtDescription.BackColor = System.Drawing.SystemColors.Control
        Me.txtDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription.Location = New System.Drawing.Point(3, 328)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescription.Size = New System.Drawing.Size(224, 97)
        Me.txtDescription.TabIndex = 957
        '
        'cmsGroupCommand
        '
        Me.cmsGroupCommand.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmDeleteCommand, Me.tsmEditName, Me.tsmLoadCommand})
        Me.cmsGroupCommand.Name = "ContextMenuStrip1"
        Me.cmsGroupCommand.Size = New System.Drawing.Size(186, 70)
        '
        'tsmDeleteCommand
        '
        Me.tsmDeleteCommand.Image = My.Resources.Resources.TrashBlack
        Me.tsmDeleteCommand.Name = "tsmDeleteCommand"
        Me.tsmDeleteCommand.Size = New System.Drawing.Size(185, 22)
        Me.tsmDeleteCommand.Text = "Delete command"
        '
        'tsmEditName
        '
        Me.tsmEditName.Image = My.Resources.Resources.Edit
        Me.tsmEditName.Name = "tsmEditName"
        Me.tsmEditName.Size = New System.Drawing.Size(185, 22)
        Me.tsmEditName.Text = "Edit command name"
        '
        'tsmLoadCommand
        '
        Me.tsmLoadCommand.Image = My.Resources.Resources.Add
        Me.tsmLoadCommand.Name = "tsmLoadCommand"
        Me.tsmLoadCommand.Size = New System.Drawing.Size(185, 22)
        Me.tsmLoadCommand.Text = "Load command"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Search
        Me.PictureBox1.Location = New System.Drawing.Point(371, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 979
        Me.PictureBox1.TabStop = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 431)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(996, 22)
        Me.StatusStrip1.TabIndex = 985
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssMessage
        '
        Me.tssMessage.BackColor = System.Drawing.Color.White
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(39, 17)
        Me.tssMessage.Text = "Ready"
        '
        'errWriteButton
        '
        Me.errWriteButton.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errWriteButton.ContainerControl = Me
        Me.errWriteButton.Icon = CType(resources.GetObject("errWriteButton.Icon"), System.Drawing.Icon)
        '
        'btnGroupLoad
        '
        Me.btnGroupLoad.BackColor = System.Drawing.Color.White
        Me.btnGroupLoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnGroupLoad.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnGroupLoad.Location = New System.Drawing.Point(502, 211)
        Me.btnGroupLoad.Name = "btnGroupLoad"
        Me.btnGroupLoad.Size = New System.Drawing.Size(83, 29)
        Me.btnGroupLoad.TabIndex = 995
        Me.btnGroupLoad.Text = "Load Group"
        Me.btnGroupLoad.UseVisualStyleBackColor = False
        '
        'btnGroupDeleteAllCommands
        '
        Me.btnGroupDeleteAllCommands.BackColor = System.Drawing.Color.White
        Me.btnGroupDeleteAllCommands.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGroupDeleteAllCommands.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnGroupDeleteAllCommands.Location = New System.Drawing.Point(502, 246)
        Me.btnGroupDeleteAllCommands.Name = "btnGroupDeleteAllCommands"
        Me.btnGroupDeleteAllCommands.Size = New System.Drawing.Size(83, 29)
        Me.btnGroupDeleteAllCommands.TabIndex = 987
        Me.btnGroupDeleteAllCommands.Text = "Delete All"
        Me.btnGroupDeleteAllCommands.UseVisualStyleBackColor = False
        '
        'tabRegMapOrGrpCommand
        '
        Me.tabRegMapOrGrpCommand.Controls.Add(Me.tabRegisterMap)
        Me.tabRegMapOrGrpCommand.Controls.Add(Me.tabGroupCommand)
        Me.tabRegMapOrGrpCommand.Location = New System.Drawing.Point(399, 2)
        Me.tabRegMapOrGrpCommand.Name = "tabRegMapOrGrpCommand"
        Me.tabRegMapOrGrpCommand.SelectedIndex = 0
        Me.tabRegMapOrGrpCommand.Size = New System.Drawing.Size(599, 423)
        Me.tabRegMapOrGrpCommand.TabIndex = 996
        '
        'tabRegisterMap
        '
        Me.tabRegisterMap.Controls.Add(Me.dgvRegisterTable)
        Me.tabRegisterMap.Controls.Add(Me.txtWordAddress)
        Me.tabRegisterMap.Controls.Add(Me.btnWordRead)
        Me.tabRegisterMap.Controls.Add(Me.Label9)
        Me.tabRegisterMap.Controls.Add(Me.Label34)
        Me.tabRegisterMap.Controls.Add(Me.btnWordWrite)
        Me.tabRegisterMap.Controls.Add(Me.txtWordData)
        Me.tabRegisterMap.Location = New System.Drawing.Point(4, 22)
        Me.tabRegisterMap.Name = "tabRegisterMap"
        Me.tabRegisterMap.Padding = New System.Windows.Forms.Padding(3)
        Me.tabRegisterMap.Size = New System.Drawing.Size(591, 397)
        Me.tabRegisterMap.TabIndex = 0
        Me.tabRegisterMap.Text = "Register Map"
        Me.tabRegisterMap.UseVisualStyleBackColor = True
        '
        'dgvRegisterTable
        '
        Me.dgvRegisterTable.AllowUserToResizeColumns = False
        Me.dgvRegisterTable.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRegisterTable.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvRegisterTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvRegisterTable.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvRegisterTable.Location = New System.Drawing.Point(3, 3)
        Me.dgvRegisterTable.Name = "dgvRegisterTable"
        Me.dgvRegisterTable.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRegisterTable.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvRegisterTable.RowHeadersVisible = False
        Me.dgvRegisterTable.Size = New System.Drawing.Size(431, 351)
        Me.dgvRegisterTable.TabIndex = 923
        '
        'txtWordAddress
        '
        Me.txtWordAddress.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtWordAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWordAddress.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWordAddress.Location = New System.Drawing.Point(97, 368)
        Me.txtWordAddress.MaxLength = 4
        Me.txtWordAddress.Name = "txtWordAddress"
        Me.txtWordAddress.Size = New System.Drawing.Size(42, 22)
        Me.txtWordAddress.TabIndex = 921
        Me.txtWordAddress.Text = "0000"
        Me.txtWordAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnWordRead
        '
        Me.btnWordRead.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnWordRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWordRead.Location = New System.Drawing.Point(263, 366)
        Me.btnWordRead.Name = "btnWordRead"
        Me.btnWordRead.Size = New System.Drawing.Size(61, 25)
        Me.btnWordRead.TabIndex = 917
        Me.btnWordRead.Text = "Read"
        Me.btnWordRead.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(21, 370)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 16)
        Me.Label9.TabIndex = 920
        Me.Label9.Text = "Page+Reg"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(153, 371)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(37, 16)
        Me.Label34.TabIndex = 919
        Me.Label34.Text = "Data"
        '
        'btnWordWrite
        '
        Me.btnWordWrite.BackColor = System.Drawing.Color.LemonChiffon
        Me.btnWordWrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWordWrite.Location = New System.Drawing.Point(355, 366)
        Me.btnWordWrite.Name = "btnWordWrite"
        Me.btnWordWrite.Size = New System.Drawing.Size(61, 25)
        Me.btnWordWrite.TabIndex = 918
        Me.btnWordWrite.Text = "Write"
        Me.btnWordWrite.UseVisualStyleBackColor = False
        '
        'txtWordData
        '
        Me.txtWordData.BackColor = System.Drawing.Color.LemonChiffon
        Me.txtWordData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWordData.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWordData.Location = New System.Drawing.Point(192, 368)
        Me.txtWordData.MaxLength = 4
        Me.txtWordData.Name = "txtWordData"
        Me.txtWordData.Size = New System.Drawing.Size(42, 22)
        Me.txtWordData.TabIndex = 922
        Me.txtWordData.Text = "0000"
        Me.txtWordData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tabGroupCommand
        '
        Me.tabGroupCommand.Controls.Add(Me.txtGroupDesription)
        Me.tabGroupCommand.Controls.Add(Me.btnGroupRead)
        Me.tabGroupCommand.Controls.Add(Me.btnGroupLoad)
        Me.tabGroupCommand.Controls.Add(Me.btnGroupDeleteAllCommands)
        Me.tabGroupCommand.Controls.Add(Me.lbxGroupCommand)
        Me.tabGroupCommand.Controls.Add(Me.dgvGroupCommand)
        Me.tabGroupCommand.Controls.Add(Me.btnGroupSave)
        Me.tabGroupCommand.Controls.Add(Me.btnGroupCmdMoveUp)
        Me.tabGroupCommand.Controls.Add(Me.btnGroupWrite)
        Me.tabGroupCommand.Controls.Add(Me.btnGroupCmdMoveDown)
        Me.tabGroupCommand.Controls.Add(Me.btnGroupDeleteSingleCommand)
        Me.tabGroupCommand.Location = New System.Drawing.Point(4, 22)
        Me.tabGroupCommand.Name = "tabGroupCommand"
        Me.tabGroupCommand.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGroupCommand.Size = New System.Drawing.Size(591, 397)
        Me.tabGroupCommand.TabIndex = 1
        Me.tabGroupCommand.Text = "Group Command"
        Me.tabGroupCommand.UseVisualStyleBackColor = True
        '
        'txtGroupDesription
        '
        Me.txtGroupDesription.BackColor = System.Drawing.SystemColors.Control
        Me.txtGroupDesription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGroupDesription.Location = New System.Drawing.Point(6, 304)
        Me.txtGroupDesription.Multiline = True
        Me.txtGroupDesription.Name = "txtGroupDesription"
        Me.txtGroupDesription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtGroupDesription.Size = New System.Drawing.Size(339, 84)
        Me.txtGroupDesription.TabIndex = 1003
        '
        'btnGroupRead
        '
        Me.btnGroupRead.BackColor = System.Drawing.Color.White
        Me.btnGroupRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnGroupRead.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnGroupRead.Location = New System.Drawing.Point(502, 175)
        Me.btnGroupRead.Name = "btnGroupRead"
        Me.btnGroupRead.Size = New System.Drawing.Size(83, 29)
        Me.btnGroupRead.TabIndex = 1002
        Me.btnGroupRead.Text = "Read Group"
        Me.btnGroupRead.UseVisualStyleBackColor = False
        '
        'lbxGroupCommand
        '
        Me.lbxGroupCommand.ContextMenuStrip = Me.cmsGroupCommand
        Me.lbxGroupCommand.FormattingEnabled = True
        Me.lbxGroupCommand.Location = New System.Drawing.Point(351, 281)
        Me.lbxGroupCommand.Name = "lbxGroupCommand"
        Me.lbxGroupCommand.Size = New System.Drawing.Size(234, 108)
        Me.lbxGroupCommand.Sorted = True
        Me.lbxGroupCommand.TabIndex = 1001
        '
        'dgvGroupCommand
        '
        Me.dgvGroupCommand.AllowUserToAddRows = False
        Me.dgvGroupCommand.AllowUserToDeleteRows = False
        Me.dgvGroupCommand.AllowUserToResizeColumns = False
        Me.dgvGroupCommand.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGroupCommand.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvGroupCommand.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGroupCommand.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colRegister, Me.colAddress, Me.Value})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGroupCommand.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvGroupCommand.Location = New System.Drawing.Point(5, 12)
        Me.dgvGroupCommand.Name = "dgvGroupCommand"
        Me.dgvGroupCommand.RowHeadersWidth = 50
        Me.dgvGroupCommand.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvGroupCommand.Size = New System.Drawing.Size(340, 286)
        Me.dgvGroupCommand.TabIndex = 1000
        '
        'colRegister
        '
        Me.colRegister.HeaderText = "Register"
        Me.colRegister.MaxInputLength = 50
        Me.colRegister.Name = "colRegister"
        Me.colRegister.ReadOnly = True
        Me.colRegister.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colRegister.Width = 150
        '
        'colAddress
        '
        Me.colAddress.HeaderText = "Address"
        Me.colAddress.MaxInputLength = 2
        Me.colAddress.Name = "colAddress"
        Me.colAddress.ReadOnly = True
        Me.colAddress.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAddress.Width = 60
        '
        'Value
        '
        Me.Value.HeaderText = "ValHex"
        Me.Value.MaxInputLength = 4
        Me.Value.Name = "Value"
        Me.Value.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Value.Width = 50
        '
        'btnGroupSave
        '
        Me.btnGroupSave.BackColor = System.Drawing.Color.White
        Me.btnGroupSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnGroupSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnGroupSave.Location = New System.Drawing.Point(406, 211)
        Me.btnGroupSave.Name = "btnGroupSave"
        Me.btnGroupSave.Size = New System.Drawing.Size(83, 29)
        Me.btnGroupSave.TabIndex = 996
        Me.btnGroupSave.Text = "Save Group"
        Me.btnGroupSave.UseVisualStyleBackColor = False
        '
        'btnGroupCmdMoveUp
        '
        Me.btnGroupCmdMoveUp.BackColor = System.Drawing.Color.Transparent
        Me.btnGroupCmdMoveUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnGroupCmdMoveUp.Image = CType(resources.GetObject("btnGroupCmdMoveUp.Image"), System.Drawing.Image)
        Me.btnGroupCmdMoveUp.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnGroupCmdMoveUp.Location = New System.Drawing.Point(351, 176)
        Me.btnGroupCmdMoveUp.Name = "btnGroupCmdMoveUp"
        Me.btnGroupCmdMoveUp.Size = New System.Drawing.Size(45, 41)
        Me.btnGroupCmdMoveUp.TabIndex = 999
        Me.btnGroupCmdMoveUp.UseVisualStyleBackColor = False
        '
        'btnGroupWrite
        '
        Me.btnGroupWrite.BackColor = System.Drawing.Color.White
        Me.btnGroupWrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnGroupWrite.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnGroupWrite.Location = New System.Drawing.Point(406, 176)
        Me.btnGroupWrite.Name = "btnGroupWrite"
        Me.btnGroupWrite.Size = New System.Drawing.Size(83, 29)
        Me.btnGroupWrite.TabIndex = 997
        Me.btnGroupWrite.Text = "Write Group"
        Me.btnGroupWrite.UseVisualStyleBackColor = False
        '
        'btnGroupCmdMoveDown
        '
        Me.btnGroupCmdMoveDown.BackColor = System.Drawing.Color.Transparent
        Me.btnGroupCmdMoveDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnGroupCmdMoveDown.Image = CType(resources.GetObject("btnGroupCmdMoveDown.Image"), System.Drawing.Image)
        Me.btnGroupCmdMoveDown.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnGroupCmdMoveDown.Location = New System.Drawing.Point(351, 233)
        Me.btnGroupCmdMoveDown.Name = "btnGroupCmdMoveDown"
        Me.btnGroupCmdMoveDown.Size = New System.Drawing.Size(45, 41)
        Me.btnGroupCmdMoveDown.TabIndex = 998
        Me.btnGroupCmdMoveDown.UseVisualStyleBackColor = False
        '
        'btnGroupDeleteSingleCommand
        '
        Me.btnGroupDeleteSingleCommand.BackColor = System.Drawing.Color.White
        Me.btnGroupDeleteSingleCommand.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGroupDeleteSingleCommand.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnGroupDeleteSingleCommand.Location = New System.Drawing.Point(406, 246)
        Me.btnGroupDeleteSingleCommand.Name = "btnGroupDeleteSingleCommand"
        Me.btnGroupDeleteSingleCommand.Size = New System.Drawing.Size(83, 29)
        Me.btnGroupDeleteSingleCommand.TabIndex = 995
        Me.btnGroupDeleteSingleCommand.Text = "Delete"
        Me.btnGroupDeleteSingleCommand.UseVisualStyleBackColor = False
        '
        'tmrErrorProvider
        '
        Me.tmrErrorProvider.Interval = 500
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Register"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 50
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 150
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Page"
        Me.DataGridViewTextBoxColumn2.MaxInputLength = 2
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 40
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Address"
        Me.DataGridViewTextBoxColumn3.MaxInputLength = 2
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 60
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "ValHex"
        Me.DataGridViewTextBoxColumn4.MaxInputLength = 4
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn4.Width = 50
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "5"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 42
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "6"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 42
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "7"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Width = 42
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "8"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Width = 42
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "9"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Width = 42
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "A"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Width = 42
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "B"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Width = 42
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "C"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Width = 42
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "D"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Width = 42
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "E"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Width = 42
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "F"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Width = 42
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "Register"
        Me.DataGridViewTextBoxColumn16.MaxInputLength = 50
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn16.Width = 150
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "Page"
        Me.DataGridViewTextBoxColumn17.MaxInputLength = 2
        Me.DataGridViewTextBoxColumn17.MinimumWidth = 2
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn17.Width = 40
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "Address"
        Me.DataGridViewTextBoxColumn18.MaxInputLength = 2
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn18.Width = 60
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.HeaderText = "ValHex"
        Me.DataGridViewTextBoxColumn19.MaxInputLength = 4
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn19.Width = 50
        '
        'MalibuRegisterTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(996, 453)
        Me.Controls.Add(Me.tabRegMapOrGrpCommand)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lbxSearchResult)
        Me.Controls.Add(Me.txtKeyWord)
        Me.Controls.Add(Me.tbcRegister)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtDescription)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "MalibuRegisterTable"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Malibu Register Map"
        Me.Panel1.ResumeLayout(False)
        CType(Me.nudRegisterValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsGroupCommand.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabRegMapOrGrpCommand.ResumeLayout(False)
        Me.tabRegisterMap.ResumeLayout(False)
        Me.tabRegisterMap.PerformLayout()
        CType(Me.dgvRegisterTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGroupCommand.ResumeLayout(False)
        Me.tabGroupCommand.PerformLayout()
        CType(Me.dgvGroupCommand, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbxSearchResult As System.Windows.Forms.ListBox
    Friend WithEvents txtKeyWord As System.Windows.Forms.TextBox
    Friend WithEvents tbcRegister As System.Windows.Forms.TabControl
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnReadRegister As System.Windows.Forms.Button
    Friend WithEvents lblRegisterAddress As System.Windows.Forms.Label
    Friend WithEvents btnWriteRegister As System.Windows.Forms.Button
    Friend WithEvents nudRegisterValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblRegisterDecoded As System.Windows.Forms.Label
    Friend WithEvents cmsGroupCommand As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmDeleteCommand As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmEditName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmLoadCommand As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssMessage As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    Friend WithEvents tabRegMapOrGrpCommand As System.Windows.Forms.TabControl
    Friend WithEvents tabRegisterMap As System.Windows.Forms.TabPage
    Friend WithEvents tabGroupCommand As System.Windows.Forms.TabPage
    Friend WithEvents btnGroupRead As System.Windows.Forms.Button
    Friend WithEvents btnGroupLoad As System.Windows.Forms.Button
    Friend WithEvents btnGroupDeleteAllCommands As System.Windows.Forms.Button
    Friend WithEvents lbxGroupCommand As System.Windows.Forms.ListBox
    Friend WithEvents dgvGroupCommand As System.Windows.Forms.DataGridView
    Friend WithEvents btnGroupSave As System.Windows.Forms.Button
    Friend WithEvents btnGroupCmdMoveUp As System.Windows.Forms.Button
    Friend WithEvents btnGroupWrite As System.Windows.Forms.Button
    Friend WithEvents btnGroupCmdMoveDown As System.Windows.Forms.Button
    Friend WithEvents btnGroupDeleteSingleCommand As System.Windows.Forms.Button
    Friend WithEvents txtWordAddress As System.Windows.Forms.TextBox
    Friend WithEvents btnWordRead As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents btnWordWrite As System.Windows.Forms.Button
    Friend WithEvents txtWordData As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents txtGroupDesription As System.Windows.Forms.TextBox
    Friend WithEvents colRegister As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAddress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Value As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvRegisterTable As System.Windows.Forms.DataGridView
End Class
