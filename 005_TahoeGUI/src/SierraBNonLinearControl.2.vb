' Shows the non-linear control settings of one board device for two loops, A and B, each on its
' own tab page. The constructor picks the starting tab from a loop number. On load, the form reads
' the trackbar positions from the Board data, builds its control dictionary and fills itself with
' data. It refreshes when the main form raises a "SierraB" property change, and again each time it
' is shown. A user close only hides the form, so the same instance is reused.
Imports TahoeGUI.SystemAndPmbusProperitiesModule
Imports TahoeGUI.CalibratorAndSleutModule
Imports TahoeGUI.GlobalVariables
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.SqlClient
Imports System.ComponentModel

Partial Public Class SierraBNonLinearControl
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps a string key to a RegisterClass; it is filled by BuildControlDictionary during load.
    ''' </summary>
    Public ControlDictionary As New Dictionary(Of String, RegisterClass)
    Public ErrorDetected As Boolean = False
    Public WithEvents RegisterUpdate As MainForm = frmMain
    ''' <summary>
    ''' Set only at the end of load, so VisibleChanged cannot refresh before the dictionary exists.
    ''' </summary>
    Dim FormLoaded As Boolean = False
    Dim SelectedDeviceIndex As Integer = 0
    Dim SelectedGroupIndex As Integer = 0

    ''' <summary>
    ''' For example, LoopNumber 1 selects top tab 1 and resets loop B's sub tab to its first page.
    ''' </summary>
    Public Sub New(Optional LoopNumber As Integer = 0)
        ' This call is required by the designer.
        InitializeComponent()
        'set the tab object indexes
        SetTabSelection(LoopNumber)
    End Sub


    Sub SetTabSelection(LoopNumber As Integer)
        'set Top level tab
        tbcTopLevel.SelectedIndex = LoopNumber
        'set sub tab
        If LoopNumber = 0 Then
            tbcLoopA.SelectedIndex = 0
        Else
            tbcLoopB.SelectedIndex = 0
        End If
    End Sub


    Private Sub RegisterUpdate_Event(sender As Object, e As PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        ' Other property names from the main form are ignored.
        If e.PropertyName = "SierraB" Then
            RefreshForm()
        End If
    End Sub

    Private Sub SierraBNonLinearControl_Load(sender As Object, e As EventArgs) Handles Me.Load
        setIconPadding(ErrorProvider1, ErrorProvider1.ContainerControl.Controls)
        setIconPadding(WarningProvider, ErrorProvider1.ContainerControl.Controls)
        errWriteButton.SetIconPadding(btnWrite, 5)
        ' The shared indices are set before any Board data is read.
        FormGroupIndex = SelectedGroupIndex
        FormDeviceIndex = SelectedDeviceIndex
        trkLoopADvidOvershoot.Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkLoopAOvershoot
        trkLoopADvidUndershoot.Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkLoopAundershoot
        trkLoopBDvidOvershoot.Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkloopBOvershoot
        trkLoopBDvidUndershoot.Value = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkloopBundershoot
        tbcTopLevel.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopA.DrawMode = TabDrawMode.OwnerDrawFixed
        tbcLoopB.DrawMode = TabDrawMode.OwnerDrawFixed
        'Build the control dictionary for all controls in the form
        BuildControlDictionary()
        'Refresh the form with data
        RefreshForm()
        tmrErrorProvider.Start()
        FormLoaded = True
    End Sub


    Private Sub SierraBNonLinearControl_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If FormLoaded And Me.Visible Then
            RefreshForm()
        End If
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' ORs one extra extended style bit into the styles the base class already set.
            cp.ExStyle = cp.ExStyle Or 33554432
            Return cp
        End Get
    End Property

    Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
        ' Other close reasons, such as the user closing the window, are cancelled.
        If e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.FormOwnerClosing Then
            e.Cancel = True
        End If
        MyBase.OnFormClosing(e)
        ' Hide runs in every case, so a cancelled close keeps the form alive but hidden.
        Me.Hide()
    End Sub

End Class
