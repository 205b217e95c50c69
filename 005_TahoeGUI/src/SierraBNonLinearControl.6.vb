' Reloads the non-linear control form from the register values of the selected group and device.
' RefreshForm walks the control tree recursively, going through tab pages, group boxes and panels,
' and picks a conversion for each leaf control first by its exact type and then by its name. Most
' controls find their register description in ControlDictionary and scale the raw value with its
' Delta, Offset, Signed and Length. Others combine several registers, derive display-only values
' such as filter frequencies or slow slew rates, or hand off to the Action_ routines and event
' handlers. SelectedGroupIndex and SelectedDeviceIndex choose the device that every read targets,
' so they must be set before a refresh starts.
Imports TahoeGUI.SierraBRegisterModule.SierraB
Imports TahoeGUI.SierraBRegisterModule

Partial Public Class SierraBNonLinearControl
    Inherits System.Windows.Forms.Form

#Region "Subroutines"

    ''' <summary>
    ''' Refreshes the form
    ''' The associated register values are retrieved for the control and its child controls
    ''' </summary>
    ''' <param name="controlItem">Current control</param>
    Private Sub RefreshForm(ByRef controlItem As System.Windows.Forms.Control)

        ' Each recursive call has its own Try. An exception while loading one control is reported
        ' in a message box and only that call returns; the parent loop then moves on to the next
        ' sibling, so one unreadable register does not stop the rest of the form from loading.
        Try
            ' Select Case compares Type objects for equality. Only controls whose exact runtime
            ' type is one of the listed framework types are handled; a control of a derived class,
            ' or of any other type, matches no case, is left unchanged, and its children are not
            ' visited.
            Select Case controlItem.GetType


                Case GetType(System.Windows.Forms.TabControl)

                    ' Tab pages are never passed to RefreshForm themselves; only their child
                    ' controls are. Every page is therefore refreshed, not just the one currently
                    ' visible.
                    For Each page As TabPage In DirectCast(controlItem, System.Windows.Forms.TabControl).TabPages
                        For Each pageControl As Control In page.Controls
                            ' Each child is refreshed in collection order. Handlers that read
                            ' another control's current state, such as the Increment of the ATRL
                            ' threshold controls, see whatever that control held when its turn
                            ' came.
                            RefreshForm(pageControl)
                        Next
                    Next


                ' Group boxes and panels act only as containers here. Nothing is read for them,
                ' and only their children are refreshed, so the name-based cases below reach
                ' controls at any nesting depth.
                Case GetType(System.Windows.Forms.GroupBox)

                    For Each groupControl As Control In DirectCast(controlItem, System.Windows.Forms.GroupBox).Controls()
                        RefreshForm(groupControl)
                    Next


                Case GetType(System.Windows.Forms.Panel)

                    For Each panelControl As Control In DirectCast(controlItem, System.Windows.Forms.Panel).Controls
                        RefreshForm(panelControl)
                    Next


                ' Check boxes map one register onto the checked state.
                Case GetType(System.Windows.Forms.CheckBox)

                    Select Case controlItem.Name
                        ' These two check boxes are excluded, so a refresh leaves their state as
                        ' the user set it.
                        Case chkLoopADvidAdvancedSettings.Name, chkLoopBDvidAdvancedSettings.Name
                            'Do nothing
                        Case Else
                            With ControlDictionary(controlItem.Name)
                                ' Every other check box reads its register through its
                                ' ControlDictionary entry, and Int2Bln turns the integer into the
                                ' checked state.
                                DirectCast(controlItem, System.Windows.Forms.CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name)))
                            End With
                    End Select


                ' Up-down controls take their limits from the dictionary entry first and then a
                ' value chosen by control name.
                Case GetType(System.Windows.Forms.NumericUpDown)

                    With ControlDictionary(controlItem.Name)
                        Dim updControl As System.Windows.Forms.NumericUpDown = DirectCast(controlItem, System.Windows.Forms.NumericUpDown)
                        ' Minimum, Maximum and Increment are applied before any value is set, so
                        ' SetValue works within this entry's range. Several cases below then
                        ' narrow or replace these limits for their own control.
                        updControl.Minimum = CDec(.Min)
                        updControl.Maximum = CDec(.Max)
                        updControl.Increment = CDec(.Delta)

                        ' The first matching name wins. Up-down controls with no dedicated case
                        ' fall to Case Else, which applies the plain scaling.
                        Select Case controlItem.Name


                            Case nudLoopAKpAvp.Name
                                ' The raw register value is shown as is, and the F1 frequency text
                                ' is then derived from the control's resulting Value.
                                SetValue(updControl, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name)))
                                'How to calculate cutoff frequency from a digital filter:
                                'http://www.analog.com/static/imported-files/tech_docs/sigmastudio_2_2_software.pdf
                                Dim Kfract As Integer = CInt(nudLoopAKpAvp.Value Mod 8)
                                Dim Kexpo As Integer = CLng(nudLoopAKpAvp.Value) \ 8
                                ' Value is split into Kfract = Value Mod 8 and Kexpo = Value \ 8.
                                ' Below 8 the gain term is Kfract itself; from 8 on it is (8 +
                                ' Kfract) * 2^(Kexpo - 1). Codes 0 to 16 map to themselves, and
                                ' later steps double, so 17 gives 9 * 2 = 18. Example: Value 19
                                ' gives Kfract 3, Kexpo 2 and a term of 22, so 4.19617 / 6.27947
                                ' is shown as "0.668". A Value of 0 shows "0.000".
                                If nudLoopAKpAvp.Value < 8 Then
                                    ' The denominator subtracts 2^-18 times the same gain term
                                    ' from 1 before it is scaled by 6.28. The result is formatted
                                    ' to three decimals for the read-only F1 box.
                                    Me.txtLoopAF1.Text = Format(0.19073486328125 * (Kfract) / (6.28 * (1 - (2 ^ -18 * Kfract))), "0.000")
                                Else
                                    Me.txtLoopAF1.Text = Format(0.19073486328125 * (8 + Kfract) * (2 ^ (Kexpo - 1)) / (6.28 * (1 - (2 ^ -18 * (8 + Kfract) * (2 ^ (Kexpo - 1))))), "0.000")
                                End If


                            ' Same calculation as for F1, driven by the F2 control and written to
                            ' txtLoopAF2.
                            Case nudLoopAKpAvpF2.Name
                                SetValue(updControl, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name)))
                                'How to calculate cutoff frequency from a digital filter:
                                'http://www.analog.com/static/imported-files/tech_docs/sigmastudio_2_2_software.pdf
                                Dim Kfract As Integer = CInt(nudLoopAKpAvpF2.Value Mod 8)
                                Dim Kexpo As Integer = CLng(nudLoopAKpAvpF2.Value) \ 8
                                If nudLoopAKpAvpF2.Value < 8 Then
                                    Me.txtLoopAF2.Text = Format(0.19073486328125 * (Kfract) / (6.28 * (1 - (2 ^ -18 * Kfract))), "0.000")
                                Else
                                    Me.txtLoopAF2.Text = Format(0.19073486328125 * (8 + Kfract) * (2 ^ (Kexpo - 1)) / (6.28 * (1 - (2 ^ -18 * (8 + Kfract) * (2 ^ (Kexpo - 1))))), "0.000")
                                End If


                            ' Same F1 calculation for loop B, written to txtLoopBF1.
                            Case nudLoopBKpAvp.Name
                                SetValue(updControl, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name)))
                                'How to calculate cutoff frequency from a digital filter:
                                'http://www.analog.com/static/imported-files/tech_docs/sigmastudio_2_2_software.pdf
                                Dim Kfract As Integer = CInt(nudLoopBKpAvp.Value Mod 8)
                                Dim Kexpo As Integer = CLng(nudLoopBKpAvp.Value) \ 8
                                If nudLoopBKpAvp.Value < 8 Then
                                    Me.txtLoopBF1.Text = Format(0.19073486328125 * (Kfract) / (6.28 * (1 - (2 ^ -18 * Kfract))), "0.000")
                                Else
                                    Me.txtLoopBF1.Text = Format(0.19073486328125 * (8 + Kfract) * (2 ^ (Kexpo - 1)) / (6.28 * (1 - (2 ^ -18 * (8 + Kfract) * (2 ^ (Kexpo - 1))))), "0.000")
                                End If


                            ' Same calculation for the loop B F2 control, written to txtLoopBF2.
                            Case nudLoopBKpAvpF2.Name
                                SetValue(updControl, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name)))
                                'How to calculate cutoff frequency from a digital filter:
                                'http://www.analog.com/static/imported-files/tech_docs/sigmastudio_2_2_software.pdf
                                Dim Kfract As Integer = CInt(nudLoopBKpAvpF2.Value Mod 8)
                                Dim Kexpo As Integer = CLng(nudLoopBKpAvpF2.Value) \ 8
                                If nudLoopBKpAvpF2.Value < 8 Then
                                    Me.txtLoopBF2.Text = Format(0.19073486328125 * (Kfract) / (6.28 * (1 - (2 ^ -18 * Kfract))), "0.000")
                                Else
                                    Me.txtLoopBF2.Text = Format(0.19073486328125 * (8 + Kfract) * (2 ^ (Kexpo - 1)) / (6.28 * (1 - (2 ^ -18 * (8 + Kfract) * (2 ^ (Kexpo - 1))))), "0.000")
                                End If


                            ' The four ATRH threshold controls share one rule. The shown value is
                            ' the register times Delta, rounded by CInt, and a register of zero is
                            ' treated as out of range.
                            Case nudLoopAAtrh1Threshold.Name, nudLoopAAtrh2Threshold.Name, _
                                 nudLoopBATRH1Threshold.Name, nudLoopBATRH2Threshold.Name
                                ' Set after the dictionary limits, this overrides the entry's Min
                                ' for these four controls only.
                                updControl.Minimum = 5 'Minimum of table 11.37 in the specification
                                Dim thresholdVal As Integer = CInt(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name)) * ControlDictionary(controlItem.Name).Delta)
                                If thresholdVal = 0 Then 'Clock counter value of zero - see Table 11.37 in spec and value for CLOCK_HZ in medium_file_init
                                    ' A zero register is shown as the minimum of 5 so the control
                                    ' stays in range. The warning tells the user the device still
                                    ' holds zero until a write.
                                    SetValue(updControl, 5)
                                    SetWarning(updControl, "Register value is below allowable minimum. Please click Write.")
                                Else
                                    SetValue(updControl, thresholdVal)
                                    ' An empty message clears any warning left by an earlier
                                    ' refresh of this control.
                                    SetWarning(updControl, "")
                                End If


                            Case nudLoopAAtrlKiDelta.Name
                                ' These fixed limits replace the dictionary range for the loop A
                                ' ATRL Ki delta.
                                updControl.Minimum = -14
                                updControl.Maximum = 0
                                ' The delta is shown as the negative of the register times Delta.
                                ' For example, a register of 3 with Delta 1 shows -3.
                                SetValue(updControl, (-GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name))) * ControlDictionary(controlItem.Name).Delta)
                                ' The steady-state box is filled here from the loop's single-phase
                                ' Ki index register before the actual value is computed from it.
                                txtLoopAAtrKiSteadyState.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_KI_INDEX_1PH).ToString()
                                ' The actual Ki is the steady state plus the delta, read from the
                                ' control's Value after SetValue. A steady state of 20 and a delta
                                ' of -3 show 17.
                                txtLoopAAtrKiActual.Text = (CInt(txtLoopAAtrKiSteadyState.Text) + updControl.Value).ToString()


                            Case nudLoopAAtrKpDelta.Name
                                ' The Kp delta is the register times Delta without a sign change.
                                SetValue(updControl, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name)) * ControlDictionary(controlItem.Name).Delta)
                                ' Action_34_1A runs only after the new delta is in place. The same
                                ' routine runs when the loop A ATR phase-count combo is refreshed.
                                Action_34_1A()


                            ' The boost is shown raw and compared with a recommended value of 5
                            ' percent of the fast slew-rate register, rounded up. A fast rate of
                            ' 30 gives 1.5, so 2 is recommended, and any other boost shows a
                            ' warning.
                            Case nudLoopADvidSlewRateBoost.Name
                                Dim DVID_SR_BOOST As Int32 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name))
                                SetValue(updControl, DVID_SR_BOOST)
                                ' Math.Ceiling returns a Double, which is converted implicitly to
                                ' Integer here.
                                Dim DVID_SR_BOOST_OPT As Integer = Math.Ceiling(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_DVID_SR_FAST) * (5.0 / 100.0))
                                If DVID_SR_BOOST <> DVID_SR_BOOST_OPT Then
                                    SetWarning(updControl, "Recommended value is: " + DVID_SR_BOOST_OPT.ToString())
                                Else
                                    ' A matching boost clears any earlier recommendation warning.
                                    SetWarning(updControl, "")
                                End If


                            ' Loop B applies the same 5 percent rule to the LP1 fast slew-rate
                            ' register.
                            Case nudLoopBDvidSlewRateBoost.Name
                                Dim DVID_SR_BOOST As Int32 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name))
                                SetValue(updControl, DVID_SR_BOOST)
                                Dim DVID_SR_BOOST_OPT As Integer = Math.Ceiling(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_DVID_SR_FAST) * (5.0 / 100.0))
                                If DVID_SR_BOOST <> DVID_SR_BOOST_OPT Then
                                    SetWarning(updControl, "Recommended value is: " + DVID_SR_BOOST_OPT.ToString())
                                Else
                                    SetWarning(updControl, "")
                                End If


                            ' Refreshing either control recomputes both the on threshold and the
                            ' hysteresis, because the allowed hysteresis range depends on the on
                            ' threshold.
                            Case nudLoopAAtrlOnThreshold.Name, nudLoopAAtrlHysteresis.Name
                                Dim ATRL2_PS0_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRL2_PS01_THR)
                                Dim ATRL1_PS0_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRL1_PS01_THR)
                                Dim ATRL_ON_VAL As Integer
                                Dim ATRL_HYST_VAL As Integer
                                Dim ATRL_HYST_MAX_VAL As Integer

                                ' The on threshold is the ATRL2 register scaled by the
                                ' on-threshold control's Increment. When the hysteresis control is
                                ' the one being refreshed, that Increment is whatever the
                                ' on-threshold control holds at this moment.
                                ATRL_ON_VAL = CInt(ATRL2_PS0_VAL * nudLoopAAtrlOnThreshold.Increment)
                                ' These fixed limits replace the dictionary range. The value is
                                ' clamped into 10 to 155 before SetValue, so SetValue never
                                ' receives an out-of-range value.
                                nudLoopAAtrlOnThreshold.Maximum = 155
                                nudLoopAAtrlOnThreshold.Minimum = 10

                                If ATRL_ON_VAL > nudLoopAAtrlOnThreshold.Maximum Then
                                    ATRL_ON_VAL = CInt(nudLoopAAtrlOnThreshold.Maximum)
                                ElseIf ATRL_ON_VAL < nudLoopAAtrlOnThreshold.Minimum Then
                                    ATRL_ON_VAL = CInt(nudLoopAAtrlOnThreshold.Minimum)
                                End If

                                SetValue(nudLoopAAtrlOnThreshold, ATRL_ON_VAL)

                                ' Hysteresis is the gap between the on threshold and the ATRL1
                                ' register scaled by the hysteresis Increment. An on threshold of
                                ' 60 and an ATRL1 product of 50 give 10.
                                ATRL_HYST_VAL = CInt(ATRL_ON_VAL - (ATRL1_PS0_VAL * nudLoopAAtrlHysteresis.Increment))
                                nudLoopAAtrlHysteresis.Minimum = 5
                                ATRL_HYST_MAX_VAL = 0

                                ' The maximum hysteresis is the smaller of 30 and the on threshold
                                ' minus 5. An on threshold of 60 gives 30, and 20 gives 15.
                                ' Because the on value was clamped to at least 10, this maximum
                                ' never falls below the minimum of 5.
                                If (CInt(ATRL_ON_VAL - 5) > 30) Then
                                    ATRL_HYST_MAX_VAL = 30
                                Else
                                    ATRL_HYST_MAX_VAL = CInt(ATRL_ON_VAL - 5)
                                End If

                                nudLoopAAtrlHysteresis.Maximum = ATRL_HYST_MAX_VAL

                                ' The value is clamped into the new range, so an on threshold of
                                ' 10 pins the hysteresis to 5.
                                If ATRL_HYST_VAL > nudLoopAAtrlHysteresis.Maximum Then
                                    ATRL_HYST_VAL = CInt(nudLoopAAtrlHysteresis.Maximum)
                                ElseIf ATRL_HYST_VAL < nudLoopAAtrlHysteresis.Minimum Then
                                    ATRL_HYST_VAL = CInt(nudLoopAAtrlHysteresis.Minimum)
                                End If

                                ' Both controls are written in this one pass, whichever of the two
                                ' triggered it.
                                SetValue(nudLoopAAtrlHysteresis, ATRL_HYST_VAL)


                            ' The loop B Ki delta follows the loop A rule, with the LP1
                            ' single-phase Ki index as its steady state.
                            Case nudLoopBAtrlKiDelta.Name
                                updControl.Minimum = -14
                                updControl.Maximum = 0
                                SetValue(updControl, (-GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name))) * ControlDictionary(controlItem.Name).Delta)
                                txtLoopBAtrKiSteadyState.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_KI_INDEX_1PH).ToString()
                                txtLoopBAtrKiActual.Text = (CInt(txtLoopBAtrKiSteadyState.Text) + updControl.Value).ToString()


                            Case nudLoopBAtrKpDelta.Name
                                ' Action_34_1B runs after the loop B Kp delta has loaded, as for
                                ' loop A.
                                SetValue(updControl, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name)) * ControlDictionary(controlItem.Name).Delta)
                                Action_34_1B()


                            ' Same coupled on-threshold and hysteresis calculation as loop A, read
                            ' from the LP1 ATRL registers.
                            Case nudLoopBAtrlOnThreshold.Name, nudLoopBAtrlHysteresis.Name
                                Dim ATRL2_PS0_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRL2_PS01_THR)
                                Dim ATRL1_PS0_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRL1_PS01_THR)
                                Dim ATRL_ON_VAL As Integer
                                Dim ATRL_HYST_VAL As Integer
                                Dim ATRL_HYST_MAX_VAL As Integer

                                ATRL_ON_VAL = CInt(ATRL2_PS0_VAL * nudLoopBAtrlOnThreshold.Increment)
                                nudLoopBAtrlOnThreshold.Maximum = 155
                                nudLoopBAtrlOnThreshold.Minimum = 10

                                If ATRL_ON_VAL > nudLoopBAtrlOnThreshold.Maximum Then
                                    ATRL_ON_VAL = CInt(nudLoopBAtrlOnThreshold.Maximum)
                                ElseIf ATRL_ON_VAL < nudLoopBAtrlOnThreshold.Minimum Then
                                    ATRL_ON_VAL = CInt(nudLoopBAtrlOnThreshold.Minimum)
                                End If

                                SetValue(nudLoopBAtrlOnThreshold, ATRL_ON_VAL)

                                ATRL_HYST_VAL = CInt(ATRL_ON_VAL - (ATRL1_PS0_VAL * nudLoopBAtrlHysteresis.Increment))
                                nudLoopBAtrlHysteresis.Minimum = 5
                                ATRL_HYST_MAX_VAL = 0

                                If (CInt(ATRL_ON_VAL - 5) > 30) Then
                                    ATRL_HYST_MAX_VAL = 30
                                Else
                                    ATRL_HYST_MAX_VAL = CInt(ATRL_ON_VAL - 5)
                                End If

                                nudLoopBAtrlHysteresis.Maximum = ATRL_HYST_MAX_VAL

                                If ATRL_HYST_VAL > nudLoopBAtrlHysteresis.Maximum Then
                                    ATRL_HYST_VAL = CInt(nudLoopBAtrlHysteresis.Maximum)
                                ElseIf ATRL_HYST_VAL < nudLoopBAtrlHysteresis.Minimum Then
                                    ATRL_HYST_VAL = CInt(nudLoopBAtrlHysteresis.Minimum)
                                End If

                                SetValue(nudLoopBAtrlHysteresis, ATRL_HYST_VAL)


                            ' The detector minimum-frequency controls use a fixed range of 1 to
                            ' 207 with step 1, overriding the dictionary, and show the raw
                            ' register.
                            Case nudLoopAFatrDetector1MinFreq.Name
                                updControl.Minimum = 1
                                updControl.Maximum = 207
                                updControl.Increment = 1
                                SetValue(nudLoopAFatrDetector1MinFreq, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name)))
                                ' CalculateDetectorMinFrequency receives the control's Value after
                                ' SetValue, together with text tags that name the loop and the
                                ' detector.
                                CalculateDetectorMinFrequency(CInt(nudLoopAFatrDetector1MinFreq.Value), "LoopA", "Detector1")

                            Case nudLoopAFatrDetector2MinFreq.Name
                                updControl.Minimum = 1
                                updControl.Maximum = 207
                                updControl.Increment = 1
                                SetValue(nudLoopAFatrDetector2MinFreq, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name)))
                                CalculateDetectorMinFrequency(CInt(nudLoopAFatrDetector2MinFreq.Value), "LoopA", "Detector2")

                            ' FATR deltas are shown as the negative of the register times Delta.
                            ' The actual value adds the delta to the number already in the
                            ' steady-state box, which must parse with CInt; non-numeric or empty
                            ' text throws, and the outer Catch reports it.
                            Case nudLoopAFatrKpDelta.Name
                                SetValue(nudLoopAFatrKpDelta, (-GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name))) * ControlDictionary(controlItem.Name).Delta)
                                Dim kpNams2Val As Integer = CInt(txtLoopAFatrKpSteadyState.Text) + nudLoopAFatrKpDelta.Value
                                ' The Integer result reaches Text through implicit conversion.
                                txtLoopAFatrKpActual.Text = kpNams2Val
                                ' CheckKxActual tests the actual value against its bounds. A
                                ' steady state of 40 and a delta of -5 give 35, which lies within
                                ' 1 to 55.
                                CheckKxActual(nudLoopAFatrKpDelta, kpNams2Val, 1, 55)

                            Case nudLoopAFatrKdDelta.Name
                                SetValue(nudLoopAFatrKdDelta, (-GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name))) * ControlDictionary(controlItem.Name).Delta)
                                Dim kdNams2Val As Integer = CInt(txtLoopAFatrKdSteadyState.Text) + nudLoopAFatrKdDelta.Value
                                txtLoopAFatrKdActual.Text = kdNams2Val
                                ' Kd uses a wider upper bound of 119. Kp, Kfp1 and Kfp2 use 55.
                                CheckKxActual(nudLoopAFatrKdDelta, kdNams2Val, 1, 119)

                            Case nudLoopAFatrKfp1Delta.Name
                                SetValue(nudLoopAFatrKfp1Delta, (-GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name))) * ControlDictionary(controlItem.Name).Delta)
                                Dim kfp1Nams2Val As Integer = CInt(txtLoopAFatrKfp1SteadyState.Text) + nudLoopAFatrKfp1Delta.Value
                                txtLoopAFatrKfp1Actual.Text = kfp1Nams2Val
                                CheckKxActual(nudLoopAFatrKfp1Delta, kfp1Nams2Val, 1, 55)

                            Case nudLoopAFatrKfp2Delta.Name
                                SetValue(nudLoopAFatrKfp2Delta, (-GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name))) * ControlDictionary(controlItem.Name).Delta)
                                Dim kfp2Nams2Val As Integer = CInt(txtLoopAFatrKfp2SteadyState.Text) + nudLoopAFatrKfp2Delta.Value
                                txtLoopAFatrKfp2Actual.Text = kfp2Nams2Val
                                CheckKxActual(nudLoopAFatrKfp2Delta, kfp2Nams2Val, 1, 55)


                            ' Loop B detectors use the same fixed range and calculation as loop A.
                            Case nudLoopBFatrDetector1MinFreq.Name
                                updControl.Minimum = 1
                                updControl.Maximum = 207
                                updControl.Increment = 1
                                SetValue(nudLoopBFatrDetector1MinFreq, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name)))
                                CalculateDetectorMinFrequency(CInt(nudLoopBFatrDetector1MinFreq.Value), "LoopB", "Detector1")

                            Case nudLoopBFatrDetector2MinFreq.Name
                                updControl.Minimum = 1
                                updControl.Maximum = 207
                                updControl.Increment = 1
                                SetValue(nudLoopBFatrDetector2MinFreq, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name)))
                                CalculateDetectorMinFrequency(CInt(nudLoopBFatrDetector2MinFreq.Value), "LoopB", "Detector2")

                            ' Loop B FATR deltas mirror loop A, with the same negation and bounds.
                            Case nudLoopBFatrKpDelta.Name
                                SetValue(nudLoopBFatrKpDelta, (-GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name))) * ControlDictionary(controlItem.Name).Delta)
                                Dim kpNams2Val As Integer = CInt(txtLoopBFatrKpSteadyState.Text) + nudLoopBFatrKpDelta.Value
                                txtLoopBFatrKpActual.Text = kpNams2Val
                                CheckKxActual(nudLoopBFatrKpDelta, kpNams2Val, 1, 55)

                            Case nudLoopBFatrKdDelta.Name
                                SetValue(nudLoopBFatrKdDelta, (-GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name))) * ControlDictionary(controlItem.Name).Delta)
                                Dim kdNams2Val As Integer = CInt(txtLoopBFatrKdSteadyState.Text) + nudLoopBFatrKdDelta.Value
                                txtLoopBFatrKdActual.Text = kdNams2Val
                                CheckKxActual(nudLoopBFatrKdDelta, kdNams2Val, 1, 119)

                            Case nudLoopBFatrKfp1Delta.Name
                                SetValue(nudLoopBFatrKfp1Delta, (-GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name))) * ControlDictionary(controlItem.Name).Delta)
                                Dim kfp1Nams2Val As Integer = CInt(txtLoopBFatrKfp1SteadyState.Text) + nudLoopBFatrKfp1Delta.Value
                                txtLoopBFatrKfp1Actual.Text = kfp1Nams2Val
                                CheckKxActual(nudLoopBFatrKfp1Delta, kfp1Nams2Val, 1, 55)

                            Case nudLoopBFatrKfp2Delta.Name
                                SetValue(nudLoopBFatrKfp2Delta, (-GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name))) * ControlDictionary(controlItem.Name).Delta)
                                Dim kfp2Nams2Val As Integer = CInt(txtLoopBFatrKfp2SteadyState.Text) + nudLoopBFatrKfp2Delta.Value
                                txtLoopBFatrKfp2Actual.Text = kfp2Nams2Val
                                CheckKxActual(nudLoopBFatrKfp2Delta, kfp2Nams2Val, 1, 55)


                            Case nudLoopANonLinearPositiveVerror.Name
                                ' Positive Verror is the register times Delta without a sign
                                ' change. Negative Verror below is negated, so each threshold
                                ' shows its own sign.
                                SetValue(nudLoopANonLinearPositiveVerror, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name)) * ControlDictionary(controlItem.Name).Delta)


                            Case nudLoopANlPosVerrKiDelta.Name
                                SetValue(nudLoopANlPosVerrKiDelta, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name)) * ControlDictionary(controlItem.Name).Delta)
                                ' These Ki deltas are not negated, unlike the ATRL and FATR
                                ' deltas. The actual Ki is the steady-state text plus the delta,
                                ' so that box must hold an integer.
                                txtLoopANonLinearPositiveVerrorKiActual.Text = (CInt(txtLoopANonLinearPositiveVerrorKiSteadyState.Text) + nudLoopANlPosVerrKiDelta.Value).ToString()

                            Case nudLoopANonLinearNegativeVerror.Name
                                ' The negative Verror threshold is the negated register times
                                ' Delta. A register of 4 with Delta 2 shows -8.
                                SetValue(nudLoopANonLinearNegativeVerror, (-GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name))) * ControlDictionary(controlItem.Name).Delta)


                            Case nudLoopANlNegVerrKiDelta.Name
                                SetValue(nudLoopANlNegVerrKiDelta, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name)) * ControlDictionary(controlItem.Name).Delta)
                                txtLoopANonLinearNegativeVerrorKiActual.Text = (CInt(txtLoopANonLinearNegativeVerrorKiSteadyState.Text) + nudLoopANlNegVerrKiDelta.Value).ToString()


                            ' Loop B non-linear Verror thresholds and Ki deltas follow the loop A
                            ' rules.
                            Case nudLoopBNonLinearPositiveVerror.Name
                                SetValue(nudLoopBNonLinearPositiveVerror, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name)) * ControlDictionary(controlItem.Name).Delta)


                            Case nudLoopBNlPosVerrKiDelta.Name
                                SetValue(nudLoopBNlPosVerrKiDelta, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name)) * ControlDictionary(controlItem.Name).Delta)
                                txtLoopBNonLinearPositiveVerrorKiActual.Text = (CInt(txtLoopBNonLinearPositiveVerrorKiSteadyState.Text) + nudLoopBNlPosVerrKiDelta.Value).ToString()

                            Case nudLoopBNonLinearNegativeVerror.Name
                                SetValue(nudLoopBNonLinearNegativeVerror, (-GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name))) * ControlDictionary(controlItem.Name).Delta)


                            Case nudLoopBNlNegVerrKiDelta.Name
                                SetValue(nudLoopBNlNegVerrKiDelta, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name)) * ControlDictionary(controlItem.Name).Delta)
                                txtLoopBNonLinearNegativeVerrorKiActual.Text = (CInt(txtLoopBNonLinearNegativeVerrorKiSteadyState.Text) + nudLoopBNlNegVerrKiDelta.Value).ToString()


                            ' This control gets the same signed or unsigned scaling as Case Else.
                            Case nudLoopADvidOvershootCurrentGain.Name
                                If ControlDictionary(controlItem.Name).Signed Then
                                    ' A signed field passes the raw value and the field Length
                                    ' through UInt2Int before scaling. The shown value is that
                                    ' result times Delta plus Offset; Delta 0.5, Offset 1 and a
                                    ' value of 4 show 3.
                                    SetValue(updControl, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name)), ControlDictionary(controlItem.Name).Length) * ControlDictionary(controlItem.Name).Delta + ControlDictionary(controlItem.Name).Offset)
                                Else
                                    SetValue(updControl, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name)) * ControlDictionary(controlItem.Name).Delta + ControlDictionary(controlItem.Name).Offset)
                                End If


                            ' The general rule for every other up-down control.
                            Case Else
                                If ControlDictionary(controlItem.Name).Signed Then
                                    SetValue(updControl, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name)), ControlDictionary(controlItem.Name).Length) * ControlDictionary(controlItem.Name).Delta + ControlDictionary(controlItem.Name).Offset)
                                Else
                                    ' An unsigned field scales the raw register directly.
                                    SetValue(updControl, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name)) * ControlDictionary(controlItem.Name).Delta + ControlDictionary(controlItem.Name).Offset)
                                End If


                        End Select

                    End With

                ' Setting SelectedIndex from code raises SelectedIndexChanged when the index
                ' changes, so the combo handlers can run during a refresh.
                Case GetType(System.Windows.Forms.ComboBox)

                    Dim cboControl As System.Windows.Forms.ComboBox = DirectCast(controlItem, System.Windows.Forms.ComboBox)

                    Select Case controlItem.Name

                        ' The phase-count combo is not loaded from a register; refreshing it runs
                        ' Action_34_1A.
                        Case cboLoopAAtrPhaseCount.Name
                            Action_34_1A()

                        Case cboLoopAAtrh1Control.Name
                            ' The enable state is the second character of the Int2Bin text of
                            ' LP0_ATRH_EN at the field's Length. VB converts this String when
                            ' comparing it with the numbers below.
                            Dim ATRH1_EN_VAL As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRH_EN), SierraB.LP0_ATRH_EN.Length).Substring(1, 1)
                            Dim ATRH_GAIN_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRH1_GAIN)

                            ' Enable 0 selects item 0 whatever the gain holds. With enable 1, a
                            ' gain of 0 to 3 selects items 1 to 4.
                            If ATRH1_EN_VAL = 0 Then
                                cboLoopAAtrh1Control.SelectedIndex = 0
                            ElseIf ATRH1_EN_VAL = 1 And ATRH_GAIN_VAL = 0 Then
                                cboLoopAAtrh1Control.SelectedIndex = 1
                            ElseIf ATRH1_EN_VAL = 1 And ATRH_GAIN_VAL = 1 Then
                                cboLoopAAtrh1Control.SelectedIndex = 2
                            ElseIf ATRH1_EN_VAL = 1 And ATRH_GAIN_VAL = 2 Then
                                cboLoopAAtrh1Control.SelectedIndex = 3
                            ElseIf ATRH1_EN_VAL = 1 And ATRH_GAIN_VAL = 3 Then
                                cboLoopAAtrh1Control.SelectedIndex = 4
                            Else
                                ' Any other combination, such as a gain of 4, clears the selection
                                ' and flags an error.
                                cboLoopAAtrh1Control.SelectedIndex = -1
                                SetError(cboLoopAAtrh1Control, "Select a valid item")
                            End If

                        Case cboLoopAAtrh2Control.Name
                            Dim ATRH2_EN_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRH_EN)
                            ' The item index is the whole ATRH_EN value integer-divided by 2.
                            ' Values 0 and 1 select item 0; 2 and 3 select item 1.
                            cboLoopAAtrh2Control.SelectedIndex = ATRH2_EN_VAL \ 2

                        Case cboLoopAAtrlControlMethod.Name
                            Dim ATRLX_EN_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRL_EN)
                            Dim ATRLZ_EN_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ATRLZ_EN)

                            ' Both enables at 1 give item 0 and are the only case that enables the
                            ' min/max panel and the default Hi-Z button. An ATRL_EN of 0 gives
                            ' item 1 whatever ATRLZ_EN holds, and ATRL_EN 1 with ATRLZ_EN 0 gives
                            ' item 2.
                            If ATRLX_EN_VAL = 1 And ATRLZ_EN_VAL = 1 Then
                                cboLoopAAtrlControlMethod.SelectedIndex = 0
                                pnlLoopAAtrlMinMax.Enabled = True
                                btnLoopAAtrlDefaultHiZSetting.Enabled = True
                                ' The max-on-time handler is called directly, with the min on-time
                                ' combo as sender and no event arguments, so it reruns after the
                                ' enable state is set.
                                cboLoopAAtrlMaxOnTime_SelectedIndexChanged(cboLoopAAtrlMinTonTime, Nothing)
                            ElseIf ATRLX_EN_VAL = 0 Then
                                cboLoopAAtrlControlMethod.SelectedIndex = 1
                                pnlLoopAAtrlMinMax.Enabled = False
                                btnLoopAAtrlDefaultHiZSetting.Enabled = False
                                cboLoopAAtrlMaxOnTime_SelectedIndexChanged(cboLoopAAtrlMinTonTime, Nothing)
                            ElseIf ATRLX_EN_VAL = 1 And ATRLZ_EN_VAL = 0 Then
                                cboLoopAAtrlControlMethod.SelectedIndex = 2
                                pnlLoopAAtrlMinMax.Enabled = False
                                btnLoopAAtrlDefaultHiZSetting.Enabled = False
                                cboLoopAAtrlMaxOnTime_SelectedIndexChanged(cboLoopAAtrlMinTonTime, Nothing)
                            Else
                                cboLoopAAtrlControlMethod.SelectedIndex = -1
                                ' Values outside the known pairs clear the selection, flag an
                                ' error and disable the dependent panel and button.
                                SetError(cboLoopAAtrlControlMethod, "Select a valid item")
                                pnlLoopAAtrlMinMax.Enabled = False
                                btnLoopAAtrlDefaultHiZSetting.Enabled = False
                            End If


                        Case cboLoopAAtrlMinTonTime.Name
                            With ControlDictionary(cboControl.Name)
                                Try
                                    ' The raw register is used as the item index. An index outside
                                    ' the list makes the setter throw.
                                    cboControl.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ControlDictionary(controlItem.Name))
                                    ' After a valid load, the control-method handler is called to
                                    ' reapply the state that depends on it.
                                    cboLoopAAtrlControlMethod_SelectedIndexChanged(cboLoopAAtrlControlMethod, Nothing)
                                Catch exAtrlMinTonTimeIndex As Exception
                                    ' The inner Catch turns a bad index into no selection and an
                                    ' inline error instead of a message box.
                                    cboControl.SelectedIndex = -1
                                    SetError(cboControl, "Select a valid item")
                                End Try
                            End With


                        Case cboLoopAFatrPhaseCount.Name
                            ' The FATR phase-count combo runs Action_37_4A rather than loading a
                            ' register.
                            Action_37_4A()


                        Case cboLoopALoadline.Name
                            Dim KLOW_AVP_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_KLOW_AVP)
                            Dim KMID_AVP_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_KMID_AVP)

                            ' The loadline is chosen from the pair of AVP registers. KLOW 0 with
                            ' KMID 16 is the band-pass item and enables the F2 control; KLOW 16
                            ' with KMID 0 is the low-pass item and disables it.
                            If KLOW_AVP_VAL = 0 And KMID_AVP_VAL = 16 Then
                                cboLoopALoadline.SelectedIndex = 0
                                picLoopAFilter.Image = My.Resources.LoadlineBandPass
                                nudLoopAKpAvpF2.Enabled = True
                            ElseIf KLOW_AVP_VAL = 16 And KMID_AVP_VAL = 0 Then
                                cboLoopALoadline.SelectedIndex = 1
                                picLoopAFilter.Image = My.Resources.LoadlineLowPass
                                nudLoopAKpAvpF2.Enabled = False
                            Else
                                ' Any other pair removes the picture and flags an error. The F2
                                ' control keeps whatever enabled state it had.
                                picLoopAFilter.Image = Nothing
                                cboLoopALoadline.SelectedIndex = -1
                                SetError(cboControl, "Select a valid item")
                            End If

                        Case cboLoopBAtrPhaseCount.Name
                            ' Refreshing the loop B ATR phase-count combo runs Action_34_1B.
                            Action_34_1B()


                        Case cboLoopBAtrh1Control.Name
                            ' Same enable and gain mapping as loop A, read from the LP1 registers.
                            Dim ATRH1_EN_VAL As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRH_EN), SierraB.LP1_ATRH_EN.Length).Substring(1, 1)
                            Dim ATRH_GAIN_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRH1_GAIN)

                            If ATRH1_EN_VAL = 0 Then
                                cboLoopBAtrh1Control.SelectedIndex = 0
                            ElseIf ATRH1_EN_VAL = 1 And ATRH_GAIN_VAL = 0 Then
                                cboLoopBAtrh1Control.SelectedIndex = 1
                            ElseIf ATRH1_EN_VAL = 1 And ATRH_GAIN_VAL = 1 Then
                                cboLoopBAtrh1Control.SelectedIndex = 2
                            ElseIf ATRH1_EN_VAL = 1 And ATRH_GAIN_VAL = 2 Then
                                cboLoopBAtrh1Control.SelectedIndex = 3
                            ElseIf ATRH1_EN_VAL = 1 And ATRH_GAIN_VAL = 3 Then
                                cboLoopBAtrh1Control.SelectedIndex = 4
                            Else
                                cboLoopBAtrh1Control.SelectedIndex = -1
                                SetError(cboLoopBAtrh1Control, "Select a valid item")
                            End If

                        Case cboLoopBAtrh2Control.Name
                            Dim ATRH2_EN_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRH_EN)
                            ' Same divide-by-two mapping as loop A, applied to LP1_ATRH_EN.
                            cboLoopBAtrh2Control.SelectedIndex = ATRH2_EN_VAL \ 2

                        Case cboLoopBAtrlControlMethod.Name
                            Dim ATRLX_EN_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRL_EN)
                            Dim ATRLZ_EN_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ATRLZ_EN)

                            ' Same method mapping as loop A, read from the LP1 registers. This
                            ' branch sets the panel and button state but does not call the on-time
                            ' handler.
                            If ATRLX_EN_VAL = 1 And ATRLZ_EN_VAL = 1 Then
                                cboLoopBAtrlControlMethod.SelectedIndex = 0
                                pnlLoopBAtrlMinMax.Enabled = True
                                btnLoopBAtrlDefaultHiZSetting.Enabled = True
                            ElseIf ATRLX_EN_VAL = 0 Then
                                cboLoopBAtrlControlMethod.SelectedIndex = 1
                                pnlLoopBAtrlMinMax.Enabled = False
                                btnLoopBAtrlDefaultHiZSetting.Enabled = False
                            ElseIf ATRLX_EN_VAL = 1 And ATRLZ_EN_VAL = 0 Then
                                cboLoopBAtrlControlMethod.SelectedIndex = 2
                                pnlLoopBAtrlMinMax.Enabled = False
                                btnLoopBAtrlDefaultHiZSetting.Enabled = False
                            Else
                                cboLoopBAtrlControlMethod.SelectedIndex = -1
                                SetError(cboLoopBAtrlControlMethod, "Select a valid item")
                                pnlLoopBAtrlMinMax.Enabled = False
                                btnLoopBAtrlDefaultHiZSetting.Enabled = False
                            End If


                        Case cboLoopBFatrPhaseCount.Name
                            ' The loop B FATR phase-count combo runs Action_37_4B.
                            Action_37_4B()


                        Case cboLoopBLoadline.Name
                            Dim KLOW_AVP_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_KLOW_AVP)
                            Dim KMID_AVP_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_KMID_AVP)

                            ' Same loadline pairs as loop A, read from the LP1 AVP registers. They
                            ' set the loop B picture and the enabled state of its F2 control.
                            If KLOW_AVP_VAL = 0 And KMID_AVP_VAL = 16 Then
                                cboLoopBLoadline.SelectedIndex = 0
                                picLoopBFilter.Image = My.Resources.LoadlineBandPass
                                nudLoopBKpAvpF2.Enabled = True
                            ElseIf KLOW_AVP_VAL = 16 And KMID_AVP_VAL = 0 Then
                                cboLoopBLoadline.SelectedIndex = 1
                                picLoopBFilter.Image = My.Resources.LoadlineLowPass
                                nudLoopBKpAvpF2.Enabled = False
                            Else
                                picLoopBFilter.Image = Nothing
                                cboLoopBLoadline.SelectedIndex = -1
                                SetError(cboControl, "Select a valid item")
                            End If

                        Case Else
                            If Not (controlItem.Name = cboLoopAFatrPhaseCount.Name) And Not (controlItem.Name = cboLoopBFatrPhaseCount.Name) Then
                                With ControlDictionary(cboControl.Name)
                                    Try
                                        ' Any other combo takes its raw register value as the item
                                        ' index.
                                        cboControl.SelectedIndex = GetRegisterValue(SelectedGroupIndex, _
                                                                                    SelectedDeviceIndex, _
                                                                                    ControlDictionary(controlItem.Name))
                                    Catch comboEx As Exception
                                        ' An out-of-range index leaves no selection and shows an
                                        ' inline error, as for the min on-time combo.
                                        cboControl.SelectedIndex = -1
                                        SetError(cboControl, "Select a valid item")
                                    End Try
                                End With
                            End If
                    End Select


                ' Text boxes are mostly read-only displays. The frequency boxes listed first are
                ' filled by the up-down cases above, so nothing is read for them here.
                Case GetType(System.Windows.Forms.TextBox)

                    Select Case controlItem.Name

                        Case txtLoopAF1.Name, txtLoopAF2.Name, txtLoopBF1.Name, txtLoopBF2.Name,
                            txtLoopAAtrKiSteadyState.Name
                            'Do Nothing

                        Case txtLoopADvidSRFast.Name
                            ' The fast slew rate is shown as the raw register.
                            txtLoopADvidSRFast.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_DVID_SR_FAST).ToString()

                        Case txtLoopADvidSRSlow.Name
                            Dim DVID_SR_FAST_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_SR_SLOW_SEL_OTP)
                            ' The divisor is 2^(select + 1), where select is LP0_SR_SLOW_SEL_OTP.
                            ' A select of 1 gives a ratio of 4.
                            Dim DVID_SR_FAST_RATIO As Integer = CInt(2 ^ (DVID_SR_FAST_VAL + 1))
                            ' The / operator gives a fractional result even from integers. A fast
                            ' value of 30 with a ratio of 4 shows "7.50".
                            Dim DVID_SR_BOOST_VAL As Single = CInt(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_DVID_SR_FAST)) / CInt(DVID_SR_FAST_RATIO)
                            txtLoopADvidSRSlow.Text = Format(DVID_SR_BOOST_VAL, "0.00")

                        Case txtLoopAAtrKiSteadyState.Name
                            'Do Nothing

                        Case txtLoopBDvidSRFast.Name
                            txtLoopBDvidSRFast.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_DVID_SR_FAST).ToString()

                        Case txtLoopBDvidSRSlow.Name
                            Dim DVID_SR_FAST_VAL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_SR_SLOW_SEL_OTP)
                            ' Loop B divides the LP1 fast register by 2^(select + 1) in the same
                            ' way.
                            Dim DVID_SR_FAST_RATIO As Integer = CInt(2 ^ (DVID_SR_FAST_VAL + 1))
                            Dim DVID_SR_BOOST_VAL As Single = CInt(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_DVID_SR_FAST)) / CInt(DVID_SR_FAST_RATIO)
                            txtLoopBDvidSRSlow.Text = Format(DVID_SR_BOOST_VAL, "0.00")

                        Case txtLoopBDvidDecayPowerState.Name
                            ' A zero decay-exit register means the state before decay is kept; any
                            ' other value is shown as PS2.
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.DECAY_EXIT_PS) = 0 Then
                                txtLoopBDvidDecayPowerState.Text = "Same as Before Decay"
                            Else
                                txtLoopBDvidDecayPowerState.Text = "PS2"
                            End If

                        Case txtLoopBAtrKiSteadyState.Name
                    End Select


                ' Overshoot track bars are not loaded from a register here.
                Case GetType(System.Windows.Forms.TrackBar)

                    Select Case controlItem.Name

                        Case trkLoopADvidOvershoot.Name
                            ' Action_35_2A or Action_35_2B is run for each overshoot track bar,
                            ' once per refresh.
                            Action_35_2A()

                        Case trkLoopBDvidOvershoot.Name
                            Action_35_2B()

                    End Select


                ' Buttons match this case and are left unchanged.
                Case GetType(System.Windows.Forms.Button)

            End Select
        Catch ex As Exception
            ' The full exception text, including the stack trace, is shown. Only this control's
            ' refresh stops; the caller's loop carries on.
            MsgBox(ex.ToString)
        End Try

        ' This runs at the end of every call, recursive calls and caught exceptions included, so
        ' the write button ends a refresh with this caption.
        btnWrite.Text = "Write to device"

    End Sub


#End Region

End Class
