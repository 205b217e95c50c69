' Refreshes the nonlinear-control window from the device selected in GlobalVariables, reading its
' registers through GetRegisterValue into the combo boxes, text boxes, trackbars and title. The
' Loop B tab is shown or hidden from that loop's phase count before the per-control RefreshForm
' overload walks the tab pages, so a hidden Loop B tab is skipped. FormGroupIndex and
' FormDeviceIndex remember which device the trackbars were last loaded for. Any exception ends the
' refresh silently and leaves the later steps undone.
Partial Public Class SierraBNonLinearControl
    Inherits System.Windows.Forms.Form

    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        Try
            ' A device index of -1 means no device is selected, so the form is left unchanged.
            If SelectedDeviceIndex <> -1 Then
                Dim LoopANumberOfPhases As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_NPH_MAX)
                Dim LoopBNumberOfPhases As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX)

                ' In 8-bit mode the 7-bit I2C address is doubled, so 0x2A shows as 0x54. PadLeft
                ' turns a single hex digit into two, so 0x5 shows as 05.
                If GlobalVariables.Use8BitAddress Then
                    Me.Text = "Nonlinear Control - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
                Else
                    Me.Text = "Nonlinear Control - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
                End If

                ' The page-count checks let this run on every refresh. Loop B is removed only
                ' while both tabs exist, and it is reinserted at position 1 only while Loop A
                ' stands alone.
                If LoopBNumberOfPhases = 0 Then
                    If tbcTopLevel.TabPages.Count = 2 Then tbcTopLevel.TabPages.Remove(tabLoopB)
                Else
                    If tbcTopLevel.TabPages.Count = 1 Then tbcTopLevel.TabPages.Insert(1, tabLoopB)
                End If

                cboLoopAAtrPhaseCount.Items.Clear()
                ' Entries run from "1 Ph" up to the phase count, so selecting count - 1 picks the
                ' largest. A count of 0 leaves the list empty, and index -1 clears the selection.
                For ndx As Integer = 1 To LoopANumberOfPhases
                    cboLoopAAtrPhaseCount.Items.Add(ndx.ToString & " Ph")
                Next

                cboLoopAAtrPhaseCount.SelectedIndex = LoopANumberOfPhases - 1

                cboLoopBAtrPhaseCount.Items.Clear()
                For ndx As Integer = 1 To LoopBNumberOfPhases
                    cboLoopBAtrPhaseCount.Items.Add(ndx.ToString & " Ph")
                Next

                cboLoopBAtrPhaseCount.SelectedIndex = LoopBNumberOfPhases - 1

                cboLoopAFatrPhaseCount.Items.Clear()
                For ndx As Integer = 1 To LoopANumberOfPhases
                    cboLoopAFatrPhaseCount.Items.Add(ndx.ToString & " Ph")
                Next

                cboLoopAFatrPhaseCount.SelectedIndex = LoopANumberOfPhases - 1

                cboLoopBFatrPhaseCount.Items.Clear()
                For ndx As Integer = 1 To LoopBNumberOfPhases
                    cboLoopBFatrPhaseCount.Items.Add(ndx.ToString & " Ph")
                Next

                cboLoopBFatrPhaseCount.SelectedIndex = LoopBNumberOfPhases - 1

                txtLoopANonLinearPositiveVerrorKiSteadyState.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_KI_INDEX_1PH).ToString
                txtLoopANonLinearNegativeVerrorKiSteadyState.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_KI_INDEX_1PH).ToString
                txtLoopBNonLinearPositiveVerrorKiSteadyState.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_KI_INDEX_1PH).ToString
                txtLoopBNonLinearNegativeVerrorKiSteadyState.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_KI_INDEX_1PH).ToString

                Action_35_2A()
                Action_35_2B()

                ' Trackbars reload from the device's stored positions only when the selected
                ' device changes, so slider moves on the same device survive later refreshes.
                If (FormGroupIndex <> SelectedGroupIndex) Or (FormDeviceIndex <> SelectedDeviceIndex) Then
                    trkLoopADvidOvershoot.Value = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkLoopAOvershoot
                    trkLoopADvidUndershoot.Value = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkLoopAundershoot
                    trkLoopBDvidOvershoot.Value = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkloopBOvershoot
                    trkLoopBDvidUndershoot.Value = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkloopBundershoot

                    FormGroupIndex = SelectedGroupIndex
                    FormDeviceIndex = SelectedDeviceIndex
                End If

                Dim LoopAKAVPValue As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_KAVP)
                ' The raw register count is scaled by that register's Delta step. For example, a
                ' count of 100 with a Delta of 0.0001 displays 0.010000000.
                txtLoopALoadlineSlope.Text = Format(LoopAKAVPValue * SierraB.LP0_KAVP.Delta, "0.000000000")

                Dim LoopBKAVPValue As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_KAVP)
                txtLoopBLoadlineSlope.Text = Format(LoopBKAVPValue * SierraB.LP1_KAVP.Delta, "0.000000000")

                ' This runs after the tab is added or removed above, so only the visible tab pages
                ' have their controls refreshed.
                For Each ctrlTabPage As TabPage In tbcTopLevel.TabPages
                    For Each ctrl As Control In ctrlTabPage.Controls
                        RefreshForm(ctrl)
                    Next
                Next

                ' These checks run last, after the fields above have been filled from the
                ' registers.
                CheckLoopAPosKiActual()
                CheckLoopANegKiActual()
                CheckloopBPosKiActual()
                CheckloopBNegKiActual()
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
