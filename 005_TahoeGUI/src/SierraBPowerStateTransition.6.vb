' Keeps two control loops' phase thresholds consistent on a device-settings form and toggles
' related UI. Editing a Loop B phase-drop control runs two steps in order: it re-clamps every
' later drop control into a window that starts at its predecessor's value, then rewrites the
' read-only phase-add boxes as drop value plus a hysteresis step picked from a combo box. Loop A
' has matching helpers over seven drop controls. Edits put an asterisk on the write button to flag
' unsaved changes. The form also shows the PFM tab only when a power-state combo selects index 2,
' mirrors the ignore-set-PS checkbox, and opens related windows through frmMain with loop index 0
' or 1.
Partial Public Class SierraBPowerStateTransition
    Inherits System.Windows.Forms.Form

#Region "Phase Drop vs. Phase Add - Loop A"
    Private Sub AdjustLoopAPhaseDrop(ByRef controlItem As NumericUpDown)
        Dim numericUpDownArray As New List(Of NumericUpDown) From {nudLoopAPhaseDropTo1Phase,
                                                                   nudLoopAPhaseDropTo2Phase,
                                                                   nudLoopAPhaseDropTo3Phase,
                                                                   nudLoopAPhaseDropTo4Phase,
                                                                   nudLoopAPhaseDropTo5Phase,
                                                                   nudLoopAPhaseDropTo6Phase,
                                                                   nudLoopAPhaseDropTo7Phase}

        ' Only the controls after the edited one are rewritten, so editing the last drop control
        ' changes nothing here.
        For i = numericUpDownArray.IndexOf(controlItem) + 1 To numericUpDownArray.Count - 1

            Dim currentNumericUpDown As NumericUpDown = numericUpDownArray(i)

            Dim currentRegisterClass As RegisterClass = ControlDictionary(currentNumericUpDown.Name)

            Dim registerValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegisterClass)
            ' Converts the raw register to display units, e.g. register 3 with Delta 1 and Offset
            ' 0 gives 3.
            Dim actualValue As Integer = registerValue * currentRegisterClass.Delta + currentRegisterClass.Offset
            Dim previousNumericUpDown As NumericUpDown = numericUpDownArray(i - 1)
            Dim minimum As Integer = Convert.ToInt32(previousNumericUpDown.Value)
            ' Each threshold may sit at most 62 above its predecessor, which keeps the list
            ' non-decreasing.
            Dim maximum As Integer = minimum + 62

            currentNumericUpDown.Minimum = minimum
            currentNumericUpDown.Maximum = maximum
            ' The stored value is an offset above the previous threshold, e.g. previous 10 and
            ' actualValue 3 give range 10..72 and value 13. actualValue must lie between 0 and 62,
            ' or the assignment throws.
            currentNumericUpDown.Value = minimum + actualValue

        Next

    End Sub

    Private Sub AdjustLoopAPhaseAdd()

        ' Indexed by the hysteresis combo's SelectedIndex, so a selection must exist; index 4 adds
        ' 6.
        Dim hysteresisArray() As Integer = {1, 2, 3, 4, 6, 8, 10, 12}

        ' A drop-to-1 threshold of 0 has no matching add point, so the box shows N/A instead of a
        ' number.
        If nudLoopAPhaseDropTo1Phase.Value = 0 Then
            txtLoopAPhaseAddTo2Phase.Text = "N/A"
        Else
            txtLoopAPhaseAddTo2Phase.Text = (nudLoopAPhaseDropTo1Phase.Value + hysteresisArray(cboLoopAHysteresis.SelectedIndex)).ToString
        End If

        ' Each add threshold is the next lower drop threshold plus hysteresis, e.g. drop-to-2 at
        ' 20 with index 2 shows 23.
        txtLoopAPhaseAddTo3Phase.Text = (nudLoopAPhaseDropTo2Phase.Value + hysteresisArray(cboLoopAHysteresis.SelectedIndex)).ToString
        txtLoopAPhaseAddTo4Phase.Text = (nudLoopAPhaseDropTo3Phase.Value + hysteresisArray(cboLoopAHysteresis.SelectedIndex)).ToString
        txtLoopAPhaseAddTo5Phase.Text = (nudLoopAPhaseDropTo4Phase.Value + hysteresisArray(cboLoopAHysteresis.SelectedIndex)).ToString
        txtLoopAPhaseAddTo6Phase.Text = (nudLoopAPhaseDropTo5Phase.Value + hysteresisArray(cboLoopAHysteresis.SelectedIndex)).ToString
        txtLoopAPhaseAddTo7Phase.Text = (nudLoopAPhaseDropTo6Phase.Value + hysteresisArray(cboLoopAHysteresis.SelectedIndex)).ToString
        txtLoopAPhaseAddTo8Phase.Text = (nudLoopAPhaseDropTo7Phase.Value + hysteresisArray(cboLoopAHysteresis.SelectedIndex)).ToString

    End Sub
