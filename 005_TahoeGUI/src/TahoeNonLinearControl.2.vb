' Tab-based form for two loops: construction selects the requested loop's tab, and the form
' refreshes whenever the shared main form raises PropertyChanged for "Tahoe".
Partial Public Class TahoeNonLinearControl
    Inherits System.Windows.Forms.Form

    Public WithEvents RegisterUpdate As MainForm = MainModule.frmMain

    Sub New(Optional ByVal LoopNumber As Integer = 0)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        SetTabSelection(LoopNumber)
    End Sub

    Public Sub SetTabSelection(ByVal LoopNumber As Integer)
        tbcTopLevel.SelectedIndex = LoopNumber
        ' A loop number of 0 resets loop A's inner tabs to their first page; any other number
        ' resets loop B's instead.
        If LoopNumber = 0 Then
            tbcLoopA.SelectedIndex = 0
        Else
            tbcLoopB.SelectedIndex = 0
        End If
    End Sub

    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        Select Case e.PropertyName
            Case "Tahoe"
                RefreshForm()
        End Select
    End Sub

End Class
