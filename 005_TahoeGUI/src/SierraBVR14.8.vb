' Walks a tree of Windows Forms controls and turns the setting in each enabled input control into
' a register value for the device chosen by SelectedGroupIndex and SelectedDeviceIndex, appending
' each register it handles to a list the caller passes in. Tab controls, group boxes and panels
' are descended recursively; text boxes, check boxes, spinners and combo boxes are matched by
' exact type and then by control name. One-to-one settings go through ControlDictionary, and the
' others use fixed scales, tables or bit masks. Where a setting owns only some bits, the stored
' value is read with GetRegisterValue first, and the list can repeat a register.
Partial Public Class SierraBVR14
    Inherits Form

    ''' <summary>
    ''' Call it with a container or a single control and an existing list; it never clears
    ''' commandList, so entries from earlier calls stay. Each leaf control handled below updates the
    ''' stored register value and adds that register to commandList. After the call, the list names
    ''' every register this pass set, plus a few added without a value, as in the VID table cases.
    ''' Every update targets the same group and device indices, so one pass only ever changes one
    ''' device's register set.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        ' Select Case on GetType compares exact types, not inheritance. A control whose class
        ' derives from a listed type matches no case, and neither does any type that is not listed
        ' at all. For example, TableLayoutPanel and FlowLayoutPanel both derive from Panel. Such a
        ' control is skipped together with all of its children.
        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim tmp As TabControl = controlItem
                ' Every tab page is visited, not just the selected one, so settings on hidden tabs
                ' are collected as well. The TabPage objects themselves never pass through the
                ' Enabled test; only the controls placed on each page do.
                For Each page As TabPage In tmp.TabPages
                    For Each cntrl As Control In page.Controls
                        ' Only enabled children are recursed into. Disabling a container drops its
                        ' whole subtree from the pass, and a disabled leaf's register is neither
                        ' updated nor listed. The control passed in at the top level is processed
                        ' without this check.
                        If cntrl.Enabled Then UpdateRegisters(cntrl, commandList)
                    Next
                Next
            ' Group boxes are walked through their direct Controls collection. Nested containers
            ' inside them are reached by the recursive call, which dispatches again on their own
            ' exact type.
            Case GetType(GroupBox)
                Dim tmp As GroupBox = controlItem
                For Each cntrl As Control In tmp.Controls
                    If cntrl.Enabled Then UpdateRegisters(cntrl, commandList)
                Next
            ' A Panel is handled exactly like a GroupBox: its child collection is walked with the
            ' same Enabled filter.
            Case GetType(Panel)
                Dim tmp As Panel = controlItem
                For Each cntrl As Control In tmp.Controls
                    If cntrl.Enabled Then UpdateRegisters(cntrl, commandList)
                Next
            ' Label, Button and PictureBox match cases with no body, so they are ignored. Any type
            ' with no Case, such as RadioButton, is ignored the same way because Select Case
            ' simply falls out.
            Case GetType(Label)
            Case GetType(Button)
            Case GetType(PictureBox)
            Case GetType(TextBox)
                ' Only the two named loop capacity text boxes carry a register; a text box with
                ' any other name matches no case and does nothing.
                Select Case controlItem.Name
                    Case txtLoopACapacity.Name
                        ' The text is read as hexadecimal by prefixing &H before CInt, so "1F"
                        ' becomes 31 and "10" becomes 16, not 10. Empty or non-hex text makes CInt
                        ' throw. The Try further down wraps only the combo box branch, so that
                        ' exception leaves this method and every recursive call above it.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_CAPABILITY, CInt("&H" & txtLoopACapacity.Text))
                        commandList.Add(SierraBRegisterModule.SierraB.LP0_CAPABILITY)
                    Case txtLoopBCapacity.Name
                        ' Loop B's text box follows the same hex rule into LP1_CAPABILITY; for
                        ' example, "FF" stores 255.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_CAPABILITY, CInt("&H" & txtLoopBCapacity.Text))
                        commandList.Add(SierraBRegisterModule.SierraB.LP1_CAPABILITY)
                End Select
            Case GetType(CheckBox)
                Select Case controlItem.Name
                    'Alert Enables as part of Check and Write architectures should not have their values overwritten.
                    Case chkLoopAWpEnableWrite.Name, chkLoopBWpEnableWrite.Name, chkPsysEnableWrite.Name, chkLoopAI2CEnabledWrite.Name, chkLoopBI2CEnabledWrite.Name
                    ' Every other check box maps to one register through ControlDictionary and is
                    ' stored as Bln2Int of its Checked state. The register is added to commandList
                    ' before the value is updated. Nothing inside this method catches an exception
                    ' from the lookup or the write here.
                    Case Else
                        Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                        commandList.Add(reg)
                        Dim tmp As CheckBox = controlItem
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Bln2Int(tmp.Checked))
                End Select
            Case GetType(NumericUpDown)
                ' Spinner values are Decimal, and each branch below turns the displayed number
                ' into an integer register code. Assigning a fractional result to an Integer
                ' variable rounds to the nearest whole number rather than truncating. A half goes
                ' to the even neighbour.
                Select Case controlItem.Name
                    Case nudLoopAMaxVidOffset.Name, nudLoopBMaxVidOffset.Name, nudPsysCritical.Name, nudPsysWarning1.Name, nudPsysWarning2.Name
                        'Handled in OffsetSettingsChanged Function
                    Case nudPsysIccInMax.Name
                        Dim currentIccInMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.ICCIN_MAX_SCALE)
                        ' The ICC_IN_MAX code is the displayed value divided by 2 raised to the
                        ' resolution combo's index. For example, 120 stays 120 at index 0, becomes
                        ' 60 at index 1 and 30 at index 2. Math.Round sends halves to the even
                        ' side, so 5 at index 1 gives 2.5 and then 2. The combo itself is read,
                        ' not its register, so the result does not depend on which control the
                        ' traversal reaches first. With nothing selected the index is -1, the
                        ' divisor is 0.5, and the value is doubled.
                        Dim IccInMaxValue As Integer = Math.Round((nudPsysIccInMax.Value) / (2 ^ (cboPsysIccInResolution.SelectedIndex)))
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.ICC_IN_MAX, IccInMaxValue)
                        commandList.Add(SierraBRegisterModule.SierraB.ICC_IN_MAX)
                    Case nudPsysMaxPin.Name
                        ' Pin max uses one more power of two than the other resolution scales:
                        ' index 0 divides by 2, index 1 by 4 and index 2 by 8.
                        Dim PowerMultiplier As Integer = 2 ^ (cboPsysPinMaxResolution.SelectedIndex + 1)
                        ' Decimal divided by Integer stays Decimal and is rounded to even on
                        ' assignment. So 250 at index 0 gives 125, while 251 gives 125.5 and is
                        ' stored as 126. At index 1, 250 gives 62.5 and is stored as 62.
                        Dim PinMaxValue As Integer = (nudPsysMaxPin.Value / PowerMultiplier)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PIN_MAX, PinMaxValue)
                        commandList.Add(SierraBRegisterModule.SierraB.PIN_MAX)
                    Case nudLoopAIccMax.Name
                        ' The Loop A current limit is divided by 2 to the power of its own
                        ' resolution index with no extra shift. So 200 stays 200 at index 0 and
                        ' becomes 100 at index 1.
                        Dim IccMaxValue As Integer = (nudLoopAIccMax.Value / (2 ^ cboLoopAIccMaxResolution.SelectedIndex))
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_ICC_MAX, IccMaxValue)
                        commandList.Add(SierraBRegisterModule.SierraB.LP0_ICC_MAX)
                    Case nudLoopBICCMax.Name
                        ' Loop B mirrors Loop A but takes its exponent from
                        ' cboLoopBIccMaxResolution's index and stores the result into LP1_ICC_MAX.
                        Dim IccMaxValue As Integer = (nudLoopBICCMax.Value / (2 ^ cboLoopBIccMaxResolution.SelectedIndex))
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_ICC_MAX, IccMaxValue)
                        commandList.Add(SierraBRegisterModule.SierraB.LP1_ICC_MAX)
                    Case nudPsysCapacity.Name
                        Dim Reg As RegisterClass = ControlDictionary(controlItem.Name)
                        ' Capacity is stored as the spinner value itself, with no Offset or Delta
                        ' scaling, into the register ControlDictionary gives for this control.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg, nudPsysCapacity.Value)
                        commandList.Add(Reg)
                    Case nudPsysAssertion.Name, nudPsysDeassertion.Name
                        Dim Reg As RegisterClass = ControlDictionary(controlItem.Name)
                        ' The register code is (value - Offset) / Delta, rounded into an Integer.
                        ' With Offset 0 and Delta 0.5, a value of 5 gives 10. With Offset 10 and
                        ' Delta 1, a value of 4 gives -6.
                        Dim val As Integer = (Convert.ToSingle(DirectCast(controlItem, NumericUpDown).Value) - Reg.Offset) / Reg.Delta
                        ' This branch is chosen by the sign of the computed code, not by
                        ' Reg.Signed. Only a negative code is passed through Int2UInt with the
                        ' register's Length before being stored; zero or positive codes are stored
                        ' unchanged.
                        If (val < 0) Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg, Int2UInt(val, Reg.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg, val)
                        End If
                        commandList.Add(Reg)
                    Case nudPsysVinFullScale.Name
                        ' Input full scale is counted in steps of 0.01, so 24.00 becomes 2400.
                        ' Dividing the Decimal by the Double literal produces a Double. The
                        ' rounding on assignment absorbs a tiny binary error such as 2399.9999999.
                        Dim ScaleSetting As Integer = nudPsysVinFullScale.Value / 0.01
                        ' The code is split into two bytes: 2400 Mod 256 is 96 for the low
                        ' register, and 2400 \ 256 is 9 for the high register, since 9 * 256 + 96
                        ' = 2400. A code of 65536 or more leaves a high byte above 255.
                        Dim LowerScaleSetting As Integer = ScaleSetting Mod 256
                        Dim UpperScaleSetting As Integer = ScaleSetting \ 256
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.VIN_FULLSCALE_L, LowerScaleSetting)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.VIN_FULLSCALE_H, UpperScaleSetting)
                        ' Both halves are added together, the low byte before the high byte, in
                        ' the same order in which they were updated.
                        commandList.Add(SierraBRegisterModule.SierraB.VIN_FULLSCALE_L)
                        commandList.Add(SierraBRegisterModule.SierraB.VIN_FULLSCALE_H)
                    Case nudLoopAVoutFullScale.Name
                        ' Loop A output full scale uses steps of 0.001. For example, 1.8 gives
                        ' 1800, which splits into a low byte of 1800 Mod 256 = 8 and a high byte
                        ' of 1800 \ 256 = 7, since 7 * 256 + 8 = 1800.
                        Dim ScaleSetting As Integer = nudLoopAVoutFullScale.Value / 0.001
                        Dim LowerScaleSetting As Integer = ScaleSetting Mod 256
                        Dim UpperScaleSetting As Integer = ScaleSetting \ 256
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VOUT_FULLSCALE_L, LowerScaleSetting)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VOUT_FULLSCALE_H, UpperScaleSetting)
                        commandList.Add(SierraBRegisterModule.SierraB.LP0_VOUT_FULLSCALE_L)
                        commandList.Add(SierraBRegisterModule.SierraB.LP0_VOUT_FULLSCALE_H)
                    Case nudLoopBVoutFullScale.Name
                        ' Loop B uses the same 0.001 step and byte split as Loop A but writes the
                        ' LP1 register pair. For example, 0.9 gives 900, a low byte of 132 and a
                        ' high byte of 3.
                        Dim ScaleSetting As Integer = nudLoopBVoutFullScale.Value / 0.001
                        Dim LowerScaleSetting As Integer = ScaleSetting Mod 256
                        Dim UpperScaleSetting As Integer = ScaleSetting \ 256
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VOUT_FULLSCALE_L, LowerScaleSetting)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VOUT_FULLSCALE_H, UpperScaleSetting)
                        commandList.Add(SierraBRegisterModule.SierraB.LP1_VOUT_FULLSCALE_L)
                        commandList.Add(SierraBRegisterModule.SierraB.LP1_VOUT_FULLSCALE_H)
                    Case nudLoopASRFast.Name
                        Dim Reg As RegisterClass = ControlDictionary(controlItem.Name)
                        ' The fast slew rate code uses the same (value - Offset) / Delta
                        ' conversion as the generic spinner branch and is stored directly into the
                        ' register ControlDictionary maps this control to.
                        Dim SettingValue As Integer = (Convert.ToSingle(DirectCast(controlItem, NumericUpDown).Value) - Reg.Offset) / Reg.Delta
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg, SettingValue)
                        commandList.Add(Reg)
                        ' A boost register is derived from the same code as 5 percent of it,
                        ' rounded up. A code of 30 gives 1.5 and so 2, a code of 10 gives 0.5 and
                        ' so 1, and 0 gives 0. Changing the fast slew rate therefore always
                        ' rewrites and lists LP0_DVID_SR_BOOST as well.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_DVID_SR_BOOST, Math.Ceiling(SettingValue * 0.05))
                        commandList.Add(SierraBRegisterModule.SierraB.LP0_DVID_SR_BOOST)
                    Case nudLoopBSRFast.Name
                        Dim Reg As RegisterClass = ControlDictionary(controlItem.Name)
                        Dim SettingValue As Integer = (Convert.ToSingle(DirectCast(controlItem, NumericUpDown).Value) - Reg.Offset) / Reg.Delta
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg, SettingValue)
                        commandList.Add(Reg)
                        ' Loop B repeats the Loop A rule against LP1_DVID_SR_BOOST; for example, a
                        ' code of 50 gives a boost of 2.5, rounded up to 3.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_DVID_SR_BOOST, Math.Ceiling(SettingValue * 0.05))
                        commandList.Add(SierraBRegisterModule.SierraB.LP1_DVID_SR_BOOST)
                    Case Else
                        Dim Reg As RegisterClass = ControlDictionary(controlItem.Name)
                        commandList.Add(Reg)
                        ' Any other spinner is resolved through ControlDictionary and converted as
                        ' (value - Offset) / Delta. For example, Offset 0.25 and Delta 0.005 turn
                        ' 1.0 into 150. Nothing in this branch catches an exception from the
                        ' lookup.
                        Dim SettingValue As Integer = (Convert.ToSingle(DirectCast(controlItem, NumericUpDown).Value) - Reg.Offset) / Reg.Delta
                        ' For registers flagged Signed, the code goes through Int2UInt with the
                        ' register's Length before storing, whatever its sign; unsigned registers
                        ' take the code directly.
                        If Reg.Signed Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg, Int2UInt(SettingValue, Reg.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg, SettingValue)
                        End If
                        commandList.Add(Reg)
                End Select
            Case GetType(ComboBox)
                ' Everything in the combo box branch runs inside a Try with an empty Catch. If any
                ' step throws, the remaining steps for that combo are skipped silently, and the
                ' traversal carries on with the next control. Registers already updated or already
                ' added to commandList before the failure stay that way.
                Try
                    Select Case controlItem.Name
                        Case cboPsysIccInResolution.Name 'Iccin max settings
                            ' The input current resolution index is stored as the scale value
                            ' itself, and the same index also sets the divisor applied to
                            ' nudPsysIccInMax.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.ICCIN_MAX_SCALE, cboPsysIccInResolution.SelectedIndex)
                            commandList.Add(SierraBRegisterModule.SierraB.ICCIN_MAX_SCALE)

                            Dim Lp3Pwr As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP3_HIGH_PWR)
                            ' Bits 7 to 5 of LP3_HIGH_PWR (mask &HE0) are cleared and then given
                            ' 0, 1 or 2 from the resolution index; all other bits are kept.
                            ' Starting from &HFF, index 1 yields (&HFF And &H1F) Or &H20 = &H3F.
                            Select Case cboPsysIccInResolution.SelectedIndex
                                Case 0
                                    Lp3Pwr = Lp3Pwr And Not &HE0  'give VID value 0 to FW_BUS_HIGH_POWER register
                                Case 1
                                    Lp3Pwr = (Lp3Pwr And Not &HE0) Or &H20 'give VID value 1 to FW_BUS_HIGH_POWER register
                                ' Case Else covers index 2 and also any other index, including -1
                                ' when nothing is selected, so all of them produce field value 2.
                                Case Else
                                    Lp3Pwr = (Lp3Pwr And Not &HE0) Or &H40 ' give VID value 2 to FW_BUS_HIGH_POWER register
                            End Select
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP3_HIGH_PWR, Lp3Pwr)
                            commandList.Add(SierraBRegisterModule.SierraB.LP3_HIGH_PWR)
                        Case cboPsysPinMaxResolution.Name 'Pin max settings
                            ' Pin max resolution follows the same pattern as input current: the
                            ' index is stored as the scale, then a 3-bit field in LP3_HIGH_PWR is
                            ' rewritten.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PIN_MAX_SCALE, cboPsysPinMaxResolution.SelectedIndex)
                            commandList.Add(SierraBRegisterModule.SierraB.PIN_MAX_SCALE)

                            Dim Lp3Pwr As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP3_HIGH_PWR)
                            ' This field sits in bits 4 to 2 (mask &H1C), apart from bits 7 to 5
                            ' used by the input current resolution, so each case reads the
                            ' register first and changes only its own field. From &H00, index 2
                            ' gives &H08. Any index other than 0 or 1 takes the Case Else value.
                            Select Case cboPsysPinMaxResolution.SelectedIndex
                                Case 0
                                    Lp3Pwr = Lp3Pwr And Not &H1C   'give VID value 0 to FW_HIGH_POWER register
                                Case 1
                                    Lp3Pwr = ((Lp3Pwr And Not &H1C) Or &H4) 'give VID value 1 to FW_HIGH_POWER register
                                Case Else
                                    Lp3Pwr = ((Lp3Pwr And Not &H1C) Or &H8) ' give VID value 2 to FW_HIGH_POWER register
                            End Select

                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP3_HIGH_PWR, Lp3Pwr)
                            ' When both resolution combos are enabled, LP3_HIGH_PWR ends up in
                            ' commandList twice in one pass, once from each case.
                            commandList.Add(SierraBRegisterModule.SierraB.LP3_HIGH_PWR)
                        Case cboPsysProtocolID.Name
                            ' The power sensor protocol ID register holds the combo index plus 12,
                            ' so the first entry stores 12 and the third stores 14.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP3_PROT_ID, cboPsysProtocolID.SelectedIndex + 12)
                            commandList.Add(SierraBRegisterModule.SierraB.LP3_PROT_ID)
                        Case cboLoopAPoutResolution.Name
                            ' For Loop A output power resolution, the index goes to LP0_POUT_SCALE
                            ' and also into bits 4 to 2 of LP0_HIGH_PWR.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_POUT_SCALE, cboLoopAPoutResolution.SelectedIndex)
                            commandList.Add(SierraBRegisterModule.SierraB.LP0_POUT_SCALE)

                            Dim Lp0Pwr As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_HIGH_PWR)
                            ' This uses the same field encoding as the pin max case: index 0
                            ' clears bits 4 to 2, index 1 writes &H4, and anything else writes
                            ' &H8. Bits 1 and 0 of LP0_HIGH_PWR, written by the Loop A current
                            ' resolution case, are preserved here.
                            Select Case cboLoopAPoutResolution.SelectedIndex
                                Case 0
                                    Lp0Pwr = Lp0Pwr And Not &H1C  'give VID value 0 to FW_CORE_HIGH_POWER register
                                Case 1
                                    Lp0Pwr = ((Lp0Pwr And Not &H1C) Or &H4) 'give VID value 1 to FW_CORE_HIGH_POWER register
                                Case Else
                                    Lp0Pwr = ((Lp0Pwr And Not &H1C) Or &H8) ' give VID value 2 to FW_CORE_HIGH_POWER register
                            End Select

                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_HIGH_PWR, Lp0Pwr)
                            commandList.Add(SierraBRegisterModule.SierraB.LP0_HIGH_PWR)
                        Case cboLoopBPoutResolution.Name

                            ' Loop B output power resolution repeats the Loop A rule on
                            ' LP1_POUT_SCALE and on bits 4 to 2 of LP1_HIGH_PWR.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_POUT_SCALE, cboLoopBPoutResolution.SelectedIndex)
                            commandList.Add(SierraBRegisterModule.SierraB.LP1_POUT_SCALE)

                            Dim Lp1Pwr As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_HIGH_PWR)
                            Select Case cboLoopBPoutResolution.SelectedIndex
                                Case 0
                                    Lp1Pwr = Lp1Pwr And Not &H1C  'give VID value 0 to gfx_HIGH_POWER register
                                Case 1
                                    Lp1Pwr = ((Lp1Pwr And Not &H1C) Or &H4) 'give VID value 1 to gfx_HIGH_POWER register
                                Case Else
                                    Lp1Pwr = ((Lp1Pwr And Not &H1C) Or &H8) ' give VID value 2 to gfx_HIGH_POWER register
                            End Select

                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_HIGH_PWR, Lp1Pwr)
                            commandList.Add(SierraBRegisterModule.SierraB.LP1_HIGH_PWR)
                        Case cboLoopAIccMaxResolution.Name
                            ' The Loop A current resolution drives both loops. Its index is stored
                            ' in LP0_ICC_MAX_SCALE, and the same 2-bit value goes into bits 1 and
                            ' 0 of both LP0_HIGH_PWR and LP1_HIGH_PWR.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_ICC_MAX_SCALE, cboLoopAIccMaxResolution.SelectedIndex)
                            commandList.Add(SierraBRegisterModule.SierraB.LP0_ICC_MAX_SCALE)

                            Dim Lp0Pwr As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_HIGH_PWR)
                            Dim Lp1Pwr As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_HIGH_PWR)

                            ' Bits 1 and 0 (mask 3) are cleared and set to 0, 1 or 2. The upper
                            ' bits are kept, including bits 4 to 2 written by the power resolution
                            ' cases. For example, &H0B with index 1 becomes (&H0B And Not 3) Or 1
                            ' = &H09.
                            Select Case cboLoopAIccMaxResolution.SelectedIndex
                                Case 0
                                    Lp0Pwr = Lp0Pwr And Not 3  'give VID value 0 to LP0_HIGH_POWER register
                                    Lp1Pwr = Lp1Pwr And Not 3  'give VID value 0 to LP1_HIGH_POWER register
                                Case 1
                                    Lp0Pwr = ((Lp0Pwr And Not 3) Or 1) 'give VID value 1 to LP0_HIGH_POWER register
                                    Lp1Pwr = ((Lp1Pwr And Not 3) Or 1) 'give VID value 1 to LP1_HIGH_POWER register
                                Case Else
                                    Lp0Pwr = ((Lp0Pwr And Not 3) Or 2) ' give VID value 2 to FW_CORE_HIGH_POWER register
                                    Lp1Pwr = ((Lp1Pwr And Not 3) Or 2) ' give VID value 2 to gfx_HIGH_POWER register
                            End Select

                            ' Both loop registers are updated and listed, so LP0_HIGH_PWR and
                            ' LP1_HIGH_PWR can each appear twice when the output power resolution
                            ' combos are also enabled.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_HIGH_PWR, Lp0Pwr)
                            commandList.Add(SierraBRegisterModule.SierraB.LP0_HIGH_PWR)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_HIGH_PWR, Lp1Pwr)
                            commandList.Add(SierraBRegisterModule.SierraB.LP1_HIGH_PWR)
                        ' This case and the long list after it match but do nothing. Those combos
                        ' never update a register here, and because they do not reach Case Else,
                        ' they never cause a ControlDictionary lookup.
                        Case cboLoopBIccMaxResolution.Name
                            'This combo is hidden from view - will be handled by loop a setting
                        Case cboPsysSource.Name, cboLoopAAlertWp0.Name, cboLoopAAlertWp1.Name, cboLoopAAlertWp2.Name, cboLoopAAlertWp3.Name,
                            cboLoopAAlertWp4.Name, cboLoopAAlertWp5.Name, cboLoopAAlertWp6.Name, cboLoopAAlertWp7.Name,
                            cboLoopASlewRateWp0.Name, cboLoopASlewRateWp1.Name, cboLoopASlewRateWp2.Name, cboLoopASlewRateWp3.Name,
                            cboLoopASlewRateWp4.Name, cboLoopASlewRateWp5.Name, cboLoopASlewRateWp6.Name, cboLoopASlewRateWp7.Name, cboLoopAWpFast.Name, cboLoopAWpSlow.Name,
                            cboLoopAWpDecay.Name, cboLoopAWpTable.Name,
                            cboLoopBAlertWp0.Name, cboLoopBAlertWp1.Name, cboLoopBAlertWp2.Name, cboLoopBAlertWp3.Name,
                            cboLoopBAlertWp4.Name, cboLoopBAlertWp5.Name, cboLoopBAlertWp6.Name, cboLoopBAlertWp7.Name,
                            cboLoopBSlewRateWp0.Name, cboLoopBSlewRateWp1.Name, cboLoopBSlewRateWp2.Name, cboLoopBSlewRateWp3.Name,
                            cboLoopBSlewRateWp4.Name, cboLoopBSlewRateWp5.Name, cboLoopBSlewRateWp6.Name, cboLoopBSlewRateWp7.Name, cboLoopBWpFast.Name, cboLoopBWpSlow.Name,
                            cboLoopBWpDecay.Name, cboLoopBWpTable.Name
                        Case cboLoopAI2CSlewRateSlow.Name
                            Dim reg As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_DVID_SR_SLOW_SEL)
                            ' Slow slew rate selection keeps bits 6 to 4 of the current value
                            ' (mask &H70), clears every other bit, and sets a single bit chosen by
                            ' the combo index. From &H5A, index 2 gives (&H5A And &H70) Or 4 =
                            ' &H54. Index 0 sets bit 0, and index 3 sets bit 3.
                            reg = (reg And &H70) Or (2 ^ cboLoopAI2CSlewRateSlow.SelectedIndex)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_DVID_SR_SLOW_SEL, reg)
                            commandList.Add(SierraBRegisterModule.SierraB.LP0_DVID_SR_SLOW_SEL)
                        Case cboLoopBI2CSlewRateSlow.Name
                            Dim reg As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_DVID_SR_SLOW_SEL)
                            ' Loop B applies the same rule to LP1_DVID_SR_SLOW_SEL: bits 6 to 4
                            ' are kept and a single low bit is set from the index.
                            reg = (reg And &H70) Or (2 ^ cboLoopBI2CSlewRateSlow.SelectedIndex)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_DVID_SR_SLOW_SEL, reg)
                            commandList.Add(SierraBRegisterModule.SierraB.LP1_DVID_SR_SLOW_SEL)
                        Case cboLoopAProtocolID.Name, cboLoopBProtocolID.Name
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim cmb As ComboBox = DirectCast(controlItem, ComboBox)
                            ' Loop protocol IDs are the combo index plus 9, compared with plus 12
                            ' for the power sensor protocol ID above; index 0 stores 9.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, cmb.SelectedIndex + 9)
                            commandList.Add(reg)
                        Case cboLoopADefaultSetVid0v.Name, cboLoopBDefaultSetVid0v.Name
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim cmb As ComboBox = DirectCast(controlItem, ComboBox)
                            Dim val As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                            ' These cases treat the register as the two-character string from
                            ' Int2Bin(val, 2). The first character is kept, the combo index
                            ' replaces the second, and Bin2Int turns the string back. If Int2Bin
                            ' gives "10" and index 1 is selected, "11" is converted. The index is
                            ' used as text, so the result is a two-character binary string only
                            ' while the index is 0 or 1.
                            Dim Mask As String = Int2Bin(val, 2).Substring(0, 1)
                            Dim FastVidbit As Integer = cmb.SelectedIndex
                            val = Bin2Int(Mask & FastVidbit.ToString, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, val)
                            commandList.Add(reg)

                        Case cboLoopADefaultLockVid.Name, cboLoopBDefaultLockVid.Name
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim cmb As ComboBox = DirectCast(controlItem, ComboBox)
                            Dim val As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                            Dim lockBit As Integer = cmb.SelectedIndex
                            ' LockVid does the opposite split: the combo index becomes the first
                            ' character, and the second character of Int2Bin(val, 2) is kept. It
                            ' edits the character the SetVid0v cases keep and keeps the one they
                            ' edit.
                            val = Bin2Int(lockBit.ToString & Int2Bin(val, 2).Substring(1, 1), False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, val)
                            commandList.Add(reg)

                        Case cboLoopASetVid0v.Name
                            ' Loop A's set-VID combo uses the same keep-first-character rule as
                            ' the default set-VID cases, against the register ControlDictionary
                            ' maps it to.
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim cmb As ComboBox = DirectCast(controlItem, ComboBox)
                            Dim val As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                            Dim Mask As String = Int2Bin(val, 2).Substring(0, 1)
                            Dim FastVidbit As Integer = cmb.SelectedIndex
                            val = Bin2Int(Mask & FastVidbit.ToString, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, val)
                            commandList.Add(reg)

                        Case cboLoopBSetVid0v.Name
                            ' Loop B's set-VID combo repeats that rule against its own mapped
                            ' register.
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim cmb As ComboBox = DirectCast(controlItem, ComboBox)
                            Dim val As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                            Dim Mask As String = Int2Bin(val, 2).Substring(0, 1)
                            Dim FastVidbit As Integer = cmb.SelectedIndex
                            val = Bin2Int(Mask & FastVidbit.ToString, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, val)
                            commandList.Add(reg)
                        Case cboLoopASetVid0vBehavior.Name
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim cmb As ComboBox = DirectCast(controlItem, ComboBox)
                            ' The behavior index is stored directly, then bit 6 (&H40) of
                            ' LP0_NEGVREN_SUP is derived from it. Index 1 clears the bit, and
                            ' every other index, including -1, sets it. The other bits of that
                            ' register are preserved because it is read first.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, cmb.SelectedIndex)
                            commandList.Add(reg)
                            'control bit 6, we need have reg value and write reg value, stop part
                            Dim negvren_sup As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NEGVREN_SUP)
                            If cboLoopASetVid0vBehavior.SelectedIndex = 1 Then
                                'Stop
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NEGVREN_SUP, negvren_sup And (Not &H40))
                            Else
                                'normal, default
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NEGVREN_SUP, negvren_sup Or &H40)
                            End If
                            commandList.Add(SierraBRegisterModule.SierraB.LP0_NEGVREN_SUP)
                            'control bit 6, we need have reg value and write reg value, stop part
                        Case cboLoopBSetVid0vBehavior.Name
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim cmb As ComboBox = DirectCast(controlItem, ComboBox)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, cmb.SelectedIndex)
                            commandList.Add(reg)
                            'control bit 6, we need have reg value and write reg value, stop part
                            Dim negvren_sup As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NEGVREN_SUP)
                            ' Loop B uses the same rule on LP1_NEGVREN_SUP. With the register at
                            ' &H00, index 0 gives &H40 and index 1 leaves &H00.
                            If cboLoopBSetVid0vBehavior.SelectedIndex = 1 Then
                                'Stop
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NEGVREN_SUP, negvren_sup And (Not &H40))
                            Else
                                'normal, default
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NEGVREN_SUP, negvren_sup Or &H40)
                            End If
                            commandList.Add(SierraBRegisterModule.SierraB.LP1_NEGVREN_SUP)
                            'control bit 5, we need have reg value and write reg value, stop part
                        Case cboLoopASetVidFastBehavior.Name
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim cmb As ComboBox = DirectCast(controlItem, ComboBox)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, cmb.SelectedIndex)
                            commandList.Add(reg)
                            Dim negvren_sup As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NEGVREN_SUP)
                            ' Fast VID behavior controls bit 5 (&H20) of the same register with
                            ' the opposite polarity to the zero-VID behavior: index 0 clears the
                            ' bit, and any other index sets it. Both cases read before writing, so
                            ' bits 6 and 5 are set independently, and LP0_NEGVREN_SUP may be
                            ' listed twice.
                            If cboLoopASetVidFastBehavior.SelectedIndex = 0 Then
                                'Stop
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NEGVREN_SUP, negvren_sup And (Not &H20))
                            Else
                                'Normal, default
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_NEGVREN_SUP, negvren_sup Or &H20)
                            End If
                            commandList.Add(SierraBRegisterModule.SierraB.LP0_NEGVREN_SUP)

                        Case cboLoopBSetVidFastBehavior.Name
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim cmb As ComboBox = DirectCast(controlItem, ComboBox)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, cmb.SelectedIndex)
                            commandList.Add(reg)
                            Dim negvren_sup As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NEGVREN_SUP)
                            ' Loop B applies the bit 5 rule to LP1_NEGVREN_SUP. From &H40, index 1
                            ' gives &H60 and index 0 leaves &H40.
                            If cboLoopBSetVidFastBehavior.SelectedIndex = 0 Then
                                'Stop
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NEGVREN_SUP, negvren_sup And (Not &H20))
                            Else
                                'Normal, default
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_NEGVREN_SUP, negvren_sup Or &H20)
                            End If
                            commandList.Add(SierraBRegisterModule.SierraB.LP1_NEGVREN_SUP)
                        Case cboLoopALockVid.Name, cboLoopBLockVid.Name
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim cmb As ComboBox = DirectCast(controlItem, ComboBox)
                            Dim val As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)
                            Dim lockBit As Integer = cmb.SelectedIndex
                            ' The lock combos reuse the LockVid string rule: the index becomes the
                            ' first character, the second character from Int2Bin(val, 2) is kept,
                            ' and the string is converted with Bin2Int.
                            val = Bin2Int(lockBit.ToString & Int2Bin(val, 2).Substring(1, 1), False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, val)
                            commandList.Add(reg)
                        Case cboSVIDAddressSetting.Name
                            ' The SVID addressing index selects a fixed combination of four
                            ' registers, always updated and listed as modulo, offset, then the
                            ' Loop A and Loop B shift, which are always equal. Index 0 gives
                            ' modulo 0, offset 0 and shift 0. Indices 1 to 3 give (1,1), (3,1) and
                            ' (3,2) with shift 0, and indices 4 to 6 repeat those pairs with shift
                            ' 1. Indices 7 to 9 use modulo 0 with offsets 1 to 3 and shift 0, and
                            ' indices 10 to 12 repeat 7 to 9 with shift 1. Any other index changes
                            ' and lists nothing.
                            Dim settingValue As Integer = cboSVIDAddressSetting.SelectedIndex
                            Select Case settingValue
                                Case 0 'no fixed primary voltage, individual controller
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_VADDR_OFFSET, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_VADDR_MODULO)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_VADDR_OFFSET)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP1_XV_MODULO_SHIFT)
                                Case 1 'no fixed primary voltage, individual controller
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_VADDR_MODULO, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_VADDR_MODULO)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_VADDR_OFFSET)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP1_XV_MODULO_SHIFT)
                                Case 2 'no fixed primary voltage, individual controller
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_VADDR_MODULO, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_VADDR_MODULO)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_VADDR_OFFSET)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP1_XV_MODULO_SHIFT)
                                Case 3 'no fixed primary voltage, individual controller
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_VADDR_MODULO, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_VADDR_OFFSET, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_VADDR_MODULO)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_VADDR_OFFSET)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP1_XV_MODULO_SHIFT)
                                Case 4 'no fixed primary voltage, individual controller
                                    ' From index 4 on, the shift registers for both loops are set
                                    ' to 1, which is the only difference from index 1.
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_VADDR_MODULO, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_XV_MODULO_SHIFT, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_XV_MODULO_SHIFT, 1)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_VADDR_MODULO)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_VADDR_OFFSET)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP1_XV_MODULO_SHIFT)
                                Case 5 'no fixed primary voltage, individual controller
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_VADDR_MODULO, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_XV_MODULO_SHIFT, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_XV_MODULO_SHIFT, 1)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_VADDR_MODULO)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_VADDR_OFFSET)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP1_XV_MODULO_SHIFT)
                                Case 6 'no fixed primary voltage, individual controller
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_VADDR_MODULO, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_VADDR_OFFSET, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_XV_MODULO_SHIFT, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_XV_MODULO_SHIFT, 1)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_VADDR_MODULO)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_VADDR_OFFSET)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP1_XV_MODULO_SHIFT)
                                Case 7 'no fixed primary voltage, individual controller
                                    ' Indices 7 to 9 set the modulo register to 0 and vary only
                                    ' the offset, from 1 to 3.
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_VADDR_MODULO)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_VADDR_OFFSET)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP1_XV_MODULO_SHIFT)
                                Case 8 'no fixed primary voltage, individual controller
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_VADDR_OFFSET, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_VADDR_MODULO)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_VADDR_OFFSET)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP1_XV_MODULO_SHIFT)
                                Case 9 'no fixed primary voltage, individual controller
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_VADDR_OFFSET, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_VADDR_MODULO)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_VADDR_OFFSET)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP1_XV_MODULO_SHIFT)
                                Case 10 'no fixed primary voltage, individual controller
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_XV_MODULO_SHIFT, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_XV_MODULO_SHIFT, 1)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_VADDR_MODULO)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_VADDR_OFFSET)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP1_XV_MODULO_SHIFT)
                                Case 11 'no fixed primary voltage, individual controller
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_VADDR_OFFSET, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_XV_MODULO_SHIFT, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_XV_MODULO_SHIFT, 1)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_VADDR_MODULO)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_VADDR_OFFSET)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP1_XV_MODULO_SHIFT)
                                Case 12 'no fixed primary voltage, individual controller
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_VADDR_OFFSET, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_XV_MODULO_SHIFT, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_XV_MODULO_SHIFT, 1)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_VADDR_MODULO)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_VADDR_OFFSET)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP1_XV_MODULO_SHIFT)
                            End Select
                        Case cboInputPowerSensorSVIDAddress.Name
                            ' The input power sensor index selects three address registers, always
                            ' updated and listed as ADDR1, ADDR2, ADDR3. For indices 0 to 12,
                            ' ADDR2 steps through 0, 2, 4, 6 and 8, and ADDR1 is 0, 2 or equal to
                            ' ADDR2; for example, index 5 gives 2, 4, 15. ADDR3 is 15 except at
                            ' index 4. An index outside 0 to 14, such as -1, changes and lists
                            ' nothing.
                            Select Case cboInputPowerSensorSVIDAddress.SelectedIndex
                                Case 0  'OK
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR1, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR2, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR3, 15)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR1)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR2)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR3)
                                Case 1  'OK
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR1, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR2, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR3, 15)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR1)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR2)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR3)
                                Case 2  'OK
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR1, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR2, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR3, 15)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR1)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR2)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR3)
                                Case 3  'OK
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR1, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR2, 4)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR3, 15)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR1)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR2)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR3)
                                Case 4  'OK
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR1, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR2, 4)
                                    ' Index 4 is the only entry that writes 8 into ADDR3; its
                                    ' ADDR1 and ADDR2 match index 3.
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR3, 8)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR1)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR2)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR3)
                                Case 5  'OK
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR1, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR2, 4)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR3, 15)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR1)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR2)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR3)
                                Case 6  'OK
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR1, 4)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR2, 4)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR3, 15)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR1)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR2)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR3)
                                Case 7  'OK
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR1, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR2, 6)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR3, 15)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR1)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR2)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR3)
                                Case 8  'OK
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR1, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR2, 6)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR3, 15)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR1)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR2)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR3)
                                Case 9  'OK
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR1, 6)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR2, 6)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR3, 15)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR1)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR2)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR3)
                                Case 10 'OK
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR1, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR2, 8)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR3, 15)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR1)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR2)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR3)
                                Case 11 'OK
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR1, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR2, 8)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR3, 15)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR1)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR2)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR3)
                                Case 12 'OK
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR1, 8)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR2, 8)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR3, 15)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR1)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR2)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR3)
                                Case 13 'Not available
                                    ' Indices 13 and 14 both write 15 into ADDR1 and ADDR3 and
                                    ' differ only in ADDR2, 14 versus 15.
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR1, 15)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR2, 14)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR3, 15)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR1)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR2)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR3)
                                Case 14 'Not available
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR1, 15)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR2, 15)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.XV_SPS_ADDR3, 15)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR1)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR2)
                                    commandList.Add(SierraBRegisterModule.SierraB.XV_SPS_ADDR3)
                            End Select

                        Case cboLoopAVIDTable.Name
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            ' The VID table index picks a pair of values. For indices 0, 1 and 2,
                            ' the table register gets 0, 1 or 3, and LP0_VOUT_MODE gets 2, 1 or 3.
                            ' The first entry is the only one where the two values differ.
                            Select Case cboLoopAVIDTable.SelectedIndex
                                Case 0
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VOUT_MODE, 2)
                                Case 1
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VOUT_MODE, 1)
                                Case 2
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VOUT_MODE, 3)
                            End Select

                            ' Both registers are listed after the inner Select. For an index
                            ' outside 0 to 2, they are added to commandList even though neither
                            ' value was updated.
                            commandList.Add(reg)
                            commandList.Add(SierraBRegisterModule.SierraB.LP0_VOUT_MODE)
                        Case cboLoopBVIDTable.Name
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            ' Loop B uses the same index-to-value pairs, with LP1_VOUT_MODE as the
                            ' mode register, and lists both registers in the same way.
                            Select Case cboLoopBVIDTable.SelectedIndex
                                Case 0
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VOUT_MODE, 2)
                                Case 1
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VOUT_MODE, 1)
                                Case 2
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VOUT_MODE, 3)
                            End Select
                            commandList.Add(reg)
                            commandList.Add(SierraBRegisterModule.SierraB.LP1_VOUT_MODE)
                        Case Else
                            ' The remaining combos map one-to-one through ControlDictionary and
                            ' store the selected index itself, so the register value equals the
                            ' position of the chosen entry; with nothing selected it is -1. The
                            ' register is added before the write, so it is still listed if the
                            ' write throws, while a failed lookup lists nothing.
                            Dim Reg As RegisterClass = ControlDictionary(controlItem.Name)
                            commandList.Add(Reg)
                            Dim tmp As ComboBox = DirectCast(controlItem, ComboBox)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Reg, tmp.SelectedIndex)
                    End Select
                Catch ex As Exception
                End Try
        End Select
    End Sub

End Class
