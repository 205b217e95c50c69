' A designer-generated partial Windows Forms form declares the controls for two loops, A and B:
' numeric inputs for gain adjust, condition and four track current-sense estimator values, plus
' combo boxes for phase selection and IMON drive, function and polarity, arranged in group boxes.
' It also keeps a string-keyed dictionary of RegisterClass entries, a loaded flag and two
' selection indices. A WithEvents link to MainModule.frmMain lets the form handle that main form's
' events. The constructor builds the controls, and Dispose releases the component container.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SierraBTorritix
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets Handles clauses attach to their events. Loop A and
    ''' loop B each get a parallel set of NumericUpDown inputs with labels.
    ''' </summary>
    Friend WithEvents nudLoopBGainAdjust As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBCondition As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lbl_LoopA_DCRTCUnit As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents grpLoopBCurrentSense As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' An ErrorProvider shows a blinking icon and a message beside whichever control it is set on.
    ''' </summary>
    Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cboPhaseSelection As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents grpIMON As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents cboImonDrive As System.Windows.Forms.ComboBox
    Friend WithEvents cboImonFunction As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cboImonPolarity As System.Windows.Forms.ComboBox
    Friend WithEvents grpTrackCurSenseEstimator As System.Windows.Forms.GroupBox
    Friend WithEvents grpTrackCurSenseEstimatorLoopB As System.Windows.Forms.GroupBox
    Friend WithEvents lblLoopBKtrackHiz As System.Windows.Forms.Label
    Friend WithEvents nudLoopBKtrackHiz As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBKtrackOff As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBKtrackOff As System.Windows.Forms.Label
    Friend WithEvents nudLoopBKtrackOn As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBKtrackTr As System.Windows.Forms.Label
    Friend WithEvents lblLoopBKtrackOn As System.Windows.Forms.Label
    Friend WithEvents nudLoopBKtrackTr As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpTrackCurSenseEstimatorLoopA As System.Windows.Forms.GroupBox
    Friend WithEvents lblLoopAKtrackHiz As System.Windows.Forms.Label
    Friend WithEvents nudLoopAKtrackHiz As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopAKtrackOff As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopAKtrackTr As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopAKtrackOff As System.Windows.Forms.Label
    Friend WithEvents lblLoopAKtrackTr As System.Windows.Forms.Label
    Friend WithEvents lblLoopAKtrackOn As System.Windows.Forms.Label
    Friend WithEvents nudLoopAKtrackOn As System.Windows.Forms.NumericUpDown

#Region "Declaration"
    ''' <summary>
    ''' The dictionary starts empty and maps a string key to one RegisterClass entry.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' The field is copied from MainModule.frmMain when this form is constructed, so it holds
    ''' whatever instance that field referenced at that moment. If that was Nothing, no events
    ''' arrive until the field is reassigned.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = MainModule.frmMain
    ''' <summary>
    ''' Both selection indices start at zero, the first position.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

#End Region

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because until then every
    ''' WithEvents control field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's Dispose runs even if disposing the
        ' container throws. The container is released only on an explicit Dispose, when disposing
        ' is True, and not during finalization.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