#End Region

#Region "Phase Drop vs. Phase Add - Loop B"

    Private Sub nudLoopBPhaseDrop_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopBPhaseDropTo3Phase.ValueChanged, nudLoopBPhaseDropTo2Phase.ValueChanged, nudLoopBPhaseDropTo1Phase.ValueChanged

        ' Skips programmatic changes made while the form is loading or hidden, so populating
        ' controls neither marks the form dirty nor cascades.
        If FormLoaded And Visible Then

            btnWrite.Text = "Write to device*"

            ' Drop values are clamped first so the add boxes below are computed from the adjusted
            ' values. Setting Value on a later Loop B control raises its ValueChanged event, which
            ' reaches this handler again and repeats the cascade from that control.
            AdjustLoopBPhaseDrop(CType(sender, NumericUpDown))

            AdjustLoopBPhaseAdd()

        End If

    End Sub

    Private Sub nudLoopBPhaseAddHysteresis_ValueChanged(sender As Object, e As EventArgs)

        If FormLoaded And Visible Then

            ' Only the add boxes depend on hysteresis, so the drop controls are left as they are.
            btnWrite.Text = "Write to device*"

            AdjustLoopBPhaseAdd()

        End If

    End Sub

    Private Sub AdjustLoopBPhaseDrop(ByRef controlItem As NumericUpDown)

        ' Now, adjust the other two
        Dim numericUpDownArray As New List(Of NumericUpDown) From {nudLoopBPhaseDropTo1Phase,
                                                                   nudLoopBPhaseDropTo2Phase,
                                                                   nudLoopBPhaseDropTo3Phase}

        For i = numericUpDownArray.IndexOf(controlItem) + 1 To numericUpDownArray.Count - 1

            Dim currentNumericUpDown As NumericUpDown = numericUpDownArray(i)

            Dim currentRegisterClass As RegisterClass = ControlDictionary(currentNumericUpDown.Name)

            Dim registerValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegisterClass)
            Dim actualValue As Integer = registerValue * currentRegisterClass.Delta + currentRegisterClass.Offset
            Dim previousNumericUpDown As NumericUpDown = numericUpDownArray(i - 1)
            Dim minimum As Integer = Convert.ToInt32(previousNumericUpDown.Value)
            ' Same 62-step window as Loop A: the value is the register offset added to the
            ' previous threshold.
            Dim maximum As Integer = minimum + 62

            currentNumericUpDown.Minimum = minimum
            currentNumericUpDown.Maximum = maximum
            currentNumericUpDown.Value = minimum + actualValue

        Next

    End Sub

    Private Sub AdjustLoopBPhaseAdd()

        Dim hysteresisArray() As Integer = {1, 2, 3, 4, 6, 8, 10, 12}

        ' Loop B has only three drop thresholds, so only add-to-2 through add-to-4 are derived.
        If nudLoopBPhaseDropTo1Phase.Value = 0 Then
            txtLoopBPhaseAddTo2Phase.Text = "N/A"
        Else
            txtLoopBPhaseAddTo2Phase.Text = (nudLoopBPhaseDropTo1Phase.Value + hysteresisArray(cboLoopBHysteresis.SelectedIndex)).ToString
        End If

        txtLoopBPhaseAddTo3Phase.Text = (nudLoopBPhaseDropTo2Phase.Value + hysteresisArray(cboLoopBHysteresis.SelectedIndex)).ToString
        txtLoopBPhaseAddTo4Phase.Text = (nudLoopBPhaseDropTo3Phase.Value + hysteresisArray(cboLoopBHysteresis.SelectedIndex)).ToString

    End Sub
