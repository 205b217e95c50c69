''' <summary>
''' Dialog whose only behaviour is that its OK button closes the form.
''' </summary>
Public Class LANLETRAIntelDCRIntegrated

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
