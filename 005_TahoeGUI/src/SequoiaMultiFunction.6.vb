' Translates the state of the form's controls into register values for the device chosen by
' SelectedGroupIndex and SelectedDeviceIndex, and records each register it touches in a list
' supplied by the caller. UpdateRegisters walks a control tree recursively, going down through tab
' pages, group boxes and panels, and handles each leaf control first by exact type and then by
' name. Named controls get hand-written encodings that depend on the board customer, the device
' part number and two registers read at the start of every call. Other controls fall back to a
' ControlDictionary lookup. Every write goes through UpdateRegisterValue, and the list gathers
' registers in visit order, possibly with repeats.
Imports TahoeGUI.SequoiaRegisterModule.Sequoia

Partial Public Class SequoiaMultiFunction
    Inherits Form

    ''' <summary>
    ''' This is the recursive entry point. The caller passes a root control and a list to fill, and
    ''' every nested call appends to that same list, so the list ends up holding registers from the
    ''' whole subtree in the order the Controls collections enumerate. Controls of a type not listed
    ''' below are skipped without adding anything, and so are leaf controls whose Name is neither
    ''' handled by name nor a ControlDictionary key. Neither ByRef parameter is reassigned; the list
    ''' is filled only through Add.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        ' PMB_TORRITIX_EN and BRIVERIA_MODE are fetched at the top of every call, including each
        ' recursive call for a child. Each leaf control's branch choices therefore use a read
        ' taken just before that control is handled, not one taken once for the whole tree. The
        ' reads also happen for containers and for controls that never use them.
        Dim gpioAssignment As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.PMB_TORRITIX_EN)
        ' briveriaPinSelect is consulted only in the cboFault2Function branch, where it is
        ' compared with 1. gpioAssignment is consulted only in the cboFault1Function and
        ' cboIMONFunction branches.
        Dim briveriaPinSelect As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SequoiaRegisterModule.Sequoia.BRIVERIA_MODE)
        ' Matching uses the exact runtime type, because Select Case compares the Type objects for
        ' equality. A control whose class derives from one of the listed types falls through every
        ' case and is ignored. For example, a TableLayoutPanel or FlowLayoutPanel is not descended
        ' into, even though both derive from Panel.
        Select Case controlItem.GetType()
            Case GetType(TabControl)
                Dim tabTarget As TabControl = controlItem
                ' Every page of the tab control is visited, not only the selected one, so controls
                ' on hidden pages add their registers too. Pages are taken in TabPages order and
                ' the controls on each page in Controls order.
                For Each subTab As TabPage In tabTarget.TabPages
                    For Each subControl As Control In subTab.Controls
                        UpdateRegisters(subControl, commandList)
                    Next
                Next
            ' A group box carries no register of its own; only its children are processed, each in
            ' its own recursive call.
            Case GetType(GroupBox)
                Dim targetGroup As GroupBox = controlItem
                For Each subControl As Control In targetGroup.Controls
                    UpdateRegisters(subControl, commandList)
                Next
            ' Panels are treated like group boxes: the panel itself writes nothing and each child
            ' is handled by a fresh call.
            Case GetType(Panel)
                Dim targetGroup As Panel = controlItem
                For Each subControl As Control In targetGroup.Controls
                    UpdateRegisters(subControl, commandList)
                Next
            Case GetType(CheckBox)
                ' All three registers are read for every check box, including those that end in
                ' the dictionary fallback, but only the six loop-select boxes below use them. Each
                ' pair of boxes shares one register: loop A owns bit 0 and loop B owns bit 1.
                ' Because each box is handled in its own call, the shared register is fetched
                ' again for the second box of a pair.
                Dim registerValueLP1 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PS4_OUT_LOOP_EN)
                Dim registerValue1 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT1_MASK_LP)
                Dim registerValue2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT2_MASK_LP)
                Select Case controlItem.Name
                    ' Checked sets bit 0 with Or and leaves the other bits as read; for example, a
                    ' read of &B10 becomes &B11.
                    Case chkLPMLoopA.Name
                        Dim targetReg As RegisterClass = Sequoia.PS4_OUT_LOOP_EN
                        ' The register is listed whether or not its value changes, and the loop B
                        ' box lists the same register again, so the list can hold PS4_OUT_LOOP_EN
                        ' twice after one traversal.
                        commandList.Add(targetReg)
                        If chkLPMLoopA.Checked Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, registerValueLP1 Or &B1)
                        Else
                            ' Unchecked masks with &B10, which keeps only bit 1, so any set bit
                            ' above bit 1 is cleared as well. For example, &B111 becomes &B10 and
                            ' &B01 becomes 0.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, registerValueLP1 And &B10)
                        End If
                    Case chkLPMLoopB.Name
                        Dim targetReg As RegisterClass = Sequoia.PS4_OUT_LOOP_EN
                        commandList.Add(targetReg)
                        If chkLPMLoopB.Checked Then
                            ' Loop B mirrors loop A on bit 1. Checked ORs in &B10 (&B01 becomes
                            ' &B11), and unchecked keeps only bit 0 (&B11 becomes &B01).
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, registerValueLP1 Or &B10)
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, registerValueLP1 And &B1)
                        End If
                    ' The two FAULT1_MASK_LP boxes repeat the same bit 0 and bit 1 scheme on that
                    ' register, again using the value read at the start of this call.
                    Case chkFault1LoopASelected.Name
                        Dim targetReg As RegisterClass = Sequoia.FAULT1_MASK_LP
                        commandList.Add(targetReg)
                        If chkFault1LoopASelected.Checked Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, registerValue1 Or &B1)
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, registerValue1 And &B10)
                        End If
                    Case chkFault1LoopBSelected.Name
                        Dim targetReg As RegisterClass = Sequoia.FAULT1_MASK_LP
                        commandList.Add(targetReg)
                        If chkFault1LoopBSelected.Checked Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, registerValue1 Or &B10)
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, registerValue1 And &B1)
                        End If
                    ' The FAULT2_MASK_LP pair follows the same scheme: loop A sets or keeps bit 0,
                    ' and loop B sets or keeps bit 1.
                    Case chkFault2LoopASelected.Name
                        Dim targetReg As RegisterClass = Sequoia.FAULT2_MASK_LP
                        commandList.Add(targetReg)
                        If chkFault2LoopASelected.Checked Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, registerValue2 Or &B1)
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, registerValue2 And &B10)
                        End If
                    Case chkFault2LoopBSelected.Name
                        Dim targetReg As RegisterClass = Sequoia.FAULT2_MASK_LP
                        commandList.Add(targetReg)
                        If chkFault2LoopBSelected.Checked Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, registerValue2 Or &B10)
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, registerValue2 And &B1)
                        End If
                    Case Else
                        ' Any other check box maps to a whole register through ControlDictionary,
                        ' keyed by the control's Name, and receives Bln2Int of its Checked state.
                        ' A box whose name is not a key is left out of both the write and the
                        ' list.
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            Dim targetReg As RegisterClass = ControlDictionary(controlItem.Name)
                            commandList.Add(targetReg)
                            Dim subTarget1 As CheckBox = controlItem
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, Bln2Int(subTarget1.Checked))
                        End If
                End Select
            ' The inner Select Case has only Case Else, so every numeric box takes the dictionary
            ' path; one whose Name is not a key is skipped.
            Case GetType(NumericUpDown)
                Select Case controlItem.Name
                    Case Else
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            Dim targetReg As RegisterClass = ControlDictionary(controlItem.Name)
                            commandList.Add(targetReg)
                            ' The displayed value is turned back into a raw code by subtracting
                            ' the register's Offset and dividing by its Delta. The quotient is
                            ' rounded to the nearest Integer on assignment, with ties going to the
                            ' even neighbour. Example: Value 1.8, Offset 0.5 and Delta 0.5 give
                            ' (1.8 - 0.5) / 0.5 = 2.6, stored as 3. Convert.ToSingle narrows the
                            ' Decimal first, so fine fractional values can lose precision before
                            ' the arithmetic.
                            Dim registerValue As Integer = (Convert.ToSingle(CType(controlItem, NumericUpDown).Value) - targetReg.Offset) / targetReg.Delta
                            ' A negative code is not written as it is: it is first passed to
                            ' Int2UInt along with the register's Length. Zero and positive codes
                            ' are written directly.
                            If registerValue < 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, Int2UInt(registerValue, targetReg.Length))
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, registerValue)
                            End If
                        End If
                End Select
            ' Combo boxes are handled by Name. Several branches translate the list position into a
            ' bit pattern that differs from the position itself, so reordering or inserting items
            ' in one of these lists changes the codes written. SelectedIndex is -1 when nothing is
            ' selected, and each table below settles what -1 produces through its default value or
            ' its Case Else.
            Case GetType(ComboBox)
                Select Case controlItem.Name
                    Case cboBvrReadyFunction.Name
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            Dim targetReg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim subTarget As ComboBox = controlItem
                            Dim currentValue As Integer = 0
                            ' Positions 0 to 3 pass through unchanged, and position 4 gives &B101,
                            ' skipping &B100. Any other index, -1 included, leaves currentValue at
                            ' its initial 0.
                            Select Case subTarget.SelectedIndex
                                Case 0
                                    currentValue = &B0
                                Case 1
                                    currentValue = &B1
                                Case 2
                                    currentValue = &B10
                                Case 3
                                    currentValue = &B11
                                Case 4
                                    currentValue = &B101
                            End Select
                            ' The value is written before the register is listed. A selection that
                            ' matches no case still writes 0 and is still listed.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, currentValue)
                            commandList.Add(targetReg)
                        End If
                    ' The table depends on the board customer. For NORRANO, positions 4 and 5
                    ' give &B100 and &B110. For BRIVERIA they give &B110 and &B111. In both, an
                    ' index outside 0–5, or -1, writes 0.
                    Case cboBvrEnFunction.Name
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            Dim targetReg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim subTarget As ComboBox = controlItem
                            Dim currentValue As Integer = 0

                            If GlobalVariables.Board.Customer = "NORRANO" Then
                                Select Case subTarget.SelectedIndex
                                    Case 0
                                        currentValue = &B0
                                    Case 1
                                        currentValue = &B1
                                    Case 2
                                        currentValue = &B10
                                    Case 3
                                        currentValue = &B11
                                    Case 4
                                        currentValue = &B100
                                    Case 5
                                        currentValue = &B110
                                End Select
                            ElseIf GlobalVariables.Board.Customer = "BRIVERIA" Then
                                Select Case subTarget.SelectedIndex
                                    Case 0
                                        currentValue = &B0
                                    Case 1
                                        currentValue = &B1
                                    Case 2
                                        currentValue = &B10
                                    Case 3
                                        currentValue = &B11
                                    Case 4
                                        currentValue = &B110
                                    Case 5
                                        currentValue = &B111
                                End Select
                            Else
                                ' Any customer other than the two tested above gets a shorter
                                ' table. Positions 0 to 3 map to themselves, and every other
                                ' index, -1 included, gives &B110.
                                Select Case subTarget.SelectedIndex
                                    Case 0
                                        currentValue = &B0
                                    Case 1
                                        currentValue = &B1
                                    Case 2
                                        currentValue = &B10
                                    Case 3
                                        currentValue = &B11
                                    Case Else
                                        currentValue = &B110
                                End Select
                            End If
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, currentValue)
                            commandList.Add(targetReg)
                        End If
                    ' The table depends first on the device part number, then on the customer,
                    ' then on the PMB_TORRITIX_EN value read at the top of the call.
                    Case cboFault1Function.Name
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            Dim targetReg As RegisterClass = ControlDictionary(controlItem.Name)

                            ' The register is listed before its value is written. Every path
                            ' inside this branch writes exactly one value to it.
                            commandList.Add(targetReg)
                            Dim subTarget As ComboBox = controlItem
                            Dim currentValue As Integer = 0
                            ' The outer split is on the selected device's part number: either of
                            ' the two numbers named in the condition takes this set of tables, and
                            ' any other part takes the set below. Within each set the customer
                            ' tests run first, so the PMB_TORRITIX_EN read matters only when
                            ' neither of the first two customers matches.
                            If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12283B" Or GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12283C" Then
                                If GlobalVariables.Board.Customer = "NORRANO" Then
                                    ' Positions 0 to 3 map to themselves. Everything after them,
                                    ' and -1, collapses to one code per customer: &B101 here,
                                    ' &B111 in the next branch and &B1000 in the one after.
                                    Select Case subTarget.SelectedIndex
                                        Case 0
                                            currentValue = &B0
                                        Case 1
                                            currentValue = &B1
                                        Case 2
                                            currentValue = &B10
                                        Case 3
                                            currentValue = &B11
                                        Case Else
                                            currentValue = &B101
                                    End Select
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, currentValue)
                                ElseIf GlobalVariables.Board.Customer = "BRIVERIA" Then
                                    Select Case subTarget.SelectedIndex
                                        Case 0
                                            currentValue = &B0
                                        Case 1
                                            currentValue = &B1
                                        Case 2
                                            currentValue = &B10
                                        Case 3
                                            currentValue = &B11
                                        Case Else
                                            currentValue = &B111
                                    End Select
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, currentValue)
                                ElseIf gpioAssignment = 1 And GlobalVariables.Board.Customer = "Torritix" Then
                                    Select Case subTarget.SelectedIndex
                                        Case 0
                                            currentValue = &B0
                                        Case 1
                                            currentValue = &B1
                                        Case 2
                                            currentValue = &B10
                                        Case 3
                                            currentValue = &B11
                                        Case Else
                                            currentValue = &B1000
                                    End Select
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, currentValue)
                                Else
                                    ' This fallback writes SelectedIndex itself, so the code
                                    ' equals the list position and an empty selection writes -1.
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, subTarget.SelectedIndex)
                                End If
                            Else
                                ' Other parts under NORRANO map position 4 to &B101 and every
                                ' later index to &B110.
                                If GlobalVariables.Board.Customer = "NORRANO" Then
                                    ' This table differs from the matching two-part table from
                                    ' position 5 on. Position 5 writes &B110 here, while the
                                    ' two-part table writes &B101 for every index past 3.
                                    Select Case subTarget.SelectedIndex
                                        Case 0
                                            currentValue = &B0
                                        Case 1
                                            currentValue = &B1
                                        Case 2
                                            currentValue = &B10
                                        Case 3
                                            currentValue = &B11
                                        Case 4
                                            currentValue = &B101
                                        Case Else
                                            currentValue = &B110
                                    End Select
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, currentValue)
                                ElseIf GlobalVariables.Board.Customer = "BRIVERIA" Then
                                    ' For the second customer on other parts, position 4 gives
                                    ' &B110, and every later index, or -1, gives &B111.
                                    Select Case subTarget.SelectedIndex
                                        Case 0
                                            currentValue = &B0
                                        Case 1
                                            currentValue = &B1
                                        Case 2
                                            currentValue = &B10
                                        Case 3
                                            currentValue = &B11
                                        Case 4
                                            currentValue = &B110
                                        Case Else
                                            currentValue = &B111
                                    End Select
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, currentValue)
                                ElseIf gpioAssignment = 1 Then
                                    Select Case subTarget.SelectedIndex
                                        Case 0
                                            currentValue = &B0
                                        Case 1
                                            currentValue = &B1
                                        Case 2
                                            currentValue = &B10
                                        Case 3
                                            currentValue = &B11
                                        Case 4
                                            currentValue = &B110
                                        Case Else
                                            currentValue = &B1000
                                    End Select
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, currentValue)
                                Else
                                    ' When PMB_TORRITIX_EN is not 1, the table stops at position 3
                                    ' and every other index, -1 included, writes &B110.
                                    Select Case subTarget.SelectedIndex
                                        Case 0
                                            currentValue = &B0
                                        Case 1
                                            currentValue = &B1
                                        Case 2
                                            currentValue = &B10
                                        Case 3
                                            currentValue = &B11
                                        Case Else
                                            currentValue = &B110
                                    End Select
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, currentValue)
                                End If
                            End If
                            ' The register is listed again here, after the entry added at the top
                            ' of this branch, so every pass through this case leaves two entries
                            ' for it.
                            commandList.Add(targetReg)
                        End If
                    ' cboFault2Function chooses between two tables using only the customer and
                    ' BRIVERIA_MODE; neither the part number nor PMB_TORRITIX_EN plays a part.
                    Case cboFault2Function.Name
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            Dim targetReg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim subTarget As ComboBox = controlItem
                            Dim currentValue As Integer = cboFault2Function.SelectedIndex
                            ' The wider table applies only when the customer is BRIVERIA and
                            ' BRIVERIA_MODE reads 1. It adds &B101 at position 4 and moves the
                            ' last code to &B110.
                            If GlobalVariables.Board.Customer = "BRIVERIA" And briveriaPinSelect = 1 Then
                                Select Case subTarget.SelectedIndex
                                    Case 0
                                        currentValue = &B0
                                    Case 1
                                        currentValue = &B1
                                    Case 2
                                        currentValue = &B10
                                    Case 3
                                        currentValue = &B11
                                    Case 4
                                        currentValue = &B101
                                    Case Else
                                        currentValue = &B110
                                End Select
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, currentValue)
                            Else
                                ' In every other combination, positions 0 to 3 map to themselves
                                ' and any other index, -1 included, writes &B101. Example:
                                ' position 5 writes &B101 here but &B110 under the wider table
                                ' above.
                                Select Case subTarget.SelectedIndex
                                    Case 0
                                        currentValue = &B0
                                    Case 1
                                        currentValue = &B1
                                    Case 2
                                        currentValue = &B10
                                    Case 3
                                        currentValue = &B11
                                    Case Else
                                        currentValue = &B101
                                End Select
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, currentValue)
                            End If

                            commandList.Add(targetReg)
                        End If
                    Case cboIMONFunction.Name
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            ' The dictionary register is looked up only so it can be listed; the
                            ' values themselves go to IMON_PAD_SEL, MDAC_EN and MDAC_IMON_SEL. All
                            ' three are set in every case, so choosing a pad turns the MDAC
                            ' setting off and the Case Else turns it on.
                            Dim targetReg As RegisterClass = ControlDictionary(controlItem.Name)

                            commandList.Add(targetReg)
                            Dim subTarget As ComboBox = controlItem
                            ' There are three tables, chosen by customer and by PMB_TORRITIX_EN.
                            ' Each one writes IMON_PAD_SEL from the position and clears both MDAC
                            ' registers, except in its Case Else, which writes pad code 0 and sets
                            ' MDAC_EN and MDAC_IMON_SEL to 1.
                            If GlobalVariables.Board.Customer = "NORRANO" Then
                                ' NORRANO: positions 0–9 give the binary pad codes 0, 1, 10, 11,
                                ' 101, 110, 1000, 1001, 1100 and 1101.
                                Select Case subTarget.SelectedIndex
                                    Case 0
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    Case 1
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    Case 2
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B10)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    Case 3
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B11)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    Case 4
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B101)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    Case 5
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B110)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    Case 6
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B1000)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    Case 7
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B1001)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    Case 8
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B1100)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    Case 9
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B1101)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    ' Position 10 or later, and also -1, reach this case, so an
                                    ' empty selection turns on MDAC_EN and MDAC_IMON_SEL instead
                                    ' of leaving the pad registers untouched.
                                    Case Else
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B1)
                                End Select
                            ElseIf gpioAssignment = 1 And GlobalVariables.Board.Customer = "Torritix" Then
                                ' PMB_TORRITIX_EN = 1 with customer "Torritix": eleven pad
                                ' positions. Compared with the NORRANO table, this one adds &B100
                                ' at position 3 and &B1011 at position 8 and has no &B11, so the
                                ' 0/1/1 setting moves to position 11.
                                Select Case subTarget.SelectedIndex
                                    Case 0
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    Case 1
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    Case 2
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B10)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    Case 3
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B100)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    Case 4
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B101)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    Case 5
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B110)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    Case 6
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B1000)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    Case 7
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B1001)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    Case 8
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B1011)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    Case 9
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B1100)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    Case 10
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B1101)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    ' In this table the MDAC setting comes after eleven pad
                                    ' positions, so it is reached at position 11 or later, or with
                                    ' -1.
                                    Case Else
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B1)
                                End Select
                            Else
                                ' This default table applies when neither condition above holds.
                                ' It has nine pad positions, 0 to 8, giving 0, &B1, &B10, &B101,
                                ' &B110, &B1000, &B1001, &B1100 and &B1101, with no &B11 or &B100.
                                ' Example: position 3 writes &B101 here, &B11 in the first table
                                ' and &B100 in the second.
                                Select Case subTarget.SelectedIndex
                                    Case 0
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    Case 1
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    Case 2
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B10)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    Case 3
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B101)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    Case 4
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B110)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    Case 5
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B1000)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    Case 6
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B1001)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    Case 7
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B1100)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    Case 8
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B1101)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B0)
                                    ' Position 9 or later, or -1, selects the MDAC setting in this
                                    ' table.
                                    Case Else
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B0)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, &B1)
                                End Select
                            End If
                            ' The three fixed registers are listed after the dictionary register
                            ' added at the start of the branch, and they are listed whatever the
                            ' selection is.
                            commandList.Add(Sequoia.IMON_PAD_SEL)
                            commandList.Add(Sequoia.MDAC_EN)
                            commandList.Add(Sequoia.MDAC_IMON_SEL)
                        End If
                    ' The alert pin table has no &B1 and no &B100. Positions 0 to 6 give 0, &B10,
                    ' &B11, &B101, &B110, &B1000 and &B1001.
                    Case cboPinAlertFunction.Name
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            Dim targetReg As RegisterClass = ControlDictionary(controlItem.Name)

                            Dim subTarget As ComboBox = controlItem
                            Dim currentValue As Integer = 0
                            Select Case subTarget.SelectedIndex
                                Case 0
                                    currentValue = &B0
                                Case 1
                                    currentValue = &B10
                                Case 2
                                    currentValue = &B11
                                Case 3
                                    currentValue = &B101
                                Case 4
                                    currentValue = &B110
                                Case 5
                                    currentValue = &B1000
                                Case 6
                                    currentValue = &B1001
                                ' Position 7 or later, and -1, all give &B1010.
                                Case Else
                                    currentValue = &B1010
                            End Select
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, currentValue)
                            commandList.Add(targetReg)
                        End If
                    Case cboSmbAlertFunction.Name
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            Dim targetReg As RegisterClass = ControlDictionary(controlItem.Name)

                            Dim subTarget As ComboBox = controlItem
                            ' The raw SelectedIndex is written, so the list position equals the
                            ' code and -1 is written when nothing is selected.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, subTarget.SelectedIndex)
                            commandList.Add(targetReg)
                        End If
                    ' This branch does not consult ControlDictionary. It writes LP1_VR_EN_SEL and,
                    ' for each non-zero choice, one pad-select register that routes loop B's
                    ' enable from that pin. The three part-number tables differ in which pins they
                    ' offer and in what order.
                    Case cboVrEnSelectionLoopB.Name
                        If GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE14286A" Then
                            Select Case cboVrEnSelectionLoopB.SelectedIndex
                                ' Choice 0 writes only LP1_VR_EN_SEL = 0. Any pad-select register
                                ' set by an earlier choice is neither rewritten nor listed.
                                Case 0
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VR_EN_SEL, &B0)
                                Case 1
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VR_EN_SEL, &B10)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.GP0_PAD_SEL, &B1)
                                    commandList.Add(Sequoia.GP0_PAD_SEL)
                                Case 2
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VR_EN_SEL, &B10)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.GP1_PAD_SEL, &B1)
                                    commandList.Add(Sequoia.GP1_PAD_SEL)
                                Case 3
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VR_EN_SEL, &B10)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT2_PAD_SEL, &B1)
                                    commandList.Add(Sequoia.FAULT2_PAD_SEL)
                                Case 4
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VR_EN_SEL, &B10)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT1_PAD_SEL, &B1)
                                    commandList.Add(Sequoia.FAULT1_PAD_SEL)
                                Case 5
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VR_EN_SEL, &B10)
                                    ' The IMON choice in each of the three tables writes
                                    ' IMON_PAD_SEL = &B1000 and MDAC_EN = 0, registers that
                                    ' cboIMONFunction also writes. Whichever of the two controls
                                    ' is visited later in the traversal therefore decides the
                                    ' values left behind. &B1000 is position 6 in the first two
                                    ' IMON tables and position 5 in the default one.
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B1000)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                    commandList.Add(Sequoia.IMON_PAD_SEL)
                                    commandList.Add(Sequoia.MDAC_EN)
                            End Select
                        ElseIf GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12250B" Or GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12250C" Then
                            Select Case cboVrEnSelectionLoopB.SelectedIndex
                                Case 0
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VR_EN_SEL, &B0)
                                Case 1
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VR_EN_SEL, &B10)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.GP0_PAD_SEL, &B1)
                                    commandList.Add(Sequoia.GP0_PAD_SEL)
                                Case 2
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VR_EN_SEL, &B10)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.GP1_PAD_SEL, &B1)
                                    commandList.Add(Sequoia.GP1_PAD_SEL)
                                Case 3
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VR_EN_SEL, &B10)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B1000)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                    commandList.Add(Sequoia.IMON_PAD_SEL)
                                    commandList.Add(Sequoia.MDAC_EN)
                            End Select
                        Else
                            ' Any other part offers GP0, FAULT1 and the IMON pin. FAULT1 sits at
                            ' position 2 here but at position 4 in the first part table, so the
                            ' same position means a different pin depending on the part.
                            Select Case cboVrEnSelectionLoopB.SelectedIndex
                                Case 0
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VR_EN_SEL, &B0)
                                Case 1
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VR_EN_SEL, &B10)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.GP0_PAD_SEL, &B1)
                                    commandList.Add(Sequoia.GP0_PAD_SEL)
                                Case 2
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VR_EN_SEL, &B10)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT1_PAD_SEL, &B1)
                                    commandList.Add(Sequoia.FAULT1_PAD_SEL)
                                Case 3
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VR_EN_SEL, &B10)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, &B1000)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, &B0)
                                    commandList.Add(Sequoia.IMON_PAD_SEL)
                                    commandList.Add(Sequoia.MDAC_EN)
                            End Select
                        End If
                        ' LP1_VR_EN_SEL is listed after any pad register. It is listed even when
                        ' the index matches no case, such as -1 or a position past the table, and
                        ' then nothing at all is written.
                        commandList.Add(Sequoia.LP1_VR_EN_SEL)
                    Case Else
                        ' Remaining combo boxes map straight from ControlDictionary and write
                        ' SelectedIndex unchanged, including -1 for an empty selection.
                        If ControlDictionary.ContainsKey(controlItem.Name) Then
                            Dim targetReg As RegisterClass = ControlDictionary(controlItem.Name)
                            commandList.Add(targetReg)
                            Dim subTarget As ComboBox = controlItem
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, targetReg, subTarget.SelectedIndex)
                        End If
                End Select

            ' List boxes build a 36-bit fault mask from their selected items and spread it over
            ' three registers; a list box with any other name is ignored.
            Case GetType(ListBox)
                Select Case controlItem.Name
                    Case lstFault1SignalMapping.Name
                        ' The mask is held as a 36-character string of '0' and '1', with bit 35 as
                        ' the first character and bit 0 as the last. It starts as all zeros every
                        ' time, so the result reflects only the current selection and deselected
                        ' items clear their bits.
                        Dim tempString As String = "000000000000000000000000000000000000"
                        For Each index As Object In lstFault1SignalMapping.SelectedIndices
                            ' MaskBitIndex turns a list position into a mask bit number, which
                            ' must be 0 to 35. A larger value makes 35 - bitIndex negative, a
                            ' smaller one makes 36 - bitIndex exceed the string length, and in
                            ' either case Substring throws ArgumentOutOfRangeException.
                            Dim bitIndex As Integer = MaskBitIndex(index)
                            Dim leftSubString As String
                            ' The character for bit b sits at position 35 - b, and the string is
                            ' rebuilt around it. Example: b = 3 keeps characters 0 to 31, puts '1'
                            ' at position 32 and keeps characters 33 to 35. Setting a bit that is
                            ' already set leaves the string unchanged, so repeated indices do no
                            ' harm.
                            If bitIndex = 35 Then
                                leftSubString = ""
                            Else
                                leftSubString = tempString.Substring(0, 35 - bitIndex)
                            End If
                            Dim rightSubString As String
                            If bitIndex = 0 Then
                                rightSubString = ""
                            Else
                                rightSubString = tempString.Substring(36 - bitIndex)
                            End If
                            tempString = leftSubString & "1" & rightSubString
                        Next

                        ' The slices split the string by bit range: characters 20 to 35 hold bits
                        ' 15 to 0, characters 6 to 19 hold bits 29 to 16, and characters 0 to 5
                        ' hold bits 35 to 30. Each slice is converted with its lowest bit at its
                        ' last character.
                        Dim maskValueLsbUI16 As Integer = Bin2Int(tempString.Substring(20, 16), False)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT1_MASK_15_0, maskValueLsbUI16)

                        ' Example: selecting only the item for bit 17 sets character 18, which is
                        ' offset 12 in this 14-character slice. FAULT1_MASK_29_16 then receives 2
                        ' and the other two registers receive 0.
                        Dim maskValueMsbS14 As Integer = Bin2Int(tempString.Substring(6, 14), False)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT1_MASK_29_16, maskValueMsbS14)

                        Dim maskValueMsbS6 As Integer = Bin2Int(tempString.Substring(0, 6), False)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT1_MASK_35_30, maskValueMsbS6)

                        ' All three mask registers are listed even when the selection is empty, in
                        ' which case each one was written as 0.
                        commandList.Add(Sequoia.FAULT1_MASK_15_0)
                        commandList.Add(Sequoia.FAULT1_MASK_29_16)
                        commandList.Add(Sequoia.FAULT1_MASK_35_30)
                    ' The Fault2 list uses the same construction, writing to the FAULT2_MASK
                    ' registers, and its MaskBitIndex results must also stay within 0 to 35.
                    Case lstFault2SignalMapping.Name
                        Dim tempString As String = "000000000000000000000000000000000000"
                        For Each index As Object In lstFault2SignalMapping.SelectedIndices
                            Dim bitIndex As Integer = MaskBitIndex(index)
                            Dim leftSubString As String
                            If bitIndex = 35 Then
                                leftSubString = ""
                            Else
                                leftSubString = tempString.Substring(0, 35 - bitIndex)
                            End If
                            Dim rightSubString As String
                            If bitIndex = 0 Then
                                rightSubString = ""
                            Else
                                rightSubString = tempString.Substring(36 - bitIndex)
                            End If
                            tempString = leftSubString & "1" & rightSubString
                        Next

                        Dim maskValueLsbUI16 As Integer = Bin2Int(tempString.Substring(20, 16), False)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT2_MASK_15_0, maskValueLsbUI16)

                        Dim maskValueMsbS14 As Integer = Bin2Int(tempString.Substring(6, 14), False)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT2_MASK_29_16, maskValueMsbS14)

                        Dim maskValueMsbS6 As Integer = Bin2Int(tempString.Substring(0, 6), False)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.FAULT2_MASK_35_30, maskValueMsbS6)

                        commandList.Add(Sequoia.FAULT2_MASK_15_0)
                        commandList.Add(Sequoia.FAULT2_MASK_29_16)
                        commandList.Add(Sequoia.FAULT2_MASK_35_30)
                End Select
        End Select
    End Sub

End Class
