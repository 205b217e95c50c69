' Declares the designer half of a Windows Forms dialog whose combo boxes, labels, group boxes and
' numeric up-down controls hold settings for loop A and loop B, plus refresh and help buttons. The
' constructor builds the controls through InitializeComponent, and Dispose releases the component
' container before the base form cleans up. Alongside the controls the form keeps its own state: a
' string-keyed dictionary of RegisterClass entries, a loaded flag, selected device and group
' indexes, and integer snapshots with a flag for whether they were filled.
Option Explicit On
Option Strict On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TahoeMisc
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is declared WithEvents so handlers can attach with a Handles clause, and
    ''' each stays Nothing until InitializeComponent creates it.
    ''' </summary>
    Friend WithEvents cboLoopBMinHiZ As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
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
    Friend WithEvents grpLoopBIsenGain As System.Windows.Forms.GroupBox
    Friend WithEvents grpLoopAIsenGain As System.Windows.Forms.GroupBox
    Friend WithEvents lblLoopAIsenGainPh8 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAIsenGainPh7 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAIsenGainPh6 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAIsenGainPh5 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAIsenGainPh4 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAIsenGainPh3 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAIsenGainPh2 As System.Windows.Forms.Label
    Friend WithEvents lblLoopAIsenGainPh1 As System.Windows.Forms.Label
    Friend WithEvents nudLoopBIsenGainPh2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBIsenGainPh3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBIsenGainPh4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBIsenGainPh1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBIsenGainPh4 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBIsenGainPh3 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBIsenGainPh2 As System.Windows.Forms.Label
    Friend WithEvents lblLoopBIsenGainPh1 As System.Windows.Forms.Label
    Friend WithEvents nudLoopAIsenGainPh6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopAIsenGainPh7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopAIsenGainPh8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopAIsenGainPh5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopAIsenGainPh2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopAIsenGainPh3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopAIsenGainPh4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopADutyCycle As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBDutyCycle As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button

#Region " TahoeMisc Form Code"

    Private loop_mode As Integer
    ''' <summary>
    ''' Starts empty when the form is constructed; Dictionary.Add throws on a duplicate key, so each
    ''' key can be added only once.
    ''' </summary>
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    Private FormLoaded As Boolean = False

    ''' <summary>
    ''' The initializer runs during construction, before InitializeComponent, and binds to whatever
    ''' frmMain refers to at that moment, so events from that MainForm instance can be handled here;
    ''' if frmMain is Nothing then, no events arrive.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    ''' <summary>
    ''' Both selection indexes start at 0.
    ''' </summary>
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

#End Region

#Region "   Register Read Update "
    Dim lp0_atrh_en_previous As Integer
    Dim lp0_atrl_en_previous As Integer
    Dim lp1_atrh_en_previous As Integer
    Dim lp1_atrl_en_previous As Integer
    Dim shutdown_mask_15_0_previous As Integer
    Dim shutdown_mask_23_16_previous As Integer
    ''' <summary>
    ''' The integer snapshots above start at 0, which looks the same as a stored zero, so this flag
    ''' starting False is what can tell never-set apart from set.
    ''' </summary>
    Dim shutdown_mask_previous_updated As Boolean = False
#End Region

    ''' <summary>
    ''' InitializeComponent must run in the constructor; without it every control field stays
    ''' Nothing and the form shows no controls.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base form dispose even if releasing the container throws, and the
        ' Nothing check skips a container that was never created.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
