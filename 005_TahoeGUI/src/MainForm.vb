' Declares the state of the application's main window and leaves behavior to other parts of the
' partial class. It holds three layout panels with a CurrentPanel slot, the paths of recently
' loaded files, and one reference field per child window. The child windows are grouped by device
' family, plus shared calculators, emulators and bus tools. The user32 window-long functions are
' imported so the form can read and rewrite native window style bits. The designer-generated menu,
' toolbar, timer and tree controls are declared WithEvents, so Handles clauses elsewhere in the
' class bind to them. Importing System.Threading.Thread lets that type's shared members, such as
' Sleep, be called unqualified.
#Region "Imports"
Imports System.Threading.Thread
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    Implements ComponentModel.INotifyPropertyChanged

#Region "Declaration"
    Private FloatingStatus As FloatingStatusForm
    Private pnlBoardStatus As System.Windows.Forms.Panel
    Private pnlDevice As System.Windows.Forms.Panel
    Private pnlPMBus As System.Windows.Forms.Panel
    ''' <summary>
    ''' Has the same Panel type as the three panels above, so it can refer to any one of them.
    ''' Assigning it does not move or show a panel by itself.
    ''' </summary>
    Private CurrentPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' Starts as Nothing, not an empty string, until something assigns it. Code that reads it
    ''' before a file is chosen must handle Nothing.
    ''' </summary>
    Private DongleHexFile As String
    ''' <summary>
    ''' A Single starts at 0.0 and keeps about seven significant digits. A sum of many small
    ''' per-rail values can therefore drift slightly in its last digits.
    ''' </summary>
    Private TotalOutputPower As Single
    ''' <summary>
    ''' Defaults to False, so the form behaves as a non-beta build unless code sets it.
    ''' </summary>
    Private BetaVersion As Boolean

#Region "Child Forms"

#Region "Common"

    ''' <summary>
    ''' These tool windows are declared outside the device-family regions, so one reference of each
    ''' serves every family.
    ''' </summary>
    Private frmRegisterCRC As RegisterCRCForm
    Private frmLinearFormatCalculator As LinearFormatCalculator
    Private frmTahoeListViewConfigComparator As TahoeListViewConfigComparator

#End Region

#Region "Tahoe"

    ''' <summary>
    ''' Public, unlike most fields here, so code outside this form can read or replace these two
    ''' input and current-sense windows. Making them Private would break any such outside access.
    ''' </summary>
    Public frmTahoeInputSettings As TahoeInputSettings
    Public frmTahoeCurrentSense As TahoeCurrentSense
    Private frmTahoeCurrentBalance As TahoeCurrentBalance
    Private frmTahoePowerStateTransition As TahoePowerStateTransition
    Private frmTahoeSVID As TahoeSVID
    Private frmTahoeOutputSettings As TahoeOutputSettings
    Private frmTahoePhaseAndFrequency As TahoePhaseAndFrequency
    Private frmTahoeTelemetry As TahoeTelemetry
    Private frmTahoeRegisterTable As TahoeRegisterTable
    Private frmTahoeEngineering As TahoeEngineering
    ''' <summary>
    ''' Each family region declares its own I2CBusDebugger field, giving four separate references of
    ''' one type. The families can hold separate debugger windows at the same time.
    ''' </summary>
    Private frmTahoeI2CBusDebugger As I2CBusDebugger
    Private frmTahoeBriveria As TahoeBriveria
    Private frmTahoeSonyRegisterTable As TahoeSonyRegisterTable
    Private frmTahoeBriveriaRegisterTable As TahoeBriveriaRegisterTable
    Private frmTahoeNorrano As TahoeNorrano
    Private frmTahoeCurrentSenseEstimator As TahoeCurrentSenseEstimator
    Private frmTahoeFeedbackLoop As TahoeFeedbackLoop
    Private frmTahoeNonLinearControl As TahoeNonLinearControl
    Private frmTahoeMisc As TahoeMisc
    Private frmTahoeMultiFunction As TahoeMultiFunction
    Private frmTahoeOverclocking As TahoeOverclocking
    Private frmTahoeTempSettings As TahoeTempSettings
    Private frmTahoeMFRInfo As TahoeMFRInfo
    Private frmTahoeOnOffSettings As TahoeOnOffSettings
    Private frmTahoePWM As TahoePWM
    Private frmTahoeSVI2 As TahoeSVI2
    Private frmTahoeVoutControl As TahoeVoutControl
    Private frmTahoeMicFile As TahoeMicFileGenerator
    Private frmTahoeSummary As TahoeSummary

#End Region

#Region "Sierra"
    ''' <summary>
    ''' Public for the same reason as the matching pair in the region above. Outside code can reach
    ''' this family's input and current-sense windows.
    ''' </summary>
    Public frmSierraInputSettings As SierraInputSettings
    Public frmSierraCurrentSense As SierraCurrentSense
    Private frmSierraCurrentBalance As SierraCurrentBalance
    Private frmSierraPowerStateTransition As SierraPowerStateTransition
    Private frmSierraSVID As SierraSVID
    Private frmSierraOutputSettings As SierraOutputSettings
    Private frmSierraPhaseAndFrequency As SierraPhaseAndFrequency
    Private frmSierraTelemetry As SierraTelemetry
    Private frmSierraRegisterTable As SierraRegisterTable
    Private frmSierraEngineering As SierraEngineering
    Private frmSierraI2CBusDebugger As I2CBusDebugger
    Private frmSierraBriveria As SierraBriveria
    Private frmSierraTorritix As SierraTorritix
    Private frmSierraSonyRegisterTable As SierraSonyRegisterTable
    Private frmSierraBriveriaRegisterTable As SierraBriveriaRegisterTable
    Private frmSierraNorrano As SierraNorrano
    Private frmSierraCurrentSenseEstimator As SierraCurrentSenseEstimator
    Private frmSierraFeedbackLoop As SierraFeedbackLoop
    Private frmSierraNonLinearControl As SierraNonLinearControl
    Private frmSierraMisc As SierraMisc
    Private frmSierraMultiFunction As SierraMultiFunction
    Private frmSierraOverclocking As SierraOverclocking
    Private frmSierraTempSettings As SierraTempSettings
    Private frmSierraMFRInfo As SierraMFRInfo
    Private frmSierraOnOffSettings As SierraOnOffSettings
    Private frmSierraPWM As SierraPWM
    Private frmSierraSVI2 As SierraSVI2
    Private frmSierraVoutControl As SierraVoutControl
    ''' <summary>
    ''' This family, unlike the one above, also keeps PMBus and PMBus-configuration windows.
    ''' </summary>
    Private frmSierraPMBus As SierraPMBus
    Private frmSierraPMBusConfiguration As SierraPMBusConfiguration
    Private frmSierraComparator As SierraComparator
    Private frmSierraSummary As SierraSummary
    Private frmSierraMicFile As SierraMicFileGenerator

