' Maps each non-linear control on this form to a Sequoia register constant, and reacts to combo
' box selection changes for loop A and loop B. BuildControlDictionary fills ControlDictionary,
' keyed by control Name, so other code can look up the register behind a control. The selection
' handlers do nothing until FormLoaded is True. After that they report an empty selection as an
' error on the combo box's parent, add "*" to btnWrite's caption to show there are unwritten
' edits, and, for the ATRL Hi-Z settings, enable or disable dependent controls and check that the
' minimum Ton is not above the maximum on-time.
Imports PowerClient.PowerInfoModule
Imports PMBusErrorLog
Imports UsbSmbusLib
Imports usbSpi
Imports System.Math

Partial Public Class SequoiaNonLinearControl
    Inherits Form

#Region "Variables & ComboBox Helper Methods"

    ''' <summary>
    ''' Keys are control Name strings, so each control can be added once. Several different controls
    ''' deliberately share one register value, so lookups by register are not unique.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ' The second ATRH threshold, and its on and off times below, map to the ATRH3 registers.
        ' No ATRH2 register is used.
        ControlDictionary.Add(nudLoopAAtrh1Threshold.Name, Sequoia.LP0_ATRH1_PS01_THR)
        ControlDictionary.Add(nudLoopAAtrh2Threshold.Name, Sequoia.LP0_ATRH3_PS01_THR)

        ControlDictionary.Add(cboLoopAAtrh2OffTime.Name, Sequoia.LP0_ATRH3_TOFF)
        ControlDictionary.Add(cboLoopAAtrh2OnTime.Name, Sequoia.LP0_ATRH3_TON)
        ControlDictionary.Add(nudLoopAAtrlKiDelta.Name, Sequoia.LP0_KI_DELTA_ATRL)
        ' This text box shares LP0_KI_DELTA_ATRL with nudLoopAAtrlKiDelta, so both controls
        ' resolve to the same register.
        ControlDictionary.Add(txtLoopAAtrKiActual.Name, Sequoia.LP0_KI_DELTA_ATRL)
        ' The steady-state Ki text boxes here and in the non-linear Verror block all resolve to
        ' LP0_KI_INDEX_1PH.
        ControlDictionary.Add(txtLoopAAtrKiSteadyState.Name, Sequoia.LP0_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopAAtrKpDelta.Name, Sequoia.LP0_KP_AVP_DELTA_ATR)
        ' The ATRL on threshold uses the ATRL2 register and the hysteresis uses ATRL1, the reverse
        ' of their order on the form.
        ControlDictionary.Add(nudLoopAAtrlOnThreshold.Name, Sequoia.LP0_ATRL2_PS01_THR)
        ControlDictionary.Add(nudLoopAAtrlHysteresis.Name, Sequoia.LP0_ATRL1_PS01_THR)

        ' The ATRL Hi-Z group: the control method selects the mode, and the on, off, current and
        ' minimum Ton entries are the settings that cboLoopAAtrlControlMethod enables only when
        ' index 0 is chosen.
        ControlDictionary.Add(cboLoopAAtrlControlMethod.Name, Sequoia.LP0_ATRLZ_EN)
        ControlDictionary.Add(cboLoopAAtrlMaxOnTime.Name, Sequoia.LP0_ATRLZ_TON)
        ControlDictionary.Add(cboLoopAAtrlMinOffTime.Name, Sequoia.LP0_ATRLZ_TOFF)
        ControlDictionary.Add(cboLoopAAtrlMinCurrent.Name, Sequoia.LP0_ATRL_HIZ_IMIN_PH)
        ControlDictionary.Add(cboLoopAAtrlMinTonTime.Name, Sequoia.LP0_ATRLZ_TMIN)

        ' FATR detectors come in pairs. Each pair has a minimum frequency mapped to a TMAX
        ' register and a Verror threshold mapped to a WINDOW register.
        ControlDictionary.Add(nudLoopAFatrDetector1MinFreq.Name, Sequoia.LP0_FATR1_TMAX)
        ControlDictionary.Add(nudLoopAFatrDetector1VerrorThreshold.Name, Sequoia.LP0_FATR1_WINDOW)
        ControlDictionary.Add(nudLoopAFatrDetector2MinFreq.Name, Sequoia.LP0_FATR2_TMAX)
        ControlDictionary.Add(nudLoopAFatrDetector2VerrorThreshold.Name, Sequoia.LP0_FATR2_WINDOW)
        ControlDictionary.Add(cboLoopAFatrDisabledAtrh.Name, Sequoia.LP0_FATR_ATRH_SEL)
        ControlDictionary.Add(cboLoopAFatrDisabledAtrl.Name, Sequoia.LP0_FATR_ATRLI_SEL)
        ControlDictionary.Add(cboLoopAFatrDisabledAutoPhasing.Name, Sequoia.LP0_FATR_PD_SEL)

        ControlDictionary.Add(cboLoopAFatrSwitchIbal.Name, Sequoia.LP0_FATR_IBAL_SEL)
        ControlDictionary.Add(nudLoopAFatrIbalKp.Name, Sequoia.LP0_IBAL_KP_FATR)
        ControlDictionary.Add(cboLoopAFatrAdjustPid.Name, Sequoia.LP0_FATR_PID_SEL)


        ' Three loop B ATRL entries are added here, between the loop A blocks, while the rest of
        ' loop B starts further down.
        ControlDictionary.Add(nudLoopBAtrlOnThreshold.Name, Sequoia.LP1_ATRL2_PS01_THR)
        ControlDictionary.Add(nudLoopBAtrlHysteresis.Name, Sequoia.LP1_ATRL1_PS01_THR)
        ControlDictionary.Add(cboLoopBAtrlControlMethod.Name, Sequoia.LP1_ATRLZ_EN)

        ' FATR gain deltas for Kp, Kd, Kfp1 and Kfp2 on loop A.
        ControlDictionary.Add(nudLoopAFatrKpDelta.Name, Sequoia.LP0_KP_DELTA_FATR)
        ControlDictionary.Add(nudLoopAFatrKdDelta.Name, Sequoia.LP0_KD_DELTA_FATR)
        ControlDictionary.Add(nudLoopAFatrKfp1Delta.Name, Sequoia.LP0_KFP1_DELTA_FATR)
        ControlDictionary.Add(nudLoopAFatrKfp2Delta.Name, Sequoia.LP0_KFP2_DELTA_FATR)

        ' The Vout offset selector plus its per-power-state offsets for PS0 and PS1.
        ControlDictionary.Add(cboLoopAVoutOffset.Name, Sequoia.LP0_FATR_OFFSET_SEL)
        ControlDictionary.Add(nudLoopAOffsetPS0.Name, Sequoia.LP0_ZLOAD_OFFSET_PS0)
        ControlDictionary.Add(nudLoopAOffsetPS1.Name, Sequoia.LP0_ZLOAD_OFFSET_PS1)

        ControlDictionary.Add(txtLoopADvidSRFast.Name, Sequoia.LP0_DVID_SR_FAST)
        ' The slow slew-rate text box maps to an OTP select register rather than a plain slow-rate
        ' field.
        ControlDictionary.Add(txtLoopADvidSRSlow.Name, Sequoia.LP0_SR_SLOW_SEL_OTP)
        ControlDictionary.Add(nudLoopADvidESRCompensationIndex.Name, Sequoia.LP0_KP_ESR_INDEX)
        ControlDictionary.Add(nudLoopADvidDecayOperationVoffset.Name, Sequoia.LP0_DECAY_OFFSET)
        ' DECAY_EXIT_PS carries no loop prefix. The loop A combo box and
        ' txtLoopBDvidDecayPowerState both map to it, and
        ' cboLoopADvidDecayPowerState_SelectedIndexChanged copies the loop A choice into the loop
        ' B text box.
        ControlDictionary.Add(cboLoopADvidDecayPowerState.Name, Sequoia.DECAY_EXIT_PS)
        ControlDictionary.Add(nudLoopADvidNegativeStepVoffset.Name, Sequoia.LP0_DVID_FALL_POST_OFFSET)
        ControlDictionary.Add(nudLoopADvidNegativeStepVoffsetDuration.Name, Sequoia.LP0_DVID_FALL_POST_HOLD)
        ControlDictionary.Add(nudLoopADvidPositiveStepVoffset.Name, Sequoia.LP0_DVID_RISE_POST_OFFSET)
        ControlDictionary.Add(nudLoopADvidPositiveStepVoffsetDuration.Name, Sequoia.LP0_DVID_RISE_POST_HOLD)
        ControlDictionary.Add(nudLoopADvidOvershootCurrentGain.Name, Sequoia.LP0_DVID_K_UP)
        ControlDictionary.Add(nudLoopADvidOvershootVoltageGain.Name, Sequoia.LP0_K_DVID_ESR_UP)
        ControlDictionary.Add(nudLoopADvidUndershootCurrentGain.Name, Sequoia.LP0_DVID_K_DN)
        ControlDictionary.Add(nudLoopADvidUndershootVoltageGain.Name, Sequoia.LP0_K_DVID_ESR_DN)
        ControlDictionary.Add(nudLoopADvidSlewRateBoost.Name, Sequoia.LP0_DVID_SR_BOOST)

        ' Non-linear Ki: positive and negative Verror thresholds, each paired with its Ki delta.
        ControlDictionary.Add(nudLoopANonLinearPositiveVerror.Name, Sequoia.LP0_KI_DELTA_NL_POS_THR)
        ControlDictionary.Add(nudLoopANonLinearNegativeVerror.Name, Sequoia.LP0_KI_DELTA_NL_NEG_THR)
        ControlDictionary.Add(nudLoopANlPosVerrKiDelta.Name, Sequoia.LP0_KI_DELTA_NL_POS)
        ControlDictionary.Add(txtLoopANonLinearPositiveVerrorKiSteadyState.Name, Sequoia.LP0_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopANlNegVerrKiDelta.Name, Sequoia.LP0_KI_DELTA_NL_NEG)
        ControlDictionary.Add(txtLoopANonLinearNegativeVerrorKiSteadyState.Name, Sequoia.LP0_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopAKpAvp.Name, Sequoia.LP0_KP_AVP_INDEX_1PH)
        ControlDictionary.Add(nudLoopAKpAvpF2.Name, Sequoia.LP0_KFP2_AVP)
        ' The loadline slope text box maps to the KAVP register.
        ControlDictionary.Add(txtLoopALoadlineSlope.Name, Sequoia.LP0_KAVP)

        ' Loop B mirrors the loop A entries using LP1 registers, except for the ATRL entries
        ' already added above.
        ControlDictionary.Add(nudLoopBATRH1Threshold.Name, Sequoia.LP1_ATRH1_PS01_THR)
        ControlDictionary.Add(nudLoopBATRH2Threshold.Name, Sequoia.LP1_ATRH3_PS01_THR)
        ControlDictionary.Add(cboLoopBATRH2OffTime.Name, Sequoia.LP1_ATRH3_TOFF)
        ControlDictionary.Add(cboLoopBATRH2OnTime.Name, Sequoia.LP1_ATRH3_TON)
        ControlDictionary.Add(nudLoopBAtrlKiDelta.Name, Sequoia.LP1_KI_DELTA_ATRL)
        ControlDictionary.Add(txtLoopBAtrKiActual.Name, Sequoia.LP1_KI_DELTA_ATRL)
        ControlDictionary.Add(txtLoopBAtrKiSteadyState.Name, Sequoia.LP1_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopBAtrKpDelta.Name, Sequoia.LP1_KP_AVP_DELTA_ATR)
        ControlDictionary.Add(cboLoopBAtrlMaxOnTime.Name, Sequoia.LP1_ATRLZ_TON)
        ControlDictionary.Add(cboLoopBAtrlMinOffTime.Name, Sequoia.LP1_ATRLZ_TOFF)
        ControlDictionary.Add(cboLoopBAtrlMinCurrent.Name, Sequoia.LP1_ATRL_HIZ_IMIN_PH)
        ControlDictionary.Add(cboLoopBAtrlMinTonTime.Name, Sequoia.LP1_ATRLZ_TMIN)

        ControlDictionary.Add(nudLoopBFatrDetector1MinFreq.Name, Sequoia.LP1_FATR1_TMAX)
        ControlDictionary.Add(nudLoopBFatrDetector1VerrorThreshold.Name, Sequoia.LP1_FATR1_WINDOW)
        ControlDictionary.Add(nudLoopBFatrDetector2MinFreq.Name, Sequoia.LP1_FATR2_TMAX)
        ControlDictionary.Add(nudLoopBFatrDetector2VerrorThreshold.Name, Sequoia.LP1_FATR2_WINDOW)
        ControlDictionary.Add(cboLoopBFatrDisabledAtrh.Name, Sequoia.LP1_FATR_ATRH_SEL)
        ControlDictionary.Add(cboLoopBFatrDisabledAtrl.Name, Sequoia.LP1_FATR_ATRLI_SEL)
        ControlDictionary.Add(cboLoopBFatrDisabledAutoPhasing.Name, Sequoia.LP1_FATR_PD_SEL)

        ControlDictionary.Add(cboLoopBFatrSwitchIbal.Name, Sequoia.LP1_FATR_IBAL_SEL)
        ControlDictionary.Add(nudLoopBFatrIbalKp.Name, Sequoia.LP1_IBAL_KP_FATR)
        ControlDictionary.Add(cboLoopBFatrAdjustPid.Name, Sequoia.LP1_FATR_PID_SEL)


        ControlDictionary.Add(nudLoopBFatrKpDelta.Name, Sequoia.LP1_KP_DELTA_FATR)
        ControlDictionary.Add(nudLoopBFatrKdDelta.Name, Sequoia.LP1_KD_DELTA_FATR)
        ControlDictionary.Add(nudLoopBFatrKfp1Delta.Name, Sequoia.LP1_KFP1_DELTA_FATR)
        ControlDictionary.Add(nudLoopBFatrKfp2Delta.Name, Sequoia.LP1_KFP2_DELTA_FATR)

        ControlDictionary.Add(cboLoopBVoutOffset.Name, Sequoia.LP1_FATR_OFFSET_SEL)
        ControlDictionary.Add(nudLoopBOffsetPS0.Name, Sequoia.LP1_ZLOAD_OFFSET_PS0)
        ControlDictionary.Add(nudLoopBOffsetPS1.Name, Sequoia.LP1_ZLOAD_OFFSET_PS1)


        ControlDictionary.Add(txtLoopBDvidSRFast.Name, Sequoia.LP1_DVID_SR_FAST)
        ControlDictionary.Add(txtLoopBDvidSRSlow.Name, Sequoia.LP1_SR_SLOW_SEL_OTP)
        ControlDictionary.Add(nudLoopBDvidEsrCompensationIndex.Name, Sequoia.LP1_KP_ESR_INDEX)
        ControlDictionary.Add(nudLoopBDvidDecayOperationVoffset.Name, Sequoia.LP1_DECAY_OFFSET)
        ' Loop B's decay power state is a text box, not a combo box, because it shows the shared
        ' DECAY_EXIT_PS value chosen on loop A.
        ControlDictionary.Add(txtLoopBDvidDecayPowerState.Name, Sequoia.DECAY_EXIT_PS)
        ControlDictionary.Add(nudLoopBDvidNegativeStepVoffset.Name, Sequoia.LP1_DVID_FALL_POST_OFFSET)
        ControlDictionary.Add(nudLoopBDvidNegativeStepVoffsetDuration.Name, Sequoia.LP1_DVID_FALL_POST_HOLD)
        ControlDictionary.Add(nudLoopBDvidPositiveStepVoffset.Name, Sequoia.LP1_DVID_RISE_POST_OFFSET)
        ControlDictionary.Add(nudLoopBDvidPositiveStepVoffsetDuration.Name, Sequoia.LP1_DVID_RISE_POST_HOLD)
        ControlDictionary.Add(nudLoopBDvidOvershootCurrentGain.Name, Sequoia.LP1_DVID_K_UP)
        ControlDictionary.Add(nudLoopBDvidOvershootVoltageGain.Name, Sequoia.LP1_K_DVID_ESR_UP)
        ControlDictionary.Add(nudLoopBDvidUndershootCurrentGain.Name, Sequoia.LP1_DVID_K_DN)
        ControlDictionary.Add(nudLoopBDvidUndershootVoltageGain.Name, Sequoia.LP1_K_DVID_ESR_DN)
        ControlDictionary.Add(nudLoopBDvidSlewRateBoost.Name, Sequoia.LP1_DVID_SR_BOOST)

        ControlDictionary.Add(nudLoopBNonLinearPositiveVerror.Name, Sequoia.LP1_KI_DELTA_NL_POS_THR)
        ControlDictionary.Add(nudLoopBNonLinearNegativeVerror.Name, Sequoia.LP1_KI_DELTA_NL_NEG_THR)
        ControlDictionary.Add(nudLoopBNlPosVerrKiDelta.Name, Sequoia.LP1_KI_DELTA_NL_POS)
        ControlDictionary.Add(txtLoopBNonLinearPositiveVerrorKiSteadyState.Name, Sequoia.LP1_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopBNlNegVerrKiDelta.Name, Sequoia.LP1_KI_DELTA_NL_NEG)
        ControlDictionary.Add(txtLoopBNonLinearNegativeVerrorKiSteadyState.Name, Sequoia.LP1_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopBKpAvp.Name, Sequoia.LP1_KP_AVP_INDEX_1PH)
        ControlDictionary.Add(nudLoopBKpAvpF2.Name, Sequoia.LP1_KFP2_AVP)
        ControlDictionary.Add(txtLoopBLoadlineSlope.Name, Sequoia.LP1_KAVP)

    End Sub

    ''' <summary>
    ''' Shared validation for combo boxes that need no side effects. Any index other than -1 is
    ''' accepted, and the result is reported on the combo box's parent.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    cboLoopAAtrh1Control.SelectedIndexChanged, cboLoopAAtrh2Control.SelectedIndexChanged, cboLoopAAtrh2OnTime.SelectedIndexChanged, cboLoopAAtrh2OffTime.SelectedIndexChanged, _
    cboLoopAAtrlMinCurrent.SelectedIndexChanged, cboLoopAAtrlMinOffTime.SelectedIndexChanged, cboLoopAFatrAdjustPid.SelectedIndexChanged, cboLoopAFatrDisabledAtrh.SelectedIndexChanged, _
    cboLoopAFatrDisabledAtrl.SelectedIndexChanged, cboLoopAFatrDisabledAutoPhasing.SelectedIndexChanged, cboLoopAFatrSwitchIbal.SelectedIndexChanged, _
    cboLoopADvidDecayPowerState.SelectedIndexChanged, cboLoopBAtrlMinCurrent.SelectedIndexChanged, cboLoopBAtrlMinOffTime.SelectedIndexChanged, cboLoopBATRH2OnTime.SelectedIndexChanged, cboLoopBATRH2OffTime.SelectedIndexChanged, _
    cboLoopBAtrh2Control.SelectedIndexChanged, cboLoopBAtrh1Control.SelectedIndexChanged, cboLoopBFatrAdjustPid.SelectedIndexChanged, cboLoopBFatrDisabledAtrh.SelectedIndexChanged, cboLoopBFatrDisabledAtrl.SelectedIndexChanged, cboLoopBFatrDisabledAutoPhasing.SelectedIndexChanged, cboLoopBFatrSwitchIbal.SelectedIndexChanged

        Dim oCBO As ComboBox
        Dim ErrorString As String = ""

        ' FormLoaded guards against events raised while controls are first populated, so loading
        ' device values neither flags errors nor marks the form as changed.
        If FormLoaded = True Then
            oCBO = DirectCast(sender, ComboBox)
            ' SelectedIndex is -1 when nothing is selected, which is the only case treated as
            ' invalid.
            If oCBO.SelectedIndex = -1 Then
                ErrorString = "Select a valid item"
            Else
                ErrorString = ""
            End If

            ' An empty string clears any earlier error, so fixing a selection removes its marker.
            SetError(oCBO.Parent, ErrorString)
            ' The trailing asterisk marks that the form holds edits not yet written to the device.
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' cboLoopADvidDecayPowerState is also listed in cbo_SelectedIndexChanged, so both handlers run
    ''' on each change. This one adds the copy into loop B's text box.
    ''' </summary>
    Private Sub cboLoopADvidDecayPowerState_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopADvidDecayPowerState.SelectedIndexChanged
        Dim oCBO As ComboBox
        Dim ErrorString As String = ""

        If FormLoaded = True Then
            oCBO = DirectCast(sender, ComboBox)
            If oCBO.SelectedIndex = -1 Then
                ErrorString = "Select a valid item"
            Else
                ErrorString = ""
                ' Keeps loop B's display in step with the shared DECAY_EXIT_PS choice. With no
                ' selection the text box keeps its previous value.
                txtLoopBDvidDecayPowerState.Text = cboLoopADvidDecayPowerState.SelectedItem.ToString
            End If

            SetError(oCBO.Parent, ErrorString)
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Index 0 of the ATRL control method turns on the Hi-Z settings. Any other index turns them
    ''' off and clears their markers.
    ''' </summary>
    Private Sub cboLoopAAtrlControlMethod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAAtrlControlMethod.SelectedIndexChanged
        Dim oCBO As ComboBox
        Dim ErrorString As String = ""

        If FormLoaded = True Then
            oCBO = DirectCast(sender, ComboBox)
            If oCBO.SelectedIndex = -1 Then
                ErrorString = "Select a valid item"
            Else
                If oCBO.SelectedIndex = 0 Then
                    pnlLoopAAtrlMinMax.Enabled = True
                    btnLoopAAtrlDefaultHiZSetting.Enabled = True
                    ' Re-runs the min/max on-time check with the minimum Ton combo box as sender.
                    ' This restores a warning that was cleared when the method was switched away
                    ' from index 0.
                    cboLoopAAtrlMaxOnTime_SelectedIndexChanged(cboLoopAAtrlMinTonTime, Nothing)
                Else
                    ' While the panel is disabled, its error and warning markers are cleared so
                    ' hidden settings do not show stale problems.
                    pnlLoopAAtrlMinMax.Enabled = False
                    btnLoopAAtrlDefaultHiZSetting.Enabled = False
                    SetError(cboLoopAAtrlMaxOnTime.Parent, "")
                    SetError(cboLoopAAtrlMinOffTime.Parent, "")
                    SetError(cboLoopAAtrlMinCurrent.Parent, "")
                    ' The minimum Ton check reports a warning, not an error, so it is cleared with
                    ' SetWarning.
                    SetWarning(cboLoopAAtrlMinTonTime.Parent, "")
                End If
                ErrorString = ""
            End If

            SetError(oCBO.Parent, ErrorString)
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Loop B twin of cboLoopAAtrlControlMethod_SelectedIndexChanged, acting on the loop B panel,
    ''' button and combo boxes.
    ''' </summary>
    Private Sub cboLoopBAtrlControlMethod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBAtrlControlMethod.SelectedIndexChanged
        Dim oCBO As ComboBox
        Dim ErrorString As String = ""

        If FormLoaded = True Then
            oCBO = DirectCast(sender, ComboBox)
            If oCBO.SelectedIndex = -1 Then
                ErrorString = "Select a valid item"
            Else
                If oCBO.SelectedIndex = 0 Then
                    pnlLoopBAtrlMinMax.Enabled = True
                    btnLoopBAtrlDefaultHiZSetting.Enabled = True
                    cboLoopBAtrlMaxOnTime_SelectedIndexChanged(cboLoopBAtrlMinTonTime, Nothing)
                Else
                    pnlLoopBAtrlMinMax.Enabled = False
                    btnLoopBAtrlDefaultHiZSetting.Enabled = False
                    SetError(cboLoopBAtrlMaxOnTime.Parent, "")
                    SetError(cboLoopBAtrlMinOffTime.Parent, "")
                    SetError(cboLoopBAtrlMinCurrent.Parent, "")
                    SetWarning(cboLoopBAtrlMinTonTime.Parent, "")
                End If
                ErrorString = ""
            End If

            SetError(oCBO.Parent, ErrorString)
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Handles both the maximum on-time and the minimum Ton combo boxes. A change to either one
    ''' re-checks the pair, and cboLoopAAtrlControlMethod also calls it directly.
    ''' </summary>
    Private Sub cboLoopAAtrlMaxOnTime_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAAtrlMaxOnTime.SelectedIndexChanged, cboLoopAAtrlMinTonTime.SelectedIndexChanged
        Dim oCBO As ComboBox
        Dim iMaxOnTime As Integer

        If FormLoaded = True Then
            oCBO = DirectCast(sender, ComboBox)
            ' Clears any error on the sender's parent. This handler never sets an error itself; it
            ' only sets or clears the minimum Ton warning.
            SetError(oCBO.Parent, "")

            ' The comparison runs only when both combo boxes have a selection. If either is empty,
            ' the existing warning is left as it is.
            If (cboLoopAAtrlMaxOnTime.SelectedIndex <> -1) And (cboLoopAAtrlMinTonTime.SelectedIndex <> -1) Then
                ' CInt needs the item text to convert to an integer, so both lists must hold
                ' whole-number strings.
                iMaxOnTime = CInt(cboLoopAAtrlMaxOnTime.SelectedItem.ToString)
                ' Example: a maximum on-time of "4" and a minimum Ton of "8" gives 8 > 4, so the
                ' warning is shown. Equal values give no warning.
                If CInt(cboLoopAAtrlMinTonTime.SelectedItem.ToString) > iMaxOnTime Then
                    SetWarning(cboLoopAAtrlMinTonTime.Parent, "Min Ton Time for ATRL Hi-Z cannot be longer than Max On Time")
                Else
                    SetWarning(cboLoopAAtrlMinTonTime.Parent, "")
                End If
            End If
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Loop B twin of cboLoopAAtrlMaxOnTime_SelectedIndexChanged, comparing cboLoopBAtrlMinTonTime
    ''' against cboLoopBAtrlMaxOnTime.
    ''' </summary>
    Private Sub cboLoopBAtrlMaxOnTime_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBAtrlMaxOnTime.SelectedIndexChanged, cboLoopBAtrlMinTonTime.SelectedIndexChanged
        Dim oCBO As ComboBox
        Dim iMaxOnTime As Integer

        If FormLoaded = True Then
            oCBO = DirectCast(sender, ComboBox)
            SetError(oCBO.Parent, "")

            ' As on loop A, the check is skipped, and the warning left unchanged, while either
            ' combo box has no selection.
            If (cboLoopBAtrlMaxOnTime.SelectedIndex <> -1) And (cboLoopBAtrlMinTonTime.SelectedIndex <> -1) Then
                iMaxOnTime = CInt(cboLoopBAtrlMaxOnTime.SelectedItem.ToString)
                If CInt(cboLoopBAtrlMinTonTime.SelectedItem.ToString) > iMaxOnTime Then
                    SetWarning(cboLoopBAtrlMinTonTime.Parent, "Min Ton Time for ATRL Hi-Z cannot be longer than Max On Time")
                Else
                    SetWarning(cboLoopBAtrlMinTonTime.Parent, "")
                End If
            End If
            btnWrite.Text = "Write to device*"
        End If
    End Sub
#End Region

End Class
