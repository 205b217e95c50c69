Partial Public Class SierraNonLinearControl

    Private Sub cboLoopAAtrPhaseCount_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopAAtrPhaseCount.SelectedIndexChanged
        If FormLoaded = True Then
            Action_34_1A()
        End If
    End Sub

    Private Sub cboLoopBAtrPhaseCount_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopBAtrPhaseCount.SelectedIndexChanged
        If FormLoaded = True Then
            Action_34_1B()
        End If
    End Sub

    ''' <summary>
    ''' The FATR phase-count handlers have no FormLoaded check, unlike the ATR ones above, so they
    ''' recompute the steady-state gains on every selection change, including changes made while the
    ''' form is still loading. Each such run reads registers of the currently selected group and
    ''' device.
    ''' </summary>
    Private Sub cboLoopAFatrPhaseCount_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopAFatrPhaseCount.SelectedIndexChanged
        Action_37_4A()
    End Sub

    Private Sub cboLoopBFatrPhaseCount_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopBFatrPhaseCount.SelectedIndexChanged
        Action_37_4B()
    End Sub

    ''' <summary>
    ''' Slider positions 12 and 16 are the rows whose gains are set below; assigning Value raises
    ''' no Scroll event.
    ''' </summary>
    Private Sub btnLoopADefaultDvidSetting_Click(sender As Object, e As EventArgs) Handles btnLoopADefaultDvidSetting.Click
        trkLoopADvidOvershoot.Value = 12
        trkLoopADvidUndershoot.Value = 16

        ' UpdateDvidGains puts CompGain in the current-gain box and GainAdjust in the voltage-gain
        ' box. That makes 1 and 1 here row 12 of GetOvershootValues, and 0 and 0.5 row 16 of
        ' GetUndershootValues. If either table row changes, change these values too.
        SetValue(nudLoopADvidOvershootCurrentGain, 1)
        SetValue(nudLoopADvidOvershootVoltageGain, 1)
        SetValue(nudLoopADvidUndershootCurrentGain, 0)
        SetValue(nudLoopADvidUndershootVoltageGain, 0.5)
        ' The ESR index is recomputed from the bank model stored on the selected device, not from
        ' the slider. If every capacitor count is zero, a message box appears at this point in the
        ' click.
        UpdateLoopACompensationIndex()

        ' Both voltage-offset steps and their durations go back to zero as part of the default.
        SetValue(nudLoopADvidPositiveStepVoffsetDuration, 0)
        SetValue(nudLoopADvidPositiveStepVoffset, 0)
        SetValue(nudLoopADvidNegativeStepVoffsetDuration, 0)
        SetValue(nudLoopADvidNegativeStepVoffset, 0)

        MsgBox("Please note that the compensation is set based on your output model.", MsgBoxStyle.Information)

        ' The trailing asterisk marks that the form holds values that have not yet been written to
        ' the device.
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' This is the loop B copy of the default above, with the same slider positions, gains, offsets
    ''' and message.
    ''' </summary>
    Private Sub btnLoopBDefaultDvidSetting_Click(sender As Object, e As EventArgs) Handles btnLoopBDefaultDvidSetting.Click
        trkLoopBDvidOvershoot.Value = 12
        trkLoopBDvidUndershoot.Value = 16

        SetValue(nudLoopBDvidOvershootCurrentGain, 1)
        SetValue(nudLoopBDvidOvershootVoltageGain, 1)
        SetValue(nudLoopBDvidUndershootCurrentGain, 0)
        SetValue(nudLoopBDvidUndershootVoltageGain, 0.5)
        UpdateLoopBCompensationIndex()

        SetValue(nudLoopBDvidPositiveStepVoffsetDuration, 0)
        SetValue(nudLoopBDvidPositiveStepVoffset, 0)
        SetValue(nudLoopBDvidNegativeStepVoffsetDuration, 0)
        SetValue(nudLoopBDvidNegativeStepVoffset, 0)

        MsgBox("Please note that the compensation is set based on your output model.", MsgBoxStyle.Information)

        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' In slider mode a slider position sets the current and voltage gain pair of its row.
    ''' </summary>
    Private Sub trkLoopADvidOvershoot_Scroll(sender As Object, e As EventArgs) Handles trkLoopADvidOvershoot.Scroll
        ' True selects the overshoot table. Each of the four Scroll handlers differs only in its
        ' loop's controls and in this flag.
        UpdateDvidGains(trkLoopADvidOvershoot, chkLoopADvidAdvancedSettings, True, nudLoopADvidOvershootCurrentGain, nudLoopADvidOvershootVoltageGain)
    End Sub

    Private Sub trkLoopBDvidOvershoot_Scroll(sender As Object, e As EventArgs) Handles trkLoopBDvidOvershoot.Scroll
        UpdateDvidGains(trkLoopBDvidOvershoot, chkLoopBDvidAdvancedSettings, True, nudLoopBDvidOvershootCurrentGain, nudLoopBDvidOvershootVoltageGain)
    End Sub

    Private Sub trkLoopADvidUndershoot_Scroll(sender As Object, e As EventArgs) Handles trkLoopADvidUndershoot.Scroll
        UpdateDvidGains(trkLoopADvidUndershoot, chkLoopADvidAdvancedSettings, False, nudLoopADvidUndershootCurrentGain, nudLoopADvidUndershootVoltageGain)
    End Sub

    Private Sub trkLoopBDvidUndershoot_Scroll(sender As Object, e As EventArgs) Handles trkLoopBDvidUndershoot.Scroll
        UpdateDvidGains(trkLoopBDvidUndershoot, chkLoopBDvidAdvancedSettings, False, nudLoopBDvidUndershootCurrentGain, nudLoopBDvidUndershootVoltageGain)
    End Sub

    Private Sub UpdateDvidGains(ByVal trk As TrackBar, ByVal chkAdvanced As CheckBox, ByVal overshoot As Boolean, ByVal nudCurrentGain As NumericUpDown, ByVal nudVoltageGain As NumericUpDown)
        ' Nothing changes before the form has loaded or while advanced mode is checked. In
        ' advanced mode the gain boxes hold hand-entered values that a slider move must not
        ' overwrite.
        If FormLoaded = True And chkAdvanced.Checked = False Then
            Dim trackerValue As Integer = trk.Value
            Dim CompGain As Single = 0.0
            Dim GainAdjust As Single = 0.0
            If overshoot Then
                ' For example, position 20 gives CompGain 1.875 and GainAdjust 1.25, which land in
                ' the current and voltage gain boxes.
                GetOvershootValues(trackerValue, CompGain, GainAdjust)
            Else
                GetUndershootValues(trackerValue, CompGain, GainAdjust)
            End If
            SetValue(nudCurrentGain, CompGain)
            SetValue(nudVoltageGain, GainAdjust)
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' The caption holds the toggle state: disabling keeps the five FATR selections and sets them
    ''' to 0, restoring puts the kept ones back.
    ''' </summary>
    Private Sub btnLoopADisableFatr_Click(sender As Object, e As EventArgs) Handles btnLoopADisableFatr.Click
        ' The toggle state lives only in the caption text. The two strings compared and assigned
        ' here must stay identical to each other and to the caption the button starts with, or
        ' every click takes the restore branch.
        If btnLoopADisableFatr.Text = "Disable FATR Behavior" Then
            ' The five selections are saved to form fields before they are overwritten. Only a
            ' disable click saves them, so a restore always puts back the set from the latest
            ' disable.
            LoopADisabledAtrh = cboLoopAFatrDisabledAtrh.SelectedIndex
            LoopADisabledAtrl = cboLoopAFatrDisabledAtrl.SelectedIndex
            LoopADisabledAutoPhasing = cboLoopAFatrDisabledAutoPhasing.SelectedIndex
            LoopASwitchIbal = cboLoopAFatrSwitchIbal.SelectedIndex
            LoopAAdjustPidSwitch = cboLoopAFatrAdjustPid.SelectedIndex
            ' Each of the five combos is set to its first item, whatever list it holds.
            cboLoopAFatrDisabledAtrh.SelectedIndex = 0
            cboLoopAFatrDisabledAtrl.SelectedIndex = 0
            cboLoopAFatrDisabledAutoPhasing.SelectedIndex = 0
            cboLoopAFatrSwitchIbal.SelectedIndex = 0
            cboLoopAFatrAdjustPid.SelectedIndex = 0

            btnLoopADisableFatr.Text = "Restore FATR Behavior"
        Else
            ' The saved indexes are applied as they were stored. If a combo had nothing selected
            ' at disable time, -1 is stored and that combo is cleared again.
            cboLoopAFatrDisabledAtrh.SelectedIndex = LoopADisabledAtrh
            cboLoopAFatrDisabledAtrl.SelectedIndex = LoopADisabledAtrl
            cboLoopAFatrDisabledAutoPhasing.SelectedIndex = LoopADisabledAutoPhasing
            cboLoopAFatrSwitchIbal.SelectedIndex = LoopASwitchIbal
            cboLoopAFatrAdjustPid.SelectedIndex = LoopAAdjustPidSwitch

            btnLoopADisableFatr.Text = "Disable FATR Behavior"
        End If
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' This is the loop B copy of the toggle, with its own saved fields, so the two loops can be
    ''' disabled independently.
    ''' </summary>
    Private Sub btnLoopBDisableFatr_Click(sender As Object, e As EventArgs) Handles btnLoopBDisableFatr.Click
        If btnLoopBDisableFatr.Text = "Disable FATR Behavior" Then
            LoopBDisabledAtrh = cboLoopBFatrDisabledAtrh.SelectedIndex
            LoopBDisabledAtrl = cboLoopBFatrDisabledAtrl.SelectedIndex
            LoopBDisabledAutoPhasing = cboLoopBFatrDisabledAutoPhasing.SelectedIndex
            LoopBSwitchIbal = cboLoopBFatrSwitchIbal.SelectedIndex
            LoopBAdjustPidSwitch = cboLoopBFatrAdjustPid.SelectedIndex
            cboLoopBFatrDisabledAtrh.SelectedIndex = 0
            cboLoopBFatrDisabledAtrl.SelectedIndex = 0
            cboLoopBFatrDisabledAutoPhasing.SelectedIndex = 0
            cboLoopBFatrSwitchIbal.SelectedIndex = 0
            cboLoopBFatrAdjustPid.SelectedIndex = 0

            btnLoopBDisableFatr.Text = "Restore FATR Behavior"
        Else
            cboLoopBFatrDisabledAtrh.SelectedIndex = LoopBDisabledAtrh
            cboLoopBFatrDisabledAtrl.SelectedIndex = LoopBDisabledAtrl
            cboLoopBFatrDisabledAutoPhasing.SelectedIndex = LoopBDisabledAutoPhasing
            cboLoopBFatrSwitchIbal.SelectedIndex = LoopBSwitchIbal
            cboLoopBFatrAdjustPid.SelectedIndex = LoopBAdjustPidSwitch

            btnLoopBDisableFatr.Text = "Disable FATR Behavior"
        End If
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' The defaults are fixed numbers plus combo positions. The positions select items by order, so
    ''' reordering a combo's items changes what this button picks.
    ''' </summary>
    Private Sub btnLoopAAtrlDefaultHiZSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopAAtrlDefaultHiZSetting.Click
        SetValue(nudLoopAAtrlOnThreshold, 45)
        SetValue(nudLoopAAtrlHysteresis, 10)
        cboLoopAAtrlMaxOnTime.SelectedIndex = 7
        cboLoopAAtrlMinOffTime.SelectedIndex = 0
        cboLoopAAtrlMinCurrent.SelectedIndex = 2
        cboLoopAAtrlMinTonTime.SelectedIndex = 4

        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' This is the loop B copy with the same numbers and positions.
    ''' </summary>
    Private Sub btnLoopBAtrlDefaultHiZSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopBAtrlDefaultHiZSetting.Click
        SetValue(nudLoopBAtrlOnThreshold, 45)
        SetValue(nudLoopBAtrlHysteresis, 10)
        cboLoopBAtrlMaxOnTime.SelectedIndex = 7
        cboLoopBAtrlMinOffTime.SelectedIndex = 0
        cboLoopBAtrlMinCurrent.SelectedIndex = 2
        cboLoopBAtrlMinTonTime.SelectedIndex = 4

        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SierraHelpDocumentsModule.SierraHelpDocuments.NonLinearControl)
    End Sub

    ''' <summary>
    ''' ESR compensation index from the loop's output capacitor banks (count, RC and C of each of
    ''' the four banks kept on the device): 4096 / (tau * Cterm * 0.03), with tau = Sum(N*R*C^2) /
    ''' Sum(N*C)^2 and Cterm = Sum(N*C).
    ''' </summary>
    Private Sub UpdateLoopACompensationIndex()
        ' The bank values are read from the device object at call time, so edits made to the
        ' output model elsewhere show up the next time this runs.
        With Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex)
            UpdateCompensationIndex(nudLoopADvidESRCompensationIndex,
                                    New Single() {.PidLoopABank1Ncap, .PidLoopABank2Ncap, .PidLoopABank3Ncap, .PidLoopABank4Ncap},
                                    New Single() {.PidLoopABank1RC1, .PidLoopABank2RC1, .PidLoopABank3RC1, .PidLoopABank4RC1},
                                    New Single() {.PidLoopABank1C1, .PidLoopABank2C1, .PidLoopABank3C1, .PidLoopABank4C1})
        End With
    End Sub

    Private Sub UpdateLoopBCompensationIndex()
        With Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex)
            UpdateCompensationIndex(nudLoopBDvidEsrCompensationIndex,
                                    New Single() {.PidLoopBBank1Ncap, .PidLoopBBank2Ncap, .PidLoopBBank3Ncap, .PidLoopBBank4Ncap},
                                    New Single() {.PidLoopBBank1RC1, .PidLoopBBank2RC1, .PidLoopBBank3RC1, .PidLoopBBank4RC1},
                                    New Single() {.PidLoopBBank1C1, .PidLoopBBank2C1, .PidLoopBBank3C1, .PidLoopBBank4C1})
        End With
    End Sub

    ''' <summary>
    ''' Each array must hold at least four entries, one per bank, and the entries must be in the
    ''' same bank order in all three. A bank with count 0 adds nothing to either sum.
    ''' </summary>
    Private Sub UpdateCompensationIndex(ByVal nud As NumericUpDown, ByVal Ncap() As Single, ByVal RC() As Single, ByVal Cap() As Single)
        Dim tauSum As Single = 0
        Dim Cterm As Single = 0
        ' Worked example: one bank with Ncap 1, RC 1 and C 1, the rest zero. That gives tauSum 1
        ' and Cterm 1, so tau is 1, and 4096 / 0.03 = 136533.33 rounds to 136533. Dividing tau by
        ' Cterm squared and then multiplying by Cterm makes the result 4096 * Cterm / (0.03 *
        ' tauSum).
        For i As Integer = 0 To 3
            tauSum += Ncap(i) * RC(i) * Cap(i) * Cap(i)
            Cterm += Ncap(i) * Cap(i)
        Next
        ' Single division does not throw. With every count zero, tau becomes NaN instead, so this
        ' handler is reached only if SetValue throws on the value it receives.
        Try
            Dim tau As Single = tauSum / CSng(Math.Pow(Cterm, 2))
            SetValue(nud, Math.Round(4096 / (tau * Cterm * 0.03)))
        Catch ex As Exception
            MsgBox("Invalid load model. Number of capacitors should be greater than 1.")
        End Try
    End Sub

    ''' <summary>
    ''' trackerValue indexes the 32 rows directly, so any value outside 0 to 31 throws
    ''' IndexOutOfRangeException. Position 12 gives 1.0 and 1.0, the pair the default button sets.
    ''' </summary>
    Private Sub GetOvershootValues(ByRef trackerValue As Integer, ByRef CompGain As Single, ByRef GainAdjust As Single)
        'Gain Comp, Gain Adjust
        Dim TrackerList(,) As Single = {
            {-0.25, 0.0},
            {-0.125, 0.125},
            {0.0, 0.25},
            {0.125, 0.375},
            {0.25, 0.5},
            {0.375, 0.625},
            {0.5, 0.75},
            {0.625, 0.875},
            {0.75, 1.0},
            {0.75, 1.0},
            {0.875, 1.0},
            {0.875, 1.0},
            {1.0, 1.0},
            {1.0, 1.0},
            {1.125, 1.0},
            {1.125, 1.0},
            {1.25, 1.0},
            {1.375, 1.125},
            {1.5, 1.125},
            {1.625, 1.125},
            {1.875, 1.25},
            {2.0, 1.25},
            {2.125, 1.25},
            {2.25, 1.375},
            {2.5, 1.375},
            {2.875, 1.375},
            {3.25, 1.5},
            {3.625, 1.5},
            {4.0, 1.5},
            {4.375, 1.625},
            {4.75, 1.625},
            {5.125, 1.75}
           }
        ' trackerValue is ByRef but is only read, never assigned. The caller's variable is left as
        ' it was.
        CompGain = TrackerList(trackerValue, 0)
        GainAdjust = TrackerList(trackerValue, 1)
    End Sub

    ''' <summary>
    ''' Same contract as GetOvershootValues. Position 16 gives 0.0 and 0.5, the pair the default button
    ''' sets.
    ''' </summary>
    Private Sub GetUndershootValues(ByRef trackerValue As Integer, ByRef CompGain As Single, ByRef GainAdjust As Single)
        'Gain Comp, Gain Adjust
        Dim TrackerList(,) As Single = {
            {-2.0, 0.0},
            {-2.0, 0.0},
            {-2.0, 0.0},
            {-2.0, 0.0},
            {-2.0, 0.125},
            {-2.0, 0.125},
            {-2.0, 0.125},
            {-2.0, 0.125},
            {-2.0, 0.25},
            {-1.75, 0.25},
            {-1.5, 0.25},
            {-1.25, 0.25},
            {-1.0, 0.375},
            {-0.75, 0.375},
            {-0.5, 0.375},
            {-0.25, 0.375},
            {0.0, 0.5},
            {0.0, 0.5},
            {0.125, 0.5},
            {0.25, 0.625},
            {0.25, 0.625},
            {0.375, 0.625},
            {0.5, 0.75},
            {0.5, 0.75},
            {0.625, 0.75},
            {0.75, 0.875},
            {0.75, 0.875},
            {0.875, 0.875},
            {1.0, 1.0},
            {1.0, 1.0},
            {1.125, 1.0},
            {1.25, 1.125}
            }
        ' Rows 0 to 3 and rows 4 to 7 repeat the same pair. The lowest positions therefore give
        ' identical gains, and reading a pair back picks the first of these rows.
        CompGain = TrackerList(trackerValue, 0)
        GainAdjust = TrackerList(trackerValue, 1)
    End Sub

End Class
