' Keeps one window's state: selected device and group indexes, a string-keyed register lookup, two
' tab-page lists and an event-bound main-form reference; it also builds and disposes the form's
' designer components.
Imports PFRClientLib

Partial Public Class SierraBEngineering
    Inherits System.Windows.Forms.Form

#Region "Variables"
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0
    Private ControlDictionary As Dictionary(Of String, RegisterClass) = New Dictionary(Of String, RegisterClass)
    ''' <summary>
    ''' WithEvents lets this form handle events raised by MainModule.frmMain.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = MainModule.frmMain
    Private lstTabAPages As New List(Of TabPage)
    Private lstTabBPages As New List(Of TabPage)

#End Region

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
            ' Sits in Finally so base disposal still runs if component disposal throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
