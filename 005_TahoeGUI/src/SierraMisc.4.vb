' Copies the settings shown on the form's controls into the register values held for the currently
' selected group and device, and collects the registers it touched into a list supplied by the
' caller. UpdateRegisters starts from a container control, recurses through tab pages and group
' boxes, and handles each leaf control according to its exact type. Check boxes, numeric boxes and
' most combo boxes find their register in ControlDictionary by control name, while the open-loop
' combo boxes have hand-written mappings to fixed Sierra registers. Every write uses
' SelectedGroupIndex and SelectedDeviceIndex, so both must point at the intended device before the
' call. The list is only ever appended to, so a register can appear in it more than once.
Partial Public Class SierraMisc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles one control and its descendants. The same commandList is passed down every recursive
    ''' call, so all registers touched anywhere under the starting control collect in one list, in
    ''' the order the controls are visited. Each Return below ends only the call for the current
    ''' control, and the parent's loop then moves on to the next sibling.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))

        ' Shared by the NumericUpDown case and the fallback ComboBox case; each of them fills it
        ' from ControlDictionary before using it.
        Dim responseItem As RegisterClass

        'Static variables to hold onto the triggering mode
        Static savedAtrhValue As Integer
        Static savedAtrlValue As Integer

        ' Read again on every recursive call, before the type dispatch. Only the Loop B phase 1
        ' and phase 2 combo boxes use it: the values 7 and 3 redirect those two combo boxes to
        ' different channel registers.
        Dim cont_mode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LOOP_MODE)

        ' The dispatch compares exact runtime types, so a subclass of any listed control, or
        ' another container such as a Panel, matches no case and is skipped along with all of its
        ' children.
        Dim optionbuttoncontainer As Type = controlItem.GetType()
        Select Case optionbuttoncontainer
            ' A TabControl's own children are its pages, so the walk goes one level further and
            ' recurses into the direct children of every page, whether or not that page is
            ' selected.
            Case GetType(TabControl)
                Dim topcontrol As TabControl = CType(controlItem, TabControl)
                For Each tab As TabPage In topcontrol.TabPages
                    For Each tabControl As Control In tab.Controls
                        UpdateRegisters(tabControl, commandList)
                    Next
                Next
            ' A GroupBox is walked the same way, one recursive call per direct child.
            Case GetType(GroupBox)
                Dim topcontrol As GroupBox = CType(controlItem, GroupBox)

                For Each tabControl As Control In topcontrol.Controls
                    UpdateRegisters(tabControl, commandList)
                Next

            ' Check boxes have no Visible test, unlike numeric and combo boxes, so a hidden check
            ' box still writes its register and adds it to the list.
            Case GetType(CheckBox)
                Dim reg As RegisterClass
                reg = ControlDictionary(controlItem.Name)
                Dim controlRef As CheckBox = CType(controlItem, CheckBox)

                'Note, for these controls, they represent REVERSE logic to what's in the register bit
                Select Case controlItem.Name
                    ' For the two double-driver check boxes a checked box writes the negated
                    ' value, so checking the box clears the register bit and unchecking it sets
                    ' the bit.
                    Case chkLoopAUseDoubleDriver.Name, chkLoopBUseDoubleDriver.Name
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Bln2Int(Not (controlRef.Checked)))
                    Case Else
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Bln2Int(controlRef.Checked))
                End Select

                ' The register is added every time the walk reaches the check box, whether or not
                ' its value changed.
                commandList.Add(reg)

            Case GetType(NumericUpDown)
                If controlItem.Visible Then
                    'List of register classes to write
                    responseItem = ControlDictionary(controlItem.Name)
                    ' Turns the displayed value into a raw register code as (value - Offset) /
                    ' Delta, so a value of 2.5 with Offset 0.5 and Delta 0.25 gives (2.5 - 0.5) /
                    ' 0.25 = 8. Storing the result in an Integer rounds it to the nearest whole
                    ' number, with halves going to the even neighbour, so a quotient of 8.5
                    ' becomes 8.
                    Dim responseValue As Integer = (Convert.ToSingle(CType(controlItem, NumericUpDown).Value) - responseItem.Offset) / responseItem.Delta
                    ' Negative codes go through Int2UInt together with the register's Length
                    ' before they are stored. Zero and positive codes are stored unchanged.
                    If responseValue < 0 Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, responseItem, Int2UInt(responseValue, responseItem.Length))
                    Else
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, responseItem, responseValue)
                    End If
                    ' Only a visible NumericUpDown reaches here, so a hidden one writes nothing
                    ' and adds nothing to the list.
                    commandList.Add(responseItem)
                End If

            Case GetType(ComboBox)
                ' Hidden combo boxes are skipped entirely. Every branch below ends in Return or
                ' falls out of the Select, so nothing runs after a combo box has been handled.
                If controlItem.Visible Then
                    Dim controlRef As ComboBox = CType(controlItem, ComboBox)
                    Select Case controlItem.Name
                        ' The Loop A behavior combo box writes no register of its own here.
                        ' Action_19_1 and then Action_19_3 get the same list and add whatever
                        ' registers they change.
                        Case cboLoopAOpenLoopBehavior.Name
                            'This CAN be used for battery charge for open loop.  Patterned with the closedlop code
                            Action_19_1(commandList)
                            Action_19_3(commandList)
                            Return
                        ' Same idea for Loop B: Action_19_2 runs first, then Action_19_3.
                        Case cboLoopBOpenLoopBehavior.Name
                            Action_19_2(commandList)
                            Action_19_3(commandList)
                            Return
                        ' Index 0 writes 0 to both the HI and the LO force bit of the channel, and
                        ' any other index writes 1 to both, so the two bits always match. For
                        ' example, index 2 on phase 1 writes 1 to CH1 HI and 1 to CH1 LO and adds
                        ' both registers to the list.
                        Case cboLoopAOpenLoopPh1.Name 'open loop phases write to these registers
                            'writing to these indices requires a write to two register bits (hi and low)
                            If cboLoopAOpenLoopPh1.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH1_PWM_FORCE_HI_BIF, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH1_PWM_FORCE_LO_BIF, 0)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH1_PWM_FORCE_HI_BIF, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH1_PWM_FORCE_LO_BIF, 1)
                            End If
                            'it is necessary to update two registers when we change the comboboxes effecting the open loop PWMs
                            commandList.Add(Sierra.CH1_PWM_FORCE_HI_BIF)
                            commandList.Add(Sierra.CH1_PWM_FORCE_LO_BIF)
                            Return
                        ' Phases 2 to 8 of Loop A follow the same pattern, each phase driving the
                        ' channel with its own number.
                        Case cboLoopAOpenLoopPh2.Name
                            If cboLoopAOpenLoopPh2.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH2_PWM_FORCE_HI_BIF, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH2_PWM_FORCE_LO_BIF, 0)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH2_PWM_FORCE_HI_BIF, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH2_PWM_FORCE_LO_BIF, 1)
                            End If
                            commandList.Add(Sierra.CH2_PWM_FORCE_HI_BIF)
                            commandList.Add(Sierra.CH2_PWM_FORCE_LO_BIF)
                            Return
                        Case cboLoopAOpenLoopPh3.Name
                            If cboLoopAOpenLoopPh3.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH3_PWM_FORCE_HI_BIF, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH3_PWM_FORCE_LO_BIF, 0)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH3_PWM_FORCE_HI_BIF, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH3_PWM_FORCE_LO_BIF, 1)
                            End If
                            commandList.Add(Sierra.CH3_PWM_FORCE_HI_BIF)
                            commandList.Add(Sierra.CH3_PWM_FORCE_LO_BIF)
                            Return
                        Case cboLoopAOpenLoopPh4.Name
                            If cboLoopAOpenLoopPh4.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH4_PWM_FORCE_HI_BIF, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH4_PWM_FORCE_LO_BIF, 0)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH4_PWM_FORCE_HI_BIF, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH4_PWM_FORCE_LO_BIF, 1)
                            End If
                            commandList.Add(Sierra.CH4_PWM_FORCE_HI_BIF)
                            commandList.Add(Sierra.CH4_PWM_FORCE_LO_BIF)
                            Return
                        ' The Loop A phase 5 to 8 channels are also driven by Loop B phase combo
                        ' boxes below. When both combo boxes are visible, the one the walk reaches
                        ' later sets the stored value, and the register is added to the list once
                        ' by each of them.
                        Case cboLoopAOpenLoopPh5.Name
                            If cboLoopAOpenLoopPh5.Visible Then
                                If cboLoopAOpenLoopPh5.SelectedIndex = 0 Then
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH5_PWM_FORCE_HI_BIF, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH5_PWM_FORCE_LO_BIF, 0)
                                Else
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH5_PWM_FORCE_HI_BIF, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH5_PWM_FORCE_LO_BIF, 1)
                                End If
                                commandList.Add(Sierra.CH5_PWM_FORCE_HI_BIF)
                                commandList.Add(Sierra.CH5_PWM_FORCE_LO_BIF)
                                Return
                            End If
                        Case cboLoopAOpenLoopPh6.Name
                            If cboLoopAOpenLoopPh6.Visible Then
                                If cboLoopAOpenLoopPh6.SelectedIndex = 0 Then
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH6_PWM_FORCE_HI_BIF, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH6_PWM_FORCE_LO_BIF, 0)
                                Else
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH6_PWM_FORCE_HI_BIF, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH6_PWM_FORCE_LO_BIF, 1)
                                End If
                                commandList.Add(Sierra.CH6_PWM_FORCE_HI_BIF)
                                commandList.Add(Sierra.CH6_PWM_FORCE_LO_BIF)
                                Return
                            End If
                        Case cboLoopAOpenLoopPh7.Name
                            If cboLoopAOpenLoopPh7.Visible Then
                                If cboLoopAOpenLoopPh7.SelectedIndex = 0 Then
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH7_PWM_FORCE_HI_BIF, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH7_PWM_FORCE_LO_BIF, 0)
                                Else
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH7_PWM_FORCE_HI_BIF, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH7_PWM_FORCE_LO_BIF, 1)
                                End If
                                commandList.Add(Sierra.CH7_PWM_FORCE_HI_BIF)
                                commandList.Add(Sierra.CH7_PWM_FORCE_LO_BIF)
                                Return
                            End If
                        Case cboLoopAOpenLoopPh8.Name
                            If cboLoopAOpenLoopPh8.Visible Then
                                If cboLoopAOpenLoopPh8.SelectedIndex = 0 Then
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH8_PWM_FORCE_HI_BIF, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH8_PWM_FORCE_LO_BIF, 0)
                                Else
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH8_PWM_FORCE_HI_BIF, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH8_PWM_FORCE_LO_BIF, 1)
                                End If
                                commandList.Add(Sierra.CH8_PWM_FORCE_HI_BIF)
                                commandList.Add(Sierra.CH8_PWM_FORCE_LO_BIF)
                                Return
                            End If
                        Case cboLoopBOpenLoopBehavior.Name
                            Dim forceDutyEnabled As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_FORCE_DUTY_EN)
                            If cboLoopBOpenLoopBehavior.SelectedIndex <> 0 Then
                                'Changing from closed loop mode
                                If forceDutyEnabled = 0 Then
                                    savedAtrhValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRH_EN)
                                    savedAtrlValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRL_EN)
                                    'Default to "Force Lownside on"
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRH_EN, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRL_EN, 0)
                                    'Change the force PWM source to PWM1 (Lowside)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_FORCE_DUTY_EN, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_PWM_FORCE_SOURCE, 0)
                                    commandList.Add(Sierra.LP1_ATRH_EN)
                                    commandList.Add(Sierra.LP1_ATRL_EN)
                                    commandList.Add(Sierra.LP1_FORCE_DUTY_EN)
                                    commandList.Add(Sierra.LP1_PWM_FORCE_SOURCE)
                                End If

                                If cboLoopBOpenLoopBehavior.SelectedIndex = 1 Then
                                    'Force lowside on
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_FORCE_DUTY_EN, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_PWM_FORCE_SOURCE, 1)
                                Else
                                    'UVLO on
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_FORCE_DUTY_EN, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_PWM_FORCE_SOURCE, 0)
                                End If
                                commandList.Add(Sierra.LP1_FORCE_DUTY_EN)
                                commandList.Add(Sierra.LP1_PWM_FORCE_SOURCE)
                                Return
                            End If
                            'Changing to closed loopmode
                            If forceDutyEnabled = 1 Then
                                'Restore the ATR bit values
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRH_EN, savedAtrhValue)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_ATRL_EN, savedAtrlValue)
                                'Disable the open loop force
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_FORCE_DUTY_EN, 0)
                                commandList.Add(Sierra.LP1_ATRH_EN)
                                commandList.Add(Sierra.LP1_ATRL_EN)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_FORCE_DUTY_EN, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_PWM_FORCE_SOURCE, 1)
                                commandList.Add(Sierra.LP1_PWM_FORCE_SOURCE)
                            End If
                            commandList.Add(Sierra.LP1_FORCE_DUTY_EN)
                            Return
                        ' Loop B phase 1 drives the CH5 pair when cont_mode is 7 or 3, and the CH8
                        ' pair otherwise. The same 0-or-1 rule applies to the HI and LO bits.
                        Case cboLoopBOpenLoopPh1.Name 'open loop phases write to these registers
                            If cboLoopBOpenLoopPh1.Visible Then
                                If (cont_mode = 7) Or (cont_mode = 3) Then
                                    If cboLoopBOpenLoopPh1.SelectedIndex = 0 Then
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH5_PWM_FORCE_HI_BIF, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH5_PWM_FORCE_LO_BIF, 0)
                                    Else
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH5_PWM_FORCE_HI_BIF, 1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH5_PWM_FORCE_LO_BIF, 1)
                                    End If
                                    commandList.Add(Sierra.CH5_PWM_FORCE_HI_BIF)
                                    commandList.Add(Sierra.CH5_PWM_FORCE_LO_BIF)
                                    Return
                                End If
                                If cboLoopBOpenLoopPh1.SelectedIndex = 0 Then
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH8_PWM_FORCE_HI_BIF, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH8_PWM_FORCE_LO_BIF, 0)
                                Else
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH8_PWM_FORCE_HI_BIF, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH8_PWM_FORCE_LO_BIF, 1)
                                End If
                                commandList.Add(Sierra.CH8_PWM_FORCE_HI_BIF)
                                commandList.Add(Sierra.CH8_PWM_FORCE_LO_BIF)
                                Return
                            End If
                        Case cboLoopBOpenLoopPh2.Name
                            GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.BOND_OPTION_TRIM)
                            If cboLoopBOpenLoopPh2.Visible Then
                                ' Loop B phase 2 drives the CH4 pair when cont_mode is 7 or 3, and
                                ' the CH7 pair otherwise.
                                If (cont_mode = 7) Or (cont_mode = 3) Then
                                    If cboLoopBOpenLoopPh2.SelectedIndex = 0 Then
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH4_PWM_FORCE_HI_BIF, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH4_PWM_FORCE_LO_BIF, 0)
                                    Else
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH4_PWM_FORCE_HI_BIF, 1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH4_PWM_FORCE_LO_BIF, 1)
                                    End If
                                    commandList.Add(Sierra.CH4_PWM_FORCE_HI_BIF)
                                    commandList.Add(Sierra.CH4_PWM_FORCE_LO_BIF)
                                    Return
                                End If
                                If cboLoopBOpenLoopPh2.SelectedIndex = 0 Then
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH7_PWM_FORCE_HI_BIF, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH7_PWM_FORCE_LO_BIF, 0)
                                Else
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH7_PWM_FORCE_HI_BIF, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH7_PWM_FORCE_LO_BIF, 1)
                                End If
                                commandList.Add(Sierra.CH7_PWM_FORCE_HI_BIF)
                                commandList.Add(Sierra.CH7_PWM_FORCE_LO_BIF)
                                Return
                            End If
                        ' Loop B phase 3 always drives the CH6 pair, whatever cont_mode holds.
                        Case cboLoopBOpenLoopPh3.Name
                            If cboLoopBOpenLoopPh3.Visible Then
                                If cboLoopBOpenLoopPh3.SelectedIndex = 0 Then
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH6_PWM_FORCE_HI_BIF, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH6_PWM_FORCE_LO_BIF, 0)
                                Else
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH6_PWM_FORCE_HI_BIF, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH6_PWM_FORCE_LO_BIF, 1)
                                End If
                                commandList.Add(Sierra.CH6_PWM_FORCE_HI_BIF)
                                commandList.Add(Sierra.CH6_PWM_FORCE_LO_BIF)
                                Return
                            End If
                        ' Loop B phase 4 always drives the CH5 pair. This is the same pair as Loop
                        ' A phase 5, and the same as Loop B phase 1 when cont_mode is 7 or 3.
                        Case cboLoopBOpenLoopPh4.Name
                            If cboLoopBOpenLoopPh4.Visible Then
                                If cboLoopBOpenLoopPh4.SelectedIndex = 0 Then
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH5_PWM_FORCE_HI_BIF, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH5_PWM_FORCE_LO_BIF, 0)
                                Else
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH5_PWM_FORCE_HI_BIF, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.CH5_PWM_FORCE_LO_BIF, 1)
                                End If
                                commandList.Add(Sierra.CH5_PWM_FORCE_HI_BIF)
                                commandList.Add(Sierra.CH5_PWM_FORCE_LO_BIF)
                                Return
                            End If
                        Case Else
                            ' Every other combo box stores its SelectedIndex directly as the
                            ' register value, so the order of its items must match the register's
                            ' encoding. With nothing selected, SelectedIndex is -1 and that is the
                            ' value passed on.
                            responseItem = ControlDictionary(controlItem.Name)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, responseItem, controlRef.SelectedIndex)
                            commandList.Add(responseItem)
                            Return
                    End Select
                End If

            Case GetType(TextBox)
        End Select
    End Sub
End Class
