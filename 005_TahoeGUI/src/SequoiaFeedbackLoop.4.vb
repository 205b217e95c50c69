' Models an inductor-and-capacitor output stage with parallel phases, driven by a discrete-time
' digital compensator, for the LoopA tab. It also turns pole and zero targets into compensator
' register codes. ConvertLoopAPZtoPID reads the pole, zero and gain entries, computes coefficients
' at a 50 MHz clock and writes offset integer codes into the index controls. RedrawLoopABodeplot
' sets the chart axes for the selected plot type. It then calls CalculateLoopAGainPhase, which
' rebuilds all six stored curves and the crossover and margin arrays from the current form values
' and code text boxes, and finally plots the selected curve. The two ValueChanged handlers only
' raise or clear warnings on the second control of each pair.
Imports System.Math
Imports System.Numerics
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class SequoiaFeedbackLoop
    Inherits Form

#Region " 0.  Constants"


#End Region

#Region " 1.  Variables, Properties and Accessors"

#End Region

#Region "2.  Methods: General Subroutines and Functions"


    ''' <summary>
    ''' Each target is computed in floating point and turned into an integer code by its matching
    ''' Calculate...Nph helper. The code is then shifted by an offset from CalculateSF_SQRTN or
    ''' CalculateSF_N, chosen from both combo selections. Kp adds the SQRTN offset and Kd adds the N
    ''' offset. The two filter poles and the AVP pole subtract the SQRTN offset, and Ki is written
    ''' with no offset.
    ''' </summary>
    Private Sub ConvertLoopAPZtoPID()

        ' Controller clock in Hz; every discrete coefficient below is scaled to this sample rate.
        Dim fclk0 As Integer = 50000000

        ' Pole and zero entries are in kHz and are converted to Hz here.
        Dim fp0 As Integer = CInt(nudLoopAP1.Value * 1000)
        Dim fp1 As Integer = CInt(nudLoopAP2.Value * 1000)
        Dim wp0 As Single
        Dim wp1 As Single

        Dim fz0 As Single = CSng(nudLoopAZ1.Value * 1000)
        Dim fz1 As Single = CSng(nudLoopAZ2.Value * 1000)

        Dim fg As Integer = CInt(nudLoopAGain1Hz.Value)
        Dim vin As Single = CSng(nudLoopAVinNormal.Value)
        ' Sense resistance in ohms; the ratio vin/r5 is removed from the gain target when Ki is
        ' formed.
        Dim r5 As Single = 0.0025!

        Dim ki As Single
        Dim kp As Single
        Dim kd As Single

        Dim fpid As Integer

        '---------------------------------------------

        Dim fp_avp As Integer = CInt(nudLoopAAvpBW.Value * 1000)
        Dim wp_avp As Single

        Dim kfp0_nph As Single
        Dim kfp1_nph As Single
        Dim ki_nph As Single
        Dim kp_nph As Single
        Dim kd_nph As Single
        Dim kp_avp_nph As Single

        ' Maps a pole frequency to a one-pole discrete coefficient 2πf/(fclk0+2πf). For 100 kHz
        ' this is 628318.5/50628318.5, about 0.01241.
        wp0 = CSng((2 * PI * fp0) / (fclk0 + 2 * PI * fp0))
        fpid = CalculateKfpNph(wp0)
        ' The integer code is turned into a Single through its string form, so kfp0_nph holds the
        ' integer value.
        kfp0_nph = CSng(fpid.ToString())

        wp1 = CSng((2 * PI * fp1) / (fclk0 + 2 * PI * fp1))
        fpid = CalculateKfpNph(wp1)
        kfp1_nph = CSng(fpid.ToString())

        ' Converts the dB target into a per-clock integrator gain: subtract 20·log10(vin/r5), undo
        ' the dB, then multiply by 2π/fclk0. With 20 dB, vin 12 and r5 0.0025: 20·log10(4800) ≈
        ' 73.62, 10^(-53.62/20) ≈ 0.002084, and 0.002084 × 1.2566e-7 gives about 2.62e-10.
        ki = CSng((10 ^ ((fg - 20 * Math.Log10(vin / r5)) / 20)) * 2 * PI / fclk0)
        fpid = CalculateKiNph(ki)
        ki_nph = CSng(fpid.ToString())

        ' Kp uses the unrounded ki and wp1, so both must be computed first. Both zero frequencies
        ' appear in the denominator, so a zero entry makes the quotient non-finite.
        kp = CSng((fz0 * fclk0 * ki * wp1 + fz1 * fclk0 * ki * wp1 - 2 * PI * fz0 * fz1 * ki + 2 * PI * fz0 * fz1 * ki * wp1) / ((2 * PI * fz0 * fz1 * wp1)))
        fpid = CalculateKpNph(kp)
        kp_nph = CSng(fpid.ToString())

        ' Kd places the two zeros together with Ki: fclk0²·ki/((2π)²·fz0·fz1).
        kd = CSng(((fclk0 ^ 2) * ki) / ((2 * PI) ^ 2 * fz0 * fz1))
        fpid = CalculateKdNph(kd)
        kd_nph = CSng(fpid.ToString())

        wp_avp = CSng((2 * PI * fp_avp) / (fclk0 + 2 * PI * fp_avp))
        fpid = CalculateKpavpNph(wp_avp)
        kp_avp_nph = CSng(fpid.ToString())

        Dim iloop As Integer
        Dim iphase As Integer
        Dim kp_new As Integer
        Dim kd_new As Integer
        Dim kp_avp_new As Integer

        Dim kfp0_new As Integer
        Dim kfp1_new As Integer

        ' Both combo indices feed the offset helpers; the phase selection is made one-based here.
        iloop = cboLoopASelectedPhase.SelectedIndex + 1
        iphase = cboLoopAPidScaling.SelectedIndex

        kp_new = CInt(kp_nph + CalculateSF_SQRTN(iphase, iloop))
        SetValue(nudLoopAIndexKp, kp_new)

        ' Ki goes straight from its helper code, with no offset.
        SetValue(nudLoopAIndexKi, ki_nph)


        kd_new = CInt(kd_nph + CalculateSF_N(iphase, iloop))
        SetValue(nudLoopAIndexKd, kd_new)

        ' The first pole goes to the Kfp1 control and the second to Kfp2. Each is lowered by the
        ' same offset that Kp raises by.
        kfp0_new = CInt(kfp0_nph - CalculateSF_SQRTN(iphase, iloop))
        SetValue(nudLoopAIndexKfp1, kfp0_new)

        kfp1_new = CInt(kfp1_nph - CalculateSF_SQRTN(iphase, iloop))
        SetValue(nudLoopAIndexKfp2, kfp1_new)


        kp_avp_new = CInt(kp_avp_nph - CalculateSF_SQRTN(iphase, iloop))
        SetValue(nudLoopAIndexKpAVP, kp_avp_new)


    End Sub

    ''' <summary>
    ''' Axis ranges are fixed per plot type. The combo's SelectedIndex indexes the point and margin
    ''' arrays directly, so the item order must match the BODETYPE constants.
    ''' </summary>
    Private Sub RedrawLoopABodeplot()

        Try
            Dim iphase As Integer
            iphase = cboLoopAPlotType.SelectedIndex
            ' An index that matches none of these constants leaves the previous axis ranges in
            ' place.
            If iphase = BODETYPE_NONE Then
                chtLoopA.ChartAreas(0).AxisY.Maximum = 50
                chtLoopA.ChartAreas(0).AxisY.Minimum = -50
                chtLoopA.ChartAreas(0).AxisY.Interval = 10

                chtLoopA.ChartAreas(0).AxisY2.Maximum = 200
                chtLoopA.ChartAreas(0).AxisY2.Minimum = -200
                chtLoopA.ChartAreas(0).AxisY2.Interval = 40
            ElseIf iphase = BODETYPE_OUTPUTMODEL Then
                chtLoopA.ChartAreas(0).AxisY.Maximum = 60
                chtLoopA.ChartAreas(0).AxisY.Minimum = -60
                chtLoopA.ChartAreas(0).AxisY.Interval = 10

                chtLoopA.ChartAreas(0).AxisY2.Maximum = 360
                chtLoopA.ChartAreas(0).AxisY2.Minimum = -360
                chtLoopA.ChartAreas(0).AxisY2.Interval = 60
            ElseIf iphase = BODETYPE_LOOPGAIN_AVP Then
                chtLoopA.ChartAreas(0).AxisY.Maximum = 40
                chtLoopA.ChartAreas(0).AxisY.Minimum = -40
                chtLoopA.ChartAreas(0).AxisY.Interval = 10

                chtLoopA.ChartAreas(0).AxisY2.Maximum = 200
                chtLoopA.ChartAreas(0).AxisY2.Minimum = -200
                chtLoopA.ChartAreas(0).AxisY2.Interval = 50
            ElseIf iphase = BODETYPE_LOOPGAIN_NOAVP Then
                chtLoopA.ChartAreas(0).AxisY.Maximum = 60
                chtLoopA.ChartAreas(0).AxisY.Minimum = -60
                chtLoopA.ChartAreas(0).AxisY.Interval = 10

                chtLoopA.ChartAreas(0).AxisY2.Maximum = 360
                chtLoopA.ChartAreas(0).AxisY2.Minimum = -360
                chtLoopA.ChartAreas(0).AxisY2.Interval = 60
            ElseIf iphase = BODETYPE_COMPENSATOR Then
                chtLoopA.ChartAreas(0).AxisY.Maximum = 60
                chtLoopA.ChartAreas(0).AxisY.Minimum = -60
                chtLoopA.ChartAreas(0).AxisY.Interval = 10

                chtLoopA.ChartAreas(0).AxisY2.Maximum = 360
                chtLoopA.ChartAreas(0).AxisY2.Minimum = -360
                chtLoopA.ChartAreas(0).AxisY2.Interval = 60
            ElseIf iphase = BODETYPE_ZOUT_AVP Then
                chtLoopA.ChartAreas(0).AxisY.Maximum = 0
                chtLoopA.ChartAreas(0).AxisY.Minimum = -100
                chtLoopA.ChartAreas(0).AxisY.Interval = 10

                chtLoopA.ChartAreas(0).AxisY2.Maximum = 240
                chtLoopA.ChartAreas(0).AxisY2.Minimum = -360
                chtLoopA.ChartAreas(0).AxisY2.Interval = 60
            ElseIf iphase = BODETYPE_ZOUT_NOAVP Then
                chtLoopA.ChartAreas(0).AxisY.Maximum = 20
                chtLoopA.ChartAreas(0).AxisY.Minimum = -120
                chtLoopA.ChartAreas(0).AxisY.Interval = 20

                chtLoopA.ChartAreas(0).AxisY2.Maximum = 20
                chtLoopA.ChartAreas(0).AxisY2.Minimum = -120
                chtLoopA.ChartAreas(0).AxisY2.Interval = 20
            End If

            chtLoopA.Series("Gain").Points.Clear()
            chtLoopA.Series("Phase").Points.Clear()
            ' Must run before the plotting loop, since it fills the point lists and margin arrays
            ' read there. Any exception it rethrows lands in the Catch below.
            CalculateLoopAGainPhase()
            For i = 0 To numOfPoints - 1

                chtLoopA.Series("Gain").Points.AddXY(frequencyPoints(i) / 1000, lstLoopAGainPoints(cboLoopAPlotType.SelectedIndex)(i))
                chtLoopA.Series("Phase").Points.AddXY(frequencyPoints(i) / 1000, lstLoopAPhasePoints(cboLoopAPlotType.SelectedIndex)(i))

            Next
            ' The "#.00" format drops a leading zero, so 0.5 shows as ".50" and a crossover left
            ' at 0 shows as ".00". Bandwidth is shown in kHz.
            txtLoopAGM.Text = Format(loopAgainMargin(cboLoopAPlotType.SelectedIndex), "#.00")
            txtLoopAPM.Text = Format(loopAphaseMargin(cboLoopAPlotType.SelectedIndex), "#.00")
            txtLoopABW.Text = Format(loopAcrossFsw(cboLoopAPlotType.SelectedIndex) / 1000, "#.00")

        Catch ex As Exception
            ' After any failure, flat zero points are drawn so the chart still shows something, and
            ' the readings are cleared.
            txtLoopAGM.Text = ""
            txtLoopAPM.Text = ""
            txtLoopABW.Text = ""
            chtLoopA.Series("Gain").Points.Clear()
            chtLoopA.Series("Phase").Points.Clear()
            For i = 0 To numOfPoints - 1
                chtLoopA.Series("Gain").Points.AddXY(frequencyPoints(i) / 1000, 0)
                chtLoopA.Series("Phase").Points.AddXY(frequencyPoints(i) / 1000, 0)

            Next
        End Try


    End Sub

    'This is the HEART of LoopA
    Private Sub CalculateLoopAGainPhase()

        ' At each frequency this builds the stage impedances, the output transfer ZON, the
        ' compensator GcI and the loop gains with and without AVP. It stores dB and degree values
        ' for six plot types, then scans them for crossover and margins. Input-reading errors are
        ' rethrown, while errors in the scan are swallowed.
        Try

            'Calculate Modulator's Gain/Phase
            Dim vout As Single
            Dim vin As Single
            Dim nph As Integer
            Dim fs As Single

            vin = CSng(nudLoopAVinNormal.Value)
            vout = CSng(nudLoopARecVout.Value)
            ' Phase count comes from text; a non-numeric entry throws and is rethrown.
            nph = CInt(txtLoopANph.Text)
            fs = SequoiaFsw(nph, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OSRATE)) * 1000

            ' fclk0 sets the one-clock delay z^-1 = exp(-s/fclk0) used by every discrete filter
            ' below.
            Dim fclk0 = 50000000
            Dim fclk1 = 200000000

            ' Inductances are in nH, resistances in mΩ, capacitances in µF; rL2 is scaled by
            ' 10^-6.
            Dim lbuck As Single = CSng(nudLoopALbuck.Value * 10 ^ -9)
            Dim r_dcr As Single = CSng(nudLoopALbuckDCR.Value * 10 ^ -3)
            Dim ni1 As Single = CSng(nudLoopABank1Ncap.Value)
            Dim c1 As Single = CSng(nudLoopABank1C.Value * 10 ^ -6)
            Dim r_c1 As Single = CSng(nudLoopABank1Rc.Value * 10 ^ -3)
            ' Each r_cntm adds an s·r_cntm term to its bank and is fixed at zero.
            Dim r_cntm1 As Single = 0.0!
            Dim ni2 As Single = CSng(nudLoopABank2Ncap.Value)
            Dim c2 As Single = CSng(nudLoopABank2C.Value * 10 ^ -6)
            Dim r_c2 As Single = CSng(nudLoopABank2Rc.Value * 10 ^ -3)
            Dim r_cntm2 As Single = 0.0!

            Dim rL2 As Single = CSng(nudLoopARL2.Value * 10 ^ -6)
            Dim L2 As Single = CSng(nudLoopAL2.Value * 10 ^ -9)
            Dim ni3 As Single = CSng(nudLoopABank3Ncap.Value)
            Dim c3 As Single = CSng(nudLoopABank3C.Value * 10 ^ -6)
            Dim r_c3 As Single = CSng(nudLoopABank3Rc.Value * 10 ^ -3)
            Dim r_cntm3 As Single = 0.0!
            Dim ni4 As Single = CSng(nudLoopABank4Ncap.Value)
            Dim c4 As Single = CSng(nudLoopABank4C.Value * 10 ^ -6)
            Dim r_c4 As Single = CSng(nudLoopABank4RC.Value * 10 ^ -3)
            Dim r_cntm4 As Single = 0.0!

            Dim d As Single = vout / vin
            Dim vramp_typ As Single = 0.003!
            Dim vramp_max As Single = 0.001!
            Dim dtc As Single = CSng((1 / nph) * (d * vramp_typ + (1 - d) * vramp_max))
            ' Phases act in parallel, so the combined inductance and DCR are the per-phase values
            ' divided by nph.
            Dim lrr_dcr As Single = lbuck / nph
            Dim cr_dcr As Single = r_dcr / nph

            ' LC double pole of the combined inductance with the capacitance of all four banks
            ' (count times value). For 150 nH over 4 phases (37.5 nH) and 1000 µF in total,
            ' 1/(2π·sqrt(3.75e-11)) ≈ 25.99 kHz.
            Dim fpole0 As Single = CSng(1 / (2 * PI * Math.Sqrt(lrr_dcr * (ni3 * c3 + ni4 * c4 + ni1 * c1 + ni2 * c2))))

            Dim gen_const As Single = 0.0009!

            Dim ZON(numOfPoints - 1) As System.Numerics.Complex
            Dim GcI(numOfPoints - 1) As System.Numerics.Complex
            Dim LoopAGain(numOfPoints - 1) As System.Numerics.Complex
            Dim LoopAGainNoAvp(numOfPoints - 1) As System.Numerics.Complex
            Dim ZOUTA(numOfPoints - 1) As System.Numerics.Complex

            txtLoopADoublePole.Text = Format(fpole0 / 1000, "#.00")
            'Vin-[(Vout + Vdcr + Vboot)/Vin] is reduced to just [D=Vout/Vin]

            For idx = 0 To numOfPoints - 1

                Dim Temp_Phase As Single = CSng(2 * PI * frequencyPoints(idx))
                ' X is s = jω for this frequency point.
                Dim X As New Complex(0, Temp_Phase)

                'Zlr is constant (r0+s*L0)
                Dim Zlr As Complex = (cr_dcr + X * lrr_dcr)
                'Zbanki is constant (rc+1/(s*C))
                Dim Zbank1 As Complex = (r_c1 + X * r_cntm1 + 1 / (X * c1)) / ni1
                ' Each bank is one ESR plus 1/(sC) branch divided by its count, i.e. that many
                ' identical branches in parallel.
                Dim Zbank2 As Complex = (r_c2 + X * r_cntm2 + 1 / (X * c2)) / ni2


                ' Series element between the node of banks 1 and 2 and the node of banks 3 and 4.
                Dim Z5 As Complex = rL2 + (X * L2)
                Dim Zbank3 As Complex
                ' A count below 1 replaces the bank by 1e8 Ω. This makes it nearly open in the
                ' parallel sums and avoids dividing by a zero count.
                If ni3 >= 1 Then
                    Zbank3 = (r_c3 / ni3) + X * (r_cntm3 / ni3) + 1 / (X * c3 * ni3)
                Else
                    Zbank3 = 1.0E+08
                End If

                Dim Zbank4 As Complex
                If ni4 >= 1 Then
                    Zbank4 = (r_c4 / ni4) + X * (r_cntm4 / ni4) + 1 / (X * c4 * ni4)
                Else
                    Zbank4 = 1.0E+08
                End If
                '-----New Method-------

                Dim Zbank_cap34 As Complex = (Zbank3 * Zbank4) / (Zbank3 + Zbank4)

                ' Z6 is everything beyond the banks 1/2 node: Z5 in series with banks 3 and 4 in
                ' parallel.
                Dim Z6 As Complex = Z5 + Zbank_cap34

                Dim Zin As Complex = 1 / (1 / Zbank1 + 1 / Zbank2 + 1 / Z6)
                ' Two chained dividers: from the phase input across Zlr to the banks 1/2 node,
                ' then across Z5 to the banks 3/4 node.
                ZON(idx) = Zin / (Zin + Zlr) * (Zbank_cap34 / Z6)

                Dim Yin As Complex
                Dim Gavp As Complex
                Dim Zout As Complex
                Dim ZCG_Avp As Complex

                ' Rebuilds Zin in another form (Zc_1Part is 1/Z6), so Yin equals 1/(Zlr + Zin),
                ' the admittance seen at the phase input.
                Dim Z4_3Part As Complex = 1 / (1 / Zbank3 + 1 / Zbank4)
                Dim Zc_1Part As Complex = 1 / (Z5 + Z4_3Part)
                Dim Z3_2Part As Complex = 1 / (1 / Zbank1 + 1 / Zbank2 + Zc_1Part)
                Yin = 1 / (Zlr + Z3_2Part)

                ' The 7-bit AVP code has a 3-bit exponent and a 4-bit mantissa. A nonzero exponent
                ' is lowered by one and 8 is added to the mantissa. Code 37 (0100101) gives
                ' exponent 2→1 and mantissa 5→13, so kp_avp = 13·2^-12 ≈ 0.00317.
                Dim strKpAvp As String = Int2Bin(CInt(txtLoopANphKpAVP.Text), 7)
                Dim kpavp_exp As Integer = Bin2Int(strKpAvp.Substring(0, 3), False)
                Dim kpavp_man As Integer = Bin2Int(strKpAvp.Substring(3), False)
                If kpavp_exp <> 0 Then
                    kpavp_exp = kpavp_exp - 1
                    kpavp_man = kpavp_man + 8
                End If
                Dim kp_avp As Single = CSng(kpavp_man * 2 ^ (kpavp_exp - 13))
                ' One-pole discrete filter kp/(1-(1-kp)z^-1); at s = 0 it equals 1.
                Gavp = kp_avp / (1 - (1 - kp_avp) * Complex.Exp(-X / fclk0))

                ' Open-loop impedance at the banks 1/2 node: Zlr, banks 1 and 2, and Z6 all in
                ' parallel.
                Zout = 1 / (1 / Zlr + 1 / Zbank1 + 1 / Zbank2 + 1 / Z6)
                ' ZCG_Avp is (1 - Zout/(Zbank3||Zbank4)) times the divider Z12/(Z12+Zlr). It
                ' weights the AVP term in ZOUTA.
                Dim Gc_FI_denominator As Complex = 1 - Zout / (1 / (1 / Zbank3 + 1 / Zbank4))
                Dim Z2_1Part As Complex = 1 / (1 / Zbank1 + 1 / Zbank2)
                Dim Zc_3Part As Complex = Z2_1Part / (Z2_1Part + Zlr)
                ZCG_Avp = Gc_FI_denominator * Zc_3Part

                ' The 6-bit kp code has 3 exponent bits and 3 mantissa bits. The mantissa always
                ' carries an implied 8, and the exponent is capped at 6. For example, code 21
                ' (010101) gives 13*2^-13 ≈ 0.00159. These text boxes are read again at every
                ' point. A non-numeric entry throws here, and the outer Catch passes the error
                ' on to the caller.
                Dim strKp As String = Int2Bin(CInt(txtLoopANphKp.Text), 6)
                Dim kp_exp As Integer = Bin2Int(strKp.Substring(0, 3), False)
                If kp_exp > 6 Then
                    kp_exp = 6
                End If
                Dim kp_man As Integer = Bin2Int(strKp.Substring(3), False)
                Dim kp As Single = CSng((8 + kp_man) * 2 ^ (kp_exp - 15))

                ' Same 3+3 layout and cap as kp, but scaled by 2^(exp-25); code 21 gives 13·2^-23
                ' ≈ 1.55e-6.
                Dim strKi As String = Int2Bin(CInt(txtLoopANphKi.Text), 6)
                Dim ki_exp As Integer = Bin2Int(strKi.Substring(0, 3), False)
                If ki_exp > 6 Then
                    ki_exp = 6
                End If
                Dim ki_man As Integer = Bin2Int(strKi.Substring(3), False)
                Dim ki As Single = CSng((8 + ki_man) * 2 ^ (ki_exp - 25))

                ' Kd is 7 bits: a 4-bit exponent capped at 14 and a 3-bit mantissa, scaled by
                ' 2^(exp-16). Code 67 (1000011) gives exponent 8 and mantissa 3, so 11·2^-8 ≈
                ' 0.0430.
                Dim strKd As String = Int2Bin(CInt(txtLoopANphKd.Text), 7)
                Dim kd_exp As Integer = Bin2Int(strKd.Substring(0, 4), False)
                If kd_exp > 14 Then
                    kd_exp = 14
                End If
                Dim kd_man As Integer = Bin2Int(strKd.Substring(4), False)
                Dim kd As Single = CSng((8 + kd_man) * 2 ^ (kd_exp - 16))

                ' The filter-pole codes use the 3+3 layout scaled by 2^(exp-12); code 28 (011100)
                ' gives 12·2^-9 ≈ 0.0234.
                Dim strKfp1 As String = Int2Bin(CInt(txtLoopANphKfp1.Text), 6)
                Dim kfp1_exp As Integer = Bin2Int(strKfp1.Substring(0, 3), False)
                If kfp1_exp > 6 Then
                    kfp1_exp = 6
                End If
                Dim kfp1_man As Integer = Bin2Int(strKfp1.Substring(3), False)
                Dim kfp1 As Single = CSng((8 + kfp1_man) * 2 ^ (kfp1_exp - 12))

                Dim strKfp2 As String = Int2Bin(CInt(txtLoopANphKfp2.Text), 6)
                Dim kfp2_exp As Integer = Bin2Int(strKfp2.Substring(0, 3), False)
                If kfp2_exp > 6 Then
                    kfp2_exp = 6
                End If
                Dim kfp2_man As Integer = Bin2Int(strKfp2.Substring(3), False)
                Dim kfp2 As Single = CSng((8 + kfp2_man) * 2 ^ (kfp2_exp - 12))

                Dim f_avp As Single = CSng(fclk0 / (2 * PI) * (kp_avp / (1 - kp_avp)))
                Dim t_delay As Single = 3.0E-08!
                Dim t_ramp As Single = CSng(4 / fclk1)
                Dim t_sample As Single = CSng(6 / fclk1)
                Dim Gdelay As Complex = Complex.Exp(-X * (t_ramp + t_sample + t_delay))
                Dim f_filter As Integer = 5000000
                ' Gfilter is an analog pole at 5 MHz; Gsh is a pole at 1/(2π·2.2 ns) ≈ 72.3 MHz.
                Dim Gfilter As Complex = 1 / (1 + X / (2 * PI * f_filter))
                Dim Gsh As Complex = 1 / (1 + 2.2E-09 * X)
                Dim r5 As Single = 0.0025!

                ' R23 is a discrete integrator and R234 is kp plus a backward-difference
                ' derivative. R2 and R1 are one-pole filters with unity DC gain, and R1 also
                ' carries one clock of delay plus both analog poles.
                Dim R23 As Complex = ki / (1 - Complex.Exp(-X / fclk0))
                Dim R234 As Complex = kp + kd * (1 - Complex.Exp(-X / fclk0))
                Dim R2 As Complex = kfp2 / (1 - (1 - kfp2) * Complex.Exp(-X / fclk0))
                Dim R1 As Complex = kfp1 * Complex.Exp(-X / fclk0) * Gfilter * Gsh / (1 - (1 - kfp1) * Complex.Exp(-X / fclk0))
                ' Sums the integral path and the filtered proportional-derivative path, passes
                ' both through R1, and scales by 1/r5 = 400.
                GcI(idx) = (1 / r5) * (R23 + R234 * R2) * R1

                ' AVP acts as an inner feedback term, dividing the forward gain by 1 +
                ' Gc·vin·Yin·gen_const·Gavp.
                LoopAGain(idx) = GcI(idx) * vin * ZON(idx) / (1 + GcI(idx) * vin * Yin * gen_const * Gavp)

                'Let's calculate the loopA gain with Avp off 2/28/14
                LoopAGainNoAvp(idx) = GcI(idx) * vin * ZON(idx)

                ' Closed-loop impedance with AVP: open-loop Zout plus the AVP-weighted term, all
                ' divided by 1 + loop gain.
                ZOUTA(idx) = (Zout + ZCG_Avp * Gavp * gen_const * LoopAGain(idx)) / (1 + LoopAGain(idx))
                '------------------------------------------------------------------------------------------------------
                'Loop gains and Zout
                'plotting these out in both magnitude And phase
                lstLoopAGainPoints(BODETYPE_OUTPUTMODEL)(idx) = CSng(20 * Math.Log10(ZON(idx).Magnitude))
                lstLoopAPhasePoints(BODETYPE_OUTPUTMODEL)(idx) = CSng(180 / PI * ZON(idx).Phase)

                lstLoopAGainPoints(BODETYPE_COMPENSATOR)(idx) = CSng(20 * Math.Log10(GcI(idx).Magnitude))
                lstLoopAPhasePoints(BODETYPE_COMPENSATOR)(idx) = CSng(180 / PI * GcI(idx).Phase)

                lstLoopAGainPoints(BODETYPE_LOOPGAIN_AVP)(idx) = CSng(20 * Math.Log10(LoopAGain(idx).Magnitude))
                ' Shifts the phase by 180° and keeps the result in (-180°, 180°]. The lower bound
                ' always holds, so phases ≤ 0 get +180 and others get -180: -120° becomes 60°, and
                ' +30° becomes -150°.
                If 180 + (180 / PI * LoopAGain(idx).Phase) >= -180 And 180 + (180 / PI * LoopAGain(idx).Phase) <= 180 Then
                    lstLoopAPhasePoints(BODETYPE_LOOPGAIN_AVP)(idx) = CSng(180 + (180 / PI * LoopAGain(idx).Phase))
                Else
                    lstLoopAPhasePoints(BODETYPE_LOOPGAIN_AVP)(idx) = CSng(-180 + (180 / PI * LoopAGain(idx).Phase))
                End If
                'Let's calculate the loopA gain with Avp off 2/28/14
                lstLoopAGainPoints(BODETYPE_LOOPGAIN_NOAVP)(idx) = CSng(20 * Math.Log10(LoopAGainNoAvp(idx).Magnitude))
                If 180 + (180 / PI * LoopAGainNoAvp(idx).Phase) >= -180 And 180 + (180 / PI * LoopAGainNoAvp(idx).Phase) <= 180 Then
                    lstLoopAPhasePoints(BODETYPE_LOOPGAIN_NOAVP)(idx) = CSng(180 + (180 / PI * LoopAGainNoAvp(idx).Phase))
                Else
                    lstLoopAPhasePoints(BODETYPE_LOOPGAIN_NOAVP)(idx) = CSng(-180 + (180 / PI * LoopAGainNoAvp(idx).Phase))
                End If

                lstLoopAGainPoints(BODETYPE_ZOUT_AVP)(idx) = CSng(20 * Math.Log10(ZOUTA(idx).Magnitude))
                lstLoopAPhasePoints(BODETYPE_ZOUT_AVP)(idx) = CSng(180 / PI * ZOUTA(idx).Phase)

                ' Without AVP, the closed-loop impedance is just Zout over 1 + the no-AVP loop
                ' gain.
                Dim ZoutNoAvp As Complex = Zout / (1 + LoopAGainNoAvp(idx))
                lstLoopAGainPoints(BODETYPE_ZOUT_NOAVP)(idx) = CSng(20 * Math.Log10(ZoutNoAvp.Magnitude))
                lstLoopAPhasePoints(BODETYPE_ZOUT_NOAVP)(idx) = CSng(180 / PI * ZoutNoAvp.Phase)

            Next

            ' Second pass over the stored curves; an exception here is swallowed and leaves the
            ' arrays partly updated.
            Try


                For k = BODETYPE_OUTPUTMODEL To BODETYPE_ZOUT_NOAVP

                    Dim previousGain As Single = 0
                    Dim previousphase As Single = 0
                    Dim bSkip As Boolean = False
                    ' Only the crossover is reset. The margins keep earlier values when no sign
                    ' change is found.
                    loopAcrossFsw(k) = 0

                    For i = 0 To numOfPoints - 1

                        ' Crossover is the first sample whose dB value has the opposite sign to
                        ' the previous one, and that sample's own values are used without
                        ' interpolation. previousGain starts at 0, so index 0 never counts.
                        If lstLoopAGainPoints(k)(i) * previousGain < 0 And loopAcrossFsw(k) = 0 Then
                            loopAcrossFsw(k) = frequencyPoints(i)
                            loopAphaseMargin(k) = Math.Abs(lstLoopAPhasePoints(k)(i))
                        End If
                        previousGain = lstLoopAGainPoints(k)(i)

                        ' Gain margin is the negated dB value at the first sign change of the
                        ' stored phase.
                        If lstLoopAPhasePoints(k)(i) * previousphase < 0 And bSkip = False Then
                            loopAgainMargin(k) = -lstLoopAGainPoints(k)(i)
                            bSkip = True
                        End If
                        previousphase = lstLoopAPhasePoints(k)(i)

                    Next

                Next

            Catch ex As Exception
                'failed to locate points or error
            End Try

        Catch ex As Exception
            Throw
        End Try


    End Sub

    ''' <summary>
    ''' Handles both zero controls. It flags Z2 only when Z1 exceeds Z2 with real zeroes checked.
    ''' Equal values clear the warning, and with real zeroes unchecked an existing warning stays.
    ''' </summary>
    Private Sub nudLoopAZ1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAZ2.ValueChanged, nudLoopAZ1.ValueChanged

        If nudLoopAZ1.Value > nudLoopAZ2.Value Then
            If radLoopARealZeroes.Checked = True Then
                SetWarning(nudLoopAZ2, "Z_Low should be smaller than Z_High.")
            End If
        Else
            SetWarning(nudLoopAZ2, "")
        End If

    End Sub

    ''' <summary>
    ''' Handles both pole controls. It warns on P2 when P1 is below P2 and clears when P1 is at or
    ''' above P2.
    ''' </summary>
    Private Sub nudLoopAP1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAP2.ValueChanged, nudLoopAP1.ValueChanged

        If nudLoopAP1.Value < nudLoopAP2.Value Then
            SetWarning(nudLoopAP2, "P_Low should be smaller than P_High")
        Else
            SetWarning(nudLoopAP2, "")
        End If

    End Sub


#End Region

#Region " 3.  Methods: Events "


#End Region

End Class
