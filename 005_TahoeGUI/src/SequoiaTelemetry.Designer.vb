<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SequoiaTelemetry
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SequoiaTelemetry))
        Me.errWriteButton = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tmrErrorProvider = New System.Windows.Forms.Timer(Me.components)
        Me.WarningProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.timerTelemetry = New System.Windows.Forms.Timer(Me.components)
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnWrite = New System.Windows.Forms.Button()
        Me.tbcTopLevel = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.grpLoopBFaults = New System.Windows.Forms.GroupBox()
        Me.lstLoopBFaults = New System.Windows.Forms.ListBox()
        Me.btnClearFaults = New System.Windows.Forms.Button()
        Me.grpBasic = New System.Windows.Forms.GroupBox()
        Me.lvwLoop = New TahoeGUI.FlickerFreeListView()
        Me.lvwCommon = New TahoeGUI.FlickerFreeListView()
        Me.grpFaults = New System.Windows.Forms.GroupBox()
        Me.lstLoopAFaults = New System.Windows.Forms.ListBox()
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
        Me.nudLoopBFilter = New System.Windows.Forms.NumericUpDown()
        Me.txtLoopBBlockSize = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.nudLoopAFilter = New System.Windows.Forms.NumericUpDown()
        Me.txtLoopABlockSize = New System.Windows.Forms.TextBox()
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
        Me.PanelcboLoopBPhaseSelection = New System.Windows.Forms.Panel()
        Me.cboLoopBPhaseSelection = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.PanelcboLoopBSignalSelection = New System.Windows.Forms.Panel()
        Me.cboLoopBSignalSelection = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.btnResetLoopB = New System.Windows.Forms.Button()
        Me.txtLoopBMin = New System.Windows.Forms.TextBox()
        Me.lblLoopBMinUnit = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtLoopBMax = New System.Windows.Forms.TextBox()
        Me.lblLoopBMaxUnit = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.PanelcboLoopAPhaseSelection = New System.Windows.Forms.Panel()
        Me.cboLoopAPhaseSelection = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelcboLoopASignalSelection = New System.Windows.Forms.Panel()
        Me.cboLoopASignalSelection = New System.Windows.Forms.ComboBox()
        Me.txtLoopAMin = New System.Windows.Forms.TextBox()
        Me.lblLoopAMinUnit = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnResetLoopA = New System.Windows.Forms.Button()
        Me.txtLoopAMax = New System.Windows.Forms.TextBox()
        Me.lblLoopAMaxUnit = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.grpMinMax = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtInputMin = New System.Windows.Forms.TextBox()
        Me.lblInputMinUnit = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PanelcboInputSelection = New System.Windows.Forms.Panel()
        Me.cboInputSelection = New System.Windows.Forms.ComboBox()
        Me.txtInputMax = New System.Windows.Forms.TextBox()
        Me.btnResetInput = New System.Windows.Forms.Button()
        Me.lblInputMaxUnit = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnHelp = New System.Windows.Forms.Button()
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcTopLevel.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grpLoopBFaults.SuspendLayout()
        Me.grpBasic.SuspendLayout()
        Me.grpFaults.SuspendLayout()
        Me.tabFilter.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.nudInputFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.grpLoopBIoutFilter.SuspendLayout()
        CType(Me.nudLoopBFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.nudLoopAFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.grpLoopBSlowFilter.SuspendLayout()
        CType(Me.nudLoopBSlowFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLoopA.SuspendLayout()
        CType(Me.nudLoopASlowFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabEnvelopDetector.SuspendLayout()
        Me.grpLoopBEnvelop.SuspendLayout()
        Me.PanelcboLoopBPhaseSelection.SuspendLayout()
        Me.PanelcboLoopBSignalSelection.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.PanelcboLoopAPhaseSelection.SuspendLayout()
        Me.PanelcboLoopASignalSelection.SuspendLayout()
        Me.grpMinMax.SuspendLayout()
        Me.PanelcboInputSelection.SuspendLayout()
        Me.SuspendLayout()
        '
        'errWriteButton
        '
        Me.errWriteButton.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.errWriteButton.ContainerControl = Me
        Me.errWriteButton.Icon = CType(resources.GetObject("errWriteButton.Icon"), System.Drawing.Icon)
        '
        'tmrErrorProvider
        '
        Me.tmrErrorProvider.Interval = 500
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
        'timerTelemetry
        '
        Me.timerTelemetry.Interval = 500
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(201, 470)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(120, 27)
        Me.btnRefresh.TabIndex = 70
        Me.btnRefresh.Text = "Read from device"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(370, 470)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 27)
        Me.btnClose.TabIndex = 69
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnWrite
        '
        Me.btnWrite.Location = New System.Drawing.Point(25, 470)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(120, 27)
        Me.btnWrite.TabIndex = 68
        Me.btnWrite.Text = "Write to device"
        Me.btnWrite.UseVisualStyleBackColor = True
        '
        'tbcTopLevel
        '
        Me.tbcTopLevel.Controls.Add(Me.TabPage1)
        Me.tbcTopLevel.Controls.Add(Me.tabFilter)
        Me.tbcTopLevel.Controls.Add(Me.tabEnvelopDetector)
        Me.tbcTopLevel.Location = New System.Drawing.Point(2, 8)
        Me.tbcTopLevel.Name = "tbcTopLevel"
        Me.tbcTopLevel.SelectedIndex = 0
        Me.tbcTopLevel.Size = New System.Drawing.Size(606, 444)
        Me.tbcTopLevel.TabIndex = 67
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.grpLoopBFaults)
        Me.TabPage1.Controls.Add(Me.btnClearFaults)
        Me.TabPage1.Controls.Add(Me.grpBasic)
        Me.TabPage1.Controls.Add(Me.grpFaults)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(598, 418)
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
        'lstLoopBFaults
        '
        Me.lstLoopBFaults.FormattingEnabled = True
        Me.lstLoopBFaults.Location = New System.Drawing.Point(8, 21)
        Me.lstLoopBFaults.Name = "lstLoopBFaults"
        Me.lstLoopBFaults.Size = New System.Drawing.Size(313, 108)
        Me.lstLoopBFaults.TabIndex = 1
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
        Me.lvwLoop.HideSelection = False
        Me.lvwLoop.Location = New System.Drawing.Point(6, 134)
        Me.lvwLoop.Name = "lvwLoop"
        Me.lvwLoop.Size = New System.Drawing.Size(240, 269)
        Me.lvwLoop.TabIndex = 3
        Me.lvwLoop.UseCompatibleStateImageBehavior = False
        Me.lvwLoop.View = System.Windows.Forms.View.Details
        '
        'lvwCommon
        '
        Me.lvwCommon.GridLines = True
        Me.lvwCommon.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwCommon.HideSelection = False
        Me.lvwCommon.Location = New System.Drawing.Point(6, 19)
        Me.lvwCommon.Name = "lvwCommon"
        Me.lvwCommon.Size = New System.Drawing.Size(240, 109)
        Me.lvwCommon.TabIndex = 2
        Me.lvwCommon.UseCompatibleStateImageBehavior = False
        Me.lvwCommon.View = System.Windows.Forms.View.Details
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
        Me.lstLoopAFaults.Location = New System.Drawing.Point(11, 19)
        Me.lstLoopAFaults.Name = "lstLoopAFaults"
        Me.lstLoopAFaults.Size = New System.Drawing.Size(310, 108)
        Me.lstLoopAFaults.TabIndex = 0
        '
        'tabFilter
        '
        Me.tabFilter.Controls.Add(Me.GroupBox7)
        Me.tabFilter.Controls.Add(Me.GroupBox4)
        Me.tabFilter.Controls.Add(Me.GroupBox2)
        Me.tabFilter.Location = New System.Drawing.Point(4, 22)
        Me.tabFilter.Name = "tabFilter"
        Me.tabFilter.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFilter.Size = New System.Drawing.Size(598, 418)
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
        Me.txtInputBlockSize.Size = New System.Drawing.Size(67, 20)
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
        Me.grpLoopBIoutFilter.Controls.Add(Me.nudLoopBFilter)
        Me.grpLoopBIoutFilter.Controls.Add(Me.txtLoopBBlockSize)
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
        'nudLoopBFilter
        '
        Me.nudLoopBFilter.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopBFilter.Location = New System.Drawing.Point(79, 23)
        Me.nudLoopBFilter.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudLoopBFilter.Name = "nudLoopBFilter"
        Me.nudLoopBFilter.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopBFilter.TabIndex = 51
        Me.nudLoopBFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopBBlockSize
        '
        Me.txtLoopBBlockSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopBBlockSize.Location = New System.Drawing.Point(79, 51)
        Me.txtLoopBBlockSize.Name = "txtLoopBBlockSize"
        Me.txtLoopBBlockSize.ReadOnly = True
        Me.txtLoopBBlockSize.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopBBlockSize.TabIndex = 59
        Me.txtLoopBBlockSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.GroupBox6.Controls.Add(Me.nudLoopAFilter)
        Me.GroupBox6.Controls.Add(Me.txtLoopABlockSize)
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
        'nudLoopAFilter
        '
        Me.nudLoopAFilter.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudLoopAFilter.Location = New System.Drawing.Point(79, 23)
        Me.nudLoopAFilter.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.nudLoopAFilter.Name = "nudLoopAFilter"
        Me.nudLoopAFilter.Size = New System.Drawing.Size(67, 20)
        Me.nudLoopAFilter.TabIndex = 51
        Me.nudLoopAFilter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLoopABlockSize
        '
        Me.txtLoopABlockSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopABlockSize.Location = New System.Drawing.Point(79, 51)
        Me.txtLoopABlockSize.Name = "txtLoopABlockSize"
        Me.txtLoopABlockSize.ReadOnly = True
        Me.txtLoopABlockSize.Size = New System.Drawing.Size(67, 20)
        Me.txtLoopABlockSize.TabIndex = 59
        Me.txtLoopABlockSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.txtLoopBSlowFilterBW.Size = New System.Drawing.Size(67, 20)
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
        Me.txtLoopASlowFilterBW.Size = New System.Drawing.Size(67, 20)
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
        Me.tabEnvelopDetector.Location = New System.Drawing.Point(4, 22)
        Me.tabEnvelopDetector.Name = "tabEnvelopDetector"
        Me.tabEnvelopDetector.Padding = New System.Windows.Forms.Padding(3)
        Me.tabEnvelopDetector.Size = New System.Drawing.Size(598, 418)
        Me.tabEnvelopDetector.TabIndex = 2
        Me.tabEnvelopDetector.Text = "Envelop Detector"
        Me.tabEnvelopDetector.UseVisualStyleBackColor = True
        '
        'grpLoopBEnvelop
        '
        Me.grpLoopBEnvelop.Controls.Add(Me.PanelcboLoopBPhaseSelection)
        Me.grpLoopBEnvelop.Controls.Add(Me.Label26)
        Me.grpLoopBEnvelop.Controls.Add(Me.PanelcboLoopBSignalSelection)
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
        'PanelcboLoopBPhaseSelection
        '
        Me.PanelcboLoopBPhaseSelection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBPhaseSelection.Controls.Add(Me.cboLoopBPhaseSelection)
        Me.PanelcboLoopBPhaseSelection.Location = New System.Drawing.Point(31, 176)
        Me.PanelcboLoopBPhaseSelection.Name = "PanelcboLoopBPhaseSelection"
        Me.PanelcboLoopBPhaseSelection.Size = New System.Drawing.Size(140, 23)
        Me.PanelcboLoopBPhaseSelection.TabIndex = 71
        '
        'cboLoopBPhaseSelection
        '
        Me.cboLoopBPhaseSelection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBPhaseSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBPhaseSelection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBPhaseSelection.FormattingEnabled = True
        Me.cboLoopBPhaseSelection.Items.AddRange(New Object() {"N/A", "Phase 1", "Phase 2", "Phase 3", "Phase 4", "Phase 5", "Phase 6", "Phase 7", "Phase 8"})
        Me.cboLoopBPhaseSelection.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBPhaseSelection.Name = "cboLoopBPhaseSelection"
        Me.cboLoopBPhaseSelection.Size = New System.Drawing.Size(138, 21)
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
        'PanelcboLoopBSignalSelection
        '
        Me.PanelcboLoopBSignalSelection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopBSignalSelection.Controls.Add(Me.cboLoopBSignalSelection)
        Me.PanelcboLoopBSignalSelection.Location = New System.Drawing.Point(31, 119)
        Me.PanelcboLoopBSignalSelection.Name = "PanelcboLoopBSignalSelection"
        Me.PanelcboLoopBSignalSelection.Size = New System.Drawing.Size(140, 23)
        Me.PanelcboLoopBSignalSelection.TabIndex = 71
        '
        'cboLoopBSignalSelection
        '
        Me.cboLoopBSignalSelection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopBSignalSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopBSignalSelection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopBSignalSelection.FormattingEnabled = True
        Me.cboLoopBSignalSelection.Items.AddRange(New Object() {"Disconnected", "Output Voltage", "Phase Current", "Output Current", "Output Power"})
        Me.cboLoopBSignalSelection.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopBSignalSelection.Name = "cboLoopBSignalSelection"
        Me.cboLoopBSignalSelection.Size = New System.Drawing.Size(138, 21)
        Me.cboLoopBSignalSelection.TabIndex = 0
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
        Me.txtLoopBMin.Size = New System.Drawing.Size(67, 20)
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
        Me.txtLoopBMax.Size = New System.Drawing.Size(67, 20)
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
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.PanelcboLoopAPhaseSelection)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.PanelcboLoopASignalSelection)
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
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Lucida Sans", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Blue
        Me.Label19.Location = New System.Drawing.Point(43, 157)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(106, 15)
        Me.Label19.TabIndex = 68
        Me.Label19.Text = "Phase Selection"
        '
        'PanelcboLoopAPhaseSelection
        '
        Me.PanelcboLoopAPhaseSelection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopAPhaseSelection.Controls.Add(Me.cboLoopAPhaseSelection)
        Me.PanelcboLoopAPhaseSelection.Location = New System.Drawing.Point(21, 176)
        Me.PanelcboLoopAPhaseSelection.Name = "PanelcboLoopAPhaseSelection"
        Me.PanelcboLoopAPhaseSelection.Size = New System.Drawing.Size(140, 23)
        Me.PanelcboLoopAPhaseSelection.TabIndex = 71
        '
        'cboLoopAPhaseSelection
        '
        Me.cboLoopAPhaseSelection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopAPhaseSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopAPhaseSelection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopAPhaseSelection.FormattingEnabled = True
        Me.cboLoopAPhaseSelection.Items.AddRange(New Object() {"N/A", "Phase 1", "Phase 2", "Phase 3", "Phase 4", "Phase 5", "Phase 6", "Phase 7", "Phase 8"})
        Me.cboLoopAPhaseSelection.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopAPhaseSelection.Name = "cboLoopAPhaseSelection"
        Me.cboLoopAPhaseSelection.Size = New System.Drawing.Size(138, 21)
        Me.cboLoopAPhaseSelection.TabIndex = 1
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
        'PanelcboLoopASignalSelection
        '
        Me.PanelcboLoopASignalSelection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboLoopASignalSelection.Controls.Add(Me.cboLoopASignalSelection)
        Me.PanelcboLoopASignalSelection.Location = New System.Drawing.Point(21, 118)
        Me.PanelcboLoopASignalSelection.Name = "PanelcboLoopASignalSelection"
        Me.PanelcboLoopASignalSelection.Size = New System.Drawing.Size(140, 23)
        Me.PanelcboLoopASignalSelection.TabIndex = 71
        '
        'cboLoopASignalSelection
        '
        Me.cboLoopASignalSelection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLoopASignalSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoopASignalSelection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboLoopASignalSelection.FormattingEnabled = True
        Me.cboLoopASignalSelection.Items.AddRange(New Object() {"Disconnected", "Output Voltage", "Phase Current", "Output Current", "Output Power"})
        Me.cboLoopASignalSelection.Location = New System.Drawing.Point(0, 0)
        Me.cboLoopASignalSelection.Name = "cboLoopASignalSelection"
        Me.cboLoopASignalSelection.Size = New System.Drawing.Size(138, 21)
        Me.cboLoopASignalSelection.TabIndex = 0
        '
        'txtLoopAMin
        '
        Me.txtLoopAMin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLoopAMin.Location = New System.Drawing.Point(63, 49)
        Me.txtLoopAMin.Name = "txtLoopAMin"
        Me.txtLoopAMin.ReadOnly = True
        Me.txtLoopAMin.Size = New System.Drawing.Size(67, 20)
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
        Me.txtLoopAMax.Size = New System.Drawing.Size(67, 20)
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
        Me.grpMinMax.Controls.Add(Me.Label25)
        Me.grpMinMax.Controls.Add(Me.txtInputMin)
        Me.grpMinMax.Controls.Add(Me.lblInputMinUnit)
        Me.grpMinMax.Controls.Add(Me.Label9)
        Me.grpMinMax.Controls.Add(Me.PanelcboInputSelection)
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
        Me.txtInputMin.Size = New System.Drawing.Size(67, 20)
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
        'PanelcboInputSelection
        '
        Me.PanelcboInputSelection.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelcboInputSelection.Controls.Add(Me.cboInputSelection)
        Me.PanelcboInputSelection.Location = New System.Drawing.Point(16, 118)
        Me.PanelcboInputSelection.Name = "PanelcboInputSelection"
        Me.PanelcboInputSelection.Size = New System.Drawing.Size(140, 23)
        Me.PanelcboInputSelection.TabIndex = 70
        '
        'cboInputSelection
        '
        Me.cboInputSelection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboInputSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInputSelection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboInputSelection.FormattingEnabled = True
        Me.cboInputSelection.Items.AddRange(New Object() {"Disconnected", "Input Current", "Input Power", "Input Voltage"})
        Me.cboInputSelection.Location = New System.Drawing.Point(0, 0)
        Me.cboInputSelection.Name = "cboInputSelection"
        Me.cboInputSelection.Size = New System.Drawing.Size(138, 21)
        Me.cboInputSelection.TabIndex = 0
        '
        'txtInputMax
        '
        Me.txtInputMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInputMax.Location = New System.Drawing.Point(51, 25)
        Me.txtInputMax.Name = "txtInputMax"
        Me.txtInputMax.ReadOnly = True
        Me.txtInputMax.Size = New System.Drawing.Size(67, 20)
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
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp.BackgroundImage = My.Resources.Resources.HelpFileIcon
        Me.btnHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnHelp.FlatAppearance.BorderSize = 0
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Location = New System.Drawing.Point(479, 462)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(39, 34)
        Me.btnHelp.TabIndex = 898
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'SequoiaTelemetry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(611, 504)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnWrite)
        Me.Controls.Add(Me.tbcTopLevel)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "SequoiaTelemetry"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sequoia_Telemetry"
        CType(Me.errWriteButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcTopLevel.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.grpLoopBFaults.ResumeLayout(False)
        Me.grpBasic.ResumeLayout(False)
        Me.grpFaults.ResumeLayout(False)
        Me.tabFilter.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.nudInputFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.grpLoopBIoutFilter.ResumeLayout(False)
        Me.grpLoopBIoutFilter.PerformLayout()
        CType(Me.nudLoopBFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.nudLoopAFilter, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.PanelcboLoopBPhaseSelection.ResumeLayout(False)
        Me.PanelcboLoopBSignalSelection.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.PanelcboLoopAPhaseSelection.ResumeLayout(False)
        Me.PanelcboLoopASignalSelection.ResumeLayout(False)
        Me.grpMinMax.ResumeLayout(False)
        Me.grpMinMax.PerformLayout()
        Me.PanelcboInputSelection.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents timerTelemetry As System.Windows.Forms.Timer
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents tbcTopLevel As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents grpLoopBFaults As System.Windows.Forms.GroupBox
    Friend WithEvents lstLoopBFaults As System.Windows.Forms.ListBox
    Friend WithEvents btnClearFaults As System.Windows.Forms.Button
    Friend WithEvents grpBasic As System.Windows.Forms.GroupBox
    Friend WithEvents lvwLoop As FlickerFreeListView
    Friend WithEvents lvwCommon As FlickerFreeListView
    Friend WithEvents grpFaults As System.Windows.Forms.GroupBox
    Friend WithEvents lstLoopAFaults As System.Windows.Forms.ListBox
    Friend WithEvents tabFilter As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents nudInputFilter As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtInputBlockSize As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents grpLoopBIoutFilter As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBFilter As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtLoopBBlockSize As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAFilter As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtLoopABlockSize As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents grpLoopBSlowFilter As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBSlowFilter As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtLoopBSlowFilterBW As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents grpLoopA As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudLoopASlowFilter As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtLoopASlowFilterBW As System.Windows.Forms.TextBox
    Friend WithEvents lbl_LoopA_Ph1IOffsetUnit As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tabEnvelopDetector As System.Windows.Forms.TabPage
    Friend WithEvents grpLoopBEnvelop As System.Windows.Forms.GroupBox
    Friend WithEvents cboLoopBSignalSelection As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoopBPhaseSelection As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents btnResetLoopB As System.Windows.Forms.Button
    Friend WithEvents txtLoopBMin As System.Windows.Forms.TextBox
    Friend WithEvents lblLoopBMinUnit As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBMax As System.Windows.Forms.TextBox
    Friend WithEvents lblLoopBMaxUnit As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cboLoopASignalSelection As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoopAPhaseSelection As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtLoopAMin As System.Windows.Forms.TextBox
    Friend WithEvents lblLoopAMinUnit As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnResetLoopA As System.Windows.Forms.Button
    Friend WithEvents txtLoopAMax As System.Windows.Forms.TextBox
    Friend WithEvents lblLoopAMaxUnit As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents grpMinMax As System.Windows.Forms.GroupBox
    Friend WithEvents cboInputSelection As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtInputMin As System.Windows.Forms.TextBox
    Friend WithEvents lblInputMinUnit As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtInputMax As System.Windows.Forms.TextBox
    Friend WithEvents btnResetInput As System.Windows.Forms.Button
    Friend WithEvents lblInputMaxUnit As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PanelcboLoopBPhaseSelection As System.Windows.Forms.Panel
    Friend WithEvents PanelcboLoopBSignalSelection As System.Windows.Forms.Panel
    Friend WithEvents PanelcboLoopAPhaseSelection As System.Windows.Forms.Panel
    Friend WithEvents PanelcboLoopASignalSelection As System.Windows.Forms.Panel
    Friend WithEvents PanelcboInputSelection As System.Windows.Forms.Panel
    Friend WithEvents btnHelp As System.Windows.Forms.Button
End Class
