Imports System.Math
Imports System.Runtime.InteropServices

Partial Public Class SierraNonLinearControl
    Inherits Form

#Region "Synchronize with hardware registers"


    ''' <summary>
    ''' RefreshForm walks a control tree recursively and loads each leaf control from the registers
    ''' of SelectedGroupIndex/SelectedDeviceIndex. Containers are matched by exact runtime type, so
    ''' a subclass of Panel or GroupBox is not descended into and its children are not refreshed.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        ' Each recursive call has its own Try, so a failing control shows one message box while
        ' its siblings in the parent loop still refresh.
        Try

            ' Each time the content of the form controls is set with data from the Tahoe,
            ' the SelectedIndexChanged and ValueChanged events are invoked. This will trigger OtherwiseWarn which will ask if the
            ' user wants to download the new data and lose the control values written to the Tahoe. We want to avoid this. The straight
            ' forward approach is to temporarily uncouple this event handler, then if settings change during the data download to
            ' form, that is still ok At the conclusion of the download, the program will couple this event handler and the result
            ' will be that the OtherwiseWarn event will not trigger.


            '*****TABPAGE CONTROL*****
            If controlItem.GetType Is GetType(TabControl) Then
                Dim controlItemInstance As TabControl = CType(controlItem, TabControl)
                ' Only a TabControl is expanded page by page. A TabPage reached any other way is
                ' not matched by the Panel test because the type comparison is exact.
                For Each frmTapContainerTabpage As TabPage In controlItemInstance.TabPages
                    For Each frmTapContainerControl As Control In frmTapContainerTabpage.Controls
                        RefreshForm(frmTapContainerControl)
                    Next
                Next

                '*****GROUPBOX CONTROL***** 
            ElseIf controlItem.GetType Is GetType(GroupBox) Then
                Dim groupBoxInstance As GroupBox = CType(controlItem, GroupBox)
                For Each frmPnlControl As Control In groupBoxInstance.Controls
                    RefreshForm(frmPnlControl)
                Next

                '*****PANEL CONTROL*****
            ElseIf controlItem.GetType Is GetType(Panel) Then
                Dim pnlInstance As Panel = CType(controlItem, Panel)
                For Each frmPnlControl As Control In pnlInstance.Controls
                    RefreshForm(frmPnlControl)
                Next
            ElseIf controlItem.GetType Is GetType(CheckBox) Then
                Select Case controlItem.Name
                    ' These two check boxes are not loaded from registers, so they keep their
                    ' current state and need no ControlDictionary entry.
                    Case chkLoopADvidAdvancedSettings.Name, chkLoopBDvidAdvancedSettings.Name
                    Case Else
                        ' ControlDictionary must contain every other refreshed check box, numeric
                        ' box and combo by name. A missing name throws and reaches the outer
                        ' Catch.
                        Dim item As RegisterClass = ControlDictionary(controlItem.Name)
                        CType(controlItem, CheckBox).Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item))
                End Select

            ElseIf controlItem.GetType Is GetType(NumericUpDown) Then
                Dim item As RegisterClass = ControlDictionary(controlItem.Name)
                Dim nudControl As NumericUpDown = CType(controlItem, NumericUpDown)
                ' The register-table bounds and step are applied before the value is set, and the
                ' special cases below override them afterwards.
                nudControl.Minimum = CDec(item.Min)
                nudControl.Maximum = CDec(item.Max)
                nudControl.Increment = CDec(item.Delta)
                Select Case controlItem.Name
                    Case nudLoopAAtrh1Threshold.Name, nudLoopAAtrh2Threshold.Name, nudLoopBATRH1Threshold.Name, nudLoopBATRH2Threshold.Name
                        ' This overrides item.Min for the four immediate thresholds. Only a
                        ' register value of exactly zero is replaced by 5 and flagged, so the user
                        ' can write a corrected value.
                        nudControl.Minimum = 5 'An immediate threshold cannot be zero
                        ' The scaled value is stored in an Integer, so any fractional part of
                        ' register * Delta is rounded away.
                        Dim regValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item) * item.Delta
                        If regValue = 0 Then
                            SetValue(nudControl, 5)
                            SetWarning(nudControl, "Register value is below allowable minimum. Please click Write.")
                        Else
                            SetValue(nudControl, regValue)
                            SetWarning(nudControl, "")
                        End If

                    Case Else

                        Select Case controlItem.Name

                            '*****LOOP A ATR*****
                            Case nudLoopAAtrlKiDelta.Name '2.34
                                ' These named cases scale by item.Delta only. item.Offset and
                                ' item.Signed are applied only in the branches at the end of this
                                ' Select.
                                SetValue(nudControl, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item) * item.Delta)
                                txtLoopAAtrKiSteadyState.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_KI_INDEX_1PH).ToString
                                ' Here the delta is shown positive and subtracted from the steady
                                ' state. For example, a steady state of 40 and a delta of 3 give
                                ' an actual value of 37. The steady-state box is filled on the
                                ' line above, so CInt parses a number the same method just wrote.
                                txtLoopAAtrKiActual.Text = (CInt(txtLoopAAtrKiSteadyState.Text) - nudControl.Value).ToString
                            Case nudLoopAAtrKpDelta.Name '2.34
                                SetValue(nudControl, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item) * item.Delta)
                                Action_34_1A()
                            Case nudLoopAAtrlOnThreshold.Name, nudLoopAAtrlHysteresis.Name
                                'The ON threshold sets the index for Vth and Ton in a table and the
                                'Hysteresis is used by the DPWM to keep the PWM stable. The allowable
                                'values for the Hysteresis are limited by the Vth index due to the control table
                                Dim ATRL2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ATRL2_PS01_THR)
                                Dim ATRL1 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ATRL1_PS01_THR)

                                ' Both the ON threshold and the hysteresis control land in this
                                ' case, so the pair is recomputed once for each of them per
                                ' refresh. Each pass uses whatever Increment both controls hold at
                                ' that moment.
                                Dim iOnThreshIndex As Integer = CInt(ATRL2 * nudLoopAAtrlOnThreshold.Increment)
                                ' These 10..155 bounds replace the register-table bounds set
                                ' above, so they must be assigned after them.
                                nudLoopAAtrlOnThreshold.Maximum = 155
                                nudLoopAAtrlOnThreshold.Minimum = 10
                                If iOnThreshIndex > nudLoopAAtrlOnThreshold.Maximum Then
                                    iOnThreshIndex = CInt(nudLoopAAtrlOnThreshold.Maximum)
                                ElseIf iOnThreshIndex < nudLoopAAtrlOnThreshold.Minimum Then
                                    iOnThreshIndex = CInt(nudLoopAAtrlOnThreshold.Minimum)
                                End If
                                SetValue(nudLoopAAtrlOnThreshold, iOnThreshIndex)

                                ' Hysteresis is the gap between the ON index and ATRL1 scaled by
                                ' the hysteresis control's Increment. For example, with an
                                ' Increment of 5, ATRL2 = 20 and ATRL1 = 16 give an ON index of
                                ' 100 and a hysteresis of 100 - 80 = 20.
                                Dim iHysteresis As Integer = CInt(iOnThreshIndex - ATRL1 * nudLoopAAtrlHysteresis.Increment)

                                'bounding values sets the max and min for the hysteresis
                                nudLoopAAtrlHysteresis.Minimum = 5
                                Dim maxHysteresis As Integer = 0
                                ' Maximum hysteresis is min(30, OnIndex - 5). Because the ON index
                                ' is clamped to at least 10, this maximum is never below the
                                ' Minimum of 5, so the range is never empty. For example, OnIndex
                                ' 20 gives a maximum of 15, and OnIndex 100 gives 30.
                                If ((iOnThreshIndex - 5) > 30) Then
                                    maxHysteresis = 30
                                Else
                                    maxHysteresis = iOnThreshIndex - 5
                                End If
                                nudLoopAAtrlHysteresis.Maximum = maxHysteresis

                                'This is a safety net to keep from crashing the app at run time
                                If iHysteresis > nudLoopAAtrlHysteresis.Maximum Then
                                    iHysteresis = CInt(nudLoopAAtrlHysteresis.Maximum)
                                ElseIf iHysteresis < nudLoopAAtrlHysteresis.Minimum Then
                                    iHysteresis = CInt(nudLoopAAtrlHysteresis.Minimum)
                                End If
                                SetValue(nudLoopAAtrlHysteresis, iHysteresis)


                                '*****LOOP B ATR*****
                            Case nudLoopBAtrlKiDelta.Name
                                SetValue(nudControl, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item) * item.Delta)
                                txtLoopBAtrKiSteadyState.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_KI_INDEX_1PH).ToString
                                txtLoopBAtrKiActual.Text = (CInt(txtLoopBAtrKiSteadyState.Text) - nudControl.Value).ToString
                            Case nudLoopBAtrKpDelta.Name
                                SetValue(nudControl, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item) * item.Delta)
                                Action_34_1B()
                            Case nudLoopBAtrlOnThreshold.Name, nudLoopBAtrlHysteresis.Name
                                'The ON threshold sets the index for Vth and Ton in a table and the
                                'Hysteresis is used by the DPWM to keep the PWM stable. The allowable
                                'values for the Hysteresis are limited by the Vth index due to the control table
                                Dim ATRL2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRL2_PS01_THR)
                                Dim ATRL1 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRL1_PS01_THR)

                                Dim iOnThreshIndex As Integer = CInt(ATRL2 * nudLoopBAtrlOnThreshold.Increment)
                                nudLoopBAtrlOnThreshold.Maximum = 155
                                nudLoopBAtrlOnThreshold.Minimum = 10
                                If iOnThreshIndex > nudLoopBAtrlOnThreshold.Maximum Then
                                    iOnThreshIndex = CInt(nudLoopBAtrlOnThreshold.Maximum)
                                ElseIf iOnThreshIndex < nudLoopBAtrlOnThreshold.Minimum Then
                                    iOnThreshIndex = CInt(nudLoopBAtrlOnThreshold.Minimum)
                                End If
                                SetValue(nudLoopBAtrlOnThreshold, iOnThreshIndex)

                                Dim iHysteresis As Integer = CInt(iOnThreshIndex - ATRL1 * nudLoopBAtrlHysteresis.Increment)

                                'bounding values sets the max and min for the hysteresis
                                nudLoopBAtrlHysteresis.Minimum = 5
                                Dim maxHysteresis As Integer = 0
                                If ((iOnThreshIndex - 5) > 30) Then
                                    maxHysteresis = 30
                                Else
                                    maxHysteresis = iOnThreshIndex - 5
                                End If
                                nudLoopBAtrlHysteresis.Maximum = maxHysteresis

                                'This is a safety net to keep from crashing the app at run time
                                If iHysteresis > nudLoopBAtrlHysteresis.Maximum Then
                                    iHysteresis = CInt(nudLoopBAtrlHysteresis.Maximum)
                                ElseIf iHysteresis < nudLoopBAtrlHysteresis.Minimum Then
                                    iHysteresis = CInt(nudLoopBAtrlHysteresis.Minimum)
                                End If
                                SetValue(nudLoopBAtrlHysteresis, iHysteresis)

                                '*****LOOP A FATR*****
                            Case nudLoopAFatrDetector1MinFreq.Name
                                ' This field is shown raw, without Delta scaling. The 1..207
                                ' bounds override the register-table bounds set before the Select,
                                ' so they must come after those assignments.
                                nudControl.Minimum = 1
                                nudControl.Maximum = 207
                                nudControl.Increment = 1
                                SetValue(nudLoopAFatrDetector1MinFreq, _
                                    GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item))
                                ' ******************* Changes incorporated from 15th Oct 2013
                                ' factor in the increment and decrement
                                Dim Significant4bits As Integer = CInt(nudLoopAFatrDetector1MinFreq.Value \ 16)
                                Dim Last4bits As Integer = CInt(nudLoopAFatrDetector1MinFreq.Value Mod 16)
                                txtLoopAFatrDetector1MinFrequency.Text = Format(1000000 / (40 * (Last4bits + 16) * 2 ^ Significant4bits), "0.000")
                                ' ***********************************************************
                            Case nudLoopAFatrDetector2MinFreq.Name
                                nudControl.Minimum = 1
                                nudControl.Maximum = 207
                                nudControl.Increment = 1
                                SetValue(nudLoopAFatrDetector2MinFreq, _
                                         GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item))
                                ' ******************* Changes incorporated from 15th Oct 2013
                                ' factor in the increment and decrement
                                Dim Significant4bits As Integer = CInt(nudLoopAFatrDetector2MinFreq.Value \ 16)
                                Dim Last4bits As Integer = CInt(nudLoopAFatrDetector2MinFreq.Value Mod 16)
                                txtLoopAFatrDetector2MinFrequency.Text = Format(1000000 / (40 * (Last4bits + 16) * 2 ^ Significant4bits), "0.000")
                                ' ***********************************************************
                            Case nudLoopAFatrKpDelta.Name
                                ' The delta is shown as the negated scaled register, and actual =
                                ' steady state + delta. For example, a steady state of 40, a
                                ' register of 3 and a Delta of 1 show -3 and 37.
                                SetValue(nudLoopAFatrKpDelta, -GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item) * item.Delta)
                                'Now we will add the steady state fatr value to the new with delta offset to get the current active register value... so we can track kptol, kdtol...etc
                                Dim tempFatrKpActual As Integer = CInt(txtLoopAFatrKpSteadyState.Text) + nudLoopAFatrKpDelta.Value
                                txtLoopAFatrKpActual.Text = CStr(tempFatrKpActual)
                                'Now checking the value of kx actual and the corresponding modification of delta in case of crossing the bounds... it will prevent kx values to go negative in case of fatr or fvdc update modes
                                CheckKxActual(nudLoopAFatrKpDelta, tempFatrKpActual, 1, 55)
                            Case nudLoopAFatrKdDelta.Name
                                SetValue(nudLoopAFatrKdDelta, -GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item) * item.Delta)
                                'Now we will add the steady state fatr value to the new with delta offset to get the current active register value... so we can track kdtol...etc
                                Dim tempFatrKdActual As Integer = CInt(txtLoopAFatrKdSteadyState.Text) + nudLoopAFatrKdDelta.Value
                                txtLoopAFatrKdActual.Text = CStr(tempFatrKdActual)
                                'Now checking the value of kx actual and the corresponding modification of delta in case of crossing the bounds... it will prevent kx values to go negative in case of fatr or fvdc update modes
                                CheckKxActual(nudLoopAFatrKdDelta, tempFatrKdActual, 1, 119)

                            Case nudLoopAFatrKfp1Delta.Name
                                SetValue(nudLoopAFatrKfp1Delta, -GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item) * item.Delta)
                                'Now we will add the steady state fatr value to the new with delta offset to get the current active register value... so we can track kfp1tol...etc
                                Dim tempFatrKfp1Actual As Integer = CInt(txtLoopAFatrKfp1SteadyState.Text) + nudLoopAFatrKfp1Delta.Value
                                txtLoopAFatrKfp1Actual.Text = CStr(tempFatrKfp1Actual)
                                'Now checking the value of kx actual and the corresponding modification of delta in case of crossing the bounds... it will prevent kx values to go negative in case of fatr or fvdc update modes
                                CheckKxActual(nudLoopAFatrKfp1Delta, tempFatrKfp1Actual, 1, 55)

                            Case nudLoopAFatrKfp2Delta.Name
                                SetValue(nudLoopAFatrKfp2Delta, -GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item) * item.Delta)
                                'Now we will add the steady state fatr value to the new with delta offset to get the current active register value... so we can track kfp2tol...etc
                                Dim tempFatrKfp2Actual As Integer = CInt(txtLoopAFatrKfp2SteadyState.Text) + nudLoopAFatrKfp2Delta.Value
                                txtLoopAFatrKfp2Actual.Text = CStr(tempFatrKfp2Actual)
                                'Now checking the value of kx actual and the corresponding modification of delta in case of crossing the bounds... it will prevent kx values to go negative in case of fatr or fvdc update modes
                                CheckKxActual(nudLoopAFatrKfp2Delta, tempFatrKfp2Actual, 1, 55)

                            Case nudLoopBFatrDetector1MinFreq.Name
                                nudControl.Minimum = 1
                                nudControl.Maximum = 207
                                nudControl.Increment = 1
                                SetValue(nudLoopBFatrDetector1MinFreq, _
                                         GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item))
                                ' ******************* Changes incorporated from 15th Oct 2013
                                ' factor in the increment and decrement
                                Dim Significant4bits As Integer = CInt(nudLoopBFatrDetector1MinFreq.Value \ 16)
                                Dim Last4bits As Integer = CInt(nudLoopBFatrDetector1MinFreq.Value Mod 16)
                                txtLoopBFatrDetector1MinFrequency.Text = Format(1000000 / (40 * (Last4bits + 16) * 2 ^ Significant4bits), "0.000")
                                ' ***********************************************************

                            Case nudLoopBFatrDetector2MinFreq.Name
                                nudControl.Minimum = 1
                                nudControl.Maximum = 207
                                nudControl.Increment = 1
                                SetValue(nudLoopBFatrDetector2MinFreq, _
                                         GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item))
                                ' ******************* Changes incorporated from 15th Oct 2013
                                ' factor in the increment and decrement
                                Dim Significant4bits As Integer = CInt(nudLoopBFatrDetector2MinFreq.Value \ 16)
                                Dim Last4bits As Integer = CInt(nudLoopBFatrDetector2MinFreq.Value Mod 16)
                                txtLoopBFatrDetector2MinFrequency.Text = Format(1000000 / (40 * (Last4bits + 16) * 2 ^ Significant4bits), "0.000")
                                ' ***********************************************************
                            Case nudLoopBFatrKpDelta.Name
                                SetValue(nudLoopBFatrKpDelta, -GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item) * item.Delta)
                                'Now we will add the steady state fatr value to the new with delta offset to get the current active register value... so we can track kptol, kdtol...etc
                                Dim tempFatrKpActual As Integer = CInt(txtLoopBFatrKpSteadyState.Text) + nudLoopBFatrKpDelta.Value
                                txtLoopBFatrKpActual.Text = CStr(tempFatrKpActual)
                                'Now checking the value of kx actual and the corresponding modification of delta in case of crossing the bounds... it will prevent kx values to go negative in case of fatr or fvdc update modes
                                CheckKxActual(nudLoopBFatrKpDelta, tempFatrKpActual, 1, 55)
                            Case nudLoopBFatrKdDelta.Name
                                SetValue(nudLoopBFatrKdDelta, -GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item) * item.Delta)
                                'Now we will add the steady state fatr value to the new with delta offset to get the current active register value... so we can track kdtol...etc
                                Dim tempFatrKdActual As Integer = CInt(txtLoopBFatrKdSteadyState.Text) + nudLoopBFatrKdDelta.Value
                                txtLoopBFatrKdActual.Text = CStr(tempFatrKdActual)
                                'Now checking the value of kx actual and the corresponding modification of delta in case of crossing the bounds... it will prevent kx values to go negative in case of fatr or fvdc update modes
                                CheckKxActual(nudLoopBFatrKdDelta, tempFatrKdActual, 1, 119)

                            Case nudLoopBFatrKfp1Delta.Name
                                SetValue(nudLoopBFatrKfp1Delta, -GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item) * item.Delta)
                                'Now we will add the steady state fatr value to the new with delta offset to get the current active register value... so we can track kfp1tol...etc
                                Dim tempFatrKfp1Actual As Integer = CInt(txtLoopBFatrKfp1SteadyState.Text) + nudLoopBFatrKfp1Delta.Value
                                txtLoopBFatrKfp1Actual.Text = CStr(tempFatrKfp1Actual)
                                'Now checking the value of kx actual and the corresponding modification of delta in case of crossing the bounds... it will prevent kx values to go negative in case of fatr or fvdc update modes
                                CheckKxActual(nudLoopBFatrKfp1Delta, tempFatrKfp1Actual, 1, 55)
                            Case nudLoopBFatrKfp2Delta.Name
                                SetValue(nudLoopBFatrKfp2Delta, -GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item) * item.Delta)
                                'Now we will add the steady state fatr value to the new with delta offset to get the current active register value... so we can track kfp2tol...etc
                                Dim tempFatrKfp2Actual As Integer = CInt(txtLoopBFatrKfp2SteadyState.Text) + nudLoopBFatrKfp2Delta.Value
                                txtLoopBFatrKfp2Actual.Text = CStr(tempFatrKfp2Actual)
                                'Now checking the value of kx actual and the corresponding modification of delta in case of crossing the bounds... it will prevent kx values to go negative in case of fatr or fvdc update modes
                                CheckKxActual(nudLoopBFatrKfp2Delta, tempFatrKfp2Actual, 1, 55)

                            Case nudLoopANonLinearPositiveVerror.Name
                                SetValue(nudLoopANonLinearPositiveVerror, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item) * item.Delta)
                            Case nudLoopANlPosVerrKiDelta.Name
                                SetValue(nudLoopANlPosVerrKiDelta, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item) * item.Delta)
                                ' The nonlinear Verr Ki delta is added to the steady state rather
                                ' than subtracted, unlike the ATR Ki delta.
                                txtLoopANonLinearPositiveVerrorKiActual.Text = (CInt(txtLoopANonLinearPositiveVerrorKiSteadyState.Text) + nudLoopANlPosVerrKiDelta.Value).ToString
                            Case nudLoopANonLinearNegativeVerror.Name
                                ' The negative Verror is shown as the negated scaled register.
                                SetValue(nudLoopANonLinearNegativeVerror, -GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item) * item.Delta)
                            Case nudLoopANlNegVerrKiDelta.Name
                                SetValue(nudLoopANlNegVerrKiDelta, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item) * item.Delta)
                                txtLoopANonLinearNegativeVerrorKiActual.Text = (CInt(txtLoopANonLinearNegativeVerrorKiSteadyState.Text) + nudLoopANlNegVerrKiDelta.Value).ToString

                            Case nudLoopBNonLinearPositiveVerror.Name
                                SetValue(nudLoopBNonLinearPositiveVerror, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item) * item.Delta)
                            Case nudLoopBNlPosVerrKiDelta.Name
                                SetValue(nudLoopBNlPosVerrKiDelta, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item) * item.Delta)
                                txtLoopBNonLinearPositiveVerrorKiActual.Text = (CInt(txtLoopBNonLinearPositiveVerrorKiSteadyState.Text) + nudLoopBNlPosVerrKiDelta.Value).ToString
                            Case nudLoopBNonLinearNegativeVerror.Name
                                SetValue(nudLoopBNonLinearNegativeVerror, -GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item) * item.Delta)
                            Case nudLoopBNlNegVerrKiDelta.Name
                                SetValue(nudLoopBNlNegVerrKiDelta, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item) * item.Delta)
                                txtLoopBNonLinearNegativeVerrorKiActual.Text = (CInt(txtLoopBNonLinearNegativeVerrorKiSteadyState.Text) + nudLoopBNlNegVerrKiDelta.Value).ToString
                            Case nudLoopADvidOvershootCurrentGain.Name
                                If item.Signed Then
                                    ' Signed fields are first converted with UInt2Int over
                                    ' item.Length bits, then shown as value * Delta + Offset. For
                                    ' example, 3 * 0.5 + (-1) = 0.5.
                                    SetValue(nudControl, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item), item.Length) * item.Delta + item.Offset)
                                Else
                                    SetValue(nudControl, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item) * item.Delta + item.Offset)
                                End If
                            Case Else
                                If item.Signed Then
                                    SetValue(nudControl, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item), item.Length) * item.Delta + item.Offset)
                                Else
                                    SetValue(nudControl, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item) * item.Delta + item.Offset)
                                End If
                        End Select

                End Select

            ElseIf controlItem.GetType Is GetType(ComboBox) Then
                Dim cboControl As ComboBox = CType(controlItem, ComboBox)
                Select Case controlItem.Name

                        '*****LOOP A ATR*****
                    Case cboLoopAAtrPhaseCount.Name
                        Action_34_1A()
                    Case cboLoopAAtrh1Control.Name
                        ' Only the second character of the Length-wide binary string of ATRH_EN
                        ' drives ATRH1. Index 0 means that bit is clear, and indices 1..4 mean it
                        ' is set with a gain of 0..3. Any other combination clears the selection
                        ' and flags the combo.
                        Dim val As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ATRH_EN), Sierra.LP0_ATRH_EN.Length).Substring(1, 1)
                        Dim gain As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ATRH1_GAIN)
                        If val = 0 Then
                            cboLoopAAtrh1Control.SelectedIndex = 0
                        ElseIf (val = 1 And gain = 0) Then
                            cboLoopAAtrh1Control.SelectedIndex = 1
                        ElseIf (val = 1 And gain = 1) Then
                            cboLoopAAtrh1Control.SelectedIndex = 2
                        ElseIf (val = 1 And gain = 2) Then
                            cboLoopAAtrh1Control.SelectedIndex = 3
                        ElseIf (val = 1 And gain = 3) Then
                            cboLoopAAtrh1Control.SelectedIndex = 4
                        Else
                            cboLoopAAtrh1Control.SelectedIndex = -1
                            SetError(cboLoopAAtrh1Control, "Select a valid item")
                        End If

                    Case cboLoopAAtrh2Control.Name
                        Dim val = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ATRH_EN)
                        ' ATRH2 uses the bits above bit 0 of ATRH_EN. For example, a register
                        ' value of 3 gives index 1. A value at or beyond the item count makes
                        ' SelectedIndex throw, which lands in the outer Catch.
                        cboLoopAAtrh2Control.SelectedIndex = val \ 2
                    Case cboLoopAAtrlControlMethod.Name
                        Dim val As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ATRL_EN)
                        Dim val2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_ATRLZ_EN)
                        ' (ATRL_EN, ATRLZ_EN) = (1,1) selects index 0 and is the only state that
                        ' enables the min/max panel and the HiZ default button. Any ATRL_EN of 0
                        ' selects index 1 regardless of ATRLZ_EN, (1,0) selects 2, and anything
                        ' else is flagged.
                        If (val = 1 And val2 = 1) Then
                            cboLoopAAtrlControlMethod.SelectedIndex = 0
                            pnlLoopAAtrlMinMax.Enabled = True
                            btnLoopAAtrlDefaultHiZSetting.Enabled = True
                            'Application of minimum on-time.
                            cboLoopAAtrlMaxOnTime_SelectedIndexChanged(cboLoopAAtrlMinTonTime, Nothing)
                        ElseIf (val = 0) Then
                            cboLoopAAtrlControlMethod.SelectedIndex = 1
                            pnlLoopAAtrlMinMax.Enabled = False
                            btnLoopAAtrlDefaultHiZSetting.Enabled = False
                            'Application of minimum on-time.
                            cboLoopAAtrlMaxOnTime_SelectedIndexChanged(cboLoopAAtrlMinTonTime, Nothing)
                        ElseIf (val = 1 And val2 = 0) Then
                            cboLoopAAtrlControlMethod.SelectedIndex = 2
                            pnlLoopAAtrlMinMax.Enabled = False
                            btnLoopAAtrlDefaultHiZSetting.Enabled = False
                            'Application of minimum on-time.
                            cboLoopAAtrlMaxOnTime_SelectedIndexChanged(cboLoopAAtrlMinTonTime, Nothing)
                        Else
                            cboLoopAAtrlControlMethod.SelectedIndex = -1
                            SetError(cboLoopAAtrlControlMethod, "Select a valid item")
                            pnlLoopAAtrlMinMax.Enabled = False
                            btnLoopAAtrlDefaultHiZSetting.Enabled = False
                        End If
                    Case cboLoopAAtrlMinTonTime.Name
                        Dim item As RegisterClass = ControlDictionary(cboControl.Name)
                        ' This local Try confines an out-of-range register value to this combo: it
                        ' is cleared and flagged while the rest of the form keeps refreshing. An
                        ' exception from the control-method handler called below is flagged the
                        ' same way.
                        Try
                            cboControl.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item)
                            ' Disable hysteresis assignment for this mode
                            cboLoopAAtrlControlMethod_SelectedIndexChanged(cboLoopAAtrlControlMethod, Nothing)
                        Catch ex As Exception
                            cboControl.SelectedIndex = -1
                            SetError(cboControl, "Select a valid item")
                        End Try


                        '*****LOOP A FATR***** 
                    Case cboLoopAFatrPhaseCount.Name
                        Action_37_4A()

                        '*****LOOP B ATR*****
                    Case cboLoopBAtrPhaseCount.Name
                        Action_34_1B()
                    Case cboLoopBAtrh1Control.Name
                        Dim val As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRH_EN), Sierra.LP1_ATRH_EN.Length).Substring(1, 1)
                        Dim gain As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRH1_GAIN)
                        If val = 0 Then
                            cboLoopBAtrh1Control.SelectedIndex = 0
                        ElseIf (val = 1 And gain = 0) Then
                            cboLoopBAtrh1Control.SelectedIndex = 1
                        ElseIf (val = 1 And gain = 1) Then
                            cboLoopBAtrh1Control.SelectedIndex = 2
                        ElseIf (val = 1 And gain = 2) Then
                            cboLoopBAtrh1Control.SelectedIndex = 3
                        ElseIf (val = 1 And gain = 3) Then
                            cboLoopBAtrh1Control.SelectedIndex = 4
                        Else
                            cboLoopBAtrh1Control.SelectedIndex = -1
                            SetError(cboLoopBAtrh1Control, "Select a valid item")
                        End If
                    Case cboLoopBAtrh2Control.Name
                        Dim val = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRH_EN)
                        cboLoopBAtrh2Control.SelectedIndex = val \ 2
                    Case cboLoopBAtrlControlMethod.Name
                        Dim val As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRL_EN)
                        Dim val2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRLZ_EN)
                        If (val = 1 And val2 = 1) Then
                            cboLoopBAtrlControlMethod.SelectedIndex = 0
                            pnlLoopBAtrlMinMax.Enabled = True
                            btnLoopBAtrlDefaultHiZSetting.Enabled = True
                        ElseIf (val = 0) Then
                            cboLoopBAtrlControlMethod.SelectedIndex = 1
                            pnlLoopBAtrlMinMax.Enabled = False
                            btnLoopBAtrlDefaultHiZSetting.Enabled = False
                        ElseIf (val = 1 And val2 = 0) Then
                            cboLoopBAtrlControlMethod.SelectedIndex = 2
                            pnlLoopBAtrlMinMax.Enabled = False
                            btnLoopBAtrlDefaultHiZSetting.Enabled = False
                        Else
                            cboLoopBAtrlControlMethod.SelectedIndex = -1
                            SetError(cboLoopBAtrlControlMethod, "Select a valid item")
                            pnlLoopBAtrlMinMax.Enabled = False
                            btnLoopBAtrlDefaultHiZSetting.Enabled = False
                        End If


                        '*****LOOP B FATR*****
                    Case cboLoopBFatrPhaseCount.Name
                        Action_37_4B()

                    Case Else
                        If Not (controlItem.Name = cboLoopAFatrPhaseCount.Name Or controlItem.Name = cboLoopBFatrPhaseCount.Name) Then
                            Dim item As RegisterClass = ControlDictionary(cboControl.Name)
                            Try
                                ' The register value is used directly as the list index. A value
                                ' outside the item list throws, and the combo is cleared and
                                ' flagged instead.
                                cboControl.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, item)
                            Catch ex As Exception
                                cboControl.SelectedIndex = -1
                                SetError(cboControl, "Select a valid item")
                            End Try
                        End If
                End Select

            ElseIf controlItem.GetType Is GetType(TextBox) Then
                Select Case controlItem.Name
                    ' This box is left alone here because the ATR Ki delta case fills it. Text
                    ' boxes not named in this Select keep their current text.
                    Case txtLoopAAtrKiSteadyState.Name
                        'Do nothing this is automatically assigned by the algorithm
                    Case txtLoopADvidSRFast.Name
                        txtLoopADvidSRFast.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_DVID_SR_FAST).ToString
                    Case txtLoopADvidSRSlow.Name
                        Dim srSlow As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_SR_SLOW_SEL_OTP)
                        ' factor = 2 ^ (srSlow + 1). For example, srSlow 0 gives 2 and srSlow 2
                        ' gives 8, so a fast rate of 20 shows 10.00 and 2.50. Dividing into a
                        ' Single keeps the fractional part.
                        Dim factor As Integer = 2 ^ (srSlow + 1)
                        Dim slowSrValue As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_DVID_SR_FAST) / factor
                        txtLoopADvidSRSlow.Text = Format(slowSrValue, "0.00")

                    Case txtLoopBDvidSRFast.Name
                        txtLoopBDvidSRFast.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_DVID_SR_FAST).ToString
                    Case txtLoopBDvidSRSlow.Name
                        Dim srSlow As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_SR_SLOW_SEL_OTP)
                        Dim factor As Integer = 2 ^ (srSlow + 1)
                        Dim slowSrValue As Single = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_DVID_SR_FAST) / factor
                        txtLoopBDvidSRSlow.Text = Format(slowSrValue, "0.00")


                    Case txtLoopBDvidDecayPowerState.Name
                        Dim val As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.DECAY_EXIT_PS)
                        ' Only a value of 0 means "Same as Before Decay". Every nonzero value is
                        ' shown as PS2.
                        If val = 0 Then
                            txtLoopBDvidDecayPowerState.Text = "Same as Before Decay"
                        Else
                            txtLoopBDvidDecayPowerState.Text = "PS2"
                        End If

                End Select

            ElseIf controlItem.GetType Is GetType(TrackBar) Then
                Select Case controlItem.Name
                    Case trkLoopADvidOvershoot.Name
                        Action_35_2A()
                    Case trkLoopBDvidOvershoot.Name
                        Action_35_2B()
                End Select
            ElseIf controlItem.GetType Is GetType(Button) Then
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)

        End Try

        ' This runs at the end of every call, including each recursive call and calls that ended
        ' in the Catch.
        btnWrite.Text = "Write to device"
    End Sub
#End Region

End Class
