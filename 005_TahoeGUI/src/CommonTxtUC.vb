''' <summary>
''' Attaches error messages to controls through ErrorProvider1, casting the sender to Control, so
''' any non-control sender makes the cast fail. setIconPadding recurses through nested Controls
''' collections, so every descendant's icon sits at middle-right with 5 pixels padding.
''' </summary>
Public Class CommonTxtUC
    Private Sub SetError(ByVal sender As Object, ByVal errorString As String)
        ErrorProvider1.SetError(CType(sender, Control), errorString)
    End Sub

    Private Sub CommonTxtUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub setIconPadding(ByVal Provider As ErrorProvider, ByVal controls As Control.ControlCollection)
        For Each ctl As Control In controls
            Provider.SetIconPadding(ctl, 5)
            Provider.SetIconAlignment(ctl, ErrorIconAlignment.MiddleRight)
            setIconPadding(Provider, ctl.Controls)
        Next
    End Sub
End Class
