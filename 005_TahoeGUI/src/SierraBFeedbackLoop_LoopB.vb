' Code-behind for the Loop B tab, whose handlers keep the PID gain boxes, their phase-normalized
' readouts, the output-filter model and the Bode plot in step as the user edits. Pole/zero or
' recommended values become register indices by adding the CalculateSF_SQRTN or CalculateSF_N
' offset to Kp and Kd and subtracting it from Kfp1, Kfp2 and KpAvp; UpdateLoopBPidNph applies the
' reverse offset for display. Handlers are gated on the shared FormLoaded flag, so filling
' controls during loading triggers no recalculation and no "Write to device*" marker.
' Register-based readouts come from GetRegisterValue for SelectedGroupIndex and
' SelectedDeviceIndex. Redrawing first sets axes, then calls CalculateLoopBGainPhase and reads the
' point lists it fills.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class SierraBFeedbackLoop
    Inherits Form

    ' firmware specific conversions and calculations
#Region "Conversions"

    Private Sub btnLoopBCopyToPID_Click(sender As Object, e As EventArgs) Handles btnLoopBCopyToPID.Click

        ' The phase count is the combo index plus one, so the first entry means one phase; the
        ' scaling strength is the raw combo index.
        Dim intNPH As Integer = cboLoopBSelectedPhase.SelectedIndex + 1
        Dim intScale As Integer = cboLoopBPidScaling.SelectedIndex

        Try
            ' Kp and Kd get the phase scale factor added, while Kfp1, Kfp2 and KpAvp get it
            ' subtracted. This is the inverse of the NPH display in UpdateLoopBPidNph. Every box is
            ' converted before any gain is set, so on a failure no gain changes and the user is told.
            Dim recKp As Integer = CInt(txtLoopBRecKp.Text)
            Dim recKi As Integer = CInt(txtLoopBRecKi.Text)
            Dim recKd As Integer = CInt(txtLoopBRecKd.Text)
            Dim recKfp1 As Integer = CInt(txtLoopBRecKfp1.Text)
            Dim recKfp2 As Integer = CInt(txtLoopBRecKfp2.Text)
            Dim recKpAVP As Integer = CInt(txtLoopBRecKpAVP.Text)
            ' Example: if CalculateSF_SQRTN returns 3 for this scale and phase count, a
            ' recommended Kp of 10 becomes index 13 while a recommended Kfp1 of 40 becomes 37.
            SetValue(nudLoopBIndexKp, recKp + CalculateSF_SQRTN(intScale, intNPH))
            SetValue(nudLoopBIndexKi, recKi)
            SetValue(nudLoopBIndexKd, recKd + CalculateSF_N(intScale, intNPH))
            SetValue(nudLoopBIndexKfp1, recKfp1 - CalculateSF_SQRTN(intScale, intNPH))
            SetValue(nudLoopBIndexKfp2, recKfp2 - CalculateSF_SQRTN(intScale, intNPH))
            SetValue(nudLoopBIndexKpAvp, recKpAVP - CalculateSF_SQRTN(intScale, intNPH))
        Catch ex As Exception
            MessageBox.Show("A recommended value is empty or not a number. No gains were changed.", "Feedback Loop", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub


    Private Sub cboLoopBPlotType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopBPlotType.SelectedIndexChanged

        ' Skipped until FormLoaded is set, so selecting items while the form is being filled does
        ' not redraw a chart whose data is not ready.
        If FormLoaded = True Then
            RedrawLoopBBodeplot()
        End If

    End Sub

    Private Sub cboLoopBSelectedPhase_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLoopBSelectedPhase.SelectedIndexChanged

        If FormLoaded = True Then

            ' The normalized readouts and box limits are refreshed before the plot, and the
            ' selection is then checked against the device's LP1_NPH_MAX register.
            UpdateLoopBPidNph()
            RedrawLoopBBodeplot()

            Dim intMaxNph As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX)
            Dim intSelectedNph As Integer = cboLoopBSelectedPhase.SelectedIndex + 1

            ' Example: with a register maximum of 4 and the fifth entry chosen, 5 > 4 sets the
            ' error marker, but the selection is kept and the plot already uses five phases.
            If intSelectedNph > intMaxNph Then
                SetError(cboLoopBSelectedPhase, "Highest selectable phase is " & intMaxNph)
            Else
                ' An empty message clears any marker left by an earlier out-of-range choice.
                SetError(cboLoopBSelectedPhase, "")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Shared by the six gain boxes and the scaling combo; a scaling change shifts every offset, so
    ''' the limits, readouts and plot are recomputed the same way.
    ''' </summary>
    Private Sub LoopBPid_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopBIndexKp.ValueChanged, nudLoopBIndexKi.ValueChanged, nudLoopBIndexKd.ValueChanged, nudLoopBIndexKfp1.ValueChanged, nudLoopBIndexKfp2.ValueChanged, nudLoopBIndexKpAvp.ValueChanged, cboLoopBPidScaling.SelectedIndexChanged

        If FormLoaded = True Then

            ' Only the gain boxes are range-checked; the combo goes straight to the recompute.
            If sender.GetType Is GetType(NumericUpDown) Then
                Dim nud As NumericUpDown = sender
                ' The limits come from the register entry found under the box's control name. They
                ' are separate from the box's own Minimum and Maximum, which UpdateLoopBPidNph
                ' shifts.
                Dim regLoad As RegisterClass = ControlDictionary(nud.Name)
                ' Both bounds are inclusive, so a value equal to Min or Max is accepted.
                If Convert.ToSingle(nud.Value) < regLoad.Min Or Convert.ToSingle(nud.Value) > regLoad.Max Then
                    SetError(nud, "Invalid value. The valid range is from " & regLoad.Min & " to " & regLoad.Max & ".")
                Else
                    SetError(nud, "")
                End If
            End If

            UpdateLoopBPidNph()
            RedrawLoopBBodeplot()
            ' The asterisk marks edits that have not yet been written to the device.
            btnWrite.Text = "Write to device*"

        End If

    End Sub

    Private Sub nudLoopBPidReduction_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopBPIDReduction.ValueChanged

        If FormLoaded = True Then
            ' Recomputes the reduced-gain readouts from the new reduction amount.
            UpdateLoopBPidReduction()
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    ''' <summary>
    ''' The checkbox feeds no on-screen calculation; it only marks the page as changed.
    ''' </summary>
    Private Sub chkLoopBVinScaleEnable_CheckedChanged(sender As Object, e As EventArgs) Handles chkLoopBVinScaleEnable.CheckedChanged

        If FormLoaded = True Then
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    ''' <summary>
    ''' Runs even before FormLoaded, so the total-capacitance and ESR boxes are filled while values
    ''' load. Only the redraw and the changed marker wait for the flag.
    ''' </summary>
    Private Sub LoopBModel_ValueChanged(sender As Object, e As EventArgs) Handles nudLoopBBank1C.ValueChanged, nudLoopBBank1Ncap.ValueChanged, nudLoopBBank1Rc.ValueChanged, nudLoopBBank2C.ValueChanged, nudLoopBBank2Ncap.ValueChanged, nudLoopBBank2Rc.ValueChanged, nudLoopBBank3C.ValueChanged, nudLoopBBank3Ncap.ValueChanged, nudLoopBBank3Rc.ValueChanged, nudLoopBBank4C.ValueChanged, nudLoopBBank4Ncap.ValueChanged, nudLoopBBank4RC.ValueChanged, nudLoopBLbuck.ValueChanged, nudLoopBLbuckDCR.ValueChanged, nudLoopBL2.ValueChanged, nudLoopBRL2.ValueChanged

        ' calculate buck filter output capacitance
        txtLoopBCtotal.Text = (nudLoopBBank1C.Value * nudLoopBBank1Ncap.Value + nudLoopBBank2C.Value * nudLoopBBank2Ncap.Value + nudLoopBBank3C.Value * nudLoopBBank3Ncap.Value + nudLoopBBank4C.Value * nudLoopBBank4Ncap.Value).ToString

        ' enable a bank's inputs only when the bank has capacitors
        If nudLoopBBank1Ncap.Value = 0 Then
            nudLoopBBank1C.Enabled = False
            nudLoopBBank1Rc.Enabled = False
        Else
            ' A bank with a capacitor count of zero keeps its value and ESR boxes disabled, but
            ' their values still count in the totals below.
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

        ' calculate total Cout ESR
        Dim esrCbulk1 As Single
        ' Each bank adds Ncap/Rc, the conductance of Ncap equal ESRs in parallel; an Rc of zero
        ' adds nothing instead of dividing by zero.
        If nudLoopBBank1Rc.Value = 0 Then
            esrCbulk1 = 0
        Else
            esrCbulk1 = nudLoopBBank1Ncap.Value / nudLoopBBank1Rc.Value
        End If

        Dim esrCbulk2 As Single
        If nudLoopBBank2Rc.Value = 0 Then
            esrCbulk2 = 0
        Else
            esrCbulk2 = nudLoopBBank2Ncap.Value / nudLoopBBank2Rc.Value
        End If

        Dim esrCbulk3 As Single
        If nudLoopBBank3Rc.Value = 0 Then
            esrCbulk3 = 0
        Else
            esrCbulk3 = nudLoopBBank3Ncap.Value / nudLoopBBank3Rc.Value
        End If

        Dim esrCbulk4 As Single
        If nudLoopBBank4RC.Value = 0 Then
            esrCbulk4 = 0
        Else
            esrCbulk4 = nudLoopBBank4Ncap.Value / nudLoopBBank4RC.Value
        End If

        ' Example: 4 capacitors at 0.004 and 2 at 0.01 give 1000 + 200 = 1200, so the effective
        ' ESR is 1/1200, shown as "0.001".
        Dim esrCbulkTotal As Single = esrCbulk1 + esrCbulk2 + esrCbulk3 + esrCbulk4

        ' With every Rc at zero the sum is zero, and "0" is shown rather than dividing by it.
        If esrCbulkTotal = 0 Then
            txtLoopBESReff.Text = "0"
        Else
            txtLoopBESReff.Text = Format((1 / esrCbulkTotal), "0.000")
        End If

        ' The plot and changed marker are updated only once loading is finished.
        If FormLoaded = True Then
            RedrawLoopBBodeplot()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Moves the box limits by the current offsets, then shows each index with its offset removed,
    ''' so the normalized values stay within fixed ranges for any phase count or scaling.
    ''' </summary>
    Private Sub UpdateLoopBPidNph()

        Dim intNPH As Integer = cboLoopBSelectedPhase.SelectedIndex + 1
        Dim intScale As Integer = cboLoopBPidScaling.SelectedIndex

        ' update valid ranges for Kp, Kd, Kfp1, Kfp2 and KpAvp
        nudLoopBIndexKp.Minimum = 1 + CalculateSF_SQRTN(intScale, intNPH)
        ' Example: with offsets of 2 from both functions, Kp and Kd must be at least 3, Kfp1 and
        ' Kfp2 at most 53, and KpAvp at most 125. Moving a limit past the current value moves the
        ' value too, which raises ValueChanged and re-enters this method through
        ' LoopBPid_ValueChanged.
        nudLoopBIndexKd.Minimum = 1 + CalculateSF_N(intScale, intNPH)
        nudLoopBIndexKfp1.Maximum = 55 - CalculateSF_SQRTN(intScale, intNPH)
        nudLoopBIndexKfp2.Maximum = 55 - CalculateSF_SQRTN(intScale, intNPH)
        nudLoopBIndexKpAvp.Maximum = 127 - CalculateSF_SQRTN(intScale, intNPH)

        ' Update NPH
        Dim intKpIndex As Integer = nudLoopBIndexKp.Value
        ' The indexes are read after the limits change, so any value pushed by a new limit is the
        ' one displayed.
        Dim intKiIndex As Integer = nudLoopBIndexKi.Value
        Dim intKdIndex As Integer = nudLoopBIndexKd.Value
        Dim intKfp1Index As Integer = nudLoopBIndexKfp1.Value
        Dim intKfp2Index As Integer = nudLoopBIndexKfp2.Value
        Dim intKpAvpIndex As Integer = nudLoopBIndexKpAvp.Value

        ' The reverse of the copy and conversion routines: an index of 13 with an offset of 3
        ' shows as 10.
        txtLoopBNphKp.Text = (intKpIndex - CalculateSF_SQRTN(intScale, intNPH)).ToString      ' NOT scaled for reduced current
        txtLoopBNphKi.Text = intKiIndex.ToString
        txtLoopBNphKd.Text = (intKdIndex - CalculateSF_N(intScale, intNPH)).ToString      ' NOT scaled for reduced current
        txtLoopBNphKfp1.Text = (intKfp1Index + CalculateSF_SQRTN(intScale, intNPH)).ToString
        txtLoopBNphKfp2.Text = (intKfp2Index + CalculateSF_SQRTN(intScale, intNPH)).ToString
        txtLoopBNphKpAVP.Text = (intKpAvpIndex + CalculateSF_SQRTN(intScale, intNPH)).ToString

    End Sub

    ''' <summary>
    ''' Uses register values, not the combo boxes, so the result reflects the stored LP1_NPH_MAX and
    ''' scaling strength rather than the phase being previewed.
    ''' </summary>
    Private Sub UpdateLoopBPidReduction()

        ' The 1-phase Kp and Kd indexes are brought to the maximum phase count by removing the
        ' offsets; Ki has no offset.
        Dim intMaxNph As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_NPH_MAX)
        Dim intScale As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_PID_NPH_SCALE_STRENGTH)
        Dim intKpWorst As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_KP_INDEX_1PH)
        Dim intKiWorst As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_KI_INDEX_1PH)
        Dim intKdWorst As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_KD_INDEX_1PH)

        ' Example: a 1-phase Kp of 20 and an offset of 3 give 17; with a reduction of 2 the actual
        ' Kp is 15.
        Dim intKpMaximum As Integer = intKpWorst - CalculateSF_SQRTN(intScale, intMaxNph)
        Dim intKdMaximum As Integer = intKdWorst - CalculateSF_N(intScale, intMaxNph)

        txtLoopBSsMaxPhKp.Text = intKpMaximum.ToString
        txtLoopBSsMaxPhKi.Text = intKiWorst.ToString
        txtLoopBSsMaxPhKd.Text = intKdMaximum.ToString

        ' The same reduction is taken from all three gains.
        txtLoopBSsActualKp.Text = (intKpMaximum - nudLoopBPIDReduction.Value).ToString
        txtLoopBSsActualKi.Text = (intKiWorst - nudLoopBPIDReduction.Value).ToString
        txtLoopBSsActualKd.Text = (intKdMaximum - nudLoopBPIDReduction.Value).ToString

    End Sub

    ''' <summary>
    ''' Derives the startup slew rate from four registers and shows it with two decimals. Integer
    ''' division with / gives a Double, so fractions are kept.
    ''' </summary>
    Private Sub UpdateLoopBStartupSlewRate()

        Dim intMaxRate As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_DVID_SR_FAST)
        Dim intInitRate As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_SS_RATE)
        Dim intInitSlowSlew As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_SR_SLOW_SEL_OTP)
        Dim intStartupSlow As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_SS_SR_SLOW_SEL)

        ' An LP1_SS_RATE of zero means the fast DVID rate is divided by 2, 4, 8 or 16 for
        ' slow-select values 0, 1, 2, or 3 and above; e.g. a rate of 20 with select 1 shows
        ' "5.00".
        If intInitRate = 0 Then
            If intInitSlowSlew = 0 Then
                txtLoopBStartupRate.Text = Format((intMaxRate / 2), "0.00")
            ElseIf intInitSlowSlew = 1 Then
                txtLoopBStartupRate.Text = Format((intMaxRate / 4), "0.00")
            ElseIf intInitSlowSlew = 2 Then
                txtLoopBStartupRate.Text = Format((intMaxRate / 8), "0.00")
            Else
                txtLoopBStartupRate.Text = Format((intMaxRate / 16), "0.00")
            End If
        Else
            ' Otherwise LP1_SS_RATE is divided by 2 raised to the select value, with 6 and above
            ' using 64; e.g. 10 with select 3 shows "1.25".
            If intStartupSlow = 0 Then
                txtLoopBStartupRate.Text = Format((intInitRate), "0.00")
            ElseIf intStartupSlow = 1 Then
                txtLoopBStartupRate.Text = Format((intInitRate / 2), "0.00")
            ElseIf intStartupSlow = 2 Then
                txtLoopBStartupRate.Text = Format((intInitRate / 4), "0.00")
            ElseIf intStartupSlow = 3 Then
                txtLoopBStartupRate.Text = Format((intInitRate / 8), "0.00")
            ElseIf intStartupSlow = 4 Then
                txtLoopBStartupRate.Text = Format((intInitRate / 16), "0.00")
            ElseIf intStartupSlow = 5 Then
                txtLoopBStartupRate.Text = Format((intInitRate / 32), "0.00")
            Else
                txtLoopBStartupRate.Text = Format((intInitRate / 64), "0.00")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Turns the entered poles, zeros and 1 Hz gain into gain indexes for the selected phase count
    ''' and scaling. Rates are taken per cycle of a fixed intFsw of 50,000,000, and each result goes
    ''' through a Calculate…Nph helper before the phase offsets are applied.
    ''' </summary>
    Private Sub ConvertLoopBPZtoPID()

        ' declare converter constants
        Dim intFsw As Integer = 50000000

        ' convert to Hz
        Dim pole1 As Integer = nudLoopBP1.Value * 1000
        ' Inputs are in kHz. Poles are stored as Integer, so they are rounded to whole Hz, while
        ' the zeros keep their fractions as Single.
        Dim pole2 As Integer = nudLoopBP2.Value * 1000
        Dim zero1 As Single = nudLoopBZ1.Value * 1000
        Dim zero2 As Single = nudLoopBZ2.Value * 1000
        Dim Gain1Hz As Integer = nudLoopBGain1Hz.Value
        Dim VinNom As Single = nudLoopBVinNormal.Value
        ' 20·log10(VinNom/dblPSFB) dB is removed from the 1 Hz gain. Example: a VinNom of 12 gives
        ' 73.62 dB, so 80 dB becomes 6.38 dB, an amplitude near 2.08, and Kdc ≈ 2.08·2π/50,000,000
        ' ≈ 2.62e-7.
        Dim dblPSFB As Single = 0.0025

        ' calculate AVP filter pole in Hz
        Dim avpPole As Integer = nudLoopBAvpBW.Value * 1000

        ' calculate filterCutoff in radians and convert it to NPHx8x15
        Dim filterCutoff As Single = (2 * Math.PI * pole1) / (intFsw + (2 * Math.PI * pole1))
        ' The coefficient is 2πf/(Fsw+2πf), which stays between 0 and 1; e.g. a 1000 kHz pole
        ' gives 6.283e6/56.283e6 ≈ 0.1116.
        Dim KfpNph As Single = CalculateKfpNph(filterCutoff).ToString

        Dim filterCutoff2 As Single = (2 * Math.PI * pole2) / (intFsw + (2 * Math.PI * pole2))
        Dim KfpNph2 As Single = CalculateKfpNph(filterCutoff2).ToString

        ' calculate the amplitude gain from 1 Hz gain (given in dB)
        Dim Gain1HzAmplitude As Double = 10 ^ ((Gain1Hz - (20 * Math.Log10(VinNom / dblPSFB))) / 20)

        ' calculate Kdc (radians)
        Dim Kdc As Single = Gain1HzAmplitude * 2 * Math.PI / intFsw

        ' convert to NPHx8x15
        Dim KdcNph As Single = CalculateKiNph(Kdc).ToString

        ' calculate controller constants to optimize Loop B
        Dim Kp As Single = (((zero1 * intFsw * Kdc * filterCutoff2) + (zero2 * intFsw * Kdc * filterCutoff2) - (Math.PI * 2 * zero1 * zero2 * Kdc) + (Math.PI * 2 * zero1 * zero2 * Kdc * filterCutoff2)) / (Math.PI * 2 * zero1 * zero2 * filterCutoff2))
        ' The expression reduces to Fsw·Kdc·(z1+z2)/(2π·z1·z2) − Kdc/filterCutoff2 + Kdc, so it
        ' depends on the second pole but not on the first.
        Dim KpNph As Single = CalculateKpNph(Kp).ToString
        ' 39.4784… is (2π)², so Kd = Fsw²·Kdc/(2π·z1·2π·z2).
        Dim Kd As Single = ((intFsw ^ 2) * Kdc) / (39.478417604357431 * zero1 * zero2)
        Dim KdNph As Single = CalculateKdNph(Kd).ToString

        ' calculate AVP filter gain constants
        Dim filterCutoffAvp As Single = (2 * Math.PI * avpPole) / (intFsw + (2 * Math.PI * avpPole))

        ' convert filterCutoff to NPHx8x15
        Dim KpAvpNph As Single = CalculateKpavpNph(filterCutoffAvp).ToString

        ' calculate the number of active phases
        Dim intNPH As Integer = cboLoopBSelectedPhase.SelectedIndex + 1

        ' get the PID scaling strength
        Dim intScale As Integer = cboLoopBPidScaling.SelectedIndex

        ' change Kp, Kd, Kfp1, and Kfp2 values based on assumed # of current sources
        Dim Kp8x15 As Integer = KpNph + CalculateSF_SQRTN(intScale, intNPH)
        ' Assigning the Single sum to an Integer rounds to the nearest whole number, with halves
        ' going to the even one.
        SetValue(nudLoopBIndexKp, Kp8x15)

        ' Ki is set with no phase offset, as in the copy handler.
        SetValue(nudLoopBIndexKi, KdcNph)

        Dim Kd8x15 As Integer = KdNph + CalculateSF_N(intScale, intNPH)
        SetValue(nudLoopBIndexKd, Kd8x15)

        Dim Kfp18x15 As Integer = KfpNph - CalculateSF_SQRTN(intScale, intNPH)
        SetValue(nudLoopBIndexKfp1, Kfp18x15)

        Dim Kfp28x15 As Integer = KfpNph2 - CalculateSF_SQRTN(intScale, intNPH)
        SetValue(nudLoopBIndexKfp2, Kfp28x15)

        ' KpAvp comes from the AVP bandwidth pole and, like the Kfp values, has the offset
        ' subtracted.
        Dim KpAvp8x15 As Integer = KpAvpNph - CalculateSF_SQRTN(intScale, intNPH)
        SetValue(nudLoopBIndexKpAvp, KpAvp8x15)

    End Sub

