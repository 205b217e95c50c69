' Fills the form's controls from the register values of the device chosen by SelectedGroupIndex
' and SelectedDeviceIndex, by walking the control tree recursively from whatever control
' RefreshForm is given. Container controls (tab controls, group boxes, panels) only pass each
' child back into RefreshForm. Leaf controls read one or more registers through GetRegisterValue,
' using either the ControlDictionary entry keyed by the control's Name or a fixed register
' descriptor. Check boxes get a Boolean, numeric controls get scaled values and limits, and combo
' boxes get a selected index decoded from register combinations. Some combo branches also enable
' or disable related groups and report problems through SetWarning or SetError. Register values
' and ControlDictionary must be ready before a refresh, since every branch reads them directly.
Partial Public Class SequoiaInputSettings
    Inherits System.Windows.Forms.Form

#Region "General Form Functions"

    ''Handles the refreshing of the controls on the screen. Only works on windows forms controls defined in switch statement below to limit
    ''unneeded refreshing.
    ''@param controlItem, Control to refresh
    Private Sub RefreshForm(ByRef controlItem As Windows.Forms.Control)
        ' Each recursive call has its own Try, so an exception inside one child's refresh ends
        ' only that call. The parent's loop then goes on with the next child, and only calls that
        ' finish reach the button caption line at the end.
        Try
            ' Each branch assigns this before use. Generic branches take it from ControlDictionary
            ' by control name, while special cases use a fixed descriptor such as LPD_VIN_IOVP_THR
            ' or PIN_PWL_SLOPE.
            Dim registerItem As RegisterClass
            ' Select Case compares Type objects for equality, so only these exact control types
            ' match. A control derived from one of them falls to Case Else and is left as it is.
            Select Case controlItem.GetType
                'IF YOU GET A LARGE AMOUNT OF NULL COMPARISION ERRORS, CHECK HERE FOR A CONTROL DOES NOT HAVE A NAME
                Case GetType(TabControl)
                    ' Tab controls hold their children inside TabPages, so each page's Controls
                    ' collection is walked and every child is recursed into. Nested containers on
                    ' a page are reached the same way.
                    Dim controlDevice As TabControl = controlItem
                    For Each tabpage As TabPage In controlDevice.TabPages
                        For Each controlChild As Windows.Forms.Control In tabpage.Controls
                            RefreshForm(controlChild)
                        Next
                    Next
                ' Group boxes and panels are pure containers here. Their direct children are
                ' recursed into and nothing on the container itself changes.
                Case GetType(GroupBox)
                    Dim controlDevice As GroupBox = controlItem
                    For Each controlChild As Windows.Forms.Control In controlDevice.Controls
                        RefreshForm(controlChild)
                    Next
                Case GetType(Panel)
                    Dim controlDevice As Panel = controlItem
                    For Each controlChild As Windows.Forms.Control In controlDevice.Controls
                        RefreshForm(controlChild)
                    Next
                ' Buttons and picture boxes have no register behind them.
                Case GetType(Windows.Forms.Button)
                    'Nothing to be done
                Case GetType(Windows.Forms.PictureBox)
                    'Nothing to be done
                Case GetType(Windows.Forms.CheckBox)
                    ' The check box's Name must be a key in ControlDictionary. The register value
                    ' is turned into Checked through Int2Bln.
                    Dim current_CheckBox As CheckBox = DirectCast(controlItem, CheckBox)
                    Dim myGuiItem_String As String = controlItem.Name
                    registerItem = ControlDictionary(controlItem.Name)
                    current_CheckBox.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem))

                ' Numeric controls are dispatched by Name. Each Case compares against another
                ' control's Name string, and the first matching Case wins, so a name listed in two
                ' Cases only ever runs the earlier one.
                Case GetType(Windows.Forms.NumericUpDown)
                    Dim current_NumericUpDown As NumericUpDown
                    Dim myGuiItem_String As String = controlItem.Name
                    Select Case myGuiItem_String
                        ' The displayed value is the raw LPD_VIN_IOVP_THR register times its
                        ' Delta, for example raw 100 with Delta 0.5 gives 50. This branch does not
                        ' set Minimum or Maximum, so the clamp below uses whatever limits the
                        ' control already has.
                        Case nudVinOVP.Name
                            Dim Value As Single
                            current_NumericUpDown = nudVinOVP

                            registerItem = Sequoia.LPD_VIN_IOVP_THR
                            Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem) * registerItem.Delta

                            ' Minimum and Maximum are Decimal and Value is Single, hence the
                            ' conversions. An out-of-range register value is shown at the nearest
                            ' limit with a warning, so the control and the device disagree until
                            ' the user writes it back.
                            If Value < Convert.ToSingle(nudVinOVP.Minimum) Then
                                SetValue(current_NumericUpDown, Convert.ToSingle(nudVinOVP.Minimum))
                                SetWarning(nudVinOVP, "Register value is below minimum (" & nudVinOVP.Minimum & "). Please press Write to update the register.")
                            ElseIf Value > Convert.ToSingle(nudVinOVP.Maximum) Then
                                SetValue(nudVinOVP, Convert.ToSingle(nudVinOVP.Maximum))
                                SetWarning(nudVinOVP, "Register value is above maximum (" & nudVinOVP.Maximum & "). Please press Write to update the register.")
                            Else
                                SetValue(current_NumericUpDown, Value)
                                SetWarning(nudVinOVP, "")
                            End If
                        ' The shown gain is the raw register doubled when IIN_PWL_SLOPE_2X_EN
                        ' reads 1, for example raw 3000 becomes 6000, and otherwise raw as is. The
                        ' step is chosen from the value the control holds before this refresh
                        ' writes the new one: 1 up to 4095, 2 above it.
                        Case nudIinSenseGain.Name
                            Dim IinPwl_Slope_2x_EN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_PWL_SLOPE_2X_EN)
                            current_NumericUpDown = DirectCast(controlItem, NumericUpDown)
                            current_NumericUpDown.Minimum = 0
                            If current_NumericUpDown.Value <= 4095 Then
                                current_NumericUpDown.Increment = 1
                            Else
                                current_NumericUpDown.Increment = 2
                            End If
                            ' Only the value depends on the dictionary entry. Minimum and
                            ' Increment above are set even when the name is missing from
                            ' ControlDictionary.
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                registerItem = ControlDictionary(controlItem.Name)
                                If (IinPwl_Slope_2x_EN = 1) Then
                                    SetValue(current_NumericUpDown, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem) * 2)
                                Else
                                    SetValue(current_NumericUpDown, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem))
                                End If
                            End If
                            ' The companion text box shows the gain divided by 9600 and is taken
                            ' from the control after SetValue, for example a shown gain of 4800
                            ' gives 0.5.
                            txtBoxIinEqGain.Text = nudIinSenseGain.Value / 9600
                        ' Same scheme as the Iin gain but with a factor of 4 and
                        ' PIN_PWL_SLOPE_4X_EN, for example raw 1500 with the flag at 1 shows 6000.
                        ' The register is the fixed PIN_PWL_SLOPE descriptor, so no
                        ' ControlDictionary entry is needed, and the step becomes 4 above 4095.
                        Case nudPinSenseGain.Name
                            Dim PinPwl_Slope_4x_EN = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_PWL_SLOPE_4X_EN)
                            current_NumericUpDown = nudPinSenseGain
                            current_NumericUpDown.Minimum = 0
                            If current_NumericUpDown.Value <= 4095 Then
                                current_NumericUpDown.Increment = 1
                            Else
                                current_NumericUpDown.Increment = 4
                            End If
                            registerItem = Sequoia.PIN_PWL_SLOPE
                            If (PinPwl_Slope_4x_EN = 1) Then
                                SetValue(current_NumericUpDown, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem) * 4)
                            Else
                                SetValue(current_NumericUpDown, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem))
                            End If

                        ' These gains show the raw register with no Delta or Offset applied. The
                        ' range is 0 to 2^Length - 1, for example a 10-bit field allows 0 to 1023,
                        ' and the limits are set before SetValue so the new value fits.
                        Case nudVinSenseGain.Name, nudPiIinSenseGain.Name, nudPiVinSenseGain.Name, nudVinSenseGain.Name, nudVauxSenseGain.Name, nudIinEstimateGain.Name, nudVsysSenseGain.Name
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                registerItem = ControlDictionary(controlItem.Name)
                                current_NumericUpDown = DirectCast(controlItem, NumericUpDown)
                                current_NumericUpDown.Minimum = 0
                                current_NumericUpDown.Maximum = 2 ^ registerItem.Length - 1
                                current_NumericUpDown.Increment = 1
                                registerItem = ControlDictionary(controlItem.Name)
                                SetValue(current_NumericUpDown, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem))
                            End If
                        ' These resistor inputs have no register and are not touched, so values
                        ' the user typed survive a refresh.
                        Case nudVinSenseR1.Name, nudVinSenseR2.Name, nudVauxSenseR1.Name, nudVauxSenseR2.Name, nudVsysSenseR1.Name, nudVsysSenseR2.Name
                            'Do nothing because these are just helper values
                        Case nudIinEstimateGain.Name
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                registerItem = ControlDictionary(controlItem.Name)
                                current_NumericUpDown = DirectCast(controlItem, NumericUpDown)
                                current_NumericUpDown.Minimum = registerItem.Min
                                current_NumericUpDown.Maximum = registerItem.Max
                                current_NumericUpDown.Increment = registerItem.Delta
                                If registerItem.Signed Then
                                    SetValue(current_NumericUpDown, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem), registerItem.Length) * registerItem.Delta + registerItem.Offset)
                                Else
                                    SetValue(current_NumericUpDown, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem) * registerItem.Delta + registerItem.Offset)
                                End If
                            End If
                        ' Generic numeric path: Minimum, Maximum and Increment come from the
                        ' register descriptor, and the shown value is raw times Delta plus Offset.
                        ' For example raw 20, Delta 0.25 and Offset 1 give 6. Signed fields are
                        ' first passed through UInt2Int with the field Length before scaling.
                        Case Else
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                registerItem = ControlDictionary(controlItem.Name)
                                current_NumericUpDown = DirectCast(controlItem, NumericUpDown)
                                ' The limits are applied before the value, so the control already
                                ' carries the register's range when SetValue runs.
                                current_NumericUpDown.Minimum = registerItem.Min
                                current_NumericUpDown.Maximum = registerItem.Max
                                current_NumericUpDown.Increment = registerItem.Delta
                                If registerItem.Signed Then
                                    SetValue(current_NumericUpDown, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem), registerItem.Length) * registerItem.Delta + registerItem.Offset)
                                Else
                                    SetValue(current_NumericUpDown, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem) * registerItem.Delta + registerItem.Offset)
                                End If
                            End If
                    End Select
                ' Combo boxes are dispatched by Name like numeric controls. Most special cases
                ' decode several registers into one index, and a value of -1 means no valid
                ' combination was found.
                Case GetType(Windows.Forms.ComboBox)
                    Dim current_ComboBox As ComboBox
                    Dim myGuiItem_String As String = controlItem.Name
                    Select Case myGuiItem_String

                        ' Decoding table for (PI_CAL_TIME_SEL, PIP_CAL_BYPASS): (0,1) gives 0,
                        ' (0,0) gives 1, (1,0) gives 2, (2,0) gives 3 and (3,0) gives 4. Any other
                        ' pair, such as (1,1), clears the selection.
                        Case cboPiCalTime.Name
                            Dim PiCalTimeSelect = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_CAL_TIME_SEL)
                            Dim PiPCalBypass = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIP_CAL_BYPASS)
                            If ((PiCalTimeSelect = 0) And (PiPCalBypass = 1)) Then
                                cboPiCalTime.SelectedIndex = 0
                            ElseIf ((PiCalTimeSelect = 0) And (PiPCalBypass = 0)) Then
                                cboPiCalTime.SelectedIndex = 1
                            ElseIf ((PiCalTimeSelect = 1) And (PiPCalBypass = 0)) Then
                                cboPiCalTime.SelectedIndex = 2
                            ElseIf ((PiCalTimeSelect = 2) And (PiPCalBypass = 0)) Then
                                cboPiCalTime.SelectedIndex = 3
                            ElseIf ((PiCalTimeSelect = 3) And (PiPCalBypass = 0)) Then
                                cboPiCalTime.SelectedIndex = 4
                            Else
                                cboPiCalTime.SelectedIndex = -1
                                ' The error is attached to the combo box's Parent container, not
                                ' to the combo box.
                                SetError(cboPiCalTime.Parent, "select a valid item")
                            End If

                        ' Register values 0, 1 and 3 map to indices 0, 1 and 2, and any other
                        ' value, including 2, is flagged. For value 3 the ISYS_SRC_SEL register is
                        ' also read, and a reading of 1 puts a warning on the parent container.
                        Case cboVauxSource.Name
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                registerItem = ControlDictionary(controlItem.Name)
                                current_ComboBox = DirectCast(controlItem, ComboBox)
                                Select Case GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem)
                                    Case 0
                                        current_ComboBox.SelectedIndex = 0
                                    Case 1
                                        current_ComboBox.SelectedIndex = 1
                                    Case 3
                                        current_ComboBox.SelectedIndex = 2
                                        Dim Isys_Src_Sel_Esw_Tsen1 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ISYS_SRC_SEL)
                                        SetWarning(current_ComboBox, "")
                                        If (Isys_Src_Sel_Esw_Tsen1 = 1) Then
                                            SetWarning(current_ComboBox.Parent, "TSEN2 is set for 2 Function, please double check which function will be used.")
                                        End If
                                    Case Else
                                        current_ComboBox.SelectedIndex = -1
                                        SetError(current_ComboBox.Parent, "Select a valid item")
                                End Select
                            End If
                        ' The index is the PI_MEAS_EN value itself. A value outside the item list
                        ' makes the SelectedIndex setter throw ArgumentOutOfRangeException, which
                        ' ends this call before the gain control's Enabled state is updated.
                        Case cboVinSenseType.Name
                            Dim vinsense_ntype As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_MEAS_EN)
                            ' nudVinSenseGain is usable only when PI_MEAS_EN reads 0.
                            cboVinSenseType.SelectedIndex = vinsense_ntype

                            If vinsense_ntype = 0 Then
                                nudVinSenseGain.Enabled = True
                            Else
                                nudVinSenseGain.Enabled = False
                            End If
                        Case cboVinOVPResponse.Name
                            ' Bit 13 of each mask is taken by integer division by 2^13 and then
                            ' Mod 2, for example a mask of 8192 gives 1 and a mask of 16384 gives
                            ' 0. A clear shutdown bit selects 0 whatever the hiccup bit holds.
                            ' Shutdown set with hiccup clear selects 2, and both set selects 1.
                            Dim VIN_OVP_SDN_EN As Integer = CInt(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SHUTDOWN_MASK_15_0) \ (2 ^ 13) Mod 2)
                            Dim VIN_OVP_HIC_EN As Integer = CInt(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.HICCUP_SHUTDOWN_MASK_15_0) \ (2 ^ 13) Mod 2)
                            If VIN_OVP_SDN_EN = 0 Then
                                cboVinOVPResponse.SelectedIndex = 0
                            ElseIf VIN_OVP_HIC_EN = 0 Then
                                cboVinOVPResponse.SelectedIndex = 2
                            Else
                                cboVinOVPResponse.SelectedIndex = 1
                            End If
                        ' Decoding for (VAUX_MEAS_EN, VAUX_LOOP_EN): (0,0) gives 0 and disables
                        ' the source combo, while (1,1), (1,2) and (1,3) give 1 to 3 and enable
                        ' it. Anything else clears the selection and also disables the source
                        ' combo.
                        Case cboVauxEnabledFor.Name
                            Dim Vaux_Meas_En_Verr_Tsen2 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.VAUX_MEAS_EN)
                            Dim Vaux_Loop_En = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.VAUX_LOOP_EN)

                            If ((Vaux_Meas_En_Verr_Tsen2 = 0) And (Vaux_Loop_En = 0)) Then
                                cboVauxEnabledFor.SelectedIndex = 0
                                cboVauxSource.Enabled = False
                            ElseIf ((Vaux_Meas_En_Verr_Tsen2 = 1) And (Vaux_Loop_En = 1)) Then
                                cboVauxEnabledFor.SelectedIndex = 1
                                cboVauxSource.Enabled = True
                            ElseIf ((Vaux_Meas_En_Verr_Tsen2 = 1) And (Vaux_Loop_En = 2)) Then
                                cboVauxEnabledFor.SelectedIndex = 2
                                cboVauxSource.Enabled = True
                            ElseIf ((Vaux_Meas_En_Verr_Tsen2 = 1) And (Vaux_Loop_En = 3)) Then
                                cboVauxEnabledFor.SelectedIndex = 3
                                cboVauxSource.Enabled = True
                            Else
                                cboVauxEnabledFor.SelectedIndex = -1
                                SetError(cboVauxEnabledFor.Parent, "select a valid item")
                                cboVauxSource.Enabled = False
                            End If


                        Case cboVauxUVPResponse.Name
                            ' The bit is read as character 7, counting from zero, of the string
                            ' Int2Bin returns, parsed as 0 or 1. Which register bit that is
                            ' depends on how Int2Bin lays out its string. The mapping to an index
                            ' is the same as for the VIN OVP response.
                            Dim shuntdown_mask_23_16 As Integer = CInt(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SHUTDOWN_MASK_23_16), -1).Substring(7, 1))
                            Dim hiccup_shuntdown_mask_23_16 As Integer = CInt(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.HICCUP_SHUTDOWN_MASK_23_16), -1).Substring(7, 1))
                            If shuntdown_mask_23_16 = 0 Then
                                cboVauxUVPResponse.SelectedIndex = 0
                            ElseIf hiccup_shuntdown_mask_23_16 = 0 Then
                                cboVauxUVPResponse.SelectedIndex = 2
                            Else
                                cboVauxUVPResponse.SelectedIndex = 1
                            End If
                        Case cboIinSource.Name
                            ' All seven registers are read up front, and the item list is then
                            ' rebuilt for the selected device's PartNumber. The index is chosen by
                            ' matching the register combination, and each match also switches the
                            ' related groups and cboPiCalTime on or off so that only the settings
                            ' for that source can be edited.
                            Dim Isys_Src_Sel_4 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ISYS_SRC_SEL)
                            Dim IinEstEn = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_EST_EN)
                            Dim Pi_Meas_En_Verr_Tsen2 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_MEAS_EN)
                            Dim Iin_Meas_En = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_MEAS_EN)
                            Dim Psys_Enable = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE)
                            Dim Psys_2P0_Src_Sel = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_2P0_SRC_SEL)
                            Dim LP3_PSYS_INPUT_IS_ISYS = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_INPUT_IS_ISYS)
                            ' Clearing the items also drops the current selection, so every path
                            ' below must set SelectedIndex again. The list always matches the part
                            ' shown in this refresh.
                            cboIinSource.Items.Clear()
                            Select Case GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber
                                Case "XDPE14283A", "XDPE18287A"
                                    cboIinSource.Items.Add("Estimate Iin (Psys/Isys disabled)")
                                    cboIinSource.Items.Add("Iin sense amplifier with TSEN2_ISYS_VAUX pin (Isys)")
                                    ' For the first part-number case, index 0 needs the estimate
                                    ' enabled with every other source register at 0. Index 1 needs
                                    ' the full Isys combination with PSYS_2P0_SRC_SEL at 3, and
                                    ' anything else is an error.
                                    If ((Isys_Src_Sel_4 = 0) And (Iin_Meas_En = 0) And (Psys_Enable = 0) And (Psys_2P0_Src_Sel = 0) And (Pi_Meas_En_Verr_Tsen2 = 0) And (IinEstEn = 1)) Then
                                        cboIinSource.SelectedIndex = 0
                                        grpIinPiMeasurement.Enabled = False
                                        cboPiCalTime.Enabled = False
                                        grpIinCurrentSense.Enabled = False
                                        grpIinEstimate.Enabled = True
                                        grpPwrin.Enabled = False
                                    ElseIf ((Isys_Src_Sel_4 = 1) And (Iin_Meas_En = 1) And (Psys_Enable = 1) And (Psys_2P0_Src_Sel = 3) And (LP3_PSYS_INPUT_IS_ISYS = 1) And (Pi_Meas_En_Verr_Tsen2 = 0) And (IinEstEn = 0)) Then
                                        cboIinSource.SelectedIndex = 1
                                        grpIinPiMeasurement.Enabled = False
                                        cboPiCalTime.Enabled = False
                                        grpIinCurrentSense.Enabled = True
                                        grpIinEstimate.Enabled = False
                                        grpPwrin.Enabled = False
                                        ' The error on the parent is cleared first. If
                                        ' TS_VAUX_SRC_SEL reads 3, a warning about the shared
                                        ' TSEN2 pin is then added.
                                        Dim TsVaux_Src_Sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TS_VAUX_SRC_SEL)
                                        SetError(cboIinSource.Parent, "")
                                        If (TsVaux_Src_Sel = 3) Then
                                            SetWarning(cboIinSource.Parent, "TSEN2 is set for 2 Function, please double check which function will be used.")
                                        End If
                                    Else
                                        cboIinSource.SelectedIndex = -1
                                        SetError(cboIinSource.Parent, "select a valid item")
                                        grpIinEstimate.Enabled = False
                                        grpIinCurrentSense.Enabled = False
                                        grpIinPiMeasurement.Enabled = False
                                        cboPiCalTime.Enabled = False
                                        grpPwrin.Enabled = False
                                    End If
                                ' For this part, IIN_EST_EN at 1 selects the estimate whatever the
                                ' other registers hold. "Disabled" needs PI, Iin measurement, Psys
                                ' and the estimate all at 0.
                                Case "XDPE14243A"
                                    cboIinSource.Items.Add("Estimate Iin (Psys/Isys disabled)")
                                    cboIinSource.Items.Add("Disabled")
                                    If ((IinEstEn = 1)) Then
                                        cboIinSource.SelectedIndex = 0
                                        grpIinPiMeasurement.Enabled = False
                                        cboPiCalTime.Enabled = False
                                        grpIinCurrentSense.Enabled = False
                                        grpIinEstimate.Enabled = True
                                        grpPwrin.Enabled = False
                                    ElseIf ((Pi_Meas_En_Verr_Tsen2 = 0) And (Iin_Meas_En = 0) And (Psys_Enable = 0) And (IinEstEn = 0)) Then
                                        cboIinSource.SelectedIndex = 1
                                        grpIinPiMeasurement.Enabled = False
                                        cboPiCalTime.Enabled = False
                                        grpIinCurrentSense.Enabled = False
                                        grpIinEstimate.Enabled = False
                                        grpPwrin.Enabled = False
                                    Else
                                        cboIinSource.SelectedIndex = -1
                                        SetError(cboIinSource.Parent, "select a valid item")
                                        grpIinEstimate.Enabled = False
                                        grpIinCurrentSense.Enabled = False
                                        grpIinPiMeasurement.Enabled = False
                                        cboPiCalTime.Enabled = False
                                        grpPwrin.Enabled = False
                                    End If
                                Case "XDPE14284A", "XDPE18284A"
                                    ' With the common footprint checked, only one fixed item is
                                    ' offered, selected and locked, and no register is consulted.
                                    ' The group enables are not changed in this path, so they keep
                                    ' their earlier state.
                                    If chkCommonFootprint.Checked = True Then
                                        cboIinSource.Items.Add("Iin Sense Amplifier with TSEN2_ISYS_VAUX pin (Isys)")
                                        cboIinSource.SelectedIndex = 0
                                        cboIinSource.Enabled = False
                                    Else
                                        cboIinSource.Enabled = True
                                        cboIinSource.Items.Add("Estimate Iin (Psys/Isys disabled)")
                                        cboIinSource.Items.Add("Iin Sense Amplifier with TSEN2_ISYS_VAUX pin (Isys)")
                                        cboIinSource.Items.Add("Iin Sense Amplifier with PSYSP_IINSEN_VAUX pin (Isys)")
                                        cboIinSource.Items.Add("PI Sense (Isys)")
                                        cboIinSource.Items.Add("PwrIn Sense with PSYSP_IINSEN_VAUX pin (Psys)")
                                        cboIinSource.Items.Add("Vsys")
                                        cboIinSource.Items.Add("Disabled")
                                        ' PI measurement is checked first, then the estimate
                                        ' enable, so either one wins over every later combination.
                                        ' These two branches also set the matching group
                                        ' enables.
                                        If ((Pi_Meas_En_Verr_Tsen2 = 1)) Then
                                            cboIinSource.SelectedIndex = 3
                                            grpIinPiMeasurement.Enabled = True
                                            cboPiCalTime.Enabled = True
                                            grpIinCurrentSense.Enabled = False
                                            grpIinEstimate.Enabled = False
                                            grpPwrin.Enabled = False
                                        ElseIf ((IinEstEn = 1)) Then
                                            cboIinSource.SelectedIndex = 0
                                            grpIinPiMeasurement.Enabled = False
                                            cboPiCalTime.Enabled = False
                                            grpIinCurrentSense.Enabled = False
                                            grpIinEstimate.Enabled = True
                                            grpPwrin.Enabled = False
                                        ElseIf ((IinEstEn = 1)) Then
                                            cboIinSource.SelectedIndex = 0
                                            grpIinPiMeasurement.Enabled = False
                                            cboPiCalTime.Enabled = False
                                            grpIinCurrentSense.Enabled = False
                                            grpIinEstimate.Enabled = True
                                            grpPwrin.Enabled = False
                                        ElseIf ((Pi_Meas_En_Verr_Tsen2 = 0) And (Iin_Meas_En = 1) And (Psys_Enable = 1) And (IinEstEn = 0) And (Isys_Src_Sel_4 = 1) And (Psys_2P0_Src_Sel = 3) And (LP3_PSYS_INPUT_IS_ISYS = 1)) Then
                                            cboIinSource.SelectedIndex = 1
                                            grpIinPiMeasurement.Enabled = False
                                            cboPiCalTime.Enabled = False
                                            grpIinCurrentSense.Enabled = True
                                            grpIinEstimate.Enabled = False
                                            grpPwrin.Enabled = False
                                            Dim TsVaux_Src_Sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TS_VAUX_SRC_SEL)
                                            SetError(cboIinSource.Parent, "")
                                            If (TsVaux_Src_Sel = 3) Then
                                                SetWarning(cboIinSource.Parent, "TSEN2 is set for 2 Function, please double check which function will be used.")
                                            End If
                                        ElseIf ((Pi_Meas_En_Verr_Tsen2 = 0) And (Iin_Meas_En = 1) And (Psys_Enable = 1) And (IinEstEn = 0) And (Isys_Src_Sel_4 = 0) And (Psys_2P0_Src_Sel = 3) And (LP3_PSYS_INPUT_IS_ISYS = 1)) Then
                                            cboIinSource.SelectedIndex = 2
                                            grpIinPiMeasurement.Enabled = False
                                            cboPiCalTime.Enabled = False
                                            grpIinCurrentSense.Enabled = True
                                            grpIinEstimate.Enabled = False
                                            grpPwrin.Enabled = False
                                        ElseIf ((Pi_Meas_En_Verr_Tsen2 = 1)) Then
                                            cboIinSource.SelectedIndex = 3
                                            grpIinPiMeasurement.Enabled = True
                                            cboPiCalTime.Enabled = True
                                            grpIinCurrentSense.Enabled = False
                                            grpIinEstimate.Enabled = False
                                            grpPwrin.Enabled = False
                                        ElseIf ((Pi_Meas_En_Verr_Tsen2 = 0) And (Iin_Meas_En = 1) And (Psys_Enable = 1) And (IinEstEn = 0) And (Isys_Src_Sel_4 = 0) And (Psys_2P0_Src_Sel = 2) And (LP3_PSYS_INPUT_IS_ISYS = 0)) Then
                                            cboIinSource.SelectedIndex = 4
                                            grpIinPiMeasurement.Enabled = False
                                            cboPiCalTime.Enabled = False
                                            grpIinCurrentSense.Enabled = True
                                            grpIinEstimate.Enabled = True
                                            grpPwrin.Enabled = True
                                        ElseIf ((Pi_Meas_En_Verr_Tsen2 = 0) And (Iin_Meas_En = 1) And (Psys_Enable = 1) And (IinEstEn = 0) And (Isys_Src_Sel_4 = 0) And (Psys_2P0_Src_Sel = 1) And (LP3_PSYS_INPUT_IS_ISYS = 1)) Then
                                            cboIinSource.SelectedIndex = 5
                                            grpIinPiMeasurement.Enabled = False
                                            cboPiCalTime.Enabled = False
                                            grpIinCurrentSense.Enabled = True
                                            grpIinEstimate.Enabled = True
                                            grpPwrin.Enabled = True
                                        ElseIf ((Pi_Meas_En_Verr_Tsen2 = 0) And (Iin_Meas_En = 0) And (Psys_Enable = 0) And (IinEstEn = 0)) Then
                                            cboIinSource.SelectedIndex = 6
                                            grpIinPiMeasurement.Enabled = False
                                            cboPiCalTime.Enabled = False
                                            grpIinCurrentSense.Enabled = False
                                            grpIinEstimate.Enabled = False
                                            grpPwrin.Enabled = False
                                        Else
                                            cboIinSource.SelectedIndex = -1
                                            SetError(cboIinSource.Parent, "select a valid item")
                                            grpIinEstimate.Enabled = False
                                            grpIinCurrentSense.Enabled = False
                                            grpIinPiMeasurement.Enabled = False
                                            cboPiCalTime.Enabled = False
                                            grpPwrin.Enabled = False
                                        End If
                                    End If
                                ' Any other part number gets the full seven-item list. The same
                                ' precedence applies: PI measurement is checked first, then the
                                ' estimate enable, then the exact Isys, Psys and Vsys
                                ' combinations.
                                Case Else
                                    cboIinSource.Enabled = True
                                    cboIinSource.Items.Add("Estimate Iin (Psys/Isys disabled)")
                                    cboIinSource.Items.Add("Iin Sense Amplifier with TSEN2_ISYS_VAUX pin (Isys)")
                                    cboIinSource.Items.Add("Iin Sense Amplifier with PSYSP_IINSEN_VAUX pin (Isys)")
                                    cboIinSource.Items.Add("PI Sense (Isys)")
                                    cboIinSource.Items.Add("PwrIn Sense with PSYSP_IINSEN_VAUX pin (Psys)")
                                    cboIinSource.Items.Add("Vsys")
                                    cboIinSource.Items.Add("Disabled")
                                    ' PI_MEAS_EN at 1 wins before anything else, so PI at 1
                                    ' together with IIN_EST_EN at 1 still shows "PI Sense".
                                    If ((Pi_Meas_En_Verr_Tsen2 = 1)) Then
                                        cboIinSource.SelectedIndex = 3
                                        grpIinPiMeasurement.Enabled = True
                                        cboPiCalTime.Enabled = True
                                        grpIinCurrentSense.Enabled = False
                                        grpIinEstimate.Enabled = False
                                        grpPwrin.Enabled = False
                                    ElseIf ((IinEstEn = 1)) Then
                                        cboIinSource.SelectedIndex = 0
                                        grpIinPiMeasurement.Enabled = False
                                        cboPiCalTime.Enabled = False
                                        grpIinCurrentSense.Enabled = False
                                        grpIinEstimate.Enabled = True
                                        grpPwrin.Enabled = False

                                    ElseIf ((IinEstEn = 1) And (LP3_PSYS_INPUT_IS_ISYS = 1)) Then
                                        cboIinSource.SelectedIndex = 0
                                        grpIinPiMeasurement.Enabled = False
                                        cboPiCalTime.Enabled = False
                                        grpIinCurrentSense.Enabled = False
                                        grpIinEstimate.Enabled = True
                                        grpPwrin.Enabled = False
                                    ElseIf ((Pi_Meas_En_Verr_Tsen2 = 0) And (Iin_Meas_En = 1) And (Psys_Enable = 1) And (IinEstEn = 0) And (Isys_Src_Sel_4 = 1) And (Psys_2P0_Src_Sel = 3) And (LP3_PSYS_INPUT_IS_ISYS = 1)) Then
                                        cboIinSource.SelectedIndex = 1
                                        grpIinPiMeasurement.Enabled = False
                                        cboPiCalTime.Enabled = False
                                        grpIinCurrentSense.Enabled = True
                                        grpIinEstimate.Enabled = False
                                        grpPwrin.Enabled = False
                                        ' As in the other parts, the parent error is cleared
                                        ' first, and a warning is added when TS_VAUX_SRC_SEL reads
                                        ' 3 because the TSEN2 pin then has two uses.
                                        Dim TsVaux_Src_Sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TS_VAUX_SRC_SEL)
                                        SetError(cboIinSource.Parent, "")
                                        If (TsVaux_Src_Sel = 3) Then
                                            SetWarning(cboIinSource.Parent, "TSEN2 is set for 2 Function, please double check which function will be used.")
                                        End If
                                    ElseIf ((Pi_Meas_En_Verr_Tsen2 = 0) And (Iin_Meas_En = 1) And (Psys_Enable = 1) And (IinEstEn = 0) And (Isys_Src_Sel_4 = 0) And (Psys_2P0_Src_Sel = 3) And (LP3_PSYS_INPUT_IS_ISYS = 1)) Then
                                        cboIinSource.SelectedIndex = 2
                                        grpIinPiMeasurement.Enabled = False
                                        cboPiCalTime.Enabled = False
                                        grpIinCurrentSense.Enabled = True
                                        grpIinEstimate.Enabled = False
                                        grpPwrin.Enabled = False
                                    ElseIf ((Pi_Meas_En_Verr_Tsen2 = 1)) Then
                                        cboIinSource.SelectedIndex = 3
                                        grpIinPiMeasurement.Enabled = True
                                        cboPiCalTime.Enabled = True
                                        grpIinCurrentSense.Enabled = False
                                        grpIinEstimate.Enabled = False
                                        grpPwrin.Enabled = False
                                    ElseIf ((Pi_Meas_En_Verr_Tsen2 = 0) And (Iin_Meas_En = 1) And (Psys_Enable = 1) And (IinEstEn = 0) And (Isys_Src_Sel_4 = 0) And (Psys_2P0_Src_Sel = 2) And (LP3_PSYS_INPUT_IS_ISYS = 0)) Then
                                        cboIinSource.SelectedIndex = 4
                                        grpIinPiMeasurement.Enabled = False
                                        cboPiCalTime.Enabled = False
                                        grpIinCurrentSense.Enabled = True
                                        grpIinEstimate.Enabled = True
                                        grpPwrin.Enabled = True
                                    ElseIf ((Pi_Meas_En_Verr_Tsen2 = 0) And (Iin_Meas_En = 1) And (Psys_Enable = 1) And (IinEstEn = 0) And (Isys_Src_Sel_4 = 0) And (Psys_2P0_Src_Sel = 1) And (LP3_PSYS_INPUT_IS_ISYS = 1)) Then
                                        cboIinSource.SelectedIndex = 5
                                        grpIinPiMeasurement.Enabled = False
                                        cboPiCalTime.Enabled = False
                                        grpIinCurrentSense.Enabled = True
                                        grpIinEstimate.Enabled = True
                                        grpPwrin.Enabled = True
                                    ElseIf ((Pi_Meas_En_Verr_Tsen2 = 0) And (Iin_Meas_En = 0) And (Psys_Enable = 0) And (IinEstEn = 0)) Then
                                        cboIinSource.SelectedIndex = 6
                                        grpIinPiMeasurement.Enabled = False
                                        cboPiCalTime.Enabled = False
                                        grpIinCurrentSense.Enabled = False
                                        grpIinEstimate.Enabled = False
                                        grpPwrin.Enabled = False
                                    Else
                                        cboIinSource.SelectedIndex = -1
                                        SetError(cboIinSource.Parent, "select a valid item")
                                        grpIinEstimate.Enabled = False
                                        grpIinCurrentSense.Enabled = True
                                        grpIinPiMeasurement.Enabled = True
                                        cboPiCalTime.Enabled = True
                                        grpPwrin.Enabled = False
                                    End If
                            End Select
                        ' This reads the same two mask registers as the Vaux UVP response, but at
                        ' character 3 of the Int2Bin string. The mapping is the same: a clear
                        ' shutdown bit gives 0, shutdown without hiccup gives 2, and both give 1.
                        Case cboPinProtectionResponse.Name
                            Dim shuntdown_mask_23_16 As Integer = CInt(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SHUTDOWN_MASK_23_16), -1).Substring(3, 1))
                            Dim hiccup_shuntdown_mask_23_16 As Integer = CInt(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.HICCUP_SHUTDOWN_MASK_23_16), -1).Substring(3, 1))
                            If shuntdown_mask_23_16 = 0 Then
                                cboPinProtectionResponse.SelectedIndex = 0
                            ElseIf hiccup_shuntdown_mask_23_16 = 0 Then
                                cboPinProtectionResponse.SelectedIndex = 2
                            Else
                                cboPinProtectionResponse.SelectedIndex = 1
                            End If

                        ' Generic combo path: the raw register value is the index. If the value
                        ' does not fit the item list, for example 5 with three items, the setter's
                        ' exception is caught here, the selection is cleared and an error is shown
                        ' on the parent.
                        Case Else
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                registerItem = ControlDictionary(controlItem.Name)
                                current_ComboBox = DirectCast(controlItem, ComboBox)
                                Try
                                    current_ComboBox.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem)
                                Catch ex As Exception
                                    current_ComboBox.SelectedIndex = -1
                                    SetError(current_ComboBox.Parent, "Select a valid item")
                                End Try
                            End If
                    End Select
                ' Text boxes are not filled from registers here; the Iin equivalent-gain box is
                ' written by the nudIinSenseGain branch instead.
                Case GetType(Windows.Forms.TextBox)
                    'Nothing to be done
                Case Else
                    'Nothing to be done
            End Select
            ' This runs at the end of every call that completes, including each recursive one, so
            ' a single top-level refresh sets the caption many times.
            btnWrite.Text = "Write to device"
        Catch ex As Exception
        End Try
    End Sub

#End Region


End Class
