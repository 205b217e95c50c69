' Partial Windows Forms dialog holding designer-declared controls and the state for mapping
' control names to RegisterClass entries, plus selected device and group indices; it subscribes to
' events of the shared main form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SequoiaOverclocking
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtLoopBPinMax As System.Windows.Forms.TextBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button

    Const LOOPA As Integer = 0
    Const LOOPB As Integer = 1

    ''' <summary>
    ''' Uses the default string comparer, so keys are matched case-sensitively.
    ''' </summary>
    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)
    Dim FormLoaded As Boolean = False

    ''' <summary>
    ''' Set to frmMain when the form is constructed; WithEvents lets handlers written with Handles
    ''' RegisterUpdate receive that form's events.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain

    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0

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
            ' Sits in Finally so base disposal still runs if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
