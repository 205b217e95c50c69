' Walks a tree of WinForms controls and copies each enabled input's value into register values,
' keyed by SelectedGroupIndex and SelectedDeviceIndex, through UpdateRegisterValue. Each register
' it touches is appended to a caller-supplied list of RegisterClass entries. Containers (tab
' controls, group boxes, panels) are descended recursively, and only their enabled children are
' visited. Leaf controls are matched first by exact type and then by name, and most register
' entries are looked up in ControlDictionary by control name. Several branches read a register
' with GetRegisterValue before writing, so a result can depend on what an earlier-visited control
' already stored in the same walk.
Imports TahoeGUI.SierraBRegisterModule
Imports TahoeGUI.UtilityModule
Imports TahoeGUI.UsbCommandModule

Partial Public Class SierraBSVID
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recursive worker that only appends to commandList and never clears or de-duplicates it, so
    ''' one register reached through several controls, or added twice by one branch, appears more
    ''' than once. The Enabled test is applied only to children, so the control passed in at the top
    ''' level is processed even if it is disabled. Exceptions are caught only in the ComboBox
    ''' branch; in every other branch a failed lookup or conversion propagates to the caller, and
    ''' any writes made before it remain in place.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))

        ' GetType compares exact runtime types, so a control derived from a listed type is not
        ' matched and is silently skipped, along with all its children. For example,
        ' FlowLayoutPanel and TableLayoutPanel derive from Panel but fall through here. Unlisted
        ' types such as RadioButton also do nothing.
        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim tabControlItem As TabControl = CType(controlItem, TabControl)
                ' Pages are visited in TabPages order, and their controls in Controls collection
                ' order. Because some branches read registers that other controls write, this
                ' visiting order decides which value a dependent branch sees.
                For Each tabPageItem As TabPage In tabControlItem.TabPages
                    For Each tabChildControl As Windows.Forms.Control In tabPageItem.Controls
                        ' A disabled child is skipped entirely, including everything nested inside
                        ' it, so its registers are neither written nor queued.
                        If tabChildControl.Enabled Then
                            UpdateRegisters(tabChildControl, commandList)
                        End If
                    Next
                Next

            ' Group boxes are handled like tab pages: recurse into each enabled child in
            ' collection order.
            Case GetType(GroupBox)
                Dim groupBoxItem As GroupBox = CType(controlItem, GroupBox)
                For Each groupChildControl As Windows.Forms.Control In groupBoxItem.Controls
                    If groupChildControl.Enabled Then
                        UpdateRegisters(groupChildControl, commandList)
                    End If
                Next

            ' Only controls whose runtime type is exactly Panel reach this case. A TabPage is
            ' reached through its TabControl instead.
            Case GetType(Panel)
                Dim panelItem As Panel = CType(controlItem, Panel)
                For Each panelChildControl As Windows.Forms.Control In panelItem.Controls
                    If panelChildControl.Enabled Then
                        UpdateRegisters(panelChildControl, commandList)
                    End If
                Next

            ' Display-only and action controls carry no register value, so they are matched here
            ' only to do nothing.
            Case GetType(Label)
            Case GetType(Button)
            Case GetType(PictureBox)

            Case GetType(TextBox)
                ' Only the capability text box maps to a register; any other TextBox is ignored.
                ' The capability entry is fixed rather than looked up in ControlDictionary.
                If (controlItem.Name = txtCapability.Name) Then
                    ' The text is parsed as hexadecimal by Hex2Int and written unchanged, with no
                    ' Offset or Delta scaling.
                    Dim REGvalue As Integer = Hex2Int(txtCapability.Text)
                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.CAPABILITY, REGvalue)
                    commandList.Add(SierraB.CAPABILITY)
                End If

            Case GetType(CheckBox)
                ' The four checkboxes named in the empty cases are deliberately excluded from
                ' register updates. Every other checkbox must have an entry in ControlDictionary,
                ' or Item throws out of this method.
                Select Case controlItem.Name
                    Case chkPsysEnableWrite.Name
                    Case chkLoopAI2CEnabledWriteFunction.Name
                    Case chkLoopBI2CEnabledWriteFunction.Name
                    Case chkEnableSVIDEmulatorThroughI2C.Name
                    Case Else
                        Dim regInfo As RegisterClass = ControlDictionary.Item(controlItem.Name)
                        commandList.Add(regInfo)
                        Dim regCheckBox As CheckBox = CType(controlItem, CheckBox)
                        ' Bln2Int turns the checked state into the register value. The entry is
                        ' queued before the write, but both happen in the same call, so the order
                        ' does not affect the list contents.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, Bln2Int(regCheckBox.Checked))
                End Select

            Case GetType(NumericUpDown)

                ' Numeric controls with special encodings are listed by name. Everything else uses
                ' the generic (value - Offset) / Delta scaling in Case Else.
                Select Case controlItem.Name
                    Case nudLoopAICCMax.Name
                        Dim regInfo As RegisterClass = ControlDictionary.Item(controlItem.Name)
                        commandList.Add(regInfo)
                        ' The displayed Decimal becomes a Single, the register's Offset is
                        ' removed, and the result is divided by Delta. Assigning it to Integer
                        ' rounds to nearest, with ties to even. For example, with Offset 0 and
                        ' Delta 0.5, a display of 10.3 gives 20.6, which is stored as 21.
                        Dim value As Integer = ((Convert.ToSingle(CType(controlItem, NumericUpDown).Value) - regInfo.Offset) / regInfo.Delta)

                        ' When the register is flagged Signed, the raw count is passed through
                        ' Int2UInt with the register's Length before being stored. Unsigned
                        ' registers receive the count as is.
                        If regInfo.Signed = True Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, Int2UInt(value, regInfo.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, value)
                        End If
                        ' regInfo was already appended above, so this branch leaves it in
                        ' commandList twice.
                        commandList.Add(regInfo)

                        ' The value 256 in LP0_SPARE_CFG5 is read before writing. The
                        ' LP0_ICC_MAX_OVRCLK copy is updated and queued only while that bit is
                        ' clear; when the bit is set, the copy keeps its previous content.
                        If (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_SPARE_CFG5) And 256) = 0 Then
                            ' The mirrored register gets the raw scaled count, not the Int2UInt
                            ' result used for a Signed main register.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ICC_MAX_OVRCLK, value)
                            commandList.Add(SierraB.LP0_ICC_MAX_OVRCLK)
                        End If

                    Case nudLoopBIccMax.Name
                        Dim regInfo As RegisterClass = ControlDictionary.Item(controlItem.Name)
                        commandList.Add(regInfo)
                        Dim value As Integer = ((Convert.ToSingle(CType(controlItem, NumericUpDown).Value) - regInfo.Offset) / regInfo.Delta)

                        If regInfo.Signed = True Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, Int2UInt(value, regInfo.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, value)
                        End If
                        commandList.Add(regInfo)

                        ' Same rule as the first loop's ICC max, but gated by the 256 bit of
                        ' LP1_SPARE_CFG5 and mirrored into LP1_ICC_MAX_OVRCLK.
                        If (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_SPARE_CFG5) And 256) = 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ICC_MAX_OVRCLK, value)
                            commandList.Add(SierraB.LP1_ICC_MAX_OVRCLK)
                        End If

                    Case nudLoopAI2CVIDOffset.Name

                        Dim regInfo As RegisterClass = ControlDictionary.Item(controlItem.Name)
                        Dim value As Integer = 0
                        ' The divisor depends on whatever LP0_VID_TABLE holds at the moment this
                        ' control is reached. If that register is changed later in the same walk,
                        ' this offset is not recomputed.
                        Dim RegVal As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VID_TABLE)

                        ' Only stored values 0, 1 and 3 are handled. For any other value, no case
                        ' matches, value stays 0 and a zero offset is written.
                        Select Case RegVal
                            Case 0, 3

                                ' Math.Round on a Decimal rounds ties to even. A display of 25
                                ' gives 2.5, stored as 2, and 35 gives 3.5, stored as 4.
                                value = Math.Round(nudLoopAI2CVIDOffset.Value / 10)

                            ' With table value 1 the step is 5 instead of 10. For example, 23 / 5
                            ' = 4.6, which rounds to 5.
                            Case 1

                                value = Math.Round(nudLoopAI2CVIDOffset.Value / 5)

                        End Select

                        ' The result is always passed through Int2UInt with a fixed length of 8,
                        ' whatever the Signed flag or Length of regInfo says.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, Int2UInt(value, 8))
                        commandList.Add(regInfo)

                    Case nudLoopBI2CVIDOffset.Name

                        Dim regInfo As RegisterClass = ControlDictionary.Item(controlItem.Name)
                        Dim value As Integer = 0
                        ' The second loop mirrors the first: the divisor comes from LP1_VID_TABLE,
                        ' with the same 0/3 → 10 and 1 → 5 choice and 0 for any other table value.
                        Dim RegVal As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VID_TABLE)

                        Select Case RegVal
                            Case 0, 3

                                value = Math.Round(nudLoopBI2CVIDOffset.Value / 10)

                            Case 1

                                value = Math.Round(nudLoopBI2CVIDOffset.Value / 5)

                        End Select

                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, Int2UInt(value, 8))
                        commandList.Add(regInfo)

                    ' The two counter controls are matched only so that they do nothing; they
                    ' write no register and queue nothing.
                    Case nudPsysCounter1.Name, _
                            nudPsysCounter2.Name
                    Case nudPsysPinGain.Name
                        Dim regInfo As RegisterClass = ControlDictionary.Item(controlItem.Name)
                        ' The gain is written as a plain integer with no Offset or Delta scaling.
                        ' Convert.ToInt32 on a Decimal rounds ties to even, so 2.5 becomes 2.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, Convert.ToInt32(nudPsysPinGain.Value))
                        commandList.Add(regInfo)

                    Case nudPsysCritical.Name, _
                            nudPsysWarning1.Name, _
                            nudPsysWarning2.Name, _
                            nudPsysAssertion.Name, _
                            nudPsysDeassertion.Name, _
                            nudPsysPinOffset.Name

                        Dim regInfo As RegisterClass = ControlDictionary.Item(controlItem.Name)
                        Dim value As Integer = ((Convert.ToSingle(CType(controlItem, NumericUpDown).Value) - regInfo.Offset) / regInfo.Delta)

                        ' Unlike the generic branch, these registers are routed through Int2UInt
                        ' according to the sign of the computed count, not the Signed flag. A
                        ' negative result such as (-1.5 - 0) / 0.5 = -3 takes the Int2UInt path,
                        ' and zero or above is stored directly.
                        If value < 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, Int2UInt(value, regInfo.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, value)
                        End If
                        commandList.Add(regInfo)

                    Case nudLoopAVinFullScale.Name
                        ' The scale step is fixed at 0.01 rather than read from a RegisterClass.
                        ' For example, 12.34 / 0.01 is about 1234, and assignment to Integer
                        ' rounds it to 1234.
                        Dim REGvalue As Integer = Convert.ToDouble(nudLoopAVinFullScale.Value) / 0.01
                        ' MSBByte holds the remainder mod 256 and LSBByte the quotient. For 1234
                        ' that gives 210 and 4, which are written to VIN_FULLSCALE_L and
                        ' VIN_FULLSCALE_H respectively.
                        Dim MSBByte As Integer = REGvalue Mod 256
                        Dim LSBByte As Integer = REGvalue \ 256

                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.VIN_FULLSCALE_L, MSBByte)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.VIN_FULLSCALE_H, LSBByte)

                        ' Both halves are always queued together, low register first, so the two
                        ' halves are sent as a pair.
                        commandList.Add(SierraB.VIN_FULLSCALE_L)
                        commandList.Add(SierraB.VIN_FULLSCALE_H)

                    ' The second loop's full-scale control is matched so that it performs no write
                    ' and queues nothing.
                    Case nudLoopBVinFullScale.Name
                    Case nudLoopASRFast.Name
                        Dim regInfo As RegisterClass = ControlDictionary.Item(controlItem.Name)
                        Dim value As Integer = ((Convert.ToSingle(CType(controlItem, NumericUpDown).Value) - regInfo.Offset) / regInfo.Delta)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, value)
                        commandList.Add(regInfo)
                        ' The scaled count is always copied into LP0_DVID_SR_FAST_OVRCLK. Unlike
                        ' ICC max and VOUT max, there is no spare-config bit test. No Signed
                        ' handling is applied to either register.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_DVID_SR_FAST_OVRCLK, value)
                        commandList.Add(SierraB.LP0_DVID_SR_FAST_OVRCLK)

                    Case nudLoopBSRFast.Name
                        Dim regInfo As RegisterClass = ControlDictionary.Item(controlItem.Name)
                        Dim value As Integer = ((Convert.ToSingle(CType(controlItem, NumericUpDown).Value) - regInfo.Offset) / regInfo.Delta)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, value)
                        commandList.Add(regInfo)
                        ' Same unconditional mirror for the second loop, into
                        ' LP1_DVID_SR_FAST_OVRCLK.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_DVID_SR_FAST_OVRCLK, value)
                        commandList.Add(SierraB.LP1_DVID_SR_FAST_OVRCLK)

                    Case nudLoopAPinMax.Name
                        ' The value is split into a scale code and a mantissa. Up to 510 it uses
                        ' scale 0 and divides by 2, up to 1020 it uses scale 1 and divides by 4,
                        ' and above that scale 2 and divides by 8. In the first two bands the
                        ' mantissa tops out at 255, for example 510 / 2 and 1020 / 4.
                        If nudLoopAPinMax.Value <= 510 Then

                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_MAX_SCALE, 0)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_MAX, nudLoopAPinMax.Value / 2)

                        ElseIf nudLoopAPinMax.Value <= 1020 Then

                            ' Example: 600 exceeds 510, so scale 1 is written and PIN_MAX receives
                            ' 600 / 4 = 150.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_MAX_SCALE, 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_MAX, nudLoopAPinMax.Value / 4)

                        Else

                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_MAX_SCALE, 2)
                            ' The quotient here is a Decimal handed straight to
                            ' UpdateRegisterValue; any fractional part is dealt with by that
                            ' call's parameter conversion, not in this method.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_MAX, nudLoopAPinMax.Value / 8)

                        End If

                        ' Scale and mantissa are queued together in every band, scale first, so
                        ' they always travel as a matched pair.
                        commandList.Add(SierraB.PIN_MAX_SCALE)
                        commandList.Add(SierraB.PIN_MAX)

                    Case Else
                        Dim regInfo As RegisterClass = ControlDictionary.Item(controlItem.Name)
                        commandList.Add(regInfo)
                        ' Generic path: ControlDictionary must hold the control name, and the same
                        ' Offset/Delta/Signed conversion as the ICC max branches is used, without
                        ' any mirroring.
                        Dim value As Integer = ((Convert.ToSingle(CType(controlItem, NumericUpDown).Value) - regInfo.Offset) / regInfo.Delta)

                        If regInfo.Signed = True Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, Int2UInt(value, regInfo.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, value)
                        End If
                        ' As in the ICC max branches, regInfo ends up in the list twice.
                        commandList.Add(regInfo)

                End Select

            Case GetType(ComboBox)
                ' Any exception in this branch is swallowed, for example a missing
                ' ControlDictionary key, a SelectedIndex of -1, or a substring out of range.
                ' Writes and list entries made before the throw remain, and the rest of that case
                ' is skipped without notice.
                Try
                    Select Case controlItem.Name
                        Case cboLoopBHcActive.Name
                            ' Int2Bin renders the stored value as a seven-character binary string,
                            ' so single characters can be replaced while the others are preserved.
                            Dim REGvalue As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_DVID_SR_SLOW_SEL), 7)

                            If cboLoopBHcActive.SelectedIndex = 0 Then
                                ' Only the second character of the seven is replaced: index 0 puts
                                ' "0" there and any other index puts "1". Bin2Int then rebuilds
                                ' the integer, with the remaining six characters unchanged.
                                REGvalue = REGvalue.Substring(0, 1) + "0" + REGvalue.Substring(2, 5)
                            Else
                                REGvalue = REGvalue.Substring(0, 1) + "1" + REGvalue.Substring(2, 5)
                            End If

                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_DVID_SR_SLOW_SEL, Bin2Int(REGvalue, False))
                            commandList.Add(SierraB.LP1_DVID_SR_SLOW_SEL)

                            'All Call Selection
                        Case cboLoopAAllCallSelection.Name
                            ' The all-call index is written both to the mapped register and to
                            ' LP0_ALLCALL_ACT, so the two registers always hold the same
                            ' SelectedIndex after this runs.
                            Dim regInfo As RegisterClass = ControlDictionary.Item(controlItem.Name)

                            Dim regCombo As ComboBox = CType(controlItem, ComboBox)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, regCombo.SelectedIndex)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ALLCALL_ACT, regCombo.SelectedIndex)
                            commandList.Add(regInfo)
                            commandList.Add(SierraB.LP0_ALLCALL_ACT)

                        Case cboLoopBAllCallSelection.Name
                            ' Same dual write for the second loop, targeting LP1_ALLCALL_ACT.
                            Dim regInfo As RegisterClass = ControlDictionary.Item(controlItem.Name)

                            Dim regCombo As ComboBox = CType(controlItem, ComboBox)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, regCombo.SelectedIndex)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ALLCALL_ACT, regCombo.SelectedIndex)
                            commandList.Add(regInfo)
                            commandList.Add(SierraB.LP1_ALLCALL_ACT)

                        Case cboAllCallSelection.Name
                            ' The global all-call selection is duplicated into LP3_ALLCALL_ACT in
                            ' the same way.
                            Dim regInfo As RegisterClass = ControlDictionary.Item(controlItem.Name)

                            Dim regCombo As ComboBox = CType(controlItem, ComboBox)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, regCombo.SelectedIndex)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP3_ALLCALL_ACT, regCombo.SelectedIndex)
                            commandList.Add(regInfo)
                            commandList.Add(SierraB.LP3_ALLCALL_ACT)

                        Case cboLoopAI2cHcActive.Name
                            ' Same seven-character technique as the second loop's HcActive, but on
                            ' LP0_DVID_SR_SLOW_SEL, and it replaces the first character rather
                            ' than the second.
                            Dim REGvalue As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_DVID_SR_SLOW_SEL), 7)
                            If cboLoopAI2cHcActive.SelectedIndex = 0 Then
                                REGvalue = "0" + REGvalue.Substring(1, 6)
                            Else
                                REGvalue = "1" + REGvalue.Substring(1, 6)
                            End If
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_DVID_SR_SLOW_SEL, Bin2Int(REGvalue, False))
                            commandList.Add(SierraB.LP0_DVID_SR_SLOW_SEL)

                        Case cboPsysSource.Name
                            Dim regInfo As RegisterClass = ControlDictionary.Item(controlItem.Name)
                            Dim regCombo As ComboBox = CType(controlItem, ComboBox)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, regCombo.SelectedIndex)
                            ' Choosing any Psys source also forces LP3_PSYS_INPUT_IS_ISYS to 0,
                            ' and both registers are queued.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP3_PSYS_INPUT_IS_ISYS, 0)
                            commandList.Add(regInfo)
                            commandList.Add(SierraB.LP3_PSYS_INPUT_IS_ISYS)

                        Case cboLoopADefaultMultiVRConfigBit0.Name, _
                             cboLoopBDefaultMultiVRConfigBit0.Name

                            Dim regInfo As RegisterClass = ControlDictionary.Item(controlItem.Name)
                            Dim regCombo As ComboBox = CType(controlItem, ComboBox)
                            Dim regVal As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo)
                            ' Only the first character of the two-character binary form is kept.
                            ' The new second character is SelectedIndex as text. For example,
                            ' stored "10" with index 1 gives "11".
                            Dim voltageRegulatorConfig As String = Int2Bin(regVal, 2).Substring(0, 1)
                            Dim voltageRegulatorConfigBit0 As Integer = regCombo.SelectedIndex
                            regVal = Bin2Int(voltageRegulatorConfig + voltageRegulatorConfigBit0.ToString, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, regVal)
                            commandList.Add(regInfo)

                        Case cboLoopADefaultMultiVRConfigBit1.Name, _
                             cboLoopBDefaultMultiVRConfigBit1.Name

                            Dim regInfo As RegisterClass = ControlDictionary.Item(controlItem.Name)
                            Dim regCombo As ComboBox = CType(controlItem, ComboBox)
                            Dim regVal As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo)

                            Dim voltageRegulatorConfigBit1 As Integer = regCombo.SelectedIndex
                            ' Mirror of the Bit0 case: the new first character is SelectedIndex
                            ' and the existing second character is kept. For example, stored "10"
                            ' with index 0 gives "00".
                            regVal = Bin2Int(voltageRegulatorConfigBit1.ToString + Int2Bin(regVal, 2).Substring(1, 1), False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, regVal)
                            commandList.Add(regInfo)

                        Case cboLoopAI2CMultiVRConfigBit0.Name, _
                             cboLoopBI2CMultiVRConfigBit0.Name

                            Dim regInfo As RegisterClass = ControlDictionary.Item(controlItem.Name)
                            Dim regCombo As ComboBox = CType(controlItem, ComboBox)
                            ' The I2C multi-VR Bit0 controls use the same read-modify-write as the
                            ' default Bit0 case, each on its own mapped register.
                            Dim regVal As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo)
                            Dim voltageRegulatorConfig As String = Int2Bin(regVal, 2).Substring(0, 1)
                            Dim voltageRegulatorConfigBit0 As Integer = regCombo.SelectedIndex
                            regVal = Bin2Int(voltageRegulatorConfig + voltageRegulatorConfigBit0.ToString, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, regVal)
                            commandList.Add(regInfo)

                        Case cboLoopAI2CMultiVRConfigBit1.Name, _
                             cboLoopBI2CMultiVRConfigBit1.Name

                            Dim regInfo As RegisterClass = ControlDictionary.Item(controlItem.Name)
                            Dim regCombo As ComboBox = CType(controlItem, ComboBox)
                            ' The I2C Bit1 controls keep the stored second character and replace
                            ' the first with SelectedIndex.
                            Dim regVal As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo)
                            Dim voltageRegulatorConfigBit1 As Integer = regCombo.SelectedIndex
                            regVal = Bin2Int(voltageRegulatorConfigBit1.ToString + Int2Bin(regVal, 2).Substring(1, 1), False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, regVal)
                            commandList.Add(regInfo)

                        Case cboSVIDAddressSetting.Name
                            Dim cboIndex As Integer = cboSVIDAddressSetting.SelectedIndex

                            ' Each of the 13 indexes selects a fixed combination of
                            ' XV_VADDR_MODULO, XV_VADDR_OFFSET and a shift value written to both
                            ' loop shift registers. Indexes 4–6 and 10–12 set both shifts to 1;
                            ' the others set them to 0. An index outside 0–12, including -1,
                            ' matches no case, so nothing is written or queued.
                            Select Case cboIndex
                                ' Index 0 clears all four registers.
                                Case 0
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_OFFSET, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(SierraB.XV_VADDR_MODULO)
                                    commandList.Add(SierraB.XV_VADDR_OFFSET)
                                    commandList.Add(SierraB.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(SierraB.LP1_XV_MODULO_SHIFT)
                                ' Indexes 1–3 use modulo 1 or 3 with offset 1 or 2, and no shift.
                                Case 1
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_MODULO, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(SierraB.XV_VADDR_MODULO)
                                    commandList.Add(SierraB.XV_VADDR_OFFSET)
                                    commandList.Add(SierraB.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(SierraB.LP1_XV_MODULO_SHIFT)
                                Case 2
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_MODULO, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(SierraB.XV_VADDR_MODULO)
                                    commandList.Add(SierraB.XV_VADDR_OFFSET)
                                    commandList.Add(SierraB.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(SierraB.LP1_XV_MODULO_SHIFT)
                                Case 3
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_MODULO, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_OFFSET, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(SierraB.XV_VADDR_MODULO)
                                    commandList.Add(SierraB.XV_VADDR_OFFSET)
                                    commandList.Add(SierraB.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(SierraB.LP1_XV_MODULO_SHIFT)
                                ' Indexes 4–6 repeat the modulo and offset pairs of indexes 1–3,
                                ' with both shift registers set to 1.
                                Case 4
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_MODULO, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_XV_MODULO_SHIFT, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_XV_MODULO_SHIFT, 1)
                                    commandList.Add(SierraB.XV_VADDR_MODULO)
                                    commandList.Add(SierraB.XV_VADDR_OFFSET)
                                    commandList.Add(SierraB.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(SierraB.LP1_XV_MODULO_SHIFT)
                                Case 5
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_MODULO, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_XV_MODULO_SHIFT, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_XV_MODULO_SHIFT, 1)
                                    commandList.Add(SierraB.XV_VADDR_MODULO)
                                    commandList.Add(SierraB.XV_VADDR_OFFSET)
                                    commandList.Add(SierraB.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(SierraB.LP1_XV_MODULO_SHIFT)
                                Case 6
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_MODULO, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_OFFSET, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_XV_MODULO_SHIFT, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_XV_MODULO_SHIFT, 1)
                                    commandList.Add(SierraB.XV_VADDR_MODULO)
                                    commandList.Add(SierraB.XV_VADDR_OFFSET)
                                    commandList.Add(SierraB.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(SierraB.LP1_XV_MODULO_SHIFT)
                                ' Indexes 7–9 keep modulo 0 and step the offset through 1, 2 and
                                ' 3, without shift.
                                Case 7
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(SierraB.XV_VADDR_MODULO)
                                    commandList.Add(SierraB.XV_VADDR_OFFSET)
                                    commandList.Add(SierraB.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(SierraB.LP1_XV_MODULO_SHIFT)
                                Case 8
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_OFFSET, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(SierraB.XV_VADDR_MODULO)
                                    commandList.Add(SierraB.XV_VADDR_OFFSET)
                                    commandList.Add(SierraB.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(SierraB.LP1_XV_MODULO_SHIFT)
                                Case 9
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_OFFSET, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(SierraB.XV_VADDR_MODULO)
                                    commandList.Add(SierraB.XV_VADDR_OFFSET)
                                    commandList.Add(SierraB.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(SierraB.LP1_XV_MODULO_SHIFT)
                                ' Indexes 10–12 repeat the offsets of indexes 7–9, with both
                                ' shifts set to 1.
                                Case 10
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_XV_MODULO_SHIFT, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_XV_MODULO_SHIFT, 1)
                                    commandList.Add(SierraB.XV_VADDR_MODULO)
                                    commandList.Add(SierraB.XV_VADDR_OFFSET)
                                    commandList.Add(SierraB.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(SierraB.LP1_XV_MODULO_SHIFT)
                                Case 11
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_OFFSET, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_XV_MODULO_SHIFT, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_XV_MODULO_SHIFT, 1)
                                    commandList.Add(SierraB.XV_VADDR_MODULO)
                                    commandList.Add(SierraB.XV_VADDR_OFFSET)
                                    commandList.Add(SierraB.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(SierraB.LP1_XV_MODULO_SHIFT)
                                Case 12
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.XV_VADDR_OFFSET, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_XV_MODULO_SHIFT, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_XV_MODULO_SHIFT, 1)
                                    commandList.Add(SierraB.XV_VADDR_MODULO)
                                    commandList.Add(SierraB.XV_VADDR_OFFSET)
                                    commandList.Add(SierraB.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(SierraB.LP1_XV_MODULO_SHIFT)
                            End Select

                        Case cboLoopAVIDTable.Name
                            Dim regInfo As RegisterClass = ControlDictionary.Item(controlItem.Name)
                            ' LP0_VIDOMAX_H_CAPA is read before the switch so that only its lowest
                            ' bit is forced on; its other bits keep their stored values.
                            Dim OriginalValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VIDOMAX_H_CAPA)

                            ' Each table choice writes a fixed trio: the table field (0, 1 or 3),
                            ' LP0_VOUT_MODE (2, 1 or 3) and LP0_VIDOMAX_L (5, 126 or 35). The list
                            ' position and the stored field value differ for the third entry:
                            ' index 2 stores 3.
                            Select Case cboLoopAVIDTable.SelectedIndex
                                Case 0
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VOUT_MODE, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VIDOMAX_L, 5)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VIDOMAX_H_CAPA, OriginalValue Or 1)

                                Case 1
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VOUT_MODE, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VIDOMAX_L, 126)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VIDOMAX_H_CAPA, OriginalValue Or 1)

                                Case 2
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VOUT_MODE, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VIDOMAX_L, 35)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VIDOMAX_H_CAPA, OriginalValue Or 1)
                            End Select

                            ' All four registers are queued even when SelectedIndex matches no
                            ' case, so unchanged values are still added to the list.
                            commandList.Add(regInfo)
                            commandList.Add(SierraB.LP0_VOUT_MODE)
                            commandList.Add(SierraB.LP0_VIDOMAX_L)
                            commandList.Add(SierraB.LP0_VIDOMAX_H_CAPA)

                        Case cboLoopBVIDTable.Name
                            Dim regInfo As RegisterClass = ControlDictionary.Item(controlItem.Name)
                            ' The second loop's table uses the same three fixed trios on the LP1
                            ' registers, and likewise preserves all but the lowest bit of
                            ' LP1_VIDOMAX_H_CAPA.
                            Dim OriginalValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VIDOMAX_H_CAPA)

                            Select Case cboLoopBVIDTable.SelectedIndex
                                Case 0
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VOUT_MODE, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VIDOMAX_L, 5)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VIDOMAX_H_CAPA, OriginalValue Or 1)

                                Case 1
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VOUT_MODE, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VIDOMAX_L, 126)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VIDOMAX_H_CAPA, OriginalValue Or 1)

                                Case 2
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VOUT_MODE, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VIDOMAX_L, 35)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VIDOMAX_H_CAPA, OriginalValue Or 1)
                            End Select

                            commandList.Add(regInfo)
                            commandList.Add(SierraB.LP1_VOUT_MODE)
                            commandList.Add(SierraB.LP1_VIDOMAX_L)
                            commandList.Add(SierraB.LP1_VIDOMAX_H_CAPA)

                        Case cboLoopAI2CSRSlow.Name, _
                             cboLoopBI2CSRSlow.Name

                            Dim regCombo As ComboBox = CType(controlItem, ComboBox)
                            Dim regInfo As RegisterClass = ControlDictionary.Item(controlItem.Name)
                            Dim returnREGvalue As String = "0000"
                            ' A four-character one-hot pattern is built with the "1" at position 3
                            ' - SelectedIndex. Index 0 gives "0001", 1 gives "0010", 2 gives
                            ' "0100" and 3 gives "1000". Any index outside 0–3 makes Substring
                            ' throw, which the Catch absorbs before anything is written or queued.
                            returnREGvalue = returnREGvalue.Substring(0, 3 - regCombo.SelectedIndex) + "1" + returnREGvalue.Substring(3 - regCombo.SelectedIndex + 1, regCombo.SelectedIndex)
                            ' The previous register content is not read; the whole field is
                            ' replaced by the one-hot value.
                            Dim REGbinaryValue As Integer = Bin2Int(returnREGvalue, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, REGbinaryValue)
                            commandList.Add(regInfo)

                        Case cboLoopAVoutMax.Name
                            ' LP0_SPARE_CFG5 is read before any write in this branch, and its 256
                            ' bit decides whether the combo index is also mirrored into
                            ' LP0_VOUT_MAX_OVRCLK, the same gate the ICC max branch uses.
                            Dim regValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_SPARE_CFG5)
                            Dim regInfo As RegisterClass = ControlDictionary.Item(controlItem.Name)
                            commandList.Add(regInfo)

                            Dim regCombo As ComboBox = CType(controlItem, ComboBox)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, regCombo.SelectedIndex) 'update the original place
                            ' When the bit is set, only the mapped register changes, and the copy
                            ' keeps its previous content.
                            If ((regValue And 256) = 0) Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_VOUT_MAX_OVRCLK, regCombo.SelectedIndex)
                                commandList.Add(SierraB.LP0_VOUT_MAX_OVRCLK)
                            End If


                        Case cboLoopBVoutMax.Name
                            ' Same gated mirror for the second loop, using the 256 bit of
                            ' LP1_SPARE_CFG5 and LP1_VOUT_MAX_OVRCLK.
                            Dim regValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_SPARE_CFG5)
                            Dim regInfo As RegisterClass = ControlDictionary.Item(controlItem.Name)
                            commandList.Add(regInfo)

                            Dim regCombo As ComboBox = CType(controlItem, ComboBox)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, regCombo.SelectedIndex) 'update the original place
                            If ((regValue And 256) = 0) Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_VOUT_MAX_OVRCLK, regCombo.SelectedIndex)
                                commandList.Add(SierraB.LP1_VOUT_MAX_OVRCLK)
                            End If
                        Case Else
                            ' Generic combo path: the entry is queued before SelectedIndex is
                            ' stored. If the index is -1, that value is passed to
                            ' UpdateRegisterValue as is.
                            Dim regInfo As RegisterClass = ControlDictionary.Item(controlItem.Name)
                            commandList.Add(regInfo)

                            Dim regCombo As ComboBox = CType(controlItem, ComboBox)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regInfo, regCombo.SelectedIndex)
                    End Select
                Catch ex As Exception
                End Try
        End Select

    End Sub

End Class