#End Region

#Region "Graphing"

    ''' <summary>
    ''' Replots the selected Bode view and its margin readouts from freshly calculated point lists.
    ''' </summary>
    Private Sub RedrawLoopBBodeplot()

        ' Axis ranges are fixed per plot type; a type that matches none of the constants keeps the
        ' ranges from the previous draw.
        Try
            ' get the graph type
            Dim intGraph As Integer = cboLoopBPlotType.SelectedIndex

            ' adjust graph scaling
            If intGraph = BODETYPE_NONE Then

                chtLoopB.ChartAreas(0).AxisY.Maximum = 50
                chtLoopB.ChartAreas(0).AxisY.Minimum = -50
                chtLoopB.ChartAreas(0).AxisY.Interval = 10
                chtLoopB.ChartAreas(0).AxisY2.Maximum = 200
                chtLoopB.ChartAreas(0).AxisY2.Minimum = -200
                chtLoopB.ChartAreas(0).AxisY2.Interval = 40

            ElseIf intGraph = BODETYPE_OUTPUTMODEL Then

                chtLoopB.ChartAreas(0).AxisY.Maximum = 60
                chtLoopB.ChartAreas(0).AxisY.Minimum = -60
                chtLoopB.ChartAreas(0).AxisY.Interval = 10
                chtLoopB.ChartAreas(0).AxisY2.Maximum = 360
                chtLoopB.ChartAreas(0).AxisY2.Minimum = -360
                chtLoopB.ChartAreas(0).AxisY2.Interval = 60

            ElseIf intGraph = BODETYPE_LOOPGAIN_AVP Then

                chtLoopB.ChartAreas(0).AxisY.Maximum = 40
                chtLoopB.ChartAreas(0).AxisY.Minimum = -40
                chtLoopB.ChartAreas(0).AxisY.Interval = 10
                chtLoopB.ChartAreas(0).AxisY2.Maximum = 200
                chtLoopB.ChartAreas(0).AxisY2.Minimum = -200
                chtLoopB.ChartAreas(0).AxisY2.Interval = 50

            ElseIf intGraph = BODETYPE_LOOPGAIN_NOAVP Then

                chtLoopB.ChartAreas(0).AxisY.Maximum = 60
                chtLoopB.ChartAreas(0).AxisY.Minimum = -60
                chtLoopB.ChartAreas(0).AxisY.Interval = 10
                chtLoopB.ChartAreas(0).AxisY2.Maximum = 360
                chtLoopB.ChartAreas(0).AxisY2.Minimum = -360
                chtLoopB.ChartAreas(0).AxisY2.Interval = 60

            ElseIf intGraph = BODETYPE_COMPENSATOR Then

                chtLoopB.ChartAreas(0).AxisY.Maximum = 60
                chtLoopB.ChartAreas(0).AxisY.Minimum = -60
                chtLoopB.ChartAreas(0).AxisY.Interval = 10
                chtLoopB.ChartAreas(0).AxisY2.Maximum = 360
                chtLoopB.ChartAreas(0).AxisY2.Minimum = -360
                chtLoopB.ChartAreas(0).AxisY2.Interval = 60

            ElseIf intGraph = BODETYPE_ZOUT_AVP Then

                chtLoopB.ChartAreas(0).AxisY.Maximum = 0
                chtLoopB.ChartAreas(0).AxisY.Minimum = -100
                chtLoopB.ChartAreas(0).AxisY.Interval = 10
                chtLoopB.ChartAreas(0).AxisY2.Maximum = 240
                chtLoopB.ChartAreas(0).AxisY2.Minimum = -360
                chtLoopB.ChartAreas(0).AxisY2.Interval = 60

            ElseIf intGraph = BODETYPE_ZOUT_NOAVP Then

                chtLoopB.ChartAreas(0).AxisY.Maximum = 20
                chtLoopB.ChartAreas(0).AxisY.Minimum = -120
                chtLoopB.ChartAreas(0).AxisY.Interval = 20
                chtLoopB.ChartAreas(0).AxisY2.Maximum = 20
                chtLoopB.ChartAreas(0).AxisY2.Minimum = -120
                chtLoopB.ChartAreas(0).AxisY2.Interval = 20

            End If


            ' clear the bodeplot series
            chtLoopB.Series("Gain").Points.Clear()
            chtLoopB.Series("Phase").Points.Clear()

            ' calculate the gain and phase
            CalculateLoopBGainPhase()

            ' add the gain and phase to the bodeplot
            For i = 0 To numOfPoints - 1
                ' The point lists and the margin arrays are indexed by plot type, then by
                ' frequency index, so CalculateLoopBGainPhase must provide numOfPoints values for
                ' the selected type.
                chtLoopB.Series("Gain").Points.AddXY(frequencyPoints(i) / 1000, lstLoopBGainPoints(cboLoopBPlotType.SelectedIndex)(i))
                chtLoopB.Series("Phase").Points.AddXY(frequencyPoints(i) / 1000, lstLoopBPhasePoints(cboLoopBPlotType.SelectedIndex)(i))
            Next

            ' update the gain/phase readings
            txtLoopBGM.Text = Format(loopBgainMargin(cboLoopBPlotType.SelectedIndex), "#.00")
            txtLoopBPM.Text = Format(loopBphaseMargin(cboLoopBPlotType.SelectedIndex), "#.00")
            ' The crossover frequency is divided by 1000, like the plot's x values.
            txtLoopBBW.Text = Format((loopBcrossFsw(cboLoopBPlotType.SelectedIndex) / 1000), "#.00")

        Catch ex As Exception

            ' On any failure, including a SelectedIndex of -1, the plot is replaced by a flat zero
            ' trace in kHz and the readings are cleared.
            txtLoopBGM.Text = ""
            txtLoopBPM.Text = ""
            txtLoopBBW.Text = ""
            chtLoopB.Series("Gain").Points.Clear()
            chtLoopB.Series("Phase").Points.Clear()
            For i = 0 To numOfPoints - 1
                chtLoopB.Series("Gain").Points.AddXY(frequencyPoints(i) / 1000, 0)
                chtLoopB.Series("Phase").Points.AddXY(frequencyPoints(i) / 1000, 0)
            Next

        End Try

    End Sub

#End Region

End Class
