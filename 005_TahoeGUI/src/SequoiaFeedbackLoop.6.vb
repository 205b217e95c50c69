' Models the second feedback loop (Loop B) of a multi-phase regulator in the frequency domain and
' fills the form with the results. CalculateLoopBGainPhase reads inductor, capacitor-bank and
' coded gain settings from the controls and evaluates complex transfer functions at each entry of
' frequencyPoints. It writes gain (dB) and phase (degrees) curves into lstLoopBGainPoints and
' lstLoopBPhasePoints, indexed by bode-type constant, then scans those curves for sign changes to
' fill loopBcrossFsw, loopBphaseMargin and loopBgainMargin. The recommend button derives
' coefficient codes from the switching frequency, the phase count and the double-pole value that
' CalculateLoopBGainPhase last wrote to txtLoopBDoublePole. RefreshForm copies the selected
' device's stored Loop A and Loop B settings into the controls and shows or hides the Loop B tab
' from a register value.
Imports System.Numerics
Imports TahoeGUI.GlobalVariables
Imports TahoeGUI.UsbCommandModule
Imports TahoeGUI.UtilityModule
Imports TahoeGUI.SequoiaRegisterModule
Imports TahoeGUI.SequoiaModule


Partial Public Class SequoiaFeedbackLoop
    Inherits Form

    ''' <summary>
    ''' Inputs are read once, then each frequency point gets a plant, compensator, loop-gain and
    ''' output-impedance value. A non-numeric phase count or gain code throws out of this method,
    ''' since the only Try block wraps the margin scan alone.
    ''' </summary>
    Private Sub CalculateLoopBGainPhase()

        Dim i As Integer
        Dim Vinnorm_value, Vout_value As Single

        Vinnorm_value = Convert.ToSingle(nudLoopBVinNormal.Value)
        Vout_value = Convert.ToSingle(nudLoopBRecVout.Value)

        ' --- these are used for the state variables for compensator calculations
        Dim Nph As Integer = CInt(txtLoopBNph.Text)  'number of phases
        Dim Fsw As Single = SequoiaFsw(Nph, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_OSRATE)) * 1000

        ' Both constants are used as sample rates: exp(-s/Tpwm) is a one-sample delay of 1/50e6 =
        ' 20 ns, and 4/Tadc = 20 ns.
        Dim Tpwm = 50000000
        Dim Tadc = 200000000

        'PhaseA, Phase B, and 1P calculations
        Dim Lbuck As Single = CSng(nudLoopBLbuck.Value * 0.000000001)      'convert L from nH to H
        Dim RL2 As Single = CSng(nudLoopBLbuckDCR.Value * 0.001)

        ' Banks 1 and 2 are divided by their count with no guard, so a zero count gives infinite
        ' or NaN impedances; banks 3 and 4 are guarded further down.
        Dim NcapBank1 As Single = nudLoopBBank1Ncap.Value
        Dim Cbank1 As Single = CSng(nudLoopBBank1C.Value * 0.000001)     'convert Cap from uF to F
        Dim RCbank1 As Single = CSng(nudLoopBBank1Rc.Value * 0.001)    'convert RC from mohm to ohm
        Dim LCbank1 As Single = 0.0F

        Dim NcapBank2 As Single = nudLoopBBank2Ncap.Value
        Dim Cbank2 As Single = CSng(nudLoopBBank2C.Value * 0.000001)     'convert Cap from uF to F
        Dim RCbank2 As Single = CSng(nudLoopBBank2Rc.Value * 0.001)    'convert RC from mohm to ohm
        Dim LCbank2 As Single = 0.0F

        Dim RL2shunt As Single = CSng(nudLoopBRL2.Value * 0.000001)
        Dim L2 As Single = CSng(nudLoopBL2.Value * 0.000000001)

        'PhaseC Calculations
        Dim NcapBank3 As Single = nudLoopBBank3Ncap.Value
        Dim Cbank3 As Single = CSng(nudLoopBBank3C.Value * 0.000001)      'convert Cap from uF to F
        Dim RCbank3 As Single = CSng(nudLoopBBank3Rc.Value * 0.001)       'convert RC from mohm to ohm
        Dim LCbank3 As Single = 0.0F

        'PhaseD Calculations
        Dim NcapBank4 As Single = nudLoopBBank4Ncap.Value
        Dim Cbank4 As Single = CSng(nudLoopBBank4C.Value * 0.000001)    'convert Cap from uF to F
        Dim RCbank4 As Single = CSng(nudLoopBBank4RC.Value * 0.001)       'convert RC from mohm to ohm
        Dim LCbank4 As Single = 0.0F


        'duty cycle
        Dim D As Single = Vout_value / Vinnorm_value

        ' Phase-averaged on-resistance, e.g. D = 0.1 and Nph = 2 give (0.1*0.003 + 0.9*0.001)/2 =
        ' 0.0006 ohm.
        Dim RdsonHigh As Single = 0.003F
        Dim RdsonLow As Single = 0.001F
        Dim Req As Single = 1 / Nph * (D * RdsonHigh + (1 - D) * RdsonLow)

        ' The phase inductors act in parallel, so 100 nH with 4 phases models as 25 nH; the DCR is
        ' divided the same way.
        Dim Fauxv As Single = Lbuck / Nph
        Dim Fauxi As Single = RL2 / Nph

        ' LC resonance of the paralleled inductance against all four banks' total capacitance; a
        ' bank with zero count adds nothing. Example: 25 nH and 1 mF total give 1/(2*pi*5e-6),
        ' about 31.8 kHz.
        Dim f0_dp As Single = 1.0F / (2 * Math.PI * System.Math.Sqrt(Fauxv * (Cbank3 * NcapBank3 _
                                                        + Cbank4 * NcapBank4 _
                                                        + Cbank1 * NcapBank1 _
                                                        + Cbank2 * NcapBank2)))
        ' Scales the AVP feedback path in the closed-loop gain and in the closed-loop impedance.
        Dim ramp_amp As Single = 0.0009F

        ' Each array and each lstLoopB curve is indexed by the same point index as
        ' frequencyPoints, so all must hold numOfPoints entries.
        Dim v1Loop(numOfPoints - 1) As Complex
        Dim ksw(numOfPoints - 1) As Complex
        Dim avp(numOfPoints - 1) As Complex
        Dim avp_open(numOfPoints - 1) As Complex
        Dim loop_z(numOfPoints - 1) As Complex

        ' Written in kHz; the recommend button multiplies this text back by 1000.
        txtLoopBDoublePole.Text = Format(f0_dp / 1000, "#.00")

        For i = 0 To numOfPoints - 1
            'Calculate the complex frequency
            Dim w As Single = 2 * Math.PI * frequencyPoints(i)

            ' s = jw, so every impedance below is evaluated on the imaginary axis.
            Dim s As New Complex(0, w)

            ' --- Calculate zout
            Dim LF As Complex = Fauxi + s * Fauxv

            ' --- Calculate Zin
            Dim IL1Zin As Complex = (RCbank1 + s * LCbank1 + 1 / (s * Cbank1)) / NcapBank1
            Dim IL2Zin As Complex = (RCbank2 + s * LCbank2 + 1 / (s * Cbank2)) / NcapBank2

            'Phase C L3
            Dim L3_DR As Complex = RL2shunt + s * L2

            'Phase D L4
            Dim IL3Zin As Complex
            ' A count below 1 replaces the bank with a 1e8 ohm real impedance, leaving it
            ' effectively open and avoiding 1/(s*C*0). (R/N + sL/N + 1/(sCN)) equals the banks 1
            ' and 2 form.
            If NcapBank3 >= 1 Then
                IL3Zin = (RCbank3 / NcapBank3) + s * (LCbank3 / NcapBank3) + 1 / (s * Cbank3 * NcapBank3)
            Else
                IL3Zin = 100000000.0
            End If
            Dim IL4Zin As Complex
            If NcapBank4 >= 1 Then
                IL4Zin = (RCbank4 / NcapBank4) + s * (LCbank4 / NcapBank4) + 1 / (s * Cbank4 * NcapBank4)
            Else
                IL4Zin = 100000000.0
            End If

            ' Banks 3 and 4 in parallel, written as product over sum.
            Dim Z12In As Complex = (IL3Zin * IL4Zin) / (IL3Zin + IL4Zin)

            ' Branch through the series R-L to banks 3 and 4, in parallel with banks 1 and 2;
            ' v1Loop is the LF divider times the divider down that branch, giving the output-model
            ' curve.
            Dim Z34In As Complex = L3_DR + Z12In
            Dim ZINPUT As Complex = 1 / (1 / IL1Zin + 1 / IL2Zin + 1 / Z34In)
            v1Loop(i) = (ZINPUT / (ZINPUT + LF)) * (Z12In / Z34In)

            Dim ZOUT As Complex
            Dim Kavp As Complex
            Dim ZOUTPUT As Complex
            Dim ZFeedback As Complex

            ' Z234LL4 and the final ZOUT are reciprocals of impedances, so ZOUT is an admittance
            ' seen from the phase inductors; avp multiplies it into its AVP term.
            Dim ZOUT_12LL4 As Complex = 1 / (1 / IL3Zin + 1 / IL4Zin)

            Dim Z234LL4 As Complex = 1 / (L3_DR + ZOUT_12LL4)

            Dim Z1234LL4 As Complex = 1 / (1 / IL1Zin + 1 / IL2Zin + Z234LL4)

            ZOUT = 1 / (LF + Z1234LL4)

            'AVP Gain
            'unsigned 7 bits-->3 expo + 4 mant
            Dim proportional_gain As String = Int2Bin(CInt(txtLoopBNphKpAVP.Text), 7)
            Dim expo As Integer = Bin2Int(proportional_gain.Substring(0, 3), False)
            Dim mant As Integer = Bin2Int(proportional_gain.Substring(3), False)
            If expo <> 0 Then
                expo = expo - 1
                mant = mant + 8
            End If
            Dim proportional_gain_value As Single = mant * (2 ^ (expo - 13))
            ' First-order discrete low-pass g/(1-(1-g)z^-1); at s = 0 the exponential is 1, so DC
            ' gain is exactly 1 for any g.
            Kavp = proportional_gain_value / (1 - (1 - proportional_gain_value) * Complex.Exp(-s / Tpwm))

            ' --- Calculate ZOUT
            ZOUTPUT = 1 / (1 / LF + 1 / IL1Zin + 1 / IL2Zin + 1 / Z34In)

            ' --- In this case, we're breaking at the output voltage
            Dim Zx As Complex = 1 - ZOUTPUT / (1 / (1 / IL3Zin + 1 / IL4Zin))
            Dim Zy As Complex = 1 / (1 / IL1Zin + 1 / IL2Zin)
            Dim Zparal As Complex = (Zy / (Zy + LF))
            ZFeedback = Zx * Zparal

            'Proportional Gain
            'Y1 6bit--> 3 expo + 3 mant
            Dim proportional_gain1 As String = Int2Bin(CInt(txtLoopBNphKp.Text), 6)
            Dim expo2 As Integer = Bin2Int(proportional_gain1.Substring(0, 3), False)
            If expo2 > 6 Then
                expo2 = 6
            End If
            Dim mant2 As Integer = Bin2Int(proportional_gain1.Substring(3), False)
            Dim Y1 As Single = (8 + mant2) * (2 ^ (expo2 - 15))

            'Integral Gain
            'Y3 6 bit--> 3 expo + 3 mant
            Dim integral_gain As String = Int2Bin(CInt(txtLoopBNphKi.Text), 6)
            ' Same 3+3 decode as Y1 but scaled by 2^-25, so code 0 gives 8*2^-25.
            Dim expo1 As Integer = Bin2Int(integral_gain.Substring(0, 3), False)
            If expo1 > 6 Then
                expo1 = 6
            End If
            Dim mant1 As Integer = Bin2Int(integral_gain.Substring(3), False)
            Dim Y3 As Single = (8 + mant1) * (2 ^ (expo1 - 25))

            'Derivative Gain
            'Y2 7bit--> 4 expo + 3 mant
            Dim derivative_gain As String = Int2Bin(CInt(txtLoopBNphKd.Text), 7)
            ' Four exponent bits here, clamped at 14; code 127 gives (8+7)*2^-2 = 3.75.
            Dim expo3 As Integer = Bin2Int(derivative_gain.Substring(0, 4), False)
            If expo3 > 14 Then
                expo3 = 14
            End If
            Dim mant3 As Integer = Bin2Int(derivative_gain.Substring(4), False)
            Dim Y2 As Single = (8 + mant3) * (2 ^ (expo3 - 16))

            'Pole
            'Y5 6bit--> 3 expo + 3 mant
            Dim pole1_gain As String = Int2Bin(CInt(txtLoopBNphKfp1.Text), 6)
            ' Pole codes share the 3+3 decode with a 2^-12 scale: code 0 gives 0.00195, code 63
            ' gives 15*2^-6 = 0.234.
            Dim expo5 As Integer = Bin2Int(pole1_gain.Substring(0, 3), False)
            If expo5 > 6 Then
                expo5 = 6
            End If
            Dim mant5 As Integer = Bin2Int(pole1_gain.Substring(3), False)
            Dim Y5 As Single = (8 + mant5) * (2 ^ (expo5 - 12))

            Dim pole2_gain As String = Int2Bin(CInt(txtLoopBNphKfp2.Text), 6)
            Dim expo6 As Integer = Bin2Int(pole2_gain.Substring(0, 3), False)
            If expo6 > 6 Then
                expo6 = 6
            End If
            Dim mant6 As Integer = Bin2Int(pole2_gain.Substring(3), False)
            Dim Y6 As Single = (8 + mant6) * (2 ^ (expo6 - 12))

            Dim Integrator_gain As Single = (Tpwm / (2 * Math.PI)) * (proportional_gain_value / (1 - proportional_gain_value))
            Dim Rised_delay As Single = 30 / 1000000000.0F
            Dim phase_A As Single = 4 / Tadc
            Dim phase_B As Single = 6 / Tadc
            ' Combined delay is 20 ns + 30 ns + 30 ns = 80 ns.
            Dim exp_value As Complex = Complex.Exp(-s * (phase_A + phase_B + Rised_delay))

            'Calculate the loop gain Av(s)
            Dim Ffilter As Integer = 5000000
            ' Analog pole at 5 MHz; Zy1 is a pole at 1/(2*pi*2.2 ns), about 72 MHz, and is applied
            ' twice below.
            Dim Avfilter As Complex = 1 / (1 + s / (2 * Math.PI * Ffilter))
            Dim Zy1 As Complex = 1 / (1 + 0.0000000022 * s)
            ' Multiplied in as 1/ESR = 400, about 52 dB.
            Dim ESR As Single = 0.0025 ' used for instant response (reciprocal of ESR)

            'Calculate the ramp term
            Dim ramp_term As Complex = Y3 / (1 - Complex.Exp(-s / Tpwm))

            'modified step term (very much like the step term of the 20 dB/decade term) 
            Dim step_term1 As Complex = Y1 + Y2 * (1 - Complex.Exp(-s / Tpwm))

            ' Same unity-DC-gain low-pass form as Kavp, with Y6 as coefficient.
            Dim step_term3 As Complex = Y6 / (1 - (1 - Y6) * Complex.Exp(-s / Tpwm))

            'Tsw period --> account for the 1 lower frequency pole associated with Tsw
            Dim PWM_Generator As Complex = Y5 * Complex.Exp(-s / Tpwm) * Avfilter * Zy1 * Zy1 / (1 - (1 - Y5) * Complex.Exp(-s / Tpwm))

            ' Compensator = 400 * (integral + PD * pole) * PWM chain.
            ksw(i) = (1 / ESR) * (ramp_term + step_term1 * step_term3) * PWM_Generator

            ' Closes the AVP loop around the open path; avp_open is the same path without that
            ' denominator.
            avp(i) = ksw(i) * Vinnorm_value * v1Loop(i) / (1 + ksw(i) * Vinnorm_value * ZOUT * ramp_amp * Kavp)

            avp_open(i) = ksw(i) * Vinnorm_value * v1Loop(i)

            ' Closed-loop output impedance: open-loop ZOUTPUT plus the AVP feedback term, reduced
            ' by 1 + loop gain.
            loop_z(i) = (ZOUTPUT + ZFeedback * Kavp * ramp_amp * avp(i)) / (1 + avp(i))

            ' Gain in dB; Complex.Phase lies in (-pi, pi], so phases land in (-180, 180].
            lstLoopBGainPoints(BODETYPE_OUTPUTMODEL)(i) = 20 * Math.Log10(v1Loop(i).Magnitude)
            lstLoopBPhasePoints(BODETYPE_OUTPUTMODEL)(i) = 180 / Math.PI * v1Loop(i).Phase

            lstLoopBGainPoints(BODETYPE_COMPENSATOR)(i) = 20 * Math.Log10(ksw(i).Magnitude)
            lstLoopBPhasePoints(BODETYPE_COMPENSATOR)(i) = 180 / Math.PI * ksw(i).Phase

            lstLoopBGainPoints(BODETYPE_LOOPGAIN_AVP)(i) = 20 * Math.Log10(avp(i).Magnitude)
            ' Adds 180 and wraps into (-180, 180]: phase -30 becomes 150, phase +30 gives 210,
            ' which falls to the else branch as -150.
            If 180 + 180 / Math.PI * avp(i).Phase >= -180 And 180 + 180 / Math.PI * avp(i).Phase <= 180 Then
                lstLoopBPhasePoints(BODETYPE_LOOPGAIN_AVP)(i) = 180 + 180 / Math.PI * avp(i).Phase
            Else
                lstLoopBPhasePoints(BODETYPE_LOOPGAIN_AVP)(i) = -180 + 180 / Math.PI * avp(i).Phase
            End If

            lstLoopBGainPoints(BODETYPE_LOOPGAIN_NOAVP)(i) = 20 * Math.Log10(avp_open(i).Magnitude)
            If 180 + 180 / Math.PI * avp_open(i).Phase >= -180 And 180 + 180 / Math.PI * avp_open(i).Phase <= 180 Then
                lstLoopBPhasePoints(BODETYPE_LOOPGAIN_NOAVP)(i) = 180 + 180 / Math.PI * avp_open(i).Phase
            Else
                lstLoopBPhasePoints(BODETYPE_LOOPGAIN_NOAVP)(i) = -180 + 180 / Math.PI * avp_open(i).Phase
            End If

            lstLoopBGainPoints(BODETYPE_ZOUT_AVP)(i) = 20 * Math.Log10(loop_z(i).Magnitude)
            lstLoopBPhasePoints(BODETYPE_ZOUT_AVP)(i) = 180 / Math.PI * loop_z(i).Phase

            Dim zoutNoAvp As Complex = ZOUTPUT / (1 + avp_open(i))
            lstLoopBGainPoints(BODETYPE_ZOUT_NOAVP)(i) = 20 * Math.Log10(zoutNoAvp.Magnitude)
            lstLoopBPhasePoints(BODETYPE_ZOUT_NOAVP)(i) = 180 / Math.PI * zoutNoAvp.Phase
        Next

        ' crossingGain starts at 0, so the first point never counts as a crossing.
        ' loopBcrossFsw(k) = 0 marks "not found", so only the first gain sign change per curve is
        ' kept, at the first frequency past it with no interpolation: gains 12, 3, -2 dB record
        ' the third point. With no crossing, the margin entries keep their previous values.
        Try
            For k As Integer = BODETYPE_OUTPUTMODEL To BODETYPE_ZOUT_NOAVP
                Dim crossingGain As Single = 0.0F
                Dim crossingPhase As Single = 0.0F
                Dim crossingGainPrevSign As Boolean = False
                loopBcrossFsw(k) = 0

                For i = 0 To (numOfPoints - 1)

                    'Gain and phase margin are usually measured when the loop gain is at unity.

                    'Gain Margin = 1 / gain at phase crossover. When gain margin is at 0dB, the 
                    'system is at instability.

                    'Phase Margin = phase - -180. When phase margin is at 0 deg, the system is at 
                    'instability.

                    'Detect crossing between positive and negative values for the gain for better accuracy

                    If lstLoopBGainPoints(k)(i) * crossingGain < 0 And loopBcrossFsw(k) = 0 Then
                        ' Crossing detected
                        loopBcrossFsw(k) = frequencyPoints(i)
                        loopBphaseMargin(k) = Math.Abs(lstLoopBPhasePoints(k)(i))
                    End If

                    crossingGain = lstLoopBGainPoints(k)(i)

                    ' The first phase sign change sets the gain margin as the negated gain there;
                    ' crossingGainPrevSign blocks later changes.
                    If lstLoopBPhasePoints(k)(i) * crossingPhase < 0 And crossingGainPrevSign = False Then
                        ' Crossing detected
                        loopBgainMargin(k) = -lstLoopBGainPoints(k)(i)
                        crossingGainPrevSign = True
                    End If

                    crossingPhase = lstLoopBPhasePoints(k)(i)

                Next

            Next

        Catch ex As Exception
            ' A failure is shown as text; curves already written stay in the lists.
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Warns when Z1 exceeds Z2 only with real zeroes selected; if Z1 &gt; Z2 without that option,
    ''' an earlier warning stays unchanged.
    ''' </summary>
    Private Sub nudLoopBZ1_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopBZ2.ValueChanged, nudLoopBZ1.ValueChanged
        If nudLoopBZ1.Value > nudLoopBZ2.Value Then
            If radLoopBRealZeroes.Checked Then
                SetWarning(nudLoopBZ2, "Z_Low should be smaller than Z_High.")
            End If
        Else
            SetWarning(nudLoopBZ2, "")
        End If
    End Sub

    ''' <summary>
    ''' Sets the warning when P1 is below P2 and clears it otherwise, independent of any radio
    ''' button.
    ''' </summary>
    Private Sub nudLoopBP1_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopBP2.ValueChanged, nudLoopBP1.ValueChanged
        If nudLoopBP1.Value < nudLoopBP2.Value Then
            SetWarning(nudLoopBP2, "P_Low should be smaller than P_High.")
        Else
            SetWarning(nudLoopBP2, "")
        End If
    End Sub

    ''' <summary>
    ''' Wpwm matches Tpwm above. wp = 2*pi*f/(Wpwm + 2*pi*f) maps a pole frequency into (0,1).
    ''' Example: Fsw 500 and Nph 4 give wpDDT1 = 666,667 Hz and wp1 about 0.077; wpCalc1 = 166,667
    ''' Hz gives wp2 about 0.0205.
    ''' </summary>
    Private Sub btnLoopBRecCalculate_Click(sender As System.Object, e As System.EventArgs) Handles btnLoopBRecCalculate.Click
        ' Note: The rec buttons use minimum unit: nF
        Dim Wpwm As Integer = 50000000
        Dim Fsw As Integer = CInt(txtLoopBFsw.Text) * 1000
        ' SelectedIndex -1 (nothing chosen) gives Nph = 0.
        Dim Nph As Integer = cboLoopBSelectedPhase.SelectedIndex + 1                  ' Get the selected phase from the dropdown list

        Dim wpCalc1 As Single = Fsw / 3
        Dim wpDDT1 As Single = Fsw * Nph / 3

        Dim wp1 As Single = (2 * Math.PI * wpDDT1) / (Wpwm + 2 * Math.PI * wpDDT1)
        Dim wp2 As Single = (2 * Math.PI * wpCalc1) / (Wpwm + 2 * Math.PI * wpCalc1)

        ' Reads the kHz value last written by CalculateLoopBGainPhase; the zero sits one octave
        ' below it and the second corner one octave above.
        Dim wd As Single = CSng(txtLoopBDoublePole.Text) * 1000.0F
        Dim wz As Single = wd / 2
        Dim ws As Single = 2 * wd

        Dim wsR As Single = 2 * wd

        Dim VINNORM As Single = Convert.ToSingle(nudLoopBVinNormal.Value)
        Dim gain_1Hz As Integer = Convert.ToInt32(nudLoopBGain1Hz.Value)


        Dim vcm As Single = 0.0025
        txtLoopBRecKfp1.Text = CalculateKfpNph(wp1).ToString
        txtLoopBRecKfp2.Text = CalculateKfpNph(wp2).ToString

        '*** Ki Calculations ****
        'phase A
        Dim gain_1Hz_DSP = (gain_1Hz - 20 * Math.Log10(VINNORM / vcm)) / 20
        Dim Ki_Ts_A As Single = (10 ^ (gain_1Hz_DSP)) * 2 * Math.PI / Wpwm
        txtLoopBRecKi.Text = CalculateKiNph(Ki_Ts_A)

        '*** Kp calculations ****
        ' wi = Ki_A*Wpwm (rad/s)
        ' wz = Kp/Ki
        Dim Kp_calc_A As Single = (wz * Wpwm * Ki_Ts_A * wp2 + ws * Wpwm * Ki_Ts_A * wp2 - 2 * Math.PI * wz * ws * Ki_Ts_A + 2 * Math.PI * wz * ws * Ki_Ts_A * wp2) / (2 * Math.PI * wz * ws * wp2)
        txtLoopBRecKp.Text = CalculateKpNph(Kp_calc_A).ToString

        '*** Kd calculations
        ' wd = (Wpwm) *sqrt(Ki_A*Kd_A)/ (2pi)
        Dim Kd_calc_A As Single = (Wpwm ^ 2 * Ki_Ts_A) / (4 * Math.PI ^ 2 * wz * ws)
        txtLoopBRecKd.Text = CalculateKdNph(Kd_calc_A).ToString

        ' AVP pole uses the same mapping at twice the double-pole frequency.
        Dim wp_AVP As Single = (2 * Math.PI * wsR) / (Wpwm + 2 * Math.PI * wsR)
        txtLoopBRecKpAVP.Text = CalculateKpavpNph(wp_AVP).ToString
    End Sub

    ''' <summary>
    ''' Copies the global selection into the form's own indices, which CalculateLoopBGainPhase uses
    ''' for register reads; nothing refreshes when no device is selected (-1).
    ''' </summary>
    Private Sub RefreshForm()
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        Try
            If SelectedDeviceIndex <> -1 Then

                Dim number_of_phases As Integer
                number_of_phases = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.LP1_NPH_MAX)
                ' The ToString/CInt round trip yields the same integer.
                Dim Iloop As Integer = CInt(number_of_phases.ToString)

                ' The 8-bit form doubles the 7-bit address, e.g. 0x40 shows as 0x80; PadLeft keeps
                ' two hex digits.
                If Use8BitAddress Then
                    Me.Text = "Feedback Loop" & " - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
                Else
                    Me.Text = "Feedback Loop" & " - 0x" & Hex(Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
                End If
                ' The tab-count checks keep this repeatable: removal only happens while both tabs
                ' exist, insertion only while one does.
                If Iloop = 0 Then
                    If tbcTopLevel.TabPages.Count = 2 Then
                        tbcTopLevel.TabPages.Remove(tabLoopB)
                    End If
                Else
                    If tbcTopLevel.TabPages.Count = 1 Then
                        tbcTopLevel.TabPages.Insert(1, tabLoopB)
                    End If
                End If

                ' A failing SetValue skips the remaining copies, but the updates below still run.
                Try
                    SetValue(nudLoopAVinNormal, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopAVinNormal)
                    SetValue(nudLoopARecVout, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopAVout)
                    SetValue(nudLoopARL2, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopARL2)
                    SetValue(nudLoopAL2, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopAL2)
                    SetValue(nudLoopAExtRfb, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopAExtRfb)
                    SetValue(nudLoopAExtCfb, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopAExtCfb)

                    SetValue(nudLoopALbuckDCR, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopALbuckDCR)
                    SetValue(nudLoopABank1Ncap, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank1Ncap)
                    SetValue(nudLoopABank1Rc, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank1RC1)
                    SetValue(nudLoopABank1C, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank1C1)
                    SetValue(nudLoopABank2Ncap, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank2Ncap)
                    SetValue(nudLoopABank2Rc, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank2RC1)
                    SetValue(nudLoopABank2C, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank2C1)
                    SetValue(nudLoopABank3Ncap, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank3Ncap)
                    SetValue(nudLoopABank3Rc, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank3RC1)
                    SetValue(nudLoopABank3C, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank3C1)
                    SetValue(nudLoopABank4Ncap, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank4Ncap)
                    SetValue(nudLoopABank4RC, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank4RC1)
                    SetValue(nudLoopABank4C, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopABank4C1)

                    SetValue(nudLoopBVinNormal, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBVinNormal)
                    SetValue(nudLoopBRecVout, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBVout)
                    SetValue(nudLoopBRL2, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBRL2)
                    SetValue(nudLoopBL2, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBL2)
                    SetValue(nudLoopBExtRfb, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBExtRfb)
                    SetValue(nudLoopBExtCfb, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBExtCfb)
                    SetValue(nudLoopBLbuckDCR, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBLbuckDCR)
                    SetValue(nudLoopBBank1Ncap, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank1Ncap)
                    SetValue(nudLoopBBank1Rc, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank1RC1)
                    SetValue(nudLoopBBank1C, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank1C1)
                    SetValue(nudLoopBBank2Ncap, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank2Ncap)
                    SetValue(nudLoopBBank2Rc, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank2RC1)
                    SetValue(nudLoopBBank2C, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank2C1)
                    SetValue(nudLoopBBank3Ncap, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank3Ncap)
                    SetValue(nudLoopBBank3Rc, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank3RC1)
                    SetValue(nudLoopBBank3C, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank3C1)
                    SetValue(nudLoopBBank4Ncap, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank4Ncap)
                    SetValue(nudLoopBBank4RC, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank4RC1)
                    SetValue(nudLoopBBank4C, GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PidLoopBBank4C1)

                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try

                UpdateLoopAStartupSlewRate()
                UpdateLoopAPidReduction()
                UpdateLoopBStartupSlewRate()
                UpdateLoopBPidReduction()

                ' Only pages currently in the tab control are refreshed, so a removed Loop B tab
                ' is skipped.
                For Each tp As TabPage In tbcTopLevel.TabPages
                    For Each ctl As Control In tp.Controls
                        RefreshForm(ctl)
                    Next
                Next

            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

End Class
