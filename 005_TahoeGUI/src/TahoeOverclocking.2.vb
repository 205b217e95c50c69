' Refreshes the form through RefreshForm whenever RegisterUpdate reports a Tahoe property change
' or the form becomes visible after loading.
Imports System.ComponentModel
Partial Public Class TahoeOverclocking
    Inherits System.Windows.Forms.Form

    Private Sub RegisterUpdate_Event(sender As Object, e As PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged

        If e.PropertyName = "Tahoe" Then
            RefreshForm()
        End If

    End Sub
    Private Sub TahoeOnOffSettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Hiding the form also raises VisibleChanged, so Visible is checked to skip refreshing
        ' then.
        If (Me.Visible And FormLoaded) Then
            RefreshForm()
        End If
    End Sub
End Class
