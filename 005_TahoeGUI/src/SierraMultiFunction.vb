' Holds the designer-side half of a Windows Forms dialog: the control fields, the disposal
' override, the constructor and a few state fields. The controls are grouped per output pin, and
' most groups hold function, polarity and drive combo boxes, across two tab pages with Close,
' Write, Refresh, Read Pin and Help buttons. The constructor calls InitializeComponent, which must
' create and lay out every control before any other code touches these fields. The two index
' tables near the end convert between register bit numbers and compact list positions, and they
' must be edited together.
Option Strict On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SierraMultiFunction
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' The Try/Finally makes sure the base form is still disposed even if disposing the
		' component container throws.
		Try
			' The container is only released on an explicit Dispose, not during finalization. It
			' may be Nothing when the designer added no non-visual components, hence the check.
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' WithEvents lets handlers in the other part of this class attach to these controls with
	''' Handles clauses. Every field stays Nothing until InitializeComponent assigns it.
	''' </summary>
	Friend WithEvents btnClose As System.Windows.Forms.Button
	Friend WithEvents btnWrite As System.Windows.Forms.Button
	Friend WithEvents grpBVRREADY As System.Windows.Forms.GroupBox
	Friend WithEvents cboBvrReadyDrive As System.Windows.Forms.ComboBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents cboBvrReadyPolarity As System.Windows.Forms.ComboBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents cboBvrReadyFunction As System.Windows.Forms.ComboBox
	Friend WithEvents lblLoopAMaxDutyCycle As System.Windows.Forms.Label
	Friend WithEvents grpBVREN As System.Windows.Forms.GroupBox
	Friend WithEvents cboBvrEnDrive As System.Windows.Forms.ComboBox
	Friend WithEvents cboBvrEnPolarity As System.Windows.Forms.ComboBox
	Friend WithEvents cboBvrEnFunction As System.Windows.Forms.ComboBox
	Friend WithEvents grpBVREN_Selection As System.Windows.Forms.GroupBox
	Friend WithEvents cboVrEnSelectionLoopB As System.Windows.Forms.ComboBox
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents cboVrEnSelectionLoopA As System.Windows.Forms.ComboBox
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents grpLPMOutputSelection As System.Windows.Forms.GroupBox
	Friend WithEvents chkLPMLoopB As System.Windows.Forms.CheckBox
	Friend WithEvents chkLPMLoopA As System.Windows.Forms.CheckBox
	Friend WithEvents grpFAULT1 As System.Windows.Forms.GroupBox
	Friend WithEvents cboFault1Drive As System.Windows.Forms.ComboBox
	Friend WithEvents cboFault1Polarity As System.Windows.Forms.ComboBox
	Friend WithEvents cboFault1Function As System.Windows.Forms.ComboBox
	Friend WithEvents grpFAULT2 As System.Windows.Forms.GroupBox
	Friend WithEvents cboFault2Drive As System.Windows.Forms.ComboBox
	Friend WithEvents cboFault2Polarity As System.Windows.Forms.ComboBox
	Friend WithEvents cboFault2Function As System.Windows.Forms.ComboBox
	Friend WithEvents grpIMON As System.Windows.Forms.GroupBox
	Friend WithEvents cboIMONDrive As System.Windows.Forms.ComboBox
	Friend WithEvents cboIMONPolarity As System.Windows.Forms.ComboBox
	Friend WithEvents cboIMONFunction As System.Windows.Forms.ComboBox
	Friend WithEvents grpPINALERT As System.Windows.Forms.GroupBox
	Friend WithEvents cboPinAlertDrive As System.Windows.Forms.ComboBox
	Friend WithEvents cboPinAlertPolarity As System.Windows.Forms.ComboBox
	Friend WithEvents cboPinAlertFunction As System.Windows.Forms.ComboBox
	''' <summary>
	''' Three separate ErrorProvider instances and a timer are declared, so each can show its own
	''' icon set independently of the others.
	''' </summary>
	Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
	Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
	Friend WithEvents tmrErrorProvider As System.Windows.Forms.Timer
	Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
	Friend WithEvents tbcTopLevel As System.Windows.Forms.TabControl
	Friend WithEvents tabPinSetting As System.Windows.Forms.TabPage
	Friend WithEvents tabFaultSetting As System.Windows.Forms.TabPage
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents Label18 As System.Windows.Forms.Label
	Friend WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents Label20 As System.Windows.Forms.Label
	Friend WithEvents Label21 As System.Windows.Forms.Label
	Friend WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents lstFault2SignalMapping As System.Windows.Forms.ListBox
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents chkFault2LoopBSelected As System.Windows.Forms.CheckBox
	Friend WithEvents chkFault2LoopASelected As System.Windows.Forms.CheckBox
	Friend WithEvents cboFault2Persistence As System.Windows.Forms.ComboBox
	Friend WithEvents txtFault2OutputPin As System.Windows.Forms.TextBox
	Friend WithEvents Label25 As System.Windows.Forms.Label
	Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
	Friend WithEvents Label24 As System.Windows.Forms.Label
	Friend WithEvents lstFault1SignalMapping As System.Windows.Forms.ListBox
	Friend WithEvents Label23 As System.Windows.Forms.Label
	Friend WithEvents chkFault1LoopBSelected As System.Windows.Forms.CheckBox
	Friend WithEvents chkFault1LoopASelected As System.Windows.Forms.CheckBox
	Friend WithEvents cboFault1Persistence As System.Windows.Forms.ComboBox
	Friend WithEvents txtFault1OutputPin As System.Windows.Forms.TextBox
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents btnRefresh As System.Windows.Forms.Button
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents txtVREN As System.Windows.Forms.TextBox
	Friend WithEvents txtPINALERT As System.Windows.Forms.TextBox
	Friend WithEvents txtIMON As System.Windows.Forms.TextBox
	Friend WithEvents txtFault1 As System.Windows.Forms.TextBox
	Friend WithEvents txtFault2 As System.Windows.Forms.TextBox
	Friend WithEvents txtBVREN As System.Windows.Forms.TextBox
	Friend WithEvents txtBVRRDY As System.Windows.Forms.TextBox
	Friend WithEvents btnReadPin As System.Windows.Forms.Button
	Friend WithEvents Label33 As System.Windows.Forms.Label
	Friend WithEvents Label30 As System.Windows.Forms.Label
	Friend WithEvents Label31 As System.Windows.Forms.Label
	Friend WithEvents Label29 As System.Windows.Forms.Label
	Friend WithEvents Label28 As System.Windows.Forms.Label
	Friend WithEvents Label27 As System.Windows.Forms.Label
	Friend WithEvents Label26 As System.Windows.Forms.Label
	Friend WithEvents btnHelp As System.Windows.Forms.Button
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents Label32 As System.Windows.Forms.Label
	Friend WithEvents Label34 As System.Windows.Forms.Label
	Friend WithEvents Label35 As System.Windows.Forms.Label
	Friend WithEvents cboSmbAlertDrive As System.Windows.Forms.ComboBox
	Friend WithEvents cboSmbAlertPolarity As System.Windows.Forms.ComboBox
	Friend WithEvents cboSmbAlertFunction As System.Windows.Forms.ComboBox

	''' <summary>
	''' Maps string keys to RegisterClass objects. It starts empty, and lookups with a missing key
	''' throw, so callers must add an entry before reading it.
	''' </summary>
	Private ControlDictionary As New Dictionary(Of String, RegisterClass)
	''' <summary>
	''' Starts False when the form is built, which lets code tell initial setup apart from later
	''' user changes.
	''' </summary>
	Private FormLoaded As Boolean = False

	''' <summary>
	''' Captured once from frmMain when the form is constructed, before the constructor body runs.
	''' Events are only handled if that reference is not Nothing at that moment.
	''' </summary>
	Public WithEvents RegisterUpdate As MainForm = frmMain

	''' <summary>
	''' Both selection indexes start at zero, so the first device and the first group are the
	''' defaults until something changes them.
	''' </summary>
	Private SelectedDeviceIndex As Integer = 0
	Private SelectedGroupIndex As Integer = 0

	''' <summary>
	''' Maps a register bit number to a list position, with 23 entries. Bits 11, 13, 15, 18, 21, 23,
	''' 27 and anything above 29 have no entry, and looking them up throws KeyNotFoundException. For
	''' example, bit 12 gives position 11 and bit 29 gives position 22.
	''' </summary>
	Private ListboxIndexDict As New Dictionary(Of Integer, Integer) From {{0, 0}, {1, 1}, {2, 2}, {3, 3}, {4, 4}, {5, 5}, _
																		  {6, 6}, {7, 7}, {8, 8}, {9, 9}, {10, 10}, {12, 11}, {14, 12}, {16, 13}, {17, 14}, _
																		  {19, 15}, {20, 16}, {22, 17}, {24, 18}, {25, 19}, {26, 20}, {28, 21}, {29, 22}}

	''' <summary>
	''' This is the inverse of ListboxIndexDict: position i holds the bit number, so
	''' MaskBitIndex(11) = 12 and ListboxIndexDict(12) = 11. Both tables must keep the same 23 pairs
	''' in the same order, or conversions in one direction will not round-trip.
	''' </summary>
	Private MaskBitIndex() As Integer = {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 12, 14, 16, 17, 19, 20, 22, 24, 25, 26, 28, 29}

	''' <summary>
	''' InitializeComponent has to run first, because control fields are Nothing until it creates
	''' and wires them.
	''' </summary>
	Public Sub New()
		InitializeComponent()
	End Sub

End Class
