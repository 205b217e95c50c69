' Holds the designer half of a partial Windows Forms dialog: its disposal logic, its constructor
' and its instance state, including a string-to-RegisterClass lookup and two selection indices.
Option Explicit On

Imports TahoeGUI.GeneralCalculations

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SierraBPhaseAndFrequency
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This runs in Finally so the base form is disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private frmPinoutDiagram As SierraBPinoutDiagram

    Private SierraBFswList As New List(Of Dictionary(Of Integer, Integer))

    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    Private formLoaded As Boolean = False

    ''' <summary>
    ''' WithEvents lets this form's handlers receive events from the MainForm instance captured when
    ''' the form is constructed.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
