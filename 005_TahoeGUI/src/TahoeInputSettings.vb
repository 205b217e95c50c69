' Partial Windows Forms dialog holding a string-keyed map of RegisterClass objects, device and
' group selection indices, and a WithEvents link to the main form.
Imports System.ComponentModel



<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TahoeInputSettings
    Inherits System.Windows.Forms.Form

    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)
    Dim FormLoaded As Boolean = False

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class respond to the main form's events; the field
    ''' is bound to MainModule.frmMain when this form is constructed.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = MainModule.frmMain

    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0


    Dim frmInputSenseDesignTool As TahoeInputSenseDesignTool

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form dispose even if disposing the component container
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboPiReCalibrationCycle As System.Windows.Forms.ComboBox
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents pnlIinOffset As System.Windows.Forms.Panel
    Friend WithEvents btnHelp As System.Windows.Forms.Button

End Class
