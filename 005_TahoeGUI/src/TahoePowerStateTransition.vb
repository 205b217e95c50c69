' Defines a Windows Forms window that holds a name-to-RegisterClass lookup, load and error flags,
' selected device and group indices and two tab page lists, and releases its designer components
' before the base form on disposal.
Imports System.ComponentModel
Imports PowerCommand
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class TahoePowerStateTransition
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)
    Dim ErrorDetected As Boolean = False
    ''' <summary>
    ''' WithEvents lets this form handle events raised by MainModule.frmMain, read when the instance
    ''' is created.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = MainModule.frmMain
    Dim FormLoaded As Boolean = False
    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0
    Dim lstTabAPages As New List(Of TabPage)
    Dim lstTabBPages As New List(Of TabPage)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally runs base disposal even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
