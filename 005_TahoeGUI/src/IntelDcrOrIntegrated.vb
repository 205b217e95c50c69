''' <summary>
''' Dialog whose only handled event is the OK button, which closes the form.
''' </summary>
Public Class IntelDcrOrIntegrated

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
