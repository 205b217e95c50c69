' Walks a form's control tree recursively and turns the state of each recognised input control
' into a register value for the currently selected group and device. Containers (TabControl pages,
' GroupBox, Panel) are descended, and leaf controls are matched to registers mostly through
' ControlDictionary by control name, while the base-address and open-loop phase combo boxes are
' mapped by hand. Values come from check states, scaled NumericUpDown values, combo indexes or a
' hex text. Each one is stored through UpdateRegisterValue before its register is appended to the
' caller's list, so the list follows the order in which controls are visited. SelectedGroupIndex
' and SelectedDeviceIndex must already point at the target device, because every read and write
' uses them.
Partial Public Class SequoiaMisc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Entry point for one control, usually a top-level container, and called again for each child.
    ''' commandList is only appended to, never cleared, so the caller owns its contents and may see
    ''' the same register more than once if several controls map to it.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim TempRegister As RegisterClass
        Dim CheckBox1 As CheckBox
        Dim ComboBox1 As ComboBox
        Dim TempLoop As Int32

        ' Read on every call, including each recursive one, so it reflects the stored loop mode at
        ' the moment this control is visited; only the loop B phase 1 and 2 combo boxes use it.
        TempLoop = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LOOP_MODE)
        'The key to this function is that it is recursive.
        Select Case controlItem.GetType
            ' Cases compare the exact runtime type, so a control whose class derives from one of
            ' these (for example a FlowLayoutPanel) matches none of them and is skipped along with
            ' its children. Labels, buttons and other unlisted types are ignored silently.
            Case GetType(TabControl)
                Dim tempTabControl As TabControl = controlItem
                ' A TabPage is not a case of its own, so the pages are opened here and their
                ' children recursed directly; controls on hidden tab pages are still visited.
                For Each tempTabPage As TabPage In tempTabControl.TabPages
                    For Each tempControl As Control In tempTabPage.Controls
                        UpdateRegisters(tempControl, commandList)
                    Next
                Next

            Case GetType(GroupBox)
                Dim TempGroupBox As GroupBox = controlItem
                'now we call this function again for every control that we find in that box
                For Each TempControl As Control In TempGroupBox.Controls
                    UpdateRegisters(TempControl, commandList)
                Next

            Case GetType(Panel)
                Dim TempPanel As Panel = controlItem
                For Each TempControl As Control In TempPanel.Controls
                    UpdateRegisters(TempControl, commandList)
                Next

            Case GetType(CheckBox)
                ' Check boxes are not gated on Visible, unlike numeric and combo controls, so a
                ' hidden mapped check box still writes its register. Unmapped check boxes are
                ' skipped.
                If ControlDictionary.ContainsKey(controlItem.Name) Then
                    TempRegister = ControlDictionary(controlItem.Name)
                    CheckBox1 = controlItem
                    Select Case controlItem.Name
                        ' These two registers are written with the inverse of the box, so a
                        ' checked box stores 0 and an unchecked one stores 1; every other mapped
                        ' check box stores its state as shown.
                        Case chkLoopAUseDoubleDriver.Name, chkLoopBUseDoubleDriver.Name
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TempRegister, Bln2Int(Not CheckBox1.Checked))
                        Case Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TempRegister, Bln2Int(CheckBox1.Checked))
                    End Select
                    commandList.Add(TempRegister)
                End If
            Case GetType(NumericUpDown)
                ' Hidden numeric controls are left out entirely: their register is neither updated
                ' nor added to commandList.
                If controlItem.Visible Then
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        TempRegister = ControlDictionary(controlItem.Name)
                        ' Converts the displayed value back to a raw code as (value - Offset) /
                        ' Delta, and the assignment to Int32 rounds half to even. For example,
                        ' with Offset 0.5 and Delta 0.25, a shown value of 1.5 gives (1.5 - 0.5) /
                        ' 0.25 = 4. A Delta of 0 produces an infinite quotient, and converting it
                        ' to Int32 throws an OverflowException.
                        Dim tempValue As Int32 = (Convert.ToSingle(CType(controlItem, NumericUpDown).Value) - TempRegister.Offset) / TempRegister.Delta
                        ' Negative codes are not written as they are but go through Int2UInt
                        ' together with the register's Length. Zero and positive codes are written
                        ' directly.
                        If tempValue < 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TempRegister, Int2UInt(tempValue, TempRegister.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TempRegister, tempValue)
                        End If
                        commandList.Add(TempRegister)
                    End If
                End If
            Case GetType(ComboBox)
                ' Only visible combo boxes are processed. The named cases below are checked before
                ' the dictionary lookup, so those boxes bypass ControlDictionary even if they
                ' appear in it.
                If controlItem.Visible Then
                    Select Case controlItem.Name
                        Case cboBaseAddress.Name
                            ' With nothing selected the base address is left unchanged. Otherwise
                            ' the index selects from the eight-entry table below; for example,
                            ' index 2 stores &H38. An index above 7 would throw an
                            ' IndexOutOfRangeException.
                            If cboBaseAddress.SelectedIndex <> -1 Then
                                Dim BASE_ADDR_VALUES As Int32() = New Int32() {&H18, &H19, &H38, &H39, &H58, &H59, &H78, &H79}
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.SADDR_BASE, BASE_ADDR_VALUES(cboBaseAddress.SelectedIndex))
                                commandList.Add(Sequoia.SADDR_BASE)
                            End If
                        Case cboLoopAOpenLoopBehavior.Name
                            ' The open-loop behaviour boxes are handled by separate routines that
                            ' receive the same list, so whatever they add lands at this point in
                            ' the traversal order.
                            Call Action_19_1(commandList)
                        Case cboLoopBOpenLoopBehavior.Name
                            Call Action_19_2(commandList)
                        Case cboLoopAOpenLoopPh1.Name
                            ' Each loop A phase box drives the force-high and force-low bits of
                            ' one channel together: index 0 clears both, and any other index,
                            ' including -1 for no selection, sets both. Both registers are
                            ' appended, high first.
                            If cboLoopAOpenLoopPh1.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_PWM_FORCE_HI_BIF, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_PWM_FORCE_LO_BIF, 0)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_PWM_FORCE_HI_BIF, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH1_PWM_FORCE_LO_BIF, 1)
                            End If
                            commandList.Add(Sequoia.CH1_PWM_FORCE_HI_BIF)
                            commandList.Add(Sequoia.CH1_PWM_FORCE_LO_BIF)
                        Case cboLoopAOpenLoopPh2.Name
                            If cboLoopAOpenLoopPh2.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_PWM_FORCE_HI_BIF, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_PWM_FORCE_LO_BIF, 0)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_PWM_FORCE_HI_BIF, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH2_PWM_FORCE_LO_BIF, 1)
                            End If
                            commandList.Add(Sequoia.CH2_PWM_FORCE_HI_BIF)
                            commandList.Add(Sequoia.CH2_PWM_FORCE_LO_BIF)
                        Case cboLoopAOpenLoopPh3.Name
                            If cboLoopAOpenLoopPh3.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_PWM_FORCE_HI_BIF, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_PWM_FORCE_LO_BIF, 0)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_PWM_FORCE_HI_BIF, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH3_PWM_FORCE_LO_BIF, 1)
                            End If
                            commandList.Add(Sequoia.CH3_PWM_FORCE_HI_BIF)
                            commandList.Add(Sequoia.CH3_PWM_FORCE_LO_BIF)
                        Case cboLoopAOpenLoopPh4.Name
                            If cboLoopAOpenLoopPh4.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_PWM_FORCE_HI_BIF, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_PWM_FORCE_LO_BIF, 0)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_PWM_FORCE_HI_BIF, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_PWM_FORCE_LO_BIF, 1)
                            End If
                            commandList.Add(Sequoia.CH4_PWM_FORCE_HI_BIF)
                            commandList.Add(Sequoia.CH4_PWM_FORCE_LO_BIF)
                        Case cboLoopAOpenLoopPh5.Name
                            ' The same rule as phases 1 to 4 applies, under an extra check of the
                            ' box's own visibility.
                            If cboLoopAOpenLoopPh5.Visible Then
                                If cboLoopAOpenLoopPh5.SelectedIndex = 0 Then
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_PWM_FORCE_HI_BIF, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_PWM_FORCE_LO_BIF, 0)
                                Else
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_PWM_FORCE_HI_BIF, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_PWM_FORCE_LO_BIF, 1)
                                End If
                                commandList.Add(Sequoia.CH5_PWM_FORCE_HI_BIF)
                                commandList.Add(Sequoia.CH5_PWM_FORCE_LO_BIF)
                            End If
                        Case cboLoopAOpenLoopPh6.Name
                            If cboLoopAOpenLoopPh6.Visible Then
                                If cboLoopAOpenLoopPh6.SelectedIndex = 0 Then
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_PWM_FORCE_HI_BIF, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_PWM_FORCE_LO_BIF, 0)
                                Else
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_PWM_FORCE_HI_BIF, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_PWM_FORCE_LO_BIF, 1)
                                End If
                                commandList.Add(Sequoia.CH6_PWM_FORCE_HI_BIF)
                                commandList.Add(Sequoia.CH6_PWM_FORCE_LO_BIF)
                            End If
                        Case cboLoopAOpenLoopPh7.Name
                            If cboLoopAOpenLoopPh7.Visible Then
                                If cboLoopAOpenLoopPh7.SelectedIndex = 0 Then
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_PWM_FORCE_HI_BIF, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_PWM_FORCE_LO_BIF, 0)
                                Else
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_PWM_FORCE_HI_BIF, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_PWM_FORCE_LO_BIF, 1)
                                End If
                                commandList.Add(Sequoia.CH7_PWM_FORCE_HI_BIF)
                                commandList.Add(Sequoia.CH7_PWM_FORCE_LO_BIF)
                            End If
                        Case cboLoopAOpenLoopPh8.Name
                            If cboLoopAOpenLoopPh8.Visible Then
                                If cboLoopAOpenLoopPh8.SelectedIndex = 0 Then
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_PWM_FORCE_HI_BIF, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_PWM_FORCE_LO_BIF, 0)
                                Else
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_PWM_FORCE_HI_BIF, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_PWM_FORCE_LO_BIF, 1)
                                End If
                                commandList.Add(Sequoia.CH8_PWM_FORCE_HI_BIF)
                                commandList.Add(Sequoia.CH8_PWM_FORCE_LO_BIF)
                            End If
                        Case cboLoopBOpenLoopPh1.Name
                            If cboLoopBOpenLoopPh1.Visible Then
                                ' Loop B phase 1 targets channel 5 when the stored loop mode is
                                ' OLVSI or OLVPI, and channel 8 in any other mode. Index 0 again
                                ' clears both bits, and any other index sets them.
                                If TempLoop = Sequoia.LOOP_MODE_STATES.OLVSI Or TempLoop = Sequoia.LOOP_MODE_STATES.OLVPI Then
                                    If cboLoopBOpenLoopPh1.SelectedIndex = 0 Then
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_PWM_FORCE_HI_BIF, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_PWM_FORCE_LO_BIF, 0)
                                    Else
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_PWM_FORCE_HI_BIF, 1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_PWM_FORCE_LO_BIF, 1)
                                    End If
                                    commandList.Add(Sequoia.CH5_PWM_FORCE_HI_BIF)
                                    commandList.Add(Sequoia.CH5_PWM_FORCE_LO_BIF)
                                Else
                                    If cboLoopBOpenLoopPh1.SelectedIndex = 0 Then
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_PWM_FORCE_HI_BIF, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_PWM_FORCE_LO_BIF, 0)
                                    Else
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_PWM_FORCE_HI_BIF, 1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH8_PWM_FORCE_LO_BIF, 1)
                                    End If
                                    commandList.Add(Sequoia.CH8_PWM_FORCE_HI_BIF)
                                    commandList.Add(Sequoia.CH8_PWM_FORCE_LO_BIF)
                                End If
                            End If
                        Case cboLoopBOpenLoopPh2.Name
                            Dim tempBondOption As Int32 = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BOND_OPTION_TRIM)
                            If cboLoopBOpenLoopPh2.Visible Then
                                ' Phase 2 of loop B uses the same mode test as phase 1 but
                                ' switches between channel 4 (OLVSI or OLVPI) and channel 7 (any
                                ' other mode).
                                If TempLoop = Sequoia.LOOP_MODE_STATES.OLVSI Or TempLoop = Sequoia.LOOP_MODE_STATES.OLVPI Then
                                    If cboLoopBOpenLoopPh2.SelectedIndex = 0 Then
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_PWM_FORCE_HI_BIF, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_PWM_FORCE_LO_BIF, 0)
                                    Else
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_PWM_FORCE_HI_BIF, 1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH4_PWM_FORCE_LO_BIF, 1)
                                    End If
                                    commandList.Add(Sequoia.CH4_PWM_FORCE_HI_BIF)
                                    commandList.Add(Sequoia.CH4_PWM_FORCE_LO_BIF)
                                Else
                                    If cboLoopBOpenLoopPh2.SelectedIndex = 0 Then
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_PWM_FORCE_HI_BIF, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_PWM_FORCE_LO_BIF, 0)
                                    Else
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_PWM_FORCE_HI_BIF, 1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH7_PWM_FORCE_LO_BIF, 1)
                                    End If
                                    commandList.Add(Sequoia.CH7_PWM_FORCE_HI_BIF)
                                    commandList.Add(Sequoia.CH7_PWM_FORCE_LO_BIF)
                                End If
                            End If
                        ' Loop B phase 3 always drives channel 6, whatever the loop mode.
                        Case cboLoopBOpenLoopPh3.Name
                            If cboLoopBOpenLoopPh3.Visible Then
                                If cboLoopBOpenLoopPh3.SelectedIndex = 0 Then
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_PWM_FORCE_HI_BIF, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_PWM_FORCE_LO_BIF, 0)
                                Else
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_PWM_FORCE_HI_BIF, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH6_PWM_FORCE_LO_BIF, 1)
                                End If
                                commandList.Add(Sequoia.CH6_PWM_FORCE_HI_BIF)
                                commandList.Add(Sequoia.CH6_PWM_FORCE_LO_BIF)
                            End If
                        ' Channel 5 can also be written by loop A phase 5 and, in OLVSI or OLVPI
                        ' mode, by loop B phase 1. When more than one of these boxes is visible,
                        ' the last one visited decides the stored value, and the channel 5
                        ' registers are appended once per box.
                        Case cboLoopBOpenLoopPh4.Name
                            If cboLoopBOpenLoopPh4.Visible Then
                                If cboLoopBOpenLoopPh4.SelectedIndex = 0 Then
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_PWM_FORCE_HI_BIF, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_PWM_FORCE_LO_BIF, 0)
                                Else
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_PWM_FORCE_HI_BIF, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CH5_PWM_FORCE_LO_BIF, 1)
                                End If
                                commandList.Add(Sequoia.CH5_PWM_FORCE_HI_BIF)
                                commandList.Add(Sequoia.CH5_PWM_FORCE_LO_BIF)
                            End If
                        ' Any other mapped combo box stores its SelectedIndex as the raw value, so
                        ' the item order in the box must match the register's encoding. With no
                        ' selection, -1 is written.
                        Case Else
                            ComboBox1 = controlItem
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                TempRegister = ControlDictionary(controlItem.Name)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TempRegister, ComboBox1.SelectedIndex)
                                commandList.Add(TempRegister)
                            End If
                    End Select
                End If
            ' Text boxes, like check boxes, are not gated on Visible; unmapped ones are skipped.
            Case GetType(TextBox)
                If ControlDictionary.ContainsKey(controlItem.Name) Then
                    TempRegister = ControlDictionary(controlItem.Name)
                    'this basically converts the textbox hex value into a int value
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, TempRegister, CInt(CType("&H" + txtNvmAddress.Text, Int32) / 2))
                    commandList.Add(TempRegister)
                End If
        End Select
    End Sub

End Class
