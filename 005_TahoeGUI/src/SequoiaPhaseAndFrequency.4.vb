' Translates the state of the form's controls into register writes for the selected group and
' device, and collects the written registers in a caller-supplied list. UpdateRegisters walks a
' control tree recursively. It maps check boxes, numeric boxes and combo boxes to registers either
' through ControlDictionary or through per-control rules, and writes each value with
' UpdateRegisterValue using SelectedGroupIndex and SelectedDeviceIndex. Some controls trigger
' follow-on calculations. The Equation_7_x methods read stored per-phase current registers back,
' scale them by Delta and by a loop's phase count, and write the totals to that loop's
' total-current registers. They therefore depend on the registers they read having been updated
' first.
Partial Public Class SequoiaPhaseAndFrequency
    Inherits System.Windows.Forms.Form

#Region "Non-Even Sets"

#End Region

#Region "Methods"

    '******************** Form Control *************************************

    ' A method to iterate through a control and collect the items in a List of RegisterClasses
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        ' Dispatch compares the exact runtime type rather than using TypeOf, so a class derived
        ' from a handled control type matches no branch and is skipped. TabPage, which derives
        ' from Panel, is reached only through its TabControl.
        Dim controlType As Type = controlItem.GetType
        Dim tabItem As TabControl
        Dim panelItem As Panel
        Dim groupBoxItem As GroupBox
        Dim checkBoxItem As CheckBox
        Dim numericBox As NumericUpDown
        Dim comboBoxItem As ComboBox
        Dim currentRegister As RegisterClass
        If controlType = GetType(TabControl) Then

            'For Tabcontrols, iterate through the tabs pages and then recursively process
            tabItem = DirectCast(controlItem, TabControl)
            ' Every tab page is visited, not just the selected one, so controls on hidden tabs
            ' still produce register writes.
            For Each thisTab As TabPage In tabItem.TabPages
                For Each thisControl As Control In thisTab.Controls
                    UpdateRegisters(thisControl, commandList)
                Next
            Next

        ElseIf controlType = GetType(GroupBox) Then

            'For Groupboxes, recursively process the contained buttons
            groupBoxItem = DirectCast(controlItem, GroupBox)
            For Each thisGroupBoxControl As Control In groupBoxItem.Controls
                UpdateRegisters(thisGroupBoxControl, commandList)
            Next

        ElseIf controlType = GetType(Panel) Then

            'For Panels, recursively process the contained buttons
            panelItem = DirectCast(controlItem, Panel)
            For Each thisPanelControl As Control In panelItem.Controls
                UpdateRegisters(thisPanelControl, commandList)
            Next


        ElseIf controlType = GetType(Button) Then

            'For Buttons, Ignore in this project

        ElseIf controlType = GetType(CheckBox) Then

            'For CheckBoxes, Look up the control/register in the dictionary and update the register
            If ControlDictionary.ContainsKey(controlItem.Name) Then
                ' Check boxes whose names are absent from ControlDictionary are ignored entirely:
                ' they are neither queued nor written.
                currentRegister = ControlDictionary(controlItem.Name)
                commandList.Add(currentRegister)
                checkBoxItem = DirectCast(controlItem, CheckBox)
                Select Case controlItem.Name
                    ' The two doubler boxes store the opposite of their checked state, so a
                    ' checked box writes the value an unchecked box would.
                    Case chkLoopAUseDoubler.Name, chkLoopBUseDoubler.Name
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister, Bln2Int(Not checkBoxItem.Checked))
                    Case Else
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister, Bln2Int(checkBoxItem.Checked))
                End Select
            End If
        ElseIf controlType = GetType(NumericUpDown) Then

            'For NumericUpDowns, Look up the control/register in the dictionary and update the register
            If ControlDictionary.ContainsKey(controlItem.Name) Then
                currentRegister = ControlDictionary(controlItem.Name)
                numericBox = DirectCast(controlItem, NumericUpDown)
                Select Case controlItem.Name
                    ' The phase-count box writes its raw integer with no Offset/Delta scaling.
                    ' Action_7_6 is called only after that write and the enqueue, so it sees the
                    ' new value.
                    Case nudLoopANphMax.Name
                        commandList.Add(currentRegister)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister, Convert.ToInt32(numericBox.Value))
                        Action_7_6(commandList)
                    ' These phase-state boxes exist in ControlDictionary but are deliberately
                    ' neither queued nor written by this pass.
                    Case nudLoopAPS0State.Name, nudLoopAPS1State.Name, nudLoopAPS2State.Name, nudLoopAPS3State.Name, _
                        nudLoopBPS0State.Name, nudLoopBPS1State.Name, nudLoopBPS2State.Name, nudLoopBPS3State.Name
                        ' Don't add
                    Case Else
                        commandList.Add(currentRegister)
                        ' Converts the displayed value to a register code: (value - Offset) /
                        ' Delta, rounded by CInt (to even on a tie). For example, a value of 1.5
                        ' with Offset 0.5 and Delta 0.25 gives 4.
                        Dim tempValue As Integer = CInt(((Convert.ToSingle(numericBox.Value) - currentRegister.Offset) / currentRegister.Delta))
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister, tempValue)
                End Select
            End If
        ElseIf controlType = GetType(ComboBox) Then
            Select Case controlItem.Name
                Case cboLoopMode.Name
                    Dim aa_ispaddr = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SPARE_CFG5), 16).Substring(2)
                    ' Maps the displayed loop split to a LOOP_MODE code. Several labels share a
                    ' code: "7 + 1" and "4 + 1" can both write 4, and "4 + 1" and "3 + 1" can both
                    ' write 7.
                    Select Case cboLoopMode.SelectedItem.ToString
                        Case "8 + 0"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LOOP_MODE, 1)
                        Case "7 + 1"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LOOP_MODE, 4)
                        Case "6 + 2"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LOOP_MODE, 0)
                        Case "5 + 3"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LOOP_MODE, 5)
                        Case "4 + 4"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LOOP_MODE, 2)
                        Case "5 + 0"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LOOP_MODE, 6)
                        Case "4 + 1"
                            ' For this one part number "4 + 1" writes 4; for any other part it
                            ' writes 7.
                            If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12254B" Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LOOP_MODE, 4)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LOOP_MODE, 7)
                            End If
                        Case "3 + 2"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LOOP_MODE, 3)
                        Case "3 + 1"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LOOP_MODE, 7)

                    End Select

                    ' LOOP_MODE is queued even when the selected text matches no case, in which
                    ' case its stored value is left unchanged.
                    commandList.Add(Sequoia.LOOP_MODE)

                Case cboOperationMode.Name
                    ' Int2Bin gives a 16-character binary string, and Substring(2) drops its first
                    ' two characters, keeping the remaining 14. The mode cases below prepend "00"
                    ' or "01" so that only those top two positions of LP0_SPARE_CFG5 change.
                    Dim aa_ispaddr = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SPARE_CFG5), 16).Substring(2)

                    ' Every mode except Intel first forces PIN_MAX and both VOUT_MAX_OTP registers
                    ' to 255 and both XV_VADDR_BASE registers to 14, then queues all five.
                    If cboOperationMode.SelectedItem.ToString <> "Intel" Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_MAX, 255)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VOUT_MAX_OTP, 255)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VOUT_MAX_OTP, 255)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_VADDR_BASE, 14)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_VADDR_BASE, 14)
                        commandList.Add(Sequoia.PIN_MAX)
                        commandList.Add(Sequoia.LP0_VOUT_MAX_OTP)
                        commandList.Add(Sequoia.LP1_VOUT_MAX_OTP)
                        commandList.Add(Sequoia.LP0_XV_VADDR_BASE)
                        commandList.Add(Sequoia.LP1_XV_VADDR_BASE)
                    End If

                    Select Case cboOperationMode.SelectedItem.ToString
                        Case "Intel"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SVI2_ENABLE_CFG, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PWM_VID_EN, 0)
                            ' Intel, LANLETRA SVI2 and PWM-VID all clear the two top positions
                            ' with "00". They differ only in the SVI2 and PWM-VID enable values
                            ' and in the extra registers the SVI2 mode sets.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SPARE_CFG5, Bin2Int("00" & aa_ispaddr, False))

                        Case "LANLETRA SVI2"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SVI2_ENABLE_CFG, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PWM_VID_EN, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SPARE_CFG5, Bin2Int("00" & aa_ispaddr, False))
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VID_TABLE, 2)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VID_TABLE, 2)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VOUT_MODE, 16)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VOUT_MODE, 16)
                            commandList.Add(Sequoia.LP0_VID_TABLE)
                            commandList.Add(Sequoia.LP1_VID_TABLE)
                            commandList.Add(Sequoia.LP0_VOUT_MODE)
                            commandList.Add(Sequoia.LP1_VOUT_MODE)

                        Case "PWM-VID"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SVI2_ENABLE_CFG, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PWM_VID_EN, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SPARE_CFG5, Bin2Int("00" & aa_ispaddr, False))

                        Case "POL/Telecom"
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SVI2_ENABLE_CFG, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PWM_VID_EN, 0)
                            ' POL/Telecom is the only mode that prepends "01". It also rewrites
                            ' both XV_VADDR_BASE registers with the same value of 14 that was
                            ' already set above.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SPARE_CFG5, Bin2Int("01" & aa_ispaddr, False))
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_VADDR_BASE, 14)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_VADDR_BASE, 14)
                            commandList.Add(Sequoia.LP0_XV_VADDR_BASE)
                            commandList.Add(Sequoia.LP1_XV_VADDR_BASE)
                    End Select
                    ' These three registers are queued for every selection, including text that
                    ' matches no case.
                    commandList.Add(Sequoia.SVI2_ENABLE_CFG)
                    commandList.Add(Sequoia.PWM_VID_EN)
                    commandList.Add(Sequoia.LP0_SPARE_CFG5)
                    ' Both actions run after all mode-dependent registers have been updated and
                    ' queued.
                    Action_7_12(commandList)
                    Action_7_13(commandList)

                Case cboLoopAFsw.Name
                    ' SequoiaFswList is indexed by 8 minus the loop A phase count. For example, 6
                    ' phases selects entry 2. The key whose value equals the displayed frequency
                    ' text is then taken as the OSRATE code.
                    Dim a = Convert.ToInt32(nudLoopANphMax.Value)
                    ' If no entry's value matches the text, ElementAtOrDefault(0) returns the key
                    ' type's default, and that default is written.
                    Dim n = (From kvp In SequoiaFswList.Item(8 - a)
                                        Where kvp.Value = cboLoopAFsw.Text).Select(Function(kvp) kvp.Key).ElementAtOrDefault(0)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OSRATE, n)
                    commandList.Add(Sequoia.LP0_OSRATE)

                Case cboLoopBFsw.Name

                    ' Loop B takes its phase count from the combo's SelectedIndex, so index 2
                    ' means 2 phases and selects list entry 6. Index 0 skips the OSRATE update and
                    ' queues nothing.
                    Dim a = cboLoopBNphMax.SelectedIndex

                    If a > 0 Then
                        Dim n = (From kvp In SequoiaFswList.Item(8 - a)
                                            Where kvp.Value = cboLoopBFsw.Text).Select(Function(kvp) kvp.Key).ElementAtOrDefault(0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_OSRATE, n)
                        commandList.Add(Sequoia.LP1_OSRATE)
                    End If

                Case cboLoopBNphMax.Name
                    ' The selected index is written directly as the loop B maximum phase count,
                    ' with no Offset/Delta scaling.
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX, cboLoopBNphMax.SelectedIndex)
                    commandList.Add(Sequoia.LP1_NPH_MAX)

                    'If NPH_Max is set to 0, then the NPH_PSx_Max are set to 0
                    If cboLoopBNphMax.SelectedIndex = 0 Then
                        ' With zero phases, all four per-state phase limits are cleared and
                        ' XV_VADDR_BASE is reset to 14 before the total-current equations run.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_PS0_MAX, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_PS1_MAX, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_PS2_MAX, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_PS3_MAX, 0)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_VADDR_BASE, 14)
                        commandList.Add(Sequoia.LP1_NPH_PS0_MAX)
                        commandList.Add(Sequoia.LP1_NPH_PS1_MAX)
                        commandList.Add(Sequoia.LP1_NPH_PS2_MAX)
                        commandList.Add(Sequoia.LP1_NPH_PS3_MAX)
                        commandList.Add(Sequoia.LP1_XV_VADDR_BASE)
                    End If
                    ' The equations run after NPH_MAX is written and read
                    ' cboLoopBNphMax.SelectedIndex directly, so with index 0 the totals from
                    ' Equation_7_4 and Equation_7_5 become 0.
                    Equation_7_4(commandList)
                    Equation_7_5(commandList)
                    Equation_7_6(commandList)

                Case Else
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        currentRegister = ControlDictionary(controlItem.Name)
                        commandList.Add(currentRegister)
                        comboBoxItem = DirectCast(controlItem, ComboBox)
                        ' The selected index is stored as the register code; with nothing selected
                        ' it is -1.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, currentRegister, comboBoxItem.SelectedIndex)
                    End If
            End Select
        ElseIf controlType = GetType(TextBox) Then

        End If
    End Sub

    'These correspond to the equations in the Register Map
    ' In this particular applet, There are 3 sets of very similar groups of equations
    ' in addition to the general assignment equations, all of which use
    ' the UpdateRegisterValue method.
    Private Sub Equation_7_1(ByRef commandList As List(Of RegisterClass))
        ' Per-phase fault current = stored code × Delta, converted by CInt. It is multiplied by
        ' the loop A phase count. For example, code 40 with Delta 0.5 gives 20, and 6 phases give
        ' 120.
        Dim a_OCP_Reset = CInt(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OCP_IPH_FSW_PS0_AUTO) * Sequoia.LP0_OCP_IPH_FSW_PS0_AUTO.Delta)
        Dim Itot_H_OCP_Fault_LP0 As Integer = Convert.ToInt32(a_OCP_Reset * nudLoopANphMax.Value)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OCP_ITOT_FSW_PS0, Itot_H_OCP_Fault_LP0)
        commandList.Add(Sequoia.LP0_OCP_ITOT_FSW_PS0)
    End Sub
    ' These correspond to the equations in the Register Map
    ' In this particular applet, There are 3 sets of very similar groups of equations
    ' in addition to the general assignment equations, all of which use
    ' the UpdateRegisterValue method.
    Private Sub Equation_7_2(ByRef commandList As List(Of RegisterClass))
        Dim a_OCP_Reset As Integer = CInt(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OCP_IPH_FSW_PS0_AUTO) * Sequoia.LP0_OCP_IPH_FSW_PS0_AUTO.Delta)
        Dim a_OCP_Avg = CInt(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OCP_IPH_AVG_DELTA_PS0_AUTO) * Sequoia.LP0_OCP_IPH_AVG_DELTA_PS0_AUTO.Delta)
        ' The low fault total is the per-phase reset level minus the averaging delta, times the
        ' phase count. For example, (20 - 4) × 6 = 96.
        Dim Itot_L_OCP_Fault_LP0 As Integer = Convert.ToInt32((a_OCP_Reset - a_OCP_Avg) * nudLoopANphMax.Value)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OCP_ITOT_AVG_PS0, Itot_L_OCP_Fault_LP0)
        commandList.Add(Sequoia.LP0_OCP_ITOT_AVG_PS0)
    End Sub
    ' These correspond to the equations in the Register Map
    ' In this particular applet, There are 3 sets of very similar groups of equations
    ' in addition to the general assignment equations, all of which use
    ' the UpdateRegisterValue method.
    Private Sub Equation_7_3(ByRef commandList As List(Of RegisterClass))
        Dim a_OCP_Reset = CInt(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OCP_IPH_FSW_PS0_AUTO) * Sequoia.LP0_OCP_IPH_FSW_PS0_AUTO.Delta)
        Dim a_OCP_Warn = CInt(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OCP_IPH_WARN_DELTA_PS0_AUTO) * Sequoia.LP0_OCP_IPH_WARN_DELTA_PS0_AUTO.Delta)
        ' The warning total subtracts the warning delta instead of the averaging delta. For
        ' example, (20 - 2) × 6 = 108.
        Dim Itot_OCP_Warn_LP0 As Integer = Convert.ToInt32((a_OCP_Reset - a_OCP_Warn) * nudLoopANphMax.Value)
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OCP_ITOT_WARN_PS0, Itot_OCP_Warn_LP0)
        commandList.Add(Sequoia.LP0_OCP_ITOT_WARN_PS0)
    End Sub

    ' These correspond to the equations in the Register Map
    ' In this particular applet, There are 3 sets of very similar groups of equations
    ' in addition to the general assignment equations, all of which use
    ' the UpdateRegisterValue method.
    Private Sub Equation_7_4(ByRef commandList As List(Of RegisterClass))
        ' Unlike the loop A equations, the rounding by CInt happens before multiplying by the loop
        ' B phase count taken from cboLoopBNphMax.SelectedIndex. For example, code 40 with Delta
        ' 0.5 gives 20, and index 3 gives 60.
        Dim a = CInt(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_OCP_IPH_FSW_PS0_AUTO) * Sequoia.LP1_OCP_IPH_FSW_PS0_AUTO.Delta) * cboLoopBNphMax.SelectedIndex
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_OCP_ITOT_FSW_PS0, a)
        commandList.Add(Sequoia.LP1_OCP_ITOT_FSW_PS0)
    End Sub
    ' These correspond to the equations in the Register Map
    ' In this particular applet, There are 3 sets of very similar groups of equations
    ' in addition to the general assignment equations, all of which use
    ' the UpdateRegisterValue method.
    Private Sub Equation_7_5(ByRef commandList As List(Of RegisterClass))
        Dim a_OCP_Reset = CInt(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_OCP_IPH_FSW_PS0_AUTO) * Sequoia.LP1_OCP_IPH_FSW_PS0_AUTO.Delta)
        Dim a_OCP_Avg = CInt(UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_OCP_IPH_AVG_DELTA_PS0_AUTO) * Sequoia.LP1_OCP_IPH_AVG_DELTA_PS0_AUTO.Delta)
        ' Integer arithmetic throughout: (reset - average delta) × loop B phase count. For
        ' example, (20 - 4) × 3 = 48, and index 0 yields 0.
        Dim f As Integer = (a_OCP_Reset - a_OCP_Avg) * cboLoopBNphMax.SelectedIndex
        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_OCP_ITOT_AVG_PS0, f)
        commandList.Add(Sequoia.LP1_OCP_ITOT_AVG_PS0)
    End Sub

#End Region

End Class
