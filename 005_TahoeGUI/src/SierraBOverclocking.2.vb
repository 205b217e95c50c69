' Refreshes the form whenever RegisterUpdate raises PropertyChanged for "SierraB"; changes to any
' other property name are ignored.
Partial Class SierraBOverclocking
    Inherits System.Windows.Forms.Form

    Private Sub RegisterUpdate_Event(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles RegisterUpdate.PropertyChanged
        If e.PropertyName = "SierraB" Then RefreshForm()
    End Sub
End Class
