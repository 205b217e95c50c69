' Event handlers for a two-loop (Loop A and Loop B) nonlinear-control settings form. They check
' combo box and numeric inputs, compute derived "actual" gains and display frequencies from packed
' register values, and enable or show panels based on mode choices. Nearly every handler first
' checks FormLoaded, so changes made before that flag is set run no checks. After a user edit,
' they append an asterisk to the write button. Errors and warnings go through the shared SetError
' and SetWarning helpers, and an empty message clears a control's earlier mark. The delta handlers
' read steady-state text boxes, so those boxes must hold integer text before any delta changes.
Imports System.Drawing.Imaging

Imports PowerClient.LCE.OrionHelper
Imports PowerClient.LCE

Partial Public Class SierraBNonLinearControl
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loop B ATRL control-method choice. Index 0 enables the min/max panel and the default Hi-Z
    ''' button and re-runs the on-time check. Any other index disables them and clears the errors
    ''' and warnings those inputs could carry, so hidden marks don't stay on disabled controls.
    ''' </summary>
    Private Sub cboLoopBAtrlControlMethod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBAtrlControlMethod.SelectedIndexChanged

        Dim tmpCombo As ComboBox
        Dim tmpMessage As String = ""

        If FormLoaded Then

            tmpCombo = DirectCast(sender, ComboBox)
            ' With no item selected, the combo itself gets an error. The branches that depend on
            ' the mode are skipped.
            If tmpCombo.SelectedIndex = -1 Then
                tmpMessage = "Select a valid item"
            Else
                ' Only the first item counts as the mode that uses the min/max on-time settings.
                If tmpCombo.SelectedIndex = 0 Then

                    pnlLoopBAtrlMinMax.Enabled = True
                    btnLoopBAtrlDefaultHiZSetting.Enabled = True
                    ' Runs the on-time check directly so the min-versus-max warning matches the
                    ' current selections. Passing the min-Ton combo as sender means that combo's
                    ' error is the one cleared.
                    cboLoopBAtrlMaxOnTime_SelectedIndexChanged(cboLoopBAtrlMinTonTime, Nothing)
                Else
                    pnlLoopBAtrlMinMax.Enabled = False
                    btnLoopBAtrlDefaultHiZSetting.Enabled = False
                    ' Errors are cleared because the disabled panel's values no longer apply in
                    ' this mode.
                    SetError(cboLoopBAtrlMaxOnTime, "")
                    SetError(cboLoopBAtrlMinOffTime, "")
                    SetError(cboLoopBAtrlMinCurrent, "")

                    SetWarning(cboLoopBAtrlMinTonTime, "")
                End If
                tmpMessage = ""
            End If
            ' Runs on both paths, so choosing a valid item removes an earlier "Select a valid
            ' item" error.
            SetError(tmpCombo, tmpMessage)
            ' The asterisk on the write button shows there are edits not yet sent to the device.
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Loop A check of the ATRL Hi-Z min Ton time against max on time. Both combos share this
    ''' handler, so changing either one re-checks the pair.
    ''' </summary>
    Private Sub cboLoopAAtrlMaxOnTime_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAAtrlMaxOnTime.SelectedIndexChanged, cboLoopAAtrlMinTonTime.SelectedIndexChanged
        If FormLoaded Then
            Dim currentControl As ComboBox = DirectCast(sender, ComboBox)

            ' Only the sender's error is cleared. A warning about the pair always goes on the
            ' min-Ton combo, whichever combo changed.
            SetError(currentControl, "")

            ' The pair is compared only when both combos have a selection. Otherwise any earlier
            ' warning stays as it was.
            If cboLoopAAtrlMaxOnTime.SelectedIndex <> -1 And cboLoopAAtrlMinTonTime.SelectedIndex <> -1 Then
                ' The item text is converted with CInt, so each item in both combos must be
                ' integer text.
                Dim maxOnTime As Integer = CInt(cboLoopAAtrlMaxOnTime.SelectedItem.ToString)
                Dim minOnTime As Integer = CInt(cboLoopAAtrlMinTonTime.SelectedItem.ToString)
                ' Equal values pass. For example, max 10 with min 20 sets the warning, while max
                ' 10 with min 10 clears it.
                If minOnTime > maxOnTime Then
                    SetWarning(cboLoopAAtrlMinTonTime, "Min Ton Time for ATRL Hi-Z cannot be longer than Max On Time")
                Else
                    SetWarning(cboLoopAAtrlMinTonTime, "")
                End If
            End If

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Loop B copy of the Loop A on-time check. It uses the same rule and message with the Loop B
    ''' combos.
    ''' </summary>
    Private Sub cboLoopBAtrlMaxOnTime_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBAtrlMaxOnTime.SelectedIndexChanged, cboLoopBAtrlMinTonTime.SelectedIndexChanged
        If FormLoaded Then
            Dim currentControl As ComboBox = DirectCast(sender, ComboBox)

            SetError(currentControl, "")

            If cboLoopBAtrlMaxOnTime.SelectedIndex <> -1 And cboLoopBAtrlMinTonTime.SelectedIndex <> -1 Then
                Dim maxOnTime As Integer = CInt(cboLoopBAtrlMaxOnTime.SelectedItem.ToString)
                Dim minOnTime As Integer = CInt(cboLoopBAtrlMinTonTime.SelectedItem.ToString)
                If minOnTime > maxOnTime Then
                    SetWarning(cboLoopBAtrlMinTonTime, "Min Ton Time for ATRL Hi-Z cannot be longer than Max On Time")
                Else
                    SetWarning(cboLoopBAtrlMinTonTime, "")
                End If
            End If

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' One ValueChanged handler for most of the numeric inputs on both loops. It picks its action
    ''' from the sender's Name. Gain deltas are added to their steady-state values to show actual
    ''' gains, and KpAvp codes are turned into the F1 and F2 text values. Controls with no matching
    ''' case only flag the write button.
    ''' </summary>
    Private Sub nud_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAAtrh2Threshold.ValueChanged, nudLoopAAtrh1Threshold.ValueChanged, nudLoopAAtrKpDelta.ValueChanged, nudLoopAAtrlKiDelta.ValueChanged, _
       nudLoopAAtrlHysteresis.ValueChanged, nudLoopAFatrDetector1VerrorThreshold.ValueChanged, nudLoopAFatrKfp2Delta.ValueChanged, nudLoopAFatrKfp1Delta.ValueChanged, _
       nudLoopAFatrKdDelta.ValueChanged, nudLoopAFatrKpDelta.ValueChanged, nudLoopAFatrIbalKp.ValueChanged, nudLoopAFatrDetector2VerrorThreshold.ValueChanged, _
       nudLoopADvidESRCompensationIndex.ValueChanged, nudLoopADvidOvershootVoltageGain.ValueChanged, nudLoopADvidOvershootCurrentGain.ValueChanged, nudLoopADvidDecayOperationVoffset.ValueChanged, _
       nudLoopADvidPositiveStepVoffset.ValueChanged, nudLoopADvidPositiveStepVoffsetDuration.ValueChanged, nudLoopADvidUndershootVoltageGain.ValueChanged, nudLoopADvidUndershootCurrentGain.ValueChanged, _
       nudLoopADvidNegativeStepVoffset.ValueChanged, nudLoopADvidNegativeStepVoffsetDuration.ValueChanged, nudLoopANonLinearNegativeVerror.ValueChanged, nudLoopANonLinearPositiveVerror.ValueChanged, _
       nudLoopANlNegVerrKiDelta.ValueChanged, nudLoopANlPosVerrKiDelta.ValueChanged, _
       nudLoopBAtrlHysteresis.ValueChanged, nudLoopBAtrKpDelta.ValueChanged, nudLoopBAtrlKiDelta.ValueChanged, nudLoopBATRH2Threshold.ValueChanged, nudLoopBATRH1Threshold.ValueChanged, _
       nudLoopBFatrKfp2Delta.ValueChanged, nudLoopBFatrKfp1Delta.ValueChanged, nudLoopBFatrKdDelta.ValueChanged, nudLoopBFatrKpDelta.ValueChanged, _
       nudLoopBFatrIbalKp.ValueChanged, nudLoopBFatrDetector2VerrorThreshold.ValueChanged, nudLoopBFatrDetector1VerrorThreshold.ValueChanged, _
       nudLoopBDvidNegativeStepVoffset.ValueChanged, nudLoopBDvidNegativeStepVoffsetDuration.ValueChanged, nudLoopBDvidUndershootVoltageGain.ValueChanged, nudLoopBDvidUndershootCurrentGain.ValueChanged, _
       nudLoopBDvidDecayOperationVoffset.ValueChanged, nudLoopBDvidPositiveStepVoffset.ValueChanged, nudLoopBDvidPositiveStepVoffsetDuration.ValueChanged, _
       nudLoopBDvidOvershootVoltageGain.ValueChanged, nudLoopBDvidOvershootCurrentGain.ValueChanged, nudLoopBDvidEsrCompensationIndex.ValueChanged, _
       nudLoopBNonLinearNegativeVerror.ValueChanged, nudLoopBNonLinearPositiveVerror.ValueChanged, nudLoopBNlNegVerrKiDelta.ValueChanged, nudLoopBNlPosVerrKiDelta.ValueChanged, _
       nudLoopBKpAvpF2.ValueChanged, nudLoopAKpAvpF2.ValueChanged, nudLoopAKpAvp.ValueChanged, nudLoopBKpAvp.ValueChanged, _
       nudLoopADvidSlewRateBoost.ValueChanged, nudLoopBDvidSlewRateBoost.ValueChanged

        ' The sender is cast before the FormLoaded check, so every control wired here must be a
        ' NumericUpDown.
        Dim currentControl As NumericUpDown = DirectCast(sender, NumericUpDown)

        If FormLoaded Then

            ' The match is on control names, so renaming a designer control without matching names
            ' here would silently drop its case.
            Select Case currentControl.Name
                Case nudLoopAAtrlKiDelta.Name

                    ' Actual Ki is the steady-state Ki plus the delta. For example, steady state
                    ' 30 with delta -5 shows 25. CInt fails if the steady-state box is empty or
                    ' not an integer. This ATRL Ki has no range check here.
                    txtLoopAAtrKiActual.Text = (CInt(txtLoopAAtrKiSteadyState.Text) + nudLoopAAtrlKiDelta.Value).ToString

                Case nudLoopAAtrKpDelta.Name

                    Action_34_1A()

                Case nudLoopBAtrlKiDelta.Name

                    txtLoopBAtrKiActual.Text = (CInt(txtLoopBAtrKiSteadyState.Text) + nudLoopBAtrlKiDelta.Value).ToString

                Case nudLoopBAtrKpDelta.Name

                    Action_34_1B()

                Case nudLoopAFatrKpDelta.Name

                    ' Actual FATR Kp is the steady-state value plus the delta, converted back to
                    ' Integer. CheckKxActual receives it with the bounds 1 and 55.
                    Dim tmpKpActual As Integer = CInt(CInt(txtLoopAFatrKpSteadyState.Text) + nudLoopAFatrKpDelta.Value)
                    ' The Integer is turned into text by implicit conversion on assignment.
                    txtLoopAFatrKpActual.Text = tmpKpActual
                    CheckKxActual(nudLoopAFatrKpDelta, tmpKpActual, 1, 55)

                Case nudLoopAFatrKdDelta.Name

                    Dim tmpKDActual As Integer = CInt(CInt(txtLoopAFatrKdSteadyState.Text) + nudLoopAFatrKdDelta.Value)
                    txtLoopAFatrKdActual.Text = tmpKDActual
                    ' Kd uses an upper bound of 119, while Kp, Kfp1 and Kfp2 use 55.
                    CheckKxActual(nudLoopAFatrKdDelta, tmpKDActual, 1, 119)

                Case nudLoopAFatrKfp1Delta.Name

                    Dim tmpKFP1Actual As Integer = CInt(CInt(txtLoopAFatrKfp1SteadyState.Text) + nudLoopAFatrKfp1Delta.Value)
                    txtLoopAFatrKfp1Actual.Text = tmpKFP1Actual
                    CheckKxActual(nudLoopAFatrKfp1Delta, tmpKFP1Actual, 1, 55)

                Case nudLoopAFatrKfp2Delta.Name

                    Dim tmpKFP2Actual As Integer = CInt(CInt(txtLoopAFatrKfp2SteadyState.Text) + nudLoopAFatrKfp2Delta.Value)
                    txtLoopAFatrKfp2Actual.Text = tmpKFP2Actual
                    CheckKxActual(nudLoopAFatrKfp2Delta, tmpKFP2Actual, 1, 55)

                Case nudLoopAKpAvp.Name

                    Dim tmpKP As Integer
                    Dim tmpKP0 As Integer
                    Dim tmpKP1 As Integer

                    ' The code value is split into a low three-bit part (value Mod 8) and a high
                    ' part (value integer-divided by 8). Together they give the effective gain
                    ' used in the F1 formula.
                    tmpKP0 = nudLoopAKpAvp.Value Mod 8
                    tmpKP1 = nudLoopAKpAvp.Value \ 8

                    ' Codes below 8 are used as the gain directly. For example, code 5 gives gain
                    ' 5.
                    If nudLoopAKpAvp.Value < 8 Then
                        tmpKP = tmpKP0
                        txtLoopAF1.Text = Format((0.19073486328125 * tmpKP) / (6.28 * (1 - ((2 ^ -18) * tmpKP))), "0.000")
                    Else
                        ' From 8 up, the gain is (8 + low part) × 2^(high part − 1). For example,
                        ' code 21 gives low 5 and high 2, so (8+5)×2 = 26. Code 8 gives 8×2^0 = 8
                        ' and code 15 gives 15, so the step from the lower range has no gap.
                        txtLoopAF1.Text = Format((0.19073486328125 * (8 + tmpKP0) * (2 ^ (tmpKP1 - 1))) / (6.28 * (1 - ((2 ^ -18) * (8 + tmpKP0) * (2 ^ (tmpKP1 - 1))))), "0.000")
                    End If

                ' F2 uses the same code-to-gain mapping and formula as F1, applied to the F2
                ' control.
                Case nudLoopAKpAvpF2.Name

                    Dim tmpKP As Integer
                    Dim tmpKP0 As Integer
                    Dim tmpKP1 As Integer

                    tmpKP0 = nudLoopAKpAvpF2.Value Mod 8
                    tmpKP1 = nudLoopAKpAvpF2.Value \ 8

                    If nudLoopAKpAvpF2.Value < 8 Then
                        tmpKP = tmpKP0
                        txtLoopAF2.Text = Format((0.19073486328125 * tmpKP) / (6.28 * (1 - ((2 ^ -18) * tmpKP))), "0.000")
                    Else
                        txtLoopAF2.Text = Format((0.19073486328125 * (8 + tmpKP0) * (2 ^ (tmpKP1 - 1))) / (6.28 * (1 - ((2 ^ -18) * (8 + tmpKP0) * (2 ^ (tmpKP1 - 1))))), "0.000")
                    End If

                ' Loop B FATR gains mirror Loop A, with the same bounds: 55 for Kp, Kfp1 and Kfp2,
                ' and 119 for Kd.
                Case nudLoopBFatrKpDelta.Name
                    Dim tmpKpActual As Integer = CInt(CInt(txtLoopBFatrKpSteadyState.Text) + nudLoopBFatrKpDelta.Value)
                    txtLoopBFatrKpActual.Text = tmpKpActual
                    CheckKxActual(nudLoopBFatrKpDelta, tmpKpActual, 1, 55)

                Case nudLoopBFatrKdDelta.Name
                    Dim tmpKDActual As Integer = CInt(CInt(txtLoopBFatrKdSteadyState.Text) + nudLoopBFatrKdDelta.Value)
                    txtLoopBFatrKdActual.Text = tmpKDActual
                    CheckKxActual(nudLoopBFatrKdDelta, tmpKDActual, 1, 119)

                Case nudLoopBFatrKfp1Delta.Name
                    Dim tmpKFP1Actual As Integer = CInt(CInt(txtLoopBFatrKfp1SteadyState.Text) + nudLoopBFatrKfp1Delta.Value)
                    txtLoopBFatrKfp1Actual.Text = tmpKFP1Actual
                    CheckKxActual(nudLoopBFatrKfp1Delta, tmpKFP1Actual, 1, 55)

                Case nudLoopBFatrKfp2Delta.Name
                    Dim tmpKFP2Actual As Integer = CInt(CInt(txtLoopBFatrKfp2SteadyState.Text) + nudLoopBFatrKfp2Delta.Value)
                    txtLoopBFatrKfp2Actual.Text = tmpKFP2Actual
                    CheckKxActual(nudLoopBFatrKfp2Delta, tmpKFP2Actual, 1, 55)

                ' Nonlinear-error Ki works like the ATRL Ki sum. It is followed by a 1 to 55 range
                ' check on the result box.
                Case nudLoopANlPosVerrKiDelta.Name
                    txtLoopANonLinearPositiveVerrorKiActual.Text = (CInt(txtLoopANonLinearPositiveVerrorKiSteadyState.Text) + nudLoopANlPosVerrKiDelta.Value).ToString
                    CheckLoopAPosKiActual()

                Case nudLoopANlNegVerrKiDelta.Name
                    txtLoopANonLinearNegativeVerrorKiActual.Text = (CInt(txtLoopANonLinearNegativeVerrorKiSteadyState.Text) + nudLoopANlNegVerrKiDelta.Value).ToString
                    CheckLoopANegKiActual()

                Case nudLoopBNlPosVerrKiDelta.Name
                    txtLoopBNonLinearPositiveVerrorKiActual.Text = (CInt(txtLoopBNonLinearPositiveVerrorKiSteadyState.Text) + nudLoopBNlPosVerrKiDelta.Value).ToString
                    CheckloopBPosKiActual()

                Case nudLoopBNlNegVerrKiDelta.Name
                    txtLoopBNonLinearNegativeVerrorKiActual.Text = (CInt(txtLoopBNonLinearNegativeVerrorKiSteadyState.Text) + nudLoopBNlNegVerrKiDelta.Value).ToString
                    CheckloopBNegKiActual()

                ' Loop B KpAvp and KpAvpF2 use the same code-to-gain mapping as Loop A.
                Case nudLoopBKpAvp.Name
                    Dim tmpKP As Integer
                    Dim tmpKP0 As Integer
                    Dim tmpKP1 As Integer

                    tmpKP0 = nudLoopBKpAvp.Value Mod 8
                    tmpKP1 = nudLoopBKpAvp.Value \ 8

                    If nudLoopBKpAvp.Value < 8 Then
                        tmpKP = tmpKP0
                        txtLoopBF1.Text = Format((0.19073486328125 * tmpKP) / (6.28 * (1 - ((2 ^ -18) * tmpKP))), "0.000")
                    Else
                        txtLoopBF1.Text = Format((0.19073486328125 * (8 + tmpKP0) * (2 ^ (tmpKP1 - 1))) / (6.28 * (1 - ((2 ^ -18) * (8 + tmpKP0) * (2 ^ (tmpKP1 - 1))))), "0.000")
                    End If

                Case nudLoopBKpAvpF2.Name
                    Dim tmpKP As Integer
                    Dim tmpKP0 As Integer
                    Dim tmpKP1 As Integer

                    tmpKP0 = nudLoopBKpAvpF2.Value Mod 8
                    tmpKP1 = nudLoopBKpAvpF2.Value \ 8

                    If nudLoopBKpAvpF2.Value < 8 Then
                        tmpKP = tmpKP0
                        txtLoopBF2.Text = Format((0.19073486328125 * tmpKP) / (6.28 * (1 - ((2 ^ -18) * tmpKP))), "0.000")
                    Else
                        txtLoopBF2.Text = Format((0.19073486328125 * (8 + tmpKP0) * (2 ^ (tmpKP1 - 1))) / (6.28 * (1 - ((2 ^ -18) * (8 + tmpKP0) * (2 ^ (tmpKP1 - 1))))), "0.000")
                    End If

            End Select

            ' Runs for every wired control once the form is loaded, including those with no case
            ' above.
            btnWrite.Text = "Write to device*"

        End If

    End Sub

    ''' <summary>
    ''' Marks the Loop A positive-error actual Ki box when its value is outside 1 to 55 and clears
    ''' the mark otherwise.
    ''' </summary>
    Private Sub CheckLoopAPosKiActual()
        ' An empty box is skipped, so any earlier error mark stays as it was.
        If String.IsNullOrEmpty(txtLoopANonLinearPositiveVerrorKiActual.Text) = False Then
            ' The range includes both ends. For example, 0 or 56 sets the error, while 1 and 55
            ' clear it. The text must be an integer for CInt to succeed.
            If CInt(txtLoopANonLinearPositiveVerrorKiActual.Text) < 1 Or CInt(txtLoopANonLinearPositiveVerrorKiActual.Text) > 55 Then
                SetError(txtLoopANonLinearPositiveVerrorKiActual, "The Actual Ki should be between 1 ~ 55")
            Else
                SetError(txtLoopANonLinearPositiveVerrorKiActual, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same 1 to 55 check for the Loop A negative-error actual Ki.
    ''' </summary>
    Private Sub CheckLoopANegKiActual()
        If String.IsNullOrEmpty(txtLoopANonLinearNegativeVerrorKiActual.Text) = False Then
            If CInt(txtLoopANonLinearNegativeVerrorKiActual.Text) < 1 Or CInt(txtLoopANonLinearNegativeVerrorKiActual.Text) > 55 Then
                SetError(txtLoopANonLinearNegativeVerrorKiActual, "The Actual Ki should be between 1 ~ 55")
            Else
                SetError(txtLoopANonLinearNegativeVerrorKiActual, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same 1 to 55 check for the Loop B positive-error actual Ki.
    ''' </summary>
    Private Sub CheckloopBPosKiActual()
        If String.IsNullOrEmpty(txtLoopBNonLinearPositiveVerrorKiActual.Text) = False Then
            If CInt(txtLoopBNonLinearPositiveVerrorKiActual.Text) < 1 Or CInt(txtLoopBNonLinearPositiveVerrorKiActual.Text) > 55 Then
                SetError(txtLoopBNonLinearPositiveVerrorKiActual, "The Actual Ki should be between 1 ~ 55")
            Else
                SetError(txtLoopBNonLinearPositiveVerrorKiActual, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same 1 to 55 check for the Loop B negative-error actual Ki.
    ''' </summary>
    Private Sub CheckloopBNegKiActual()
        If String.IsNullOrEmpty(txtLoopBNonLinearNegativeVerrorKiActual.Text) = False Then
            If CInt(txtLoopBNonLinearNegativeVerrorKiActual.Text) < 1 Or CInt(txtLoopBNonLinearNegativeVerrorKiActual.Text) > 55 Then
                SetError(txtLoopBNonLinearNegativeVerrorKiActual, "The Actual Ki should be between 1 ~ 55")
            Else
                SetError(txtLoopBNonLinearNegativeVerrorKiActual, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loop A ATRL on-threshold must not be below hysteresis. Both inputs share this handler, so
    ''' either change re-checks the pair.
    ''' </summary>
    Private Sub nudLoopAAtrlControl_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAAtrlOnThreshold.ValueChanged, nudLoopAAtrlHysteresis.ValueChanged
        If FormLoaded Then
            Dim message As String = ""
            ' Only a strictly smaller on-threshold fails. For example, on 5 with hysteresis 5
            ' passes, while on 4 with hysteresis 5 fails.
            If nudLoopAAtrlOnThreshold.Value < nudLoopAAtrlHysteresis.Value Then
                message = "On threshold must be greater then hysteresis."

                ' Both controls get the same message, so the conflict shows no matter which value
                ' was edited. Both are cleared together when it is resolved.
                SetError(nudLoopAAtrlOnThreshold, message)
                SetError(nudLoopAAtrlHysteresis, message)
            Else
                SetError(nudLoopAAtrlOnThreshold, "")
                SetError(nudLoopAAtrlHysteresis, "")
            End If

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Loop B copy of the on-threshold versus hysteresis check.
    ''' </summary>
    Private Sub nudLoopBAtrlControl_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBAtrlOnThreshold.ValueChanged, nudLoopBAtrlHysteresis.ValueChanged
        If FormLoaded Then
            Dim message As String = ""
            If nudLoopBAtrlOnThreshold.Value < nudLoopBAtrlHysteresis.Value Then
                message = "On threshold must be greater then hysteresis."

                SetError(nudLoopBAtrlOnThreshold, message)
                SetError(nudLoopBAtrlHysteresis, message)
            Else
                SetError(nudLoopBAtrlOnThreshold, "")
                SetError(nudLoopBAtrlHysteresis, "")
            End If

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Each detector's minimum-frequency input recomputes its own display. The loop and detector
    ''' strings choose which text box gets the result.
    ''' </summary>
    Private Sub nudLoopAFatrDetector1MinFreq_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAFatrDetector1MinFreq.ValueChanged
        If FormLoaded Then
            CalculateDetectorMinFrequency(nudLoopAFatrDetector1MinFreq.Value, "LoopA", "Detector1")

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudLoopAFatrDetector2MinFreq_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAFatrDetector2MinFreq.ValueChanged
        If FormLoaded Then
            CalculateDetectorMinFrequency(nudLoopAFatrDetector2MinFreq.Value, "LoopA", "Detector2")

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudLoopBFatrDetector1MinFreq_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBFatrDetector1MinFreq.ValueChanged
        If FormLoaded Then
            CalculateDetectorMinFrequency(nudLoopBFatrDetector1MinFreq.Value, "LoopB", "Detector1")

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudLoopBFatrDetector2MinFreq_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBFatrDetector2MinFreq.ValueChanged
        If FormLoaded Then
            CalculateDetectorMinFrequency(nudLoopBFatrDetector2MinFreq.Value, "LoopB", "Detector2")

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Decodes an 8-bit packed value into a divisor and shows usSampleTime divided by it, to three
    ''' decimals, in the text box chosen by loopInfo and detector.
    ''' </summary>
    Private Sub CalculateDetectorMinFrequency(ByVal value As Integer, ByVal loopInfo As String, ByVal detector As String)
        ' The binary form is split with its high four digits as the exponent and its low four as
        ' the mantissa. For example, 37 is 00100101, giving exponent 2 and mantissa 5.
        Dim binaryStr As String = Int2Bin(value, 8)
        Dim exponentValue As Integer = UtilityModule.Bin2Int(binaryStr.Substring(0, 4), False)
        Dim mantissaValue As Integer = UtilityModule.Bin2Int(binaryStr.Substring(4, 4), False)
        Dim usSampleTime As Integer = 50000

        Dim divisor As Integer
        ' An exponent of 0 gives a divisor of mantissa × 4. A value of 0 gives a zero divisor, and
        ' since / is floating-point division the shown result is infinite rather than an
        ' exception.
        If exponentValue = 0 Then
            divisor = CInt((mantissaValue * 4))
        ElseIf exponentValue <= 11 Then
            divisor = CInt(((16 + mantissaValue) * (2 ^ (exponentValue + 1))))
        Else
            ' Exponents 12 to 15 all use this fixed divisor, whatever the mantissa is.
            divisor = 131071
        End If

        ' The strings must match exactly. Any other pair writes nothing.
        If loopInfo = "LoopA" And detector = "Detector1" Then
            txtLoopAFatrDetector1MinFrequency.Text = Format(usSampleTime / divisor, "0.000")
        ElseIf loopInfo = "LoopA" And detector = "Detector2" Then
            txtLoopAFatrDetector2MinFrequency.Text = Format(usSampleTime / divisor, "0.000")
        ElseIf loopInfo = "LoopB" And detector = "Detector1" Then
            txtLoopBFatrDetector1MinFrequency.Text = Format(usSampleTime / divisor, "0.000")
        ElseIf loopInfo = "LoopB" And detector = "Detector2" Then
            txtLoopBFatrDetector2MinFrequency.Text = Format(usSampleTime / divisor, "0.000")
        End If
    End Sub


    ''' <summary>
    ''' When a numeric input loses focus with its edit text cleared, this puts back the text of its
    ''' current Value, so the box never stays blank.
    ''' </summary>
    Private Sub nud_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAAtrh2Threshold.Leave, nudLoopAAtrh1Threshold.Leave, nudLoopAAtrKpDelta.Leave, nudLoopAAtrlKiDelta.Leave, _
       nudLoopAAtrlOnThreshold.Leave, nudLoopAAtrlHysteresis.Leave, nudLoopAFatrDetector1VerrorThreshold.Leave, nudLoopAFatrKfp2Delta.Leave, nudLoopAFatrKfp1Delta.Leave, _
       nudLoopAFatrKdDelta.Leave, nudLoopAFatrKpDelta.Leave, nudLoopAFatrIbalKp.Leave, nudLoopAFatrDetector2VerrorThreshold.Leave, _
       nudLoopADvidESRCompensationIndex.Leave, nudLoopADvidOvershootVoltageGain.Leave, nudLoopADvidOvershootCurrentGain.Leave, nudLoopADvidDecayOperationVoffset.Leave, _
       nudLoopADvidPositiveStepVoffset.Leave, nudLoopADvidPositiveStepVoffsetDuration.Leave, nudLoopADvidUndershootVoltageGain.Leave, nudLoopADvidUndershootCurrentGain.Leave, _
       nudLoopADvidNegativeStepVoffset.Leave, nudLoopADvidNegativeStepVoffsetDuration.Leave, nudLoopANonLinearNegativeVerror.Leave, nudLoopANonLinearPositiveVerror.Leave, _
       nudLoopANlNegVerrKiDelta.Leave, nudLoopANlPosVerrKiDelta.Leave, _
       nudLoopBAtrlHysteresis.Leave, nudLoopBAtrlOnThreshold.Leave, nudLoopBAtrKpDelta.Leave, nudLoopBAtrlKiDelta.Leave, nudLoopBATRH2Threshold.Leave, nudLoopBATRH1Threshold.Leave, _
       nudLoopBFatrKfp2Delta.Leave, nudLoopBFatrKfp1Delta.Leave, nudLoopBFatrKdDelta.Leave, nudLoopBFatrKpDelta.Leave, _
       nudLoopBFatrIbalKp.Leave, nudLoopBFatrDetector2VerrorThreshold.Leave, nudLoopBFatrDetector1VerrorThreshold.Leave, _
       nudLoopBDvidNegativeStepVoffset.Leave, nudLoopBDvidNegativeStepVoffsetDuration.Leave, nudLoopBDvidUndershootVoltageGain.Leave, nudLoopBDvidUndershootCurrentGain.Leave, _
       nudLoopBDvidDecayOperationVoffset.Leave, nudLoopBDvidPositiveStepVoffset.Leave, nudLoopBDvidPositiveStepVoffsetDuration.Leave, _
       nudLoopBDvidOvershootVoltageGain.Leave, nudLoopBDvidOvershootCurrentGain.Leave, nudLoopBDvidEsrCompensationIndex.Leave, _
       nudLoopBNonLinearNegativeVerror.Leave, nudLoopBNonLinearPositiveVerror.Leave, nudLoopBNlNegVerrKiDelta.Leave, nudLoopBNlPosVerrKiDelta.Leave, _
       nudLoopBOffsetPS1.Leave, nudLoopBOffsetPS0.Leave, nudLoopAOffsetPS1.Leave, nudLoopAOffsetPS0.Leave, _
       nudLoopBKpAvpF2.Leave, nudLoopAKpAvpF2.Leave, nudLoopAKpAvp.Leave, nudLoopBKpAvp.Leave

        Dim currentControl As NumericUpDown = DirectCast(sender, NumericUpDown)

        ' Index 1 of a NumericUpDown's child controls is its inner edit box, which holds what the
        ' user typed.
        If currentControl.Controls(1).Text = "" Then
            ' The format string gets one zero for each decimal place. For example, with
            ' DecimalPlaces 2 the format is "0.00" and 1.5 shows as 1.50.
            currentControl.Controls(1).Text = Format(currentControl.Value, "0.".PadRight(currentControl.DecimalPlaces + 2, "0"c))
        End If
    End Sub

    ''' <summary>
    ''' Advanced DVID settings switch for either loop. When it is checked, the tracker panels are
    ''' hidden and the gain panels are enabled. When it is unchecked, the reverse applies.
    ''' </summary>
    Private Sub chkDVIDAdvancedSettings_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopADvidAdvancedSettings.CheckedChanged, chkLoopBDvidAdvancedSettings.CheckedChanged
        Dim currentControl As CheckBox = DirectCast(sender, CheckBox)

        Select Case currentControl.Name
            Case chkLoopADvidAdvancedSettings.Name
                If chkLoopADvidAdvancedSettings.Checked Then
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
            Case chkLoopBDvidAdvancedSettings.Name
                If chkLoopBDvidAdvancedSettings.Checked Then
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
        End Select

        ' This handler has no FormLoaded check, so the panels toggle and the write button is
        ' flagged whenever the check state changes.
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Vout offset combos for both loops only need a selection. No selection sets an error, and any
    ''' selection clears it.
    ''' </summary>
    Private Sub cboVoutOffset_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBVoutOffset.SelectedIndexChanged, cboLoopAVoutOffset.SelectedIndexChanged
        Dim tmpCombo As ComboBox
        Dim tmpMessage As String = ""

        If FormLoaded Then

            tmpCombo = DirectCast(sender, ComboBox)
            If tmpCombo.SelectedIndex = -1 Then
                tmpMessage = "Select a valid item"
            Else
                tmpMessage = ""
            End If

            SetError(tmpCombo, tmpMessage)
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Offset inputs have no derived values or checks here. They only flag the write button once
    ''' the form is loaded.
    ''' </summary>
    Private Sub nudOffsetPS_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBOffsetPS1.ValueChanged, nudLoopBOffsetPS0.ValueChanged, nudLoopAOffsetPS1.ValueChanged, nudLoopAOffsetPS0.ValueChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

End Class
