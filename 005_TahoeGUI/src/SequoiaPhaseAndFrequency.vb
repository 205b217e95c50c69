' Declares the designer half of a Windows form that holds its controls, a list of integer maps,
' selection indices, a name-keyed register map and a link to the main form whose events it can
' handle; the constructor builds the controls and Dispose releases them.
Option Strict Off
Option Explicit On
Imports TahoeGUI.OBDEREN23xx_xx.CommunicationRoutines
Imports TahoeGUI.OBDEREN23xx_xx
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Threading
Imports System.Windows.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SequoiaPhaseAndFrequency
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cboOperationMode As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents pnlLoopBPS3 As Panel
    Friend WithEvents pnlLoopAPS3 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents btnHelp As Button

    Dim frmPinoutDiagram As SequoiaPinoutDiagram

    Dim SequoiaFswList As New List(Of Dictionary(Of Integer, Integer))
    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0
    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)

    Dim formLoaded As Boolean = False
    ''' <summary>
    ''' WithEvents lets handlers on this form respond to events from the main form instance captured
    ''' when fields initialize.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    ''' <summary>
    ''' Field initializers have already run here, so InitializeComponent sees RegisterUpdate set.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Dispose run even if disposing the container throws.
        Try
            ' The container is released only on explicit disposal, not from the finalizer path,
            ' and is skipped when it was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
