' Models a multiphase power stage and its digital compensator in the frequency domain, and
' suggests compensator settings for the second loop on the feedback-loop form.
' CalculateLoopBGainPhase reads the power-stage and coefficient controls and builds complex
' impedances and transfer functions at each entry of frequencyPoints. It fills the shared
' lstLoopBGainPoints/lstLoopBPhasePoints curves, then scans them for crossover, phase margin and
' gain margin. It also writes the LC double-pole frequency into txtLoopBDoublePole, which
' btnLoopBRecCalculate_Click parses, so the plot calculation has to run before recommendations are
' requested. RefreshForm loads the selected device's stored parameters into the controls and shows
' or hides the Loop B tab.
Imports System.Numerics
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class SierraFeedbackLoop
    Inherits System.Windows.Forms.Form

#Region "graphing function"
    Private Sub CalculateLoopBGainPhase()
        '-Feedback Attenuator
        Dim V_batt As Single = Convert.ToSingle(Me.nudLoopBVinNormal.Value)
        Dim V_ref As Single = Convert.ToSingle(Me.nudLoopBRecVout.Value)

        'Simulation parameters
        '-CL freq
        Dim n_main As Integer = CInt(Me.txtLoopBNph.Text)
        Dim LP1_Fsw As Single = CSng(SierraFsw(n_main, GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_OSRATE)) * 1000)
        ' fs_h is the sample rate of every digital filter below: each z^-1 is written as
        ' Complex.Exp(-s / fs_h), one 20 ns step.
        Dim fs_h As Int32 = 50000000     ' frequency resolution
        ' At 5 ns per count, tAdc below is 4 counts (20 ns) and tPwm is 6 counts (30 ns).
        Dim fs_l As Int32 = 200000000    ' timing resolution: 5ns

        'system parameters
        '-Power stage parameters
        Dim Lbuck As Single = CDbl(Me.nudLoopBLbuck.Value) * 0.000000001
        Dim Lbuck_DCR As Single = CDbl(Me.nudLoopBLbuckDCR.Value) * 0.001
        Dim bank1ncap As Single = CSng(Me.nudLoopBBank1Ncap.Value)
        Dim C1_1 As Single = CDbl(Me.nudLoopBBank1C.Value) * 0.000001
        Dim RC1_1 As Single = CDbl(Me.nudLoopBBank1Rc.Value) * 0.001
        ' With every ESL at zero, each bank is a pure series resistor and capacitor.
        Dim ESL1_1 As Single = 0.0F   'no esr error in ldo bank
        Dim bank2ncap As Single = CSng(Me.nudLoopBBank2Ncap.Value)
        Dim C1_2 As Single = CDbl(Me.nudLoopBBank2C.Value) * 0.000001
        Dim RC1_2 As Single = CDbl(Me.nudLoopBBank2Rc.Value) * 0.001
        Dim ESL1_2 As Single = 0.0F   'no esr error in ldo bank

        '-Output inductance
        Dim R_L2 As Single = CDbl(Me.nudLoopBRL2.Value) * 0.000001
        ' R_L2 is scaled by 1e-6, so its control is read in micro-ohms, unlike the milliohm DCR
        ' fields.
        Dim L2 As Single = CDbl(Me.nudLoopBL2.Value) * 0.000000001

        '-Additional LDO banks
        Dim bank3ncap As Single = CSng(Me.nudLoopBBank3Ncap.Value)
        Dim C1_3 As Single = CDbl(Me.nudLoopBBank3C.Value) * 0.000001
        Dim RC1_3 As Single = CDbl(Me.nudLoopBBank3Rc.Value) * 0.001
        Dim ESL1_3 As Single = 0.0F   'no esr error in ldo bank
        Dim bank4ncap As Single = CSng(Me.nudLoopBBank4Ncap.Value)
        Dim C1_4 As Single = CDbl(Me.nudLoopBBank4C.Value) * 0.000001
        Dim RC1_4 As Single = CDbl(Me.nudLoopBBank4RC.Value) * 0.001
        Dim ESL1_4 As Single = 0.0F   'no esr error in ldo bank

        Dim k As Single = V_ref / V_batt
        Dim Rfb As Single = 0.003             '3mOhm
        Dim Rfbg As Single = 0.001            '1mOhm

        Dim Rfb_ As Single = 1 / n_main * (k * Rfb + (1.0F - k) * Rfbg)

        ' Rfb_p is an inductance, not a resistance: Lbuck/n_main is the n_main phase inductors in
        ' parallel, and ZFB multiplies it by s; Rdcr treats their DCRs the same way.
        Dim Rfb_p As Single = Lbuck / n_main
        Dim Rdcr As Single = Lbuck_DCR / n_main

        ' Double pole of the paralleled inductance with the total capacitance of all four banks
        ' (L2 is left out). Example: Lbuck 100 nH, n_main 4 gives 25 nH; with 1 mF total,
        ' sqrt(2.5e-11) = 5e-6 s, so fp_LC is about 31.8 kHz and the text box shows "31.83".
        Dim fp_LC As Single = 1 / (2 * Math.PI * Math.Sqrt(Rfb_p * (C1_3 * bank3ncap + C1_4 * bank4ncap + C1_1 * bank1ncap + C1_2 * bank2ncap)))
        Dim Atten As Single = 0.0009  ' still could be a problem if atten gain is different for Vp and Vn

        'Setup arrays to store loop gain and phase
        Dim Zp(numOfPoints - 1) As Complex
        Dim Gdcm(numOfPoints - 1) As Complex
        Dim Gdcmv(numOfPoints - 1) As Complex
        Dim Gdcmv2(numOfPoints - 1) As Complex
        Dim Zout(numOfPoints - 1) As Complex

        'Set form to display Double Pole
        Me.txtLoopBDoublePole.Text = Format(fp_LC / 1000.0F, "#.00")
        'Calculate loop gain and phase
        For i As Integer = 0 To numOfPoints - 1
            ' Every quantity in the loop is evaluated at s = jω for this single frequency point.
            Dim Awrad As Single = 2 * Math.PI * frequencyPoints(i)     ' omega = 2 * pi * f
            Dim s As New Complex(0, Awrad)      'imaginary part = w * i

            'Mathematical formulas from PowerPoint calculator
            Dim ZFB As Complex = Rdcr + s * Rfb_p
            'v dc mode full tanh high-pass difference referred to ideal pwm
            Dim Zbank1 As Complex = (RC1_1 + s * ESL1_1 + 1 / (s * C1_1)) / bank1ncap
            Dim Zbank2 As Complex = (RC1_2 + s * ESL1_2 + 1 / (s * C1_2)) / bank2ncap
            Dim ZL2 As Complex = R_L2 + s * L2
            Dim Zbank3 As Complex
            ' A bank with no capacitors is replaced by 1e8 ohms, which acts as an open branch in
            ' the parallel sums below and keeps 1/(s*C*0) from being formed.
            If bank3ncap >= 1 Then
                Zbank3 = (RC1_3 / bank3ncap) + s * (ESL1_3 / bank3ncap) + 1 / (s * C1_3 * bank3ncap)
            Else
                Zbank3 = 100000000
            End If

            Dim Zbank4 As Complex
            If bank4ncap >= 1 Then
                Zbank4 = (RC1_4 / bank4ncap) + s * (ESL1_4 / bank4ncap) + 1 / (s * C1_4 * bank4ncap)
            Else
                Zbank4 = 100000000
            End If

            ' When both optional banks are absent, this is 5e7 ohms, so the L2 branch is
            ' effectively open and only banks 1 and 2 load the stage.
            Dim Zbank34 As Complex = (Zbank3 * Zbank4) / (Zbank3 + Zbank4)
            Dim ZL2_ As Complex = ZL2 + Zbank34
            'v dc mode full tmod reg high-pass difference referred to ideal pwm
            Dim Zload As Complex = 1 / (1 / Zbank1 + 1 / Zbank2 + 1 / ZL2_)
            ' Zp is the open-loop transfer from switch node to the far banks: the divider of ZFB
            ' against the whole load, times the share of the L2 branch that falls across banks 3
            ' and 4.
            Zp(i) = Zload / (Zload + ZFB) * (Zbank34 / ZL2_)

            Dim iL2Sense, Havp, ZPP, Gzl As Complex

            ' These recompute the same parallel combinations as Zbank34 and Zload; iL2Sense is
            ' then the admittance seen from the switch node, the current drawn per volt applied.
            Dim ZL2_Bank34 As Complex = 1 / (1 / Zbank3 + 1 / Zbank4)    'include 2 ldo banks
            Dim ZL2_Bank34Inv As Complex = 1 / (ZL2 + ZL2_Bank34)
            Dim ZL_Parallel As Complex = 1 / (1 / Zbank1 + 1 / Zbank2 + ZL2_Bank34Inv)
            iL2Sense = 1 / (ZFB + ZL_Parallel)

            'Decode AVP filter coefficient
            Dim kpavpBits As String = Int2Bin(CInt(Me.txtLoopBNphKpAVP.Text), 6)
            Dim kpavpExp As Integer = Bin2Int(kpavpBits.Substring(0, 3), False)
            Dim kpavpMan As Integer = Bin2Int(kpavpBits.Substring(3), False)
            If kpavpExp <> 0 Then
                kpavpExp = kpavpExp - 1
                kpavpMan = kpavpMan + 8
            End If
            Dim Kpavp As Single = CSng(kpavpMan * Math.Pow(2, kpavpExp - 13))
            ' First-order IIR low-pass, Kpavp / (1 - (1 - Kpavp) z^-1), with unity gain at DC.
            Havp = Kpavp / (1 - (1 - Kpavp) * Complex.Exp(-s / fs_h))
            ' ZPP is the open-loop output impedance: the feed path, both near banks and the L2
            ' branch all in parallel.
            ZPP = 1 / (1 / ZFB + 1 / Zbank1 + 1 / Zbank2 + 1 / ZL2_)
            Dim Gzl_com As Complex = 1 - ZPP / (1 / (1 / Zbank3 + 1 / Zbank4))
            Dim Zbank12 As Complex = 1 / (1 / Zbank1 + 1 / Zbank2)
            Dim Gzpp As Complex = Zbank12 / (Zbank12 + ZFB)
            Gzl = Gzl_com * Gzpp

            'Decode compensator coefficients
            Dim kpBits As String = Int2Bin(CInt(Me.txtLoopBNphKp.Text), 6)
            Dim kpExp As Integer = Bin2Int(kpBits.Substring(0, 3), False)
            If kpExp > 6 Then
                kpExp = 6
            End If
            Dim kpMan As Integer = Bin2Int(kpBits.Substring(3), False)
            Dim Kp As Single = CSng((8 + kpMan) * Math.Pow(2, kpExp - 15))
            Dim kiBits As String = Int2Bin(CInt(Me.txtLoopBNphKi.Text), 6)
            Dim kiExp As Integer = Bin2Int(kiBits.Substring(0, 3), False)
            If kiExp > 6 Then
                kiExp = 6
            End If
            Dim kiMan As Integer = Bin2Int(kiBits.Substring(3), False)
            ' Ki uses the same format as Kp, but with a scale of 2^-25.
            Dim Ki As Single = CSng((8 + kiMan) * Math.Pow(2, kiExp - 25))
            ' Kd is a seven-character string: four exponent bits capped at 14, then three mantissa
            ' bits, scaled by 2^-16.
            Dim kdBits As String = Int2Bin(CInt(Me.txtLoopBNphKd.Text), 7)
            Dim kdExp As Integer = Bin2Int(kdBits.Substring(0, 4), False)
            If kdExp > 14 Then
                kdExp = 14
            End If
            Dim kdMan As Integer = Bin2Int(kdBits.Substring(4), False)
            Dim Kd As Single = CSng((8 + kdMan) * Math.Pow(2, kdExp - 16))
            Dim kfp1Bits As String = Int2Bin(CInt(Me.txtLoopBNphKfp1.Text), 6)
            Dim kfp1Exp As Integer = Bin2Int(kfp1Bits.Substring(0, 3), False)
            If kfp1Exp > 6 Then
                kfp1Exp = 6
            End If
            Dim kfp1Man As Integer = Bin2Int(kfp1Bits.Substring(3), False)
            ' Both feed-path filter coefficients share the format, with a scale of 2^-12.
            Dim Kfp1 As Single = CSng((8 + kfp1Man) * Math.Pow(2, kfp1Exp - 12))
            Dim kfp2Bits As String = Int2Bin(CInt(Me.txtLoopBNphKfp2.Text), 6)
            Dim kfp2Exp As Integer = Bin2Int(kfp2Bits.Substring(0, 3), False)
            If kfp2Exp > 6 Then
                kfp2Exp = 6
            End If
            Dim kfp2Man As Integer = Bin2Int(kfp2Bits.Substring(3), False)
            Dim Kfp2 As Single = CSng((8 + kfp2Man) * Math.Pow(2, kfp2Exp - 12))

            ' fAvp approximates the corner of Havp from Kpavp/(1 - Kpavp) = 2πf/fs_h; Kpavp = 0.01
            ' gives about 80.4 kHz.
            Dim fAvp As Single = CSng(fs_h / (2 * Math.PI) * (Kpavp / (1 - Kpavp)))
            'Loop delays
            Dim tDelay As Single = 0.00000003F
            Dim tAdc As Single = CSng(4 / fs_l)
            Dim tPwm As Single = CSng(6 / fs_l)
            ' Pure transport delay for tAdc + tPwm + tDelay = 20 + 30 + 30 = 80 ns.
            Dim Hdelay As Complex = Complex.Exp(-s * (tAdc + tPwm + tDelay))
            Dim fFilter As Integer = 5000000
            Dim Hfilter As Complex = 1 / (1 + s / (2 * Math.PI * fFilter))
            ' Single pole with a 2.2 ns time constant, about 72 MHz; Hfilter adds a pole at 5 MHz.
            Dim Hrc As Complex = 1 / (1 + 0.0000000022 * s)
            ' 1/Ra_k = 400 scales the compensator output; the recommendation code uses the same
            ' 0.0025 so its gain targets match this model.
            Dim Ra_k As Single = 0.0025

            'Compensator transfer function
            Dim Hint As Complex = Ki / (1 - Complex.Exp(-s / fs_h))
            ' Proportional term plus a backward-difference derivative, Kd * (1 - z^-1).
            Dim Hpd As Complex = Kp + Kd * (1 - Complex.Exp(-s / fs_h))
            Dim Hfp2 As Complex = Kfp2 / (1 - (1 - Kfp2) * Complex.Exp(-s / fs_h))
            ' Unlike Hfp2, this filter includes an extra one-sample delay and the analog Hfilter
            ' and Hrc poles.
            Dim Hfp1 As Complex = Kfp1 * Complex.Exp(-s / fs_h) * Hfilter * Hrc / (1 - (1 - Kfp1) * Complex.Exp(-s / fs_h))
            ' The integrator bypasses Hfp2 while the PD path passes through it; both paths then
            ' pass through Hfp1.
            Gdcm(i) = (1.0F / Ra_k) * (Hint + Hpd * Hfp2) * Hfp1
            ' Loop gain with the AVP path closed as an inner loop: the compensator output feeds
            ' back through iL2Sense, Atten and Havp before reaching the plant Zp.
            Gdcmv(i) = Gdcm(i) * V_batt * Zp(i) / (1 + Gdcm(i) * V_batt * iL2Sense * Atten * Havp)
            Gdcmv2(i) = Gdcm(i) * V_batt * Zp(i)
            ' Closed-loop output impedance: ZPP plus the AVP-driven term, divided by 1 + loop
            ' gain. zoutNoAvp below drops the AVP term and uses Gdcmv2.
            Zout(i) = (ZPP + Gzl * Havp * Atten * Gdcmv(i)) / (1 + Gdcmv(i))

            ' Magnitudes are stored in dB and phases in degrees. Complex.Phase lies in (-180°,
            ' 180°].
            lstLoopBGainPoints(BODETYPE_OUTPUTMODEL)(i) = CSng(20 * Math.Log10(Zp(i).Magnitude))
            lstLoopBPhasePoints(BODETYPE_OUTPUTMODEL)(i) = CSng(180 / Math.PI * Zp(i).Phase)

            lstLoopBGainPoints(BODETYPE_COMPENSATOR)(i) = CSng(20 * Math.Log10(Gdcm(i).Magnitude))
            lstLoopBPhasePoints(BODETYPE_COMPENSATOR)(i) = CSng(180 / Math.PI * Gdcm(i).Phase)

            lstLoopBGainPoints(BODETYPE_LOOPGAIN_AVP)(i) = CSng(20 * Math.Log10(Gdcmv(i).Magnitude))

            ' Shifts the loop phase by 180° and keeps the result within ±180°. Phases at or below
            ' 0° get +180 (-120° becomes 60°); positive phases get -180 instead (30° becomes
            ' -150°).
            If (180.0F + (180.0F / Math.PI) * Gdcmv(i).Phase >= -180.0F) And (180.0F + (180.0F / Math.PI) * Gdcmv(i).Phase <= 180.0F) Then
                lstLoopBPhasePoints(BODETYPE_LOOPGAIN_AVP)(i) = CSng(180.0F + (180.0F / Math.PI) * Gdcmv(i).Phase)
            Else
                lstLoopBPhasePoints(BODETYPE_LOOPGAIN_AVP)(i) = CSng(-180.0F + (180.0F / Math.PI) * Gdcmv(i).Phase)
            End If

            lstLoopBGainPoints(BODETYPE_LOOPGAIN_NOAVP)(i) = CSng(20 * Math.Log10(Gdcmv2(i).Magnitude))
            If (180.0F + (180.0F / Math.PI) * Gdcmv2(i).Phase >= -180.0F) And (180.0F + (180.0F / Math.PI) * Gdcmv2(i).Phase <= 180.0F) Then
                lstLoopBPhasePoints(BODETYPE_LOOPGAIN_NOAVP)(i) = CSng(180.0F + (180.0F / Math.PI) * Gdcmv2(i).Phase)
            Else
                lstLoopBPhasePoints(BODETYPE_LOOPGAIN_NOAVP)(i) = CSng(-180.0F + (180.0F / Math.PI) * Gdcmv2(i).Phase)
            End If

            lstLoopBGainPoints(BODETYPE_ZOUT_AVP)(i) = CSng(20 * Math.Log10(Zout(i).Magnitude))
            lstLoopBPhasePoints(BODETYPE_ZOUT_AVP)(i) = CSng(180 / Math.PI * Zout(i).Phase)

            Dim zoutNoAvp As Complex = ZPP / (1 + Gdcmv2(i))
            lstLoopBGainPoints(BODETYPE_ZOUT_NOAVP)(i) = CSng(20 * Math.Log10(zoutNoAvp.Magnitude))
            lstLoopBPhasePoints(BODETYPE_ZOUT_NOAVP)(i) = CSng(180 / Math.PI * zoutNoAvp.Phase)
        Next

        Try
            'Calculate Crossover Frequency and Phase Margin for loop gain
            Dim lastGain As Single
            Dim lastPhase As Single
            Dim gainBelow0 As Boolean

            ' Every curve index from BODETYPE_OUTPUTMODEL to BODETYPE_ZOUT_NOAVP is scanned,
            ' including compensator and impedance curves.
            For i As Integer = BODETYPE_OUTPUTMODEL To BODETYPE_ZOUT_NOAVP
                lastGain = 0
                lastPhase = 0
                gainBelow0 = False
                loopBcrossFsw(i) = 0
                For j As Integer = 0 To numOfPoints - 1
                    'Find crossover in frequency
                    If (lstLoopBGainPoints(i)(j) * lastGain < 0.0F) And (loopBcrossFsw(i) = 0) Then
                        loopBcrossFsw(i) = frequencyPoints(j)
                        loopBphaseMargin(i) = Math.Abs(lstLoopBPhasePoints(i)(j))
                    End If
                    lastGain = lstLoopBGainPoints(i)(j)
                    'Find gain margin
                    If (lstLoopBPhasePoints(i)(j) * lastPhase < 0.0F) And Not (gainBelow0) Then
                        loopBgainMargin(i) = -lstLoopBGainPoints(i)(j)    'Note the sign flip
                        gainBelow0 = True
                    End If
                    lastPhase = lstLoopBPhasePoints(i)(j)
                Next
            Next

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub
#End Region