#End Region

#Region "Sierra Bug Fix"

    ''' <summary>
    ''' Public fields again, mirroring the other families. Every family exposes exactly these two
    ''' kinds of window to outside code.
    ''' </summary>
    Public frmSierraBInputSettings As SierraBInputSettings
    Public frmSierraBCurrentSense As SierraBCurrentSense
    Private frmSierraBCurrentBalance As SierraBCurrentBalance
    Private frmSierraBPowerStateTransition As SierraBPowerStateTransition
    Private frmSierraBSVID As SierraBSVID
    Private frmSierraBOutputSettings As SierraBOutputSettings
    Private frmSierraBPhaseAndFrequency As SierraBPhaseAndFrequency
    Private frmSierraBTelemetry As SierraBTelemetry
    Private frmSierraBRegisterTable As SierraBRegisterTable
    Private frmSierraBEngineering As SierraBEngineering
    Private frmSierraBI2CBusDebugger As I2CBusDebugger
    Private frmSierraBBriveria As SierraBBriveria
    Private frmSierraBTorritix As SierraBTorritix
    Private frmSierraBSonyRegisterTable As SierraBSonyRegisterTable
    Private frmSierraBBriveriaRegisterTable As SierraBBriveriaRegisterTable
    Private frmSierraBNorrano As SierraBNorrano
    Private frmSierraBCurrentSenseEstimator As SierraBCurrentSenseEstimator
    Private frmSierraBFeedbackLoop As SierraBFeedbackLoop
    Private frmSierraBNonLinearControl As SierraBNonLinearControl
    Private frmSierraBMisc As SierraBMisc
    Private frmSierraBMultiFunction As SierraBMultiFunction
    Private frmSierraBOverclocking As SierraBOverclocking
    Private frmSierraBTempSettings As SierraBTempSettings
    Private frmSierraBMFRInfo As SierraBMFRInfo
    Private frmSierraBOnOffSettings As SierraBOnOffSettings
    Private frmSierraBPWM As SierraBPWM
    Private frmSierraBSVI2 As SierraBSVI2
    Private frmSierraBVoutControl As SierraBVoutControl
    Private frmSierraBPMBus As SierraBPMBus
    Private frmSierraBPMBusConfiguration As SierraBPMBusConfiguration
    ''' <summary>
    ''' Typed by the form class it holds, not by its name: this summary field holds the Excel
    ''' summary form.
    ''' </summary>
    Private frmSierraBSummary As SierraBSummaryExcel
    ''' <summary>
    ''' Both comparator fields share one form type, so either can refer to a window of that class.
    ''' Code using one does not affect what the other refers to.
    ''' </summary>
    Private frmSierraBComparator As SierraBComparatorExcel
    Private frmSierraBComparatorExcel As SierraBComparatorExcel
    Private frmSierraBMicFile As SierraBMicFileGenerator
    ''' <summary>
    ''' Only this family and the next region declare a field of a VR14 form type.
    ''' </summary>
    Private frmSierraBVR14 As SierraBVR14

#End Region

#Region "Sequoia"

    ''' <summary>
    ''' As in the other families, only the input and current-sense windows are Public.
    ''' </summary>
    Public frmSequoiaInputSettings As SequoiaInputSettings
    Public frmSequoiaCurrentSense As SequoiaCurrentSense
    Private frmSequoiaCurrentBalance As SequoiaCurrentBalance
    Private frmSequoiaPowerStateTransition As SequoiaPowerStateTransition
    Private frmSequoiaSVID As SequoiaSVID
    Private frmSequoiaOutputSettings As SequoiaOutputSettings
    Private frmSequoiaPhaseAndFrequency As SequoiaPhaseAndFrequency
    Private frmSequoiaTelemetry As SequoiaTelemetry
    Private frmSequoiaRegisterTable As SequoiaRegisterTable
    Private frmSequoiaEngineering As SequoiaEngineering
    Private frmSequoiaI2CBusDebugger As I2CBusDebugger
    Private frmSequoiaBriveria As SequoiaBriveria
    Private frmSequoiaTorritix As SequoiaTorritix
    Private frmSequoiaSonyRegisterTable As SequoiaSonyRegisterTable
    Private frmSequoiaBriveriaRegisterTable As SequoiaBriveriaRegisterTable
    Private frmSequoiaNorrano As SequoiaNorrano
    Private frmSequoiaCurrentSenseEstimator As SequoiaCurrentSenseEstimator
    Private frmSequoiaFeedbackLoop As SequoiaFeedbackLoop
    Private frmSequoiaNonLinearControl As SequoiaNonLinearControl
    Private frmSequoiaMisc As SequoiaMisc
    Private frmSequoiaMultiFunction As SequoiaMultiFunction
    Private frmSequoiaOverclocking As SequoiaOverclocking
    Private frmSequoiaTempSettings As SequoiaTempSettings
    Private frmSequoiaMFRInfo As SequoiaMFRInfo
    Private frmSequoiaOnOffSettings As SequoiaOnOffSettings
    Private frmSequoiaPWM As SequoiaPWM
    Private frmSequoiaSVI2 As SequoiaSVI2
    Private frmSequoiaVoutControl As SequoiaVoutControl
    Private frmSequoiaPMBus As SequoiaPMBus
    Private frmSequoiaPMBusConfiguration As SequoiaPMBusConfiguration
    Private frmSequoiaMicFile As SequoiaMicFileGenerator
    Private frmSequoiaVR14 As SequoiaVR14
    ''' <summary>
    ''' This region keeps two summary fields of different form types, one plain summary and one
    ''' Excel summary. Each needs its own reference.
    ''' </summary>
    Private frmSonySequoiaSummary As SequoiaSonySummary
    Private frmSequoiaSummary As SequoiaSummaryExcel
    Private frmSequoiaComparator As SequoiaComparatorExcel

