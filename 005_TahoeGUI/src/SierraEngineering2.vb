' One sentence: the form keeps device and group selection indices, a string-keyed register lookup,
' tab page lists and a main-form link for events, and frees designer components on disposal.
Imports System.Math
Partial Public Class SierraEngineering
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0
    Dim ControlDictionary As New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' WithEvents lets this form handle events raised by the referenced MainForm.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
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
            ' Running base disposal in Finally ensures it happens even if component disposal
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
