' Loads the current device register values into every control of the non-linear control form and
' fills in the read-only figures derived from them. RefreshForm is called with a control and walks
' down through tab pages, group boxes and panels, calling itself for each child. Leaf controls are
' matched by name. A control that is driven by one register is looked up in ControlDictionary to
' get its RegisterClass. A control that combines several registers reads named Sequoia registers
' directly. Every read goes through GetRegisterValue with the shared SelectedGroupIndex and
' SelectedDeviceIndex, so both must point at the intended device before the walk starts.
Partial Public Class SequoiaNonLinearControl
    Inherits Form

    ''' <summary>
    ''' Takes one control and either recurses into its children or loads that control's value from
    ''' the registers. Nothing in the method reassigns the ByRef argument. Each call, including each
    ''' nested call, ends by resetting the write button caption.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        ' Every recursive call has its own Try. An exception on one leaf control is shown in a
        ' message box, and the parent's loop then goes on to the next sibling instead of stopping
        ' the whole refresh.
        Try

            'Registry refresh values for Sequoia NonLinear Control
            Dim regItem As RegisterClass
            Dim comboBoxItem As ComboBox
            Dim numericUpDownItem As NumericUpDown
            ' Holds the exponent part (value \ 8) of the F1/F2 gain encoding used by the KpAvp
            ' cases.
            Dim tmpValue As Integer
            ' Holds the mantissa part (value Mod 8) of the same encoding.
            Dim tmpMult As Integer


            'Recursive routine that refreshes all sub controls of containers
            Select Case controlItem.GetType
                ' Matching is on the exact runtime type, because Type values are compared for
                ' equality. A control whose class derives from Panel, GroupBox, TextBox and so on
                ' does not match these cases and falls through to Case Else, so it is neither
                ' recursed into nor refreshed.
                Case (GetType(TabControl))
                    Dim tabControlItem As TabControl = CType(controlItem, TabControl)
                    ' Only the controls placed directly on each TabPage are visited here. Deeper
                    ' nesting is reached through the recursive call.
                    For Each tabControlItemItem As TabPage In tabControlItem.TabPages
                        For Each tabControlSubItem As Control In tabControlItemItem.Controls
                            RefreshForm(tabControlSubItem)
                        Next
                    Next
                Case (GetType(GroupBox))
                    Dim groupBoxItem As GroupBox = CType(controlItem, GroupBox)
                    For Each groupBoxSubItem As Control In groupBoxItem.Controls
                        RefreshForm(groupBoxSubItem)
                    Next

                Case (GetType(Panel))
                    Dim panelItem As Panel = CType(controlItem, Panel)
                    For Each panelSubItem As Control In panelItem.Controls
                        RefreshForm(panelSubItem)
                    Next
                Case (GetType(CheckBox))
                    Select Case controlItem.Name
                        ' These two advanced-settings check boxes have empty cases, so their
                        ' Checked state is left as the user set it and is never overwritten from
                        ' the registers.
                        Case chkLoopADvidAdvancedSettings.Name
                        Case chkLoopBDvidAdvancedSettings.Name

                        Case Else
                            ' A check box whose name has no entry in ControlDictionary keeps its
                            ' current state.
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                regItem = ControlDictionary.Item(controlItem.Name)
                                CType(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem))
                            End If
                    End Select

                Case (GetType(NumericUpDown))
                    ' A NumericUpDown that is not in ControlDictionary is skipped entirely,
                    ' including the range setup below.
                    If ControlDictionary.ContainsKey(controlItem.Name) Then

                        regItem = ControlDictionary.Item(controlItem.Name)
                        numericUpDownItem = CType(controlItem, NumericUpDown)

                        'Refresh sets max, min, and increment on form.  This will move with register bits
                        numericUpDownItem.Minimum = regItem.Min
                        numericUpDownItem.Maximum = regItem.Max
                        numericUpDownItem.Increment = regItem.Delta

                        ' The range just copied from the register is only a default. Several cases
                        ' below set Minimum, Maximum or Increment again before loading the value,
                        ' and those later settings win.
                        Select Case controlItem.Name
                            ' The gain register value is shown as-is, and the derived F1 figure is
                            ' computed from it. Values 0 to 7 give a factor equal to the value.
                            ' From 8 upward, the factor is (8 + value Mod 8) * 2^(value \ 8 - 1),
                            ' so 8 gives 8, 15 gives 15, 16 gives 16 and 17 gives 18.
                            Case nudLoopAKpAvp.Name
                                SetValue(numericUpDownItem, CType(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem), Single))
                                ' Example: a value of 21 splits into tmpMult = 5 and tmpValue = 2.
                                ' The factor is therefore (8 + 5) * 2^1 = 26.
                                tmpMult = nudLoopAKpAvp.Value Mod 8
                                tmpValue = CType(nudLoopAKpAvp.Value \ 8, Int64)
                                ' For a value of 5, the result is 0.19073486328125 * 5 / (6.28 *
                                ' (1 - 5 * 2^-18)), about 0.15186, which displays as "0.152". For
                                ' a value of 21, the factor is 26 and the result is about 0.7897,
                                ' which displays as "0.790".
                                If nudLoopAKpAvp.Value < 8 Then
                                    txtLoopAF1.Text = Format((0.19073486328125 * tmpMult / (6.28 * (1 - (2 ^ (-18) * tmpMult)))), "0.000")
                                Else
                                    txtLoopAF1.Text = Format(((0.19073486328125 * (8 + tmpMult) * 2 ^ (tmpValue - 1)) / (6.28 * (1 - 2 ^ (-18) * (8 + tmpMult) * (2 ^ (tmpValue - 1))))), "0.000")
                                End If
                            ' Same encoding and formula as the F1 case, applied to the second gain
                            ' control. The result goes to the F2 text box.
                            Case nudLoopAKpAvpF2.Name
                                SetValue(numericUpDownItem, CType(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem), Single))
                                tmpMult = nudLoopAKpAvpF2.Value Mod 8
                                tmpValue = CType(nudLoopAKpAvpF2.Value \ 8, Int64)
                                If nudLoopAKpAvpF2.Value < 8 Then
                                    txtLoopAF2.Text = Format((0.19073486328125 * tmpMult / (6.28 * (1 - (2 ^ (-18) * tmpMult)))), "0.000")
                                Else
                                    txtLoopAF2.Text = Format(((0.19073486328125 * (8 + tmpMult) * 2 ^ (tmpValue - 1)) / (6.28 * (1 - 2 ^ (-18) * (8 + tmpMult) * (2 ^ (tmpValue - 1))))), "0.000")
                                End If
                            ' Loop B copy of the F1 calculation, reading nudLoopBKpAvp and writing
                            ' txtLoopBF1.
                            Case nudLoopBKpAvp.Name
                                SetValue(numericUpDownItem, CType(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem), Single))
                                tmpMult = nudLoopBKpAvp.Value Mod 8
                                tmpValue = CType(nudLoopBKpAvp.Value \ 8, Int64)
                                If nudLoopBKpAvp.Value < 8 Then
                                    txtLoopBF1.Text = Format((0.19073486328125 * tmpMult / (6.28 * (1 - (2 ^ (-18) * tmpMult)))), "0.000")
                                Else
                                    txtLoopBF1.Text = Format(((0.19073486328125 * (8 + tmpMult) * 2 ^ (tmpValue - 1)) / (6.28 * (1 - 2 ^ (-18) * (8 + tmpMult) * (2 ^ (tmpValue - 1))))), "0.000")
                                End If
                            ' Loop B copy of the F2 calculation.
                            Case nudLoopBKpAvpF2.Name
                                SetValue(numericUpDownItem, CType(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem), Single))
                                tmpMult = nudLoopBKpAvpF2.Value Mod 8
                                tmpValue = CType(nudLoopBKpAvpF2.Value \ 8, Int64)
                                If nudLoopBKpAvpF2.Value < 8 Then
                                    txtLoopBF2.Text = Format((0.19073486328125 * tmpMult / (6.28 * (1 - (2 ^ (-18) * tmpMult)))), "0.000")
                                Else
                                    txtLoopBF2.Text = Format(((0.19073486328125 * (8 + tmpMult) * 2 ^ (tmpValue - 1)) / (6.28 * (1 - 2 ^ (-18) * (8 + tmpMult) * (2 ^ (tmpValue - 1))))), "0.000")
                                End If
                            ' All four threshold controls share one display rule: the register
                            ' code multiplied by Delta gives the millivolt figure. The minimum is
                            ' forced to 5 whatever the register definition says.
                            Case nudLoopAAtrh1Threshold.Name, nudLoopAAtrh2Threshold.Name, nudLoopBATRH1Threshold.Name, nudLoopBATRH2Threshold.Name

                                'This user register is a voltage.  To program in mV we user a delta to take the mV and turn it into a register value
                                'Reverse the process for display of data
                                numericUpDownItem.Minimum = 5

                                ' CInt rounds the Decimal product to a whole number. For example,
                                ' a code of 3 with Delta 10 gives 30.
                                Dim currentValue As Integer = CInt(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem) * regItem.Delta)

                                ' A code of 0 would give 0, which is below the forced minimum of
                                ' 5. The control shows 5 and warns that the device still holds the
                                ' lower value until it is written. Any other value clears the
                                ' warning.
                                If currentValue = 0 Then
                                    SetValue(numericUpDownItem, 5)
                                    SetWarning(numericUpDownItem, "Register value is below allowable minimum. Please click Write.")
                                Else
                                    SetValue(numericUpDownItem, currentValue)
                                    SetWarning(numericUpDownItem, "")
                                End If

                            ' Shows the raw boost value. It then compares it with a recommended
                            ' value, which is 5% of the loop A fast slew-rate register, rounded
                            ' up.
                            Case nudLoopADvidSlewRateBoost.Name
                                Dim currentValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem)
                                SetValue(numericUpDownItem, CType(currentValue, Single))

                                'Set the recommendations
                                Dim recommendedValue As Integer = Math.Ceiling(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_DVID_SR_FAST) * 0.05)
                                ' Example: a fast slew rate of 50 gives Ceiling(2.5) = 3, and a
                                ' rate of 40 gives exactly 2. The warning text is cleared only
                                ' when the boost equals that number.
                                If currentValue <> recommendedValue Then
                                    SetWarning(numericUpDownItem, "Recommended value is: " & recommendedValue.ToString)
                                Else
                                    SetWarning(numericUpDownItem, "")
                                End If

                            ' Same check for loop B, using the LP1 fast slew-rate register.
                            Case nudLoopBDvidSlewRateBoost.Name
                                Dim currentValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem)
                                SetValue(numericUpDownItem, CType(currentValue, Single))

                                'Set the recommendations
                                Dim recommendedValue As Integer = Math.Ceiling(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_DVID_SR_FAST) * 0.05)
                                If currentValue <> recommendedValue Then
                                    SetWarning(numericUpDownItem, "Recommended value is: " & recommendedValue.ToString)
                                Else
                                    SetWarning(numericUpDownItem, "")
                                End If

                            ' The register stores the size of a downward Ki step, and the control
                            ' shows it negated within -14 to 0. Example: a code of 3 with Delta 1
                            ' shows -3. With a steady-state index of 10, the actual Ki text
                            ' becomes 7.
                            Case nudLoopAAtrlKiDelta.Name
                                numericUpDownItem.Minimum = -14
                                numericUpDownItem.Maximum = 0
                                SetValue(numericUpDownItem, (-1 * GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem)) * regItem.Delta)
                                txtLoopAAtrKiSteadyState.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_KI_INDEX_1PH).ToString
                                ' The steady-state text box is filled on the line above and read
                                ' straight back, so the sum always uses the current register value
                                ' rather than older text.
                                txtLoopAAtrKiActual.Text = (CInt(txtLoopAAtrKiSteadyState.Text) + numericUpDownItem.Value).ToString
                            Case nudLoopAAtrKpDelta.Name
                                SetValue(numericUpDownItem, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem) * regItem.Delta)
                                ' Called only after the Kp delta value has been loaded, so that
                                ' whatever it computes sees the refreshed value.
                                Action_34_1A()

                            ' Both controls share one case. Whichever of the two is visited
                            ' recomputes and sets both of them, so the pair stays consistent
                            ' whatever order the walk visits them in.
                            Case nudLoopAAtrlOnThreshold.Name, nudLoopAAtrlHysteresis.Name

                                Dim ONThreshold As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRL2_PS01_THR) 'Code Value
                                Dim HysteresisThreshold As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRL1_PS01_THR)  'Code Value
                                Dim DeltaVoltage As Integer

                                'Convert HW ATRL value to 10 mV value
                                DeltaVoltage = CType(ONThreshold * nudLoopAAtrlOnThreshold.Increment, Integer)
                                ' The ON threshold is the register code multiplied by the
                                ' control's own Increment, rounded to an Integer, and then held
                                ' within 10 to 155. For example, a code of 8 with an increment of
                                ' 10 gives 80, and a code of 20 gives 200, which is clamped to
                                ' 155.
                                nudLoopAAtrlOnThreshold.Maximum = 155
                                nudLoopAAtrlOnThreshold.Minimum = 10
                                If DeltaVoltage > nudLoopAAtrlOnThreshold.Maximum Then
                                    DeltaVoltage = nudLoopAAtrlOnThreshold.Maximum
                                ElseIf DeltaVoltage < nudLoopAAtrlOnThreshold.Minimum Then
                                    DeltaVoltage = nudLoopAAtrlOnThreshold.Minimum
                                End If
                                SetValue(nudLoopAAtrlOnThreshold, CType(DeltaVoltage, Single))

                                'Solve for Hyst value
                                Dim DeltaHystVoltage As Integer
                                'Convery HW Bit value into 10 mV
                                'HW Bit to Voltage formula: (HW hysteresis Bit*10mV)   2mV
                                DeltaHystVoltage = DeltaVoltage - (HysteresisThreshold * nudLoopAAtrlHysteresis.Increment)

                                ' The hysteresis figure is the ON value minus the hysteresis code
                                ' multiplied by its Increment. It must be at least 5.
                                nudLoopAAtrlHysteresis.Minimum = 5

                                Dim calclNudLoopAAtrlHysteresisMax As Integer = 0
                                ' The hysteresis maximum is the smaller of 30 and the ON value
                                ' minus 5. An ON value of 80 allows up to 30. An ON value of 20
                                ' allows up to 15. The lowest ON value of 10 allows only 5, so the
                                ' range shrinks to the single value 5.
                                If DeltaVoltage - 5 > 30 Then
                                    calclNudLoopAAtrlHysteresisMax = 30
                                Else
                                    calclNudLoopAAtrlHysteresisMax = DeltaVoltage - 5
                                End If

                                'New hysteresis max  :   nudLoopAAtrlHysteresisMax * Increment(2)
                                nudLoopAAtrlHysteresis.Maximum = calclNudLoopAAtrlHysteresisMax
                                ' Example with both increments at 10: ON 80 and a hysteresis code
                                ' of 6 give 80 - 60 = 20, which lies within 5 to 30 and is kept. A
                                ' code of 1 gives 70, which is clamped to 30.
                                If DeltaHystVoltage > nudLoopAAtrlHysteresis.Maximum Then
                                    DeltaHystVoltage = nudLoopAAtrlHysteresis.Maximum
                                ElseIf DeltaHystVoltage < nudLoopAAtrlHysteresis.Minimum Then
                                    DeltaHystVoltage = nudLoopAAtrlHysteresis.Minimum
                                End If
                                SetValue(nudLoopAAtrlHysteresis, CType(DeltaHystVoltage, Single))

                            ' Loop B copy of the negated Ki delta display, using the LP1
                            ' steady-state Ki index.
                            Case nudLoopBAtrlKiDelta.Name
                                numericUpDownItem.Minimum = -14
                                numericUpDownItem.Maximum = 0
                                SetValue(numericUpDownItem, (-1 * GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem)) * regItem.Delta)
                                txtLoopBAtrKiSteadyState.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_KI_INDEX_1PH).ToString
                                txtLoopBAtrKiActual.Text = (CInt(txtLoopBAtrKiSteadyState.Text) + numericUpDownItem.Value).ToString
                            Case nudLoopBAtrKpDelta.Name
                                SetValue(numericUpDownItem, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem) * regItem.Delta)
                                ' Runs after the loop B Kp delta has been loaded, mirroring the
                                ' loop A case.
                                Action_34_1B()

                            ' Loop B copy of the ON threshold and hysteresis pair, reading the LP1
                            ' ATRL registers and applying the same clamps.
                            Case nudLoopBAtrlOnThreshold.Name, nudLoopBAtrlHysteresis.Name

                                Dim ONThreshold As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRL2_PS01_THR) 'Code Value
                                Dim HysteresisThreshold As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRL1_PS01_THR)  'Code Value
                                Dim DeltaVoltage As Integer

                                'Convert HW ATRL value to 10 mV value
                                DeltaVoltage = CType(ONThreshold * nudLoopBAtrlOnThreshold.Increment, Integer)
                                nudLoopBAtrlOnThreshold.Maximum = 155
                                nudLoopBAtrlOnThreshold.Minimum = 10
                                If DeltaVoltage > nudLoopBAtrlOnThreshold.Maximum Then
                                    DeltaVoltage = nudLoopBAtrlOnThreshold.Maximum
                                ElseIf DeltaVoltage < nudLoopBAtrlOnThreshold.Minimum Then
                                    DeltaVoltage = nudLoopBAtrlOnThreshold.Minimum
                                End If
                                SetValue(nudLoopBAtrlOnThreshold, CType(DeltaVoltage, Single))

                                'Solve for Hyst value
                                Dim DeltaHystVoltage As Integer
                                'Convery HW Bit value into 10 mV
                                'HW Bit to Voltage formula: (HW hysteresis Bit*10mV)   2mV
                                DeltaHystVoltage = DeltaVoltage - (HysteresisThreshold * nudLoopBAtrlHysteresis.Increment)

                                nudLoopBAtrlHysteresis.Minimum = 5

                                Dim calclNudLoopAAtrlHysteresisMax As Integer = 0
                                If DeltaVoltage - 5 > 30 Then
                                    calclNudLoopAAtrlHysteresisMax = 30
                                Else
                                    calclNudLoopAAtrlHysteresisMax = DeltaVoltage - 5
                                End If

                                'New hysteresis max  :   nudLoopAAtrlHysteresisMax * Increment(2)
                                nudLoopBAtrlHysteresis.Maximum = calclNudLoopAAtrlHysteresisMax
                                If DeltaHystVoltage > nudLoopBAtrlHysteresis.Maximum Then
                                    DeltaHystVoltage = nudLoopBAtrlHysteresis.Maximum
                                ElseIf DeltaHystVoltage < nudLoopBAtrlHysteresis.Minimum Then
                                    DeltaHystVoltage = nudLoopBAtrlHysteresis.Minimum
                                End If
                                SetValue(nudLoopBAtrlHysteresis, CType(DeltaHystVoltage, Single))

                            ' The detector minimum-frequency controls use a fixed range of 1 to
                            ' 207 in steps of 1 instead of the register's range. The raw code is
                            ' loaded, and the converted frequency is then computed from the value
                            ' the control actually ended up holding.
                            Case nudLoopAFatrDetector1MinFreq.Name
                                numericUpDownItem.Minimum = 1
                                numericUpDownItem.Maximum = 207
                                numericUpDownItem.Increment = 1
                                SetValue(nudLoopAFatrDetector1MinFreq, CType(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem), Single))
                                CalculateDetectorMinFrequency(nudLoopAFatrDetector1MinFreq.Value, "LoopA", "Detector1")
                            Case nudLoopAFatrDetector2MinFreq.Name
                                numericUpDownItem.Minimum = 1
                                numericUpDownItem.Maximum = 207
                                numericUpDownItem.Increment = 1
                                SetValue(nudLoopAFatrDetector2MinFreq, CType(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem), Single))
                                CalculateDetectorMinFrequency(nudLoopAFatrDetector2MinFreq.Value, "LoopA", "Detector2")

                            ' These delta registers are shown negated. A code of 4 with Delta 1
                            ' appears as -4.
                            Case nudLoopAFatrKpDelta.Name
                                SetValue(nudLoopAFatrKpDelta, (-1 * GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem)) * regItem.Delta)
                                ' This reads the steady-state text box as it currently stands, and
                                ' this method never fills that box. If the text is empty or not a
                                ' whole number, CInt throws and the outer Catch reports it.
                                Dim calc As Integer = CInt(txtLoopAFatrKpSteadyState.Text) + nudLoopAFatrKpDelta.Value
                                txtLoopAFatrKpActual.Text = calc
                                ' The resulting actual value is checked against an allowed range
                                ' of 1 to 55.
                                CheckKxActual(nudLoopAFatrKpDelta, calc, 1, 55)
                            Case nudLoopAFatrKdDelta.Name
                                SetValue(nudLoopAFatrKdDelta, (-1 * GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem)) * regItem.Delta)
                                Dim calc As Integer = CInt(txtLoopAFatrKdSteadyState.Text) + nudLoopAFatrKdDelta.Value
                                txtLoopAFatrKdActual.Text = calc
                                ' The Kd actual value has a wider allowed range of 1 to 119. The
                                ' Kp and Kfp checks use 1 to 55.
                                CheckKxActual(nudLoopAFatrKdDelta, calc, 1, 119)
                            Case nudLoopAFatrKfp1Delta.Name
                                SetValue(nudLoopAFatrKfp1Delta, (-1 * GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem)) * regItem.Delta)
                                Dim calc As Integer = CInt(txtLoopAFatrKfp1SteadyState.Text) + nudLoopAFatrKfp1Delta.Value
                                txtLoopAFatrKfp1Actual.Text = calc
                                CheckKxActual(nudLoopAFatrKfp1Delta, calc, 1, 55)
                            Case nudLoopAFatrKfp2Delta.Name
                                SetValue(nudLoopAFatrKfp2Delta, (-1 * GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem)) * regItem.Delta)
                                Dim calc As Integer = CInt(txtLoopAFatrKfp2SteadyState.Text) + nudLoopAFatrKfp2Delta.Value
                                txtLoopAFatrKfp2Actual.Text = calc
                                CheckKxActual(nudLoopAFatrKfp2Delta, calc, 1, 55)

                            ' Loop B copy of the detector minimum-frequency setup and conversion.
                            Case nudLoopBFatrDetector1MinFreq.Name
                                numericUpDownItem.Minimum = 1
                                numericUpDownItem.Maximum = 207
                                numericUpDownItem.Increment = 1
                                SetValue(nudLoopBFatrDetector1MinFreq, CType(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem), Single))
                                CalculateDetectorMinFrequency(nudLoopBFatrDetector1MinFreq.Value, "LoopB", "Detector1")
                            Case nudLoopBFatrDetector2MinFreq.Name
                                numericUpDownItem.Minimum = 1
                                numericUpDownItem.Maximum = 207
                                numericUpDownItem.Increment = 1
                                SetValue(nudLoopBFatrDetector2MinFreq, CType(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem), Single))
                                CalculateDetectorMinFrequency(nudLoopBFatrDetector2MinFreq.Value, "LoopB", "Detector2")

                            ' Loop B copies of the four negated FATR delta displays, using the
                            ' same CheckKxActual ranges as loop A.
                            Case nudLoopBFatrKpDelta.Name
                                SetValue(nudLoopBFatrKpDelta, (-1 * GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem)) * regItem.Delta)
                                Dim calc As Integer = CInt(txtLoopBFatrKpSteadyState.Text) + nudLoopBFatrKpDelta.Value
                                txtLoopBFatrKpActual.Text = calc
                                CheckKxActual(nudLoopBFatrKpDelta, calc, 1, 55)
                            Case nudLoopBFatrKdDelta.Name
                                SetValue(nudLoopBFatrKdDelta, (-1 * GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem)) * regItem.Delta)
                                Dim calc As Integer = CInt(txtLoopBFatrKdSteadyState.Text) + nudLoopBFatrKdDelta.Value
                                txtLoopBFatrKdActual.Text = calc
                                CheckKxActual(nudLoopBFatrKdDelta, calc, 1, 119)
                            Case nudLoopBFatrKfp1Delta.Name
                                SetValue(nudLoopBFatrKfp1Delta, (-1 * GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem)) * regItem.Delta)
                                Dim calc As Integer = CInt(txtLoopBFatrKfp1SteadyState.Text) + nudLoopBFatrKfp1Delta.Value
                                txtLoopBFatrKfp1Actual.Text = calc
                                CheckKxActual(nudLoopBFatrKfp1Delta, calc, 1, 55)
                            Case nudLoopBFatrKfp2Delta.Name
                                SetValue(nudLoopBFatrKfp2Delta, (-1 * GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem)) * regItem.Delta)
                                Dim calc As Integer = CInt(txtLoopBFatrKfp2SteadyState.Text) + nudLoopBFatrKfp2Delta.Value
                                txtLoopBFatrKfp2Actual.Text = calc
                                CheckKxActual(nudLoopBFatrKfp2Delta, calc, 1, 55)

                            ' The positive error threshold is shown as code multiplied by Delta
                            ' without negation. The negative threshold further down is negated.
                            Case nudLoopANonLinearPositiveVerror.Name
                                SetValue(nudLoopANonLinearPositiveVerror, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem) * regItem.Delta)
                            Case nudLoopANlPosVerrKiDelta.Name
                                ' Unlike the ATR and FATR deltas, this Ki delta is not negated.
                                ' The actual value is the steady-state text plus a positive step.
                                SetValue(nudLoopANlPosVerrKiDelta, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem) * regItem.Delta)

                                ' Depends on the steady-state text box already holding a whole
                                ' number, as in the FATR cases.
                                txtLoopANonLinearPositiveVerrorKiActual.Text = (CInt(txtLoopANonLinearPositiveVerrorKiSteadyState.Text) + nudLoopANlPosVerrKiDelta.Value).ToString

                            Case nudLoopANonLinearNegativeVerror.Name
                                ' Shown negated, so a code of 5 with Delta 1 displays as -5.
                                SetValue(nudLoopANonLinearNegativeVerror, (-1 * GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem)) * regItem.Delta)
                            Case nudLoopANlNegVerrKiDelta.Name
                                SetValue(nudLoopANlNegVerrKiDelta, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem) * regItem.Delta)
                                txtLoopANonLinearNegativeVerrorKiActual.Text = (CInt(txtLoopANonLinearNegativeVerrorKiSteadyState.Text) + nudLoopANlNegVerrKiDelta.Value).ToString

                            Case nudLoopBNonLinearPositiveVerror.Name
                                ' Loop B copies of the non-linear error threshold and Ki delta
                                ' displays, with the same sign rules as loop A.
                                SetValue(nudLoopBNonLinearPositiveVerror, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem) * regItem.Delta)
                            Case nudLoopBNlPosVerrKiDelta.Name
                                SetValue(nudLoopBNlPosVerrKiDelta, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem) * regItem.Delta)
                                txtLoopBNonLinearPositiveVerrorKiActual.Text = (CInt(txtLoopBNonLinearPositiveVerrorKiSteadyState.Text) + nudLoopBNlPosVerrKiDelta.Value).ToString

                            Case nudLoopBNonLinearNegativeVerror.Name
                                SetValue(nudLoopBNonLinearNegativeVerror, (-1 * GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem)) * regItem.Delta)

                            Case nudLoopBNlNegVerrKiDelta.Name
                                SetValue(nudLoopBNlNegVerrKiDelta, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem) * regItem.Delta)
                                txtLoopBNonLinearNegativeVerrorKiActual.Text = (CInt(txtLoopBNonLinearNegativeVerrorKiSteadyState.Text) + nudLoopBNlNegVerrKiDelta.Value).ToString

                            ' Same conversion as the default case. A signed register is first
                            ' passed through UInt2Int with its bit length, then multiplied by
                            ' Delta and shifted by Offset.
                            Case nudLoopADvidOvershootCurrentGain.Name
                                If regItem.Signed Then
                                    SetValue(numericUpDownItem, (UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem), regItem.Length) * regItem.Delta) + regItem.Offset)
                                Else
                                    SetValue(numericUpDownItem, (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem) * regItem.Delta) + regItem.Offset)
                                End If
                                'Method used for translating data from register uint to Int and add offsetvalue

                            Case Else
                                'Method used for translating data from register uint to Int and add offsetvalue
                                If regItem.Signed Then
                                    ' Default scaling for every other NumericUpDown: the displayed
                                    ' value is code * Delta + Offset. For example, a code of 12
                                    ' with Delta 0.5 and Offset -2 shows 4.
                                    SetValue(numericUpDownItem, (UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem), regItem.Length) * regItem.Delta) + regItem.Offset)
                                Else
                                    SetValue(numericUpDownItem, (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem) * regItem.Delta) + regItem.Offset)
                                End If
                        End Select
                    End If

                ' Combo boxes either map several register fields onto one selection or use the raw
                ' register value as the SelectedIndex.
                Case (GetType(ComboBox))
                    comboBoxItem = CType(controlItem, ComboBox)

                    Select Case controlItem.Name
                        ' The phase-count combo is not loaded here. The action routine is called
                        ' instead.
                        Case cboLoopAAtrPhaseCount.Name
                            Action_34_1A()
                        Case cboLoopAAtrh1Control.Name


                            ' Takes the second character of the binary string of the loop A ATRH
                            ' enable register. That single character decides whether ATRH1 is
                            ' enabled and is compared with 0 and 1 through implicit conversion.
                            Dim ATRH1EN As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRH_EN), Sequoia.LP0_ATRH_EN.Length).Substring(1, 1)
                            Dim ATRH1GAIN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRH1_GAIN)
                            ' Disabled selects item 0. Enabled selects item gain + 1 for gains 0
                            ' to 3, so gain 2 selects item 3. Any other combination clears the
                            ' selection and flags the parent container.
                            If ATRH1EN = 0 Then
                                cboLoopAAtrh1Control.SelectedIndex = 0
                            ElseIf ATRH1EN = 1 And ATRH1GAIN = 0 Then
                                cboLoopAAtrh1Control.SelectedIndex = 1
                            ElseIf ATRH1EN = 1 And ATRH1GAIN = 1 Then
                                cboLoopAAtrh1Control.SelectedIndex = 2
                            ElseIf ATRH1EN = 1 And ATRH1GAIN = 2 Then
                                cboLoopAAtrh1Control.SelectedIndex = 3
                            ElseIf ATRH1EN = 1 And ATRH1GAIN = 3 Then
                                cboLoopAAtrh1Control.SelectedIndex = 4
                            Else
                                cboLoopAAtrh1Control.SelectedIndex = -1
                                SetError(cboLoopAAtrh1Control.Parent, "Select a valid item")
                            End If

                        Case cboLoopAAtrh2Control.Name
                            Dim ATRHEN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRH_EN)

                            ' The selection is the enable register divided by 2 with integer
                            ' division, so 0 or 1 selects item 0 and 2 or 3 selects item 1. An
                            ' index past the last item throws, and the outer Catch reports it.
                            cboLoopAAtrh2Control.SelectedIndex = ATRHEN \ 2

                        Case cboLoopAAtrlControlMethod.Name
                            Dim ATRLEN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRL_EN)
                            Dim ATRLZEN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ATRLZ_EN)

                            ' Both enables set selects item 0 and unlocks the min/max panel and
                            ' the default button. The main enable off selects item 1. Enabled with
                            ' the second flag off selects item 2. Items 1 and 2 lock the panel.
                            If ATRLEN = 1 And ATRLZEN = 1 Then
                                cboLoopAAtrlControlMethod.SelectedIndex = 0
                                pnlLoopAAtrlMinMax.Enabled = True
                                btnLoopAAtrlDefaultHiZSetting.Enabled = True
                                ' The on-time handler is invoked directly so that the dependent
                                ' settings follow the mode just chosen, even though the selection
                                ' was set in code.
                                cboLoopAAtrlMaxOnTime_SelectedIndexChanged(cboLoopAAtrlMinTonTime, Nothing)
                            ElseIf ATRLEN = 0 Then
                                cboLoopAAtrlControlMethod.SelectedIndex = 1
                                pnlLoopAAtrlMinMax.Enabled = False
                                btnLoopAAtrlDefaultHiZSetting.Enabled = False
                                cboLoopAAtrlMaxOnTime_SelectedIndexChanged(cboLoopAAtrlMinTonTime, Nothing)
                            ElseIf ATRLEN = 1 And ATRLZEN = 0 Then
                                cboLoopAAtrlControlMethod.SelectedIndex = 2
                                pnlLoopAAtrlMinMax.Enabled = False
                                btnLoopAAtrlDefaultHiZSetting.Enabled = False
                                cboLoopAAtrlMaxOnTime_SelectedIndexChanged(cboLoopAAtrlMinTonTime, Nothing)
                            Else
                                ' Reached only when ATRL_EN is neither 0 nor 1. The selection is
                                ' cleared and the dependent controls are locked.
                                cboLoopAAtrlControlMethod.SelectedIndex = -1
                                SetError(cboLoopAAtrlControlMethod.Parent, "Select a valid item")
                                pnlLoopAAtrlMinMax.Enabled = False
                                btnLoopAAtrlDefaultHiZSetting.Enabled = False
                            End If

                        Case cboLoopAAtrlMinTonTime.Name
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                regItem = ControlDictionary.Item(comboBoxItem.Name)
                                Try
                                    ' The raw register value is used as the item index. An
                                    ' out-of-range value throws and is handled by the inner Catch
                                    ' just below.
                                    comboBoxItem.SelectedIndex = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem))
                                    ' Re-applies the control-method handler after the on-time
                                    ' index changes, so panel enabling stays in step with both
                                    ' combos.
                                    cboLoopAAtrlControlMethod_SelectedIndexChanged(cboLoopAAtrlControlMethod, Nothing)
                                Catch ex As Exception
                                    ' The inner Catch keeps a bad index local: the combo is
                                    ' cleared and flagged, and the outer message box is not shown.
                                    comboBoxItem.SelectedIndex = -1
                                    SetError(comboBoxItem.Parent, "Select a valid item")
                                End Try

                            End If
                        Case cboLoopAFatrPhaseCount.Name
                            Action_37_4A()
                        Case cboLoopALoadline.Name

                            Dim KLOWATP As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_KLOW_AVP)
                            Dim KMIDATP As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_KMID_AVP)
                            ' KLOW 0 with KMID 16 is shown as the first loadline option, with the
                            ' band-pass picture and the second gain enabled. KLOW 16 with KMID 0
                            ' is the second option, with the low-pass picture and the second gain
                            ' disabled.
                            If KLOWATP = 0 And KMIDATP = 16 Then
                                cboLoopALoadline.SelectedIndex = 0
                                picLoopAFilter.Image = My.Resources.LoadlineBandPass
                                nudLoopAKpAvpF2.Enabled = True
                            ElseIf KLOWATP = 16 And KMIDATP = 0 Then
                                cboLoopALoadline.SelectedIndex = 1
                                picLoopAFilter.Image = My.Resources.LoadlineLowPass
                                nudLoopAKpAvpF2.Enabled = False
                            Else
                                ' Any other KLOW/KMID pair removes the picture and clears the
                                ' selection. The second gain control keeps whatever enabled state
                                ' it already had.
                                picLoopAFilter.Image = Nothing
                                cboLoopALoadline.SelectedIndex = -1
                                SetError(comboBoxItem.Parent, "Select a valid item")
                            End If

                        Case cboLoopBAtrPhaseCount.Name
                            Action_34_1B()
                        Case cboLoopBAtrh1Control.Name
                            ' Loop B copy of the ATRH1 mapping, using the second character of the
                            ' LP1 enable register's binary string and the LP1 gain.
                            Dim ATRH1EN As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRH_EN), Sequoia.LP1_ATRH_EN.Length).Substring(1, 1)
                            Dim ATRH1GAIN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRH1_GAIN)
                            If ATRH1EN = 0 Then
                                cboLoopBAtrh1Control.SelectedIndex = 0
                            ElseIf ATRH1EN = 1 And ATRH1GAIN = 0 Then
                                cboLoopBAtrh1Control.SelectedIndex = 1
                            ElseIf ATRH1EN = 1 And ATRH1GAIN = 1 Then
                                cboLoopBAtrh1Control.SelectedIndex = 2
                            ElseIf ATRH1EN = 1 And ATRH1GAIN = 2 Then
                                cboLoopBAtrh1Control.SelectedIndex = 3
                            ElseIf ATRH1EN = 1 And ATRH1GAIN = 3 Then
                                cboLoopBAtrh1Control.SelectedIndex = 4
                            Else
                                cboLoopBAtrh1Control.SelectedIndex = -1
                                SetError(cboLoopBAtrh1Control.Parent, "Select a valid item")
                            End If

                        Case cboLoopBAtrh2Control.Name
                            Dim ATRHEN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRH_EN)

                            ' Loop B uses the same halving rule: an enable value of 2 or 3 selects
                            ' item 1.
                            cboLoopBAtrh2Control.SelectedIndex = ATRHEN \ 2

                        Case cboLoopBAtrlControlMethod.Name
                            Dim ATRLEN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRL_EN)
                            Dim ATRLZEN As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ATRLZ_EN)


                            ' Same three-way mapping as loop A. This branch does not call the
                            ' on-time handler after setting the selection.
                            If ATRLEN = 1 And ATRLZEN = 1 Then
                                cboLoopBAtrlControlMethod.SelectedIndex = 0
                                pnlLoopBAtrlMinMax.Enabled = True
                                btnLoopBAtrlDefaultHiZSetting.Enabled = True

                            ElseIf ATRLEN = 0 Then
                                cboLoopBAtrlControlMethod.SelectedIndex = 1
                                pnlLoopBAtrlMinMax.Enabled = False
                                btnLoopBAtrlDefaultHiZSetting.Enabled = False
                            ElseIf ATRLEN = 1 And ATRLZEN = 0 Then
                                cboLoopBAtrlControlMethod.SelectedIndex = 2
                                pnlLoopBAtrlMinMax.Enabled = False
                                btnLoopBAtrlDefaultHiZSetting.Enabled = False
                            Else
                                cboLoopBAtrlControlMethod.SelectedIndex = -1
                                SetError(cboLoopBAtrlControlMethod.Parent, "Select a valid item")
                                pnlLoopBAtrlMinMax.Enabled = False
                                btnLoopBAtrlDefaultHiZSetting.Enabled = False
                            End If

                        Case cboLoopBFatrPhaseCount.Name
                            Action_37_4B()
                        Case cboLoopBLoadline.Name

                            ' Loop B copy of the loadline pair check, using the LP1 KLOW/KMID
                            ' registers.
                            Dim KLOWATP As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_KLOW_AVP)
                            Dim KMIDATP As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_KMID_AVP)
                            If KLOWATP = 0 And KMIDATP = 16 Then
                                cboLoopBLoadline.SelectedIndex = 0
                                picLoopBFilter.Image = My.Resources.LoadlineBandPass
                                nudLoopBKpAvpF2.Enabled = True
                            ElseIf KLOWATP = 16 And KMIDATP = 0 Then
                                cboLoopBLoadline.SelectedIndex = 1
                                picLoopBFilter.Image = My.Resources.LoadlineLowPass
                                nudLoopBKpAvpF2.Enabled = False
                            Else
                                picLoopBFilter.Image = Nothing
                                cboLoopBLoadline.SelectedIndex = -1
                                SetError(comboBoxItem.Parent, "Select a valid item")
                            End If

                        Case Else
                            If controlItem.Name = cboLoopAFatrPhaseCount.Name Or controlItem.Name = cboLoopBFatrPhaseCount.Name Then
                            Else
                                ' Generic combo: the register value becomes SelectedIndex
                                ' directly, so a value of 2 selects the third item. A combo that
                                ' is not in ControlDictionary is left unchanged.
                                If ControlDictionary.ContainsKey(comboBoxItem.Name) Then
                                    regItem = ControlDictionary.Item(comboBoxItem.Name)
                                    Try
                                        comboBoxItem.SelectedIndex = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem))
                                    Catch ex As Exception
                                        comboBoxItem.SelectedIndex = -1
                                        SetError(comboBoxItem.Parent, "Select a valid item")
                                    End Try
                                End If
                            End If
                    End Select

                ' Most text boxes are outputs filled by the NumericUpDown cases above, so they are
                ' not loaded here.
                Case (GetType(TextBox))
                    Select Case controlItem.Name
                        Case txtLoopAF1.Name, txtLoopAF2.Name, txtLoopBF1.Name, txtLoopBF2.Name, txtLoopAAtrKiSteadyState.Name
                            'These textboxes are for display purposes only
                        Case txtLoopADvidSRFast.Name
                            ' Shows the raw fast slew-rate code as text.
                            txtLoopADvidSRFast.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_DVID_SR_FAST).ToString
                        Case txtLoopADvidSRSlow.Name
                            Dim slowFastVal As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SR_SLOW_SEL_OTP)
                            ' The slow rate is the fast code divided by 2^(select + 1). For
                            ' example, a select value of 1 and a fast code of 30 give 30 / 4,
                            ' which displays as "7.50".
                            Dim calcVal As Integer = CType(2 ^ (slowFastVal + 1), Integer)
                            Dim calcRatio As Single = CType(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_DVID_SR_FAST) / calcVal, Single)
                            txtLoopADvidSRSlow.Text = Format(calcRatio, "0.00")
                        Case txtLoopAAtrKiSteadyState.Name
                            'Do Nothing.
                        Case txtLoopBDvidSRFast.Name
                            txtLoopBDvidSRFast.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_DVID_SR_FAST).ToString
                        Case txtLoopBDvidSRSlow.Name
                            Dim slowFastVal As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_SR_SLOW_SEL_OTP)
                            ' Loop B copy of the slow-rate calculation, using the LP1 registers.
                            Dim calcVal As Integer = CType(2 ^ (slowFastVal + 1), Integer)
                            Dim calcRatio As Single = CType(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_DVID_SR_FAST) / calcVal, Single)
                            txtLoopBDvidSRSlow.Text = Format(calcRatio, "0.00")
                        Case txtLoopBDvidDecayPowerState.Name
                            ' A decay exit value of 0 shows "Same as Before Decay". Every non-zero
                            ' value shows "PS2/3".
                            Dim decayExitVal As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.DECAY_EXIT_PS)
                            If decayExitVal = 0 Then
                                txtLoopBDvidDecayPowerState.Text = "Same as Before Decay"
                            Else
                                txtLoopBDvidDecayPowerState.Text = "PS2/3"
                            End If


                    End Select
                ' The overshoot track bars are not read here. Each loop's action routine is called
                ' instead.
                Case GetType(TrackBar)
                    Select Case controlItem.Name
                        Case trkLoopADvidOvershoot.Name
                            Action_35_2A()

                        Case trkLoopBDvidOvershoot.Name
                            Action_35_2B()
                        Case Else
                    End Select

                ' Buttons have nothing to refresh.
                Case GetType(Button)

                Case Else
            End Select

            'Always set the button back to the write register option
        Catch ex As Exception
            ' The full exception text is shown, including the stack trace, and the refresh of the
            ' remaining siblings continues in the calling level.
            MsgBox(ex.ToString)
        End Try
        ' Placed after the Try block, so it runs whether or not an exception was caught. It runs
        ' once for every control visited during the walk.
        btnWrite.Text = "Write to device"
    End Sub

End Class
