' Drives the Loop B tab. Event handlers respond to edits of the PID index controls, the phase
' count, the scaling option and the output-filter model. They recompute the derived read-only
' boxes (N-phase indices, total capacitance, effective ESR, reduced single-phase gains, startup
' rate), redraw the Bode chart and add an asterisk to the Write button. Every handler does
' nothing, or only refreshes its own boxes, while FormLoaded is False. Register-based helpers read
' the image for SelectedGroupIndex and SelectedDeviceIndex through GetRegisterValue. Kp and Kd are
' stored raised by a phase/scale term, while Kfp1, Kfp2 and KpAvp are stored lowered by it, and
' UpdateLoopBPidNph undoes both shifts.
Imports System.Timers
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Numerics
Partial Public Class TahoeFeedbackLoop
    Inherits System.Windows.Forms.Form

#Region "LOOP B EVENTS"
    ''' <summary>
    ''' Copies the recommended single-phase indices into the Loop B index controls, shifting each by
    ''' the term for the selected phase count and scaling option. The N-phase boxes filled by
    ''' UpdateLoopBPidNph then show the recommendations again.
    ''' </summary>
    Private Sub btnLoopBCopyToPID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoopBCopyToPID.Click
        Dim kFactor As Integer
        ' The combo's zero-based index plus one is the phase count given to the scaling functions;
        ' scaleIndex is the scaling combo index as it stands.
        Dim phaseIndex As Integer = cboLoopBSelectedPhase.SelectedIndex + 1
        Dim scaleIndex As Integer = cboLoopBPidScaling.SelectedIndex
        Try
            ' Every box is converted before any gain is set, so on a failure no gain changes and
            ' the user is told.
            Dim recKp As Integer = CInt(txtLoopBRecKp.Text)
            Dim recKi As Integer = CInt(txtLoopBRecKi.Text)
            Dim recKd As Integer = CInt(txtLoopBRecKd.Text)
            Dim recKfp1 As Integer = CInt(txtLoopBRecKfp1.Text)
            Dim recKfp2 As Integer = CInt(txtLoopBRecKfp2.Text)
            Dim recKpAVP As Integer = CInt(txtLoopBRecKpAVP.Text)
            ' Kp and Kd are raised by the scaling term. For example, if CalculateSF_SQRTN returned
            ' 3, a recommended Kp of 10 would be stored as 13, and UpdateLoopBPidNph would show 13
            ' - 3 = 10. Kd uses CalculateSF_N instead, and Ki is not shifted.
            SetValue(Me.nudLoopBIndexKp, recKp + CalculateSF_SQRTN(scaleIndex, phaseIndex))
            SetValue(Me.nudLoopBIndexKi, recKi)
            SetValue(Me.nudLoopBIndexKd, recKd + CalculateSF_N(scaleIndex, phaseIndex))
            ' The feed-forward pole indices and the AVP gain move the other way, down by the
            ' square-root term, matching the plus sign UpdateLoopBPidNph applies to them.
            SetValue(Me.nudLoopBIndexKfp1, recKfp1 - CalculateSF_SQRTN(scaleIndex, phaseIndex))
            SetValue(Me.nudLoopBIndexKfp2, recKfp2 - CalculateSF_SQRTN(scaleIndex, phaseIndex))
            SetValue(Me.nudLoopBIndexKpAvp, recKpAVP - CalculateSF_SQRTN(scaleIndex, phaseIndex))
        Catch ex As Exception
            MessageBox.Show("A recommended value is empty or not a number. No gains were changed.", "Feedback Loop", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try


    End Sub
    Private Sub cboLoopBPlotType_SelectedIndexChanged(ByVal sender As System.Object, _
                                                      ByVal e As System.EventArgs) Handles cboLoopBPlotType.SelectedIndexChanged
        ' Nothing happens while FormLoaded is False, so changes made before that flag is set do
        ' not redraw the chart.
        If FormLoaded = False Then Exit Sub
        RedrawLoopBBodeplot()
    End Sub

    Private Sub cboLoopBSelectedPhase_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopBSelectedPhase.SelectedIndexChanged
        If FormLoaded = False Then Exit Sub
        UpdateLoopBPidNph()
        RedrawLoopBBodeplot()
        ' The selected phase count is compared with LP1_NPH_MAX from the register image. The
        ' derived values and plot are updated first even when the selection is too high, so the
        ' error icon only warns; passing "" clears it.
        Dim maxPhase As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX)
        If Me.cboLoopBSelectedPhase.SelectedIndex + 1 > maxPhase Then
            SetError(cboLoopBSelectedPhase, "Highest selectable phase is " & maxPhase)
        Else
            SetError(cboLoopBSelectedPhase, "")
        End If
    End Sub
    ''' <summary>
    ''' Shared handler for the scaling combo and the six index controls.
    ''' </summary>
    Private Sub LoopBPid_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        cboLoopBPidScaling.SelectedIndexChanged, _
   nudLoopBIndexKp.ValueChanged, _
   nudLoopBIndexKd.ValueChanged, _
   nudLoopBIndexKi.ValueChanged, _
    nudLoopBIndexKfp1.ValueChanged, _
    nudLoopBIndexKfp2.ValueChanged, _
    nudLoopBIndexKpAvp.ValueChanged

        If FormLoaded = False Then Exit Sub
        ' Only a sender whose exact type is NumericUpDown is range-checked; the scaling combo goes
        ' straight to the recalculation. The Is comparison on GetType does not match derived
        ' types.
        If sender.GetType() Is GetType(NumericUpDown) Then
            Dim numBox As NumericUpDown = CType(sender, NumericUpDown)
            ' Limits come from the RegisterClass mapped to the control's name in
            ' ControlDictionary. An out-of-range value is flagged but kept in the control.
            Dim AddressClass As RegisterClass = ControlDictionary(numBox.Name)

            If Convert.ToSingle(numBox.Value) < AddressClass.Min Or Convert.ToSingle(numBox.Value) > AddressClass.Max Then
                SetError(numBox, "Invalid value. The valid range is from " & AddressClass.Min & " to " & AddressClass.Max & ".")
            Else
                SetError(numBox, "")
            End If
        End If
        UpdateLoopBPidNph()
        RedrawLoopBBodeplot()
        ' The asterisk marks edits not yet written to the device.
        btnWrite.Text = "Write to device*"
    End Sub
    Private Sub nudLoopBPidReduction_ValueChanged(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) Handles nudLoopBPIDReduction.ValueChanged
        If FormLoaded = False Then Exit Sub
        ' UpdateLoopBPidReduction works from register values, not from the on-screen index
        ' controls.
        UpdateLoopBPidReduction()
        btnWrite.Text = "Write to device*"
    End Sub
    Private Sub chkLoopBVinScaleEnable_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoopBVinScaleEnable.CheckedChanged
        If FormLoaded = False Then Exit Sub

        ' Only marks pending changes; the checkbox feeds no calculation here.
        btnWrite.Text = "Write to device*"
    End Sub

