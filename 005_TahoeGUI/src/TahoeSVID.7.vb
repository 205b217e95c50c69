' Walks a form's control tree and turns the value shown in each enabled input control into a raw
' register value. Each value is stored with UpdateRegisterValue for the device chosen by
' SelectedGroupIndex and SelectedDeviceIndex, and the affected register is appended to a
' caller-supplied command list. Tab controls and group boxes are descended recursively. Check
' boxes, up-downs and combo boxes are mapped to registers through ControlDictionary by control
' name, while several named controls use fixed tables or their own encodings. Some combo boxes
' share a two-bit field with a sibling control, so they read the current value with
' GetRegisterValue first and write back only their own digit. Registers are appended in visiting
' order, and nothing here removes duplicates.
#Region " Imports "

Imports System.IO.Ports
Imports System.Math
Imports System.Xml.Serialization
Imports TahoeGUI.DeviceDescriptor
Imports TahoeGUI.FullDeviceDescriptor
Imports TahoeGUI.TahoeRegisterModule.Tahoe

#End Region

Partial Public Class TahoeSVID
    Inherits Form

    ''' <summary>
    ''' Handles one control and, for containers, their enabled descendants. The control passed in is
    ''' processed whether or not it is enabled; only its children are filtered. commandList is only
    ''' appended to and never cleared, so repeated calls accumulate registers. Both parameters are
    ''' ByRef, but neither is reassigned.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        ' Matching compares the exact runtime type. A control whose class derives from one listed
        ' here matches no case and is skipped, just like any type not listed.
        Select Case controlItem.GetType()
            Case GetType(TabControl)
                Dim tabItem As TabControl = CType(controlItem, TabControl)
                ' Each page's direct controls are visited; the pages themselves carry no register.
                For Each innerpage As TabPage In tabItem.TabPages
                    For Each tabControlItem As Control In innerpage.Controls
                        ' A disabled child is skipped together with its whole subtree, so nothing
                        ' inside it is written or queued.
                        If tabControlItem.Enabled = True Then
                            UpdateRegisters(tabControlItem, commandList)
                        End If
                    Next
                Next
            Case GetType(GroupBox)
                Dim groupBoxItem As GroupBox = CType(controlItem, GroupBox)
                ' Same rule as for tab pages: only enabled children are descended into.
                For Each groupControlItem As Control In groupBoxItem.Controls
                    If groupControlItem.Enabled = True Then
                        UpdateRegisters(groupControlItem, commandList)
                    End If
                Next
            ' These display and action controls carry no register; the empty case makes them
            ' contribute nothing.
            Case GetType(Label), GetType(Button), GetType(PictureBox), GetType(TextBox)
            Case GetType(CheckBox)
                Select Case controlItem.Name
                    ' These three check boxes are left out of the register mapping here. Toggling
                    ' them neither writes a value nor queues a register.
                    Case chkLoopAI2CEnabledWriteFunction.Name, chkLoopBI2CEnabledWriteFunction.Name, chkEnableSVIDEmulatorThroughI2C.Name
                    Case Else
                        ' The register is looked up in ControlDictionary by the control's Name.
                        ' This branch has no Try, so a failed lookup propagates out of the whole
                        ' recursive walk.
                        Dim registerData As RegisterClass = ControlDictionary(controlItem.Name)
                        commandList.Add(registerData)
                        Dim chkBox As CheckBox = CType(controlItem, CheckBox)
                        ' The register is queued before its value is written. Bln2Int turns the
                        ' check state into the stored value.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerData, Bln2Int(chkBox.Checked))
                End Select
            Case GetType(NumericUpDown)
                Select Case controlItem.Name
                    ' nudLoopASRFast writes two registers: its own field through the usual
                    ' Offset/Delta conversion, and a second field derived from that result.
                    Case nudLoopASRFast.Name
                        Dim registerData As RegisterClass = ControlDictionary(controlItem.Name)
                        ' The raw code is (Value - Offset) / Delta, computed in Single and rounded
                        ' by CInt to the nearest integer, ties to even. For example, an Offset of
                        ' 0 and a Delta of 0.5 turn a shown 3.2 into 6.4 and then 6. Unlike the
                        ' default branch, a negative result is stored without Int2Uint.
                        Dim currentVal As Integer = CInt((CSng(CType(controlItem, NumericUpDown).Value) - registerData.Offset) / registerData.Delta)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerData, currentVal)
                        commandList.Add(registerData)

                        ' The boost is 5% of the raw code just computed, rounded up, so it has to
                        ' follow currentVal. A raw 30 gives 1.5 and becomes 2, a raw 50 gives 2.5
                        ' and becomes 3, and a raw 0 stays 0.
                        Dim currentVal2 As Integer = CInt(Ceiling(currentVal * 0.05))
                        ' Loop A's boost always goes to the fixed LP0_DVID_SR_BOOST register
                        ' rather than one looked up by control name.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_DVID_SR_BOOST, currentVal2)
                        commandList.Add(Tahoe.LP0_DVID_SR_BOOST)
                    ' Same two-register scheme as loop A, except the derived boost goes to
                    ' LP1_DVID_SR_BOOST.
                    Case nudLoopBSRFast.Name
                        Dim registerData As RegisterClass = ControlDictionary(controlItem.Name)
                        Dim currentVal As Integer = CInt((CSng(CType(controlItem, NumericUpDown).Value) - registerData.Offset) / registerData.Delta)
                        ' The control's own register is queued before the boost register, so the
                        ' list holds the field and then its boost.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerData, currentVal)
                        commandList.Add(registerData)

                        Dim currentVal2 As Integer = CInt(Ceiling(currentVal * 0.05))
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_DVID_SR_BOOST, currentVal2)
                        commandList.Add(Tahoe.LP1_DVID_SR_BOOST)
                    ' Empty case: this control is visited but neither updates nor queues any
                    ' register here.
                    Case nudLoopBMaxInputPower.Name
                    ' Both I2C VID offset controls ignore the register's Offset and Delta and
                    ' simply divide the shown value by 5 in Decimal.
                    Case nudLoopAI2CVIDOffset.Name, nudLoopBI2CVIDOffset.Name
                        Dim registerData As RegisterClass = ControlDictionary(controlItem.Name)
                        ' Math.Round on a Decimal rounds ties to even. So 12 gives 2.4 and then 2,
                        ' 12.5 gives 2, and 17.5 gives 4. A negative shown value yields a negative
                        ' code that is stored as it is.
                        Dim currentVal As Integer = Convert.ToInt32(Math.Round(CType(controlItem, NumericUpDown).Value / 5D))
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerData, currentVal)
                        commandList.Add(registerData)
                    ' Every other up-down control uses the generic Offset/Delta conversion.
                    Case Else
                        Dim registerData As RegisterClass = ControlDictionary(controlItem.Name)
                        ' The register is queued before the value is computed, so if the
                        ' conversion or update throws, it is already in the list.
                        commandList.Add(registerData)
                        Dim currentVal As Integer = CInt((CSng(CType(controlItem, NumericUpDown).Value) - registerData.Offset) / registerData.Delta)
                        ' A negative raw code is re-encoded with Int2Uint over the register's
                        ' Length before storing. For example, an Offset of 10 and a Delta of 1
                        ' turn a shown 7 into -3, which goes through Int2Uint instead of being
                        ' stored directly.
                        If currentVal < 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerData, Int2Uint(currentVal, registerData.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerData, currentVal)
                        End If
                End Select
            Case GetType(ComboBox)
                ' Every combo-box branch sits inside this Try with an empty Catch. Any failure,
                ' such as a missing dictionary entry or an out-of-range index, silently skips the
                ' rest of that control's branch. The walk then continues with the next control.
                Try
                    Select Case controlItem.Name
                        ' Each pair of multi-VR configuration bit controls for a loop owns one
                        ' binary digit of a two-bit value. This case owns the second character,
                        ' which the code treats as the low bit.
                        Case cboLoopADefaultMultiVRConfigBit0.Name, cboLoopBDefaultMultiVRConfigBit0.Name
                            Dim registerData As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim cboBox As ComboBox = CType(controlItem, ComboBox)
                            Dim cboIndex As Integer
                            ' The current stored value is read first so the digit owned by the
                            ' sibling control survives the write; cboIndex briefly holds that
                            ' register value before being reused for the selection.
                            cboIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerData)
                            ' Int2Bin with width 2 yields two characters, and only the first is
                            ' kept here.
                            Dim binString As String = Int2Bin(cboIndex, 2).Substring(0, 1)
                            cboIndex = cboBox.SelectedIndex
                            ' The selected index is appended as the low digit, which forms a
                            ' binary string only for index 0 or 1. For example, a stored 2 ('10')
                            ' with index 1 becomes '11' and is stored as 3.
                            cboIndex = Bin2Int(binString + cboIndex.ToString(), False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerData, cboIndex)
                            commandList.Add(registerData)
                        ' Companion of the Bit0 case: the selected index becomes the first, high
                        ' character, and the current second character is kept.
                        Case cboLoopADefaultMultiVRConfigBit1.Name, cboLoopBDefaultMultiVRConfigBit1.Name
                            Dim registerData As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim cboBox As ComboBox = CType(controlItem, ComboBox)
                            Dim cboIndex As Integer
                            cboIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerData)
                            Dim selectedIndex As Integer = cboBox.SelectedIndex
                            ' For example, a stored 1 ('01') with index 1 becomes '11' and is
                            ' stored as 3, while index 0 gives '01' and leaves the value at 1.
                            cboIndex = Bin2Int(selectedIndex.ToString() + Int2Bin(cboIndex, 2).Substring(1, 1), False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerData, cboIndex)
                            commandList.Add(registerData)

                        ' Same low-digit read-modify-write as the default configuration Bit0 case,
                        ' applied to the I2C configuration controls of both loops.
                        Case cboLoopAI2CMultiVRConfigBit0.Name, cboLoopBI2CMultiVRConfigBit0.Name
                            Dim registerData As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim cboBox As ComboBox = CType(controlItem, ComboBox)
                            Dim currentVal As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerData)
                            Dim binString As String = Int2Bin(currentVal, 2).Substring(0, 1)
                            currentVal = cboBox.SelectedIndex
                            currentVal = Bin2Int(binString + currentVal.ToString(), False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerData, currentVal)
                            commandList.Add(registerData)
                        ' Same high-digit read-modify-write as the default configuration Bit1
                        ' case, for the I2C configuration controls.
                        Case cboLoopAI2CMultiVRConfigBit1.Name, cboLoopBI2CMultiVRConfigBit1.Name
                            Dim registerData As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim cboBox As ComboBox = CType(controlItem, ComboBox)
                            Dim currentVal As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerData)
                            Dim selectedIndex As Integer = cboBox.SelectedIndex
                            currentVal = Bin2Int(selectedIndex.ToString() + Int2Bin(currentVal, 2).Substring(1, 1), False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerData, currentVal)
                            commandList.Add(registerData)
                        ' Index 0 is stored as 0, and any other index n as n + 192, so later list
                        ' entries start at 193. Index 3, for example, is stored as 195.
                        Case cboLoopAVoutMax.Name
                            Dim registerData As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim cboBox As ComboBox = CType(controlItem, ComboBox)
                            Dim currentVal As Integer = cboBox.SelectedIndex
                            If currentVal = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerData, 0)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerData, currentVal + 192)
                            End If
                            commandList.Add(registerData)
                        ' Same mapping as loop A: 0 stays 0, and any other index is stored as
                        ' index + 192.
                        Case cboLoopBVoutMax.Name
                            Dim registerData As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim cboBox As ComboBox = CType(controlItem, ComboBox)
                            Dim currentVal As Integer = cboBox.SelectedIndex
                            If currentVal = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerData, 0)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerData, currentVal + 192)
                            End If
                            commandList.Add(registerData)
                        ' This selection drives four fixed registers instead of a
                        ' ControlDictionary entry. Each case writes all four, then queues them in
                        ' the same order: modulo, offset, LP0 shift, LP1 shift.
                        Case cboSVIDAddressSetting.Name
                            ' Indices 0 to 12 each have a fixed row. Any other index, such as -1
                            ' when nothing is selected, matches no case and leaves all four
                            ' registers unwritten and unqueued. The LP0 and LP1 shift values are
                            ' equal in every row, and are 1 only for indices 4, 5, 6, 10, 11 and
                            ' 12.
                            Select Case cboSVIDAddressSetting.SelectedIndex
                                Case 0
                                    ' Index 0 sets all four registers to 0.
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_OFFSET, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(Tahoe.XV_VADDR_MODULO)
                                    commandList.Add(Tahoe.XV_VADDR_OFFSET)
                                    commandList.Add(Tahoe.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Tahoe.LP1_XV_MODULO_SHIFT)
                                Case 1
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_MODULO, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(Tahoe.XV_VADDR_MODULO)
                                    commandList.Add(Tahoe.XV_VADDR_OFFSET)
                                    commandList.Add(Tahoe.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Tahoe.LP1_XV_MODULO_SHIFT)
                                Case 2
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_MODULO, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(Tahoe.XV_VADDR_MODULO)
                                    commandList.Add(Tahoe.XV_VADDR_OFFSET)
                                    commandList.Add(Tahoe.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Tahoe.LP1_XV_MODULO_SHIFT)
                                Case 3
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_MODULO, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_OFFSET, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(Tahoe.XV_VADDR_MODULO)
                                    commandList.Add(Tahoe.XV_VADDR_OFFSET)
                                    commandList.Add(Tahoe.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Tahoe.LP1_XV_MODULO_SHIFT)
                                ' Indices 4 to 6 repeat the modulo/offset pairs of indices 1 to 3,
                                ' with both shifts set to 1.
                                Case 4
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_MODULO, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_XV_MODULO_SHIFT, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_XV_MODULO_SHIFT, 1)
                                    commandList.Add(Tahoe.XV_VADDR_MODULO)
                                    commandList.Add(Tahoe.XV_VADDR_OFFSET)
                                    commandList.Add(Tahoe.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Tahoe.LP1_XV_MODULO_SHIFT)
                                Case 5
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_MODULO, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_XV_MODULO_SHIFT, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_XV_MODULO_SHIFT, 1)
                                    commandList.Add(Tahoe.XV_VADDR_MODULO)
                                    commandList.Add(Tahoe.XV_VADDR_OFFSET)
                                    commandList.Add(Tahoe.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Tahoe.LP1_XV_MODULO_SHIFT)
                                Case 6
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_MODULO, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_OFFSET, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_XV_MODULO_SHIFT, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_XV_MODULO_SHIFT, 1)
                                    commandList.Add(Tahoe.XV_VADDR_MODULO)
                                    commandList.Add(Tahoe.XV_VADDR_OFFSET)
                                    commandList.Add(Tahoe.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Tahoe.LP1_XV_MODULO_SHIFT)
                                ' Indices 7 to 9 keep the modulo at 0 and step the offset through
                                ' 1, 2 and 3, with no shift.
                                Case 7
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(Tahoe.XV_VADDR_MODULO)
                                    commandList.Add(Tahoe.XV_VADDR_OFFSET)
                                    commandList.Add(Tahoe.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Tahoe.LP1_XV_MODULO_SHIFT)
                                Case 8
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_OFFSET, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(Tahoe.XV_VADDR_MODULO)
                                    commandList.Add(Tahoe.XV_VADDR_OFFSET)
                                    commandList.Add(Tahoe.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Tahoe.LP1_XV_MODULO_SHIFT)
                                Case 9
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_OFFSET, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(Tahoe.XV_VADDR_MODULO)
                                    commandList.Add(Tahoe.XV_VADDR_OFFSET)
                                    commandList.Add(Tahoe.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Tahoe.LP1_XV_MODULO_SHIFT)
                                ' Indices 10 to 12 repeat rows 7 to 9, with both shifts set to 1.
                                Case 10
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_XV_MODULO_SHIFT, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_XV_MODULO_SHIFT, 1)
                                    commandList.Add(Tahoe.XV_VADDR_MODULO)
                                    commandList.Add(Tahoe.XV_VADDR_OFFSET)
                                    commandList.Add(Tahoe.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Tahoe.LP1_XV_MODULO_SHIFT)
                                Case 11
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_OFFSET, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_XV_MODULO_SHIFT, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_XV_MODULO_SHIFT, 1)
                                    commandList.Add(Tahoe.XV_VADDR_MODULO)
                                    commandList.Add(Tahoe.XV_VADDR_OFFSET)
                                    commandList.Add(Tahoe.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Tahoe.LP1_XV_MODULO_SHIFT)
                                Case 12
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_VADDR_OFFSET, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_XV_MODULO_SHIFT, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_XV_MODULO_SHIFT, 1)
                                    commandList.Add(Tahoe.XV_VADDR_MODULO)
                                    commandList.Add(Tahoe.XV_VADDR_OFFSET)
                                    commandList.Add(Tahoe.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Tahoe.LP1_XV_MODULO_SHIFT)

                            End Select
                        ' Three fixed sensor address registers are written from a table indexed by
                        ' the selection. Indices 0 to 14 are covered, and any other index writes
                        ' and queues nothing.
                        Case cboInputPowerSensorSVIDAddress.Name
                            ' XV_SPS_ADDR3 is 15 in every row except index 4, where it is 8.
                            ' Registers are always queued in the order ADDR1, ADDR2, ADDR3.
                            Select Case cboInputPowerSensorSVIDAddress.SelectedIndex
                                Case 0
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR1, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR2, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR3, 15)
                                    commandList.Add(Tahoe.XV_SPS_ADDR1)
                                    commandList.Add(Tahoe.XV_SPS_ADDR2)
                                    commandList.Add(Tahoe.XV_SPS_ADDR3)
                                Case 1
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR1, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR2, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR3, 15)
                                    commandList.Add(Tahoe.XV_SPS_ADDR1)
                                    commandList.Add(Tahoe.XV_SPS_ADDR2)
                                    commandList.Add(Tahoe.XV_SPS_ADDR3)
                                Case 2
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR1, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR2, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR3, 15)
                                    commandList.Add(Tahoe.XV_SPS_ADDR1)
                                    commandList.Add(Tahoe.XV_SPS_ADDR2)
                                    commandList.Add(Tahoe.XV_SPS_ADDR3)
                                ' From here ADDR2 steps through 4, 6 and 8. Each group starts with
                                ' ADDR1 at 0, then 2, then equal to ADDR2. Index 4 is the one
                                ' extra row, identical to index 3 except for ADDR3.
                                Case 3
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR1, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR2, 4)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR3, 15)
                                    commandList.Add(Tahoe.XV_SPS_ADDR1)
                                    commandList.Add(Tahoe.XV_SPS_ADDR2)
                                    commandList.Add(Tahoe.XV_SPS_ADDR3)
                                Case 4
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR1, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR2, 4)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR3, 8)
                                    commandList.Add(Tahoe.XV_SPS_ADDR1)
                                    commandList.Add(Tahoe.XV_SPS_ADDR2)
                                    commandList.Add(Tahoe.XV_SPS_ADDR3)
                                Case 5
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR1, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR2, 4)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR3, 15)
                                    commandList.Add(Tahoe.XV_SPS_ADDR1)
                                    commandList.Add(Tahoe.XV_SPS_ADDR2)
                                    commandList.Add(Tahoe.XV_SPS_ADDR3)
                                Case 6
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR1, 4)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR2, 4)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR3, 15)
                                    commandList.Add(Tahoe.XV_SPS_ADDR1)
                                    commandList.Add(Tahoe.XV_SPS_ADDR2)
                                    commandList.Add(Tahoe.XV_SPS_ADDR3)
                                Case 7
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR1, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR2, 6)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR3, 15)
                                    commandList.Add(Tahoe.XV_SPS_ADDR1)
                                    commandList.Add(Tahoe.XV_SPS_ADDR2)
                                    commandList.Add(Tahoe.XV_SPS_ADDR3)
                                Case 8
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR1, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR2, 6)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR3, 15)
                                    commandList.Add(Tahoe.XV_SPS_ADDR1)
                                    commandList.Add(Tahoe.XV_SPS_ADDR2)
                                    commandList.Add(Tahoe.XV_SPS_ADDR3)
                                Case 9
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR1, 6)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR2, 6)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR3, 15)
                                    commandList.Add(Tahoe.XV_SPS_ADDR1)
                                    commandList.Add(Tahoe.XV_SPS_ADDR2)
                                    commandList.Add(Tahoe.XV_SPS_ADDR3)
                                Case 10
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR1, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR2, 8)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR3, 15)
                                    commandList.Add(Tahoe.XV_SPS_ADDR1)
                                    commandList.Add(Tahoe.XV_SPS_ADDR2)
                                    commandList.Add(Tahoe.XV_SPS_ADDR3)
                                Case 11
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR1, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR2, 8)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR3, 15)
                                    commandList.Add(Tahoe.XV_SPS_ADDR1)
                                    commandList.Add(Tahoe.XV_SPS_ADDR2)
                                    commandList.Add(Tahoe.XV_SPS_ADDR3)
                                Case 12
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR1, 8)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR2, 8)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR3, 15)
                                    commandList.Add(Tahoe.XV_SPS_ADDR1)
                                    commandList.Add(Tahoe.XV_SPS_ADDR2)
                                    commandList.Add(Tahoe.XV_SPS_ADDR3)
                                ' Rows 13 and 14 set ADDR1 to 15, with ADDR2 at 14 and 15
                                ' respectively.
                                Case 13
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR1, 15)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR2, 14)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR3, 15)
                                    commandList.Add(Tahoe.XV_SPS_ADDR1)
                                    commandList.Add(Tahoe.XV_SPS_ADDR2)
                                    commandList.Add(Tahoe.XV_SPS_ADDR3)
                                Case 14
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR1, 15)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR2, 15)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.XV_SPS_ADDR3, 15)
                                    commandList.Add(Tahoe.XV_SPS_ADDR1)
                                    commandList.Add(Tahoe.XV_SPS_ADDR2)
                                    commandList.Add(Tahoe.XV_SPS_ADDR3)
                            End Select
                        ' Selection index 2 is stored as 3, so the stored value skips 2; every
                        ' other index is stored unchanged.
                        Case cboLoopAVIDTable.Name
                            Dim registerData As RegisterClass = ControlDictionary(controlItem.Name)
                            If cboLoopAVIDTable.SelectedIndex = 2 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerData, cboLoopAVIDTable.SelectedIndex + 1)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerData, cboLoopAVIDTable.SelectedIndex)
                            End If
                            commandList.Add(registerData)
                        ' Same index-to-code mapping as loop A.
                        Case cboLoopBVIDTable.Name
                            Dim registerData As RegisterClass = ControlDictionary(controlItem.Name)
                            If cboLoopBVIDTable.SelectedIndex = 2 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerData, cboLoopBVIDTable.SelectedIndex + 1)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerData, cboLoopBVIDTable.SelectedIndex)
                            End If
                            commandList.Add(registerData)
                        ' The selected index chooses which one of four bits is set, giving a
                        ' one-hot code equal to 2 raised to the index.
                        Case cboLoopAI2CSRSlow.Name, cboLoopBI2CSRSlow.Name
                            Dim cboBox As ComboBox = CType(controlItem, ComboBox)
                            Dim registerData As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim textValue As String = "0000"
                            ' A '1' is placed at string position 3 - index: index 0 builds '0001'
                            ' (1), index 2 builds '0100' (4), and index 3 builds '1000' (8). An
                            ' index outside 0 to 3, including -1 for no selection, makes Substring
                            ' throw. The Catch swallows that, so nothing is written or queued.
                            textValue = textValue.Substring(0, 3 - cboBox.SelectedIndex) + "1" + textValue.Substring(3 - cboBox.SelectedIndex + 1, cboBox.SelectedIndex)
                            Dim currentVal As Integer = Bin2Int(textValue, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerData, currentVal)
                            commandList.Add(registerData)
                        ' Any other combo box maps its SelectedIndex straight to the register
                        ' value, with no offset or scaling.
                        Case Else
                            Dim registerData As RegisterClass = ControlDictionary(controlItem.Name)
                            ' The register is queued before the value is written. If reading the
                            ' index or the update throws, the register is already listed even
                            ' though the Catch hides the failure.
                            commandList.Add(registerData)
                            Dim currentVal As Integer = CType(controlItem, ComboBox).SelectedIndex
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerData, currentVal)
                    End Select
                Catch ex As Exception

                End Try
        End Select
    End Sub

End Class
