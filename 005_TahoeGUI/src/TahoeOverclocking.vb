' Declares the designer-generated half of a Windows Form: its constructor, its disposal logic, its
' control fields and the per-instance state it keeps. The constructor builds the controls through
' InitializeComponent. Dispose releases the designer's component container before the base form
' does its own cleanup. The register dictionary, loaded flag and selected device and group indices
' start empty, False or zero on every new instance.
Imports System.Windows.Forms
Imports PowerClient.API.SVT
Imports PowerClient.API.SVT.OverClocking
Imports PowerClient.API.SVT.OverClocking.RegisterTypes
Imports SystemX.Utilities

Imports TahoeAPI.API.Tahoe

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TahoeOverclocking
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, because it creates and lays out the controls that the
    ''' WithEvents fields below refer to; until it returns those fields are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally guarantees MyBase.Dispose runs even if disposing the component container
        ' throws, so the form's window handle and child controls are still released.
        Try
            ' disposing is False when called from the finalizer, and managed objects must not be
            ' touched then; components stays Nothing if the form holds no non-visual components.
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
    ''' Declaring controls WithEvents lets handler methods attach to them through Handles clauses;
    ''' assigning a different control to a field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents lblLoopBIccMax As System.Windows.Forms.Label
    Friend WithEvents nudLoopBSRFast As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBSRFast As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLoopBOCMaxVoutUnit As System.Windows.Forms.Label
    Friend WithEvents nudLoopBOCMaxVout As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cboLoopBManualVidType As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopBOCMaxVout As System.Windows.Forms.Label
    Friend WithEvents cboLoopBManualMinVIDType As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopBOCTempScaling As System.Windows.Forms.Label
    Friend WithEvents cboLoopBOCTempScaling As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopBOCIoutScaling As System.Windows.Forms.Label
    Friend WithEvents cboLoopBOCIoutScaling As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents cboLoopBManualPSType As System.Windows.Forms.ComboBox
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
    ''' Three separate ErrorProvider instances plus a timer let icons be set and cleared
    ''' independently per control.
    ''' </summary>
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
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
    Friend WithEvents btnHelp As System.Windows.Forms.Button

    ''' <summary>
    ''' Fixed index values 0 and 1 for the two loops.
    ''' </summary>
    Private Const LOOPA As Integer = 0
    Private Const LOOPB As Integer = 1
    ''' <summary>
    ''' Uses the default case-sensitive string comparer, so keys that differ only in case are
    ''' distinct, and adding an existing key with Add throws.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' Starts False on every new instance and is never set in this file.
    ''' </summary>
    Private FormLoaded As Boolean = False

    ''' <summary>
    ''' Initialised before the constructor body runs, so it holds whatever frmMain refers to at
    ''' construction; if that is Nothing, no events from it reach this form's handlers.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    ''' <summary>
    ''' Both selections start at zero on every new form instance.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

End Class