#Region "Loop B Warnings"

    ''' <summary>
    ''' Warns only when Z1 exceeds Z2 and real zeroes are selected. In that case with the option
    ''' unchecked, any existing warning is left in place.
    ''' </summary>
    Private Sub nudLoopBZ1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopBZ2.ValueChanged, nudLoopBZ1.ValueChanged
        If nudLoopBZ1.Value > nudLoopBZ2.Value Then
            If radLoopBRealZeroes.Checked = True Then
                SetWarning(Me.nudLoopBZ2, "Z_Low should be smaller than Z_High.")
            End If
        Else
            SetWarning(Me.nudLoopBZ2, "")
        End If
    End Sub

    ''' <summary>
    ''' Shows the warning on nudLoopBP2 while P1 is below P2, and clears it when P1 is equal or
    ''' greater.
    ''' </summary>
    Private Sub nudLoopBP1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopBP2.ValueChanged, nudLoopBP1.ValueChanged
        If nudLoopBP1.Value < nudLoopBP2.Value Then
            SetWarning(Me.nudLoopBP2, "P_Low should be smaller than P_High.")
        Else
            SetWarning(Me.nudLoopBP2, "")
        End If
    End Sub

#End Region

#Region "Recommendation Calculations"

    ''' <summary>
    ''' Derives suggested coefficients from the switching frequency, the phase count, the double
    ''' pole shown by the plot calculation and a target gain at 1 Hz.
    ''' </summary>
    Private Sub btnLoopBRecCalculate_Click(sender As System.Object, e As System.EventArgs) Handles btnLoopBRecCalculate.Click

        'Simulation parameters
        Dim fs As Integer = 50000000     ' frequency resolution
        Dim f_sw As Integer = CInt(Me.txtLoopBFsw.Text) * 1000
        Dim nph As Integer = Me.cboLoopBSelectedPhase.SelectedIndex + 1

        ' The low-pass targets sit at a third of f_sw, and at a third of f_sw times the phase
        ' count.
        Dim LF_Pole1 As Single = CSng(f_sw / 3.0#)
        Dim LF_Pole2 As Single = CSng(f_sw * nph / 3.0#)
        ' Alpha = 2πf/(fs + 2πf) is the IIR coefficient for a corner at f, the inverse of the fAvp
        ' relation. Example: f_sw 500 kHz, nph 4 gives Pole2 666.7 kHz, so Alpha1 ≈ 0.0773; Pole1
        ' 166.7 kHz gives Alpha2 ≈ 0.0205.
        Dim Alpha1 As Single = 2 * Math.PI * LF_Pole2 / (fs + 2 * Math.PI * LF_Pole2)
        Dim Alpha2 As Single = 2 * Math.PI * LF_Pole1 / (fs + 2 * Math.PI * LF_Pole1)

        ' Parses the kHz value written by CalculateLoopBGainPhase, so that text must already hold
        ' a number. The zero is placed an octave below the double pole and both poles an octave
        ' above it.
        Dim Fdp As Single = CSng(Me.txtLoopBDoublePole.Text) * 1000
        Dim Fz As Single = Fdp / 2
        Dim Fp1 As Single = 2 * Fdp
        Dim Fp2 As Single = 2 * Fdp
        Dim Vmain As Single = Convert.ToSingle(Me.nudLoopBVinNormal.Value)
        Dim CLgain As Integer = Convert.ToInt32(Me.nudLoopBGain1Hz.Value)
        'CL gain at 1 Hz is set to a while ago, 1 Hz is too low for this gain 
        'and it is unlikely that small signal simulation is accurate at this frequency
        'Same value as B because the attenuator is a physical element
        Dim Ra_k As Single = 0.0025
        Dim Kp1 As Single
        Dim Kp2 As Single
        Dim Ki As Single
        Dim Kd As Single
        Dim Kp As Single
        Dim Kpavp As Single

        'Recommend Kfp(x) to get Pole 1, Kfp(y) to get Pole 2
        Me.txtLoopBRecKfp1.Text = CalculateKfpNph(Alpha1).ToString
        Me.txtLoopBRecKfp2.Text = CalculateKfpNph(Alpha2).ToString
        'Vsense here is the same as Vref in compensator equations
        Ki = CSng((10 ^ ((CLgain - 20 * Math.Log10(Vmain / Ra_k)) / 20)) * 2 * Math.PI / fs)
        Me.txtLoopBRecKi.Text = CalculateKiNph(Ki)
        ' Kp1 places the PID zero at Fz and the pole at Fp1 for the given Ki and the Hfp2
        ' coefficient Alpha2.
        Kp1 = CSng((Fz * fs * Ki * Alpha2 + Fp1 * fs * Ki * Alpha2 - 2 * Math.PI * Fz * Fp1 * Ki + 2 * Math.PI * Fz * Fp1 * Ki * Alpha2) / (2 * Math.PI * Fz * Fp1 * Alpha2))
        'Only writes to double pole peak, should be Kp1 for loop A
        '(Need for lowpass filter implementation)
        Me.txtLoopBRecKp.Text = CalculateKpNph(Kp1).ToString
        ' Kd = fs²·Ki/(4π²·Fz·Fp1) completes the same zero/pole placement.
        Kd = CSng((fs ^ 2 * Ki) / (4 * Math.PI ^ 2 * Fz * Fp1))
        Me.txtLoopBRecKd.Text = CalculateKdNph(Kd).ToString
        ' The AVP filter coefficient uses the same Alpha mapping, with its corner at Fp2.
        Kp2 = CSng((2 * Math.PI * Fp2) / (fs + 2 * Math.PI * Fp2))
        Me.txtLoopBRecKpAVP.Text = CalculateKpavpNph(Kp2).ToString

    End Sub

#End Region

#Region "Form Maintenance"

    Private Sub RefreshForm()
        ' Takes the device and group selection from GlobalVariables before any register or board
        ' lookup below.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
        Dim LP1_NPH_MAX As Integer = CInt(GetRegisterValue(Me.SelectedGroupIndex, Me.SelectedDeviceIndex, SierraRegisterModule.Sierra.LP1_NPH_MAX).ToString)

        If GlobalVariables.Use8BitAddress Then
            ' In 8-bit mode the stored address is doubled (0x40 shows as 0x80); PadLeft keeps at
            ' least two hex digits.
            Me.Text = "Feedback Loop - 0x" + Hex(GlobalVariables.Board.Group(Me.SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
        Else
            Me.Text = "Feedback Loop - 0x" + Hex(GlobalVariables.Board.Group(Me.SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
        End If

        ' The tab-count checks make removal and insertion happen once, so repeated refreshes do
        ' not duplicate or remove tabLoopB twice; it is always reinserted at position 1.
        If LP1_NPH_MAX = 0 Then
            'Two-phase devices only have Loop A Tab
            If tbcTopLevel.TabPages.Count = 2 Then
                tbcTopLevel.TabPages.Remove(tabLoopB)
            End If
        Else
            'Add Loop B tab to others
            If tbcTopLevel.TabPages.Count = 1 Then
                tbcTopLevel.TabPages.Insert(1, tabLoopB)
            End If
        End If

        Try
            'Update Loop A contraints
            SetValue(Me.nudLoopAVinNormal, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopAVinNormal)
            SetValue(Me.nudLoopARecVout, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopAVout)
            SetValue(Me.nudLoopARL2, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopARL2)
            SetValue(Me.nudLoopAL2, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopAL2)
            SetValue(Me.nudLoopAExtRfb, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopAExtRfb)
            SetValue(Me.nudLoopAExtCfb, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopAExtCfb)
            SetValue(Me.nudLoopALbuckDCR, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopALbuckDCR)
            SetValue(Me.nudLoopABank1Ncap, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopABank1Ncap)
            SetValue(Me.nudLoopABank1Rc, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopABank1RC1)
            SetValue(Me.nudLoopABank1C, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopABank1C1)
            SetValue(Me.nudLoopABank2Ncap, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopABank2Ncap)
            SetValue(Me.nudLoopABank2Rc, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopABank2RC1)
            SetValue(Me.nudLoopABank2C, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopABank2C1)
            SetValue(Me.nudLoopABank3Ncap, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopABank3Ncap)
            SetValue(Me.nudLoopABank3Rc, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopABank3RC1)
            SetValue(Me.nudLoopABank3C, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopABank3C1)
            SetValue(Me.nudLoopABank4Ncap, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopABank4Ncap)
            SetValue(Me.nudLoopABank4RC, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopABank4RC1)
            SetValue(Me.nudLoopABank4C, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopABank4C1)

            'Update Loop B contraints
            SetValue(Me.nudLoopBVinNormal, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopBVinNormal)
            SetValue(Me.nudLoopBRecVout, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopBVout)
            SetValue(Me.nudLoopBRL2, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopBRL2)
            SetValue(Me.nudLoopBL2, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopBL2)
            SetValue(Me.nudLoopBExtRfb, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopBExtRfb)
            SetValue(Me.nudLoopBExtCfb, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopBExtCfb)
            SetValue(Me.nudLoopBLbuckDCR, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopBLbuckDCR)
            SetValue(Me.nudLoopBBank1Ncap, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopBBank1Ncap)
            SetValue(Me.nudLoopBBank1Rc, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopBBank1RC1)
            SetValue(Me.nudLoopBBank1C, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopBBank1C1)
            SetValue(Me.nudLoopBBank2Ncap, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopBBank2Ncap)
            SetValue(Me.nudLoopBBank2Rc, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopBBank2RC1)
            SetValue(Me.nudLoopBBank2C, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopBBank2C1)
            SetValue(Me.nudLoopBBank3Ncap, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopBBank3Ncap)
            SetValue(Me.nudLoopBBank3Rc, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopBBank3RC1)
            SetValue(Me.nudLoopBBank3C, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopBBank3C1)
            SetValue(Me.nudLoopBBank4Ncap, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopBBank4Ncap)
            SetValue(Me.nudLoopBBank4RC, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopBBank4RC1)
            SetValue(Me.nudLoopBBank4C, Board.Group(Me.SelectedGroupIndex).Device(Me.SelectedDeviceIndex).PidLoopBBank4C1)

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        ' These updates run even when loading the stored values failed above.
        UpdateLoopAStartupSlewRate()
        UpdateLoopAPidReduction()
        UpdateLoopBStartupSlewRate()
        UpdateLoopBPidReduction()

        'Execute RefereshForm(ctrl) for all controls
        For Each tpg As TabPage In tbcTopLevel.TabPages
            For Each ctrl As Control In tpg.Controls
                RefreshForm(ctrl)
            Next
        Next

    End Sub

#End Region

End Class
