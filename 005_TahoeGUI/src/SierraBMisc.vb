' Declares the designer-generated half of a Windows Forms window for loop A and loop B settings.
' Its controls cover minimum pulse width, minimum Toff time, minimum HiZ, duty cycle, auto-phase
' options, double-driver options, a monitor wait option, and an address tab with a base-address
' grid. Disposal frees the designer component container before the base form cleans up. Alongside
' the controls, the class keeps form state: a register lookup dictionary, a loaded flag, selection
' indexes, a link to the main form's events, and Integer copies of lp0, lp1 and shutdown mask
' values.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SierraBMisc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first because it creates every WithEvents control field; until
    ''' then those fields are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base form's Dispose run even if disposing the component container
        ' throws.
        Try
            ' When disposing is False, managed objects must not be touched, and components stays
            ' Nothing if the designer never created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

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
  Friend WithEvents txtNvmAddress As System.Windows.Forms.TextBox
  Friend WithEvents Label18 As System.Windows.Forms.Label
  Friend WithEvents Label20 As System.Windows.Forms.Label
  Friend WithEvents cboAddressSelection As System.Windows.Forms.ComboBox
  Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents btnHelp As Button

  Dim loop_mode As Integer
  ''' <summary>
  ''' The dictionary is created with the form, so lookups and adds never meet a Nothing dictionary.
  ''' </summary>
  Dim ControlDictionary As New Dictionary(Of String, RegisterClass)
  ''' <summary>
  ''' Starts False on every new instance of the form.
  ''' </summary>
  Dim FormLoaded As Boolean = False
  ''' <summary>
  ''' The initializer reads frmMain once, when this form is constructed; being WithEvents, any
  ''' Handles clause on RegisterUpdate follows whichever MainForm the field holds at that moment.
  ''' </summary>
  Public WithEvents RegisterUpdate As MainForm = frmMain

  ''' <summary>
  ''' Both selection indexes start at 0, the first entry.
  ''' </summary>
  Dim SelectedDeviceIndex As Integer = 0
  Dim SelectedGroupIndex As Integer = 0
  ''' <summary>
  ''' Like all Integer fields, these lp0 and lp1 copies read 0 until the form assigns them.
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
  Dim shutdown_mask_15_0_previous As Integer
  Dim shutdown_mask_23_16_previous As Integer
  ''' <summary>
  ''' Starts False, so the two shutdown mask copies above keep their default 0 until this flag is
  ''' set.
  ''' </summary>
  Dim shutdown_mask_previous_updated As Boolean = False
  ''' <summary>
  ''' Starts as Nothing; no diagram instance is created by this declaration.
  ''' </summary>
  Dim frmSierraMinPulseDiagram As SierraBMinPulseDiagram

End Class
