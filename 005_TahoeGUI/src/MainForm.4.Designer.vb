Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents tsmPMBus As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tssBusVoltage As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents tssEnable As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsmTorritix As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmPowerClientHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbLinearFormat As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmXDPE12254A As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPMBusConfiguration As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents tsmEnableHigh As ToolStripMenuItem
    Friend WithEvents tsmEnableLow As ToolStripMenuItem
    Public WithEvents tssTelemetry As ToolStripStatusLabel
    Friend WithEvents tsbOnOffSettings As ToolStripButton
    Friend WithEvents tsmSonyRegisterTable As ToolStripMenuItem
    Friend WithEvents tsmSierraB As ToolStripMenuItem
    Friend WithEvents tsmXDPE12250B As ToolStripMenuItem
    Friend WithEvents tsmXDPE12254B As ToolStripMenuItem
    Friend WithEvents tsmXDPE12283B As ToolStripMenuItem
    Friend WithEvents tsmXDPE12284B As ToolStripMenuItem
    Friend WithEvents tsmXDPE12286B As ToolStripMenuItem
    Friend WithEvents tsmOpus As ToolStripMenuItem
    Friend WithEvents tsmPXC1331C As ToolStripMenuItem
    Friend WithEvents tsmPXC1410C As ToolStripMenuItem
    Friend WithEvents tsmPXE1100C As ToolStripMenuItem
    Friend WithEvents tsmPXE1110C As ToolStripMenuItem
    Friend WithEvents tsmPXE1211C As ToolStripMenuItem
    Friend WithEvents tsmPXE1331C As ToolStripMenuItem
    Friend WithEvents tsmPXE1410C As ToolStripMenuItem
    Friend WithEvents tsmPXE1610C As ToolStripMenuItem
    Friend WithEvents tsmPXE1520C As ToolStripMenuItem
    Friend WithEvents tsmPXM1200C As ToolStripMenuItem
    Friend WithEvents tsmPXM1310C As ToolStripMenuItem
    Friend WithEvents tsmPXM1311C As ToolStripMenuItem
    Friend WithEvents tsmPXM1330C As ToolStripMenuItem
    Friend WithEvents tsmIR38163 As ToolStripMenuItem
    Friend WithEvents tsmIR38165 As ToolStripMenuItem
    Friend WithEvents tsmIR38263 As ToolStripMenuItem
    Friend WithEvents tsmIR38265 As ToolStripMenuItem
    Friend WithEvents tsmIR38363 As ToolStripMenuItem
    Friend WithEvents tsmIR38365 As ToolStripMenuItem
    Friend WithEvents tsmSvi3Emulator As ToolStripMenuItem
    Friend WithEvents tsmIntelVR14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSummary As ToolStripButton
End Class
