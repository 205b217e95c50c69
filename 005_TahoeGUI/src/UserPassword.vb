''' <summary>
''' Dialog whose Continue button only closes the form.
''' </summary>
Public Class UserPassword

    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click
        Me.Close()
    End Sub
End Class
