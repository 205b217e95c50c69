Partial Public Class SierraPowerStateTransition
    Inherits System.Windows.Forms.Form

    ' Saves this information when setting default or writing information

    ''' <summary>
    ''' Adjusts the remaining phase minimum combo box depending on the previous box's selection
    ''' </summary>
    ''' <param name="controlItem">The current control that has changed</param>
    Private Sub AdjustLoopBPhaseDrop(ByRef controlItem As NumericUpDown)

        ' Get list of phase minimums
        Dim FirmwarePhaseDrops As New List(Of NumericUpDown) From {nudLoopBPhaseDropTo1Phase,
                                                                   nudLoopBPhaseDropTo2Phase,
                                                                   nudLoopBPhaseDropTo3Phase}

        ' Get index of control that changed
        Dim iIndex As Integer = FirmwarePhaseDrops.IndexOf(controlItem) + 1

        ' Recalibrate all phase drops
        For i As Integer = iIndex To FirmwarePhaseDrops.Count - 1

            ' Get current control
            Dim ctl As NumericUpDown = FirmwarePhaseDrops(i)

            ' Get register info
            Dim rc As RegisterClass = ControlDictionary(ctl.Name)

            ' Get current scaled value
            Dim temp As Integer = CInt(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc) * rc.Delta + rc.Offset)

            ' Get increased minimum
            Dim mini As Integer = Convert.ToInt32(FirmwarePhaseDrops(i - 1).Value)

            ' Set minimum to previous value
            ctl.Minimum = mini

            ' Set maximum to 62 + minimum
            ctl.Maximum = mini + 62

            ' Set new value
            ctl.Value = mini + temp

        Next

    End Sub

    ''' <summary>
    ''' Adjust the phase drop total given the current hysteresis
    ''' </summary>
    Private Sub AdjustLoopBPhaseAdd()

        ' Hysteresis steps are indexed by cboLoopBHysteresis.SelectedIndex, so that box must have
        ' a selection from exactly eight items; an index of -1 or above 7 throws. Example:
        ' drop-to-2 at 20 with index 4 gives an add-to-3 threshold of 26.
        Dim temp As Integer() = {1, 2, 3, 4, 6, 8, 10, 12}

        ' A drop-to-1 limit of 0 has no add threshold to show, so the add-to-2 box reads N/A
        ' instead of the step alone.
        If nudLoopBPhaseDropTo1Phase.Value = 0 Then

            txtLoopBPhaseAddTo2Phase.Text = "N/A"

        Else

            txtLoopBPhaseAddTo2Phase.Text = (nudLoopBPhaseDropTo1Phase.Value + temp(cboLoopBHysteresis.SelectedIndex)).ToString

        End If

        ' Each add threshold sits at least one hysteresis step above its matching drop limit, so
        ' the two never coincide.
        txtLoopBPhaseAddTo3Phase.Text = (nudLoopBPhaseDropTo2Phase.Value + temp(cboLoopBHysteresis.SelectedIndex)).ToString

        txtLoopBPhaseAddTo4Phase.Text = (nudLoopBPhaseDropTo3Phase.Value + temp(cboLoopBHysteresis.SelectedIndex)).ToString

    End Sub

#Region " Loop A "

    ''' <summary>
    ''' Loop B's checkbox follows loop A, and the asterisk marks changes not yet written.
    ''' </summary>
    Private Sub chkLoopAIgnoreSetPS_CheckedChanged(sender As Object, e As EventArgs) Handles chkLoopAIgnoreSetPS.CheckedChanged

        ' Mirror checkbox
        chkLoopBIgnoreSetPS.Checked = chkLoopAIgnoreSetPS.Checked

        ' Tell user to write information to device
        btnWrite.Text = "Write to device*"

    End Sub

    ''' <summary>
    ''' The argument 0 selects loop A here and 1 selects loop B below. The transient-response
    ''' buttons use the same numbering.
    ''' </summary>
    Private Sub btnLoopAEditInductor_Click(sender As Object, e As EventArgs) Handles btnLoopAEditInductor.Click

        ' Takes the user to the Feedback and Loop Network form
        frmMain.SierraShowFeedbackLoop(0)

    End Sub

    Private Sub LoopACheckTabStatus()

        ' Or checks all four selections, and any one at index 2 shows the extra tab.
        If cboLoopAPS0AutoPhasing.SelectedIndex = 2 Or
           cboLoopAPS1AutoPhasing.SelectedIndex = 2 Or
           cboLoopAPS2AutoPhasing.SelectedIndex = 2 Or
           cboLoopAPS3PFM.SelectedIndex = 2 Then

            ' The count check keeps the page from being inserted twice. Index 2 assumes the other
            ' two pages are present, which makes this the third tab.
            If tbcLoopA.TabPages.Count <> 3 Then tbcLoopA.TabPages.Insert(2, tabLoopAPFM)

        Else

            ' This is reached when none of the four boxes is at index 2, and it hides the page
            ' whether or not it was showing.
            tbcLoopA.TabPages.Remove(tabLoopAPFM)

        End If

    End Sub

#End Region

#Region " Loop B "

    Private Sub btnLoopBEditInductor_Click(sender As Object, e As EventArgs) Handles btnLoopBEditInductor.Click

        ' Takes the user to the Feedback and Loop Network form
        frmMain.SierraShowFeedbackLoop(1)

    End Sub

    Private Sub LoopBCheckTabStatus()

        If cboLoopBPS0AutoPhasing.SelectedIndex = 2 Or
           cboLoopBPS1AutoPhasing.SelectedIndex = 2 Or
           cboLoopBPS2AutoPhasing.SelectedIndex = 2 Or
           cboLoopBPS3PFM.SelectedIndex = 2 Then

            If tbcLoopB.TabPages.Count <> 3 Then tbcLoopB.TabPages.Insert(2, tabLoopBPFM)

        Else

            tbcLoopB.TabPages.Remove(tabLoopBPFM)

        End If


    End Sub

#End Region

    Private Sub btnLoopAATRThreshold_Click(sender As Object, e As EventArgs) Handles btnLoopAATRThreshold.Click

        ' Takes user to Non Linear Control tool
        frmMain.SierraShowNonLinearControl(0)

    End Sub

    Private Sub btnLoopBATRThreshold_Click(sender As Object, e As EventArgs) Handles btnLoopBATRThreshold.Click

        ' Takes user to Non Linear Control tool
        frmMain.SierraShowNonLinearControl(1)

    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click

        HelpDocuments.LaunchHelpFile(SierraHelpDocuments.PowerStateTransition)

    End Sub


End Class
