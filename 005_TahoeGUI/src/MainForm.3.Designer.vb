Partial Class MainForm
    Inherits System.Windows.Forms.Form
    Implements System.ComponentModel.INotifyPropertyChanged


    Friend WithEvents tsmCustomerLogin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmFirmwareUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEngineering As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmEngineering As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbRegisterTable As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmRestoreRegistersFromNVM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmI2cDebugger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCustomers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmBriveria As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNorrano As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmAMDSVI2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNvidiaPWM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOverclocking As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmBriveriaRegisterTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPelrebexUserLogin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSetTrimPassword As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbNewDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmI2cSniffer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSetNvmPassword As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSetRegPassword As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmExpandLoopNodes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmExpandAllLoopNodes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmAutoDetectFullRange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmResolveI2cAddress As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmClearAllFaults As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClearDeviceFaults As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClearGroupFaults As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmCurrentSenseEstimator As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniLoadSystemFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniSaveWholeSystem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmHighSpeedI2cMaster As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dlgSaveFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents dlgOpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents tsmSierraA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmXDPE12250A As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmXDPE12284A As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmXDPE12286A As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmManualVIDControl As ToolStripMenuItem
    Friend WithEvents tsmXDPE12283A As ToolStripMenuItem
End Class
