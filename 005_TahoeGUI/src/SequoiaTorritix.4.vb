' Walks a tree of Windows Forms controls and copies the state of each recognised input control
' into the stored register values for the device chosen by SelectedGroupIndex and
' SelectedDeviceIndex. Each register it writes is appended to a list the caller supplies.
' TabControl pages, GroupBox and Panel controls are entered recursively, so one call on a
' top-level container reaches every nested leaf. Most leaves are looked up by name in
' ControlDictionary, which gives the RegisterClass to write. Two combo boxes skip that map and
' instead set several registers from fixed tables. Values go through
' UsbCommandModule.GetRegisterValue and UpdateRegisterValue, keyed by the two selection indices,
' while the list holds only RegisterClass references.
Imports PowerClient.TahoeParameters
Imports TahoeGUI.UtilityModule
Imports TahoeGUI.UsbHidPort
Imports PowerClient
Imports ControlExtensions
Imports TahoeGUI.FormStateManager
Imports TahoeSequoiaModule
Imports System.Windows.Forms
Partial Public Class SequoiaTorritix
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Recursive entry point. The same commandList object is passed to every nested call, so it
    ''' gathers registers from the whole tree in visiting order. List.Add does not check for
    ''' duplicates, so a register reached from two controls, or from two paths, appears more than
    ''' once. A control with no matching branch, or a leaf with no ControlDictionary entry, adds
    ''' nothing and writes nothing.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        ' The tests below compare the exact runtime type, not assignability. A control whose class
        ' only derives from one of these types, such as a FlowLayoutPanel deriving from Panel,
        ' matches no branch, and its children are never visited. TextBox matches a branch that
        ' does nothing.
        Dim controlType As Type = controlItem.[GetType]()
        ' Only controls on the pages are visited; the TabControl itself has no register.
        If controlType = GetType(TabControl) Then
            Dim tabItem As TabControl = DirectCast(controlItem, TabControl)
            ' Every page is walked, not just the selected one, so controls on hidden tabs are
            ' written as well. Within a page, children follow the order of the Controls
            ' collection.
            For Each page As TabPage In tabItem.TabPages
                For Each childControl As Control In page.Controls
                    UpdateRegisters(childControl, commandList)
                Next
            Next
        ElseIf controlType = GetType(GroupBox) Then
            ' GroupBox children are walked in Controls collection order, and that order decides
            ' where their registers land in commandList.
            Dim groupControl As GroupBox = DirectCast(controlItem, GroupBox)
            For Each childControl As Control In groupControl.Controls
                UpdateRegisters(childControl, commandList)
            Next
        ElseIf controlType = GetType(Panel) Then
            ' Same recursion as for GroupBox. TabPage never reaches this test, because pages are
            ' walked directly through TabPages above.
            Dim groupControl As Panel = DirectCast(controlItem, Panel)
            For Each childControl As Control In groupControl.Controls
                UpdateRegisters(childControl, commandList)
            Next
        ElseIf controlType = GetType(CheckBox) Then
            ' Unmapped check boxes are skipped silently. A mapped one always has its register
            ' appended, before any write, whichever case below runs.
            If ControlDictionary.ContainsKey(controlItem.Name) Then
                Dim reg = ControlDictionary(controlItem.Name)
                ' Stored value of the register, read once before any write in this call. The
                ' per-bit cases below merge the box's state into this snapshot, so the register's
                ' other bits keep their stored values.
                Dim value As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                commandList.Add(reg)
                Dim checkBoxControl As CheckBox = DirectCast(controlItem, CheckBox)
                ' Cases are chosen by comparing the control's Name with the designer fields'
                ' names. Each checkbox name must therefore be unique and match its
                ' ControlDictionary key.
                Select Case controlItem.Name
                    Case chkEnableDriverID.Name
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Bln2Int(checkBoxControl.[Checked]))
                        ' Here the box is chkEnableDriverID itself, so the mapped register and
                        ' DRIVER_ID_EN both get the same checked state. Only the mapped register
                        ' was appended above; DRIVER_ID_EN is written but not added to commandList
                        ' by this branch.
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.DRIVER_ID_EN, Bln2Int(chkEnableDriverID.Checked))
                        Exit Select
                    Case chkDriverId0V.Name
                        ' Bit 0 read-modify-write: clear bit 0 in the snapshot, then OR in the box
                        ' state. If Bln2Int yields 1 for a checked box, a stored &HA (1010b)
                        ' becomes &HB (1011b) when checked and stays &HA when unchecked.
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, (value And Not &H1) Or Bln2Int(checkBoxControl.[Checked]))
                        Exit Select
                    Case chkDriverId1v2.Name
                        ' Same pattern on bit 1, with the box state multiplied by &H2 to land in
                        ' that bit. A stored 5 (0101b) becomes 7 (0111b) when checked and stays 5
                        ' when unchecked.
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, (value And Not &H2) Or Bln2Int(checkBoxControl.[Checked]) * &H2)
                        Exit Select
                    Case chkDriverId2v1.Name
                        ' Bit 2 uses mask &H4 and multiplier 4. A stored 3 (0011b) becomes 7
                        ' (0111b) when checked, while a stored 7 unchecked becomes 3.
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, (value And Not &H4) Or Bln2Int(checkBoxControl.[Checked]) * 4)
                        Exit Select
                    Case chkDriverId3v3.Name
                        ' Bit 3 uses mask &H8 and multiplier 8; a stored 1 becomes 9 (1001b) when
                        ' checked. Each of the four driver-ID boxes touches only its own bit, so
                        ' boxes mapped to one register do not overwrite each other's bits.
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, (value And Not &H8) Or Bln2Int(checkBoxControl.[Checked]) * 8)
                        Exit Select
                    Case Else
                        ' Any other mapped checkbox writes its state as the whole register value,
                        ' with no masking, replacing everything stored in that register.
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Bln2Int(checkBoxControl.[Checked]))
                        Exit Select
                End Select
            End If
        ElseIf controlType = GetType(NumericUpDown) Then
            ' As with check boxes, unmapped NumericUpDown controls are skipped. A mapped one is
            ' appended once, after its write, at the end of this branch.
            If ControlDictionary.ContainsKey(controlItem.Name) Then
                Dim reg = ControlDictionary(controlItem.Name)
                Dim value As Integer
                ' value becomes the raw register code: the displayed number turned into a count of
                ' the control's Increment steps.
                Dim numericControl As NumericUpDown = DirectCast(controlItem, NumericUpDown)
                Select Case controlItem.Name
                    ' The two gain-TC controls use exactly the same formula and negative handling
                    ' as Case Else below.
                    Case nudLoopAIsenGainTc.Name, nudLoopBIsenGainTC.Name
                        ' Code = (Value - reg.Offset) / Increment, computed in Single and rounded
                        ' by CInt to the nearest integer, with ties going to the even number. For
                        ' example, Value 1.5 with Offset 0.5 and Increment 0.25 gives 1.0 / 0.25 =
                        ' 4.
                        value = CInt((Convert.ToSingle(numericControl.Value) - reg.Offset) / Convert.ToSingle(numericControl.Increment))

                        ' A negative code is passed through Int2UInt together with reg.Length
                        ' instead of being written as a negative Integer. For example, Value -0.5
                        ' with Offset 0 and Increment 0.25 gives -2. Zero and positive codes are
                        ' written unchanged.
                        If value < 0 Then
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Int2UInt(value, reg.Length))
                        Else
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, value)
                        End If

                    ' The two gain controls ignore reg.Offset and have no negative branch.
                    Case nudLoopAIsenGain.Name, nudLoopBIsenGain.Name
                        ' Division is done in Decimal, since Value and Increment are both Decimal,
                        ' and then rounded by CInt. Value 3 with Increment 0.5 gives 6. A negative
                        ' quotient would be written as a plain negative Integer.
                        value = CInt(numericControl.Value / numericControl.Increment)
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, value)
                    Case Else
                        ' General formula, the same as in the gain-TC case. Value 2 with Offset 0
                        ' and Increment 0.1 gives a Single quotient near 20, which CInt rounds to
                        ' 20.
                        value = CInt((Convert.ToSingle(numericControl.Value) - reg.Offset) / Convert.ToSingle(numericControl.Increment))
                        If value < 0 Then
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Int2UInt(value, reg.Length))
                        Else
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, value)
                        End If

                End Select
                ' Appended after the write, once per mapped NumericUpDown, whichever formula
                ' produced the value.
                commandList.Add(reg)
            End If
        ElseIf controlType = GetType(ComboBox) Then
            ' Combo boxes are dispatched by name first, and every path in this branch ends the
            ' method.
            Select Case controlItem.Name
                ' This combo is not looked up in ControlDictionary. Its SelectedIndex picks a
                ' fixed combination of IMON_PAD_SEL, MDAC_EN and MDAC_IMON_SEL. From index 12 on,
                ' it also sets the MDAC format registers and the TBUS registers.
                Case cboImonFunction.Name
                    Dim comboControl = DirectCast(controlItem, ComboBox)
                    ' Indices 0 to 10 keep MDAC_EN and MDAC_IMON_SEL at 0 and write IMON_PAD_SEL
                    ' codes 0, 1, 2, 4, 5, 6, 8, 9, 11, 12 and 13. The codes skip values, so the
                    ' index cannot be written directly. In these cases the MDAC format and TBUS
                    ' registers are neither written nor appended, so they keep whatever is stored.
                    Select Case comboControl.SelectedIndex
                        Case 0 '(0.2uA/LSB)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, 0)
                        Case 1 '(0.4uA/LSB)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, 1)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, 0)
                        Case 2 '(0.8uA/LSB)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, 2)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, 0)
                        Case 3 '(1.6uA/LSB)
                            ' Index 3 writes code 4, not 3. Codes 3, 7 and 10 are never produced
                            ' for IMON_PAD_SEL by this combo.
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, 4)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, 0)
                        Case 4 '(3.2uA/LSB)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, 5)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, 0)
                        Case 5 '(6.4uA/LSB)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, 6)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, 0)
                        Case 6 '(51.2uA/LSB)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, 8)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, 0)
                        Case 7 '(102.4uA/LSB)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, 9)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, 0)
                        Case 8 '(409.6uA/LSB)
                            ' Index 8 jumps from code 9 straight to 11, so from here on each code
                            ' is the index plus 3.
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, 11)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, 0)
                        Case 9 '(819.2uA/LSB)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, 12)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, 0)
                        Case 10 '(1638.4uA/LSB)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, 13)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, 0)
                        ' Index 11 is the only case that sets MDAC_IMON_SEL to 1. It turns MDAC_EN
                        ' on but, like indices 0 to 10, leaves the format and TBUS registers
                        ' untouched.
                        Case 11 'DAC Mode (0.2uA/LSB)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, 1)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, 1)

                        ' Indices 12 to 18 share one template: MDAC_EN 1, MDAC_IMON_SEL 0, fixed
                        ' format values (OUT_SIGN 1, IN_UNSIGNED 0, NEG_IGNORE 0, SHIFT 0),
                        ' TBUS_BLK 5 and TBUS_SEL 8. Only TBUS_SUBBLK changes, equal to the index
                        ' minus 11, so index 12 gives 1 and index 18 gives 7.
                        Case 12
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, 1)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_OUT_SIGN_FORMAT, 1)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IN_UNSIGNED_FORMAT, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_NEG_IGNORE, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_SHIFT, 0)
                            ' The only value that differs among indices 12 to 18 and Case Else.
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TBUS_SUBBLK, 1)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TBUS_BLK, 5)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TBUS_SEL, 8)

                            ' The seven extra registers are appended inside each case, because
                            ' indices 0 to 11 do not write them. The three registers common to
                            ' every index are appended after the Select.
                            commandList.Add(Sequoia.MDAC_OUT_SIGN_FORMAT)
                            commandList.Add(Sequoia.MDAC_IN_UNSIGNED_FORMAT)
                            commandList.Add(Sequoia.MDAC_NEG_IGNORE)
                            commandList.Add(Sequoia.MDAC_SHIFT)
                            commandList.Add(Sequoia.TBUS_SUBBLK)
                            commandList.Add(Sequoia.TBUS_BLK)
                            commandList.Add(Sequoia.TBUS_SEL)

                        Case 13
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, 1)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_OUT_SIGN_FORMAT, 1)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IN_UNSIGNED_FORMAT, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_NEG_IGNORE, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_SHIFT, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TBUS_SUBBLK, 2)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TBUS_BLK, 5)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TBUS_SEL, 8)

                            commandList.Add(Sequoia.MDAC_OUT_SIGN_FORMAT)
                            commandList.Add(Sequoia.MDAC_IN_UNSIGNED_FORMAT)
                            commandList.Add(Sequoia.MDAC_NEG_IGNORE)
                            commandList.Add(Sequoia.MDAC_SHIFT)
                            commandList.Add(Sequoia.TBUS_SUBBLK)
                            commandList.Add(Sequoia.TBUS_BLK)
                            commandList.Add(Sequoia.TBUS_SEL)

                        Case 14
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, 1)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_OUT_SIGN_FORMAT, 1)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IN_UNSIGNED_FORMAT, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_NEG_IGNORE, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_SHIFT, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TBUS_SUBBLK, 3)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TBUS_BLK, 5)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TBUS_SEL, 8)

                            commandList.Add(Sequoia.MDAC_OUT_SIGN_FORMAT)
                            commandList.Add(Sequoia.MDAC_IN_UNSIGNED_FORMAT)
                            commandList.Add(Sequoia.MDAC_NEG_IGNORE)
                            commandList.Add(Sequoia.MDAC_SHIFT)
                            commandList.Add(Sequoia.TBUS_SUBBLK)
                            commandList.Add(Sequoia.TBUS_BLK)
                            commandList.Add(Sequoia.TBUS_SEL)

                        Case 15
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, 1)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_OUT_SIGN_FORMAT, 1)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IN_UNSIGNED_FORMAT, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_NEG_IGNORE, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_SHIFT, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TBUS_SUBBLK, 4)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TBUS_BLK, 5)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TBUS_SEL, 8)

                            commandList.Add(Sequoia.MDAC_OUT_SIGN_FORMAT)
                            commandList.Add(Sequoia.MDAC_IN_UNSIGNED_FORMAT)
                            commandList.Add(Sequoia.MDAC_NEG_IGNORE)
                            commandList.Add(Sequoia.MDAC_SHIFT)
                            commandList.Add(Sequoia.TBUS_SUBBLK)
                            commandList.Add(Sequoia.TBUS_BLK)
                            commandList.Add(Sequoia.TBUS_SEL)
                        Case 16
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, 1)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_OUT_SIGN_FORMAT, 1)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IN_UNSIGNED_FORMAT, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_NEG_IGNORE, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_SHIFT, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TBUS_SUBBLK, 5)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TBUS_BLK, 5)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TBUS_SEL, 8)

                            commandList.Add(Sequoia.MDAC_OUT_SIGN_FORMAT)
                            commandList.Add(Sequoia.MDAC_IN_UNSIGNED_FORMAT)
                            commandList.Add(Sequoia.MDAC_NEG_IGNORE)
                            commandList.Add(Sequoia.MDAC_SHIFT)
                            commandList.Add(Sequoia.TBUS_SUBBLK)
                            commandList.Add(Sequoia.TBUS_BLK)
                            commandList.Add(Sequoia.TBUS_SEL)

                        Case 17
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, 1)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_OUT_SIGN_FORMAT, 1)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IN_UNSIGNED_FORMAT, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_NEG_IGNORE, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_SHIFT, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TBUS_SUBBLK, 6)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TBUS_BLK, 5)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TBUS_SEL, 8)

                            commandList.Add(Sequoia.MDAC_OUT_SIGN_FORMAT)
                            commandList.Add(Sequoia.MDAC_IN_UNSIGNED_FORMAT)
                            commandList.Add(Sequoia.MDAC_NEG_IGNORE)
                            commandList.Add(Sequoia.MDAC_SHIFT)
                            commandList.Add(Sequoia.TBUS_SUBBLK)
                            commandList.Add(Sequoia.TBUS_BLK)
                            commandList.Add(Sequoia.TBUS_SEL)
                        Case 18
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, 1)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_OUT_SIGN_FORMAT, 1)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IN_UNSIGNED_FORMAT, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_NEG_IGNORE, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_SHIFT, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TBUS_SUBBLK, 7)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TBUS_BLK, 5)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TBUS_SEL, 8)

                            commandList.Add(Sequoia.MDAC_OUT_SIGN_FORMAT)
                            commandList.Add(Sequoia.MDAC_IN_UNSIGNED_FORMAT)
                            commandList.Add(Sequoia.MDAC_NEG_IGNORE)
                            commandList.Add(Sequoia.MDAC_SHIFT)
                            commandList.Add(Sequoia.TBUS_SUBBLK)
                            commandList.Add(Sequoia.TBUS_BLK)
                            commandList.Add(Sequoia.TBUS_SEL)

                        ' Any index above 18, and also -1 when nothing is selected, lands here. It
                        ' writes the same template with TBUS_SUBBLK set to 8.
                        Case Else
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.IMON_PAD_SEL, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_EN, 1)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IMON_SEL, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_OUT_SIGN_FORMAT, 1)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_IN_UNSIGNED_FORMAT, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_NEG_IGNORE, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.MDAC_SHIFT, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TBUS_SUBBLK, 8)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TBUS_BLK, 5)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TBUS_SEL, 8)

                            commandList.Add(Sequoia.MDAC_OUT_SIGN_FORMAT)
                            commandList.Add(Sequoia.MDAC_IN_UNSIGNED_FORMAT)
                            commandList.Add(Sequoia.MDAC_NEG_IGNORE)
                            commandList.Add(Sequoia.MDAC_SHIFT)
                            commandList.Add(Sequoia.TBUS_SUBBLK)
                            commandList.Add(Sequoia.TBUS_BLK)
                            commandList.Add(Sequoia.TBUS_SEL)
                    End Select
                    ' Appended on every path, after any case-specific registers. For index 12 and
                    ' above, the list order is the four MDAC format registers, the three TBUS
                    ' registers, then these three.
                    commandList.Add(Sequoia.IMON_PAD_SEL)
                    commandList.Add(Sequoia.MDAC_EN)
                    commandList.Add(Sequoia.MDAC_IMON_SEL)
                    Exit Sub

                ' Also outside ControlDictionary. The TMUXB_SUBBLK code depends on both
                ' SelectedIndex and the stored LOOP_MODE value, so the same list position can give
                ' different codes in different modes.
                Case cboPhaseSelection.Name
                    ' LOOP_MODE is read through GetRegisterValue when this combo is visited, and
                    ' the mapping below follows whatever value that call returns.
                    Select Case UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LOOP_MODE)
                        Case 0
                            ' Mode 0 writes indices 0 to 6 as they are, writes 8 for index 7, and
                            ' writes 7 for anything above 7. A SelectedIndex of -1 passes the <= 6
                            ' test and is written as -1.
                            If cboPhaseSelection.SelectedIndex <= 6 Then
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TMUXB_SUBBLK, cboPhaseSelection.SelectedIndex)
                            ElseIf cboPhaseSelection.SelectedIndex = 7 Then
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TMUXB_SUBBLK, 8)
                            Else
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TMUXB_SUBBLK, 7)
                            End If
                        ' Modes 1, 4 and 6, like any unlisted mode handled in Case Else, write
                        ' SelectedIndex unchanged.
                        Case 1
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TMUXB_SUBBLK, cboPhaseSelection.SelectedIndex)
                        ' Mode 2 writes 0 to 4 as they are, then runs the tail backwards: index 5
                        ' writes 8, index 6 writes 7, index 7 writes 6, and 8 or more writes 5.
                        Case 2
                            If cboPhaseSelection.SelectedIndex <= 4 Then
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TMUXB_SUBBLK, cboPhaseSelection.SelectedIndex)
                            ElseIf cboPhaseSelection.SelectedIndex = 5 Then
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TMUXB_SUBBLK, 8)
                            ElseIf cboPhaseSelection.SelectedIndex = 6 Then
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TMUXB_SUBBLK, 7)
                            ElseIf cboPhaseSelection.SelectedIndex = 7 Then
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TMUXB_SUBBLK, 6)
                            Else
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TMUXB_SUBBLK, 5)
                            End If
                        ' Mode 3 writes 0 to 3 as they are, index 4 writes 5, and 5 or more writes
                        ' 4. Codes 4 and 5 therefore swap places relative to the list.
                        Case 3
                            If cboPhaseSelection.SelectedIndex <= 3 Then
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TMUXB_SUBBLK, cboPhaseSelection.SelectedIndex)
                            ElseIf cboPhaseSelection.SelectedIndex = 4 Then
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TMUXB_SUBBLK, 5)
                            Else
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TMUXB_SUBBLK, 4)
                            End If
                        Case 4
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TMUXB_SUBBLK, cboPhaseSelection.SelectedIndex)
                        ' Mode 5 writes 0 to 5 as they are, index 6 writes 8, index 7 writes 7,
                        ' and 8 or more writes 6.
                        Case 5
                            If cboPhaseSelection.SelectedIndex <= 5 Then
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TMUXB_SUBBLK, cboPhaseSelection.SelectedIndex)
                            ElseIf cboPhaseSelection.SelectedIndex = 6 Then
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TMUXB_SUBBLK, 8)
                            ElseIf cboPhaseSelection.SelectedIndex = 7 Then
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TMUXB_SUBBLK, 7)
                            Else
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TMUXB_SUBBLK, 6)
                            End If
                        Case 6
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TMUXB_SUBBLK, cboPhaseSelection.SelectedIndex)
                        Case Else
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TMUXB_SUBBLK, cboPhaseSelection.SelectedIndex)
                    End Select

                    ' Appended once, whichever mode branch ran.
                    commandList.Add(Sequoia.TMUXB_SUBBLK)

                    ' This choice ignores LOOP_MODE. Index 0 clears both TMUXB_SEL and TMUXB_BLK.
                    ' Every other index, including -1, sets TMUXB_SEL to 1 and TMUXB_BLK to 10.
                    If cboPhaseSelection.SelectedIndex = 0 Then
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TMUXB_SEL, 0)
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TMUXB_BLK, 0)
                    Else
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TMUXB_SEL, 1)
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.TMUXB_BLK, 10)
                    End If

                    ' Appended after TMUXB_SUBBLK, so this combo contributes SUBBLK, SEL and BLK
                    ' in that order.
                    commandList.Add(Sequoia.TMUXB_SEL)
                    commandList.Add(Sequoia.TMUXB_BLK)

                    Exit Sub
                ' Any other combo is mapped through ControlDictionary, and unmapped ones change
                ' nothing.
                Case Else
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        Dim reg = ControlDictionary(controlItem.Name)
                        commandList.Add(reg)
                        Dim comboControl = DirectCast(controlItem, ComboBox)
                        ' SelectedIndex is written directly as the register value, so the combo's
                        ' item order must match the register's code order. With no selection, -1
                        ' is written as it is.
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, comboControl.SelectedIndex)


                    End If
                    Exit Sub
            End Select
        ElseIf controlType = GetType(TextBox) Then
        End If
    End Sub

End Class
