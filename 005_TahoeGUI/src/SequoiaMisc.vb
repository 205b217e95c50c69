' Declares a Windows Forms window with combo boxes, numeric spinners, check boxes and panels for
' two loops, A and B, plus an address tab holding a grid and selectors. It also declares the
' private state the form keeps between events. The constructor must build the controls first, and
' Dispose frees the component container before the base form is released. The stored state covers
' a loop mode, a string-keyed map of RegisterClass entries, a loaded flag, the selected device and
' group indexes, and integer snapshots of per-loop and shutdown-mask settings.
Option Strict Off
Option Explicit On
Imports TahoeGUI.CommonTools

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SequoiaMisc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent runs before anything else so that the control fields are populated
    ''' before the form is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are freed only on a managed dispose with an existing container. A
            ' finalizer call passes disposing as False and leaves managed objects alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This sits in Finally so the base form is disposed even if freeing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents means any handler declared with Handles on these fields is attached whenever the
    ''' field is assigned.
    ''' </summary>
    Friend WithEvents cboLoopBMinPulseWidth As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cboLoopAMinHiZ As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents cboLoopAMinToffTime As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents cboLoopAMinPulseWidth As System.Windows.Forms.ComboBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents nudLoopADutyCycle As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBDutyCycle As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents chkEnableAutoPhaseDetect As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopBUseDoubleDriver As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopBAutoPhaseStartup As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopAUseDoubleDriver As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopAAutoPhaseStartup As System.Windows.Forms.CheckBox
    Friend WithEvents chkTmonWaitOK As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlLoopBAutoPhase As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlLoopAAutoPhase As System.Windows.Forms.Panel
    Friend WithEvents btnDiagram As System.Windows.Forms.Button
    Friend WithEvents tabAddress As System.Windows.Forms.TabPage
    Friend WithEvents dgvBaseAddress As System.Windows.Forms.DataGridView
    Friend WithEvents Xaddr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LoopA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label144 As System.Windows.Forms.Label
    Friend WithEvents cboBaseAddress As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cboAddressSelection As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtNvmAddress As System.Windows.Forms.TextBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button

#Region "Global Variables and Objects"
    Private loop_mode As Integer
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' The flag starts False when the form instance is created.
    ''' </summary>
    Private FormLoaded As Boolean = False

#End Region

#Region "Properties"
    ''' <summary>
    ''' This is set from frmMain when the instance is built, and WithEvents lets this form handle
    ''' events raised by that MainForm.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
#End Region

#Region "Private Functions"
    ''' <summary>
    ''' Both selections default to index 0, the first entry.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0
    ''' <summary>
    ''' The lp0_ and lp1_ groups hold the same seven settings, one group per loop.
    ''' </summary>
    Dim lp0_atrh_en_previous As Integer
    Dim lp0_atrl_en_previous As Integer
    Dim lp0_pd_en_autophase_previous As Integer
    Dim lp0_phshed_act_otp_previous As Integer
    Dim lp0_phshed_act_previous As Integer
    Dim lp0_ibal_ki_index_previous As Integer
    Dim lp0_ibal_kp_previous As Integer
    Dim lp1_atrh_en_previous As Integer
    Dim lp1_atrl_en_previous As Integer
    Dim lp1_pd_en_autophase_previous As Integer
    Dim lp1_phshed_act_otp_previous As Integer
    Dim lp1_phshed_act_previous As Integer
    Dim lp1_ibal_ki_index_previous As Integer
    Dim lp1_ibal_kp_previous As Integer
    ''' <summary>
    ''' Integer fields default to 0, so until shutdown_mask_previous_updated is set, these hold 0
    ''' rather than a recorded mask.
    ''' </summary>
    Dim shutdown_mask_15_0_previous As Integer
    Dim shutdown_mask_23_16_previous As Integer
    Dim shutdown_mask_previous_updated As Boolean = False


    ''' <summary>
    ''' This is declared without New, so it stays Nothing until it is assigned.
    ''' </summary>
    Private frmSierraMinPulseDiagram As SequoiaMinPulseDiagram

#End Region


End Class
