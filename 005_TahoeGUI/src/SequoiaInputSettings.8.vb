' Turns the settings shown on this form into register values for the device chosen by
' SelectedGroupIndex and SelectedDeviceIndex. UpdateRegisters walks a control tree recursively
' through tab pages, group boxes and panels. For each input control, it either looks up a
' RegisterClass in ControlDictionary by the control's name or, for a fixed set of named controls,
' sets several related fields at once. Values are passed to UpdateRegisterValue. Mask registers
' are read first with GetRegisterValue so that only single bits change. The registers that are
' changed are appended to the caller's commandList, sometimes more than once, and the caller acts
' on the collected list after the walk returns.
Partial Public Class SequoiaInputSettings
    Inherits Form

#Region "'Programming - Programming UI"

    ''' <summary>
    ''' Handles one control and, through recursion, every control beneath it. The caller passes a
    ''' root control and an existing list, and this method only appends to commandList; it never
    ''' clears or deduplicates it. Register values are always written for the current
    ''' SelectedGroupIndex and SelectedDeviceIndex, so both must point at the intended device before
    ''' the call. Controls whose type matches no branch, and unmapped input controls, are passed
    ''' over.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        ' Types are compared with Is against exact Type objects. A control whose class derives
        ' from Panel, GroupBox, TabControl or one of the input types below matches no branch, so a
        ' FlowLayoutPanel, for example, is neither searched nor mapped.
        Dim controlType As Type = controlItem.GetType

        ' This section includes components that might contain another child component. Examples are Tab Control, Group Box and Panel.
        ' Recursion applied on this section.
        If controlType Is GetType(TabControl) Then
            Dim tabControlItem As TabControl = DirectCast(controlItem, TabControl)
            ' Every tab page is visited, not only the selected one, so settings on pages the user
            ' never opened are still collected.
            For Each tabPage As TabPage In tabControlItem.TabPages
                For Each insideControl As Control In tabPage.Controls
                    ' The same list is handed down at each level, so registers from all
                    ' descendants gather in one list in the order their controls are met.
                    UpdateRegisters(insideControl, commandList)
                Next
            Next
        ElseIf controlType Is GetType(GroupBox) Then
            Dim groupBoxItem As GroupBox = DirectCast(controlItem, GroupBox)
            ' Children are visited in the order of the Controls collection, which also fixes the
            ' order in which their registers reach commandList.
            For Each insideControl As Control In groupBoxItem.Controls
                UpdateRegisters(insideControl, commandList)
            Next
        ElseIf controlType Is GetType(Panel) Then
            Dim panelItem As Panel = DirectCast(controlItem, Panel)
            For Each insideControl As Control In panelItem.Controls
                UpdateRegisters(insideControl, commandList)
            Next

            ' This section includes components that might not contain another child component. Examples are Text Box, Combo Box, Check Box and etc.
        ElseIf controlType Is GetType(Button) OrElse controlType Is GetType(PictureBox) Then
            'Do Nothing
        ElseIf controlType Is GetType(CheckBox) Then
            Dim controlName As String = controlItem.Name

            ' A check box is handled only when its name is a key in ControlDictionary. The
            ' register is added to the list first, then written with Bln2Int of the Checked state;
            ' nothing later reorders the list, so this order is kept.
            If ControlDictionary.ContainsKey(controlItem.Name) Then
                Dim RegClass As RegisterClass = ControlDictionary(controlItem.Name)
                commandList.Add(RegClass)

                Dim chkItem As CheckBox = DirectCast(controlItem, CheckBox)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegClass, Bln2Int(chkItem.Checked))
            End If
        ElseIf controlType Is GetType(NumericUpDown) Then
            Dim controlName As String = controlItem.Name

            ' These four inputs write no register in this method, even if ControlDictionary has
            ' entries for them, because this test comes before any dictionary lookup.
            If controlName = nudVinSenseR1.Name OrElse controlName = nudVinSenseR2.Name OrElse controlName = nudVauxSenseR1.Name OrElse controlName = nudVauxSenseR2.Name Then
                'Do nothing
            ElseIf controlName = nudIinSenseGain.Name Then
                ' Values up to 4095 are written unchanged with IIN_PWL_SLOPE_2X_EN at 0. Larger
                ' values are halved and the 2X field is set to 1. For example, 3000 writes slope
                ' 3000 with flag 0, while 6000 writes slope 3000 with flag 1.
                If nudIinSenseGain.Value <= 4095 Then
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_PWL_SLOPE, Convert.ToInt32(nudIinSenseGain.Value))
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_PWL_SLOPE_2X_EN, 0)
                Else
                    ' Convert.ToInt32 on a Decimal rounds halves to the nearest even integer, so
                    ' an odd entry such as 4097 gives 2048.5 and is stored as 2048, not 2049.
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_PWL_SLOPE, Convert.ToInt32(nudIinSenseGain.Value / 2))
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_PWL_SLOPE_2X_EN, 1)
                End If
                ' Both fields are queued after the writes on either path, so the slope and its
                ' flag always appear together in commandList.
                commandList.Add(Sequoia.IIN_PWL_SLOPE)
                commandList.Add(Sequoia.IIN_PWL_SLOPE_2X_EN)
            ElseIf controlName = nudPinSenseGain.Name Then
                ' Same scheme as the input-current gain but with a factor of four. Up to 4095 goes
                ' in directly with PIN_PWL_SLOPE_4X_EN at 0; above that, the value is divided by 4
                ' and the flag set to 1. For example, 10000 writes 2500 with flag 1.
                If nudPinSenseGain.Value <= 4095 Then
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_PWL_SLOPE, Convert.ToInt32(nudPinSenseGain.Value))
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_PWL_SLOPE_4X_EN, 0)
                Else
                    ' Quotients ending in .5 round to even, so 4098 / 4 = 1024.5 is stored as
                    ' 1024, and 4102 / 4 = 1025.5 is stored as 1026.
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_PWL_SLOPE, Convert.ToInt32(nudPinSenseGain.Value / 4))
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_PWL_SLOPE_4X_EN, 1)
                End If

                commandList.Add(Sequoia.PIN_PWL_SLOPE)
                commandList.Add(Sequoia.PIN_PWL_SLOPE_4X_EN)
            ElseIf controlName = nudVinSenseGain.Name OrElse controlName = nudPiIinSenseGain.Name OrElse controlName = nudPiVinSenseGain.Name OrElse controlName = nudVinSenseGain.Name OrElse controlName = nudVauxSenseGain.Name OrElse controlName = nudIinEstimateGain.Name OrElse controlName = nudVsysSenseGain.Name Then
                If ControlDictionary.ContainsKey(controlItem.Name) Then
                    Dim RegClass As RegisterClass = ControlDictionary(controlItem.Name)
                    Dim nudItem As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegClass, nudItem.Value)
                    commandList.Add(RegClass)
                    Exit Sub
                End If
            Else
                ' Visible is not checked here, because it reads False whenever any parent is
                ' hidden, such as an unselected tab page or a form not yet shown.
                If ControlDictionary.ContainsKey(controlItem.Name) Then
                    Dim RegClass As RegisterClass = ControlDictionary(controlItem.Name)
                    commandList.Add(RegClass)

                    Dim nudItem As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                    ' The displayed value becomes a register count as (Value - Offset) / Delta,
                    ' then rounded. With Offset 0.5 and Delta 0.25, an entry of 1.5 gives 4.
                    ' Math.Round's default rounds halves to even, so a result of 2.5 becomes 2,
                    ' not 3.
                    Dim RegValue As Integer = Math.Round((nudItem.Value - RegClass.Offset) / RegClass.Delta)
                    ' Negative counts are not stored as they are but passed through Int2UInt
                    ' together with the field's Length. Zero and positive counts are written
                    ' unchanged.
                    If RegValue < 0 Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegClass, Int2UInt(RegValue, RegClass.Length))
                    Else
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegClass, RegValue)
                    End If
                End If
            End If
        ElseIf controlType Is GetType(ComboBox) Then
            Dim controlName As String = controlItem.Name
            'Filter specific ComboBox to apply "Automatic Calculation" change through bit-manipulation algorithm
            If controlName = cboPiCalTime.Name Then
                ' One combo drives two fields. Index 0 sets PIP_CAL_BYPASS to 1 with
                ' PI_CAL_TIME_SEL 0. Index 1 clears the bypass with time select 0. Indexes 2, 3
                ' and 4 clear the bypass and set time select to 1, 2 and 3.
                Select Case cboPiCalTime.SelectedIndex
                    Case 0 'OFF
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_CAL_TIME_SEL, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIP_CAL_BYPASS, 1)
                    Case 1 'ON
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_CAL_TIME_SEL, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIP_CAL_BYPASS, 0)
                    Case 2 '128 ms
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_CAL_TIME_SEL, 1)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIP_CAL_BYPASS, 0)
                    Case 3 '512 ms
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_CAL_TIME_SEL, 2)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIP_CAL_BYPASS, 0)
                    ' Case Else catches index 4, any higher index and SelectedIndex -1 when
                    ' nothing is selected, so an empty selection takes the same time select of 3
                    ' as the last item.
                    Case Else '1024 ms
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_CAL_TIME_SEL, 3)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIP_CAL_BYPASS, 0)
                End Select
                ' Both fields are queued for every selection, since every case above writes both.
                commandList.Add(Sequoia.PI_CAL_TIME_SEL)
                commandList.Add(Sequoia.PIP_CAL_BYPASS)
            ElseIf controlName = cboVauxSource.Name Then
                ' Unlike the other special cases, this one does nothing unless the combo's name is
                ' in ControlDictionary, because its main field is the dictionary's RegisterClass
                ' rather than a fixed Sequoia field.
                If ControlDictionary.ContainsKey(controlItem.Name) Then
                    Dim RegClass As RegisterClass = ControlDictionary(controlItem.Name)
                    Dim cboItem2 As ComboBox = DirectCast(controlItem, ComboBox)
                    'because combobox controls the 'Temperature Sense' & 'Vaux operating mode'
                    Select Case cboVauxSource.SelectedIndex
                        Case 0
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegClass, 0)

                        Case 1
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegClass, 1)

                        ' Any index other than 0 or 1, including -1 for no selection, writes 3 to
                        ' the mapped field. It also forces BTSEN_TEMP_SOURCE_TYPE to 1 and
                        ' BTSEN_MEAS_EN to 0, and those two are queued before the mapped field.
                        Case Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegClass, 3)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BTSEN_TEMP_SOURCE_TYPE, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BTSEN_MEAS_EN, 0)
                            commandList.Add(Sequoia.BTSEN_TEMP_SOURCE_TYPE)
                            commandList.Add(Sequoia.BTSEN_MEAS_EN)
                    End Select
                    commandList.Add(RegClass)
                    Exit Sub
                End If
            ElseIf controlName = cboVinSenseType.Name Then
                'Do nothing
            ElseIf controlName = cboVinOVPResponse.Name Then
                ' Mask registers are updated read-modify-write. The current values are fetched
                ' first so that only bit 13 (&H2000) changes and every other bit already held for
                ' the device is kept.
                Dim shutdownMask As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SHUTDOWN_MASK_15_0)
                Dim hiccupMask As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.HICCUP_SHUTDOWN_MASK_15_0)

                ' Index 0 clears bit 13 in both masks and index 1 sets it in both. Index 2 sets it
                ' only in the shutdown mask while clearing it in the hiccup mask. For example, a
                ' shutdown mask of &H0345 becomes &H2345 for index 1 and stays &H0345 for index 0.
                Select Case cboVinOVPResponse.SelectedIndex
                    Case 0
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SHUTDOWN_MASK_15_0, shutdownMask And &HDFFF)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.HICCUP_SHUTDOWN_MASK_15_0, hiccupMask And &HDFFF)
                    Case 1
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SHUTDOWN_MASK_15_0, shutdownMask Or &H2000)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.HICCUP_SHUTDOWN_MASK_15_0, hiccupMask Or &H2000)
                    Case 2
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SHUTDOWN_MASK_15_0, shutdownMask Or &H2000)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.HICCUP_SHUTDOWN_MASK_15_0, hiccupMask And &HDFFF)   'Remark: Conflict with data sheet
                End Select
                ' Both masks are queued even when SelectedIndex matches no case, such as -1, in
                ' which case neither value is changed.
                commandList.Add(Sequoia.SHUTDOWN_MASK_15_0)
                commandList.Add(Sequoia.HICCUP_SHUTDOWN_MASK_15_0)
            ElseIf controlName = cboVauxEnabledFor.Name Then
                ' Index 0 turns measurement and the loop off and also zeroes TS_VAUX_SRC_SEL.
                ' Indexes 1 to 3 turn measurement on and write the index itself into VAUX_LOOP_EN,
                ' so the third item gives a loop value of 2. TS_VAUX_SRC_SEL is neither written
                ' nor queued for indexes 1 to 3, so it keeps its earlier value.
                Select Case cboVauxEnabledFor.SelectedIndex
                    Case 0  'All rails disabled
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.VAUX_MEAS_EN, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.VAUX_LOOP_EN, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TS_VAUX_SRC_SEL, 0)
                        commandList.Add(Sequoia.TS_VAUX_SRC_SEL)
                    Case 1 To 3 'CCM, LLM Only, All rails
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.VAUX_MEAS_EN, 1)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.VAUX_LOOP_EN, cboVauxEnabledFor.SelectedIndex)
                End Select

                ' These two are queued for every selection, including -1, where no case runs and
                ' both keep their values.
                commandList.Add(Sequoia.VAUX_MEAS_EN)
                commandList.Add(Sequoia.VAUX_LOOP_EN)
            ElseIf controlName = cboVauxUVPResponse.Name Then
                ' Bit 0 of the 23–16 masks belongs to this combo, and the pin protection combo
                ' further down changes bit 4 of the same two registers. Because each branch reads
                ' the current value first, neither overwrites the other's bit, though both queue
                ' the same registers.
                Dim shutdownMask As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SHUTDOWN_MASK_23_16)
                Dim hiccupMask As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.HICCUP_SHUTDOWN_MASK_23_16)

                ' Follows the VIN OVP pattern with &HFE and &H1. Index 0 clears bit 0 in both
                ' masks, 1 sets it in both, and 2 sets it in the shutdown mask only. For example,
                ' a hiccup mask of &H11 becomes &H10 for indexes 0 and 2.
                Select Case cboVauxUVPResponse.SelectedIndex
                    Case 0
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SHUTDOWN_MASK_23_16, shutdownMask And &HFE)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.HICCUP_SHUTDOWN_MASK_23_16, hiccupMask And &HFE)
                    Case 1
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SHUTDOWN_MASK_23_16, shutdownMask Or &H1)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.HICCUP_SHUTDOWN_MASK_23_16, hiccupMask Or &H1)
                    Case 2
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SHUTDOWN_MASK_23_16, shutdownMask Or &H1)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.HICCUP_SHUTDOWN_MASK_23_16, hiccupMask And &HFE)
                End Select
                commandList.Add(Sequoia.SHUTDOWN_MASK_23_16)
                commandList.Add(Sequoia.HICCUP_SHUTDOWN_MASK_23_16)
            ElseIf controlName = cboIinSource.Name Then
                Dim SVI2EnableCfg As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SVI2_ENABLE_CFG)
                Dim psysSource As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_2P0_SRC_SEL)
                Dim LP3PsysInputIsIsys As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_INPUT_IS_ISYS)

                ' How this combo maps to fields depends on the device's part number, compared as
                ' exact strings. For this first pair of part numbers only indexes 0 and 1 are
                ' handled; any other selection leaves the fields in this Select unchanged.
                If Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE14283A" OrElse Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE18287A" Then
                    Select Case cboIinSource.SelectedIndex
                        Case 0  'None
                            ' Index 0 falls back to estimation. Measurement, PSYS and PI
                            ' measurement go off, IIN_EST_EN goes on, and both source selects are
                            ' set to 0; LP3_PSYS_INPUT_IS_ISYS is left untouched.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ISYS_SRC_SEL, 0)

                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_MEAS_EN, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_2P0_SRC_SEL, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_MEAS_EN, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_EST_EN, 1)
                            commandList.Add(Sequoia.ISYS_SRC_SEL)
                            commandList.Add(Sequoia.PSYS_2P0_SRC_SEL)
                        Case 1  'Iin sense amplifier with TSEN2_ISYS_VAUX pin
                            ' Index 1 sets ISYS_SRC_SEL 1, PSYS_2P0_SRC_SEL 3 and
                            ' LP3_PSYS_INPUT_IS_ISYS 1, with measurement and PSYS on and
                            ' estimation off. It also forces the BTSEN temperature fields to
                            ' source type 1 and measurement 0.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ISYS_SRC_SEL, 1)

                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_MEAS_EN, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_2P0_SRC_SEL, 3)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_INPUT_IS_ISYS, 1)
                            commandList.Add(Sequoia.ISYS_SRC_SEL)
                            commandList.Add(Sequoia.PSYS_2P0_SRC_SEL)
                            commandList.Add(Sequoia.LP3_PSYS_INPUT_IS_ISYS)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_MEAS_EN, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_EST_EN, 0)

                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BTSEN_TEMP_SOURCE_TYPE, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BTSEN_MEAS_EN, 0)
                            commandList.Add(Sequoia.BTSEN_TEMP_SOURCE_TYPE)
                            commandList.Add(Sequoia.BTSEN_MEAS_EN)
                    End Select
                ElseIf Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE14243A" Then
                    ' For this part number, index 0 only sets IIN_EST_EN to 1 and index 1 clears
                    ' all four enables. No source-select field is written or queued here, while
                    ' the enables are queued after the branch.
                    Select Case cboIinSource.SelectedIndex
                        Case 0 'None
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_EST_EN, 1)
                        Case 1 'Iin sense amplifier with TSEN2_ISYS_VAUX pin
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_MEAS_EN, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_MEAS_EN, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_EST_EN, 0)
                    End Select
                ElseIf Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE14284A" OrElse Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE18284A" Then
                    ' With the common footprint box checked, the combo is disabled and the fields
                    ' are forced to the same values as index 1 of the list, whatever item is
                    ' selected. Unchecking re-enables the combo, so this method changes the UI as
                    ' a side effect of collecting registers.
                    If chkCommonFootprint.Checked Then
                        cboIinSource.Enabled = False

                        'Mandatory setting after GUI implementation changed
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_MEAS_EN, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_MEAS_EN, 1)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE, 1)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_EST_EN, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ISYS_SRC_SEL, 1)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_2P0_SRC_SEL, 3)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_INPUT_IS_ISYS, 1)
                        commandList.Add(Sequoia.ISYS_SRC_SEL)
                        commandList.Add(Sequoia.PSYS_2P0_SRC_SEL)
                        commandList.Add(Sequoia.LP3_PSYS_INPUT_IS_ISYS)


                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BTSEN_TEMP_SOURCE_TYPE, 1)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BTSEN_MEAS_EN, 0)
                        commandList.Add(Sequoia.BTSEN_TEMP_SOURCE_TYPE)
                        commandList.Add(Sequoia.BTSEN_MEAS_EN)


                    Else
                        cboIinSource.Enabled = True
                        ' Source selects per index, given as ISYS_SRC_SEL, PSYS_2P0_SRC_SEL,
                        ' LP3_PSYS_INPUT_IS_ISYS: 1 gives 1, 3, 1; 2 gives 0, 3, 1; 3 gives 0, 3,
                        ' 1 with PI_MEAS_EN 1; 4 gives 0, 2, 0; 5 gives 0, 1, 1. Indexes 1 to 5
                        ' enable measurement and PSYS and turn estimation off. Index 0 clears
                        ' them, turns estimation on and sets both source selects to 0.
                        Select Case cboIinSource.SelectedIndex
                            Case 0 'None
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_MEAS_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_MEAS_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_EST_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ISYS_SRC_SEL, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_2P0_SRC_SEL, 0)
                                ' IIN_EST_EN is queued here as well as after the branch, so it
                                ' appears twice in commandList for this choice.
                                commandList.Add(Sequoia.IIN_EST_EN)
                                commandList.Add(Sequoia.ISYS_SRC_SEL)
                                commandList.Add(Sequoia.PSYS_2P0_SRC_SEL)
                            Case 1 'Iin sense amplifier with TSEN2_ISYS_VAUX pin
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_MEAS_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_MEAS_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_EST_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ISYS_SRC_SEL, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_2P0_SRC_SEL, 3)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_INPUT_IS_ISYS, 1)
                                commandList.Add(Sequoia.ISYS_SRC_SEL)
                                commandList.Add(Sequoia.PSYS_2P0_SRC_SEL)
                                commandList.Add(Sequoia.LP3_PSYS_INPUT_IS_ISYS)


                                ' Among these indexes, only 1 writes the BTSEN temperature fields;
                                ' the others leave them as they are.
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BTSEN_TEMP_SOURCE_TYPE, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BTSEN_MEAS_EN, 0)
                                commandList.Add(Sequoia.BTSEN_TEMP_SOURCE_TYPE)
                                commandList.Add(Sequoia.BTSEN_MEAS_EN)

                            Case 2 'TSEN1_DIE pin
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_MEAS_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_MEAS_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_EST_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ISYS_SRC_SEL, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_2P0_SRC_SEL, 3)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_INPUT_IS_ISYS, 1)
                                commandList.Add(Sequoia.ISYS_SRC_SEL)
                                commandList.Add(Sequoia.PSYS_2P0_SRC_SEL)
                                commandList.Add(Sequoia.LP3_PSYS_INPUT_IS_ISYS)
                            Case 3 'TSEN1_DIE pin and PI pin
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_MEAS_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_MEAS_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_EST_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ISYS_SRC_SEL, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_2P0_SRC_SEL, 3)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_INPUT_IS_ISYS, 1)
                                commandList.Add(Sequoia.ISYS_SRC_SEL)
                                commandList.Add(Sequoia.PSYS_2P0_SRC_SEL)
                                commandList.Add(Sequoia.LP3_PSYS_INPUT_IS_ISYS)
                            Case 4 'TSEN2_ISYS_VAUX pin
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_MEAS_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_MEAS_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_EST_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ISYS_SRC_SEL, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_2P0_SRC_SEL, 2)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_INPUT_IS_ISYS, 0)
                                commandList.Add(Sequoia.ISYS_SRC_SEL)
                                commandList.Add(Sequoia.PSYS_2P0_SRC_SEL)
                                commandList.Add(Sequoia.LP3_PSYS_INPUT_IS_ISYS)
                            Case 5 'PI pin
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_MEAS_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_MEAS_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_EST_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ISYS_SRC_SEL, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_2P0_SRC_SEL, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_INPUT_IS_ISYS, 1)
                                commandList.Add(Sequoia.ISYS_SRC_SEL)
                                commandList.Add(Sequoia.PSYS_2P0_SRC_SEL)
                                commandList.Add(Sequoia.LP3_PSYS_INPUT_IS_ISYS)
                            ' Case Else covers SelectedIndex -1 and indexes above 5. All four
                            ' enables are cleared, and no source-select field is written or
                            ' queued.
                            Case Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_MEAS_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_MEAS_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_EST_EN, 0)
                        End Select
                    End If
                Else
                    ' Any other part number uses the same six-item table as the non-footprint
                    ' branch above. It has no footprint check, does not touch the combo's Enabled
                    ' state, and does not queue IIN_EST_EN a second time for index 0.
                    Select Case cboIinSource.SelectedIndex
                        Case 0  'None
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_MEAS_EN, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_MEAS_EN, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_EST_EN, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ISYS_SRC_SEL, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_2P0_SRC_SEL, 0)

                            commandList.Add(Sequoia.ISYS_SRC_SEL)
                            commandList.Add(Sequoia.PSYS_2P0_SRC_SEL)
                        Case 1  'Iin sense amplifier with TSEN2_ISYS_VAUX pin
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_MEAS_EN, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_MEAS_EN, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_EST_EN, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ISYS_SRC_SEL, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_2P0_SRC_SEL, 3)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_INPUT_IS_ISYS, 1)
                            commandList.Add(Sequoia.ISYS_SRC_SEL)
                            commandList.Add(Sequoia.PSYS_2P0_SRC_SEL)
                            commandList.Add(Sequoia.LP3_PSYS_INPUT_IS_ISYS)


                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BTSEN_TEMP_SOURCE_TYPE, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BTSEN_MEAS_EN, 0)
                            commandList.Add(Sequoia.BTSEN_TEMP_SOURCE_TYPE)
                            commandList.Add(Sequoia.BTSEN_MEAS_EN)

                        Case 2  'TSEN1_DIE pin
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_MEAS_EN, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_MEAS_EN, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_EST_EN, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ISYS_SRC_SEL, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_2P0_SRC_SEL, 3)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_INPUT_IS_ISYS, 1)
                            commandList.Add(Sequoia.ISYS_SRC_SEL)
                            commandList.Add(Sequoia.PSYS_2P0_SRC_SEL)
                            commandList.Add(Sequoia.LP3_PSYS_INPUT_IS_ISYS)
                        Case 3  'TSEN1_DIE pin and PI pin
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_MEAS_EN, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_MEAS_EN, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_EST_EN, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ISYS_SRC_SEL, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_2P0_SRC_SEL, 3)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_INPUT_IS_ISYS, 1)
                            commandList.Add(Sequoia.ISYS_SRC_SEL)
                            commandList.Add(Sequoia.PSYS_2P0_SRC_SEL)
                            commandList.Add(Sequoia.LP3_PSYS_INPUT_IS_ISYS)
                        Case 4  'TSEN2_ISYS_VAUX pin
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_MEAS_EN, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_MEAS_EN, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_EST_EN, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ISYS_SRC_SEL, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_2P0_SRC_SEL, 2)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_INPUT_IS_ISYS, 0)
                            commandList.Add(Sequoia.ISYS_SRC_SEL)
                            commandList.Add(Sequoia.PSYS_2P0_SRC_SEL)
                            commandList.Add(Sequoia.LP3_PSYS_INPUT_IS_ISYS)
                        Case 5  'PI pin
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_MEAS_EN, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_MEAS_EN, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_EST_EN, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.ISYS_SRC_SEL, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_2P0_SRC_SEL, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_INPUT_IS_ISYS, 1)
                            commandList.Add(Sequoia.ISYS_SRC_SEL)
                            commandList.Add(Sequoia.PSYS_2P0_SRC_SEL)
                            commandList.Add(Sequoia.LP3_PSYS_INPUT_IS_ISYS)
                        Case Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PI_MEAS_EN, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_MEAS_EN, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PSYS_ENABLE, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IIN_EST_EN, 0)
                    End Select
                End If

                ' The four enable fields are queued for every part number and selection, even when
                ' the branch above wrote none of them, so they are listed with whatever value they
                ' currently hold.
                commandList.Add(Sequoia.PI_MEAS_EN)
                commandList.Add(Sequoia.IIN_MEAS_EN)
                commandList.Add(Sequoia.PSYS_ENABLE)
                commandList.Add(Sequoia.IIN_EST_EN)

                'Update PIP_RMUX_CAL_EN
                Dim readValue As Integer = 0
                ' PM_LP_OVERRIDE_15_0 is read and turned into a 16-character binary string so that
                ' one character can be replaced. Which register bit character 10 stands for
                ' depends on the digit order Int2Bin produces.
                Dim TestStr3 As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PM_LP_OVERRIDE_15_0), 16)
                Dim TempStr4 As New Text.StringBuilder(TestStr3)

                ' SelectedItem is read only when something is selected, because at index -1 it is
                ' Nothing and calling ToString on it would throw. With no selection, neither
                ' PIP_RMUX_CAL_EN nor the override register changes.
                If cboIinSource.SelectedIndex >= 0 Then
                    ' The decision rests on the item's display text, not its index, so this
                    ' literal must match the list entry exactly. Renaming the item would send
                    ' every selection down the else path.
                    If cboIinSource.SelectedItem.ToString = "PI Sense (Isys)" Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIP_RMUX_CAL_EN, 1)
                        ' The loop touches only position 10, so its effect equals a single
                        ' assignment to TempStr4(10); a string shorter than 11 characters would be
                        ' left unchanged.
                        For i As Integer = 0 To TestStr3.Length - 1
                            If i = 10 Then
                                TempStr4(i) = "1"
                            End If
                        Next
                        TestStr3 = TempStr4.ToString
                        ' The edited string is converted back with Bin2Int and written over the
                        ' whole override register, so every other character keeps the value just
                        ' read.
                        readValue = Bin2Int(TestStr3, False)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PM_LP_OVERRIDE_15_0, readValue)
                    Else
                        ' Every other selection clears PIP_RMUX_CAL_EN and writes 0 at the same
                        ' string position.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIP_RMUX_CAL_EN, 0)
                        For i As Integer = 0 To TestStr3.Length - 1
                            If i = 10 Then
                                TempStr4(i) = "0"
                            End If
                        Next
                        TestStr3 = TempStr4.ToString
                        readValue = Bin2Int(TestStr3, False)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PM_LP_OVERRIDE_15_0, readValue)
                    End If
                End If

                ' Both are queued even when nothing is selected, in which case they keep the
                ' values they held before this call.
                commandList.Add(Sequoia.PIP_RMUX_CAL_EN)
                commandList.Add(Sequoia.PM_LP_OVERRIDE_15_0)

                ' A second text match adds the BTSEN settings for the Isys amplifier item. Where
                ' an index branch above already queued them, BTSEN_TEMP_SOURCE_TYPE and
                ' BTSEN_MEAS_EN end up in commandList twice.
                If cboIinSource.SelectedIndex >= 0 Then
                    If cboIinSource.SelectedItem.ToString = "Iin sense amplifier with TSEN2_ISYS_VAUX pin (Isys)" Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BTSEN_TEMP_SOURCE_TYPE, 1)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BTSEN_MEAS_EN, 0)
                        commandList.Add(Sequoia.BTSEN_TEMP_SOURCE_TYPE)
                        commandList.Add(Sequoia.BTSEN_MEAS_EN)
                    End If
                End If

            ElseIf controlName = cboPinProtectionResponse.Name Then
                ' Same read-modify-write as the Vaux UVP combo, but on bit 4 (&H10) of the 23–16
                ' masks, where &HEF clears only that bit. For example, a shutdown mask of &H01
                ' becomes &H11 for indexes 1 and 2.
                Dim shutdownMask As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SHUTDOWN_MASK_23_16)
                Dim hiccupMask As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.HICCUP_SHUTDOWN_MASK_23_16)

                ' Index 2 again sets the bit in the shutdown mask but clears it in the hiccup
                ' mask; SelectedIndex -1 changes neither, though both are still queued.
                Select Case cboPinProtectionResponse.SelectedIndex
                    Case 0
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SHUTDOWN_MASK_23_16, shutdownMask And &HEF)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.HICCUP_SHUTDOWN_MASK_23_16, hiccupMask And &HEF)
                    Case 1
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SHUTDOWN_MASK_23_16, shutdownMask Or &H10)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.HICCUP_SHUTDOWN_MASK_23_16, hiccupMask Or &H10)
                    Case 2
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SHUTDOWN_MASK_23_16, shutdownMask Or &H10)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.HICCUP_SHUTDOWN_MASK_23_16, hiccupMask And &HEF)
                End Select
                commandList.Add(Sequoia.SHUTDOWN_MASK_23_16)
                commandList.Add(Sequoia.HICCUP_SHUTDOWN_MASK_23_16)
            ElseIf ControlDictionary.ContainsKey(controlItem.Name) Then
                ' Any other combo found in ControlDictionary writes its SelectedIndex as the field
                ' value, so the item order in the list must match the register's encoding. With
                ' nothing selected, -1 is passed on, and the register is queued before it is
                ' written.
                Dim RegClass As RegisterClass = ControlDictionary(controlItem.Name)
                commandList.Add(RegClass)

                Dim cboItem2 As ComboBox = DirectCast(controlItem, ComboBox)
                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, RegClass, cboItem2.SelectedIndex)
            End If
        ElseIf controlType Is GetType(TextBox) Then
        End If
    End Sub

#End Region

End Class
