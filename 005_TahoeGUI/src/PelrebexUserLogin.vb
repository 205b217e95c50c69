''' <summary>
''' User Login class
''' </summary>
''' <remarks></remarks>
Public Class PelrebexUserLogin
    Inherits Form

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Matching is case-insensitive through ToUpper, and any text not listed, including an
        ' empty box, sets the level to DESIGNER.
        Select Case txtUSerLevel.Text.ToUpper
            Case "MOUNTAIN"
                Board.UserLevel = "MOUNTAIN"
            Case "POWERUSER"
                Board.UserLevel = "POWERUSER"
            Case "FAE"
                Board.UserLevel = "FAE"
            Case "TRIMPATCH"
                ' This case leaves Board.UserLevel as it was and only makes the mnuMalibu menu on
                ' frmMain visible.
                frmMain.mnuMalibu.Visible = True
            Case Else
                Board.UserLevel = "DESIGNER"
        End Select

        ' OK is returned for every entry, so callers cannot tell a recognised level from the
        ' DESIGNER fallback.
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub LoginForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub LoginForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Focus is set in Shown, not Load, because a control only takes focus once the form is
        ' visible.
        txtUSerLevel.Focus()
    End Sub
End Class
