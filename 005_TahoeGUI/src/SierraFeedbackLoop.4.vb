' Draws Bode plots for Loop A and derives recommended Loop A gain codes, and passes Loop B button
' and combo events on to Loop B routines. RedrawLoopABodeplot sets the axis ranges, calls
' CalculateLoopAGainPhase, plots the curve chosen in cboLoopAPlotType and shows that curve's
' margins. CalculateLoopAGainPhase builds a complex frequency-domain model at each entry of
' frequencyPoints and stores gain in dB and phase in degrees in lstLoopAGainPoints and
' lstLoopAPhasePoints, one list per BODETYPE value. It then scans each list for crossings to fill
' loopAcrossFsw, loopAphaseMargin and loopAgainMargin. The recommendation button reads back the
' double-pole text that the calculation writes, so a calculation must run before it.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Numerics

Partial Public Class SierraFeedbackLoop
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The axes and curves follow cboLoopAPlotType.SelectedIndex, which also indexes the curve and
    ''' margin lists, so the combo order must match the BODETYPE values. A failed calculation clears
    ''' the margin readings.
    ''' </summary>
    Private Sub RedrawLoopABodeplot()
        ' Redraw Loop A Bodeplot
        Try

            '***********************************
            ' Region: Bodeplot Y axis adjustment
            '***********************************
            Dim plottype As Integer = cboLoopAPlotType.SelectedIndex
            ' Each plot type sets fixed AxisY and AxisY2 ranges. An index that matches none of
            ' these constants leaves the previous ranges in place.
            If plottype = BODETYPE_NONE Then
                chtLoopA.ChartAreas(0).AxisY.Maximum = 50
                chtLoopA.ChartAreas(0).AxisY.Minimum = -50
                chtLoopA.ChartAreas(0).AxisY.Interval = 10
                chtLoopA.ChartAreas(0).AxisY2.Maximum = 200
                chtLoopA.ChartAreas(0).AxisY2.Minimum = -200
                chtLoopA.ChartAreas(0).AxisY2.Interval = 40
            ElseIf plottype = BODETYPE_OUTPUTMODEL Then
                chtLoopA.ChartAreas(0).AxisY.Maximum = 60
                chtLoopA.ChartAreas(0).AxisY.Minimum = -60
                chtLoopA.ChartAreas(0).AxisY.Interval = 10
                chtLoopA.ChartAreas(0).AxisY2.Maximum = 360
                chtLoopA.ChartAreas(0).AxisY2.Minimum = -360
                chtLoopA.ChartAreas(0).AxisY2.Interval = 60
            ElseIf plottype = BODETYPE_LOOPGAIN_AVP Then
                chtLoopA.ChartAreas(0).AxisY.Maximum = 40
                chtLoopA.ChartAreas(0).AxisY.Minimum = -40
                chtLoopA.ChartAreas(0).AxisY.Interval = 10
                chtLoopA.ChartAreas(0).AxisY2.Maximum = 200
                chtLoopA.ChartAreas(0).AxisY2.Minimum = -200
                chtLoopA.ChartAreas(0).AxisY2.Interval = 50
            ElseIf plottype = BODETYPE_LOOPGAIN_NOAVP Then
                chtLoopA.ChartAreas(0).AxisY.Maximum = 60
                chtLoopA.ChartAreas(0).AxisY.Minimum = -60
                chtLoopA.ChartAreas(0).AxisY.Interval = 10
                chtLoopA.ChartAreas(0).AxisY2.Maximum = 360
                chtLoopA.ChartAreas(0).AxisY2.Minimum = -360
                chtLoopA.ChartAreas(0).AxisY2.Interval = 60
            ElseIf plottype = BODETYPE_COMPENSATOR Then
                chtLoopA.ChartAreas(0).AxisY.Maximum = 60
                chtLoopA.ChartAreas(0).AxisY.Minimum = -60
                chtLoopA.ChartAreas(0).AxisY.Interval = 10
                chtLoopA.ChartAreas(0).AxisY2.Maximum = 360
                chtLoopA.ChartAreas(0).AxisY2.Minimum = -360
                chtLoopA.ChartAreas(0).AxisY2.Interval = 60
            ElseIf plottype = BODETYPE_ZOUT_AVP Then
                chtLoopA.ChartAreas(0).AxisY.Maximum = 0
                chtLoopA.ChartAreas(0).AxisY.Minimum = -100
                chtLoopA.ChartAreas(0).AxisY.Interval = 10
                chtLoopA.ChartAreas(0).AxisY2.Maximum = 240
                chtLoopA.ChartAreas(0).AxisY2.Minimum = -360
                chtLoopA.ChartAreas(0).AxisY2.Interval = 60
            ElseIf plottype = BODETYPE_ZOUT_NOAVP Then
                chtLoopA.ChartAreas(0).AxisY.Maximum = 20
                chtLoopA.ChartAreas(0).AxisY.Minimum = -120
                chtLoopA.ChartAreas(0).AxisY.Interval = 20
                chtLoopA.ChartAreas(0).AxisY2.Maximum = 20
                chtLoopA.ChartAreas(0).AxisY2.Minimum = -120
                chtLoopA.ChartAreas(0).AxisY2.Interval = 20
            End If

            '********************
            ' Region: Plot Bodeplot
            '********************
            chtLoopA.Series("Gain").Points().Clear()
            ' Both series are emptied before the calculation. If the calculation throws, the chart
            ' stays empty and the Catch below blanks the margin boxes.
            chtLoopA.Series("Phase").Points().Clear()
            ' This fills every curve list and the margin arrays at once, so the indexing below
            ' reads fresh values for whichever plot type is selected.
            CalculateLoopAGainPhase() ' Calculate Gain and Phase of Loop A
            For index As Integer = 0 To numOfPoints - 1
                ' X is the frequency divided by 1000. An Integer divisor with "/" still gives a
                ' Double. A SelectedIndex of -1 makes the list lookup throw, which lands in the
                ' Catch.
                chtLoopA.Series("Gain").Points.AddXY(frequencyPoints(index) / 1000I, lstLoopAGainPoints(cboLoopAPlotType.SelectedIndex)(index))
                chtLoopA.Series("Phase").Points.AddXY(frequencyPoints(index) / 1000I, lstLoopAPhasePoints(cboLoopAPlotType.SelectedIndex)(index))
            Next

            '********************
            ' Region: Set textbox box of text
            '********************
            txtLoopAGM.Text = Format(loopAgainMargin(cboLoopAPlotType.SelectedIndex), "#.00")
            ' The "#.00" format drops the leading zero, so 0.5 shows as ".50" and 0 shows as
            ' ".00".
            txtLoopAPM.Text = Format(loopAphaseMargin(cboLoopAPlotType.SelectedIndex), "#.00")
            ' The crossover is divided by 1000 like the X axis. If no gain crossing was found,
            ' loopAcrossFsw is 0 and the box shows ".00".
            txtLoopABW.Text = Format(loopAcrossFsw(cboLoopAPlotType.SelectedIndex) / 1000I, "#.00")
        Catch ex As Exception
            ' Any failure in the axes, the calculation or the plotting ends here, so stale margins
            ' are never left next to an empty chart.
            txtLoopAGM.Text = ""
            txtLoopAPM.Text = ""
            txtLoopABW.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Reads the Loop A parameters from the form and evaluates the model once per frequency point.
    ''' Results go only into the shared lists and margin arrays, plus txtLoopADoublePole. Any
    ''' failure outside the key-point scan is rethrown to the caller.
    ''' </summary>
    Private Sub CalculateLoopAGainPhase()
        Try
            Dim loopA_vin As Single = Convert.ToSingle(nudLoopAVinNormal.Value)
            Dim loopA_vout As Single = Convert.ToSingle(nudLoopARecVout.Value)
            Dim loopA_nph As Integer = CInt(txtLoopANph.Text)
            ' CInt on txtLoopANph throws on non-numeric text. A phase count of 0 makes the
            ' divisions by loopA_nph below yield infinities instead of throwing.
            Dim loopA_fsw As Single = SierraFsw(loopA_nph, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_OSRATE)) * 1000 'Hz
            ' fclk is the sample rate of every discrete-time term below: exp(-jw/fclk) is one
            ' clock of delay.
            Dim loopA_fclk As Integer = 50000000 ' 50 MHz
            Dim loopA_fgdrv As Integer = 200000000 ' 200 MHz

            ' Control units are scaled to SI: nH by 1e-9, mohm by 0.001, uF by 1e-6.
            Dim loopA_lbuck As Single = CSng(Convert.ToDouble(nudLoopALbuck.Value) * 1.0E-9) 'H
            Dim loopA_rdc As Single = CSng(Convert.ToDouble(nudLoopALbuckDCR.Value) * 0.001) 'ohm
            Dim loopA_ncaparray1 As Single = Convert.ToSingle(nudLoopABank1Ncap.Value)
            Dim loopA_carray1 As Single = CSng(Convert.ToDouble(nudLoopABank1C.Value) * 1.0E-6) 'F
            Dim loopA_rm_carray1 As Single = CSng(Convert.ToDouble(nudLoopABank1Rc.Value) * 0.001) 'ohm
            ' The lm terms are fixed at 0, so each jw*lm term in the bank impedances vanishes.
            Dim loopA_lm_carray1 As Single = 0 'H
            Dim loopA_ncaparray2 As Single = Convert.ToSingle(nudLoopABank2Ncap.Value)
            Dim loopA_carray2 As Single = CSng(Convert.ToDouble(nudLoopABank2C.Value) * 1.0E-6) 'F
            Dim loopA_rm_carray2 As Single = CSng(Convert.ToDouble(nudLoopABank2Rc.Value) * 0.001) 'ohm
            Dim loopA_lm_carray2 As Single = 0 'H
            Dim loopA_rl2 As Single = CSng(Convert.ToDouble(nudLoopARL2.Value) * 1.0E-6) 'ohm
            Dim loopA_L2 As Single = CSng(Convert.ToDouble(nudLoopAL2.Value) * 1.0E-9) 'H

            Dim loopA_ncaparray3 As Single = Convert.ToSingle(nudLoopABank3Ncap.Value)
            Dim loopA_carray3 As Single = CSng(Convert.ToDouble(nudLoopABank3C.Value) * 1.0E-6) 'F
            Dim loopA_rm_carray3 As Single = CSng(Convert.ToDouble(nudLoopABank3Rc.Value) * 0.001) 'ohm
            Dim loopA_lm_carray3 As Single = 0 'H
            Dim loopA_ncaparray4 As Single = Convert.ToSingle(nudLoopABank4Ncap.Value)
            Dim loopA_carray4 As Single = CSng(Convert.ToDouble(nudLoopABank4C.Value) * 1.0E-6) 'F
            Dim loopA_rm_carray4 As Single = CSng(Convert.ToDouble(nudLoopABank4RC.Value) * 0.001) 'ohm
            Dim loopA_lm_carray4 As Single = 0 'H

            ' Single division means a zero vin gives an infinite duty instead of an exception.
            Dim loopA_D As Single = loopA_vout / loopA_vin 'Duty cycle
            Dim loopA_ton As Single = 0.003 ' 3 msec
            Dim loopA_toff As Single = 0.001 ' 1 msec
            Dim loopA_Iload As Single = 1 / loopA_nph * (loopA_D * loopA_ton + (1 - loopA_D) * loopA_toff)
            ' The phase inductors act in parallel, so L and DCR are divided by the phase count;
            ' 150 nH with 6 phases gives 25 nH.
            Dim loopA_lh As Single = loopA_lbuck / loopA_nph
            Dim loopA_zh As Single = loopA_rdc / loopA_nph
            ' This is 1/(2*pi*sqrt(L*C)) in Hz, with C the sum of C times Ncap over all four
            ' banks. For 25 nH and 1 mF it gives about 31.8 kHz, which the box below shows as
            ' "31.83".
            Dim loopA_w0_zsensor As Single = CSng(1 / (Math.PI * 2 * Math.Sqrt(loopA_lh * (loopA_carray3 * loopA_ncaparray3 + loopA_carray4 * loopA_ncaparray4 + loopA_carray1 * loopA_ncaparray1 + loopA_carray2 * loopA_ncaparray2))))
            Dim loopA_rb As Single = 0.0009

            Dim loopA_H(numOfPoints - 1) As Complex
            Dim loopA_Hb2(numOfPoints - 1) As Complex
            Dim loopA_fl(numOfPoints - 1) As Complex
            Dim loopA_h2(numOfPoints - 1) As Complex
            Dim loopA_zo_with_avp(numOfPoints - 1) As Complex

            ' The value is shown in thousands and is read back, times 1000, by
            ' btnLoopARecCalculate_Click.
            txtLoopADoublePole.Text = Format(loopA_w0_zsensor / 1000, "#.00")

            For i As Integer = 0 To numOfPoints - 1
                Dim w As Single = 2 * Math.PI * frequencyPoints(i)
                Dim loopA_jw As Complex = New Complex(0, w)
                ' This is the combined inductor impedance R + jwL that feeds the capacitor
                ' network.
                Dim loopA_zzloop As Complex = loopA_zh + loopA_jw * loopA_lh
                ' Each bank impedance R + jwL + 1/(jwC) is divided by its capacitor count for
                ' parallel identical parts. Banks 1 and 2 are always included, while banks 3 and 4
                ' below drop out when their count is under 1.
                Dim loopA_za1 As Complex = (loopA_rm_carray1 + loopA_jw * loopA_lm_carray1 + 1 / (loopA_jw * loopA_carray1)) / loopA_ncaparray1
                Dim loopA_za2 As Complex = (loopA_rm_carray2 + loopA_jw * loopA_lm_carray2 + 1 / (loopA_jw * loopA_carray2)) / loopA_ncaparray2
                Dim loopA_zl2 As Complex = loopA_rl2 + loopA_jw * loopA_L2

                Dim loopA_za3 As Complex
                ' When the count is below 1, a 1e8 ohm impedance makes the bank behave as open in
                ' the parallel combinations that follow.
                If loopA_ncaparray3 >= 1 Then
                    loopA_za3 = loopA_rm_carray3 / loopA_ncaparray3 + loopA_jw * (loopA_lm_carray3 / loopA_ncaparray3) + 1 / (loopA_jw * loopA_carray3 * loopA_ncaparray3)
                Else
                    loopA_za3 = 100000000 'large z
                End If

                Dim loopA_za4 As Complex
                If loopA_ncaparray4 >= 1 Then
                    loopA_za4 = loopA_rm_carray4 / loopA_ncaparray4 + loopA_jw * (loopA_lm_carray4 / loopA_ncaparray4) + 1 / (loopA_jw * loopA_carray4 * loopA_ncaparray4)
                Else
                    loopA_za4 = 100000000 'large z
                End If

                ' This is the parallel of banks 3 and 4. With both absent, it is 5e7 ohm.
                Dim loopA_zbank12 As Complex = loopA_za3 * loopA_za4 / (loopA_za3 + loopA_za4)
                ' Banks 3 and 4 sit behind the series impedance zl2, and this sum is that branch's
                ' total impedance.
                Dim loopA_zunbank As Complex = loopA_zl2 + loopA_zbank12

                ' The load is the parallel of bank 1, bank 2 and the zl2 branch.
                loopA_H(i) = 1 / (1 / loopA_za1 + 1 / loopA_za2 + 1 / loopA_zunbank)
                ' Two dividers in series: the load against the inductor impedance, then banks 3/4
                ' against the zl2 branch. The result is the transfer to the banks 3/4 node.
                loopA_H(i) = loopA_H(i) / (loopA_H(i) + loopA_zzloop) * (loopA_zbank12 / loopA_zunbank)

                Dim loopA_Gm1 As Complex
                Dim loopA_Gm2 As Complex
                Dim loopA_zofilter As Complex
                Dim loopA_Hb1 As Complex
                Dim loopA_zbank34 As Complex = 1 / (1 / loopA_za3 + 1 / loopA_za4)
                ' This is an admittance, 1/(zl2 + banks 3/4), so Zl below equals the same load
                ' impedance used for H.
                Dim loopA_zoout As Complex = 1 / (loopA_zl2 + loopA_zbank34)
                Dim loopA_Zl As Complex = 1 / (1 / loopA_za1 + 1 / loopA_za2 + loopA_zoout)

                ' Gm1 is the admittance seen through the inductor into the load.
                loopA_Gm1 = 1 / (loopA_zzloop + loopA_Zl)
                ' These textboxes are parsed on every frequency point. Non-numeric text throws,
                ' and the outer Catch passes the error on to the caller.
                Dim loopA_a1 As Integer = CInt(txtLoopANphKpAVP.Text)
                ' Six characters from Int2Bin are split into a 3-character exponent m and a
                ' 3-character mantissa. A nonzero m drops by 1 and gains an implied 8 in the
                ' mantissa. For example, "010100" gives m=2 and kresh=4, which become 1 and 12, so
                ' D_preset = 12*2^-12.
                Dim loopA_bin As String = Int2Bin(loopA_a1, 6)
                Dim loopA_m As Integer = Bin2Int(loopA_bin.Substring(0, 3), False)
                Dim loopA_kresh As Integer = Bin2Int(loopA_bin.Substring(3), False)
                If loopA_m <> 0 Then
                    loopA_m -= 1
                    loopA_kresh += 8
                End If
                Dim loopA_D_preset As Single = loopA_kresh * 2 ^ (loopA_m - 13)

                ' This first-order discrete low-pass D/(1-(1-D)z^-1) has unity gain at DC, because
                ' 1-(1-D) equals D.
                loopA_Gm2 = loopA_D_preset / (1 - (1 - loopA_D_preset) * Complex.Exp(-loopA_jw / loopA_fclk))
                ' The open-loop output impedance is the parallel of the inductor, banks 1 and 2,
                ' and the zl2 branch.
                loopA_zofilter = 1 / (1 / loopA_zzloop + 1 / loopA_za1 + 1 / loopA_za2 + 1 / loopA_zunbank)
                ' This is one minus the ratio of the open-loop impedance to the banks 3/4
                ' impedance.
                Dim loopA_Zsenseh As Complex = 1 - loopA_zofilter / (1 / (1 / loopA_za3 + 1 / loopA_za4))
                Dim loopA_Zsensel As Complex = 1 / (1 / loopA_za1 + 1 / loopA_za2)
                ' This divider of banks 1 and 2 against the inductor impedance is multiplied by
                ' the factor above to form Hb1.
                Dim loopA_Hb11 As Complex = loopA_Zsensel / (loopA_Zsensel + loopA_zzloop)
                loopA_Hb1 = loopA_Zsenseh * loopA_Hb11

                Dim loopA_Kp As Integer = CInt(txtLoopANphKp.Text)
                Dim loopA_bin_Kp As String = Int2Bin(loopA_Kp, 6)
                Dim loopA_m_Kp As Integer = Bin2Int(loopA_bin_Kp.Substring(0, 3), False)
                ' A 3-bit exponent reaches 7, and only that value is clamped to 6. Here 8 is
                ' always added to the mantissa, so "111000" gives 8*2^(6-15) = 1/64.
                If loopA_m_Kp > 6 Then
                    loopA_m_Kp = 6
                End If
                Dim loopA_kresh_Kp As Integer = Bin2Int(loopA_bin_Kp.Substring(3), False)
                ' Each gain code uses its own exponent offset: -15 for Kp, -25 for Ki, -16 for Kd
                ' and -12 for Kfp1 and Kfp2.
                Dim loopA_Kp_preset As Single = (8 + loopA_kresh_Kp) * 2 ^ (loopA_m_Kp - 15)

                Dim loopA_Ki As Integer = CInt(txtLoopANphKi.Text)
                Dim loopA_bin_Ki As String = Int2Bin(loopA_Ki, 6)
                Dim loopA_m_Ki As Integer = Bin2Int(loopA_bin_Ki.Substring(0, 3), False)
                If loopA_m_Ki > 6 Then
                    loopA_m_Ki = 6
                End If
                Dim loopA_kresh_Ki As Integer = Bin2Int(loopA_bin_Ki.Substring(3), False)
                Dim loopA_Ki_preset As Single = (8 + loopA_kresh_Ki) * 2 ^ (loopA_m_Ki - 25)

                Dim loopA_Kd As Integer = CInt(txtLoopANphKd.Text)
                ' Kd uses 7 characters, with a 4-character exponent clamped from 15 to 14 and a
                ' 3-character mantissa.
                Dim loopA_bin_Kd As String = Int2Bin(loopA_Kd, 7)
                Dim loopA_m_Kd As Integer = Bin2Int(loopA_bin_Kd.Substring(0, 4), False)
                If loopA_m_Kd > 14 Then
                    loopA_m_Kd = 14
                End If
                Dim loopA_kresh_Kd As Integer = Bin2Int(loopA_bin_Kd.Substring(4), False)
                Dim loopA_Kd_preset As Single = (8 + loopA_kresh_Kd) * 2 ^ (loopA_m_Kd - 16)

                Dim loopA_Kfp1 As Integer = CInt(txtLoopANphKfp1.Text)
                Dim loopA_bin_Kfp1 As String = Int2Bin(loopA_Kfp1, 6)
                Dim loopA_m_Kfp1 As Integer = Bin2Int(loopA_bin_Kfp1.Substring(0, 3), False)
                If loopA_m_Kfp1 > 6 Then
                    loopA_m_Kfp1 = 6
                End If
                Dim loopA_kresh_Kfp1 As Integer = Bin2Int(loopA_bin_Kfp1.Substring(3), False)
                Dim loopA_Kfp1_preset As Single = (8 + loopA_kresh_Kfp1) * 2 ^ (loopA_m_Kfp1 - 12)

                Dim loopA_Kfp2 As Integer = CInt(txtLoopANphKfp2.Text)
                Dim loopA_bin_Kfp2 As String = Int2Bin(loopA_Kfp2, 6)
                Dim loopA_m_Kfp2 As Integer = Bin2Int(loopA_bin_Kfp2.Substring(0, 3), False)
                If loopA_m_Kfp2 > 6 Then
                    loopA_m_Kfp2 = 6
                End If
                Dim loopA_kresh_Kfp2 As Integer = Bin2Int(loopA_bin_Kfp2.Substring(3), False)
                Dim loopA_Kfp2_preset As Single = (8 + loopA_kresh_Kfp2) * 2 ^ (loopA_m_Kfp2 - 12)

                Dim loopA_wz1 As Single = loopA_fclk / (2 * Math.PI) * (loopA_D_preset / (1 - loopA_D_preset))
                Dim loopA_ts1 As Single = 30.0E-9
                Dim loopA_ts2 As Single = CSng(4.0 / loopA_fgdrv)
                Dim loopA_ts3 As Single = CSng(6.0 / loopA_fgdrv)
                Dim loopA_Gde As Complex = Complex.Exp(-loopA_jw * (loopA_ts2 + loopA_ts3 + loopA_ts1))
                Dim loopA_fsp As Integer = 5000000
                ' This is a first-order low-pass with its corner at fsp = 5 MHz.
                Dim loopA_H_LP As Complex = 1 / (1 + loopA_jw / (2 * Math.PI * loopA_fsp))
                ' This pole has a 2.2 ns time constant, which puts its corner near 72 MHz.
                Dim loopA_Hp As Complex = 1 / (1 + 2.2E-9 * loopA_jw)
                Dim loopA_vramp_preset As Single = 0.0025
                ' The integral path is Ki/(1-z^-1), and its magnitude grows without bound as w
                ' approaches 0.
                Dim loopA_D_avp As Complex = loopA_Ki_preset / (1 - Complex.Exp(-loopA_jw / loopA_fclk))
                ' The proportional term is added to a backward-difference derivative, Kd(1-z^-1).
                Dim loopA_D_avp1 As Complex = loopA_Kp_preset + loopA_Kd_preset * (1 - Complex.Exp(-loopA_jw / loopA_fclk))
                ' Kfp2 forms the same unity-DC-gain low-pass as Gm2.
                Dim loopA_D_avp2 As Complex = loopA_Kfp2_preset / (1 - (1 - loopA_Kfp2_preset) * Complex.Exp(-loopA_jw / loopA_fclk))
                ' The Kfp1 low-pass is combined with one clock of delay and the two analog poles
                ' above.
                Dim loopA_Gd_avp As Complex = loopA_Kfp1_preset * Complex.Exp(-loopA_jw / loopA_fclk) * loopA_H_LP * loopA_Hp / (1 - (1 - loopA_Kfp1_preset) * Complex.Exp(-loopA_jw / loopA_fclk))
                ' The 1/vramp_preset factor is 400, which adds about 52 dB to the compensator
                ' gain.
                loopA_Hb2(i) = 1 / loopA_vramp_preset * (loopA_D_avp + loopA_D_avp1 * loopA_D_avp2) * loopA_Gd_avp
                ' This loop gain includes the inner path through Gm1, rb and Gm2 in its
                ' denominator. h2 on the next line omits that path.
                loopA_fl(i) = loopA_Hb2(i) * loopA_vin * loopA_H(i) / (1 + loopA_Hb2(i) * loopA_vin * loopA_Gm1 * loopA_rb * loopA_Gm2)
                loopA_h2(i) = loopA_Hb2(i) * loopA_vin * loopA_H(i)

                ' The closed-loop output impedance adds the Hb1 path to the open-loop impedance
                ' before dividing by 1 + loop gain.
                loopA_zo_with_avp(i) = (loopA_zofilter + loopA_Hb1 * loopA_Gm2 * loopA_rb * loopA_fl(i)) / (1 + loopA_fl(i))

                ' A zero magnitude gives -Infinity dB, which CSng keeps, and the crossing scan
                ' then sees it as negative.
                lstLoopAGainPoints(BODETYPE_OUTPUTMODEL)(i) = CSng(20 * Math.Log10(loopA_H(i).Magnitude))
                lstLoopAPhasePoints(BODETYPE_OUTPUTMODEL)(i) = CSng(180 / Math.PI * loopA_H(i).Phase)
                lstLoopAGainPoints(BODETYPE_COMPENSATOR)(i) = CSng(20 * Math.Log10(loopA_Hb2(i).Magnitude))
                lstLoopAPhasePoints(BODETYPE_COMPENSATOR)(i) = CSng(180 / Math.PI * loopA_Hb2(i).Phase)
                lstLoopAGainPoints(BODETYPE_LOOPGAIN_AVP)(i) = CSng(20 * Math.Log10(loopA_fl(i).Magnitude))
                ' Complex.Phase lies in (-pi, pi], so this shifts the phase by 180 degrees and
                ' wraps it into (-180, 180]. A raw -150 becomes 30, and a raw +170 becomes -10.
                If 180 + 180 / Math.PI * loopA_fl(i).Phase >= -180 And 180 + 180 / Math.PI * loopA_fl(i).Phase <= 180 Then
                    lstLoopAPhasePoints(BODETYPE_LOOPGAIN_AVP)(i) = CSng(180 + 180 / Math.PI * loopA_fl(i).Phase)
                Else
                    lstLoopAPhasePoints(BODETYPE_LOOPGAIN_AVP)(i) = CSng(-180 + 180 / Math.PI * loopA_fl(i).Phase)
                End If
                lstLoopAGainPoints(BODETYPE_LOOPGAIN_NOAVP)(i) = CSng(20 * Math.Log10(loopA_h2(i).Magnitude))
                If 180 + 180 / Math.PI * loopA_h2(i).Phase >= -180 And 180 + 180 / Math.PI * loopA_h2(i).Phase <= 180 Then
                    lstLoopAPhasePoints(BODETYPE_LOOPGAIN_NOAVP)(i) = CSng(180 + 180 / Math.PI * loopA_h2(i).Phase)
                Else
                    lstLoopAPhasePoints(BODETYPE_LOOPGAIN_NOAVP)(i) = CSng(-180 + 180 / Math.PI * loopA_h2(i).Phase)
                End If
                lstLoopAGainPoints(BODETYPE_ZOUT_AVP)(i) = CSng(20 * Math.Log10(loopA_zo_with_avp(i).Magnitude))
                lstLoopAPhasePoints(BODETYPE_ZOUT_AVP)(i) = CSng(180 / Math.PI * loopA_zo_with_avp(i).Phase)
                ' This is the output impedance without the inner path: the open-loop impedance
                ' divided by 1 + h2.
                Dim loopA_zo_no_avp As Complex = loopA_zofilter / (1 + loopA_h2(i))
                lstLoopAGainPoints(BODETYPE_ZOUT_NOAVP)(i) = CSng(20 * Math.Log10(loopA_zo_no_avp.Magnitude))
                lstLoopAPhasePoints(BODETYPE_ZOUT_NOAVP)(i) = CSng(180 / Math.PI * loopA_zo_no_avp.Phase)
            Next

            ' Get Key points
            Try
                ' The loop covers every constant value from OUTPUTMODEL to ZOUT_NOAVP, so the plot
                ' types in between must have values inside that range.
                For j As Integer = BODETYPE_OUTPUTMODEL To BODETYPE_ZOUT_NOAVP
                    Dim lastValue_gain As Single = 0
                    Dim lastValue_phase As Single = 0
                    Dim GammFlipped As Boolean = False

                    ' Only the crossover is reset. The margins are written only when a crossing is
                    ' found, so otherwise they keep earlier values.
                    loopAcrossFsw(j) = 0 'Reset
                    For i As Integer = 0 To numOfPoints - 1
                        ' A sign change between consecutive dB values marks the first 0 dB
                        ' crossing, with no interpolation. Gains of 3.1, 0.8 and -1.2 give the
                        ' third point's frequency and its absolute phase. The first point compares
                        ' against 0 and never matches, and a point at exactly 0 dB hides the
                        ' crossing.
                        If lstLoopAGainPoints(j)(i) * lastValue_gain < 0 And loopAcrossFsw(j) = 0 Then
                            loopAcrossFsw(j) = frequencyPoints(i)
                            loopAphaseMargin(j) = Math.Abs(lstLoopAPhasePoints(j)(i))
                        End If
                        lastValue_gain = lstLoopAGainPoints(j)(i)

                        ' Any phase sign change counts, including a jump between near +180 and
                        ' near -180. Only the first one sets the gain margin, because GammFlipped
                        ' blocks later ones.
                        If lstLoopAPhasePoints(j)(i) * lastValue_phase < 0 And Not GammFlipped Then
                            loopAgainMargin(j) = -lstLoopAGainPoints(j)(i)
                            GammFlipped = True
                        End If
                        lastValue_phase = lstLoopAPhasePoints(j)(i)
                    Next
                Next
            Catch ex1 As Exception
            End Try

        Catch ex As Exception
            ' A bare Throw keeps the original stack, and RedrawLoopABodeplot catches it and blanks
            ' the margin boxes.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' The warning appears only while real zeroes are selected. If Z1 exceeds Z2 without that
    ''' option, an existing warning is left as it is.
    ''' </summary>
    Private Sub nudLoopAZ1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAZ2.ValueChanged, nudLoopAZ1.ValueChanged
        If nudLoopAZ1.Value > nudLoopAZ2.Value Then
            If radLoopARealZeroes.Checked Then
                SetWarning(nudLoopAZ2, "Z_Low should be smaller than Z_High.")
            End If
        Else
            SetWarning(nudLoopAZ2, "")
        End If
    End Sub

    ''' <summary>
    ''' The warning shows while P1 is below P2. Equal values, or P1 above P2, clear it.
    ''' </summary>
    Private Sub nudLoopAP1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAP2.ValueChanged, nudLoopAP1.ValueChanged
        If nudLoopAP1.Value < nudLoopAP2.Value Then
            SetWarning(nudLoopAP2, "P_Low should be smaller than P_High")
        Else
            SetWarning(nudLoopAP2, "")
        End If
    End Sub

    Private Sub btnLoopARecCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopARecCalculate.Click
        ' 50e6 is the sample rate in the 2*pi*f/(fs + 2*pi*f) mappings below.
        Dim loopAcLoopAbw As Integer = 50000000
        ' The text is in kHz. Non-numeric text throws here with no local Catch.
        Dim loopAfsw As Integer = CInt(txtLoopAFsw.Text) * 1000 'Hz
        ' The combo index is 0-based. A missing selection gives 0 phases, which makes fp2 and wp2
        ' zero and the Kp denominator zero.
        Dim loopAselectedPhase As Integer = cboLoopASelectedPhase.SelectedIndex + 1

        ' For 500 kHz and 4 phases, fp1 is about 166.7 kHz and fp2 about 666.7 kHz.
        Dim loopAfp1 As Single = CSng(loopAfsw / 3)
        Dim loopAfp2 As Single = CSng(loopAfsw * loopAselectedPhase / 3)
        ' wp1 is built from fp2 and wp2 from fp1. For fp1 of 166.7 kHz, wp2 is about
        ' 1.047e6/5.105e7, or 0.0205.
        Dim loopAwp1 As Single = 2 * Math.PI * loopAfp2 / (loopAcLoopAbw + 2 * Math.PI * loopAfp2)
        Dim loopAwp2 As Single = 2 * Math.PI * loopAfp1 / (loopAcLoopAbw + 2 * Math.PI * loopAfp1)
        ' This reads back the double-pole frequency written by CalculateLoopAGainPhase, converting
        ' it from thousands to Hz. Empty text throws.
        Dim loopAwz0_2p2z As Single = CSng(CSng(txtLoopADoublePole.Text) * 1000)

        ' For a 31,830 Hz double pole, w1 is 15,915 and both wz1 and wz0_1p1z are 63,660.
        Dim loopAw1 As Single = loopAwz0_2p2z / 2
        Dim loopAwz1 As Single = 2 * loopAwz0_2p2z
        Dim loopAwz0_1p1z As Single = 2 * loopAwz0_2p2z
        Dim loopAvin As Single = Convert.ToSingle(nudLoopAVinNormal.Value)
        Dim loopAIsns_gain As Integer = Convert.ToInt32(nudLoopAGain1Hz.Value)
        Dim loopAvramp_preset As Single = 0.0025

        txtLoopARecKfp1.Text = CalculateKfpNph(loopAwp1).ToString
        txtLoopARecKfp2.Text = CalculateKfpNph(loopAwp2).ToString

        ' The target gain at 1 Hz, minus 20*log10(vin/vramp), is turned back into a ratio and
        ' scaled by 2*pi/fs. For vin 12 and a target of 80, 12/0.0025 = 4800 is 73.6 dB, and
        ' 10^0.32*2*pi/5e7 is about 2.63e-7.
        Dim loopAKipreset As Single = CSng(10 ^ ((loopAIsns_gain - 20 * Math.Log10(loopAvin / loopAvramp_preset)) / 20) * 2 * Math.PI / loopAcLoopAbw)
        txtLoopARecKi.Text = CalculateKiNph(loopAKipreset)

        ' Kp comes from a closed form of w1, wz1, wp2 and the Ki preset, and divides by
        ' 2*pi*w1*wz1*wp2.
        Dim loopAKpreset As Single = CSng((loopAw1 * loopAcLoopAbw * loopAKipreset * loopAwp2 + loopAwz1 * loopAcLoopAbw * loopAKipreset * loopAwp2 - 2 * Math.PI * loopAw1 * loopAwz1 * loopAKipreset + 2 * Math.PI * loopAw1 * loopAwz1 * loopAKipreset * loopAwp2) / (2 * Math.PI * loopAw1 * loopAwz1 * loopAwp2))
        txtLoopARecKp.Text = CalculateKpNph(loopAKpreset).ToString

        ' Kd is fs^2 * Ki / (4*pi^2 * w1 * wz1).
        Dim loopAKdpreset As Single = CSng((loopAcLoopAbw ^ 2) * loopAKipreset / (4 * Math.PI ^ 2 * loopAw1 * loopAwz1))
        txtLoopARecKd.Text = CalculateKdNph(loopAKdpreset).ToString

        ' The AVP zero uses the same fs mapping as wp1 and wp2.
        Dim loopAwz0_avp As Single = 2 * Math.PI * loopAwz0_1p1z / (loopAcLoopAbw + 2 * Math.PI * loopAwz0_1p1z)
        txtLoopARecKpAVP.Text = CalculateKpavpNph(loopAwz0_avp).ToString
    End Sub

    Private Sub btnLoopBPolesToPID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoopBPolesToPID.Click
        ' The conversion runs first so the redraw uses the new PID values.
        ConvertLoopBPZtoPID()
        RedrawLoopBBodeplot()
    End Sub

    Private Sub btnLoopBCopyToPID_Click(sender As System.Object, e As System.EventArgs) Handles btnLoopBCopyToPID.Click
        Dim selectedLoopBPhase As Integer = cboLoopBSelectedPhase.SelectedIndex + 1
        ' The raw scaling index and the 1-based phase count are passed to the CalculateSF helpers.
        Dim newLoopBMultiplier As Integer = cboLoopBPidScaling.SelectedIndex
        Try
            ' The Kp and Kd codes rise, and the Kfp1, Kfp2 and KpAVP codes fall, by the scaling
            ' offset for the chosen phase count. Ki is copied unchanged.
            ' Every box is converted before any gain is set, so on a failure no gain changes and
            ' the user is told.
            Dim recKp As Integer = CInt(txtLoopBRecKp.Text)
            Dim recKi As Integer = CInt(txtLoopBRecKi.Text)
            Dim recKd As Integer = CInt(txtLoopBRecKd.Text)
            Dim recKfp1 As Integer = CInt(txtLoopBRecKfp1.Text)
            Dim recKfp2 As Integer = CInt(txtLoopBRecKfp2.Text)
            Dim recKpAVP As Integer = CInt(txtLoopBRecKpAVP.Text)
            SetValue(nudLoopBIndexKp, recKp + CalculateSF_SQRTN(newLoopBMultiplier, selectedLoopBPhase))
            SetValue(nudLoopBIndexKi, recKi)
            SetValue(nudLoopBIndexKd, recKd + CalculateSF_N(newLoopBMultiplier, selectedLoopBPhase))
            SetValue(nudLoopBIndexKfp1, recKfp1 - CalculateSF_SQRTN(newLoopBMultiplier, selectedLoopBPhase))
            SetValue(nudLoopBIndexKfp2, recKfp2 - CalculateSF_SQRTN(newLoopBMultiplier, selectedLoopBPhase))
            SetValue(nudLoopBIndexKpAvp, recKpAVP - CalculateSF_SQRTN(newLoopBMultiplier, selectedLoopBPhase))
        Catch ex As Exception
            MessageBox.Show("A recommended value is empty or not a number. No gains were changed.", "Feedback Loop", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub cboLoopBPlotType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBPlotType.SelectedIndexChanged
        ' Index changes made before FormLoaded is set do not trigger a redraw.
        If FormLoaded Then
            RedrawLoopBBodeplot()
        End If
    End Sub
End Class
