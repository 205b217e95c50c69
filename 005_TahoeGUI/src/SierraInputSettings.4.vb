Imports TahoeGUI.SierraRegisterModule

Partial Public Class SierraInputSettings
    Inherits System.Windows.Forms.Form

    '/// <summary>
    '/// Update register(s) that are tied to the control passed in. Also will add all tied registers to commandList.
    '/// </summary>
    '/// <param name="controlItem"></param>
    '/// <param name="commandList"></param>
    '/// <remarks></remarks>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        ' Types are matched exactly, so a control of a derived class lands in Case Else and is
        ' ignored, as are Labels and TextBoxes.
        Select Case controlItem.GetType
            ' All pages are walked, not only the selected one; controls on other pages are still
            ' handled except where a Visible check skips them.
            Case GetType(TabControl)                                                            'Search for any tabs on parent control
                With CType(controlItem, TabControl)
                    For Each tabItem As TabPage In .TabPages
                        For Each control As Control In tabItem.Controls
                            UpdateRegisters(control, commandList)                             'Recursively go through all controls on all tabs
                        Next
                    Next
                End With

            Case GetType(GroupBox)                                                              'Search for any GroupBoxes on parent control
                With CType(controlItem, GroupBox)
                    For Each control As Control In .Controls
                        UpdateRegisters(control, commandList)                                 'Recursively go through all controls within GroupBox
                    Next
                End With

            Case GetType(Panel)                                                                 'Search for any Panels on parent control
                With CType(controlItem, Panel)
                    For Each control As Control In .Controls
                        UpdateRegisters(control, commandList)                                 'Recursively go through all controls on Panel
                    Next
                End With

            Case GetType(Button), GetType(PictureBox)                                           'Ignore this type of control
                'Do nothing with this control

            Case GetType(CheckBox)
                ' A control whose Name has no entry makes the dictionary indexer throw a
                ' KeyNotFoundException, which ends the whole recursive walk.
                Dim register As RegisterClass = ControlDictionary(controlItem.Name)           'Get associated register with the control
                commandList.Add(register)                                                    'Move the contents of the register to a new command element
                Dim cbo As CheckBox = DirectCast(controlItem, CheckBox)                     'Get local copy of the control as its corresponding UI control
                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, cbo.Checked.Bln2Int) 'Get the value of the control and use it to change the register value


            Case GetType(NumericUpDown)
                Select Case controlItem.Name
                    ' The design tool writes these registers itself, so they are neither updated
                    ' nor queued here; a value typed into these boxes is never sent by this
                    ' method.
                    Case nudVinSenseR1.Name,
                        nudVinSenseR2.Name,
                        nudVauxSenseR1.Name,
                        nudVauxSenseR2.Name
                        'Do nothing because the values in registers are set directly by the input sense design tool

                    Case nudVinSenseGain.Name,
                        nudIinSenseGain.Name,
                        nudPiIinSenseGain.Name,
                        nudPiVinSenseGain.Name,
                        nudVinSenseGain.Name,
                        nudVauxSenseGain.Name,
                        nudIinEstimateGain.Name
                        ' Gains are written as the plain integer of the box value, with no Offset
                        ' or Delta scaling. Convert.ToInt32 on a Decimal rounds half to even, so
                        ' 2.5 becomes 2.
                        Dim register As RegisterClass = ControlDictionary(controlItem.Name)
                        Dim num As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, Convert.ToInt32(num.Value)) 'Get the value of the control and use it to change the register value
                        commandList.Add(register) 'Move the contents of the register to a new command element

                    Case Else
                        ' Visible is also false when any parent is hidden, such as a TabPage that
                        ' is not selected or a form not yet shown, so those NumericUpDowns are
                        ' neither written nor queued.
                        If controlItem.Visible Then
                            Dim register As RegisterClass = ControlDictionary(controlItem.Name)         'Get associated register with the control
                            commandList.Add(register)                                                  'Move the contents of the register to a new command element
                            Dim num As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                            ' The raw code is (shown value - Offset) / Delta, and assigning the
                            ' floating result to Int32 rounds to nearest, ties to even. With
                            ' Offset 0 and Delta 0.5, a value of 12.3 gives 24.6 and is written as
                            ' 25. A zero Delta gives an infinite or NaN quotient, and the
                            ' conversion throws an OverflowException.
                            Dim result As Int32 = ((Convert.ToSingle(num.Value) - register.Offset) / register.Delta)
                            ' Negative codes go through Int2UInt with the register's Length
                            ' instead of being written as a negative Int32; zero and positive
                            ' codes are written unchanged.
                            If result < 0 Then                                                        'Check if result is negative
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, result.Int2UInt(register.Length))
                            Else
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, result)
                            End If
                        End If
                End Select

            Case GetType(ComboBox)
                Select Case controlItem.Name
                    Case cboPiCalibration.Name
                        ' Indices 1 and 2 map straight to PI_CAL_TIME_SEL, while index 0 instead
                        ' sets the bypass. Any other index, including -1 when nothing is selected,
                        ' writes 3 with bypass 0.
                        Select Case cboPiCalibration.SelectedIndex
                            Case 0
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PI_CAL_TIME_SEL, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PIP_CAL_BYPASS, 1)
                            Case 1
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PI_CAL_TIME_SEL, 1)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PIP_CAL_BYPASS, 0)
                            Case 2
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PI_CAL_TIME_SEL, 2)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PIP_CAL_BYPASS, 0)
                            Case Else
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PI_CAL_TIME_SEL, 3)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PIP_CAL_BYPASS, 0)
                        End Select
                        ' These registers come from Sierra directly, so cboPiCalibration needs no
                        ' ControlDictionary entry.
                        commandList.Add(Sierra.PI_CAL_TIME_SEL)
                        commandList.Add(Sierra.PIP_CAL_BYPASS)

                    Case cboVauxSource.Name                                                                             'AUX Voltage Source Select
                        Dim register As RegisterClass = ControlDictionary(controlItem.Name)         'Get associated register with the control
                        Dim cboSource As ComboBox = DirectCast(controlItem, ComboBox)
                        ' Every index other than 0 and 1, including -1, writes 3, so the value 2
                        ' is never produced here. Only that last case also changes the BTSEN
                        ' registers.
                        Select Case cboVauxSource.SelectedIndex
                            Case 0                                                                                      'Internal source, set to BiasSense Voltage on control connector ("VAUX")
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, 0)
                            Case 1                                                                                      '1 = External source, set to 2.0 Sense (only available to PI3ULT device)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, 1)
                            Case Else                                                                                   'Internal source, set to Temperature Sense via JEDEC Diode model
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, 3)
                                ' The Iin external source case writes these same two values, so
                                ' BTSEN_TEMP_SOURCE_TYPE ends at 1 and BTSEN_MEAS_EN at 0
                                ' whichever combobox is handled later.
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.BTSEN_TEMP_SOURCE_TYPE, 1)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.BTSEN_MEAS_EN, 0)
                                commandList.Add(Sierra.BTSEN_TEMP_SOURCE_TYPE)
                                commandList.Add(Sierra.BTSEN_MEAS_EN)
                        End Select
                        commandList.Add(register)

                    ' VB Select Case does not fall through, so cboVinSenseType writes and queues
                    ' nothing; it does not share the OVP branch below.
                    Case cboVinSenseType.Name
                    Case cboVinOVPResponse.Name
                        Dim shutReg As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SHUTDOWN_MASK_15_0)
                        Dim hicReg As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.HICCUP_SHUTDOWN_MASK_15_0)
                        ' Both fault choices set the shutdown bit, and the hiccup mask bit alone
                        ' tells them apart: 1 for Latched Fault and 0 for Hiccup. An index outside
                        ' 0 to 2, including -1 for no selection, writes nothing, but both
                        ' registers are still queued.
                        Select Case cboVinOVPResponse.SelectedIndex
                            Case 0                                                                                                                                          'No Action
                                ' 57343 is 0xDFFF and 8192 is 0x2000, so only bit 13 changes; the
                                ' other bits come from the value just read. For example, 0xFFFF
                                ' And 57343 = 0xDFFF, and 0x0001 Or 8192 = 0x2001.
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SHUTDOWN_MASK_15_0, (shutReg And 57343))                                   'Update the shutdown bit to 0
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.HICCUP_SHUTDOWN_MASK_15_0, (hicReg And 57343))                             'Update the hiccup bit to 0
                            Case 1                                                                                                                                          'Latched Fault
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SHUTDOWN_MASK_15_0, (shutReg Or 8192))                                     'Update the shutdown bit to 1
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.HICCUP_SHUTDOWN_MASK_15_0, (hicReg Or 8192))                               'Update the hiccup bit to 1
                            Case 2                                                                                                                                          'Hiccup
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SHUTDOWN_MASK_15_0, (shutReg Or 8192))                                     'Update the shutdown bit to 1
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.HICCUP_SHUTDOWN_MASK_15_0, (hicReg And 57343))                             'Update the hiccup bit to 0
                        End Select
                        commandList.Add(Sierra.SHUTDOWN_MASK_15_0)                                                                                                  'Add the shutdown mask register to the command structure (this just made more sense)
                        commandList.Add(Sierra.HICCUP_SHUTDOWN_MASK_15_0)                                                                                           'Add the shutdown mask register to the command structure (this just made more sense)

                    Case cboVauxEnabledFor.Name                                                                                                                     'This combobox influences both VAUX_MEAS_EN and VAUX_LOOP_EN registers
                        ' For indices 1 to 3, VAUX_LOOP_EN takes the index itself, so 1 writes 1.
                        ' Only index 0 resets and queues TS_VAUX_SRC_SEL. An index of -1 or above
                        ' 3 writes nothing, yet both enable registers are still queued.
                        Select Case cboVauxEnabledFor.SelectedIndex                                                                                                 'Then index is always (VAUX_LOOP_EN + 1)
                            Case 0                                                                                                                                      '0b00 = Disabled
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.VAUX_MEAS_EN, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.VAUX_LOOP_EN, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.TS_VAUX_SRC_SEL, 0)
                                commandList.Add(Sierra.TS_VAUX_SRC_SEL)
                            Case 1 To 3                                                                                                                                 '0b01 = Enter
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.VAUX_MEAS_EN, 1)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.VAUX_LOOP_EN, cboVauxEnabledFor.SelectedIndex)     '0b10 = Revolve
                        End Select
                        commandList.Add(Sierra.VAUX_MEAS_EN)                                                                                                        'Add the VAUX_MEAS_EN control register to the command structure (this just made more sense)
                        commandList.Add(Sierra.VAUX_LOOP_EN)                                                                                                        'Add the VAUX_LOOP_EN control register to the command structure (this just made more sense)

                    Case cboVauxUVPResponse.Name
                        Dim shutReg As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SHUTDOWN_MASK_23_16)
                        Dim hicReg As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.HICCUP_SHUTDOWN_MASK_23_16)
                        Select Case cboVauxUVPResponse.SelectedIndex
                            Case 0                                                                                                                                          'No Action
                                ' ^ binds tighter than - and And, so the mask is 254 (0xFE): bit 0
                                ' is cleared and bits above 7 are dropped. For example, 0x13 And
                                ' 254 = 0x12. Bit 4 of these same registers belongs to the Pin
                                ' protection response, so every edit must read-modify-write and
                                ' touch only its own bit.
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SHUTDOWN_MASK_23_16, (shutReg And 2 ^ 8 - 2))                           'Update the shutdown bit to 0
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.HICCUP_SHUTDOWN_MASK_23_16, (hicReg And 2 ^ 8 - 2))                     'Update the hiccup bit to 0
                            Case 1                                                                                                                                          'Latched Fault
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SHUTDOWN_MASK_23_16, (shutReg Or 1))                                     'Update the shutdown bit to 1
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.HICCUP_SHUTDOWN_MASK_23_16, (hicReg Or 1))                               'Update the hiccup bit to 1
                            Case 2                                                                                                                                          'Hiccup
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SHUTDOWN_MASK_23_16, (shutReg Or 1))                                     'Update the shutdown bit to 1
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.HICCUP_SHUTDOWN_MASK_23_16, (hicReg And 2 ^ 8 - 2))                     'Update the hiccup bit to 0
                        End Select
                        commandList.Add(Sierra.SHUTDOWN_MASK_23_16)                                                                                                 'Add the shutdown mask register to the command structure (this just made more sense)
                        commandList.Add(Sierra.HICCUP_SHUTDOWN_MASK_23_16)                                                                                          'Add the shutdown mask register to the command structure (this just made more sense)

                    Case cboIinSource.Name
                        Dim currentEnableValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SVI2_ENABLE_CFG)                        'Capture current state of SVI2_ENABLE_CFG for later comparison
                        Dim tempValue As String
                        ' The part number is matched as an exact, case-sensitive string. For the
                        ' matched part, PI_MEAS_EN is always 0, so PI Sense is never enabled. For
                        ' every other part, index 3 and any unlisted index, including -1, select
                        ' PI Sense.
                        Select Case GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber                                          'Device-dependent behavior
                            Case "XDPE12283A"                                                                                                                           'DDE Mode
                                Select Case cboIinSource.SelectedIndex
                                    Case 0
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.ISYS_SRC_SEL, 0)
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PI_MEAS_EN, 0)
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.IIN_EST_EN, 1)
                                    Case Else
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.ISYS_SRC_SEL, 1)
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PI_MEAS_EN, 0)
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.IIN_EST_EN, 0)
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.BTSEN_TEMP_SOURCE_TYPE, 1)            'Also makes BT_Sense use External Temp Sensor (only option for DDE)
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.BTSEN_MEAS_EN, 0)
                                        commandList.Add(Sierra.BTSEN_TEMP_SOURCE_TYPE)
                                        commandList.Add(Sierra.BTSEN_MEAS_EN)
                                End Select
                            Case Else
                                Select Case cboIinSource.SelectedIndex
                                    Case 0                                                                                                                              'Estimated Iin Calculation
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PI_MEAS_EN, 0)
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.IIN_EST_EN, 1)
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.ISYS_SRC_SEL, 0)
                                    Case 1                                                                                                                              'External Measurement (Isys)
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PI_MEAS_EN, 0)
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.IIN_EST_EN, 0)
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.ISYS_SRC_SEL, 1)
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.BTSEN_TEMP_SOURCE_TYPE, 1)
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.BTSEN_MEAS_EN, 0)
                                        commandList.Add(Sierra.BTSEN_TEMP_SOURCE_TYPE)
                                        commandList.Add(Sierra.BTSEN_MEAS_EN)
                                    Case 2                                                                                                                              'Disabled
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PI_MEAS_EN, 0)
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.IIN_EST_EN, 0)
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.ISYS_SRC_SEL, 0)
                                    Case Else                                                                                                                           'PI Sense (GUI Default Selection)
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PI_MEAS_EN, 1)
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.IIN_EST_EN, 0)
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.ISYS_SRC_SEL, 0)
                                End Select
                        End Select
                        commandList.Add(Sierra.ISYS_SRC_SEL)
                        commandList.Add(Sierra.PI_MEAS_EN)
                        commandList.Add(Sierra.IIN_EST_EN)

                        ' Only a value of exactly 1 counts as enabled; in that case
                        ' PSYS_2P0_SRC_SEL is reset to 3 on every Iin source change.
                        If currentEnableValue = 1 Then                                                                                                                  'If SVI2 is enabled
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PSYS_2P0_SRC_SEL, 3)                                   'Update PSYS_SRC_SEL back to default value (instead "PSYS_SRC_SEL" register may need to be added to Update_Control()
                            commandList.Add(Sierra.PSYS_2P0_SRC_SEL)                                                                                                    'Add PSYS_SRC_SEL to the commandList
                        End If

                        'For PI_RMUX_CAL_EN, make sure that the passed value is appended to the highest bit of the LP_OVERRIDE_CAL register because this is a part of the overall mux control bits
                        tempValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PM_LP_OVERRIDE_15_0)                                            'Capture current state of other control bits in the LP_OVERRIDE_CAL register
                        ' The RMUX bit follows the item text, not the index used for PI_MEAS_EN
                        ' above, so renaming the "PI Sense" item breaks the link between them.
                        ' With no selection, SelectedItem is Nothing and ToString throws a
                        ' NullReferenceException.
                        If cboIinSource.SelectedItem.ToString = "PI Sense" Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PIP_RMUX_CAL_EN, 1)                                                 'Update PIP_RMUX_CAL bit
                            ' Bit 5 (value 32) of PM_LP_OVERRIDE_15_0 mirrors PIP_RMUX_CAL_EN, so
                            ' both are written and queued together. For example, 0x0003 Or 32 =
                            ' 0x0023.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PM_LP_OVERRIDE_15_0, (tempValue Or 2 ^ 5))                           'Append PIP_RMUX_CAL to the rest of the control bits in the PM_LP_OVERRIDE_CAL register
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PIP_RMUX_CAL_EN, 0)                                                 'Update PIP_RMUX_CAL bit
                            ' 65535 - 32 = 65503 (0xFFDF), which clears bit 5 and keeps the rest
                            ' of the low 16 bits. For example, 0x0023 And 65503 = 0x0003.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PM_LP_OVERRIDE_15_0, (tempValue And 65535 - (2 ^ 5)))                'Append PIP_RMUX_CAL to the rest of the control bits in the PM_LP_OVERRIDE_CAL register
                        End If
                        commandList.Add(Sierra.PIP_RMUX_CAL_EN)                                                                                                     'Add the PIP_RMUX_CAL_EN register to the commandList
                        commandList.Add(Sierra.PM_LP_OVERRIDE_15_0)

                    Case cboPinProtectionResponse.Name

                        Dim shutReg As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SHUTDOWN_MASK_23_16)
                        Dim hicReg As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.HICCUP_SHUTDOWN_MASK_23_16)
                        Select Case cboPinProtectionResponse.SelectedIndex
                            Case 0                                                                                                                                          'No Action
                                ' 255 - 16 = 239 (0xEF), which clears bit 4 and keeps bit 0, the
                                ' bit the Vaux UVP response owns.
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SHUTDOWN_MASK_23_16, (shutReg And 255 - (2 ^ 4)))                        'Update the shutdown bit to 0
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.HICCUP_SHUTDOWN_MASK_23_16, (hicReg And 255 - (2 ^ 4)))                  'Update the hiccup bit to 0
                            Case 1                                                                                                                                          'Latched Fault
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SHUTDOWN_MASK_23_16, (shutReg Or (2 ^ 4)))                               'Update the shutdown bit to 1
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.HICCUP_SHUTDOWN_MASK_23_16, (hicReg Or (2 ^ 4)))                         'Update the hiccup bit to 1
                            Case 2                                                                                                                                          'Hiccup
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.SHUTDOWN_MASK_23_16, (shutReg Or (2 ^ 4)))                               'Update the shutdown bit to 1
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.HICCUP_SHUTDOWN_MASK_23_16, (hicReg And 255 - (2 ^ 4)))                  'Update the hiccup bit to 0
                        End Select
                        ' The Vaux UVP case queues these same two registers, so commandList can
                        ' hold each of them twice per pass.
                        commandList.Add(Sierra.SHUTDOWN_MASK_23_16)                                                                                                 'Add the shutdown mask register to the command structure (this just made more sense)
                        commandList.Add(Sierra.HICCUP_SHUTDOWN_MASK_23_16)                                                                                          'Add the shutdown mask register to the command structure (this just made more sense)

                    Case Else
                        Dim register As RegisterClass = ControlDictionary(controlItem.Name)             'Get associated register with the control
                        commandList.Add(register)                                                       'Move the contents of the register to a new command element
                        Dim cbo As ComboBox = DirectCast(controlItem, ComboBox)                         'Get local copy of the control as its corresponding UI control
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, cbo.SelectedIndex) 'Get the value of the control and use it to change the register value
                End Select

            Case GetType(TextBox)

            Case Else
        End Select
    End Sub

    '/// <summary>
    '/// Update Vin Selection based on current PI enable/disable value and Vin Sense Gain value
    '/// </summary>
    '/// <remarks></remarks>
    Private Sub UpdateVinOVP()
        ' Any nonzero PI_MEAS_EN counts as true in the If below.
        Dim piMeasEn As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PI_MEAS_EN)                       'Capture current state of the PI_MEAS_EN register (1 if PI enabled, 0 if Vin Sense Dived is current input voltage sensing source)
        Dim maxVinVin As Single
        Dim piVinValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.PI_VIN_PWL_SLOPE)
        If piMeasEn Then
            ' This rounds slope / 32 + 1.5 down to a multiple of 0.5. For example, a slope of 96
            ' gives 4.5.
            maxVinVin = Math.Floor((piVinValue / (2 ^ 5) + 1.5) / 0.5) * 0.5                                                         'See the white paper: SMA0085-information-about-0-5V-PI-mode.pdf (in DesignTools folder of the installation). Answers linked to the equation
        Else
            ' This rounds gain / 32 down to a multiple of 0.5. For example, 400 gives 12.5, and
            ' 410 gives 12.8125, which also becomes 12.5. This path reads the unsent box value,
            ' while the PI path reads the register.
            maxVinVin = (Math.Floor((nudVinSenseGain.Value / 32) / 0.5) * 0.5)
        End If
        nudVinOVP.Minimum = 0
        ' Lowering Maximum below the current Value makes NumericUpDown clamp Value to the new
        ' Maximum.
        nudVinOVP.Maximum = maxVinVin
    End Sub

    Private Sub btnInputSenseDesignTool_Click(sender As Object, e As EventArgs) Handles btnInputSenseDesignTool.Click
        ' One design tool form is kept per window, so a second click brings it forward instead of
        ' opening another.
        If frmInputSenseDesignTool Is Nothing Then
            frmInputSenseDesignTool = New SierraInputSenseDesignTool()
        End If
        If frmInputSenseDesignTool.Visible Then
            frmInputSenseDesignTool.BringToFront()
        Else
            frmInputSenseDesignTool.Show()
        End If
    End Sub
    Private Sub btnHelp_Click(sender As System.Object, e As System.EventArgs) Handles btnHelp.Click
        HelpDocuments.LaunchHelpFile(SierraHelpDocuments.InputSettings)
    End Sub

End Class
