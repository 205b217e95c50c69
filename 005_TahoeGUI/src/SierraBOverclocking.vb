' Declares the fields of a Windows Forms window for overclocking settings, split into two loops,
' plus the state its event handlers share. The controls are declared WithEvents so that handlers
' with Handles clauses attach to them once the constructor's InitializeComponent call assigns
' them. A string-keyed dictionary of RegisterClass values, a loaded flag and two selection indices
' hold state across those handlers. RegisterUpdate binds the form to events raised by frmMain.
' Dispose releases the component container before the base form cleans up.
#Region "Imports"

Imports System.Collections.Generic
Imports System.Threading

#End Region 'Imports

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SierraBOverclocking
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field stays Nothing until InitializeComponent assigns it, and Handles-based
    ''' event wiring follows whichever instance the field holds.
    ''' </summary>
    Friend WithEvents cboLoopBManualVidType As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopBOCMaxVout As System.Windows.Forms.Label
    Friend WithEvents cboLoopBManualMinVIDType As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopBOCTempScaling As System.Windows.Forms.Label
    Friend WithEvents cboLoopBOCTempScaling As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopBOCIoutScaling As System.Windows.Forms.Label
    Friend WithEvents cboLoopBOCIoutScaling As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBFswSSMin As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBFswSSMax As System.Windows.Forms.TextBox
    Friend WithEvents chkLoopBFswSSEnable As System.Windows.Forms.CheckBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBFswSSMaxDelta As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents cboLoopBFswSSSweepDuration As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Several ErrorProvider components are declared, and each can show its own icon and message
    ''' beside a control independently of the others.
    ''' </summary>
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread, so its handler can update
    ''' controls without Invoke.
    ''' </summary>
    Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    Friend WithEvents chkEnableAutoPhaseDetect As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableOverclocking As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopAPhaseDoubler As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopBPhaseDoubler As System.Windows.Forms.CheckBox
    Friend WithEvents lblLoopAVidCode As System.Windows.Forms.Label
    Friend WithEvents lblLoopAOffset As System.Windows.Forms.Label
    Friend WithEvents nudLoopBOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBVidCode As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBVidCode As System.Windows.Forms.Label
    Friend WithEvents lblLoopBOffset As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtLoopAVout As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBVout As System.Windows.Forms.TextBox
    Friend WithEvents lblLoopAVout As System.Windows.Forms.Label
    Friend WithEvents lblLoopBVout As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudLoopALLSlopeUnit As System.Windows.Forms.Label
    Friend WithEvents nudLoopALoadline As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBLoadline As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label287 As System.Windows.Forms.Label
    Friend WithEvents Label288 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAPinMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtLoopBPinMax As System.Windows.Forms.TextBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button

#Region "Declarations"

    ''' <summary>
    ''' Making the loop indices constants lets code read LOOPA and LOOPB instead of bare 0 and 1,
    ''' and the values are compiled in at each use.
    ''' </summary>
    Private Const LOOPA As Integer = 0
    Private Const LOOPB As Integer = 1


    ''' <summary>
    ''' Created when the form is constructed, so it is never Nothing. Add throws on a duplicate key,
    ''' and the indexer throws KeyNotFoundException for a missing one.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Starts False when the instance is created.
    ''' </summary>
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' The field initializer runs at construction, so this captures whatever frmMain refers to at
    ''' that moment. If that is Nothing, no events arrive until the field is reassigned.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    'The index of the currently selected device from the dictionary of devices with this group's register
    Private SelectedDeviceIndex As Integer = 0

    'The index of the currently selected group for this device
    Private SelectedGroupIndex As Integer = 0

#End Region

    ''' <summary>
    ''' Any code that touches control fields has to run after this call, because the controls do not
    ''' exist before it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            ' When disposing is False, the call comes from finalization, and managed objects such
            ' as components are skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
