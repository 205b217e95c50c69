' Models a multiphase converter's Loop B in the frequency domain, recommends compensator settings
' from that model, and keeps the form in step with the selected device. CalculateLoopBGainPhase
' reads the power-stage and coefficient controls and builds complex transfer functions at each
' entry of frequencyPoints. It writes dB and degree curves into lstLoopBGainPoints and
' lstLoopBPhasePoints for each BODETYPE index, then scans them for crossover and margins. It also
' writes the LC double pole to txtLoopBDoublePole, which btnLoopBRecCalculate_Click parses back,
' so the calculation must run first for recommendations to match current inputs. RefreshForm
' copies the selected device's stored values into both loops' controls and shows or hides the Loop
' B tab from a register read.
Imports System.Numerics
Imports System.Math

Partial Public Class SierraBFeedbackLoop
    Inherits Form

    ''' <summary>
    ''' Every per-frequency quantity is a complex value at s = jω, and one step of delay is modelled
    ''' as Exp(-s/tIss), a period of 1/tIss seconds. Results go only into the shared Bode lists and
    ''' margin arrays, which must already hold numOfPoints entries per BODETYPE index.
    ''' </summary>
    Private Sub CalculateLoopBGainPhase()
        Dim Vin As Single = CType(nudLoopBVinNormal.Value, Single)
        Dim Vout As Single = CType(nudLoopBRecVout.Value, Single)
        Dim selectedPhase As Integer = CType(txtLoopBNph.Text, Integer)
        Dim L1Interleaved As Single = SierraBFsw(selectedPhase, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_OSRATE)) * 1000

        Dim tIss As Integer = 50000000
        Dim fSampling As Integer = 200000000

        ' Control values are multiplied into base units here; the bank counts (RzF*) stay unscaled
        ' and later divide each bank's branch impedance.
        Dim L1 As Single = CType(nudLoopBLbuck.Value * 0.000000001, Single)
        Dim L1_DCR As Single = CType(nudLoopBLbuckDCR.Value * 0.001, Single)

        Dim RzF1 As Single = CType(nudLoopBBank1Ncap.Value, Single)
        Dim CzF1 As Single = CType(nudLoopBBank1C.Value * 0.000001, Single)
        Dim RcF1 As Single = CType(nudLoopBBank1Rc.Value * 0.001, Single)
        ' RdF* is fixed at zero, so the s·Rd term in every bank branch adds nothing.
        Dim RdF1 As Single = 0

        Dim RzF2 As Single = CType(nudLoopBBank2Ncap.Value, Single)
        Dim CzF2 As Single = CType(nudLoopBBank2C.Value * 0.000001, Single)
        Dim RcF2 As Single = CType(nudLoopBBank2Rc.Value * 0.001, Single)
        Dim RdF2 As Single = 0

        Dim Rout2 As Single = CType(nudLoopBRL2.Value * 0.000001, Single)
        Dim L2 As Single = CType(nudLoopBL2.Value * 0.000000001, Single)

        Dim RzF3 As Single = CType(nudLoopBBank3Ncap.Value, Single)
        Dim CzF3 As Single = CType(nudLoopBBank3C.Value * 0.000001, Single)
        Dim RcF3 As Single = CType(nudLoopBBank3Rc.Value * 0.001, Single)
        Dim RdF3 As Single = 0

        Dim RzF4 As Single = CType(nudLoopBBank4Ncap.Value, Single)
        Dim CzF4 As Single = CType(nudLoopBBank4C.Value * 0.000001, Single)
        Dim RcF4 As Single = CType(nudLoopBBank4RC.Value * 0.001, Single)
        Dim RdF4 As Single = 0

        Dim dutyCycle As Single = Vout / Vin
        Dim Vdrv_min As Single = 0.003
        Dim Vfb_min As Single = 0.001
        Dim INVmin As Single = 1 / selectedPhase * (dutyCycle * Vdrv_min + (1 - dutyCycle) * Vfb_min)

        ' Interleaved phases act in parallel, so inductance and DCR are divided by the phase
        ' count; 4 phases turn 100 nH into 25 nH.
        Dim R_L1 As Single = L1 / selectedPhase
        Dim R_L1_DCR As Single = L1_DCR / selectedPhase

        ' LC double pole from the paralleled inductance and the total capacitance N·C of all four
        ' banks. Example: 25 nH against 1000 µF gives 1/(2π·√2.5e-11) ≈ 31.8 kHz, shown as 31.83
        ' after the /1000 below.
        Dim F_Pole As Single = 1 / (2 * Pi * (Sqrt(R_L1 * (CzF3 * RzF3 + CzF4 * RzF4 + CzF1 * RzF1 + CzF2 * RzF2))))

        Dim Vm As Single = 0.0009

        Dim NumberOfSample As Integer = CType(numOfPoints - 1, Integer)
        ' VB array bounds are inclusive, so an upper bound of numOfPoints - 1 gives one slot per
        ' frequency point.
        Dim Hvloop(NumberOfSample) As Complex
        Dim Tcomp(NumberOfSample) As Complex
        Dim Ill(NumberOfSample) As Complex
        Dim Hcct(NumberOfSample) As Complex
        Dim Zout(NumberOfSample) As Complex

        txtLoopBDoublePole.Text = Format(F_Pole / 1000, "#.00")
        For nIndex = 0 To CType(numOfPoints - 1, Integer)
            Dim ww As Single = 2 * Math.PI * frequencyPoints(nIndex)
            Dim ss As Complex = New Complex(0, ww)
            ' Inductor branch DCR + sL and load branch R + sL at the current frequency.
            Dim Rdroop_L1 As Complex = CType(R_L1_DCR, Complex) + ss * CType(R_L1, Complex)
            Dim Rload As Complex = CType(Rout2, Complex) + ss * CType(L2, Complex)

            ' Each bank is N identical Rc + sRd + 1/(sC) branches in parallel, hence the division
            ' by the count.
            Dim Cpar_Rz1 As Complex = (CType(RcF1, Complex) + ss * CType(RdF1, Complex) + CType(1, Complex) / (ss * CType(CzF1, Complex))) / CType(RzF1, Complex)
            Dim Cpar_Rz2 As Complex = (CType(RcF2, Complex) + ss * CType(RdF2, Complex) + CType(1, Complex) / (ss * CType(CzF2, Complex))) / CType(RzF2, Complex)
            Dim Cpar_Rz3 As Complex
            Dim Cpar_Rz4 As Complex
            Dim Zcpar_rz34 As Complex

            ' Banks 3 and 4 may be empty: a count below 1 substitutes 1e8 ohms so the bank acts as
            ' an open circuit instead of dividing by zero.
            If RzF3 >= 1 Then
                Cpar_Rz3 = CType(RcF3 / RzF3, Complex) + ss * CType(RdF3 / RzF3, Complex) + CType(1, Complex) / (ss * CType(CzF3, Complex) * CType(RzF3, Complex))
            Else
                Cpar_Rz3 = CType(100000000, Complex)
            End If

            If RzF4 >= 1 Then
                Cpar_Rz4 = CType(RcF4 / RzF4, Complex) + ss * CType(RdF4 / RzF4, Complex) + CType(1, Complex) / (ss * CType(CzF4, Complex) * CType(RzF4, Complex))
            Else
                Cpar_Rz4 = CType(100000000, Complex)
            End If

            ' Banks 3 and 4 in parallel, then in series with the load branch; Parallel234L1 puts
            ' that series path in parallel with banks 1 and 2.
            Zcpar_rz34 = (Cpar_Rz3 * Cpar_Rz4) / (Cpar_Rz3 + Cpar_Rz4)
            Dim Zcpar_rz1234 As Complex = Rload + Zcpar_rz34
            Dim Parallel234L1 As Complex = CType(1, Complex) / (CType(1, Complex) / Cpar_Rz1 + CType(1, Complex) / Cpar_Rz2 + CType(1, Complex) / Zcpar_rz1234)
            ' Output model: the divider from the inductor onto the bank-1/2 node, times the
            ' divider from that node onto the bank-3/4 node.
            Hvloop(nIndex) = (Parallel234L1 / (Parallel234L1 + Rdroop_L1)) * (Zcpar_rz34 / Zcpar_rz1234)

            Dim Gvea, fcs, Zcpar_rz34Min, minADR As Complex

            ' Banks 3 and 4 are combined in parallel again; Gvea is then the inductor current per
            ' volt across the inductor branch feeding banks 1 and 2 in parallel with the load
            ' path.
            Dim Zcpar_rz12 As Complex = CType(1, Complex) / (CType(1, Complex) / Cpar_Rz3 + CType(1, Complex) / Cpar_Rz4)
            Dim Zcpar_rz1212 As Complex = CType(1, Complex) / (Rload + Zcpar_rz12)
            Dim Zcpar_rz121234 As Complex = CType(1, Complex) / (CType(1, Complex) / Cpar_Rz1 + CType(1, Complex) / Cpar_Rz2 + Zcpar_rz1212)
            Gvea = CType(1, Complex) / (Rdroop_L1 + Zcpar_rz121234)

            ' The Kp AVP code is split into a leading 3-bit exponent field and a 4-bit mantissa
            ' field; a nonzero exponent is lowered by one and adds 8 to the mantissa. Example:
            ' fields 3 and 5 give 13·2^(2-13) ≈ 0.00635, while fields 0 and 5 give 5·2^-13.
            Dim binKpAVP As String = Int2Bin(CType(txtLoopBNphKpAVP.Text, Integer), 7)
            Dim iPGain As Integer = Bin2Int(binKpAVP.Substring(0, 3), False)
            Dim imPGain As Integer = Bin2Int(binKpAVP.Substring(3), False)

            If iPGain <> 0 Then
                iPGain -= 1
                imPGain += 8
            End If

            Dim selectedGain As Single = CType(imPGain * 2 ^ (iPGain - 13), Single)
            ' First-order discrete low-pass g/(1-(1-g)e^(-s/tIss)); as s approaches 0 the
            ' exponential tends to 1 and the gain to exactly 1, so the coefficient sets only the
            ' corner.
            fcs = CType(selectedGain, Complex) / (CType(1, Complex) - CType(1 - selectedGain, Complex) * Complex.Exp(-ss / CType(tIss, Complex)))
            ' Open-loop impedance at the bank-1/2 node: the inductor path, banks 1 and 2, and the
            ' load-plus-banks-3/4 path all in parallel. minADR multiplies a ratio against banks
            ' 3/4 by the divider G_Cmp_POL_min, and both feed Zout.
            Zcpar_rz34Min = CType(1, Complex) / (CType(1, Complex) / Rdroop_L1 + CType(1, Complex) / Cpar_Rz1 + CType(1, Complex) / Cpar_Rz2 + CType(1, Complex) / Zcpar_rz1234)

            Dim Zzin As Complex = CType(1, Complex) - Zcpar_rz34Min / (CType(1, Complex) / (CType(1, Complex) / Cpar_Rz3 + CType(1, Complex) / Cpar_Rz4))
            Dim Zcmp As Complex = CType(1, Complex) / (CType(1, Complex) / Cpar_Rz1 + CType(1, Complex) / Cpar_Rz2)
            Dim G_Cmp_POL_min As Complex = Zcmp / (Zcmp + Rdroop_L1)
            minADR = Zzin * G_Cmp_POL_min

            ' Kp, Ki, Kd, Kfp1 and Kfp2 share one encoding: leading bits are an exponent clamped
            ' to a maximum (6, or 14 for Kd's 4-bit field), the rest a mantissa with an implied 8.
            ' Each gain has its own exponent offset. Example for Kp: exponent 2 and mantissa 4
            ' give (8+4)·2^(2-15) = 12/8192 ≈ 0.00146.
            Dim binKp As String = Int2Bin(CType(txtLoopBNphKp.Text, Integer), 6)
            Dim iKp As Integer = Bin2Int(binKp.Substring(0, 3), False)
            If iKp > 6 Then
                iKp = 6
            End If
            Dim imKp As Integer = Bin2Int(binKp.Substring(3), False)
            Dim gainKp As Single = CType((8 + imKp) * 2 ^ (iKp - 15), Single)

            Dim binKi As String = Int2Bin(CType(txtLoopBNphKi.Text, Integer), 6)
            Dim iKi As Integer = Bin2Int(binKi.Substring(0, 3), False)
            If iKi > 6 Then
                iKi = 6
            End If
            Dim imKi As Integer = Bin2Int(binKi.Substring(3), False)
            Dim gainKi As Single = CType((8 + imKi) * 2 ^ (iKi - 25), Single)

            Dim binKd As String = Int2Bin(CType(txtLoopBNphKd.Text, Integer), 7)
            Dim iKd As Integer = Bin2Int(binKd.Substring(0, 4), False)
            If iKd > 14 Then
                iKd = 14
            End If
            Dim imKd As Integer = Bin2Int(binKd.Substring(4), False)
            Dim gainKd As Single = CType((8 + imKd) * 2 ^ (iKd - 16), Single)

            Dim binKfp1 As String = Int2Bin(CType(txtLoopBNphKfp1.Text, Integer), 6)
            Dim iKfp1 As Integer = Bin2Int(binKfp1.Substring(0, 3), False)
            If iKfp1 > 6 Then
                iKfp1 = 6
            End If
            Dim imKfp1 As Integer = Bin2Int(binKfp1.Substring(3), False)
            Dim gainKfp1 As Single = CType((8 + imKfp1) * 2 ^ (iKfp1 - 12), Single)

            Dim binKfp2 As String = Int2Bin(CType(txtLoopBNphKfp2.Text, Integer), 6)
            Dim iKfp2 As Integer = Bin2Int(binKfp2.Substring(0, 3), False)
            If iKfp2 > 6 Then
                iKfp2 = 6
            End If
            Dim imKfp2 As Integer = Bin2Int(binKfp2.Substring(3), False)
            Dim gainKfp2 As Single = CType((8 + imKfp2) * 2 ^ (iKfp2 - 12), Single)

            Dim fzkp_min As Single = CType(tIss / (2 * Pi) * (selectedGain / (1 - selectedGain)), Single)

            Dim Td As Single = 30 * (10 ^ (-9))
            Dim Tcl As Single = 4 / fSampling
            Dim Tcl_dead As Single = 6 / fSampling

            Dim get_GPWM_min As Complex = Complex.Exp(-ss * CType(Tcl + Tcl_dead + Td, Complex))
            Dim fcit As Integer = 5000000
            ' Gcit is a first-order pole at fcit and Zlx a pole with a 2.2e-9 s time constant;
            ' both only shape PWR.
            Dim Gcit As Complex = CType(1, Complex) / (CType(1, Complex) + ss / CType(2 * Pi * fcit, Complex))
            Dim Zlx As Complex = CType(1, Complex) / (CType(1, Complex) + CType(0.0000000022, Complex) * ss)

            Dim SinkP As Single = 2.5 * 0.001
            ' V3bar is the Ki accumulator 1/(1-z^-1), unbounded toward DC, and V4bar is Kp plus Kd
            ' times a first difference. Ts_comp and PWR use the same unity-DC low-pass form as
            ' fcs, with PWR carrying one extra step of delay.
            Dim V3bar As Complex = CType(gainKi, Complex) / (CType(1, Complex) - Complex.Exp(-ss / CType(tIss, Complex)))
            Dim V4bar As Complex = CType(gainKp, Complex) + CType(gainKd, Complex) * (CType(1, Complex) - Complex.Exp(-ss / CType(tIss, Complex)))
            Dim Ts_comp As Complex = CType(gainKfp2, Complex) / (CType(1, Complex) - CType(1 - gainKfp2, Complex) * Complex.Exp(-ss / CType(tIss, Complex)))
            Dim PWR As Complex = CType(gainKfp1, Complex) * Complex.Exp(-ss / CType(tIss, Complex)) * Gcit * Zlx / (CType(1, Complex) - CType(1 - gainKfp1, Complex) * Complex.Exp(-ss / CType(tIss, Complex)))

            ' Compensator response scaled by 1/SinkP; Tcomp feeds both loop-gain variants.
            Tcomp(nIndex) = (CType(1 / SinkP, Complex) * (V3bar + V4bar * Ts_comp)) * PWR

            ' Loop gain with AVP: the forward gain Tcomp·Vin·Hvloop divided by one plus the inner
            ' path through Gvea, Vm and the fcs filter. Ill is the same forward gain without that
            ' inner path.
            Hcct(nIndex) = Tcomp(nIndex) * CType(Vin, Complex) * Hvloop(nIndex) / (CType(1, Complex) + Tcomp(nIndex) * CType(Vin, Complex) * Gvea * CType(Vm, Complex) * fcs)

            Ill(nIndex) = Tcomp(nIndex) * CType(Vin, Complex) * Hvloop(nIndex)
            ' Closed-loop output impedance with AVP; the no-AVP version below divides the
            ' open-loop node impedance by 1 + Ill.
            Zout(nIndex) = (Zcpar_rz34Min + minADR * fcs * CType(Vm, Complex) * Hcct(nIndex)) / (CType(1, Complex) + Hcct(nIndex))

            ' Curves are stored as 20·log10|H| in dB and the angle in degrees, one list per
            ' BODETYPE index.
            lstLoopBGainPoints(BODETYPE_OUTPUTMODEL)(nIndex) = 20 * Math.Log10(Hvloop(nIndex).Magnitude)
            lstLoopBPhasePoints(BODETYPE_OUTPUTMODEL)(nIndex) = 180 / Math.PI * Hvloop(nIndex).Phase
            lstLoopBGainPoints(BODETYPE_COMPENSATOR)(nIndex) = 20 * Math.Log10(Tcomp(nIndex).Magnitude)
            lstLoopBPhasePoints(BODETYPE_COMPENSATOR)(nIndex) = 180 / Math.PI * Tcomp(nIndex).Phase

            lstLoopBGainPoints(BODETYPE_LOOPGAIN_AVP)(nIndex) = 20 * Math.Log10(Hcct(nIndex).Magnitude)
            ' Loop-gain phase is shifted by 180°. Complex.Phase lies in (-π, π], so a raw -30°
            ' maps to 150°. A raw +30° would give 210°, so it falls to the else branch and becomes
            ' -150°.
            If 180 + 180 / Math.PI * Hcct(nIndex).Phase >= -180 And 180 + 180 / Math.PI * Hcct(nIndex).Phase <= 180 Then
                lstLoopBPhasePoints(BODETYPE_LOOPGAIN_AVP)(nIndex) = 180 + 180 / Math.PI * Hcct(nIndex).Phase
            Else
                lstLoopBPhasePoints(BODETYPE_LOOPGAIN_AVP)(nIndex) = -180 + 180 / Math.PI * Hcct(nIndex).Phase
            End If

            lstLoopBGainPoints(BODETYPE_LOOPGAIN_NOAVP)(nIndex) = 20 * Math.Log10(Ill(nIndex).Magnitude)
            If 180 + 180 / Math.PI * Ill(nIndex).Phase >= -180 And 180 + 180 / Math.PI * Ill(nIndex).Phase <= 180 Then
                lstLoopBPhasePoints(BODETYPE_LOOPGAIN_NOAVP)(nIndex) = 180 + 180 / Math.PI * Ill(nIndex).Phase
            Else
                lstLoopBPhasePoints(BODETYPE_LOOPGAIN_NOAVP)(nIndex) = -180 + 180 / Math.PI * Ill(nIndex).Phase
            End If

            lstLoopBGainPoints(BODETYPE_ZOUT_AVP)(nIndex) = 20 * Math.Log10(Zout(nIndex).Magnitude)
            lstLoopBPhasePoints(BODETYPE_ZOUT_AVP)(nIndex) = 180 / Math.PI * Zout(nIndex).Phase

            Dim ZoutNoAvp As Complex = Zcpar_rz34Min / (CType(1, Complex) + Ill(nIndex))
            lstLoopBGainPoints(BODETYPE_ZOUT_NOAVP)(nIndex) = 20 * Math.Log10(ZoutNoAvp.Magnitude)
            lstLoopBPhasePoints(BODETYPE_ZOUT_NOAVP)(nIndex) = 180 / Math.PI * ZoutNoAvp.Phase
        Next

        Try
            ' For each curve, a sign change of the dB gain between neighbouring points marks 0 dB
            ' crossover, and the first one latches its frequency and the absolute phase there as
            ' phase margin. The first sign change of phase latches the negated gain as gain
            ' margin. prevMag and prevPhase start at 0, so the first point's product is 0 and
            ' never counts.
            For nIndex = BODETYPE_OUTPUTMODEL To BODETYPE_ZOUT_NOAVP
                Dim prevMag As Single = 0.0
                Dim prevPhase As Single = 0.0
                Dim phaseCrossed As Boolean = False

                ' Zero means no crossover found yet; if none is found it stays 0 and the margin
                ' entries keep their earlier values.
                loopBcrossFsw(nIndex) = 0.0

                For mIndex = 0 To CType(numOfPoints - 1, Integer)
                    If lstLoopBGainPoints(nIndex)(mIndex) * prevMag < 0.0 And loopBcrossFsw(nIndex) = 0.0 Then
                        loopBcrossFsw(nIndex) = frequencyPoints(mIndex)
                        loopBphaseMargin(nIndex) = Math.Abs(lstLoopBPhasePoints(nIndex)(mIndex))
                    End If

                    prevMag = lstLoopBGainPoints(nIndex)(mIndex)

                    If lstLoopBPhasePoints(nIndex)(mIndex) * prevPhase < 0.0 And Not phaseCrossed Then
                        loopBgainMargin(nIndex) = -lstLoopBGainPoints(nIndex)(mIndex)
                        phaseCrossed = True
                    End If

                    prevPhase = lstLoopBPhasePoints(nIndex)(mIndex)
                Next
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Warns on Z2 when Z1 exceeds it, but only in real-zeroes mode; with that option unchecked in
    ''' this case, any existing warning is left as it is.
    ''' </summary>
    Private Sub nudLoopBZ1_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopBZ2.ValueChanged, nudLoopBZ1.ValueChanged
        If nudLoopBZ1.Value > nudLoopBZ2.Value Then
            If radLoopBRealZeroes.Checked Then SetWarning(nudLoopBZ2, "Z_Low should be smaller than Z_High.")
        Else
            SetWarning(nudLoopBZ2, "")
        End If
    End Sub

    ''' <summary>
    ''' Sets the warning on P2 whenever P1 is below P2 and clears it otherwise.
    ''' </summary>
    Private Sub nudLoopBP1_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopBP2.ValueChanged, nudLoopBP1.ValueChanged
        If nudLoopBP1.Value < nudLoopBP2.Value Then
            SetWarning(nudLoopBP2, "P_Low should be smaller than P_High.")
        Else
            SetWarning(nudLoopBP2, "")
        End If
    End Sub

    ''' <summary>
    ''' Inputs are the switching-frequency text scaled by 1000, the phase count from the combo index
    ''' (index 0 means one phase), and the double pole in kHz written by CalculateLoopBGainPhase.
    ''' </summary>
    Private Sub btnLoopBRecCalculate_Click(sender As Object, e As EventArgs) Handles btnLoopBRecCalculate.Click
        Dim tISS As Integer = 50000000
        Dim fSampling As Integer = CInt(txtLoopBFsw.Text) * 1000
        Dim selectedPhase As Integer = cboLoopBSelectedPhase.SelectedIndex + 1
        Dim Fz1 As Single = CType(fSampling / 3, Single)
        Dim Fz2 As Single = CType(fSampling * selectedPhase / 3, Single)
        ' Frequencies become filter coefficients as ωT/(1+ωT) with T = 1/tISS, the coefficient
        ' form of the low-pass filters modelled above. Example: 500 in txtLoopBFsw gives Fz1 ≈
        ' 166.7 kHz and Fp2 ≈ 1.047e6/(5e7 + 1.047e6) ≈ 0.0205. Fp1 uses the phase-multiplied Fz2
        ' and so is larger.
        Dim Fp1 As Single = 2 * Pi * Fz2 / (tISS + 2 * Pi * Fz2)
        Dim Fp2 As Single = 2 * Pi * Fz1 / (tISS + 2 * Pi * Fz1)
        Dim doublePole As Single = CType(txtLoopBDoublePole.Text, Single) * 1000
        ' Recommended zeros sit at half the double pole, and the AVP and AOV corners at twice it.
        Dim F_left As Single = doublePole / 2
        Dim F_AVP As Single = 2 * doublePole
        Dim F_AOV As Single = 2 * doublePole
        Dim Vin_min As Single = CType(nudLoopBVinNormal.Value, Single)
        Dim Gain_1HzKi As Integer = CInt(nudLoopBGain1Hz.Value)
        Dim VMax As Single = 0.0025

        txtLoopBRecKfp1.Text = CalculateKfpNph(Fp1).ToString()
        txtLoopBRecKfp2.Text = CalculateKfpNph(Fp2).ToString()

        ' The 1 Hz gain target in dB is reduced by 20·log10(Vin/VMax), made linear, and multiplied
        ' by 2π/tISS. Example: 80 dB with Vin 12 V and VMax 0.0025 gives 80 - 73.6 = 6.4 dB, about
        ' 2.09, so Gki ≈ 2.6e-7.
        Dim Gki As Single = CType(10 ^ ((Gain_1HzKi - 20 * Math.Log10(Vin_min / VMax)) / 20) * 2 * Pi / tISS, Single)
        txtLoopBRecKi.Text = CalculateKiNph(Gki)
        ' Gkd below equals Gki/(ω_left·ω_AVP·T²), fixing the product of the two zero frequencies.
        ' Gkp sets their sum, with extra terms in the Fp2 coefficient.
        Dim Gkp As Single = CType((F_left * tISS * Gki * Fp2 + F_AVP * tISS * Gki * Fp2 - 2 * Pi * F_left * F_AVP * Gki + 2 * Pi * F_left * F_AVP * Gki * Fp2) / (2 * Pi * F_left * F_AVP * Fp2), Single)
        txtLoopBRecKp.Text = CalculateKpNph(Gkp).ToString()
        Dim Gkd As Single = CType(tISS ^ 2 * Gki / (4 * Pi ^ 2 * F_left * F_AVP), Single)
        txtLoopBRecKd.Text = CalculateKdNph(Gkd).ToString()
        Dim Fp As Single = 2 * Pi * F_AOV / (tISS + 2 * Pi * F_AOV)
        txtLoopBRecKpAVP.Text = CalculateKpavpNph(Fp).ToString()
    End Sub

    Private Sub RefreshForm()
        ' Reads the global device selection; -1 means none, and then nothing on the form changes.
        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        Try
            If SelectedDeviceIndex <> -1 Then
                Dim newPhases As Integer = New Integer

                ' A zero from LP1_NPH_MAX hides the Loop B tab, and any other value restores it at
                ' index 1. The page-count checks prevent a second removal or insertion.
                newPhases = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX)
                Dim phaseValue As Integer = CType(newPhases.ToString(), Integer)

                ' In 8-bit mode the stored address is doubled for display, so 0x30 shows as 0x60.
                If GlobalVariables.Use8BitAddress Then
                    Me.Text = "Feedback Loop - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
                Else
                    Me.Text = "Feedback Loop - 0x" + Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
                End If

                If phaseValue = 0 Then
                    If tbcTopLevel.TabPages.Count = 2 Then
                        tbcTopLevel.TabPages.Remove(tabLoopB)
                    End If

                ElseIf tbcTopLevel.TabPages.Count = 1 Then


                    tbcTopLevel.TabPages.Insert(1, tabLoopB)
                End If

                ' The inner Try reports a failure in these copies and still lets the slew-rate and
                ' PID-reduction updates and the per-control refresh run.
                Try
                    'LoopA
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

                    'LoopB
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
                    MsgBox(ex.ToString())
                End Try

                UpdateLoopAStartupSlewRate()
                UpdateLoopAPidReduction()
                UpdateLoopBStartupSlewRate()
                UpdateLoopBPidReduction()

                ' Only pages currently in the tab control are visited, so a removed Loop B tab's
                ' controls are not passed to the RefreshForm overload.
                For Each tpg As TabPage In tbcTopLevel.TabPages
                    For Each ctrl As Control In tpg.Controls
                        RefreshForm(ctrl)
                    Next
                Next

            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
End Class
