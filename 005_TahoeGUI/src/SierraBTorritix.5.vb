' Turns the current state of the form's input controls into register values for the device picked
' by SelectedGroupIndex and SelectedDeviceIndex. UpdateRegisters starts at one control and
' recurses through TabControl pages and GroupBox children. For each CheckBox, NumericUpDown or
' ComboBox it reaches, it computes a value and stores it with
' UsbCommandModule.UpdateRegisterValue. It also appends each register it touched to the caller's
' commandList, so on return that list holds every register updated by the walk. Some controls
' write several related registers at once, and some read current register values first, so the
' device selection must not change during a walk.
#Region "Imports"

Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataVisualization.Charting

#End Region ' Imports

Partial Public Class SierraBTorritix
    Inherits System.Windows.Forms.Form

#Region "Form Functions to view/log registers"


#Region "Update Registers"
    ''' <summary>
    ''' This function searches through all controls on the form and updates registers accordingly
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        ' Shared by the CheckBox, NumericUpDown and default ComboBox branches; each of those
        ' branches looks it up again from ControlDictionary by the control's Name before using it.
        Dim reg As RegisterClass
        ' Matching is on the exact runtime type, so a control derived from one of these types
        ' matches no case. Containers other than TabControl and GroupBox, such as a Panel, are not
        ' descended into, and labels, buttons and similar controls are ignored.
        Select Case controlItem.GetType
            Case GetType(TabControl)
                ' TabPages holds every page, not only the selected one, so controls on hidden tabs
                ' are written too.
                For Each tabPage As TabPage In DirectCast(controlItem, TabControl).TabPages
                    For Each subControl As Control In tabPage.Controls
                        ' Each child goes through the same dispatch, so nesting such as a GroupBox
                        ' inside a tab page inside another TabControl is handled at any depth.
                        UpdateRegisters(subControl, commandList)
                    Next

                Next
            ' A GroupBox adds no register of its own; only the controls inside it are visited, in
            ' the order of its Controls collection.
            Case GetType(GroupBox)
                For Each subControl As Control In DirectCast(controlItem, GroupBox).Controls
                    UpdateRegisters(subControl, commandList)
                Next

            Case GetType(CheckBox)
                ' Every CheckBox reached must have an entry in ControlDictionary keyed by its
                ' Name, because the lookup happens before the name is checked against the special
                ' cases below.
                reg = ControlDictionary.Item(controlItem.Name)
                ' The current value is read before any write so that the bit-field cases below can
                ' change one bit and keep the others. Only those cases use it.
                Dim registerValue As Integer = UsbCommandModule.GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                ' The register is recorded before its value is updated. The list does no
                ' de-duplication, so a register shared by several controls is appended once per
                ' control.
                commandList.Add(reg)
                Dim ckbBox As CheckBox
                ckbBox = DirectCast(controlItem, CheckBox)
                Select Case controlItem.Name
                    Case chkEnableDriverID.Name
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Bln2Int(ckbBox.Checked))
                        ' The same checked state also goes to SierraB.DRIVER_ID_EN. Only reg is
                        ' appended to commandList in this branch.
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.DRIVER_ID_EN, Bln2Int(chkEnableDriverID.Checked))
                    Case chkDriverId0V.Name
                        ' Read-modify-write of bit 0: &HFFFFFFFE clears only bit 0, and the
                        ' Bln2Int result is ORed back in. For example, with a current value of 6,
                        ' the mask gives 6, and the result is 7 if Bln2Int returns 1 or 6 if it
                        ' returns 0.
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, (registerValue And &HFFFFFFFE) Or Bln2Int(ckbBox.Checked))
                    Case chkDriverId1v2.Name
                        ' Same pattern for bit 1 (weight 2): &HFFFFFFFD clears that bit, and the
                        ' Bln2Int result times 2 sets it again. With a current value of 15,
                        ' clearing gives 13, and a result of 1 from Bln2Int brings it back to 15.
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, (registerValue And &HFFFFFFFD) Or (Bln2Int(ckbBox.Checked) * 2))
                    Case chkDriverId2v1.Name
                        ' Bit 2 (weight 4): &HFFFFFFFB clears it, and the Bln2Int result times 4
                        ' is ORed in. With a current value of 4, clearing gives 0, and a result of
                        ' 1 gives 4 again.
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, (registerValue And &HFFFFFFFB) Or (Bln2Int(ckbBox.Checked) * 4))
                    Case chkDriverId3v3.Name
                        ' Bit 3 (weight 8): &HFFFFFFF7 clears it, and the Bln2Int result times 8
                        ' is ORed in. The four driver ID boxes therefore each touch a different
                        ' bit and leave the other three untouched.
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, (registerValue And &HFFFFFFF7) Or (Bln2Int(ckbBox.Checked) * 8))
                    Case Else
                        ' Any other CheckBox replaces the whole register value with the Bln2Int
                        ' result. No masking is applied, so other bits in that register are not
                        ' kept.
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Bln2Int(ckbBox.Checked))
                End Select
            Case GetType(NumericUpDown)
                ' As with CheckBox, each NumericUpDown must have a ControlDictionary entry under
                ' its Name, and the register's Offset and Length are used below.
                reg = ControlDictionary.Item(controlItem.Name)
                Dim registerValue As Integer
                Dim intBox As NumericUpDown
                intBox = DirectCast(controlItem, NumericUpDown)
                Select Case controlItem.Name
                    Case nudLoopAIsenGainTc.Name, nudLoopBIsenGainTC.Name
                        ' Converts the displayed value to a step count: subtract the register
                        ' Offset, then divide by the control's Increment. For example, Value 1.5,
                        ' Offset 0.5 and Increment 0.25 give (1.5-0.5)/0.25 = 4. The Decimal
                        ' result is narrowed into an Integer.
                        registerValue = (intBox.Value - reg.Offset) / intBox.Increment
                        ' A value below Offset gives a negative count, for example -2. That count
                        ' is passed through Int2UInt with the register Length instead of being
                        ' written directly.
                        If registerValue < 0 Then
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Int2UInt(registerValue, reg.Length))
                        Else
                            ' Zero or positive counts are written unchanged, for example 4 in the
                            ' trace above.
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, registerValue)
                        End If
                    Case nudLoopAIsenGain.Name, nudLoopBIsenGain.Name
                        ' The gain controls divide by Increment only and ignore reg.Offset. Value
                        ' 3 with Increment 0.5 writes 6. There is no negative-value branch here.
                        registerValue = intBox.Value / intBox.Increment
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, registerValue)

                    Case Else
                        ' Every other NumericUpDown uses the same Offset-and-Increment conversion
                        ' as the gain temperature controls. A Value equal to Offset writes 0.
                        registerValue = (intBox.Value - reg.Offset) / intBox.Increment
                        If registerValue < 0 Then
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Int2UInt(registerValue, reg.Length))
                        Else
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, registerValue)
                        End If
                End Select
                ' Unlike the CheckBox branch, the register is appended after its value has been
                ' updated. Every NumericUpDown path reaches this line.
                commandList.Add(reg)
            Case GetType(ComboBox)
                Select Case controlItem.Name
                    ' The IMON function combo drives a set of registers taken from SierraB rather
                    ' than from ControlDictionary. Which registers and values are used depends
                    ' only on SelectedIndex.
                    Case cboImonFunction.Name
                        Dim cboBox As ComboBox
                        Dim registerValue As Integer

                        cboBox = DirectCast(controlItem, ComboBox)
                        ' SelectedIndex is -1 when nothing is selected. That value matches none of
                        ' the numbered cases and so takes the Case Else path below.
                        registerValue = cboBox.SelectedIndex
                        Select Case registerValue
                            ' Indexes 0 through 10 set MDAC_EN and MDAC_IMON_SEL to 0 and write a
                            ' pad code to IMON_PAD_SEL. The codes are not consecutive: index 3
                            ' writes 4, index 6 writes 8 and index 8 writes 11, so some code
                            ' values are never produced.
                            Case 0 'if vccsa_pad
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IMON_PAD_SEL, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_EN, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IMON_SEL, 0)
                            Case 1 'if vccin pad
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IMON_PAD_SEL, 1)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_EN, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IMON_SEL, 0)
                            Case 2 'if vsscsa_pad
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IMON_PAD_SEL, 2)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_EN, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IMON_SEL, 0)
                            Case 3 'if VssIn_pad
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IMON_PAD_SEL, 4)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_EN, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IMON_SEL, 0)

                            ' Index 4 writes IMON_PAD_SEL 5. Per the case comment, this one code
                            ' covers three pads.
                            Case 4 'if eaSeBoost_pad or ventest pad or VddqSense pad
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IMON_PAD_SEL, 5)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_EN, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IMON_SEL, 0)
                            Case 5 'if PSYS_PAD pad
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IMON_PAD_SEL, 6)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_EN, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IMON_SEL, 0)

                            Case 6 'if VccDie_pad
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IMON_PAD_SEL, 8)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_EN, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IMON_SEL, 0)
                            Case 7 'if Vout_pad pad
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IMON_PAD_SEL, 9)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_EN, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IMON_SEL, 0)
                            Case 8 'if vccrampup_pad
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IMON_PAD_SEL, 11)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_EN, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IMON_SEL, 0)
                            Case 9 'if vnn1_pad
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IMON_PAD_SEL, 12)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_EN, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IMON_SEL, 0)
                            Case 10 'if vnn2_pad
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IMON_PAD_SEL, 13)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_EN, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IMON_SEL, 0)
                            ' Index 11 is the only case with MDAC_IMON_SEL set to 1. It writes
                            ' IMON_PAD_SEL 0 and MDAC_EN 1 but appends none of the extra MDAC or
                            ' TBUS registers.
                            Case 11 'if Vcc_psyscommon pad
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IMON_PAD_SEL, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_EN, 1)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IMON_SEL, 1)
                            ' Indexes 12 through 18 and Case Else share one block. IMON_PAD_SEL is
                            ' 0, MDAC_EN is 1, MDAC_IMON_SEL is 0, and the four format and shift
                            ' fields are fixed at 1, 0, 0, 0. Only TBUS_SUBBLK changes between
                            ' cases.
                            Case 12 'if Vcc_psys MDAC(1) reg
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IMON_PAD_SEL, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_EN, 1)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IMON_SEL, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_OUT_SIGN_FORMAT, 1)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IN_UNSIGNED_FORMAT, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_NEG_IGNORE, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_SHIFT, 0)
                                ' TBUS_SUBBLK is SelectedIndex minus 11 for indexes 12 to 18. For
                                ' example, index 15 writes 4 and index 18 writes 7. TBUS_BLK 5 and
                                ' TBUS_SEL 8 are the same in every case.
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TBUS_SUBBLK, 1)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TBUS_BLK, 5)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TBUS_SEL, 8)
                                ' The seven extra registers are appended only in the MDAC cases,
                                ' ahead of the three common registers appended after the Select.
                                ' For indexes 0 to 11 the list gets only those three.
                                commandList.Add(SierraB.MDAC_OUT_SIGN_FORMAT)
                                commandList.Add(SierraB.MDAC_IN_UNSIGNED_FORMAT)
                                commandList.Add(SierraB.MDAC_NEG_IGNORE)
                                commandList.Add(SierraB.MDAC_SHIFT)
                                commandList.Add(SierraB.TBUS_SUBBLK)
                                commandList.Add(SierraB.TBUS_BLK)
                                commandList.Add(SierraB.TBUS_SEL)
                            Case 13 'if Vnn1 MDAC(2) reg
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IMON_PAD_SEL, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_EN, 1)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IMON_SEL, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_OUT_SIGN_FORMAT, 1)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IN_UNSIGNED_FORMAT, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_NEG_IGNORE, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_SHIFT, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TBUS_SUBBLK, 2)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TBUS_BLK, 5)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TBUS_SEL, 8)
                                commandList.Add(SierraB.MDAC_OUT_SIGN_FORMAT)
                                commandList.Add(SierraB.MDAC_IN_UNSIGNED_FORMAT)
                                commandList.Add(SierraB.MDAC_NEG_IGNORE)
                                commandList.Add(SierraB.MDAC_SHIFT)
                                commandList.Add(SierraB.TBUS_SUBBLK)
                                commandList.Add(SierraB.TBUS_BLK)
                                commandList.Add(SierraB.TBUS_SEL)
                            Case 14 'if Vnn2 MDAC(3) reg
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IMON_PAD_SEL, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_EN, 1)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IMON_SEL, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_OUT_SIGN_FORMAT, 1)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IN_UNSIGNED_FORMAT, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_NEG_IGNORE, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_SHIFT, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TBUS_SUBBLK, 3)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TBUS_BLK, 5)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TBUS_SEL, 8)
                                commandList.Add(SierraB.MDAC_OUT_SIGN_FORMAT)
                                commandList.Add(SierraB.MDAC_IN_UNSIGNED_FORMAT)
                                commandList.Add(SierraB.MDAC_NEG_IGNORE)
                                commandList.Add(SierraB.MDAC_SHIFT)
                                commandList.Add(SierraB.TBUS_SUBBLK)
                                commandList.Add(SierraB.TBUS_BLK)
                                commandList.Add(SierraB.TBUS_SEL)
                            Case 15 'if Vcc_gt MDAC(4) reg
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IMON_PAD_SEL, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_EN, 1)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IMON_SEL, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_OUT_SIGN_FORMAT, 1)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IN_UNSIGNED_FORMAT, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_NEG_IGNORE, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_SHIFT, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TBUS_SUBBLK, 4)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TBUS_BLK, 5)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TBUS_SEL, 8)
                                commandList.Add(SierraB.MDAC_OUT_SIGN_FORMAT)
                                commandList.Add(SierraB.MDAC_IN_UNSIGNED_FORMAT)
                                commandList.Add(SierraB.MDAC_NEG_IGNORE)
                                commandList.Add(SierraB.MDAC_SHIFT)
                                commandList.Add(SierraB.TBUS_SUBBLK)
                                commandList.Add(SierraB.TBUS_BLK)
                                commandList.Add(SierraB.TBUS_SEL)
                            Case 16 'if Vddq_tx MDAC(5)reg
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IMON_PAD_SEL, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_EN, 1)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IMON_SEL, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_OUT_SIGN_FORMAT, 1)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IN_UNSIGNED_FORMAT, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_NEG_IGNORE, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_SHIFT, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TBUS_SUBBLK, 5)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TBUS_BLK, 5)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TBUS_SEL, 8)
                                commandList.Add(SierraB.MDAC_OUT_SIGN_FORMAT)
                                commandList.Add(SierraB.MDAC_IN_UNSIGNED_FORMAT)
                                commandList.Add(SierraB.MDAC_NEG_IGNORE)
                                commandList.Add(SierraB.MDAC_SHIFT)
                                commandList.Add(SierraB.TBUS_SUBBLK)
                                commandList.Add(SierraB.TBUS_BLK)
                                commandList.Add(SierraB.TBUS_SEL)
                            Case 17 'if Vnnaon MDAC(6) reg
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IMON_PAD_SEL, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_EN, 1)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IMON_SEL, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_OUT_SIGN_FORMAT, 1)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IN_UNSIGNED_FORMAT, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_NEG_IGNORE, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_SHIFT, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TBUS_SUBBLK, 6)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TBUS_BLK, 5)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TBUS_SEL, 8)
                                commandList.Add(SierraB.MDAC_OUT_SIGN_FORMAT)
                                commandList.Add(SierraB.MDAC_IN_UNSIGNED_FORMAT)
                                commandList.Add(SierraB.MDAC_NEG_IGNORE)
                                commandList.Add(SierraB.MDAC_SHIFT)
                                commandList.Add(SierraB.TBUS_SUBBLK)
                                commandList.Add(SierraB.TBUS_BLK)
                                commandList.Add(SierraB.TBUS_SEL)
                            Case 18 'if Vcc_ff MDAC(7) reg
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IMON_PAD_SEL, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_EN, 1)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IMON_SEL, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_OUT_SIGN_FORMAT, 1)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IN_UNSIGNED_FORMAT, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_NEG_IGNORE, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_SHIFT, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TBUS_SUBBLK, 7)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TBUS_BLK, 5)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TBUS_SEL, 8)
                                commandList.Add(SierraB.MDAC_OUT_SIGN_FORMAT)
                                commandList.Add(SierraB.MDAC_IN_UNSIGNED_FORMAT)
                                commandList.Add(SierraB.MDAC_NEG_IGNORE)
                                commandList.Add(SierraB.MDAC_SHIFT)
                                commandList.Add(SierraB.TBUS_SUBBLK)
                                commandList.Add(SierraB.TBUS_BLK)
                                commandList.Add(SierraB.TBUS_SEL)
                            ' Case Else covers SelectedIndex 19 and above and also -1. It writes
                            ' TBUS_SUBBLK 8 with the same fixed MDAC settings, so an empty
                            ' selection still enables the MDAC path.
                            Case Else
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.IMON_PAD_SEL, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_EN, 1)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IMON_SEL, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_OUT_SIGN_FORMAT, 1)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_IN_UNSIGNED_FORMAT, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_NEG_IGNORE, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.MDAC_SHIFT, 0)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TBUS_SUBBLK, 8)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TBUS_BLK, 5)
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TBUS_SEL, 8)
                                commandList.Add(SierraB.MDAC_OUT_SIGN_FORMAT)
                                commandList.Add(SierraB.MDAC_IN_UNSIGNED_FORMAT)
                                commandList.Add(SierraB.MDAC_NEG_IGNORE)
                                commandList.Add(SierraB.MDAC_SHIFT)
                                commandList.Add(SierraB.TBUS_SUBBLK)
                                commandList.Add(SierraB.TBUS_BLK)
                                commandList.Add(SierraB.TBUS_SEL)
                        End Select

                        ' These three are written in every branch above, so they are appended once
                        ' after the Select whatever the index.
                        commandList.Add(SierraB.IMON_PAD_SEL)
                        commandList.Add(SierraB.MDAC_EN)
                        commandList.Add(SierraB.MDAC_IMON_SEL)
                    ' The phase selection combo writes TMUXB_SUBBLK. How an index maps to a
                    ' sub-block code depends on the device's current LOOP_MODE, so the same index
                    ' can give different codes in different modes.
                    Case cboPhaseSelection.Name
                        ' LOOP_MODE is read, not written, here. If the control that sets it was
                        ' visited earlier in the same walk, the mapping below uses that newly
                        ' stored mode.
                        Dim currentLoopMode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LOOP_MODE)
                        Select Case currentLoopMode
                            ' Mode 0: indexes up to 6 pass through unchanged, index 7 writes 8,
                            ' and any higher index writes 7. An index of -1 also passes the first
                            ' test and is written as -1.
                            Case 0
                                If cboPhaseSelection.SelectedIndex <= 6 Then
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TMUXB_SUBBLK, cboPhaseSelection.SelectedIndex)
                                Else
                                    If cboPhaseSelection.SelectedIndex = 7 Then
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TMUXB_SUBBLK, 8)
                                    Else
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TMUXB_SUBBLK, 7)
                                    End If
                                End If
                            ' Mode 1 writes the index unchanged, with no remapping.
                            Case 1
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TMUXB_SUBBLK, cboPhaseSelection.SelectedIndex)
                            Case 2
                                ' Mode 2: indexes 0 to 4 pass through, then the codes run
                                ' downward: 5 writes 8, 6 writes 7, 7 writes 6, and any higher
                                ' index writes 5.
                                If cboPhaseSelection.SelectedIndex <= 4 Then
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TMUXB_SUBBLK, cboPhaseSelection.SelectedIndex)
                                Else
                                    If cboPhaseSelection.SelectedIndex = 5 Then
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TMUXB_SUBBLK, 8)
                                    ElseIf cboPhaseSelection.SelectedIndex = 6 Then
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TMUXB_SUBBLK, 7)
                                    ElseIf cboPhaseSelection.SelectedIndex = 7 Then
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TMUXB_SUBBLK, 6)
                                    Else
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TMUXB_SUBBLK, 5)
                                    End If
                                End If
                            ' Mode 3: indexes 0 to 3 pass through, 4 writes 5, and anything higher
                            ' writes 4. So index 5 writes code 4 and index 4 writes code 5.
                            Case 3
                                If cboPhaseSelection.SelectedIndex <= 3 Then
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TMUXB_SUBBLK, cboPhaseSelection.SelectedIndex)
                                Else
                                    If cboPhaseSelection.SelectedIndex = 4 Then
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TMUXB_SUBBLK, 5)
                                    Else
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TMUXB_SUBBLK, 4)
                                    End If
                                End If

                            ' Mode 4 depends on the device's PartNumber string. For the two listed
                            ' part numbers, indexes up to 4 pass through and anything higher
                            ' writes 8. Other part numbers write the index unchanged.
                            Case 4
                                If (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber =
                                        "XDPE12254B") Or (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE12254C") Then
                                    'derebit revision B supports 1φ. This configuration change will be removed when C version replaces the modified B version of the silicon.
                                    If cboPhaseSelection.SelectedIndex <= 4 Then
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TMUXB_SUBBLK, cboPhaseSelection.SelectedIndex)
                                    Else
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TMUXB_SUBBLK, 8)
                                    End If
                                Else
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TMUXB_SUBBLK, cboPhaseSelection.SelectedIndex)
                                End If
                            ' Mode 5: indexes 0 to 5 pass through, 6 writes 8, 7 writes 7, and any
                            ' higher index writes 6.
                            Case 5
                                If cboPhaseSelection.SelectedIndex <= 5 Then
                                    UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TMUXB_SUBBLK, cboPhaseSelection.SelectedIndex)
                                Else
                                    If cboPhaseSelection.SelectedIndex = 6 Then
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TMUXB_SUBBLK, 8)
                                    ElseIf cboPhaseSelection.SelectedIndex = 7 Then
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TMUXB_SUBBLK, 7)
                                    Else
                                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TMUXB_SUBBLK, 6)
                                    End If
                                End If
                            ' Mode 6 writes the index unchanged.
                            Case 6
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TMUXB_SUBBLK, cboPhaseSelection.SelectedIndex)
                            ' Any other LOOP_MODE value also writes the index unchanged.
                            Case Else
                                UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TMUXB_SUBBLK, cboPhaseSelection.SelectedIndex)
                        End Select
                        ' TMUXB_SUBBLK is appended whichever loop-mode branch ran. It comes before
                        ' TMUXB_SEL and TMUXB_BLK, which are updated next.
                        commandList.Add(SierraB.TMUXB_SUBBLK)
                        ' Index 0 writes 0 to both TMUXB_SEL and TMUXB_BLK. Every other index,
                        ' including -1, writes TMUXB_SEL 1 and TMUXB_BLK 10.
                        If cboPhaseSelection.SelectedIndex = 0 Then
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TMUXB_SEL, 0)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TMUXB_BLK, 0)
                        Else
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TMUXB_SEL, 1)
                            UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.TMUXB_BLK, 10)
                        End If
                        ' Both registers are appended on either path, so each phase-selection
                        ' visit adds exactly three registers to the list.
                        commandList.Add(SierraB.TMUXB_SEL)
                        commandList.Add(SierraB.TMUXB_BLK)
                    ' Any other ComboBox maps to one register through ControlDictionary. Its
                    ' SelectedIndex is written as the value, so the item order in the combo must
                    ' match the register's encoding. For example, the third item writes 2.
                    Case Else
                        reg = ControlDictionary.Item(controlItem.Name)
                        commandList.Add(reg)
                        Dim cboBox As ComboBox
                        cboBox = DirectCast(controlItem, ComboBox)
                        ' An empty selection gives SelectedIndex -1, and that is passed to
                        ' UpdateRegisterValue as is.
                        UsbCommandModule.UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, cboBox.SelectedIndex)
                End Select
            Case GetType(TextBox)

        End Select
    End Sub

#End Region ' Update Registers


#End Region ' Form Functions to view/log registers


End Class
