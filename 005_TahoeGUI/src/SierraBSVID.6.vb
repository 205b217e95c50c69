Imports TahoeGUI.UtilityModule
Imports TahoeGUI.UsbCommandModule
Imports TahoeGUI.GuiResourceModule
Imports TahoeGUI.SierraBRegisterModule

Partial Public Class SierraBSVID
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refreshes one control from the cached register values of the selected group and device, and
    ''' recurses into tab pages, group boxes and panels. A child is visited only if it is enabled or
    ''' listed in lstAlwaysUpdate, so disabling a container also stops its whole subtree from
    ''' refreshing. Each call has its own Try, so an exception in one child ends only that child's
    ''' branch and the parent loop goes on with the next sibling.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        ' Each call has its own Try. A failed dictionary lookup, an index outside a combo's items,
        ' or a value outside a NumericUpDown's range ends only the current control. That control
        ' may then show its old value or be partly updated, for example with new limits but an old
        ' Value. Nothing is logged on that path and no error mark is set, whereas the explicit
        ' SetError branches further down do mark the control.
        Try
            ' Select Case on GetType compares exact types. A control whose class derives from one
            ' of the listed types falls to Case Else and is ignored along with its children. The
            ' form itself, whose type is SierraBSVID, is one such control. Callers therefore pass
            ' containers or leaf controls of these exact types.
            Select Case controlItem.GetType
                Case GetType(TabControl)
                    ' Every tab page is walked whether or not it is the selected page. A tab page
                    ' never goes through RefreshForm itself; only the controls on each page are
                    ' filtered by the Enabled-or-listed test.
                    Dim controlItemTabControl As TabControl = CType(controlItem, TabControl)
                    For Each ctrlTabPage As TabPage In controlItemTabControl.TabPages
                        For Each ctrlTabPageItem As Control In ctrlTabPage.Controls
                            ' VB's Or evaluates both operands, so lstAlwaysUpdate.Contains runs
                            ' for every child, even an enabled one. In Windows Forms a control's
                            ' Enabled also reads False while any parent is disabled. A listed
                            ' control is therefore reached only if every container above it was
                            ' itself visited, so listing a child is not enough when its disabled
                            ' group box is not listed as well.
                            If (ctrlTabPageItem.Enabled = True) Or lstAlwaysUpdate.Contains(ctrlTabPageItem) Then
                                RefreshForm(ctrlTabPageItem)
                            End If
                        Next
                    Next
                Case GetType(GroupBox)
                    ' A group box is entered only after its parent's loop found it enabled or
                    ' listed. Each of its children is then tested the same way, one nesting level
                    ' per recursive call.
                    Dim controlItemGroupbox As GroupBox = CType(controlItem, GroupBox)
                    For Each ctrlGroupboxItem As Control In controlItemGroupbox.Controls
                        If (ctrlGroupboxItem.Enabled = True) Or lstAlwaysUpdate.Contains(ctrlGroupboxItem) Then
                            RefreshForm(ctrlGroupboxItem)
                        End If
                    Next
                Case GetType(Panel)
                    ' Only the exact Panel type matches here. A TabPage, which derives from Panel,
                    ' is reached only through the TabControl case above.
                    Dim controlItemPanel As Panel = CType(controlItem, Panel)
                    For Each ctrlPanelItem As Control In controlItemPanel.Controls
                        If (ctrlPanelItem.Enabled = True) Or lstAlwaysUpdate.Contains(ctrlPanelItem) Then
                            RefreshForm(ctrlPanelItem)
                        End If
                    Next
                Case GetType(System.Windows.Forms.CheckBox)
                    Select Case controlItem.Name
                        ' These write-function checkboxes are left alone; the other checkboxes
                        ' mirror their register through Int2Bln.
                        Case chkLoopAI2CEnabledWriteFunction.Name, chkLoopBI2CEnabledWriteFunction.Name, chkEnableSVIDEmulatorThroughI2C.Name, chkPsysEnableWrite.Name

                        Case Else
                            ' Every other checkbox looks up its register by its own Name, so the
                            ' control name and the ControlDictionary key must match exactly. The
                            ' lookup, the cast and the read all happen before Checked is touched,
                            ' so a failure leaves the previous tick in place.
                            Dim controlInfo As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim controlItemCheckBox As CheckBox = CType(controlItem, CheckBox)

                            ' Assigning Checked raises CheckedChanged only when the state actually
                            ' changes. Any handler on these boxes therefore also runs during a
                            ' refresh, not just on a user click.
                            controlItemCheckBox.Checked = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo))
                    End Select
                Case GetType(ComboBox)
                    ' Combos are dispatched by name. The named cases come first, and Case Else
                    ' handles every other combo by using the register value itself as the
                    ' SelectedIndex. Each assignment that changes the selection raises
                    ' SelectedIndexChanged, so handlers on these combos also run during a refresh.
                    Select Case controlItem.Name
                        ' Loop B's HC-active combo takes its state from LP1_DVID_SR_SLOW_SEL
                        ' rather than a register of its own, and only one bit of that register
                        ' affects the selection.
                        Case cboLoopBHcActive.Name
                            ' Int2Bin to 7 digits puts the most significant bit first, so
                            ' character 1 is bit 5: 0x20 gives "0100000" and selects index 1. The
                            ' loop A case below uses character 0, which is bit 6. The
                            ' one-character string is compared numerically with 0.
                            If Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_DVID_SR_SLOW_SEL), 7).Substring(1, 1) = 0 Then
                                cboLoopBHcActive.SelectedIndex = 0
                            Else
                                cboLoopBHcActive.SelectedIndex = 1
                            End If
                        Case cboPsysSource.Name
                            Dim controlInfo As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim controlItemComboBox As ComboBox = CType(controlItem, ComboBox)
                            ' intResult is the raw source register. Only 0 to 3 map onto list
                            ' positions, so the list needs at least four items in register order.
                            Dim intResult As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)

                            ' When LP3_PSYS_INPUT_IS_ISYS is nonzero, the source combo is always
                            ' cleared and flagged, whatever the source register holds.
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP3_PSYS_INPUT_IS_ISYS) = 0 Then
                                ' Example: with the ISYS flag at 0, source register 2 selects
                                ' index 2, while source register 5 clears the combo and sets the
                                ' error.
                                If intResult = 0 Or intResult = 1 Or intResult = 2 Or intResult = 3 Then
                                    controlItemComboBox.SelectedIndex = intResult
                                Else
                                    controlItemComboBox.SelectedIndex = -1
                                    controlItemComboBox.Text = ""
                                    SetError(controlItemComboBox, "Please select a valid value")
                                End If
                            Else
                                controlItemComboBox.SelectedIndex = -1
                                controlItemComboBox.Text = ""
                                SetError(controlItemComboBox, "Please select a valid value")
                            End If

                            ' The input-power group is enabled only for source index 2. Because
                            ' the walk skips disabled controls, its children stop refreshing in
                            ' other modes unless they are in lstAlwaysUpdate.
                            If cboPsysSource.SelectedIndex = 2 Then
                                ' Example: register 2 with the ISYS flag clear selects index 2 and
                                ' enables the group. The same register with the flag set leaves
                                ' the selection at -1 and disables it. Whether the new state
                                ' counts in this same pass depends on whether the walk reaches the
                                ' group after this combo.
                                grpPsysInputPower.Enabled = True
                            Else
                                grpPsysInputPower.Enabled = False
                            End If
                        Case cboLoopAI2cHcActive.Name
                            ' Loop A takes the leading character of the 7-digit string. For
                            ' example, 0x40 gives "1000000" and selects index 1, while 0x20 gives
                            ' "0100000" and selects index 0.
                            If Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_DVID_SR_SLOW_SEL), 7).Substring(0, 1) = 0 Then
                                cboLoopAI2cHcActive.SelectedIndex = 0
                            Else
                                cboLoopAI2cHcActive.SelectedIndex = 1
                            End If
                        Case cboLoopAVr13HcSupport.Name
                            ' The HC-support register value becomes the index directly, so the
                            ' list items must be in register order.
                            cboLoopAVr13HcSupport.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_HC_SUPPORT)

                            ' Checking for a selection first avoids reading SelectedItem when
                            ' nothing is selected. An index past the list end throws on the
                            ' assignment above and never gets here.
                            If cboLoopAVr13HcSupport.SelectedIndex >= 0 Then
                                If cboLoopAVr13HcSupport.SelectedItem.ToString = "Yes" Then
                                    ' Visibility follows the selected item's text, not the
                                    ' register value. Renaming the "Yes" item would therefore hide
                                    ' grpVR13HC for every register value.
                                    grpVR13HC.Visible = True
                                Else
                                    grpVR13HC.Visible = False
                                End If
                            End If
                        Case cboLoopBVr13HcSupport.Name
                            ' Loop B repeats the loop A logic with LP1_HC_SUPPORT and
                            ' grpLoopBVR13HC. While the selection is -1, the group's Visible
                            ' setting is not touched.
                            cboLoopBVr13HcSupport.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_HC_SUPPORT)

                            If cboLoopBVr13HcSupport.SelectedIndex >= 0 Then
                                If cboLoopBVr13HcSupport.SelectedItem.ToString = "Yes" Then
                                    grpLoopBVR13HC.Visible = True
                                Else
                                    grpLoopBVR13HC.Visible = False
                                End If
                            End If
                        Case cboSVIDAddressSetting.Name
                            ' All four registers are read up front. VB's And does not
                            ' short-circuit either, so every comparison in a branch is evaluated
                            ' even after one has failed.
                            Dim intVADDR_MODULO As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_MODULO)
                            Dim intVADDR_OFFSET As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_OFFSET)
                            Dim intLP0_XV_MODULO_SHIFT As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_XV_MODULO_SHIFT)
                            Dim intLP1_XV_MODULO_SHIFT As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_XV_MODULO_SHIFT)

                            ' The 13 list entries map one-to-one to these exact combinations of
                            ' modulo, offset and the two loop shift registers. Any other
                            ' combination leaves the combo unselected with an error. A new entry
                            ' needs a matching branch here, at the same index.
                            If intVADDR_MODULO = 0 And intVADDR_OFFSET = 0 And intLP0_XV_MODULO_SHIFT = 0 And intLP1_XV_MODULO_SHIFT = 0 Then
                                ' Every listed entry has equal LP0 and LP1 shifts, so LP0 shift 1
                                ' with LP1 shift 0 never matches. Modulo 0 and offset 0 with both
                                ' shifts at 1 also matches no entry and goes to the error branch.
                                cboSVIDAddressSetting.SelectedIndex = 0
                            ElseIf intVADDR_MODULO = 1 And intVADDR_OFFSET = 1 And intLP0_XV_MODULO_SHIFT = 0 And intLP1_XV_MODULO_SHIFT = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 1
                            ElseIf intVADDR_MODULO = 3 And intVADDR_OFFSET = 1 And intLP0_XV_MODULO_SHIFT = 0 And intLP1_XV_MODULO_SHIFT = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 2
                            ElseIf intVADDR_MODULO = 3 And intVADDR_OFFSET = 2 And intLP0_XV_MODULO_SHIFT = 0 And intLP1_XV_MODULO_SHIFT = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 3
                            ElseIf intVADDR_MODULO = 1 And intVADDR_OFFSET = 1 And intLP0_XV_MODULO_SHIFT = 1 And intLP1_XV_MODULO_SHIFT = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 4
                            ElseIf intVADDR_MODULO = 3 And intVADDR_OFFSET = 1 And intLP0_XV_MODULO_SHIFT = 1 And intLP1_XV_MODULO_SHIFT = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 5
                            ElseIf intVADDR_MODULO = 3 And intVADDR_OFFSET = 2 And intLP0_XV_MODULO_SHIFT = 1 And intLP1_XV_MODULO_SHIFT = 1 Then
                                ' Example: modulo 3, offset 2 and both shifts at 1 fail the first
                                ' six tests and select index 6.
                                cboSVIDAddressSetting.SelectedIndex = 6
                            ElseIf intVADDR_MODULO = 0 And intVADDR_OFFSET = 1 And intLP0_XV_MODULO_SHIFT = 0 And intLP1_XV_MODULO_SHIFT = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 7
                            ElseIf intVADDR_MODULO = 0 And intVADDR_OFFSET = 2 And intLP0_XV_MODULO_SHIFT = 0 And intLP1_XV_MODULO_SHIFT = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 8
                            ElseIf intVADDR_MODULO = 0 And intVADDR_OFFSET = 3 And intLP0_XV_MODULO_SHIFT = 0 And intLP1_XV_MODULO_SHIFT = 0 Then
                                cboSVIDAddressSetting.SelectedIndex = 9
                            ElseIf intVADDR_MODULO = 0 And intVADDR_OFFSET = 1 And intLP0_XV_MODULO_SHIFT = 1 And intLP1_XV_MODULO_SHIFT = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 10
                            ElseIf intVADDR_MODULO = 0 And intVADDR_OFFSET = 2 And intLP0_XV_MODULO_SHIFT = 1 And intLP1_XV_MODULO_SHIFT = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 11
                            ElseIf intVADDR_MODULO = 0 And intVADDR_OFFSET = 3 And intLP0_XV_MODULO_SHIFT = 1 And intLP1_XV_MODULO_SHIFT = 1 Then
                                cboSVIDAddressSetting.SelectedIndex = 12
                            Else
                                cboSVIDAddressSetting.SelectedIndex = -1
                                SetError(cboSVIDAddressSetting, "Select a valid item")
                            End If

                            ' Only the all-zero address setting hides the address grid. Every
                            ' other outcome, including an unrecognised combination, shows it and
                            ' runs Action_6_4.
                            If cboSVIDAddressSetting.SelectedIndex = 0 Then
                                ' Index 0 also skips Action_6_4, so that routine is not run while
                                ' the grid is hidden.
                                dgvSvidAddress.Visible = False
                            Else
                                dgvSvidAddress.Visible = True
                                ' Action_6_4 runs after the selection has been set, so on every
                                ' refresh that shows the grid it sees this combo's new
                                ' SelectedIndex.
                                Action_6_4()
                            End If
                        Case cboLoopAVboot.Name, cboLoopAVoutMax.Name, cboLoopAI2CVoutMax.Name, cboLoopAI2CIVID1VID.Name, cboLoopAI2CIVID2VID.Name, cboLoopAI2CIVID3VID.Name
                            ' The six loop A voltage combos share this case. Each reads
                            ' LP0_VID_TABLE and passes the control and that table to
                            ' PopulateVoutComboBox. This case makes no dictionary lookup and no
                            ' SetError call of its own.
                            Dim intTable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VID_TABLE)
                            PopulateVoutComboBox(controlItem, intTable)

                        Case cboLoopBVboot.Name, cboLoopBVoutMax.Name, cboLoopBI2CVoutMax.Name, cboLoopBI2CIVID1VID.Name, cboLoopBI2CIVID2VID.Name, cboLoopBI2CIVID3VID.Name
                            ' Loop B's combos do the same with LP1_VID_TABLE, so the two loops can
                            ' use different tables at the same time.
                            Dim intTable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VID_TABLE)
                            PopulateVoutComboBox(controlItem, intTable)
                        Case cboLoopAVIDTable.Name
                            ' The table combo reads LP0_VID_TABLE by name rather than through
                            ' ControlDictionary.
                            Dim intTable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VID_TABLE)

                            ' Register value 2 has no list entry. Value 3 maps to index 2, and
                            ' every other value is flagged as invalid.
                            Select Case intTable
                                Case 0, 1
                                    cboLoopAVIDTable.SelectedIndex = intTable
                                    ' CheckVIDTableErrors is called only on the two valid paths.
                                    ' The invalid path relies on SetError alone.
                                    CheckVIDTableErrors()
                                Case 3
                                    cboLoopAVIDTable.SelectedIndex = 2
                                    CheckVIDTableErrors()
                                Case Else
                                    cboLoopAVIDTable.SelectedIndex = -1
                                    cboLoopAVIDTable.Text = ""
                                    SetError(cboLoopAVIDTable, "Select a valid item")
                            End Select
                        Case cboLoopBVIDTable.Name
                            ' Loop B applies the same mapping to LP1_VID_TABLE. The two table
                            ' combos are independent, and each valid selection again calls
                            ' CheckVIDTableErrors.
                            Dim intTable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VID_TABLE)

                            Select Case intTable
                                Case 0, 1
                                    cboLoopBVIDTable.SelectedIndex = intTable
                                    CheckVIDTableErrors()
                                Case 3
                                    cboLoopBVIDTable.SelectedIndex = 2
                                    CheckVIDTableErrors()
                                Case Else
                                    cboLoopBVIDTable.SelectedIndex = -1
                                    cboLoopBVIDTable.Text = ""
                                    SetError(cboLoopBVIDTable, "Select a valid item")
                            End Select
                        ' Bits 0 and 1 of a register feed two separate combos. For example,
                        ' register 2 gives "10", so a Bit0 combo selects index 0 and the matching
                        ' Bit1 combo selects index 1.
                        Case cboLoopADefaultMultiVRConfigBit0.Name, cboLoopBDefaultMultiVRConfigBit0.Name
                            Dim controlItemComboBox As ComboBox = CType(controlItem, ComboBox)
                            Dim controlInfo As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim intRegisterValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)
                            ' Two binary digits, most significant first, so character 1 is bit 0
                            ' and character 0 is bit 1. The "0" or "1" string is converted
                            ' implicitly to the index.
                            Dim strBit As String = Int2Bin(intRegisterValue, 2).Substring(1, 1)

                            controlItemComboBox.SelectedIndex = strBit
                        ' Bit1 takes the leading digit. Register 1 gives "01" and selects index 0,
                        ' and register 3 gives "11" and selects index 1.
                        Case cboLoopADefaultMultiVRConfigBit1.Name, cboLoopBDefaultMultiVRConfigBit1.Name
                            Dim controlItemComboBox As ComboBox = CType(controlItem, ComboBox)
                            Dim controlInfo As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim intRegisterValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)
                            Dim strBit As String = Int2Bin(intRegisterValue, 2).Substring(0, 1)

                            controlItemComboBox.SelectedIndex = strBit
                        ' The I2C multi-VR combos repeat the default-config pattern on their own
                        ' dictionary entries, with Bit0 taking the last of the two digits.
                        Case cboLoopAI2CMultiVRConfigBit0.Name, cboLoopBI2CMultiVRConfigBit0.Name
                            Dim controlItemComboBox As ComboBox = CType(controlItem, ComboBox)
                            Dim controlInfo As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim intRegisterValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)
                            Dim strBit As String = Int2Bin(intRegisterValue, 2).Substring(1, 1)

                            controlItemComboBox.SelectedIndex = strBit
                        ' Bit1 takes the first digit, so register 2 selects index 1 here and index
                        ' 0 in the matching Bit0 combo.
                        Case cboLoopAI2CMultiVRConfigBit1.Name, cboLoopBI2CMultiVRConfigBit1.Name
                            Dim controlItemComboBox As ComboBox = CType(controlItem, ComboBox)
                            Dim controlInfo As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim intRegisterValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)
                            Dim strBit As String = Int2Bin(intRegisterValue, 2).Substring(0, 1)

                            controlItemComboBox.SelectedIndex = strBit
                        ' Both address-base combos share this case. They differ only in the
                        ' register their dictionary entries name.
                        Case cboLoopAAddressBase.Name, cboLoopBAddressBase.Name
                            Dim controlItemComboBox As ComboBox = CType(controlItem, ComboBox)
                            Dim controlInfo As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim intRegisterValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)

                            ' Only 15 is rejected. Any other value is used directly as the index,
                            ' so the list must have an entry for each one, or the assignment
                            ' throws and the outer Try drops this control.
                            If intRegisterValue = 15 Then
                                controlItemComboBox.SelectedIndex = -1
                                SetError(controlItemComboBox, "Select a valid item")
                            Else
                                ' Example: register 4 selects index 4, while register 15 clears
                                ' the selection and flags the combo instead.
                                controlItemComboBox.SelectedIndex = intRegisterValue
                            End If
                        ' A valid per-loop protocol selection calls CheckVIDTableErrors, so the
                        ' VID table check runs again whenever a protocol combo is refreshed with a
                        ' value in range.
                        Case cboLoopAProtocolID.Name, cboLoopBProtocolID.Name
                            Dim controlItemComboBox As ComboBox = CType(controlItem, ComboBox)
                            Dim controlInfo As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim intRegisterValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)

                            ' Per-loop protocol IDs 0 to 10 are accepted, and 0 to 13 for the
                            ' device-wide combo below. The item counts must cover those ranges.
                            If intRegisterValue <= 10 Then
                                controlItemComboBox.SelectedIndex = intRegisterValue
                                CheckVIDTableErrors()
                            Else
                                controlItemComboBox.SelectedIndex = -1
                                controlItemComboBox.Text = ""
                                SetError(controlItemComboBox, "Select a valid item")
                            End If
                        ' The device-wide protocol combo follows the same pattern with a limit of
                        ' 13. For example, register 12 selects index 12, and 14 clears the combo
                        ' and flags it.
                        Case cboProtocolID.Name
                            Dim controlItemComboBox As ComboBox = CType(controlItem, ComboBox)
                            Dim controlInfo As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim intRegisterValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)

                            If intRegisterValue <= 13 Then
                                controlItemComboBox.SelectedIndex = intRegisterValue
                                CheckVIDTableErrors()
                            Else
                                controlItemComboBox.SelectedIndex = -1
                                controlItemComboBox.Text = ""
                                SetError(controlItemComboBox, "Select a valid item")
                            End If
                        Case cboLoopAI2CSRSlow.Name, cboLoopBI2CSRSlow.Name
                            Dim controlItemComboBox As ComboBox = CType(controlItem, ComboBox)
                            Dim controlInfo As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim intResult As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)
                            ' CalculateSRSlowIndex is the same routine the SR slow text boxes use
                            ' further down, so this combo and those boxes agree on which register
                            ' values are unmapped. Example: a result of 1 selects index 2.
                            Dim intReturnedValue As Integer = CalculateSRSlowIndex(intResult)

                            If intReturnedValue = -1 Then
                                controlItemComboBox.SelectedIndex = -1
                                controlItemComboBox.Text = ""
                                SetError(controlItemComboBox, "Please select a valid value")
                            Else
                                ' The list is in the reverse order of CalculateSRSlowIndex's
                                ' result: result 0 selects index 3 and result 3 selects index 0.
                                ' -1 marks a register value that has no mapping.
                                controlItemComboBox.SelectedIndex = 3 - intReturnedValue
                            End If

                        Case Else
                            Dim controlInfo As RegisterClass = ControlDictionary(controlItem.Name)
                            ' Every combo not named above needs a ControlDictionary entry whose
                            ' register value equals the wanted item index.
                            Dim controlItemComboBox As ComboBox = CType(controlItem, ComboBox)

                            ' This inner Try turns an out-of-range register value into a visible
                            ' error on this combo, instead of letting the outer Try skip it
                            ' silently.
                            Try
                                controlItemComboBox.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)
                            Catch ex As Exception
                                ' Clearing Text as well as SelectedIndex stops stale text from
                                ' staying next to the error mark.
                                controlItemComboBox.SelectedIndex = -1
                                controlItemComboBox.Text = ""
                                SetError(controlItemComboBox, "Please select a valid value")
                            End Try
                    End Select

                Case GetType(NumericUpDown)
                    Dim controlItemNumeric As NumericUpDown = CType(controlItem, NumericUpDown)
                    ' All of these registers are read for every NumericUpDown, whether its case
                    ' uses them or not.
                    Dim intLP0_HC_ACTIVE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_HC_ACTIVE)
                    Dim intVIN_FULLSCALE_L As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.VIN_FULLSCALE_L)
                    Dim intVIN_FULLSCALE_H As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.VIN_FULLSCALE_H)
                    Dim intPIN_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_MAX)
                    Dim intPIN_MAX_ADD As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_MAX_ADD)
                    Dim intLP0_VID_TABLE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VID_TABLE)
                    Dim intLP1_VID_TABLE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VID_TABLE)
                    ' intPsysFullScale is a Single, so a source-1 full scale keeps its fraction: a
                    ' 16-bit word of 1250 gives 12.5.
                    Dim intPsysFullScale As Single

                    ' This reads the combo's current selection, not the register, so the full
                    ' scale depends on whether cboPsysSource was refreshed before this control in
                    ' the walk. Source 1 takes the 16-bit input full scale in 0.01 steps: H=4,
                    ' L=176 gives 1200 * 0.01 = 12. Otherwise it is PIN_MAX * 2, plus PIN_MAX_ADD
                    ' * 4 when loop 0 HC is active: 100 and 10 give 240.
                    If cboPsysSource.SelectedIndex = 1 Then
                        intPsysFullScale = ((intVIN_FULLSCALE_H * 256) + intVIN_FULLSCALE_L) * 0.01
                    ElseIf intLP0_HC_ACTIVE = 1 Then
                        intPsysFullScale = intPIN_MAX * 2 + intPIN_MAX_ADD * 4
                    Else
                        ' With HC inactive, PIN_MAX_ADD is ignored, so PIN_MAX 100 and PIN_MAX_ADD
                        ' 10 give 200.
                        intPsysFullScale = intPIN_MAX * 2
                    End If

                    ' Every NumericUpDown needs a dictionary entry, because Delta, Min and Max
                    ' come from it even for the cases below that override them.
                    Dim controlInfo As RegisterClass = ControlDictionary(controlItem.Name)

                    ' Increment, range and value limits are reset from the register table on every
                    ' refresh, before the per-control cases below override them.
                    controlItemNumeric.Increment = controlInfo.Delta
                    ' Windows Forms keeps Minimum no greater than Maximum and Value between them.
                    ' Setting Minimum can push Maximum up, and setting Maximum can pull Minimum
                    ' down. Either change moves Value into the new range, which can raise
                    ' ValueChanged before the register value is applied.
                    controlItemNumeric.Minimum = controlInfo.Min
                    controlItemNumeric.Maximum = controlInfo.Max

                    Select Case controlItem.Name
                        ' The I2C VID offset sets its range, step and Value directly instead of
                        ' going through SetValue, so SetWarning is never called for it.
                        Case nudLoopAI2CVIDOffset.Name
                            ' The register is read as an 8-bit signed value. With tables 0 and 3
                            ' each step is 10, so -128..127 becomes -1280..1270. With table 1 each
                            ' step is 5, giving -640..635. Any other table leaves the table limits
                            ' and the old Value in place.
                            Dim intIntRegisterValue As Integer = UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo), 8)

                            ' The loop A VID table decides the scaling, and it is read here, not
                            ' from the VID table combo.
                            Select Case intLP0_VID_TABLE
                                Case 0, 3
                                    controlItemNumeric.Minimum = -1280
                                    controlItemNumeric.Maximum = 1270
                                    controlItemNumeric.Increment = 10
                                    ' A signed value in -128..127 times 10 stays within the limits
                                    ' set just above. Example: raw 0xF6 reads as -10 and shows
                                    ' -100.
                                    controlItemNumeric.Value = intIntRegisterValue * 10
                                Case 1
                                    controlItemNumeric.Minimum = -640
                                    controlItemNumeric.Maximum = 635
                                    controlItemNumeric.Increment = 5
                                    ' Example with table 1: raw 0x05 is 5 and shows 25.
                                    controlItemNumeric.Value = intIntRegisterValue * 5
                                Case Else
                            End Select
                        Case nudLoopBI2CVIDOffset.Name
                            ' Loop B mirrors loop A using LP1_VID_TABLE, so the two offsets show
                            ' different scales when the loops use different tables.
                            Dim intIntRegisterValue As Integer = UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo), 8)

                            Select Case intLP1_VID_TABLE
                                Case 0, 3
                                    controlItemNumeric.Minimum = -1280
                                    controlItemNumeric.Maximum = 1270
                                    controlItemNumeric.Increment = 10
                                    controlItemNumeric.Value = intIntRegisterValue * 10
                                Case 1
                                    controlItemNumeric.Minimum = -640
                                    controlItemNumeric.Maximum = 635
                                    controlItemNumeric.Increment = 5
                                    controlItemNumeric.Value = intIntRegisterValue * 5
                                Case Else
                            End Select
                        Case nudLoopASRFast.Name, nudLoopBSRFast.Name
                            Dim fltResult As Single
                            ' The dictionary maximum is replaced with 55 before the value is set,
                            ' so register values that decode above 55 go to SetWarning.
                            controlItemNumeric.Maximum = 55
                            ' The value is the raw register times Delta plus Offset from this
                            ' control's entry. For example, with Delta 5 and Offset 0, raw 12
                            ' decodes to 60, which is above the 55 cap.
                            fltResult = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo) * controlInfo.Delta + controlInfo.Offset
                            SetWarning(controlItemNumeric, SetValue(controlItemNumeric, fltResult))
                        Case nudPinAlert.Name, nudPinAlertAdd.Name
                            ' The control's own register is read first. The box then shows the sum
                            ' of the values the two controls hold at this moment.
                            Dim fltResult As Single
                            fltResult = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo) * controlInfo.Delta + controlInfo.Offset
                            SetWarning(controlItemNumeric, SetValue(controlItemNumeric, fltResult))
                            ' The two Values are added as Decimals as they stand. Whichever box of
                            ' the pair is refreshed second makes the text reflect both registers;
                            ' the first refresh adds in the other box's previous value.
                            txtActualPinAlert.Text = (nudPinAlert.Value + nudPinAlertAdd.Value).ToString
                        Case nudPsysPinGain.Name
                            Dim fltResult As Single
                            ' The gain is shown unscaled, with a fixed step of 1 and a 12-bit
                            ' range of 0 to 4095, ignoring the register table's Delta and Offset.
                            controlItemNumeric.Increment = 1
                            controlItemNumeric.Minimum = 0
                            controlItemNumeric.Maximum = 4095
                            fltResult = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)
                            ' SetValue's result is discarded here, so the gain box gets no
                            ' SetWarning call.
                            SetValue(controlItemNumeric, fltResult)
                        ' The critical box and both warning boxes decode the same way. Each then
                        ' converts its own displayed Value, not the raw register, into a power
                        ' figure.
                        Case nudPsysCritical.Name
                            Dim fltResult As Single
                            fltResult = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo) * controlInfo.Delta + controlInfo.Offset
                            SetWarning(controlItemNumeric, SetValue(controlItemNumeric, fltResult))
                            ' The raw value is a fraction of 255 of the Psys full scale. With a
                            ' full scale of 240, a value of 128 shows 120.
                            txtPsysCritical.Text = Format(Convert.ToSingle(nudPsysCritical.Value / &HFF) * intPsysFullScale, "0")
                        Case nudPsysWarning1.Name
                            Dim fltResult As Single
                            fltResult = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo) * controlInfo.Delta + controlInfo.Offset
                            SetWarning(controlItemNumeric, SetValue(controlItemNumeric, fltResult))
                            ' The text comes from the box's Value after SetValue, so it reflects
                            ' the value the box actually holds.
                            txtPsysWarning1.Text = Format(Convert.ToSingle(nudPsysWarning1.Value / &HFF) * intPsysFullScale, "0")
                        Case nudPsysWarning2.Name
                            Dim fltResult As Single
                            fltResult = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo) * controlInfo.Delta + controlInfo.Offset
                            SetWarning(controlItemNumeric, SetValue(controlItemNumeric, fltResult))
                            txtPsysWarning2.Text = Format(Convert.ToSingle(nudPsysWarning2.Value / &HFF) * intPsysFullScale, "0")
                        Case nudPsysCounter1.Name
                            Dim fltResult As Single
                            Dim MS_PvA As Integer
                            Dim LS_PvA As Integer
                            Dim MVA As String
                            fltResult = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo) * controlInfo.Delta + controlInfo.Offset
                            SetWarning(controlItemNumeric, SetValue(controlItemNumeric, fltResult))

                            ' The 8-bit value splits into a 4-bit exponent (high nibble) and a
                            ' 4-bit mantissa (low nibble). The result is 2 * (LS * 2^MS +
                            ' 2^(MS-1)): 0x35 gives 2 * (5*8 + 4) = 88. With MS = 0 the half term
                            ' is 0.5, giving 2*LS + 1.
                            MVA = Int2Bin(Convert.ToInt32(nudPsysCounter1.Value), 8)
                            ' MS is Bin2Int of the first four digits and LS of the last four.
                            ' Example: 0x05 gives MS 0 and LS 5, so the text is 2 * (5 + 0.5) =
                            ' 11.
                            MS_PvA = Bin2Int(MVA.Substring(0, 4), False)
                            LS_PvA = Bin2Int(MVA.Substring(4, 4), False)

                            ' VB's ^ returns a Double, and Format with "0" gives a whole number.
                            ' Register 0x00 gives 2 * 0.5 = 1.
                            txtPsysCounter1.Text = Format(2 * (LS_PvA * 2 ^ MS_PvA + 2 ^ (MS_PvA - 1)), "0")
                        Case nudPsysCounter2.Name
                            Dim fltResult As Single
                            Dim MS_PvD As Integer
                            Dim LS_PvD As Integer
                            Dim MVD As String
                            fltResult = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo) * controlInfo.Delta + controlInfo.Offset
                            SetWarning(controlItemNumeric, SetValue(controlItemNumeric, fltResult))

                            ' The second counter uses the same formula on its own box: 0x21 gives
                            ' 2 * (1*4 + 2) = 12.
                            MVD = Int2Bin(Convert.ToInt32(nudPsysCounter2.Value), 8)
                            MS_PvD = Bin2Int(MVD.Substring(0, 4), False)
                            LS_PvD = Bin2Int(MVD.Substring(4, 4), False)

                            txtPsysCounter2.Text = Format(2 * (LS_PvD * 2 ^ MS_PvD + 2 ^ (MS_PvD - 1)), "0")
                        Case nudPsysAssertion.Name
                            Dim fltResult As Single
                            Dim Ap_MS As Integer
                            Dim Ap_LS As Integer
                            Dim AMV As String
                            fltResult = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo) * controlInfo.Delta + controlInfo.Offset
                            SetWarning(controlItemNumeric, SetValue(controlItemNumeric, fltResult))

                            ' Same nibble split as the counters but without the half-step term:
                            ' 0x35 gives 2 * 5 * 8 = 80.
                            AMV = Int2Bin(Convert.ToInt32(nudPsysAssertion.Value), 8)
                            Ap_MS = Bin2Int(AMV.Substring(0, 4), False)
                            Ap_LS = Bin2Int(AMV.Substring(4, 4), False)

                            ' With MS at 0 this is simply 2 * LS, so 0x07 shows 14.
                            txtPsysAssertion.Text = Format(2 * (Ap_LS * 2 ^ Ap_MS), "0")
                        Case nudPsysDeassertion.Name
                            Dim fltResult As Single
                            Dim D_MS As Integer
                            Dim D_LS As Integer
                            Dim DMV As String
                            fltResult = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo) * controlInfo.Delta + controlInfo.Offset
                            SetWarning(controlItemNumeric, SetValue(controlItemNumeric, fltResult))

                            DMV = Int2Bin(Convert.ToInt32(nudPsysDeassertion.Value), 8)
                            D_MS = Bin2Int(DMV.Substring(0, 4), False)
                            D_LS = Bin2Int(DMV.Substring(4, 4), False)

                            ' Deassertion decodes like assertion: 0x12 gives 2 * (2 * 2) = 8.
                            txtPsysDeassertion.Text = Format(2 * (D_LS * 2 ^ D_MS), "0")
                        Case nudLoopAI2CPinAlertAdd.Name
                            Dim fltResult As Single
                            fltResult = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo) * controlInfo.Delta + controlInfo.Offset
                            ' Loop A's I2C power-alert add uses the plain Delta and Offset decode
                            ' with SetWarning, like the default unsigned path.
                            SetWarning(controlItemNumeric, SetValue(controlItemNumeric, fltResult))
                        ' Both loops show the same shared 16-bit full-scale registers in 0.01
                        ' steps, so refreshing either control sets both. Only the control being
                        ' refreshed gets the 0.01 step.
                        Case nudLoopAVinFullScale.Name, nudLoopBVinFullScale.Name
                            controlItemNumeric.Increment = 0.01
                            ' Value is assigned directly, so a full scale outside the box's limits
                            ' throws, and the copy to loop B on the next line is then skipped.
                            ' Example: H = 5 and L = 220 give 1500 * 0.01 = 15.
                            nudLoopAVinFullScale.Value = ((intVIN_FULLSCALE_H * 256) + intVIN_FULLSCALE_L) * 0.01
                            nudLoopBVinFullScale.Value = nudLoopAVinFullScale.Value
                        Case nudPinAlertAdd.Name
                            Dim fltResult As Single
                            fltResult = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo) * controlInfo.Delta + controlInfo.Offset
                            SetWarning(controlItemNumeric, SetValue(controlItemNumeric, fltResult))
                        Case nudLoopAIccMaxAdd.Name, nudLoopAICCMax.Name
                            Dim fltResult As Single
                            fltResult = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo) * controlInfo.Delta + controlInfo.Offset
                            ' Both loop A ICC max boxes use the plain Delta and Offset decode of
                            ' their own entries, with SetWarning.
                            SetWarning(controlItemNumeric, SetValue(controlItemNumeric, fltResult))
                        Case nudLoopAPinMax.Name
                            ' PIN_MAX is read by name rather than through this box's dictionary
                            ' entry, and the step comes from PIN_MAX_SCALE.
                            Dim intValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_MAX)
                            Dim intPinMaxScale As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_MAX_SCALE)
                            Dim intHcSupport As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_HC_SUPPORT)
                            ' The step table is indexed by PIN_MAX_SCALE and reused below by value
                            ' band. Entry 3 is 2, the same as entry 0.
                            Dim intIncrement() As Integer = {2, 4, 8, 2}

                            ' The step is chosen by PIN_MAX_SCALE, which must be 0 to 3 or the
                            ' array index throws and the outer Try drops this control. For
                            ' example, register 200 at scale 1 shows 800.
                            controlItemNumeric.Increment = intIncrement(intPinMaxScale)

                            ' When HC support is 1 the range is capped at 510, so a decoded value
                            ' above that depends on how SetValue treats out-of-range input.
                            If intHcSupport = 1 Then
                                ' Example: HC support 1, PIN_MAX 200 and scale 1 decode to 800,
                                ' which is above this 510 cap.
                                controlItemNumeric.Maximum = 510
                            Else
                                controlItemNumeric.Maximum = 2040
                            End If

                            ' Example: register 100 at scale 2 decodes to 800, which fits under
                            ' 2040 when HC support is 0.
                            SetValue(controlItemNumeric, intValue * intIncrement(intPinMaxScale))

                            ' After the value is set, the step is picked again by value band: up
                            ' to 510 it is 2, up to 1020 it is 4, up to 2040 it is 8, and above
                            ' that it is 2. This can differ from the step used to decode the
                            ' register.
                            If controlItemNumeric.Value <= 510 Then
                                ' Example: a held Value of 800 falls in the second band and gets a
                                ' step of 4, while 1600 gets 8.
                                controlItemNumeric.Increment = intIncrement(0)
                            ElseIf controlItemNumeric.Value <= 1020 Then
                                controlItemNumeric.Increment = intIncrement(1)
                            ElseIf controlItemNumeric.Value <= 2040 Then
                                controlItemNumeric.Increment = intIncrement(2)
                            Else
                                controlItemNumeric.Increment = intIncrement(3)
                            End If

                            ' The loop B text box mirrors the loop A power limit, since both come
                            ' from the shared PIN_MAX register.
                            txtLoopBPinMax.Text = controlItemNumeric.Value.ToString
                        Case Else
                            ' A signed register is sign-extended to its own Length before Delta
                            ' and Offset are applied. This path does not call SetWarning.
                            If controlInfo.Signed Then
                                ' Example: a 4-bit signed field holding 0xE is -2, and with Delta
                                ' 0.5 and Offset 1 it decodes to 0. SetValue's result is not
                                ' passed on here.
                                SetValue(controlItemNumeric, (UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo), controlInfo.Length)) * controlInfo.Delta + controlInfo.Offset)
                            Else
                                Dim fltResult As Single
                                ' Unsigned fields decode as raw times Delta plus Offset: raw 40
                                ' with Delta 0.5 and Offset 10 gives 30.
                                fltResult = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo) * controlInfo.Delta + controlInfo.Offset
                                SetWarning(controlItemNumeric, SetValue(controlItemNumeric, fltResult))
                            End If
                    End Select
                Case GetType(PictureBox)
                    ' Every picture box reached looks up its register before its name is checked,
                    ' so any picture box in the walked containers goes through this lookup.
                    Dim controlInfo As RegisterClass = ControlDictionary(controlItem.Name)
                    Dim controlItemPictureBox As PictureBox = CType(controlItem, PictureBox)

                    Select Case controlItem.Name
                        Case picLoopADataFrameError.Name
                            ' Eight binary digits, most significant first: character 7 is bit 0,
                            ' character 6 is bit 1 and character 5 is bit 2. A set bit shows red.
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo), 8).Substring(6, 1)) Then
                                ' Each status picture sets BackgroundImage from project resources
                                ' on every refresh, whatever it showed before.
                                controlItemPictureBox.BackgroundImage = My.Resources.WhiteRed
                            Else
                                controlItemPictureBox.BackgroundImage = My.Resources.WhiteGreen
                            End If
                        Case picLoopAParityError.Name
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo), 8).Substring(7, 1)) Then
                                controlItemPictureBox.BackgroundImage = My.Resources.WhiteRed
                            Else
                                controlItemPictureBox.BackgroundImage = My.Resources.WhiteGreen
                            End If
                        Case picLoopAICCMaxError.Name
                            ' The ICC max error uses bit 2 of its own register, so 0x04 shows red
                            ' and 0x03 shows green.
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo), 8).Substring(5, 1)) Then
                                controlItemPictureBox.BackgroundImage = My.Resources.WhiteRed
                            Else
                                controlItemPictureBox.BackgroundImage = My.Resources.WhiteGreen
                            End If
                        Case picLoopAThermalAlert.Name
                            ' The thermal alert uses bit 1 of its own register, so 0x02 shows red.
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo), 8).Substring(6, 1)) Then
                                controlItemPictureBox.BackgroundImage = My.Resources.WhiteRed
                            Else
                                controlItemPictureBox.BackgroundImage = My.Resources.WhiteGreen
                            End If
                        Case picLoopAVRSettled.Name
                            ' The settled light is inverted: bit 0 clear shows red and bit 0 set
                            ' shows green.
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo), 8).Substring(7, 1)) = False Then
                                ' Example: 0x01 shows green, while 0x00 and 0x02 show red.
                                controlItemPictureBox.BackgroundImage = My.Resources.WhiteRed
                            Else
                                controlItemPictureBox.BackgroundImage = My.Resources.WhiteGreen
                            End If
                        ' The loop B pictures repeat the loop A bit choices on their own
                        ' registers: data frame bit 1, parity bit 0, ICC max bit 2, thermal alert
                        ' bit 1, and settled bit 0 inverted.
                        Case picLoopBDataFrameError.Name
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo), 8).Substring(6, 1)) Then
                                controlItemPictureBox.BackgroundImage = My.Resources.WhiteRed
                            Else
                                controlItemPictureBox.BackgroundImage = My.Resources.WhiteGreen
                            End If
                        Case picLoopBParityError.Name
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo), 8).Substring(7, 1)) Then
                                controlItemPictureBox.BackgroundImage = My.Resources.WhiteRed
                            Else
                                controlItemPictureBox.BackgroundImage = My.Resources.WhiteGreen
                            End If
                        Case picLoopBICCMaxError.Name
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo), 8).Substring(5, 1)) Then
                                controlItemPictureBox.BackgroundImage = My.Resources.WhiteRed
                            Else
                                controlItemPictureBox.BackgroundImage = My.Resources.WhiteGreen
                            End If
                        Case picLoopBThermalAlert.Name
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo), 8).Substring(6, 1)) Then
                                controlItemPictureBox.BackgroundImage = My.Resources.WhiteRed
                            Else
                                controlItemPictureBox.BackgroundImage = My.Resources.WhiteGreen
                            End If
                        Case picLoopBVRSettled.Name
                            If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo), 8).Substring(7, 1)) = False Then
                                controlItemPictureBox.BackgroundImage = My.Resources.WhiteRed
                            Else
                                controlItemPictureBox.BackgroundImage = My.Resources.WhiteGreen
                            End If

                    End Select
                Case GetType(System.Windows.Forms.TextBox)
                    ' Each text box is looked up in ControlDictionary before its name is checked,
                    ' so even the boxes whose case does nothing go through that lookup.
                    Dim controlInfo As RegisterClass = ControlDictionary(controlItem.Name)
                    Dim controlItemTextBox As TextBox = CType(controlItem, TextBox)
                    Select Case controlItem.Name
                        Case txtLoopAManualVid.Name, txtLoopAVIDSetting31h.Name, txtLoopBManualVid.Name, txtLoopBVIDSetting31h.Name
                            Dim intResult As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)
                            Dim intLP1_VID_TABLE As Integer

                            ' Or evaluates both name tests. The loop B boxes read LP1_VID_TABLE,
                            ' and the loop A boxes take the Else branch.
                            If controlItem.Name = txtLoopBManualVid.Name Or controlItem.Name = txtLoopBVIDSetting31h.Name Then
                                intLP1_VID_TABLE = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VID_TABLE)
                            Else
                                intLP1_VID_TABLE = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VID_TABLE)
                            End If

                            ' Despite its name, this holds the loop A table for the loop A boxes.
                            ' Code 0 always shows 0.000. Table 0 is 0.5 plus 0.01 per code above
                            ' 1, so code 101 shows 1.500. Table 1 is 0.25 plus 0.005 per code, so
                            ' code 101 shows 0.750. Any other table uses 0.00625 per code, so code
                            ' 160 shows 1.000.
                            If intLP1_VID_TABLE = 0 Then
                                If intResult = 0 Then
                                    controlItemTextBox.Text = "0.000"
                                Else
                                    ' Code 1 gives exactly 0.500, the first nonzero step of table
                                    ' 0.
                                    controlItemTextBox.Text = Format(0.5 + 0.01 * (intResult - 1), "0.000")
                                End If
                            ElseIf intLP1_VID_TABLE = 1 Then
                                If intResult = 0 Then
                                    controlItemTextBox.Text = "0.000"
                                Else
                                    ' Here code 1 gives 0.250.
                                    controlItemTextBox.Text = Format(0.25 + 0.005 * (intResult - 1), "0.000")
                                End If
                            Else
                                If intResult = 0 Then
                                    controlItemTextBox.Text = "0.000"
                                Else
                                    ' There is no base offset on this table, so code 16 shows
                                    ' 0.100.
                                    controlItemTextBox.Text = Format(intResult * 0.00625, "0.000")
                                End If
                            End If
                        Case txtLoopAManualVidHex.Name, txtLoopBManualVidHex.Name, txtLoopAVIDSetting31hHex.Name, txtLoopBVIDSetting31hHex.Name
                            Dim intResult As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)
                            ' Hex is unpadded here, so code 0x0A shows "A", while the temperature
                            ' and telemetry boxes pad to two digits.
                            controlItemTextBox.Text = Hex(intResult)
                        Case txtLoopAActualIccMax.Name, cboLoopBVr13HcSupport.Name, txtPsysAssertion.Name, txtPsysCounter1.Name, txtPsysCounter2.Name, txtPsysWarning1.Name, txtPsysWarning2.Name, txtPsysCritical.Name, txtPsysDeassertion.Name, txtLoopAActualIccMax.Name, txtLoopAActualPinMax.Name, txtLoopAI2CActualPinAlert.Name
                            'Part of the numeric arrangement
                        Case txtLoopASVIDAddress.Name
                            ' Register values of 14 and above show "N/A". Lower values are shown
                            ' as hex without padding.
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo) >= 14 Then
                                txtLoopASVIDAddress.Text = "N/A"
                            Else
                                txtLoopASVIDAddress.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo))
                            End If
                        Case txtLoopATemperatureHEX.Name
                            ' Padded to two hex digits so single-digit values keep a fixed width.
                            txtLoopATemperatureHEX.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)).PadLeft(2, "0"c)
                        Case txtLoopATemperatureDEC.Name
                            ' The decimal temperature is the raw register, converted to text
                            ' implicitly with no Delta or Offset.
                            txtLoopATemperatureDEC.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)
                        Case txtLoopATemperatureZoneHEX.Name
                            txtLoopATemperatureZoneHEX.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)).PadLeft(2, "0"c)
                        Case txtLoopATeleActualIout.Name
                            Dim intLP0_HC_ACTIVE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_HC_ACTIVE)
                            Dim intLP0_ICC_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ICC_MAX)
                            Dim intLP0_ICC_MAX_ADD As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ICC_MAX_ADD)
                            ' Four registers are read by name here. The box's own dictionary entry
                            ' is looked up but not used for the value.
                            Dim intSV_OUTP_CURR As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_SV_OUTP_CURR)
                            Dim intISYS As Integer

                            ' With HC active, the full current is ICC_MAX plus twice ICC_MAX_ADD.
                            ' The telemetry byte is a fraction of 255 of that: 0x80 with ICC_MAX
                            ' 100 shows about 50.2. ToString is unformatted, so all the fraction
                            ' digits appear.
                            If intLP0_HC_ACTIVE = 1 Then
                                ' Example with HC active: ICC_MAX 100 and ICC_MAX_ADD 20 give 140.
                                intISYS = intLP0_ICC_MAX + (intLP0_ICC_MAX_ADD * 2)
                            Else
                                intISYS = intLP0_ICC_MAX
                            End If

                            txtLoopATeleActualIout.Text = ((intSV_OUTP_CURR / &HFF) * intISYS).ToString
                        Case txtLoopATelelIout.Name
                            ' The box's own register is shown in two hex digits, so 0x7 shows
                            ' "07".
                            txtLoopATelelIout.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)).PadLeft(2, "0"c)
                        Case txtLoopATeleActualPin.Name
                            Dim intLP0_HC_ACTIVE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_HC_ACTIVE)
                            Dim intPIN_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_MAX)
                            Dim intPIN_MAX_ADD As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_MAX_ADD)
                            Dim intLP0_SV_INP_POWER As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_SV_INP_POWER)
                            Dim intPinMax As Integer

                            ' The power limit is built the same way as the Psys full scale:
                            ' PIN_MAX * 2, plus PIN_MAX_ADD * 4 with HC active. The input-power
                            ' byte is scaled as a fraction of 255 of that limit.
                            If intLP0_HC_ACTIVE = 1 Then
                                intPinMax = (intPIN_MAX * 2) + (intPIN_MAX_ADD * 4)
                            Else
                                intPinMax = intPIN_MAX * 2
                            End If

                            ' Example: PIN_MAX 100 with HC inactive gives a limit of 200, and an
                            ' input-power byte of 0xFF shows exactly 200.
                            txtLoopATeleActualPin.Text = ((intLP0_SV_INP_POWER / &HFF) * intPinMax).ToString
                        Case txtLoopATelePin.Name
                            txtLoopATelePin.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)).PadLeft(2, "0"c)
                        Case txtLoopASRSlowDEC.Name
                            Dim intDVID_SR_FAST As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_DVID_SR_FAST)
                            Dim intResult As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)
                            ' The slow rate combines the fast-rate register LP0_DVID_SR_FAST with
                            ' the box's own slow-select register, decoded through
                            ' CalculateSRSlowIndex.
                            Dim SR_SLOW As Integer = CalculateSRSlowIndex(intResult)
                            Dim SR_SLOWIndex As Integer

                            If SR_SLOW = -1 Then
                                txtLoopASRSlowDEC.Text = "N/A"
                            Else
                                ' Slow index 0 to 3 selects a divisor of 16, 8, 4 or 2 on the fast
                                ' slew rate, and the result is rounded down. With fast = 40 and
                                ' index 1, it shows 5.
                                Select Case SR_SLOW
                                    Case 0
                                        SR_SLOWIndex = 16
                                    Case 1
                                        SR_SLOWIndex = 8
                                    Case 2
                                        SR_SLOWIndex = 4
                                    Case 3
                                        SR_SLOWIndex = 2
                                    ' Any other non-negative result falls back to a divisor of 2,
                                    ' the same as index 3.
                                    Case Else
                                        SR_SLOWIndex = 2
                                End Select

                                ' Math.Floor is applied to the Double division, then Format "0".
                                ' For example, fast 45 over divisor 4 gives 11.25, shown as 11.
                                txtLoopASRSlowDEC.Text = Format(Math.Floor(intDVID_SR_FAST / SR_SLOWIndex), "0")
                            End If
                        Case txtLoopAEnableToSVIDReadyDEC.Name
                            ' High nibble is the exponent and low nibble the mantissa in
                            ' sixteenths: 0x48 gives 8/16 * 2^4 = 8.
                            Dim BinNumber As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo), 8)
                            Dim MS As Integer = Bin2Int(BinNumber.Substring(0, 4), False)
                            Dim LS As Integer = Bin2Int(BinNumber.Substring(4, 4), False)

                            ' The result goes into Text through implicit conversion with no
                            ' Format, so fractions appear as they are: 0x12 gives 2/16 * 2 = 0.25.
                            txtLoopAEnableToSVIDReadyDEC.Text = LS / 16 * (2 ^ MS)
                        Case txtLoopALoadlineSlope.Name
                            ' Loadline slope is the raw value times Delta, shown to three
                            ' decimals, with no Offset applied.
                            txtLoopALoadlineSlope.Text = Format(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo) * controlInfo.Delta, "0.000")
                        Case txtLoopAI2CVID.Name
                            Dim intTable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VID_TABLE)
                            Dim intVidSetting As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VID_SETTING)

                            ' When WP0 reads zero the VID box shows "0" and the VID setting is not
                            ' decoded.
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_WP0) = 0 Then
                                txtLoopAI2CVID.Text = "0"
                            Else
                                ' GetVidValue receives the loop A table and setting read above,
                                ' and its result goes straight into Text.
                                txtLoopAI2CVID.Text = GetVidValue(intTable, intVidSetting)
                            End If
                        Case txtLoopBI2CVID.Name
                            Dim intTable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VID_TABLE)
                            Dim intVidSetting As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VID_SETTING)

                            ' Loop B checks LP1_WP0 and decodes with its LP1 registers in the same
                            ' way.
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_WP0) = 0 Then
                                txtLoopBI2CVID.Text = "0"
                            Else
                                txtLoopBI2CVID.Text = GetVidValue(intTable, intVidSetting)
                            End If
                        Case txtLoopBSVIDAddress.Name
                            ' Same cut-off as loop A: 13 shows "D" and 14 shows "N/A".
                            If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo) >= 14 Then
                                txtLoopBSVIDAddress.Text = "N/A"
                            Else
                                txtLoopBSVIDAddress.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo))
                            End If
                        Case txtLoopBTemperatureHEX.Name
                            txtLoopBTemperatureHEX.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)).PadLeft(2, "0"c)
                        Case txtLoopBTemperatureDEC.Name
                            txtLoopBTemperatureDEC.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)
                        Case txtLoopBTemperatureZoneHEX.Name
                            txtLoopBTemperatureZoneHEX.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)).PadLeft(2, "0"c)
                        Case txtLoopBTeleActualIout.Name
                            Dim intLP1_HC_ACTIVE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_HC_ACTIVE)
                            Dim intLP1_ICC_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ICC_MAX)
                            Dim intLP1_ICC_MAX_ADD As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ICC_MAX_ADD)
                            Dim intSV_OUTP_CURR As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_SV_OUTP_CURR)
                            Dim intISYS As Integer

                            If intLP1_HC_ACTIVE = 1 Then
                                ' Example: ICC_MAX 80 and ICC_MAX_ADD 10 with HC active give 100,
                                ' so a telemetry byte of 0xFF shows 100.
                                intISYS = intLP1_ICC_MAX + (intLP1_ICC_MAX_ADD * 2)
                            Else
                                intISYS = intLP1_ICC_MAX
                            End If

                            txtLoopBTeleActualIout.Text = ((intSV_OUTP_CURR / &HFF) * intISYS).ToString
                        Case txtLoopBTeleIout.Name
                            txtLoopBTeleIout.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)).PadLeft(2, "0"c)
                        Case txtLoopBTeleActualPin.Name
                            Dim intLP1_HC_ACTIVE As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_HC_ACTIVE)
                            Dim intPIN_MAX As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_MAX)
                            Dim intPIN_MAX_ADD As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_MAX_ADD)
                            Dim intLP1_SV_INP_POWER As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_SV_INP_POWER)
                            Dim intPinMax As Integer

                            If intLP1_HC_ACTIVE = 1 Then
                                ' The loop B limit uses the shared PIN_MAX and PIN_MAX_ADD
                                ' registers with loop B's own HC-active flag.
                                intPinMax = (intPIN_MAX * 2) + (intPIN_MAX_ADD * 4)
                            Else
                                intPinMax = intPIN_MAX * 2
                            End If

                            txtLoopBTeleActualPin.Text = ((intLP1_SV_INP_POWER / &HFF) * intPinMax).ToString
                        Case txtLoopBTelePin.Name
                            txtLoopBTelePin.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)).PadLeft(2, "0"c)
                        Case txtLoopBSRSlowDEC.Name
                            ' Loop B repeats the loop A slow-rate divisor table using
                            ' LP1_DVID_SR_FAST.
                            Dim intDVID_SR_FAST As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_DVID_SR_FAST)
                            Dim intResult As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)
                            Dim SR_SLOW As Integer = CalculateSRSlowIndex(intResult)
                            Dim SR_SLOWIndex As Integer

                            If SR_SLOW = -1 Then
                                txtLoopBSRSlowDEC.Text = "N/A"
                            Else
                                Select Case SR_SLOW
                                    Case 0
                                        SR_SLOWIndex = 16
                                    Case 1
                                        SR_SLOWIndex = 8
                                    Case 2
                                        SR_SLOWIndex = 4
                                    Case 3
                                        SR_SLOWIndex = 2
                                    Case Else
                                        SR_SLOWIndex = 2
                                End Select

                                ' Example: fast 30 with slow index 0 gives 30 / 16 = 1.875, shown
                                ' as 1.
                                txtLoopBSRSlowDEC.Text = Format(Math.Floor(intDVID_SR_FAST / SR_SLOWIndex), "0")
                            End If
                        Case txtLoopBEnableToSVIDReadyDEC.Name
                            ' Loop B uses the same exponent-and-sixteenths decode, so 0x30 shows 0
                            ' because its mantissa is 0.
                            Dim BinNumber As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo), 8)
                            Dim MS As Integer = Bin2Int(BinNumber.Substring(0, 4), False)
                            Dim LS As Integer = Bin2Int(BinNumber.Substring(4, 4), False)

                            txtLoopBEnableToSVIDReadyDEC.Text = LS / 16 * (2 ^ MS)
                        Case txtLoopBLoadlineSlope.Name
                            txtLoopBLoadlineSlope.Text = Format(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo) * controlInfo.Delta, "0.000")
                        ' Product ID, revision and capability each show their raw register as two
                        ' padded hex digits.
                        Case txtMiscProductID.Name
                            txtMiscProductID.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)).PadLeft(2, "0"c)
                        Case txtMiscProductRevision.Name
                            txtMiscProductRevision.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)).PadLeft(2, "0"c)
                        Case txtCapability.Name
                            txtCapability.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo)).PadLeft(2, "0"c)
                        Case txtMaxInputPower.Name
                            ' Max input power is the raw value times Delta, with no Offset
                            ' applied.
                            txtMaxInputPower.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo) * controlInfo.Delta
                        Case txtLoopAI2CWP0.Name, txtLoopAI2CWP1.Name, txtLoopAI2CWP2.Name, txtLoopAI2CWP3.Name, txtLoopAI2CWP4.Name
                            Dim strControlName As String = controlItem.Name
                            ' The control name is passed along so LoopAWP can tell which of the
                            ' five WP fields it is decoding.
                            controlItemTextBox.Text = LoopAWP(strControlName, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo))
                        Case txtLoopBI2CWP0.Name, txtLoopBI2CWP1.Name, txtLoopBI2CWP2.Name, txtLoopBI2CWP3.Name, txtLoopBI2CWP4.Name
                            Dim strControlName As String = controlItem.Name
                            ' Loop B's WP fields go through LoopBWP in the same way, keyed by the
                            ' control name.
                            controlItemTextBox.Text = LoopBWP(strControlName, GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo))
                        Case txtLoopAI2CActualPinAlert.Name, txtActualPinAlert.Name, txtPinMaxAdd.Name, txtActualMaxPin.Name
                            'Part of the numeric arrangement
                        Case Else
                            ' Any other text box shows the raw value times Delta in hex.
                            controlItemTextBox.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlInfo) * controlInfo.Delta)
                    End Select
                ' Labels, buttons and any type not matched above are left untouched, and their
                ' children are not walked.
                Case Else
                    'Ignore other controls
            End Select
        Catch ex As Exception
            'Ignore exception
        End Try

        ' This runs at the end of every call, including each recursive one and after a swallowed
        ' exception, so the button caption is reset however the refresh went.
        btnWrite.Text = "Write to device"
    End Sub

End Class
