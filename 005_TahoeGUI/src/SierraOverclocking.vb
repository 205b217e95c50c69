' The designer-generated part of a Windows Forms dialog that holds loop A and loop B resolution
' combo boxes and labels. It also keeps form-level state: a string-keyed RegisterClass dictionary,
' a loaded flag and device and group selection indexes. The constructor runs InitializeComponent
' so the controls exist before they are used.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SierraOverclocking
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the component container
        ' throws.
        Try
            ' components stays Nothing when the designer adds no components. When disposing is
            ' False, only base cleanup runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboLoopAIccMaxResolution As System.Windows.Forms.ComboBox
    Friend WithEvents lblLoopBPinMaxResolution As System.Windows.Forms.Label
    Friend WithEvents cboLoopBPinMaxResolution As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboLoopBIccMaxResolution As System.Windows.Forms.ComboBox

    Const LOOPA As Integer = 0
    Const LOOPB As Integer = 1

    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)
    Dim FormLoaded As Boolean = False

    ''' <summary>
    ''' WithEvents lets handlers in this class respond to events that frmMain raises. The field is
    ''' assigned when the form is constructed.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