#End Region

#Region "Opus"

    ''' <summary>
    ''' This family keeps just two windows, for PMBus and telemetry, and none of the configuration
    ''' pages declared for the other families.
    ''' </summary>
    Private frmOpusPMBus As OpusPMBus
    Private frmOpusTelemetry As OpusTelemetry

#End Region

#Region "Emulators"

    ''' <summary>
    ''' Emulator windows, each of its own form type. None of them sits inside a device-family
    ''' region.
    ''' </summary>
    Private frmnPwmEmulator As nVidiaPwmEmulator
    Private frmLanletraSvi2 As LanletraSvi2Emulator
    Private frmLanletraSvi3 As LanletraSvi3Emulator
    Private frmIntelSVIDEmulator As SvidMFEmulator
    Private frmAVSBus As AVSEmulator
    Private frmHighSpeedI2CMaster As HighSpeedI2CMaster

#End Region

#Region "PollinoForm"

    Private frmDeviceFileList As DeviceFileList

#End Region

#Region "Non Linear Series"

    ''' <summary>
    ''' The single window declared for this series.
    ''' </summary>
    Private frmManhattanSVIDTelemetry As ManhattanSVIDTelemetry

#End Region

#Region "Malibu"
    ''' <summary>
    ''' This family uses a configuration wizard and a programmer window in place of the per-topic
    ''' settings pages of the other families.
    ''' </summary>
    Private frmMalibuTelemetry As MalibuTelemetry
    Private frmMalibuRegisterTable As MalibuRegisterTable
    Private frmMalibuPMBus As MalibuPMBus
    Private frmMalibuWizardInitialConfigSelection As MalibuWizardInitialConfigSelection
    Private frmMalibuProgrammer As MalibuProgrammer

#End Region

#Region "MalibuR1"
    Private frmMalibuR1Telemetry As MalibuR1Telemetry
    Private frmMalibuR1RegisterTable As MalibuR1RegisterTable
    Private frmMalibuR1PMBus As MalibuR1PMBus
    Private frmMalibuR1WizardInitialConfigSelection As MalibuR1WizardInitialConfigSelection
    Private frmMalibuR1Programmer As MalibuR1Programmer
    ''' <summary>
    ''' This SVID field and the matching one in the next region share one form type. Each revision
    ''' keeps its own reference to a window of that class.
    ''' </summary>
    Private frmMalibuR1Svid As MalibuIntelSvid
    Private frmMalibuR1InputSettings As MalibuR1InputSettings
    Private frmMalibuR1OutputSettings As MalibuR1OutputSettings
    Private frmMalibuR1MicFile As MalibuR1MicFileGenerator

#End Region
#Region "MalibuR2"

    ''' <summary>
    ''' Declares the same set of window kinds as the previous region, each with its own R2 form type
    ''' except the shared SVID window type.
    ''' </summary>
    Private frmMalibuR2Telemetry As MalibuR2Telemetry
    Private frmMalibuR2RegisterTable As MalibuR2RegisterTable
    Private frmMalibuR2PMBus As MalibuR2PMBus
    Private frmMalibuR2WizardInitialConfigSelection As MalibuR2WizardInitialConfigSelection
    Private frmMalibuR2Programmer As MalibuR2Programmer
    Private frmMalibuR2Svid As MalibuIntelSvid
    Private frmMalibuR2InputSettings As MalibuR2InputSettings
    Private frmMalibuR2OutputSettings As MalibuR2OutputSettings
    Private frmMalibuR2MicFile As MalibuR2MicFileGenerator

#End Region

#End Region

#Region "Implement a PropertyChanged Event Handler"
    'http://stackoverflow.com/questions/13278696/implementing-propertychanged
#End Region

    ''' <summary>
    ''' Dim at class level is Private access. Both paths start as Nothing until a register map or
    ''' hex file is loaded.
    ''' </summary>
    Dim recentlyLoadedRegMap As String
    Dim recentlyLoadedHexFile As String

    ''' <summary>
    ''' Has the node type of trvDeviceMgr's tree and starts as Nothing. It stays Nothing until code
    ''' stores a clicked node in it.
    ''' </summary>
    Dim nodeClicked As TreeNode

#End Region

#Region "I2CBus and Sniffer"

    ''' <summary>
    ''' The bus window is a separate form, while the sniffer is a user control, so the sniffer must
    ''' be placed on a parent container to be visible.
    ''' </summary>
    Private frmI2CBus As i2cBusForm
    Private ucI2cSniffer As i2cSnifferUC
#End Region

    ''' <summary>
    ''' Dim here is Private, the same as the explicit Private fields above.
    ''' </summary>
    Dim frmOracle As Oracle
    Dim frmTrimPatch As MalibuR1TrimPatch

