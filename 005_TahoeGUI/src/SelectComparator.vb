''' <summary>
''' Dialog whose OK button only closes the form.
''' </summary>
Public Class SelectComparator

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub


End Class
