' Walks a form's control tree and turns each editable control's current setting into register
' values for the device chosen by SelectedGroupIndex and SelectedDeviceIndex. UpdateRegisters
' recurses through tab pages, group boxes and panels, visiting only enabled children, and then
' converts check boxes, numeric boxes and combo boxes. Most controls find their register in
' ControlDictionary by control name, and numeric values are scaled with that register's Offset and
' Delta. Some controls instead write fixed Sierra registers, or rewrite single characters of a
' value read back with GetRegisterValue. Every register written is also appended to the caller's
' list, and one list object collects entries across the whole recursion.
#Region "Imports"

Imports OzUsbControl
Imports System.Text.RegularExpressions
Imports Microsoft.Win32
Imports System.Windows.Forms.DataVisualization.Charting

Imports System.Drawing.Drawing2D
Imports System.Numerics

Imports TahoeCommunicationLayer.SierraRegisterModule
Imports System.Windows.Forms
#End Region

Partial Public Class SierraSVID
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recursive worker. For a container it calls itself on each enabled child. For a value control
    ''' it stores the converted value with UpdateRegisterValue and appends the register object to
    ''' commandList. The list is only appended to, never cleared here, so entries follow the order
    ''' in which controls are visited, after anything the caller already put in it.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        'Optimized function, avoid 50% of possible opperations
        Select Case controlItem.GetType()
            ' Tab pages are reached through TabPages rather than as panels, because a TabPage's
            ' exact type is not Panel and would match no case. Every page is visited, not only the
            ' selected one.
            Case GetType(TabControl)
#Region "Tabcontrol"
                Dim tabItem As TabControl = CType(controlItem, TabControl)
                For Each tabpageItem As TabPage In tabItem.TabPages
                    For Each tabpageControlItem As Control In tabpageItem.Controls
                        ' A disabled control is skipped together with everything inside it, so
                        ' disabling a container removes that whole section from the pass.
                        If tabpageControlItem.Enabled = True Then
                            UpdateRegisters(tabpageControlItem, commandList)
                        End If
                    Next
                Next
#End Region
            Case GetType(GroupBox)
#Region "Group Box"
                Dim gropuboxItem As GroupBox = CType(controlItem, GroupBox)
                For Each groupboxControlItem As Control In gropuboxItem.Controls
                    ' This uses the same enabled filter as tab pages: a disabled child and its
                    ' contents produce no register updates and no list entries.
                    If groupboxControlItem.Enabled = True Then
                        UpdateRegisters(groupboxControlItem, commandList)
                    End If
                Next
#End Region
            Case GetType(Panel)
#Region "Panel"
                Dim panelItem As Panel = CType(controlItem, Panel)
                For Each TempControl As Control In panelItem.Controls
                    ' Nested panels, group boxes and tab controls are reached by recursion, so any
                    ' depth of nesting of these three container types is followed.
                    If TempControl.Enabled = True Then
                        UpdateRegisters(TempControl, commandList)
                    End If
                Next
#End Region

            ' Label, Button, PictureBox and TextBox each have an empty case, so these controls
            ' contribute no register value and add nothing to the list.
            Case GetType(Label)
            Case GetType(Button)
            Case GetType(PictureBox)
            Case GetType(TextBox)
            ' A check box writes one ControlDictionary register with its Checked state passed
            ' through Bln2Int. The names listed first are matched only so that they can be
            ' skipped.
            Case GetType(CheckBox)

#Region "Checkbox"

                ' These switches are matched with empty bodies, so they produce neither a register
                ' update nor a list entry.
                Select Case controlItem.Name
                    Case chkPsysEnableWrite.Name 'Ignore Write button
                    Case chkLoopAI2CEnabledWriteFunction.Name 'Ignore Write button
                    Case chkLoopBI2CEnabledWriteFunction.Name 'Ignore Write button
                    Case chkEnableSVIDEmulatorThroughI2C.Name 'Ignore Write button

                    Case Else
                        ' The lookup uses the control's Name, so every check box not listed above
                        ' needs an entry in ControlDictionary under that exact name.
                        Dim registerlist As RegisterClass = ControlDictionary.Item(controlItem.Name)
                        commandList.Add(registerlist)
                        Dim cbx As CheckBox = DirectCast(controlItem, CheckBox)
                        ' The converted state is stored for the currently selected group and
                        ' device. The Exit Sub that follows only ends the call a little early,
                        ' since nothing runs after the outer Select.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerlist, Bln2Int(cbx.Checked))
                        Exit Sub
                End Select
#End Region

            ' Numeric boxes mostly turn the displayed value into a register code as (Value -
            ' Offset) / Delta, rounded by CInt. The named cases below are exceptions: they skip
            ' the control, write it unscaled, split it over two registers, or also derive a second
            ' register from it.
            Case GetType(NumericUpDown)

#Region "NumericUpdown"

                Select Case controlItem.Name
                    ' The counters are matched only to skip them, so their displayed values are
                    ' never written back.
                    Case nudPsysCounter1.Name 'Read only
                    Case nudPsysCounter2.Name 'Read only


                    Case nudPsysPinGain.Name
                        Dim registerlist As RegisterClass = ControlDictionary(controlItem.Name)
                        ' Pin gain is written as the raw control value, with no Offset or Delta
                        ' scaling. Convert.ToInt32 rounds a fractional Decimal to the nearest
                        ' integer and sends halves to the even neighbour, so 2.5 stores 2 and 3.5
                        ' stores 4.
                        Dim newValue As Integer = Convert.ToInt32(nudPsysPinGain.Value)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerlist, newValue)
                        commandList.Add(registerlist)

                    ' These PSYS thresholds and the pin offset use Offset/Delta scaling. They
                    ' choose the signed conversion from the sign of the resulting code, not from
                    ' the register's Signed flag.
                    Case nudPsysCritical.Name, nudPsysWarning1.Name, nudPsysWarning2.Name, _
                        nudPsysAssertion.Name, nudPsysDeassertion.Name, nudPsysPinOffset.Name
                        Dim registerlist As RegisterClass = ControlDictionary.Item(controlItem.Name)
                        ' Example: a value of 1.5 with Offset 0.5 and Delta 0.25 gives (1.5 - 0.5)
                        ' / 0.25 = 4. CInt rounds half to even, so a quotient of 4.5 would store
                        ' 4. Delta must be non-zero, or the quotient is infinite or undefined and
                        ' CInt cannot convert it.
                        Dim newValue As Integer = CInt((Convert.ToSingle(CType(controlItem, NumericUpDown).Value) - registerlist.Offset) / registerlist.Delta)
                        ' Only negative codes go through Int2UInt with the register's Length
                        ' before they are stored; zero and positive codes are stored unchanged.
                        If newValue < 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerlist, Int2UInt(newValue, registerlist.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerlist, newValue)
                        End If
                        commandList.Add(registerlist)

                    Case nudLoopAVinFullScale.Name
                        ' Loop A full scale is counted in 0.01 steps: 12.34 / 0.01 comes out as
                        ' about 1233.9999999 in floating point, and CInt rounds it to 1234, so the
                        ' tiny division error does not lose a step.
                        Dim newValue As Integer = CInt(nudLoopAVinFullScale.Value / 0.01)
                        ' The step count is split at 256. For 1234 the low part is 1234 Mod 256 =
                        ' 210 and the high part is 1234 \ 256 = 4. The high part goes above 255
                        ' once the value reaches 655.36.
                        Dim l As Integer = newValue Mod 256
                        Dim h As Integer = newValue \ 256

                        ' Both halves go to fixed Sierra registers rather than a ControlDictionary
                        ' entry, so this control needs no dictionary entry. They are stored and
                        ' queued low first, then high.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.VIN_FULLSCALE_L, l)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.VIN_FULLSCALE_H, h)
                        commandList.Add(Sierra.VIN_FULLSCALE_L)
                        commandList.Add(Sierra.VIN_FULLSCALE_H)

                    ' Loop B full scale has an empty case, so it is neither written nor queued.
                    Case nudLoopBVinFullScale.Name

                    Case nudLoopASRFast.Name
                        Dim registerlist As RegisterClass = ControlDictionary(controlItem.Name)
                        ' The loop A fast slew rate uses the usual Offset/Delta scaling and is
                        ' stored without any signed conversion.
                        Dim newValue As Integer = CInt((Convert.ToSingle(CType(controlItem, NumericUpDown).Value) - registerlist.Offset) / registerlist.Delta)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerlist, newValue)
                        ' After the slew code is stored, the boost register for the same loop is
                        ' derived from it as Ceiling(code * 0.05). Code 30 gives 1.5 and stores 2;
                        ' code 45 gives 2.25 and stores 3; code 0 stores 0. Any change to the slew
                        ' rate therefore also rewrites the boost.
                        commandList.Add(registerlist)

                        'LP0_DVID_SR_BOOST
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_DVID_SR_BOOST, CInt(Math.Ceiling(newValue * 0.05)))
                        commandList.Add(Sierra.LP0_DVID_SR_BOOST)
                    ' Loop B repeats the loop A slew-rate steps, deriving its own boost register
                    ' with the same Ceiling(code * 0.05) rule.
                    Case nudLoopBSRFast.Name
                        Dim registerlist As RegisterClass = ControlDictionary(controlItem.Name)
                        Dim newValue As Integer = CInt((Convert.ToSingle(CType(controlItem, NumericUpDown).Value) - registerlist.Offset) / registerlist.Delta)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerlist, newValue)
                        commandList.Add(registerlist)

                        'LP1_DVID_SR_BOOST
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_DVID_SR_BOOST, CInt(Math.Ceiling(newValue * 0.05)))
                        commandList.Add(Sierra.LP1_DVID_SR_BOOST)

                    Case nudLoopBPinMax.Name 'Special, do nothing

                    Case Else
                        Dim registerlist As RegisterClass = ControlDictionary(controlItem.Name)
                        commandList.Add(registerlist)
                        ' This is the default path: the ControlDictionary register gets the
                        ' Offset/Delta code, and the rounding is the same as in the threshold case
                        ' above.
                        Dim newValue As Integer = CInt((Convert.ToSingle(CType(controlItem, NumericUpDown).Value) - registerlist.Offset) / registerlist.Delta)
                        ' Here the register's Signed flag decides whether Int2UInt with the
                        ' register's Length is applied, whatever the sign of the code.
                        If registerlist.Signed = True Then            'Compile for signed byte
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerlist, Int2UInt(newValue, registerlist.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerlist, newValue)
                        End If
                        commandList.Add(registerlist)
                        Exit Sub

                End Select
#End Region

            ' Combo box handling runs inside a Try with an empty Catch. Any exception while
            ' converting one combo box silently ends this call, and updates already made for that
            ' control stay in the register store and in the list.
            Case GetType(ComboBox)

#Region "Combobox"
                Try
#Region "Combobox"
                    Select Case controlItem.Name
                        Case cboLoopAI2cHcActive.Name
                            ' The active setting lives in the first of the seven characters
                            ' Int2Bin gives for the slow-select register, and the other six are
                            ' copied back unchanged. For example, "0100101" with index 1 becomes
                            ' "1100101".
                            Dim controlValue As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_DVID_SR_SLOW_SEL), 7)
                            ' Index 0 puts "0" in that position; any other index puts "1".
                            If cboLoopAI2cHcActive.SelectedIndex = 0 Then
                                controlValue = Bin2Int("0" & controlValue.Substring(1, 6), False)
                            Else
                                controlValue = Bin2Int("1" & controlValue.Substring(1, 6), False)
                            End If
                            ' The edited value goes back into the register it was read from. This
                            ' read-modify-write relies on GetRegisterValue returning the value
                            ' currently stored for the selected group and device.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_DVID_SR_SLOW_SEL, controlValue)
                            commandList.Add(Sierra.LP0_DVID_SR_SLOW_SEL)

                        Case cboPsysSource.Name
                            Dim registerlist As RegisterClass = ControlDictionary.Item(controlItem.Name)
                            Dim cbx As ComboBox = DirectCast(controlItem, ComboBox)
                            ' The PSYS source stores SelectedIndex + 1 in its own register, so
                            ' index 0 is stored as 1. It then also edits one character of a shared
                            ' configuration register.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerlist, cbx.SelectedIndex + 1)
                            commandList.Add(registerlist)
                            ' In the 16-character Int2Bin string of that register, character 12
                            ' becomes "1" for index 0 and "0" for any other index; characters 0 to
                            ' 11 and 13 to 15 are kept. For example, "0000000000000000" with index
                            ' 0 becomes "0000000000001000".
                            Dim controlValue As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LPD_MULT_VR_CONF_OTP), 16)
                            If cbx.SelectedIndex = 0 Then
                                controlValue = controlValue.Substring(0, 12) & "1" & controlValue.Substring(13, 3)
                            Else
                                controlValue = controlValue.Substring(0, 12) & "0" & controlValue.Substring(13, 3)
                            End If
                            ' Bin2Int turns the edited string back into a value, so one combo box
                            ' change stores and queues both the source register and the
                            ' configuration register.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LPD_MULT_VR_CONF_OTP, Bin2Int(controlValue, False))
                            commandList.Add(Sierra.LPD_MULT_VR_CONF_OTP)

                            '0x20 default_multi_vr_config 1:0
                        Case cboLoopADefaultMultiVRConfigBit0.Name, cboLoopBDefaultMultiVRConfigBit0.Name, _
                             cboLoopADefaultMultiVRConfigBit1.Name, cboLoopBDefaultMultiVRConfigBit1.Name
                            'Update Listed
                            Dim registerlist As RegisterClass = ControlDictionary.Item(controlItem.Name)
                            Dim cbx As ComboBox = DirectCast(controlItem, ComboBox)
                            ' Each of these four controls owns one character of a two-character
                            ' field. The rest of the field is read back from the stored register
                            ' before editing.
                            Dim tempregisterValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerlist)
                            Dim controlValue As String = Int2Bin(tempregisterValue, 2)
                            ' Bit0 controls replace the second character and Bit1 controls the
                            ' first. Example: stored "10" with a Bit0 control at index 1 becomes
                            ' "11", which Bin2Int turns into 3; the same "10" with a Bit1 control
                            ' at index 0 becomes "00", which is 0. SelectedIndex is joined as
                            ' text, so an index other than 0 or 1 makes the string longer than two
                            ' characters.
                            If controlItem.Name = cboLoopADefaultMultiVRConfigBit0.Name OrElse controlItem.Name = cboLoopBDefaultMultiVRConfigBit0.Name Then
                                controlValue = controlValue.Substring(0, 1) & cbx.SelectedIndex
                            Else
                                controlValue = cbx.SelectedIndex & controlValue.Substring(1, 1)
                            End If
                            ' Because the current value is read before each edit, two bit controls
                            ' that map to the same register build on each other, in the order the
                            ' controls are visited.
                            tempregisterValue = Bin2Int(controlValue, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerlist, tempregisterValue)
                            commandList.Add(registerlist)


                        Case cboLoopAI2CMultiVRConfigBit0.Name, cboLoopBI2CMultiVRConfigBit0.Name, _
                            cboLoopAI2CMultiVRConfigBit1.Name, cboLoopBI2CMultiVRConfigBit1.Name
                            'Update Listed
                            Dim registerlist As RegisterClass = ControlDictionary.Item(controlItem.Name)
                            Dim cbx As ComboBox = DirectCast(controlItem, ComboBox)
                            Dim tempregisterValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerlist)
                            Dim controlValue As String = Int2Bin(tempregisterValue, 2)
                            ' The I2C multi-VR bit controls use the same two-character edit as the
                            ' default ones: Bit0 controls set the second character and Bit1
                            ' controls set the first.
                            If controlItem.Name = cboLoopAI2CMultiVRConfigBit0.Name OrElse controlItem.Name = cboLoopBI2CMultiVRConfigBit0.Name Then
                                controlValue = controlValue.Substring(0, 1) & cbx.SelectedIndex
                            Else
                                controlValue = cbx.SelectedIndex & controlValue.Substring(1, 1)
                            End If
                            tempregisterValue = Bin2Int(controlValue, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerlist, tempregisterValue)
                            commandList.Add(registerlist)


                        ' The SVID address setting writes four fixed registers as a set for every
                        ' listed index: modulo, offset, and the two per-loop shift registers. The
                        ' two shift registers always receive the same value.
                        Case cboSVIDAddressSetting.Name
                            ' Listed indices run from 0 to 12. Any other index, including -1 when
                            ' nothing is selected, matches no case, so nothing is stored or
                            ' queued.
                            Select Case cboSVIDAddressSetting.SelectedIndex
                                ' Index 0 sets modulo, offset and shift all to 0. Indices 1 to 3
                                ' use modulo/offset pairs 1/1, 3/1 and 3/2 with shift 0. In every
                                ' case all four registers are stored before any is queued, and
                                ' they are queued in the same fixed order.
                                Case 0
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_MODULO, 0) '0x170B
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_OFFSET, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_XV_MODULO_SHIFT, 0) '0x170B
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_XV_MODULO_SHIFT, 0) '0x170B
                                    commandList.Add(Sierra.XV_VADDR_MODULO)
                                    commandList.Add(Sierra.XV_VADDR_OFFSET)
                                    commandList.Add(Sierra.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Sierra.LP1_XV_MODULO_SHIFT)
                                Case 1
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_MODULO, 1) '0x170B
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_XV_MODULO_SHIFT, 0) '0x170B
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_XV_MODULO_SHIFT, 0) '0x170B
                                    commandList.Add(Sierra.XV_VADDR_MODULO)
                                    commandList.Add(Sierra.XV_VADDR_OFFSET)
                                    commandList.Add(Sierra.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Sierra.LP1_XV_MODULO_SHIFT)
                                Case 2
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_MODULO, 3) '0x170B
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_XV_MODULO_SHIFT, 0) '0x170B
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_XV_MODULO_SHIFT, 0) '0x170B
                                    commandList.Add(Sierra.XV_VADDR_MODULO)
                                    commandList.Add(Sierra.XV_VADDR_OFFSET)
                                    commandList.Add(Sierra.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Sierra.LP1_XV_MODULO_SHIFT)
                                Case 3
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_MODULO, 3) '0x170B
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_OFFSET, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_XV_MODULO_SHIFT, 0) '0x170B
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_XV_MODULO_SHIFT, 0) '0x170B
                                    commandList.Add(Sierra.XV_VADDR_MODULO)
                                    commandList.Add(Sierra.XV_VADDR_OFFSET)
                                    commandList.Add(Sierra.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Sierra.LP1_XV_MODULO_SHIFT)

                                ' Cases 4 to 6 repeat the modulo/offset pairs of cases 1 to 3,
                                ' with both shift registers set to 1.
                                Case 4
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_MODULO, 1) '0x170B
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_XV_MODULO_SHIFT, 1) '0x170B
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_XV_MODULO_SHIFT, 1) '0x170B
                                    commandList.Add(Sierra.XV_VADDR_MODULO)
                                    commandList.Add(Sierra.XV_VADDR_OFFSET)
                                    commandList.Add(Sierra.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Sierra.LP1_XV_MODULO_SHIFT)
                                Case 5
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_MODULO, 3) '0x170B
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_XV_MODULO_SHIFT, 1) '0x170B
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_XV_MODULO_SHIFT, 1) '0x170B
                                    commandList.Add(Sierra.XV_VADDR_MODULO)
                                    commandList.Add(Sierra.XV_VADDR_OFFSET)
                                    commandList.Add(Sierra.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Sierra.LP1_XV_MODULO_SHIFT)
                                Case 6
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_MODULO, 3) '0x170B
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_OFFSET, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_XV_MODULO_SHIFT, 1) '0x170B
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_XV_MODULO_SHIFT, 1) '0x170B
                                    commandList.Add(Sierra.XV_VADDR_MODULO)
                                    commandList.Add(Sierra.XV_VADDR_OFFSET)
                                    commandList.Add(Sierra.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Sierra.LP1_XV_MODULO_SHIFT)

                                    'Decoderer 0,2, Modulus 0, Shift 0, Redundant 1
                                Case 7
                                    ' Cases 7 to 9 keep modulo at 0 and step the offset through 1,
                                    ' 2 and 3, with shift 0.
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_MODULO, 0) '0x170B
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_XV_MODULO_SHIFT, 0) '0x170B
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_XV_MODULO_SHIFT, 0) '0x170B
                                    commandList.Add(Sierra.XV_VADDR_MODULO)
                                    commandList.Add(Sierra.XV_VADDR_OFFSET)
                                    commandList.Add(Sierra.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Sierra.LP1_XV_MODULO_SHIFT)
                                Case 8
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_MODULO, 0) '0x170B
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_OFFSET, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_XV_MODULO_SHIFT, 0) '0x170B
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_XV_MODULO_SHIFT, 0) '0x170B
                                    commandList.Add(Sierra.XV_VADDR_MODULO)
                                    commandList.Add(Sierra.XV_VADDR_OFFSET)
                                    commandList.Add(Sierra.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Sierra.LP1_XV_MODULO_SHIFT)

                                Case 9
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_MODULO, 0) '0x170B
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_OFFSET, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_XV_MODULO_SHIFT, 0) '0x170B
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_XV_MODULO_SHIFT, 0) '0x170B
                                    commandList.Add(Sierra.XV_VADDR_MODULO)
                                    commandList.Add(Sierra.XV_VADDR_OFFSET)
                                    commandList.Add(Sierra.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Sierra.LP1_XV_MODULO_SHIFT)

                                    'Decoderer 0,1, Modulus 0, Shift 1, Redundant 1
                                Case 10
                                    ' Cases 10 to 12 repeat the offsets 1 to 3 of cases 7 to 9,
                                    ' with both shift registers set to 1.
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_MODULO, 0) '0x170B
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_XV_MODULO_SHIFT, 1) '0x170B
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_XV_MODULO_SHIFT, 1) '0x170B
                                    commandList.Add(Sierra.XV_VADDR_MODULO)
                                    commandList.Add(Sierra.XV_VADDR_OFFSET)
                                    commandList.Add(Sierra.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Sierra.LP1_XV_MODULO_SHIFT)
                                Case 11
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_MODULO, 0) '0x170B
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_OFFSET, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_XV_MODULO_SHIFT, 1) '0x170B
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_XV_MODULO_SHIFT, 1) '0x170B
                                    commandList.Add(Sierra.XV_VADDR_MODULO)
                                    commandList.Add(Sierra.XV_VADDR_OFFSET)
                                    commandList.Add(Sierra.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Sierra.LP1_XV_MODULO_SHIFT)

                                Case 12
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_MODULO, 0) '0x170B
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_VADDR_OFFSET, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_XV_MODULO_SHIFT, 1) '0x170B
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_XV_MODULO_SHIFT, 1) '0x170B
                                    commandList.Add(Sierra.XV_VADDR_MODULO)
                                    commandList.Add(Sierra.XV_VADDR_OFFSET)
                                    commandList.Add(Sierra.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Sierra.LP1_XV_MODULO_SHIFT)
                            End Select

                        ' The input power sensor address selection writes three fixed address
                        ' registers per index and queues them in the order ADDR1, ADDR2, ADDR3.
                        ' Any index outside 0 to 14, including -1, matches nothing and leaves them
                        ' untouched.
                        Case cboInputPowerSensorSVIDAddress.Name
                            ' For indices 0 to 12, ADDR2 climbs through 0, 2, 2, 4, 4, 4, 4, 6, 6,
                            ' 6, 8, 8, 8, while ADDR1 takes small even values no larger than
                            ' ADDR2.
                            Select Case cboInputPowerSensorSVIDAddress.SelectedIndex
                                Case 0
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR1, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR2, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR3, &HF)
                                    commandList.Add(Sierra.XV_SPS_ADDR1)
                                    commandList.Add(Sierra.XV_SPS_ADDR2)
                                    commandList.Add(Sierra.XV_SPS_ADDR3)
                                Case 1
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR1, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR2, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR3, &HF)
                                    commandList.Add(Sierra.XV_SPS_ADDR1)
                                    commandList.Add(Sierra.XV_SPS_ADDR2)
                                    commandList.Add(Sierra.XV_SPS_ADDR3)
                                Case 2
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR1, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR2, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR3, &HF)
                                    commandList.Add(Sierra.XV_SPS_ADDR1)
                                    commandList.Add(Sierra.XV_SPS_ADDR2)
                                    commandList.Add(Sierra.XV_SPS_ADDR3)

                                Case 3
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR1, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR2, 4)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR3, &HF)
                                    commandList.Add(Sierra.XV_SPS_ADDR1)
                                    commandList.Add(Sierra.XV_SPS_ADDR2)
                                    commandList.Add(Sierra.XV_SPS_ADDR3)
                                Case 4
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR1, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR2, 4)
                                    ' Index 4 is the only case where ADDR3 is not &HF; it shares
                                    ' ADDR1 and ADDR2 with index 3.
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR3, &H8)
                                    commandList.Add(Sierra.XV_SPS_ADDR1)
                                    commandList.Add(Sierra.XV_SPS_ADDR2)
                                    commandList.Add(Sierra.XV_SPS_ADDR3)
                                Case 5
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR1, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR2, 4)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR3, &HF)
                                    commandList.Add(Sierra.XV_SPS_ADDR1)
                                    commandList.Add(Sierra.XV_SPS_ADDR2)
                                    commandList.Add(Sierra.XV_SPS_ADDR3)
                                Case 6
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR1, 4)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR2, 4)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR3, &HF)
                                    commandList.Add(Sierra.XV_SPS_ADDR1)
                                    commandList.Add(Sierra.XV_SPS_ADDR2)
                                    commandList.Add(Sierra.XV_SPS_ADDR3)

                                Case 7
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR1, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR2, &H6)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR3, &HF)
                                    commandList.Add(Sierra.XV_SPS_ADDR1)
                                    commandList.Add(Sierra.XV_SPS_ADDR2)
                                    commandList.Add(Sierra.XV_SPS_ADDR3)
                                Case 8
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR1, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR2, &H6)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR3, &HF)
                                    commandList.Add(Sierra.XV_SPS_ADDR1)
                                    commandList.Add(Sierra.XV_SPS_ADDR2)
                                    commandList.Add(Sierra.XV_SPS_ADDR3)

                                Case 9
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR1, &H6)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR2, &H6)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR3, &HF)
                                    commandList.Add(Sierra.XV_SPS_ADDR1)
                                    commandList.Add(Sierra.XV_SPS_ADDR2)
                                    commandList.Add(Sierra.XV_SPS_ADDR3)

                                Case 10
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR1, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR2, 8)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR3, &HF)
                                    commandList.Add(Sierra.XV_SPS_ADDR1)
                                    commandList.Add(Sierra.XV_SPS_ADDR2)
                                    commandList.Add(Sierra.XV_SPS_ADDR3)
                                Case 11
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR1, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR2, 8)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR3, &HF)
                                    commandList.Add(Sierra.XV_SPS_ADDR1)
                                    commandList.Add(Sierra.XV_SPS_ADDR2)
                                    commandList.Add(Sierra.XV_SPS_ADDR3)

                                Case 12
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR1, 8)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR2, 8)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR3, &HF)
                                    commandList.Add(Sierra.XV_SPS_ADDR1)
                                    commandList.Add(Sierra.XV_SPS_ADDR2)
                                    commandList.Add(Sierra.XV_SPS_ADDR3)

                                ' Indices 13 and 14 both set ADDR1 and ADDR3 to &HF and differ
                                ' only in ADDR2.
                                Case 13
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR1, &HF)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR2, &HE)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR3, &HF)
                                    commandList.Add(Sierra.XV_SPS_ADDR1)
                                    commandList.Add(Sierra.XV_SPS_ADDR2)
                                    commandList.Add(Sierra.XV_SPS_ADDR3)
                                Case 14
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR1, &HF)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR2, &HF)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.XV_SPS_ADDR3, &HF)
                                    commandList.Add(Sierra.XV_SPS_ADDR1)
                                    commandList.Add(Sierra.XV_SPS_ADDR2)
                                    commandList.Add(Sierra.XV_SPS_ADDR3)

                            End Select

                        ' The VID table choice sets both the ControlDictionary table register and
                        ' the loop's VOUT mode. Index 0 stores 0 and mode 2, index 1 stores 1 and
                        ' mode 1, and index 2 stores 3 and mode 3.
                        Case cboLoopAVIDTable.Name
                            Dim registerlist As RegisterClass = ControlDictionary(controlItem.Name)
                            Select Case cboLoopAVIDTable.SelectedIndex
                                Case 0
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerlist, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_VOUT_MODE, 2)
                                Case 1
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerlist, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_VOUT_MODE, 1)
                                Case 2
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerlist, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_VOUT_MODE, 3)
                            End Select
                            ' Both registers are queued even when the index matches none of the
                            ' three cases; they are then queued with whatever values they already
                            ' held.
                            commandList.Add(registerlist)
                            commandList.Add(Sierra.LP0_VOUT_MODE)

                        ' Loop B uses the same index mapping, with its own VOUT mode register.
                        Case cboLoopBVIDTable.Name
                            Dim registerlist As RegisterClass = ControlDictionary(controlItem.Name)
                            Select Case cboLoopBVIDTable.SelectedIndex
                                Case 0
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerlist, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_VOUT_MODE, 2)
                                Case 1
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerlist, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_VOUT_MODE, 1)
                                Case 2
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerlist, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_VOUT_MODE, 3)
                            End Select
                            commandList.Add(registerlist)
                            commandList.Add(Sierra.LP1_VOUT_MODE)

                        ' The slow slew-rate choice is stored one-hot in four characters, with
                        ' SelectedIndex choosing the position counted from the right.
                        Case cboLoopAI2CSRSlow.Name, cboLoopBI2CSRSlow.Name
                            Dim cbx As ComboBox = DirectCast(controlItem, ComboBox)

                            'Special
                            'New Format XXXX
                            Dim temp = "0000"
                            '3 2 1 0
                            'X X 1 X

                            temp = temp.Substring(0, 3 - cbx.SelectedIndex) & "1" & temp.Substring(3 - cbx.SelectedIndex + 1, cbx.SelectedIndex)
                            ' Example: index 0 builds "000" & "1" & "" = "0001", index 1 builds
                            ' "0010", index 2 builds "0100" and index 3 builds "1000". An index of
                            ' -1 or above 3 gives an invalid Substring argument, and the exception
                            ' ends this call through the empty Catch.
                            Dim registerlist As RegisterClass = ControlDictionary.Item(controlItem.Name)
                            ' Bin2Int converts the one-hot string, and the result is written to
                            ' this control's ControlDictionary register.
                            Dim newValue As Integer = Bin2Int(temp, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerlist, newValue)
                            commandList.Add(registerlist)

                        ' Any other combo box stores its SelectedIndex directly in its
                        ' ControlDictionary register.
                        Case Else
                            'Normal always.......  =  ComboBox.SelectedIndex
                            Dim registerlist As RegisterClass = ControlDictionary.Item(controlItem.Name)
                            commandList.Add(registerlist)
                            Dim cbx As ComboBox = DirectCast(controlItem, ComboBox)
                            ' When nothing is selected, SelectedIndex is -1, and that value is
                            ' passed on unchanged.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerlist, cbx.SelectedIndex)

                    End Select
#End Region


                Catch ex As Exception
                End Try
#End Region


        End Select
    End Sub

End Class
