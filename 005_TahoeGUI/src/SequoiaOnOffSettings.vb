' Designer-generated part of a Windows Forms settings window for two loops, labelled A and B,
' covering start-up rate, turn-on and turn-off delays and rate options. The constructor runs
' InitializeComponent first, so the WithEvents control fields exist before any other code uses
' them. Dispose releases the designer's component container and then the base form.
Imports TahoeGUI.MainModule
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports System.Threading

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SequoiaOnOffSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form dispose even if disposing the component container
        ' throws.
        Try
            ' When disposing is False (the finalizer path), managed components are left alone and
            ' only the base cleanup runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtLoopBStartUpRate As System.Windows.Forms.TextBox
    Friend WithEvents lblLoopBStartUpRate As System.Windows.Forms.Label
    Friend WithEvents nudLoopBStartUpShutdownRateIndex As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLoopBTurnOnDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLoopBStartUpShutdownRateIndex As System.Windows.Forms.Label
    Friend WithEvents lblLoopBTurnOnDelay As System.Windows.Forms.Label
    Friend WithEvents cboLoopBStartupRate As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopBStartupRateSelection As System.Windows.Forms.Label
    ''' <summary>
    ''' Each ErrorProvider keeps one message per control, so three providers let an error, a
    ''' write-button error and a warning show side by side on the same control.
    ''' </summary>
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents errWriteButton As System.Windows.Forms.ErrorProvider
    Friend WithEvents WarningProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtLoopATurnOnDelay As System.Windows.Forms.TextBox
    Friend WithEvents txtLoopBTurnOnDelay As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtLoopATurnOffDelay As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBTurnOffDelay As System.Windows.Forms.TextBox
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents cboLoopARateOption As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboLoopBRateOption As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnPMBus As Button
    Friend WithEvents PanelcboLoopAVRReadyAssertFor As Panel
    Friend WithEvents PanelcboLoopAStartupRate As Panel
    Friend WithEvents PanelcboLoopARateOption As Panel
    Friend WithEvents PanelcboVRShutdownOnFault As Panel
    Friend WithEvents PanelcboLoopBStartupRate As Panel
    Friend WithEvents PanelcboLoopBRateOption As Panel
    Friend WithEvents cboLoopAVRReadyAssertAt As ComboBox
    Friend WithEvents PanelcboLoopAVRReadyAssertAt As Panel
    Friend WithEvents btnHelp As Button

    ''' <summary>
    ''' Starts empty, and each string key maps to a single RegisterClass; calling Add with a key
    ''' already present throws.
    ''' </summary>
    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)
    Dim FormLoaded As Boolean = False
    ''' <summary>
    ''' Declared WithEvents, so handlers in this class can respond to events raised by the MainForm
    ''' instance taken from frmMain when the form is built.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0
    ''' <summary>
    ''' With As New, each of the two names gets its own separate empty list.
    ''' </summary>
    Dim lstTabAPages, lstTabBPages As New List(Of TabPage)

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
