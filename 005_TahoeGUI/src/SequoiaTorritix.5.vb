' Reacts to selection changes in the Imon and phase combo boxes. Each change appends an asterisk
' to the write button's caption to flag settings not yet written. The function and phase handlers
' also clear the error that SetError shows. The chosen Imon function decides whether polarity and
' drive stay editable.
Imports System

Partial Public Class SequoiaTorritix
    Inherits System.Windows.Forms.Form

    Private Sub cboImonFunction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboImonFunction.SelectedIndexChanged
        ' An index of -1 means nothing is selected, so the error is shown and the caption stays
        ' unchanged.
        If Me.cboImonFunction.SelectedIndex <> -1 Then
            ' enable or disable polarity as a function of selected function... Disable on the Disable item
            If Me.cboImonFunction.SelectedItem.ToString = "Disabled" Then
                Me.cboImonPolarity.Enabled = False
                Me.cboImonDrive.Enabled = False
            ElseIf Me.cboImonFunction.SelectedIndex = 6 Then
                ' At function index 6, polarity is locked to its second item while drive stays
                ' editable.
                Me.cboImonPolarity.Enabled = False
                Me.cboImonDrive.Enabled = True
                ' This fires the polarity handler if the index actually changes.
                Me.cboImonPolarity.SelectedIndex = 1
            Else
                Me.cboImonPolarity.Enabled = True
                Me.cboImonDrive.Enabled = True
            End If
            SetError(Me.cboImonFunction, "")
            Me.btnWrite.Text = "Write to device*"
        Else
            SetError(Me.cboImonFunction, "Please select a valid item")
        End If
    End Sub
    Private Sub cboImonPolarity_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboImonPolarity.SelectedIndexChanged
        Me.btnWrite.Text = "Write to device*"
    End Sub
    Private Sub cboImonDrive_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboImonDrive.SelectedIndexChanged
        Me.btnWrite.Text = "Write to device*"
    End Sub
    Private Sub cboPhaseSelection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPhaseSelection.SelectedIndexChanged
        SetError(Me.cboPhaseSelection, "")
        Me.btnWrite.Text = "Write to device*"
    End Sub
End Class
