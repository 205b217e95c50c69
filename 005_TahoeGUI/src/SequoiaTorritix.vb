' A Windows Forms window that keeps a name-keyed map of RegisterClass entries, tracks a selected
' device and group index, and listens for events from the main form held in MainModule.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SequoiaTorritix
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents nudLoopAKtrackOn As System.Windows.Forms.NumericUpDown

    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)
    Private FormLoaded As Boolean = False
    ''' <summary>
    ''' Takes whatever MainModule.frmMain holds when this form is constructed, and WithEvents lets
    ''' handlers here receive that form's events.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = MainModule.frmMain
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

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
            ' This sits in Finally so the base form is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
