' Event handlers and helpers for the Loop B page of the form. Edits to the phase, PID index,
' scaling, reduction and capacitor-bank controls re-validate input and refresh the derived
' read-only text boxes. They also redraw the Bode chart and add an asterisk to the write button's
' caption. Most handlers do this work only once FormLoaded is true, so control changes made while
' the form is still loading are ignored. ConvertLoopBPZtoPID goes the other way: it turns pole,
' zero and gain entries into index values and pushes them into the same numeric controls that
' UpdateLoopBPidNph reads.
Imports System.Math

Partial Public Class SierraFeedbackLoop
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The phase count is SelectedIndex + 1, so index 0 means one phase. After refreshing the
    ''' per-phase values and the plot, the choice is checked against a value read from the device
    ''' register set.
    ''' </summary>
    Private Sub cboLoopBSelectedPhase_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboLoopBSelectedPhase.SelectedIndexChanged
        If FormLoaded Then
            UpdateLoopBPidNph()
            RedrawLoopBBodeplot()

            Dim stOTPNPHMAX As Integer
            stOTPNPHMAX = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX)

            ' For example, with the fourth entry selected (index 3, four phases) and a register
            ' limit of 3, the error "Highest selectable phase is 3" is shown. Passing an empty
            ' string to SetError clears any earlier error.
            If (cboLoopBSelectedPhase.SelectedIndex + 1) > stOTPNPHMAX Then
                SetError(cboLoopBSelectedPhase, "Highest selectable phase is " & stOTPNPHMAX)
            Else
                SetError(cboLoopBSelectedPhase, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler is shared by the six PID index spinners and the scaling combo box. Only the
    ''' spinners go through the range check, because a combo box sender fails the exact type test
    ''' below.
    ''' </summary>
    Private Sub LoopBPid_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopBIndexKp.ValueChanged, _
                                                                                               nudLoopBIndexKi.ValueChanged, _
                                                                                               nudLoopBIndexKd.ValueChanged, _
                                                                                               nudLoopBIndexKfp1.ValueChanged, _
                                                                                               nudLoopBIndexKfp2.ValueChanged, _
                                                                                               nudLoopBIndexKpAvp.ValueChanged, _
                                                                                               cboLoopBPidScaling.SelectedIndexChanged
        If FormLoaded Then
            ' GetType() Is GetType(...) is an exact type match, so a control derived from
            ' NumericUpDown would skip validation.
            If sender.GetType() Is GetType(NumericUpDown) Then
                Dim ctl As NumericUpDown
                Dim RegisterObject As RegisterClass

                ctl = DirectCast(sender, NumericUpDown)
                ' Limits come from the RegisterClass entry stored under the control's Name, not
                ' from the spinner's own Minimum and Maximum. An out-of-range value is flagged but
                ' still kept and used below.
                RegisterObject = ControlDictionary(ctl.Name)
                If Convert.ToSingle(ctl.Value) < RegisterObject.Min Or Convert.ToSingle(ctl.Value) > RegisterObject.Max Then
                    SetError(ctl, "Invalid value. The valid range is from " & RegisterObject.Min & " to " & RegisterObject.Max & ".")
                Else
                    SetError(ctl, "")
                End If
            End If

            ' The per-phase limits and text boxes are refreshed before the chart is redrawn, and
            ' this happens whether or not the value passed validation.
            UpdateLoopBPidNph()
            RedrawLoopBBodeplot()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' The reduction only affects the soft-start text boxes, so no chart redraw is needed here.
    ''' </summary>
    Private Sub nudLoopBPidReduction_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopBPIDReduction.ValueChanged
        If FormLoaded Then
            UpdateLoopBPidReduction()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Only the write-button caption changes; nothing shown on the form depends on this check box.
    ''' </summary>
    Private Sub chkLoopBVinScaleEnable_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoopBVinScaleEnable.CheckedChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, the capacitance total, the control enabling and the effective ESR
    ''' are updated even before FormLoaded is set. Only the redraw and the caption change are gated.
    ''' </summary>
    Private Sub LoopBModel_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopBBank1C.ValueChanged, _
                                                                                                nudLoopBBank1Ncap.ValueChanged, _
                                                                                                nudLoopBBank1Rc.ValueChanged, _
                                                                                                nudLoopBBank2C.ValueChanged, _
                                                                                                nudLoopBBank2Ncap.ValueChanged, _
                                                                                                nudLoopBBank2Rc.ValueChanged, _
                                                                                                nudLoopBBank3C.ValueChanged, _
                                                                                                nudLoopBBank3Ncap.ValueChanged, _
                                                                                                nudLoopBBank3Rc.ValueChanged, _
                                                                                                nudLoopBBank4C.ValueChanged, _
                                                                                                nudLoopBBank4Ncap.ValueChanged, _
                                                                                                nudLoopBBank4RC.ValueChanged, _
                                                                                                nudLoopBLbuck.ValueChanged, _
                                                                                                nudLoopBLbuckDCR.ValueChanged, _
                                                                                                nudLoopBL2.ValueChanged, _
                                                                                                nudLoopBRL2.ValueChanged
        ' Total capacitance is the sum over the four banks of per-part C times part count. For
        ' example, bank 1 with C = 22 and Ncap = 10 plus bank 2 with C = 100 and Ncap = 2 gives
        ' 220 + 200 = 420. The sum is done in Decimal and shown with no fixed format.
        txtLoopBCtotal.Text = ((nudLoopBBank1C.Value * nudLoopBBank1Ncap.Value) + _
                             (nudLoopBBank2C.Value * nudLoopBBank2Ncap.Value) + _
                             (nudLoopBBank3C.Value * nudLoopBBank3Ncap.Value) + _
                             (nudLoopBBank4C.Value * nudLoopBBank4Ncap.Value)).ToString

        ' A bank with zero parts has its C and Rc inputs disabled. Its Ncap input stays enabled so
        ' the bank can be brought back.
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

        ' Each bank of Ncap parts with per-part resistance Rc in parallel gives a conductance of
        ' Ncap / Rc. An Rc of zero is taken as zero conductance, which also avoids a Decimal
        ' divide-by-zero.
        Dim stLoopBBank1Gesr As Single 'Value of the 1/ESR for Bank 1'
        If (nudLoopBBank1Rc.Value = 0) Then stLoopBBank1Gesr = 0 Else stLoopBBank1Gesr = (nudLoopBBank1Ncap.Value / nudLoopBBank1Rc.Value)
        Dim stLoopBBank2Gesr As Single 'Value of the 1/ESR for Bank 2'
        If (nudLoopBBank2Rc.Value = 0) Then stLoopBBank2Gesr = 0 Else stLoopBBank2Gesr = (nudLoopBBank2Ncap.Value / nudLoopBBank2Rc.Value)
        Dim stLoopBBank3Gesr As Single 'Value of the 1/ESR for Bank 3'
        If (nudLoopBBank3Rc.Value = 0) Then stLoopBBank3Gesr = 0 Else stLoopBBank3Gesr = (nudLoopBBank3Ncap.Value / nudLoopBBank3Rc.Value)
        Dim stLoopBBank4Gesr As Single 'Value of the 1/ESR for Bank 4'
        If (nudLoopBBank4RC.Value = 0) Then stLoopBBank4Gesr = 0 Else stLoopBBank4Gesr = (nudLoopBBank4Ncap.Value / nudLoopBBank4RC.Value)

        ' For example, bank 1 with Ncap = 10 and Rc = 5 gives 2, and bank 2 with Ncap = 2 and Rc =
        ' 10 gives 0.2, for a total of 2.2.
        Dim stLoopBTotalGesr As Single 'Total 1/ESR value for loading into part'
        stLoopBTotalGesr = (stLoopBBank1Gesr + stLoopBBank2Gesr + stLoopBBank3Gesr + stLoopBBank4Gesr)

        ' The effective ESR is the reciprocal of the total conductance, so 2.2 displays as
        ' "0.455". When every bank contributes nothing, "0" is shown instead of dividing by zero.
        If (stLoopBTotalGesr = 0) Then
            txtLoopBESReff.Text = "0"
        Else
            txtLoopBESReff.Text = Format(1 / (stLoopBTotalGesr), "0.000")
        End If

        If FormLoaded Then
            RedrawLoopBBodeplot()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Sets the limits of the index spinners for the chosen scaling and phase count, then shows the
    ''' per-phase values. Kp and Kd are lowered by their scale factors, Kfp1, Kfp2 and KpAvp are
    ''' raised, and Ki is shown unchanged. The limits keep each shown Kp at or above 1 and each
    ''' shown Kfp at or below 55. For example, if CalculateSF_SQRTN returned 3, the Kp minimum would
    ''' be 4, the Kfp maximum 52, and a Kp of 10 would display as 7.
    ''' </summary>
    Private Sub UpdateLoopBPidNph()
        Dim stLoopBNph As Integer
        stLoopBNph = cboLoopBSelectedPhase.SelectedIndex + 1

        Dim pidScaling As Integer

        ' The combo's SelectedIndex is passed straight through as the scaling code, so it is -1
        ' when nothing is selected.
        pidScaling = cboLoopBPidScaling.SelectedIndex

        nudLoopBIndexKp.Minimum = 1 + CalculateSF_SQRTN(pidScaling, stLoopBNph)
        nudLoopBIndexKd.Minimum = 1 + CalculateSF_N(pidScaling, stLoopBNph)

        nudLoopBIndexKfp1.Maximum = 55 - CalculateSF_SQRTN(pidScaling, stLoopBNph)
        nudLoopBIndexKfp2.Maximum = 55 - CalculateSF_SQRTN(pidScaling, stLoopBNph)
        nudLoopBIndexKpAvp.Maximum = 63 - CalculateSF_SQRTN(pidScaling, stLoopBNph)

        ' Values are read after the limits change, so a spinner whose old value fell outside its
        ' new range is read with whatever value the control now holds.
        Dim KP, KI, KD, KFP1, KFP2, KPAVP As Integer
        KP = Convert.ToInt32(nudLoopBIndexKp.Value)
        KI = Convert.ToInt32(nudLoopBIndexKi.Value)
        KD = Convert.ToInt32(nudLoopBIndexKd.Value)
        KFP1 = Convert.ToInt32(nudLoopBIndexKfp1.Value)
        KFP2 = Convert.ToInt32(nudLoopBIndexKfp2.Value)
        KPAVP = Convert.ToInt32(nudLoopBIndexKpAvp.Value)
        txtLoopBNphKp.Text = (KP - CalculateSF_SQRTN(pidScaling, stLoopBNph)).ToString
        txtLoopBNphKi.Text = (KI).ToString
        txtLoopBNphKd.Text = (KD - CalculateSF_N(pidScaling, stLoopBNph)).ToString
        txtLoopBNphKfp1.Text = (KFP1 + CalculateSF_SQRTN(pidScaling, stLoopBNph)).ToString
        txtLoopBNphKfp2.Text = (KFP2 + CalculateSF_SQRTN(pidScaling, stLoopBNph)).ToString
        txtLoopBNphKpAVP.Text = (KPAVP + CalculateSF_SQRTN(pidScaling, stLoopBNph)).ToString
    End Sub

    ''' <summary>
    ''' Works from register values rather than the form's spinners. The single-phase Kp and Kd
    ''' indices are lowered by the same scale factors that UpdateLoopBPidNph uses, here driven by
    ''' the stored phase maximum and scaling strength. The reduction spinner is then subtracted from
    ''' all three gains. For example, OTP_KP = 20 with a factor of 3 gives a maximum of 17, and a
    ''' reduction of 2 leaves 15.
    ''' </summary>
    Private Sub UpdateLoopBPidReduction()
        Dim stLoopBNphOtp, stLoopBPidScaleOtp, OTP_KP, OTP_KI, OTP_KD As Integer

        stLoopBNphOtp = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX)
        stLoopBPidScaleOtp = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_PID_NPH_SCALE_STRENGTH)
        OTP_KP = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_KP_INDEX_1PH)
        OTP_KI = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_KI_INDEX_1PH)
        OTP_KD = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_KD_INDEX_1PH)

        Dim stLoopBSsMaxKP As Integer
        Dim stLoopBSsMaxKD As Integer

        stLoopBSsMaxKP = OTP_KP - CalculateSF_SQRTN(stLoopBPidScaleOtp, stLoopBNphOtp)
        stLoopBSsMaxKD = OTP_KD - CalculateSF_N(stLoopBPidScaleOtp, stLoopBNphOtp)

        txtLoopBSsMaxPhKp.Text = stLoopBSsMaxKP.ToString
        txtLoopBSsMaxPhKi.Text = OTP_KI.ToString
        txtLoopBSsMaxPhKd.Text = stLoopBSsMaxKD.ToString

        ' Subtracting the Decimal spinner value promotes the result to Decimal, so these boxes can
        ' show fractional digits if the spinner allows them.
        txtLoopBSsActualKp.Text = (stLoopBSsMaxKP - nudLoopBPIDReduction.Value).ToString
        txtLoopBSsActualKi.Text = (OTP_KI - nudLoopBPIDReduction.Value).ToString
        txtLoopBSsActualKd.Text = (stLoopBSsMaxKD - nudLoopBPIDReduction.Value).ToString
    End Sub

    ''' <summary>
    ''' Chooses between two sources for the startup rate. When the soft-start rate register is zero,
    ''' the fast DVID value is divided by 2, 4, 8 or 16. Otherwise the soft-start rate is divided by
    ''' a power of two picked by its own selector. Integer / in Visual Basic yields a Double, so
    ''' fractions survive: a fast value of 10 with selector 1 shows "2.500".
    ''' </summary>
    Private Sub UpdateLoopBStartupSlewRate()
        Dim stLoopBFsw, stLoopBStartupSR, stLoopBOTPSRselect, stLoopBSSRSelect As Integer

        stLoopBFsw = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_DVID_SR_FAST)
        stLoopBStartupSR = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_SS_RATE)
        stLoopBOTPSRselect = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_SR_SLOW_SEL_OTP)
        stLoopBSSRSelect = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_SS_SR_SLOW_SEL)

        ' Selector values 0 to 2 map to divisors 2 to 8, and any other value, including
        ' out-of-range ones, falls through to 16.
        If stLoopBStartupSR = 0 Then
            If stLoopBOTPSRselect = 0 Then
                txtLoopBStartupRate.Text = Format((stLoopBFsw / 2), "0.000")
            ElseIf stLoopBOTPSRselect = 1 Then
                txtLoopBStartupRate.Text = Format((stLoopBFsw / 4), "0.000")
            ElseIf stLoopBOTPSRselect = 2 Then
                txtLoopBStartupRate.Text = Format((stLoopBFsw / 8), "0.000")
            Else
                txtLoopBStartupRate.Text = Format((stLoopBFsw / 16), "0.000")
            End If
        Else
            ' Here the divisor is 2 raised to the selector, from 1 for selector 0 to 64. Any value
            ' of 6 or more, or a negative one, uses 64.
            If stLoopBSSRSelect = 0 Then
                txtLoopBStartupRate.Text = Format((stLoopBStartupSR), "0.000")
            ElseIf stLoopBSSRSelect = 1 Then
                txtLoopBStartupRate.Text = Format((stLoopBStartupSR / 2), "0.000")
            ElseIf stLoopBSSRSelect = 2 Then
                txtLoopBStartupRate.Text = Format((stLoopBStartupSR / 4), "0.000")
            ElseIf stLoopBSSRSelect = 3 Then
                txtLoopBStartupRate.Text = Format((stLoopBStartupSR / 8), "0.000")
            ElseIf stLoopBSSRSelect = 4 Then
                txtLoopBStartupRate.Text = Format((stLoopBStartupSR / 16), "0.000")
            ElseIf stLoopBSSRSelect = 5 Then
                txtLoopBStartupRate.Text = Format((stLoopBStartupSR / 32), "0.000")
            Else
                txtLoopBStartupRate.Text = Format((stLoopBStartupSR / 64), "0.000")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Computes index settings from a pole/zero description at a fixed fs of 50,000,000. Spinner
    ''' values are scaled by 1000 before use. The poles and the AVP bandwidth are rounded to whole
    ''' Integers, while the zeros stay Single. Each frequency f is mapped to the ratio 2πf / (fs +
    ''' 2πf), which is then converted by the matching Calculate*Nph helper.
    ''' </summary>
    Private Sub ConvertLoopBPZtoPID()
        Dim loopBFsw As Integer
        Dim loopBP1, loopBP2 As Integer
        Dim loopBZ1, loopBZ2 As Single
        Dim loopBGain As Integer
        Dim loopBVinNormal, loopBVinRange As Single
        Dim loopBStartSR, loopBStartR, loopBStartC As Single
        Dim loopBGainRad, loopBKd As Single
        Dim loopBAvpBw As Integer
        Dim loopBAvpBwRad As Single

        loopBFsw = 50000000

        loopBP1 = Convert.ToInt32(nudLoopBP1.Value * 1000)
        loopBP2 = Convert.ToInt32(nudLoopBP2.Value * 1000)
        loopBZ1 = Convert.ToSingle(nudLoopBZ1.Value * 1000)
        loopBZ2 = Convert.ToSingle(nudLoopBZ2.Value * 1000)
        loopBGain = Convert.ToInt32(nudLoopBGain1Hz.Value)
        loopBVinNormal = Convert.ToSingle(nudLoopBVinNormal.Value)
        loopBVinRange = 0.0025F
        loopBAvpBw = Convert.ToInt32(nudLoopBAvpBW.Value * 1000)

        ' For example, P1 = 100 entered in the spinner becomes 100000, and 2π·100000 / (50,000,000
        ' + 628,319) ≈ 0.01241.
        loopBStartSR = (2 * PI * loopBP1) / (loopBFsw + (2 * PI * loopBP1))
        Dim stLoopB_KfpNph_K As Single = CSng(CalculateKfpNph(loopBStartSR).ToString)
        loopBStartR = (2 * PI * loopBP2) / (loopBFsw + (2 * PI * loopBP2))
        Dim stLoopB_KfpNph_R As Single = CSng(CalculateKfpNph(loopBStartR).ToString)
        ' The gain entry is reduced by 20·log10(Vin / 0.0025), converted from dB to a linear
        ' ratio, and scaled by 2π/fs. For example, a gain of 40 with Vin = 12 gives 20·log10(4800)
        ' ≈ 73.62, then 10^((40 − 73.62)/20) ≈ 0.02084, then about 2.62e-9.
        loopBStartC = (10 ^ ((loopBGain - 20 * Log10(loopBVinNormal / loopBVinRange)) / 20)) * 2 * PI / loopBFsw
        Dim stLoopB_KiNph_C As Single = CSng(CalculateKiNph(loopBStartC).ToString)
        ' The proportional term combines both zeros with the integral and pole terms computed
        ' above. It depends on loopBStartR, so those two lines must run first. A zero of 0 here
        ' makes the denominator zero.
        loopBGainRad = (loopBZ1 * loopBFsw * loopBStartC * loopBStartR + _
                        loopBZ2 * loopBFsw * loopBStartC * loopBStartR - _
                        2 * PI * loopBZ1 * loopBZ2 * loopBStartC + 2 * PI * loopBZ1 * loopBZ2 * loopBStartC * loopBStartR) / _
                        (2 * PI * loopBZ1 * loopBZ2 * loopBStartR)
        Dim stLoopB_KpNph_K As Single = CSng(CalculateKpNph(loopBGainRad).ToString)
        ' Kd is fs² · C / (4π² · Z1 · Z2), so it grows as either zero moves lower in frequency.
        loopBKd = Pow(loopBFsw, 2) * loopBStartC / (4 * PI * PI * loopBZ1 * loopBZ2)
        Dim stLoopB_KdNph_C As Single = CSng(CalculateKdNph(loopBKd).ToString)
        loopBAvpBwRad = (2 * PI * loopBAvpBw) / (loopBFsw + (2 * PI * loopBAvpBw))
        Dim stLoopB_KpavpNph As Single = CSng(CalculateKpavpNph(loopBAvpBwRad).ToString)

        Dim loopBnph As Integer
        loopBnph = cboLoopBSelectedPhase.SelectedIndex + 1

        Dim pidScaling As Integer

        pidScaling = cboLoopBPidScaling.SelectedIndex

        ' This reverses the adjustment in UpdateLoopBPidNph: scale factors are added back to Kp
        ' and Kd and subtracted from the Kfp and KpAvp values, while Ki goes across unchanged.
        ' Redisplaying these indices therefore shows the per-phase values computed above. CInt
        ' rounds half to even.
        Dim stLoopBKp As Integer = CInt(stLoopB_KpNph_K + CalculateSF_SQRTN(pidScaling, loopBnph))
        SetValue(nudLoopBIndexKp, stLoopBKp)
        SetValue(nudLoopBIndexKi, stLoopB_KiNph_C)
        Dim stLoopBKd As Integer = CInt(stLoopB_KdNph_C + CalculateSF_N(pidScaling, loopBnph))
        SetValue(nudLoopBIndexKd, stLoopBKd)
        Dim stLoopBKfp1 As Integer = CInt(stLoopB_KfpNph_K - CalculateSF_SQRTN(pidScaling, loopBnph))
        SetValue(nudLoopBIndexKfp1, stLoopBKfp1)
        Dim stLoopBKfp2 As Integer = CInt(stLoopB_KfpNph_R - CalculateSF_SQRTN(pidScaling, loopBnph))
        SetValue(nudLoopBIndexKfp2, stLoopBKfp2)
        Dim stLoopBKpAvp As Integer = CInt(stLoopB_KpavpNph - CalculateSF_SQRTN(pidScaling, loopBnph))
        SetValue(nudLoopBIndexKpAvp, stLoopBKpAvp)
    End Sub

    ''' <summary>
    ''' Each plot type gets fixed ranges on the primary and secondary Y axes. An unrecognised type
    ''' keeps the previous ranges. Afterwards both series are rebuilt from the lists for the
    ''' selected type, and the margin and bandwidth boxes are filled in.
    ''' </summary>
    Private Sub RedrawLoopBBodeplot()
        ' Any exception from the steps below is caught and discarded. Because the series are
        ' cleared before the recalculation, a failure in CalculateLoopBGainPhase leaves the chart
        ' empty.
        Try
            Dim selectedPlotType As Integer = cboLoopBPlotType.SelectedIndex

            If selectedPlotType = BODETYPE_NONE Then
                chtLoopB.ChartAreas(0).AxisY.Maximum = 50
                chtLoopB.ChartAreas(0).AxisY.Minimum = -50
                chtLoopB.ChartAreas(0).AxisY.Interval = 10
                chtLoopB.ChartAreas(0).AxisY2.Maximum = 200
                chtLoopB.ChartAreas(0).AxisY2.Minimum = -200
                chtLoopB.ChartAreas(0).AxisY2.Interval = 40
            ElseIf selectedPlotType = BODETYPE_OUTPUTMODEL Then
                chtLoopB.ChartAreas(0).AxisY.Maximum = 60
                chtLoopB.ChartAreas(0).AxisY.Minimum = -60
                chtLoopB.ChartAreas(0).AxisY.Interval = 10
                chtLoopB.ChartAreas(0).AxisY2.Maximum = 360
                chtLoopB.ChartAreas(0).AxisY2.Minimum = -360
                chtLoopB.ChartAreas(0).AxisY2.Interval = 60
            ElseIf selectedPlotType = BODETYPE_LOOPGAIN_AVP Then
                chtLoopB.ChartAreas(0).AxisY.Maximum = 40
                chtLoopB.ChartAreas(0).AxisY.Minimum = -40
                chtLoopB.ChartAreas(0).AxisY.Interval = 10
                chtLoopB.ChartAreas(0).AxisY2.Maximum = 200
                chtLoopB.ChartAreas(0).AxisY2.Minimum = -200
                chtLoopB.ChartAreas(0).AxisY2.Interval = 50
            ElseIf selectedPlotType = BODETYPE_LOOPGAIN_NOAVP Then
                chtLoopB.ChartAreas(0).AxisY.Maximum = 60
                chtLoopB.ChartAreas(0).AxisY.Minimum = -60
                chtLoopB.ChartAreas(0).AxisY.Interval = 10
                chtLoopB.ChartAreas(0).AxisY2.Maximum = 360
                chtLoopB.ChartAreas(0).AxisY2.Minimum = -360
                chtLoopB.ChartAreas(0).AxisY2.Interval = 60
            ElseIf selectedPlotType = BODETYPE_COMPENSATOR Then
                chtLoopB.ChartAreas(0).AxisY.Maximum = 60
                chtLoopB.ChartAreas(0).AxisY.Minimum = -60
                chtLoopB.ChartAreas(0).AxisY.Interval = 10
                chtLoopB.ChartAreas(0).AxisY2.Maximum = 360
                chtLoopB.ChartAreas(0).AxisY2.Minimum = -360
                chtLoopB.ChartAreas(0).AxisY2.Interval = 60
            ElseIf selectedPlotType = BODETYPE_ZOUT_AVP Then
                chtLoopB.ChartAreas(0).AxisY.Maximum = 0
                chtLoopB.ChartAreas(0).AxisY.Minimum = -100
                chtLoopB.ChartAreas(0).AxisY.Interval = 10
                chtLoopB.ChartAreas(0).AxisY2.Maximum = 240
                chtLoopB.ChartAreas(0).AxisY2.Minimum = -360
                chtLoopB.ChartAreas(0).AxisY2.Interval = 60
            ElseIf selectedPlotType = BODETYPE_ZOUT_NOAVP Then
                chtLoopB.ChartAreas(0).AxisY.Maximum = 20
                chtLoopB.ChartAreas(0).AxisY.Minimum = -120
                chtLoopB.ChartAreas(0).AxisY.Interval = 20
                chtLoopB.ChartAreas(0).AxisY2.Maximum = 20
                chtLoopB.ChartAreas(0).AxisY2.Minimum = -120
                chtLoopB.ChartAreas(0).AxisY2.Interval = 20
            End If

            ' Clearing first keeps points from an earlier plot type or earlier settings from
            ' piling up in the series.
            chtLoopB.Series("Gain").Points.Clear()
            chtLoopB.Series("Phase").Points.Clear()

            ' This must run before the loop, since the loop reads the gain and phase lists that
            ' this call fills.
            CalculateLoopBGainPhase()

            ' The X values are frequencyPoints divided by 1000, and the bandwidth box below uses
            ' the same divisor, so both are on one scale.
            For i As Integer = 0 To (numOfPoints - 1)
                ' The gain and phase lists are indexed by the plot-type SelectedIndex, so the list
                ' order must match the order of the combo entries.
                chtLoopB.Series("Gain").Points.AddXY(frequencyPoints(i) / 1000, lstLoopBGainPoints(cboLoopBPlotType.SelectedIndex)(i))
                chtLoopB.Series("Phase").Points.AddXY(frequencyPoints(i) / 1000, lstLoopBPhasePoints(cboLoopBPlotType.SelectedIndex)(i))
            Next i

            ' The "#.00" format drops a leading zero, so 0.5 displays as ".50" and zero as ".00".
            txtLoopBGM.Text = Format(loopBgainMargin(cboLoopBPlotType.SelectedIndex), "#.00")
            txtLoopBPM.Text = Format(loopBphaseMargin(cboLoopBPlotType.SelectedIndex), "#.00")
            txtLoopBBW.Text = Format((loopBcrossFsw(cboLoopBPlotType.SelectedIndex) / 1000), "#.00")
        Catch ex As Exception
        End Try
    End Sub
End Class
