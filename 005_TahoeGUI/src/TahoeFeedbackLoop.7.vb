' Models the Loop B feedback of a multiphase buck regulator with a digital PID controller, in the
' frequency domain, and loads the form from the selected device. CalculateLoopBGainPhase builds
' the power-stage impedance network, the sampled compensator and the loop and output-impedance
' responses at every entry of frequencyPoints. It fills lstLoopBGainPoints and lstLoopBPhasePoints
' per BODETYPE curve, then scans those curves for crossover, phase margin and gain margin. It
' writes the double-pole frequency into txtLoopBDoublePole, and btnLoopBRecCalculate_Click reads
' that box back, so the calculation has to have run first. RefreshForm copies the stored device
' parameters into the controls of both loops and shows or hides the Loop B tab.
Imports TahoeGUI.UtilityModule
Imports System.Numerics
Imports System.Math
Imports TahoeGUI.GraphicsModule

Partial Public Class TahoeFeedbackLoop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every curve is computed at the same numOfPoints frequencies, so frequencyPoints and each
    ''' inner list of lstLoopBGainPoints and lstLoopBPhasePoints must hold at least numOfPoints
    ''' entries. CInt on non-numeric text in the Nph or coefficient boxes throws outside any Try
    ''' block.
    ''' </summary>
    Private Sub CalculateLoopBGainPhase()

        '**************** Power Stage Parameters ***********
        Dim Vinnorm As Single = CSng(nudLoopBVinNormal.Value)
        Dim Vo As Single = CSng(nudLoopBRecVout.Value)

        '************** Read Initial Parameters ******************

        Dim Nph As Integer = CInt(txtLoopBNph.Text)
        Dim fsw As Single = TahoeFsw(Nph, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_OSRATE)) * 1000

        ' Sample rate of the PID stage; every one-sample delay z^-1 below is evaluated as Exp(-jw
        ' / fsw_PID).
        Dim fsw_PID As Integer = 50000000
        Dim fsw_ADC As Integer = 200000000

        '*************************** Power Stage Components ***********************
        Dim Lbuck As Single = CDbl(nudLoopBLbuck.Value) * 10 ^ (-9)
        Dim Lbuck_DCR As Single = CDbl(nudLoopBLbuckDCR.Value) * 0.001

        Dim Bank1Ncap As Single = CSng(nudLoopBBank1Ncap.Value)
        ' Capacitance is entered in µF and ESR in mΩ. ESL is fixed at zero, so the jw*Esl terms
        ' below add nothing.
        Dim Bank1C As Single = CDbl(nudLoopBBank1C.Value) * 10 ^ (-6)
        Dim Bank1Rc As Single = CDbl(nudLoopBBank1Rc.Value) * 0.001
        Dim Bank1Esl As Single = 0

        Dim Bank2Ncap As Single = CSng(nudLoopBBank2Ncap.Value)
        Dim Bank2C As Single = CDbl(nudLoopBBank2C.Value) * 10 ^ (-6)
        Dim Bank2Rc As Single = CDbl(nudLoopBBank2Rc.Value) * 0.001
        Dim Bank2Esl As Single = 0

        ' RL2 is entered in µΩ and L2 in nH; together they form the series branch that feeds banks
        ' 3 and 4.
        Dim RL2 As Single = CDbl(nudLoopBRL2.Value) * 10 ^ (-6)
        Dim L2 As Single = CDbl(nudLoopBL2.Value) * 10 ^ (-9)

        Dim Bank3Ncap As Single = CSng(nudLoopBBank3Ncap.Value)
        Dim Bank3C As Single = CDbl(nudLoopBBank3C.Value) * 10 ^ (-6)
        Dim Bank3Rc As Single = CDbl(nudLoopBBank3Rc.Value) * 0.001
        Dim Bank3Esl As Single = 0

        Dim Bank4Ncap As Single = CSng(nudLoopBBank4Ncap.Value)
        Dim Bank4C As Single = CDbl(nudLoopBBank4C.Value) * 10 ^ (-6)
        Dim Bank4Rc As Single = CDbl(nudLoopBBank4RC.Value) * 0.001
        Dim Bank4Esl As Single = 0
        '*************************************************************************

        Dim DutyCycle As Single = Vo / Vinnorm
        Dim Vdesense As Single = 3 / 1000
        Dim Vpos2 As Single = 1 / 1000

        'CALCULATE POWER STAGE TRANSFER FUNCTION******************
        Dim Voffset As Single = 1 / Nph * (DutyCycle * Vdesense + (1 - DutyCycle) * Vpos2)
        ' Nph identical phases in parallel divide inductance and DCR by Nph, e.g. 100 nH over 4
        ' phases gives 25 nH.
        Dim LbuckNph As Single = Lbuck / Nph
        Dim DCRNph As Single = Lbuck_DCR / Nph

        ' LC double pole of the paralleled inductor against the sum of all four banks. Example: 25
        ' nH with 1000 µF total gives sqrt(2.5e-11) = 5e-6, so Fdp ≈ 31.8 kHz.
        Dim Fdp As Single = 1 / (2 * PI * Sqrt(LbuckNph * (Bank3C * Bank3Ncap + Bank4C * Bank4Ncap + Bank1C * Bank1Ncap + Bank2C * Bank2Ncap)))

        ' Scale factor applied to every AVP feedback product below (LpSCB and ZoutSCB).
        Dim DesenseTimeLoss As Single = 0.9 / 1000

        '*******Loop B*******
        Dim LpSCBNC As Complex()
        Dim GtoB As Complex()
        Dim LpSCB As Complex()
        Dim LpNSCB As Complex()
        Dim ZoutSCB As Complex()

        ReDim LpSCBNC(numOfPoints - 1)
        ReDim GtoB(numOfPoints - 1)
        ReDim LpSCB(numOfPoints - 1)
        ReDim LpNSCB(numOfPoints - 1)
        ReDim ZoutSCB(numOfPoints - 1)

        ' Shown in kHz, e.g. 31.83. btnLoopBRecCalculate_Click parses this text back as its base
        ' frequency.
        txtLoopBDoublePole.Text = Format(Fdp / 1000, "#.00")


        For i As Integer = 0 To numOfPoints - 1

            Dim w As Single = 2 * PI * frequencyPoints(i)
            Dim jw As New Complex(0, w)

            ' Impedance of the paralleled inductor: DCR plus jωL.
            Dim ZL As Complex = DCRNph + jw * LbuckNph

            ' Ncap identical capacitors in parallel divide the single-capacitor impedance by Ncap.
            ' Banks 1 and 2 are always included. Only banks 3 and 4 can be switched off.
            Dim Zfa As Complex = (Bank1Rc + jw * Bank1Esl + 1 / (jw * Bank1C)) / Bank1Ncap
            Dim Zfb As Complex = (Bank2Rc + jw * Bank2Esl + 1 / (jw * Bank2C)) / Bank2Ncap

            Dim ZL2 As Complex = RL2 + jw * L2

            Dim Zfc As Complex
            Dim Zfd As Complex

            ' A bank 3 or 4 count below one is modelled as a 1e8 Ω open, so the parallel
            ' combination Zfe collapses to the other bank.
            If Bank3Ncap >= 1 Then
                Zfc = Bank3Rc / Bank3Ncap + jw * (Bank3Esl / Bank3Ncap) + 1 / (jw * Bank3C * Bank3Ncap)
            Else
                Zfc = 10 ^ 8
            End If

            If Bank4Ncap >= 1 Then
                Zfd = Bank4Rc / Bank4Ncap + jw * (Bank4Esl / Bank4Ncap) + 1 / (jw * Bank4C * Bank4Ncap)
            Else
                Zfd = 10 ^ 8
            End If

            ' Zfe is banks 3 and 4 in parallel. Zfcd adds the RL2/L2 branch in series in front of
            ' them.
            Dim Zfe As Complex = Zfc * Zfd / (Zfc + Zfd)
            Dim Zfcd As Complex = ZL2 + Zfe

            ' Zse is banks 1 and 2 in parallel with the Zfcd branch. The plant is the divider from
            ' ZL into Zse, times the divider from that node down to Zfe. This gives the voltage
            ' across banks 3/4 per volt of drive.
            Dim Zse As Complex = 1 / (1 / Zfa + 1 / Zfb + 1 / Zfcd)
            LpSCBNC(i) = Zse / (Zse + ZL) * (Zfe / Zfcd)

            Dim Ztotal As Complex
            Dim AVP As Complex
            Dim Zout As Complex
            Dim Gamma As Complex

            ' Ztotal2 equals Zse computed another way. Ztotal is then 1/(ZL + Zse), the inductor
            ' current per volt of drive, used in the AVP feedback term.
            Dim Zfe2 As Complex = 1 / (1 / Zfc + 1 / Zfd)
            Dim Zfcd2 As Complex = 1 / (ZL2 + Zfe2)
            Dim Ztotal2 As Complex = 1 / (1 / Zfa + 1 / Zfb + Zfcd2)
            Ztotal = 1 / (ZL + Ztotal2)

            'Calculate AVP gain
            Dim KpAvpBin As String = Int2Bin(CInt(txtLoopBNphKpAVP.Text), 6)
            ' Six-bit code: high three bits are exponent, low three are mantissa. A nonzero
            ' exponent adds an implicit 8 and drops the exponent by one. Example: code 45 = 101101
            ' gives exp 4, mant 13, so KpAvp = 13·2^-9 ≈ 0.0254. Code 5 keeps exp 0 and gives
            ' 5·2^-13.
            Dim KpAvpExp As Integer = Bin2Int(KpAvpBin.Substring(0, 3), False)
            Dim KpAvpMant As Integer = Bin2Int(KpAvpBin.Substring(3), False)
            If KpAvpExp <> 0 Then
                KpAvpExp = KpAvpExp - 1
                KpAvpMant = KpAvpMant + 8
            End If
            Dim KpAvp As Single = KpAvpMant * 2 ^ (KpAvpExp - 13)

            ' First-order sampled low-pass KpAvp/(1-(1-KpAvp)z^-1). At w = 0 it reduces to exactly
            ' 1.
            AVP = KpAvp / (1 - (1 - KpAvp) * Complex.Exp(-jw / fsw_PID))

            ' Zout is the open-loop output impedance: ZL in parallel with banks 1, 2 and the Zfcd
            ' branch. Gamma weights the AVP term in ZoutSCB. It is one minus Zout over the bank
            ' 3/4 impedance, times the divider from ZL into banks 1 and 2.
            Zout = 1 / (1 / ZL + 1 / Zfa + 1 / Zfb + 1 / Zfcd)
            Dim Gamma1 As Complex = 1 - Zout / (1 / (1 / Zfc + 1 / Zfd))
            Dim Gamma2 As Complex = 1 / (1 / Zfa + 1 / Zfb)
            Dim Gamma3 As Complex = Gamma2 / (Gamma2 + ZL)
            Gamma = Gamma1 * Gamma3

            ' The decodes below depend only on the text boxes, so they give the same values at
            ' every frequency point. Kp always adds the implicit 8 and caps the exponent at 6, so
            ' code 63 decodes as (8+7)·2^(6-15) = 15/512, the same as exponent 6.
            Dim KpBin As String = Int2Bin(CInt(txtLoopBNphKp.Text), 6)
            Dim KpExp As Integer = Bin2Int(KpBin.Substring(0, 3), False)
            If KpExp > 6 Then
                KpExp = 6
            End If
            Dim KpMant As Integer = Bin2Int(KpBin.Substring(3), False)
            Dim Kp As Single = (8 + KpMant) * 2 ^ (KpExp - 15)

            Dim KiBin As String = Int2Bin(CInt(txtLoopBNphKi.Text), 6)
            Dim KiExp As Integer = Bin2Int(KiBin.Substring(0, 3), False)
            If KiExp > 6 Then
                KiExp = 6
            End If
            Dim KiMant As Integer = Bin2Int(KiBin.Substring(3), False)
            ' Ki uses the same six-bit layout as Kp but with a 2^-25 offset.
            Dim Ki As Single = (8 + KiMant) * 2 ^ (KiExp - 25)

            ' Kd is seven bits: a four-bit exponent capped at 14 and a three-bit mantissa, offset
            ' 2^-16.
            Dim KdBin As String = Int2Bin(CInt(txtLoopBNphKd.Text), 7)
            Dim KdExp As Integer = Bin2Int(KdBin.Substring(0, 4), False)
            If KdExp > 14 Then
                KdExp = 14
            End If
            Dim KdMant As Integer = Bin2Int(KdBin.Substring(4), False)
            Dim Kd As Single = (8 + KdMant) * 2 ^ (KdExp - 16)

            Dim Kfp1Bin As String = Int2Bin(CInt(txtLoopBNphKfp1.Text), 6)
            Dim Kfp1Exp As Integer = Bin2Int(Kfp1Bin.Substring(0, 3), False)
            If Kfp1Exp > 6 Then
                Kfp1Exp = 6
            End If
            Dim Kfp1Mant As Integer = Bin2Int(Kfp1Bin.Substring(3), False)
            ' Kfp1 and Kfp2 share the six-bit layout with a 2^-12 offset.
            Dim Kfp1 As Single = (8 + Kfp1Mant) * 2 ^ (Kfp1Exp - 12)

            Dim Kfp2Bin As String = Int2Bin(CInt(txtLoopBNphKfp2.Text), 6)
            Dim Kfp2Exp As Integer = Bin2Int(Kfp2Bin.Substring(0, 3), False)
            If Kfp2Exp > 6 Then
                Kfp2Exp = 6
            End If
            Dim Kfp2Mant As Integer = Bin2Int(Kfp2Bin.Substring(3), False)
            Dim Kfp2 As Single = (8 + Kfp2Mant) * 2 ^ (Kfp2Exp - 12)

            ' Bandwidth of the AVP filter: fs/(2π)·K/(1-K). With KpAvp = 13/512 this is about
            ' 7.958e6·0.02605 ≈ 207 kHz, shown in kHz. KpAvp = 1 divides by zero.
            Dim BW As Single = fsw_PID / (2 * PI) * (KpAvp / (1 - KpAvp))
            SetValue(nudLoopBAvpBW, BW / 1000)

            Dim tDelay As Single = 3 * 10 ^ (-8)
            Dim tDelaySec1 As Single = 4 / fsw_ADC
            Dim tDelaySec2 As Single = 6 / fsw_ADC

            Dim GdelayTotal As Complex = Complex.Exp(-jw * (tDelaySec1 + tDelaySec2 + tDelay))

            'TOTAL PID CONTROLLER GAIN****************************************************************
            Dim dT As Integer = 5000000

            ' Two extra real poles in the Kfp1 path: one at dT = 5 MHz, and one at 1/(2π·2.2 ns) ≈
            ' 72 MHz.
            Dim LPF1S1 As Complex = 1 / (1 + jw / (2 * PI * dT))
            Dim LPF1S2 As Complex = 1 / (1 + 2.2E-09 * jw)

            ' The compensator sum is scaled by 1/T1 = 400.
            Dim T1 As Single = 0.0025

            ' Ki/(1-z^-1) is a sampled integrator. Kd uses a backward difference (1-z^-1).
            ' PidFilter and gDelay are first-order low-passes in Kfp2 and Kfp1, and gDelay also
            ' carries one sample of delay and the two analog poles.
            Dim PidI As Complex = Ki / (1 - Complex.Exp(-jw / fsw_PID))
            Dim PidPD As Complex = Kp + Kd * (1 - Complex.Exp(-jw / fsw_PID))
            Dim PidFilter As Complex = Kfp2 / (1 - (1 - Kfp2) * Complex.Exp(-jw / fsw_PID))
            Dim gDelay As Complex = Kfp1 * Complex.Exp(-jw / fsw_PID) * LPF1S1 * LPF1S2 / (1 - (1 - Kfp1) * Complex.Exp(-jw / fsw_PID))

            ' Only the P and D terms pass through the Kfp2 filter; the integral term bypasses it.
            GtoB(i) = 1 / T1 * (PidI + PidPD * PidFilter) * gDelay

            '******************************************************************************************
            'Plant with Loop Gain
            LpSCB(i) = GtoB(i) * Vinnorm * LpSCBNC(i) / (1 + GtoB(i) * Vinnorm * Ztotal * DesenseTimeLoss * AVP)

            ' LpNSCB is the plain product of compensator, input voltage and plant. LpSCB above
            ' divides it by 1 plus the inner AVP path (compensator·Vin·Ztotal·scale·AVP).
            LpNSCB(i) = GtoB(i) * Vinnorm * LpSCBNC(i)

            ' Closed-loop output impedance with AVP: open-loop Zout plus the Gamma-weighted AVP
            ' term, all divided by 1 + LpSCB.
            ZoutSCB(i) = (Zout + Gamma * AVP * DesenseTimeLoss * LpSCB(i)) / (1 + LpSCB(i))

            ' Gain is stored in dB, and phase in degrees from Complex.Phase, which lies in
            ' -180..180.
            lstLoopBGainPoints(BODETYPE_OUTPUTMODEL)(i) = 20 * Log10(LpSCBNC(i).Magnitude)
            lstLoopBPhasePoints(BODETYPE_OUTPUTMODEL)(i) = 180 / PI * LpSCBNC(i).Phase

            lstLoopBGainPoints(BODETYPE_COMPENSATOR)(i) = 20 * Log10(GtoB(i).Magnitude)
            lstLoopBPhasePoints(BODETYPE_COMPENSATOR)(i) = 180 / PI * GtoB(i).Phase

            lstLoopBGainPoints(BODETYPE_LOOPGAIN_AVP)(i) = 20 * Log10(LpSCB(i).Magnitude)
            ' Loop-gain phase is moved by 180° into -180..180, so a raw -180° becomes 0 and the
            ' value at crossover reads as phase margin. Example: raw -135° stores 45°; raw +30°
            ' fails the test and stores -150°.
            If 180 + 180 / PI * LpSCB(i).Phase >= -180 And 180 + 180 / PI * LpSCB(i).Phase <= 180 Then
                lstLoopBPhasePoints(BODETYPE_LOOPGAIN_AVP)(i) = 180 + 180 / PI * LpSCB(i).Phase
            Else : lstLoopBPhasePoints(BODETYPE_LOOPGAIN_AVP)(i) = -180 + 180 / PI * LpSCB(i).Phase
            End If

            lstLoopBGainPoints(BODETYPE_LOOPGAIN_NOAVP)(i) = 20 * Log10(LpNSCB(i).Magnitude)
            If 180 + 180 / PI * LpNSCB(i).Phase >= -180 And 180 + 180 / PI * LpNSCB(i).Phase <= 180 Then
                lstLoopBPhasePoints(BODETYPE_LOOPGAIN_NOAVP)(i) = 180 + 180 / PI * LpNSCB(i).Phase
            Else : lstLoopBPhasePoints(BODETYPE_LOOPGAIN_NOAVP)(i) = -180 + 180 / PI * LpNSCB(i).Phase
            End If

            lstLoopBGainPoints(BODETYPE_ZOUT_AVP)(i) = 20 * Log10(ZoutSCB(i).Magnitude)
            lstLoopBPhasePoints(BODETYPE_ZOUT_AVP)(i) = 180 / PI * ZoutSCB(i).Phase

            Dim ZoutNoAvp As Complex = Zout / (1 + LpNSCB(i))
            lstLoopBGainPoints(BODETYPE_ZOUT_NOAVP)(i) = 20 * Log10(ZoutNoAvp.Magnitude)
            lstLoopBPhasePoints(BODETYPE_ZOUT_NOAVP)(i) = 180 / PI * ZoutNoAvp.Phase

        Next

        ' Each curve index from BODETYPE_OUTPUTMODEL to BODETYPE_ZOUT_NOAVP is scanned. A failure
        ' in any curve skips the remaining curves and shows the exception.
        Try
            For j As Integer = BODETYPE_OUTPUTMODEL To BODETYPE_ZOUT_NOAVP

                ' Starting gainPrev and phasePrev at 0 means the first point can never count as a
                ' sign change.
                Dim gainPrev As Single = 0
                Dim phasePrev As Single = 0
                Dim gainMarginFound As Boolean = False

                ' A crossover of 0 means none was found. loopBphaseMargin and loopBgainMargin are
                ' not cleared, so a curve without a crossing keeps the value from an earlier run.
                loopBcrossFsw(j) = 0
                For i As Integer = 0 To numOfPoints - 1

                    ' The first change of sign in dB gain between neighbouring points is taken as
                    ' the 0 dB crossover. Its phase magnitude there is the phase margin. A point
                    ' exactly at 0 dB sets gainPrev to 0, so neither it nor the next point
                    ' triggers.
                    If (lstLoopBGainPoints(j)(i) * gainPrev) < 0 And (loopBcrossFsw(j) = 0) Then
                        loopBcrossFsw(j) = frequencyPoints(i)
                        loopBphaseMargin(j) = Abs(lstLoopBPhasePoints(j)(i))
                    End If
                    gainPrev = lstLoopBGainPoints(j)(i)

                    ' The first sign change of the stored phase gives the gain margin as the
                    ' negated dB gain at that point.
                    If (lstLoopBPhasePoints(j)(i) * phasePrev) < 0 And gainMarginFound = False Then
                        loopBgainMargin(j) = -lstLoopBGainPoints(j)(i)
                        gainMarginFound = True
                    End If
                    phasePrev = lstLoopBPhasePoints(j)(i)
                Next
            Next j
        Catch ex As Exception
            MsgBox(ex.ToString)

        End Try


    End Sub

    ''' <summary>
    ''' Z1 greater than Z2 warns only while real zeroes are selected. Z1 not above Z2 clears the
    ''' warning, and otherwise the existing text is left as is.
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

    Private Sub nudLoopBP1_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopBP2.ValueChanged, nudLoopBP1.ValueChanged

        ' The warning appears whenever P1 is below P2, regardless of the zero-type buttons, and
        ' clears otherwise.
        If nudLoopBP1.Value < nudLoopBP2.Value Then
            SetWarning(nudLoopBP2, "P_Low should be smaller than P_High.")
        Else
            SetWarning(nudLoopBP2, "")
        End If

    End Sub

    ''' <summary>
    ''' Derives recommended coefficients from the switching frequency (entered in kHz), the phase
    ''' count (combo index + 1) and the double-pole frequency that the gain/phase calculation left
    ''' in txtLoopBDoublePole.
    ''' </summary>
    Private Sub btnLoopBRecCalculate_Click(sender As Object, e As EventArgs) Handles btnLoopBRecCalculate.Click

        Dim ADC_rate As Integer = 50000000
        Dim fsw As Integer = CInt(txtLoopBFsw.Text) * 1000

        Dim Nph As Integer = cboLoopBSelectedPhase.SelectedIndex + 1
        Dim f_filter As Single = fsw / 3
        Dim f_sense_delay As Single = fsw * Nph / 3

        ' A continuous pole at f becomes the sampled first-order coefficient 2πf/(Fs + 2πf).
        ' Example: 600 kHz with 2 phases gives f_sense_delay = 400 kHz, so α = 2.513e6/52.513e6 ≈
        ' 0.0479.
        Dim f_adc1_filter As Single = 2 * PI * f_sense_delay / (ADC_rate + 2 * PI * f_sense_delay)
        Dim f_adc2_filter As Single = 2 * PI * f_filter / (ADC_rate + 2 * PI * f_filter)

        ' Throws if the double-pole box does not hold a number. Fdp is halved for the integral
        ' zero, and doubled both for the derivative zero and for the AVP pole.
        Dim f_ZpLowZi As Single = CSng(txtLoopBDoublePole.Text) * 1000
        Dim f_ZiLow As Single = f_ZpLowZi / 2
        Dim f_ZdLowZd As Single = 2 * f_ZpLowZi
        Dim f_ZpHighZd As Single = 2 * f_ZpLowZi
        Dim Vinnorm As Single = CSng(nudLoopBVinNormal.Value)
        Dim Gain1Hz As Integer = CInt(nudLoopBGain1Hz.Value)
        Dim Vdesense As Single = 0.0025
        txtLoopBRecKfp1.Text = CalculateKfpNph(f_adc1_filter).ToString
        txtLoopBRecKfp2.Text = CalculateKfpNph(f_adc2_filter).ToString

        '***********Calculate Ki****************************
        Dim Ki As Single = Pow(10, ((Gain1Hz - 20 * Log10(Vinnorm / (Vdesense))) / 20)) * 2 * PI / ADC_rate
        ' Ki is the 1 Hz gain in dB minus 20·log10(Vinnorm/Vdesense), taken back to linear and
        ' scaled by 2π/ADC_rate. For 12 V, the ratio 4800 is about 73.6 dB.
        txtLoopBRecKi.Text = CStr(CalculateKiNph(Ki))

        '***********Calculate Kp****************************
        Dim Kp As Single = (f_ZiLow * ADC_rate * Ki * f_adc2_filter + f_ZdLowZd * ADC_rate * Ki * f_adc2_filter _
                            - 2 * PI * f_ZiLow * f_ZdLowZd * Ki + 2 * PI * f_ZiLow * f_ZdLowZd * Ki * f_adc2_filter) _
                            / (2 * PI * f_ZiLow * f_ZdLowZd * f_adc2_filter)
        ' Kp is solved from Ki, the Kfp2 coefficient and the two zero frequencies f_ZiLow and
        ' f_ZdLowZd.
        txtLoopBRecKp.Text = CalculateKpNph(Kp).ToString

        '***********Calculate Kd****************************
        Dim Kd As Single = Pow(ADC_rate, 2) * Ki / (4 * PI ^ 2 * f_ZiLow * f_ZdLowZd)
        ' Kd = Fs²·Ki/(4π²·f_ZiLow·f_ZdLowZd), using the same two zero frequencies as Kp.
        txtLoopBRecKd.Text = CalculateKdNph(Kd).ToString

        '***********Calculate KpAVP****************************
        Dim KpAvp As Single = 2 * PI * f_ZpHighZd / (ADC_rate + 2 * PI * f_ZpHighZd)
        txtLoopBRecKpAVP.Text = CalculateKpavpNph(KpAvp).ToString


    End Sub

    Private Sub RefreshForm()

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' The maximum phase count read from the device register decides whether Loop B is shown.
        Dim MaxPhase As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_NPH_MAX)  'Get Max Phase
        Dim TotalNumberOfBanks As Integer = CInt(MaxPhase.ToString)

        'Update i2c address
        If GlobalVariables.Use8BitAddress Then
            ' In 8-bit mode the stored address is doubled (shifted left one bit), e.g. 0x40 shows
            ' as 0x80.
            Me.Text = "Feedback Loop - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
        Else
            Me.Text = "Feedback Loop - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)     'Set the form name to the i2c address
        End If

        'Hide LoopB
        If TotalNumberOfBanks = 0 Then
            ' The tab-count checks make repeated refreshes idempotent: Loop B is removed only when
            ' both tabs exist and reinserted at index 1 only when it is missing.
            If tbcTopLevel.TabPages.Count = 2 Then
                tbcTopLevel.TabPages.Remove(tabLoopB)
            End If

        Else
            If tbcTopLevel.TabPages.Count = 1 Then
                tbcTopLevel.TabPages.Insert(1, tabLoopB)
            End If
        End If

        ' Any exception from a SetValue call stops the remaining assignments for both loops and is
        ' shown in a message box. The updates after End Try still run.
        Try
            'LOOP A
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

            'LOOP B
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


        ' Runs after the stored values are in the controls, so the slew-rate and PID-reduction
        ' updates see the loaded parameters.
        UpdateLoopAStartupSlewRate()
        UpdateLoopAPidReduction()

        UpdateLoopBStartupSlewRate()
        UpdateLoopBPidReduction()

        'calls every control
        For Each tb As TabPage In tbcTopLevel.TabPages
            ' Each direct child control of each tab page currently in tbcTopLevel is refreshed. A
            ' removed Loop B tab is skipped.
            For Each cont As Control In tb.Controls
                RefreshForm(cont)
            Next
        Next

    End Sub

End Class
