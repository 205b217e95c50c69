Imports System.Text.RegularExpressions
Imports System.Linq
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.IO
Imports System.Threading
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices
Imports System.Net.Mail

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    Implements System.ComponentModel.INotifyPropertyChanged


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniLoadSystemFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniSaveWholeSystem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmAppendCRC = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmGenerateMicFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSaveRegistersToNVM = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmRestoreRegistersFromNVM = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmShowCRC = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmMruSystemFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDesignTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPhaseFrequency = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmInputSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmVoutSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCurrentSense = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmTempSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOnOffSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmFeedbackLoop = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNonlinearControl = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCurrentBalance = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPowerStateTransition = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIntelSVID = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAMDSVI2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNvidiaPWM = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmTelemetry = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMultiFunction = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMFRInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmMISC = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOverclocking = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmManualVIDControl = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPMBus = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPMBusConfiguration = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCopyLoopAToLoopB = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCopyLoopBtoLoopA = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmMalibuDesignWizard = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuI2CBus = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmScanAddress = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmForceI2cPMBusOk = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmAutoDetectFullRange = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmUse8BitAddress = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEnableTelemetryUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmI2cSniffer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEngineering = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEngineering = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSetTrimPassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSetNvmPassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSetRegPassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmResolveI2cAddress = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmI2cDebugger = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmCurrentSenseEstimator = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSonySequoiaSummary = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEmulators = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSvi2Emulator = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPwmEmulator = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSvidEmulator = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmHighSpeedI2cMaster = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSvi3Emulator = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCustomers = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBriveria = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBriveriaRegisterTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmNorrano = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIntelVR14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmTorritix = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOracle = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmSonyRegisterTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMalibu = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmTrimPatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmCustomerLogin = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPelrebexUserLogin = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmFirmwareUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmActivateLicense = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmPowerClientHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbAutoPopulate = New System.Windows.Forms.ToolStripButton()
        Me.tsbNewDesign = New System.Windows.Forms.ToolStripButton()
        Me.tsbSummary = New System.Windows.Forms.ToolStripButton()
        Me.tsbLinearFormat = New System.Windows.Forms.ToolStripButton()
        Me.tsbRegisterTable = New System.Windows.Forms.ToolStripButton()
        Me.tsbInputSettings = New System.Windows.Forms.ToolStripButton()
        Me.tsbOnOffSettings = New System.Windows.Forms.ToolStripButton()
        Me.tsbPhaseFrequency = New System.Windows.Forms.ToolStripButton()
        Me.tsbTempSettings = New System.Windows.Forms.ToolStripButton()
        Me.tsbCurrentSense = New System.Windows.Forms.ToolStripButton()
        Me.tsbFeedbackLoop = New System.Windows.Forms.ToolStripButton()
        Me.tsbNonlinearControl = New System.Windows.Forms.ToolStripButton()
        Me.tsbVoutSettings = New System.Windows.Forms.ToolStripButton()
        Me.tsbTelemetry = New System.Windows.Forms.ToolStripButton()
        Me.tsbIntelSVID = New System.Windows.Forms.ToolStripButton()
        Me.tsbPowerStateTransition = New System.Windows.Forms.ToolStripButton()
        Me.tsbConfigComparator = New System.Windows.Forms.ToolStripButton()
        Me.trvDeviceMgr = New System.Windows.Forms.TreeView()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tssUSB = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssHardware = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tss8BitAddress = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssI2cSpeed = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssLicenseDay = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssBusVoltage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssEnable = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssTelemetry = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssOnline = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsmDeleteDevice = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsDevice = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmLoadDevice = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveDevice = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmReadDevice = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmWriteDevice = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmClearDeviceFaults = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsGroup = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsAddDevice = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmManhattanSVID = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38163 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38165 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38263 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38265 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38363 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmIR38365 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmOpus = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPXC1331C = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPXC1410C = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPXE1100C = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPXE1110C = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPXE1211C = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPXE1331C = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPXE1410C = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPXE1610C = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPXE1520C = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPXM1200C = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPXM1310C = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPXM1311C = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPXM1330C = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem38 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem39 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem40 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem41 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem42 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSierraA = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmXDPE12250A = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmXDPE12254A = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmXDPE12283A = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmXDPE12284A = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmXDPE12286A = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSierraB = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmXDPE12250B = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmXDPE12254B = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmXDPE12283B = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmXDPE12284B = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmXDPE12286B = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmXDPE12250C = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmXDPE12254C = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmXDPE12283C = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmXDPE12284C = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmXDPE12286C = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmTahoeA = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmXDPE10250 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmXDPE10251 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmXDPE10280 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmXDPE10281 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSequoia = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmXDPE14243A = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmXDPE14283A = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmXDPE14284A = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmXDPE14286A = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPollino = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmXDPE18284A = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmXDPE18287A = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsDeleteGroup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmExpandLoopNodes = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClearGroupFaults = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsBoard = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmLoadSystemFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSaveSystemFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmAddGroup = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmExpandAllLoopNodes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmReadAllDevices = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmWriteAllDevices = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmClearAllFaults = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmEnableHigh = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmEnableLow = New System.Windows.Forms.ToolStripMenuItem()
        Me.dlgSaveFile = New System.Windows.Forms.SaveFileDialog()
        Me.dlgOpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.cmsDevice.SuspendLayout()
        Me.cmsGroup.SuspendLayout()
        Me.cmsBoard.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuDesignTool, Me.mnuI2CBus, Me.mnuEngineering, Me.mnuEmulators, Me.mnuCustomers, Me.mnuMalibu, Me.mnuHelp})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(696, 24)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniLoadSystemFile, Me.mniSaveWholeSystem, Me.ToolStripSeparator18, Me.tsmAppendCRC, Me.ToolStripSeparator21, Me.tsmGenerateMicFile, Me.ToolStripSeparator6, Me.tsmSaveRegistersToNVM, Me.tsmRestoreRegistersFromNVM, Me.tsmShowCRC, Me.ToolStripSeparator19, Me.tsmMruSystemFiles, Me.ToolStripSeparator8, Me.tsmExit})
        Me.mnuFile.ForeColor = System.Drawing.Color.MidnightBlue
        Me.mnuFile.ImageTransparentColor = System.Drawing.Color.DimGray
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "File"
        '
        'mniLoadSystemFile
        '
        Me.mniLoadSystemFile.Name = "mniLoadSystemFile"
        Me.mniLoadSystemFile.Size = New System.Drawing.Size(232, 22)
        Me.mniLoadSystemFile.Text = "Load System File..."
        '
        'mniSaveWholeSystem
        '
        Me.mniSaveWholeSystem.Name = "mniSaveWholeSystem"
        Me.mniSaveWholeSystem.Size = New System.Drawing.Size(232, 22)
        Me.mniSaveWholeSystem.Text = "Save Whole System As..."
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(229, 6)
        '
        'tsmAppendCRC
        '
        Me.tsmAppendCRC.BackColor = System.Drawing.SystemColors.Control
        Me.tsmAppendCRC.CheckOnClick = True
        Me.tsmAppendCRC.Name = "tsmAppendCRC"
        Me.tsmAppendCRC.Size = New System.Drawing.Size(232, 22)
        Me.tsmAppendCRC.Text = "Append CRC and Time Stamp"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(229, 6)
        '
        'tsmGenerateMicFile
        '
        Me.tsmGenerateMicFile.BackColor = System.Drawing.SystemColors.Control
        Me.tsmGenerateMicFile.Name = "tsmGenerateMicFile"
        Me.tsmGenerateMicFile.Size = New System.Drawing.Size(232, 22)
        Me.tsmGenerateMicFile.Text = "Generate Programming File..."
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripSeparator6.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(229, 6)
        '
        'tsmSaveRegistersToNVM
        '
        Me.tsmSaveRegistersToNVM.BackColor = System.Drawing.SystemColors.Control
        Me.tsmSaveRegistersToNVM.Name = "tsmSaveRegistersToNVM"
        Me.tsmSaveRegistersToNVM.Size = New System.Drawing.Size(232, 22)
        Me.tsmSaveRegistersToNVM.Text = "Save Registers to NVM..."
        '
        'tsmRestoreRegistersFromNVM
        '
        Me.tsmRestoreRegistersFromNVM.BackColor = System.Drawing.SystemColors.Control
        Me.tsmRestoreRegistersFromNVM.Name = "tsmRestoreRegistersFromNVM"
        Me.tsmRestoreRegistersFromNVM.Size = New System.Drawing.Size(232, 22)
        Me.tsmRestoreRegistersFromNVM.Text = "Restore Registers from NVM"
        '
        'tsmShowCRC
        '
        Me.tsmShowCRC.BackColor = System.Drawing.SystemColors.Control
        Me.tsmShowCRC.Name = "tsmShowCRC"
        Me.tsmShowCRC.Size = New System.Drawing.Size(232, 22)
        Me.tsmShowCRC.Text = "Show OTP and Register CRC..."
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(229, 6)
        '
        'tsmMruSystemFiles
        '
        Me.tsmMruSystemFiles.BackColor = System.Drawing.SystemColors.Control
        Me.tsmMruSystemFiles.Name = "tsmMruSystemFiles"
        Me.tsmMruSystemFiles.Size = New System.Drawing.Size(232, 22)
        Me.tsmMruSystemFiles.Text = "Recent Used System Files..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripSeparator8.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(229, 6)
        '
        'tsmExit
        '
        Me.tsmExit.BackColor = System.Drawing.SystemColors.Control
        Me.tsmExit.Name = "tsmExit"
        Me.tsmExit.Size = New System.Drawing.Size(232, 22)
        Me.tsmExit.Text = "Exit"
        '
        'mnuDesignTool
        '
        Me.mnuDesignTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmPhaseFrequency, Me.tsmInputSettings, Me.tsmVoutSettings, Me.tsmCurrentSense, Me.tsmTempSettings, Me.tsmOnOffSettings, Me.tsmFeedbackLoop, Me.tsmNonlinearControl, Me.tsmCurrentBalance, Me.tsmPowerStateTransition, Me.tsmIntelSVID, Me.tsmAMDSVI2, Me.tsmNvidiaPWM, Me.tsmTelemetry, Me.tsmMultiFunction, Me.tsmMFRInfo, Me.tsmMISC, Me.tsmOverclocking, Me.tsmManualVIDControl, Me.ToolStripSeparator3, Me.tsmPMBus, Me.tsmPMBusConfiguration, Me.tsmCopyLoopAToLoopB, Me.tsmCopyLoopBtoLoopA, Me.ToolStripSeparator20, Me.tsmMalibuDesignWizard})
        Me.mnuDesignTool.Enabled = False
        Me.mnuDesignTool.ForeColor = System.Drawing.Color.MidnightBlue
        Me.mnuDesignTool.Name = "mnuDesignTool"
        Me.mnuDesignTool.Size = New System.Drawing.Size(86, 20)
        Me.mnuDesignTool.Text = "Design Tools"
        '
        'tsmPhaseFrequency
        '
        Me.tsmPhaseFrequency.CheckOnClick = True
        Me.tsmPhaseFrequency.Enabled = False
        Me.tsmPhaseFrequency.Image = CType(resources.GetObject("tsmPhaseFrequency.Image"), System.Drawing.Image)
        Me.tsmPhaseFrequency.Name = "tsmPhaseFrequency"
        Me.tsmPhaseFrequency.Size = New System.Drawing.Size(200, 22)
        Me.tsmPhaseFrequency.Text = "Phase && Frequency..."
        '
        'tsmInputSettings
        '
        Me.tsmInputSettings.Enabled = False
        Me.tsmInputSettings.Image = CType(resources.GetObject("tsmInputSettings.Image"), System.Drawing.Image)
        Me.tsmInputSettings.Name = "tsmInputSettings"
        Me.tsmInputSettings.Size = New System.Drawing.Size(200, 22)
        Me.tsmInputSettings.Text = "Input Settings..."
        '
        'tsmVoutSettings
        '
        Me.tsmVoutSettings.CheckOnClick = True
        Me.tsmVoutSettings.Enabled = False
        Me.tsmVoutSettings.Image = CType(resources.GetObject("tsmVoutSettings.Image"), System.Drawing.Image)
        Me.tsmVoutSettings.Name = "tsmVoutSettings"
        Me.tsmVoutSettings.Size = New System.Drawing.Size(200, 22)
        Me.tsmVoutSettings.Text = "Output Settings..."
        '
        'tsmCurrentSense
        '
        Me.tsmCurrentSense.CheckOnClick = True
        Me.tsmCurrentSense.Enabled = False
        Me.tsmCurrentSense.Image = CType(resources.GetObject("tsmCurrentSense.Image"), System.Drawing.Image)
        Me.tsmCurrentSense.Name = "tsmCurrentSense"
        Me.tsmCurrentSense.Size = New System.Drawing.Size(200, 22)
        Me.tsmCurrentSense.Text = "Current Sense..."
        '
        'tsmTempSettings
        '
        Me.tsmTempSettings.CheckOnClick = True
        Me.tsmTempSettings.Enabled = False
        Me.tsmTempSettings.Image = CType(resources.GetObject("tsmTempSettings.Image"), System.Drawing.Image)
        Me.tsmTempSettings.Name = "tsmTempSettings"
        Me.tsmTempSettings.Size = New System.Drawing.Size(200, 22)
        Me.tsmTempSettings.Text = "Temperature Settings..."
        '
        'tsmOnOffSettings
        '
        Me.tsmOnOffSettings.CheckOnClick = True
        Me.tsmOnOffSettings.Enabled = False
        Me.tsmOnOffSettings.Image = CType(resources.GetObject("tsmOnOffSettings.Image"), System.Drawing.Image)
        Me.tsmOnOffSettings.Name = "tsmOnOffSettings"
        Me.tsmOnOffSettings.Size = New System.Drawing.Size(200, 22)
        Me.tsmOnOffSettings.Text = "On/Off Settings"
        '
        'tsmFeedbackLoop
        '
        Me.tsmFeedbackLoop.Enabled = False
        Me.tsmFeedbackLoop.Image = CType(resources.GetObject("tsmFeedbackLoop.Image"), System.Drawing.Image)
        Me.tsmFeedbackLoop.Name = "tsmFeedbackLoop"
        Me.tsmFeedbackLoop.Size = New System.Drawing.Size(200, 22)
        Me.tsmFeedbackLoop.Text = "Feedback Loop..."
        '
        'tsmNonlinearControl
        '
        Me.tsmNonlinearControl.Enabled = False
        Me.tsmNonlinearControl.Image = CType(resources.GetObject("tsmNonlinearControl.Image"), System.Drawing.Image)
        Me.tsmNonlinearControl.Name = "tsmNonlinearControl"
        Me.tsmNonlinearControl.Size = New System.Drawing.Size(200, 22)
        Me.tsmNonlinearControl.Text = "Non-Linear Control..."
        '
        'tsmCurrentBalance
        '
        Me.tsmCurrentBalance.Enabled = False
        Me.tsmCurrentBalance.Image = CType(resources.GetObject("tsmCurrentBalance.Image"), System.Drawing.Image)
        Me.tsmCurrentBalance.Name = "tsmCurrentBalance"
        Me.tsmCurrentBalance.Size = New System.Drawing.Size(200, 22)
        Me.tsmCurrentBalance.Text = "Current Balance"
        '
        'tsmPowerStateTransition
        '
        Me.tsmPowerStateTransition.Enabled = False
        Me.tsmPowerStateTransition.Image = CType(resources.GetObject("tsmPowerStateTransition.Image"), System.Drawing.Image)
        Me.tsmPowerStateTransition.Name = "tsmPowerStateTransition"
        Me.tsmPowerStateTransition.Size = New System.Drawing.Size(200, 22)
        Me.tsmPowerStateTransition.Text = "Power State Transition..."
        '
        'tsmIntelSVID
        '
        Me.tsmIntelSVID.Enabled = False
        Me.tsmIntelSVID.Image = CType(resources.GetObject("tsmIntelSVID.Image"), System.Drawing.Image)
        Me.tsmIntelSVID.Name = "tsmIntelSVID"
        Me.tsmIntelSVID.Size = New System.Drawing.Size(200, 22)
        Me.tsmIntelSVID.Text = "Intel SVID..."
        '
        'tsmAMDSVI2
        '
        Me.tsmAMDSVI2.Enabled = False
        Me.tsmAMDSVI2.Name = "tsmAMDSVI2"
        Me.tsmAMDSVI2.Size = New System.Drawing.Size(200, 22)
        Me.tsmAMDSVI2.Text = "LANLETRA SVI2..."
        '
        'tsmNvidiaPWM
        '
        Me.tsmNvidiaPWM.Enabled = False
        Me.tsmNvidiaPWM.Name = "tsmNvidiaPWM"
        Me.tsmNvidiaPWM.Size = New System.Drawing.Size(200, 22)
        Me.tsmNvidiaPWM.Text = "nVidia PWM..."
        '
        'tsmTelemetry
        '
        Me.tsmTelemetry.Enabled = False
        Me.tsmTelemetry.Image = CType(resources.GetObject("tsmTelemetry.Image"), System.Drawing.Image)
        Me.tsmTelemetry.Name = "tsmTelemetry"
        Me.tsmTelemetry.Size = New System.Drawing.Size(200, 22)
        Me.tsmTelemetry.Text = "Telemetry..."
        '
        'tsmMultiFunction
        '
        Me.tsmMultiFunction.Enabled = False
        Me.tsmMultiFunction.Image = CType(resources.GetObject("tsmMultiFunction.Image"), System.Drawing.Image)
        Me.tsmMultiFunction.Name = "tsmMultiFunction"
        Me.tsmMultiFunction.Size = New System.Drawing.Size(200, 22)
        Me.tsmMultiFunction.Text = "Multi-Function..."
        '
        'tsmMFRInfo
        '
        Me.tsmMFRInfo.Enabled = False
        Me.tsmMFRInfo.Name = "tsmMFRInfo"
        Me.tsmMFRInfo.Size = New System.Drawing.Size(200, 22)
        Me.tsmMFRInfo.Text = "Manufacturer Info..."
        '
        'tsmMISC
        '
        Me.tsmMISC.Enabled = False
        Me.tsmMISC.Name = "tsmMISC"
        Me.tsmMISC.Size = New System.Drawing.Size(200, 22)
        Me.tsmMISC.Text = "MISC..."
        '
        'tsmOverclocking
        '
        Me.tsmOverclocking.Enabled = False
        Me.tsmOverclocking.Name = "tsmOverclocking"
        Me.tsmOverclocking.Size = New System.Drawing.Size(200, 22)
        Me.tsmOverclocking.Text = "Overclocking..."
        '
        'tsmManualVIDControl
        '
        Me.tsmManualVIDControl.Enabled = False
        Me.tsmManualVIDControl.Name = "tsmManualVIDControl"
        Me.tsmManualVIDControl.Size = New System.Drawing.Size(200, 22)
        Me.tsmManualVIDControl.Text = "Manual VID Control"
        Me.tsmManualVIDControl.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(197, 6)
        '
        'tsmPMBus
        '
        Me.tsmPMBus.Enabled = False
        Me.tsmPMBus.Name = "tsmPMBus"
        Me.tsmPMBus.Size = New System.Drawing.Size(200, 22)
        Me.tsmPMBus.Text = "PMBus Commands"
        '
        'tsmPMBusConfiguration
        '
        Me.tsmPMBusConfiguration.Enabled = False
        Me.tsmPMBusConfiguration.Name = "tsmPMBusConfiguration"
        Me.tsmPMBusConfiguration.Size = New System.Drawing.Size(200, 22)
        Me.tsmPMBusConfiguration.Text = "PMBus Configuration"
        '
        'tsmCopyLoopAToLoopB
        '
        Me.tsmCopyLoopAToLoopB.Name = "tsmCopyLoopAToLoopB"
        Me.tsmCopyLoopAToLoopB.Size = New System.Drawing.Size(200, 22)
        Me.tsmCopyLoopAToLoopB.Text = "Copy Loop A to Loop B"
        '
        'tsmCopyLoopBtoLoopA
        '
        Me.tsmCopyLoopBtoLoopA.Name = "tsmCopyLoopBtoLoopA"
        Me.tsmCopyLoopBtoLoopA.Size = New System.Drawing.Size(200, 22)
        Me.tsmCopyLoopBtoLoopA.Text = "Copy Loop B to Loop A"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(197, 6)
        '
        'tsmMalibuDesignWizard
        '
        Me.tsmMalibuDesignWizard.Enabled = False
        Me.tsmMalibuDesignWizard.Name = "tsmMalibuDesignWizard"
        Me.tsmMalibuDesignWizard.Size = New System.Drawing.Size(200, 22)
        Me.tsmMalibuDesignWizard.Text = "Malibu Design Wizard"
        Me.tsmMalibuDesignWizard.Visible = False
        '
        'mnuI2CBus
        '
        Me.mnuI2CBus.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmScanAddress, Me.ToolStripSeparator4, Me.tsmForceI2cPMBusOk, Me.tsmAutoDetectFullRange, Me.tsmUse8BitAddress, Me.tsmEnableTelemetryUpdate, Me.tsmI2cSniffer})
        Me.mnuI2CBus.ForeColor = System.Drawing.Color.MidnightBlue
        Me.mnuI2CBus.Name = "mnuI2CBus"
        Me.mnuI2CBus.Size = New System.Drawing.Size(56, 20)
        Me.mnuI2CBus.Text = "i2c Bus"
        '
        'tsmScanAddress
        '
        Me.tsmScanAddress.BackColor = System.Drawing.SystemColors.Control
        Me.tsmScanAddress.Name = "tsmScanAddress"
        Me.tsmScanAddress.Size = New System.Drawing.Size(220, 22)
        Me.tsmScanAddress.Text = "i2c Address Scanner..."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(217, 6)
        '
        'tsmForceI2cPMBusOk
        '
        Me.tsmForceI2cPMBusOk.CheckOnClick = True
        Me.tsmForceI2cPMBusOk.Name = "tsmForceI2cPMBusOk"
        Me.tsmForceI2cPMBusOk.Size = New System.Drawing.Size(220, 22)
        Me.tsmForceI2cPMBusOk.Text = "Force i2c/PMBus OK"
        '
        'tsmAutoDetectFullRange
        '
        Me.tsmAutoDetectFullRange.Checked = True
        Me.tsmAutoDetectFullRange.CheckOnClick = True
        Me.tsmAutoDetectFullRange.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmAutoDetectFullRange.Name = "tsmAutoDetectFullRange"
        Me.tsmAutoDetectFullRange.Size = New System.Drawing.Size(220, 22)
        Me.tsmAutoDetectFullRange.Text = "Auto Detect Address 0 - 127"
        '
        'tsmUse8BitAddress
        '
        Me.tsmUse8BitAddress.Checked = True
        Me.tsmUse8BitAddress.CheckOnClick = True
        Me.tsmUse8BitAddress.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmUse8BitAddress.Name = "tsmUse8BitAddress"
        Me.tsmUse8BitAddress.Size = New System.Drawing.Size(220, 22)
        Me.tsmUse8BitAddress.Text = "Use 8-bit i2c Address"
        '
        'tsmEnableTelemetryUpdate
        '
        Me.tsmEnableTelemetryUpdate.Checked = True
        Me.tsmEnableTelemetryUpdate.CheckOnClick = True
        Me.tsmEnableTelemetryUpdate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmEnableTelemetryUpdate.Name = "tsmEnableTelemetryUpdate"
        Me.tsmEnableTelemetryUpdate.Size = New System.Drawing.Size(220, 22)
        Me.tsmEnableTelemetryUpdate.Text = "Enable Telemetry Update"
        '
        'tsmI2cSniffer
        '
        Me.tsmI2cSniffer.CheckOnClick = True
        Me.tsmI2cSniffer.Name = "tsmI2cSniffer"
        Me.tsmI2cSniffer.Size = New System.Drawing.Size(220, 22)
        Me.tsmI2cSniffer.Text = "i2c Sniffer..."
        Me.tsmI2cSniffer.Visible = False
        '
        'mnuEngineering
        '
        Me.mnuEngineering.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmEngineering, Me.ToolStripSeparator15, Me.tsmSetTrimPassword, Me.tsmSetNvmPassword, Me.tsmSetRegPassword, Me.ToolStripSeparator12, Me.tsmResolveI2cAddress, Me.tsmI2cDebugger, Me.ToolStripSeparator17, Me.tsmCurrentSenseEstimator, Me.tsmSonySequoiaSummary})
        Me.mnuEngineering.ForeColor = System.Drawing.Color.MidnightBlue
        Me.mnuEngineering.Name = "mnuEngineering"
        Me.mnuEngineering.Size = New System.Drawing.Size(82, 20)
        Me.mnuEngineering.Text = "Engineering"
        Me.mnuEngineering.Visible = False
        '
        'tsmEngineering
        '
        Me.tsmEngineering.Name = "tsmEngineering"
        Me.tsmEngineering.Size = New System.Drawing.Size(254, 22)
        Me.tsmEngineering.Text = "Engineering"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(251, 6)
        '
        'tsmSetTrimPassword
        '
        Me.tsmSetTrimPassword.Name = "tsmSetTrimPassword"
        Me.tsmSetTrimPassword.Size = New System.Drawing.Size(254, 22)
        Me.tsmSetTrimPassword.Text = "Set Trim Password"
        '
        'tsmSetNvmPassword
        '
        Me.tsmSetNvmPassword.Name = "tsmSetNvmPassword"
        Me.tsmSetNvmPassword.Size = New System.Drawing.Size(254, 22)
        Me.tsmSetNvmPassword.Text = "Set NVM Password"
        '
        'tsmSetRegPassword
        '
        Me.tsmSetRegPassword.Name = "tsmSetRegPassword"
        Me.tsmSetRegPassword.Size = New System.Drawing.Size(254, 22)
        Me.tsmSetRegPassword.Text = "Set Reg Password"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(251, 6)
        '
        'tsmResolveI2cAddress
        '
        Me.tsmResolveI2cAddress.CheckOnClick = True
        Me.tsmResolveI2cAddress.Name = "tsmResolveI2cAddress"
        Me.tsmResolveI2cAddress.Size = New System.Drawing.Size(254, 22)
        Me.tsmResolveI2cAddress.Text = "Resolve i2c Address Automatically"
        Me.tsmResolveI2cAddress.Visible = False
        '
        'tsmI2cDebugger
        '
        Me.tsmI2cDebugger.Name = "tsmI2cDebugger"
        Me.tsmI2cDebugger.Size = New System.Drawing.Size(254, 22)
        Me.tsmI2cDebugger.Text = "i2c Debugger"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(251, 6)
        '
        'tsmCurrentSenseEstimator
        '
        Me.tsmCurrentSenseEstimator.Name = "tsmCurrentSenseEstimator"
        Me.tsmCurrentSenseEstimator.Size = New System.Drawing.Size(254, 22)
        Me.tsmCurrentSenseEstimator.Text = "Current Sense Estimator..."
        '
        'tsmSonySequoiaSummary
        '
        Me.tsmSonySequoiaSummary.Name = "tsmSonySequoiaSummary"
        Me.tsmSonySequoiaSummary.Size = New System.Drawing.Size(254, 22)
        Me.tsmSonySequoiaSummary.Text = "Sony Sequoia Summary"
        '
        'mnuEmulators
        '
        Me.mnuEmulators.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSvi2Emulator, Me.tsmPwmEmulator, Me.tsmSvidEmulator, Me.tsmHighSpeedI2cMaster, Me.tsmSvi3Emulator})
        Me.mnuEmulators.ForeColor = System.Drawing.Color.MidnightBlue
        Me.mnuEmulators.Name = "mnuEmulators"
        Me.mnuEmulators.Size = New System.Drawing.Size(72, 20)
        Me.mnuEmulators.Text = "Emulators"
        '
        'tsmSvi2Emulator
        '
        Me.tsmSvi2Emulator.Name = "tsmSvi2Emulator"
        Me.tsmSvi2Emulator.Size = New System.Drawing.Size(192, 22)
        Me.tsmSvi2Emulator.Text = "LANLETRA SVI2 Emulator"
        Me.tsmSvi2Emulator.Visible = False
        '
        'tsmPwmEmulator
        '
        Me.tsmPwmEmulator.Name = "tsmPwmEmulator"
        Me.tsmPwmEmulator.Size = New System.Drawing.Size(192, 22)
        Me.tsmPwmEmulator.Text = "nVidia PWM Emulator"
        Me.tsmPwmEmulator.Visible = False
        '
        'tsmSvidEmulator
        '
        Me.tsmSvidEmulator.Name = "tsmSvidEmulator"
        Me.tsmSvidEmulator.Size = New System.Drawing.Size(192, 22)
        Me.tsmSvidEmulator.Text = "Intel SVID Emulator"
        Me.tsmSvidEmulator.Visible = False
        '
        'tsmHighSpeedI2cMaster
        '
        Me.tsmHighSpeedI2cMaster.Name = "tsmHighSpeedI2cMaster"
        Me.tsmHighSpeedI2cMaster.Size = New System.Drawing.Size(192, 22)
        Me.tsmHighSpeedI2cMaster.Text = "High Speed i2c Master"
        Me.tsmHighSpeedI2cMaster.Visible = False
        '
        'tsmSvi3Emulator
        '
        Me.tsmSvi3Emulator.Name = "tsmSvi3Emulator"
        Me.tsmSvi3Emulator.Size = New System.Drawing.Size(192, 22)
        Me.tsmSvi3Emulator.Text = "LANLETRA SVI3 Emulator"
        Me.tsmSvi3Emulator.Visible = False
        '
        'mnuCustomers
        '
        Me.mnuCustomers.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmBriveria, Me.tsmBriveriaRegisterTable, Me.tsmNorrano, Me.tsmIntelVR14, Me.tsmTorritix, Me.tsmOracle, Me.ToolStripSeparator9, Me.tsmSonyRegisterTable})
        Me.mnuCustomers.Name = "mnuCustomers"
        Me.mnuCustomers.Size = New System.Drawing.Size(76, 20)
        Me.mnuCustomers.Text = "Customers"
        '
        'tsmBriveria
        '
        Me.tsmBriveria.Name = "tsmBriveria"
        Me.tsmBriveria.Size = New System.Drawing.Size(176, 22)
        Me.tsmBriveria.Text = "Briveria Only GUI"
        Me.tsmBriveria.Visible = False
        '
        'tsmBriveriaRegisterTable
        '
        Me.tsmBriveriaRegisterTable.Name = "tsmBriveriaRegisterTable"
        Me.tsmBriveriaRegisterTable.Size = New System.Drawing.Size(176, 22)
        Me.tsmBriveriaRegisterTable.Text = "Briveria Register Table"
        Me.tsmBriveriaRegisterTable.Visible = False
        '
        'tsmNorrano
        '
        Me.tsmNorrano.Name = "tsmNorrano"
        Me.tsmNorrano.Size = New System.Drawing.Size(176, 22)
        Me.tsmNorrano.Text = "Norrano Only GUI"
        Me.tsmNorrano.Visible = False
        '
        'tsmIntelVR14
        '
        Me.tsmIntelVR14.Name = "tsmIntelVR14"
        Me.tsmIntelVR14.Size = New System.Drawing.Size(176, 22)
        Me.tsmIntelVR14.Text = "Intel VR14"
        Me.tsmIntelVR14.Visible = False
        '
        'tsmTorritix
        '
        Me.tsmTorritix.Name = "tsmTorritix"
        Me.tsmTorritix.Size = New System.Drawing.Size(176, 22)
        Me.tsmTorritix.Text = "Torritix Only GUI"
        Me.tsmTorritix.Visible = False
        '
        'tsmOracle
        '
        Me.tsmOracle.Name = "tsmOracle"
        Me.tsmOracle.Size = New System.Drawing.Size(176, 22)
        Me.tsmOracle.Text = "Oracle"
        Me.tsmOracle.Visible = False
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(173, 6)
        '
        'tsmSonyRegisterTable
        '
        Me.tsmSonyRegisterTable.Name = "tsmSonyRegisterTable"
        Me.tsmSonyRegisterTable.Size = New System.Drawing.Size(176, 22)
        Me.tsmSonyRegisterTable.Text = "Sony Register Table"
        Me.tsmSonyRegisterTable.Visible = False
        '
        'mnuMalibu
        '
        Me.mnuMalibu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmTrimPatch})
        Me.mnuMalibu.Name = "mnuMalibu"
        Me.mnuMalibu.Size = New System.Drawing.Size(56, 20)
        Me.mnuMalibu.Text = "Malibu"
        Me.mnuMalibu.Visible = False
        '
        'tsmTrimPatch
        '
        Me.tsmTrimPatch.Name = "tsmTrimPatch"
        Me.tsmTrimPatch.Size = New System.Drawing.Size(174, 22)
        Me.tsmTrimPatch.Text = "Patch cot_ton_trim"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmCustomerLogin, Me.tsmPelrebexUserLogin, Me.tsmFirmwareUpdate, Me.ToolStripSeparator2, Me.tsmActivateLicense, Me.ToolStripSeparator5, Me.tsmPowerClientHelp})
        Me.mnuHelp.ForeColor = System.Drawing.Color.MidnightBlue
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "Help"
        '
        'tsmCustomerLogin
        '
        Me.tsmCustomerLogin.Name = "tsmCustomerLogin"
        Me.tsmCustomerLogin.Size = New System.Drawing.Size(186, 22)
        Me.tsmCustomerLogin.Text = "Customer Login..."
        '
        'tsmPelrebexUserLogin
        '
        Me.tsmPelrebexUserLogin.Name = "tsmPelrebexUserLogin"
        Me.tsmPelrebexUserLogin.Size = New System.Drawing.Size(186, 22)
        Me.tsmPelrebexUserLogin.Text = "Pelrebex User Login..."
        '
        'tsmFirmwareUpdate
        '
        Me.tsmFirmwareUpdate.Name = "tsmFirmwareUpdate"
        Me.tsmFirmwareUpdate.Size = New System.Drawing.Size(186, 22)
        Me.tsmFirmwareUpdate.Text = "Dongle Update..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(183, 6)
        '
        'tsmActivateLicense
        '
        Me.tsmActivateLicense.Name = "tsmActivateLicense"
        Me.tsmActivateLicense.Size = New System.Drawing.Size(186, 22)
        Me.tsmActivateLicense.Text = "Activate License"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(183, 6)
        '
        'tsmPowerClientHelp
        '
        Me.tsmPowerClientHelp.Name = "tsmPowerClientHelp"
        Me.tsmPowerClientHelp.Size = New System.Drawing.Size(186, 22)
        Me.tsmPowerClientHelp.Text = "PowerClient Help"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAutoPopulate, Me.tsbNewDesign, Me.tsbSummary, Me.tsbLinearFormat, Me.tsbRegisterTable, Me.tsbInputSettings, Me.tsbOnOffSettings, Me.tsbPhaseFrequency, Me.tsbTempSettings, Me.tsbCurrentSense, Me.tsbFeedbackLoop, Me.tsbNonlinearControl, Me.tsbVoutSettings, Me.tsbTelemetry, Me.tsbIntelSVID, Me.tsbPowerStateTransition, Me.tsbConfigComparator})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(696, 40)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbAutoPopulate
        '
        Me.tsbAutoPopulate.AutoSize = False
        Me.tsbAutoPopulate.BackColor = System.Drawing.Color.Transparent
        Me.tsbAutoPopulate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAutoPopulate.Font = New System.Drawing.Font("Arial Narrow", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbAutoPopulate.Image = CType(resources.GetObject("tsbAutoPopulate.Image"), System.Drawing.Image)
        Me.tsbAutoPopulate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbAutoPopulate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAutoPopulate.Name = "tsbAutoPopulate"
        Me.tsbAutoPopulate.Size = New System.Drawing.Size(37, 37)
        Me.tsbAutoPopulate.Text = "D"
        Me.tsbAutoPopulate.ToolTipText = "Auto Populate Devices"
        '
        'tsbNewDesign
        '
        Me.tsbNewDesign.AutoSize = False
        Me.tsbNewDesign.BackColor = System.Drawing.Color.Transparent
        Me.tsbNewDesign.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsbNewDesign.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNewDesign.Font = New System.Drawing.Font("Arial Narrow", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbNewDesign.Image = CType(resources.GetObject("tsbNewDesign.Image"), System.Drawing.Image)
        Me.tsbNewDesign.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbNewDesign.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNewDesign.Name = "tsbNewDesign"
        Me.tsbNewDesign.Size = New System.Drawing.Size(37, 37)
        Me.tsbNewDesign.Text = "D"
        Me.tsbNewDesign.ToolTipText = "New Design"
        '
        'tsbSummary
        '
        Me.tsbSummary.AutoSize = False
        Me.tsbSummary.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.tsbSummary.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.tsbSummary.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSummary.Image = My.Resources.Resources.summary3
        Me.tsbSummary.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSummary.Name = "tsbSummary"
        Me.tsbSummary.Size = New System.Drawing.Size(37, 37)
        Me.tsbSummary.Text = "Configuration Summary"
        '
        'tsbLinearFormat
        '
        Me.tsbLinearFormat.AutoSize = False
        Me.tsbLinearFormat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbLinearFormat.Image = My.Resources.Resources.LinearFormat
        Me.tsbLinearFormat.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbLinearFormat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLinearFormat.Name = "tsbLinearFormat"
        Me.tsbLinearFormat.Size = New System.Drawing.Size(37, 37)
        Me.tsbLinearFormat.Text = "ToolStripButton1"
        Me.tsbLinearFormat.ToolTipText = "Linear format calculator"
        '
        'tsbRegisterTable
        '
        Me.tsbRegisterTable.AutoSize = False
        Me.tsbRegisterTable.BackColor = System.Drawing.Color.Transparent
        Me.tsbRegisterTable.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRegisterTable.Enabled = False
        Me.tsbRegisterTable.Font = New System.Drawing.Font("Arial Narrow", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbRegisterTable.Image = CType(resources.GetObject("tsbRegisterTable.Image"), System.Drawing.Image)
        Me.tsbRegisterTable.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbRegisterTable.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRegisterTable.Name = "tsbRegisterTable"
        Me.tsbRegisterTable.Size = New System.Drawing.Size(37, 37)
        Me.tsbRegisterTable.Text = "RegisterTable"
        Me.tsbRegisterTable.ToolTipText = "Register Map"
        Me.tsbRegisterTable.Visible = False
        '
        'tsbInputSettings
        '
        Me.tsbInputSettings.AutoSize = False
        Me.tsbInputSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbInputSettings.Enabled = False
        Me.tsbInputSettings.Image = CType(resources.GetObject("tsbInputSettings.Image"), System.Drawing.Image)
        Me.tsbInputSettings.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbInputSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbInputSettings.Name = "tsbInputSettings"
        Me.tsbInputSettings.Size = New System.Drawing.Size(37, 37)
        Me.tsbInputSettings.Text = "ToolStripButton1"
        Me.tsbInputSettings.ToolTipText = "Input Settings"
        '
        'tsbOnOffSettings
        '
        Me.tsbOnOffSettings.AutoSize = False
        Me.tsbOnOffSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbOnOffSettings.Enabled = False
        Me.tsbOnOffSettings.Image = My.Resources.Resources.GroupTiming32x8
        Me.tsbOnOffSettings.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbOnOffSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOnOffSettings.Name = "tsbOnOffSettings"
        Me.tsbOnOffSettings.Size = New System.Drawing.Size(37, 37)
        Me.tsbOnOffSettings.Text = "ToolStripButton1"
        Me.tsbOnOffSettings.ToolTipText = "On Off Settings"
        '
        'tsbPhaseFrequency
        '
        Me.tsbPhaseFrequency.AutoSize = False
        Me.tsbPhaseFrequency.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPhaseFrequency.Enabled = False
        Me.tsbPhaseFrequency.Image = CType(resources.GetObject("tsbPhaseFrequency.Image"), System.Drawing.Image)
        Me.tsbPhaseFrequency.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbPhaseFrequency.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPhaseFrequency.Name = "tsbPhaseFrequency"
        Me.tsbPhaseFrequency.Size = New System.Drawing.Size(37, 37)
        Me.tsbPhaseFrequency.Text = "ToolStripButton1"
        Me.tsbPhaseFrequency.ToolTipText = "Phase & Frequency"
        '
        'tsbTempSettings
        '
        Me.tsbTempSettings.AutoSize = False
        Me.tsbTempSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbTempSettings.Enabled = False
        Me.tsbTempSettings.Image = CType(resources.GetObject("tsbTempSettings.Image"), System.Drawing.Image)
        Me.tsbTempSettings.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbTempSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbTempSettings.Name = "tsbTempSettings"
        Me.tsbTempSettings.Size = New System.Drawing.Size(37, 37)
        Me.tsbTempSettings.Text = "ToolStripButton1"
        Me.tsbTempSettings.ToolTipText = "Temperature Settings"
        '
        'tsbCurrentSense
        '
        Me.tsbCurrentSense.AutoSize = False
        Me.tsbCurrentSense.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCurrentSense.Enabled = False
        Me.tsbCurrentSense.Image = CType(resources.GetObject("tsbCurrentSense.Image"), System.Drawing.Image)
        Me.tsbCurrentSense.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbCurrentSense.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCurrentSense.Name = "tsbCurrentSense"
        Me.tsbCurrentSense.Size = New System.Drawing.Size(37, 37)
        Me.tsbCurrentSense.Text = "ToolStripButton1"
        Me.tsbCurrentSense.ToolTipText = "Current Sense"
        '
        'tsbFeedbackLoop
        '
        Me.tsbFeedbackLoop.AutoSize = False
        Me.tsbFeedbackLoop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbFeedbackLoop.Enabled = False
        Me.tsbFeedbackLoop.Image = CType(resources.GetObject("tsbFeedbackLoop.Image"), System.Drawing.Image)
        Me.tsbFeedbackLoop.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbFeedbackLoop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFeedbackLoop.Name = "tsbFeedbackLoop"
        Me.tsbFeedbackLoop.Size = New System.Drawing.Size(37, 37)
        Me.tsbFeedbackLoop.Text = "ToolStripButton1"
        Me.tsbFeedbackLoop.ToolTipText = "Feedback Loop"
        '
        'tsbNonlinearControl
        '
        Me.tsbNonlinearControl.AutoSize = False
        Me.tsbNonlinearControl.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNonlinearControl.Enabled = False
        Me.tsbNonlinearControl.Image = CType(resources.GetObject("tsbNonlinearControl.Image"), System.Drawing.Image)
        Me.tsbNonlinearControl.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbNonlinearControl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNonlinearControl.Name = "tsbNonlinearControl"
        Me.tsbNonlinearControl.Size = New System.Drawing.Size(37, 37)
        Me.tsbNonlinearControl.Text = "ToolStripButton1"
        Me.tsbNonlinearControl.ToolTipText = "Non-Linear Control"
        '
        'tsbVoutSettings
        '
        Me.tsbVoutSettings.AutoSize = False
        Me.tsbVoutSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbVoutSettings.Enabled = False
        Me.tsbVoutSettings.Image = CType(resources.GetObject("tsbVoutSettings.Image"), System.Drawing.Image)
        Me.tsbVoutSettings.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbVoutSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbVoutSettings.Name = "tsbVoutSettings"
        Me.tsbVoutSettings.Size = New System.Drawing.Size(37, 37)
        Me.tsbVoutSettings.Text = "ToolStripButton1"
        Me.tsbVoutSettings.ToolTipText = "Vout Settings"
        '
        'tsbTelemetry
        '
        Me.tsbTelemetry.AutoSize = False
        Me.tsbTelemetry.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbTelemetry.Enabled = False
        Me.tsbTelemetry.Image = CType(resources.GetObject("tsbTelemetry.Image"), System.Drawing.Image)
        Me.tsbTelemetry.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbTelemetry.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbTelemetry.Name = "tsbTelemetry"
        Me.tsbTelemetry.Size = New System.Drawing.Size(37, 37)
        Me.tsbTelemetry.Text = "ToolStripButton1"
        Me.tsbTelemetry.ToolTipText = "Telemetry"
        '
        'tsbIntelSVID
        '
        Me.tsbIntelSVID.AutoSize = False
        Me.tsbIntelSVID.BackColor = System.Drawing.Color.Transparent
        Me.tsbIntelSVID.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbIntelSVID.Enabled = False
        Me.tsbIntelSVID.Font = New System.Drawing.Font("Arial Narrow", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbIntelSVID.Image = CType(resources.GetObject("tsbIntelSVID.Image"), System.Drawing.Image)
        Me.tsbIntelSVID.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbIntelSVID.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.tsbIntelSVID.Name = "tsbIntelSVID"
        Me.tsbIntelSVID.Size = New System.Drawing.Size(37, 37)
        Me.tsbIntelSVID.ToolTipText = "SVID"
        '
        'tsbPowerStateTransition
        '
        Me.tsbPowerStateTransition.AutoSize = False
        Me.tsbPowerStateTransition.BackColor = System.Drawing.Color.Transparent
        Me.tsbPowerStateTransition.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPowerStateTransition.Enabled = False
        Me.tsbPowerStateTransition.Font = New System.Drawing.Font("Arial Narrow", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbPowerStateTransition.Image = CType(resources.GetObject("tsbPowerStateTransition.Image"), System.Drawing.Image)
        Me.tsbPowerStateTransition.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbPowerStateTransition.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPowerStateTransition.Name = "tsbPowerStateTransition"
        Me.tsbPowerStateTransition.Size = New System.Drawing.Size(37, 37)
        Me.tsbPowerStateTransition.Text = "D"
        Me.tsbPowerStateTransition.ToolTipText = "Power State Transition"
        '
        'tsbConfigComparator
        '
        Me.tsbConfigComparator.AutoSize = False
        Me.tsbConfigComparator.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.tsbConfigComparator.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbConfigComparator.Image = CType(resources.GetObject("tsbConfigComparator.Image"), System.Drawing.Image)
        Me.tsbConfigComparator.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.tsbConfigComparator.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbConfigComparator.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbConfigComparator.Name = "tsbConfigComparator"
        Me.tsbConfigComparator.Size = New System.Drawing.Size(37, 37)
        Me.tsbConfigComparator.Text = "Configuration Comparator"
        '
        'trvDeviceMgr
        '
        Me.trvDeviceMgr.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.trvDeviceMgr.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trvDeviceMgr.Location = New System.Drawing.Point(2, 65)
        Me.trvDeviceMgr.Name = "trvDeviceMgr"
        Me.trvDeviceMgr.ShowNodeToolTips = True
        Me.trvDeviceMgr.ShowRootLines = False
        Me.trvDeviceMgr.Size = New System.Drawing.Size(694, 428)
        Me.trvDeviceMgr.TabIndex = 0
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'tssUSB
        '
        Me.tssUSB.AutoSize = False
        Me.tssUSB.BackColor = System.Drawing.Color.Transparent
        Me.tssUSB.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssUSB.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tssUSB.Image = CType(resources.GetObject("tssUSB.Image"), System.Drawing.Image)
        Me.tssUSB.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tssUSB.Margin = New System.Windows.Forms.Padding(0)
        Me.tssUSB.Name = "tssUSB"
        Me.tssUSB.Size = New System.Drawing.Size(35, 22)
        '
        'tssHardware
        '
        Me.tssHardware.AutoSize = False
        Me.tssHardware.BackColor = System.Drawing.SystemColors.Control
        Me.tssHardware.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssHardware.Margin = New System.Windows.Forms.Padding(0)
        Me.tssHardware.Name = "tssHardware"
        Me.tssHardware.Size = New System.Drawing.Size(85, 22)
        Me.tssHardware.Text = "USBxxx v00.00"
        '
        'tss8BitAddress
        '
        Me.tss8BitAddress.AutoSize = False
        Me.tss8BitAddress.BackColor = System.Drawing.SystemColors.Control
        Me.tss8BitAddress.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tss8BitAddress.Margin = New System.Windows.Forms.Padding(0)
        Me.tss8BitAddress.Name = "tss8BitAddress"
        Me.tss8BitAddress.Size = New System.Drawing.Size(40, 22)
        Me.tss8BitAddress.Text = "8-Bit"
        '
        'tssI2cSpeed
        '
        Me.tssI2cSpeed.AutoSize = False
        Me.tssI2cSpeed.BackColor = System.Drawing.SystemColors.Control
        Me.tssI2cSpeed.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssI2cSpeed.Margin = New System.Windows.Forms.Padding(0)
        Me.tssI2cSpeed.Name = "tssI2cSpeed"
        Me.tssI2cSpeed.Size = New System.Drawing.Size(60, 22)
        Me.tssI2cSpeed.Text = "100 KHz"
        '
        'tssLicenseDay
        '
        Me.tssLicenseDay.AutoSize = False
        Me.tssLicenseDay.BackColor = System.Drawing.SystemColors.Control
        Me.tssLicenseDay.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssLicenseDay.Margin = New System.Windows.Forms.Padding(0)
        Me.tssLicenseDay.Name = "tssLicenseDay"
        Me.tssLicenseDay.Size = New System.Drawing.Size(55, 22)
        Me.tssLicenseDay.Text = "365 Days"
        '
        'tssMessage
        '
        Me.tssMessage.AutoSize = False
        Me.tssMessage.BackColor = System.Drawing.SystemColors.Control
        Me.tssMessage.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssMessage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tssMessage.Margin = New System.Windows.Forms.Padding(0)
        Me.tssMessage.Name = "tssMessage"
        Me.tssMessage.Size = New System.Drawing.Size(230, 22)
        Me.tssMessage.Spring = True
        Me.tssMessage.Text = "Ready"
        Me.tssMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.White
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssUSB, Me.tssHardware, Me.tssBusVoltage, Me.tssEnable, Me.tss8BitAddress, Me.tssI2cSpeed, Me.tssTelemetry, Me.tssOnline, Me.tssLicenseDay, Me.tssMessage})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 496)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(2, 0, 14, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(696, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 6
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssBusVoltage
        '
        Me.tssBusVoltage.AutoSize = False
        Me.tssBusVoltage.BackColor = System.Drawing.SystemColors.Control
        Me.tssBusVoltage.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssBusVoltage.Margin = New System.Windows.Forms.Padding(0)
        Me.tssBusVoltage.Name = "tssBusVoltage"
        Me.tssBusVoltage.Size = New System.Drawing.Size(30, 22)
        Me.tssBusVoltage.Text = "0.0V"
        '
        'tssEnable
        '
        Me.tssEnable.AutoSize = False
        Me.tssEnable.BackColor = System.Drawing.SystemColors.Control
        Me.tssEnable.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssEnable.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tssEnable.ForeColor = System.Drawing.Color.Blue
        Me.tssEnable.Margin = New System.Windows.Forms.Padding(0)
        Me.tssEnable.Name = "tssEnable"
        Me.tssEnable.Size = New System.Drawing.Size(35, 22)
        '
        'tssTelemetry
        '
        Me.tssTelemetry.AutoSize = False
        Me.tssTelemetry.BackColor = System.Drawing.SystemColors.Control
        Me.tssTelemetry.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssTelemetry.ForeColor = System.Drawing.Color.Blue
        Me.tssTelemetry.Margin = New System.Windows.Forms.Padding(0)
        Me.tssTelemetry.Name = "tssTelemetry"
        Me.tssTelemetry.Size = New System.Drawing.Size(60, 22)
        Me.tssTelemetry.Text = "Telem On"
        '
        'tssOnline
        '
        Me.tssOnline.AutoSize = False
        Me.tssOnline.BackColor = System.Drawing.Color.White
        Me.tssOnline.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.tssOnline.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tssOnline.ForeColor = System.Drawing.Color.Blue
        Me.tssOnline.Margin = New System.Windows.Forms.Padding(0)
        Me.tssOnline.Name = "tssOnline"
        Me.tssOnline.Size = New System.Drawing.Size(50, 22)
        Me.tssOnline.Text = "Online"
        '
        'tsmDeleteDevice
        '
        Me.tsmDeleteDevice.Image = CType(resources.GetObject("tsmDeleteDevice.Image"), System.Drawing.Image)
        Me.tsmDeleteDevice.Name = "tsmDeleteDevice"
        Me.tsmDeleteDevice.Size = New System.Drawing.Size(242, 30)
        Me.tsmDeleteDevice.Text = "Delete Device"
        '
        'cmsDevice
        '
        Me.cmsDevice.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmsDevice.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmLoadDevice, Me.tsmSaveDevice, Me.ToolStripSeparator10, Me.tsmReadDevice, Me.tsmWriteDevice, Me.ToolStripSeparator11, Me.tsmDeleteDevice, Me.tsmClearDeviceFaults})
        Me.cmsDevice.Name = "cmsDevice"
        Me.cmsDevice.Size = New System.Drawing.Size(243, 196)
        '
        'tsmLoadDevice
        '
        Me.tsmLoadDevice.Image = CType(resources.GetObject("tsmLoadDevice.Image"), System.Drawing.Image)
        Me.tsmLoadDevice.Name = "tsmLoadDevice"
        Me.tsmLoadDevice.Size = New System.Drawing.Size(242, 30)
        Me.tsmLoadDevice.Text = "Load Device File"
        '
        'tsmSaveDevice
        '
        Me.tsmSaveDevice.Image = CType(resources.GetObject("tsmSaveDevice.Image"), System.Drawing.Image)
        Me.tsmSaveDevice.Name = "tsmSaveDevice"
        Me.tsmSaveDevice.Size = New System.Drawing.Size(242, 30)
        Me.tsmSaveDevice.Text = "Save Device File"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(239, 6)
        '
        'tsmReadDevice
        '
        Me.tsmReadDevice.Name = "tsmReadDevice"
        Me.tsmReadDevice.Size = New System.Drawing.Size(242, 30)
        Me.tsmReadDevice.Text = "Read All Registers from Device"
        '
        'tsmWriteDevice
        '
        Me.tsmWriteDevice.Name = "tsmWriteDevice"
        Me.tsmWriteDevice.Size = New System.Drawing.Size(242, 30)
        Me.tsmWriteDevice.Text = "Write All Registers  to Device"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(239, 6)
        '
        'tsmClearDeviceFaults
        '
        Me.tsmClearDeviceFaults.Name = "tsmClearDeviceFaults"
        Me.tsmClearDeviceFaults.Size = New System.Drawing.Size(242, 30)
        Me.tsmClearDeviceFaults.Text = "Clear Device Faults"
        '
        'cmsGroup
        '
        Me.cmsGroup.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmsGroup.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsAddDevice, Me.cmsDeleteGroup, Me.ToolStripSeparator16, Me.tsmExpandLoopNodes, Me.tsmClearGroupFaults})
        Me.cmsGroup.Name = "cmsDevice"
        Me.cmsGroup.Size = New System.Drawing.Size(238, 152)
        '
        'cmsAddDevice
        '
        Me.cmsAddDevice.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem10, Me.tsmManhattanSVID, Me.tsmOpus, Me.ToolStripMenuItem38, Me.tsmSierraA, Me.tsmSierraB, Me.tsmTahoeA, Me.tsmSequoia, Me.tsmPollino})
        Me.cmsAddDevice.Image = CType(resources.GetObject("cmsAddDevice.Image"), System.Drawing.Image)
        Me.cmsAddDevice.Name = "cmsAddDevice"
        Me.cmsAddDevice.Size = New System.Drawing.Size(237, 30)
        Me.cmsAddDevice.Text = "Add Device"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem11, Me.ToolStripMenuItem12, Me.ToolStripMenuItem13, Me.ToolStripMenuItem14})
        Me.ToolStripMenuItem10.Image = CType(resources.GetObject("ToolStripMenuItem10.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(188, 30)
        Me.ToolStripMenuItem10.Text = "Manhattan"
        Me.ToolStripMenuItem10.Visible = False
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Image = CType(resources.GetObject("ToolStripMenuItem11.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(114, 22)
        Me.ToolStripMenuItem11.Text = "IR38060"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Image = CType(resources.GetObject("ToolStripMenuItem12.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(114, 22)
        Me.ToolStripMenuItem12.Text = "IR38062"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Image = CType(resources.GetObject("ToolStripMenuItem13.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(114, 22)
        Me.ToolStripMenuItem13.Text = "IR38063"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Image = CType(resources.GetObject("ToolStripMenuItem14.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(114, 22)
        Me.ToolStripMenuItem14.Text = "IR38064"
        '
        'tsmManhattanSVID
        '
        Me.tsmManhattanSVID.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmIR38163, Me.tsmIR38165, Me.tsmIR38263, Me.tsmIR38265, Me.tsmIR38363, Me.tsmIR38365})
        Me.tsmManhattanSVID.Image = CType(resources.GetObject("tsmManhattanSVID.Image"), System.Drawing.Image)
        Me.tsmManhattanSVID.Name = "tsmManhattanSVID"
        Me.tsmManhattanSVID.Size = New System.Drawing.Size(188, 30)
        Me.tsmManhattanSVID.Text = "ManhattanSVID"
        Me.tsmManhattanSVID.Visible = False
        '
        'tsmIR38163
        '
        Me.tsmIR38163.Image = CType(resources.GetObject("tsmIR38163.Image"), System.Drawing.Image)
        Me.tsmIR38163.Name = "tsmIR38163"
        Me.tsmIR38163.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38163.Text = "IR38163 - VCCIO 30A"
        '
        'tsmIR38165
        '
        Me.tsmIR38165.Image = CType(resources.GetObject("tsmIR38165.Image"), System.Drawing.Image)
        Me.tsmIR38165.Name = "tsmIR38165"
        Me.tsmIR38165.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38165.Text = "IR38165 - VCCIO 30A"
        '
        'tsmIR38263
        '
        Me.tsmIR38263.Image = CType(resources.GetObject("tsmIR38263.Image"), System.Drawing.Image)
        Me.tsmIR38263.Name = "tsmIR38263"
        Me.tsmIR38263.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38263.Text = "IR38263 - 30A"
        '
        'tsmIR38265
        '
        Me.tsmIR38265.Image = CType(resources.GetObject("tsmIR38265.Image"), System.Drawing.Image)
        Me.tsmIR38265.Name = "tsmIR38265"
        Me.tsmIR38265.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38265.Text = "IR38265 - 30A"
        '
        'tsmIR38363
        '
        Me.tsmIR38363.Image = CType(resources.GetObject("tsmIR38363.Image"), System.Drawing.Image)
        Me.tsmIR38363.Name = "tsmIR38363"
        Me.tsmIR38363.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38363.Text = "IR38363 - VMCP 15A"
        '
        'tsmIR38365
        '
        Me.tsmIR38365.Image = CType(resources.GetObject("tsmIR38365.Image"), System.Drawing.Image)
        Me.tsmIR38365.Name = "tsmIR38365"
        Me.tsmIR38365.Size = New System.Drawing.Size(183, 22)
        Me.tsmIR38365.Text = "IR38365 - VMCP 15A"
        '
        'tsmOpus
        '
        Me.tsmOpus.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmPXC1331C, Me.tsmPXC1410C, Me.tsmPXE1100C, Me.tsmPXE1110C, Me.tsmPXE1211C, Me.tsmPXE1331C, Me.tsmPXE1410C, Me.tsmPXE1610C, Me.tsmPXE1520C, Me.tsmPXM1200C, Me.tsmPXM1310C, Me.tsmPXM1311C, Me.tsmPXM1330C})
        Me.tsmOpus.Image = CType(resources.GetObject("tsmOpus.Image"), System.Drawing.Image)
        Me.tsmOpus.Name = "tsmOpus"
        Me.tsmOpus.Size = New System.Drawing.Size(188, 30)
        Me.tsmOpus.Text = "Opus"
        Me.tsmOpus.Visible = False
        '
        'tsmPXC1331C
        '
        Me.tsmPXC1331C.Image = CType(resources.GetObject("tsmPXC1331C.Image"), System.Drawing.Image)
        Me.tsmPXC1331C.Name = "tsmPXC1331C"
        Me.tsmPXC1331C.Size = New System.Drawing.Size(131, 22)
        Me.tsmPXC1331C.Text = "PXC1331C"
        '
        'tsmPXC1410C
        '
        Me.tsmPXC1410C.Image = CType(resources.GetObject("tsmPXC1410C.Image"), System.Drawing.Image)
        Me.tsmPXC1410C.Name = "tsmPXC1410C"
        Me.tsmPXC1410C.Size = New System.Drawing.Size(131, 22)
        Me.tsmPXC1410C.Text = "PXC1410C"
        '
        'tsmPXE1100C
        '
        Me.tsmPXE1100C.Image = CType(resources.GetObject("tsmPXE1100C.Image"), System.Drawing.Image)
        Me.tsmPXE1100C.Name = "tsmPXE1100C"
        Me.tsmPXE1100C.Size = New System.Drawing.Size(131, 22)
        Me.tsmPXE1100C.Text = "PXE1100C"
        '
        'tsmPXE1110C
        '
        Me.tsmPXE1110C.Image = CType(resources.GetObject("tsmPXE1110C.Image"), System.Drawing.Image)
        Me.tsmPXE1110C.Name = "tsmPXE1110C"
        Me.tsmPXE1110C.Size = New System.Drawing.Size(131, 22)
        Me.tsmPXE1110C.Text = "PXE1110C"
        '
        'tsmPXE1211C
        '
        Me.tsmPXE1211C.Image = CType(resources.GetObject("tsmPXE1211C.Image"), System.Drawing.Image)
        Me.tsmPXE1211C.Name = "tsmPXE1211C"
        Me.tsmPXE1211C.Size = New System.Drawing.Size(131, 22)
        Me.tsmPXE1211C.Text = "PXE1211C"
        '
        'tsmPXE1331C
        '
        Me.tsmPXE1331C.Image = CType(resources.GetObject("tsmPXE1331C.Image"), System.Drawing.Image)
        Me.tsmPXE1331C.Name = "tsmPXE1331C"
        Me.tsmPXE1331C.Size = New System.Drawing.Size(131, 22)
        Me.tsmPXE1331C.Text = "PXE1331C"
        '
        'tsmPXE1410C
        '
        Me.tsmPXE1410C.Image = CType(resources.GetObject("tsmPXE1410C.Image"), System.Drawing.Image)
        Me.tsmPXE1410C.Name = "tsmPXE1410C"
        Me.tsmPXE1410C.Size = New System.Drawing.Size(131, 22)
        Me.tsmPXE1410C.Text = "PXE1410C"
        '
        'tsmPXE1610C
        '
        Me.tsmPXE1610C.Image = CType(resources.GetObject("tsmPXE1610C.Image"), System.Drawing.Image)
        Me.tsmPXE1610C.Name = "tsmPXE1610C"
        Me.tsmPXE1610C.Size = New System.Drawing.Size(131, 22)
        Me.tsmPXE1610C.Text = "PXE1610C"
        '
        'tsmPXE1520C
        '
        Me.tsmPXE1520C.Image = CType(resources.GetObject("tsmPXE1520C.Image"), System.Drawing.Image)
        Me.tsmPXE1520C.Name = "tsmPXE1520C"
        Me.tsmPXE1520C.Size = New System.Drawing.Size(131, 22)
        Me.tsmPXE1520C.Text = "PXE1520C"
        '
        'tsmPXM1200C
        '
        Me.tsmPXM1200C.Image = CType(resources.GetObject("tsmPXM1200C.Image"), System.Drawing.Image)
        Me.tsmPXM1200C.Name = "tsmPXM1200C"
        Me.tsmPXM1200C.Size = New System.Drawing.Size(131, 22)
        Me.tsmPXM1200C.Text = "PXM1200C"
        '
        'tsmPXM1310C
        '
        Me.tsmPXM1310C.Image = CType(resources.GetObject("tsmPXM1310C.Image"), System.Drawing.Image)
        Me.tsmPXM1310C.Name = "tsmPXM1310C"
        Me.tsmPXM1310C.Size = New System.Drawing.Size(131, 22)
        Me.tsmPXM1310C.Text = "PXM1310C"
        '
        'tsmPXM1311C
        '
        Me.tsmPXM1311C.Image = CType(resources.GetObject("tsmPXM1311C.Image"), System.Drawing.Image)
        Me.tsmPXM1311C.Name = "tsmPXM1311C"
        Me.tsmPXM1311C.Size = New System.Drawing.Size(131, 22)
        Me.tsmPXM1311C.Text = "PXM1311C"
        '
        'tsmPXM1330C
        '
        Me.tsmPXM1330C.Image = CType(resources.GetObject("tsmPXM1330C.Image"), System.Drawing.Image)
        Me.tsmPXM1330C.Name = "tsmPXM1330C"
        Me.tsmPXM1330C.Size = New System.Drawing.Size(131, 22)
        Me.tsmPXM1330C.Text = "PXM1330C"
        '
        'ToolStripMenuItem38
        '
        Me.ToolStripMenuItem38.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem39, Me.ToolStripMenuItem41})
        Me.ToolStripMenuItem38.Image = CType(resources.GetObject("ToolStripMenuItem38.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem38.Name = "ToolStripMenuItem38"
        Me.ToolStripMenuItem38.Size = New System.Drawing.Size(188, 30)
        Me.ToolStripMenuItem38.Text = "Rocky"
        Me.ToolStripMenuItem38.Visible = False
        '
        'ToolStripMenuItem39
        '
        Me.ToolStripMenuItem39.AutoSize = False
        Me.ToolStripMenuItem39.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem40})
        Me.ToolStripMenuItem39.Image = CType(resources.GetObject("ToolStripMenuItem39.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem39.Name = "ToolStripMenuItem39"
        Me.ToolStripMenuItem39.Size = New System.Drawing.Size(80, 22)
        Me.ToolStripMenuItem39.Text = "R0"
        '
        'ToolStripMenuItem40
        '
        Me.ToolStripMenuItem40.Image = CType(resources.GetObject("ToolStripMenuItem40.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem40.Name = "ToolStripMenuItem40"
        Me.ToolStripMenuItem40.Size = New System.Drawing.Size(121, 22)
        Me.ToolStripMenuItem40.Text = "IRPS5401"
        '
        'ToolStripMenuItem41
        '
        Me.ToolStripMenuItem41.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem42})
        Me.ToolStripMenuItem41.Image = CType(resources.GetObject("ToolStripMenuItem41.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem41.Name = "ToolStripMenuItem41"
        Me.ToolStripMenuItem41.Size = New System.Drawing.Size(87, 22)
        Me.ToolStripMenuItem41.Text = "R2"
        Me.ToolStripMenuItem41.Visible = False
        '
        'ToolStripMenuItem42
        '
        Me.ToolStripMenuItem42.Image = CType(resources.GetObject("ToolStripMenuItem42.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem42.Name = "ToolStripMenuItem42"
        Me.ToolStripMenuItem42.Size = New System.Drawing.Size(134, 22)
        Me.ToolStripMenuItem42.Text = "IRPS5401R2"
        '
        'tsmSierraA
        '
        Me.tsmSierraA.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmXDPE12250A, Me.tsmXDPE12254A, Me.tsmXDPE12283A, Me.tsmXDPE12284A, Me.tsmXDPE12286A})
        Me.tsmSierraA.Image = CType(resources.GetObject("tsmSierraA.Image"), System.Drawing.Image)
        Me.tsmSierraA.Name = "tsmSierraA"
        Me.tsmSierraA.Size = New System.Drawing.Size(188, 30)
        Me.tsmSierraA.Text = "Sierra A"
        '
        'tsmXDPE12250A
        '
        Me.tsmXDPE12250A.Image = CType(resources.GetObject("tsmXDPE12250A.Image"), System.Drawing.Image)
        Me.tsmXDPE12250A.Name = "tsmXDPE12250A"
        Me.tsmXDPE12250A.Size = New System.Drawing.Size(140, 22)
        Me.tsmXDPE12250A.Text = "XDPE12250A"
        Me.tsmXDPE12250A.Visible = False
        '
        'tsmXDPE12254A
        '
        Me.tsmXDPE12254A.Image = CType(resources.GetObject("tsmXDPE12254A.Image"), System.Drawing.Image)
        Me.tsmXDPE12254A.Name = "tsmXDPE12254A"
        Me.tsmXDPE12254A.Size = New System.Drawing.Size(140, 22)
        Me.tsmXDPE12254A.Text = "XDPE12254A"
        '
        'tsmXDPE12283A
        '
        Me.tsmXDPE12283A.Image = CType(resources.GetObject("tsmXDPE12283A.Image"), System.Drawing.Image)
        Me.tsmXDPE12283A.Name = "tsmXDPE12283A"
        Me.tsmXDPE12283A.Size = New System.Drawing.Size(140, 22)
        Me.tsmXDPE12283A.Text = "XDPE12283A"
        '
        'tsmXDPE12284A
        '
        Me.tsmXDPE12284A.Image = CType(resources.GetObject("tsmXDPE12284A.Image"), System.Drawing.Image)
        Me.tsmXDPE12284A.Name = "tsmXDPE12284A"
        Me.tsmXDPE12284A.Size = New System.Drawing.Size(140, 22)
        Me.tsmXDPE12284A.Text = "XDPE12284A"
        '
        'tsmXDPE12286A
        '
        Me.tsmXDPE12286A.Image = CType(resources.GetObject("tsmXDPE12286A.Image"), System.Drawing.Image)
        Me.tsmXDPE12286A.Name = "tsmXDPE12286A"
        Me.tsmXDPE12286A.Size = New System.Drawing.Size(140, 22)
        Me.tsmXDPE12286A.Text = "XDPE12286A"
        '
        'tsmSierraB
        '
        Me.tsmSierraB.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmXDPE12250B, Me.tsmXDPE12254B, Me.tsmXDPE12283B, Me.tsmXDPE12284B, Me.tsmXDPE12286B, Me.tsmXDPE12250C, Me.tsmXDPE12254C, Me.tsmXDPE12283C, Me.tsmXDPE12284C, Me.tsmXDPE12286C})
        Me.tsmSierraB.Image = CType(resources.GetObject("tsmSierraB.Image"), System.Drawing.Image)
        Me.tsmSierraB.Name = "tsmSierraB"
        Me.tsmSierraB.Size = New System.Drawing.Size(188, 30)
        Me.tsmSierraB.Text = "Sierra B/C"
        '
        'tsmXDPE12250B
        '
        Me.tsmXDPE12250B.Image = CType(resources.GetObject("tsmXDPE12250B.Image"), System.Drawing.Image)
        Me.tsmXDPE12250B.Name = "tsmXDPE12250B"
        Me.tsmXDPE12250B.Size = New System.Drawing.Size(188, 30)
        Me.tsmXDPE12250B.Text = "XDPE12250B"
        Me.tsmXDPE12250B.Visible = False
        '
        'tsmXDPE12254B
        '
        Me.tsmXDPE12254B.Image = CType(resources.GetObject("tsmXDPE12254B.Image"), System.Drawing.Image)
        Me.tsmXDPE12254B.Name = "tsmXDPE12254B"
        Me.tsmXDPE12254B.Size = New System.Drawing.Size(188, 30)
        Me.tsmXDPE12254B.Text = "XDPE12254B"
        '
        'tsmXDPE12283B
        '
        Me.tsmXDPE12283B.Image = CType(resources.GetObject("tsmXDPE12283B.Image"), System.Drawing.Image)
        Me.tsmXDPE12283B.Name = "tsmXDPE12283B"
        Me.tsmXDPE12283B.Size = New System.Drawing.Size(188, 30)
        Me.tsmXDPE12283B.Text = "XDPE12283B"
        '
        'tsmXDPE12284B
        '
        Me.tsmXDPE12284B.Image = CType(resources.GetObject("tsmXDPE12284B.Image"), System.Drawing.Image)
        Me.tsmXDPE12284B.Name = "tsmXDPE12284B"
        Me.tsmXDPE12284B.Size = New System.Drawing.Size(188, 30)
        Me.tsmXDPE12284B.Text = "XDPE12284B"
        '
        'tsmXDPE12286B
        '
        Me.tsmXDPE12286B.Image = CType(resources.GetObject("tsmXDPE12286B.Image"), System.Drawing.Image)
        Me.tsmXDPE12286B.Name = "tsmXDPE12286B"
        Me.tsmXDPE12286B.Size = New System.Drawing.Size(188, 30)
        Me.tsmXDPE12286B.Text = "XDPE12286B"
        '
        'tsmXDPE12250C
        '
        Me.tsmXDPE12250C.Image = CType(resources.GetObject("tsmXDPE12250C.Image"), System.Drawing.Image)
        Me.tsmXDPE12250C.Name = "tsmXDPE12250C"
        Me.tsmXDPE12250C.Size = New System.Drawing.Size(188, 30)
        Me.tsmXDPE12250C.Text = "XDPE12250C"
        Me.tsmXDPE12250C.Visible = False
        '
        'tsmXDPE12254C
        '
        Me.tsmXDPE12254C.Image = CType(resources.GetObject("tsmXDPE12254C.Image"), System.Drawing.Image)
        Me.tsmXDPE12254C.Name = "tsmXDPE12254C"
        Me.tsmXDPE12254C.Size = New System.Drawing.Size(188, 30)
        Me.tsmXDPE12254C.Text = "XDPE12254C"
        '
        'tsmXDPE12283C
        '
        Me.tsmXDPE12283C.Image = CType(resources.GetObject("tsmXDPE12283C.Image"), System.Drawing.Image)
        Me.tsmXDPE12283C.Name = "tsmXDPE12283C"
        Me.tsmXDPE12283C.Size = New System.Drawing.Size(188, 30)
        Me.tsmXDPE12283C.Text = "XDPE12283C"
        '
        'tsmXDPE12284C
        '
        Me.tsmXDPE12284C.Image = CType(resources.GetObject("tsmXDPE12284C.Image"), System.Drawing.Image)
        Me.tsmXDPE12284C.Name = "tsmXDPE12284C"
        Me.tsmXDPE12284C.Size = New System.Drawing.Size(188, 30)
        Me.tsmXDPE12284C.Text = "XDPE12284C"
        '
        'tsmXDPE12286C
        '
        Me.tsmXDPE12286C.Image = CType(resources.GetObject("tsmXDPE12286C.Image"), System.Drawing.Image)
        Me.tsmXDPE12286C.Name = "tsmXDPE12286C"
        Me.tsmXDPE12286C.Size = New System.Drawing.Size(188, 30)
        Me.tsmXDPE12286C.Text = "XDPE12286C"
        '
        'tsmTahoeA
        '
        Me.tsmTahoeA.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmXDPE10250, Me.tsmXDPE10251, Me.tsmXDPE10280, Me.tsmXDPE10281})
        Me.tsmTahoeA.Image = CType(resources.GetObject("tsmTahoeA.Image"), System.Drawing.Image)
        Me.tsmTahoeA.Name = "tsmTahoeA"
        Me.tsmTahoeA.Size = New System.Drawing.Size(188, 30)
        Me.tsmTahoeA.Text = "Tahoe"
        '
        'tsmXDPE10250
        '
        Me.tsmXDPE10250.Image = CType(resources.GetObject("tsmXDPE10250.Image"), System.Drawing.Image)
        Me.tsmXDPE10250.Name = "tsmXDPE10250"
        Me.tsmXDPE10250.Size = New System.Drawing.Size(188, 30)
        Me.tsmXDPE10250.Text = "XDPE10250"
        '
        'tsmXDPE10251
        '
        Me.tsmXDPE10251.Image = CType(resources.GetObject("tsmXDPE10251.Image"), System.Drawing.Image)
        Me.tsmXDPE10251.Name = "tsmXDPE10251"
        Me.tsmXDPE10251.Size = New System.Drawing.Size(188, 30)
        Me.tsmXDPE10251.Text = "XDPE10251"
        '
        'tsmXDPE10280
        '
        Me.tsmXDPE10280.Image = CType(resources.GetObject("tsmXDPE10280.Image"), System.Drawing.Image)
        Me.tsmXDPE10280.Name = "tsmXDPE10280"
        Me.tsmXDPE10280.Size = New System.Drawing.Size(188, 30)
        Me.tsmXDPE10280.Text = "XDPE10280"
        '
        'tsmXDPE10281
        '
        Me.tsmXDPE10281.Image = CType(resources.GetObject("tsmXDPE10281.Image"), System.Drawing.Image)
        Me.tsmXDPE10281.Name = "tsmXDPE10281"
        Me.tsmXDPE10281.Size = New System.Drawing.Size(188, 30)
        Me.tsmXDPE10281.Text = "XDPE10281"
        '
        'tsmSequoia
        '
        Me.tsmSequoia.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmXDPE14243A, Me.tsmXDPE14283A, Me.tsmXDPE14284A, Me.tsmXDPE14286A})
        Me.tsmSequoia.Image = CType(resources.GetObject("tsmSequoia.Image"), System.Drawing.Image)
        Me.tsmSequoia.Name = "tsmSequoia"
        Me.tsmSequoia.Size = New System.Drawing.Size(188, 30)
        Me.tsmSequoia.Text = "Sequoia"
        '
        'tsmXDPE14243A
        '
        Me.tsmXDPE14243A.Name = "tsmXDPE14243A"
        Me.tsmXDPE14243A.Size = New System.Drawing.Size(180, 22)
        Me.tsmXDPE14243A.Text = "XDPE14243A"
        '
        'tsmXDPE14283A
        '
        Me.tsmXDPE14283A.Name = "tsmXDPE14283A"
        Me.tsmXDPE14283A.Size = New System.Drawing.Size(180, 22)
        Me.tsmXDPE14283A.Text = "XDPE14283A"
        '
        'tsmXDPE14284A
        '
        Me.tsmXDPE14284A.Name = "tsmXDPE14284A"
        Me.tsmXDPE14284A.Size = New System.Drawing.Size(180, 22)
        Me.tsmXDPE14284A.Text = "XDPE14284A"
        '
        'tsmXDPE14286A
        '
        Me.tsmXDPE14286A.Name = "tsmXDPE14286A"
        Me.tsmXDPE14286A.Size = New System.Drawing.Size(180, 22)
        Me.tsmXDPE14286A.Text = "XDPE14286A"
        '
        'tsmPollino
        '
        Me.tsmPollino.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmXDPE18284A, Me.tsmXDPE18287A})
        Me.tsmPollino.Image = CType(resources.GetObject("tsmPollino.Image"), System.Drawing.Image)
        Me.tsmPollino.Name = "tsmPollino"
        Me.tsmPollino.Size = New System.Drawing.Size(188, 30)
        Me.tsmPollino.Text = "Pollino"
        '
        'tsmXDPE18284A
        '
        Me.tsmXDPE18284A.Name = "tsmXDPE18284A"
        Me.tsmXDPE18284A.Size = New System.Drawing.Size(180, 22)
        Me.tsmXDPE18284A.Text = "XDPE18284A"
        '
        'tsmXDPE18287A
        '
        Me.tsmXDPE18287A.Name = "tsmXDPE18287A"
        Me.tsmXDPE18287A.Size = New System.Drawing.Size(180, 22)
        Me.tsmXDPE18287A.Text = "XDPE18287A"
        '
        'cmsDeleteGroup
        '
        Me.cmsDeleteGroup.Image = CType(resources.GetObject("cmsDeleteGroup.Image"), System.Drawing.Image)
        Me.cmsDeleteGroup.Name = "cmsDeleteGroup"
        Me.cmsDeleteGroup.Size = New System.Drawing.Size(237, 30)
        Me.cmsDeleteGroup.Text = "Delete Group"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(234, 6)
        '
        'tsmExpandLoopNodes
        '
        Me.tsmExpandLoopNodes.Name = "tsmExpandLoopNodes"
        Me.tsmExpandLoopNodes.Size = New System.Drawing.Size(237, 30)
        Me.tsmExpandLoopNodes.Text = "Expand/Collapse Loop Nodes"
        '
        'tsmClearGroupFaults
        '
        Me.tsmClearGroupFaults.Name = "tsmClearGroupFaults"
        Me.tsmClearGroupFaults.Size = New System.Drawing.Size(237, 30)
        Me.tsmClearGroupFaults.Text = "Clear Group Faults"
        '
        'cmsBoard
        '
        Me.cmsBoard.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmsBoard.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmLoadSystemFile, Me.tsmSaveSystemFile, Me.ToolStripSeparator13, Me.tsmAddGroup, Me.tsmExpandAllLoopNodes, Me.ToolStripSeparator14, Me.tsmReadAllDevices, Me.tsmWriteAllDevices, Me.tsmClearAllFaults, Me.ToolStripSeparator1, Me.tsmEnableHigh, Me.tsmEnableLow})
        Me.cmsBoard.Name = "cmsDevice"
        Me.cmsBoard.Size = New System.Drawing.Size(238, 292)
        '
        'tsmLoadSystemFile
        '
        Me.tsmLoadSystemFile.Image = CType(resources.GetObject("tsmLoadSystemFile.Image"), System.Drawing.Image)
        Me.tsmLoadSystemFile.Name = "tsmLoadSystemFile"
        Me.tsmLoadSystemFile.Size = New System.Drawing.Size(237, 30)
        Me.tsmLoadSystemFile.Text = "Load System File"
        '
        'tsmSaveSystemFile
        '
        Me.tsmSaveSystemFile.Image = CType(resources.GetObject("tsmSaveSystemFile.Image"), System.Drawing.Image)
        Me.tsmSaveSystemFile.Name = "tsmSaveSystemFile"
        Me.tsmSaveSystemFile.Size = New System.Drawing.Size(237, 30)
        Me.tsmSaveSystemFile.Text = "Save System File"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(234, 6)
        '
        'tsmAddGroup
        '
        Me.tsmAddGroup.Image = CType(resources.GetObject("tsmAddGroup.Image"), System.Drawing.Image)
        Me.tsmAddGroup.Name = "tsmAddGroup"
        Me.tsmAddGroup.Size = New System.Drawing.Size(237, 30)
        Me.tsmAddGroup.Text = "Add Group"
        '
        'tsmExpandAllLoopNodes
        '
        Me.tsmExpandAllLoopNodes.Name = "tsmExpandAllLoopNodes"
        Me.tsmExpandAllLoopNodes.Size = New System.Drawing.Size(237, 30)
        Me.tsmExpandAllLoopNodes.Text = "Expand/Collapse Loop Nodes"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(234, 6)
        '
        'tsmReadAllDevices
        '
        Me.tsmReadAllDevices.Name = "tsmReadAllDevices"
        Me.tsmReadAllDevices.Size = New System.Drawing.Size(237, 30)
        Me.tsmReadAllDevices.Text = "Read All Devices"
        '
        'tsmWriteAllDevices
        '
        Me.tsmWriteAllDevices.Name = "tsmWriteAllDevices"
        Me.tsmWriteAllDevices.Size = New System.Drawing.Size(237, 30)
        Me.tsmWriteAllDevices.Text = "Write All Devices"
        Me.tsmWriteAllDevices.Visible = False
        '
        'tsmClearAllFaults
        '
        Me.tsmClearAllFaults.Name = "tsmClearAllFaults"
        Me.tsmClearAllFaults.Size = New System.Drawing.Size(237, 30)
        Me.tsmClearAllFaults.Text = "Clear System Faults"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(234, 6)
        '
        'tsmEnableHigh
        '
        Me.tsmEnableHigh.Name = "tsmEnableHigh"
        Me.tsmEnableHigh.Size = New System.Drawing.Size(237, 30)
        Me.tsmEnableHigh.Text = "Set Enable High"
        '
        'tsmEnableLow
        '
        Me.tsmEnableLow.Name = "tsmEnableLow"
        Me.tsmEnableLow.Size = New System.Drawing.Size(237, 30)
        Me.tsmEnableLow.Text = "Set Enable Low"
        '
        'dlgOpenFile
        '
        Me.dlgOpenFile.Filter = "Text Files|*.txt|All Files|*.*"
        Me.dlgOpenFile.FilterIndex = 2
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(696, 518)
        Me.Controls.Add(Me.trvDeviceMgr)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MainForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PowerClient GUI"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.cmsDevice.ResumeLayout(False)
        Me.cmsGroup.ResumeLayout(False)
        Me.cmsBoard.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
