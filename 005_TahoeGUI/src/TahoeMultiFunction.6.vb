' Turns edits made on the form's controls into register writes for the device chosen by
' SelectedGroupIndex and SelectedDeviceIndex. UpdateRegisters walks a control tree depth-first:
' container controls recurse into their children, and leaf controls turn their state into a
' register value. Each value is stored through UpdateRegisterValue, and the affected register is
' appended to the caller's commandList, which a later step can use to send the changes. Combo box
' positions go through per-customer lookup tables, so list order and the codes written must stay
' in step. Action38_2 enables the LPM output group whenever any of three function combos is set to
' a choice that writes code 2.
Imports System.Math
Imports TahoeGUI.TahoeRegisterModule
Imports TahoeGUI.UsbCommandModule
Imports TahoeGUI.UtilityModule

Partial Public Class TahoeMultiFunction
    Inherits System.Windows.Forms.Form

    'Class variables

#Region "Close Button"


#End Region

#Region "Update Registers"
    'Purpose: Recursively searches through child controls contained within other container controls (ex: Tab controls, Group box)
    'If controlItem does not fall into any of these cases, whatever value the control has at 
    'UpdateRegisterValue is called to update registerCommand's value field
    '"If TypeOf" statements will go through each of the different container possibilities
    'If a specific case is met, the function will recursively enter itself with the child control again
    'Returns: None, instead updates array registerCommandstack via reference and adds the changed registers to
    'commandList list
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        ' Nothing is returned; the only effects are register values stored through
        ' UpdateRegisterValue and entries appended to commandList, which is shared by every
        ' recursive call. The list is not de-duplicated, so visiting two controls that map to the
        ' same register adds that register twice. A control type that matches no case, such as a
        ' Label or a TextBox, is skipped without writing anything.
        Dim registerCommand As RegisterClass
        Dim changedControl As Control = controlItem

        ' GetType compares exact runtime types, so a control derived from TabControl, GroupBox or
        ' any other listed class, or any other container such as a Panel, matches no case and its
        ' children are never visited.
        Select Case changedControl.GetType
            Case GetType(TabControl)    'Enter each tab control
                ' Every page of the tab control is walked, not only the visible one, so the
                ' controls on all pages are written on each pass.
                For Each tabPage As TabPage In DirectCast(changedControl, TabControl).TabPages
                    For Each childControl As Control In tabPage.Controls
                        UpdateRegisters(childControl, commandList)
                    Next
                Next

            Case GetType(GroupBox)      'Enter group controls
                ' A group box only holds other controls, so each child is handled by a recursive
                ' call into this method with the same commandList.
                For Each childControl As Control In DirectCast(changedControl, GroupBox).Controls
                    UpdateRegisters(childControl, commandList)
                Next

            Case GetType(CheckBox)
                ' The three bit-field registers are read before the name is checked, so each
                ' checkbox case below starts from the value held before its own write. Checkboxes
                ' that match none of the named cases ignore these three reads.
                Dim currentRegisterValue As Integer               'Holder for current register state in bit format
                currentRegisterValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.PS4_OUT_LOOP_EN)
                Dim mask1CurrentRegisterValue As Integer               'Holder for current register state in bit format
                mask1CurrentRegisterValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.FAULT1_MASK_LP)
                Dim mask2CurrentRegisterValue As Integer               'Holder for current register state in bit format
                mask2CurrentRegisterValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.FAULT2_MASK_LP)

                Select Case changedControl.Name


                    Case chkLPMLoopA.Name
                        registerCommand = Tahoe.PS4_OUT_LOOP_EN

                        commandList.Add(registerCommand)

                        ' Loop A owns bit 0 and loop B owns bit 1 of PS4_OUT_LOOP_EN. For example,
                        ' a current value of 2 becomes 2 Or 1 = 3 when A is checked.
                        If chkLPMLoopA.Checked Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerCommand, currentRegisterValue Or 1)
                        Else
                            ' Masking with 2 clears bit 0 and keeps only bit 1. For example, 3 And
                            ' 2 = 2, so loop B's state survives. Any bit above bit 1 is also
                            ' cleared by this mask.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerCommand, currentRegisterValue And 2)
                        End If

                    Case chkLPMLoopB.Name
                        registerCommand = Tahoe.PS4_OUT_LOOP_EN
                        commandList.Add(registerCommand)
                        If chkLPMLoopB.Checked Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerCommand, currentRegisterValue Or 2)
                        Else
                            ' This mirrors loop A: masking with 1 keeps bit 0 and clears bit 1.
                            ' For example, 3 And 1 = 1.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerCommand, currentRegisterValue And 1)
                        End If

                    ' The fault mask registers use the same two-bit scheme as PS4_OUT_LOOP_EN: bit
                    ' 0 is loop A and bit 1 is loop B. Each is built from the value read at the
                    ' top of this case.
                    Case chkFault1LoopASelected.Name
                        registerCommand = Tahoe.FAULT1_MASK_LP
                        commandList.Add(registerCommand)
                        If chkFault1LoopASelected.Checked Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerCommand, mask1CurrentRegisterValue Or 1)
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerCommand, mask1CurrentRegisterValue And 2)
                        End If

                    Case chkFault1LoopBSelected.Name
                        registerCommand = Tahoe.FAULT1_MASK_LP
                        commandList.Add(registerCommand)
                        If chkFault1LoopBSelected.Checked Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerCommand, mask1CurrentRegisterValue Or 2)
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerCommand, mask1CurrentRegisterValue And 1)
                        End If

                    ' FAULT2_MASK_LP follows the FAULT1 pattern, with mask2CurrentRegisterValue as
                    ' the base. Checking sets the loop's bit, and unchecking keeps only the other
                    ' loop's bit.
                    Case chkFault2LoopASelected.Name
                        registerCommand = Tahoe.FAULT2_MASK_LP
                        commandList.Add(registerCommand)
                        If chkFault2LoopASelected.Checked Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerCommand, mask2CurrentRegisterValue Or 1)
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerCommand, mask2CurrentRegisterValue And 2)
                        End If

                    Case chkFault2LoopBSelected.Name
                        registerCommand = Tahoe.FAULT2_MASK_LP
                        commandList.Add(registerCommand)
                        If chkFault2LoopBSelected.Checked Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerCommand, mask2CurrentRegisterValue Or 2)

                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerCommand, mask2CurrentRegisterValue And 1)
                        End If

                    Case Else   'Check PS4_OUT_EN
                        ' Every other checkbox must have an entry keyed by its Name in
                        ' ControlDictionary. The whole field is written from the checked state,
                        ' with no read-modify-write step.
                        registerCommand = ControlDictionary.Item(controlItem.Name)
                        commandList.Add(registerCommand)

                        Dim changedCheckBox As CheckBox = CType(changedControl, CheckBox)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerCommand, Bln2Int(changedCheckBox.Checked))
                End Select

            Case GetType(NumericUpDown)
                Select Case controlItem.Name
                    Case Else
                        ' Each numeric control maps through ControlDictionary to a register whose
                        ' Offset and Delta give the physical scale.
                        registerCommand = ControlDictionary.Item(controlItem.Name)
                        commandList.Add(registerCommand)

                        'ex: offset = -500 uA, LSB = 250 uA, value in uA = -2 mA
                        'Without offset, the value is 250, with offset, it becomes 0
                        Dim commandValue As Integer
                        ' The raw code is (Value - Offset) / Delta. For example, a Value of 1000
                        ' with an Offset of -500 and a Delta of 250 gives 1500 / 250 = 6. The
                        ' Single-to-Integer conversion rounds to the nearest whole number, with
                        ' halves going to the even value, so 2.5 becomes 2.
                        commandValue = CType((((CType(CType(changedControl, NumericUpDown).Value, Single) - registerCommand.Offset) / registerCommand.Delta)), Integer)

                        ' A negative code goes through Int2UInt together with the register's
                        ' Length before it is stored. A zero or positive code is stored unchanged.
                        If commandValue < 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerCommand, Int2UInt(commandValue, registerCommand.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerCommand, commandValue)
                        End If
                End Select
            Case GetType(ComboBox)
                Dim selectedComboBox As ComboBox
                Select Case controlItem.Name

                    Case cboBVRREADYFunction.Name
                        registerCommand = ControlDictionary.Item(controlItem.Name)
                        selectedComboBox = CType(changedControl, ComboBox)
                        ' If no case matches, for example SelectedIndex = -1 when nothing is
                        ' chosen, value stays 0 and code 0 is written.
                        Dim value As Integer = 0
                        ' List positions 0 to 3 write codes 0 to 3, and position 4 writes code 5,
                        ' so code 4 is never produced from this list.
                        Select Case selectedComboBox.SelectedIndex
                            Case 0
                                value = 0
                            Case 1
                                value = 1
                            Case 2
                                value = 2
                            Case 3
                                value = 3
                            Case 4
                                value = 5
                        End Select
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerCommand, value)
                        commandList.Add(registerCommand)

                    Case cboBVRENFunction.Name
                        registerCommand = ControlDictionary.Item(controlItem.Name)
                        selectedComboBox = CType(changedControl, ComboBox)
                        Dim value As Integer = 0
                        ' The code table depends on Board.Customer. The first string allows six
                        ' choices with the last two writing 5 and 6. The second allows six choices
                        ' writing 6 and 7. Any other customer allows five choices, with position 4
                        ' writing 6.
                        If Board.Customer = "NORRANO" Then
                            Select Case selectedComboBox.SelectedIndex
                                Case 0
                                    value = 0
                                Case 1
                                    value = 1
                                Case 2
                                    value = 2
                                Case 3
                                    value = 3
                                Case 4
                                    value = 5
                                Case 5
                                    value = 6
                            End Select
                        ElseIf Board.Customer = "BRIVERIA" Then
                            Select Case selectedComboBox.SelectedIndex
                                Case 0
                                    value = 0
                                Case 1
                                    value = 1
                                Case 2
                                    value = 2
                                Case 3
                                    value = 3
                                Case 4
                                    value = 6
                                Case 5
                                    value = 7
                            End Select
                        Else
                            ' In this default table, position 4 writes code 6, so codes 4 and 5
                            ' cannot be chosen here, and a position of 5 or more falls through and
                            ' writes 0.
                            Select Case selectedComboBox.SelectedIndex
                                Case 0
                                    value = 0
                                Case 1
                                    value = 1
                                Case 2
                                    value = 2
                                Case 3
                                    value = 3
                                Case 4
                                    value = 6
                            End Select
                        End If
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerCommand, value)
                        commandList.Add(registerCommand)


                    Case cboPINALERTFunction.Name
                        registerCommand = ControlDictionary.Item(controlItem.Name)
                        selectedComboBox = CType(changedControl, ComboBox)
                        Dim value As Integer = 0
                        ' The PIN_ALERT list has four choices mapping to codes 0, 2, 3 and 5.
                        ' Codes 1 and 4 are not reachable from the list.
                        Select Case selectedComboBox.SelectedIndex
                            Case 0
                                value = 0

                            Case 1
                                value = 2

                            Case 2
                                value = 3

                            Case 3
                                value = 5
                        End Select
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerCommand, value)
                        commandList.Add(registerCommand)
                        ' Only code 5 (list position 3) also writes PIN_ALERT_FLIP = 1 and
                        ' PIN_ALERT_DRIVE_EN = 0 and queues both. The other choices leave those
                        ' two registers as they are.
                        If value = 5 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.PIN_ALERT_FLIP, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.PIN_ALERT_DRIVE_EN, 0)
                            commandList.Add(Tahoe.PIN_ALERT_FLIP)
                            commandList.Add(Tahoe.PIN_ALERT_DRIVE_EN)
                        End If
                    Case cboFAULT2Function.Name
                        registerCommand = ControlDictionary.Item(controlItem.Name)
                        selectedComboBox = CType(changedControl, ComboBox)
                        ' Unlike the other combos, the starting value is the raw SelectedIndex. A
                        ' position that matches no case, such as -1, is therefore written as that
                        ' index rather than as 0.
                        Dim fault2Function As Integer = cboFAULT2Function.SelectedIndex
                        ' BRIVERIA has a sixth entry (code 6). Every other board stops at position
                        ' 4, which writes code 5.
                        If Board.Customer = "BRIVERIA" Then

                            ' In this table position 4 writes 5 and position 5 writes 6. The Else
                            ' branch below stops at position 4, so a sixth entry there would fall
                            ' through and write 5 unchanged.
                            Select Case selectedComboBox.SelectedIndex
                                Case 0
                                    fault2Function = 0

                                Case 1
                                    fault2Function = 1

                                Case 2
                                    fault2Function = 2

                                Case 3
                                    fault2Function = 3

                                Case 4
                                    fault2Function = 5

                                Case 5
                                    fault2Function = 6
                            End Select
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerCommand, fault2Function)

                        Else
                            Select Case selectedComboBox.SelectedIndex
                                Case 0
                                    fault2Function = 0

                                Case 1
                                    fault2Function = 1

                                Case 2
                                    fault2Function = 2

                                Case 3
                                    fault2Function = 3

                                Case 4
                                    fault2Function = 5

                            End Select
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerCommand, fault2Function)

                        End If
                        commandList.Add(registerCommand)

                    Case cboFAULT1Function.Name
                        registerCommand = ControlDictionary.Item(controlItem.Name)
                        ' This register is queued before its value is written, while the other
                        ' combo cases append after the write. The list only records which
                        ' registers changed, so the order within one case does not alter the
                        ' stored values.
                        commandList.Add(registerCommand)
                        selectedComboBox = CType(changedControl, ComboBox)
                        Dim fault1Function As Integer = 0
                        ' Customer tables for FAULT1 match those for BVREN: NORRANO skips code 4,
                        ' BRIVERIA skips 4 and 5, and the default skips 4 and 5 and ends at 6.
                        If Board.Customer = "NORRANO" Then
                            Select Case selectedComboBox.SelectedIndex
                                Case 0
                                    fault1Function = 0

                                Case 1
                                    fault1Function = 1

                                Case 2
                                    fault1Function = 2

                                Case 3
                                    fault1Function = 3

                                Case 4
                                    fault1Function = 5

                                Case 5
                                    fault1Function = 6
                            End Select
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerCommand, fault1Function)
                        ElseIf Board.Customer = "BRIVERIA" Then
                            Select Case selectedComboBox.SelectedIndex
                                Case 0
                                    fault1Function = 0

                                Case 1
                                    fault1Function = 1

                                Case 2
                                    fault1Function = 2

                                Case 3
                                    fault1Function = 3

                                Case 4
                                    fault1Function = 6

                                Case 5
                                    fault1Function = 7
                            End Select
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerCommand, fault1Function)

                        Else
                            ' With the default customer, list position 4 writes code 6; a position
                            ' of 5 or more keeps the initial 0.
                            Select Case selectedComboBox.SelectedIndex
                                Case 0
                                    fault1Function = 0

                                Case 1
                                    fault1Function = 1

                                Case 2
                                    fault1Function = 2

                                Case 3
                                    fault1Function = 3

                                Case 4
                                    fault1Function = 6
                            End Select
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerCommand, fault1Function)

                        End If
                    Case cboIMONFunction.Name
                        Dim imonPadSelcurrentValue, mdacEnCurrentValue, mdacImonSelCurrentValue As Integer

                        imonPadSelcurrentValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IMON_PAD_SEL)
                        mdacEnCurrentValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_EN)
                        mdacImonSelCurrentValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_IMON_SEL)

                        ' The dictionary register for this combo is queued, but the writes below
                        ' go to IMON_PAD_SEL, MDAC_EN and MDAC_IMON_SEL. Those three are queued
                        ' after the select.
                        registerCommand = ControlDictionary.Item(controlItem.Name)
                        commandList.Add(registerCommand)
                        selectedComboBox = CType(changedControl, ComboBox)

                        ' Each choice sets all three registers together, so they always agree. The
                        ' pad choices set MDAC_EN and MDAC_IMON_SEL to 0. The final list entry
                        ' sets the pad to 0 and turns both MDAC fields on.
                        If Board.Customer = "NORRANO" Then
                            Select Case selectedComboBox.SelectedIndex
                                Case 0
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IMON_PAD_SEL, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_EN, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_IMON_SEL, 0)

                                Case 1
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IMON_PAD_SEL, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_EN, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_IMON_SEL, 0)

                                Case 2
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IMON_PAD_SEL, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_EN, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_IMON_SEL, 0)

                                Case 3
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IMON_PAD_SEL, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_EN, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_IMON_SEL, 0)

                                Case 4
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IMON_PAD_SEL, 6)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_EN, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_IMON_SEL, 0)

                                Case 5
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IMON_PAD_SEL, 7)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_EN, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_IMON_SEL, 0)

                                ' With the first customer string, position 6 is the MDAC route.
                                ' With other customers the pad codes 3 is dropped from the list,
                                ' so the MDAC route moves to position 5.
                                Case 6
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IMON_PAD_SEL, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_EN, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_IMON_SEL, 1)
                            End Select

                        Else
                            Select Case selectedComboBox.SelectedIndex
                                Case 0
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IMON_PAD_SEL, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_EN, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_IMON_SEL, 0)

                                Case 1
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IMON_PAD_SEL, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_EN, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_IMON_SEL, 0)

                                Case 2
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IMON_PAD_SEL, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_EN, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_IMON_SEL, 0)

                                Case 3
                                    ' Other customers have no choice writing pad code 3, so
                                    ' position 3 here writes 6 and position 4 writes 7.
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IMON_PAD_SEL, 6)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_EN, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_IMON_SEL, 0)

                                Case 4
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IMON_PAD_SEL, 7)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_EN, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_IMON_SEL, 0)

                                Case 5
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.IMON_PAD_SEL, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_EN, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.MDAC_IMON_SEL, 1)
                            End Select
                        End If
                        ' These three are appended after the select, so they are queued even when
                        ' SelectedIndex matches no case and no write happened.
                        commandList.Add(Tahoe.IMON_PAD_SEL)
                        commandList.Add(Tahoe.MDAC_EN)
                        commandList.Add(Tahoe.MDAC_IMON_SEL)

                    Case cboVRENSelectionLoopB.Name
                        ' LP1_VR_EN_SEL is queued for every choice, including when no case
                        ' matches. A pad select register is queued only by the case that writes
                        ' it.
                        commandList.Add(Tahoe.LP1_VR_EN_SEL)
                        Select Case cboVRENSelectionLoopB.SelectedIndex
                            Case 0
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_VR_EN_SEL, 0)

                            ' Positions 1 to 4 all write LP1_VR_EN_SEL = 2 and differ only in
                            ' which pad select register is set to 1. A pad select set by an
                            ' earlier choice is not reset here when the user picks another pad.
                            Case 1
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_VR_EN_SEL, 2)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.GP0_PAD_SEL, 1)
                                commandList.Add(Tahoe.GP0_PAD_SEL)

                            Case 2
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_VR_EN_SEL, 2)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.GP1_PAD_SEL, 1)
                                commandList.Add(Tahoe.GP1_PAD_SEL)

                            Case 3
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_VR_EN_SEL, 2)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.FAULT2_PAD_SEL, 1)
                                commandList.Add(Tahoe.FAULT2_PAD_SEL)

                            Case 4
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_VR_EN_SEL, 2)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.FAULT1_PAD_SEL, 1)
                                commandList.Add(Tahoe.FAULT1_PAD_SEL)


                        End Select


                    Case Else
                        ' Any other combo writes its SelectedIndex directly as the register code.
                        ' The list order must therefore match the register encoding, and an empty
                        ' selection writes -1.
                        registerCommand = ControlDictionary.Item(controlItem.Name)
                        commandList.Add(registerCommand)
                        selectedComboBox = CType(changedControl, ComboBox)

                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerCommand, selectedComboBox.SelectedIndex)
                End Select


            Case GetType(ListBox)

                Select Case (controlItem.Name)
                    Case lstFault1SignalMapping.Name
                        ' The string holds one character per mask bit, with bit 29 at character 0
                        ' and bit 0 at character 29. Selecting an item sets its character to "1".
                        Dim maskBits As String = "000000000000000000000000000000"       '30 bits
                        For Each tempItemIndex In lstFault1SignalMapping.SelectedIndices
                            Dim listBitPosition As Integer
                            ' MaskBitIndex turns a list position into a mask bit number. That
                            ' number must lie in 0..29, or Remove raises
                            ' ArgumentOutOfRangeException. For example, bit 3 sets character 29 -
                            ' 3 = 26.
                            listBitPosition = MaskBitIndex(CInt(tempItemIndex))
                            ' The string is rebuilt from all current selections each time, so
                            ' deselected items return to "0" without any explicit clearing.
                            maskBits = maskBits.Remove(CInt(29 - listBitPosition), 1).Insert(CInt(29 - listBitPosition), "1")   'Write value from listbox

                        Next

                        ' Characters 14 to 29 hold bits 15 to 0. For example, bit 3 at character
                        ' 26 is offset 12 in this 16-character substring, which is bit 16 - 1 - 12
                        ' = 3 of the low word.
                        Dim FAULT1_MASK_15_0value As Integer = Bin2Int(maskBits.Substring(14, 16), False)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.FAULT1_MASK_15_0, FAULT1_MASK_15_0value)

                        ' Characters 0 to 13 hold bits 29 to 16, so the upper register gets a
                        ' 14-bit value. For example, bit 16 at character 13 becomes bit 0 of this
                        ' part.
                        Dim FAULT1_MASK_29_16value As Integer = Bin2Int(maskBits.Substring(0, 14), False)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.FAULT1_MASK_29_16, FAULT1_MASK_29_16value)

                        ' Both halves are queued even if only one of them changed, because the
                        ' whole mask is recomputed from the selection.
                        commandList.Add(Tahoe.FAULT1_MASK_15_0)
                        commandList.Add(Tahoe.FAULT1_MASK_29_16)

                    Case lstFault2SignalMapping.Name
                        Dim maskBits As String = "000000000000000000000000000000"       '30 bits
                        ' The FAULT2 list uses the same 30-character layout and MaskBitIndex
                        ' lookup as FAULT1 above, and it writes to the FAULT2 mask registers.
                        For Each tempItemIndex In lstFault2SignalMapping.SelectedIndices
                            Dim listBitPosition As Integer
                            listBitPosition = MaskBitIndex(CInt(tempItemIndex))
                            maskBits = maskBits.Remove(CInt(29 - listBitPosition), 1).Insert(CInt(29 - listBitPosition), "1")   'Write value from listbox

                        Next

                        ' The low 16 bits of the FAULT2 mask come from characters 14 to 29, split
                        ' exactly as for FAULT1.
                        Dim FAULT2_MASK_15_0value As Integer = Bin2Int(maskBits.Substring(14, 16), False)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.FAULT2_MASK_15_0, FAULT2_MASK_15_0value)

                        Dim FAULT2_MASK_29_16value As Integer = Bin2Int(maskBits.Substring(0, 14), False)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.FAULT2_MASK_29_16, FAULT2_MASK_29_16value)

                        commandList.Add(Tahoe.FAULT2_MASK_15_0)
                        commandList.Add(Tahoe.FAULT2_MASK_29_16)
                End Select

        End Select

    End Sub

#End Region

#Region "Stackable Controls"
    Private Sub Action38_2()
        ' The three conditions are list position 2 for BVRREADY, position 1 for PIN_ALERT and
        ' position 2 for FAULT2. Under the tables in UpdateRegisters, each of these writes code 2
        ' for every customer. Or evaluates all three operands, which only read SelectedIndex.
        If cboBVRREADYFunction.SelectedIndex = 2 Or
            cboPINALERTFunction.SelectedIndex = 1 Or
            cboFAULT2Function.SelectedIndex = 2 Then
            ' The group is enabled while any one of the three combos selects code 2. It is
            ' disabled again as soon as none of them does.
            grpLPMOutputSelection.Enabled = True
        Else
            grpLPMOutputSelection.Enabled = False
        End If
    End Sub

#End Region

End Class
