' Windows form part that holds the form's shared state fields and its construction and teardown:
' the constructor builds the designer controls, and Dispose releases the designer's component
' container before the base form.
Partial Public Class SierraPowerStateTransition
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

#Region "General Code"
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)
    Private ErrorDetected As Boolean = False
    ''' <summary>
    ''' WithEvents lets this form's methods handle events raised by whatever instance it is given.
    ''' </summary>
    Public WithEvents RegisterUpdate As MainForm = frmMain
    Private FormLoaded As Boolean = False
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0
    Private lstTabAPages As New List(Of TabPage)
    Private lstTabBPages As New List(Of TabPage)


#End Region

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
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
