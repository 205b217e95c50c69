''' <summary>
''' Sets the shared Board.Customer from a code typed into txtCustomer, then closes as a dialog whose
''' DialogResult tells a ShowDialog caller whether OK or Cancel was chosen.
''' </summary>
Public Class CustomerLogin

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Each test compares the upper-cased text, so the typed code's case is ignored; the stored
        ' customer name can differ from the code, e.g. the last-but-one code stores a different
        ' name.
        If txtCustomer.Text.ToUpper = "NORRANO88" Then
            Board.Customer = "NORRANO"
        ElseIf txtCustomer.Text.ToUpper = "1BRIVERIA1" Then
            Board.Customer = "BRIVERIA"
        ElseIf txtCustomer.Text.ToUpper = "SONYONLY" Then
            Board.Customer = "Sony"
        ElseIf txtCustomer.Text.ToUpper = "CONTOSOONLY" Then
            Board.Customer = "Contoso"
        ElseIf txtCustomer.Text.ToUpper = "HPONLY" Then
            Board.Customer = "IXVEVO"
        ElseIf txtCustomer.Text.ToUpper = "FABRIKAMONLY" Then
            Board.Customer = "Fabrikam"
        ElseIf txtCustomer.Text.ToUpper = "IBM" Then
            Board.Customer = "IBM"
        Else
            ' Any unmatched text, including an empty box, gives General rather than an error.
            Board.Customer = "General"
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel leaves Board.Customer as it was.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub LoginForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
