' Event handlers and helpers for the feedback-loop tab, covering two loops. Loop A turns switching
' frequency, phase count, double-pole frequency, input voltage and 1 Hz gain into recommended
' per-N-phase coefficients. Loop B turns pole and zero entries into indexed PID and filter-pole
' settings, shows their per-N-phase equivalents and redraws a Bode chart. Coefficients come from
' mapping a frequency f to 2πf/(VDD18+2πf) or from deriving Ki from the 1 Hz gain, then passing
' the result to the CalculateK*Nph helpers. An index and its per-N-phase value differ by a phase
' scaling offset: for Kp and Kd it is added going to the index, and for the filter poles and KpAVP
' it is subtracted, and the conversions in both directions use this same sign pattern.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class SequoiaFeedbackLoop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the Loop A recommendation boxes from the entries. Nothing is written to the gain
    ''' controls; btnLoopBCopyToPID_Click shows the step that turns recommendations into indexes for
    ''' Loop B.
    ''' </summary>
    Private Sub btnLoopARecCalculate_Click(sender As System.Object, e As System.EventArgs) Handles btnLoopARecCalculate.Click
        Dim VDD18 As Integer = 50000000
        ' The box holds kHz, so 500 becomes 500000 here.
        Dim fsw As Integer = CInt(Me.txtLoopAFsw.Text) * 1000
        Dim numOfPhase As Integer = Me.cboLoopASelectedPhase.SelectedIndex + 1
        ' With fsw = 500000 and two phases, zeroPhase is 166666.7 and KphasePerPhase is 333333.3.
        Dim zeroPhase As Single = fsw / 3
        Dim KphasePerPhase As Single = (fsw * numOfPhase) / 3
        Dim Fp1 As Single = (2 * Math.PI * KphasePerPhase) / (VDD18 + 2 * Math.PI * KphasePerPhase)
        ' Each pole uses the mapping 2πf/(VDD18+2πf), which gives a value between 0 and 1 for any
        ' positive f. For f = 166666.7 this is 1047197.6 / 51047197.6, about 0.0205.
        Dim Fp2 As Single = (2 * Math.PI * zeroPhase) / (VDD18 + 2 * Math.PI * zeroPhase)
        Dim fpZ1 As Single = CSng(Me.txtLoopADoublePole.Text) * 1000
        ' A double pole entered as 40 kHz gives fpZ1 = 40000, fpZ2 = 20000 and fpZ1_AVP = 80000.
        Dim fpZ2 As Single = fpZ1 / 2
        Dim fpZ1_AVP As Single = 2 * fpZ1
        Dim fpz2_AVP As Single = 2 * fpZ1
        Dim Vin As Single = CSng(Me.nudLoopAVinNormal.Value)
        Dim GainAt1Hz As Integer = CInt(Me.nudLoopAGain1Hz.Value)
        Dim Res As Single = 0.0025 '2.5ms
        Dim Kp, Ki, BW_mag, BW_ang, Kd, BWAVP_mag, BWAVP_ang As Single
        Dim Kp_nph, Ki_nph, Kfp1_nph, Kfp2_nph, Kd_nph, Kpavp_nph As Integer


        Kfp1_nph = CalculateKfpNph(Fp1)
        Me.txtLoopARecKfp1.Text = Kfp1_nph.ToString

        Kfp2_nph = CalculateKfpNph(Fp2)
        Me.txtLoopARecKfp2.Text = Kfp2_nph.ToString

        ' Converts the 1 Hz gain in dB to a linear integrator gain. The plant gain
        ' 20·log10(Vin/Res) is removed first, then the result is scaled by 2π/VDD18. For Vin = 12
        ' the plant term is about 73.6 dB, so a 100 dB target gives 10^1.319 ≈ 20.8, and Ki ≈
        ' 2.6e-6.
        Ki = ((10 ^ ((GainAt1Hz - 20 * Math.Log10(Vin / Res)) / 20)) * 2 * Math.PI) / VDD18
        Me.txtLoopARecKi.Text = CalculateKiNph(Ki)
        ' Kp is solved from the zero pair fpZ2 and fpZ1_AVP, using the mapped pole Fp2 and the Ki
        ' above. Ki must therefore be computed first, and Fp2 must still hold the zeroPhase pole
        ' at this point.
        Kp = ((fpZ2 * VDD18 * Ki * Fp2) + (fpZ1_AVP * VDD18 * Ki * Fp2) - (2 * Math.PI * fpZ2 * fpZ1_AVP * Ki) + (2 * Math.PI * fpZ2 * fpZ1_AVP * Ki * Fp2)) / (2 * Math.PI * fpZ2 * fpZ1_AVP * Fp2)
        Kp_nph = CalculateKpNph(Kp)
        Me.txtLoopARecKp.Text = Kp_nph.ToString
        ' The derivative term is taken from Ki and the product of the two zero frequencies, scaled
        ' by VDD18²/(4π²).
        BW_ang = VDD18 ^ 2 * Ki / (2 * Math.PI * 2 * Math.PI * fpZ2 * fpZ1_AVP)
        Kd_nph = CalculateKdNph(BW_ang)
        Me.txtLoopARecKd.Text = Kd_nph.ToString

        ' Fp2 is reused here for the AVP pole. This is why the overwrite comes after the Kp and Kd
        ' steps, which need the earlier value.
        Fp2 = (2 * Math.PI * fpz2_AVP) / (VDD18 + 2 * Math.PI * fpz2_AVP)
        Kpavp_nph = CalculateKpavpNph(Fp2)
        Me.txtLoopARecKpAVP.Text = Kpavp_nph.ToString

    End Sub

    Private Sub btnLoopBPolesToPID_Click(sender As System.Object, e As System.EventArgs) Handles btnLoopBPolesToPID.Click
        ConvertLoopBPZtoPID()
        RedrawLoopBBodeplot()
    End Sub

    Private Sub btnLoopBCopyToPID_Click(sender As System.Object, e As System.EventArgs) Handles btnLoopBCopyToPID.Click
        ' SelectedIndex is zero-based, so index 0 means one phase. The same +1 appears in every
        ' handler that reads the phase count.
        Dim numOfPhase As Integer = Me.cboLoopBSelectedPhase.SelectedIndex + 1
        Dim pidSS As Integer = cboLoopBPidScaling.SelectedIndex

        Try
            ' Every box is converted before any gain is set, so on a failure no gain changes and
            ' the user is told.
            Dim recKp As Integer = CInt(Me.txtLoopBRecKp.Text)
            Dim recKi As Integer = CInt(Me.txtLoopBRecKi.Text)
            Dim recKd As Integer = CInt(Me.txtLoopBRecKd.Text)
            Dim recKfp1 As Integer = CInt(Me.txtLoopBRecKfp1.Text)
            Dim recKfp2 As Integer = CInt(Me.txtLoopBRecKfp2.Text)
            Dim recKpAVP As Integer = CInt(Me.txtLoopBRecKpAVP.Text)
            ' Kp is shifted up by the square-root phase offset and Kd by the linear one. The
            ' filter poles and KpAVP are shifted down. UpdateLoopBPidNph undoes exactly these
            ' shifts.
            SetValue(nudLoopBIndexKp, recKp + CalculateSF_SQRTN(pidSS, numOfPhase))
            SetValue(nudLoopBIndexKi, recKi)
            SetValue(nudLoopBIndexKd, recKd + CalculateSF_N(pidSS, numOfPhase))
            SetValue(nudLoopBIndexKfp1, recKfp1 - CalculateSF_SQRTN(pidSS, numOfPhase))
            SetValue(nudLoopBIndexKfp2, recKfp2 - CalculateSF_SQRTN(pidSS, numOfPhase))
            SetValue(nudLoopBIndexKpAvp, recKpAVP - CalculateSF_SQRTN(pidSS, numOfPhase))
        Catch ex As Exception
            MessageBox.Show("A recommended value is empty or not a number. No gains were changed.", "Feedback Loop", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub


    Private Sub cboLoopBPlotType_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboLoopBPlotType.SelectedIndexChanged
        ' Before FormLoaded is set, the handler does nothing, so changing the selection while the
        ' form loads does not redraw.
        If Not FormLoaded Then Return
        RedrawLoopBBodeplot()
    End Sub

    Private Sub cboLoopBSelectedPhase_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLoopBSelectedPhase.SelectedIndexChanged
        Dim max_NoOfPhases As Integer
        Dim current_NoOfPhases As Integer

        If Not FormLoaded Then Return
        ' The per-phase views and the chart are refreshed before the range check. An out-of-range
        ' phase count is still shown, only flagged.
        UpdateLoopBPidNph()
        RedrawLoopBBodeplot()

        ' If this value is 4 and the user selects the sixth entry (6 phases), the parent control
        ' shows "Highest selectable phase is 4". Picking a valid count clears the message with an
        ' empty string.
        max_NoOfPhases = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)
        current_NoOfPhases = Me.cboLoopBSelectedPhase.SelectedIndex + 1
        If current_NoOfPhases > max_NoOfPhases Then
            SetError(cboLoopBSelectedPhase.Parent, "Highest selectable phase is " & max_NoOfPhases)
        Else
            SetError(cboLoopBSelectedPhase.Parent, "")
        End If

    End Sub

    Private Sub LoopBPid_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopBIndexKd.ValueChanged, nudLoopBIndexKfp1.ValueChanged, _
        nudLoopBIndexKfp2.ValueChanged, nudLoopBIndexKp.ValueChanged, nudLoopBIndexKi.ValueChanged, nudLoopBIndexKpAvp.ValueChanged, cboLoopBPidScaling.SelectedIndexChanged
        ' This method validates the new value. It first checks that the value is valid,
        ' then checks if it is in the min-max range

        If Not FormLoaded Then Exit Sub

        ' The scaling combo box also raises this handler. Only NumericUpDown senders are
        ' range-checked, against the Min and Max of the register found by control name in
        ' ControlDictionary. The combo box still refreshes the per-phase views and the chart.
        If sender.GetType Is GetType(NumericUpDown) Then
            Dim current As NumericUpDown = CType(sender, NumericUpDown)
            Dim reg As RegisterClass = Me.ControlDictionary.Item(current.Name)
            If CSng(current.Value) < reg.Min Or CSng(current.Value) > reg.Max Then
                SetError(current, "Invalid value. The valid range is from " & reg.Min & " to " & reg.Max & ".")
            Else
                SetError(current, "")
            End If
        End If

        Me.UpdateLoopBPidNph()
        RedrawLoopBBodeplot()
        ' The asterisk in the caption marks settings changed since the last write to the device.
        Me.btnWrite.Text = "Write to device*"

    End Sub

    Private Sub nudLoopBPidReduction_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopBPIDReduction.ValueChanged
        If Not FormLoaded Then Exit Sub
        UpdateLoopBPidReduction()
        Me.btnWrite.Text = "Write to device*"
    End Sub

    Private Sub chkLoopBVinScaleEnable_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkLoopBVinScaleEnable.CheckedChanged
        If Not FormLoaded Then Exit Sub
        Me.btnWrite.Text = "Write to device*"
    End Sub

    Private Sub LoopBModel_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopBRL2.ValueChanged, nudLoopBL2.ValueChanged, nudLoopBLbuckDCR.ValueChanged, nudLoopBLbuck.ValueChanged, nudLoopBBank1C.ValueChanged, _
        nudLoopBBank1Ncap.ValueChanged, nudLoopBBank1Rc.ValueChanged, nudLoopBBank2C.ValueChanged, nudLoopBBank2Ncap.ValueChanged, nudLoopBBank2Rc.ValueChanged, _
        nudLoopBBank3C.ValueChanged, nudLoopBBank3Ncap.ValueChanged, nudLoopBBank3Rc.ValueChanged, nudLoopBBank4C.ValueChanged, nudLoopBBank4Ncap.ValueChanged, _
        nudLoopBBank4RC.ValueChanged
        Dim Ctotal As Decimal
        ' Total capacitance is the sum over the four banks of per-capacitor C times count. A bank
        ' with Ncap = 0 adds nothing, whatever its C.
        Ctotal = nudLoopBBank1C.Value * nudLoopBBank1Ncap.Value + nudLoopBBank2C.Value * nudLoopBBank2Ncap.Value + _
        nudLoopBBank3C.Value * nudLoopBBank3Ncap.Value + nudLoopBBank4C.Value * nudLoopBBank4Ncap.Value
        Me.txtLoopBCtotal.Text = Ctotal.ToString
        ' A bank with no capacitors has its C and Rc boxes disabled, because their values would
        ' not affect either total.
        If (nudLoopBBank1Ncap.Value = 0) Then
            nudLoopBBank1C.Enabled = False
            nudLoopBBank1Rc.Enabled = False
        Else
            nudLoopBBank1C.Enabled = True
            nudLoopBBank1Rc.Enabled = True
        End If
        If (nudLoopBBank2Ncap.Value = 0) Then
            nudLoopBBank2C.Enabled = False
            nudLoopBBank2Rc.Enabled = False
        Else
            nudLoopBBank2C.Enabled = True
            nudLoopBBank2Rc.Enabled = True
        End If
        If (nudLoopBBank3Ncap.Value = 0) Then
            nudLoopBBank3C.Enabled = False
            nudLoopBBank3Rc.Enabled = False
        Else
            nudLoopBBank3C.Enabled = True
            nudLoopBBank3Rc.Enabled = True
        End If
        If (nudLoopBBank4Ncap.Value = 0) Then
            nudLoopBBank4C.Enabled = False
            nudLoopBBank4RC.Enabled = False
        Else
            nudLoopBBank4C.Enabled = True
            nudLoopBBank4RC.Enabled = True
        End If
        Dim w1, w2, w3, w4, Geff As Single
        ' Each bank of Ncap equal capacitors with per-capacitor ESR Rc acts as a conductance of
        ' Ncap/Rc. A bank with Rc = 0 is skipped, to avoid dividing by zero, and adds no
        ' conductance.
        If nudLoopBBank1Rc.Value = 0 Then
            w1 = 0
        Else
            w1 = nudLoopBBank1Ncap.Value / nudLoopBBank1Rc.Value
        End If
        If nudLoopBBank2Rc.Value = 0 Then
            w2 = 0
        Else
            w2 = nudLoopBBank2Ncap.Value / nudLoopBBank2Rc.Value
        End If
        If nudLoopBBank3Rc.Value = 0 Then
            w3 = 0
        Else
            w3 = nudLoopBBank3Ncap.Value / nudLoopBBank3Rc.Value
        End If
        If nudLoopBBank4RC.Value = 0 Then
            w4 = 0
        Else
            w4 = nudLoopBBank4Ncap.Value / nudLoopBBank4RC.Value
        End If
        ' The banks are in parallel, so effective ESR is 1 over the summed conductance. Bank 1
        ' with Ncap 4 and Rc 2 plus bank 2 with Ncap 2 and Rc 1 gives Geff = 4, shown as 0.250.
        Geff = w1 + w2 + w3 + w4
        If Geff = 0 Then
            Me.txtLoopBESReff.Text = "0"
        Else
            Me.txtLoopBESReff.Text = Format(1 / Geff, "0.000")
        End If
        ' update model
        If FormLoaded Then
            RedrawLoopBBodeplot()
            Me.btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub UpdateLoopBPidNph()
        Dim numOfPhase As Integer = Me.cboLoopBSelectedPhase.SelectedIndex + 1
        Dim pidSS As Integer = cboLoopBPidScaling.SelectedIndex
        Dim Kp, Ki, Kd, Kfp1, Kfp2, Kpavp As Integer
        ' The limits move with the phase offset, so the per-N-phase value shown below stays at 1
        ' or more for Kp and Kd, at most 55 for the filter poles and at most 127 for KpAVP. With
        ' an offset of 3, Kp's minimum becomes 4 and Kfp1's maximum becomes 52. If a new limit
        ' passes the current value, the NumericUpDown moves the value and raises ValueChanged,
        ' which runs LoopBPid_ValueChanged and therefore this method again.
        Me.nudLoopBIndexKp.Minimum = 1 + CalculateSF_SQRTN(pidSS, numOfPhase)
        Me.nudLoopBIndexKd.Minimum = 1 + CalculateSF_N(pidSS, numOfPhase)
        Me.nudLoopBIndexKfp1.Maximum = 55 - CalculateSF_SQRTN(pidSS, numOfPhase)
        Me.nudLoopBIndexKfp2.Maximum = 55 - CalculateSF_SQRTN(pidSS, numOfPhase)
        Me.nudLoopBIndexKpAvp.Maximum = 127 - CalculateSF_SQRTN(pidSS, numOfPhase)

        Kp = nudLoopBIndexKp.Value
        Ki = nudLoopBIndexKi.Value
        Kd = nudLoopBIndexKd.Value
        Kfp1 = nudLoopBIndexKfp1.Value
        Kfp2 = nudLoopBIndexKfp2.Value
        Kpavp = nudLoopBIndexKpAvp.Value
        ' This is the reverse of the index conversion: per-N-phase Kp is the index minus the
        ' square-root offset, Kd is the index minus the linear offset, and the filter poles and
        ' KpAVP add the offset back.
        Me.txtLoopBNphKp.Text = (Kp - CalculateSF_SQRTN(pidSS, numOfPhase)).ToString
        Me.txtLoopBNphKi.Text = Ki.ToString
        Me.txtLoopBNphKd.Text = (Kd - CalculateSF_N(pidSS, numOfPhase)).ToString
        Me.txtLoopBNphKfp1.Text = (Kfp1 + CalculateSF_SQRTN(pidSS, numOfPhase)).ToString
        Me.txtLoopBNphKfp2.Text = (Kfp2 + CalculateSF_SQRTN(pidSS, numOfPhase)).ToString
        Me.txtLoopBNphKpAVP.Text = (Kpavp + CalculateSF_SQRTN(pidSS, numOfPhase)).ToString
    End Sub

    Private Sub UpdateLoopBPidReduction()
        ' Calculate the value of PID coefficients for the max phase and the actual phase taking
        ' into account the PID reduction value.
        Dim nphMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)
        Dim pidSS As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PID_NPH_SCALE_STRENGTH)
        Dim Kp1ph As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_KP_INDEX_1PH)
        Dim Ki1ph As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_KI_INDEX_1PH)
        Dim Kd1ph As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_KD_INDEX_1PH)
        Dim KpNphMax As Integer = Kp1ph - CalculateSF_SQRTN(pidSS, nphMax)
        Dim KdNphMax As Integer = Kd1ph - CalculateSF_N(pidSS, nphMax)

        Me.txtLoopBSsMaxPhKp.Text = KpNphMax.ToString
        Me.txtLoopBSsMaxPhKi.Text = Ki1ph.ToString
        Me.txtLoopBSsMaxPhKd.Text = KdNphMax.ToString

        ' With Kp1ph = 20 and an offset of 3, the max-phase Kp is 17, and a reduction of 2 shows
        ' 15. Ki has no phase offset, so only the reduction is taken from it.
        Me.txtLoopBSsActualKp.Text = (New Decimal(KpNphMax) - Me.nudLoopBPIDReduction.Value).ToString
        Me.txtLoopBSsActualKi.Text = (New Decimal(Ki1ph) - Me.nudLoopBPIDReduction.Value).ToString
        Me.txtLoopBSsActualKd.Text = (New Decimal(KdNphMax) - Me.nudLoopBPIDReduction.Value).ToString

    End Sub

    Private Sub UpdateLoopBStartupSlewRate()
        Dim dvidSRFast As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_DVID_SR_FAST)
        Dim slewRate As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_SS_RATE)
        Dim srSlowOtp As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_SR_SLOW_SEL_OTP)
        Dim ssSrSlowSel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_SS_SR_SLOW_SEL)

        ' A soft-start rate of 0 means the startup rate is derived from the fast DVID rate divided
        ' by 2, 4, 8 or 16, chosen by the OTP select. Any select of 3 or more uses 16, so
        ' dvidSRFast = 10 with select 1 shows 2.50.
        If slewRate = 0 Then
            Select Case srSlowOtp
                Case 0
                    Me.txtLoopBStartupRate.Text = Format(dvidSRFast / 2, "0.00")
                Case 1
                    Me.txtLoopBStartupRate.Text = Format(dvidSRFast / 4, "0.00")
                Case 2
                    Me.txtLoopBStartupRate.Text = Format(dvidSRFast / 8, "0.00")
                Case Else
                    Me.txtLoopBStartupRate.Text = Format(dvidSRFast / 16, "0.00")
            End Select
        Else
            ' Otherwise the soft-start rate itself is divided by 2 to the power of the select,
            ' from 1 at 0 up to 32 at 5. Any larger select divides by 64. The / operator gives a
            ' fractional result even from Integer operands.
            Select Case ssSrSlowSel
                Case 0
                    Me.txtLoopBStartupRate.Text = Format(slewRate, "0.00")
                Case 1
                    Me.txtLoopBStartupRate.Text = Format(slewRate / 2, "0.00")
                Case 2
                    Me.txtLoopBStartupRate.Text = Format(slewRate / 4, "0.00")
                Case 3
                    Me.txtLoopBStartupRate.Text = Format(slewRate / 8, "0.00")
                Case 4
                    Me.txtLoopBStartupRate.Text = Format(slewRate / 16, "0.00")
                Case 5
                    Me.txtLoopBStartupRate.Text = Format(slewRate / 32, "0.00")
                Case Else
                    Me.txtLoopBStartupRate.Text = Format(slewRate / 64, "0.00")
            End Select
        End If
    End Sub

    Private Sub ConvertLoopBPZtoPID()
        ' This method converts complex poles into PID controller components (KP, KI, KD).
        ' It also converts real poles into filter pole coefficients (Kfp1 and Kfp2).
        Dim VDD18 As Integer = 50000000
        ' Pole and zero boxes hold kHz and are scaled to Hz here. CInt rounds the pole frequencies
        ' to whole hertz.
        Dim p1 As Integer = CInt(nudLoopBP1.Value * 1000)
        Dim p2 As Integer = CInt(nudLoopBP2.Value * 1000)
        Dim loopBZ1, loopBZ2 As Single
        Dim z1 As Single = CSng(nudLoopBZ1.Value * 1000)
        Dim z2 As Single = CSng(nudLoopBZ2.Value * 1000)
        Dim Gain1Hz As Integer = CInt(nudLoopBGain1Hz.Value)
        Dim Vin As Single = CSng(nudLoopBVinNormal.Value)
        Dim Res As Single = 0.0025 '2.5ms
        Dim Kp, Ki, BW_mag, BW_ang, Kd, BWavp_mag, BWavp_ang, BWavp_calculating As Single
        Dim Kp_nph, Ki_nph, Kfp1_nph, Kfp2_nph, Kd_nph, Kpavp_nph As Single
        Dim avpBw As Integer = nudLoopBAvpBW.Value * 1000

        ' The real poles use the same frequency mapping as Loop A, so p1 = 166667 Hz maps to about
        ' 0.0205 before CalculateKfpNph.
        loopBZ1 = (2 * Math.PI * p1) / (VDD18 + 2 * Math.PI * p1)
        Kfp1_nph = CalculateKfpNph(loopBZ1).ToString
        loopBZ2 = (2 * Math.PI * p2) / (VDD18 + 2 * Math.PI * p2)
        Kfp2_nph = CalculateKfpNph(loopBZ2).ToString
        Ki = ((10 ^ ((Gain1Hz - 20 * Math.Log10(Vin / Res)) / 20)) * 2 * Math.PI) / VDD18
        Ki_nph = CalculateKiNph(Ki).ToString
        ' Same Kp expression as in Loop A, with z1 and z2 as the zero pair and the mapped p2 pole
        ' as the filter term. It depends on Ki from the step above.
        Kp = ((z1 * VDD18 * Ki * loopBZ2) + (z2 * VDD18 * Ki * loopBZ2) - (2 * Math.PI * z1 * z2 * Ki) + (2 * Math.PI * z1 * z2 * Ki * loopBZ2)) / (2 * Math.PI * z1 * z2 * loopBZ2)
        Kp_nph = CalculateKpNph(Kp).ToString
        BW_ang = VDD18 ^ 2 * Ki / (2 * Math.PI * 2 * Math.PI * z1 * z2)
        Kd_nph = CalculateKdNph(BW_ang).ToString

        ' The AVP bandwidth goes through the same mapping as the poles before being turned into
        ' the KpAVP value.
        BWAVP_calculating = (2 * Math.PI * avpBw) / (VDD18 + 2 * Math.PI * avpBw)
        Kpavp_nph = CalculateKpavpNph(BWAVP_calculating).ToString


        ' convert Kp, Ki, Kfps to index
        Dim kp_index, ki_index, kd_index, kfp1_index, kfp2_index, kpavp_index As Integer
        Dim numOfPhase As Integer = Me.cboLoopBSelectedPhase.SelectedIndex + 1
        Dim pidSS As Integer = cboLoopBPidScaling.SelectedIndex

        ' The per-N-phase values are turned into control indexes with the same offsets and signs
        ' as btnLoopBCopyToPID_Click. Each SetValue can raise ValueChanged, which refreshes the
        ' per-phase views.
        kp_index = Kp_nph + CalculateSF_SQRTN(pidSS, numOfPhase)
        SetValue(Me.nudLoopBIndexKp, kp_index)
        SetValue(Me.nudLoopBIndexKi, Ki_nph)
        kd_index = Kd_nph + CalculateSF_N(pidSS, numOfPhase)
        SetValue(Me.nudLoopBIndexKd, kd_index)
        kfp1_index = Kfp1_nph - CalculateSF_SQRTN(pidSS, numOfPhase)
        SetValue(Me.nudLoopBIndexKfp1, kfp1_index)
        kfp2_index = Kfp2_nph - CalculateSF_SQRTN(pidSS, numOfPhase)
        SetValue(Me.nudLoopBIndexKfp2, kfp2_index)
        kpavp_index = Kpavp_nph - CalculateSF_SQRTN(pidSS, numOfPhase)
        SetValue(Me.nudLoopBIndexKpAvp, kpavp_index)

    End Sub


    Private Sub RedrawLoopBBodeplot()

        ' Set Y-axis ranges
        Try
            Dim BodeTypeIndex As Integer = cboLoopBPlotType.SelectedIndex
            ' Each plot type gets its own fixed limits for the primary and secondary Y axes. An
            ' index that matches none of the listed constants keeps the previous limits.
            If BodeTypeIndex = BODETYPE_NONE Then
                Me.chtLoopB.ChartAreas(0).AxisY.Maximum = 50
                Me.chtLoopB.ChartAreas(0).AxisY.Minimum = -50
                Me.chtLoopB.ChartAreas(0).AxisY.Interval = 10
                Me.chtLoopB.ChartAreas(0).AxisY2.Maximum = 200
                Me.chtLoopB.ChartAreas(0).AxisY2.Minimum = -200
                Me.chtLoopB.ChartAreas(0).AxisY2.Interval = 40
            ElseIf BodeTypeIndex = BODETYPE_OUTPUTMODEL Then
                Me.chtLoopB.ChartAreas(0).AxisY.Maximum = 60
                Me.chtLoopB.ChartAreas(0).AxisY.Minimum = -60
                Me.chtLoopB.ChartAreas(0).AxisY.Interval = 10
                Me.chtLoopB.ChartAreas(0).AxisY2.Maximum = 360
                Me.chtLoopB.ChartAreas(0).AxisY2.Minimum = -360
                Me.chtLoopB.ChartAreas(0).AxisY2.Interval = 60
            ElseIf BodeTypeIndex = BODETYPE_LOOPGAIN_AVP Then
                Me.chtLoopB.ChartAreas(0).AxisY.Maximum = 40
                Me.chtLoopB.ChartAreas(0).AxisY.Minimum = -40
                Me.chtLoopB.ChartAreas(0).AxisY.Interval = 10
                Me.chtLoopB.ChartAreas(0).AxisY2.Maximum = 200
                Me.chtLoopB.ChartAreas(0).AxisY2.Minimum = -200
                Me.chtLoopB.ChartAreas(0).AxisY2.Interval = 50
            ElseIf BodeTypeIndex = BODETYPE_LOOPGAIN_NOAVP Then
                Me.chtLoopB.ChartAreas(0).AxisY.Maximum = 60
                Me.chtLoopB.ChartAreas(0).AxisY.Minimum = -60
                Me.chtLoopB.ChartAreas(0).AxisY.Interval = 10
                Me.chtLoopB.ChartAreas(0).AxisY2.Maximum = 360
                Me.chtLoopB.ChartAreas(0).AxisY2.Minimum = -360
                Me.chtLoopB.ChartAreas(0).AxisY2.Interval = 60
            ElseIf BodeTypeIndex = BODETYPE_COMPENSATOR Then
                Me.chtLoopB.ChartAreas(0).AxisY.Maximum = 60
                Me.chtLoopB.ChartAreas(0).AxisY.Minimum = -60
                Me.chtLoopB.ChartAreas(0).AxisY.Interval = 10
                Me.chtLoopB.ChartAreas(0).AxisY2.Maximum = 360
                Me.chtLoopB.ChartAreas(0).AxisY2.Minimum = -360
                Me.chtLoopB.ChartAreas(0).AxisY2.Interval = 60
            ElseIf BodeTypeIndex = BODETYPE_ZOUT_AVP Then
                Me.chtLoopB.ChartAreas(0).AxisY.Maximum = 0
                Me.chtLoopB.ChartAreas(0).AxisY.Minimum = -100
                Me.chtLoopB.ChartAreas(0).AxisY.Interval = 10
                Me.chtLoopB.ChartAreas(0).AxisY2.Maximum = 240
                Me.chtLoopB.ChartAreas(0).AxisY2.Minimum = -360
                Me.chtLoopB.ChartAreas(0).AxisY2.Interval = 60
            ElseIf BodeTypeIndex = BODETYPE_ZOUT_NOAVP Then
                Me.chtLoopB.ChartAreas(0).AxisY.Maximum = 20
                Me.chtLoopB.ChartAreas(0).AxisY.Minimum = -120
                Me.chtLoopB.ChartAreas(0).AxisY.Interval = 20
                Me.chtLoopB.ChartAreas(0).AxisY2.Maximum = 20
                Me.chtLoopB.ChartAreas(0).AxisY2.Minimum = -120
                Me.chtLoopB.ChartAreas(0).AxisY2.Interval = 20
            End If
            ' reinitialize chart
            Me.chtLoopB.Series("Gain").Points.Clear()
            Me.chtLoopB.Series("Phase").Points.Clear()
            ' CalculateLoopBGainPhase must run after the old points are cleared and before the
            ' loop below. The loop reads its gain and phase lists, margins and crossover, all
            ' indexed by the selected plot type.
            CalculateLoopBGainPhase()
            For I As Integer = 0 To numOfPoints - 1
                ' X values are frequencyPoints divided by 1000, the reverse of the scaling applied
                ' to the kHz entry boxes.
                Me.chtLoopB.Series("Gain").Points.AddXY(frequencyPoints(I) / 1000, lstLoopBGainPoints(cboLoopBPlotType.SelectedIndex)(I))
                Me.chtLoopB.Series("Phase").Points.AddXY(frequencyPoints(I) / 1000, lstLoopBPhasePoints(cboLoopBPlotType.SelectedIndex)(I))
            Next
            Me.txtLoopBGM.Text = Format(loopBgainMargin(cboLoopBPlotType.SelectedIndex), "#.00")
            Me.txtLoopBPM.Text = Format(loopBphaseMargin(cboLoopBPlotType.SelectedIndex), "#.00")
            ' The crossover frequency is shown divided by 1000, like the X axis.
            Me.txtLoopBBW.Text = Format(loopBcrossFsw(cboLoopBPlotType.SelectedIndex) / 1000, "#.00")
        Catch ex As Exception
            ' upon error: reinitialize chart and clear the readings
            Me.txtLoopBGM.Text = ""
            Me.txtLoopBPM.Text = ""
            Me.txtLoopBBW.Text = ""
            For I As Integer = 0 To numOfPoints - 1
                Me.chtLoopB.Series("Gain").Points.AddXY(frequencyPoints(I) / 1000, 0)
                Me.chtLoopB.Series("Phase").Points.AddXY(frequencyPoints(I) / 1000, 0)
            Next
        End Try
    End Sub

End Class
