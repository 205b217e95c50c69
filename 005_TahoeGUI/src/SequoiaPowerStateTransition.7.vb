' Keeps the phase-drop and phase-add threshold controls of loops A and B consistent on the
' power-state-transition form. It also shows or hides each loop's PFM tab and opens the inductor,
' non-linear-control and help views. When a loop B drop control changes after the form is loaded
' and visible, the write button is marked pending. Each later drop control is then re-bounded from
' the one before it, and the displayed add thresholds are recomputed as each drop value plus the
' selected hysteresis step.
Imports TahoeGUI.UsbCommandModule

Partial Public Class SequoiaPowerStateTransition
    Inherits Form

    ''' <summary>
    ''' Works only on the controls after the changed one, so changing the last control leaves the
    ''' loop empty. Each control takes the previous control's value as its Minimum, that value plus
    ''' 62 as its Maximum, and that value plus its register-derived step as its Value. For example,
    ''' if DropTo2 is 5 and the step for DropTo3 is 3, DropTo3 gets the range 5 to 67 and the value
    ''' 8, which then becomes the base for DropTo4.
    ''' </summary>
    Private Sub AdjustLoopAPhaseDrop(ByRef controlItem As NumericUpDown)
        Dim phaseModeArray As New List(Of NumericUpDown) From {nudLoopAPhaseDropTo1Phase, nudLoopAPhaseDropTo2Phase, nudLoopAPhaseDropTo3Phase, nudLoopAPhaseDropTo4Phase, nudLoopAPhaseDropTo5Phase, nudLoopAPhaseDropTo6Phase, nudLoopAPhaseDropTo7Phase} ' Put this in order of phase drop logic
        Dim register As RegisterClass
        Dim regValue As Integer
        Dim increasingValue As Integer
        Dim controlIndex As Integer = phaseModeArray.IndexOf(controlItem) + 1

        For iteration = controlIndex To phaseModeArray.Count - 1
            ' Update the control item value
            register = ControlDictionary.Item(phaseModeArray(iteration).Name)
            ' The stored register value is scaled by Delta and shifted by Offset into the
            ' control's units, so a raw value of 4 with Delta 2 and Offset 1 gives 9.
            regValue = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register) * register.Delta) + register.Offset
            increasingValue = Convert.ToInt32(phaseModeArray(iteration - 1).Value)
            ' Minimum is set before Value, so the chain of drop points can never fall below its
            ' predecessor.
            phaseModeArray(iteration).Minimum = increasingValue
            phaseModeArray(iteration).Maximum = increasingValue + 62
            phaseModeArray(iteration).Value = increasingValue + regValue
        Next
    End Sub

    Private Sub AdjustLoopAPhaseAdd()
        ' Maps the hysteresis combo's SelectedIndex to a step size, so index 4 gives 6.
        Dim hysSetPoints As Integer() = {1, 2, 3, 4, 6, 8, 10, 12}

        ' Only the first add threshold shows N/A, when dropping to one phase is set to 0; for
        ' example, a drop of 10 with hysteresis index 4 shows 16.
        If nudLoopAPhaseDropTo1Phase.Value = 0 Then txtLoopAPhaseAddTo2Phase.Text = "N/A" Else txtLoopAPhaseAddTo2Phase.Text = ((nudLoopAPhaseDropTo1Phase.Value + hysSetPoints(cboLoopAHysteresis.SelectedIndex)).ToString())
        txtLoopAPhaseAddTo3Phase.Text = ((nudLoopAPhaseDropTo2Phase.Value + hysSetPoints(cboLoopAHysteresis.SelectedIndex)).ToString())
        txtLoopAPhaseAddTo4Phase.Text = ((nudLoopAPhaseDropTo3Phase.Value + hysSetPoints(cboLoopAHysteresis.SelectedIndex)).ToString())
        txtLoopAPhaseAddTo5Phase.Text = ((nudLoopAPhaseDropTo4Phase.Value + hysSetPoints(cboLoopAHysteresis.SelectedIndex)).ToString())
        txtLoopAPhaseAddTo6Phase.Text = ((nudLoopAPhaseDropTo5Phase.Value + hysSetPoints(cboLoopAHysteresis.SelectedIndex)).ToString())
        txtLoopAPhaseAddTo7Phase.Text = ((nudLoopAPhaseDropTo6Phase.Value + hysSetPoints(cboLoopAHysteresis.SelectedIndex)).ToString())
        txtLoopAPhaseAddTo8Phase.Text = ((nudLoopAPhaseDropTo7Phase.Value + hysSetPoints(cboLoopAHysteresis.SelectedIndex)).ToString())
    End Sub

    ''' <summary>
    ''' The FormLoaded and Visible guard keeps values loaded into the controls from marking the form
    ''' as changed or starting the cascade.
    ''' </summary>
    Private Sub nudLoopBPhaseDrop_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopBPhaseDropTo3Phase.ValueChanged, nudLoopBPhaseDropTo2Phase.ValueChanged, nudLoopBPhaseDropTo1Phase.ValueChanged
        If FormLoaded And Me.Visible Then
            btnWrite.Text = "Write to device*"
            ' Setting a later control's Value inside the cascade can raise this handler again for
            ' that control, which repeats the cascade from there.
            AdjustLoopBPhaseDrop(CType(sender, NumericUpDown))
            AdjustLoopBPhaseAdd()
        End If
    End Sub

    ''' <summary>
    ''' The drop values stay the same here, so only the add thresholds are recomputed.
    ''' </summary>
    Private Sub nudLoopBPhaseAddHysteresis_ValueChanged(sender As Object, e As EventArgs)
        If FormLoaded And Me.Visible Then
            btnWrite.Text = "Write to device*"
            AdjustLoopBPhaseAdd()
        End If
    End Sub

    ''' <summary>
    ''' Same chaining as loop A, but over three controls; the 62-unit range above the previous value
    ''' applies here too.
    ''' </summary>
    Private Sub AdjustLoopBPhaseDrop(ByRef controlItem As NumericUpDown)
        Dim phaseModeArray As New List(Of NumericUpDown) From {nudLoopBPhaseDropTo1Phase, nudLoopBPhaseDropTo2Phase, nudLoopBPhaseDropTo3Phase} ' Put this in order of phase drop logic
        Dim register As RegisterClass
        Dim regValue As Integer
        Dim increasingValue As Integer
        Dim controlIndex As Integer = phaseModeArray.IndexOf(controlItem) + 1

        For iteration = controlIndex To phaseModeArray.Count - 1
            ' Update the control item value
            register = ControlDictionary.Item(phaseModeArray(iteration).Name)
            regValue = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register) * register.Delta) + register.Offset
            increasingValue = Convert.ToInt32(phaseModeArray(iteration - 1).Value)
            phaseModeArray(iteration).Minimum = increasingValue
            phaseModeArray(iteration).Maximum = increasingValue + 62
            phaseModeArray(iteration).Value = increasingValue + regValue
        Next
    End Sub

    Private Sub AdjustLoopBPhaseAdd()
        Dim hysSetPoints As Integer() = {1, 2, 3, 4, 6, 8, 10, 12}

        If nudLoopBPhaseDropTo1Phase.Value = 0 Then txtLoopBPhaseAddTo2Phase.Text = "N/A" Else txtLoopBPhaseAddTo2Phase.Text = ((nudLoopBPhaseDropTo1Phase.Value + hysSetPoints(cboLoopBHysteresis.SelectedIndex)).ToString())
        txtLoopBPhaseAddTo3Phase.Text = ((nudLoopBPhaseDropTo2Phase.Value + hysSetPoints(cboLoopBHysteresis.SelectedIndex)).ToString())
        txtLoopBPhaseAddTo4Phase.Text = ((nudLoopBPhaseDropTo3Phase.Value + hysSetPoints(cboLoopBHysteresis.SelectedIndex)).ToString())
    End Sub

    Private Sub chkLoopAIgnoreSetPS_CheckedChanged(sender As Object, e As EventArgs) Handles chkLoopAIgnoreSetPS.CheckedChanged
        ' Loop B's ignore setting always follows loop A's.
        chkLoopBIgnoreSetPS.Checked = chkLoopAIgnoreSetPS.Checked
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub btnLoopAEditInductor_Click(sender As Object, e As EventArgs) Handles btnLoopAEditInductor.Click
        ' Index 0 selects loop A's feedback loop view and 1 selects loop B's.
        frmMain.SequoiaShowFeedbackLoop(0)
    End Sub

    Private Sub btnLoopBEditInductor_Click(sender As Object, e As EventArgs) Handles btnLoopBEditInductor.Click
        frmMain.SequoiaShowFeedbackLoop(1)
    End Sub

    Private Sub LoopACheckTabStatus()
        ' The PFM tab is needed when any of the three auto-phasing selectors, or the PS3 PFM
        ' selector, is at index 2.
        Dim loopARequiresPFM = cboLoopAPS0AutoPhasing.SelectedIndex = 2 Or cboLoopAPS1AutoPhasing.SelectedIndex = 2 Or cboLoopAPS2AutoPhasing.SelectedIndex = 2 Or cboLoopAPS3PFM.SelectedIndex = 2

        If loopARequiresPFM Then
            ' The count check stops the page from being inserted a second time; position 2 places
            ' it after the first two pages.
            If tbcLoopA.TabPages.Count <> 3 Then
                tbcLoopA.TabPages.Insert(2, tabLoopAPFM)
            End If
        Else
            tbcLoopA.TabPages.Remove(tabLoopAPFM)
        End If
    End Sub

    Private Sub LoopBCheckTabStatus()
        ' Same rule as loop A, applied to loop B's selectors and tab control.
        Dim loopBRequiresPFM = cboLoopBPS0AutoPhasing.SelectedIndex = 2 Or cboLoopBPS1AutoPhasing.SelectedIndex = 2 Or cboLoopBPS2AutoPhasing.SelectedIndex = 2 Or cboLoopBPS3PFM.SelectedIndex = 2

        If loopBRequiresPFM Then
            If tbcLoopB.TabPages.Count <> 3 Then
                tbcLoopB.TabPages.Insert(2, tabLoopBPFM)
            End If
        Else
            tbcLoopB.TabPages.Remove(tabLoopBPFM)
        End If
    End Sub

    Private Sub btnLoopAATRThreshold_Click(sender As Object, e As EventArgs) Handles btnLoopAATRThreshold.Click
        ' Index 0 opens loop A's non-linear control settings and 1 opens loop B's.
        frmMain.SequoiaShowNonLinearControl(0)
    End Sub

    Private Sub btnLoopBATRThreshold_Click(sender As Object, e As EventArgs) Handles btnLoopBATRThreshold.Click
        frmMain.SequoiaShowNonLinearControl(1)
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        ' Opens the help document for this form.
        HelpDocuments.LaunchHelpFile(SequoiaHelpDocumentsModule.SequoiaHelpDocuments.PowerStateTransition)
    End Sub
End Class
