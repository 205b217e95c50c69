' Walks a form's control tree, recursing through tab pages and group boxes. For each checkbox,
' visible NumericUpDown and visible ComboBox, it writes a register value through
' UpdateRegisterValue for the selected group and device, and it appends the affected register
' objects to the caller's command list. Ordinary controls find their register in ControlDictionary
' by control name. Open-loop phase selectors and the loop B phase 2 gain use fixed Tahoe registers
' instead, and loop B phase 2 picks CH4 or CH7 from LOOP_MODE and BOND_OPTION_TRIM values read
' back through UsbCommandModule.GetRegisterValue. The command list grows in traversal order, so
' the order of each container's Controls collection decides the order of entries, and a register
' reached by two controls ends up holding the later control's value.
Partial Public Class TahoeMisc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The caller owns commandList, and every recursive call shares the same list, so entries pile
    ''' up across the whole tree. Entries are never removed or deduplicated here, so one register
    ''' can appear more than once. Control types other than the ones tested below fall through every
    ''' branch and add nothing.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        'Recursive function for parsing controls
        Static myLP1_ATRH_EN As Integer
        Static myLP1_ATRL_EN As Integer
        Dim rc As RegisterClass
        ' The loop mode is read again on each call, recursive container calls included, so every
        ' control in one pass sees the same stored value. Only the loop B phase 2 gain and the
        ' loop B phase 2 open-loop selector use it.
        Dim myLoopMode As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LOOP_MODE)
        ' The comparisons below use Is on the exact runtime type, so a control whose class derives
        ' from TabControl, GroupBox, CheckBox and so on matches no branch and is skipped.
        ' Containers other than TabControl and GroupBox, such as a Panel, are not descended into
        ' either.
        Dim controlType As Type = controlItem.GetType()

        'In the case of group boxes and tab sheets, call the current function again (recursively) - some nested controls may also be tabcontrols or groupboxes
        If controlType Is GetType(TabControl) Then
            Dim childControl As TabControl = DirectCast(controlItem, TabControl)
            For Each tabItem As TabPage In childControl.TabPages
                For Each groupControl As Control In tabItem.Controls
                    UpdateRegisters(groupControl, commandList)
                Next
            Next

        ElseIf controlType Is GetType(GroupBox) Then
            Dim childControl As GroupBox = DirectCast(controlItem, GroupBox)
            For Each groupControl As Control In childControl.Controls
                UpdateRegisters(groupControl, commandList)
            Next

        ElseIf controlType Is GetType(CheckBox) Then
            Dim s As String = controlItem.Name
            rc = ControlDictionary(controlItem.Name)
            commandList.Add(rc)
            Dim cbo As CheckBox = DirectCast(controlItem, CheckBox)
            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, Bln2Int(cbo.Checked))

            'Below is for updating numeric controls
        ElseIf controlType Is GetType(NumericUpDown) Then
            If controlItem.Visible = True Then
                Select Case controlItem.Name
                    ' These current-sense gain controls store the number of increments rather than
                    ' the displayed value. For example, a Value of 1.5 with Increment 0.5 stores
                    ' 3. Convert.ToInt32 on the Decimal quotient rounds half to even, and an
                    ' Increment of zero throws a DivideByZeroException.
                    Case nudLoopAIsenGainPh1.Name, nudLoopAIsenGainPh2.Name, nudLoopAIsenGainPh3.Name, nudLoopAIsenGainPh4.Name, _
                        nudLoopAIsenGainPh5.Name, nudLoopAIsenGainPh6.Name, nudLoopAIsenGainPh7.Name, nudLoopAIsenGainPh8.Name, _
                        nudLoopBIsenGainPh1.Name, nudLoopBIsenGainPh3.Name, nudLoopBIsenGainPh4.Name
                        rc = ControlDictionary(controlItem.Name)
                        Dim nud As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, Convert.ToInt32(nud.Value / nud.Increment))
                        commandList.Add(rc)
                    ' This gain takes its register from the loop mode and BOND_OPTION_TRIM, not from
                    ' ControlDictionary: CH4_APC when BOND_OPTION_TRIM is 1 and the mode is 3, and
                    ' CH7_APC otherwise. It is left out of the case list above because Select Case takes
                    ' the first matching case.
                    Case nudLoopBIsenGainPh2.Name
                        ' Both conditions are read from the stored register values, not from any
                        ' control. If the BOND_OPTION_TRIM or LOOP_MODE control is visited later
                        ' in the same pass, this choice is based on its earlier value.
                        If (UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BOND_OPTION_TRIM) = 1) And (myLoopMode = 3) Then
                            rc = Tahoe.CH4_APC
                        Else
                            rc = Tahoe.CH7_APC
                        End If
                        ' The stored value uses the same increment count as the other gains. For
                        ' example, Value 2.25 with Increment 0.25 stores 9.
                        Dim nud As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, Convert.ToInt32(nud.Value / nud.Increment))
                        commandList.Add(rc)
                    ' Every other numeric control is scaled by its register's Offset and Delta.
                    ' For example, Value 1.25, Offset 0.5 and Delta 0.25 give (1.25 - 0.5) / 0.25
                    ' = 3. CInt rounds half to even, so an unrounded 2.5 becomes 2.
                    Case Else
                        rc = ControlDictionary(controlItem.Name)
                        Dim nud As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                        Dim mySignedValue As Integer = CInt((Convert.ToSingle(nud.Value) - rc.Offset) / rc.Delta)
                        ' A negative result, such as Value 0 with Offset 0.5 and Delta 0.25 giving
                        ' -2, is passed through Int2UInt together with the register's Length
                        ' before storing. Zero and positive results are stored as they are.
                        If mySignedValue < 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, Int2UInt(mySignedValue, rc.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, mySignedValue)
                        End If
                        commandList.Add(rc)
                End Select
            End If

            'The following section is for updating ComboBoxes
        ElseIf controlType Is GetType(ComboBox) Then
            If controlItem.Visible = True Then
                Select Case controlItem.Name
                    ' The index of the behavior combo is not read in this branch. Both loops call
                    ' Action_19_3 first and then their own action (19_1 for loop A, 19_2 for loop
                    ' B), and each action receives the shared command list.
                    Case cboLoopAOpenLoopBehavior.Name 'Must go before Force Cycle-by-cycle
                        Action_19_3(commandList)
                        Action_19_1(commandList)
                    Case cboLoopBOpenLoopBehavior.Name 'Must go before Force Cycle-by-cycle
                        Action_19_3(commandList)
                        Action_19_2(commandList)
                    ' Each open-loop phase selector drives a pair of force bits, HI and LO, always
                    ' to the same value. Index 0 writes 0 to both, and any other index writes 1,
                    ' including -1 when nothing is selected. Both registers are appended whichever
                    ' value was written. Loop A phase N uses channel N.
                    Case cboLoopAOpenLoopPh1.Name
                        If cboLoopAOpenLoopPh1.SelectedIndex = 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH1_PWM_FORCE_HI_BIF, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH1_PWM_FORCE_LO_BIF, 0)
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH1_PWM_FORCE_HI_BIF, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH1_PWM_FORCE_LO_BIF, 1)
                        End If
                        commandList.Add(Tahoe.CH1_PWM_FORCE_HI_BIF)
                        commandList.Add(Tahoe.CH1_PWM_FORCE_LO_BIF)
                    Case cboLoopAOpenLoopPh2.Name
                        If cboLoopAOpenLoopPh2.SelectedIndex = 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH2_PWM_FORCE_HI_BIF, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH2_PWM_FORCE_LO_BIF, 0)
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH2_PWM_FORCE_HI_BIF, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH2_PWM_FORCE_LO_BIF, 1)
                        End If
                        commandList.Add(Tahoe.CH2_PWM_FORCE_HI_BIF)
                        commandList.Add(Tahoe.CH2_PWM_FORCE_LO_BIF)
                    Case cboLoopAOpenLoopPh3.Name
                        If cboLoopAOpenLoopPh3.SelectedIndex = 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH3_PWM_FORCE_HI_BIF, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH3_PWM_FORCE_LO_BIF, 0)
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH3_PWM_FORCE_HI_BIF, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH3_PWM_FORCE_LO_BIF, 1)
                        End If
                        commandList.Add(Tahoe.CH3_PWM_FORCE_HI_BIF)
                        commandList.Add(Tahoe.CH3_PWM_FORCE_LO_BIF)
                    Case cboLoopAOpenLoopPh4.Name
                        If cboLoopAOpenLoopPh4.SelectedIndex = 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH4_PWM_FORCE_HI_BIF, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH4_PWM_FORCE_LO_BIF, 0)
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH4_PWM_FORCE_HI_BIF, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH4_PWM_FORCE_LO_BIF, 1)
                        End If
                        commandList.Add(Tahoe.CH4_PWM_FORCE_HI_BIF)
                        commandList.Add(Tahoe.CH4_PWM_FORCE_LO_BIF)
                    ' The inner Visible test repeats the outer one, so a hidden selector for
                    ' phases 5 to 8 is skipped just as phases 1 to 4 are.
                    Case cboLoopAOpenLoopPh5.Name
                        If cboLoopAOpenLoopPh5.Visible = True Then
                            If cboLoopAOpenLoopPh5.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH5_PWM_FORCE_HI_BIF, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH5_PWM_FORCE_LO_BIF, 0)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH5_PWM_FORCE_HI_BIF, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH5_PWM_FORCE_LO_BIF, 1)
                            End If
                            commandList.Add(Tahoe.CH5_PWM_FORCE_HI_BIF)
                            commandList.Add(Tahoe.CH5_PWM_FORCE_LO_BIF)
                        End If
                    Case cboLoopAOpenLoopPh6.Name
                        If cboLoopAOpenLoopPh6.Visible = True Then
                            If cboLoopAOpenLoopPh6.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH6_PWM_FORCE_HI_BIF, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH6_PWM_FORCE_LO_BIF, 0)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH6_PWM_FORCE_HI_BIF, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH6_PWM_FORCE_LO_BIF, 1)
                            End If
                            commandList.Add(Tahoe.CH6_PWM_FORCE_HI_BIF)
                            commandList.Add(Tahoe.CH6_PWM_FORCE_LO_BIF)
                        End If
                    Case cboLoopAOpenLoopPh7.Name
                        If cboLoopAOpenLoopPh7.Visible = True Then
                            If cboLoopAOpenLoopPh7.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH7_PWM_FORCE_HI_BIF, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH7_PWM_FORCE_LO_BIF, 0)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH7_PWM_FORCE_HI_BIF, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH7_PWM_FORCE_LO_BIF, 1)
                            End If
                            commandList.Add(Tahoe.CH7_PWM_FORCE_HI_BIF)
                            commandList.Add(Tahoe.CH7_PWM_FORCE_LO_BIF)
                        End If
                    ' Loop A phase 8 and loop B phase 1 both drive the CH8 force bits. When both
                    ' selectors are visible, the one visited later decides the stored value, and
                    ' the pair is appended twice.
                    Case cboLoopAOpenLoopPh8.Name
                        If cboLoopAOpenLoopPh8.Visible = True Then
                            If cboLoopAOpenLoopPh8.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH8_PWM_FORCE_HI_BIF, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH8_PWM_FORCE_LO_BIF, 0)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH8_PWM_FORCE_HI_BIF, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH8_PWM_FORCE_LO_BIF, 1)
                            End If
                            commandList.Add(Tahoe.CH8_PWM_FORCE_HI_BIF)
                            commandList.Add(Tahoe.CH8_PWM_FORCE_LO_BIF)
                        End If
                    Case cboLoopBOpenLoopBehavior.Name
                        Dim myForce As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_FORCE_DUTY_EN)
                        If cboLoopBOpenLoopBehavior.SelectedIndex <> 0 Then
                            If myForce = 0 Then
                                myLP1_ATRH_EN = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRH_EN)
                                myLP1_ATRL_EN = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRL_EN)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRH_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRL_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_FORCE_DUTY_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_PWM_FORCE_SOURCE, 0)
                                commandList.Add(Tahoe.LP1_ATRH_EN)
                                commandList.Add(Tahoe.LP1_ATRL_EN)
                                commandList.Add(Tahoe.LP1_FORCE_DUTY_EN)
                                commandList.Add(Tahoe.LP1_PWM_FORCE_SOURCE)
                            End If
                            If cboLoopBOpenLoopBehavior.SelectedIndex = 1 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_FORCE_DUTY_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_PWM_FORCE_SOURCE, 1)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_FORCE_DUTY_EN, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_PWM_FORCE_SOURCE, 0)
                            End If
                            commandList.Add(Tahoe.LP1_FORCE_DUTY_EN)
                            commandList.Add(Tahoe.LP1_PWM_FORCE_SOURCE)
                        Else
                            If myForce = 1 Then
                                'Already forced, and just want to re-enable Cycle-by-cycle
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRH_EN, myLP1_ATRH_EN)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_ATRL_EN, myLP1_ATRL_EN)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_FORCE_DUTY_EN, 0)
                                commandList.Add(Tahoe.LP1_ATRH_EN)
                                commandList.Add(Tahoe.LP1_ATRL_EN)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_FORCE_DUTY_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_PWM_FORCE_SOURCE, 1)
                                commandList.Add(Tahoe.LP1_PWM_FORCE_SOURCE)
                            End If
                            commandList.Add(Tahoe.LP1_FORCE_DUTY_EN)
                        End If
                    ' Loop B phases map to different channels than loop A: phase 1 uses CH8, phase
                    ' 3 uses CH6 and phase 4 uses CH5. Phase 2 is chosen below from the trim and
                    ' loop mode.
                    Case cboLoopBOpenLoopPh1.Name
                        If cboLoopBOpenLoopPh1.Visible = True Then
                            If cboLoopBOpenLoopPh1.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH8_PWM_FORCE_HI_BIF, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH8_PWM_FORCE_LO_BIF, 0)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH8_PWM_FORCE_HI_BIF, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH8_PWM_FORCE_LO_BIF, 1)
                            End If
                            commandList.Add(Tahoe.CH8_PWM_FORCE_HI_BIF)
                            commandList.Add(Tahoe.CH8_PWM_FORCE_LO_BIF)
                        End If
                    Case cboLoopBOpenLoopPh2.Name
                        ' BOND_OPTION_TRIM is read before the visibility test. The value is used
                        ' only when the selector is visible.
                        Dim myPhaseMode As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BOND_OPTION_TRIM)
                        If cboLoopBOpenLoopPh2.Visible = True Then
                            ' Loop B phase 2 forces CH4 only when BOND_OPTION_TRIM is 1 and the
                            ' loop mode is 3, and CH7 otherwise. The gain for the same phase
                            ' follows the same rule.
                            If (myPhaseMode = 1) And (myLoopMode = 3) Then
                                If cboLoopBOpenLoopPh2.SelectedIndex = 0 Then
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH4_PWM_FORCE_HI_BIF, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH4_PWM_FORCE_LO_BIF, 0)
                                Else
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH4_PWM_FORCE_HI_BIF, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH4_PWM_FORCE_LO_BIF, 1)
                                End If
                                commandList.Add(Tahoe.CH4_PWM_FORCE_HI_BIF)
                                commandList.Add(Tahoe.CH4_PWM_FORCE_LO_BIF)
                            Else
                                If cboLoopBOpenLoopPh2.SelectedIndex = 0 Then
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH7_PWM_FORCE_HI_BIF, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH7_PWM_FORCE_LO_BIF, 0)
                                Else
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH7_PWM_FORCE_HI_BIF, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH7_PWM_FORCE_LO_BIF, 1)
                                End If
                                commandList.Add(Tahoe.CH7_PWM_FORCE_HI_BIF)
                                commandList.Add(Tahoe.CH7_PWM_FORCE_LO_BIF)
                            End If
                        End If
                    ' This selector shares the CH6 force bits with loop A phase 6. Whichever
                    ' control is reached later in the traversal leaves its value in the register.
                    Case cboLoopBOpenLoopPh3.Name
                        If cboLoopBOpenLoopPh3.Visible = True Then
                            If cboLoopBOpenLoopPh3.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH6_PWM_FORCE_HI_BIF, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH6_PWM_FORCE_LO_BIF, 0)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH6_PWM_FORCE_HI_BIF, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH6_PWM_FORCE_LO_BIF, 1)
                            End If
                            commandList.Add(Tahoe.CH6_PWM_FORCE_HI_BIF)
                            commandList.Add(Tahoe.CH6_PWM_FORCE_LO_BIF)
                        End If
                    ' This selector shares the CH5 force bits with loop A phase 5, so traversal
                    ' order decides the final value when both are visible.
                    Case cboLoopBOpenLoopPh4.Name
                        If cboLoopBOpenLoopPh4.Visible = True Then
                            If cboLoopBOpenLoopPh4.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH5_PWM_FORCE_HI_BIF, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH5_PWM_FORCE_LO_BIF, 0)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH5_PWM_FORCE_HI_BIF, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.CH5_PWM_FORCE_LO_BIF, 1)
                            End If
                            commandList.Add(Tahoe.CH5_PWM_FORCE_HI_BIF)
                            commandList.Add(Tahoe.CH5_PWM_FORCE_LO_BIF)
                        End If
                    ' Any other combo box stores its raw SelectedIndex in the register found under
                    ' its name. With no selection, that index is -1. The name must be present in
                    ' ControlDictionary.
                    Case Else
                        Dim cbo As ComboBox = DirectCast(controlItem, ComboBox)
                        rc = ControlDictionary(controlItem.Name)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, rc, cbo.SelectedIndex)
                        commandList.Add(rc)
                End Select
            End If

        ElseIf controlType Is GetType(TextBox) Then
            'Do nothing

        End If

    End Sub

End Class
