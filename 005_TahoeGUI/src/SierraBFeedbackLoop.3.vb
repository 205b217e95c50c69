' Computes and plots Bode data for loop A, and derives recommended compensator settings from the
' form's inputs. RedrawLoopABodeplot sets axis ranges for the type chosen in cboLoopAPlotType. It
' then calls CalculateLoopAGainPhase to refill the shared per-type gain and phase lists and the
' margin arrays, charts the selected list, and shows its margins. CalculateLoopAGainPhase
' evaluates complex impedances and sampled-filter responses at each entry of frequencyPoints, so
' frequencyPoints and every list must hold at least numOfPoints entries. The recommendation
' handler reads the double-pole value that the calculation writes into txtLoopADoublePole, so that
' box needs a number first.
Partial Public Class SierraBFeedbackLoop
    Inherits System.Windows.Forms.Form

    Private Sub RedrawLoopABodeplot()
        Try
            ' Axis ranges are fixed per plot type, so curves outside a range are clipped rather
            ' than rescaled. AxisY holds gain and AxisY2 holds phase.
            Select Case cboLoopAPlotType.SelectedIndex
                Case BODETYPE_NONE
                    chtLoopA.ChartAreas(0).AxisY.Maximum = 50
                    chtLoopA.ChartAreas(0).AxisY.Minimum = -50
                    chtLoopA.ChartAreas(0).AxisY.Interval = 10
                    chtLoopA.ChartAreas(0).AxisY2.Maximum = 200
                    chtLoopA.ChartAreas(0).AxisY2.Minimum = -200
                    chtLoopA.ChartAreas(0).AxisY2.Interval = 40
                Case BODETYPE_OUTPUTMODEL
                    chtLoopA.ChartAreas(0).AxisY.Maximum = 60
                    chtLoopA.ChartAreas(0).AxisY.Minimum = -60
                    chtLoopA.ChartAreas(0).AxisY.Interval = 10
                    chtLoopA.ChartAreas(0).AxisY2.Maximum = 360
                    chtLoopA.ChartAreas(0).AxisY2.Minimum = -360
                    chtLoopA.ChartAreas(0).AxisY2.Interval = 60
                Case BODETYPE_LOOPGAIN_AVP
                    chtLoopA.ChartAreas(0).AxisY.Maximum = 40
                    chtLoopA.ChartAreas(0).AxisY.Minimum = -40
                    chtLoopA.ChartAreas(0).AxisY.Interval = 10
                    chtLoopA.ChartAreas(0).AxisY2.Maximum = 200
                    chtLoopA.ChartAreas(0).AxisY2.Minimum = -200
                    chtLoopA.ChartAreas(0).AxisY2.Interval = 50
                Case BODETYPE_LOOPGAIN_NOAVP
                    chtLoopA.ChartAreas(0).AxisY.Maximum = 60
                    chtLoopA.ChartAreas(0).AxisY.Minimum = -60
                    chtLoopA.ChartAreas(0).AxisY.Interval = 10
                    chtLoopA.ChartAreas(0).AxisY2.Maximum = 360
                    chtLoopA.ChartAreas(0).AxisY2.Minimum = -360
                    chtLoopA.ChartAreas(0).AxisY2.Interval = 60
                Case BODETYPE_COMPENSATOR
                    chtLoopA.ChartAreas(0).AxisY.Maximum = 60
                    chtLoopA.ChartAreas(0).AxisY.Minimum = -60
                    chtLoopA.ChartAreas(0).AxisY.Interval = 10
                    chtLoopA.ChartAreas(0).AxisY2.Maximum = 360
                    chtLoopA.ChartAreas(0).AxisY2.Minimum = -360
                    chtLoopA.ChartAreas(0).AxisY2.Interval = 60
                Case BODETYPE_ZOUT_AVP
                    chtLoopA.ChartAreas(0).AxisY.Maximum = 0
                    chtLoopA.ChartAreas(0).AxisY.Minimum = -100
                    chtLoopA.ChartAreas(0).AxisY.Interval = 10
                    chtLoopA.ChartAreas(0).AxisY2.Maximum = 240
                    chtLoopA.ChartAreas(0).AxisY2.Minimum = -360
                    chtLoopA.ChartAreas(0).AxisY2.Interval = 60
                Case BODETYPE_ZOUT_NOAVP
                    chtLoopA.ChartAreas(0).AxisY.Maximum = 20
                    chtLoopA.ChartAreas(0).AxisY.Minimum = -120
                    chtLoopA.ChartAreas(0).AxisY.Interval = 20
                    chtLoopA.ChartAreas(0).AxisY2.Maximum = 20
                    chtLoopA.ChartAreas(0).AxisY2.Minimum = -120
                    chtLoopA.ChartAreas(0).AxisY2.Interval = 20
            End Select

            ' Clear the existing points
            chtLoopA.Series("Gain").Points.Clear()
            chtLoopA.Series("Phase").Points.Clear()

            ' Recalculation runs before any point is read, because the lists and margin arrays
            ' below are filled only by this call.
            CalculateLoopAGainPhase()

            For ii As Integer = 0 To numOfPoints - 1
                ' X values are frequencyPoints divided by 1000, the same scale as the bandwidth
                ' readout, so the chart axis and txtLoopABW agree.
                chtLoopA.Series("Gain").Points.AddXY(frequencyPoints(ii) / 1000.0F, lstLoopAGainPoints(cboLoopAPlotType.SelectedIndex)(ii))
                chtLoopA.Series("Phase").Points.AddXY(frequencyPoints(ii) / 1000.0F, lstLoopAPhasePoints(cboLoopAPlotType.SelectedIndex)(ii))
            Next

            ' With the "#.00" format a zero prints as ".00". That is what shows when no gain
            ' crossing was found, because loopAcrossFsw is reset to 0 in that case.
            txtLoopAGM.Text = Format(loopAgainMargin(cboLoopAPlotType.SelectedIndex), "#.00")
            txtLoopAPM.Text = Format(loopAphaseMargin(cboLoopAPlotType.SelectedIndex), "#.00")
            txtLoopABW.Text = Format(loopAcrossFsw(cboLoopAPlotType.SelectedIndex) / 1000.0F, "#.00")

        Catch ex As Exception
            ' On any failure, the series are filled with zeros so the chart is not left empty, and
            ' the readings are cleared.
            txtLoopAGM.Text = ""
            txtLoopAPM.Text = ""
            txtLoopABW.Text = ""
            chtLoopA.Series("Gain").Points.Clear()
            chtLoopA.Series("Phase").Points.Clear()
            For ii As Integer = 0 To numOfPoints - 1
                chtLoopA.Series("Gain").Points.AddXY(frequencyPoints(ii) / 1000.0F, 0)
                chtLoopA.Series("Phase").Points.AddXY(frequencyPoints(ii) / 1000.0F, 0)
            Next
        End Try
    End Sub

    ''' <summary>
    ''' This fills the gain and phase lists for each plot type and the margin arrays. Any exception
    ''' is passed on to the caller.
    ''' </summary>
    Private Sub CalculateLoopAGainPhase()
        Try
            ' Values from the numeric controls are Decimal and are narrowed to Single here. The
            ' scale factors below (1e-9, 1e-3, 1e-6) are applied before any formula uses them.
            Dim Vin As Single = nudLoopAVinNormal.Value
            Dim Vo As Single = nudLoopARecVout.Value
            ' Non-numeric text throws here, and the outer Catch passes the error on to the caller.
            Dim Nph As Integer = txtLoopANph.Text

            Dim Fsw As Single = SierraBFsw(Nph, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_OSRATE)) * 1000
            Dim Fsamp As Integer = 50000000
            Dim Frvm As Integer = 200000000
            Dim L As Single = nudLoopALbuck.Value * 0.000000001
            Dim DCR As Single = nudLoopALbuckDCR.Value * 0.001
            Dim Nt1 As Single = nudLoopABank1Ncap.Value
            Dim C1 As Single = nudLoopABank1C.Value * 0.000001
            Dim Rc1 As Single = nudLoopABank1Rc.Value * 0.001
            Dim Rd1 As Single = 0
            Dim Nt2 As Single = nudLoopABank2Ncap.Value
            Dim C2 As Single = nudLoopABank2C.Value * 0.000001
            Dim Rc2 As Single = nudLoopABank2Rc.Value * 0.001
            Dim Rd2 As Single = 0
            Dim R12 As Single = nudLoopARL2.Value * 0.000001
            Dim L2 As Single = nudLoopAL2.Value * 0.000000001
            Dim Nt3 As Single = nudLoopABank3Ncap.Value
            Dim C3 As Single = nudLoopABank3C.Value * 0.000001
            Dim Rc3 As Single = nudLoopABank3Rc.Value * 0.001
            Dim Rd3 As Single = 0
            Dim Nt4 As Single = nudLoopABank4Ncap.Value
            Dim C4 As Single = nudLoopABank4C.Value * 0.000001
            Dim Rc4 As Single = nudLoopABank4RC.Value * 0.001
            Dim Rd4 As Single = 0

            Dim D As Single = Vo / Vin
            Dim Iss As Single = 0.003
            Dim Ip1 As Single = 0.001
            Dim Ip As Single = 1 / Nph * (D * Iss + (1 - D) * Ip1)

            ' Dividing by Nph gives the combination of Nph equal inductor branches in parallel,
            ' for both inductance and resistance.
            Dim Td As Single = L / Nph
            Dim Rd As Single = DCR / Nph

            ' Resonance of the combined inductance with all four banks' total capacitance. For
            ' example, Td = 100e-9 and a total of 1e-3 give sqrt(1e-10) = 1e-5, so Fzr =
            ' 1/(2π·1e-5) ≈ 15915, shown as "15.92" below.
            Dim Fzr As Single = 1 / (2 * Math.PI * Math.Sqrt(Td * (C3 * Nt3 + C4 * Nt4 + C1 * Nt1 + C2 * Nt2)))

            Dim Rs As Single = 0.0009
            Dim Zplo As Numerics.Complex()
            Dim Zc As Numerics.Complex()
            Dim Fpso As Numerics.Complex()
            Dim Zo As Numerics.Complex()
            Dim ZoutAVP As Numerics.Complex()

            ' Each array holds one value per frequency point, indexed like frequencyPoints.
            ReDim Zplo(numOfPoints - 1)
            ReDim Zc(numOfPoints - 1)
            ReDim Fpso(numOfPoints - 1)
            ReDim Zo(numOfPoints - 1)
            ReDim ZoutAVP(numOfPoints - 1)

            txtLoopADoublePole.Text = Format(Fzr / 1000, "#.00")
            For ii As Integer = 0 To numOfPoints - 1
                Dim w As Single = 2 * Math.PI * frequencyPoints(ii)
                ' Laplace variable s = jω, so every impedance below is evaluated on the imaginary
                ' axis.
                Dim s As New Numerics.Complex(0, w)

                ' Series path of the combined inductance: its resistance plus sL.
                Dim ESR As Numerics.Complex = Rd + s * Td
                ' A bank's single-capacitor impedance (resistance plus 1/sC) divided by its count
                ' gives Nt identical capacitors in parallel.
                Dim ZC1 As Numerics.Complex = (Rc1 + s * Rd1 + 1 / (s * C1)) / Nt1
                Dim ZC2 As Numerics.Complex = (Rc2 + s * Rd2 + 1 / (s * C2)) / Nt2
                Dim ZLo2 As Numerics.Complex = R12 + s * L2

                Dim ZL3 As Numerics.Complex
                Dim ZL4 As Numerics.Complex
                ' A count below 1 gives the bank a 1e8 ohm real impedance. In the parallel
                ' combination ZLo3 the other bank then dominates almost fully.
                If Nt3 < 1 Then
                    ZL3 = 100000000
                Else
                    ZL3 = (Rc3 / Nt3 + s * (Rd3 / Nt3) + 1 / (s * C3 * Nt3))
                End If
                If Nt4 < 1 Then
                    ZL4 = 100000000
                Else
                    ZL4 = (Rc4 / Nt4 + s * (Rd4 / Nt4) + 1 / (s * C4 * Nt4))
                End If

                Dim ZLo3 As Numerics.Complex = ZL3 * ZL4 / (ZL3 + ZL4)

                Dim ZLo As Numerics.Complex = ZLo2 + ZLo3

                Dim Zpl As Numerics.Complex = 1 / (1 / ZC1 + 1 / ZC2 + 1 / ZLo)
                ' Divider from the ESR path into the parallel network, times the share of ZLo's
                ' voltage that falls on ZLo3.
                Zplo(ii) = (Zpl / (Zpl + ESR)) * (ZLo3 / ZLo)

                Dim htemp As Numerics.Complex
                Dim hc As Numerics.Complex
                Dim Htimer As Numerics.Complex
                Dim AVP_FBK As Numerics.Complex

                Dim Zph2 As Numerics.Complex = 1 / (1 / ZL3 + 1 / ZL4)
                Dim ZhHi As Numerics.Complex = 1 / (ZLo2 + Zph2)
                ' ZhHi is already an admittance, 1/(ZLo2 + Zph2), so it is added to the capacitor
                ' admittances directly.
                Dim Zph1 As Numerics.Complex = 1 / (1 / ZC1 + 1 / ZC2 + ZhHi)

                htemp = 1 / (ESR + Zph1)

                ' The first three characters form an exponent field and the last four a mantissa.
                ' A nonzero exponent is lowered by one and the mantissa gains 8 as an implied
                ' leading bit. For example, fields 2 and 5 become 1 and 13, giving Kgain =
                ' 13·2^(1−13) ≈ 0.00317. A zero exponent gives KAvp·2^−13.
                Dim KpAVPBits As String = Int2Bin(CInt(txtLoopANphKpAVP.Text), 7)
                Dim KAvpS As Int32 = Bin2Int(KpAVPBits.Substring(0, 3), False)
                Dim KAvp As Int32 = Bin2Int(KpAVPBits.Substring(3), False)
                If KAvpS <> 0 Then
                    KAvpS = KAvpS - 1
                    KAvp = KAvp + 8
                End If
                Dim Kgain As Single = KAvp * 2 ^ (KAvpS - 13)

                ' First-order sampled low-pass with z^−1 = exp(−s/Fsamp). At s = 0 it reduces to
                ' Kgain/Kgain = 1.
                hc = (Kgain / (1 - (1 - Kgain) * Numerics.Complex.Exp(-s / Fsamp)))

                Htimer = 1 / ((1 / ESR) + (1 / ZC1) + (1 / ZC2) + (1 / ZLo))

                ' One minus the ratio of the total parallel impedance to the ZL3‖ZL4 impedance,
                ' multiplied below by the capacitor-versus-ESR divider.
                Dim ZLA As Numerics.Complex = 1 - (Htimer) / (1 / (1 / ZL3 + 1 / ZL4))
                Dim ZmA As Numerics.Complex = 1 / (1 / ZC1 + 1 / ZC2)
                Dim lengthL As Numerics.Complex = ZmA / (ZmA + ESR)
                AVP_FBK = ZLA * lengthL

                ' Six-character field: a three-character exponent clamped to 6 and a
                ' three-character mantissa with an implied 8. For example, fields 6 and 7 give
                ' (8+7)·2^(6−15) ≈ 0.0293. Ki, Kfp1 and Kfp2 follow the same layout with other
                ' exponent offsets.
                Dim KpBits As String = Int2Bin(CInt(txtLoopANphKp.Text), 6)
                Dim KpS As Int32 = Bin2Int(KpBits.Substring(0, 3), False)
                If KpS > 6 Then KpS = 6
                Dim Kp As Int32 = Bin2Int(KpBits.Substring(3), False)
                Dim KpM As Single = (8 + Kp) * 2 ^ (KpS - 15)

                Dim KiBits As String = Int2Bin(CInt(txtLoopANphKi.Text), 6)
                Dim KiS As Int32 = Bin2Int(KiBits.Substring(0, 3), False)
                If KiS > 6 Then KiS = 6
                Dim Ki As Int32 = Bin2Int(KiBits.Substring(3), False)
                Dim KiM As Single = ((8 + Ki) * 2 ^ (KiS - 25))

                ' Kd uses seven characters: a four-character exponent clamped to 14, then a
                ' three-character mantissa.
                Dim KdBits As String = Int2Bin(CInt(txtLoopANphKd.Text), 7)
                Dim KdS As Int32 = Bin2Int(KdBits.Substring(0, 4), False)
                If KdS > 14 Then KdS = 14
                Dim Kd As Int32 = Bin2Int(KdBits.Substring(4), False)
                Dim KdM As Single = ((8 + Kd) * 2 ^ (KdS - 16))

                Dim Kfp1Bits As String = Int2Bin(CInt(txtLoopANphKfp1.Text), 6)
                Dim KpF1 As Int32 = Bin2Int(Kfp1Bits.Substring(0, 3), False)
                If KpF1 > 6 Then KpF1 = 6
                Dim Kfp1 As Int32 = Bin2Int(Kfp1Bits.Substring(3), False)
                Dim KFP1M As Single = (8 + Kfp1) * 2 ^ (KpF1 - 12)

                Dim Kfp2Bits As String = Int2Bin(CInt(txtLoopANphKfp2.Text), 6)
                Dim KpF2 As Int32 = Bin2Int(Kfp2Bits.Substring(0, 3), False)
                If KpF2 > 6 Then KpF2 = 6
                Dim Kfp2 As Int32 = Bin2Int(Kfp2Bits.Substring(3), False)
                Dim KFP2M As Single = (8 + Kfp2) * 2 ^ (KpF2 - 12)

                Dim Wsw As Single = Fsamp / (2 * Math.PI) * (Kgain / (1 - Kgain))

                Dim Ttrig As Single = 0.00000003
                Dim Tmin As Single = 4 / Frvm
                Dim Td_boost As Single = 6 / Frvm
                Dim e1 As Numerics.Complex = Numerics.Complex.Exp(-s * (Tmin + Td_boost + Ttrig))

                ' eL is a single real pole at Fpwm_2x2, and PL2x2 is a pole with a 2.2e-9 time
                ' constant. Both appear only in Hfp1.
                Dim Fpwm_2x2 As Integer = 5000000
                Dim eL As Numerics.Complex = 1 / (1 + (s / (2 * Math.PI * Fpwm_2x2)))
                Dim PL2x2 As Numerics.Complex = 1 / (1 + 0.0000000022 * s)
                Dim GG As Single = 0.0025

                ' Integrator KiM/(1 − z^−1), which grows without bound as the frequency approaches
                ' zero. KPEff adds a first-difference term scaled by KdM.
                Dim Kieff As Numerics.Complex = KiM / (1 - Numerics.Complex.Exp(-s / Fsamp))
                Dim KPEff As Numerics.Complex = KpM + KdM * (1 - Numerics.Complex.Exp(-s / Fsamp))
                Dim Hpid_alpha As Numerics.Complex = KFP2M / (1 - (1 - KFP2M) * Numerics.Complex.Exp(-s / Fsamp))
                ' Hfp1 is a low-pass of the same form as Hpid_alpha, but with one extra sample of
                ' delay in the numerator and the two analog poles applied.
                Dim Hfp1 As Numerics.Complex = KFP1M * Numerics.Complex.Exp(-s / Fsamp) * eL * PL2x2 / (1 - (1 - KFP1M) * Numerics.Complex.Exp(-s / Fsamp))

                ' Scaling by 1/GG gives the compensator response. Each loop quantity below
                ' multiplies it by Vin and the output-model transfer.
                Zc(ii) = (1 / GG) * (Kieff + KPEff * Hpid_alpha) * Hfp1
                ' Loop gain with the AVP term: the no-AVP gain Zo divided by one plus the Rs- and
                ' hc-weighted feedback path through htemp.
                Fpso(ii) = Zc(ii) * Vin * Zplo(ii) / (1 + Zc(ii) * Vin * htemp * Rs * hc)
                Zo(ii) = Zc(ii) * Vin * Zplo(ii)
                ZoutAVP(ii) = (Htimer + AVP_FBK * hc * Rs * Fpso(ii)) / (1 + Fpso(ii))

                ' Every gain list is stored in dB (20·log10 of the magnitude) and every phase list
                ' in degrees.
                lstLoopAGainPoints(BODETYPE_OUTPUTMODEL)(ii) = 20 * Math.Log10(Zplo(ii).Magnitude)

                lstLoopAPhasePoints(BODETYPE_OUTPUTMODEL)(ii) = 180 / Math.PI * Zplo(ii).Phase

                lstLoopAGainPoints(BODETYPE_COMPENSATOR)(ii) = 20 * Math.Log10(Zc(ii).Magnitude)
                lstLoopAPhasePoints(BODETYPE_COMPENSATOR)(ii) = 180 / Math.PI * Zc(ii).Phase
                lstLoopAGainPoints(BODETYPE_LOOPGAIN_AVP)(ii) = 20 * Math.Log10(Fpso(ii).Magnitude)
                ' Complex.Phase lies in (−180°, 180°], so adding 180 is kept when the phase is not
                ' positive; otherwise 180 is subtracted. For example, −30° becomes 150 and 30°
                ' becomes −150.
                If (180 + 180 / Math.PI * Fpso(ii).Phase >= -180) And (180 + 180 / Math.PI * Fpso(ii).Phase <= 180) Then
                    lstLoopAPhasePoints(BODETYPE_LOOPGAIN_AVP)(ii) = 180 + 180 / Math.PI * Fpso(ii).Phase
                Else
                    lstLoopAPhasePoints(BODETYPE_LOOPGAIN_AVP)(ii) = -180 + 180 / Math.PI * Fpso(ii).Phase
                End If
                lstLoopAGainPoints(BODETYPE_LOOPGAIN_NOAVP)(ii) = 20 * Math.Log10(Zo(ii).Magnitude)
                If (180 + 180 / Math.PI * Zo(ii).Phase >= -180) And (180 + 180 / Math.PI * Zo(ii).Phase <= 180) Then
                    lstLoopAPhasePoints(BODETYPE_LOOPGAIN_NOAVP)(ii) = 180 + 180 / Math.PI * Zo(ii).Phase
                Else
                    lstLoopAPhasePoints(BODETYPE_LOOPGAIN_NOAVP)(ii) = -180 + 180 / Math.PI * Zo(ii).Phase
                End If
                lstLoopAGainPoints(BODETYPE_ZOUT_AVP)(ii) = 20 * Math.Log10(ZoutAVP(ii).Magnitude)
                lstLoopAPhasePoints(BODETYPE_ZOUT_AVP)(ii) = 180 / Math.PI * ZoutAVP(ii).Phase
                ' Closed-loop impedance without AVP: the open impedance Htimer divided by one plus
                ' the no-AVP loop gain.
                Dim ZoutNoAvp As Numerics.Complex = Htimer / (1 + Zo(ii))
                lstLoopAGainPoints(BODETYPE_ZOUT_NOAVP)(ii) = 20 * Math.Log10(ZoutNoAvp.Magnitude)
                lstLoopAPhasePoints(BODETYPE_ZOUT_NOAVP)(ii) = 180 / Math.PI * ZoutNoAvp.Phase
            Next

            ' Errors in the margin search are swallowed, so the lists stay filled even if this
            ' part fails.
            Try
                ' The loop runs over the integer range between these two constants. Each plot type
                ' gets its own crossover and margins from its own lists.
                For plotAVP As Integer = BODETYPE_OUTPUTMODEL To BODETYPE_ZOUT_NOAVP
                    Dim lastgain As Single = 0
                    Dim lastphase As Single = 0
                    Dim andOnly As Boolean = False
                    ' Only the crossover is reset per pass. A margin array entry keeps its
                    ' previous value when no matching sign change is found.
                    loopAcrossFsw(plotAVP) = 0
                    For ii As Integer = 0 To numOfPoints - 1
                        ' The first point never qualifies because lastgain starts at 0. A point at
                        ' exactly 0 dB makes its own product and the next one zero, so that
                        ' crossing is not recorded.
                        If (lstLoopAGainPoints(plotAVP)(ii) * lastgain < 0) And (loopAcrossFsw(plotAVP) = 0) Then
                            loopAcrossFsw(plotAVP) = frequencyPoints(ii)
                            ' Phase margin is the absolute phase at the first gain sign change,
                            ' using the shifted phase stored for the loop-gain types.
                            loopAphaseMargin(plotAVP) = Math.Abs(lstLoopAPhasePoints(plotAVP)(ii))
                        End If
                        lastgain = lstLoopAGainPoints(plotAVP)(ii)
                        ' Gain margin is the negated gain at the first phase sign change. andOnly
                        ' stops any later change from overwriting it.
                        If (lstLoopAPhasePoints(plotAVP)(ii) * lastphase < 0) And (andOnly = False) Then
                            loopAgainMargin(plotAVP) = -lstLoopAGainPoints(plotAVP)(ii)
                            andOnly = True
                        End If
                        lastphase = lstLoopAPhasePoints(plotAVP)(ii)
                    Next
                Next
            Catch ex As Exception

            End Try

        Catch ex As Exception
            ' A bare Throw keeps the original exception and stack for RedrawLoopABodeplot's
            ' handler.
            Throw
        End Try
    End Sub

    Private Sub nudLoopAZ1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAZ2.ValueChanged, nudLoopAZ1.ValueChanged
        ' The warning is shown only when radLoopARealZeroes is checked. When Z1 exceeds Z2 with
        ' that box unchecked, any existing warning is left unchanged.
        If nudLoopAZ1.Value > nudLoopAZ2.Value Then
            If radLoopARealZeroes.Checked Then SetWarning(nudLoopAZ2, "Z_Low should be smaller than Z_High.")
        Else
            SetWarning(nudLoopAZ2, "")
        End If
    End Sub

    Private Sub nudLoopAP1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAP2.ValueChanged, nudLoopAP1.ValueChanged
        ' The warning on nudLoopAP2 is set when nudLoopAP1 is below nudLoopAP2 and cleared
        ' otherwise.
        If nudLoopAP1.Value < nudLoopAP2.Value Then
            SetWarning(nudLoopAP2, "P_Low should be smaller than P_High")
        Else
            SetWarning(nudLoopAP2, "")
        End If
    End Sub

    Private Sub btnLoopARecCalculate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoopARecCalculate.Click
        Dim Fsamp As Integer = 50000000
        ' This handler has no exception handling, so txtLoopAFsw and txtLoopADoublePole must hold
        ' numeric text.
        Dim Fsw As Integer = CInt(txtLoopAFsw.Text) * 1000
        Dim Nph As Integer = cboLoopASelectedPhase.SelectedIndex + 1
        Dim Fzr_2 As Single = Fsw / 3
        Dim Fzr_10 As Single = Fsw * Nph / 3
        ' This maps a corner frequency f to a filter coefficient 2πf/(Fsamp + 2πf). For example,
        ' Fsw = 500000 and Nph = 1 give f ≈ 166667, 2πf ≈ 1.047e6, and a coefficient of about
        ' 0.0205. Note that Kfp1 takes the Nph-scaled coefficient and Kfp2 the other.
        Dim wz_p2_2x2 As Single = 2 * Math.PI * Fzr_10 / (Fsamp + 2 * Math.PI * Fzr_10)
        Dim wz_p1_2x2 As Single = 2 * Math.PI * Fzr_2 / (Fsamp + 2 * Math.PI * Fzr_2)
        ' txtLoopADoublePole holds Fzr/1000 as written by CalculateLoopAGainPhase, so multiplying
        ' by 1000 restores the original scale. The zeros are placed at half and twice that value.
        Dim PPole As Single = CSng(txtLoopADoublePole.Text) * 1000
        Dim PZ As Single = PPole / 2
        Dim PZ1 As Single = 2 * PPole
        Dim PZ2 As Single = 2 * PPole
        Dim Vin As Single = nudLoopAVinNormal.Value
        Dim Gain_1Hz As Integer = nudLoopAGain1Hz.Value
        Dim GG As Single = 0.0025
        txtLoopARecKfp1.Text = CalculateKfpNph(wz_p2_2x2).ToString

        txtLoopARecKfp2.Text = CalculateKfpNph(wz_p1_2x2).ToString

        ' The target gain at 1 Hz, minus 20·log10(Vin/GG), is converted to linear and scaled by
        ' 2π/Fsamp. For example, Vin = 12 gives 4800, or about 73.6 dB; a target of 60 then yields
        ' 10^(−13.6/20) ≈ 0.208, times 1.257e-7, or about 2.6e-8.
        Dim KI_eff As Single = 10 ^ ((Gain_1Hz - 20 * Math.Log10(Vin / GG)) / 20) * 2 * Math.PI / Fsamp
        txtLoopARecKi.Text = CalculateKiNph(KI_eff)

        ' Kp and Kd are solved from KI_eff so that the two zeros land at PZ and PZ1, using the
        ' same coefficient as Kfp2.
        Dim KP_eff As Single = (PZ * Fsamp * KI_eff * wz_p1_2x2 + PZ1 * Fsamp * KI_eff * wz_p1_2x2 - 2 * Math.PI * PZ * PZ1 * KI_eff + 2 * Math.PI * PZ * PZ1 * KI_eff * wz_p1_2x2) / (2 * Math.PI * PZ * PZ1 * wz_p1_2x2)
        txtLoopARecKp.Text = CalculateKpNph(KP_eff).ToString

        Dim KD_eff As Single = Fsamp ^ 2 * KI_eff / (4 * Math.PI ^ 2 * PZ * PZ1)
        txtLoopARecKd.Text = CalculateKdNph(KD_eff).ToString

        Dim wz_p2_avp As Single = 2 * Math.PI * PZ2 / (Fsamp + 2 * Math.PI * PZ2)
        txtLoopARecKpAVP.Text = CalculateKpavpNph(wz_p2_avp).ToString

    End Sub

    Private Sub btnLoopBPolesToPID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoopBPolesToPID.Click
        ' The conversion must finish before the redraw so the plot reflects the newly converted
        ' settings.
        ConvertLoopBPZtoPID()
        RedrawLoopBBodeplot()
    End Sub


End Class
