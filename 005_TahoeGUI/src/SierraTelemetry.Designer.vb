<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SierraTelemetry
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SierraTelemetry))
    Me.grpFaults = New System.Windows.Forms.GroupBox()
    Me.lstLoopAFaults = New System.Windows.Forms.ListBox()
    Me.btnClearFaults = New System.Windows.Forms.Button()
    Me.lstLoopBFaults = New System.Windows.Forms.ListBox()
    Me.grpBasic = New System.Windows.Forms.GroupBox()
    Me.lvwLoop = New TahoeGUI.FlickerFreeListView()
    Me.lvwCommon = New TahoeGUI.FlickerFreeListView()
    Me.timerTelemetry = New System.Windows.Forms.Timer(Me.components)
    Me.tbcTopLevel = New System.Windows.Forms.TabControl()
    Me.TabPage1 = New System.Windows.Forms.TabPage()
    Me.grpLoopBFaults = New System.Windows.Forms.GroupBox()
    Me.tabFilter = New System.Windows.Forms.TabPage()
    Me.GroupBox7 = New System.Windows.Forms.GroupBox()
    Me.Label16 = New System.Windows.Forms.Label()
    Me.nudInputFilter = New System.Windows.Forms.NumericUpDown()
    Me.txtInputBlockSize = New System.Windows.Forms.TextBox()
    Me.Label17 = New System.Windows.Forms.Label()
    Me.Label18 = New System.Windows.Forms.Label()
    Me.GroupBox4 = New System.Windows.Forms.GroupBox()
    Me.grpLoopBIoutFilter = New System.Windows.Forms.GroupBox()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.nudLoopBSvidIoutFilter = New System.Windows.Forms.NumericUpDown()
    Me.txtLoopBIoutBlockSize = New System.Windows.Forms.TextBox()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.Label12 = New System.Windows.Forms.Label()
    Me.GroupBox6 = New System.Windows.Forms.GroupBox()
    Me.Label13 = New System.Windows.Forms.Label()
    Me.nudLoopASvidIoutFilter = New System.Windows.Forms.NumericUpDown()
    Me.txtLoopAIoutBlockSize = New System.Windows.Forms.TextBox()
    Me.Label14 = New System.Windows.Forms.Label()
    Me.Label15 = New System.Windows.Forms.Label()
    Me.GroupBox2 = New System.Windows.Forms.GroupBox()
    Me.grpLoopBSlowFilter = New System.Windows.Forms.GroupBox()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.nudLoopBSlowFilter = New System.Windows.Forms.NumericUpDown()
    Me.txtLoopBSlowFilterBW = New System.Windows.Forms.TextBox()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.Label11 = New System.Windows.Forms.Label()
    Me.grpLoopA = New System.Windows.Forms.GroupBox()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.nudLoopASlowFilter = New System.Windows.Forms.NumericUpDown()
    Me.txtLoopASlowFilterBW = New System.Windows.Forms.TextBox()
    Me.lbl_LoopA_Ph1IOffsetUnit = New System.Windows.Forms.Label()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.tabEnvelopDetector = New System.Windows.Forms.TabPage()
    Me.grpLoopBEnvelop = New System.Windows.Forms.GroupBox()
    Me.cboLoopBSignalSelection = New System.Windows.Forms.ComboBox()
    Me.cboLoopBPhaseSelection = New System.Windows.Forms.ComboBox()
    Me.Label26 = New System.Windows.Forms.Label()
    Me.Label27 = New System.Windows.Forms.Label()
    Me.btnResetLoopB = New System.Windows.Forms.Button()
    Me.txtLoopBMin = New System.Windows.Forms.TextBox()
    Me.lblLoopBMinUnit = New System.Windows.Forms.Label()
    Me.Label22 = New System.Windows.Forms.Label()
    Me.txtLoopBMax = New System.Windows.Forms.TextBox()
    Me.lblLoopBMaxUnit = New System.Windows.Forms.Label()
    Me.Label24 = New System.Windows.Forms.Label()
    Me.GroupBox5 = New System.Windows.Forms.GroupBox()
    Me.cboLoopASignalSelection = New System.Windows.Forms.ComboBox()
    Me.cboLoopAPhaseSelection = New System.Windows.Forms.ComboBox()
    Me.Label19 = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.txtLoopAMin = New System.Windows.Forms.TextBox()
    Me.lblLoopAMinUnit = New System.Windows.Forms.Label()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.btnResetLoopA = New System.Windows.Forms.Button()
    Me.txtLoopAMax = New System.Windows.Forms.TextBox()
    Me.lblLoopAMaxUnit = New System.Windows.Forms.Label()
    Me.Label20 = New System.Windows.Forms.Label()
    Me.grpMinMax = New System.Windows.Forms.GroupBox()
    Me.cboInputSelection = New System.Windows.Forms.ComboBox()
    Me.Label25 = New System.Windows.Forms.Label()
    Me.txtInputMin = New System.Windows.Forms.TextBox()
    Me.lblInputMinUnit = New System.Windows.Forms.Label()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.txtInputMax = New System.Windows.Forms.TextBox()
    Me.btnResetInput = New System.Windows.Forms.Button()
    Me.lblInputMaxUnit = New System.Windows.Forms.Label()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.btnClose = New System.Windows.Forms.Button()
    Me.btnWrite = New System.Windows.Forms.Button()
    Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
    Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
    Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
    Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
    Me.btnRefresh = New System.Windows.Forms.Button()
    Me.btnHelp = New System.Windows.Forms.Button()
    Me.grpFaults.SuspendLayout()
    Me.grpBasic.SuspendLayout()
    Me.tbcTopLevel.SuspendLayout()
    Me.TabPage1.SuspendLayout()
    Me.grpLoopBFaults.SuspendLayout()
    Me.tabFilter.SuspendLayout()
    Me.GroupBox7.SuspendLayout()
    CType(Me.nudInputFilter, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupBox4.SuspendLayout()
    Me.grpLoopBIoutFilter.SuspendLayout()
    CType(Me.nudLoopBSvidIoutFilter, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupBox6.SuspendLayout()
    CType(Me.nudLoopASvidIoutFilter, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupBox2.SuspendLayout()
    Me.grpLoopBSlowFilter.SuspendLayout()
    CType(Me.nudLoopBSlowFilter, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.grpLoopA.SuspendLayout()
    CType(Me.nudLoopASlowFilter, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.tabEnvelopDetector.SuspendLayout()
    Me.grpLoopBEnvelop.SuspendLayout()
    Me.GroupBox5.SuspendLayout()
    Me.grpMinMax.SuspendLayout()
    CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'grpFaults
    '
    Me.grpFaults.Controls.Add(Me.lstLoopAFaults)
    Me.grpFaults.ForeColor = System.Drawing.Color.Blue
    Me.grpFaults.Location = New System.Drawing.Point(260, 6)
    Me.grpFaults.Name = "grpFaults"
    Me.grpFaults.Size = New System.Drawing.Size(327, 168)
    Me.grpFaults.TabIndex = 2
    Me.grpFaults.TabStop = False
    Me.grpFaults.Text = "Faults - Loop A"
    '
    'lstLoopAFaults
    '
    Me.lstLoopAFaults.FormattingEnabled = True
    Me.lstLoopAFaults.ItemHeight = 15
    Me.lstLoopAFaults.Location = New System.Drawing.Point(11, 19)
    Me.lstLoopAFaults.Name = "lstLoopAFaults"
    Me.lstLoopAFaults.Size = New System.Drawing.Size(310, 109)
    Me.lstLoopAFaults.TabIndex = 0
    '
    'btnClearFaults
    '
    Me.btnClearFaults.ForeColor = System.Drawing.SystemColors.ControlText
    Me.btnClearFaults.Location = New System.Drawing.Point(323, 364)
    Me.btnClearFaults.Name = "btnClearFaults"
    Me.btnClearFaults.Size = New System.Drawing.Size(116, 26)
    Me.btnClearFaults.TabIndex = 8
    Me.btnClearFaults.Text = "Clear Faults"
    Me.btnClearFaults.UseVisualStyleBackColor = True
    '
    'lstLoopBFaults
    '
    Me.lstLoopBFaults.FormattingEnabled = True
    Me.lstLoopBFaults.ItemHeight = 15
    Me.lstLoopBFaults.Location = New System.Drawing.Point(8, 21)
    Me.lstLoopBFaults.Name = "lstLoopBFaults"
    Me.lstLoopBFaults.Size = New System.Drawing.Size(313, 109)
    Me.lstLoopBFaults.TabIndex = 1
    '
    'grpBasic
    '
    Me.grpBasic.Controls.Add(Me.lvwLoop)
    Me.grpBasic.Controls.Add(Me.lvwCommon)
    Me.grpBasic.ForeColor = System.Drawing.Color.Blue
    Me.grpBasic.Location = New System.Drawing.Point(3, 3)
    Me.grpBasic.Name = "grpBasic"
    Me.grpBasic.Size = New System.Drawing.Size(251, 407)
    Me.grpBasic.TabIndex = 0
    Me.grpBasic.TabStop = False
    Me.grpBasic.Text = "Basic"
    '
    'lvwLoop
    '
    Me.lvwLoop.GridLines = True
    Me.lvwLoop.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
    Me.lvwLoop.Location = New System.Drawing.Point(6, 113)
    Me.lvwLoop.Name = "lvwLoop"
    Me.lvwLoop.Size = New System.Drawing.Size(240, 290)
    Me.lvwLoop.TabIndex = 3
    Me.lvwLoop.UseCompatibleStateImageBehavior = False
    Me.lvwLoop.View = System.Windows.Forms.View.Details
    '
    'lvwCommon
    '
    Me.lvwCommon.GridLines = True
    Me.lvwCommon.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
    Me.lvwCommon.Location = New System.Drawing.Point(6, 19)
    Me.lvwCommon.Name = "lvwCommon"
    Me.lvwCommon.Size = New System.Drawing.Size(240, 88)
    Me.lvwCommon.TabIndex = 2
    Me.lvwCommon.UseCompatibleStateImageBehavior = False
    Me.lvwCommon.View = System.Windows.Forms.View.Details
    '
    'timerTelemetry
    '
    Me.timerTelemetry.Interval = 500
    '
    'tbcTopLevel
    '
    Me.tbcTopLevel.Controls.Add(Me.TabPage1)
    Me.tbcTopLevel.Controls.Add(Me.tabFilter)
    Me.tbcTopLevel.Controls.Add(Me.tabEnvelopDetector)
    Me.tbcTopLevel.Location = New System.Drawing.Point(1, 3)
    Me.tbcTopLevel.Name = "tbcTopLevel"
    Me.tbcTopLevel.SelectedIndex = 0
    Me.tbcTopLevel.Size = New System.Drawing.Size(606, 444)
    Me.tbcTopLevel.TabIndex = 3
    '
    'TabPage1
    '
    Me.TabPage1.Controls.Add(Me.grpLoopBFaults)
    Me.TabPage1.Controls.Add(Me.btnClearFaults)
    Me.TabPage1.Controls.Add(Me.grpBasic)
    Me.TabPage1.Controls.Add(Me.grpFaults)
    Me.TabPage1.Location = New System.Drawing.Point(4, 24)
    Me.TabPage1.Name = "TabPage1"
    Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
    Me.TabPage1.Size = New System.Drawing.Size(598, 416)
    Me.TabPage1.TabIndex = 0
    Me.TabPage1.Text = "Telemetry"
    Me.TabPage1.UseVisualStyleBackColor = True
    '
    'grpLoopBFaults
    '
    Me.grpLoopBFaults.Controls.Add(Me.lstLoopBFaults)
    Me.grpLoopBFaults.ForeColor = System.Drawing.Color.Blue
    Me.grpLoopBFaults.Location = New System.Drawing.Point(260, 181)
    Me.grpLoopBFaults.Name = "grpLoopBFaults"
    Me.grpLoopBFaults.Size = New System.Drawing.Size(327, 167)
    Me.grpLoopBFaults.TabIndex = 9
    Me.grpLoopBFaults.TabStop = False
    Me.grpLoopBFaults.Text = "Faults - Loop B"
    '
    'tabFilter
    '
    Me.tabFilter.Controls.Add(Me.GroupBox7)
    Me.tabFilter.Controls.Add(Me.GroupBox4)
    Me.tabFilter.Controls.Add(Me.GroupBox2)
    Me.tabFilter.Location = New System.Drawing.Point(4, 24)
    Me.tabFilter.Name = "tabFilter"
    Me.tabFilter.Padding = New System.Windows.Forms.Padding(3)
    Me.tabFilter.Size = New System.Drawing.Size(598, 416)
    Me.tabFilter.TabIndex = 1
    Me.tabFilter.Text = "Filter"
    Me.tabFilter.UseVisualStyleBackColor = True
    '
    'GroupBox7
    '
    Me.GroupBox7.Controls.Add(Me.Label16)
    Me.GroupBox7.Controls.Add(Me.nudInputFilter)
    Me.GroupBox7.Controls.Add(Me.txtInputBlockSize)
    Me.GroupBox7.Controls.Add(Me.Label17)
    Me.GroupBox7.Controls.Add(Me.Label18)
    Me.GroupBox7.ForeColor = System.Drawing.Color.Blue
    Me.GroupBox7.Location = New System.Drawing.Point(97, 288)
    Me.GroupBox7.Name = "GroupBox7"
    Me.GroupBox7.Size = New System.Drawing.Size(405, 85)
    Me.GroupBox7.TabIndex = 61
    Me.GroupBox7.TabStop = False
    Me.GroupBox7.Text = "Vin and Iin Telemetry"
    '
    'Label16
    '
    Me.Label16.AutoSize = True
    Me.Label16.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label16.Location = New System.Drawing.Point(144, 27)
    Me.Label16.Name = "Label16"
    Me.Label16.Size = New System.Drawing.Size(34, 14)
    Me.Label16.TabIndex = 52
    Me.Label16.Text = "Filter"
    '
    'nudInputFilter
    '
    Me.nudInputFilter.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.nudInputFilter.Location = New System.Drawing.Point(180, 24)
    Me.nudInputFilter.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
    Me.nudInputFilter.Name = "nudInputFilter"
    Me.nudInputFilter.Size = New System.Drawing.Size(67, 20)
    Me.nudInputFilter.TabIndex = 51
    Me.nudInputFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtInputBlockSize
    '
    Me.txtInputBlockSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtInputBlockSize.Location = New System.Drawing.Point(180, 52)
    Me.txtInputBlockSize.Name = "txtInputBlockSize"
    Me.txtInputBlockSize.ReadOnly = True
    Me.txtInputBlockSize.Size = New System.Drawing.Size(67, 22)
    Me.txtInputBlockSize.TabIndex = 59
    Me.txtInputBlockSize.Text = "0.032"
    Me.txtInputBlockSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label17
    '
    Me.Label17.AutoSize = True
    Me.Label17.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label17.Location = New System.Drawing.Point(251, 56)
    Me.Label17.Name = "Label17"
    Me.Label17.Size = New System.Drawing.Size(22, 14)
    Me.Label17.TabIndex = 58
    Me.Label17.Text = "ms"
    '
    'Label18
    '
    Me.Label18.AutoSize = True
    Me.Label18.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label18.Location = New System.Drawing.Point(115, 56)
    Me.Label18.Name = "Label18"
    Me.Label18.Size = New System.Drawing.Size(63, 14)
    Me.Label18.TabIndex = 60
    Me.Label18.Text = "Block size"
    '
    'GroupBox4
    '
    Me.GroupBox4.Controls.Add(Me.grpLoopBIoutFilter)
    Me.GroupBox4.Controls.Add(Me.GroupBox6)
    Me.GroupBox4.ForeColor = System.Drawing.Color.Blue
    Me.GroupBox4.Location = New System.Drawing.Point(97, 153)
    Me.GroupBox4.Name = "GroupBox4"
    Me.GroupBox4.Size = New System.Drawing.Size(405, 123)
    Me.GroupBox4.TabIndex = 65
    Me.GroupBox4.TabStop = False
    Me.GroupBox4.Text = "Block Size for Customizing Bus Telemetry"
    '
    'grpLoopBIoutFilter
    '
    Me.grpLoopBIoutFilter.Controls.Add(Me.Label4)
    Me.grpLoopBIoutFilter.Controls.Add(Me.nudLoopBSvidIoutFilter)
    Me.grpLoopBIoutFilter.Controls.Add(Me.txtLoopBIoutBlockSize)
    Me.grpLoopBIoutFilter.Controls.Add(Me.Label5)
    Me.grpLoopBIoutFilter.Controls.Add(Me.Label12)
    Me.grpLoopBIoutFilter.ForeColor = System.Drawing.Color.Blue
    Me.grpLoopBIoutFilter.Location = New System.Drawing.Point(205, 27)
    Me.grpLoopBIoutFilter.Name = "grpLoopBIoutFilter"
    Me.grpLoopBIoutFilter.Size = New System.Drawing.Size(186, 85)
    Me.grpLoopBIoutFilter.TabIndex = 57
    Me.grpLoopBIoutFilter.TabStop = False
    Me.grpLoopBIoutFilter.Text = "Loop B"
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label4.Location = New System.Drawing.Point(43, 26)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(34, 14)
    Me.Label4.TabIndex = 52
    Me.Label4.Text = "Filter"
    '
    'nudLoopBSvidIoutFilter
    '
    Me.nudLoopBSvidIoutFilter.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.nudLoopBSvidIoutFilter.Location = New System.Drawing.Point(79, 23)
    Me.nudLoopBSvidIoutFilter.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
    Me.nudLoopBSvidIoutFilter.Name = "nudLoopBSvidIoutFilter"
    Me.nudLoopBSvidIoutFilter.Size = New System.Drawing.Size(67, 20)
    Me.nudLoopBSvidIoutFilter.TabIndex = 51
    Me.nudLoopBSvidIoutFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtLoopBIoutBlockSize
    '
    Me.txtLoopBIoutBlockSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtLoopBIoutBlockSize.Location = New System.Drawing.Point(79, 51)
    Me.txtLoopBIoutBlockSize.Name = "txtLoopBIoutBlockSize"
    Me.txtLoopBIoutBlockSize.ReadOnly = True
    Me.txtLoopBIoutBlockSize.Size = New System.Drawing.Size(67, 22)
    Me.txtLoopBIoutBlockSize.TabIndex = 59
    Me.txtLoopBIoutBlockSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label5.Location = New System.Drawing.Point(150, 55)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(22, 14)
    Me.Label5.TabIndex = 58
    Me.Label5.Text = "ms"
    '
    'Label12
    '
    Me.Label12.AutoSize = True
    Me.Label12.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label12.Location = New System.Drawing.Point(13, 55)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(64, 14)
    Me.Label12.TabIndex = 60
    Me.Label12.Text = "Block Size"
    '
    'GroupBox6
    '
    Me.GroupBox6.Controls.Add(Me.Label13)
    Me.GroupBox6.Controls.Add(Me.nudLoopASvidIoutFilter)
    Me.GroupBox6.Controls.Add(Me.txtLoopAIoutBlockSize)
    Me.GroupBox6.Controls.Add(Me.Label14)
    Me.GroupBox6.Controls.Add(Me.Label15)
    Me.GroupBox6.ForeColor = System.Drawing.Color.Blue
    Me.GroupBox6.Location = New System.Drawing.Point(13, 27)
    Me.GroupBox6.Name = "GroupBox6"
    Me.GroupBox6.Size = New System.Drawing.Size(186, 85)
    Me.GroupBox6.TabIndex = 56
    Me.GroupBox6.TabStop = False
    Me.GroupBox6.Text = "Loop A"
    '
    'Label13
    '
    Me.Label13.AutoSize = True
    Me.Label13.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.Location = New System.Drawing.Point(43, 26)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(34, 14)
    Me.Label13.TabIndex = 52
    Me.Label13.Text = "Filter"
    '
    'nudLoopASvidIoutFilter
    '
    Me.nudLoopASvidIoutFilter.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.nudLoopASvidIoutFilter.Location = New System.Drawing.Point(79, 23)
    Me.nudLoopASvidIoutFilter.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
    Me.nudLoopASvidIoutFilter.Name = "nudLoopASvidIoutFilter"
    Me.nudLoopASvidIoutFilter.Size = New System.Drawing.Size(67, 20)
    Me.nudLoopASvidIoutFilter.TabIndex = 51
    Me.nudLoopASvidIoutFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txtLoopAIoutBlockSize
    '
    Me.txtLoopAIoutBlockSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtLoopAIoutBlockSize.Location = New System.Drawing.Point(79, 51)
    Me.txtLoopAIoutBlockSize.Name = "txtLoopAIoutBlockSize"
    Me.txtLoopAIoutBlockSize.ReadOnly = True
    Me.txtLoopAIoutBlockSize.Size = New System.Drawing.Size(67, 22)
    Me.txtLoopAIoutBlockSize.TabIndex = 59
    Me.txtLoopAIoutBlockSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label14
    '
    Me.Label14.AutoSize = True
    Me.Label14.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label14.Location = New System.Drawing.Point(150, 55)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(22, 14)
    Me.Label14.TabIndex = 58
    Me.Label14.Text = "ms"
    '
    'Label15
    '
    Me.Label15.AutoSize = True
    Me.Label15.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label15.Location = New System.Drawing.Point(13, 55)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(64, 14)
    Me.Label15.TabIndex = 60
    Me.Label15.Text = "Block Size"
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.grpLoopBSlowFilter)
    Me.GroupBox2.Controls.Add(Me.grpLoopA)
    Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
    Me.GroupBox2.Location = New System.Drawing.Point(96, 18)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(405, 123)
    Me.GroupBox2.TabIndex = 64
    Me.GroupBox2.TabStop = False
    Me.GroupBox2.Text = "Slow Filter for Vout and Iout Telemetry"
    '
    'grpLoopBSlowFilter
    '
    Me.grpLoopBSlowFilter.Controls.Add(Me.Label7)
    Me.grpLoopBSlowFilter.Controls.Add(Me.nudLoopBSlowFilter)
    Me.grpLoopBSlowFilter.Controls.Add(Me.txtLoopBSlowFilterBW)
    Me.grpLoopBSlowFilter.Controls.Add(Me.Label8)
    Me.grpLoopBSlowFilter.Controls.Add(Me.Label11)
    Me.grpLoopBSlowFilter.ForeColor = System.Drawing.Color.Blue
    Me.grpLoopBSlowFilter.Location = New System.Drawing.Point(205, 27)
    Me.grpLoopBSlowFilter.Name = "grpLoopBSlowFilter"
    Me.grpLoopBSlowFilter.Size = New System.Drawing.Size(186, 85)
    Me.grpLoopBSlowFilter.TabIndex = 57
    Me.grpLoopBSlowFilter.TabStop = False
    Me.grpLoopBSlowFilter.Text = "Loop B"
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label7.Location = New System.Drawing.Point(43, 26)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(34, 14)
    Me.Label7.TabIndex = 52
    Me.Label7.Text = "Filter"
    '
    'nudLoopBSlowFilter
    '
    Me.nudLoopBSlowFilter.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.nudLoopBSlowFilter.Location = New System.Drawing.Point(79, 23)
    Me.nudLoopBSlowFilter.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
    Me.nudLoopBSlowFilter.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
    Me.nudLoopBSlowFilter.Name = "nudLoopBSlowFilter"
    Me.nudLoopBSlowFilter.Size = New System.Drawing.Size(67, 20)
    Me.nudLoopBSlowFilter.TabIndex = 51
    Me.nudLoopBSlowFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudLoopBSlowFilter.Value = New Decimal(New Integer() {1, 0, 0, 0})
    '
    'txtLoopBSlowFilterBW
    '
    Me.txtLoopBSlowFilterBW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtLoopBSlowFilterBW.Location = New System.Drawing.Point(79, 51)
    Me.txtLoopBSlowFilterBW.Name = "txtLoopBSlowFilterBW"
    Me.txtLoopBSlowFilterBW.ReadOnly = True
    Me.txtLoopBSlowFilterBW.Size = New System.Drawing.Size(67, 22)
    Me.txtLoopBSlowFilterBW.TabIndex = 59
    Me.txtLoopBSlowFilterBW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label8.Location = New System.Drawing.Point(150, 54)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(29, 14)
    Me.Label8.TabIndex = 58
    Me.Label8.Text = "KHz"
    '
    'Label11
    '
    Me.Label11.AutoSize = True
    Me.Label11.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label11.Location = New System.Drawing.Point(13, 55)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(64, 14)
    Me.Label11.TabIndex = 60
    Me.Label11.Text = "Bandwidth"
    '
    'grpLoopA
    '
    Me.grpLoopA.Controls.Add(Me.Label2)
    Me.grpLoopA.Controls.Add(Me.nudLoopASlowFilter)
    Me.grpLoopA.Controls.Add(Me.txtLoopASlowFilterBW)
    Me.grpLoopA.Controls.Add(Me.lbl_LoopA_Ph1IOffsetUnit)
    Me.grpLoopA.Controls.Add(Me.Label10)
    Me.grpLoopA.ForeColor = System.Drawing.Color.Blue
    Me.grpLoopA.Location = New System.Drawing.Point(13, 27)
    Me.grpLoopA.Name = "grpLoopA"
    Me.grpLoopA.Size = New System.Drawing.Size(186, 85)
    Me.grpLoopA.TabIndex = 56
    Me.grpLoopA.TabStop = False
    Me.grpLoopA.Text = "Loop A"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label2.Location = New System.Drawing.Point(43, 26)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(34, 14)
    Me.Label2.TabIndex = 52
    Me.Label2.Text = "Filter"
    '
    'nudLoopASlowFilter
    '
    Me.nudLoopASlowFilter.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.nudLoopASlowFilter.Location = New System.Drawing.Point(79, 23)
    Me.nudLoopASlowFilter.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
    Me.nudLoopASlowFilter.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
    Me.nudLoopASlowFilter.Name = "nudLoopASlowFilter"
    Me.nudLoopASlowFilter.Size = New System.Drawing.Size(67, 20)
    Me.nudLoopASlowFilter.TabIndex = 51
    Me.nudLoopASlowFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.nudLoopASlowFilter.Value = New Decimal(New Integer() {1, 0, 0, 0})
    '
    'txtLoopASlowFilterBW
    '
    Me.txtLoopASlowFilterBW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtLoopASlowFilterBW.Location = New System.Drawing.Point(79, 51)
    Me.txtLoopASlowFilterBW.Name = "txtLoopASlowFilterBW"
    Me.txtLoopASlowFilterBW.ReadOnly = True
    Me.txtLoopASlowFilterBW.Size = New System.Drawing.Size(67, 22)
    Me.txtLoopASlowFilterBW.TabIndex = 59
    Me.txtLoopASlowFilterBW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'lbl_LoopA_Ph1IOffsetUnit
    '
    Me.lbl_LoopA_Ph1IOffsetUnit.AutoSize = True
    Me.lbl_LoopA_Ph1IOffsetUnit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lbl_LoopA_Ph1IOffsetUnit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lbl_LoopA_Ph1IOffsetUnit.Location = New System.Drawing.Point(150, 53)
    Me.lbl_LoopA_Ph1IOffsetUnit.Name = "lbl_LoopA_Ph1IOffsetUnit"
    Me.lbl_LoopA_Ph1IOffsetUnit.Size = New System.Drawing.Size(29, 14)
    Me.lbl_LoopA_Ph1IOffsetUnit.TabIndex = 58
    Me.lbl_LoopA_Ph1IOffsetUnit.Text = "KHz"
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label10.Location = New System.Drawing.Point(13, 55)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(64, 14)
    Me.Label10.TabIndex = 60
    Me.Label10.Text = "Bandwidth"
    '
    'tabEnvelopDetector
    '
    Me.tabEnvelopDetector.Controls.Add(Me.grpLoopBEnvelop)
    Me.tabEnvelopDetector.Controls.Add(Me.GroupBox5)
    Me.tabEnvelopDetector.Controls.Add(Me.grpMinMax)
    Me.tabEnvelopDetector.Location = New System.Drawing.Point(4, 24)
    Me.tabEnvelopDetector.Name = "tabEnvelopDetector"
    Me.tabEnvelopDetector.Padding = New System.Windows.Forms.Padding(3)
    Me.tabEnvelopDetector.Size = New System.Drawing.Size(598, 416)
    Me.tabEnvelopDetector.TabIndex = 2
    Me.tabEnvelopDetector.Text = "Envelop Detector"
    Me.tabEnvelopDetector.UseVisualStyleBackColor = True
    '
    'grpLoopBEnvelop
    '
    Me.grpLoopBEnvelop.Controls.Add(Me.cboLoopBSignalSelection)
    Me.grpLoopBEnvelop.Controls.Add(Me.cboLoopBPhaseSelection)
    Me.grpLoopBEnvelop.Controls.Add(Me.Label26)
    Me.grpLoopBEnvelop.Controls.Add(Me.Label27)
    Me.grpLoopBEnvelop.Controls.Add(Me.btnResetLoopB)
    Me.grpLoopBEnvelop.Controls.Add(Me.txtLoopBMin)
    Me.grpLoopBEnvelop.Controls.Add(Me.lblLoopBMinUnit)
    Me.grpLoopBEnvelop.Controls.Add(Me.Label22)
    Me.grpLoopBEnvelop.Controls.Add(Me.txtLoopBMax)
    Me.grpLoopBEnvelop.Controls.Add(Me.lblLoopBMaxUnit)
    Me.grpLoopBEnvelop.Controls.Add(Me.Label24)
    Me.grpLoopBEnvelop.ForeColor = System.Drawing.Color.Blue
    Me.grpLoopBEnvelop.Location = New System.Drawing.Point(393, 62)
    Me.grpLoopBEnvelop.Name = "grpLoopBEnvelop"
    Me.grpLoopBEnvelop.Size = New System.Drawing.Size(179, 285)
    Me.grpLoopBEnvelop.TabIndex = 69
    Me.grpLoopBEnvelop.TabStop = False
    Me.grpLoopBEnvelop.Text = "Loop B"
    '
    'cboLoopBSignalSelection
    '
    Me.cboLoopBSignalSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboLoopBSignalSelection.FormattingEnabled = True
    Me.cboLoopBSignalSelection.Items.AddRange(New Object() {"Disconnected", "Output Voltage", "Phase Current", "Output Current", "Output Power"})
    Me.cboLoopBSignalSelection.Location = New System.Drawing.Point(19, 117)
    Me.cboLoopBSignalSelection.Name = "cboLoopBSignalSelection"
    Me.cboLoopBSignalSelection.Size = New System.Drawing.Size(142, 23)
    Me.cboLoopBSignalSelection.TabIndex = 0
    '
    'cboLoopBPhaseSelection
    '
    Me.cboLoopBPhaseSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboLoopBPhaseSelection.FormattingEnabled = True
    Me.cboLoopBPhaseSelection.Items.AddRange(New Object() {"N/A", "Phase 1", "Phase 2", "Phase 3", "Phase 4", "Phase 5", "Phase 6", "Phase 7", "Phase 8"})
    Me.cboLoopBPhaseSelection.Location = New System.Drawing.Point(19, 176)
    Me.cboLoopBPhaseSelection.Name = "cboLoopBPhaseSelection"
    Me.cboLoopBPhaseSelection.Size = New System.Drawing.Size(142, 23)
    Me.cboLoopBPhaseSelection.TabIndex = 1
    '
    'Label26
    '
    Me.Label26.AutoSize = True
    Me.Label26.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label26.ForeColor = System.Drawing.Color.Blue
    Me.Label26.Location = New System.Drawing.Point(44, 159)
    Me.Label26.Name = "Label26"
    Me.Label26.Size = New System.Drawing.Size(106, 15)
    Me.Label26.TabIndex = 73
    Me.Label26.Text = "Phase Selection"
    '
    'Label27
    '
    Me.Label27.AutoSize = True
    Me.Label27.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label27.ForeColor = System.Drawing.Color.Blue
    Me.Label27.Location = New System.Drawing.Point(36, 99)
    Me.Label27.Name = "Label27"
    Me.Label27.Size = New System.Drawing.Size(108, 15)
    Me.Label27.TabIndex = 72
    Me.Label27.Text = "Signal Selection"
    '
    'btnResetLoopB
    '
    Me.btnResetLoopB.ForeColor = System.Drawing.SystemColors.ControlText
    Me.btnResetLoopB.Location = New System.Drawing.Point(35, 226)
    Me.btnResetLoopB.Name = "btnResetLoopB"
    Me.btnResetLoopB.Size = New System.Drawing.Size(116, 26)
    Me.btnResetLoopB.TabIndex = 2
    Me.btnResetLoopB.Text = "Reset Loop B"
    Me.btnResetLoopB.UseVisualStyleBackColor = True
    '
    'txtLoopBMin
    '
    Me.txtLoopBMin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtLoopBMin.Location = New System.Drawing.Point(63, 49)
    Me.txtLoopBMin.Name = "txtLoopBMin"
    Me.txtLoopBMin.ReadOnly = True
    Me.txtLoopBMin.Size = New System.Drawing.Size(67, 22)
    Me.txtLoopBMin.TabIndex = 65
    Me.txtLoopBMin.TabStop = False
    Me.txtLoopBMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'lblLoopBMinUnit
    '
    Me.lblLoopBMinUnit.AutoSize = True
    Me.lblLoopBMinUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblLoopBMinUnit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblLoopBMinUnit.Location = New System.Drawing.Point(132, 54)
    Me.lblLoopBMinUnit.Name = "lblLoopBMinUnit"
    Me.lblLoopBMinUnit.Size = New System.Drawing.Size(16, 15)
    Me.lblLoopBMinUnit.TabIndex = 64
    Me.lblLoopBMinUnit.Text = "A"
    '
    'Label22
    '
    Me.Label22.AutoSize = True
    Me.Label22.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label22.Location = New System.Drawing.Point(32, 53)
    Me.Label22.Name = "Label22"
    Me.Label22.Size = New System.Drawing.Size(29, 15)
    Me.Label22.TabIndex = 66
    Me.Label22.Text = "Min"
    '
    'txtLoopBMax
    '
    Me.txtLoopBMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtLoopBMax.Location = New System.Drawing.Point(63, 21)
    Me.txtLoopBMax.Name = "txtLoopBMax"
    Me.txtLoopBMax.ReadOnly = True
    Me.txtLoopBMax.Size = New System.Drawing.Size(67, 22)
    Me.txtLoopBMax.TabIndex = 62
    Me.txtLoopBMax.TabStop = False
    Me.txtLoopBMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'lblLoopBMaxUnit
    '
    Me.lblLoopBMaxUnit.AutoSize = True
    Me.lblLoopBMaxUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblLoopBMaxUnit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblLoopBMaxUnit.Location = New System.Drawing.Point(132, 26)
    Me.lblLoopBMaxUnit.Name = "lblLoopBMaxUnit"
    Me.lblLoopBMaxUnit.Size = New System.Drawing.Size(16, 15)
    Me.lblLoopBMaxUnit.TabIndex = 61
    Me.lblLoopBMaxUnit.Text = "A"
    '
    'Label24
    '
    Me.Label24.AutoSize = True
    Me.Label24.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label24.Location = New System.Drawing.Point(28, 25)
    Me.Label24.Name = "Label24"
    Me.Label24.Size = New System.Drawing.Size(33, 15)
    Me.Label24.TabIndex = 63
    Me.Label24.Text = "Max"
    '
    'GroupBox5
    '
    Me.GroupBox5.Controls.Add(Me.cboLoopASignalSelection)
    Me.GroupBox5.Controls.Add(Me.cboLoopAPhaseSelection)
    Me.GroupBox5.Controls.Add(Me.Label19)
    Me.GroupBox5.Controls.Add(Me.Label1)
    Me.GroupBox5.Controls.Add(Me.txtLoopAMin)
    Me.GroupBox5.Controls.Add(Me.lblLoopAMinUnit)
    Me.GroupBox5.Controls.Add(Me.Label6)
    Me.GroupBox5.Controls.Add(Me.btnResetLoopA)
    Me.GroupBox5.Controls.Add(Me.txtLoopAMax)
    Me.GroupBox5.Controls.Add(Me.lblLoopAMaxUnit)
    Me.GroupBox5.Controls.Add(Me.Label20)
    Me.GroupBox5.ForeColor = System.Drawing.Color.Blue
    Me.GroupBox5.Location = New System.Drawing.Point(202, 62)
    Me.GroupBox5.Name = "GroupBox5"
    Me.GroupBox5.Size = New System.Drawing.Size(179, 285)
    Me.GroupBox5.TabIndex = 12
    Me.GroupBox5.TabStop = False
    Me.GroupBox5.Text = "Loop A"
    '
    'cboLoopASignalSelection
    '
    Me.cboLoopASignalSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboLoopASignalSelection.FormattingEnabled = True
    Me.cboLoopASignalSelection.Items.AddRange(New Object() {"Disconnected", "Output Voltage", "Phase Current", "Output Current", "Output Power"})
    Me.cboLoopASignalSelection.Location = New System.Drawing.Point(18, 117)
    Me.cboLoopASignalSelection.Name = "cboLoopASignalSelection"
    Me.cboLoopASignalSelection.Size = New System.Drawing.Size(142, 23)
    Me.cboLoopASignalSelection.TabIndex = 0
    '
    'cboLoopAPhaseSelection
    '
    Me.cboLoopAPhaseSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboLoopAPhaseSelection.FormattingEnabled = True
    Me.cboLoopAPhaseSelection.Items.AddRange(New Object() {"N/A", "Phase 1", "Phase 2", "Phase 3", "Phase 4", "Phase 5", "Phase 6", "Phase 7", "Phase 8"})
    Me.cboLoopAPhaseSelection.Location = New System.Drawing.Point(18, 176)
    Me.cboLoopAPhaseSelection.Name = "cboLoopAPhaseSelection"
    Me.cboLoopAPhaseSelection.Size = New System.Drawing.Size(142, 23)
    Me.cboLoopAPhaseSelection.TabIndex = 1
    '
    'Label19
    '
    Me.Label19.AutoSize = True
    Me.Label19.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label19.ForeColor = System.Drawing.Color.Blue
    Me.Label19.Location = New System.Drawing.Point(43, 159)
    Me.Label19.Name = "Label19"
    Me.Label19.Size = New System.Drawing.Size(106, 15)
    Me.Label19.TabIndex = 68
    Me.Label19.Text = "Phase Selection"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.Color.Blue
    Me.Label1.Location = New System.Drawing.Point(35, 99)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(108, 15)
    Me.Label1.TabIndex = 67
    Me.Label1.Text = "Signal Selection"
    '
    'txtLoopAMin
    '
    Me.txtLoopAMin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtLoopAMin.Location = New System.Drawing.Point(63, 49)
    Me.txtLoopAMin.Name = "txtLoopAMin"
    Me.txtLoopAMin.ReadOnly = True
    Me.txtLoopAMin.Size = New System.Drawing.Size(67, 22)
    Me.txtLoopAMin.TabIndex = 65
    Me.txtLoopAMin.TabStop = False
    Me.txtLoopAMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'lblLoopAMinUnit
    '
    Me.lblLoopAMinUnit.AutoSize = True
    Me.lblLoopAMinUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblLoopAMinUnit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblLoopAMinUnit.Location = New System.Drawing.Point(132, 54)
    Me.lblLoopAMinUnit.Name = "lblLoopAMinUnit"
    Me.lblLoopAMinUnit.Size = New System.Drawing.Size(16, 15)
    Me.lblLoopAMinUnit.TabIndex = 64
    Me.lblLoopAMinUnit.Text = "A"
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label6.Location = New System.Drawing.Point(32, 53)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(29, 15)
    Me.Label6.TabIndex = 66
    Me.Label6.Text = "Min"
    '
    'btnResetLoopA
    '
    Me.btnResetLoopA.ForeColor = System.Drawing.SystemColors.ControlText
    Me.btnResetLoopA.Location = New System.Drawing.Point(38, 226)
    Me.btnResetLoopA.Name = "btnResetLoopA"
    Me.btnResetLoopA.Size = New System.Drawing.Size(116, 26)
    Me.btnResetLoopA.TabIndex = 2
    Me.btnResetLoopA.Text = "Reset Loop A"
    Me.btnResetLoopA.UseVisualStyleBackColor = True
    '
    'txtLoopAMax
    '
    Me.txtLoopAMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtLoopAMax.Location = New System.Drawing.Point(63, 21)
    Me.txtLoopAMax.Name = "txtLoopAMax"
    Me.txtLoopAMax.ReadOnly = True
    Me.txtLoopAMax.Size = New System.Drawing.Size(67, 22)
    Me.txtLoopAMax.TabIndex = 62
    Me.txtLoopAMax.TabStop = False
    Me.txtLoopAMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'lblLoopAMaxUnit
    '
    Me.lblLoopAMaxUnit.AutoSize = True
    Me.lblLoopAMaxUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblLoopAMaxUnit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblLoopAMaxUnit.Location = New System.Drawing.Point(132, 26)
    Me.lblLoopAMaxUnit.Name = "lblLoopAMaxUnit"
    Me.lblLoopAMaxUnit.Size = New System.Drawing.Size(16, 15)
    Me.lblLoopAMaxUnit.TabIndex = 61
    Me.lblLoopAMaxUnit.Text = "A"
    '
    'Label20
    '
    Me.Label20.AutoSize = True
    Me.Label20.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label20.Location = New System.Drawing.Point(28, 25)
    Me.Label20.Name = "Label20"
    Me.Label20.Size = New System.Drawing.Size(33, 15)
    Me.Label20.TabIndex = 63
    Me.Label20.Text = "Max"
    '
    'grpMinMax
    '
    Me.grpMinMax.Controls.Add(Me.cboInputSelection)
    Me.grpMinMax.Controls.Add(Me.Label25)
    Me.grpMinMax.Controls.Add(Me.txtInputMin)
    Me.grpMinMax.Controls.Add(Me.lblInputMinUnit)
    Me.grpMinMax.Controls.Add(Me.Label9)
    Me.grpMinMax.Controls.Add(Me.txtInputMax)
    Me.grpMinMax.Controls.Add(Me.btnResetInput)
    Me.grpMinMax.Controls.Add(Me.lblInputMaxUnit)
    Me.grpMinMax.Controls.Add(Me.Label3)
    Me.grpMinMax.ForeColor = System.Drawing.Color.Blue
    Me.grpMinMax.Location = New System.Drawing.Point(27, 62)
    Me.grpMinMax.Name = "grpMinMax"
    Me.grpMinMax.Size = New System.Drawing.Size(162, 199)
    Me.grpMinMax.TabIndex = 2
    Me.grpMinMax.TabStop = False
    Me.grpMinMax.Text = "Input"
    '
    'cboInputSelection
    '
    Me.cboInputSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboInputSelection.FormattingEnabled = True
    Me.cboInputSelection.Items.AddRange(New Object() {"Disconnected", "Input Current", "Input Power", "Input Voltage"})
    Me.cboInputSelection.Location = New System.Drawing.Point(10, 117)
    Me.cboInputSelection.Name = "cboInputSelection"
    Me.cboInputSelection.Size = New System.Drawing.Size(140, 23)
    Me.cboInputSelection.TabIndex = 0
    '
    'Label25
    '
    Me.Label25.AutoSize = True
    Me.Label25.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label25.ForeColor = System.Drawing.Color.Blue
    Me.Label25.Location = New System.Drawing.Point(27, 99)
    Me.Label25.Name = "Label25"
    Me.Label25.Size = New System.Drawing.Size(108, 15)
    Me.Label25.TabIndex = 71
    Me.Label25.Text = "Signal Selection"
    '
    'txtInputMin
    '
    Me.txtInputMin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtInputMin.Location = New System.Drawing.Point(51, 53)
    Me.txtInputMin.Name = "txtInputMin"
    Me.txtInputMin.ReadOnly = True
    Me.txtInputMin.Size = New System.Drawing.Size(67, 22)
    Me.txtInputMin.TabIndex = 65
    Me.txtInputMin.TabStop = False
    Me.txtInputMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'lblInputMinUnit
    '
    Me.lblInputMinUnit.AutoSize = True
    Me.lblInputMinUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblInputMinUnit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblInputMinUnit.Location = New System.Drawing.Point(120, 58)
    Me.lblInputMinUnit.Name = "lblInputMinUnit"
    Me.lblInputMinUnit.Size = New System.Drawing.Size(16, 15)
    Me.lblInputMinUnit.TabIndex = 64
    Me.lblInputMinUnit.Text = "A"
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label9.Location = New System.Drawing.Point(20, 57)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(29, 15)
    Me.Label9.TabIndex = 66
    Me.Label9.Text = "Min"
    '
    'txtInputMax
    '
    Me.txtInputMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtInputMax.Location = New System.Drawing.Point(51, 25)
    Me.txtInputMax.Name = "txtInputMax"
    Me.txtInputMax.ReadOnly = True
    Me.txtInputMax.Size = New System.Drawing.Size(67, 22)
    Me.txtInputMax.TabIndex = 62
    Me.txtInputMax.TabStop = False
    Me.txtInputMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'btnResetInput
    '
    Me.btnResetInput.ForeColor = System.Drawing.SystemColors.ControlText
    Me.btnResetInput.Location = New System.Drawing.Point(23, 153)
    Me.btnResetInput.Name = "btnResetInput"
    Me.btnResetInput.Size = New System.Drawing.Size(116, 26)
    Me.btnResetInput.TabIndex = 1
    Me.btnResetInput.Text = "Reset Input"
    Me.btnResetInput.UseVisualStyleBackColor = True
    '
    'lblInputMaxUnit
    '
    Me.lblInputMaxUnit.AutoSize = True
    Me.lblInputMaxUnit.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblInputMaxUnit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblInputMaxUnit.Location = New System.Drawing.Point(120, 30)
    Me.lblInputMaxUnit.Name = "lblInputMaxUnit"
    Me.lblInputMaxUnit.Size = New System.Drawing.Size(16, 15)
    Me.lblInputMaxUnit.TabIndex = 61
    Me.lblInputMaxUnit.Text = "A"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label3.Location = New System.Drawing.Point(16, 29)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(33, 15)
    Me.Label3.TabIndex = 63
    Me.Label3.Text = "Max"
    '
    'btnClose
    '
    Me.btnClose.Location = New System.Drawing.Point(369, 465)
    Me.btnClose.Name = "btnClose"
    Me.btnClose.Size = New System.Drawing.Size(75, 27)
    Me.btnClose.TabIndex = 54
    Me.btnClose.Text = "Close"
    Me.btnClose.UseVisualStyleBackColor = True
    '
    'btnWrite
    '
    Me.btnWrite.Location = New System.Drawing.Point(24, 465)
    Me.btnWrite.Name = "btnWrite"
    Me.btnWrite.Size = New System.Drawing.Size(120, 27)
    Me.btnWrite.TabIndex = 53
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
    Me.btnRefresh.Location = New System.Drawing.Point(200, 465)
    Me.btnRefresh.Name = "btnRefresh"
    Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
    Me.btnRefresh.TabIndex = 62
    Me.btnRefresh.Text = "Read from device"
    Me.btnRefresh.UseVisualStyleBackColor = True
    '
    'btnHelp
    '
    Me.btnHelp.Location = New System.Drawing.Point(477, 465)
    Me.btnHelp.Name = "btnHelp"
    Me.btnHelp.Size = New System.Drawing.Size(75, 27)
    Me.btnHelp.TabIndex = 66
    Me.btnHelp.Text = "Help"
    Me.btnHelp.UseVisualStyleBackColor = True
    '
    'SierraTelemetry
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
    Me.ClientSize = New System.Drawing.Size(611, 504)
    Me.Controls.Add(Me.btnHelp)
    Me.Controls.Add(Me.btnRefresh)
    Me.Controls.Add(Me.btnClose)
    Me.Controls.Add(Me.btnWrite)
    Me.Controls.Add(Me.tbcTopLevel)
    Me.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.Name = "SierraTelemetry"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Telemetry"
    Me.grpFaults.ResumeLayout(False)
    Me.grpBasic.ResumeLayout(False)
    Me.tbcTopLevel.ResumeLayout(False)
    Me.TabPage1.ResumeLayout(False)
    Me.grpLoopBFaults.ResumeLayout(False)
    Me.tabFilter.ResumeLayout(False)
    Me.GroupBox7.ResumeLayout(False)
    Me.GroupBox7.PerformLayout()
    CType(Me.nudInputFilter, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox4.ResumeLayout(False)
    Me.grpLoopBIoutFilter.ResumeLayout(False)
    Me.grpLoopBIoutFilter.PerformLayout()
    CType(Me.nudLoopBSvidIoutFilter, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox6.ResumeLayout(False)
    Me.GroupBox6.PerformLayout()
    CType(Me.nudLoopASvidIoutFilter, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox2.ResumeLayout(False)
    Me.grpLoopBSlowFilter.ResumeLayout(False)
    Me.grpLoopBSlowFilter.PerformLayout()
    CType(Me.nudLoopBSlowFilter, System.ComponentModel.ISupportInitialize).EndInit()
    Me.grpLoopA.ResumeLayout(False)
    Me.grpLoopA.PerformLayout()
    CType(Me.nudLoopASlowFilter, System.ComponentModel.ISupportInitialize).EndInit()
    Me.tabEnvelopDetector.ResumeLayout(False)
    Me.grpLoopBEnvelop.ResumeLayout(False)
    Me.grpLoopBEnvelop.PerformLayout()
    Me.GroupBox5.ResumeLayout(False)
    Me.GroupBox5.PerformLayout()
    Me.grpMinMax.ResumeLayout(False)
    Me.grpMinMax.PerformLayout()
    CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents timerTelemetry As System.Windows.Forms.Timer
  Friend WithEvents grpFaults As System.Windows.Forms.GroupBox
  Friend WithEvents grpBasic As System.Windows.Forms.GroupBox
  Friend WithEvents lstLoopBFaults As System.Windows.Forms.ListBox
  Friend WithEvents lstLoopAFaults As System.Windows.Forms.ListBox
  Friend WithEvents lvwCommon As TahoeGUI.FlickerFreeListView
  Friend WithEvents lvwLoop As TahoeGUI.FlickerFreeListView
  Friend WithEvents btnClearFaults As System.Windows.Forms.Button
  Friend WithEvents tbcTopLevel As System.Windows.Forms.TabControl
  Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
  Friend WithEvents tabFilter As System.Windows.Forms.TabPage
  Friend WithEvents grpLoopA As System.Windows.Forms.GroupBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents nudLoopASlowFilter As System.Windows.Forms.NumericUpDown
  Friend WithEvents btnClose As System.Windows.Forms.Button
  Friend WithEvents btnWrite As System.Windows.Forms.Button
  Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
  Friend WithEvents Label16 As System.Windows.Forms.Label
  Friend WithEvents nudInputFilter As System.Windows.Forms.NumericUpDown
  Friend WithEvents txtInputBlockSize As System.Windows.Forms.TextBox
  Friend WithEvents Label17 As System.Windows.Forms.Label
  Friend WithEvents Label18 As System.Windows.Forms.Label
  Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
  Friend WithEvents grpLoopBIoutFilter As System.Windows.Forms.GroupBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents nudLoopBSvidIoutFilter As System.Windows.Forms.NumericUpDown
  Friend WithEvents txtLoopBIoutBlockSize As System.Windows.Forms.TextBox
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents Label12 As System.Windows.Forms.Label
  Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
  Friend WithEvents Label13 As System.Windows.Forms.Label
  Friend WithEvents nudLoopASvidIoutFilter As System.Windows.Forms.NumericUpDown
  Friend WithEvents txtLoopAIoutBlockSize As System.Windows.Forms.TextBox
  Friend WithEvents Label14 As System.Windows.Forms.Label
  Friend WithEvents Label15 As System.Windows.Forms.Label
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents grpLoopBSlowFilter As System.Windows.Forms.GroupBox
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents nudLoopBSlowFilter As System.Windows.Forms.NumericUpDown
  Friend WithEvents txtLoopBSlowFilterBW As System.Windows.Forms.TextBox
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents Label11 As System.Windows.Forms.Label
  Friend WithEvents txtLoopASlowFilterBW As System.Windows.Forms.TextBox
  Friend WithEvents lbl_LoopA_Ph1IOffsetUnit As System.Windows.Forms.Label
  Friend WithEvents Label10 As System.Windows.Forms.Label
  Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
  Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
  Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
  Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
  Friend WithEvents tabEnvelopDetector As System.Windows.Forms.TabPage
  Friend WithEvents grpMinMax As System.Windows.Forms.GroupBox
  Friend WithEvents btnResetLoopB As System.Windows.Forms.Button
  Friend WithEvents btnResetInput As System.Windows.Forms.Button
  Friend WithEvents btnResetLoopA As System.Windows.Forms.Button
  Friend WithEvents grpLoopBFaults As System.Windows.Forms.GroupBox
  Friend WithEvents grpLoopBEnvelop As System.Windows.Forms.GroupBox
  Friend WithEvents txtLoopBMin As System.Windows.Forms.TextBox
  Friend WithEvents lblLoopBMinUnit As System.Windows.Forms.Label
  Friend WithEvents Label22 As System.Windows.Forms.Label
  Friend WithEvents txtLoopBMax As System.Windows.Forms.TextBox
  Friend WithEvents lblLoopBMaxUnit As System.Windows.Forms.Label
  Friend WithEvents Label24 As System.Windows.Forms.Label
  Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
  Friend WithEvents txtLoopAMin As System.Windows.Forms.TextBox
  Friend WithEvents lblLoopAMinUnit As System.Windows.Forms.Label
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents txtLoopAMax As System.Windows.Forms.TextBox
  Friend WithEvents lblLoopAMaxUnit As System.Windows.Forms.Label
  Friend WithEvents Label20 As System.Windows.Forms.Label
  Friend WithEvents txtInputMin As System.Windows.Forms.TextBox
  Friend WithEvents lblInputMinUnit As System.Windows.Forms.Label
  Friend WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents txtInputMax As System.Windows.Forms.TextBox
  Friend WithEvents lblInputMaxUnit As System.Windows.Forms.Label
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents cboLoopAPhaseSelection As System.Windows.Forms.ComboBox
  Friend WithEvents cboLoopASignalSelection As System.Windows.Forms.ComboBox
  Friend WithEvents cboLoopBSignalSelection As System.Windows.Forms.ComboBox
  Friend WithEvents cboLoopBPhaseSelection As System.Windows.Forms.ComboBox
  Friend WithEvents Label26 As System.Windows.Forms.Label
  Friend WithEvents Label27 As System.Windows.Forms.Label
  Friend WithEvents Label19 As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents cboInputSelection As System.Windows.Forms.ComboBox
  Friend WithEvents Label25 As System.Windows.Forms.Label
  Friend WithEvents btnRefresh As System.Windows.Forms.Button
  Friend WithEvents btnHelp As System.Windows.Forms.Button
End Class
