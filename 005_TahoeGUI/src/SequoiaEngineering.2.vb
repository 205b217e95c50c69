' A form whose constructor builds its controls, and whose WithEvents field lets Handles clauses in
' this class respond to frmMain's events. Dispose frees the designer's components only when
' disposing, and the Finally block ensures the base form is always disposed.
Partial Public Class SequoiaEngineering
    Inherits Form

    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0
    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)
    Public WithEvents RegisterUpdate As MainForm = frmMain
    Dim lstTabAPages As New List(Of TabPage)
    Dim lstTabBPages As New List(Of TabPage)

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
