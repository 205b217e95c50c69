' Partial Windows Forms class holding loop B phase-threshold helpers, PFM tab toggling and buttons
' that open other windows for loop A or B. AdjustLoopBPhaseDrop rebases every phase-drop control
' after the changed one on its predecessor's value, using scaled register values from
' UsbCommandModule. AdjustLoopBPhaseAdd then derives the read-only phase-add fields from those
' drop values plus the hysteresis. The CheckTabStatus methods show or hide each loop's PFM tab
' from four combo-box selections.
Partial Public Class TahoePowerStateTransition
    Inherits System.Windows.Forms.Form

    Private Sub AdjustLoopBPhaseDrop(ByRef controlItem As NumericUpDown)

        Dim intOtherValue As Integer
        Dim intItemValue As Integer

        Dim objNumberControlObjectList As New List(Of NumericUpDown)
        With objNumberControlObjectList
            .Add(nudLoopBPhaseDropTo1Phase)
            .Add(nudLoopBPhaseDropTo2Phase)
            .Add(nudLoopBPhaseDropTo3Phase)
        End With

        ' Start one past the changed control, so only later thresholds are rebased; changing the
        ' 3-phase control rebases none.
        Dim intCurrentIndex As Integer = objNumberControlObjectList.IndexOf(controlItem) + 1

        ' Forward order matters: each control reads its predecessor after that one has already
        ' been updated in this pass.
        For intIndex As Integer = intCurrentIndex To objNumberControlObjectList.Count - 1

            Dim itmCurrentControl As NumericUpDown = objNumberControlObjectList(intIndex)
            Dim objCurrentControlBinding As RegisterClass = ControlDictionary(itmCurrentControl.Name)
            ' The register value is scaled by Delta and shifted by Offset to give this control's
            ' distance above its predecessor.
            intItemValue = CInt(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, objCurrentControlBinding) * objCurrentControlBinding.Delta + objCurrentControlBinding.Offset)
            intOtherValue = CType(objNumberControlObjectList(intIndex - 1).Value, Integer)

            ' Bounds are set before Value so the new value is checked against the new window.
            ' Example: predecessor 10 and a scaled distance of 5 give range 10 to 72 and value 15.
            itmCurrentControl.Minimum = intOtherValue
            itmCurrentControl.Maximum = intOtherValue + 62
            itmCurrentControl.Value = intOtherValue + intItemValue

        Next

    End Sub

    ''' <summary>
    ''' Each add threshold is the next lower drop threshold plus the hysteresis, e.g. drop 20 and
    ''' hysteresis 3 show 23; a 1-phase drop of 0 shows N/A.
    ''' </summary>
    Private Sub AdjustLoopBPhaseAdd()

        If nudLoopBPhaseDropTo1Phase.Value = 0 Then
            txtLoopBPhaseAddTo2Phase.Text = "N/A"
        Else
            txtLoopBPhaseAddTo2Phase.Text = nudLoopBPhaseDropTo1Phase.Value + nudLoopBPhaseAddHysteresis.Value
        End If

        txtLoopBPhaseAddTo3Phase.Text = nudLoopBPhaseDropTo2Phase.Value + nudLoopBPhaseAddHysteresis.Value
        txtLoopBPhaseAddTo4Phase.Text = nudLoopBPhaseDropTo3Phase.Value + nudLoopBPhaseAddHysteresis.Value

    End Sub

    Private Sub chkLoopAIgnoreSetPS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoopAIgnoreSetPS.CheckedChanged

        ' Loop B's checkbox follows loop A's, and the write button gains an asterisk.
        chkLoopBIgnoreSetPS.Checked = chkLoopAIgnoreSetPS.Checked
        btnWrite.Text = "Write to device*"

    End Sub

    Private Sub btnLoopAEditInductor_Click(sender As System.Object, e As System.EventArgs) Handles btnLoopAEditInductor.Click
        ' Argument 0 selects loop A and 1 selects loop B, here and in the other open buttons.
        MainModule.frmMain.TahoeShowFeedbackLoop(0)
    End Sub

    Private Sub btnLoopBEditInductor_Click(sender As System.Object, e As System.EventArgs) Handles btnLoopBEditInductor.Click
        MainModule.frmMain.TahoeShowFeedbackLoop(1)
    End Sub

    Private Sub LoopACheckTabStatus()

        If cboLoopAPS0AutoPhasing.SelectedIndex = 2 _
        Or cboLoopAPS1AutoPhasing.SelectedIndex = 2 _
        Or cboLoopAPS2AutoPhasing.SelectedIndex = 2 _
        Or cboLoopAPS3PFM.SelectedIndex = 2 Then

            ' The count check stops the PFM tab being inserted a second time at position 2.
            If tbcLoopA.TabPages.Count <> 3 Then
                tbcLoopA.TabPages.Insert(2, tabLoopAPFM)
            End If

        Else

            tbcLoopA.TabPages.Remove(tabLoopAPFM)

        End If

    End Sub

    Private Sub LoopBCheckTabStatus()

        ' Same rule as loop A, applied to loop B's controls.
        If cboLoopBPS0AutoPhasing.SelectedIndex = 2 _
            Or cboLoopBPS1AutoPhasing.SelectedIndex = 2 _
            Or cboLoopBPS2AutoPhasing.SelectedIndex = 2 _
            Or cboLoopBPS3PFM.SelectedIndex = 2 Then

            If tbcLoopB.TabPages.Count <> 3 Then
                tbcLoopB.TabPages.Insert(2, tabLoopBPFM)
            End If

        Else

            tbcLoopB.TabPages.Remove(tabLoopBPFM)

        End If

    End Sub

    Private Sub btnLoopAATRThreshold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopAATRThreshold.Click
        MainModule.frmMain.TahoeShowNonLinearControl(0)
    End Sub

    Private Sub btnLoopBATRThreshold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopBATRThreshold.Click
        MainModule.frmMain.TahoeShowNonLinearControl(1)
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(TahoeHelpDocumentsModule.TahoeHelpDocuments.PowerStateTransition)
    End Sub

End Class
