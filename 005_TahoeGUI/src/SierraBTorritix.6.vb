' Handles selection changes on the Imon and phase-selection combo boxes of a partial form. Every
' handler appends an asterisk to the write button's caption to flag unwritten edits, and the Imon
' function choice also decides whether the polarity and drive boxes can be edited.
Option Explicit On
Option Strict On
Option Infer Off

Partial Public Class SierraBTorritix
    Inherits System.Windows.Forms.Form

    Private Sub cboImonFunction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboImonFunction.SelectedIndexChanged
        ' An index of -1 means nothing is selected, which is reported as an error instead of
        ' changing the dependent boxes.
        If cboImonFunction.SelectedIndex <> -1 Then
            If cboImonFunction.SelectedItem.ToString = "Disabled" Then
                cboImonPolarity.Enabled = False
                cboImonDrive.Enabled = False
            ElseIf cboImonFunction.SelectedIndex = 6 Then  'When Imon Fucntion is set to Flag it has a Odn based Controller based option that
                cboImonPolarity.Enabled = False            'requires Polarity to be set to Not Active Low
                cboImonDrive.Enabled = True
                cboImonPolarity.SelectedIndex = 1
            Else
                cboImonPolarity.Enabled = True
                cboImonDrive.Enabled = True
            End If
            SetError(cboImonFunction, "")
            btnWrite.Text = "Write to device*"
        Else
            SetError(cboImonFunction, "Please select a valid item")
        End If
    End Sub

    Private Sub cboImonPolarity_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboImonPolarity.SelectedIndexChanged
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub cboImonDrive_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboImonDrive.SelectedIndexChanged
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Any phase choice counts as valid, so its error text is reset without checking the index.
    ''' </summary>
    Private Sub cboPhaseSelection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPhaseSelection.SelectedIndexChanged
        SetError(cboPhaseSelection, "")
        btnWrite.Text = "Write to device*"
    End Sub

End Class
