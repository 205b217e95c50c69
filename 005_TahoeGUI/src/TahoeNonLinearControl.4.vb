' Keeps the nonlinear-control form's derived fields, validation marks and panel states in step
' with the user's edits, and reloads the form from the selected device's registers. Each edit
' handler does nothing until FormLoaded is true, so values placed during loading raise no warnings
' and do not mark the form. After an edit, each handler relabels btnWrite with a trailing asterisk
' to flag changes that have not yet been written. RefreshForm reads the selection from
' GlobalVariables, sizes the phase-count lists from the phase-count registers, shows or removes
' the Loop B tab, then hands each control on the visible tabs to the RefreshForm(Control)
' overload. Loop A and Loop B have parallel handlers with the same logic.
Imports TahoeGUI.TahoeRegisterModule.Tahoe

Partial Public Class TahoeNonLinearControl
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches Loop B ATRL between two modes. Index 0 enables the min/max panel and the Hi-Z
    ''' default button, then re-checks Min Ton against Max On. Any other index disables them and
    ''' clears their error and warning marks. Index -1 (no selection) sets an error on the combo
    ''' instead.
    ''' </summary>
    Private Sub cboLoopBAtrlControlMethod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopBAtrlControlMethod.SelectedIndexChanged
        Dim ErrorMessage As String = ""
        If FormLoaded = True Then
            Dim cbo As ComboBox = sender
            If cbo.SelectedIndex = -1 Then
                ErrorMessage = "Select a valid item"
            Else
                ' The handler is called directly with cboLoopBAtrlMinTonTime as sender, so its
                ' SetError(cbo, "") clears any error on the Min Ton combo before the comparison
                ' runs.
                If cbo.SelectedIndex = 0 Then
                    pnlLoopBAtrlMinMax.Enabled = True
                    btnLoopBAtrlDefaultHiZSetting.Enabled = True
                    'Call this function to validate the values for Min Ton Time or any other value that is related to H1
                    cboLoopBAtrlMaxOnTime_SelectedIndexChanged(cboLoopBAtrlMinTonTime, Nothing)
                Else
                    pnlLoopBAtrlMinMax.Enabled = False
                    btnLoopBAtrlDefaultHiZSetting.Enabled = False
                    'Remove the potential error that could stil be on the screen, if no error exist, this will
                    'will have no effect
                    SetError(cboLoopBAtrlMaxOnTime, "")
                    SetError(cboLoopBAtrlMinOffTime, "")
                    SetError(cboLoopBAtrlMinCurrent, "")
                    SetWarning(cboLoopBAtrlMinTonTime, "")
                End If
                ' Reached for every valid selection, so the SetError on the following lines clears
                ' any earlier "Select a valid item" mark on the combo.
                ErrorMessage = ""
            End If
            SetError(cbo, ErrorMessage)
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Shared by both Loop A combos, so a change to either one re-runs the same comparison. The
    ''' check only runs when both combos have a selection, and each selected item's text must parse
    ''' as an integer for CInt. Equal values pass. For example, Max On "10" with Min Ton "12" sets
    ''' the warning, and Min Ton "10" clears it.
    ''' </summary>
    Private Sub cboLoopAAtrlMaxOnTime_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopAAtrlMaxOnTime.SelectedIndexChanged, cboLoopAAtrlMinTonTime.SelectedIndexChanged
        If FormLoaded = True Then
            Dim cbo As ComboBox = sender
            ' Only the combo that raised the event has its error cleared. The Min Ton result is
            ' shown as a warning, not an error.
            SetError(cbo, "")   'Remove false error messages
            If cboLoopAAtrlMaxOnTime.SelectedIndex <> -1 And cboLoopAAtrlMinTonTime.SelectedIndex <> -1 Then
                Dim MaxValue As Integer = CInt(cboLoopAAtrlMaxOnTime.SelectedItem.ToString)
                If CInt(cboLoopAAtrlMinTonTime.SelectedItem.ToString) > MaxValue Then
                    SetWarning(cboLoopAAtrlMinTonTime, "Min Ton Time for ATRL Hi-Z cannot be longer than Max On Time")
                Else
                    SetWarning(cboLoopAAtrlMinTonTime, "")
                End If
            End If
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Loop B copy of the Max On / Min Ton check. The Loop B control-method handler also calls it
    ''' directly to re-validate when mode 0 is selected.
    ''' </summary>
    Private Sub cboLoopBAtrlMaxOnTime_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopBAtrlMinTonTime.SelectedIndexChanged, cboLoopBAtrlMaxOnTime.SelectedIndexChanged
        If FormLoaded = True Then
            Dim cbo As ComboBox = sender
            SetError(cbo, "")   'Remove false error messages
            If cboLoopBAtrlMaxOnTime.SelectedIndex <> -1 And cboLoopBAtrlMinTonTime.SelectedIndex <> -1 Then
                Dim MaxValue As Integer = CInt(cboLoopBAtrlMaxOnTime.SelectedItem.ToString)
                If CInt(cboLoopBAtrlMinTonTime.SelectedItem.ToString) > MaxValue Then
                    SetWarning(cboLoopBAtrlMinTonTime, "Min Ton Time for ATRL Hi-Z cannot be longer than Max On Time")
                Else
                    SetWarning(cboLoopBAtrlMinTonTime, "")
                End If
            End If
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Handles every tunable numeric box on both loops. The Select Case matches on the control's
    ''' Name, so each listed box refreshes its paired "Actual" text box. Boxes that are not listed,
    ''' such as the thresholds and the DVID gains, only mark the form as changed. Every steady-state
    ''' text box used here must hold integer text, or CInt throws.
    ''' </summary>
    Private Sub nud_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAAtrh2Threshold.ValueChanged, nudLoopAAtrh1Threshold.ValueChanged, nudLoopAAtrKpDelta.ValueChanged, nudLoopAAtrlKiDelta.ValueChanged, nudLoopAAtrlHysteresis.ValueChanged, nudLoopAFatrDetector1VerrorThreshold.ValueChanged, nudLoopAFatrKfp2Delta.ValueChanged, nudLoopAFatrKfp1Delta.ValueChanged, nudLoopAFatrKdDelta.ValueChanged, nudLoopAFatrKpDelta.ValueChanged, nudLoopAFatrIbalKp.ValueChanged, nudLoopAFatrDetector2VerrorThreshold.ValueChanged, nudLoopADvidESRCompensationIndex.ValueChanged, nudLoopADvidOvershootVoltageGain.ValueChanged, nudLoopADvidOvershootCurrentGain.ValueChanged, nudLoopADvidDecayOperationVoffset.ValueChanged, nudLoopADvidPositiveStepVoffset.ValueChanged, nudLoopADvidPositiveStepVoffsetDuration.ValueChanged, nudLoopADvidUndershootVoltageGain.ValueChanged, nudLoopADvidUndershootCurrentGain.ValueChanged, nudLoopADvidNegativeStepVoffset.ValueChanged, nudLoopADvidNegativeStepVoffsetDuration.ValueChanged, nudLoopANonLinearNegativeVerror.ValueChanged, nudLoopANonLinearPositiveVerror.ValueChanged, nudLoopANlNegVerrKiDelta.ValueChanged, nudLoopANlPosVerrKiDelta.ValueChanged, nudLoopANonLinearFeedForwardKi.ValueChanged, nudLoopBAtrlHysteresis.ValueChanged, nudLoopBAtrKpDelta.ValueChanged, nudLoopBAtrlKiDelta.ValueChanged, nudLoopBATRH2Threshold.ValueChanged, nudLoopBATRH1Threshold.ValueChanged, nudLoopBFatrKfp2Delta.ValueChanged, nudLoopBFatrKfp1Delta.ValueChanged, nudLoopBFatrKdDelta.ValueChanged, nudLoopBFatrKpDelta.ValueChanged, nudLoopBFatrIbalKp.ValueChanged, nudLoopBFatrDetector2VerrorThreshold.ValueChanged, nudLoopBFatrDetector1VerrorThreshold.ValueChanged, nudLoopBDvidNegativeStepVoffset.ValueChanged, nudLoopBDvidNegativeStepVoffsetDuration.ValueChanged, nudLoopBDvidUndershootVoltageGain.ValueChanged, nudLoopBDvidUndershootCurrentGain.ValueChanged, nudLoopBDvidDecayOperationVoffset.ValueChanged, nudLoopBDvidPositiveStepVoffset.ValueChanged, nudLoopBDvidPositiveStepVoffsetDuration.ValueChanged, nudLoopBDvidOvershootVoltageGain.ValueChanged, nudLoopBDvidOvershootCurrentGain.ValueChanged, nudLoopBDvidEsrCompensationIndex.ValueChanged, nudLoopBNonLinearFeedForwardKi.ValueChanged, nudLoopBNonLinearNegativeVerror.ValueChanged, nudLoopBNonLinearPositiveVerror.ValueChanged, nudLoopBNlNegVerrKiDelta.ValueChanged, nudLoopBNlPosVerrKiDelta.ValueChanged
        Dim nud As NumericUpDown = sender
        If FormLoaded = True Then
            Select Case nud.Name
                ' ATRL Ki is the only case that subtracts the delta. For example, steady state 20
                ' with delta 3 shows 17.
                Case nudLoopAAtrlKiDelta.Name
                    'Remains constant
                    txtLoopAAtrKiActual.Text = (CInt(txtLoopAAtrKiSteadyState.Text) - nudLoopAAtrlKiDelta.Value).ToString
                Case nudLoopAAtrKpDelta.Name
                    Action_34_1A()
                Case nudLoopBAtrlKiDelta.Name
                    'Remains constant
                    txtLoopBAtrKiActual.Text = (CInt(txtLoopBAtrKiSteadyState.Text) - nudLoopBAtrlKiDelta.Value).ToString
                Case nudLoopBAtrKpDelta.Name
                    Action_34_1B()
                Case nudLoopAFatrKpDelta.Name
                    ' The Integer plus Decimal sum is a Decimal, and Convert.ToInt32 rounds it to
                    ' the nearest integer. For example, steady state 30 with delta 5 gives 35,
                    ' which is shown and then passed to CheckKxActual with the bounds 1 and 55.
                    Dim NewValue As Integer = Convert.ToInt32(CInt(txtLoopAFatrKpSteadyState.Text) + nudLoopAFatrKpDelta.Value)
                    txtLoopAFatrKpActual.Text = NewValue
                    CheckKxActual(nudLoopAFatrKpDelta, NewValue, 1, 55)
                ' Kd is passed a wider upper bound (119) than the Kp and Kfp gains (55).
                Case nudLoopAFatrKdDelta.Name
                    Dim NewValue As Integer = Convert.ToInt32(CInt(txtLoopAFatrKdSteadyState.Text) + nudLoopAFatrKdDelta.Value)
                    txtLoopAFatrKdActual.Text = NewValue
                    CheckKxActual(nudLoopAFatrKdDelta, NewValue, 1, 119)
                Case nudLoopAFatrKfp1Delta.Name
                    Dim NewValue As Integer = Convert.ToInt32(CInt(txtLoopAFatrKfp1SteadyState.Text) + nudLoopAFatrKfp1Delta.Value)
                    txtLoopAFatrKfp1Actual.Text = NewValue
                    CheckKxActual(nudLoopAFatrKfp1Delta, NewValue, 1, 55)
                Case nudLoopAFatrKfp2Delta.Name
                    Dim NewValue As Integer = Convert.ToInt32(CInt(txtLoopAFatrKfp2SteadyState.Text) + nudLoopAFatrKfp2Delta.Value)
                    txtLoopAFatrKfp2Actual.Text = NewValue
                    CheckKxActual(nudLoopAFatrKfp2Delta, NewValue, 1, 55)
                Case nudLoopBFatrKpDelta.Name
                    Dim NewValue As Integer = Convert.ToInt32(CInt(txtLoopBFatrKpSteadyState.Text) + nudLoopBFatrKpDelta.Value)
                    txtLoopBFatrKpActual.Text = NewValue
                    CheckKxActual(nudLoopBFatrKpDelta, NewValue, 1, 55)
                Case nudLoopBFatrKdDelta.Name
                    Dim NewValue As Integer = Convert.ToInt32(CInt(txtLoopBFatrKdSteadyState.Text) + nudLoopBFatrKdDelta.Value)
                    txtLoopBFatrKdActual.Text = NewValue
                    CheckKxActual(nudLoopBFatrKdDelta, NewValue, 1, 119)
                Case nudLoopBFatrKfp1Delta.Name
                    Dim NewValue As Integer = Convert.ToInt32(CInt(txtLoopBFatrKfp1SteadyState.Text) + nudLoopBFatrKfp1Delta.Value)
                    txtLoopBFatrKfp1Actual.Text = NewValue
                    CheckKxActual(nudLoopBFatrKfp1Delta, NewValue, 1, 55)
                Case nudLoopBFatrKfp2Delta.Name
                    Dim NewValue As Integer = Convert.ToInt32(CInt(txtLoopBFatrKfp2SteadyState.Text) + nudLoopBFatrKfp2Delta.Value)
                    txtLoopBFatrKfp2Actual.Text = NewValue
                    CheckKxActual(nudLoopBFatrKfp2Delta, NewValue, 1, 55)
                ' Nonlinear Ki actual values add the delta to the steady-state value. RefreshForm
                ' loads that steady-state value from the loop's 1-phase Ki index register.
                Case nudLoopANlPosVerrKiDelta.Name
                    txtLoopANonLinearPositiveVerrorKiActual.Text = (CInt(txtLoopANonLinearPositiveVerrorKiSteadyState.Text) + nudLoopANlPosVerrKiDelta.Value).ToString
                Case nudLoopANlNegVerrKiDelta.Name
                    txtLoopANonLinearNegativeVerrorKiActual.Text = (CInt(txtLoopANonLinearNegativeVerrorKiSteadyState.Text) + nudLoopANlNegVerrKiDelta.Value).ToString
                Case nudLoopBNlPosVerrKiDelta.Name
                    txtLoopBNonLinearPositiveVerrorKiActual.Text = (CInt(txtLoopBNonLinearPositiveVerrorKiSteadyState.Text) + nudLoopBNlPosVerrKiDelta.Value).ToString
                Case nudLoopBNlNegVerrKiDelta.Name
                    txtLoopBNonLinearNegativeVerrorKiActual.Text = (CInt(txtLoopBNonLinearNegativeVerrorKiSteadyState.Text) + nudLoopBNlNegVerrKiDelta.Value).ToString
            End Select
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Either box changing re-checks both, and both get the same message or are cleared together.
    ''' Only On threshold &lt; hysteresis is flagged, so equal values pass. For example, On 4 with
    ''' hysteresis 6 marks both boxes.
    ''' </summary>
    Private Sub nudLoopAAtrlControl_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAAtrlOnThreshold.ValueChanged, nudLoopAAtrlHysteresis.ValueChanged
        If FormLoaded = True Then
            Dim ErrorMessage As String = ""
            If nudLoopAAtrlOnThreshold.Value < nudLoopAAtrlHysteresis.Value Then
                ErrorMessage = "On threshold must be greater then hysteresis."
                SetError(nudLoopAAtrlOnThreshold, ErrorMessage)
                SetError(nudLoopAAtrlHysteresis, ErrorMessage)
            Else
                SetError(nudLoopAAtrlOnThreshold, "")
                SetError(nudLoopAAtrlHysteresis, "")
            End If
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Loop B copy of the On threshold / hysteresis check.
    ''' </summary>
    Private Sub nudLoopBAtrlControl_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBAtrlHysteresis.ValueChanged, nudLoopBAtrlOnThreshold.ValueChanged
        If FormLoaded = True Then
            Dim ErrorMessage As String = ""
            If nudLoopBAtrlOnThreshold.Value < nudLoopBAtrlHysteresis.Value Then
                ErrorMessage = "On threshold must be greater then hysteresis."
                SetError(nudLoopBAtrlOnThreshold, ErrorMessage)
                SetError(nudLoopBAtrlHysteresis, ErrorMessage)
            Else
                SetError(nudLoopBAtrlOnThreshold, "")
                SetError(nudLoopBAtrlHysteresis, "")
            End If
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Decodes the register code in the box into a displayed minimum frequency. The upper bits
    ''' (value \ 16) form an exponent m, and the low 4 bits form a mantissa Q in the range 0–15. The
    ''' result is 1000000 / (40 × (Q + 16) × 2^m), shown with three decimals. For example, code 35
    ''' gives m = 2 and Q = 3, so 1000000 / (40 × 19 × 4) = 328.947. Code 0 gives 1562.500.
    ''' </summary>
    Private Sub nudLoopAFatrDetector1MinFreq_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAFatrDetector1MinFreq.ValueChanged
        If FormLoaded = True Then
            ' Convert.ToInt64 rounds any fractional part before the integer division, and the
            ' result narrows to Integer.
            Dim m As Integer = Convert.ToInt64(nudLoopAFatrDetector1MinFreq.Value) \ 16
            Dim Q As Integer = Convert.ToInt32(nudLoopAFatrDetector1MinFreq.Value Mod 16)
            txtLoopAFatrDetector1MinFrequency.Text = Format(1000000 / (40 * (Q + 16) * (2 ^ m)), "0.000")
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Same decoding as Detector 1, for Loop A Detector 2.
    ''' </summary>
    Private Sub nudLoopAFatrDetector2MinFreq_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAFatrDetector2MinFreq.ValueChanged
        If FormLoaded = True Then
            Dim m As Integer = Convert.ToInt64(nudLoopAFatrDetector2MinFreq.Value) \ 16
            Dim Q As Integer = Convert.ToInt32(nudLoopAFatrDetector2MinFreq.Value Mod 16)
            txtLoopAFatrDetector2MinFrequency.Text = Format(1000000 / (40 * (Q + 16) * (2 ^ m)), "0.000")
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Same decoding, for Loop B Detector 1.
    ''' </summary>
    Private Sub nudLoopBFatrDetector1MinFreq_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBFatrDetector1MinFreq.ValueChanged
        If FormLoaded = True Then
            Dim m As Integer = Convert.ToInt64(nudLoopBFatrDetector1MinFreq.Value) \ 16
            Dim Q As Integer = Convert.ToInt32(nudLoopBFatrDetector1MinFreq.Value Mod 16)
            txtLoopBFatrDetector1MinFrequency.Text = Format(1000000 / (40 * (Q + 16) * (2 ^ m)), "0.000")
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Same decoding, for Loop B Detector 2.
    ''' </summary>
    Private Sub nudLoopBFatrDetector2MinFreq_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBFatrDetector2MinFreq.ValueChanged
        If FormLoaded = True Then
            Dim m As Integer = Convert.ToInt64(nudLoopBFatrDetector2MinFreq.Value) \ 16
            Dim Q As Integer = Convert.ToInt32(nudLoopBFatrDetector2MinFreq.Value Mod 16)
            txtLoopBFatrDetector2MinFrequency.Text = Format(1000000 / (40 * (Q + 16) * (2 ^ m)), "0.000")
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Restores the visible text when the user blanks a numeric box and leaves it, so the display
    ''' again matches Value. The ValueChanged handlers are not involved. Controls(1) is the
    ''' NumericUpDown's inner edit box. Unlike the other handlers, this one runs even before
    ''' FormLoaded.
    ''' </summary>
    Private Sub nud_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAAtrh2Threshold.Leave, nudLoopAAtrh1Threshold.Leave, nudLoopAAtrKpDelta.Leave, nudLoopAAtrlKiDelta.Leave, nudLoopAAtrlOnThreshold.Leave, nudLoopAAtrlHysteresis.Leave, nudLoopAFatrDetector1VerrorThreshold.Leave, nudLoopAFatrKfp2Delta.Leave, nudLoopAFatrKfp1Delta.Leave, nudLoopAFatrKdDelta.Leave, nudLoopAFatrKpDelta.Leave, nudLoopAFatrIbalKp.Leave, nudLoopAFatrDetector2VerrorThreshold.Leave, nudLoopADvidESRCompensationIndex.Leave, nudLoopADvidOvershootVoltageGain.Leave, nudLoopADvidOvershootCurrentGain.Leave, nudLoopADvidDecayOperationVoffset.Leave, nudLoopADvidPositiveStepVoffset.Leave, nudLoopADvidPositiveStepVoffsetDuration.Leave, nudLoopADvidUndershootVoltageGain.Leave, nudLoopADvidUndershootCurrentGain.Leave, nudLoopADvidNegativeStepVoffset.Leave, nudLoopADvidNegativeStepVoffsetDuration.Leave, nudLoopANonLinearNegativeVerror.Leave, nudLoopANonLinearPositiveVerror.Leave, nudLoopANlNegVerrKiDelta.Leave, nudLoopANlPosVerrKiDelta.Leave, nudLoopANonLinearFeedForwardKi.Leave, nudLoopBAtrlHysteresis.Leave, nudLoopBAtrlOnThreshold.Leave, nudLoopBAtrKpDelta.Leave, nudLoopBAtrlKiDelta.Leave, nudLoopBATRH2Threshold.Leave, nudLoopBATRH1Threshold.Leave, nudLoopBFatrKfp2Delta.Leave, nudLoopBFatrKfp1Delta.Leave, nudLoopBFatrKdDelta.Leave, nudLoopBFatrKpDelta.Leave, nudLoopBFatrIbalKp.Leave, nudLoopBFatrDetector2VerrorThreshold.Leave, nudLoopBFatrDetector1VerrorThreshold.Leave, nudLoopBDvidNegativeStepVoffset.Leave, nudLoopBDvidNegativeStepVoffsetDuration.Leave, nudLoopBDvidUndershootVoltageGain.Leave, nudLoopBDvidUndershootCurrentGain.Leave, nudLoopBDvidDecayOperationVoffset.Leave, nudLoopBDvidPositiveStepVoffset.Leave, nudLoopBDvidPositiveStepVoffsetDuration.Leave, nudLoopBDvidOvershootVoltageGain.Leave, nudLoopBDvidOvershootCurrentGain.Leave, nudLoopBDvidEsrCompensationIndex.Leave, nudLoopBNonLinearFeedForwardKi.Leave, nudLoopBNonLinearNegativeVerror.Leave, nudLoopBNonLinearPositiveVerror.Leave, nudLoopBNlNegVerrKiDelta.Leave, nudLoopBNlPosVerrKiDelta.Leave
        Dim nud As NumericUpDown = sender
        If nud.Controls(1).Text = "" Then
            ' Builds a format with one zero per decimal place. For example, DecimalPlaces 3 pads
            ' "0." to length 5, giving "0.000", so a Value of 1.5 shows as "1.500".
            nud.Controls(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"c))
        End If
    End Sub

    ''' <summary>
    ''' Shared by both loops' DVID "advanced settings" boxes. Checked hides the overshoot/undershoot
    ''' tracker panels and enables the gain panels, and unchecked does the reverse. There is no
    ''' FormLoaded check, so a change made while loading also relabels btnWrite.
    ''' </summary>
    Private Sub chkDVIDAdvancedSettings_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopADvidAdvancedSettings.CheckedChanged, chkLoopBDvidAdvancedSettings.CheckedChanged
        Dim chk As CheckBox = sender
        Select Case chk.Name
            Case chkLoopADvidAdvancedSettings.Name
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
            Case chkLoopBDvidAdvancedSettings.Name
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
        End Select
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        ' With no device selected (-1), nothing below runs, so the form keeps its previous
        ' contents.
        If SelectedDeviceIndex = -1 Then Exit Sub

        'Get the number of phases for group A and B
        Dim NoOfPhasesA As Integer
        Dim NoOfPhasesB As Integer
        ' Both phase counts come from the selected device's register cache. They size the
        ' phase-count combos and decide whether the Loop B tab is shown.
        NoOfPhasesA = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_NPH_MAX) 'Modified for AINS support.
        NoOfPhasesB = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX) 'Modifies for AINS support.

        'Common settings for all Tahoe chips
        If GlobalVariables.Use8BitAddress = True Then
            ' In 8-bit mode the stored address is doubled, which is the 7-bit address shifted left
            ' one bit. For example, 0x40 is shown as 0x80. PadLeft keeps at least two hex digits.
            Me.Text = "Nonlinear Control - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
        Else
            Me.Text = "Nonlinear Control - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
        End If

        '********************************************
        '** Group A & B setting for all form below **
        '********************************************        

        'Control Loop A can never be zero so we can only check for 2 phases but not for 1 phases
        If NoOfPhasesB = 0 Then 'Modified for AINS support.
            'No phase configured for loop B, remove the GoupB tab from the form
            If tbcTopLevel.TabPages.Count = 2 Then
                ' The count check stops a second removal when the tab is already gone.
                tbcTopLevel.TabPages.Remove(tabLoopB)
            End If
        Else
            'At least one phase configured for loop B, add the GoupB tab from the form if it is not already there
            If tbcTopLevel.TabPages.Count = 1 Then
                ' The tab is inserted at index 1 so Loop B stays after Loop A. The count check
                ' stops it being added twice.
                tbcTopLevel.TabPages.Insert(1, tabLoopB)
            End If
        End If

        '********************************************
        '** Group A & B setting for all form above **
        '********************************************

        '********************************************
        '** Group A setting for all form below ******
        '********************************************
        '************ ATRL group settings **********

        'First set the correct number of phases combo box
        cboLoopAAtrPhaseCount.Items.Clear()
        ' Items run from "1 Ph" up to "N Ph", and the last one (index N - 1) is selected. Setting
        ' SelectedIndex raises SelectedIndexChanged for that combo.
        For I As Integer = 1 To NoOfPhasesA
            cboLoopAAtrPhaseCount.Items.Add(I.ToString & " Ph")
        Next
        cboLoopAAtrPhaseCount.SelectedIndex = NoOfPhasesA - 1

        cboLoopBAtrPhaseCount.Items.Clear()
        ' If Loop B has zero phases, the loop adds nothing and SelectedIndex becomes -1, leaving
        ' the combo empty with no selection.
        For I As Integer = 1 To NoOfPhasesB
            cboLoopBAtrPhaseCount.Items.Add(I.ToString & " Ph")
        Next
        cboLoopBAtrPhaseCount.SelectedIndex = NoOfPhasesB - 1

        '***** Remaining of ATRL settings controls are filled by cascade *****

        '*********************************************
        '*** Group A ********* FATRL  group settings 
        '*********************************************

        'First set the correct number of phases combo box
        cboLoopAFatrPhaseCount.Items.Clear()
        ' FATR phase combos are filled the same way as the ATRL ones, from the same phase counts.
        For I As Integer = 1 To NoOfPhasesA
            cboLoopAFatrPhaseCount.Items.Add(I.ToString & " Ph")
        Next
        cboLoopAFatrPhaseCount.SelectedIndex = NoOfPhasesA - 1

        cboLoopBFatrPhaseCount.Items.Clear()
        For I As Integer = 1 To NoOfPhasesB
            cboLoopBFatrPhaseCount.Items.Add(I.ToString & " Ph")
        Next
        cboLoopBFatrPhaseCount.SelectedIndex = NoOfPhasesB - 1

        'Nonlinear Ki steady state values
        txtLoopANonLinearPositiveVerrorKiSteadyState.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_KI_INDEX_1PH).ToString
        txtLoopANonLinearNegativeVerrorKiSteadyState.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_KI_INDEX_1PH).ToString
        txtLoopBNonLinearPositiveVerrorKiSteadyState.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_KI_INDEX_1PH).ToString
        txtLoopBNonLinearNegativeVerrorKiSteadyState.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_KI_INDEX_1PH).ToString

        Action_35_2A()
        Action_35_2B()

        ' FormGroupIndex and FormDeviceIndex remember which device the form last showed. The DVID
        ' trackbars are reloaded from the device's stored positions only when the selection
        ' changes, so their current positions survive a refresh of the same device. TrackBar.Value
        ' throws if a stored value lies outside the bar's Minimum–Maximum range.
        If FormGroupIndex <> SelectedGroupIndex Or FormDeviceIndex <> SelectedDeviceIndex Then
            FormGroupIndex = SelectedGroupIndex
            FormDeviceIndex = SelectedDeviceIndex
            trkLoopADvidOvershoot.Value = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkLoopAOvershoot
            trkLoopADvidUndershoot.Value = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkLoopAundershoot
            trkLoopBDvidOvershoot.Value = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkloopBOvershoot
            trkLoopBDvidUndershoot.Value = GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).trkloopBundershoot
        End If

        ' Only pages currently in tbcTopLevel are walked, so a removed Loop B tab is skipped. Only
        ' each page's direct child controls are passed to the RefreshForm(Control) overload.
        For Each tab As TabPage In tbcTopLevel.TabPages
            For Each ctrl As Control In tab.Controls
                RefreshForm(ctrl)
            Next
        Next

    End Sub

End Class
