' RefreshForm copies register contents for the selected group and device into the form's controls.
' It recurses through tab pages, group boxes and panels until it reaches input controls. For most
' controls it finds the register via ControlDictionary by control name, reads the raw value with
' GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, ...), scales it and passes it to
' SetValue, a Checked or SelectedIndex setter, or a text box. Some controls are filled from
' several registers or from other controls' current values, and some hand off to Action_ or
' event-handler methods that recalculate dependent controls. Callers must set SelectedGroupIndex
' and SelectedDeviceIndex first, because every read in the method uses them.
Imports System.Math
Imports System.Type
Partial Public Class TahoeNonLinearControl
    Inherits Form

    ''' <summary>
    ''' Dispatches on the exact runtime type of controlItem and recurses into containers, so one
    ''' call on a top-level container refreshes everything beneath it. Each recursive call has its
    ''' own Try block, so an exception raised for one child is reported and then the parent's loop
    ''' moves on to the next sibling.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)

        ' Holds the register descriptor, with Min, Max, Delta, Offset, Signed and Length, for the
        ' control being refreshed. Several ComboBox and TextBox branches never assign it and read
        ' fixed Tahoe registers instead.
        Dim reg As RegisterClass
        ' Any exception in this call, such as a failed ControlDictionary lookup or CInt on a text
        ' box that does not hold a number, ends up in the Catch at the bottom and is shown to the
        ' user.
        Try
            ' Select Case compares Type objects for equality, so a control whose class derives
            ' from one of these types matches no case and is skipped.
            Select Case controlItem.GetType
                Case GetType(TabControl)
                    ' Only the controls on each TabPage are visited. The TabControl itself has no
                    ' register.
                    For Each tp As TabPage In CType(controlItem, TabControl).TabPages
                        For Each c As Control In tp.Controls
                            RefreshForm(c)
                        Next
                    Next
                Case GetType(GroupBox)
                    For Each c As Control In CType(controlItem, GroupBox).Controls
                        RefreshForm(c)
                    Next
                Case GetType(Panel)
                    For Each c As Control In CType(controlItem, Panel).Controls
                        RefreshForm(c)
                    Next
                Case GetType(CheckBox)
                    Select Case controlItem.Name
                        ' These two check boxes are left alone; every other check box needs an
                        ' entry in ControlDictionary.
                        Case Me.chkLoopADvidAdvancedSettings.Name, Me.chkLoopBDvidAdvancedSettings.Name
                            'do nothing--we do not have to update this control, since BOTH the state of the control and the UI elements it toggles change with chkLoopADvidAdvancedSettings_CheckedChanged
                        Case Else
                            reg = ControlDictionary(controlItem.Name)
                            ' The raw register value goes through Int2Bln before it sets Checked.
                            CType(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
                    End Select

                Case GetType(NumericUpDown)
                    ' The range and step come from the register descriptor before any value is
                    ' set, so the default SetValue calls below work within reg.Min..reg.Max.
                    ' Several named cases override these limits.
                    reg = ControlDictionary(controlItem.Name)
                    Dim numericText As NumericUpDown = CType(controlItem, NumericUpDown)
                    numericText.Minimum = reg.Min
                    numericText.Maximum = reg.Max
                    numericText.Increment = reg.Delta
                    Select Case controlItem.Name
                        Case Me.nudLoopAAtrh1Threshold.Name, Me.nudLoopAAtrh2Threshold.Name, Me.nudLoopBATRH1Threshold.Name, Me.nudLoopBATRH2Threshold.Name
                            ' The code forces the minimum to 5 whatever reg.Min says. The
                            ' displayed value is raw times Delta rounded by CInt; for example, raw
                            ' 3 with Delta 5 gives 15.
                            numericText.Minimum = 5
                            Dim tempVal As Integer = CInt(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta)
                            ' A displayed value of 0 is below the forced minimum of 5, so the
                            ' control shows 5 and warns that the device still holds the old value
                            ' until Write is clicked. Any non-zero value clears the warning.
                            If tempVal = 0 Then
                                'data has invalid value, reset to 5 and tell user to click write
                                SetValue(numericText, 5)
                                SetWarning(numericText, "Register value is below allowable minimum. Please click Write.")
                            Else
                                SetValue(numericText, tempVal)
                                SetWarning(numericText, "")
                            End If
                        ' The Ki delta is shown scaled. The steady state comes raw from
                        ' LP0_KI_INDEX_1PH, and actual = steady state minus delta; for example,
                        ' steady 20 and delta 4 give 16.
                        Case Me.nudLoopAAtrlKiDelta.Name
                            SetValue(numericText, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta)
                            Me.txtLoopAAtrKiSteadyState.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_KI_INDEX_1PH).ToString()
                            ' The steady-state text is read back through CInt, so that text box
                            ' must hold an integer by now.
                            Me.txtLoopAAtrKiActual.Text = (CInt(Me.txtLoopAAtrKiSteadyState.Text) - numericText.Value).ToString

                        ' After the Kp delta is set, Action_34_1A recalculates the controls that
                        ' depend on it.
                        Case Me.nudLoopAAtrKpDelta.Name
                            SetValue(numericText, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta)
                            Me.Action_34_1A()
                        ' On threshold and hysteresis are both derived from the ATRL2 and ATRL1
                        ' threshold registers, so visiting either control rewrites both.
                        Case Me.nudLoopAAtrlOnThreshold.Name, Me.nudLoopAAtrlHysteresis.Name
                            ' Scaling uses each control's current Increment rather than reg.Delta,
                            ' because reg belongs to whichever of the two controls triggered this
                            ' case.
                            Dim Atrl2_onthrsh As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_ATRL2_PS01_THR)
                            Dim Atrl1_onthrsh As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_ATRL1_PS01_THR)
                            'On Threshold
                            Dim Atrl2_onthrsh_reading As Integer = Convert.ToInt32(Atrl2_onthrsh * Me.nudLoopAAtrlOnThreshold.Increment)
                            ' A fixed range of 10..155 replaces the register range and is set
                            ' before clamping. For example, raw 20 with Increment 5 gives 100,
                            ' which is kept; raw 40 gives 200, which is clamped to 155.
                            Me.nudLoopAAtrlOnThreshold.Maximum = 155
                            Me.nudLoopAAtrlOnThreshold.Minimum = 10
                            If Atrl2_onthrsh_reading > Me.nudLoopAAtrlOnThreshold.Maximum Then
                                Atrl2_onthrsh_reading = Convert.ToInt32(Me.nudLoopAAtrlOnThreshold.Maximum)
                            ElseIf Atrl2_onthrsh_reading < Me.nudLoopAAtrlOnThreshold.Minimum Then
                                Atrl2_onthrsh_reading = Convert.ToInt32(Me.nudLoopAAtrlOnThreshold.Minimum)
                            End If
                            SetValue(Me.nudLoopAAtrlOnThreshold, Atrl2_onthrsh_reading)
                            'Hysteresis

                            Dim Atrl2_Hysteresis As Integer = Convert.ToInt32(Atrl2_onthrsh_reading - (Atrl1_onthrsh * Me.nudLoopAAtrlHysteresis.Increment))
                            Me.nudLoopAAtrlHysteresis.Minimum = 5
                            Dim tempNum As Integer = 0
                            ' The hysteresis maximum is the smaller of 30 and onReading - 5. For
                            ' example, on 100 gives 30 and on 20 gives 15. At the lowest on value
                            ' of 10 the maximum equals the minimum of 5.
                            If (Atrl2_onthrsh_reading - 5) > 30 Then
                                tempNum = 30
                            Else
                                tempNum = (Atrl2_onthrsh_reading - 5)

                            End If
                            Me.nudLoopAAtrlHysteresis.Maximum = tempNum
                            ' The value is clamped into the range just set, so SetValue never gets
                            ' a value outside Minimum..Maximum.
                            If Atrl2_Hysteresis > Me.nudLoopAAtrlHysteresis.Maximum Then
                                Atrl2_Hysteresis = Convert.ToInt32(Me.nudLoopAAtrlHysteresis.Maximum)
                            ElseIf Atrl2_Hysteresis < Me.nudLoopAAtrlHysteresis.Minimum Then
                                Atrl2_Hysteresis = Convert.ToInt32(Me.nudLoopAAtrlHysteresis.Minimum)
                            End If
                            SetValue(Me.nudLoopAAtrlHysteresis, Atrl2_Hysteresis)

                        ' This is the loop B counterpart of the loop A Ki delta case. Actual =
                        ' LP1_KI_INDEX_1PH steady state minus the displayed delta.
                        Case Me.nudLoopBAtrlKiDelta.Name
                            SetValue(numericText, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta)
                            Me.txtLoopBAtrKiSteadyState.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_KI_INDEX_1PH).ToString()
                            Me.txtLoopBAtrKiActual.Text = (CInt(Me.txtLoopBAtrKiSteadyState.Text) - numericText.Value).ToString

                        ' This is the loop B Kp delta. Action_34_1B recalculates its dependent
                        ' controls.
                        Case Me.nudLoopBAtrKpDelta.Name
                            SetValue(numericText, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta)
                            Me.Action_34_1B()
                        ' This is the loop B counterpart of the on-threshold and hysteresis logic,
                        ' with the same 10..155 range, the same hysteresis maximum of min(on - 5,
                        ' 30) and the same clamping, using the LP1 ATRL registers.
                        Case Me.nudLoopBAtrlOnThreshold.Name, Me.nudLoopBAtrlHysteresis.Name
                            Dim Atrl2_onthrsh As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRL2_PS01_THR)
                            Dim Atrl1_onthrsh As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRL1_PS01_THR)
                            'On Threshold
                            Dim Atrl2_onthrsh_reading As Integer = Convert.ToInt32(Atrl2_onthrsh * Me.nudLoopBAtrlOnThreshold.Increment)
                            Me.nudLoopBAtrlOnThreshold.Maximum = 155
                            Me.nudLoopBAtrlOnThreshold.Minimum = 10
                            If Atrl2_onthrsh_reading > Me.nudLoopBAtrlOnThreshold.Maximum Then
                                Atrl2_onthrsh_reading = Convert.ToInt32(Me.nudLoopBAtrlOnThreshold.Maximum)
                            ElseIf Atrl2_onthrsh_reading < Me.nudLoopBAtrlOnThreshold.Minimum Then
                                Atrl2_onthrsh_reading = Convert.ToInt32(Me.nudLoopBAtrlOnThreshold.Minimum)
                            End If
                            SetValue(Me.nudLoopBAtrlOnThreshold, Atrl2_onthrsh_reading)
                            'Hysteresis

                            Dim Atrl2_Hysteresis As Integer = Convert.ToInt32(Atrl2_onthrsh_reading - (Atrl1_onthrsh * Me.nudLoopBAtrlHysteresis.Increment))
                            Me.nudLoopBAtrlHysteresis.Minimum = 5
                            Dim tempNum As Integer = 0
                            If (Atrl2_onthrsh_reading - 5) > 30 Then
                                tempNum = 30
                            Else
                                tempNum = (Atrl2_onthrsh_reading - 5)
                            End If
                            Me.nudLoopBAtrlHysteresis.Maximum = tempNum
                            If Atrl2_Hysteresis > Me.nudLoopBAtrlHysteresis.Maximum Then
                                Atrl2_Hysteresis = Convert.ToInt32(Me.nudLoopBAtrlHysteresis.Maximum)
                            ElseIf Atrl2_Hysteresis < Me.nudLoopBAtrlHysteresis.Minimum Then
                                Atrl2_Hysteresis = Convert.ToInt32(Me.nudLoopBAtrlHysteresis.Minimum)
                            End If
                            SetValue(Me.nudLoopBAtrlHysteresis, Atrl2_Hysteresis)

                        ' A fixed range of 1..207 with step 1 replaces the descriptor's limits,
                        ' and the raw register value is shown without Delta scaling.
                        Case Me.nudLoopAFatrDetector1MinFreq.Name
                            numericText.Minimum = 1
                            numericText.Maximum = 207
                            numericText.Increment = 1
                            SetValue(Me.nudLoopAFatrDetector1MinFreq, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
                            ' The derived text is computed from the control's value after
                            ' SetValue, not from the raw register. Value \ 16 is the exponent and
                            ' Value Mod 16 is the mantissa, giving 1000000 / (40 * (mantissa + 16)
                            ' * 2^exponent). For example, 33 gives exponent 2 and mantissa 1, so
                            ' 1000000 / 2720 = 367.647.
                            Dim vmm As Integer = CInt(Me.nudLoopAFatrDetector1MinFreq.Value) \ 16
                            Dim VMM_INT As Integer = Me.nudLoopAFatrDetector1MinFreq.Value Mod 16
                            Me.txtLoopAFatrDetector1MinFrequency.Text = Format(1000000 / ((40 * (VMM_INT + 16)) * (2 ^ vmm)), "0.000")
                        ' This is the same encoding as detector 1. For example, 1 gives 1000000 /
                        ' 680 = 1470.588, and 207 gives exponent 12 and mantissa 15, which
                        ' displays as 0.197.
                        Case Me.nudLoopAFatrDetector2MinFreq.Name
                            numericText.Minimum = 1
                            numericText.Maximum = 207
                            numericText.Increment = 1
                            SetValue(Me.nudLoopAFatrDetector2MinFreq, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
                            Dim vmm As Integer = CInt(Me.nudLoopAFatrDetector2MinFreq.Value) \ 16
                            Dim VMM_INT As Integer = Me.nudLoopAFatrDetector2MinFreq.Value Mod 16
                            Me.txtLoopAFatrDetector2MinFrequency.Text = Format(1000000 / ((40 * (VMM_INT + 16)) * (2 ^ vmm)), "0.000")
                        ' The raw register is negated before scaling, so a stored 4 with Delta 1
                        ' shows as -4. Actual = steady-state text + delta; for example, steady 30
                        ' gives 26. CheckKxActual is then given the bounds 1..55.
                        Case Me.nudLoopAFatrKpDelta.Name
                            SetValue(Me.nudLoopAFatrKpDelta, -GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta)
                            ' Nothing in this method fills the steady-state text box, so it must
                            ' already hold an integer or CInt throws into the outer Catch.
                            Dim actualKx As Integer = CInt(Me.txtLoopAFatrKpSteadyState.Text) + Me.nudLoopAFatrKpDelta.Value
                            Me.txtLoopAFatrKpActual.Text = actualKx
                            CheckKxActual(Me.nudLoopAFatrKpDelta, actualKx, 1, 55)
                        ' This case uses the same negation and summation as Kp, but the bounds for
                        ' Kd are 1..119.
                        Case Me.nudLoopAFatrKdDelta.Name
                            SetValue(Me.nudLoopAFatrKdDelta, -GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta)
                            Dim actualKx As Integer = CInt(Me.txtLoopAFatrKdSteadyState.Text) + Me.nudLoopAFatrKdDelta.Value
                            Me.txtLoopAFatrKdActual.Text = actualKx
                            CheckKxActual(Me.nudLoopAFatrKdDelta, actualKx, 1, 119)
                        ' The Kfp1 and Kfp2 deltas follow the Kp pattern with bounds 1..55.
                        Case Me.nudLoopAFatrKfp1Delta.Name
                            SetValue(Me.nudLoopAFatrKfp1Delta, -GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta)
                            Dim actualKx As Integer = CInt(Me.txtLoopAFatrKfp1SteadyState.Text) + Me.nudLoopAFatrKfp1Delta.Value
                            Me.txtLoopAFatrKfp1Actual.Text = actualKx
                            CheckKxActual(Me.nudLoopAFatrKfp1Delta, actualKx, 1, 55)
                        Case Me.nudLoopAFatrKfp2Delta.Name
                            SetValue(Me.nudLoopAFatrKfp2Delta, -GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta)
                            Dim actualKx As Integer = CInt(Me.txtLoopAFatrKfp2SteadyState.Text) + Me.nudLoopAFatrKfp2Delta.Value
                            Me.txtLoopAFatrKfp2Actual.Text = actualKx
                            CheckKxActual(Me.nudLoopAFatrKfp2Delta, actualKx, 1, 55)
                        ' Loop B detector 1 uses the same 1..207 range and frequency formula as
                        ' loop A.
                        Case Me.nudLoopBFatrDetector1MinFreq.Name
                            numericText.Minimum = 1
                            numericText.Maximum = 207
                            numericText.Increment = 1
                            SetValue(Me.nudLoopBFatrDetector1MinFreq, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
                            Dim vmm As Integer = CInt(Me.nudLoopBFatrDetector1MinFreq.Value) \ 16
                            Dim VMM_INT As Integer = Me.nudLoopBFatrDetector1MinFreq.Value Mod 16
                            Me.txtLoopBFatrDetector1MinFrequency.Text = Format(1000000 / ((40 * (VMM_INT + 16)) * (2 ^ vmm)), "0.000")
                        ' Loop B detector 2 uses the same encoding as detector 1.
                        Case Me.nudLoopBFatrDetector2MinFreq.Name
                            numericText.Minimum = 1
                            numericText.Maximum = 207
                            numericText.Increment = 1
                            SetValue(Me.nudLoopBFatrDetector2MinFreq, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg))
                            Dim vmm As Integer = CInt(Me.nudLoopBFatrDetector2MinFreq.Value) \ 16
                            Dim VMM_INT As Integer = Me.nudLoopBFatrDetector2MinFreq.Value Mod 16
                            Me.txtLoopBFatrDetector2MinFrequency.Text = Format(1000000 / ((40 * (VMM_INT + 16)) * (2 ^ vmm)), "0.000")
                        ' The loop B FATR gain deltas mirror loop A: the register is negated,
                        ' actual = steady state + delta, and the bounds are 1..55, or 1..119 for
                        ' Kd.
                        Case Me.nudLoopBFatrKpDelta.Name
                            SetValue(Me.nudLoopBFatrKpDelta, -GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta)
                            Dim actualKx As Integer = CInt(Me.txtLoopBFatrKpSteadyState.Text) + Me.nudLoopBFatrKpDelta.Value
                            Me.txtLoopBFatrKpActual.Text = actualKx
                            CheckKxActual(Me.nudLoopBFatrKpDelta, actualKx, 1, 55)
                        Case Me.nudLoopBFatrKdDelta.Name
                            SetValue(Me.nudLoopBFatrKdDelta, -GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta)
                            Dim actualKx As Integer = CInt(Me.txtLoopBFatrKdSteadyState.Text) + Me.nudLoopBFatrKdDelta.Value
                            Me.txtLoopBFatrKdActual.Text = actualKx
                            CheckKxActual(Me.nudLoopBFatrKdDelta, actualKx, 1, 119)
                        Case Me.nudLoopBFatrKfp1Delta.Name
                            SetValue(Me.nudLoopBFatrKfp1Delta, -GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta)
                            Dim actualKx As Integer = CInt(Me.txtLoopBFatrKfp1SteadyState.Text) + Me.nudLoopBFatrKfp1Delta.Value
                            Me.txtLoopBFatrKfp1Actual.Text = actualKx
                            CheckKxActual(Me.nudLoopBFatrKfp1Delta, actualKx, 1, 55)
                        Case Me.nudLoopBFatrKfp2Delta.Name
                            SetValue(Me.nudLoopBFatrKfp2Delta, -GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta)
                            Dim actualKx As Integer = CInt(Me.txtLoopBFatrKfp2SteadyState.Text) + Me.nudLoopBFatrKfp2Delta.Value
                            Me.txtLoopBFatrKfp2Actual.Text = actualKx
                            CheckKxActual(Me.nudLoopBFatrKfp2Delta, actualKx, 1, 55)
                        ' The positive verror is shown as raw times Delta. The negative verror
                        ' below is negated, so a stored magnitude appears as a negative number.
                        Case Me.nudLoopANonLinearPositiveVerror.Name
                            SetValue(Me.nudLoopANonLinearPositiveVerror, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta)
                        ' Unlike the ATR Ki case above, the non-linear Ki actual adds the delta to
                        ' the steady state. For example, steady 20 and delta 4 give 24.
                        Case Me.nudLoopANlPosVerrKiDelta.Name
                            SetValue(Me.nudLoopANlPosVerrKiDelta, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta)
                            Me.txtLoopANonLinearPositiveVerrorKiActual.Text = (CInt(Me.txtLoopANonLinearPositiveVerrorKiSteadyState.Text) + Me.nudLoopANlPosVerrKiDelta.Value).ToString
                        Case Me.nudLoopANonLinearNegativeVerror.Name
                            SetValue(Me.nudLoopANonLinearNegativeVerror, -GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta)
                        Case Me.nudLoopANlNegVerrKiDelta.Name
                            SetValue(Me.nudLoopANlNegVerrKiDelta, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta)
                            Me.txtLoopANonLinearNegativeVerrorKiActual.Text = (CInt(Me.txtLoopANonLinearNegativeVerrorKiSteadyState.Text) + Me.nudLoopANlNegVerrKiDelta.Value).ToString
                        ' The loop B non-linear verror and Ki cases repeat the loop A signs and
                        ' sums with the loop B controls.
                        Case Me.nudLoopBNonLinearPositiveVerror.Name
                            SetValue(Me.nudLoopBNonLinearPositiveVerror, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta)
                        Case Me.nudLoopBNlPosVerrKiDelta.Name
                            SetValue(Me.nudLoopBNlPosVerrKiDelta, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta)
                            Me.txtLoopBNonLinearPositiveVerrorKiActual.Text = (CInt(Me.txtLoopBNonLinearPositiveVerrorKiSteadyState.Text) + Me.nudLoopBNlPosVerrKiDelta.Value).ToString
                        Case Me.nudLoopBNonLinearNegativeVerror.Name
                            SetValue(Me.nudLoopBNonLinearNegativeVerror, -GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta)
                        Case Me.nudLoopBNlNegVerrKiDelta.Name
                            SetValue(Me.nudLoopBNlNegVerrKiDelta, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta)
                            Me.txtLoopBNonLinearNegativeVerrorKiActual.Text = (CInt(Me.txtLoopBNonLinearNegativeVerrorKiSteadyState.Text) + Me.nudLoopBNlNegVerrKiDelta.Value).ToString
                        ' This case converts the same way as the default branch: signed check,
                        ' then value * Delta + Offset.
                        Case Me.nudLoopADvidOvershootCurrentGain.Name
                            If reg.Signed Then
                                SetValue(numericText, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), reg.Length) * reg.Delta + reg.Offset)
                            Else
                                SetValue(numericText, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset)
                            End If
                        Case Else
                            ' For signed registers the raw value is first reinterpreted through
                            ' UInt2Int with the register's bit Length. The result is value * Delta
                            ' + Offset; for example, unsigned raw 10 with Delta 0.5 and Offset 1
                            ' gives 6.
                            If reg.Signed Then
                                SetValue(numericText, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg), reg.Length) * reg.Delta + reg.Offset)
                            Else
                                SetValue(numericText, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg) * reg.Delta + reg.Offset)
                            End If
                    End Select
                Case GetType(ComboBox)
                    Dim temp As ComboBox = CType(controlItem, ComboBox)

                    Select Case controlItem.Name
                        ' Phase count is not read from a register here. Action_34_1A fills it
                        ' along with its dependent controls.
                        Case Me.cboLoopAAtrPhaseCount.Name
                            Me.Action_34_1A()

                        Case Me.cboLoopAAtrh1Control.Name
                            ' H_enable is the second character of the Int2Bin string of
                            ' LP0_ATRH_EN. With Length 2, raw 1 gives "01", so "1", and raw 2
                            ' gives "10", so "0". It compares with numbers through implicit
                            ' conversion.
                            Dim H_enable = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_ATRH_EN), Tahoe.LP0_ATRH_EN.Length).Substring(1, 1)
                            Dim H_gain = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_ATRH1_GAIN)
                            ' Disabled maps to index 0, and enabled with gains 0..3 maps to
                            ' indexes 1..4. Any other combination clears the selection and flags
                            ' an error.
                            If H_enable = 0 Then
                                Me.cboLoopAAtrh1Control.SelectedIndex = 0
                            ElseIf H_enable = 1 And H_gain = 0 Then
                                Me.cboLoopAAtrh1Control.SelectedIndex = 1
                            ElseIf H_enable = 1 And H_gain = 1 Then
                                Me.cboLoopAAtrh1Control.SelectedIndex = 2
                            ElseIf H_enable = 1 And H_gain = 2 Then
                                Me.cboLoopAAtrh1Control.SelectedIndex = 3
                            ElseIf H_enable = 1 And H_gain = 3 Then
                                Me.cboLoopAAtrh1Control.SelectedIndex = 4
                            Else
                                Me.cboLoopAAtrh1Control.SelectedIndex = -1
                                SetError(Me.cboLoopAAtrh1Control, "Select a valid item")
                            End If
                        Case Me.cboLoopAAtrh2Control.Name
                            Dim H = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_ATRH_EN)
                            ' Integer division drops the low bit, so raw 3 gives index 1 and raw 1
                            ' gives index 0.
                            Me.cboLoopAAtrh2Control.SelectedIndex = H \ 2
                        Case Me.cboLoopAAtrlControlMethod.Name
                            Dim L_enable = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_ATRL_EN)
                            Dim Lz_enable = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_ATRLZ_EN)

                            ' When both enables are 1, the method is index 0 and the min/max panel
                            ' and default button are enabled. With ATRL off, the method is index 1
                            ' whatever the Z enable holds. With ATRL on and the Z enable off, it
                            ' is index 2. Any other pair clears the selection.
                            If L_enable = 1 And Lz_enable = 1 Then
                                Me.cboLoopAAtrlControlMethod.SelectedIndex = 0
                                Me.pnlLoopAAtrlMinMax.Enabled = True
                                Me.btnLoopAAtrlDefaultHiZSetting.Enabled = True
                                ' The max-on-time handler is called directly, with the min-on-time
                                ' combo box as sender, so its dependent controls follow the new
                                ' method. The loop B branch below makes no such call.
                                Me.cboLoopAAtrlMaxOnTime_SelectedIndexChanged(Me.cboLoopAAtrlMinTonTime, Nothing)
                            ElseIf L_enable = 0 Then
                                Me.cboLoopAAtrlControlMethod.SelectedIndex = 1
                                Me.pnlLoopAAtrlMinMax.Enabled = False
                                Me.btnLoopAAtrlDefaultHiZSetting.Enabled = False
                                Me.cboLoopAAtrlMaxOnTime_SelectedIndexChanged(Me.cboLoopAAtrlMinTonTime, Nothing)
                            ElseIf L_enable = 1 And Lz_enable = 0 Then
                                Me.cboLoopAAtrlControlMethod.SelectedIndex = 2
                                Me.pnlLoopAAtrlMinMax.Enabled = False
                                Me.btnLoopAAtrlDefaultHiZSetting.Enabled = False
                                Me.cboLoopAAtrlMaxOnTime_SelectedIndexChanged(Me.cboLoopAAtrlMinTonTime, Nothing)
                            Else
                                Me.cboLoopAAtrlControlMethod.SelectedIndex = -1
                                SetError(Me.cboLoopAAtrlControlMethod, "Select a valid item")
                                Me.pnlLoopAAtrlMinMax.Enabled = False
                                Me.btnLoopAAtrlDefaultHiZSetting.Enabled = False
                            End If
                        Case Me.cboLoopAAtrlMinTonTime.Name

                            ' The raw register value is used directly as SelectedIndex. A value
                            ' outside the item list makes ComboBox throw, and the local Catch
                            ' turns that into an empty selection with an error.
                            reg = ControlDictionary(temp.Name)
                            Try
                                temp.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                                ' Call the function according to selected index
                                Me.cboLoopAAtrlControlMethod_SelectedIndexChanged(Me.cboLoopAAtrlControlMethod, Nothing)
                            Catch ex As Exception
                                temp.SelectedIndex = -1
                                SetError(temp, "Select a valid item")
                            End Try

                        ' The FATR phase count is filled by Action_37_4A instead of a register
                        ' read.
                        Case Me.cboLoopAFatrPhaseCount.Name
                            Me.Action_37_4A()
                        Case Me.cboLoopBAtrPhaseCount.Name
                            Me.Action_34_1B()
                        ' Loop B ATRH1 uses the same enable-bit and gain mapping as loop A, with
                        ' the LP1 registers.
                        Case Me.cboLoopBAtrh1Control.Name
                            Dim H_enable = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRH_EN), Tahoe.LP1_ATRH_EN.Length).Substring(1, 1)
                            Dim H_gain = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRH1_GAIN)
                            If H_enable = 0 Then
                                Me.cboLoopBAtrh1Control.SelectedIndex = 0
                            ElseIf H_enable = 1 And H_gain = 0 Then
                                Me.cboLoopBAtrh1Control.SelectedIndex = 1
                            ElseIf H_enable = 1 And H_gain = 1 Then
                                Me.cboLoopBAtrh1Control.SelectedIndex = 2
                            ElseIf H_enable = 1 And H_gain = 2 Then
                                Me.cboLoopBAtrh1Control.SelectedIndex = 3
                            ElseIf H_enable = 1 And H_gain = 3 Then
                                Me.cboLoopBAtrh1Control.SelectedIndex = 4
                            Else
                                Me.cboLoopBAtrh1Control.SelectedIndex = -1
                                SetError(Me.cboLoopBAtrh1Control, "Select a valid item")
                            End If
                        ' Loop B ATRH2 uses the same mapping as loop A: the enable register
                        ' divided by 2 gives the index.
                        Case Me.cboLoopBAtrh2Control.Name
                            Dim H = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRH_EN)
                            Me.cboLoopBAtrh2Control.SelectedIndex = H \ 2


                        ' The loop B control-method mapping and panel enablement match loop A.
                        Case Me.cboLoopBAtrlControlMethod.Name
                            Dim L_enable = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRL_EN)
                            Dim Lz_enable = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRLZ_EN)
                            If L_enable = 1 And Lz_enable = 1 Then
                                Me.cboLoopBAtrlControlMethod.SelectedIndex = 0
                                Me.pnlLoopBAtrlMinMax.Enabled = True
                                Me.btnLoopBAtrlDefaultHiZSetting.Enabled = True
                            ElseIf L_enable = 0 Then
                                Me.cboLoopBAtrlControlMethod.SelectedIndex = 1
                                Me.pnlLoopBAtrlMinMax.Enabled = False
                                Me.btnLoopBAtrlDefaultHiZSetting.Enabled = False
                            ElseIf L_enable = 1 And Lz_enable = 0 Then
                                Me.cboLoopBAtrlControlMethod.SelectedIndex = 2
                                Me.pnlLoopBAtrlMinMax.Enabled = False
                                Me.btnLoopBAtrlDefaultHiZSetting.Enabled = False
                            Else
                                Me.cboLoopBAtrlControlMethod.SelectedIndex = -1
                                SetError(Me.cboLoopBAtrlControlMethod, "Select a valid item")
                                Me.pnlLoopBAtrlMinMax.Enabled = False
                                Me.btnLoopBAtrlDefaultHiZSetting.Enabled = False
                            End If
                        Case Me.cboLoopBFatrPhaseCount.Name
                            Me.Action_37_4B()
                        Case Else
                            If (controlItem.Name = Me.cboLoopAFatrPhaseCount.Name) Or (controlItem.Name = Me.cboLoopBFatrPhaseCount.Name) Then
                                'do nothing
                            Else
                                ' By default the raw register is the item index, and an
                                ' out-of-range value leaves the combo box empty with an error.
                                reg = ControlDictionary(temp.Name)
                                Try
                                    temp.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                                Catch ex As Exception
                                    temp.SelectedIndex = -1
                                    SetError(temp, "Select a valid item")
                                End Try
                            End If
                    End Select
                ' Only the text boxes named below are written. The others keep their current text.
                Case GetType(TextBox)
                    Select Case controlItem.Name
                        Case Me.txtLoopAAtrKiSteadyState.Name
                            'do nothing
                        Case Me.txtLoopADvidSRFast.Name
                            ' The fast slew rate is shown as the raw register with no scaling.
                            Me.txtLoopADvidSRFast.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_DVID_SR_FAST).ToString()
                        Case Me.txtLoopADvidSRSlow.Name
                            ' Slow rate = fast raw / 2^(d + 1). For example, fast 12 with d = 1
                            ' gives 12 / 4 = 3.00.
                            Dim d = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_SR_SLOW_SEL_OTP)
                            Dim DenSR_SLOW As Integer = 2 ^ (d + 1)
                            Dim NumVal As Single = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_DVID_SR_FAST) / DenSR_SLOW)
                            Me.txtLoopADvidSRSlow.Text = Format(NumVal, "0.00")
                        Case Me.txtLoopAAtrKiSteadyState.Name
                        Case Me.txtLoopBDvidSRFast.Name
                            Me.txtLoopBDvidSRFast.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_DVID_SR_FAST).ToString()
                        Case Me.txtLoopBDvidSRSlow.Name
                            Dim d = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_SR_SLOW_SEL_OTP)
                            Dim DenSR_SLOW As Integer = 2 ^ (d + 1)
                            Dim NumVal As Single = (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_DVID_SR_FAST) / DenSR_SLOW)
                            Me.txtLoopBDvidSRSlow.Text = Format(NumVal, "0.00")

                        ' A DECAY_EXIT_PS of 0 shows the fixed text "Same as Before Decay", and
                        ' any non-zero value shows "PS2".
                        Case Me.txtLoopBDvidDecayPowerState.Name
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.DECAY_EXIT_PS) = 0 Then
                                Me.txtLoopBDvidDecayPowerState.Text = "Same as Before Decay"
                            Else
                                Me.txtLoopBDvidDecayPowerState.Text = "PS2"
                            End If
                    End Select
                ' Track bars read no register here. The Action_35_2 methods set them and their
                ' related controls.
                Case GetType(TrackBar)
                    Select Case controlItem.Name
                        Case Me.trkLoopADvidOvershoot.Name
                            Me.Action_35_2A()
                        Case Me.trkLoopBDvidOvershoot.Name
                            Me.Action_35_2B()
                    End Select
                Case GetType(Button)
                    'do nothing
            End Select


        Catch ex As Exception
            ' The full exception text, including the stack trace, is shown, and the refresh of
            ' this control is abandoned.
            MsgBox(ex.ToString)
        End Try

        ' This runs at the end of every call, including each recursive one, so the caption is
        ' reset whether or not an exception was caught.
        Me.btnWrite.Text = "Write to device"
    End Sub

End Class