#Region "Window Styles"

    ''' <summary>
    ''' Reads a 32-bit value from the native window data, such as the style bits, for the given
    ''' handle. SetLastError is on, so after a zero return Marshal.GetLastWin32Error holds the
    ''' native error code for this call.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="GetWindowLong", SetLastError:=True)>
    Private Shared Function GetWindowLong(ByVal hWnd As IntPtr, <MarshalAs(UnmanagedType.I4)> ByVal nIndex As Integer) As Integer
    End Function

    ''' <summary>
    ''' Writes a new value at the same index and returns the previous one. This declaration does not
    ''' set SetLastError, so Marshal.GetLastWin32Error may not reflect a failure of this call. A
    ''' zero return can also mean the previous value was zero. The new value is passed as an IntPtr
    ''' while the result comes back as a 32-bit Integer.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SetWindowLong")>
    Private Shared Function SetWindowLong(ByVal hWnd As IntPtr, <MarshalAs(UnmanagedType.I4)> ByVal nIndex As Integer, ByVal dwNewLong As IntPtr) As Integer
    End Function

#End Region

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets Handles clauses anywhere in the partial class subscribe to these
    ''' controls' events. Assigning a new control to one of these fields moves the handlers to the
    ''' new instance.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDesignTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPhaseFrequency As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbFeedbackLoop As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbVoutSettings As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNonlinearControl As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread. Its handler may touch controls directly
    ''' but blocks the form while it runs.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents tsbTempSettings As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCurrentSense As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPhaseFrequency As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbInputSettings As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbTelemetry As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmInputSettings As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolTip is one component shared by many controls; each control's text is set on this
    ''' component, not on the control.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tsbIntelSVID As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbAutoPopulate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmVoutSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEmulators As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSvi2Emulator As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCurrentSense As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmTempSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOnOffSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuI2CBus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmAppendCRC As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Menu items from here on open tools or run commands; their behavior lives in Click handlers,
    ''' wired through the WithEvents fields.
    ''' </summary>
    Friend WithEvents tsmGenerateMicFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSaveRegistersToNVM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmShowCRC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMruSystemFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmFeedbackLoop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNonlinearControl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPowerStateTransition As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmIntelSVID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmTelemetry As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMultiFunction As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMFRInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmMISC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The tree whose node type matches nodeClicked. Events raised by this tree can be handled
    ''' directly because the field is WithEvents.
    ''' </summary>
    Friend WithEvents trvDeviceMgr As System.Windows.Forms.TreeView
    Friend WithEvents tsmActivateLicense As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Part-number menu items; each is a separate WithEvents field, so each can have its own Click
    ''' handler or share one through a multi-event Handles clause.
    ''' </summary>
    Friend WithEvents tsmXDPE12250C As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmXDPE12254C As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmXDPE12283C As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmXDPE12284C As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmXDPE12286C As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSequoia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmXDPE14243A As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmXDPE14283A As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmXDPE14284A As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmXDPE14286A As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The two copy items run in opposite directions, so each needs its own handler or must tell
    ''' the two senders apart.
    ''' </summary>
    Friend WithEvents tsmCopyLoopAToLoopB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCopyLoopBtoLoopA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMalibu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSonySequoiaSummary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmOracle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmMalibuDesignWizard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Declared with unqualified type names, unlike the fields above; they compile only because
    ''' System.Windows.Forms is in scope through a project-level import.
    ''' </summary>
    Friend WithEvents ToolStripSeparator21 As ToolStripSeparator
    Friend WithEvents tsmTrimPatch As ToolStripMenuItem
    Friend WithEvents tsmPollino As ToolStripMenuItem
    ''' <summary>
    ''' The last two part-number items, declared with the same unqualified style as the separator
    ''' above.
    ''' </summary>
    Friend WithEvents tsmXDPE18287A As ToolStripMenuItem
    Friend WithEvents tsmXDPE18284A As ToolStripMenuItem

End Class
