Imports TahoeGUI.MainModule

Partial Public Class TahoeEngineering
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    ''Variable to track: which device is selected for view and detecting its relative Group
    Private SelectedDeviceIndex As Integer = 0
    Private SelectedGroupIndex As Integer = 0

    'Collecting a reference to controls of the register of a group of the selected device
    ' controlKey: <DeviceName>.<GroupName>.<RegName>.<PropertyName>
    ' value: register class (controls + data size + data type)
    Private ControlDictionary As New Dictionary(Of String, RegisterClass)

    ''Pointer to main form lists
    Public WithEvents RegisterUpdate As MainForm = frmMain

    'Engineering Tab: add pages to list
    Dim lstTabAPages As New List(Of TabPage)
    Dim lstTabBPages As New List(Of TabPage)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose, not from the finalizer, and
            ' only when a container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is still disposed even when disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
