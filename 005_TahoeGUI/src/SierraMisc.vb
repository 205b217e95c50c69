Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class SierraMisc
    Inherits System.Windows.Forms.Form

#Region " DECLARATIONS "
    'New IOBoard For Tahoe Revision 001

    'Pin Assign
    '    (Amp) Pin(#)   - (IOBoard) Pin(#) : (AmpName) (Pinfunction)
    'A-1 NC
    'B-1 NC
    'C-1 NC
    'D-1 NC
    'A-2 NC
    'B-2 NC
    'C-2 NC
    'D-2 NC
    'A-3 GPIOM3-42 :LoopAFaultB
    'B-3 GPIOM0-69 :LoopBFaultB
    'C-3 GPIOM1-09 :LoopAReady
    'D-3 GPIOM2-17 :LoopBReady
    'A-4 GPIOM3-44 :LoopASyncB
    'B-4 GPIOM0-68 :LoopBSyncB
    'C-4 GPIOM1-13 :CboutA
    'D-4 GPIOM2-08 :CboutB
    'A-5 ES3338-16 :3338_LoopA_D0
    'B-5 ES3338-17 :3338_LoopA_D1
    'C-5 ES3338-48 :3338_LoopA_D2
    'D-5 ES3338-49 :3338_LoopA_D3
    'A-6 ES3338-20 :3338_LoopA_D4
    'B-6 ES3338-21 :3338_LoopA_D5
    'C-6 ES3338-53 :3338_LoopA_D6
    'D-6 ES3338-54 :3338_LoopA_D7
    'A-7 ES3338-24 :3338_LoopA_A0
    'B-7 ES3338-25 :3338_LoopA_A1
    'C-7 ES3338-58 :3338_LoopA_A2
    'D-7 ES3338-59 :3338_LoopA_A3
    'A-8 NC
    'B-8 NC
    'C-8 GPIOM1-08 :LoopAPh2
    'D-8 GPIOM2-12 :LoopBPh2
    'A-9 GPIOM3-38 :LoopAPh5
    'B-9 GPIOM0-61 :LoopBPh5
    'C-9 GPIOM1-04 :LoopAPh4
    'D-9 GPIOM2-04 :LoopBPh4
    'A-10 GPIOM3-35 :LoopAPh7
    'B-10 GPIOM0-58 :LoopBPh7
    'C-10 GPIOM1-01 :LoopAPh6
    'D-10 GPIOM1-45 :LoopBPh6
    'A-11 NC
    'B-11 NC
    'C-11 NC
    'D-11 NC
    'A-12 NC
    'B-12 NC
    'C-12 NC
    'D-12 NC
    'A-13 GPIOM3-41 :LoopASyncA
    'B-13 GPIOM0-57 :LoopBSyncA
    'C-13 GPIOM1-12 :EnDrv
    'D-13 NC
    'A-14 NC
    'B-14 NC
    'C-14 GPIOM1-36 :LoopAPh1
    'D-14 GPIOM2-02 :LoopBPh1
    'A-15 GPIOM3-34 :LoopAPh8
    'B-15 GPIOM0-65 :LoopBPh8
    'C-15 GPIOM1-00 :LoopAPh3
    'D-15 GPIOM1-46 :LoopBPh3
    'A-16 NC
    'B-16 NC
    'C-16 NC
    'D-16 NC

    Private components As System.ComponentModel.IContainer
    Friend WithEvents cboLoopBMinToffTime As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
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
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents chkEnableAutoPhaseDetect As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopBUseDoubleDriver As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopBCbootRefresh As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopAUseDoubleDriver As System.Windows.Forms.CheckBox
    Friend WithEvents chkLoopACbootRefresh As System.Windows.Forms.CheckBox
    Friend WithEvents chkTmonWaitOK As System.Windows.Forms.CheckBox

    Private loop_mode As Integer
    ''' <summary>
    ''' The default string comparer is case-sensitive, and Add with a key that is already present
    ''' throws ArgumentException.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' Set by the field initializer, which runs when the constructor starts and before
    ''' InitializeComponent. MainModule.frmMain must already exist at that point. If it is Nothing,
    ''' this field stays Nothing and no Handles RegisterUpdate handler fires unless the field is
    ''' reassigned.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = MainModule.frmMain
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0
    Private lp0_atrh_en_previous As Integer
    Private lp0_atrl_en_previous As Integer
    Private lp1_atrh_en_previous As Integer
    Private lp1_atrl_en_previous As Integer
    Private shutdown_mask_15_0_previous As Integer
    Private shutdown_mask_23_16_previous As Integer
    ''' <summary>
    ''' Starts False. The two mask snapshots above default to 0, so without this flag a stored 0
    ''' cannot be told apart from a snapshot that was never taken.
    ''' </summary>
    Private shutdown_mask_previous_updated As Boolean = False

#End Region

    ''' <summary>
    ''' Every WithEvents control above is Nothing until InitializeComponent runs, so no control may
    ''' be used before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Marks the method as non-user code, so with Just My Code enabled the debugger steps over it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base Form is disposed even when disposing the component container
        ' throws.
        Try
            ' components is Nothing when the designer created nothing that needs it. When
            ' disposing is False the call comes from finalization, and managed objects must not be
            ' touched then.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
