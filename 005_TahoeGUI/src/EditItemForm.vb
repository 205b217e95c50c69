''' <summary>
''' Asks for a new text in place of the given one; on OK the entry is in newText.
''' </summary>
Public Class EditItemForm
    Public newText As String

    Public Sub New(ByVal text As String)
        InitializeComponent()
        txtItem.Text = text
        newText = text
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        newText = txtItem.Text
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