#End Region

#Region "LOOP B HELPER"
    ''' <summary>
    ''' Recomputes the capacitor-bank totals and enables or disables each bank's inputs. The
    ''' inductor controls are listed only so that their changes trigger the redraw.
    ''' </summary>
    Private Sub LoopBModel_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopBBank1C.ValueChanged, _
     nudLoopBBank1Rc.ValueChanged, _
     nudLoopBBank1Ncap.ValueChanged, _
     nudLoopBBank2C.ValueChanged, _
     nudLoopBBank2Rc.ValueChanged, _
     nudLoopBBank2Ncap.ValueChanged, _
     nudLoopBBank3C.ValueChanged, _
     nudLoopBBank3Rc.ValueChanged, _
     nudLoopBBank3Ncap.ValueChanged, _
     nudLoopBBank4C.ValueChanged, _
     nudLoopBBank4RC.ValueChanged, _
     nudLoopBBank4Ncap.ValueChanged, _
     nudLoopBL2.ValueChanged, _
     nudLoopBRL2.ValueChanged, _
     nudLoopBLbuck.ValueChanged, _
     nudLoopBLbuckDCR.ValueChanged
        ' Total capacitance is the sum of per-cap C times cap count. For example, banks of 4 × 22
        ' and 2 × 100 give 288, in whatever unit the C boxes use.
        txtLoopBCtotal.Text = ((nudLoopBBank1C.Value * nudLoopBBank1Ncap.Value) + _
         (nudLoopBBank2C.Value * nudLoopBBank2Ncap.Value) + _
         (nudLoopBBank3C.Value * nudLoopBBank3Ncap.Value) + _
         (nudLoopBBank4C.Value * nudLoopBBank4Ncap.Value)).ToString()

        ' A bank with zero caps has its C and Rc boxes disabled but their values kept. With a
        ' count of zero it adds nothing to either total.
        If nudLoopBBank1Ncap.Value = 0 Then
            nudLoopBBank1C.Enabled = False
            nudLoopBBank1Rc.Enabled = False
        Else
            nudLoopBBank1C.Enabled = True
            nudLoopBBank1Rc.Enabled = True
        End If

        If nudLoopBBank2Ncap.Value = 0 Then
            nudLoopBBank2C.Enabled = False
            nudLoopBBank2Rc.Enabled = False
        Else
            nudLoopBBank2C.Enabled = True
            nudLoopBBank2Rc.Enabled = True
        End If

        If nudLoopBBank3Ncap.Value = 0 Then
            nudLoopBBank3C.Enabled = False
            nudLoopBBank3Rc.Enabled = False
        Else
            nudLoopBBank3C.Enabled = True
            nudLoopBBank3Rc.Enabled = True
        End If

        If nudLoopBBank4Ncap.Value = 0 Then
            nudLoopBBank4C.Enabled = False
            nudLoopBBank4RC.Enabled = False
        Else
            nudLoopBBank4C.Enabled = True
            nudLoopBBank4RC.Enabled = True
        End If
        Dim bank1esr As Single
        Dim bank2esr As Single
        Dim bank3esr As Single
        Dim bank4esr As Single
        ' Each bank's conductance is Ncap / Rc, for Ncap equal caps in parallel. An Rc of zero is
        ' treated as contributing nothing, which also avoids a divide by zero.
        If nudLoopBBank1Rc.Value = 0 Then
            bank1esr = 0
        Else
            bank1esr = nudLoopBBank1Ncap.Value / nudLoopBBank1Rc.Value
        End If

        If nudLoopBBank2Rc.Value = 0 Then
            bank2esr = 0
        Else
            bank2esr = nudLoopBBank2Ncap.Value / nudLoopBBank2Rc.Value
        End If

        If nudLoopBBank3Rc.Value = 0 Then
            bank3esr = 0
        Else
            bank3esr = nudLoopBBank3Ncap.Value / nudLoopBBank3Rc.Value
        End If

        If nudLoopBBank4RC.Value = 0 Then
            bank4esr = 0
        Else
            bank4esr = nudLoopBBank4Ncap.Value / nudLoopBBank4RC.Value
        End If

        ' Effective ESR is the reciprocal of the summed conductance. For example, 4 caps of 2 give
        ' 2 and 2 caps of 1 give 2, a total of 4 and an ESR of 0.250; if every bank contributes
        ' zero, "0" is shown.
        Dim totalG As Single = bank1esr + bank2esr + bank3esr + bank4esr
        If totalG = 0 Then
            txtLoopBESReff.Text = "0"
        Else
            txtLoopBESReff.Text = Format(1 / totalG, "0.000")
        End If

        ' The totals above refresh even before FormLoaded; only the redraw and the dirty marker
        ' are guarded.
        If FormLoaded = False Then Exit Sub
        RedrawLoopBBodeplot()
        btnWrite.Text = "Write to device*"
    End Sub
    ''' <summary>
    ''' Sets the index control limits and shows the N-phase indices from the current control values
    ''' and the selected phase count and scaling.
    ''' </summary>
    Private Sub UpdateLoopBPidNph()
        Dim nph As Integer
        nph = cboLoopBSelectedPhase.SelectedIndex + 1
        Dim ScaleFactor As Integer
        Dim SFIndex As Integer = cboLoopBPidScaling.SelectedIndex
        ' The limits keep the displayed values in range: displayed Kp and Kd stay at least 1, Kfp1
        ' and Kfp2 at most 55, and KpAvp at most 63. Moving Minimum above a control's Value, or
        ' Maximum below it, pulls Value to the new limit, which raises that control's
        ' ValueChanged.
        nudLoopBIndexKp.Minimum = 1 + CalculateSF_SQRTN(SFIndex, nph)
        nudLoopBIndexKd.Minimum = 1 + CalculateSF_N(SFIndex, nph)
        nudLoopBIndexKfp1.Maximum = 55 - CalculateSF_SQRTN(SFIndex, nph)
        nudLoopBIndexKfp2.Maximum = 55 - CalculateSF_SQRTN(SFIndex, nph)
        nudLoopBIndexKpAvp.Maximum = 63 - CalculateSF_SQRTN(SFIndex, nph)
        Dim npKp As Integer = nudLoopBIndexKp.Value
        Dim npKI As Integer = nudLoopBIndexKi.Value
        Dim npKd As Integer = nudLoopBIndexKd.Value
        Dim npKfp1 As Integer = nudLoopBIndexKfp1.Value
        Dim npKfp2 As Integer = nudLoopBIndexKfp2.Value
        Dim npKpAVP As Integer = nudLoopBIndexKpAvp.Value


        ' Reverses the shifts applied by the copy button and ConvertLoopBPZtoPID, giving back the
        ' unshifted indices.
        Me.txtLoopBNphKp.Text = (npKp - CalculateSF_SQRTN(SFIndex, nph)).ToString()
        Me.txtLoopBNphKi.Text = npKI.ToString()
        Me.txtLoopBNphKd.Text = (npKd - CalculateSF_N(SFIndex, nph)).ToString()
        Me.txtLoopBNphKfp1.Text = (npKfp1 + CalculateSF_SQRTN(SFIndex, nph)).ToString()
        Me.txtLoopBNphKfp2.Text = (npKfp2 + CalculateSF_SQRTN(SFIndex, nph)).ToString()
        Me.txtLoopBNphKpAVP.Text = (npKpAVP + CalculateSF_SQRTN(SFIndex, nph)).ToString()
    End Sub
    ''' <summary>
    ''' Unlike UpdateLoopBPidNph, takes the phase count and scale index from registers LP1_NPH_MAX
    ''' and LP1_PID_NPH_SCALE_STRENGTH. The scale register value is used as the same index the
    ''' scaling combo supplies.
    ''' </summary>
    Private Sub UpdateLoopBPidReduction()
        Dim nph As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX)
        Dim SFIndex As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_PID_NPH_SCALE_STRENGTH)
        Dim regKp As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_KP_INDEX_1PH)
        Dim regKI As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_KI_INDEX_1PH)
        Dim regKd As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_KD_INDEX_1PH)
        ' Removing the scaling term from the stored Kp and Kd registers gives the single-phase
        ' indices; Ki is used as stored.
        Dim singlePhKp As Integer = (regKp - CalculateSF_SQRTN(SFIndex, nph))
        Dim singlePhKd As Integer = (regKd - CalculateSF_N(SFIndex, nph))
        Me.txtLoopBSsMaxPhKp.Text = singlePhKp.ToString()
        Me.txtLoopBSsMaxPhKi.Text = regKI.ToString()
        Me.txtLoopBSsMaxPhKd.Text = singlePhKd.ToString()
        ' Each actual value is the single-phase value minus the reduction count; for example, Kp
        ' 10 with a reduction of 3 shows 7. There is no floor, so results can go negative.
        Me.txtLoopBSsActualKp.Text = (singlePhKp - nudLoopBPIDReduction.Value).ToString()
        Me.txtLoopBSsActualKi.Text = (regKI - nudLoopBPIDReduction.Value).ToString()
        Me.txtLoopBSsActualKd.Text = (singlePhKd - nudLoopBPIDReduction.Value).ToString()

    End Sub
    ''' <summary>
    ''' Fills the startup-rate box from four slew-rate registers.
    ''' </summary>
    Private Sub UpdateLoopBStartupSlewRate()
        Dim dvid As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_DVID_SR_FAST)
        Dim slewRate As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_SS_RATE)
        Dim slewRateSlow As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_SR_SLOW_SEL_OTP)
        Dim slewRateSlowSelect As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_SS_SR_SLOW_SEL)
        ' When LP1_SS_RATE is zero, the rate comes from the fast DVID rate divided by 2, 4 or 8
        ' for slow-select 0 to 2, and by 16 for any other value. For example, DVID 10 with select
        ' 1 gives 2.500.
        If slewRate = 0 Then
            If slewRateSlow = 0 Then
                Me.txtLoopBStartupRate.Text = Format(dvid / 2, "0.000")
            ElseIf slewRateSlow = 1 Then
                Me.txtLoopBStartupRate.Text = Format(dvid / 4, "0.000")
            ElseIf slewRateSlow = 2 Then
                Me.txtLoopBStartupRate.Text = Format(dvid / 8, "0.000")
            Else
                Me.txtLoopBStartupRate.Text = Format(dvid / 16, "0.000")
            End If
        Else
            ' Otherwise LP1_SS_RATE is divided by 2 raised to the select value for 0 to 5, and by
            ' 64 for anything else; for example, 12 with select 3 gives 1.500. The / operator
            ' yields a floating result, so fractions survive.
            If slewRateSlowSelect = 0 Then
                Me.txtLoopBStartupRate.Text = Format(slewRate, "0.000")
            ElseIf slewRateSlowSelect = 1 Then
                Me.txtLoopBStartupRate.Text = Format(slewRate / 2, "0.000")
            ElseIf slewRateSlowSelect = 2 Then
                Me.txtLoopBStartupRate.Text = Format(slewRate / 4, "0.000")
            ElseIf slewRateSlowSelect = 3 Then
                Me.txtLoopBStartupRate.Text = Format(slewRate / 8, "0.000")
            ElseIf slewRateSlowSelect = 4 Then
                Me.txtLoopBStartupRate.Text = Format(slewRate / 16, "0.000")
            ElseIf slewRateSlowSelect = 5 Then
                Me.txtLoopBStartupRate.Text = Format(slewRate / 32, "0.000")
            Else
                Me.txtLoopBStartupRate.Text = Format(slewRate / 64, "0.000")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Turns the pole, zero, gain and AVP-bandwidth inputs into register indices through the
    ''' CalculateXxxNph helpers. It then writes them into the index controls with the same
    ''' phase/scale shifts as the copy button.
    ''' </summary>
    Private Sub ConvertLoopBPZtoPID()
        ' FREQ is the fixed rate used in every formula below; the pole and zero boxes are
        ' multiplied by 1000 before use.
        Dim FREQ As Integer = 50000000
        Dim P1value As Integer = nudLoopBP1.Value * 1000
        Dim P2value As Integer = nudLoopBP2.Value * 1000
        Dim F1value As Single = nudLoopBZ1.Value * 1000
        Dim F2value As Single = nudLoopBZ2.Value * 1000
        Dim kfactor As Integer
        Dim w1, w2, z1, z2, Kfp1, Kfp2, Ki, Kp, Kd, Kpavp, wavp As Single
        Dim regKfp1, regKfp2, regKpavp, regKI, regKp, regKd As Single
        Dim BW As Integer
        Dim kpindex As Integer
        Dim kdindex As Integer
        Dim Loop1GainFreq As Integer = nudLoopBGain1Hz.Value
        Dim VinNormal As Single = nudLoopBVinNormal.Value
        Dim Vramp As Single = 0.0025
        Dim phaseIndex As Integer
        Dim scaleIndex As Integer
        Dim NphKp, NphKd As Integer
        BW = Me.nudLoopBAvpBW.Value * 1000
        ' Pole coefficient w = 2πf / (FREQ + 2πf). For example, f = 100000 gives 628318.5 /
        ' 50628318.5 ≈ 0.01241, which CalculateKfpNph maps to an index.
        w1 = 2 * Math.PI * P1value / (FREQ + (2 * Math.PI * P1value))
        Dim regvalue As Integer
        regvalue = CalculateKfpNph(w1)
        regKfp1 = regvalue.ToString()
        w2 = 2 * Math.PI * P2value / (FREQ + (2 * Math.PI * P2value))
        regvalue = CalculateKfpNph(w2)
        regKfp2 = regvalue.ToString()
        ' Ki takes the gain setting, subtracts 20·log10(VinNormal / Vramp), converts that dB value
        ' to linear and multiplies by 2π/FREQ. For example, 60 with VinNormal 12 gives a ratio of
        ' 4800, or 73.62 dB; 60 - 73.62 = -13.62 dB, which is 0.2085 linear, so Ki ≈ 2.62e-8.
        Ki = (10 ^ ((Loop1GainFreq - 20 * Math.Log10(VinNormal / Vramp)) / 20)) * 2 * Math.PI / FREQ
        regvalue = CalculateKiNph(Ki)
        regKI = regvalue.ToString()
        ' Kp and Kd are computed from Ki, pole w2 and the two zero frequencies; Kd = FREQ²·Ki /
        ' (4π²·Z1·Z2).
        Kp = (((F1value * FREQ * Ki * w2) + (F2value * FREQ * Ki * w2) - (2 * Math.PI * F1value * F2value * Ki) + (2 * Math.PI * F1value * F2value * Ki * w2)) / (2 * Math.PI * F1value * F2value * w2))
        regvalue = CalculateKpNph(Kp)
        regKp = regvalue.ToString()
        Kd = (FREQ ^ 2 * Ki) / (4 * Math.PI * Math.PI * F1value * F2value)
        regvalue = CalculateKdNph(Kd)
        regKd = regvalue.ToString()
        ' The AVP bandwidth goes through the same pole formula as P1 and P2.
        wavp = (2 * Math.PI * BW) / (FREQ + (2 * Math.PI * BW))
        regvalue = CalculateKpavpNph(wavp)
        regKpavp = regvalue.ToString()
        phaseIndex = cboLoopBSelectedPhase.SelectedIndex + 1
        scaleIndex = cboLoopBPidScaling.SelectedIndex
        ' Same shifts as the copy button: Kp and Kd go up, while Kfp1, Kfp2 and KpAvp go down.
        NphKp = regKp + CalculateSF_SQRTN(scaleIndex, phaseIndex)
        SetValue(Me.nudLoopBIndexKp, NphKp)
        SetValue(Me.nudLoopBIndexKi, regKI)
        NphKd = regKd + CalculateSF_N(scaleIndex, phaseIndex)
        SetValue(Me.nudLoopBIndexKd, NphKd)
        Dim NphKfp1 As Integer = regKfp1 - CalculateSF_SQRTN(scaleIndex, phaseIndex)
        SetValue(Me.nudLoopBIndexKfp1, NphKfp1)
        Dim NphKfp2 As Integer = regKfp2 - CalculateSF_SQRTN(scaleIndex, phaseIndex)
        SetValue(Me.nudLoopBIndexKfp2, NphKfp2)
        Dim NphKpAVP As Integer = regKpavp - CalculateSF_SQRTN(scaleIndex, phaseIndex)
        SetValue(Me.nudLoopBIndexKpAvp, NphKpAVP)

    End Sub
    ''' <summary>
    ''' Rebuilds the Loop B chart and its margin boxes for the selected plot type.
    ''' </summary>
    Private Sub RedrawLoopBBodeplot()
        Dim xAxisName As String
        Dim yAxisName As String
        Dim yAxisInterval As Integer
        Try

            ' Each plot type gets fixed ranges for the primary and secondary Y axes; an index
            ' matching no case keeps the previous ranges.
            Select Case cboLoopBPlotType.SelectedIndex

                Case BODETYPE_NONE
                    chtLoopB.ChartAreas(0).AxisY.Maximum = 50
                    chtLoopB.ChartAreas(0).AxisY.Minimum = -50
                    chtLoopB.ChartAreas(0).AxisY.Interval = 10
                    chtLoopB.ChartAreas(0).AxisY2.Maximum = 200
                    chtLoopB.ChartAreas(0).AxisY2.Minimum = -200
                    chtLoopB.ChartAreas(0).AxisY2.Interval = 40
                Case BODETYPE_OUTPUTMODEL
                    chtLoopB.ChartAreas(0).AxisY.Maximum = 60
                    chtLoopB.ChartAreas(0).AxisY.Minimum = -60
                    chtLoopB.ChartAreas(0).AxisY.Interval = 10
                    chtLoopB.ChartAreas(0).AxisY2.Maximum = 360
                    chtLoopB.ChartAreas(0).AxisY2.Minimum = -360
                    chtLoopB.ChartAreas(0).AxisY2.Interval = 60
                Case BODETYPE_LOOPGAIN_AVP
                    chtLoopB.ChartAreas(0).AxisY.Maximum = 40
                    chtLoopB.ChartAreas(0).AxisY.Minimum = -40
                    chtLoopB.ChartAreas(0).AxisY.Interval = 10
                    chtLoopB.ChartAreas(0).AxisY2.Maximum = 200
                    chtLoopB.ChartAreas(0).AxisY2.Minimum = -200
                    chtLoopB.ChartAreas(0).AxisY2.Interval = 50
                Case BODETYPE_LOOPGAIN_NOAVP
                    chtLoopB.ChartAreas(0).AxisY.Maximum = 60
                    chtLoopB.ChartAreas(0).AxisY.Minimum = -60
                    chtLoopB.ChartAreas(0).AxisY.Interval = 10
                    chtLoopB.ChartAreas(0).AxisY2.Maximum = 360
                    chtLoopB.ChartAreas(0).AxisY2.Minimum = -360
                    chtLoopB.ChartAreas(0).AxisY2.Interval = 60
                Case BODETYPE_COMPENSATOR
                    chtLoopB.ChartAreas(0).AxisY.Maximum = 60
                    chtLoopB.ChartAreas(0).AxisY.Minimum = -60
                    chtLoopB.ChartAreas(0).AxisY.Interval = 10
                    chtLoopB.ChartAreas(0).AxisY2.Maximum = 360
                    chtLoopB.ChartAreas(0).AxisY2.Minimum = -360
                    chtLoopB.ChartAreas(0).AxisY2.Interval = 60
                Case BODETYPE_ZOUT_AVP
                    chtLoopB.ChartAreas(0).AxisY.Maximum = 0
                    chtLoopB.ChartAreas(0).AxisY.Minimum = -100
                    chtLoopB.ChartAreas(0).AxisY.Interval = 10
                    chtLoopB.ChartAreas(0).AxisY2.Maximum = 240
                    chtLoopB.ChartAreas(0).AxisY2.Minimum = -360
                    chtLoopB.ChartAreas(0).AxisY2.Interval = 60
                Case BODETYPE_ZOUT_NOAVP
                    chtLoopB.ChartAreas(0).AxisY.Maximum = 20
                    chtLoopB.ChartAreas(0).AxisY.Minimum = -120
                    chtLoopB.ChartAreas(0).AxisY.Interval = 20
                    chtLoopB.ChartAreas(0).AxisY2.Maximum = 20
                    chtLoopB.ChartAreas(0).AxisY2.Minimum = -120
                    chtLoopB.ChartAreas(0).AxisY2.Interval = 20
            End Select

            ' Old points are cleared before CalculateLoopBGainPhase refills the per-plot-type
            ' lists. Those lists are indexed by the plot combo's SelectedIndex, so their order
            ' must match the combo's.
            chtLoopB.Series("Gain").Points.Clear()
            chtLoopB.Series("Phase").Points.Clear()

            CalculateLoopBGainPhase()

            For fp As Integer = 0 To numOfPoints - 1
                ' Frequencies are divided by 1000 for the X axis.
                chtLoopB.Series("Gain").Points.AddXY(frequencyPoints(fp) / 1000.0F, lstLoopBGainPoints(cboLoopBPlotType.SelectedIndex)(fp))
                chtLoopB.Series("Phase").Points.AddXY(frequencyPoints(fp) / 1000.0F, lstLoopBPhasePoints(cboLoopBPlotType.SelectedIndex)(fp))
            Next

            ' Gain margin, phase margin and crossover frequency come from per-type arrays indexed
            ' the same way. The "#.00" format has no leading digit, so 0.5 shows as ".50".
            Me.txtLoopBGM.Text = Format(loopBgainMargin(cboLoopBPlotType.SelectedIndex), "#.00")
            Me.txtLoopBPM.Text = Format(loopBphaseMargin(cboLoopBPlotType.SelectedIndex), "#.00")
            Me.txtLoopBBW.Text = Format(loopBcrossFsw(cboLoopBPlotType.SelectedIndex) / 1000.0F, "#.00")


        Catch ex As Exception
            ' Any failure in the block, such as a SelectedIndex of -1 indexing the lists, blanks
            ' the three boxes; the chart is left as far as it got.
            Me.txtLoopBGM.Text = ""
            Me.txtLoopBPM.Text = ""
            Me.txtLoopBBW.Text = ""
        End Try
    End Sub
#End Region

   
End Class
