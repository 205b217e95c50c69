' Maps the form's tuning controls to Sierra register fields for two loops (LP0 for loop A, LP1 for
' loop B) and validates edits as they happen. BuildControlDictionary fills ControlDictionary,
' keyed by control Name, so other code can look up the register a control stands for; several
' controls share one register. The event handlers run only once FormLoaded is set. They flag
' combos left with no selection and check threshold and on-time pairs. They recompute the
' read-only "actual" gain text boxes from steady state plus or minus a delta, and they enable or
' disable the ATRL Hi-Z panel from the chosen control method. Every accepted edit sets btnWrite's
' caption to end with an asterisk to show there are changes not yet written to the device.
Partial Public Class SierraNonLinearControl
    Inherits Form

#Region "CLASS INITIALIZATION"

    ''' <summary>
    ''' Keys are control Name strings, not control references, so each control name appears once as
    ''' a key while register values repeat. The same kind of control exists for both loops: Loop A
    ''' entries use LP0_ fields and Loop B entries use LP1_ fields.
    ''' </summary>
    Private Sub BuildControlDictionary()


        'Asymmetric Mode Structure Tab
        ControlDictionary.Add(nudLoopAAtrh1Threshold.Name, Sierra.LP0_ATRH1_PS01_THR)
        ' The Atrh2 threshold, off-time and on-time controls are bound to the ATRH3 register
        ' fields, while Atrh1 is bound to ATRH1.
        ControlDictionary.Add(nudLoopAAtrh2Threshold.Name, Sierra.LP0_ATRH3_PS01_THR)
        ControlDictionary.Add(cboLoopAAtrh2OffTime.Name, Sierra.LP0_ATRH3_TOFF)
        ControlDictionary.Add(cboLoopAAtrh2OnTime.Name, Sierra.LP0_ATRH3_TON)
        ControlDictionary.Add(nudLoopAAtrlKiDelta.Name, Sierra.LP0_KI_DELTA_ATRL)
        ' The actual-Ki text box is keyed to the same register as the ATRL Ki delta control; its
        ' displayed text is computed in nud_ValueChanged as steady state minus delta.
        ControlDictionary.Add(txtLoopAAtrKiActual.Name, Sierra.LP0_KI_DELTA_ATRL)
        ' LP0_KI_INDEX_1PH backs three separate steady-state text boxes: this one and the two
        ' non-linear Ki steady-state boxes further down.
        ControlDictionary.Add(txtLoopAAtrKiSteadyState.Name, Sierra.LP0_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopAAtrKpDelta.Name, Sierra.LP0_KP_AVP_DELTA_ATR)
        ' The on threshold and hysteresis pair is cross-checked in
        ' nudLoopAAtrlControl_ValueChanged, which flags both controls when on threshold is below
        ' hysteresis.
        ControlDictionary.Add(nudLoopAAtrlOnThreshold.Name, Sierra.LP0_ATRL2_PS01_THR)
        ControlDictionary.Add(nudLoopAAtrlHysteresis.Name, Sierra.LP0_ATRL1_PS01_THR)
        ' Index 0 of this combo enables the Hi-Z min/max panel holding the four combos below; any
        ' other index disables it.
        ControlDictionary.Add(cboLoopAAtrlControlMethod.Name, Sierra.LP0_ATRLZ_EN)
        ControlDictionary.Add(cboLoopAAtrlMaxOnTime.Name, Sierra.LP0_ATRLZ_TON)
        ControlDictionary.Add(cboLoopAAtrlMinOffTime.Name, Sierra.LP0_ATRLZ_TOFF)
        ControlDictionary.Add(cboLoopAAtrlMinCurrent.Name, Sierra.LP0_ATRL_HIZ_IMIN_PH)
        ControlDictionary.Add(cboLoopAAtrlMinTonTime.Name, Sierra.LP0_ATRLZ_TMIN)

        ' Each FATR detector has a minimum frequency, bound to a TMAX field, and a Verror
        ' threshold, bound to a WINDOW field.
        ControlDictionary.Add(nudLoopAFatrDetector1MinFreq.Name, Sierra.LP0_FATR1_TMAX)
        ControlDictionary.Add(nudLoopAFatrDetector1VerrorThreshold.Name, Sierra.LP0_FATR1_WINDOW)
        ControlDictionary.Add(nudLoopAFatrDetector2MinFreq.Name, Sierra.LP0_FATR2_TMAX)
        ControlDictionary.Add(nudLoopAFatrDetector2VerrorThreshold.Name, Sierra.LP0_FATR2_WINDOW)
        ControlDictionary.Add(cboLoopAFatrDisabledAtrh.Name, Sierra.LP0_FATR_ATRH_SEL)
        ControlDictionary.Add(cboLoopAFatrDisabledAtrl.Name, Sierra.LP0_FATR_ATRLI_SEL)
        ControlDictionary.Add(cboLoopAFatrDisabledAutoPhasing.Name, Sierra.LP0_FATR_PD_SEL)
        ControlDictionary.Add(cboLoopAFatrSwitchIbal.Name, Sierra.LP0_FATR_IBAL_SEL)
        ControlDictionary.Add(nudLoopAFatrIbalKp.Name, Sierra.LP0_IBAL_KP_FATR)

        ControlDictionary.Add(cboLoopAFatrAdjustPid.Name, Sierra.LP0_FATR_PID_SEL)

        ' Loop B's ATRL threshold and method entries sit among the loop A entries; the rest of
        ' loop B follows from the LP1 ATRH block.
        ControlDictionary.Add(nudLoopBAtrlOnThreshold.Name, Sierra.LP1_ATRL2_PS01_THR)
        ControlDictionary.Add(nudLoopBAtrlHysteresis.Name, Sierra.LP1_ATRL1_PS01_THR)
        ControlDictionary.Add(cboLoopBAtrlControlMethod.Name, Sierra.LP1_ATRLZ_EN)

        ' For these FATR gain deltas, the matching steady-state and actual text boxes are not
        ' keyed here; only the delta controls map to registers.
        ControlDictionary.Add(nudLoopAFatrKpDelta.Name, Sierra.LP0_KP_DELTA_FATR)
        ControlDictionary.Add(nudLoopAFatrKdDelta.Name, Sierra.LP0_KD_DELTA_FATR)
        ControlDictionary.Add(nudLoopAFatrKfp1Delta.Name, Sierra.LP0_KFP1_DELTA_FATR)
        ControlDictionary.Add(nudLoopAFatrKfp2Delta.Name, Sierra.LP0_KFP2_DELTA_FATR)
        ControlDictionary.Add(cboLoopAVoutOffset.Name, Sierra.LP0_FATR_OFFSET_SEL)
        ControlDictionary.Add(nudLoopAOffsetPS0.Name, Sierra.LP0_ZLOAD_OFFSET_PS0)
        ControlDictionary.Add(nudLoopAOffsetPS1.Name, Sierra.LP0_ZLOAD_OFFSET_PS1)
        ' The DVID slew-rate values use text boxes rather than numeric or combo controls.
        ControlDictionary.Add(txtLoopADvidSRFast.Name, Sierra.LP0_DVID_SR_FAST)
        ControlDictionary.Add(txtLoopADvidSRSlow.Name, Sierra.LP0_SR_SLOW_SEL_OTP)
        ControlDictionary.Add(nudLoopADvidESRCompensationIndex.Name, Sierra.LP0_KP_ESR_INDEX)
        ControlDictionary.Add(nudLoopADvidDecayOperationVoffset.Name, Sierra.LP0_DECAY_OFFSET)
        ' DECAY_EXIT_PS has no loop prefix; loop A's combo here and loop B's text box map to this
        ' same register.
        ControlDictionary.Add(cboLoopADvidDecayPowerState.Name, Sierra.DECAY_EXIT_PS)
        ControlDictionary.Add(nudLoopADvidNegativeStepVoffset.Name, Sierra.LP0_DVID_FALL_POST_OFFSET)
        ControlDictionary.Add(nudLoopADvidNegativeStepVoffsetDuration.Name, Sierra.LP0_DVID_FALL_POST_HOLD)
        ControlDictionary.Add(nudLoopADvidPositiveStepVoffset.Name, Sierra.LP0_DVID_RISE_POST_OFFSET)
        ControlDictionary.Add(nudLoopADvidPositiveStepVoffsetDuration.Name, Sierra.LP0_DVID_RISE_POST_HOLD)
        ControlDictionary.Add(nudLoopADvidOvershootCurrentGain.Name, Sierra.LP0_DVID_K_UP)
        ControlDictionary.Add(nudLoopADvidOvershootVoltageGain.Name, Sierra.LP0_K_DVID_ESR_UP)
        ControlDictionary.Add(nudLoopADvidUndershootCurrentGain.Name, Sierra.LP0_DVID_K_DN)
        ControlDictionary.Add(nudLoopADvidUndershootVoltageGain.Name, Sierra.LP0_K_DVID_ESR_DN)
        ' The non-linear Verror thresholds pair with the Ki deltas below, whose actual values are
        ' recomputed as steady state plus delta.
        ControlDictionary.Add(nudLoopANonLinearPositiveVerror.Name, Sierra.LP0_KI_DELTA_NL_POS_THR)
        ControlDictionary.Add(nudLoopANonLinearNegativeVerror.Name, Sierra.LP0_KI_DELTA_NL_NEG_THR)
        ControlDictionary.Add(nudLoopANlPosVerrKiDelta.Name, Sierra.LP0_KI_DELTA_NL_POS)
        ControlDictionary.Add(txtLoopANonLinearPositiveVerrorKiSteadyState.Name, Sierra.LP0_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopANlNegVerrKiDelta.Name, Sierra.LP0_KI_DELTA_NL_NEG)
        ControlDictionary.Add(txtLoopANonLinearNegativeVerrorKiSteadyState.Name, Sierra.LP0_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopANonLinearFeedForwardKi.Name, Sierra.LP0_KP_FF_LPF)

        ' The loop B mappings mirror loop A one for one with LP1_ fields, including ATRH2 controls
        ' bound to ATRH3 fields.
        ControlDictionary.Add(nudLoopBATRH1Threshold.Name, Sierra.LP1_ATRH1_PS01_THR)
        ControlDictionary.Add(nudLoopBATRH2Threshold.Name, Sierra.LP1_ATRH3_PS01_THR)
        ControlDictionary.Add(cboLoopBATRH2OffTime.Name, Sierra.LP1_ATRH3_TOFF)
        ControlDictionary.Add(cboLoopBATRH2OnTime.Name, Sierra.LP1_ATRH3_TON)

        ControlDictionary.Add(nudLoopBAtrlKiDelta.Name, Sierra.LP1_KI_DELTA_ATRL)
        ControlDictionary.Add(txtLoopBAtrKiActual.Name, Sierra.LP1_KI_DELTA_ATRL)
        ControlDictionary.Add(txtLoopBAtrKiSteadyState.Name, Sierra.LP1_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopBAtrKpDelta.Name, Sierra.LP1_KP_AVP_DELTA_ATR)
        ControlDictionary.Add(cboLoopBAtrlMaxOnTime.Name, Sierra.LP1_ATRLZ_TON)
        ControlDictionary.Add(cboLoopBAtrlMinOffTime.Name, Sierra.LP1_ATRLZ_TOFF)
        ControlDictionary.Add(cboLoopBAtrlMinCurrent.Name, Sierra.LP1_ATRL_HIZ_IMIN_PH)
        ControlDictionary.Add(cboLoopBAtrlMinTonTime.Name, Sierra.LP1_ATRLZ_TMIN)

        ControlDictionary.Add(nudLoopBFatrDetector1MinFreq.Name, Sierra.LP1_FATR1_TMAX)
        ControlDictionary.Add(nudLoopBFatrDetector1VerrorThreshold.Name, Sierra.LP1_FATR1_WINDOW)
        ControlDictionary.Add(nudLoopBFatrDetector2MinFreq.Name, Sierra.LP1_FATR2_TMAX)
        ControlDictionary.Add(nudLoopBFatrDetector2VerrorThreshold.Name, Sierra.LP1_FATR2_WINDOW)
        ControlDictionary.Add(cboLoopBFatrDisabledAtrh.Name, Sierra.LP1_FATR_ATRH_SEL)
        ControlDictionary.Add(cboLoopBFatrDisabledAtrl.Name, Sierra.LP1_FATR_ATRLI_SEL)
        ControlDictionary.Add(cboLoopBFatrDisabledAutoPhasing.Name, Sierra.LP1_FATR_PD_SEL)
        ControlDictionary.Add(cboLoopBFatrSwitchIbal.Name, Sierra.LP1_FATR_IBAL_SEL)
        ControlDictionary.Add(nudLoopBFatrIbalKp.Name, Sierra.LP1_IBAL_KP_FATR)

        ControlDictionary.Add(cboLoopBFatrAdjustPid.Name, Sierra.LP1_FATR_PID_SEL)
        ControlDictionary.Add(nudLoopBFatrKpDelta.Name, Sierra.LP1_KP_DELTA_FATR)
        ControlDictionary.Add(nudLoopBFatrKdDelta.Name, Sierra.LP1_KD_DELTA_FATR)
        ControlDictionary.Add(nudLoopBFatrKfp1Delta.Name, Sierra.LP1_KFP1_DELTA_FATR)
        ControlDictionary.Add(nudLoopBFatrKfp2Delta.Name, Sierra.LP1_KFP2_DELTA_FATR)
        ControlDictionary.Add(cboLoopBVoutOffset.Name, Sierra.LP1_FATR_OFFSET_SEL)
        ControlDictionary.Add(nudLoopBOffsetPS0.Name, Sierra.LP1_ZLOAD_OFFSET_PS0)
        ControlDictionary.Add(nudLoopBOffsetPS1.Name, Sierra.LP1_ZLOAD_OFFSET_PS1)
        ControlDictionary.Add(txtLoopBDvidSRFast.Name, Sierra.LP1_DVID_SR_FAST)
        ControlDictionary.Add(txtLoopBDvidSRSlow.Name, Sierra.LP1_SR_SLOW_SEL_OTP)
        ControlDictionary.Add(nudLoopBDvidEsrCompensationIndex.Name, Sierra.LP1_KP_ESR_INDEX)
        ControlDictionary.Add(nudLoopBDvidDecayOperationVoffset.Name, Sierra.LP1_DECAY_OFFSET)
        ' Loop B shows the shared decay exit power state in a text box, where loop A uses a combo,
        ' so only loop A's is validated on selection change.
        ControlDictionary.Add(txtLoopBDvidDecayPowerState.Name, Sierra.DECAY_EXIT_PS)
        ControlDictionary.Add(nudLoopBDvidNegativeStepVoffset.Name, Sierra.LP1_DVID_FALL_POST_OFFSET)
        ControlDictionary.Add(nudLoopBDvidNegativeStepVoffsetDuration.Name, Sierra.LP1_DVID_FALL_POST_HOLD)
        ControlDictionary.Add(nudLoopBDvidPositiveStepVoffset.Name, Sierra.LP1_DVID_RISE_POST_OFFSET)
        ControlDictionary.Add(nudLoopBDvidPositiveStepVoffsetDuration.Name, Sierra.LP1_DVID_RISE_POST_HOLD)
        ControlDictionary.Add(nudLoopBDvidOvershootCurrentGain.Name, Sierra.LP1_DVID_K_UP)
        ControlDictionary.Add(nudLoopBDvidOvershootVoltageGain.Name, Sierra.LP1_K_DVID_ESR_UP)
        ControlDictionary.Add(nudLoopBDvidUndershootCurrentGain.Name, Sierra.LP1_DVID_K_DN)
        ControlDictionary.Add(nudLoopBDvidUndershootVoltageGain.Name, Sierra.LP1_K_DVID_ESR_DN)
        ControlDictionary.Add(nudLoopBNonLinearPositiveVerror.Name, Sierra.LP1_KI_DELTA_NL_POS_THR)
        ControlDictionary.Add(nudLoopBNonLinearNegativeVerror.Name, Sierra.LP1_KI_DELTA_NL_NEG_THR)
        ControlDictionary.Add(nudLoopBNlPosVerrKiDelta.Name, Sierra.LP1_KI_DELTA_NL_POS)
        ControlDictionary.Add(txtLoopBNonLinearPositiveVerrorKiSteadyState.Name, Sierra.LP1_KI_INDEX_1PH)
        ControlDictionary.Add(nudLoopBNlNegVerrKiDelta.Name, Sierra.LP1_KI_DELTA_NL_NEG)
        ControlDictionary.Add(txtLoopBNonLinearNegativeVerrorKiSteadyState.Name, Sierra.LP1_KI_INDEX_1PH)
        ' Last entry; the loop B steady-state Ki text boxes also all resolve to LP1_KI_INDEX_1PH.
        ControlDictionary.Add(nudLoopBNonLinearFeedForwardKi.Name, Sierra.LP1_KP_FF_LPF)

    End Sub

#End Region

#Region "CONTROL EVENTS"

    ''' <summary>
    ''' Shared handler for combos that need only a selection check. The ATRL control-method and Ton
    ''' combos have their own handlers because they also drive other controls.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
        cboLoopAAtrh2OnTime.SelectedIndexChanged, cboLoopAAtrh2OffTime.SelectedIndexChanged, cboLoopAAtrh1Control.SelectedIndexChanged, cboLoopAAtrh2Control.SelectedIndexChanged, _
         cboLoopAAtrlMinCurrent.SelectedIndexChanged, cboLoopAAtrlMinOffTime.SelectedIndexChanged, cboLoopAFatrDisabledAtrh.SelectedIndexChanged, cboLoopAFatrDisabledAtrl.SelectedIndexChanged, _
         cboLoopAFatrDisabledAutoPhasing.SelectedIndexChanged, cboLoopAFatrAdjustPid.SelectedIndexChanged, cboLoopAFatrSwitchIbal.SelectedIndexChanged, cboLoopADvidDecayPowerState.SelectedIndexChanged, cboLoopBAtrlMinOffTime.SelectedIndexChanged, _
         cboLoopBAtrlMinCurrent.SelectedIndexChanged, cboLoopBATRH2OnTime.SelectedIndexChanged, cboLoopBATRH2OffTime.SelectedIndexChanged, cboLoopBAtrh2Control.SelectedIndexChanged, cboLoopBAtrh1Control.SelectedIndexChanged, _
         cboLoopBFatrDisabledAtrh.SelectedIndexChanged, cboLoopBFatrDisabledAtrl.SelectedIndexChanged, cboLoopBFatrDisabledAutoPhasing.SelectedIndexChanged, cboLoopBFatrAdjustPid.SelectedIndexChanged, cboLoopBFatrSwitchIbal.SelectedIndexChanged

        Dim Cbo As ComboBox
        Dim ErrMsg As String = ""

        ' While the form is still loading, values set from code skip validation and leave the
        ' write button caption unchanged.
        If FormLoaded Then
            Cbo = DirectCast(sender, ComboBox)

            ' SelectedIndex is -1 when no list item is chosen, for example after the text is
            ' cleared.
            If Cbo.SelectedIndex = -1 Then
                ErrMsg = "Select a valid item"
            Else
                ErrMsg = ""
            End If

            ' Passing an empty message clears any earlier error on this combo.
            SetError(Cbo, ErrMsg)
            ' The caption is marked dirty even when an error was just flagged, so the asterisk
            ' means changed, not valid.
            btnWrite.Text = "Write to device*"

        End If

    End Sub

    ''' <summary>
    ''' The control method decides whether the Hi-Z timing settings apply. Index 0 enables them and
    ''' rechecks the Ton pair. Other indices disable them and clear their markers so disabled
    ''' controls show no stale errors.
    ''' </summary>
    Private Sub cboLoopAAtrlControlMethod_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles cboLoopAAtrlControlMethod.SelectedIndexChanged

        Dim Cbo As ComboBox
        Dim ErrMsg As String = ""

        If FormLoaded Then
            Cbo = DirectCast(sender, ComboBox)

            If Cbo.SelectedIndex = -1 Then
                ErrMsg = "Select a valid item"
            Else
                If Cbo.SelectedIndex = 0 Then
                    'With "Allow driver selection", dependant on ton time
                    pnlLoopAAtrlMinMax.Enabled = True
                    btnLoopAAtrlDefaultHiZSetting.Enabled = True
                    ' Calls the Ton comparison handler directly with the Min Ton combo as sender.
                    ' That reruns the Max/Min check and clears any error on that combo; the
                    ' EventArgs are passed as Nothing because that handler does not read them.
                    cboLoopAAtrlMaxOnTime_SelectedIndexChanged(cboLoopAAtrlMinTonTime, Nothing)
                Else
                    pnlLoopAAtrlMinMax.Enabled = False
                    btnLoopAAtrlDefaultHiZSetting.Enabled = False
                    ' Errors on the disabled Hi-Z combos are cleared one by one; the Min Ton combo
                    ' carries a warning, not an error, so it is cleared with SetWarning.
                    SetError(cboLoopAAtrlMaxOnTime, "")
                    SetError(cboLoopAAtrlMinOffTime, "")
                    SetError(cboLoopAAtrlMinCurrent, "")
                    SetWarning(cboLoopAAtrlMinTonTime, "")
                End If
                ErrMsg = ""
            End If

            ' Only the method combo itself gets the "Select a valid item" error; the dependent
            ' controls are handled above.
            SetError(Cbo, ErrMsg)
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    ''' <summary>
    ''' Loop B copy of the loop A control-method handler, driving pnlLoopBAtrlMinMax and the loop B
    ''' Hi-Z combos.
    ''' </summary>
    Private Sub cboLoopBAtrlControlMethod_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles cboLoopBAtrlControlMethod.SelectedIndexChanged

        Dim Cbo As ComboBox
        Dim ErrMsg As String = ""

        If FormLoaded Then
            Cbo = DirectCast(sender, ComboBox)

            If Cbo.SelectedIndex = -1 Then
                ErrMsg = "Select a valid item"
            Else
                If Cbo.SelectedIndex = 0 Then
                    'With "Allow driver selection", dependant on ton time
                    pnlLoopBAtrlMinMax.Enabled = True
                    btnLoopBAtrlDefaultHiZSetting.Enabled = True
                    ' Reruns loop B's Ton comparison the same way, with the Min Ton combo as
                    ' sender and no event data.
                    cboLoopBAtrlMaxOnTime_SelectedIndexChanged(cboLoopBAtrlMinTonTime, Nothing)
                Else
                    pnlLoopBAtrlMinMax.Enabled = False
                    btnLoopBAtrlDefaultHiZSetting.Enabled = False
                    SetError(cboLoopBAtrlMaxOnTime, "")
                    SetError(cboLoopBAtrlMinOffTime, "")
                    SetError(cboLoopBAtrlMinCurrent, "")
                    SetWarning(cboLoopBAtrlMinTonTime, "")
                End If
                ErrMsg = ""
            End If

            SetError(Cbo, ErrMsg)
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    ''' <summary>
    ''' Runs when either Ton combo changes and compares their items as integers parsed from the item
    ''' text, so every item must be numeric text for CInt. Example: Max 8, Min 16 raises the
    ''' warning; Max 8, Min 8 clears it, since only a strictly greater Min is flagged.
    ''' </summary>
    Private Sub cboLoopAAtrlMaxOnTime_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles cboLoopAAtrlMaxOnTime.SelectedIndexChanged, cboLoopAAtrlMinTonTime.SelectedIndexChanged

        If FormLoaded Then
            Dim Cbo = DirectCast(sender, ComboBox)

            ' Clears any error on whichever combo fired; this handler reports a bad Ton pair only
            ' as a warning on the Min Ton combo.
            SetError(Cbo, "")
            ' If either combo has no selection the comparison is skipped and any earlier warning
            ' stays as it was.
            If cboLoopAAtrlMaxOnTime.SelectedIndex <> -1 And cboLoopAAtrlMinTonTime.SelectedIndex <> -1 Then
                Dim MaxTon = CInt(cboLoopAAtrlMaxOnTime.SelectedItem.ToString)
                Dim MinTon = CInt(cboLoopAAtrlMinTonTime.SelectedItem.ToString)
                If (MinTon > MaxTon) Then
                    SetWarning(cboLoopAAtrlMinTonTime, "Min Ton Time for ATRL Hi-Z cannot be longer than Max On Time")
                Else
                    SetWarning(cboLoopAAtrlMinTonTime, "")
                End If
            End If
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    ''' <summary>
    ''' Loop B copy of the Ton comparison, applied to cboLoopBAtrlMaxOnTime and
    ''' cboLoopBAtrlMinTonTime.
    ''' </summary>
    Private Sub cboLoopBAtrlMaxOnTime_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles cboLoopBAtrlMinTonTime.SelectedIndexChanged, cboLoopBAtrlMaxOnTime.SelectedIndexChanged

        If FormLoaded Then
            Dim Cbo = DirectCast(sender, ComboBox)

            SetError(Cbo, "")

            ' Skipped when either combo has no selection, leaving the last warning in place.
            If cboLoopBAtrlMaxOnTime.SelectedIndex <> -1 And cboLoopBAtrlMinTonTime.SelectedIndex <> -1 Then
                Dim MaxTon = CInt(cboLoopBAtrlMaxOnTime.SelectedItem.ToString)
                Dim MinTon = CInt(cboLoopBAtrlMinTonTime.SelectedItem.ToString)
                If (MinTon > MaxTon) Then
                    SetWarning(cboLoopBAtrlMinTonTime, "Min Ton Time for ATRL Hi-Z cannot be longer than Max On Time")
                Else
                    SetWarning(cboLoopBAtrlMinTonTime, "")
                End If
            End If
            btnWrite.Text = "Write to device*"
        End If

    End Sub

#Region "NUD EVENTS"

    ''' <summary>
    ''' Single handler for most numeric controls. It dispatches on the sender's Name to recompute
    ''' the read-only actual-gain text boxes, and every listed control marks the write button dirty.
    ''' The ATRL hysteresis controls are also wired to the ATRL threshold handlers, so both handlers
    ''' run on their changes.
    ''' </summary>
    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles nudLoopAAtrh2Threshold.ValueChanged, nudLoopAAtrh1Threshold.ValueChanged, nudLoopAAtrlKiDelta.ValueChanged, nudLoopAAtrKpDelta.ValueChanged, nudLoopAAtrlHysteresis.ValueChanged, _
        nudLoopAFatrDetector1VerrorThreshold.ValueChanged, nudLoopAFatrKfp2Delta.ValueChanged, nudLoopAFatrKfp1Delta.ValueChanged, nudLoopAFatrKdDelta.ValueChanged, nudLoopAFatrKpDelta.ValueChanged, nudLoopAFatrIbalKp.ValueChanged, _
        nudLoopAFatrDetector2VerrorThreshold.ValueChanged, nudLoopADvidESRCompensationIndex.ValueChanged, nudLoopADvidOvershootVoltageGain.ValueChanged, nudLoopADvidOvershootCurrentGain.ValueChanged, _
        nudLoopADvidDecayOperationVoffset.ValueChanged, nudLoopADvidPositiveStepVoffset.ValueChanged, nudLoopADvidPositiveStepVoffsetDuration.ValueChanged, nudLoopADvidUndershootVoltageGain.ValueChanged, nudLoopADvidUndershootCurrentGain.ValueChanged, _
        nudLoopADvidNegativeStepVoffset.ValueChanged, nudLoopADvidNegativeStepVoffsetDuration.ValueChanged, nudLoopANonLinearNegativeVerror.ValueChanged, nudLoopANonLinearPositiveVerror.ValueChanged, nudLoopANlNegVerrKiDelta.ValueChanged, nudLoopANlPosVerrKiDelta.ValueChanged, nudLoopANonLinearFeedForwardKi.ValueChanged, _
         nudLoopBAtrlHysteresis.ValueChanged, nudLoopBAtrKpDelta.ValueChanged, nudLoopBAtrlKiDelta.ValueChanged, nudLoopBATRH2Threshold.ValueChanged, nudLoopBATRH1Threshold.ValueChanged, _
        nudLoopBFatrKfp2Delta.ValueChanged, nudLoopBFatrKfp1Delta.ValueChanged, nudLoopBFatrKdDelta.ValueChanged, nudLoopBFatrKpDelta.ValueChanged, nudLoopBFatrIbalKp.ValueChanged, nudLoopBFatrDetector2VerrorThreshold.ValueChanged, nudLoopBFatrDetector1VerrorThreshold.ValueChanged, nudLoopBDvidNegativeStepVoffset.ValueChanged, nudLoopBDvidNegativeStepVoffsetDuration.ValueChanged, nudLoopBDvidUndershootVoltageGain.ValueChanged, nudLoopBDvidUndershootCurrentGain.ValueChanged, nudLoopBDvidDecayOperationVoffset.ValueChanged, _
        nudLoopBDvidPositiveStepVoffset.ValueChanged, nudLoopBDvidPositiveStepVoffsetDuration.ValueChanged, nudLoopBDvidOvershootVoltageGain.ValueChanged, nudLoopBDvidOvershootCurrentGain.ValueChanged, nudLoopBDvidEsrCompensationIndex.ValueChanged, nudLoopBNonLinearFeedForwardKi.ValueChanged, nudLoopBNonLinearNegativeVerror.ValueChanged, nudLoopBNonLinearPositiveVerror.ValueChanged, nudLoopBNlNegVerrKiDelta.ValueChanged, nudLoopBNlPosVerrKiDelta.ValueChanged
        ' The cast runs before the FormLoaded check, so every sender wired here must be a
        ' NumericUpDown.
        Dim Nud As NumericUpDown = DirectCast(sender, NumericUpDown)
        Dim KSum As Integer

        If FormLoaded Then
            ' Cases match on Name strings; a control with no matching case just falls through to
            ' the dirty-marking line.
            Select Case Nud.Name

                Case Me.nudLoopAAtrlKiDelta.Name
                    ' ATRL Ki actual is steady state minus delta: steady state 20 and delta 3 give
                    ' 17. The steady-state text must parse with CInt.
                    Me.txtLoopAAtrKiActual.Text = (CInt(Me.txtLoopAAtrKiSteadyState.Text) - Me.nudLoopAAtrlKiDelta.Value).ToString

                Case Me.nudLoopAAtrKpDelta.Name
                    ' The loop A ATR Kp delta has no actual box recomputed here; the work is
                    ' handed to Action_34_1A.
                    Action_34_1A()

                Case nudLoopBAtrlKiDelta.Name
                    txtLoopBAtrKiActual.Text = (CInt(txtLoopBAtrKiSteadyState.Text) - nudLoopBAtrlKiDelta.Value).ToString
                Case nudLoopBAtrKpDelta.Name
                    Action_34_1B()

                Case Me.nudLoopAFatrKpDelta.Name
                    ' FATR gains add the delta to the steady state, and the sum is kept as an
                    ' Integer in KSum. Example: steady state 30 and delta 10 give 40;
                    ' CheckKxActual is then called with the delta control and bounds 1 and 55.
                    KSum = CInt(Me.txtLoopAFatrKpSteadyState.Text) + Me.nudLoopAFatrKpDelta.Value
                    Me.txtLoopAFatrKpActual.Text = CStr(KSum)
                    CheckKxActual(Me.nudLoopAFatrKpDelta, KSum, 1, 55)

                Case Me.nudLoopAFatrKdDelta.Name
                    KSum = CInt(Me.txtLoopAFatrKdSteadyState.Text) + Me.nudLoopAFatrKdDelta.Value
                    Me.txtLoopAFatrKdActual.Text = CStr(KSum)
                    ' Kd is checked with a wider upper bound of 119; Kp, Kfp1 and Kfp2 use 55.
                    CheckKxActual(Me.nudLoopAFatrKdDelta, KSum, 1, 119)

                Case nudLoopAFatrKfp1Delta.Name
                    KSum = CInt(Me.txtLoopAFatrKfp1SteadyState.Text) + Me.nudLoopAFatrKfp1Delta.Value
                    Me.txtLoopAFatrKfp1Actual.Text = CStr(KSum)
                    CheckKxActual(Me.nudLoopAFatrKfp1Delta, KSum, 1, 55)

                Case nudLoopAFatrKfp2Delta.Name
                    KSum = CInt(Me.txtLoopAFatrKfp2SteadyState.Text) + Me.nudLoopAFatrKfp2Delta.Value
                    Me.txtLoopAFatrKfp2Actual.Text = CStr(KSum)
                    CheckKxActual(Me.nudLoopAFatrKfp2Delta, KSum, 1, 55)

                ' Loop B FATR cases repeat loop A's sums and bounds against the loop B
                ' steady-state and actual boxes.
                Case nudLoopBFatrKpDelta.Name
                    KSum = CInt(txtLoopBFatrKpSteadyState.Text) + nudLoopBFatrKpDelta.Value
                    txtLoopBFatrKpActual.Text = CStr(KSum)
                    CheckKxActual(nudLoopBFatrKpDelta, KSum, 1, 55)

                Case nudLoopBFatrKdDelta.Name
                    KSum = CInt(txtLoopBFatrKdSteadyState.Text) + nudLoopBFatrKdDelta.Value
                    txtLoopBFatrKdActual.Text = CStr(KSum)
                    CheckKxActual(nudLoopBFatrKdDelta, KSum, 1, 119)

                Case nudLoopBFatrKfp1Delta.Name
                    KSum = CInt(txtLoopBFatrKfp1SteadyState.Text) + nudLoopBFatrKfp1Delta.Value
                    txtLoopBFatrKfp1Actual.Text = CStr(KSum)
                    CheckKxActual(nudLoopBFatrKfp1Delta, KSum, 1, 55)

                Case nudLoopBFatrKfp2Delta.Name
                    KSum = CInt(txtLoopBFatrKfp2SteadyState.Text) + nudLoopBFatrKfp2Delta.Value
                    txtLoopBFatrKfp2Actual.Text = CStr(KSum)
                    CheckKxActual(nudLoopBFatrKfp2Delta, KSum, 1, 55)


                ' Non-linear Ki actual is steady state plus delta, unlike the ATRL Ki above, which
                ' subtracts. These sums are not range-checked.
                Case nudLoopANlPosVerrKiDelta.Name
                    Me.txtLoopANonLinearPositiveVerrorKiActual.Text = (CInt(Me.txtLoopANonLinearPositiveVerrorKiSteadyState.Text) + Me.nudLoopANlPosVerrKiDelta.Value).ToString
                Case nudLoopANlNegVerrKiDelta.Name
                    Me.txtLoopANonLinearNegativeVerrorKiActual.Text = (CInt(Me.txtLoopANonLinearNegativeVerrorKiSteadyState.Text) + Me.nudLoopANlNegVerrKiDelta.Value).ToString

                Case Me.nudLoopBNlPosVerrKiDelta.Name
                    Me.txtLoopBNonLinearPositiveVerrorKiActual.Text = (CInt(Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.Text) + Me.nudLoopBNlPosVerrKiDelta.Value).ToString
                Case Me.nudLoopBNlNegVerrKiDelta.Name
                    Me.txtLoopBNonLinearNegativeVerrorKiActual.Text = (CInt(Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.Text) + Me.nudLoopBNlNegVerrKiDelta.Value).ToString


            End Select

            ' Set after any handled value change, including controls with no case above.
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    ''' <summary>
    ''' Rechecks the ATRL on-threshold and hysteresis pair whenever either value changes. Equal
    ''' values pass, since only a strictly smaller on threshold is flagged: on 5 and hysteresis 5
    ''' pass, while on 4 and hysteresis 5 flag both.
    ''' </summary>
    Private Sub nudLoopAAtrlControl_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudLoopAAtrlOnThreshold.ValueChanged, nudLoopAAtrlHysteresis.ValueChanged

        Dim ErrMsg As String = ""
        If FormLoaded Then
            'Ensure the on threshold is not less than the hysteresis
            If (Me.nudLoopAAtrlOnThreshold.Value < Me.nudLoopAAtrlHysteresis.Value) Then
                ErrMsg = "On threshold must be greater then hysteresis."
                ' The same message goes on both controls, so correcting either one clears both
                ' markers on the next change.
                SetError(Me.nudLoopAAtrlOnThreshold, ErrMsg)
                SetError(Me.nudLoopAAtrlHysteresis, ErrMsg)
            Else
                SetError(Me.nudLoopAAtrlOnThreshold, "")
                SetError(Me.nudLoopAAtrlHysteresis, "")
            End If
            btnWrite.Text = "Write to device*"

        End If

    End Sub

    ''' <summary>
    ''' Loop B copy of the on-threshold and hysteresis check, with the same strict comparison and
    ''' paired error markers.
    ''' </summary>
    Private Sub nudLoopBAtrlControl_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudLoopBAtrlHysteresis.ValueChanged, nudLoopBAtrlOnThreshold.ValueChanged

        Dim ErrMsg As String = ""
        If FormLoaded Then
            'Ensure the on threshold is not less than the hysteresis
            If (Me.nudLoopBAtrlOnThreshold.Value < Me.nudLoopBAtrlHysteresis.Value) Then
                ErrMsg = "On threshold must be greater then hysteresis."
                SetError(Me.nudLoopBAtrlOnThreshold, ErrMsg)
                SetError(Me.nudLoopBAtrlHysteresis, ErrMsg)
            Else
                SetError(Me.nudLoopBAtrlOnThreshold, "")
                SetError(Me.nudLoopBAtrlHysteresis, "")
            End If
            btnWrite.Text = "Write to device*"


        End If

    End Sub

#End Region


#End Region

End Class
