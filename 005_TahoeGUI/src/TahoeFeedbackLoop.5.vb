' Models the Loop A control loop in the frequency domain and plots its Bode curves. At every
' frequency point, the power stage impedances and the decoded digital compensator coefficients are
' combined into seven curves, each stored in a list indexed by a BODETYPE_ constant. Crossover,
' phase margin and gain margin are then derived from those stored curves. RedrawLoopABodeplot
' drives the flow by setting axis ranges, calling CalculateLoopAGainPhase, then plotting the
' stored lists and showing the margins. Separate handlers validate the pole and zero inputs,
' compute recommended compensator register values from the double pole shown by the last
' calculation, and convert and redraw Loop B.
Imports System.Math
Imports System.Numerics

Partial Public Class TahoeFeedbackLoop
    Inherits Form

    ''' <summary>
    ''' The combo box SelectedIndex indexes the point lists and margin arrays directly, so its item
    ''' order must match the BODETYPE_ constants. Frequencies are plotted in kHz. On any exception the
    ''' margin readings are cleared.
    ''' </summary>
    Private Sub RedrawLoopABodeplot()
        Dim intChartType As Integer

        Try
            'just clear and redraw everything. Clearing specific lines is too hard.
            intChartType = cboLoopAPlotType.SelectedIndex

            ' Only the axis ranges depend on the plot type. Gain uses AxisY and phase uses AxisY2,
            ' and an index with no branch keeps the previous ranges.
            If (intChartType = BODETYPE_NONE) Then
                chtLoopA.ChartAreas(0).AxisY.Maximum = 50.0
                chtLoopA.ChartAreas(0).AxisY.Minimum = -50.0
                chtLoopA.ChartAreas(0).AxisY.Interval = 10.0
                chtLoopA.ChartAreas(0).AxisY2.Maximum = 200.0
                chtLoopA.ChartAreas(0).AxisY2.Minimum = -200.0
                chtLoopA.ChartAreas(0).AxisY2.Interval = 40.0

            ElseIf (intChartType = BODETYPE_OUTPUTMODEL) Then
                chtLoopA.ChartAreas(0).AxisY.Maximum = 60.0
                chtLoopA.ChartAreas(0).AxisY.Minimum = -60.0
                chtLoopA.ChartAreas(0).AxisY.Interval = 10.0
                chtLoopA.ChartAreas(0).AxisY2.Maximum = 360.0
                chtLoopA.ChartAreas(0).AxisY2.Minimum = -360.0
                chtLoopA.ChartAreas(0).AxisY2.Interval = 60.0

            ElseIf (intChartType = BODETYPE_LOOPGAIN_AVP) Then
                chtLoopA.ChartAreas(0).AxisY.Maximum = 40.0
                chtLoopA.ChartAreas(0).AxisY.Minimum = -40.0
                chtLoopA.ChartAreas(0).AxisY.Interval = 10.0
                chtLoopA.ChartAreas(0).AxisY2.Maximum = 200.0
                chtLoopA.ChartAreas(0).AxisY2.Minimum = -200.0
                chtLoopA.ChartAreas(0).AxisY2.Interval = 50.0

            ElseIf (intChartType = BODETYPE_LOOPGAIN_NOAVP) Then
                chtLoopA.ChartAreas(0).AxisY.Maximum = 60.0
                chtLoopA.ChartAreas(0).AxisY.Minimum = -60.0
                chtLoopA.ChartAreas(0).AxisY.Interval = 10.0
                chtLoopA.ChartAreas(0).AxisY2.Maximum = 360.0
                chtLoopA.ChartAreas(0).AxisY2.Minimum = -360.0
                chtLoopA.ChartAreas(0).AxisY2.Interval = 60.0

            ElseIf (intChartType = BODETYPE_COMPENSATOR) Then 'compensator only
                chtLoopA.ChartAreas(0).AxisY.Maximum = 60.0
                chtLoopA.ChartAreas(0).AxisY.Minimum = -60.0
                chtLoopA.ChartAreas(0).AxisY.Interval = 10.0
                chtLoopA.ChartAreas(0).AxisY2.Maximum = 360.0
                chtLoopA.ChartAreas(0).AxisY2.Minimum = -360.0
                chtLoopA.ChartAreas(0).AxisY2.Interval = 60.0

            ElseIf (intChartType = BODETYPE_ZOUT_AVP) Then
                chtLoopA.ChartAreas(0).AxisY.Maximum = 0.0
                chtLoopA.ChartAreas(0).AxisY.Minimum = -100.0
                chtLoopA.ChartAreas(0).AxisY.Interval = 10.0
                chtLoopA.ChartAreas(0).AxisY2.Maximum = 240.0
                chtLoopA.ChartAreas(0).AxisY2.Minimum = -360.0
                chtLoopA.ChartAreas(0).AxisY2.Interval = 60.0

            ElseIf (intChartType = BODETYPE_ZOUT_NOAVP) Then
                chtLoopA.ChartAreas(0).AxisY.Maximum = 20.0
                chtLoopA.ChartAreas(0).AxisY.Minimum = -120.0
                chtLoopA.ChartAreas(0).AxisY.Interval = 20.0
                chtLoopA.ChartAreas(0).AxisY2.Maximum = 20.0
                chtLoopA.ChartAreas(0).AxisY2.Minimum = -120.0
                chtLoopA.ChartAreas(0).AxisY2.Interval = 20.0
            End If

            ' Both series are emptied before the calculation, so an exception in
            ' CalculateLoopAGainPhase leaves the chart blank.
            chtLoopA.Series("Gain").Points.Clear()
            chtLoopA.Series("Phase").Points.Clear()

            CalculateLoopAGainPhase()

            For fk As Integer = 0 To (numOfPoints - 1)
                ' Dividing by 1000 puts the X axis in kHz. The point lists are read at the combo
                ' index, so CalculateLoopAGainPhase must have filled all types first.
                chtLoopA.Series("Gain").Points.AddXY(frequencyPoints(fk) / 1000, lstLoopAGainPoints(cboLoopAPlotType.SelectedIndex)(fk))
                chtLoopA.Series("Phase").Points.AddXY(frequencyPoints(fk) / 1000, lstLoopAPhasePoints(cboLoopAPlotType.SelectedIndex)(fk))
            Next

            ' With the "#.00" format, 12.345 shows as "12.35" and 0.5 shows as ".50".
            txtLoopAGM.Text = Format(loopAgainMargin(cboLoopAPlotType.SelectedIndex), "#.00")
            txtLoopAPM.Text = Format(loopAphaseMargin(cboLoopAPlotType.SelectedIndex), "#.00")
            ' The crossover frequency is stored in Hz and shown here in kHz.
            txtLoopABW.Text = Format(loopAcrossFsw(cboLoopAPlotType.SelectedIndex) / 1000, "#.00")


        Catch ex As Exception
            txtLoopAGM.Text = ""
            txtLoopAPM.Text = ""
            txtLoopABW.Text = ""
        End Try

    End Sub

    ''' <summary>
    ''' Recomputes every plot type from the controls on each call, then the margins for each.
    ''' Any exception is passed on to the caller.
    ''' </summary>
    Private Sub CalculateLoopAGainPhase()
        'calculate it and store in an array for use.

        '1. Pre-calculate the common variables.
        Try

            ' The numeric controls are Decimal and are narrowed to Single. txtLoopANph must parse
            ' as an integer, or the exception reaches the caller.
            Dim Vin As Single = nudLoopAVinNormal.Value
            Dim Vout As Single = nudLoopARecVout.Value
            Dim Nph As Integer = Me.txtLoopANph.Text
            Dim Fsw As Single = TahoeFsw(Nph, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_OSRATE)) * 1000
            Dim Aregion3 As Integer = 50000000
            Dim Aregion2 As Integer = 200000000

            Dim Lbuck As Single, Rdc As Single
            Dim Kzin1 As Single, Rzin1 As Single, Czin1 As Single, Rczin1 As Single
            Dim Kzin2 As Single, Rzin2 As Single, Czin2 As Single, Rczin2 As Single
            Dim Rl2 As Single, Ll2 As Single
            Dim Kpin1 As Single, Rpin1 As Single, Cpin1 As Single, Rcpin1 As Single
            Dim Kpin2 As Single, Rpin2 As Single, Cpin2 As Single, Rcpin2 As Single
            ' Control values are scaled to base units: inductance by 1e-9, resistances by 1e-3,
            ' and capacitances by 1e-6.
            Lbuck = CDbl(nudLoopALbuck.Value) * 0.000000001
            Rdc = CDbl(nudLoopALbuckDCR.Value) * 0.001
            Kzin1 = CSng(nudLoopABank1Ncap.Value)
            Czin1 = CDbl(nudLoopABank1C.Value) * 0.000001
            Rczin1 = CDbl(nudLoopABank1Rc.Value) * 0.001
            Rzin1 = 0.0
            Kzin2 = CSng(nudLoopABank2Ncap.Value)
            Czin2 = CDbl(nudLoopABank2C.Value) * 0.000001
            Rczin2 = CDbl(nudLoopABank2Rc.Value) * 0.001
            Rzin2 = 0.0

            ' The series branch between the two capacitor groups has its resistance scaled by 1e-6
            ' and its inductance by 1e-9.
            Rl2 = CDbl(nudLoopARL2.Value) * 0.000001
            Ll2 = CDbl(nudLoopAL2.Value) * 0.000000001

            Kpin1 = CSng(nudLoopABank3Ncap.Value)
            Cpin1 = CDbl(nudLoopABank3C.Value) * 0.000001
            Rcpin1 = CDbl(nudLoopABank3Rc.Value) * 0.001
            Rpin1 = 0.0
            Kpin2 = CSng(nudLoopABank4Ncap.Value)
            Cpin2 = CDbl(nudLoopABank4C.Value) * 0.000001
            Rcpin2 = CDbl(nudLoopABank4RC.Value) * 0.001
            Rpin2 = 0.0

            Dim Dduty As Single, Tr As Single, Tf As Single
            Dduty = Vout / Vin
            Tr = 0.003
            Tf = 0.001
            Dim Tpwm As Single = 1.0 / Nph * (Dduty * Tr + (1 - Dduty) * Tf)
            ' The per-phase inductance is divided by the phase count because the phases act in
            ' parallel. It is used as the reactive term of Zy (w * Rs).
            Dim Rs As Single = Lbuck / Nph
            Dim Rdcs As Single = Rdc / Nph

            ' This is the LC resonance 1/(2π√(LC)) of the combined inductance against all four
            ' banks' total capacitance (C times count). It is shown in kHz as the double pole read
            ' later by btnLoopARecCalculate_Click.
            Dim Fbw1 As Single = 1.0 / (2 * PI * (Sqrt(Rs * (Cpin1 * Kpin1 + Cpin2 * Kpin2 + Czin1 * Kzin1 + Czin2 * Kzin2))))
            Dim fp1 As Single = 0.0009

            Dim Gc1(numOfPoints - 1), Gcp1(numOfPoints - 1) As Complex
            Dim Hol1(numOfPoints - 1), Hol2(numOfPoints - 1), ZoutAvp(numOfPoints - 1) As Complex

            txtLoopADoublePole.Text = Format(Fbw1 / 1000, "#.00")

            '2. Calculate for each point in the bodeplot
            For i As Integer = 0 To (numOfPoints - 1)
                Dim ang As Single = 2.0 * Math.PI * (frequencyPoints(i))
                ' w is the pure imaginary jω, so each w * X term below is an inductive reactance
                ' and each 1/(w * C) term is a capacitive one.
                Dim w As New Complex(0.0, ang)
                Dim Zy As Complex = (Rdcs + w * Rs)

                ' One capacitor's ESR plus reactance, divided by the count, gives the impedance of
                ' that many identical capacitors in parallel. A count of zero divides by zero
                ' here.
                Dim Zin1i As Complex = Rczin1 + w * Rzin1 + 1.0 / (w * Czin1)
                Zin1i /= Kzin1
                Dim Zin2i As Complex = Rczin2 + w * Rzin2 + 1.0 / (w * Czin2)
                Zin2i /= Kzin2
                Dim Zin3i As Complex = Rl2 + w * Ll2

                Dim Zin4i As Complex
                ' A bank with fewer than one capacitor is replaced by a 1e8 ohm impedance, so it
                ' draws almost no current in the parallel combinations below.
                If (Kpin1 >= 1) Then
                    Zin4i = Rcpin1 / Kpin1 + w * (Rpin1 / Kpin1) + 1.0 / (w * Cpin1 * Kpin1)
                Else
                    Zin4i = 100000000.0
                End If
                Dim Zin5i As Complex
                If (Kpin2 >= 1) Then
                    Zin5i = Rcpin2 / Kpin2 + w * (Rpin2 / Kpin2) + 1.0 / (w * Cpin2 * Kpin2)
                Else
                    Zin5i = 100000000.0
                End If

                ' Banks 3 and 4 in parallel (product over sum) sit behind the series branch Zin3i.
                ' Together they form the third leg of the network.
                Dim Zin45 As Complex = Zin4i * Zin5i / (Zin4i + Zin5i)
                Dim Zin3c8 As Complex = Zin3i + Zin45

                Dim Zin37c8 As Complex = 1.0 / (1.0 / Zin1i + 1.0 / Zin2i + 1.0 / Zin3c8)

                ' The first factor is the divider from the source impedance Zy into the whole load
                ' network. The second factor is the divider across banks 3 and 4 within their leg.
                ' The product is the output model curve.
                Gc1(i) = Zin37c8 / (Zin37c8 + Zy) * (Zin45 / Zin3c8)

                Dim Gcp11 As Complex
                Dim Gcp21 As Complex
                Dim Zi2 As Complex, Zi3 As Complex

                Dim Zin45b As Complex = 1.0 / (1.0 / Zin4i + 1.0 / Zin5i)
                Dim Yin345 As Complex = 1.0 / (Zin3i + Zin45b)
                Dim Zin12y As Complex = 1.0 / (1.0 / Zin1i + 1.0 / Zin2i + Yin345)
                ' This is the admittance seen from the source: one over Zy in series with the
                ' parallel load network.
                Gcp11 = 1.0 / (Zy + Zin12y)

                ' The six-character binary string is split into a 3-bit exponent and a 3-bit
                ' mantissa. A nonzero exponent is lowered by one and its mantissa gets an implied
                ' 8. For example, "010011" gives exponent 1 and mantissa 11, so Kaz1 = 11 × 2^-12.
                Dim strKpAVP As String = Int2Bin(CType(txtLoopANphKpAVP.Text, Int32), 6)
                Dim Kaz1int As Integer = Bin2Int(strKpAVP.Substring(0, 3), False)
                Dim Kpz1int As Integer = Bin2Int(strKpAVP.Substring(3), False)
                If Kaz1int <> 0 Then
                    Kaz1int -= 1
                    Kpz1int += 8
                End If
                Dim Kaz1 As Single = Kpz1int * Math.Pow(2, Kaz1int - 13)

                ' exp(-w/Aregion3) is a delay of 1/Aregion3 seconds. Kaz1/(1-(1-Kaz1)·delay) is a
                ' first-order recursive filter with unity gain at zero frequency.
                Zi2 = Kaz1 / (1.0 - (1 - Kaz1) * Complex.Exp(-w / Aregion3))

                ' Zi3 is the open-loop output impedance, with the source, banks 1 and 2, and the
                ' bank 3/4 leg all in parallel.
                Zi3 = 1.0 / (1.0 / Zy + 1.0 / Zin1i + 1.0 / Zin2i + 1.0 / Zin3c8)

                Dim Gcp21b As Complex = 1.0 - Zi3 / (1.0 / (1.0 / Zin4i + 1.0 / Zin5i))
                Dim Gcp21c As Complex = 1.0 / (1.0 / Zin1i + 1.0 / Zin2i)
                Dim Gcp21d As Complex = Gcp21c / (Gcp21c + Zy)
                Gcp21 = Gcp21b * Gcp21d


                '5. Various constants or variables used this room.
                Dim strKp As String = Int2Bin(CType(txtLoopANphKp.Text, Int32), 6)
                ' Each coefficient uses the same split, with an exponent field capped at 6 and a
                ' mantissa with an implied 8. For a Kp string "101011", the exponent is 5 and the
                ' mantissa is 3, so Kp = 11 × 2^(5-15) ≈ 0.0107.
                Dim KpInt1 As Integer = Bin2Int(strKp.Substring(0, 3), False)
                If (KpInt1) > 6 Then KpInt1 = 6
                Dim KpInt2 As Integer = Bin2Int(strKp.Substring(3), False)
                Dim Kp As Single = (8 + KpInt2) * Math.Pow(2, KpInt1 - 15)

                Dim strKi As String = Int2Bin(CType(txtLoopANphKi.Text, Int32), 6)
                Dim KINt1 As Integer = Bin2Int(strKi.Substring(0, 3), False)
                If (KINt1) > 6 Then KINt1 = 6
                Dim KINt2 As Integer = Bin2Int(strKi.Substring(3), False)
                Dim Ki As Single = (8 + KINt2) * Math.Pow(2, KINt1 - 25)

                ' Kd uses seven characters: a 4-bit exponent capped at 14, and the remaining three
                ' as the mantissa.
                Dim strKd As String = Int2Bin(CType(txtLoopANphKd.Text, Int32), 7)
                Dim KdInt1 As Integer = Bin2Int(strKd.Substring(0, 4), False)
                If (KdInt1) > 14 Then KdInt1 = 14
                Dim KdInt2 As Integer = Bin2Int(strKd.Substring(4), False)
                Dim Kd As Single = (8 + KdInt2) * Math.Pow(2, KdInt1 - 16)

                Dim strKfp1 As String = Int2Bin(CType(txtLoopANphKfp1.Text, Int32), 6)
                Dim Kfp1int As Integer = Bin2Int(strKfp1.Substring(0, 3), False)
                If (Kfp1int) > 6 Then Kfp1int = 6
                Dim Kfp11int As Integer = Bin2Int(strKfp1.Substring(3), False)
                Dim kfp1 As Single = (8 + Kfp11int) * Math.Pow(2, Kfp1int - 12)

                Dim strKfp2 As String = Int2Bin(CType(txtLoopANphKfp2.Text, Int32), 6)
                Dim Kfp2int As Integer = Bin2Int(strKfp2.Substring(0, 3), False)
                If (Kfp2int) > 6 Then Kfp2int = 6
                Dim Kfp22int As Integer = Bin2Int(strKfp2.Substring(3), False)
                Dim kfp2 As Single = (8 + Kfp22int) * Math.Pow(2, Kfp2int - 12)

                ' This is the bandwidth of the Kaz1 filter in Hz. It is written to the AVP
                ' bandwidth control once per frequency point, always with the same value.
                Dim ANI As Single = Aregion3 / (2 * PI) * (Kaz1 / (1 - Kaz1))

                SetValue(nudLoopAAvpBW, ANI / 1000)

                Dim Tsn As Single = 0.00000003
                Dim Tph As Single = 4 / Aregion2
                Dim Tkc As Single = 6 / Aregion2
                ' This is pure time delay from three fixed delays, two of them counted in units of
                ' 1/Aregion2.
                Dim Hz1 As Complex = Complex.Exp(-w * (Tph + Tkc + Tsn))
                Dim PH1 As Integer = 5000000
                ' First-order low-pass at PH1 Hz, and Ai_ADC below is another one with a fixed
                ' time constant.
                Dim Hz2 As Complex = 1.0 / (1 + w / (2 * PI * PH1))
                Dim Ai_ADC As Complex = 1.0 / (1 + 0.0000000022 * w)
                Dim fc1 As Single = 0.0025
                ' The integral term accumulates through 1/(1 - delay). The
                ' proportional-plus-derivative term adds Kd times the one-step difference (1 -
                ' delay).
                Dim Zout11 As Complex = Ki / (1 - Complex.Exp(-w / Aregion3))
                Dim Zout12 As Complex = Kp + Kd * (1.0 - Complex.Exp(-w / Aregion3))

                Dim Zout13 As Complex = kfp2 / (1 - (1 - kfp2) * Complex.Exp(-w / Aregion3))
                ' kfp1 and kfp2 are the same recursive filter form as Kaz1. The kfp1 path also
                ' carries the extra delay and both low-pass terms.
                Dim Zout14 As Complex = kfp1 * Complex.Exp(-w / Aregion3) * Hz2 * Ai_ADC / (1 - (1 - kfp1) * Complex.Exp(-w / Aregion3))

                ' The compensator is (I + PD·kfp2 filter) · kfp1 path, scaled by 1/fc1.
                Gcp1(i) = (1 / fc1) * (Zout11 + Zout12 * Zout13) * Zout14

                ' Hol1 wraps the loop gain in a local feedback through the Kaz1 path. Hol2 is the
                ' plain loop gain without that path.
                Hol1(i) = Gcp1(i) * Vin * Gc1(i) / (1 + Gcp1(i) * Vin * Gcp11 * fp1 * Zi2)
                Hol2(i) = Gcp1(i) * Vin * Gc1(i)
                ' This is the output impedance with AVP: the open-loop impedance plus the
                ' Kaz1-path contribution, reduced by the loop.
                ZoutAvp(i) = (Zi3 + Gcp21 * Zi2 * fp1 * Hol1(i)) / (1 + Hol1(i))

                '3 write to datapoints arrays. a. AVP output model magitude, 
                'b. Compensator magnitude, c. loop gain with AVP mag, d.loop gain without AVP mag, 
                'e. Output impedance with AVP. Write to datasets 1 to 5 (idx 0 to 4)
                lstLoopAGainPoints(BODETYPE_OUTPUTMODEL)(i) = 20.0 * Math.Log10(Gc1(i).Magnitude)
                ' Magnitudes are stored in dB and phases in degrees. A zero magnitude makes Log10
                ' return negative infinity rather than throwing.
                lstLoopAPhasePoints(BODETYPE_OUTPUTMODEL)(i) = 180.0 / PI * Gc1(i).Phase

                lstLoopAGainPoints(BODETYPE_COMPENSATOR)(i) = 20.0 * Math.Log10(Gcp1(i).Magnitude)
                lstLoopAPhasePoints(BODETYPE_COMPENSATOR)(i) = 180.0 / PI * Gcp1(i).Phase

                lstLoopAGainPoints(BODETYPE_LOOPGAIN_AVP)(i) = 20.0 * Math.Log10(Hol1(i).Magnitude)

                ' 57.29577951308232 is 180/π. Complex.Phase lies in (-180°, 180°], so 180 + phase
                ' lies in (0, 360]. Values above 180 take the other branch, which shifts them by
                ' -360. For example, -90° maps to 90, and +90° maps to 270, which becomes -90.
                If (((180.0 + 57.29577951308232 * Hol1(i).Phase) >= -180.0) And ((180.0 + 57.29577951308232 * Hol1(i).Phase) <= 180.0)) Then
                    lstLoopAPhasePoints(BODETYPE_LOOPGAIN_AVP)(i) = 180.0 + 57.29577951308232 * Hol1(i).Phase
                Else
                    lstLoopAPhasePoints(BODETYPE_LOOPGAIN_AVP)(i) = -180.0 + 57.29577951308232 * Hol1(i).Phase
                End If

                lstLoopAGainPoints(BODETYPE_LOOPGAIN_NOAVP)(i) = 20.0 * Math.Log10(Hol2(i).Magnitude)
                If (((180.0 + 57.29577951308232 * Hol2(i).Phase) >= -180.0) And ((180.0 + 57.29577951308232 * Hol2(i).Phase) <= 180.0)) Then
                    lstLoopAPhasePoints(BODETYPE_LOOPGAIN_NOAVP)(i) = 180.0 + 57.29577951308232 * Hol2(i).Phase
                Else
                    lstLoopAPhasePoints(BODETYPE_LOOPGAIN_NOAVP)(i) = -180.0 + 57.29577951308232 * Hol2(i).Phase
                End If

                lstLoopAGainPoints(BODETYPE_ZOUT_AVP)(i) = 20.0 * Math.Log10(ZoutAvp(i).Magnitude)
                ' The impedance phases are stored without the 180 degree offset applied to the
                ' loop gains.
                lstLoopAPhasePoints(BODETYPE_ZOUT_AVP)(i) = 57.29577951308232 * ZoutAvp(i).Phase

                Dim ZoutNoAvp As Complex = Zi3 / (1 + Hol2(i))
                lstLoopAGainPoints(BODETYPE_ZOUT_NOAVP)(i) = 20.0 * Math.Log10(ZoutNoAvp.Magnitude)
                lstLoopAPhasePoints(BODETYPE_ZOUT_NOAVP)(i) = 57.29577951308232 * ZoutNoAvp.Phase

            Next i

            'calculate the GM, PM, BW. Might be a little more robust this time.
            Try
                'for each data array/point in the array, calculate and store in an array.
                For idxBodeType As Integer = BODETYPE_OUTPUTMODEL To BODETYPE_ZOUT_NOAVP
                    'loop the array to find PM points and the one just before and after. Average.
                    Dim prevPM As Single = 0
                    Dim prevGM As Single = 0
                    Dim firstGM As Boolean = False
                    ' Only the crossover is reset. If no crossing is found it stays 0, and the
                    ' margins keep whatever an earlier call left in them.
                    loopAcrossFsw(idxBodeType) = 0 'reset to zero.

                    For idxFreq As Integer = 0 To numOfPoints - 1
                        ' A sign change in dB gain between consecutive points marks the first 0 dB
                        ' crossing. prevPM starts at 0, so index 0 can never match. The phase
                        ' margin is the absolute phase at the point after the crossing.
                        If ((lstLoopAGainPoints(idxBodeType)(idxFreq) * prevPM < 0) And (loopAcrossFsw(idxBodeType) = 0)) Then
                            loopAcrossFsw(idxBodeType) = frequencyPoints(idxFreq)
                            loopAphaseMargin(idxBodeType) = Abs(lstLoopAPhasePoints(idxBodeType)(idxFreq))
                        End If
                        prevPM = lstLoopAGainPoints(idxBodeType)(idxFreq)

                        ' The gain margin is the negated gain at the first point where the stored
                        ' phase changes sign. Because of the 180 offset, that is where the raw
                        ' phase reaches -180 or 0.
                        If ((lstLoopAPhasePoints(idxBodeType)(idxFreq) * prevGM < 0) And (firstGM = False)) Then
                            loopAgainMargin(idxBodeType) = -lstLoopAGainPoints(idxBodeType)(idxFreq)
                            firstGM = True
                        End If
                        prevGM = lstLoopAPhasePoints(idxBodeType)(idxFreq)
                    Next
                Next

            Catch ex As Exception
            End Try


        Catch ex As Exception
            ' Rethrowing lets RedrawLoopABodeplot's handler blank the margin boxes. Errors from
            ' the margin search are swallowed by the inner Try and never arrive here.
            Throw
        End Try
    End Sub

    Private Sub nudLoopAZ1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAZ1.ValueChanged, nudLoopAZ2.ValueChanged
        ' The warning is set only while real zeroes are selected, but it is cleared whenever Z1 is
        ' not above Z2.
        If (nudLoopAZ1.Value > nudLoopAZ2.Value) Then
            If radLoopARealZeroes.Checked Then
                Me.SetWarning(nudLoopAZ2, "Z_Low should be smaller than Z_High.")
            End If
        Else
            Me.SetWarning(nudLoopAZ2, "")
        End If

    End Sub

    Private Sub nudLoopAP1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAP1.ValueChanged, nudLoopAP2.ValueChanged
        ' Both controls report to nudLoopAP2. A warning is shown while P1 is below P2.
        If (nudLoopAP1.Value < nudLoopAP2.Value) Then
            Me.SetWarning(nudLoopAP2, "P_Low should be smaller than P_High")
        Else
            Me.SetWarning(nudLoopAP2, "")
        End If
    End Sub

    Private Sub btnLoopARecCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopARecCalculate.Click

        Dim Aregion3 As Integer = 50000000
        ' txtLoopAFsw is in kHz, and the phase count is the combo index plus one.
        Dim Fsw As Integer = CInt(Me.txtLoopAFsw.Text) * 1000
        Dim Nphases As Integer = cboLoopASelectedPhase.SelectedIndex + 1
        Dim FsPh1 As Single = Fsw / 3.0
        Dim FsPh2 As Single = Fsw * Nphases / 3

        ' Each value has the form 2πf/(Aregion3 + 2πf), which is the recursive filter coefficient
        ' for a corner at f Hz. It uses Fsw·N/3 for Kfp1 and Fsw/3 for Kfp2.
        Dim AVPw1 As Single = 2.0 * Math.PI * FsPh2 / (Aregion3 + 2.0 * Math.PI * FsPh2)
        Dim AVPw2 As Single = 2.0 * Math.PI * FsPh1 / (Aregion3 + 2.0 * Math.PI * FsPh1)

        'read out the double pole
        Dim doublefp As Single = (CSng(Me.txtLoopADoublePole.Text) * 1000)
        ' For a double pole of 20.00 kHz, fz1 is 10 kHz, and fz3 and fp3 are both 40 kHz.
        Dim fz1 As Single = doublefp / 2
        Dim fz3 As Single = 2 * doublefp
        Dim fp3 As Single = 2 * doublefp

        Dim Vin As Single = nudLoopAVinNormal.Value
        Dim fc1 As Integer = nudLoopAGain1Hz.Value
        Dim ZpP As Single = 0.0025

        txtLoopARecKfp1.Text = CalculateKfpNph(AVPw1).ToString
        txtLoopARecKfp2.Text = CalculateKfpNph(AVPw2).ToString

        ' fc1 is a gain in dB. Subtracting the dB of Vin/ZpP and converting back to linear gives
        ' the integrator gain, which is scaled to one step of 1/Aregion3.
        Dim Ki As Single = 10.0 ^ ((fc1 - 20.0 * Math.Log10(Vin / ZpP)) / 20.0) * 2 * Math.PI / Aregion3
        txtLoopARecKi.Text = CalculateKiNph(Ki)

        ' Kp and Kd are chosen so that the discrete PID places its two zeros at fz1 and fz3 with
        ' the given Ki and AVPw2.
        Dim Kp As Single = (fz1 * Aregion3 * Ki * AVPw2 + fz3 * Aregion3 * Ki * AVPw2 - 2 * Math.PI * fz1 * fz3 * Ki + 2 * Math.PI * fz1 * fz3 * Ki * AVPw2) / (2 * Math.PI * fz1 * fz3 * AVPw2)
        txtLoopARecKp.Text = CalculateKpNph(Kp).ToString

        Dim Kd As Single = (Aregion3 ^ 2 * Ki) / (4 * Math.PI ^ 2 * fz1 * fz3)
        txtLoopARecKd.Text = CalculateKdNph(Kd).ToString

        ' The AVP coefficient uses the same filter form with its corner at fp3.
        Dim AVPekc As Single = 2 * Math.PI * fp3 / (Aregion3 + 2 * Math.PI * fp3)
        txtLoopARecKpAVP.Text = CalculateKpavpNph(AVPekc).ToString

    End Sub

    Private Sub btnLoopBPolesToPID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopBPolesToPID.Click
        ' The conversion must finish before the redraw, because the redraw plots from the
        ' converted values.
        ConvertLoopBPZtoPID()
        RedrawLoopBBodeplot()
    End Sub

End Class
