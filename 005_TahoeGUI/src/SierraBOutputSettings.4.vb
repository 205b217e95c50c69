' Walks a form's control tree and turns the values the user has set into register values for the
' selected group and device. Each container is searched recursively. Each recognised input writes
' one or more registers through UpdateRegisterValue and appends them to a caller-supplied list.
' Most inputs map straight to their own register through ControlDictionary. Some controls instead
' derive their code from other controls or from current register values, mirror it into a second
' register, or edit single bits of shared shutdown-mask registers. Because those shared registers
' are read back with GetRegisterValue inside each case, the order of the walk decides which edits
' a later case sees. The same register can be appended more than once.
Imports TahoeGUI.BonaireRegisterModule
Imports TahoeGUI.DeviceSettingModule
Imports TahoeGUI.Options
Imports TahoeGUI.SierraBRegisterModule
Imports TahoeGUI.UsbCommandModule
Imports TahoeGUI.UtilityModule

Partial Public Class SierraBOutputSettings
    Inherits Form

    ''' <summary>
    ''' Recursive worker: pass a container or a single control plus the list to fill; containers
    ''' call back into this method for each child, and leaf controls write their registers using
    ''' SelectedGroupIndex and SelectedDeviceIndex as the target. The list is only appended to,
    ''' never cleared or de-duplicated, so the caller owns its lifetime and any later filtering.
    ''' Controls of types not listed below, and named controls not matched by any case, add nothing.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        ' The match is on the exact runtime type, not on inheritance, so a control whose class
        ' derives from one of these (for example a FlowLayoutPanel, which derives from Panel)
        ' matches no case and its children are not visited.
        Select Case controlItem.[GetType]()
            ' Children of a TabControl are reached through each TabPage's own Controls, so every
            ' page is visited, including pages not currently shown. The TabPage objects themselves
            ' never go through this Select.
            Case GetType(TabControl)
                Dim tabControl As TabControl = DirectCast(controlItem, TabControl)
                ' Pages are taken in collection order, and the controls on each page in their own
                ' collection order; that order is the order in which registers are appended.
                For Each tabPage As TabPage In tabControl.TabPages
                    For Each ctrl As Control In tabPage.Controls
                        UpdateRegisters(ctrl, commandList)
                    Next
                Next
            ' A GroupBox contributes nothing itself; only its children are examined, recursively.
            Case GetType(GroupBox)
                Dim gBox As GroupBox = DirectCast(controlItem, GroupBox)
                For Each ctrl As Control In gBox.Controls
                    UpdateRegisters(ctrl, commandList)
                Next
            ' Only a control whose type is exactly Panel is descended into here.
            Case GetType(Panel)
                Dim pnl As Panel = DirectCast(controlItem, Panel)
                For Each ctrl As Control In pnl.Controls
                    UpdateRegisters(ctrl, commandList)
                Next
            ' Only the ten threshold check boxes named below write a register; any other CheckBox
            ' reached here is skipped, because this inner Select has no Case Else.
            Case GetType(CheckBox)
                Dim register As RegisterClass
                Select Case controlItem.Name
                    Case chkLoopAFixedOovpThr.Name, chkLoopATrackingOovpThr.Name, chkLoopAFixedOuvpThr.Name, chkLoopATrackingOuvpThr.Name, chkLoopBFixedOovpThr.Name, chkLoopBTrackingOovpThr.Name, chkLoopBFixedOuvpThr.Name, chkLoopBTrackingOuvpThr.Name, chkLoopANclThr.Name, chkLoopBNclThr.Name
                        ' The register is found by the control's name, so the entry in
                        ' ControlDictionary must use the same name the control has at run time.
                        register = Me.ControlDictionary.Item(controlItem.Name)
                        commandList.Add(register)
                        Dim cb As CheckBox = CType(controlItem, CheckBox)
                        ' The box state is stored as the integer that Bln2Int gives for Checked,
                        ' with no Offset or Delta scaling. The register was already appended
                        ' above, so its place in the list does not depend on this write.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, Bln2Int(cb.Checked))
                End Select
            Case GetType(NumericUpDown)
                ' This dictionary lookup runs before the name switch for every NumericUpDown
                ' reached. Every such control therefore needs an entry, even those whose case
                ' below replaces register with a fixed one. Nothing in this branch catches a
                ' failed lookup.
                Dim register As RegisterClass = Me.ControlDictionary.Item(controlItem.Name)
                Dim num As NumericUpDown = CType(controlItem, NumericUpDown)
                Select Case controlItem.Name
                    Case nudLoopALoadlineSlope.Name
                        ' Converts the displayed value to a register code by removing Offset and
                        ' dividing by Delta, in Single arithmetic. CInt rounds to the nearest
                        ' integer, with halves to even. For example, with Offset 0.5 and Delta
                        ' 0.1, a value of 1.3 gives about 8 (even if Single yields 7.9999995), so
                        ' code is 8.
                        Dim code As Integer = CInt((CType(num.Value, Single) - register.Offset) / register.Delta)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, code)
                        commandList.Add(register)
                        ' The same code is copied unchanged into the loop's KAVP override register
                        ' and appended right after the main register. The pair is therefore always
                        ' written together, and in this order.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_KAVP_OVRCLK, code)
                        commandList.Add(SierraBRegisterModule.SierraB.LP0_KAVP_OVRCLK)
                    Case nudLoopBLoadlineSlope.Name
                        Dim code As Integer = CInt((CType(num.Value, Single) - register.Offset) / register.Delta)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, code)
                        commandList.Add(register)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_KAVP_OVRCLK, code)
                        commandList.Add(SierraBRegisterModule.SierraB.LP1_KAVP_OVRCLK)
                    ' The fast slew-rate code is always written to the control's own register. A
                    ' second override register is updated only under the condition tested below.
                    Case nudLoopAFastSR.Name
                        Dim code As Integer = CInt((CType(num.Value, Single) - register.Offset) / register.Delta)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, code)
                        commandList.Add(register)
                        ' Current register values are read here, not control values, so the test
                        ' sees whatever was last stored for SVI2_ENABLE_CFG and for the first two
                        ' characters of the 16-digit string that Int2Bin builds from
                        ' LP0_SPARE_CFG5.
                        Dim _svi2_enable_cfg As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SVI2_ENABLE_CFG)
                        Dim spare_cfg As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_SPARE_CFG5), 16).Substring(0, 2)

                        ' The override register gets the same code if SVI2_ENABLE_CFG is non-zero,
                        ' or if those two characters are anything but "00". When both are clear,
                        ' only the main register is changed and the override keeps its old value.
                        If ((_svi2_enable_cfg <> 0) Or (spare_cfg <> "00")) Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_DVID_SR_FAST_OVRCLK, code)
                            commandList.Add(SierraBRegisterModule.SierraB.LP0_DVID_SR_FAST_OVRCLK)
                        End If
                    ' Loop B follows the loop A fast slew-rate case exactly, but reads
                    ' LP1_SPARE_CFG5 and may mirror into LP1_DVID_SR_FAST_OVRCLK.
                    Case nudLoopBFastSR.Name
                        Dim code As Integer = CInt((CType(num.Value, Single) - register.Offset) / register.Delta)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, code)
                        commandList.Add(register)
                        Dim _svi2_enable_cfg As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SVI2_ENABLE_CFG)
                        Dim spare_cfg As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_SPARE_CFG5), 16).Substring(0, 2)

                        If ((_svi2_enable_cfg <> 0) Or (spare_cfg <> "00")) Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_DVID_SR_FAST_OVRCLK, code)
                            commandList.Add(SierraBRegisterModule.SierraB.LP1_DVID_SR_FAST_OVRCLK)
                        End If
                    ' The offset may be negative, so unlike the plain cases the code always goes
                    ' through Int2UInt with the register's Length before storing, whether or not
                    ' Signed is set. The same converted value is then mirrored into the loop's
                    ' PMBus trim register.
                    Case nudLoopALoadlineOffset.Name
                        Dim code As Integer = CInt((CType(num.Value, Single) - register.Offset) / register.Delta)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, Int2UInt(code, register.Length))
                        commandList.Add(register)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VOUT_TRIM_PMB, Int2UInt(code, register.Length))
                        commandList.Add(SierraBRegisterModule.SierraB.LP0_VOUT_TRIM_PMB)
                    ' Loop B mirrors its loadline offset into LP1_VOUT_TRIM_PMB with the same
                    ' conversion.
                    Case nudLoopBLoadlineOffset.Name
                        Dim code As Integer = CInt((CType(num.Value, Single) - register.Offset) / register.Delta)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, Int2UInt(code, register.Length))
                        commandList.Add(register)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VOUT_TRIM_PMB, Int2UInt(code, register.Length))
                        commandList.Add(SierraBRegisterModule.SierraB.LP1_VOUT_TRIM_PMB)
                    ' The instantaneous OCP threshold ignores the dictionary register fetched
                    ' above and writes a fixed register. The control's value is stored raw, with
                    ' CInt rounding halves to even: 30.5 becomes 30, and 31.5 becomes 32.
                    Case nudLoopAInstOcpThr.Name
                        register = SierraBRegisterModule.SierraB.LP0_OCP_IPH_FSW_PS0_AUTO
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, CInt(nudLoopAInstOcpThr.Value))
                        commandList.Add(register)
                    Case nudLoopAAvgOcpThr.Name
                        register = SierraBRegisterModule.SierraB.LP0_OCP_IPH_AVG_DELTA_PS0_AUTO
                        ' Stored as half the gap below the instantaneous threshold, read straight
                        ' from both controls. The result therefore does not depend on which
                        ' control is visited first. For example, Inst 60 and Avg 50 give 5. Inst
                        ' 45 and Avg 40 give 2.5, which Int floors to 2, and Inst 47 and Avg 40
                        ' give 3.5, which floors to 3. If Avg is above Inst the value is negative.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, CInt(Int((nudLoopAInstOcpThr.Value - nudLoopAAvgOcpThr.Value) / 2)))
                        commandList.Add(register)
                    ' The warning level is stored the same way as the average threshold: half its
                    ' gap below the instantaneous threshold, floored. For example, Inst 70 and
                    ' Warning 62 give 4, and Inst 70 and Warning 63 give 3.5, which floors to 3.
                    ' Both values come from the controls, so the order of the walk does not
                    ' matter.
                    Case nudLoopAOcWarningThr.Name
                        register = SierraBRegisterModule.SierraB.LP0_OCP_IPH_WARN_DELTA_PS0_AUTO
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, CInt(Int((nudLoopAInstOcpThr.Value - nudLoopAOcWarningThr.Value) / 2)))
                        commandList.Add(register)
                    ' The NCL threshold uses Delta but not Offset, and the code is negated before
                    ' storing. For example, a value of 4 with Delta 0.5 gives 8, stored as -8.
                    Case nudLoopANclThreshold.Name
                        ' Unlike the loadline offset case, the negative result is passed straight
                        ' to UpdateRegisterValue, without Int2UInt.
                        Dim code As Integer = -CInt(CType(num.Value, Single) / register.Delta)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, code)
                        commandList.Add(register)
                    ' Loop B stores its instantaneous OCP threshold raw, in the same way as loop
                    ' A.
                    Case nudLoopBInstOcpThr.Name
                        register = SierraBRegisterModule.SierraB.LP1_OCP_IPH_FSW_PS0_AUTO
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, CInt(nudLoopBInstOcpThr.Value))
                        commandList.Add(register)
                    ' The loop B average delta is computed from the loop B controls only, using
                    ' the same half-gap floor as loop A.
                    Case nudLoopBAvgOcpThr.Name
                        register = SierraBRegisterModule.SierraB.LP1_OCP_IPH_AVG_DELTA_PS0_AUTO
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, CInt(Int((nudLoopBInstOcpThr.Value - nudLoopBAvgOcpThr.Value) / 2)))
                        commandList.Add(register)
                    ' The loop B warning delta uses the same half-gap floor, measured from
                    ' nudLoopBInstOcpThr.
                    Case nudLoopBOcWarningThr.Name
                        register = SierraBRegisterModule.SierraB.LP1_OCP_IPH_WARN_DELTA_PS0_AUTO
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, CInt(Int((nudLoopBInstOcpThr.Value - nudLoopBOcWarningThr.Value) / 2)))
                        commandList.Add(register)
                    ' The loop B NCL threshold is negated and stored exactly as loop A's is.
                    Case nudLoopBNclThreshold.Name
                        Dim code As Integer = -CInt(CType(num.Value, Single) / register.Delta)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, code)
                        commandList.Add(register)
                    ' Default path for every other NumericUpDown: apply the Offset and Delta
                    ' scaling to the dictionary register and write it once, with no mirroring.
                    Case Else
                        Dim code As Integer = CInt((CType(num.Value, Single) - register.Offset) / register.Delta)
                        ' Signed registers go through Int2UInt with their Length so that a
                        ' negative code is stored in the register's width. Unsigned codes are
                        ' written as computed, so a value below Offset would pass a negative
                        ' number through unchanged.
                        If register.Signed Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, Int2UInt(code, register.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, register, code)
                        End If

                        commandList.Add(register)
                End Select
            ' ComboBoxes either store their SelectedIndex in their own register (the Case Else
            ' path) or, for the named boxes below, set several registers or single mask bits.
            Case GetType(ComboBox)
                Dim reg As RegisterClass
                Select Case controlItem.Name
                    ' The VID table choice drives two registers at once: VID_TABLE receives an
                    ' enum value and VOUT_MODE a matching mode value. Whether they are written
                    ' depends on the current configuration registers read below.
                    Case cboLoopAVidTable.Name
                        Dim _svi2_enable_cfg As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SVI2_ENABLE_CFG)
                        Dim pwm_vid_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PWM_VID_EN)
                        ' As in the fast slew-rate case, the test uses the first two characters of
                        ' the 16-digit Int2Bin string of the spare configuration register.
                        Dim spare_cfg As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_SPARE_CFG5), 16).Substring(0, 2)

                        ' When those characters are "00", the table is written only if
                        ' SVI2_ENABLE_CFG and PWM_VID_EN both currently equal 1. A value of 2 in
                        ' either, for example, skips the write, and nothing is appended.
                        If (spare_cfg = "00") Then
                            If (_svi2_enable_cfg = 1 And pwm_vid_en = 1) Then
                                ' With no selection, SelectedIndex is -1 and SelectedItem is
                                ' Nothing; this check keeps ToString from being called on Nothing
                                ' and leaves both registers untouched.
                                If (cboLoopAVidTable.SelectedIndex >= 0) Then
                                    ' The match is on the exact item text. "5mV" gives mode 1 and
                                    ' table 1, "6.25mV" gives 16 and 2, and "10mV- (0.2~2.74V)"
                                    ' gives 3 and 3. Any other text, including a relabelled or
                                    ' reformatted item, falls into Case Else.
                                    Select Case cboLoopAVidTable.SelectedItem.ToString
                                        Case "5mV"
                                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VOUT_MODE, 1)
                                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VID_TABLE, 1) 'enum value
                                        Case "6.25mV"
                                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VOUT_MODE, 16)
                                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VID_TABLE, 2) 'enum value
                                        Case "10mV- (0.2~2.74V)"
                                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VOUT_MODE, 3)
                                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VID_TABLE, 3) 'enum value
                                        ' Every unmatched item text stores mode 2 with table 0, so
                                        ' adding a new list entry without adding a case here
                                        ' silently selects this pair.
                                        Case Else
                                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VOUT_MODE, 2)
                                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VID_TABLE, 0) 'enum value
                                    End Select
                                    ' VID_TABLE is appended before VOUT_MODE, although VOUT_MODE
                                    ' is written first. The list order, not the write order, is
                                    ' what the caller receives.
                                    commandList.Add(SierraBRegisterModule.SierraB.LP0_VID_TABLE)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP0_VOUT_MODE)
                                End If
                            End If
                        Else
                            ' Any value other than "00" bypasses the SVI2 and PWM test, and the
                            ' same mapping is applied whenever an item is selected.
                            If (cboLoopAVidTable.SelectedIndex >= 0) Then
                                Select Case cboLoopAVidTable.SelectedItem.ToString
                                    Case "5mV"
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VOUT_MODE, 1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VID_TABLE, 1) 'enum value
                                    Case "6.25mV"
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VOUT_MODE, 16)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VID_TABLE, 2) 'enum value
                                    Case "10mV- (0.2~2.74V)"
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VOUT_MODE, 3)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VID_TABLE, 3) 'enum value
                                    Case Else
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VOUT_MODE, 2)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VID_TABLE, 0) 'enum value
                                End Select
                                commandList.Add(SierraBRegisterModule.SierraB.LP0_VID_TABLE)
                                commandList.Add(SierraBRegisterModule.SierraB.LP0_VOUT_MODE)
                            End If
                        End If
                    ' Loop B uses the same gating and the same item-to-value mapping as loop A,
                    ' but writes and appends LP1_VID_TABLE and LP1_VOUT_MODE.
                    Case cboLoopBVidTable.Name
                        Dim _svi2_enable_cfg As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SVI2_ENABLE_CFG)
                        Dim pwm_vid_en As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PWM_VID_EN)
                        Dim spare_cfg As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_SPARE_CFG5), 16).Substring(0, 2)

                        If (spare_cfg = "00") Then
                            If (_svi2_enable_cfg = 1 And pwm_vid_en = 1) Then
                                If (cboLoopBVidTable.SelectedIndex >= 0) Then
                                    Select Case cboLoopBVidTable.SelectedItem.ToString
                                        Case "5mV"
                                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VOUT_MODE, 1)
                                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VID_TABLE, 1) 'enum value
                                        Case "6.25mV"
                                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VOUT_MODE, 16)
                                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VID_TABLE, 2) 'enum value
                                        Case "10mV- (0.2~2.74V)"
                                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VOUT_MODE, 3)
                                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VID_TABLE, 3) 'enum value
                                        Case Else
                                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VOUT_MODE, 2)
                                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VID_TABLE, 0) 'enum value
                                    End Select
                                    commandList.Add(SierraBRegisterModule.SierraB.LP1_VID_TABLE)
                                    commandList.Add(SierraBRegisterModule.SierraB.LP1_VOUT_MODE)
                                End If
                            End If
                        Else
                            If (cboLoopBVidTable.SelectedIndex >= 0) Then
                                Select Case cboLoopBVidTable.SelectedItem.ToString
                                    Case "5mV"
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VOUT_MODE, 1)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VID_TABLE, 1) 'enum value
                                    Case "6.25mV"
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VOUT_MODE, 16)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VID_TABLE, 2) 'enum value
                                    Case "10mV- (0.2~2.74V)"
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VOUT_MODE, 3)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VID_TABLE, 3) 'enum value
                                    Case Else
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VOUT_MODE, 2)
                                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VID_TABLE, 0) 'enum value
                                End Select
                                commandList.Add(SierraBRegisterModule.SierraB.LP1_VID_TABLE)
                                commandList.Add(SierraBRegisterModule.SierraB.LP1_VOUT_MODE)
                            End If
                        End If
                    ' Fault-response boxes share the two 16-bit mask registers. Each box owns a
                    ' single bit in both, and edits only that bit on top of the values current at
                    ' this point in the walk.
                    Case cboLoopAOovpResponse.Name
                        Dim shutdown_mask_15_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0)
                        Dim hiccup_shutdown_mask_15_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0)
                        ' The index is taken as the meaning of the choice: 0, 1 and 2 follow the
                        ' labels on the cases below, so the item order in the designer must stay
                        ' in step with these cases.
                        Dim idx As Integer = cboLoopAOovpResponse.SelectedIndex
                        Dim mask As Integer
                        ' An index of -1 (no selection), or above 2, matches no case. Both masks
                        ' are then left as read, yet both are still appended below.
                        Select Case idx
                            Case 0  'none
                                ' ANDing with &HFF7F clears bit 7 (&H80) in both masks. For
                                ' example, &H00FF becomes &H007F. It would also clear any bits
                                ' above bit 15.
                                mask = &HFF7F
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0, shutdown_mask_15_0 And mask)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0, hiccup_shutdown_mask_15_0 And mask)
                            Case 1  'hiccup
                                ' Hiccup sets bit 7 in both masks. For example, &H0001 becomes
                                ' &H0081 in each.
                                mask = &H80
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0, shutdown_mask_15_0 Or mask)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0, hiccup_shutdown_mask_15_0 Or mask)
                            Case 2  'latchoff
                                ' Latch-off sets bit 7 in the shutdown mask but clears it in the
                                ' hiccup mask. The three choices are therefore told apart by the
                                ' bit pair: both clear, both set, or shutdown-only.
                                mask = &H80
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0, shutdown_mask_15_0 Or mask)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0, hiccup_shutdown_mask_15_0 And &HFF7F)
                        End Select

                        ' Both mask registers are appended on every visit, even when nothing
                        ' changed. A form with several response boxes therefore appends the same
                        ' pair several times.
                        commandList.Add(SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0)
                        commandList.Add(SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0)

                    ' Over-undervoltage response uses bit 8: &HFEFF clears it and &H100 sets it,
                    ' following the same three-way pattern as the overvoltage box.
                    Case cboLoopAOuvpResponse.Name
                        Dim shutdown_mask_15_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0)
                        Dim hiccup_shutdown_mask_15_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0)
                        Dim idx As Integer = cboLoopAOuvpResponse.SelectedIndex
                        Dim mask As Integer
                        Select Case idx
                            Case 0  'none
                                mask = &HFEFF
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0, shutdown_mask_15_0 And mask)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0, hiccup_shutdown_mask_15_0 And mask)
                            Case 1  'hiccup
                                mask = &H100
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0, shutdown_mask_15_0 Or mask)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0, hiccup_shutdown_mask_15_0 Or mask)
                            Case 2  'latchoff
                                mask = &H100
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0, shutdown_mask_15_0 Or mask)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0, hiccup_shutdown_mask_15_0 And &HFEFF)
                        End Select

                        commandList.Add(SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0)
                        commandList.Add(SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0)
                    ' HSS response uses bit 11: &HF7FF clears it and &H800 sets it.
                    Case cboLoopAHssResponse.Name
                        Dim shutdown_mask_15_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0)
                        Dim hiccup_shutdown_mask_15_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0)
                        Dim idx As Integer = cboLoopAHssResponse.SelectedIndex
                        Dim mask As Integer
                        Select Case idx
                            Case 0  'none
                                mask = &HF7FF
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0, shutdown_mask_15_0 And mask)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0, hiccup_shutdown_mask_15_0 And mask)
                            Case 1  'hiccup
                                mask = &H800
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0, shutdown_mask_15_0 Or mask)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0, hiccup_shutdown_mask_15_0 Or mask)
                            Case 2  'latchoff
                                mask = &H800
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0, shutdown_mask_15_0 Or mask)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0, hiccup_shutdown_mask_15_0 And &HF7FF)
                        End Select

                        commandList.Add(SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0)
                        commandList.Add(SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0)
                    ' Driver-fault response uses bit 15, the top bit of the 16-bit value: &H7FFF
                    ' clears it and &H8000 sets it. For example, &HFFFF with choice 0 becomes
                    ' &H7FFF.
                    Case cboLoopADriverFaultResponse.Name
                        Dim shutdown_mask_15_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0)
                        Dim hiccup_shutdown_mask_15_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0)
                        Dim idx As Integer = cboLoopADriverFaultResponse.SelectedIndex
                        Dim mask As Integer
                        Select Case idx
                            Case 0  'none
                                mask = &H7FFF
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0, shutdown_mask_15_0 And mask)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0, hiccup_shutdown_mask_15_0 And mask)
                            Case 1  'hiccup
                                mask = &H8000
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0, shutdown_mask_15_0 Or mask)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0, hiccup_shutdown_mask_15_0 Or mask)
                            Case 2  'latchoff
                                mask = &H8000
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0, shutdown_mask_15_0 Or mask)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0, hiccup_shutdown_mask_15_0 And &H7FFF)
                        End Select

                        commandList.Add(SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0)
                        commandList.Add(SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0)
                    ' Catastrophic-fault response uses bit 14: &HBFFF clears it and &H4000 sets
                    ' it.
                    Case cboLoopACatFaultResponse.Name
                        Dim shutdown_mask_15_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0)
                        Dim hiccup_shutdown_mask_15_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0)
                        Dim idx As Integer = cboLoopACatFaultResponse.SelectedIndex
                        Dim mask As Integer
                        Select Case idx
                            Case 0  'none
                                mask = &HBFFF
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0, shutdown_mask_15_0 And mask)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0, hiccup_shutdown_mask_15_0 And mask)
                            Case 1  'hiccup
                                mask = &H4000
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0, shutdown_mask_15_0 Or mask)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0, hiccup_shutdown_mask_15_0 Or mask)
                            Case 2  'latchoff
                                mask = &H4000
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0, shutdown_mask_15_0 Or mask)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0, hiccup_shutdown_mask_15_0 And &HBFFF)
                        End Select

                        commandList.Add(SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0)
                        commandList.Add(SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0)

                    Case cboLoopBOovpResponse.Name
                    Case cboLoopBOuvpResponse.Name
                    Case cboLoopBHssResponse.Name
                    Case cboLoopBDriverFaultReponse.Name
                    Case cboLoopBCatFaultResponse.Name
                    ' Instantaneous OCP response uses bit 4: &HFFEF clears it and &H10 sets it.
                    Case cboLoopAInstOcpResponse.Name
                        '00: none, 01: hiccup, 10: latchoff
                        Dim shutdown_mask_15_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0)
                        Dim hiccup_shutdown_mask_15_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0)
                        Dim idx As Integer = cboLoopAInstOcpResponse.SelectedIndex
                        Dim mask As Integer
                        Select Case idx
                            Case 0  'none
                                mask = &HFFEF
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0, shutdown_mask_15_0 And mask)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0, hiccup_shutdown_mask_15_0 And mask)
                            Case 1  'hiccup
                                mask = &H10
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0, shutdown_mask_15_0 Or mask)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0, hiccup_shutdown_mask_15_0 Or mask)
                            Case 2  'latchoff
                                mask = &H10
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0, shutdown_mask_15_0 Or mask)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0, hiccup_shutdown_mask_15_0 And &HFFEF)
                        End Select

                        commandList.Add(SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0)
                        commandList.Add(SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0)
                    ' P2CL response uses bit 6: &HFFBF clears it and &H40 sets it.
                    Case cboLoopAP2clResponse.Name
                        '00: none, 01: hiccup, 10: latchoff
                        Dim shutdown_mask_15_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0)
                        Dim hiccup_shutdown_mask_15_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0)
                        Dim idx As Integer = cboLoopAP2clResponse.SelectedIndex
                        Dim mask As Integer
                        Select Case idx
                            Case 0  'none
                                mask = &HFFBF
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0, shutdown_mask_15_0 And mask)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0, hiccup_shutdown_mask_15_0 And mask)
                            Case 1  'hiccup
                                mask = &H40
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0, shutdown_mask_15_0 Or mask)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0, hiccup_shutdown_mask_15_0 Or mask)
                            Case 2  'latchoff
                                mask = &H40
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0, shutdown_mask_15_0 Or mask)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0, hiccup_shutdown_mask_15_0 And &HFFBF)
                        End Select

                        commandList.Add(SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0)
                        commandList.Add(SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0)

                    ' Phase-fault response works on the other mask pair, SHUTDOWN_MASK_23_16 and
                    ' HICCUP_SHUTDOWN_MASK_23_16, using bit 3 of those registers: &HFFF7 clears it
                    ' and &H8 sets it.
                    Case cboLoopAPhaseFaultResponse.Name
                        '00: none, 01: hiccup, 10: latchoff
                        Dim shutdown_mask_23_16 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_23_16)
                        Dim hiccup_shutdown_mask_23_16 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_23_16)
                        Dim idx As Integer = cboLoopAPhaseFaultResponse.SelectedIndex
                        Dim mask As Integer
                        Select Case idx
                            Case 0  'none
                                mask = &HFFF7
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_23_16, shutdown_mask_23_16 And mask)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_23_16, hiccup_shutdown_mask_23_16 And mask)
                            Case 1  'hiccup
                                mask = &H8
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_23_16, shutdown_mask_23_16 Or mask)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_23_16, hiccup_shutdown_mask_23_16 Or mask)
                            Case 2  'latchoff
                                mask = &H8
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_23_16, shutdown_mask_23_16 Or mask)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_23_16, hiccup_shutdown_mask_23_16 And &HFFF7)
                        End Select

                        commandList.Add(SierraBRegisterModule.SierraB.SHUTDOWN_MASK_23_16)
                        commandList.Add(SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_23_16)

                    ' Average OCP response uses bit 5 of the 15_0 pair: &HFFDF clears it and &H20
                    ' sets it.
                    Case cboLoopAAvgOcpResponse.Name
                        '00: none, 01: hiccup, 10: latchoff
                        Dim shutdown_mask_15_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0)
                        Dim hiccup_shutdown_mask_15_0 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0)
                        Dim idx As Integer = cboLoopAAvgOcpResponse.SelectedIndex
                        Dim mask As Integer
                        Select Case idx
                            Case 0  'none
                                mask = &HFFDF
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0, shutdown_mask_15_0 And mask)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0, hiccup_shutdown_mask_15_0 And mask)
                            Case 1  'hiccup
                                mask = &H20
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0, shutdown_mask_15_0 Or mask)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0, hiccup_shutdown_mask_15_0 Or mask)
                            Case 2  'latchoff
                                mask = &H20
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0, shutdown_mask_15_0 Or mask)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0, hiccup_shutdown_mask_15_0 And &HFFDF)
                        End Select

                        commandList.Add(SierraBRegisterModule.SierraB.SHUTDOWN_MASK_15_0)
                        commandList.Add(SierraBRegisterModule.SierraB.HICCUP_SHUTDOWN_MASK_15_0)

                    ' The P2CL threshold sets two registers: the loop's HSS current limit, derived
                    ' from the selected item's text, and the box's own register, which stores its
                    ' index.
                    Case cboLoopAP2CLThr.Name
                        ' Any failure in this block, such as no selection or item text that CSng
                        ' cannot parse, is swallowed. If it happens after the first Add, the
                        ' current-limit register stays in the list without the box's own register.
                        Try
                            Dim reg_hss_ilimit As RegisterClass = SierraBRegisterModule.SierraB.LP0_HSS_ILIMIT
                            ' The item text is parsed as a number and scaled by 0.6. For example,
                            ' "50" gives 30 and "60" gives 36.
                            Dim tempILimit As Single = CSng(0.6 * CSng(cboLoopAP2CLThr.SelectedItem.ToString))
                            ' Any scaled value above 32 stores code 7 directly, without Offset or
                            ' Delta; exactly 32 still takes the computed path.
                            If (tempILimit > 32) Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg_hss_ilimit, 7)
                            Else
                                ' Math.Round is applied to the difference before dividing by
                                ' Delta. Assigning the quotient to an Integer then rounds a second
                                ' time, to nearest with halves to even.
                                Dim code As Integer = Math.Round(tempILimit - reg_hss_ilimit.Offset) / reg_hss_ilimit.Delta
                                ' A scaled value below Offset would give a negative code, so the
                                ' code is held at 0.
                                If code < 0 Then code = 0
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg_hss_ilimit, code)
                            End If
                            ' The current-limit register is appended before the box's own
                            ' register.
                            commandList.Add(reg_hss_ilimit)

                            ' The box's own register receives its SelectedIndex, not the numeric
                            ' value shown in the item.
                            reg = Me.ControlDictionary.Item(controlItem.Name)
                            Dim combo As ComboBox = CType(controlItem, ComboBox)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, combo.SelectedIndex)
                            commandList.Add(reg)
                        Catch ex As Exception
                        End Try
                    Case cboLoopBInstOcpResponse.Name
                    Case cboLoopBP2clResponse.Name
                    Case cboLoopBPhaseFaultResponse.Name
                    Case cboLoopBAvgOcpResponse.Name

                    ' Loop B repeats the loop A threshold logic against LP1_HSS_ILIMIT, including
                    ' the 0.6 scaling, the limit of 7 above 32 and the floor at 0.
                    Case cboLoopBP2clThr.Name
                        Try
                            Dim reg_hss_ilimit As RegisterClass = SierraBRegisterModule.SierraB.LP1_HSS_ILIMIT
                            Dim tempILimit As Single = CSng(0.6 * CSng(cboLoopBP2clThr.SelectedItem.ToString))
                            If (tempILimit > 32) Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg_hss_ilimit, 7)
                            Else
                                Dim code As Integer = Math.Round(tempILimit - reg_hss_ilimit.Offset) / reg_hss_ilimit.Delta
                                If code < 0 Then code = 0
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg_hss_ilimit, code)
                            End If
                            commandList.Add(reg_hss_ilimit)

                            reg = Me.ControlDictionary.Item(controlItem.Name)
                            Dim combo As ComboBox = CType(controlItem, ComboBox)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, combo.SelectedIndex)
                            commandList.Add(reg)
                        Catch ex As Exception
                        End Try
                    ' Every other ComboBox stores its SelectedIndex in its dictionary register.
                    ' With no selection that is -1. There is no Try here, so a failed lookup
                    ' leaves this method.
                    Case Else
                        reg = Me.ControlDictionary.Item(controlItem.Name)
                        commandList.Add(reg)
                        Dim combo As ComboBox = CType(controlItem, ComboBox)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, combo.SelectedIndex)
                End Select

            ' TextBoxes feed the total-current OCP thresholds. Only the six named boxes write
            ' anything; any other TextBox is ignored.
            Case GetType(TextBox)
                Dim reg As RegisterClass
                ' One Try covers the whole Select. A bad entry therefore skips only the register
                ' of the box being visited, and the recursion still reaches the remaining
                ' controls.
                Try
                    Select Case controlItem.Name
                        Case txtLoopAInstOcpTotalThr.Name
                            reg = SierraBRegisterModule.SierraB.LP0_OCP_ITOT_FSW_PS0
                            ' CInt on text throws InvalidCastException for empty or non-numeric input;
                            ' the catch below then leaves that box's register as it is, and the walk
                            ' goes on with the other controls. A decimal entry is rounded with
                            ' halves to even, so "12.5" becomes 12. The number is stored raw, with no
                            ' Offset or Delta.
                            Dim code As Integer = CInt(txtLoopAInstOcpTotalThr.Text)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, code)
                            commandList.Add(reg)
                        ' The average total threshold is parsed and stored in the same raw way as
                        ' the instantaneous total, with no Offset or Delta.
                        Case txtLoopAAvgOcpTotalThr.Name
                            reg = SierraBRegisterModule.SierraB.LP0_OCP_ITOT_AVG_PS0
                            Dim code As Integer = CInt(txtLoopAAvgOcpTotalThr.Text)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, code)
                            commandList.Add(reg)
                        ' The warning total threshold is stored raw as well. Unlike the per-phase
                        ' warning value, it is not a delta from the instantaneous threshold.
                        Case txtLoopAOcWarningTotalThr.Name
                            reg = SierraBRegisterModule.SierraB.LP0_OCP_ITOT_WARN_PS0
                            Dim code As Integer = CInt(txtLoopAOcWarningTotalThr.Text)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, code)
                            commandList.Add(reg)
                        ' The loop B total thresholds mirror loop A's three cases, writing the LP1
                        ' registers.
                        Case txtLoopBInstOcpTotalThr.Name
                            reg = SierraBRegisterModule.SierraB.LP1_OCP_ITOT_FSW_PS0
                            Dim code As Integer = CInt(txtLoopBInstOcpTotalThr.Text)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, code)
                            commandList.Add(reg)
                        Case txtLoopBAvgOcpTotalThr.Name
                            reg = SierraBRegisterModule.SierraB.LP1_OCP_ITOT_AVG_PS0
                            Dim code As Integer = CInt(txtLoopBAvgOcpTotalThr.Text)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, code)
                            commandList.Add(reg)
                        Case txtLoopBOcWarningTotalThr.Name
                            reg = SierraBRegisterModule.SierraB.LP1_OCP_ITOT_WARN_PS0
                            Dim code As Integer = CInt(txtLoopBOcWarningTotalThr.Text)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, code)
                            commandList.Add(reg)
                    End Select
                Catch ex As Exception
                End Try
        End Select
    End Sub

End Class
