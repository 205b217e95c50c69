Imports System.Text.RegularExpressions

Partial Public Class SierraBMultiFunction
    Inherits Form

    ''' <summary>
    ''' This fills one control, and recursively its children, from the selected device's register
    ''' values, rebuilding option lists per profile and part number. Codes with no matching entry
    ''' leave the control empty and flagged. controlItem is never reassigned, so passing it ByRef
    ''' has no effect on the caller.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        ' BRIVERIA_MODE is read on every call, even for labels and containers, and it sits outside the
        ' Try. If this read throws, this call's Catch does not handle it; the caller's Catch does,
        ' and that ends the caller's loop over its remaining children.
        Dim briveriaFlag As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.BRIVERIA_MODE)

        ' Exceptions from anything below land in the Catch at the end, which flags controlItem
        ' with the exception text. This includes ControlDictionary lookups, out-of-range
        ' SelectedIndex values and register reads. For a TabControl or GroupBox, controlItem is
        ' the container, so an exception that escapes a child's own Try marks the container, not
        ' the child.
        Try
            ' Matching is on the exact runtime type. Derived controls and other containers such as
            ' Panel match no case, so nothing inside them is refreshed.
            Select Case controlItem.GetType()
                ' A TabControl is not refreshed itself; only the direct children of its pages are
                ' passed down. A TabPage is never handed to RefreshForm. A control nested deeper
                ' is refreshed only if every container above it is a TabControl or GroupBox.
                Case GetType(TabControl)
                    ' Every tab page is walked, not just the visible one, so hidden pages are
                    ' current when shown.
                    For Each CurrentTabPage As TabPage In DirectCast(controlItem, TabControl).TabPages
                        ' Controls are visited in the order of each page's Controls collection.
                        ' That order decides which combo refreshes run first, and so how partner
                        ' controls are enabled or disabled before they are reached.
                        For Each CurrentControl As Control In CurrentTabPage.Controls
                            ' Disabled controls and everything inside them are skipped. The
                            ' polarity and drive combos are enabled or disabled while their
                            ' function combo is refreshed. So whether they are refreshed in this
                            ' pass depends on where they sit in Controls relative to that combo,
                            ' and on the state left by the previous refresh.
                            If CurrentControl.Enabled Then
                                ' Each child runs in its own call with its own Try. An error
                                ' raised inside that Try is flagged on the child, and this loop
                                ' goes on to the next sibling.
                                RefreshForm(CurrentControl)
                            End If
                        Next
                    Next
                ' A GroupBox is walked one level deep, like a tab page: its enabled direct
                ' children are refreshed, and the group itself holds no register value. A group
                ' box disabled earlier in the same pass, for example by a combo refresh, is
                ' skipped by its parent's loop, so nothing inside it is refreshed.
                Case GetType(GroupBox)
                    For Each CurrentControl As Control In DirectCast(controlItem, GroupBox).Controls
                        If CurrentControl.Enabled Then
                            ' The recursive call gets the child itself, so any error it flags is
                            ' set on the child and not on this GroupBox.
                            RefreshForm(CurrentControl)
                        End If
                    Next

                ' Labels hold no register value and are left unchanged.
                Case GetType(Label)

                ' Every checkbox is handled in this one case, so the three reads below run before
                ' the name dispatch. A failed read ends the refresh of any checkbox, named or not.
                Case GetType(CheckBox)
                    ' All three mask registers are read for every checkbox, including the ones
                    ' that go to Case Else.
                    Dim lpmLoopACheck As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PS4_OUT_LOOP_EN)
                    ' Each mask register is read as one integer, and both loop boxes for that mask
                    ' come from it: the A box from the remainder by 2 and the B box from the
                    ' quotient.
                    Dim fault1CheckA As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT1_MASK_LP)
                    ' FAULT2_MASK_LP follows the same layout, so its two boxes are set from this
                    ' one value with the same Mod and integer-division tests.
                    Dim fault2CheckA As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT2_MASK_LP)

                    ' Controls are matched by Name. A name must be unique across the form for the
                    ' right branch to run.
                    Select Case controlItem.Name
                        ' Each Case expression is evaluated in order and the first name equal to
                        ' controlItem.Name wins. These branches write to the named field, not to
                        ' controlItem, and the two are the same object only while their names
                        ' match.
                        Case chkLPMLoopA.Name
                            ' Bit 0 of PS4_OUT_LOOP_EN is loop A. For example, 3 checks both loop
                            ' boxes, 1 checks only A, and 2 checks only B.
                            If lpmLoopACheck Mod 2 = 1 Then
                                ' Mod 2 tests only bit 0, so any odd value checks loop A: 5 and 7
                                ' check it as well as 1 and 3. A negative value gives a remainder
                                ' of -1 in VB and leaves the box unchecked.
                                chkLPMLoopA.Checked = True
                            Else
                                ' Setting Checked to the value it already holds raises no
                                ' CheckedChanged. A changed value does, so any handler on this box
                                ' runs during the refresh.
                                chkLPMLoopA.Checked = False
                            End If
                        ' Loop B is derived from the same PS4_OUT_LOOP_EN value already read for
                        ' loop A; no separate register is fetched for it.
                        Case chkLPMLoopB.Name
                            ' Integer division by 2 gives 1 only for 2 and 3, so loop B shows
                            ' checked only for those values.
                            If lpmLoopACheck \ 2 = 1 Then
                                ' Values above 3 fall outside both loop B cases. For 6, 6 \ 2 = 3
                                ' leaves loop B unchecked even though bit 1 is set, and 6 Mod 2 =
                                ' 0 leaves loop A unchecked too.
                                chkLPMLoopB.Checked = True
                            Else
                                chkLPMLoopB.Checked = False
                            End If
                        Case chkFault1LoopASelected.Name
                            ' The same bit layout is used for the fault masks: bit 0 of
                            ' FAULT1_MASK_LP is loop A.
                            If fault1CheckA Mod 2 = 1 Then
                                ' For example, FAULT1_MASK_LP = 1 checks only the Fault1 loop A
                                ' box, and 3 checks both Fault1 boxes.
                                chkFault1LoopASelected.Checked = True
                            Else
                                chkFault1LoopASelected.Checked = False
                            End If
                        Case chkFault1LoopBSelected.Name
                            ' FAULT1_MASK_LP values 2 and 3 check loop B.
                            If fault1CheckA \ 2 = 1 Then
                                ' FAULT1_MASK_LP = 2 checks this box and clears the loop A box,
                                ' since 2 Mod 2 = 0.
                                chkFault1LoopBSelected.Checked = True
                            Else
                                chkFault1LoopBSelected.Checked = False
                            End If
                        Case chkFault2LoopASelected.Name
                            ' Bit 0 of FAULT2_MASK_LP is loop A.
                            If fault2CheckA Mod 2 = 1 Then
                                ' FAULT2_MASK_LP = 3 gives 3 Mod 2 = 1 here and 3 \ 2 = 1 below,
                                ' so both Fault2 boxes end up checked.
                                chkFault2LoopASelected.Checked = True
                            Else
                                chkFault2LoopASelected.Checked = False
                            End If
                        Case chkFault2LoopBSelected.Name
                            ' FAULT2_MASK_LP values 2 and 3 check loop B.
                            If fault2CheckA \ 2 = 1 Then
                                ' With FAULT2_MASK_LP = 0 both Fault2 boxes are cleared, since 0
                                ' Mod 2 and 0 \ 2 are both 0.
                                chkFault2LoopBSelected.Checked = True
                            Else
                                chkFault2LoopBSelected.Checked = False
                            End If
                        ' Checkboxes without a branch of their own are driven by the register that
                        ' ControlDictionary gives for their name, not by a fixed register here.
                        Case Else
                            ' Every checkbox not named above needs an entry in ControlDictionary.
                            ' Otherwise this control's refresh ends in this call's Catch.
                            Dim current_reg As RegisterClass = ControlDictionary(controlItem.Name)
                            ' The text from Int2Bin goes through VB's String-to-Boolean
                            ' conversion, where a numeric string is True when non-zero. Text it
                            ' cannot parse throws and is caught in this call.
                            DirectCast(controlItem, CheckBox).Checked = CType(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, current_reg), -1), Boolean)
                    End Select

                ' A NumericUpDown whose name has no ControlDictionary entry ends in this call's
                ' Catch before any limit is touched.
                Case GetType(NumericUpDown)
                    Dim current_reg As RegisterClass = ControlDictionary(controlItem.Name)
                    ' The DirectCast cannot fail here, because the exact runtime type was matched
                    ' by the outer Select Case.
                    Dim nudControl As NumericUpDown = DirectCast(controlItem, NumericUpDown)

                    ' Limits and step come from the register definition and are applied before the
                    ' value. The scaled reading is then checked against this register's range, not
                    ' the range left over from a previously shown register.
                    nudControl.Minimum = current_reg.Min
                    ' Minimum is set before Maximum. In WinForms, a new Minimum above the current
                    ' Maximum also lifts Maximum, and a new Maximum below the current Minimum also
                    ' lowers Minimum. So when Min is not above Max, the final limits are this
                    ' register's Min and Max whichever way the range moved. Changing the limits
                    ' can pull the current Value into range and raise ValueChanged before SetValue
                    ' runs.
                    nudControl.Maximum = current_reg.Max
                    ' Increment throws for a negative value, so a negative Delta ends this
                    ' control's refresh in the Catch after the new limits are already in place.
                    nudControl.Increment = current_reg.Delta

                    ' Signed only decides how the raw value is interpreted; the limits and step
                    ' set above are the same for both branches.
                    If current_reg.Signed Then
                        ' For signed fields, the raw value and the field Length go through
                        ' UInt2Int before the same Delta and Offset scaling as the unsigned
                        ' branch.
                        SetValue(nudControl, UInt2Int(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, current_reg), current_reg.Length) * current_reg.Delta + current_reg.Offset)
                    Else
                        ' Displayed value = raw * Delta + Offset. For example, raw 20 with Delta
                        ' 0.5 and Offset 1 shows 11.
                        SetValue(nudControl, (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, current_reg) * current_reg.Delta) + current_reg.Offset)
                    End If


                ' For combos the Name picks one of three patterns: a fixed list indexed through a
                ' code map, a list rebuilt per profile and then mapped, or the raw value used
                ' directly as the index inside a local Try.
                Case GetType(ComboBox)
                    'Set the current selected index to the value from the device.
                    Select Case controlItem.Name
                        ' Each SelectedIndex assignment raises SelectedIndexChanged when the index
                        ' actually changes, so any handlers on these combos run in the middle of
                        ' the refresh.
                        Case cboBvrReadyFunction.Name
                            Dim current_reg As RegisterClass = ControlDictionary(controlItem.Name)
                            ' ccBvrReady is controlItem cast to ComboBox. With unique names it is
                            ' the same object as cboBvrReadyFunction, which the unmatched branch
                            ' writes to by name.
                            Dim ccBvrReady As ComboBox = DirectCast(controlItem, ComboBox)

                            ' This combo's items are not rebuilt here, so it must already hold at
                            ' least five items in code order. Code 4 has no entry and code 5 maps
                            ' to index 4, so the list position is not the register code.
                            Select Case GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.GP0_PAD_SEL)
                                Case 0
                                    ' SelectedIndex is assigned before the Enabled flags in every
                                    ' case. If the list is shorter than expected, the assignment
                                    ' throws and the polarity and drive combos keep the state the
                                    ' previous refresh left.
                                    ccBvrReady.SelectedIndex = 0
                                    ' Code 0 disables polarity and drive, as an unmatched code
                                    ' does, but it neither clears the text nor flags the combo.
                                    cboBvrReadyPolarity.Enabled = False
                                    cboBvrReadyDrive.Enabled = False
                                Case 1
                                    ccBvrReady.SelectedIndex = 1
                                    cboBvrReadyPolarity.Enabled = True
                                    cboBvrReadyDrive.Enabled = True
                                Case 2
                                    ccBvrReady.SelectedIndex = 2
                                    cboBvrReadyPolarity.Enabled = True
                                    cboBvrReadyDrive.Enabled = True
                                Case 3
                                    ccBvrReady.SelectedIndex = 3
                                    cboBvrReadyPolarity.Enabled = True
                                    cboBvrReadyDrive.Enabled = True
                                Case 5
                                    ' Code 5 is the highest mapped code, so the list needs a fifth
                                    ' item at index 4; code 4 and anything from 6 up fall to Case
                                    ' Else.
                                    ccBvrReady.SelectedIndex = 4
                                    cboBvrReadyPolarity.Enabled = True
                                    cboBvrReadyDrive.Enabled = True
                                Case Else
                                    ' An unmatched value, including a negative one, leaves no item
                                    ' selected and the partner combos disabled.
                                    ccBvrReady.SelectedIndex = -1
                                    cboBvrReadyPolarity.Enabled = False
                                    cboBvrReadyDrive.Enabled = False
                                    ' The text is cleared as well so no stale item stays visible
                                    ' when the code has no entry. SetError marks the control so a
                                    ' valid item has to be chosen before writing.
                                    cboBvrReadyFunction.Text = ""

                                    SetError(controlItem, "Select a valid item")
                            End Select
                        ' Unlike the BVR_READY combo, this list is rebuilt, so its item count
                        ' matches the mapping that follows it in each profile and no mapped index
                        ' is out of range.
                        Case cboBvrEnFunction.Name
                            ' The list is rebuilt on every refresh because the same position means
                            ' a different function in each profile. The register code is what
                            ' stays fixed: code 6 is PICAL in all three lists below, at index 5
                            ' for NORRANO and at index 4 otherwise. Clearing the items also drops
                            ' the previous selection.
                            cboBvrEnFunction.Items.Clear()
                            ' Clear runs before this read, so if the read throws, the list is left
                            ' empty and the Catch flags the combo with the exception text.
                            Dim bvrEnCheck As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.GP1_PAD_SEL)
                            ' Profile precedence is NORRANO first, then BRIVERIA with BRIVERIA_MODE equal
                            ' to 1, then the generic list. An BRIVERIA board whose BRIVERIA_MODE is not 1
                            ' gets the generic list.
                            If GlobalVariables.Board.Customer = "NORRANO" Then
                                ' The NORRANO list has six entries. Loop-A DVID Rise/Fall appears
                                ' only in this profile and pushes PICAL to index 5.
                                cboBvrEnFunction.Items.Add("Unused")
                                cboBvrEnFunction.Items.Add("BVR_EN")
                                cboBvrEnFunction.Items.Add("Fault1")
                                cboBvrEnFunction.Items.Add("BVR_RDY")
                                cboBvrEnFunction.Items.Add("Loop-A DVID Rise/Fall")
                                cboBvrEnFunction.Items.Add("PICAL")

                                ' Codes 0 to 4 map to the same index and code 6 maps to PICAL at
                                ' index 5. Code 5 and anything above 6 are invalid for this
                                ' profile.
                                Select Case bvrEnCheck
                                    Case 0
                                        ' Code 0, Unused, is the only mapped code that leaves
                                        ' polarity and drive disabled; codes 1 to 4 and 6 enable
                                        ' them.
                                        cboBvrEnFunction.SelectedIndex = 0
                                        cboBvrEnPolarity.Enabled = False
                                        cboBvrEnDrive.Enabled = False
                                    Case 1
                                        cboBvrEnFunction.SelectedIndex = 1
                                        cboBvrEnPolarity.Enabled = True
                                        cboBvrEnDrive.Enabled = True
                                    Case 2
                                        cboBvrEnFunction.SelectedIndex = 2
                                        cboBvrEnPolarity.Enabled = True
                                        cboBvrEnDrive.Enabled = True
                                    Case 3
                                        cboBvrEnFunction.SelectedIndex = 3
                                        cboBvrEnPolarity.Enabled = True
                                        cboBvrEnDrive.Enabled = True
                                    Case 4
                                        cboBvrEnFunction.SelectedIndex = 4
                                        cboBvrEnPolarity.Enabled = True
                                        cboBvrEnDrive.Enabled = True
                                    Case 6
                                        cboBvrEnFunction.SelectedIndex = 5
                                        cboBvrEnPolarity.Enabled = True
                                        cboBvrEnDrive.Enabled = True
                                    Case Else
                                        ' For example, GP1_PAD_SEL = 5 has no NORRANO entry and
                                        ' ends here with an empty, flagged combo, while 6 selects
                                        ' PICAL at index 5.
                                        cboBvrEnFunction.SelectedIndex = -1
                                        cboBvrEnPolarity.Enabled = False
                                        cboBvrEnDrive.Enabled = False
                                        cboBvrEnFunction.Text = ""

                                        SetError(controlItem, "Select a valid item")
                                End Select
                            Else
                                ' VB's And evaluates both operands, so the customer test and the
                                ' briveriaFlag test both run; briveriaFlag was read at the top of
                                ' the call either way.
                                If (GlobalVariables.Board.Customer = "BRIVERIA") And (briveriaFlag = 1) Then

                                    ' The BRIVERIA list drops the DVID entry and appends
                                    ' Doubler_EN after PICAL, putting PICAL at index 4 and
                                    ' Doubler_EN at index 5.
                                    cboBvrEnFunction.Items.Add("Unused")
                                    cboBvrEnFunction.Items.Add("BVR_EN")
                                    cboBvrEnFunction.Items.Add("Fault1")
                                    cboBvrEnFunction.Items.Add("BVR_RDY")
                                    cboBvrEnFunction.Items.Add("PICAL")
                                    cboBvrEnFunction.Items.Add("Doubler_EN")

                                    ' Codes 0 to 3 map straight across, code 6 maps to PICAL at
                                    ' index 4, and code 7 maps to Doubler_EN at index 5. Codes 4
                                    ' and 5 are invalid here.
                                    Select Case bvrEnCheck
                                        Case 0
                                            ' Polarity and drive follow the same rule as in the
                                            ' NORRANO list: off for Unused and for unmatched
                                            ' codes, on for every other mapped code.
                                            cboBvrEnFunction.SelectedIndex = 0
                                            cboBvrEnPolarity.Enabled = False
                                            cboBvrEnDrive.Enabled = False
                                        Case 1
                                            cboBvrEnFunction.SelectedIndex = 1
                                            cboBvrEnPolarity.Enabled = True
                                            cboBvrEnDrive.Enabled = True
                                        Case 2
                                            cboBvrEnFunction.SelectedIndex = 2
                                            cboBvrEnPolarity.Enabled = True
                                            cboBvrEnDrive.Enabled = True
                                        Case 3
                                            cboBvrEnFunction.SelectedIndex = 3
                                            cboBvrEnPolarity.Enabled = True
                                            cboBvrEnDrive.Enabled = True
                                        Case 6
                                            cboBvrEnFunction.SelectedIndex = 4
                                            cboBvrEnPolarity.Enabled = True
                                            cboBvrEnDrive.Enabled = True
                                        Case 7
                                            ' For example, GP1_PAD_SEL = 7 selects Doubler_EN at
                                            ' index 5 in this profile, but it is unmatched in the
                                            ' NORRANO and generic lists.
                                            cboBvrEnFunction.SelectedIndex = 5
                                            cboBvrEnPolarity.Enabled = True
                                            cboBvrEnDrive.Enabled = True
                                        Case Else
                                            cboBvrEnFunction.SelectedIndex = -1
                                            cboBvrEnPolarity.Enabled = False
                                            cboBvrEnDrive.Enabled = False
                                            cboBvrEnFunction.Text = ""

                                            SetError(controlItem, "Select a valid item")
                                    End Select

                                Else
                                    ' The generic list is the BRIVERIA list without Doubler_EN. It
                                    ' is used for every customer other than NORRANO, and for
                                    ' BRIVERIA when BRIVERIA_MODE is not 1.
                                    cboBvrEnFunction.Items.Add("Unused")
                                    cboBvrEnFunction.Items.Add("BVR_EN")
                                    cboBvrEnFunction.Items.Add("Fault1")
                                    cboBvrEnFunction.Items.Add("BVR_RDY")
                                    cboBvrEnFunction.Items.Add("PICAL")

                                    ' Only codes 0 to 3 and code 6, which is PICAL at index 4, are
                                    ' valid in the generic profile.
                                    Select Case bvrEnCheck
                                        Case 0
                                            cboBvrEnFunction.SelectedIndex = 0
                                            cboBvrEnPolarity.Enabled = False
                                            cboBvrEnDrive.Enabled = False
                                        Case 1
                                            cboBvrEnFunction.SelectedIndex = 1
                                            cboBvrEnPolarity.Enabled = True
                                            cboBvrEnDrive.Enabled = True
                                        Case 2
                                            cboBvrEnFunction.SelectedIndex = 2
                                            cboBvrEnPolarity.Enabled = True
                                            cboBvrEnDrive.Enabled = True
                                        Case 3
                                            cboBvrEnFunction.SelectedIndex = 3
                                            cboBvrEnPolarity.Enabled = True
                                            cboBvrEnDrive.Enabled = True
                                        Case 6
                                            ' Code 6 selects PICAL at index 4 here, the same index
                                            ' as in the BRIVERIA list.
                                            cboBvrEnFunction.SelectedIndex = 4
                                            cboBvrEnPolarity.Enabled = True
                                            cboBvrEnDrive.Enabled = True
                                        Case Else
                                            ' Code 7, which is valid in BRIVERIA mode, ends here
                                            ' in the generic profile along with codes 4 and 5.
                                            cboBvrEnFunction.SelectedIndex = -1
                                            cboBvrEnPolarity.Enabled = False
                                            cboBvrEnDrive.Enabled = False
                                            cboBvrEnFunction.Text = ""

                                            SetError(controlItem, "Select a valid item")
                                    End Select
                                End If
                            End If


                        ' Unlike Fault1, the Fault2 lists depend neither on the part number nor on
                        ' NORRANO; only BRIVERIA mode changes them.
                        Case cboFault2Function.Name
                            ' The list is cleared before FAULT2_PAD_SEL is read, so a failed read
                            ' leaves the Fault2 combo empty.
                            cboFault2Function.Items.Clear()
                            Dim fault2Check As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT2_PAD_SEL)
                            ' BRIVERIA mode adds GAMER_EN, at code 6 and index 5. In both Fault2
                            ' lists, code 5 is BVR_RDY at index 4 and code 4 has no entry.
                            If (GlobalVariables.Board.Customer = "BRIVERIA") And (briveriaFlag = 1) Then
                                ' The first five entries match the generic Fault2 list, so codes 0
                                ' to 3 and 5 select the same index in both profiles; only GAMER_EN
                                ' is added at the end.
                                cboFault2Function.Items.Add("Unused")
                                cboFault2Function.Items.Add("BVR_EN")
                                cboFault2Function.Items.Add("LPM#")
                                cboFault2Function.Items.Add("Fault2")
                                cboFault2Function.Items.Add("BVR_RDY")
                                cboFault2Function.Items.Add("GAMER_EN")


                                Select Case fault2Check
                                    Case 0
                                        ' Unused, at code 0, disables polarity and drive; every
                                        ' other mapped code enables them.
                                        cboFault2Function.SelectedIndex = 0
                                        cboFault2Polarity.Enabled = False
                                        cboFault2Drive.Enabled = False
                                    Case 1
                                        cboFault2Function.SelectedIndex = 1
                                        cboFault2Polarity.Enabled = True
                                        cboFault2Drive.Enabled = True
                                    Case 2
                                        cboFault2Function.SelectedIndex = 2
                                        cboFault2Polarity.Enabled = True
                                        cboFault2Drive.Enabled = True
                                    Case 3
                                        cboFault2Function.SelectedIndex = 3
                                        cboFault2Polarity.Enabled = True
                                        cboFault2Drive.Enabled = True
                                    Case 5
                                        ' Code 5 jumps to index 4 because code 4 has no entry, so
                                        ' after index 3 the list position is one less than the
                                        ' code.
                                        cboFault2Function.SelectedIndex = 4
                                        cboFault2Polarity.Enabled = True
                                        cboFault2Drive.Enabled = True
                                    Case 6
                                        ' For example, FAULT2_PAD_SEL = 6 selects GAMER_EN in
                                        ' BRIVERIA mode, while the generic branch treats 6 as
                                        ' unmatched.
                                        cboFault2Function.SelectedIndex = 5
                                        cboFault2Polarity.Enabled = True
                                        cboFault2Drive.Enabled = True

                                    Case Else
                                        cboFault2Function.SelectedIndex = -1
                                        cboFault2Polarity.Enabled = False
                                        cboFault2Drive.Enabled = False
                                        cboFault2Function.Text = ""

                                        SetError(controlItem, "Select a valid item")
                                End Select
                            Else
                                ' This generic Fault2 list is used for every board that is not
                                ' BRIVERIA with BRIVERIA_MODE at 1, NORRANO included.
                                cboFault2Function.Items.Add("Unused")
                                cboFault2Function.Items.Add("BVR_EN")
                                cboFault2Function.Items.Add("LPM#")
                                cboFault2Function.Items.Add("Fault2")
                                cboFault2Function.Items.Add("BVR_RDY")

                                ' In the generic Fault2 list, codes 0 to 3 map straight across and
                                ' code 5 maps to BVR_RDY at index 4. Code 6 and above are invalid.
                                Select Case fault2Check
                                    Case 0
                                        cboFault2Function.SelectedIndex = 0
                                        cboFault2Polarity.Enabled = False
                                        cboFault2Drive.Enabled = False
                                    Case 1
                                        cboFault2Function.SelectedIndex = 1
                                        cboFault2Polarity.Enabled = True
                                        cboFault2Drive.Enabled = True
                                    Case 2
                                        cboFault2Function.SelectedIndex = 2
                                        cboFault2Polarity.Enabled = True
                                        cboFault2Drive.Enabled = True
                                    Case 3
                                        cboFault2Function.SelectedIndex = 3
                                        cboFault2Polarity.Enabled = True
                                        cboFault2Drive.Enabled = True
                                    Case 5
                                        ' FAULT2_PAD_SEL = 5 selects BVR_RDY at index 4 here as
                                        ' well.
                                        cboFault2Function.SelectedIndex = 4
                                        cboFault2Polarity.Enabled = True
                                        cboFault2Drive.Enabled = True
                                    Case Else
                                        ' Code 4, code 6 and anything higher end here in the
                                        ' generic profile.
                                        cboFault2Function.SelectedIndex = -1
                                        cboFault2Polarity.Enabled = False
                                        cboFault2Drive.Enabled = False
                                        cboFault2Function.Text = ""

                                        SetError(controlItem, "Select a valid item")
                                End Select


                            End If


                        ' Fault1 choices depend first on the part number, then on the profile. The
                        ' Torritix-optimized lists are keyed on PMB_TORRITIX_EN alone, without a customer
                        ' check. They apply only when the board is neither NORRANO nor in BRIVERIA
                        ' mode.
                        Case cboFault1Function.Name
                            ' Both registers are read before the list is cleared. A failed read
                            ' therefore leaves the previous Fault1 list and selection in place and
                            ' flags the combo through the Catch.
                            Dim fault1Check As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT1_PAD_SEL)
                            ' PMB_TORRITIX_EN is read for every board, but it picks a list only in
                            ' the branches reached after the NORRANO and BRIVERIA tests fail.
                            Dim delloptimized As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PMB_TORRITIX_EN)
                            cboFault1Function.Items.Clear()
                            ' The XDPE12283B and XDPE12283C lists have no PICAL entry. For other
                            ' parts, code 6 adds PICAL.
                            If (GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12283B") Or (GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12283C") Then
                                ' Within the XDPE12283B and XDPE12283C branch the profile order
                                ' matches the other parts: NORRANO, then BRIVERIA mode, then the
                                ' Torritix setting, then the generic list.
                                If GlobalVariables.Board.Customer = "NORRANO" Then
                                    ' The NORRANO list for these parts is the NORRANO list for
                                    ' other parts without PICAL, five entries in all.
                                    cboFault1Function.Items.Add("Unused")
                                    cboFault1Function.Items.Add("BVR_EN")
                                    cboFault1Function.Items.Add("Fault1")
                                    cboFault1Function.Items.Add("BVR_RDY")
                                    cboFault1Function.Items.Add("Loop A DVID Rise/Fall")
                                    ' Code 5 is Loop A DVID Rise/Fall at index 4. Codes 4 and 6
                                    ' and above are invalid for this part.
                                    Select Case fault1Check
                                        Case 0
                                            cboFault1Function.SelectedIndex = 0
                                            cboFault1Polarity.Enabled = False
                                            cboFault1Drive.Enabled = False
                                        Case 1
                                            cboFault1Function.SelectedIndex = 1
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 2
                                            cboFault1Function.SelectedIndex = 2
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 3
                                            cboFault1Function.SelectedIndex = 3
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 5
                                            ' For example, FAULT1_PAD_SEL = 5 selects Loop A DVID
                                            ' Rise/Fall at index 4, and 6, which is PICAL for
                                            ' other parts, is unmatched here.
                                            cboFault1Function.SelectedIndex = 4
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case Else
                                            cboFault1Function.SelectedIndex = -1
                                            cboFault1Polarity.Enabled = False
                                            cboFault1Drive.Enabled = False
                                            cboFault1Function.Text = ""

                                            SetError(controlItem, "Select a valid item")
                                    End Select
                                Else
                                    If (GlobalVariables.Board.Customer = "BRIVERIA") And (briveriaFlag = 1) Then
                                        ' This part's BRIVERIA list puts Doubler_EN where other
                                        ' parts have PICAL, so Doubler_EN sits at index 4 instead
                                        ' of 5.
                                        cboFault1Function.Items.Add("Unused")
                                        cboFault1Function.Items.Add("BVR_EN")
                                        cboFault1Function.Items.Add("Fault1")
                                        cboFault1Function.Items.Add("BVR_RDY")
                                        cboFault1Function.Items.Add("Doubler_EN")

                                        ' Code 7 is Doubler_EN at index 4. Codes 4 to 6 are
                                        ' invalid for this part.
                                        Select Case fault1Check
                                            Case 0
                                                cboFault1Function.SelectedIndex = 0
                                                cboFault1Polarity.Enabled = False
                                                cboFault1Drive.Enabled = False
                                            Case 1
                                                cboFault1Function.SelectedIndex = 1
                                                cboFault1Polarity.Enabled = True
                                                cboFault1Drive.Enabled = True
                                            Case 2
                                                cboFault1Function.SelectedIndex = 2
                                                cboFault1Polarity.Enabled = True
                                                cboFault1Drive.Enabled = True
                                            Case 3
                                                cboFault1Function.SelectedIndex = 3
                                                cboFault1Polarity.Enabled = True
                                                cboFault1Drive.Enabled = True
                                            Case 7
                                                ' FAULT1_PAD_SEL = 7 selects Doubler_EN at index 4.
                                                cboFault1Function.SelectedIndex = 4
                                                cboFault1Polarity.Enabled = True
                                                cboFault1Drive.Enabled = True
                                            Case Else
                                                cboFault1Function.SelectedIndex = -1
                                                cboFault1Polarity.Enabled = False
                                                cboFault1Drive.Enabled = False
                                                cboFault1Function.Text = ""

                                                SetError(controlItem, "Select a valid item")
                                        End Select
                                    ElseIf delloptimized = 1 Then
                                        ' P2CL takes index 4 in this part's Torritix list; code 8
                                        ' is the only code above 3 that this list accepts.
                                        cboFault1Function.Items.Add("Unused")
                                        cboFault1Function.Items.Add("BVR_EN")
                                        cboFault1Function.Items.Add("Fault1")
                                        cboFault1Function.Items.Add("BVR_RDY")
                                        cboFault1Function.Items.Add("P2CL")
                                        ' Code 8 is P2CL at index 4. Codes 4 to 7 are invalid for
                                        ' this part.
                                        Select Case fault1Check
                                            Case 0
                                                cboFault1Function.SelectedIndex = 0
                                                cboFault1Polarity.Enabled = False
                                                cboFault1Drive.Enabled = False
                                            Case 1
                                                cboFault1Function.SelectedIndex = 1
                                                cboFault1Polarity.Enabled = True
                                                cboFault1Drive.Enabled = True
                                            Case 2
                                                cboFault1Function.SelectedIndex = 2
                                                cboFault1Polarity.Enabled = True
                                                cboFault1Drive.Enabled = True
                                            Case 3
                                                cboFault1Function.SelectedIndex = 3
                                                cboFault1Polarity.Enabled = True
                                                cboFault1Drive.Enabled = True
                                            Case 8
                                                ' For example, PMB_TORRITIX_EN = 1 with
                                                ' FAULT1_PAD_SEL = 8 selects P2CL. With
                                                ' PMB_TORRITIX_EN = 0, the same code falls to the
                                                ' generic list and is unmatched.
                                                cboFault1Function.SelectedIndex = 4
                                                cboFault1Polarity.Enabled = True
                                                cboFault1Drive.Enabled = True
                                            Case Else
                                                cboFault1Function.SelectedIndex = -1
                                                cboFault1Polarity.Enabled = False
                                                cboFault1Drive.Enabled = False
                                                cboFault1Function.Text = ""

                                                SetError(controlItem, "Select a valid item")
                                        End Select
                                    Else
                                        ' This is the shortest Fault1 list: four entries, so only
                                        ' codes 0 to 3 can be shown.
                                        cboFault1Function.Items.Add("Unused")
                                        cboFault1Function.Items.Add("BVR_EN")
                                        cboFault1Function.Items.Add("Fault1")
                                        cboFault1Function.Items.Add("BVR_RDY")
                                        ' For this part in the generic profile, only codes 0 to 3
                                        ' are valid.
                                        Select Case fault1Check
                                            Case 0
                                                cboFault1Function.SelectedIndex = 0
                                                cboFault1Polarity.Enabled = False
                                                cboFault1Drive.Enabled = False
                                            Case 1
                                                cboFault1Function.SelectedIndex = 1
                                                cboFault1Polarity.Enabled = True
                                                cboFault1Drive.Enabled = True
                                            Case 2
                                                cboFault1Function.SelectedIndex = 2
                                                cboFault1Polarity.Enabled = True
                                                cboFault1Drive.Enabled = True
                                            Case 3
                                                cboFault1Function.SelectedIndex = 3
                                                cboFault1Polarity.Enabled = True
                                                cboFault1Drive.Enabled = True
                                            Case Else
                                                ' Any code from 4 up, including 6, ends here for
                                                ' this part in the generic profile.
                                                cboFault1Function.SelectedIndex = -1
                                                cboFault1Polarity.Enabled = False
                                                cboFault1Drive.Enabled = False
                                                cboFault1Function.Text = ""

                                                SetError(controlItem, "Select a valid item")
                                        End Select
                                    End If
                                End If
                            Else
                                ' For every other part number the same profile order applies, and
                                ' each list gains PICAL at code 6.
                                If GlobalVariables.Board.Customer = "NORRANO" Then
                                    ' This NORRANO list is the XDPE12283 NORRANO list plus PICAL
                                    ' at index 5.
                                    cboFault1Function.Items.Add("Unused")
                                    cboFault1Function.Items.Add("BVR_EN")
                                    cboFault1Function.Items.Add("Fault1")
                                    cboFault1Function.Items.Add("BVR_RDY")
                                    cboFault1Function.Items.Add("Loop A DVID Rise/Fall")
                                    cboFault1Function.Items.Add("PICAL")

                                    ' Code 5 is Loop A DVID Rise/Fall at index 4 and code 6 is
                                    ' PICAL at index 5. Code 4 is invalid.
                                    Select Case fault1Check
                                        Case 0
                                            cboFault1Function.SelectedIndex = 0
                                            cboFault1Polarity.Enabled = False
                                            cboFault1Drive.Enabled = False
                                        Case 1
                                            cboFault1Function.SelectedIndex = 1
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 2
                                            cboFault1Function.SelectedIndex = 2
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 3
                                            cboFault1Function.SelectedIndex = 3
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 5
                                            cboFault1Function.SelectedIndex = 4
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case 6
                                            ' For example, FAULT1_PAD_SEL = 6 selects PICAL at
                                            ' index 5 here, but at index 4 in the BRIVERIA,
                                            ' Torritix and generic lists that follow.
                                            cboFault1Function.SelectedIndex = 5
                                            cboFault1Polarity.Enabled = True
                                            cboFault1Drive.Enabled = True
                                        Case Else
                                            cboFault1Function.SelectedIndex = -1
                                            cboFault1Polarity.Enabled = False
                                            cboFault1Drive.Enabled = False
                                            cboFault1Function.Text = ""

                                            SetError(controlItem, "Select a valid item")
                                    End Select
                                Else
                                    If (GlobalVariables.Board.Customer = "BRIVERIA") And (briveriaFlag = 1) Then
                                        ' Both PICAL and Doubler_EN are present, added in code
                                        ' order 6 then 7.
                                        cboFault1Function.Items.Add("Unused")
                                        cboFault1Function.Items.Add("BVR_EN")
                                        cboFault1Function.Items.Add("Fault1")
                                        cboFault1Function.Items.Add("BVR_RDY")
                                        cboFault1Function.Items.Add("PICAL")
                                        cboFault1Function.Items.Add("Doubler_EN")

                                        ' Code 6 is PICAL at index 4 and code 7 is Doubler_EN at
                                        ' index 5. Codes 4 and 5 are invalid.
                                        Select Case fault1Check
                                            Case 0
                                                cboFault1Function.SelectedIndex = 0
                                                cboFault1Polarity.Enabled = False
                                                cboFault1Drive.Enabled = False
                                            Case 1
                                                cboFault1Function.SelectedIndex = 1
                                                cboFault1Polarity.Enabled = True
                                                cboFault1Drive.Enabled = True
                                            Case 2
                                                cboFault1Function.SelectedIndex = 2
                                                cboFault1Polarity.Enabled = True
                                                cboFault1Drive.Enabled = True
                                            Case 3
                                                cboFault1Function.SelectedIndex = 3
                                                cboFault1Polarity.Enabled = True
                                                cboFault1Drive.Enabled = True
                                            Case 6
                                                cboFault1Function.SelectedIndex = 4
                                                cboFault1Polarity.Enabled = True
                                                cboFault1Drive.Enabled = True
                                            Case 7
                                                cboFault1Function.SelectedIndex = 5
                                                cboFault1Polarity.Enabled = True
                                                cboFault1Drive.Enabled = True
                                            Case Else
                                                cboFault1Function.SelectedIndex = -1
                                                cboFault1Polarity.Enabled = False
                                                cboFault1Drive.Enabled = False
                                                cboFault1Function.Text = ""

                                                SetError(controlItem, "Select a valid item")
                                        End Select
                                    ElseIf delloptimized = 1 Then
                                        ' The Torritix list for other parts has PICAL at index 4
                                        ' and then P2CL at index 5, in code order 6 then 8.
                                        cboFault1Function.Items.Add("Unused")
                                        cboFault1Function.Items.Add("BVR_EN")
                                        cboFault1Function.Items.Add("Fault1")
                                        cboFault1Function.Items.Add("BVR_RDY")
                                        cboFault1Function.Items.Add("PICAL")
                                        cboFault1Function.Items.Add("P2CL")

                                        ' Code 6 is PICAL at index 4 and code 8 is P2CL at index
                                        ' 5. Code 7 is invalid in this profile.
                                        Select Case fault1Check
                                            Case 0
                                                cboFault1Function.SelectedIndex = 0
                                                cboFault1Polarity.Enabled = False
                                                cboFault1Drive.Enabled = False
                                            Case 1
                                                cboFault1Function.SelectedIndex = 1
                                                cboFault1Polarity.Enabled = True
                                                cboFault1Drive.Enabled = True
                                            Case 2
                                                cboFault1Function.SelectedIndex = 2
                                                cboFault1Polarity.Enabled = True
                                                cboFault1Drive.Enabled = True
                                            Case 3
                                                cboFault1Function.SelectedIndex = 3
                                                cboFault1Polarity.Enabled = True
                                                cboFault1Drive.Enabled = True
                                            Case 6
                                                cboFault1Function.SelectedIndex = 4
                                                cboFault1Polarity.Enabled = True
                                                cboFault1Drive.Enabled = True
                                            Case 8
                                                ' FAULT1_PAD_SEL = 8 selects P2CL at index 5.
                                                cboFault1Function.SelectedIndex = 5
                                                cboFault1Polarity.Enabled = True
                                                cboFault1Drive.Enabled = True
                                            Case Else
                                                ' Codes 4, 5 and 7, and anything from 9 up, end
                                                ' here.
                                                cboFault1Function.SelectedIndex = -1
                                                cboFault1Polarity.Enabled = False
                                                cboFault1Drive.Enabled = False
                                                cboFault1Function.Text = ""

                                                SetError(controlItem, "Select a valid item")
                                        End Select
                                    Else
                                        ' A BRIVERIA board also gets this generic list when
                                        ' BRIVERIA_MODE is not 1 and PMB_TORRITIX_EN is not 1.
                                        cboFault1Function.Items.Add("Unused")
                                        cboFault1Function.Items.Add("BVR_EN")
                                        cboFault1Function.Items.Add("Fault1")
                                        cboFault1Function.Items.Add("BVR_RDY")
                                        cboFault1Function.Items.Add("PICAL")

                                        ' Code 6 is PICAL at index 4. Codes 4, 5 and 7 and above
                                        ' are invalid.
                                        Select Case fault1Check
                                            Case 0
                                                cboFault1Function.SelectedIndex = 0
                                                cboFault1Polarity.Enabled = False
                                                cboFault1Drive.Enabled = False
                                            Case 1
                                                cboFault1Function.SelectedIndex = 1
                                                cboFault1Polarity.Enabled = True
                                                cboFault1Drive.Enabled = True
                                            Case 2
                                                cboFault1Function.SelectedIndex = 2
                                                cboFault1Polarity.Enabled = True
                                                cboFault1Drive.Enabled = True
                                            Case 3
                                                cboFault1Function.SelectedIndex = 3
                                                cboFault1Polarity.Enabled = True
                                                cboFault1Drive.Enabled = True
                                            Case 6
                                                ' Code 6 selects PICAL at index 4, as in the
                                                ' BRIVERIA and Torritix lists for these parts.
                                                cboFault1Function.SelectedIndex = 4
                                                cboFault1Polarity.Enabled = True
                                                cboFault1Drive.Enabled = True
                                            Case Else
                                                cboFault1Function.SelectedIndex = -1
                                                cboFault1Polarity.Enabled = False
                                                cboFault1Drive.Enabled = False
                                                cboFault1Function.Text = ""

                                                SetError(controlItem, "Select a valid item")
                                        End Select
                                    End If
                                End If
                            End If
                        Case cboIMONFunction.Name
                            ' The IMON pin's function is decided by three registers together, so
                            ' all three are read before any mapping.
                            Dim imonPadSelCheck As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL)
                            ' All four reads come before the Clear, so a failed read leaves the
                            ' previous IMON list and selection in place.
                            Dim mdacEnCheck As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN)
                            Dim cboMdacImonSelCheck As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL)
                            ' The Torritix setting is read here too. Unlike the Fault1 lists, the
                            ' IMON Torritix list also needs the Torritix customer string.
                            Dim delloptimized As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PMB_TORRITIX_EN)

                            cboIMONFunction.Items.Clear()
                            ' Profile precedence is NORRANO first, then the Torritix list, then the
                            ' generic list.
                            If GlobalVariables.Board.Customer = "NORRANO" Then
                                ' The NORRANO list has ten entries: the nine pad functions reached
                                ' with both MDAC registers at 0, then Loop A Iout at index 9.
                                cboIMONFunction.Items.Add("Disabled")
                                cboIMONFunction.Items.Add("Fault1")
                                cboIMONFunction.Items.Add("Fault2")
                                cboIMONFunction.Items.Add("Loop A DVID Rise/Fall")
                                cboIMONFunction.Items.Add("PICAL")
                                cboIMONFunction.Items.Add("BVR_EN")
                                cboIMONFunction.Items.Add("Loop A Fast OC Warning (PCC)")
                                cboIMONFunction.Items.Add("Loop B Fast OC Warning (PCC)")
                                cboIMONFunction.Items.Add("Loop A or Loop B Fast OC Warning (PCC)")
                                cboIMONFunction.Items.Add("Loop A Iout")

                                ' A pad code counts only when MDAC_EN and MDAC_IMON_SEL are both
                                ' 0. Loop A Iout is the one entry that needs pad code 0 with both
                                ' MDAC registers at 1. Any other mix, such as MDAC_EN 1 with
                                ' MDAC_IMON_SEL 0, is shown as invalid.
                                If (imonPadSelCheck = 0) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                    ' Disabled leaves polarity and drive off, and so does Loop A
                                    ' Iout; every other mapped entry turns them on.
                                    cboIMONFunction.SelectedIndex = 0
                                    cboIMONPolarity.Enabled = False
                                    cboIMONDrive.Enabled = False
                                ElseIf (imonPadSelCheck = 1) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                    cboIMONFunction.SelectedIndex = 1
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf (imonPadSelCheck = 2) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                    cboIMONFunction.SelectedIndex = 2
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf (imonPadSelCheck = 3) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                    cboIMONFunction.SelectedIndex = 3
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf (imonPadSelCheck = 6) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                    ' IMON_PAD_SEL = 6 selects PICAL at index 4. The tests run in
                                    ' order, but at most one can match, since each needs a
                                    ' different pad code or MDAC pair.
                                    cboIMONFunction.SelectedIndex = 4
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf (imonPadSelCheck = 8) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                    ' Code 8 is BVR_EN here, the same IMON code that the Loop B
                                    ' enable selection checks for.
                                    cboIMONFunction.SelectedIndex = 5
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf (imonPadSelCheck = 9) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                    cboIMONFunction.SelectedIndex = 6
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf (imonPadSelCheck = 12) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                    cboIMONFunction.SelectedIndex = 7
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf (imonPadSelCheck = 13) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                    cboIMONFunction.SelectedIndex = 8
                                    cboIMONPolarity.Enabled = True
                                    cboIMONDrive.Enabled = True
                                ElseIf (imonPadSelCheck = 0) And (mdacEnCheck = 1) And (cboMdacImonSelCheck = 1) Then
                                    ' For example, pad 0 with MDAC_EN 1 and MDAC_IMON_SEL 1 gives
                                    ' Loop A Iout at index 9 here, index 11 in the Torritix list
                                    ' and index 8 in the generic list.
                                    cboIMONFunction.SelectedIndex = 9
                                    cboIMONPolarity.Enabled = False
                                    cboIMONDrive.Enabled = False
                                Else
                                    ' For example, IMON_PAD_SEL = 4 is unmatched for NORRANO, as
                                    ' is any pad code with only one of the two MDAC registers set.
                                    cboIMONFunction.SelectedIndex = -1
                                    cboIMONPolarity.Enabled = False
                                    cboIMONDrive.Enabled = False
                                    cboIMONFunction.Text = ""
                                    SetError(controlItem, "Select a valid item")
                                End If

                            Else
                                ' The Torritix list needs both the Torritix customer string and
                                ' PMB_TORRITIX_EN at 1. Either one alone gives the generic list.
                                If (delloptimized = 1) And (GlobalVariables.Board.Customer = "Torritix") Then
                                    ' The Torritix list has twelve entries, in code order 0, 1, 2,
                                    ' 4, 5, 6, 8, 9, 11, 12 and 13, followed by Loop A Iout.
                                    cboIMONFunction.Items.Add("Disabled")
                                    cboIMONFunction.Items.Add("Fault1")
                                    cboIMONFunction.Items.Add("Fault2")
                                    cboIMONFunction.Items.Add("P2CL Indicator")
                                    cboIMONFunction.Items.Add("Loop A OC Warning")
                                    cboIMONFunction.Items.Add("PICAL")
                                    cboIMONFunction.Items.Add("BVR_EN")
                                    cboIMONFunction.Items.Add("Loop A Fast OCP (PCC)")
                                    cboIMONFunction.Items.Add("Loop A Iout Event Counter")
                                    cboIMONFunction.Items.Add("Loop B Fast OCP (PCC)")
                                    cboIMONFunction.Items.Add("Loop A or B Fast OCP (PCC)")
                                    cboIMONFunction.Items.Add("Loop A Iout")

                                    ' The Torritix list adds codes 4, 5 and 11. Every later entry
                                    ' shifts down: for example, PICAL at code 6 is index 4 for
                                    ' NORRANO but index 5 here, and BVR_EN at code 8 moves from 5
                                    ' to 6.
                                    If (imonPadSelCheck = 0) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                        cboIMONFunction.SelectedIndex = 0
                                        cboIMONPolarity.Enabled = False
                                        cboIMONDrive.Enabled = False
                                    ElseIf (imonPadSelCheck = 1) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                        cboIMONFunction.SelectedIndex = 1
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True
                                    ElseIf (imonPadSelCheck = 2) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                        cboIMONFunction.SelectedIndex = 2
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True
                                    ElseIf (imonPadSelCheck = 4) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                        ' IMON_PAD_SEL = 4 selects P2CL Indicator at index 3; code
                                        ' 3 has no entry in this list.
                                        cboIMONFunction.SelectedIndex = 3
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True
                                    ElseIf (imonPadSelCheck = 5) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                        cboIMONFunction.SelectedIndex = 4
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True
                                    ElseIf (imonPadSelCheck = 6) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                        cboIMONFunction.SelectedIndex = 5
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True
                                    ElseIf (imonPadSelCheck = 8) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                        cboIMONFunction.SelectedIndex = 6
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True
                                    ElseIf (imonPadSelCheck = 9) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                        cboIMONFunction.SelectedIndex = 7
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True
                                    ElseIf (imonPadSelCheck = 11) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                        ' Code 11, Loop A Iout Event Counter at index 8, appears
                                        ' only in the Torritix list.
                                        cboIMONFunction.SelectedIndex = 8
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True
                                    ElseIf (imonPadSelCheck = 12) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                        cboIMONFunction.SelectedIndex = 9
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True
                                    ElseIf (imonPadSelCheck = 13) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                        cboIMONFunction.SelectedIndex = 10
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True
                                    ElseIf (imonPadSelCheck = 0) And (mdacEnCheck = 1) And (cboMdacImonSelCheck = 1) Then
                                        ' Loop A Iout is the last entry here, at index 11.
                                        cboIMONFunction.SelectedIndex = 11
                                        cboIMONPolarity.Enabled = False
                                        cboIMONDrive.Enabled = False
                                    Else
                                        ' Codes 3, 7 and 10, anything above 13, and mixed MDAC
                                        ' settings end here.
                                        cboIMONFunction.SelectedIndex = -1
                                        cboIMONPolarity.Enabled = False
                                        cboIMONDrive.Enabled = False
                                        cboIMONFunction.Text = ""
                                        SetError(controlItem, "Select a valid item")
                                    End If
                                Else
                                    ' The generic list is used for every customer other than
                                    ' NORRANO, unless it is Torritix with PMB_TORRITIX_EN at 1.
                                    cboIMONFunction.Items.Add("Disabled")
                                    cboIMONFunction.Items.Add("Fault1")
                                    cboIMONFunction.Items.Add("Fault2")
                                    cboIMONFunction.Items.Add("PICAL")
                                    cboIMONFunction.Items.Add("BVR_EN")
                                    cboIMONFunction.Items.Add("Loop A Fast OCP (PCC)")
                                    cboIMONFunction.Items.Add("Loop B Fast OCP (PCC)")
                                    cboIMONFunction.Items.Add("Loop A or B Fast OCP (PCC)")
                                    cboIMONFunction.Items.Add("Loop A Iout")

                                    ' In the generic IMON list, codes 3, 4, 5 and 11 have no entry
                                    ' and are shown as invalid.
                                    If (imonPadSelCheck = 0) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                        cboIMONFunction.SelectedIndex = 0
                                        cboIMONPolarity.Enabled = False
                                        cboIMONDrive.Enabled = False
                                    ElseIf (imonPadSelCheck = 1) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                        cboIMONFunction.SelectedIndex = 1
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True
                                    ElseIf (imonPadSelCheck = 2) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                        cboIMONFunction.SelectedIndex = 2
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True
                                    ElseIf (imonPadSelCheck = 6) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                        ' IMON_PAD_SEL = 6 selects PICAL at index 3. That is one
                                        ' lower than in the NORRANO list, because Loop A DVID
                                        ' Rise/Fall is absent.
                                        cboIMONFunction.SelectedIndex = 3
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True
                                    ElseIf (imonPadSelCheck = 8) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                        cboIMONFunction.SelectedIndex = 4
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True
                                    ElseIf (imonPadSelCheck = 9) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                        cboIMONFunction.SelectedIndex = 5
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True
                                    ElseIf (imonPadSelCheck = 12) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                        cboIMONFunction.SelectedIndex = 6
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True
                                    ElseIf (imonPadSelCheck = 13) And (mdacEnCheck = 0) And (cboMdacImonSelCheck = 0) Then
                                        cboIMONFunction.SelectedIndex = 7
                                        cboIMONPolarity.Enabled = True
                                        cboIMONDrive.Enabled = True
                                    ElseIf (imonPadSelCheck = 0) And (mdacEnCheck = 1) And (cboMdacImonSelCheck = 1) Then
                                        cboIMONFunction.SelectedIndex = 8
                                        cboIMONPolarity.Enabled = False
                                        cboIMONDrive.Enabled = False
                                    Else
                                        ' Codes 7 and 10 and anything above 13 also end here,
                                        ' besides the codes named above.
                                        cboIMONFunction.SelectedIndex = -1
                                        cboIMONPolarity.Enabled = False
                                        cboIMONDrive.Enabled = False
                                        cboIMONFunction.Text = ""
                                        SetError(controlItem, "Select a valid item")
                                    End If
                                End If
                            End If
                        Case cboPinAlertFunction.Name
                            ' PIN_ALERT_PAD_SEL codes are not contiguous: 0, 2, 3, 5, 6, 8, 9 and
                            ' 10 map to indexes 0 to 7. Codes 1, 4 and 7 are invalid.
                            Dim pinAlertFunction As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PIN_ALERT_PAD_SEL)
                            ' The register read comes before Clear, so a failed read keeps the
                            ' previous items and selection.
                            cboPinAlertFunction.Items.Clear()
                            cboPinAlertFunction.Items.Add("Unused")
                            cboPinAlertFunction.Items.Add("LPM#")
                            cboPinAlertFunction.Items.Add("BVR_RDY")
                            cboPinAlertFunction.Items.Add("PIN_ALERT#")
                            cboPinAlertFunction.Items.Add("Loop A Fast OC Warning (PCC)")
                            cboPinAlertFunction.Items.Add("PCRIT#")
                            cboPinAlertFunction.Items.Add("Loop B Fast OC Warning (PCC)")
                            cboPinAlertFunction.Items.Add("Loop A or B Fast OC Warning (PCC)")

                            Select Case pinAlertFunction
                                Case 0
                                    ' Unused, at code 0, keeps polarity and drive off.
                                    cboPinAlertFunction.SelectedIndex = 0
                                    cboPinAlertPolarity.Enabled = False
                                    cboPinAlertDrive.Enabled = False
                                Case 2
                                    ' PIN_ALERT_PAD_SEL = 2 selects LPM#, the one item that
                                    ' enables grpLPMOutputSelection after this mapping.
                                    cboPinAlertFunction.SelectedIndex = 1
                                    cboPinAlertPolarity.Enabled = True
                                    cboPinAlertDrive.Enabled = True
                                Case 3
                                    cboPinAlertFunction.SelectedIndex = 2
                                    cboPinAlertPolarity.Enabled = True
                                    cboPinAlertDrive.Enabled = True
                                ' Polarity and drive stay disabled for Unused, PIN_ALERT# and
                                ' PCRIT#. They are enabled for every other valid code.
                                Case 5
                                    cboPinAlertFunction.SelectedIndex = 3
                                    cboPinAlertPolarity.Enabled = False
                                    cboPinAlertDrive.Enabled = False
                                Case 6
                                    cboPinAlertFunction.SelectedIndex = 4
                                    cboPinAlertPolarity.Enabled = True
                                    cboPinAlertDrive.Enabled = True
                                Case 8
                                    cboPinAlertFunction.SelectedIndex = 5
                                    cboPinAlertPolarity.Enabled = False
                                    cboPinAlertDrive.Enabled = False
                                Case 9
                                    cboPinAlertFunction.SelectedIndex = 6
                                    cboPinAlertPolarity.Enabled = True
                                    cboPinAlertDrive.Enabled = True
                                Case 10
                                    ' Code 10 is the highest mapped code; 11 and above end in Case
                                    ' Else.
                                    cboPinAlertFunction.SelectedIndex = 7
                                    cboPinAlertPolarity.Enabled = True
                                    cboPinAlertDrive.Enabled = True
                                Case Else
                                    cboPinAlertFunction.SelectedIndex = -1
                                    cboPinAlertPolarity.Enabled = False
                                    cboPinAlertDrive.Enabled = False
                                    cboPinAlertFunction.Text = ""
                                    SetError(controlItem, "Select a valid item")
                            End Select

                            ' This runs after the mapping so the LPM output group follows the item
                            ' just selected. The group is enabled only when that item's text is
                            ' exactly LPM#.
                            If cboPinAlertFunction.SelectedIndex >= 0 Then
                                ' SelectedItem is one of the strings added above, so ToString
                                ' gives the item text. For example, code 2 gives LPM# and enables
                                ' the group, while code 5 gives PIN_ALERT# and disables it.
                                If cboPinAlertFunction.SelectedItem.ToString = "LPM#" Then
                                    grpLPMOutputSelection.Enabled = True
                                Else
                                    grpLPMOutputSelection.Enabled = False
                                End If
                            Else
                                ' With no item selected, grpLPMOutputSelection keeps its previous
                                ' state and the combo is flagged again with the same message.
                                SetError(cboPinAlertFunction, "Select a valid item")
                            End If

                        ' SMB_ALERT_PAD_SEL is read inline by the Select Case, so it is fetched
                        ' once for this combo.
                        Case cboSmbAlertFunction.Name
                            ' This combo's items are not rebuilt here, so codes 0 to 2 index
                            ' whatever list it already holds. Only code 2 enables polarity and
                            ' drive.
                            Select Case GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SMB_ALERT_PAD_SEL)
                                Case 0
                                    ' Codes 0 and 1 both leave polarity and drive disabled.
                                    cboSmbAlertFunction.SelectedIndex = 0
                                    cboSmbAlertPolarity.Enabled = False
                                    cboSmbAlertDrive.Enabled = False

                                Case 1
                                    cboSmbAlertFunction.SelectedIndex = 1
                                    cboSmbAlertPolarity.Enabled = False
                                    cboSmbAlertDrive.Enabled = False
                                Case 2
                                    ' Code 2 is the only SMB_ALERT code that enables the partner
                                    ' combos, whereas PIN_ALERT enables them for most of its
                                    ' mapped codes.
                                    cboSmbAlertFunction.SelectedIndex = 2
                                    cboSmbAlertPolarity.Enabled = True
                                    cboSmbAlertDrive.Enabled = True
                                Case Else
                                    ' Code 3 and above, or a negative value, clear the selection
                                    ' and flag the combo.
                                    cboSmbAlertFunction.SelectedIndex = -1
                                    cboSmbAlertPolarity.Enabled = False
                                    cboSmbAlertDrive.Enabled = False
                                    cboSmbAlertFunction.Text = ""
                                    SetError(controlItem, "Select a valid item")
                            End Select
                            ' Both the PIN_ALERT and SMB_ALERT refreshes set
                            ' grpLPMOutputSelection, so whichever combo is refreshed later decides
                            ' its final state.
                            If cboSmbAlertFunction.SelectedIndex >= 0 Then
                                ' The LPM# test uses the text of the item selected in this combo's
                                ' existing list, since the list is not rebuilt here.
                                If cboSmbAlertFunction.SelectedItem.ToString = "LPM#" Then
                                    grpLPMOutputSelection.Enabled = True
                                Else
                                    grpLPMOutputSelection.Enabled = False
                                End If
                            Else
                                ' With no selection, the group's Enabled state stays as the other
                                ' alert combo or a previous refresh left it.
                                SetError(cboSmbAlertFunction, "Select a valid item")
                            End If
                        ' Loop A uses the register that ControlDictionary gives for this combo's
                        ' name. Unlike Loop B, it has no part-number list and its items are not
                        ' rebuilt.
                        Case cboVrEnSelectionLoopA.Name
                            Dim current_reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim combo_filter As ComboBox = DirectCast(controlItem, ComboBox)
                            ' This inner Try also covers the register read, so a failed read is
                            ' reported as Select a valid item rather than with the exception text.
                            Try
                                ' The raw register value is used directly as the list index. A
                                ' value at or above the item count makes the assignment throw. The
                                ' local Catch turns that into a cleared, flagged selection, so the
                                ' rest of this control's refresh continues.
                                combo_filter.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, current_reg)
                            Catch ex As Exception
                                ' A raw value of -1 is accepted by SelectedIndex and clears the
                                ' selection without this flag. A value below -1, or at or above
                                ' the item count, throws and reaches this Catch.
                                combo_filter.SelectedIndex = -1
                                combo_filter.Text = ""
                                SetError(combo_filter, "Select a valid item")
                            End Try

                        Case cboVrEnSelectionLoopB.Name
                            ' All seven registers are read before the list is cleared, so a failed
                            ' read keeps the previous Loop B items and selection.
                            Dim loopBEnSel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VR_EN_SEL)
                            Dim bvrReadySel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.GP0_PAD_SEL)
                            Dim bvrEnSel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.GP1_PAD_SEL)
                            Dim fault2Sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT2_PAD_SEL)
                            Dim fault1Sel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT1_PAD_SEL)
                            Dim imonSel As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL)
                            ' MDAC_EN is needed because the IMON pad counts as the enable source
                            ' only with MDAC_EN at 0. This matches the IMON lists, where code 8
                            ' with both MDAC registers at 0 is BVR_EN.
                            Dim mdacEn As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN)

                            ' Clearing the items also drops the previous selection, so every
                            ' branch that follows assigns SelectedIndex explicitly.
                            cboVrEnSelectionLoopB.Items.Clear()
                            ' The Loop B list depends on the part number. XDPE12286B and C offer
                            ' all five pads. XDPE12250B and C offer BVRRDY, BVREN and IMON. Every
                            ' other part offers BVRRDY, FAULT1 and IMON. Because the lists differ,
                            ' the same pad lands at a different index in each list.
                            If (GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12286B") Or (GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12286C") Then
                                ' Six entries: AVR_EN, then the five multipurpose pads in the
                                ' order their registers are tested.
                                cboVrEnSelectionLoopB.Items.Add("AVR_EN")
                                cboVrEnSelectionLoopB.Items.Add("MP_BVRRDY")
                                cboVrEnSelectionLoopB.Items.Add("MP_BVREN")
                                cboVrEnSelectionLoopB.Items.Add("MP_FAULT2")
                                cboVrEnSelectionLoopB.Items.Add("MP_FAULT1")
                                cboVrEnSelectionLoopB.Items.Add("MP_IMON")
                                ' LP1_VR_EN_SEL 0 is AVR_EN at index 0. Any value other than 0 or
                                ' 2 is shown as invalid.
                                If loopBEnSel = 0 Then
                                    ' LP1_VR_EN_SEL = 0 selects AVR_EN whatever the pad registers
                                    ' hold.
                                    cboVrEnSelectionLoopB.SelectedIndex = 0
                                ElseIf loopBEnSel = 2 Then
                                    ' With LP1_VR_EN_SEL at 2, the enable comes from a
                                    ' multipurpose pad. The pad is found by checking which one is
                                    ' set to its BVR_EN code: code 1 for GP0, GP1, FAULT2 and
                                    ' FAULT1, and code 8 for IMON, which counts only with MDAC_EN
                                    ' at 0. If several pads carry that code, the first match in
                                    ' this order wins.
                                    If bvrReadySel = 1 Then
                                        ' For example, with LP1_VR_EN_SEL = 2, GP0_PAD_SEL = 1 and
                                        ' GP1_PAD_SEL = 1, GP0 is tested first, so MP_BVRRDY at
                                        ' index 1 is shown.
                                        cboVrEnSelectionLoopB.SelectedIndex = 1
                                    ElseIf bvrEnSel = 1 Then
                                        cboVrEnSelectionLoopB.SelectedIndex = 2
                                    ElseIf fault2Sel = 1 Then
                                        cboVrEnSelectionLoopB.SelectedIndex = 3
                                    ElseIf fault1Sel = 1 Then
                                        cboVrEnSelectionLoopB.SelectedIndex = 4
                                    ElseIf (imonSel = 8) And (mdacEn = 0) Then
                                        ' IMON_PAD_SEL = 8 with MDAC_EN = 1 does not match, so the
                                        ' enable is shown as unmatched when no other pad holds
                                        ' code 1.
                                        cboVrEnSelectionLoopB.SelectedIndex = 5
                                    Else
                                        cboVrEnSelectionLoopB.SelectedIndex = -1
                                        cboVrEnSelectionLoopB.Text = ""
                                        SetError(cboVrEnSelectionLoopB, "Select a valid item")
                                    End If

                                Else
                                    ' LP1_VR_EN_SEL values 1, and 3 and above, are shown as
                                    ' unmatched for every part number.
                                    cboVrEnSelectionLoopB.SelectedIndex = -1
                                    cboVrEnSelectionLoopB.Text = ""
                                    SetError(cboVrEnSelectionLoopB, "Select a valid item")
                                End If
                            ElseIf (GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12250B") Or (GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12250C") Then
                                ' These parts have four entries: FAULT1 and FAULT2 are absent, so
                                ' MP_IMON sits at index 3 instead of 5.
                                cboVrEnSelectionLoopB.Items.Add("AVR_EN")
                                cboVrEnSelectionLoopB.Items.Add("MP_BVRRDY")
                                cboVrEnSelectionLoopB.Items.Add("MP_BVREN")
                                cboVrEnSelectionLoopB.Items.Add("MP_IMON")
                                If loopBEnSel = 0 Then
                                    cboVrEnSelectionLoopB.SelectedIndex = 0
                                ElseIf loopBEnSel = 2 Then
                                    If bvrReadySel = 1 Then
                                        cboVrEnSelectionLoopB.SelectedIndex = 1
                                    ElseIf bvrEnSel = 1 Then
                                        cboVrEnSelectionLoopB.SelectedIndex = 2
                                    ElseIf (imonSel = 8) And (mdacEn = 0) Then
                                        ' Suppose LP1_VR_EN_SEL = 2 and FAULT1_PAD_SEL = 1, with
                                        ' no other pad at its enable code. That selects MP_FAULT1
                                        ' at index 4 on XDPE12286B. It is unmatched on XDPE12250B,
                                        ' where FAULT1 is not tested, and selects MP_FAULT1 at
                                        ' index 2 on other parts.
                                        cboVrEnSelectionLoopB.SelectedIndex = 3
                                    Else
                                        cboVrEnSelectionLoopB.SelectedIndex = -1
                                        cboVrEnSelectionLoopB.Text = ""
                                        SetError(cboVrEnSelectionLoopB, "Select a valid item")
                                    End If

                                Else
                                    cboVrEnSelectionLoopB.SelectedIndex = -1
                                    cboVrEnSelectionLoopB.Text = ""
                                    SetError(cboVrEnSelectionLoopB, "Select a valid item")
                                End If
                            Else
                                ' For other parts there is no BVREN or FAULT2 entry, so a pad
                                ' match on GP1 or FAULT2 is not checked and falls through to
                                ' invalid.
                                cboVrEnSelectionLoopB.Items.Add("AVR_EN")
                                ' For other parts the order is AVR_EN, MP_BVRRDY, MP_FAULT1,
                                ' MP_IMON, so MP_FAULT1 takes index 2.
                                cboVrEnSelectionLoopB.Items.Add("MP_BVRRDY")
                                cboVrEnSelectionLoopB.Items.Add("MP_FAULT1")
                                cboVrEnSelectionLoopB.Items.Add("MP_IMON")
                                If loopBEnSel = 0 Then
                                    cboVrEnSelectionLoopB.SelectedIndex = 0
                                ElseIf loopBEnSel = 2 Then
                                    If bvrReadySel = 1 Then
                                        cboVrEnSelectionLoopB.SelectedIndex = 1
                                    ElseIf fault1Sel = 1 Then
                                        ' FAULT1_PAD_SEL is tested after GP0 and before IMON, the
                                        ' same relative order as in the six-entry list.
                                        cboVrEnSelectionLoopB.SelectedIndex = 2
                                    ElseIf (imonSel = 8) And (mdacEn = 0) Then
                                        cboVrEnSelectionLoopB.SelectedIndex = 3
                                    Else
                                        cboVrEnSelectionLoopB.SelectedIndex = -1
                                        cboVrEnSelectionLoopB.Text = ""
                                        SetError(cboVrEnSelectionLoopB, "Select a valid item")
                                    End If

                                Else
                                    cboVrEnSelectionLoopB.SelectedIndex = -1
                                    cboVrEnSelectionLoopB.Text = ""
                                    SetError(cboVrEnSelectionLoopB, "Select a valid item")
                                End If
                            End If

                        ' Every other combo is bound through ControlDictionary. The lookup sits
                        ' before the inner Try, so a missing entry ends in the outer Catch with
                        ' the exception text.
                        Case Else
                            Dim current_reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim combo_filter As ComboBox = DirectCast(controlItem, ComboBox)
                            Try
                                ' Every combo not named above is assumed to list its items in
                                ' register-code order starting at 0. An out-of-range code throws
                                ' and is caught here, giving an empty, flagged selection.
                                combo_filter.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, current_reg)

                            Catch ex As Exception
                                ' This is the same recovery as for the Loop A combo: a failed
                                ' read, or a raw value outside -1 to Items.Count - 1, leaves the
                                ' combo empty and flagged.
                                combo_filter.SelectedIndex = -1
                                combo_filter.Text = ""
                                SetError(combo_filter, "Select a valid item")
                            End Try
                    End Select

                ' Rows are set one at a time with SetSelected. Keeping several mask bits selected
                ' at once needs a multi-select SelectionMode, and with SelectionMode None the call
                ' throws.
                Case GetType(ListBox)
                    Select Case controlItem.Name
                        Case lstFault1SignalMapping.Name
                            ' The Fault1 mask spans 36 bits split over three registers, read here
                            ' low, middle and high.
                            Dim faultMask1 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT1_MASK_15_0)
                            ' FAULT1_MASK_29_16 holds bits 16 to 29, fourteen bits, which is why
                            ' it is padded to 14 characters when the string is built.
                            Dim faultMask2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT1_MASK_29_16)
                            ' FAULT1_MASK_35_30 holds the top six bits, 30 to 35.
                            Dim faultMask3 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT1_MASK_35_30)
                            ' This builds one 36-character bit string from three registers, most
                            ' significant first: 6 + 14 + 16 = 36. The index arithmetic below
                            ' holds only if the three pieces are exactly 6, 14 and 16 characters
                            ' long.
                            Dim faultMaskStr As String = Int2Bin(faultMask3, 6) & Int2Bin(faultMask2, 14) & Int2Bin(faultMask1, 16)
                            ' The loop runs from bit 0 to bit 35. If SetSelected throws for a row
                            ' index, the lower bits are already applied, the higher ones keep
                            ' their old state, and the ListBox is flagged through the Catch.
                            For i As Integer = 0 To 35
                                ' Only mask bits that have a row in ListboxIndexDict are shown.
                                ' Bits without a row leave the list untouched.
                                If ListboxIndexDict.ContainsKey(i) Then
                                    ' Character 35 - i holds bit i. For example, bit 0 is
                                    ' character 35, the last one from FAULT1_MASK_15_0. Bit 16 is
                                    ' character 19, the last one from FAULT1_MASK_29_16. Bit 35 is
                                    ' character 0.
                                    If faultMaskStr.Substring(35 - i, 1) = "1" Then
                                        ' ListboxIndexDict maps a mask bit number to a row index,
                                        ' so the row order in the list does not have to follow the
                                        ' bit order.
                                        lstFault1SignalMapping.SetSelected(ListboxIndexDict(i), True)
                                    Else
                                        ' A 0 bit actively clears its row, so selections left from
                                        ' a previous device or refresh do not persist.
                                        lstFault1SignalMapping.SetSelected(ListboxIndexDict(i), False)
                                    End If
                                End If
                            Next
                        ' Same 36-bit layout and bit-to-row mapping as the Fault1 mask, taken from
                        ' the FAULT2 registers.
                        Case lstFault2SignalMapping.Name
                            Dim faultMask1 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT2_MASK_15_0)
                            Dim faultMask2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT2_MASK_29_16)
                            Dim faultMask3 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT2_MASK_35_30)
                            ' For example, if FAULT2_MASK_15_0 is 1 and the other two registers
                            ' are 0, only the last character is 1. Bit 0's row is then selected
                            ' and every other mapped row is cleared.
                            Dim faultMaskStr As String = Int2Bin(faultMask3, 6) & Int2Bin(faultMask2, 14) & Int2Bin(faultMask1, 16)
                            For i As Integer = 0 To 35
                                If ListboxIndexDict.ContainsKey(i) Then
                                    If faultMaskStr.Substring(35 - i, 1) = "1" Then
                                        lstFault2SignalMapping.SetSelected(ListboxIndexDict(i), True)
                                    Else
                                        lstFault2SignalMapping.SetSelected(ListboxIndexDict(i), False)
                                    End If
                                End If
                            Next
                    End Select

                ' These text boxes are filled from pad-select registers, not from a register of
                ' their own, so they need no ControlDictionary entry. A text box with any other
                ' name is left unchanged.
                Case GetType(TextBox)
                    Select Case controlItem.Name
                        Case txtFault1OutputPin.Name
                            ' The box is rebuilt from empty on each refresh. The last line has no
                            ' trailing newline, and the box stays empty when no pad carries
                            ' Fault1.
                            txtFault1OutputPin.Text = ""
                            ' This lists every pad currently set to Fault1: GP1 code 2, FAULT1
                            ' code 2 and IMON code 1, which match the Fault1 entries in those
                            ' pads' lists above.
                            Dim faultOutput1 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.GP1_PAD_SEL)
                            Dim faultOutput2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT1_PAD_SEL)
                            Dim faultOutput3 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL)
                            'BVR_EN output pin
                            If faultOutput1 = 2 Then
                                ' AppendText adds to the end of the text just cleared, so entries
                                ' appear in the order GP1, FAULT1, IMON.
                                txtFault1OutputPin.AppendText("MP_BVREN" & vbNewLine)
                            End If
                            'FAULT1# output pin
                            If faultOutput2 = 2 Then
                                ' For example, GP1_PAD_SEL = 2 and FAULT1_PAD_SEL = 2 give two
                                ' lines, MP_BVREN and MP_FAULT1, each followed by a newline.
                                txtFault1OutputPin.AppendText("MP_FAULT1" & vbNewLine)
                            End If
                            If faultOutput3 = 1 Then
                                ' Only this entry has no vbNewLine. When IMON does not carry
                                ' Fault1, the text ends with the newline of the previous entry.
                                txtFault1OutputPin.AppendText("MP_Imon")
                            End If
                        Case txtFault2OutputPin.Name
                            ' This is the same rebuild as the Fault1 box, reading GP0, FAULT2 and
                            ' IMON and testing their Fault2 codes.
                            txtFault2OutputPin.Text = ""
                            ' This lists every pad set to Fault2. FAULT2 code 3 and IMON code 2
                            ' match the Fault2 entries in those pads' lists above.
                            Dim faultOutput1 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.GP0_PAD_SEL)
                            Dim faultOutput2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT2_PAD_SEL)
                            Dim faultOutput3 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL)
                            'BVR_RDY output pin
                            If faultOutput1 = 3 Then
                                ' GP0_PAD_SEL = 3 is listed as MP_BVRRDY.
                                txtFault2OutputPin.AppendText("MP_BVRRDY" & vbNewLine)
                            End If
                            'FAULT2# output pin
                            If faultOutput2 = 3 Then
                                txtFault2OutputPin.AppendText("MP_FAULT2" & vbNewLine)
                            End If
                            If faultOutput3 = 2 Then
                                ' IMON_PAD_SEL = 2 adds MP_Imon; as in the Fault1 box, only this
                                ' entry has no trailing newline.
                                txtFault2OutputPin.AppendText("MP_Imon")
                            End If
                    End Select
            End Select
        Catch ex As Exception
            ' The exception message becomes the error text on the control this call was
            ' refreshing. Changes made before the throw, such as cleared items or new limits, are
            ' not undone.
            SetError(controlItem, ex.Message)
        End Try
        ' This runs at the end of every call, including each recursive one and after any exception
        ' caught above.
        btnWrite.Text = "Write to device"
    End Sub
End Class
