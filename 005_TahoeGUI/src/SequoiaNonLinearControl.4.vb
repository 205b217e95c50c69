' Code-behind for the Nonlinear Control form: it turns edits to the per-loop tuning controls into
' derived read-only values and range-error markers, and it refills the form from device registers.
' The ValueChanged, CheckedChanged and SelectedIndexChanged handlers all return early until
' FormLoaded is set (except the advanced-settings checkbox handler). They then recompute an
' "Actual" gain from a steady-state textbox plus a delta, or convert an encoded register value
' into a frequency. Every path that accepts an edit relabels btnWrite with a trailing asterisk to
' show unwritten changes. RefreshForm reads phase counts, Ki indices and loadline slopes through
' UsbCommandModule for the selected group and device, rebuilds the tabs and comboboxes, and
' finally re-runs the Ki range checks so the error markers match the new values.
Partial Public Class SequoiaNonLinearControl
    Inherits Form

    Private Sub nud_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                                                                                             nudLoopAAtrh1Threshold.ValueChanged, _
                                                                                             nudLoopBATRH1Threshold.ValueChanged, _
                                                                                             nudLoopAAtrh2Threshold.ValueChanged, _
                                                                                             nudLoopBATRH2Threshold.ValueChanged, _
                                                                                             nudLoopAAtrKpDelta.ValueChanged, _
                                                                                             nudLoopBAtrKpDelta.ValueChanged, _
                                                                                             nudLoopAAtrlKiDelta.ValueChanged, _
                                                                                             nudLoopBAtrlKiDelta.ValueChanged, _
                                                                                             nudLoopAAtrlHysteresis.ValueChanged, _
                                                                                             nudLoopBAtrlHysteresis.ValueChanged, _
                                                                                             nudLoopAFatrKpDelta.ValueChanged, _
                                                                                             nudLoopBFatrKpDelta.ValueChanged, _
                                                                                             nudLoopAFatrKdDelta.ValueChanged, _
                                                                                             nudLoopBFatrKdDelta.ValueChanged, _
                                                                                             nudLoopAFatrKfp1Delta.ValueChanged, _
                                                                                             nudLoopBFatrKfp1Delta.ValueChanged, _
                                                                                             nudLoopAFatrKfp2Delta.ValueChanged, _
                                                                                             nudLoopBFatrKfp2Delta.ValueChanged, _
                                                                                             nudLoopAFatrIbalKp.ValueChanged, _
                                                                                             nudLoopBFatrIbalKp.ValueChanged, _
                                                                                             nudLoopAFatrDetector1VerrorThreshold.ValueChanged, _
                                                                                             nudLoopBFatrDetector1VerrorThreshold.ValueChanged, _
                                                                                             nudLoopAFatrDetector2VerrorThreshold.ValueChanged, _
                                                                                             nudLoopBFatrDetector2VerrorThreshold.ValueChanged, _
                                                                                             nudLoopANlPosVerrKiDelta.ValueChanged, _
                                                                                             nudLoopBNlPosVerrKiDelta.ValueChanged, _
                                                                                             nudLoopANlNegVerrKiDelta.ValueChanged, _
                                                                                             nudLoopBNlNegVerrKiDelta.ValueChanged, _
                                                                                             nudLoopADvidPositiveStepVoffset.ValueChanged, _
                                                                                             nudLoopBDvidPositiveStepVoffset.ValueChanged, _
                                                                                             nudLoopADvidPositiveStepVoffsetDuration.ValueChanged, _
                                                                                             nudLoopBDvidPositiveStepVoffsetDuration.ValueChanged, _
                                                                                             nudLoopADvidNegativeStepVoffset.ValueChanged, _
                                                                                             nudLoopBDvidNegativeStepVoffset.ValueChanged, _
                                                                                             nudLoopADvidNegativeStepVoffsetDuration.ValueChanged, _
                                                                                             nudLoopBDvidNegativeStepVoffsetDuration.ValueChanged, _
                                                                                             nudLoopADvidDecayOperationVoffset.ValueChanged, _
                                                                                             nudLoopBDvidDecayOperationVoffset.ValueChanged, _
                                                                                             nudLoopADvidOvershootVoltageGain.ValueChanged, _
                                                                                             nudLoopBDvidOvershootVoltageGain.ValueChanged, _
                                                                                             nudLoopADvidOvershootCurrentGain.ValueChanged, _
                                                                                             nudLoopBDvidOvershootCurrentGain.ValueChanged, _
                                                                                             nudLoopADvidUndershootVoltageGain.ValueChanged, _
                                                                                             nudLoopBDvidUndershootVoltageGain.ValueChanged, _
                                                                                             nudLoopADvidUndershootCurrentGain.ValueChanged, _
                                                                                             nudLoopBDvidUndershootCurrentGain.ValueChanged, _
                                                                                             nudLoopADvidESRCompensationIndex.ValueChanged, _
                                                                                             nudLoopBDvidEsrCompensationIndex.ValueChanged, _
                                                                                             nudLoopANonLinearPositiveVerror.ValueChanged, _
                                                                                             nudLoopBNonLinearPositiveVerror.ValueChanged, _
                                                                                             nudLoopANonLinearNegativeVerror.ValueChanged, _
                                                                                             nudLoopBNonLinearNegativeVerror.ValueChanged, _
                                                                                             nudLoopBKpAvp.ValueChanged, _
                                                                                             nudLoopAKpAvp.ValueChanged, _
                                                                                             nudLoopBKpAvpF2.ValueChanged, _
                                                                                             nudLoopAKpAvpF2.ValueChanged, _
                                                                                             nudLoopADvidSlewRateBoost.ValueChanged, _
                                                                                             nudLoopBDvidSlewRateBoost.ValueChanged
        ' The cast happens before the FormLoaded guard, so only NumericUpDown controls may be
        ' wired to this handler. Controls listed in Handles but without a Case below (thresholds,
        ' DVID offsets and gains, and so on) do no recomputation and only mark the form as
        ' changed.
        Dim nudSender As NumericUpDown = DirectCast(sender, NumericUpDown)
        ' Setting control values while the form is being built raises ValueChanged. Without this
        ' guard, each of those events would parse steady-state boxes that may still be empty and
        ' would flag unsaved changes.
        If (Not FormLoaded) Then Exit Sub
        ' Dispatch is by control name rather than by reference, so each Case works only while the
        ' designer names stay unique.
        Select Case nudSender.Name
            Case nudLoopAAtrlKiDelta.Name
                ' Loop A ATRL
                txtLoopAAtrKiActual.Text = (CInt(txtLoopAAtrKiSteadyState.Text) + nudLoopAAtrlKiDelta.Value).ToString()
            Case nudLoopAAtrKpDelta.Name
                Action_34_1A()
            Case nudLoopBAtrlKiDelta.Name
                ' Loop B ATRL
                txtLoopBAtrKiActual.Text = (CInt(txtLoopBAtrKiSteadyState.Text) + nudLoopBAtrlKiDelta.Value).ToString()
            Case nudLoopBAtrKpDelta.Name
                Action_34_1B()
            Case nudLoopAFatrKpDelta.Name
                ' Loop A FATR
                Dim i As Integer = CInt(txtLoopAFatrKpSteadyState.Text) + nudLoopAFatrKpDelta.Value
                txtLoopAFatrKpActual.Text = i
                CheckKxActual(nudLoopAFatrKpDelta, i, 1, 55)
            Case nudLoopAFatrKdDelta.Name
                Dim i As Integer = CInt(txtLoopAFatrKdSteadyState.Text) + nudLoopAFatrKdDelta.Value
                txtLoopAFatrKdActual.Text = i
                ' Kd is the only FATR gain checked against the wider 1..119 range; Kp, Kfp1 and
                ' Kfp2 use 1..55.
                CheckKxActual(nudLoopAFatrKdDelta, i, 1, 119)
            Case nudLoopAFatrKfp1Delta.Name
                Dim i As Integer = CInt(txtLoopAFatrKfp1SteadyState.Text) + nudLoopAFatrKfp1Delta.Value
                txtLoopAFatrKfp1Actual.Text = i
                CheckKxActual(nudLoopAFatrKfp1Delta, i, 1, 55)
            Case nudLoopAFatrKfp2Delta.Name
                Dim i As Integer = CInt(txtLoopAFatrKfp2SteadyState.Text) + nudLoopAFatrKfp2Delta.Value
                txtLoopAFatrKfp2Actual.Text = i
                CheckKxActual(nudLoopAFatrKfp2Delta, i, 1, 55)
            Case nudLoopAKpAvp.Name
                ' PowerState tracking for Loop A F1
                Dim low3Bits As Integer = CInt(nudLoopAKpAvp.Value Mod 8)
                Dim high4Bits As Integer = CInt(nudLoopAKpAvp.Value \ 8)
                ' Below 8 the value is used directly as a linear count 0..7. From 8 upward the
                ' effective multiplier is (8 + low3Bits) * 2^(high4Bits - 1). Value 8 therefore
                ' gives 8 * 2^0 = 8, continuing smoothly from the linear range.
                If (nudLoopAKpAvp.Value < 8) Then
                    ' Worked example: value 5 gives 0.19073486328125*5 / (6.28*(1 - 5*2^-18)) ≈
                    ' 0.95367 / 6.27988, which displays as "0.152".
                    txtLoopAF1.Text = Format(0.19073486328125 * low3Bits / (6.28 * (1 - 2 ^ -18 * low3Bits)), "0.000")
                Else
                    ' Worked example: value 20 gives low3Bits 4 and high4Bits 2, so the multiplier
                    ' is 12 * 2^1 = 24. That yields 4.5776 / (6.28*(1 - 24*2^-18)) ≈ 4.5776 /
                    ' 6.27943, displayed as "0.729".
                    txtLoopAF1.Text = Format(0.19073486328125 * (8 + low3Bits) * 2 ^ (high4Bits - 1) / (6.28 * (1 - 2 ^ -18 * (8 + low3Bits) * 2 ^ (high4Bits - 1))), "0.000")
                End If
            Case nudLoopAKpAvpF2.Name
                ' PowerState tracking for Loop A F2
                Dim low3Bits As Integer = CInt(nudLoopAKpAvpF2.Value Mod 8)
                Dim high4Bits As Integer = CInt(nudLoopAKpAvpF2.Value \ 8)
                If (nudLoopAKpAvpF2.Value < 8) Then
                    ' Same conversion as the Loop A F1 case, applied to the F2 control and written
                    ' to the F2 display box.
                    txtLoopAF2.Text = Format(0.19073486328125 * low3Bits / (6.28 * (1 - 2 ^ -18 * low3Bits)), "0.000")
                Else
                    txtLoopAF2.Text = Format(0.19073486328125 * (8 + low3Bits) * 2 ^ (high4Bits - 1) / (6.28 * (1 - 2 ^ -18 * (8 + low3Bits) * 2 ^ (high4Bits - 1))), "0.000")
                End If
            Case nudLoopBFatrKpDelta.Name
                ' Loop B FATR
                Dim i As Integer = CInt(txtLoopBFatrKpSteadyState.Text) + nudLoopBFatrKpDelta.Value
                txtLoopBFatrKpActual.Text = i
                CheckKxActual(nudLoopBFatrKpDelta, i, 1, 55)
            Case nudLoopBFatrKdDelta.Name
                Dim i As Integer = CInt(txtLoopBFatrKdSteadyState.Text) + nudLoopBFatrKdDelta.Value
                txtLoopBFatrKdActual.Text = i
                CheckKxActual(nudLoopBFatrKdDelta, i, 1, 119)
            Case nudLoopBFatrKfp1Delta.Name
                Dim i As Integer = CInt(txtLoopBFatrKfp1SteadyState.Text) + nudLoopBFatrKfp1Delta.Value
                txtLoopBFatrKfp1Actual.Text = i
                CheckKxActual(nudLoopBFatrKfp1Delta, i, 1, 55)
            Case nudLoopBFatrKfp2Delta.Name
                Dim i As Integer = CInt(txtLoopBFatrKfp2SteadyState.Text) + nudLoopBFatrKfp2Delta.Value
                txtLoopBFatrKfp2Actual.Text = i
                CheckKxActual(nudLoopBFatrKfp2Delta, i, 1, 55)
            Case nudLoopANlPosVerrKiDelta.Name
                ' Loop A Nonlinear Control settings
                txtLoopANonLinearPositiveVerrorKiActual.Text = (CInt(txtLoopANonLinearPositiveVerrorKiSteadyState.Text) + nudLoopANlPosVerrKiDelta.Value).ToString()
                CheckLoopAPosKiActual()
            Case nudLoopANlNegVerrKiDelta.Name
                ' Positive and negative Verror Ki start from separate steady-state boxes, although
                ' RefreshForm fills both boxes for a loop from the same register.
                txtLoopANonLinearNegativeVerrorKiActual.Text = (CInt(txtLoopANonLinearNegativeVerrorKiSteadyState.Text) + nudLoopANlNegVerrKiDelta.Value).ToString()
                CheckLoopANegKiActual()
            Case nudLoopBNlPosVerrKiDelta.Name
                txtLoopBNonLinearPositiveVerrorKiActual.Text = (CInt(txtLoopBNonLinearPositiveVerrorKiSteadyState.Text) + nudLoopBNlPosVerrKiDelta.Value).ToString()
                CheckloopBPosKiActual()
            Case nudLoopBNlNegVerrKiDelta.Name
                txtLoopBNonLinearNegativeVerrorKiActual.Text = (CInt(txtLoopBNonLinearNegativeVerrorKiSteadyState.Text) + nudLoopBNlNegVerrKiDelta.Value).ToString()
                CheckloopBNegKiActual()
            Case nudLoopBKpAvp.Name
                ' PowerState tracking for Loop B F1
                Dim low3Bits As Integer = CInt(nudLoopBKpAvp.Value Mod 8)
                Dim high4Bits As Integer = CInt(nudLoopBKpAvp.Value \ 8)
                If (nudLoopBKpAvp.Value < 8) Then
                    ' Same mantissa/exponent conversion as Loop A F1; the parenthesised exponent
                    ' evaluates the same as the unparenthesised form elsewhere.
                    txtLoopBF1.Text = Format(0.19073486328125 * low3Bits / (6.28 * (1 - 2 ^ ( -18 ) * low3Bits)), "0.000")
                Else
                    txtLoopBF1.Text = Format(0.19073486328125 * (8 + low3Bits) * 2 ^ (high4Bits - 1) / (6.28 * (1 - 2 ^ ( -18 ) * (8 + low3Bits) * 2 ^ (high4Bits - 1))), "0.000")
                End If
            Case nudLoopBKpAvpF2.Name
                ' PowerState tracking for Loop B F2
                Dim low3Bits As Integer = CInt(nudLoopBKpAvpF2.Value Mod 8)
                Dim high4Bits As Integer = CInt(nudLoopBKpAvpF2.Value \ 8)
                If (nudLoopBKpAvpF2.Value < 8) Then
                    txtLoopBF2.Text = Format(0.19073486328125 * low3Bits / (6.28 * (1 - 2 ^ -18 * low3Bits)), "0.000")
                Else
                    txtLoopBF2.Text = Format(0.19073486328125 * (8 + low3Bits) * 2 ^ (high4Bits - 1) / (6.28 * (1 - 2 ^ -18 * (8 + low3Bits) * 2 ^ (high4Bits - 1))), "0.000")
                End If
        End Select
        ' Reached for every sender that passed the FormLoaded guard, including those with no
        ' matching Case.
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Validates the Loop A positive-Verror Actual Ki textbox against the inclusive range 1..55. It
    ''' is used after each delta edit and at the end of RefreshForm.
    ''' </summary>
    Private Sub CheckLoopAPosKiActual()
        ' An empty box is skipped without touching its error marker, so any earlier error stays
        ' shown until the box holds a value again.
        If String.IsNullOrEmpty(txtLoopANonLinearPositiveVerrorKiActual.Text) Then
            Exit Sub
        End If
        ' Both bounds are inclusive: 1 and 55 clear the error, while 0 or 56 set it. Non-numeric
        ' text makes CInt throw.
        If (CInt(txtLoopANonLinearPositiveVerrorKiActual.Text) < 1) Or (CInt(txtLoopANonLinearPositiveVerrorKiActual.Text) > 55) Then
            SetError(txtLoopANonLinearPositiveVerrorKiActual, "The Actual Ki should be between 1 ~ 55")
        Else
            ' Passing an empty message to SetError clears any previously shown error for this
            ' textbox.
            SetError(txtLoopANonLinearPositiveVerrorKiActual, "")
        End If
    End Sub

    ''' <summary>
    ''' Same inclusive 1..55 check as CheckLoopAPosKiActual, applied to the Loop A negative-Verror
    ''' Actual Ki box.
    ''' </summary>
    Private Sub CheckLoopANegKiActual()
        If String.IsNullOrEmpty(txtLoopANonLinearNegativeVerrorKiActual.Text) Then
            Exit Sub
        End If
        If (CInt(txtLoopANonLinearNegativeVerrorKiActual.Text) < 1) Or (CInt(txtLoopANonLinearNegativeVerrorKiActual.Text) > 55) Then
            SetError(txtLoopANonLinearNegativeVerrorKiActual, "The Actual Ki should be between 1 ~ 55")
        Else
            SetError(txtLoopANonLinearNegativeVerrorKiActual, "")
        End If
    End Sub

    ''' <summary>
    ''' Same inclusive 1..55 check, applied to the Loop B positive-Verror Actual Ki box.
    ''' </summary>
    Private Sub CheckloopBPosKiActual()
        If String.IsNullOrEmpty(txtLoopBNonLinearPositiveVerrorKiActual.Text) Then
            Exit Sub
        End If
        If (CInt(txtLoopBNonLinearPositiveVerrorKiActual.Text) < 1) Or (CInt(txtLoopBNonLinearPositiveVerrorKiActual.Text) > 55) Then
            SetError(txtLoopBNonLinearPositiveVerrorKiActual, "The Actual Ki should be between 1 ~ 55")
        Else
            SetError(txtLoopBNonLinearPositiveVerrorKiActual, "")
        End If
    End Sub

    ''' <summary>
    ''' Same inclusive 1..55 check, applied to the Loop B negative-Verror Actual Ki box.
    ''' </summary>
    Private Sub CheckloopBNegKiActual()
        If String.IsNullOrEmpty(txtLoopBNonLinearNegativeVerrorKiActual.Text) Then
            Exit Sub
        End If
        If (CInt(txtLoopBNonLinearNegativeVerrorKiActual.Text) < 1) Or (CInt(txtLoopBNonLinearNegativeVerrorKiActual.Text) > 55) Then
            SetError(txtLoopBNonLinearNegativeVerrorKiActual, "The Actual Ki should be between 1 ~ 55")
        Else
            SetError(txtLoopBNonLinearNegativeVerrorKiActual, "")
        End If
    End Sub

    ''' <summary>
    ''' Cross-checks the two Loop A ATRL controls whenever either one changes. The hysteresis
    ''' control is also wired to nud_ValueChanged, so an edit to it runs both handlers.
    ''' </summary>
    Private Sub nudLoopAAtrlControl_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAAtrlOnThreshold.ValueChanged, nudLoopAAtrlHysteresis.ValueChanged
        If (Not FormLoaded) Then Exit Sub
        Dim errMessage As String = ""
        ' Only a strictly smaller on-threshold is rejected; equal values pass. For example,
        ' on-threshold 10 with hysteresis 12 marks both controls, while 12 and 12 clears both.
        If nudLoopAAtrlOnThreshold.Value < nudLoopAAtrlHysteresis.Value Then
            errMessage = "On threshold must be greater then hysteresis."
            ' The error goes on both controls so it shows next to whichever one the user edits.
            SetError(nudLoopAAtrlOnThreshold, errMessage)
            SetError(nudLoopAAtrlHysteresis, errMessage)
        Else
            ' errMessage is still empty here, so both markers are cleared together.
            SetError(nudLoopAAtrlOnThreshold, errMessage)
            SetError(nudLoopAAtrlHysteresis, errMessage)
        End If
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Loop B copy of the on-threshold versus hysteresis check, with the same strict less-than
    ''' rule.
    ''' </summary>
    Private Sub nudLoopBAtrlControl_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopBAtrlOnThreshold.ValueChanged, nudLoopBAtrlHysteresis.ValueChanged
        If (Not FormLoaded) Then Exit Sub
        Dim errMessage As String = ""
        If nudLoopBAtrlOnThreshold.Value < nudLoopBAtrlHysteresis.Value Then
            errMessage = "On threshold must be greater then hysteresis."
            SetError(nudLoopBAtrlOnThreshold, errMessage)
            SetError(nudLoopBAtrlHysteresis, errMessage)
        Else
            SetError(nudLoopBAtrlOnThreshold, errMessage)
            SetError(nudLoopBAtrlHysteresis, errMessage)
        End If
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Each of the four detector min-frequency controls passes its value plus a loop and detector
    ''' tag to CalculateDetectorMinFrequency. That method selects the output textbox from those two
    ''' strings.
    ''' </summary>
    Private Sub nudLoopAFatrDetector1MinFreq_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAFatrDetector1MinFreq.ValueChanged
        If (Not FormLoaded) Then Exit Sub
        CalculateDetectorMinFrequency(CInt(nudLoopAFatrDetector1MinFreq.Value), "LoopA", "Detector1")
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub nudLoopAFatrDetector2MinFreq_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAFatrDetector2MinFreq.ValueChanged
        If (Not FormLoaded) Then Exit Sub
        CalculateDetectorMinFrequency(CInt(nudLoopAFatrDetector2MinFreq.Value), "LoopA", "Detector2")
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub nudLoopBFatrDetector1MinFreq_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBFatrDetector1MinFreq.ValueChanged
        If (Not FormLoaded) Then Exit Sub
        CalculateDetectorMinFrequency(CInt(nudLoopBFatrDetector1MinFreq.Value), "LoopB", "Detector1")
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub nudLoopBFatrDetector2MinFreq_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBFatrDetector2MinFreq.ValueChanged
        If (Not FormLoaded) Then Exit Sub
        CalculateDetectorMinFrequency(CInt(nudLoopBFatrDetector2MinFreq.Value), "LoopB", "Detector2")
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' The value is split through Int2Bin(value, 8): the first four characters go to NSamp and the
    ''' last four to FIDX, each parsed by Bin2Int. The resulting minimum sample count is turned into
    ''' a frequency of 50000 / count.
    ''' </summary>
    Private Sub CalculateDetectorMinFrequency(ByVal value As Integer, ByVal loopInfo As String, ByVal detector As String)
        Dim tempString As String = Int2Bin(value, 8)
        Dim NSamp As Integer = Bin2Int(tempString.Substring(0, 4), False)
        Dim FIDX As Integer = Bin2Int(tempString.Substring(4, 4), False)
        Dim minSampleNumber As Integer
        ' With NSamp 0 the count is linear, FIDX * 4. For example, FIDX 5 gives 20 and 50000 / 20
        ' = "2500.000".
        If NSamp = 0 Then
            minSampleNumber = CInt(FIDX * 4)
        ElseIf NSamp <= 11 Then
            ' For NSamp 1..11 the count is (16 + FIDX) * 2^(NSamp + 1). For example, NSamp 2 and
            ' FIDX 3 give 19 * 8 = 152, so 50000 / 152 = "328.947". The largest value, NSamp 11
            ' with FIDX 15, gives 31 * 4096 = 126976.
            minSampleNumber = CInt((16 + FIDX) * 2 ^ (NSamp + 1))
        Else
            ' NSamp 12..15 all saturate at 131071, which displays as 50000 / 131071 = "0.381".
            minSampleNumber = 131071
        End If

        ' The string pair must match one of these four combinations exactly. Any other tag leaves
        ' every textbox unchanged.
        If loopInfo = "LoopA" And detector = "Detector1" Then
            txtLoopAFatrDetector1MinFrequency.Text = Format(50000 / minSampleNumber, "0.000")
        ElseIf loopInfo = "LoopA" And detector = "Detector2" Then
            txtLoopAFatrDetector2MinFrequency.Text = Format(50000 / minSampleNumber, "0.000")
        ElseIf loopInfo = "LoopB" And detector = "Detector1" Then
            txtLoopBFatrDetector1MinFrequency.Text = Format(50000 / minSampleNumber, "0.000")
        ElseIf loopInfo = "LoopB" And detector = "Detector2" Then
            txtLoopBFatrDetector2MinFrequency.Text = Format(50000 / minSampleNumber, "0.000")
        End If
    End Sub

    ''' <summary>
    ''' When the user clears a NumericUpDown's text and leaves the control, the displayed text stays
    ''' blank even though Value keeps its last number. This handler restores the text from Value.
    ''' </summary>
    Private Sub nud_Leave(sender As System.Object, e As System.EventArgs) Handles nudLoopAFatrKpDelta.Leave, nudLoopBFatrKpDelta.Leave, _
                                                                                 nudLoopAFatrKdDelta.Leave, nudLoopBFatrKdDelta.Leave, _
                                                                                 nudLoopAFatrKfp1Delta.Leave, nudLoopAFatrKfp2Delta.Leave, nudLoopBFatrKfp1Delta.Leave, nudLoopBFatrKfp2Delta.Leave, _
                                                                                 nudLoopAFatrIbalKp.Leave, nudLoopBFatrIbalKp.Leave, _
                                                                                 nudLoopAFatrDetector1VerrorThreshold.Leave, nudLoopBFatrDetector1VerrorThreshold.Leave, _
                                                                                 nudLoopAFatrDetector2VerrorThreshold.Leave, nudLoopBFatrDetector2VerrorThreshold.Leave, _
                                                                                 nudLoopAAtrKpDelta.Leave, nudLoopBAtrKpDelta.Leave, _
                                                                                 nudLoopAAtrlKiDelta.Leave, nudLoopBAtrlKiDelta.Leave, _
                                                                                 nudLoopAAtrlHysteresis.Leave, nudLoopBAtrlHysteresis.Leave, _
                                                                                 nudLoopAAtrlOnThreshold.Leave, nudLoopBAtrlOnThreshold.Leave, _
                                                                                 nudLoopAAtrh1Threshold.Leave, nudLoopBATRH1Threshold.Leave, _
                                                                                 nudLoopAAtrh2Threshold.Leave, nudLoopBATRH2Threshold.Leave, _
                                                                                 nudLoopANonLinearPositiveVerror.Leave, nudLoopBNonLinearPositiveVerror.Leave, _
                                                                                 nudLoopANonLinearNegativeVerror.Leave, nudLoopBNonLinearNegativeVerror.Leave, _
                                                                                 nudLoopANlPosVerrKiDelta.Leave, nudLoopBNlPosVerrKiDelta.Leave, _
                                                                                 nudLoopANlNegVerrKiDelta.Leave, nudLoopBNlNegVerrKiDelta.Leave, _
                                                                                 nudLoopADvidPositiveStepVoffset.Leave, nudLoopBDvidPositiveStepVoffset.Leave, _
                                                                                 nudLoopADvidPositiveStepVoffsetDuration.Leave, nudLoopBDvidPositiveStepVoffsetDuration.Leave, _
                                                                                 nudLoopADvidNegativeStepVoffset.Leave, nudLoopBDvidNegativeStepVoffset.Leave, _
                                                                                 nudLoopADvidNegativeStepVoffsetDuration.Leave, nudLoopBDvidNegativeStepVoffsetDuration.Leave, _
                                                                                 nudLoopADvidDecayOperationVoffset.Leave, nudLoopBDvidDecayOperationVoffset.Leave, _
                                                                                 nudLoopADvidOvershootVoltageGain.Leave, nudLoopBDvidOvershootVoltageGain.Leave, _
                                                                                 nudLoopADvidOvershootCurrentGain.Leave, nudLoopBDvidOvershootCurrentGain.Leave, _
                                                                                 nudLoopADvidUndershootVoltageGain.Leave, nudLoopBDvidUndershootVoltageGain.Leave, _
                                                                                 nudLoopADvidUndershootCurrentGain.Leave, nudLoopBDvidUndershootCurrentGain.Leave, _
                                                                                 nudLoopADvidESRCompensationIndex.Leave, nudLoopBDvidEsrCompensationIndex.Leave, _
                                                                                 nudLoopBOffsetPS0.Leave, nudLoopAOffsetPS0.Leave, nudLoopBOffsetPS1.Leave, _
                                                                                 nudLoopAOffsetPS1.Leave, nudLoopAKpAvp.Leave, nudLoopAKpAvpF2.Leave, _
                                                                                 nudLoopBKpAvp.Leave, nudLoopBKpAvpF2.Leave
        Dim nudSender As NumericUpDown = DirectCast(sender, NumericUpDown)
        ' Controls(1) is the child control whose Text is what the NumericUpDown displays; only an
        ' empty string triggers the refill.
        If nudSender.Controls(1).Text = "" Then
            ' The format mask has as many zeros as DecimalPlaces. For example, DecimalPlaces 2
            ' builds "0.00", so a Value of 1.5 is shown as "1.50".
            nudSender.Controls(1).Text = Format(nudSender.Value, "0.".PadRight(nudSender.DecimalPlaces + 2, "0"c))
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both loops' advanced-settings checkboxes; the sender's name picks which
    ''' loop's panels to switch.
    ''' </summary>
    Private Sub chkDVIDAdvancedSettings_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopADvidAdvancedSettings.CheckedChanged, chkLoopBDvidAdvancedSettings.CheckedChanged
        Dim SenderName As String = DirectCast(sender, CheckBox).Name
        If SenderName = chkLoopADvidAdvancedSettings.Name Then
            ' Checked hides the overshoot and undershoot tracker panels and enables the gain
            ' panels; unchecked does the reverse. Only one of each pair is usable at a time.
            If chkLoopADvidAdvancedSettings.Checked = True Then
                pnlLoopAOvershootTracker.Visible = False
                pnlLoopAUndershootTracker.Visible = False
                pnlLoopAOvershootGain.Enabled = True
                pnlLoopAUndershootGain.Enabled = True
            Else
                pnlLoopAOvershootTracker.Visible = True
                pnlLoopAUndershootTracker.Visible = True
                pnlLoopAOvershootGain.Enabled = False
                pnlLoopAUndershootGain.Enabled = False
            End If
        ElseIf SenderName = chkLoopBDvidAdvancedSettings.Name Then
            If chkLoopBDvidAdvancedSettings.Checked = True Then
                pnlLoopBOvershootTracker.Visible = False
                pnlLoopBUndershootTracker.Visible = False
                pnlLoopBOvershootGain.Enabled = True
                pnlLoopBUnderShootGain.Enabled = True
            Else
                pnlLoopBOvershootTracker.Visible = True
                pnlLoopBUndershootTracker.Visible = True
                pnlLoopBOvershootGain.Enabled = False
                pnlLoopBUnderShootGain.Enabled = False
            End If
        End If
        ' There is no FormLoaded guard here, so a checkbox change made while the form is loading
        ' also marks the form as changed.
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Validates whichever VoutOffset combobox changed; nothing is written to the device here.
    ''' </summary>
    Private Sub cboVoutOffset_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAVoutOffset.SelectedIndexChanged, cboLoopBVoutOffset.SelectedIndexChanged
        Dim errMessage As String = ""
        If Not FormLoaded Then Exit Sub
        Dim cboSender As ComboBox = DirectCast(sender, ComboBox)
        ' Validate the selected item
        If cboSender.SelectedIndex = -1 Then
            errMessage = "Select a valid item"
        Else
            errMessage = ""
        End If
        ' The error is attached to the combobox's parent container, not to the combobox itself.
        SetError(cboSender.Parent, errMessage)
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' The power-state offset controls need no derived value; a change only marks the form as
    ''' having unwritten edits once loading is done.
    ''' </summary>
    Private Sub nudOffsetPS_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAOffsetPS0.ValueChanged, nudLoopAOffsetPS1.ValueChanged, nudLoopBOffsetPS0.ValueChanged, nudLoopBOffsetPS1.ValueChanged
        If FormLoaded Then btnWrite.Text = "Write to device*"
    End Sub


    ''' <summary>
    ''' Reloads the whole form for the group and device currently selected in GlobalVariables. It is
    ''' built to be called repeatedly as the selection changes.
    ''' </summary>
    Private Sub RefreshForm()
        ' The global selection is copied into the form's own fields first; every register read
        ' below uses these copies.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        ' Any exception raised inside the Try is caught and ignored. The refresh then stops,
        ' leaving whatever was filled in up to that point.
        Try
            ' Index -1 means no device is selected, so nothing is read and the form keeps its
            ' previous contents.
            If SelectedDeviceIndex = -1 Then Exit Sub
            ' The per-loop maximum phase counts drive both the Loop B tab visibility and the
            ' contents of the phase-count comboboxes.
            Dim loopANumberOfPhase As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_NPH_MAX)
            Dim loopBNumberOfPhase As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_MAX)

            ' Reset the Form Title and show Loop B tab if it has been hidden
            ' because of a previous device with only one loop
            If (GlobalVariables.Use8BitAddress) Then
                ' In 8-bit address mode the stored address is doubled before display. For example,
                ' a stored 0x40 shows as "0x80".
                Me.Text = "Nonlinear Control - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
            Else
                ' PadLeft keeps the title at two hex digits at least. For example, address 5 shows
                ' as "0x05".
                Me.Text = "Nonlinear Control - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
            End If
            ' A phase count of 0 means the device has no Loop B, so its tab is removed.
            If loopBNumberOfPhase = 0 Then
                ' The page counts 2 and 1 guard against removing the tab twice or inserting it
                ' twice when devices of the same kind are refreshed in a row.
                If tbcTopLevel.TabPages.Count = 2 Then
                    tbcTopLevel.TabPages.Remove(tabLoopB)
                End If
            Else
                If tbcTopLevel.TabPages.Count = 1 Then
                    ' Loop B is reinserted at index 1 so it always sits after the Loop A tab.
                    tbcTopLevel.TabPages.Insert(1, tabLoopB)
                End If
            End If

            ' Populate Phase Count comboboxes
            cboLoopAAtrPhaseCount.Items.Clear()
            ' The items "1 Ph" through "N Ph" are added, and the last one (the full phase count)
            ' is then selected.
            For i As Integer = 1 To loopANumberOfPhase
                cboLoopAAtrPhaseCount.Items.Add(i.ToString() + " Ph")
            Next
            ' With a phase count of 0 this sets SelectedIndex to -1, which leaves the empty
            ' combobox with nothing selected.
            cboLoopAAtrPhaseCount.SelectedIndex = loopANumberOfPhase - 1

            cboLoopBAtrPhaseCount.Items.Clear()
            For i As Integer = 1 To loopBNumberOfPhase
                cboLoopBAtrPhaseCount.Items.Add(i.ToString() + " Ph")
            Next
            cboLoopBAtrPhaseCount.SelectedIndex = loopBNumberOfPhase - 1

            cboLoopAFatrPhaseCount.Items.Clear()
            For i As Integer = 1 To loopANumberOfPhase
                cboLoopAFatrPhaseCount.Items.Add(i.ToString() + " Ph")
            Next
            cboLoopAFatrPhaseCount.SelectedIndex = loopANumberOfPhase - 1

            cboLoopBFatrPhaseCount.Items.Clear()
            For i As Integer = 1 To loopBNumberOfPhase
                cboLoopBFatrPhaseCount.Items.Add(i.ToString() + " Ph")
            Next
            cboLoopBFatrPhaseCount.SelectedIndex = loopBNumberOfPhase - 1

            ' Both the positive and negative Verror steady-state Ki boxes for a loop take the same
            ' 1-phase Ki index register. nud_ValueChanged adds the deltas to these boxes.
            txtLoopANonLinearPositiveVerrorKiSteadyState.Text = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_KI_INDEX_1PH).ToString()
            txtLoopANonLinearNegativeVerrorKiSteadyState.Text = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_KI_INDEX_1PH).ToString()
            txtLoopBNonLinearPositiveVerrorKiSteadyState.Text = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_KI_INDEX_1PH).ToString()
            txtLoopBNonLinearNegativeVerrorKiSteadyState.Text = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_KI_INDEX_1PH).ToString()

            Action_35_2A()
            Action_35_2B()

            ' The trackbar positions are copied from the device's stored state only when the group
            ' or device changed. A repeat refresh of the same device therefore keeps the positions
            ' the user has set.
            If (FormGroupIndex <> SelectedGroupIndex) Or (FormDeviceIndex <> SelectedDeviceIndex) Then
                FormGroupIndex = SelectedGroupIndex
                FormDeviceIndex = SelectedDeviceIndex
                ' Each trackbar's value must lie within its Minimum..Maximum range, otherwise the
                ' assignment throws and the Catch ends the refresh.
                trkLoopADvidOvershoot.Value = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkLoopAOvershoot
                trkLoopADvidUndershoot.Value = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkLoopAundershoot
                trkLoopBDvidOvershoot.Value = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkloopBOvershoot
                trkLoopBDvidUndershoot.Value = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkloopBundershoot
            End If

            ' The raw KAVP register count is scaled by the register's Delta and shown with nine
            ' decimals as the loadline slope. The Single temp holds the scaled input.
            Dim temp As Single = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP0_KAVP)
            txtLoopALoadlineSlope.Text = Format(temp * SequoiaRegisterModule.Sequoia.LP0_KAVP.Delta, "0.000000000")
            temp = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_KAVP)
            txtLoopBLoadlineSlope.Text = Format(temp * SequoiaRegisterModule.Sequoia.LP1_KAVP.Delta, "0.000000000")

            ' Only the direct children of each tab page are passed to the RefreshForm(Control)
            ' overload. The Loop B tab's controls are skipped when that tab has been removed.
            For Each page As TabPage In tbcTopLevel.TabPages
                For Each ctrl As Control In page.Controls
                    RefreshForm(ctrl)
                Next
            Next

            ' this is inconvenient.
            txtLoopBDvidDecayPowerState.Text = cboLoopADvidDecayPowerState.SelectedItem.ToString

            ' The Ki range checks run last so they validate the Actual boxes after the
            ' steady-state values and controls have been refilled.
            CheckLoopAPosKiActual()
            CheckLoopANegKiActual()

            CheckloopBPosKiActual()
            CheckloopBNegKiActual()

        Catch ex As Exception

        End Try
    End Sub

End Class
