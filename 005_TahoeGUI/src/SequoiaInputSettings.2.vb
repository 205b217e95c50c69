' Windows form that keeps a string-keyed RegisterClass lookup, a loaded flag and selected device
' and group indices, holds frmMain WithEvents to handle its events, and frees designer components
' when disposed.
Partial Public Class SequoiaInputSettings
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    Dim FormLoaded As Boolean = False
    Public WithEvents RegisterUpdate As MainForm = frmMain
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
            ' Runs in Finally so the base form still releases its resources even if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
