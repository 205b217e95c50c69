' Copies the settings shown on the SierraB miscellaneous form into the cached register values of
' the selected group and device, and collects the registers it touched. UpdateRegisters walks the
' control tree from a starting control, recursing through tab controls, group boxes and panels
' until it reaches editable controls. Each check box, numeric box, combo box or mapped text box is
' turned into one or more register values by UpdateRegisterValue, usually via ControlDictionary,
' which maps a control's name to its register. Each touched register is appended to commandList in
' traversal order, so the caller receives the list of registers to act on.
Imports TahoeGUI.UsbCommandModule
Imports TahoeGUI.SierraBRegisterModule

Partial Public Class SierraBMisc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recursive worker: controlItem is the subtree to process and commandList is an accumulator
    ''' that every level appends to, so one list built by the caller collects registers from the
    ''' whole tree. Nothing is cleared or deduplicated here; a register reached by two controls is
    ''' written twice, the later control's value wins, and it appears twice in the list.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        ' Read again on every call, recursive ones included, from the cached register store rather
        ' than from the form. Only the Loop B phase 1 and phase 2 combo boxes use it, to pick
        ' which channel registers they drive.
        Dim currentLoopMode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LOOP_MODE)

        ' Matches the exact runtime type, so a control whose class only derives from one of these
        ' types falls through every case and is ignored.
        Select Case controlItem.GetType()
            ' Every tab page is walked, not just the selected one, so settings on tabs the user
            ' has not opened are also collected.
            Case GetType(TabControl)
                With CType(controlItem, TabControl)
                    For Each tabPage As TabPage In .TabPages
                        For Each newControlItem As Control In tabPage.Controls
                            UpdateRegisters(newControlItem, commandList)
                        Next
                    Next
                End With
            ' Group boxes and panels are plain containers: their children are processed in the
            ' order of their Controls collection.
            Case GetType(GroupBox)
                With CType(controlItem, GroupBox)
                    For Each newControlItem As Control In .Controls
                        UpdateRegisters(newControlItem, commandList)
                    Next
                End With
            Case GetType(Panel)
                With CType(controlItem, Panel)
                    For Each newControlItem As Control In .Controls
                        UpdateRegisters(newControlItem, commandList)
                    Next
                End With
            Case GetType(CheckBox)
                ' Check boxes are handled whether or not they are visible, and the control's name
                ' must be present in ControlDictionary.
                Dim thisRegister As RegisterClass = ControlDictionary(controlItem.Name)

                With CType(controlItem, CheckBox)
                    Select Case controlItem.Name
                        ' These two boxes write the inverse of their checked state. A checked
                        ' double-driver box writes Bln2Int(False), an unchecked one Bln2Int(True).
                        Case chkLoopAUseDoubleDriver.Name, chkLoopBUseDoubleDriver.Name
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, Bln2Int(Not .Checked))
                        Case Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, Bln2Int(.Checked))
                    End Select
                End With

                ' The register is queued even if its value did not change.
                commandList.Add(thisRegister)
            Case GetType(NumericUpDown)
                ' WinForms reports Visible as False when the control or any parent is hidden, so
                ' numeric boxes inside hidden containers are skipped.
                If controlItem.Visible Then
                    Dim thisRegister As RegisterClass = ControlDictionary(controlItem.Name)
                    ' Turns the displayed value back into a raw register code: raw = (value -
                    ' Offset) / Delta, and the assignment to Integer rounds rather than truncates.
                    ' For example, value 1.25 with Offset 0.5 and Delta 0.25 gives (1.25 - 0.5) /
                    ' 0.25 = 3.
                    Dim newValue As Integer = (CType(CType(controlItem, NumericUpDown).Value, Single) - thisRegister.Offset) / thisRegister.Delta
                    ' A negative code, such as one from a value below Offset, is passed through
                    ' Int2UInt together with the register's Length before it is stored. Zero and
                    ' positive codes are stored as they are.
                    If newValue < 0 Then
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, Int2UInt(newValue, thisRegister.Length))
                    Else
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, newValue)
                    End If

                    commandList.Add(thisRegister)
                End If
            Case GetType(ComboBox)
                If controlItem.Visible Then
                    Select Case controlItem.Name
                        Case cboBaseAddress.Name
                            ' With no selection (index -1) no base address is written and
                            ' SADDR_BASE is not queued.
                            If cboBaseAddress.SelectedIndex <> -1 Then
                                ' The selected index is used directly as a position in this table,
                                ' so the combo box's items must line up with its eight entries in
                                ' the same order. Index 0 maps to the first entry, index 7 to the
                                ' last.
                                Dim dataArray() As Integer = {&H18, &H19, &H38, &H39, &H58, &H59, &H78, &H79}
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.SADDR_BASE, dataArray(cboBaseAddress.SelectedIndex))
                                commandList.Add(SierraB.SADDR_BASE)
                            End If
                        Case cboLoopAOpenLoopBehavior.Name
                            ' The open-loop behaviour selectors do not map to a single register
                            ' here. Action_19_1 and Action_19_2 do that work and add their own
                            ' registers to the same commandList.
                            Action_19_1(commandList)
                        Case cboLoopBOpenLoopBehavior.Name
                            Action_19_2(commandList)
                        Case cboLoopAOpenLoopPh1.Name
                            ' Phase selectors use one rule: index 0 writes 0 to both the
                            ' force-high and force-low bits of the channel, and any other index
                            ' writes 1 to both. The two bits are therefore always set together.
                            If cboLoopAOpenLoopPh1.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH1_PWM_FORCE_HI_BIF, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH1_PWM_FORCE_LO_BIF, 0)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH1_PWM_FORCE_HI_BIF, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH1_PWM_FORCE_LO_BIF, 1)
                            End If
                            ' Both bits are queued as a pair for every visit, whatever the
                            ' selection.
                            commandList.Add(SierraB.CH1_PWM_FORCE_HI_BIF)
                            commandList.Add(SierraB.CH1_PWM_FORCE_LO_BIF)

                        Case cboLoopAOpenLoopPh2.Name
                            If cboLoopAOpenLoopPh2.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH2_PWM_FORCE_HI_BIF, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH2_PWM_FORCE_LO_BIF, 0)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH2_PWM_FORCE_HI_BIF, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH2_PWM_FORCE_LO_BIF, 1)
                            End If
                            commandList.Add(SierraB.CH2_PWM_FORCE_HI_BIF)
                            commandList.Add(SierraB.CH2_PWM_FORCE_LO_BIF)

                        Case cboLoopAOpenLoopPh3.Name
                            If cboLoopAOpenLoopPh3.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH3_PWM_FORCE_HI_BIF, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH3_PWM_FORCE_LO_BIF, 0)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH3_PWM_FORCE_HI_BIF, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH3_PWM_FORCE_LO_BIF, 1)
                            End If
                            commandList.Add(SierraB.CH3_PWM_FORCE_HI_BIF)
                            commandList.Add(SierraB.CH3_PWM_FORCE_LO_BIF)

                        Case cboLoopAOpenLoopPh4.Name
                            If cboLoopAOpenLoopPh4.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH4_PWM_FORCE_HI_BIF, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH4_PWM_FORCE_LO_BIF, 0)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH4_PWM_FORCE_HI_BIF, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH4_PWM_FORCE_LO_BIF, 1)
                            End If
                            commandList.Add(SierraB.CH4_PWM_FORCE_HI_BIF)
                            commandList.Add(SierraB.CH4_PWM_FORCE_LO_BIF)

                        Case cboLoopAOpenLoopPh5.Name
                            ' Phases 5 to 8 of Loop A repeat the visibility test on the combo box
                            ' itself before touching channels 5 to 8.
                            If cboLoopAOpenLoopPh5.Visible Then
                                If cboLoopAOpenLoopPh5.SelectedIndex = 0 Then
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_PWM_FORCE_HI_BIF, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_PWM_FORCE_LO_BIF, 0)
                                Else
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_PWM_FORCE_HI_BIF, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_PWM_FORCE_LO_BIF, 1)
                                End If
                                commandList.Add(SierraB.CH5_PWM_FORCE_HI_BIF)
                                commandList.Add(SierraB.CH5_PWM_FORCE_LO_BIF)
                            End If

                        Case cboLoopAOpenLoopPh6.Name
                            If cboLoopAOpenLoopPh6.Visible Then
                                If cboLoopAOpenLoopPh6.SelectedIndex = 0 Then
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH6_PWM_FORCE_HI_BIF, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH6_PWM_FORCE_LO_BIF, 0)
                                Else
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH6_PWM_FORCE_HI_BIF, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH6_PWM_FORCE_LO_BIF, 1)
                                End If
                                commandList.Add(SierraB.CH6_PWM_FORCE_HI_BIF)
                                commandList.Add(SierraB.CH6_PWM_FORCE_LO_BIF)
                            End If

                        Case cboLoopAOpenLoopPh7.Name
                            If cboLoopAOpenLoopPh7.Visible Then
                                If cboLoopAOpenLoopPh7.SelectedIndex = 0 Then
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH7_PWM_FORCE_HI_BIF, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH7_PWM_FORCE_LO_BIF, 0)
                                Else
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH7_PWM_FORCE_HI_BIF, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH7_PWM_FORCE_LO_BIF, 1)
                                End If
                                commandList.Add(SierraB.CH7_PWM_FORCE_HI_BIF)
                                commandList.Add(SierraB.CH7_PWM_FORCE_LO_BIF)
                            End If

                        Case cboLoopAOpenLoopPh8.Name
                            If cboLoopAOpenLoopPh8.Visible Then
                                If cboLoopAOpenLoopPh8.SelectedIndex = 0 Then
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_PWM_FORCE_HI_BIF, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_PWM_FORCE_LO_BIF, 0)
                                Else
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_PWM_FORCE_HI_BIF, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_PWM_FORCE_LO_BIF, 1)
                                End If
                                commandList.Add(SierraB.CH8_PWM_FORCE_HI_BIF)
                                commandList.Add(SierraB.CH8_PWM_FORCE_LO_BIF)
                            End If

                        Case cboLoopBOpenLoopPh1.Name
                            If cboLoopBOpenLoopPh1.Visible Then
                                ' In loop modes 3 and 7, Loop B phase 1 drives channel 5. In any
                                ' other mode it drives channel 8, the same registers as Loop A
                                ' phase 8, so whichever combo box is visited later decides their
                                ' value.
                                If (currentLoopMode = 7) Or (currentLoopMode = 3) Then
                                    If cboLoopBOpenLoopPh1.SelectedIndex = 0 Then
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_PWM_FORCE_HI_BIF, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_PWM_FORCE_LO_BIF, 0)
                                    Else
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_PWM_FORCE_HI_BIF, 1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_PWM_FORCE_LO_BIF, 1)
                                    End If

                                    commandList.Add(SierraB.CH5_PWM_FORCE_HI_BIF)
                                    commandList.Add(SierraB.CH5_PWM_FORCE_LO_BIF)

                                Else
                                    If cboLoopBOpenLoopPh1.SelectedIndex = 0 Then
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_PWM_FORCE_HI_BIF, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_PWM_FORCE_LO_BIF, 0)
                                    Else
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_PWM_FORCE_HI_BIF, 1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH8_PWM_FORCE_LO_BIF, 1)
                                    End If

                                    commandList.Add(SierraB.CH8_PWM_FORCE_HI_BIF)
                                    commandList.Add(SierraB.CH8_PWM_FORCE_LO_BIF)
                                End If
                            End If

                        Case cboLoopBOpenLoopPh2.Name
                            Dim customFET As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.BOND_OPTION_TRIM)
                            If cboLoopBOpenLoopPh2.Visible Then
                                ' Same mode switch as phase 1. Modes 3 and 7 send Loop B phase 2
                                ' to channel 4, and any other mode sends it to channel 7, which
                                ' Loop A phase 7 also writes.
                                If (currentLoopMode = 7) Or (currentLoopMode = 3) Then
                                    If cboLoopBOpenLoopPh2.SelectedIndex = 0 Then
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH4_PWM_FORCE_HI_BIF, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH4_PWM_FORCE_LO_BIF, 0)
                                    Else
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH4_PWM_FORCE_HI_BIF, 1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH4_PWM_FORCE_LO_BIF, 1)
                                    End If

                                    commandList.Add(SierraB.CH4_PWM_FORCE_HI_BIF)
                                    commandList.Add(SierraB.CH4_PWM_FORCE_LO_BIF)
                                Else
                                    If cboLoopBOpenLoopPh2.SelectedIndex = 0 Then
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH7_PWM_FORCE_HI_BIF, 0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH7_PWM_FORCE_LO_BIF, 0)
                                    Else
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH7_PWM_FORCE_HI_BIF, 1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH7_PWM_FORCE_LO_BIF, 1)
                                    End If

                                    commandList.Add(SierraB.CH7_PWM_FORCE_HI_BIF)
                                    commandList.Add(SierraB.CH7_PWM_FORCE_LO_BIF)

                                End If
                            End If

                        ' Loop B phase 3 always drives channel 6, shared with Loop A phase 6.
                        Case cboLoopBOpenLoopPh3.Name
                            If cboLoopBOpenLoopPh3.Visible Then
                                If cboLoopBOpenLoopPh3.SelectedIndex = 0 Then
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH6_PWM_FORCE_HI_BIF, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH6_PWM_FORCE_LO_BIF, 0)
                                Else
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH6_PWM_FORCE_HI_BIF, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH6_PWM_FORCE_LO_BIF, 1)
                                End If

                                commandList.Add(SierraB.CH6_PWM_FORCE_HI_BIF)
                                commandList.Add(SierraB.CH6_PWM_FORCE_LO_BIF)
                            End If

                        ' Loop B phase 4 always drives channel 5. Loop A phase 5, and Loop B phase
                        ' 1 in modes 3 and 7, write the same bits, so the last of these visited
                        ' decides the stored value.
                        Case cboLoopBOpenLoopPh4.Name
                            If cboLoopBOpenLoopPh4.Visible Then
                                If cboLoopBOpenLoopPh4.SelectedIndex = 0 Then
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_PWM_FORCE_HI_BIF, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_PWM_FORCE_LO_BIF, 0)
                                Else
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_PWM_FORCE_HI_BIF, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CH5_PWM_FORCE_LO_BIF, 1)
                                End If

                                commandList.Add(SierraB.CH5_PWM_FORCE_HI_BIF)
                                commandList.Add(SierraB.CH5_PWM_FORCE_LO_BIF)
                            End If

                        Case Else
                            ' Any other visible combo box is looked up by name and must be present
                            ' in ControlDictionary.
                            With CType(controlItem, ComboBox)
                                Dim thisRegister As RegisterClass = ControlDictionary(controlItem.Name)
                                ' The selected position itself is the register code: the item list
                                ' order must match the register's encoding, and with no selection
                                ' -1 is written as it stands.
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, .SelectedIndex)
                                commandList.Add(thisRegister)
                            End With
                    End Select
                End If
            Case GetType(TextBox)
                ' Unlike the other leaf controls, a text box is skipped unless its name is mapped,
                ' so unmapped text boxes on the form are ignored.
                If (ControlDictionary.ContainsKey(controlItem.Name) = True) Then
                    Dim thisRegister As RegisterClass = ControlDictionary(controlItem.Name)
                    ' The value always comes from txtNvmAddress, whichever mapped text box is
                    ' being visited. The text is parsed as hexadecimal and halved, and the result
                    ' is rounded to an Integer when passed. For example, "1A" is 26 and stores 13,
                    ' while "1B" is 27, giving 13.5, which stores 14. Text that is not valid
                    ' hexadecimal makes CInt throw.
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, thisRegister, CInt("&H" & txtNvmAddress.Text) / 2)
                    ' The register is queued once for each mapped text box visited.
                    commandList.Add(thisRegister)
                End If
        End Select
    End Sub
End Class
