<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SierraInputSettings
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label3 As Label
    Friend WithEvents cboPiReCalibrationCycle As ComboBox
    Friend WithEvents btnRefresh As Button
    Friend WithEvents pnlIinOffset As Panel
    Friend WithEvents btnHelp As Button

    ''' <summary>
    ''' Created with each instance, so it starts empty rather than Nothing.
    ''' </summary>
    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)
    Dim FormLoaded As Boolean = False
    'Reference to the parent DGV (Mainform in most cases).
    Public WithEvents RegisterUpdate As MainForm = frmMain
    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0
    ''' <summary>
    ''' Starts as Nothing, and no instance exists until one is assigned.
    ''' </summary>
    Dim frmInputSenseDesignTool As SierraInputSenseDesignTool

    ''' <summary>
    ''' InitializeComponent creates and assigns every control field, so no control may be used
    ''' before it runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the container throws, so the form's
        ' own handle and controls are still released.
        Try
            ' components stays Nothing when the designer added nothing to the container. When
            ' disposing is False the call comes from the finalizer, and managed objects must not
            ' be touched on that path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
