' Copies the settings shown on this form into the register values of the device picked by
' SelectedGroupIndex and SelectedDeviceIndex. UpdateRegisters walks a control tree, going down
' through tab pages and group boxes. Each checkbox, numeric box, combo box or list box it reaches
' is turned into one or more register codes, which it passes to
' UsbCommandModule.UpdateRegisterValue. The register is then appended to the caller's commandList,
' so after the walk the list names, in visit order and sometimes more than once, the registers
' that were set. Most controls find their register in ControlDictionary by control name. Named
' special cases combine loop bits, translate list indices by board customer and part number, or
' spread one selection over several registers. Because some registers are set by more than one
' control, the order of the walk decides their final value.
Partial Public Class SierraBMultiFunction
    Inherits Form

#Region " Button Functions "

    ''' <summary>
    ''' Recursive worker: call it with a root control and a list to fill. ByRef on the List only
    ''' lets this method replace the caller's reference, and it never does, so every Add lands in
    ''' the caller's list. The outer Select compares exact runtime types. A control derived from
    ''' CheckBox or ComboBox matches no case, and neither do Panel, TabPage, Label or Button. Such
    ''' controls are skipped along with all their children, since only TabControl and GroupBox are
    ''' descended into.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))

        Dim registerControl As RegisterClass
        ' lpm_loop, f1_mask_lp and f2_mask_lp hold the current contents of three two-bit
        ' registers. They are fetched only when a CheckBox is visited. The masks below treat bit 0
        ' as loop A and bit 1 as loop B.
        Dim lpm_loop As Integer
        Dim f1_mask_lp As Integer
        Dim f2_mask_lp As Integer
        Dim torritixId As Integer
        Dim briveriaMode As Integer

        ' torritixId and briveriaMode are read again on every call, containers included. The Torritix and BRIVERIA
        ' branches below follow whatever GetRegisterValue returns when each control is visited.
        torritixId = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PMB_TORRITIX_EN)

        ' briveriaMode is read only by the fault 2 combo, while torritixId is read only by the
        ' fault 1 and current-monitor combos. Every other branch ignores both values even though
        ' they are fetched on each call.
        briveriaMode = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.BRIVERIA_MODE)

        ' Select Case on Type objects uses Type equality, not a TypeOf test. A subclass of
        ' GroupBox or ComboBox therefore reaches none of these cases and is silently ignored.
        Select Case controlItem.GetType
            Case GetType(TabControl)

                Dim tabControl As TabControl = CType(controlItem, TabControl)

                ' Every page is walked, hidden or not, in TabPages order, followed by that page's
                ' Controls in collection order. That order decides which write wins when two
                ' controls set the same register, such as IMON_PAD_SEL, which is set by both the
                ' current-monitor combo and the loop B enable combo.
                For Each subTab As TabPage In tabControl.TabPages
                    For Each subControl As Control In subTab.Controls
                        UpdateRegisters(subControl, commandList)
                    Next
                Next

            Case GetType(GroupBox)

                Dim groupBox As GroupBox = CType(controlItem, GroupBox)

                ' Nested group boxes recurse again through this same case. A Panel inside a group
                ' box is not a matched type, so the walk stops there.
                For Each subControlGroupBox As Control In groupBox.Controls
                    UpdateRegisters(subControlGroupBox, commandList)
                Next

            Case GetType(CheckBox)

                ' All three loop registers are fetched on every checkbox visit, including
                ' checkboxes handled by Case Else, which never use them. Each A or B update
                ' therefore starts from what GetRegisterValue returns at that moment, not from a
                ' value captured at the start of the walk.
                lpm_loop = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.[SierraB].PS4_OUT_LOOP_EN)
                f1_mask_lp = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.[SierraB].FAULT1_MASK_LP)
                f2_mask_lp = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.[SierraB].FAULT2_MASK_LP)

                Select Case controlItem.Name

                    Case chkLPMLoopA.Name

                        ' Both loop checkboxes map to PS4_OUT_LOOP_EN, so once both have been
                        ' visited, commandList holds that register twice. The fault mask pairs
                        ' below behave the same way.
                        registerControl = SierraBRegisterModule.SierraB.PS4_OUT_LOOP_EN
                        commandList.Add(registerControl)
                        ' Loop A owns bit 0. When checked, Or 1 sets that bit and leaves the rest.
                        ' When unchecked, And 2 keeps only bit 1, which also clears any bit above
                        ' bit 1. Example: lpm_loop = 3 gives 3 when checked and 2 when unchecked.
                        ' lpm_loop = 6 (bits 1 and 2) gives 7 when checked but 2 when unchecked.
                        If chkLPMLoopA.Checked Then
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, lpm_loop Or &H1)
                        Else
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, lpm_loop And &H2)
                        End If

                    Case chkLPMLoopB.Name

                        registerControl = SierraBRegisterModule.SierraB.PS4_OUT_LOOP_EN
                        commandList.Add(registerControl)
                        ' Loop B owns bit 1 and mirrors loop A: Or 2 when checked, And 1 when
                        ' unchecked, which keeps only bit 0. Example: starting from 3, unchecked
                        ' gives 1. Starting from 1, checked gives 3.
                        If chkLPMLoopB.Checked Then
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, lpm_loop Or &H2)
                        Else
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, lpm_loop And &H1)
                        End If

                    Case chkFault1LoopASelected.Name

                        ' The fault 1 mask pair repeats the loop pattern on FAULT1_MASK_LP. Loop A
                        ' edits bit 0 with Or 1 or And 2, and loop B edits bit 1 with Or 2 or And
                        ' 1. Whichever checkbox is visited second works from the value fetched at
                        ' the start of its own visit.
                        registerControl = SierraBRegisterModule.SierraB.FAULT1_MASK_LP
                        commandList.Add(registerControl)
                        If chkFault1LoopASelected.Checked Then
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, f1_mask_lp Or &H1)
                        Else
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, f1_mask_lp And &H2)
                        End If

                    Case chkFault1LoopBSelected.Name

                        registerControl = SierraBRegisterModule.SierraB.FAULT1_MASK_LP
                        commandList.Add(registerControl)
                        If chkFault1LoopBSelected.Checked Then
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, f1_mask_lp Or &H2)
                        Else
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, f1_mask_lp And &H1)
                        End If

                    Case chkFault2LoopASelected.Name

                        ' The fault 2 pair uses the same bit layout on FAULT2_MASK_LP, taking its
                        ' starting value from f2_mask_lp.
                        registerControl = SierraBRegisterModule.SierraB.FAULT2_MASK_LP
                        commandList.Add(registerControl)
                        If chkFault2LoopASelected.Checked Then
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, f2_mask_lp Or &H1)
                        Else
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, f2_mask_lp And &H2)
                        End If

                    Case chkFault2LoopBSelected.Name

                        registerControl = SierraBRegisterModule.SierraB.FAULT2_MASK_LP
                        commandList.Add(registerControl)
                        If chkFault2LoopBSelected.Checked Then
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, f2_mask_lp Or &H2)
                        Else
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, f2_mask_lp And &H1)
                        End If

                    Case Else

                        ' Every other checkbox writes one value, Bln2Int of its Checked state, to
                        ' the register that ControlDictionary holds under the control's Name.
                        ' Renaming a checkbox in the designer therefore changes which entry is
                        ' looked up.
                        registerControl = ControlDictionary(controlItem.Name)
                        commandList.Add(registerControl)
                        Dim cb As CheckBox = CType(controlItem, CheckBox)
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, Bln2Int(cb.Checked))

                End Select

            Case GetType(NumericUpDown)

                Dim numericUpDown As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                ' The inner Select has only Case Else, so every NumericUpDown takes the same
                ' offset and delta scaling. A named case added above Case Else would take priority
                ' for that one control.
                Select Case controlItem.Name
                    Case Else

                        registerControl = ControlDictionary(controlItem.Name)
                        commandList.Add(registerControl)

                        ' Converts the displayed value to a raw code as (Value - Offset) / Delta,
                        ' then CInt, which rounds to the nearest integer with ties going to the
                        ' even one. Example: Value 1.25, Offset 0, Delta 0.5 gives 2.5, which
                        ' becomes 2, while Value 1.75 gives 3.5, which becomes 4. Convert.ToSingle
                        ' narrows the Decimal first. A quotient outside the Integer range makes
                        ' CInt throw OverflowException.
                        Dim data As Integer = CInt(((Convert.ToSingle(numericUpDown.Value) - registerControl.Offset) / registerControl.Delta))
                        ' Negative codes are passed through Int2UInt with the register's Length
                        ' before the write. Zero and positive codes are written unchanged.
                        If (data < 0) Then
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, Int2UInt(data, registerControl.Length))
                        Else
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, data)
                        End If
                End Select

            ' Combos needing a translated or multi-register write are matched here by Name. Any
            ' other combo falls to the final Case Else, which writes SelectedIndex as it is.
            Case GetType(ComboBox)

                Select Case controlItem.Name

                    Case cboBvrReadyFunction.Name

                        registerControl = ControlDictionary(controlItem.Name)
                        Dim comboBox1 As ComboBox = CType(controlItem, ComboBox)

                        Dim bvrReadyFunc As Integer = 0

                        ' Indices 0..3 write the same number and index 4 writes 5. This Select has
                        ' no Case Else, so any other index, including -1 when nothing is selected,
                        ' leaves bvrReadyFunc at its starting 0. No part-number or customer test
                        ' applies to this combo.
                        Select Case comboBox1.SelectedIndex
                            Case 0
                                bvrReadyFunc = 0
                            Case 1
                                bvrReadyFunc = 1
                            Case 2
                                bvrReadyFunc = 2
                            Case 3
                                bvrReadyFunc = 3
                            Case 4
                                bvrReadyFunc = 5
                        End Select

                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, bvrReadyFunc)

                        commandList.Add(registerControl)

                    ' The option list depends on the board customer. NORRANO: index 0..4 write
                    ' the same number, 5 writes 6, and any other index writes 0. BRIVERIA: 0..3 write
                    ' the same number, 4 writes 6, 5 writes 7, and any other index writes 0. Every
                    ' other customer: 0..3 write the same number and anything else, -1 included,
                    ' writes 6.
                    Case cboBvrEnFunction.Name

                        registerControl = ControlDictionary(controlItem.Name)
                        Dim comboBox1 As ComboBox = CType(controlItem, ComboBox)

                        ' The starting 0 is what unlisted indices fall back to in the two
                        ' customer-specific tables, because neither of those Selects has a Case
                        ' Else.
                        Dim bvrEnFunc As Integer = 0
                        If GlobalVariables.Board.Customer = "NORRANO" Then
                            Select Case comboBox1.SelectedIndex
                                Case 0
                                    bvrEnFunc = 0
                                Case 1
                                    bvrEnFunc = 1
                                Case 2
                                    bvrEnFunc = 2
                                Case 3
                                    bvrEnFunc = 3
                                Case 4
                                    bvrEnFunc = 4
                                Case 5
                                    bvrEnFunc = 6
                            End Select
                        ElseIf GlobalVariables.Board.Customer = "BRIVERIA" Then
                            Select Case comboBox1.SelectedIndex
                                Case 0
                                    bvrEnFunc = 0
                                Case 1
                                    bvrEnFunc = 1
                                Case 2
                                    bvrEnFunc = 2
                                Case 3
                                    bvrEnFunc = 3
                                Case 4
                                    bvrEnFunc = 6
                                Case 5
                                    bvrEnFunc = 7
                            End Select
                        Else
                            Select Case comboBox1.SelectedIndex
                                Case 0
                                    bvrEnFunc = 0
                                Case 1
                                    bvrEnFunc = 1
                                Case 2
                                    bvrEnFunc = 2
                                Case 3
                                    bvrEnFunc = 3
                                Case Else
                                    bvrEnFunc = 6
                            End Select
                        End If

                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, bvrEnFunc)
                        ' This combo queues its register once, after the write. The fault 1 branch
                        ' below queues its register both before and after.
                        commandList.Add(registerControl)

                    Case cboFault1Function.Name

                        registerControl = ControlDictionary(controlItem.Name)
                        ' registerControl is queued here and again after the write below. Every
                        ' visit to this combo therefore adds two identical entries to commandList.
                        commandList.Add(registerControl)

                        Dim comboBox2 As ComboBox = CType(controlItem, ComboBox)

                        ' f1_func starts at 0, but every table below ends in Case Else, so it is
                        ' always reassigned before it is written. The one branch that does not use
                        ' a table writes SelectedIndex directly.
                        Dim f1_func As Integer = 0

                        ' The table is picked by part number first, then by customer. Index 0..3
                        ' always write the same number, and only higher indices differ. XDPE12283B
                        ' and XDPE12283C have one entry past index 3: NORRANO writes 5, BRIVERIA
                        ' writes 7, and Torritix with torritixId = 1 writes 8. Case Else also catches -1,
                        ' so no selection writes that same code.
                        If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12283B" Or GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12283C" Then
                            If GlobalVariables.Board.Customer = "NORRANO" Then
                                Select Case comboBox2.SelectedIndex
                                    Case 0
                                        f1_func = 0
                                    Case 1
                                        f1_func = 1
                                    Case 2
                                        f1_func = 2
                                    Case 3
                                        f1_func = 3
                                    Case Else
                                        f1_func = 5
                                End Select
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, f1_func)
                            ElseIf GlobalVariables.Board.Customer = "BRIVERIA" Then
                                Select Case comboBox2.SelectedIndex
                                    Case 0
                                        f1_func = 0
                                    Case 1
                                        f1_func = 1
                                    Case 2
                                        f1_func = 2
                                    Case 3
                                        f1_func = 3
                                    Case Else
                                        f1_func = 7
                                End Select
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, f1_func)
                            ElseIf torritixId = 1 And GlobalVariables.Board.Customer = "Torritix" Then
                                Select Case comboBox2.SelectedIndex
                                    Case 0
                                        f1_func = 0
                                    Case 1
                                        f1_func = 1
                                    Case 2
                                        f1_func = 2
                                    Case 3
                                        f1_func = 3
                                    Case Else
                                        f1_func = 8
                                End Select
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, f1_func)
                            Else
                                ' A customer matched by none of the tables above gets the raw
                                ' SelectedIndex. An index above 3 is written as itself, and -1 is
                                ' written when the combo has no selection.
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, comboBox2.SelectedIndex)
                            End If
                        Else
                            ' Other parts have two entries past index 3. NORRANO: 4 writes 5 and
                            ' the rest write 6. BRIVERIA: 4 writes 6 and the rest write 7. torritixId = 1:
                            ' 4 writes 6 and the rest write 8. Anyone else: every index above 3,
                            ' and -1, writes 6.
                            If GlobalVariables.Board.Customer = "NORRANO" Then
                                Select Case comboBox2.SelectedIndex
                                    Case 0
                                        f1_func = 0
                                    Case 1
                                        f1_func = 1
                                    Case 2
                                        f1_func = 2
                                    Case 3
                                        f1_func = 3
                                    Case 4
                                        f1_func = 5
                                    Case Else
                                        f1_func = 6
                                End Select
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, f1_func)
                            ElseIf GlobalVariables.Board.Customer = "BRIVERIA" Then
                                Select Case comboBox2.SelectedIndex
                                    Case 0
                                        f1_func = 0
                                    Case 1
                                        f1_func = 1
                                    Case 2
                                        f1_func = 2
                                    Case 3
                                        f1_func = 3
                                    Case 4
                                        f1_func = 6
                                    Case Else
                                        f1_func = 7
                                End Select
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, f1_func)
                            ElseIf torritixId = 1 Then
                                Select Case comboBox2.SelectedIndex
                                    Case 0
                                        f1_func = 0
                                    Case 1
                                        f1_func = 1
                                    Case 2
                                        f1_func = 2
                                    Case 3
                                        f1_func = 3
                                    Case 4
                                        f1_func = 6
                                    Case Else
                                        f1_func = 8
                                End Select
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, f1_func)
                            Else
                                Select Case comboBox2.SelectedIndex
                                    Case 0
                                        f1_func = 0
                                    Case 1
                                        f1_func = 1
                                    Case 2
                                        f1_func = 2
                                    Case 3
                                        f1_func = 3
                                    Case Else
                                        f1_func = 6
                                End Select
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, f1_func)
                            End If

                        End If
                        commandList.Add(registerControl)

                    Case cboFault2Function.Name

                        registerControl = ControlDictionary(controlItem.Name)
                        Dim comboBox2 As ComboBox = CType(controlItem, ComboBox)

                        Dim f2_func As Integer = cboFault2Function.SelectedIndex
                        ' Only an BRIVERIA board with briveriaMode = 1 gets the longer list: 4 writes 5
                        ' and anything else writes 6. All other boards write 0..3 unchanged and
                        ' anything else as 5, -1 included.
                        If GlobalVariables.Board.Customer = "BRIVERIA" And briveriaMode = 1 Then
                            ' Index 4 writes 5 in this longer list. The shorter list below also
                            ' writes 5 for index 4, through its Case Else, so index 4 always gives
                            ' 5 and the two lists first differ at index 5 (6 against 5).
                            Select Case comboBox2.SelectedIndex
                                Case 0
                                    f2_func = 0
                                Case 1
                                    f2_func = 1
                                Case 2
                                    f2_func = 2
                                Case 3
                                    f2_func = 3
                                Case 4
                                    f2_func = 5
                                Case Else
                                    f2_func = 6
                            End Select
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, f2_func)
                        Else
                            Select Case comboBox2.SelectedIndex
                                Case 0
                                    f2_func = 0
                                Case 1
                                    f2_func = 1
                                Case 2
                                    f2_func = 2
                                Case 3
                                    f2_func = 3
                                Case Else
                                    f2_func = 5
                            End Select
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, f2_func)
                        End If
                        commandList.Add(registerControl)

                    Case cboIMONFunction.Name

                        ' The register mapped to this combo's Name is queued first, but this
                        ' branch never writes it. IMON_PAD_SEL, MDAC_EN and MDAC_IMON_SEL are the
                        ' registers actually set, and they are queued after the Select whichever
                        ' list was used.
                        registerControl = ControlDictionary(controlItem.Name)
                        commandList.Add(registerControl)

                        Dim comboBox2 As ComboBox = CType(controlItem, ComboBox)

                        ' NORRANO list: index 0..8 write pad codes 0, 1, 2, 3, 6, 8, 9, 12, 13.
                        If GlobalVariables.Board.Customer = "NORRANO" Then
                            ' Every in-range index writes a pad code and clears both MDAC_EN and
                            ' MDAC_IMON_SEL. Case Else covers indices past the end of the list and
                            ' -1 when nothing is selected. It writes pad 0 and sets both MDAC
                            ' registers to 1, so an empty selection turns the MDAC route on
                            ' instead of just choosing pad 0.
                            Select Case comboBox2.SelectedIndex
                                Case 0
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case 1
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 1)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case 2
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 2)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case 3
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 3)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case 4
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 6)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case 5
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 8)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case 6
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 9)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case 7
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 12)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case 8
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 13)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case Else
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 1)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 1)
                            End Select
                        ElseIf torritixId = 1 And GlobalVariables.Board.Customer = "Torritix" Then
                            Select Case comboBox2.SelectedIndex
                                Case 0
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case 1
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 1)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case 2
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 2)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case 3
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 4)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case 4
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 5)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case 5
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 6)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case 6
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 8)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case 7
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 9)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case 8
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 11)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case 9
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 12)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case 10
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 13)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case Else
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 1)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 1)
                            End Select
                        Else
                            ' The default list has 8 entries: indices 0..7 write 0, 1, 2, 6, 8, 9,
                            ' 12 and 13. Index 8, an ordinary pad code in the two lists above,
                            ' lands in Case Else here and enables the MDAC registers.
                            Select Case comboBox2.SelectedIndex
                                Case 0
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case 1
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 1)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case 2
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 2)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case 3
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 6)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case 4
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 8)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case 5
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 9)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case 6
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 12)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case 7
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 13)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 0)
                                Case Else
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 0)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 1)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_IMON_SEL, 1)

                            End Select
                        End If

                        ' The three registers are queued in a fixed order after the writes, so the
                        ' caller sees all three even when the selection changed only the pad code.
                        commandList.Add(SierraBRegisterModule.SierraB.IMON_PAD_SEL)
                        commandList.Add(SierraBRegisterModule.SierraB.MDAC_EN)
                        commandList.Add(SierraBRegisterModule.SierraB.MDAC_IMON_SEL)

                    Case cboPinAlertFunction.Name

                        registerControl = ControlDictionary(controlItem.Name)
                        Dim comboBox4 As ComboBox = CType(controlItem, ComboBox)

                        Dim pinAlertConfig As Integer = 0
                        ' The seven listed entries map to 0, 2, 3, 5, 6, 8 and 9. Every other
                        ' index, including -1, writes 10. Example: index 3 writes 5, while index 7
                        ' or -1 writes 10.
                        Select Case comboBox4.SelectedIndex
                            Case 0
                                pinAlertConfig = 0
                            Case 1
                                pinAlertConfig = 2
                            Case 2
                                pinAlertConfig = 3
                            Case 3
                                pinAlertConfig = 5
                            Case 4
                                pinAlertConfig = 6
                            Case 5
                                pinAlertConfig = 8
                            Case 6
                                pinAlertConfig = 9
                            Case Else
                                pinAlertConfig = 10
                        End Select
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, pinAlertConfig)
                        commandList.Add(registerControl)

                    Case cboSmbAlertFunction.Name

                        registerControl = ControlDictionary(controlItem.Name)
                        Dim comboBox4 As ComboBox = CType(controlItem, ComboBox)
                        ' The index is written unchanged, so a combo with no selection writes -1.
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, comboBox4.SelectedIndex)
                        commandList.Add(registerControl)

                    Case cboVrEnSelectionLoopB.Name

                        ' All three tables share index 0, which sets LP1_VR_EN_SEL to 0 and
                        ' nothing else. Every other listed index sets LP1_VR_EN_SEL to 2 plus one
                        ' source register. The combo is read through its field rather than through
                        ' controlItem. Both refer to the same control as long as control names are
                        ' unique on the form.
                        If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12286B" Or GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12286C" Then
                            Select Case cboVrEnSelectionLoopB.SelectedIndex
                                Case 0
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VR_EN_SEL, 0)
                                Case 1
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VR_EN_SEL, 2)
                                    ' Each source entry sets one pad-select register to 1 and
                                    ' queues that register. LP1_VR_EN_SEL is not queued inside the
                                    ' cases; it is queued once after the branch.
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.GP0_PAD_SEL, 1)
                                    commandList.Add(SierraBRegisterModule.SierraB.GP0_PAD_SEL)
                                Case 2
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VR_EN_SEL, 2)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.GP1_PAD_SEL, 1)
                                    commandList.Add(SierraBRegisterModule.SierraB.GP1_PAD_SEL)
                                Case 3
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VR_EN_SEL, 2)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT2_PAD_SEL, 1)
                                    commandList.Add(SierraBRegisterModule.SierraB.FAULT2_PAD_SEL)
                                Case 4
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VR_EN_SEL, 2)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT1_PAD_SEL, 1)
                                    commandList.Add(SierraBRegisterModule.SierraB.FAULT1_PAD_SEL)
                                Case 5
                                    ' The last entry routes through the current-monitor pad. It
                                    ' writes IMON_PAD_SEL = 8 and clears MDAC_EN but leaves
                                    ' MDAC_IMON_SEL as it was. cboIMONFunction also writes
                                    ' IMON_PAD_SEL and MDAC_EN, so the final values come from
                                    ' whichever of the two combos the walk visits later.
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VR_EN_SEL, 2)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 8)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    commandList.Add(SierraBRegisterModule.SierraB.IMON_PAD_SEL)
                                    commandList.Add(SierraBRegisterModule.SierraB.MDAC_EN)
                            End Select
                        ElseIf GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12250B" Or GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12250C" Then
                            ' This part pair offers four entries: off, GP0, GP1 and the
                            ' current-monitor pad. Any other index, -1 included, writes nothing at
                            ' all.
                            Select Case cboVrEnSelectionLoopB.SelectedIndex
                                Case 0
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VR_EN_SEL, 0)
                                Case 1
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VR_EN_SEL, 2)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.GP0_PAD_SEL, 1)
                                    commandList.Add(SierraBRegisterModule.SierraB.GP0_PAD_SEL)
                                Case 2
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VR_EN_SEL, 2)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.GP1_PAD_SEL, 1)
                                    commandList.Add(SierraBRegisterModule.SierraB.GP1_PAD_SEL)
                                Case 3
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VR_EN_SEL, 2)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 8)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    commandList.Add(SierraBRegisterModule.SierraB.IMON_PAD_SEL)
                                    commandList.Add(SierraBRegisterModule.SierraB.MDAC_EN)
                            End Select
                        Else
                            ' Every remaining part also gets four entries, but with FAULT1_PAD_SEL
                            ' at index 2, where the other tables have GP1_PAD_SEL.
                            Select Case cboVrEnSelectionLoopB.SelectedIndex
                                Case 0
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VR_EN_SEL, 0)
                                Case 1
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VR_EN_SEL, 2)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.GP0_PAD_SEL, 1)
                                    commandList.Add(SierraBRegisterModule.SierraB.GP0_PAD_SEL)
                                Case 2
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VR_EN_SEL, 2)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.FAULT1_PAD_SEL, 1)
                                    commandList.Add(SierraBRegisterModule.SierraB.FAULT1_PAD_SEL)
                                Case 3
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VR_EN_SEL, 2)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.IMON_PAD_SEL, 8)
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.MDAC_EN, 0)
                                    commandList.Add(SierraBRegisterModule.SierraB.IMON_PAD_SEL)
                                    commandList.Add(SierraBRegisterModule.SierraB.MDAC_EN)
                            End Select
                        End If

                        ' Queued even when SelectedIndex matched no case and nothing was written,
                        ' for example -1 or an index past the end of the shorter tables.
                        commandList.Add(SierraBRegisterModule.SierraB.LP1_VR_EN_SEL)

                    Case Else

                        ' Any combo not named above writes its raw SelectedIndex, -1 included, to
                        ' the register that ControlDictionary holds under its Name.
                        registerControl = ControlDictionary(controlItem.Name)
                        commandList.Add(registerControl)

                        Dim comboBox1 As ComboBox = CType(controlItem, ComboBox)
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerControl, comboBox1.SelectedIndex)
                End Select

            Case GetType(ListBox)

                ' Only the two fault signal-mapping list boxes are handled. This Select has no
                ' Case Else, so any other ListBox writes and queues nothing.
                Select Case controlItem.Name

                    Case lstFault1SignalMapping.Name

                        ' Builds a 36-character bit string with the most significant bit first:
                        ' character i stands for bit 35 - i. It starts as all zeros, so with no
                        ' selection all three fault 1 mask registers are written as 0.
                        Dim bin1 As String = "000000000000000000000000000000000000"
                        For Each index As Object In lstFault1SignalMapping.SelectedIndices

                            ' MaskBitIndex turns the list position into a bit number, which must
                            ' lie in 0..35. Outside that range, the Substring calls below get a
                            ' negative length or a start past the end of the string and throw
                            ' ArgumentOutOfRangeException.
                            Dim mapping As Integer = MaskBitIndex(index)
                            Dim binStr As String
                            Dim binStr2 As String

                            ' Splits the string around position 35 - mapping. The prefix keeps
                            ' characters 0 to 34 - mapping and the suffix keeps those after the
                            ' target. Example: mapping 5 keeps characters 0..29, puts 1 at
                            ' position 30 and keeps 31..35. Mapping 35 has no prefix, and mapping
                            ' 0 has no suffix.
                            If mapping = 35 Then
                                binStr = ""
                            Else
                                binStr = bin1.Substring(0, 35 - mapping)
                            End If

                            If mapping = 0 Then
                                binStr2 = ""
                            Else
                                binStr2 = bin1.Substring(36 - mapping)
                            End If
                            ' Selections only ever set bits and never clear them, and selecting
                            ' the same bit twice leaves the string unchanged. The length stays 36
                            ' after every pass, because prefix, the 1 and suffix always total 36
                            ' characters.
                            bin1 = binStr & "1" & binStr2
                        Next
                        Dim valueMSB, valueMID, valueLSB As Integer

                        ' Characters 20..35 are bits 15..0, so the variable named valueMSB carries
                        ' the low sixteen bits into FAULT1_MASK_15_0. Example: with bits 0 and 17
                        ' selected, this slice is fifteen zeros followed by 1.
                        valueMSB = Bin2Int(bin1.Substring(20, 16), False)
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.[SierraB].FAULT1_MASK_15_0, valueMSB)

                        ' Characters 6..19 are bits 29..16, fourteen in all. With bit 17 selected,
                        ' the 1 sits at position 12 of this slice, which is bit 1 of
                        ' FAULT1_MASK_29_16.
                        valueMID = Bin2Int(bin1.Substring(6, 14), False)
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.[SierraB].FAULT1_MASK_29_16, valueMID)

                        ' Characters 0..5 are bits 35..30. Despite its name, valueLSB holds the
                        ' top six bits of the 36-bit mask.
                        valueLSB = Bin2Int(bin1.Substring(0, 6), False)
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.[SierraB].FAULT1_MASK_35_30, valueLSB)

                        ' The three mask registers are queued in the same low, middle, high order
                        ' in which they were written.
                        commandList.Add(SierraBRegisterModule.[SierraB].FAULT1_MASK_15_0)
                        commandList.Add(SierraBRegisterModule.[SierraB].FAULT1_MASK_29_16)
                        commandList.Add(SierraBRegisterModule.[SierraB].FAULT1_MASK_35_30)


                    Case lstFault2SignalMapping.Name

                        ' Same construction as the fault 1 mapping, applied to the second list box
                        ' and the FAULT2 mask registers. The two blocks use identical slice
                        ' positions and must change together if the bit layout changes.
                        Dim bin2 As String = "000000000000000000000000000000000000"
                        For Each index As Object In lstFault2SignalMapping.SelectedIndices

                            Dim mapping As Integer = MaskBitIndex(index)
                            Dim binStr As String
                            Dim binStr2 As String

                            If mapping = 35 Then
                                binStr = ""
                            Else
                                binStr = bin2.Substring(0, 35 - mapping)
                            End If

                            If mapping = 0 Then
                                binStr2 = ""
                            Else
                                binStr2 = bin2.Substring(36 - mapping)
                            End If
                            bin2 = binStr & "1" & binStr2
                        Next

                        Dim valueMSB, valueMID, valueLSB As Integer

                        ' Characters 20..35, bits 15..0, go to FAULT2_MASK_15_0, whatever the
                        ' variable's name suggests.
                        valueMSB = Bin2Int(bin2.Substring(20, 16), False)
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.[SierraB].FAULT2_MASK_15_0, valueMSB)

                        valueMID = Bin2Int(bin2.Substring(6, 14), False)
                        ' Characters 6..19 carry bits 29..16 into the fourteen-bit middle
                        ' register.
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.[SierraB].FAULT2_MASK_29_16, valueMID)

                        valueLSB = Bin2Int(bin2.Substring(0, 6), False)
                        ' Characters 0..5 carry bits 35..30, the top six bits, into
                        ' FAULT2_MASK_35_30.
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.[SierraB].FAULT2_MASK_35_30, valueLSB)

                        ' Queued low, middle, high, matching the order of the writes above. With
                        ' no selection, all three are still queued after being written as 0.
                        commandList.Add(SierraBRegisterModule.[SierraB].FAULT2_MASK_15_0)
                        commandList.Add(SierraBRegisterModule.[SierraB].FAULT2_MASK_29_16)
                        commandList.Add(SierraBRegisterModule.[SierraB].FAULT2_MASK_35_30)

                End Select

        End Select
    End Sub

#End Region

End Class