#End Region

#Region "Display One Loop"

    Private Sub chkLoopAIgnoreSetPS_CheckedChanged(sender As Object, e As EventArgs) Handles chkLoopAIgnoreSetPS.CheckedChanged
        ' The two loops share one setting, so checking Loop A's box also sets Loop B's to the same
        ' state.
        chkLoopBIgnoreSetPS.Checked = chkLoopAIgnoreSetPS.Checked
        btnWrite.Text = "Write to device*"
    End Sub


#End Region

    Private Sub btnLoopAEditInductor_Click(sender As Object, e As EventArgs) Handles btnLoopAEditInductor.Click
        ' Argument 0 selects Loop A; the Loop B button passes 1.
        frmMain.SierraBShowFeedbackLoop(0)
    End Sub

    Private Sub btnLoopBEditInductor_Click(sender As Object, e As EventArgs) Handles btnLoopBEditInductor.Click
        frmMain.SierraBShowFeedbackLoop(1)
    End Sub

#Region "Show / Hide PFM Tab"
    Private Sub LoopACheckTabStatus()

        With tbcLoopA

            ' The PFM tab is needed when any of the four power-state combos selects index 2.
            If cboLoopAPS0AutoPhasing.SelectedIndex = 2 Or
               cboLoopAPS1AutoPhasing.SelectedIndex = 2 Or
               cboLoopAPS2AutoPhasing.SelectedIndex = 2 Or
               cboLoopAPS3PFM.SelectedIndex = 2 Then
                ' Should show
                If Not .TabPages.Count = 3 Then
                    ' The count check stops the tab from being inserted twice; position 2 makes it
                    ' the third tab.
                    .TabPages.Insert(2, tabLoopAPFM)
                End If
            Else
                ' Should hide
                .TabPages.Remove(tabLoopAPFM)
            End If

        End With

    End Sub
    Private Sub LoopBCheckTabStatus()

        With tbcLoopB

            If cboLoopBPS0AutoPhasing.SelectedIndex = 2 Or
               cboLoopBPS1AutoPhasing.SelectedIndex = 2 Or
               cboLoopBPS2AutoPhasing.SelectedIndex = 2 Or
               cboLoopBPS3PFM.SelectedIndex = 2 Then
                ' Should show
                If Not .TabPages.Count = 3 Then
                    ' Same rule as Loop A, applied to Loop B's tab control and PFM page.
                    .TabPages.Insert(2, tabLoopBPFM)
                End If
            Else
                ' Should hide
                .TabPages.Remove(tabLoopBPFM)
            End If

        End With

    End Sub
#End Region

    Private Sub btnLoopAATRThreshold_Click(sender As Object, e As EventArgs) Handles btnLoopAATRThreshold.Click
        ' Opens the non-linear control view for Loop A (0); the Loop B button passes 1.
        frmMain.SierraBShowNonLinearControl(0)
    End Sub

    Private Sub btnLoopBATRThreshold_Click(sender As Object, e As EventArgs) Handles btnLoopBATRThreshold.Click
        frmMain.SierraBShowNonLinearControl(1)
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        ' Opens the help document for this form through the shared help launcher.
        HelpDocuments.LaunchHelpFile(SierraBHelpDocuments.PowerStateTransition)
    End Sub

End Class
