' Translates the current state of the form's input controls into register values for the device
' chosen by SelectedGroupIndex and SelectedDeviceIndex, and collects the registers it touches into
' a caller-supplied list. UpdateRegisters recurses through tab pages, group boxes and panels,
' visiting only enabled children, and dispatches each leaf first on its exact runtime type and
' then on its control name. Most leaves look up their register in ControlDictionary by control
' name and store a value derived from the control through UpdateRegisterValue, scaled by the
' register's Offset and Delta for numeric boxes. Several controls also write companion registers,
' and some first read current values through GetRegisterValue, either to keep bits they do not own
' or to let a flag in another register decide whether a mirror register is written. commandList
' grows in visit order, so the order of each Controls collection fixes both the list order and
' which earlier-written values later branches see.
Partial Class SequoiaSVID
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Entry point for one control subtree. The same commandList instance is passed down every
    ''' recursive call, so all levels append to one shared list and nothing is ever removed from it.
    ''' The method changes only stored register values and the list. The caller must set
    ''' SelectedGroupIndex and SelectedDeviceIndex first, because every read and write below goes to
    ''' that pair. The Enabled check is applied only to children, so the control passed in at the
    ''' top is processed even when it is disabled.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        ' Select Case compares Type objects for equality, so only exact types match. A control
        ' whose class derives from one of the listed types, such as a custom TextBox or a
        ' FlowLayoutPanel, falls through every case and is skipped together with everything inside
        ' it.
        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim C As TabControl = controlItem
                ' Every tab page is walked whether or not it is the visible one, so settings on
                ' hidden pages are still written and queued. The pages themselves are not tested
                ' for Enabled; only the controls on them are.
                For Each tab As TabPage In C.TabPages
                    For Each subControl As Control In tab.Controls
                        ' A disabled child is skipped with its whole subtree, so disabling a group
                        ' box or panel drops all of the registers inside it from this pass.
                        If subControl.Enabled Then Call UpdateRegisters(subControl, commandList)
                    Next
                Next
            ' Group boxes and panels are treated alike: each enabled child is visited in the order
            ' of the Controls collection, and that order becomes the order of the entries in
            ' commandList.
            Case GetType(GroupBox)
                Dim C As GroupBox = controlItem
                For Each subControl As Control In C.Controls
                    If subControl.Enabled Then Call UpdateRegisters(subControl, commandList)
                Next
            Case GetType(Panel)
                Dim C As Panel = controlItem
                For Each subControl As Control In C.Controls
                    If subControl.Enabled Then Call UpdateRegisters(subControl, commandList)
                Next
            ' These types carry no register value. Together with every type not listed in this
            ' Select Case, they add nothing to commandList.
            Case GetType(Label), GetType(Button), GetType(PictureBox)
                ' do nothing
            Case GetType(TextBox)
                ' Only txtCapability is translated. Any other TextBox reached by the walk is
                ' visited but writes and queues nothing.
                Select Case controlItem.Name
                    Case txtCapability.Name
                        ' The text goes through Hex2Int and the result is stored in CAPABILITY as
                        ' is, with no Offset or Delta scaling like the numeric boxes get. This
                        ' branch has no exception handler, so any failure in the conversion
                        ' propagates out of the whole recursive walk.
                        Dim tmpInt As Integer = Hex2Int(txtCapability.Text)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.CAPABILITY, tmpInt)
                        commandList.Add(Sequoia.CAPABILITY)

                End Select

            ' CheckBox values are written unscaled, one register per box. The four names excluded
            ' below produce no register write at all during this walk.
            Case GetType(CheckBox)
                Dim tmpReg As RegisterClass
                Select Case controlItem.Name
                    Case chkPsysEnableWrite.Name, chkLoopAI2CEnabledWriteFunction.Name, chkLoopBI2CEnabledWriteFunction.Name, chkEnableSVIDEmulatorThroughI2C.Name
                        'do nothing
                    Case Else
                        ' This branch has no Try block, so a check box whose name has no entry in
                        ' ControlDictionary stops the entire traversal with the lookup failure
                        ' instead of being skipped.
                        tmpReg = ControlDictionary(controlItem.Name)
                        commandList.Add(tmpReg)
                        Dim tmpChkBox As CheckBox = controlItem
                        ' Bln2Int turns the Checked state into the integer that replaces the
                        ' register's stored value.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpReg, Bln2Int(tmpChkBox.Checked))
                End Select
            ' Most numeric boxes store raw = CInt((Value - Offset) / Delta), worked in Single
            ' precision, and CInt rounds halves to the even integer. For example, Value 1.8 with
            ' Offset 0.5 and Delta 0.01 gives 130. Boxes named below override that rule or add
            ' companion registers.
            Case GetType(NumericUpDown)
                Select Case controlItem.Name
                    ' The loop A current limit is scaled like the default case and is then
                    ' mirrored into LP0_ICC_MAX_OVRCLK when bit 8 of LP0_SPARE_CFG5 is clear.
                    Case nudLoopAICCMax.Name
                        ' The register is added to commandList here and again after its value is
                        ' stored, so it appears twice in the list for this one control.
                        Dim tmpReg = ControlDictionary(controlItem.Name)
                        commandList.Add(tmpReg)
                        ' Worked example: Value 120 with Offset 0 and Delta 1 gives raw 120. With
                        ' Delta 0.5 the same Value gives 240.
                        Dim tmpValue As Integer = CInt((Convert.ToSingle(CType(controlItem, NumericUpDown).Value) - tmpReg.Offset) / tmpReg.Delta)

                        ' Registers flagged Signed pass the raw value and the register Length
                        ' through Int2UInt before storing. Unsigned ones store the raw integer
                        ' directly.
                        If tmpReg.Signed Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpReg, Int2UInt(tmpValue, tmpReg.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpReg, tmpValue)
                        End If

                        commandList.Add(tmpReg)

                        ' The mirror decision reads LP0_SPARE_CFG5 as stored at the moment this
                        ' box is visited. If a control later in the walk writes that register, the
                        ' new value does not affect this decision. For example, &H1A3 has bit 8
                        ' set and skips the mirror, while &H0A3 writes it.
                        If (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SPARE_CFG5) And &H100) = 0 Then
                            ' The mirror receives tmpValue before any Int2UInt conversion, even
                            ' when the main register went through Int2UInt because it is signed.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ICC_MAX_OVRCLK, tmpValue)
                            commandList.Add(Sequoia.LP0_ICC_MAX_OVRCLK)
                        End If
                    ' Loop B repeats the loop A current-limit logic on the LP1 registers,
                    ' including the double entry in commandList and the bit 8 test on
                    ' LP1_SPARE_CFG5.
                    Case nudLoopBICCMax.Name
                        Dim tmpReg = ControlDictionary(controlItem.Name)
                        commandList.Add(tmpReg)

                        Dim tmpValue As Integer = CInt((Convert.ToSingle(CType(controlItem, NumericUpDown).Value) - tmpReg.Offset) / tmpReg.Delta)

                        If tmpReg.Signed Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpReg, Int2UInt(tmpValue, tmpReg.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpReg, tmpValue)
                        End If

                        commandList.Add(tmpReg)

                        If (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_SPARE_CFG5) And &H100) = 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ICC_MAX_OVRCLK, tmpValue)
                            commandList.Add(Sequoia.LP1_ICC_MAX_OVRCLK)
                        End If
                    ' The divisor depends on the VID table value currently stored for loop A:
                    ' tables 0 and 3 divide by 10 and table 1 divides by 5. Any other table value
                    ' leaves tmpInt at its default of 0, so 0 is stored.
                    Case nudLoopAI2CVIDOffset.Name
                        Dim tmpReg = ControlDictionary(controlItem.Name)
                        ' cboLoopAVIDTable stores 0, 1 or 3 into this register. If that combo is
                        ' visited after this box in the same walk, the offset is scaled using the
                        ' previous table.
                        Dim tmpVIDTable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VID_TABLE)
                        Dim tmpInt As Integer
                        Select Case tmpVIDTable
                            Case 0, 3
                                ' Convert.ToInt32 on a Decimal rounds halves to even: an offset of
                                ' 25 gives 2.5 and becomes 2, while 35 gives 3.5 and becomes 4.
                                ' With table 1, an offset of 12 gives 2.4 and becomes 2.
                                tmpInt = Convert.ToInt32(nudLoopAI2CVIDOffset.Value / 10)
                            Case 1
                                tmpInt = Convert.ToInt32(nudLoopAI2CVIDOffset.Value / 5)
                        End Select
                        ' The offset always goes through Int2UInt with a width of 8, whatever the
                        ' register's own Length and Signed settings say, and Offset and Delta are
                        ' ignored.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpReg, Int2UInt(tmpInt, 8))
                        commandList.Add(tmpReg)
                    ' Loop B uses the same rules, reading LP1_VID_TABLE to choose the divisor.
                    Case nudLoopBI2CVIDOffset.Name
                        Dim tmpReg = ControlDictionary(controlItem.Name)
                        Dim tmpVIDTable As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VID_TABLE)
                        Dim tmpInt As Integer
                        Select Case tmpVIDTable
                            Case 0, 3
                                tmpInt = Convert.ToInt32(nudLoopBI2CVIDOffset.Value / 10)
                            Case 1
                                tmpInt = Convert.ToInt32(nudLoopBI2CVIDOffset.Value / 5)
                        End Select
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpReg, Int2UInt(tmpInt, 8))
                        commandList.Add(tmpReg)
                    ' Both counters are read-only here and produce neither a write nor a
                    ' commandList entry.
                    Case nudPsysCounter1.Name, nudPsysCounter2.Name
                        'nothing to do
                    Case nudPsysPinGain.Name
                        ' Pin gain is stored as the box value rounded half to even by
                        ' Convert.ToInt32. Offset and Delta are not applied, so 2.5 is stored as
                        ' 2.
                        Dim tempReg As RegisterClass = ControlDictionary(controlItem.Name)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg, Convert.ToInt32(nudPsysPinGain.Value))
                        commandList.Add(tempReg)

                    Case nudPsysCritical.Name, nudPsysWarning1.Name, nudPsysWarning2.Name, nudPsysAssertion.Name, nudPsysDeassertion.Name, _
                         nudPsysPinOffset.Name
                        ' These Psys thresholds are scaled like the default case, but the
                        ' conversion is chosen by the sign of the result instead of the register's
                        ' Signed flag.
                        Dim tempReg As RegisterClass = ControlDictionary(controlItem.Name)
                        Dim tempValue As Integer = CInt((Convert.ToSingle(CType(controlItem, NumericUpDown).Value) - tempReg.Offset) / tempReg.Delta)
                        ' Only a negative result goes through Int2UInt with the register Length.
                        ' For example, Value -3 with Offset 0 and Delta 1 takes that path, while 0
                        ' and positive results are stored unchanged. The register is queued once.
                        If tempValue < 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg, Int2UInt(tempValue, tempReg.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg, tempValue)
                        End If
                        commandList.Add(tempReg)
                    ' One full-scale setting is split across a low register and a high register,
                    ' each holding a base-256 digit of the scaled value.
                    Case nudLoopAVinFullScale.Name
                        ' Decimal divided by the Double 0.01 yields a Double, and the implicit
                        ' assignment to Integer rounds halves to even. For example, 12.34 becomes
                        ' 1234, which is split into L = 210 and H = 4.
                        Dim tmpInt As Integer = nudLoopAVinFullScale.Value / 0.01
                        Dim tmpLo As Integer = tmpInt Mod 256
                        ' The split assumes the scaled value fits in 16 bits. Any setting above
                        ' 655.35 would give a high part larger than 255.
                        Dim tmpHi As Integer = tmpInt \ 256
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.VIN_FULLSCALE_L, tmpLo)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.VIN_FULLSCALE_H, tmpHi)
                        commandList.Add(Sequoia.VIN_FULLSCALE_L)
                        commandList.Add(Sequoia.VIN_FULLSCALE_H)
                    Case nudLoopBVinFullScale.Name
                        'nothing, because it's done above
                    Case nudLoopASRFast.Name
                        Dim tempReg As RegisterClass = ControlDictionary(controlItem.Name)
                        Dim tmpSRFast As Integer = CInt((Convert.ToSingle(CType(controlItem, NumericUpDown).Value) - tempReg.Offset) / tempReg.Delta)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg, tmpSRFast)
                        commandList.Add(tempReg)
                        ' The boost is one twentieth of the raw fast value rounded up: 30 gives
                        ' 1.5 and stores 2, 20 stores 1, 1 stores 1, and 0 stores 0. Math.Ceiling
                        ' returns a Double, which is converted implicitly when passed on.
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_DVID_SR_BOOST, Math.Ceiling(tmpSRFast * 0.05))
                        commandList.Add(Sequoia.LP0_DVID_SR_BOOST)
                        ' The mirror is written only while bit 8 of LP0_SPARE_CFG5 is clear,
                        ' judged by the value stored at the moment this box is visited.
                        If (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SPARE_CFG5) And &H100) = 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_DVID_SR_FAST_OVRCLK, tmpSRFast)
                            commandList.Add(Sequoia.LP0_DVID_SR_FAST_OVRCLK)
                        End If
                    ' Loop B repeats the fast slew-rate logic with LP1_DVID_SR_BOOST,
                    ' LP1_SPARE_CFG5 and LP1_DVID_SR_FAST_OVRCLK.
                    Case nudLoopBSRFast.Name
                        Dim tempReg As RegisterClass = ControlDictionary(controlItem.Name)
                        Dim tmpSRFast As Integer = CInt((Convert.ToSingle(CType(controlItem, NumericUpDown).Value) - tempReg.Offset) / tempReg.Delta)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg, tmpSRFast)
                        commandList.Add(tempReg)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_DVID_SR_BOOST, Math.Ceiling(tmpSRFast * 0.05))
                        commandList.Add(Sequoia.LP1_DVID_SR_BOOST)
                        If (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_SPARE_CFG5) And &H100) = 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_DVID_SR_FAST_OVRCLK, tmpSRFast)
                            commandList.Add(Sequoia.LP1_DVID_SR_FAST_OVRCLK)
                        End If
                    Case nudLoopBPinMax.Name
                        'This is already done with nudLoopAPinMax
                    Case Else
                        ' Default numeric path: every box not named above must have a
                        ' ControlDictionary entry. This branch has no exception handler, so a
                        ' failed lookup ends the walk.
                        Dim tempReg As RegisterClass = ControlDictionary(controlItem.Name)
                        ' As in the current-limit branches, the register is queued both before and
                        ' after its value is stored, so each such box contributes two identical
                        ' entries.
                        commandList.Add(tempReg)
                        Dim tempValue As Integer = CInt((Convert.ToSingle(CType(controlItem, NumericUpDown).Value) - tempReg.Offset) / tempReg.Delta)
                        ' The Signed flag of the register decides whether the raw value goes
                        ' through Int2UInt with the register Length.
                        If tempReg.Signed Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg, Int2UInt(tempValue, tempReg.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg, tempValue)
                        End If
                        commandList.Add(tempReg)


                End Select
            ' Unlike the other leaf types, every ComboBox is handled inside a Try block.
            Case GetType(ComboBox)
                ' Any exception in a combo branch, such as a missing ControlDictionary entry or a
                ' Substring range error when SelectedIndex is -1, is caught and discarded. Writes
                ' and list entries made before the failure remain, the rest of that combo's steps
                ' are skipped, and the walk continues with the next sibling.
                Try
                    Select Case controlItem.Name
                        ' The same selected index is written to the mapped register and to
                        ' LP0_ALLCALL_ACT, so the two always hold equal values after this step.
                        ' cboAllCallSelection below pairs with LP3_ALLCALL_ACT in the same way.
                        Case cboLoopAAllCallSelection.Name
                            Dim tempReg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim tempCombo As ComboBox = controlItem
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg, tempCombo.SelectedIndex)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ALLCALL_ACT, tempCombo.SelectedIndex)
                            commandList.Add(tempReg)
                            commandList.Add(Sequoia.LP0_ALLCALL_ACT)
                        Case cboLoopBAllCallSelection.Name
                            Dim tempReg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim tempCombo As ComboBox = controlItem
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg, tempCombo.SelectedIndex)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_ALLCALL_ACT, tempCombo.SelectedIndex)
                            commandList.Add(tempReg)
                            commandList.Add(Sequoia.LP1_ALLCALL_ACT)
                        Case cboAllCallSelection.Name
                            Dim tempReg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim tempCombo As ComboBox = controlItem
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg, tempCombo.SelectedIndex)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_ALLCALL_ACT, tempCombo.SelectedIndex)
                            commandList.Add(tempReg)
                            commandList.Add(Sequoia.LP3_ALLCALL_ACT)
                        Case cboLoopAI2cHcActive.Name
                            ' LP0_DVID_SR_SLOW_SEL is read first so that only its leading binary
                            ' digit changes. The first character of Int2Bin's seven-digit text is
                            ' replaced and the other six characters are kept.
                            Dim tmpStr As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_DVID_SR_SLOW_SEL), 7)

                            ' For example, if Int2Bin gives "0010110", selecting index 1 produces
                            ' "1010110". Any index other than 0 writes a 1 into that position.
                            If cboLoopAI2cHcActive.SelectedIndex = 0 Then
                                ' Bin2Int's numeric result is kept in the String variable and
                                ' converted back to a number when passed to UpdateRegisterValue.
                                ' This relies on VB's implicit conversions being allowed.
                                tmpStr = Bin2Int("0" + tmpStr.Substring(1, 6), False)
                            Else
                                tmpStr = Bin2Int("1" + tmpStr.Substring(1, 6), False)
                            End If

                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_DVID_SR_SLOW_SEL, tmpStr)
                            commandList.Add(Sequoia.LP0_DVID_SR_SLOW_SEL)
                        ' The register receives SelectedIndex + 1, so the first item stores 1 and
                        ' no selection stores 0. LP3_PSYS_INPUT_IS_ISYS is cleared and queued
                        ' every time this combo is processed.
                        Case cboPsysSource.Name
                            Dim tempReg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim tempCombo As ComboBox = controlItem
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg, tempCombo.SelectedIndex + 1)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PSYS_INPUT_IS_ISYS, 0)
                            commandList.Add(tempReg)
                            commandList.Add(Sequoia.LP3_PSYS_INPUT_IS_ISYS)
                        ' Multi-VR bit 0 for the default configuration: the current two-digit
                        ' binary text is read, its first character is kept, and the selected index
                        ' becomes the second character. Both loops share this code through their
                        ' own ControlDictionary entries.
                        Case cboLoopADefaultMultiVRConfigBit0.Name, cboLoopBDefaultMultiVRConfigBit0.Name
                            Dim tempReg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim tempCombo As ComboBox = controlItem
                            Dim tempInt As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg)
                            ' For example, if the stored value gives "10" and index 1 is chosen,
                            ' the new text is "11". Only indices 0 and 1 yield a binary digit
                            ' here.
                            Dim tempStr As String = Int2Bin(tempInt, 2).Substring(0, 1)
                            tempInt = tempCombo.SelectedIndex
                            tempInt = Bin2Int(tempStr + tempInt.ToString(), False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg, tempInt)
                            commandList.Add(tempReg)

                        ' Multi-VR bit 1 works the other way round: the selected index becomes the
                        ' first character and the stored second character is kept. For example,
                        ' "10" with index 0 becomes "00".
                        Case cboLoopADefaultMultiVRConfigBit1.Name, cboLoopBDefaultMultiVRConfigBit1.Name
                            Dim tempReg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim tempCombo As ComboBox = controlItem
                            Dim tempInt As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg)
                            Dim tempIndex As Integer = tempCombo.SelectedIndex

                            tempInt = Bin2Int(tempIndex.ToString + Int2Bin(tempInt, 2).Substring(1, 1), False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg, tempInt)
                            commandList.Add(tempReg)


                        ' The I2C multi-VR bit 0 combos follow exactly the same read-modify-write
                        ' steps as the default ones, but target their own registers through
                        ' ControlDictionary.
                        Case cboLoopAI2CMultiVRConfigBit0.Name, cboLoopBI2CMultiVRConfigBit0.Name
                            Dim tempReg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim tempCombo As ComboBox = controlItem
                            Dim tempInt As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg)
                            Dim tempStr As String = Int2Bin(tempInt, 2).Substring(0, 1)
                            tempInt = tempCombo.SelectedIndex
                            tempInt = Bin2Int(tempStr + tempInt.ToString(), False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg, tempInt)
                            commandList.Add(tempReg)

                        ' The I2C bit 1 combos use the same rule as the default bit 1 combos: the
                        ' selected index becomes the first digit and the stored second digit is
                        ' kept.
                        Case cboLoopAI2CMultiVRConfigBit1.Name, cboLoopBI2CMultiVRConfigBit1.Name
                            Dim tempReg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim tempCombo As ComboBox = controlItem
                            Dim tempInt As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg)
                            Dim tempIndex As Integer = tempCombo.SelectedIndex

                            tempInt = Bin2Int(tempIndex.ToString + Int2Bin(tempInt, 2).Substring(1, 1), False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg, tempInt)
                            commandList.Add(tempReg)

                        ' Each of the 13 address choices sets four registers together. Indices 0
                        ' to 3 and 7 to 9 clear both modulo shifts, while indices 4 to 6 and 10 to
                        ' 12 set both shifts to 1. An index outside 0 to 12 writes nothing and
                        ' queues nothing.
                        Case cboSVIDAddressSetting.Name
                            Select Case cboSVIDAddressSetting.SelectedIndex
                                Case 0
                                    ' Index 0 clears all four registers. Index 1 instead stores
                                    ' modulo 1 and offset 1 with both shifts at 0.
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_OFFSET, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(Sequoia.XV_VADDR_MODULO)
                                    commandList.Add(Sequoia.XV_VADDR_OFFSET)
                                    commandList.Add(Sequoia.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Sequoia.LP1_XV_MODULO_SHIFT)
                                Case 1
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_MODULO, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(Sequoia.XV_VADDR_MODULO)
                                    commandList.Add(Sequoia.XV_VADDR_OFFSET)
                                    commandList.Add(Sequoia.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Sequoia.LP1_XV_MODULO_SHIFT)
                                Case 2
                                    ' Indices 2 and 3 share modulo 3 and differ only in the
                                    ' offset, which is 1 for index 2 and 2 for index 3.
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_MODULO, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(Sequoia.XV_VADDR_MODULO)
                                    commandList.Add(Sequoia.XV_VADDR_OFFSET)
                                    commandList.Add(Sequoia.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Sequoia.LP1_XV_MODULO_SHIFT)
                                Case 3
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_MODULO, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_OFFSET, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(Sequoia.XV_VADDR_MODULO)
                                    commandList.Add(Sequoia.XV_VADDR_OFFSET)
                                    commandList.Add(Sequoia.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Sequoia.LP1_XV_MODULO_SHIFT)
                                Case 4
                                    ' Indices 4 to 6 repeat the modulo and offset pairs of indices
                                    ' 1 to 3 but set both loop shifts to 1. For example, index 5
                                    ' gives modulo 3, offset 1 and both shifts 1.
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_MODULO, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_MODULO_SHIFT, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_MODULO_SHIFT, 1)
                                    commandList.Add(Sequoia.XV_VADDR_MODULO)
                                    commandList.Add(Sequoia.XV_VADDR_OFFSET)
                                    commandList.Add(Sequoia.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Sequoia.LP1_XV_MODULO_SHIFT)
                                Case 5
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_MODULO, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_MODULO_SHIFT, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_MODULO_SHIFT, 1)
                                    commandList.Add(Sequoia.XV_VADDR_MODULO)
                                    commandList.Add(Sequoia.XV_VADDR_OFFSET)
                                    commandList.Add(Sequoia.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Sequoia.LP1_XV_MODULO_SHIFT)
                                Case 6
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_MODULO, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_OFFSET, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_MODULO_SHIFT, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_MODULO_SHIFT, 1)
                                    commandList.Add(Sequoia.XV_VADDR_MODULO)
                                    commandList.Add(Sequoia.XV_VADDR_OFFSET)
                                    commandList.Add(Sequoia.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Sequoia.LP1_XV_MODULO_SHIFT)
                                Case 7
                                    ' Indices 7 to 9 use modulo 0 with offsets 1, 2 and 3, and
                                    ' both shifts are 0.
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(Sequoia.XV_VADDR_MODULO)
                                    commandList.Add(Sequoia.XV_VADDR_OFFSET)
                                    commandList.Add(Sequoia.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Sequoia.LP1_XV_MODULO_SHIFT)
                                Case 8
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_OFFSET, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(Sequoia.XV_VADDR_MODULO)
                                    commandList.Add(Sequoia.XV_VADDR_OFFSET)
                                    commandList.Add(Sequoia.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Sequoia.LP1_XV_MODULO_SHIFT)
                                Case 9
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_OFFSET, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_MODULO_SHIFT, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_MODULO_SHIFT, 0)
                                    commandList.Add(Sequoia.XV_VADDR_MODULO)
                                    commandList.Add(Sequoia.XV_VADDR_OFFSET)
                                    commandList.Add(Sequoia.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Sequoia.LP1_XV_MODULO_SHIFT)
                                Case 10
                                    ' Indices 10 to 12 repeat the modulo 0 offsets 1, 2 and 3 with
                                    ' both shifts set to 1.
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_OFFSET, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_MODULO_SHIFT, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_MODULO_SHIFT, 1)
                                    commandList.Add(Sequoia.XV_VADDR_MODULO)
                                    commandList.Add(Sequoia.XV_VADDR_OFFSET)
                                    commandList.Add(Sequoia.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Sequoia.LP1_XV_MODULO_SHIFT)
                                Case 11
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_OFFSET, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_MODULO_SHIFT, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_MODULO_SHIFT, 1)
                                    commandList.Add(Sequoia.XV_VADDR_MODULO)
                                    commandList.Add(Sequoia.XV_VADDR_OFFSET)
                                    commandList.Add(Sequoia.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Sequoia.LP1_XV_MODULO_SHIFT)
                                Case 12
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_MODULO, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_VADDR_OFFSET, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_MODULO_SHIFT, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_XV_MODULO_SHIFT, 1)
                                    commandList.Add(Sequoia.XV_VADDR_MODULO)
                                    commandList.Add(Sequoia.XV_VADDR_OFFSET)
                                    commandList.Add(Sequoia.LP0_XV_MODULO_SHIFT)
                                    commandList.Add(Sequoia.LP1_XV_MODULO_SHIFT)
                            End Select
                        ' Each of the 16 sensor address choices writes a fixed triple to the three
                        ' address registers and queues all three. An index outside 0 to 15 writes
                        ' and queues nothing.
                        Case cboInputPowerSensorSVIDAddress.Name
                            Select Case cboInputPowerSensorSVIDAddress.SelectedIndex
                                Case 0
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR1, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR2, 0)
                                    ' XV_SPS_ADDR3 is 15 for every choice except index 4.
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR3, 15)
                                    commandList.Add(Sequoia.XV_SPS_ADDR1)
                                    commandList.Add(Sequoia.XV_SPS_ADDR2)
                                    commandList.Add(Sequoia.XV_SPS_ADDR3)
                                Case 1
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR1, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR2, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR3, 15)
                                    commandList.Add(Sequoia.XV_SPS_ADDR1)
                                    commandList.Add(Sequoia.XV_SPS_ADDR2)
                                    commandList.Add(Sequoia.XV_SPS_ADDR3)
                                Case 2
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR1, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR2, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR3, 15)
                                    commandList.Add(Sequoia.XV_SPS_ADDR1)
                                    commandList.Add(Sequoia.XV_SPS_ADDR2)
                                    commandList.Add(Sequoia.XV_SPS_ADDR3)
                                Case 3
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR1, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR2, 4)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR3, 15)
                                    commandList.Add(Sequoia.XV_SPS_ADDR1)
                                    commandList.Add(Sequoia.XV_SPS_ADDR2)
                                    commandList.Add(Sequoia.XV_SPS_ADDR3)
                                Case 4
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR1, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR2, 4)
                                    ' Index 4 is the only entry that stores 8 in XV_SPS_ADDR3. Its
                                    ' first two registers match index 3.
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR3, 8)
                                    commandList.Add(Sequoia.XV_SPS_ADDR1)
                                    commandList.Add(Sequoia.XV_SPS_ADDR2)
                                    commandList.Add(Sequoia.XV_SPS_ADDR3)
                                Case 5
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR1, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR2, 4)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR3, 15)
                                    commandList.Add(Sequoia.XV_SPS_ADDR1)
                                    commandList.Add(Sequoia.XV_SPS_ADDR2)
                                    commandList.Add(Sequoia.XV_SPS_ADDR3)
                                Case 6
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR1, 4)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR2, 4)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR3, 15)
                                    commandList.Add(Sequoia.XV_SPS_ADDR1)
                                    commandList.Add(Sequoia.XV_SPS_ADDR2)
                                    commandList.Add(Sequoia.XV_SPS_ADDR3)
                                Case 7
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR1, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR2, 6)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR3, 15)
                                    commandList.Add(Sequoia.XV_SPS_ADDR1)
                                    commandList.Add(Sequoia.XV_SPS_ADDR2)
                                    commandList.Add(Sequoia.XV_SPS_ADDR3)
                                Case 8
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR1, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR2, 6)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR3, 15)
                                    commandList.Add(Sequoia.XV_SPS_ADDR1)
                                    commandList.Add(Sequoia.XV_SPS_ADDR2)
                                    commandList.Add(Sequoia.XV_SPS_ADDR3)
                                Case 9
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR1, 6)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR2, 6)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR3, 15)
                                    commandList.Add(Sequoia.XV_SPS_ADDR1)
                                    commandList.Add(Sequoia.XV_SPS_ADDR2)
                                    commandList.Add(Sequoia.XV_SPS_ADDR3)
                                Case 10
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR1, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR2, 8)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR3, 15)
                                    commandList.Add(Sequoia.XV_SPS_ADDR1)
                                    commandList.Add(Sequoia.XV_SPS_ADDR2)
                                    commandList.Add(Sequoia.XV_SPS_ADDR3)
                                Case 11
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR1, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR2, 8)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR3, 15)
                                    commandList.Add(Sequoia.XV_SPS_ADDR1)
                                    commandList.Add(Sequoia.XV_SPS_ADDR2)
                                    commandList.Add(Sequoia.XV_SPS_ADDR3)
                                Case 12
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR1, 8)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR2, 8)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR3, 15)
                                    commandList.Add(Sequoia.XV_SPS_ADDR1)
                                    commandList.Add(Sequoia.XV_SPS_ADDR2)
                                    commandList.Add(Sequoia.XV_SPS_ADDR3)
                                Case 13
                                    ' Index 13 stores 15 and 14, index 14 stores 0 and 14, and
                                    ' index 15 sets all three registers to 15.
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR1, 15)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR2, 14)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR3, 15)
                                    commandList.Add(Sequoia.XV_SPS_ADDR1)
                                    commandList.Add(Sequoia.XV_SPS_ADDR2)
                                    commandList.Add(Sequoia.XV_SPS_ADDR3)
                                Case 14
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR1, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR2, 14)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR3, 15)
                                    commandList.Add(Sequoia.XV_SPS_ADDR1)
                                    commandList.Add(Sequoia.XV_SPS_ADDR2)
                                    commandList.Add(Sequoia.XV_SPS_ADDR3)
                                Case 15
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR1, 15)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR2, 15)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.XV_SPS_ADDR3, 15)
                                    commandList.Add(Sequoia.XV_SPS_ADDR1)
                                    commandList.Add(Sequoia.XV_SPS_ADDR2)
                                    commandList.Add(Sequoia.XV_SPS_ADDR3)
                            End Select


                        ' Choosing a VID table for loop A sets four registers in step: the table
                        ' register itself, LP0_VOUT_MODE, LP0_VIDOMAX_L, and bit 0 of
                        ' LP0_VIDOMAX_H_CAPA.
                        Case cboLoopAVIDTable.Name
                            Dim tmpReg As RegisterClass = ControlDictionary(controlItem.Name)

                            ' The high/capability register is read before any write so that OR-ing
                            ' in bit 0 keeps its other bits. For example, &H40 becomes &H41.
                            Dim tmpIA_H_CAPA As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VIDOMAX_H_CAPA)

                            Select Case cboLoopAVIDTable.SelectedIndex
                                Case 0
                                    ' Index 0 stores table 0, mode 2 and &H5 in LP0_VIDOMAX_L.
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpReg, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VOUT_MODE, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VIDOMAX_L, &H5)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VIDOMAX_H_CAPA, tmpIA_H_CAPA Or &H1)

                                Case 1
                                    ' Index 1 stores table 1, mode 1 and &H7E in LP0_VIDOMAX_L.
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpReg, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VOUT_MODE, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VIDOMAX_L, &H7E)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VIDOMAX_H_CAPA, tmpIA_H_CAPA Or &H1)
                                Case 2
                                    ' Index 2 stores table value 3, not 2, together with mode 3
                                    ' and &H23. The VID offset branch above groups table 3 with
                                    ' table 0 when choosing its divisor.
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpReg, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VOUT_MODE, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VIDOMAX_L, &H23)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VIDOMAX_H_CAPA, tmpIA_H_CAPA Or &H1)
                            End Select
                            ' All four registers are queued even when SelectedIndex is outside 0
                            ' to 2 and nothing was written, so their previously stored values are
                            ' listed.
                            commandList.Add(tmpReg)
                            commandList.Add(Sequoia.LP0_VOUT_MODE)
                            commandList.Add(Sequoia.LP0_VIDOMAX_L)
                            commandList.Add(Sequoia.LP0_VIDOMAX_H_CAPA)

                        ' Loop B uses the same three index-to-value triples on the LP1 registers,
                        ' again reading LP1_VIDOMAX_H_CAPA first so that only bit 0 is forced on.
                        Case cboLoopBVIDTable.Name
                            Dim tmpReg As RegisterClass = ControlDictionary(controlItem.Name)

                            Dim tmpIA_H_CAPA As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VIDOMAX_H_CAPA)

                            Select Case cboLoopBVIDTable.SelectedIndex
                                Case 0
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpReg, 0)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VOUT_MODE, 2)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VIDOMAX_L, &H5)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VIDOMAX_H_CAPA, tmpIA_H_CAPA Or &H1)

                                Case 1
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpReg, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VOUT_MODE, 1)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VIDOMAX_L, &H7E)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VIDOMAX_H_CAPA, tmpIA_H_CAPA Or &H1)
                                Case 2
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpReg, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VOUT_MODE, 3)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VIDOMAX_L, &H23)
                                    UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VIDOMAX_H_CAPA, tmpIA_H_CAPA Or &H1)
                            End Select
                            commandList.Add(tmpReg)
                            commandList.Add(Sequoia.LP1_VOUT_MODE)
                            commandList.Add(Sequoia.LP1_VIDOMAX_L)
                            commandList.Add(Sequoia.LP1_VIDOMAX_H_CAPA)

                        ' The selected index chooses a single set bit in a four-digit binary
                        ' value, and that value is written to the slow slew-rate register of the
                        ' loop named by the control.
                        Case cboLoopAI2CSRSlow.Name, cboLoopBI2CSRSlow.Name
                            Dim tempCombo As ComboBox = controlItem
                            Dim tempReg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim tempStr As String = "0000"
                            ' Index 0 gives "0001" (1), index 1 gives "0010" (2), index 2 gives
                            ' "0100" (4) and index 3 gives "1000" (8). Any other index, including
                            ' -1 for no selection, makes Substring throw, and the Try above
                            ' absorbs it before anything is written or queued.
                            tempStr = tempStr.Substring(0, 3 - tempCombo.SelectedIndex) + "1" + tempStr.Substring(3 - tempCombo.SelectedIndex + 1, tempCombo.SelectedIndex)
                            Dim tempInt As Integer = Bin2Int(tempStr, False)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg, tempInt)
                            commandList.Add(tempReg)

                        Case cboLoopAVoutMax.Name
                            ' LP0_SPARE_CFG5 is read before the main register is written. Bit 8 of
                            ' that value decides whether the selected index is copied into the
                            ' overclock mirror, following the same rule as the current limit and
                            ' fast slew-rate boxes.
                            Dim tempInt As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SPARE_CFG5)
                            Dim tempReg As RegisterClass = ControlDictionary(controlItem.Name)
                            commandList.Add(tempReg)
                            Dim tempCombo As ComboBox = controlItem
                            ' The combo index is stored directly as the register value.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg, tempCombo.SelectedIndex)
                            If (tempInt And &H100) = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_VOUT_MAX_OVRCLK, tempCombo.SelectedIndex)
                                commandList.Add(Sequoia.LP0_VOUT_MAX_OVRCLK)
                            End If

                        ' Loop B uses the same mirror rule with LP1_SPARE_CFG5 and
                        ' LP1_VOUT_MAX_OVRCLK.
                        Case cboLoopBVoutMax.Name
                            Dim tempInt As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_SPARE_CFG5)
                            Dim tempReg As RegisterClass = ControlDictionary(controlItem.Name)
                            commandList.Add(tempReg)
                            Dim tempCombo As ComboBox = controlItem
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg, tempCombo.SelectedIndex)
                            If (tempInt And &H100) = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_VOUT_MAX_OVRCLK, tempCombo.SelectedIndex)
                                commandList.Add(Sequoia.LP1_VOUT_MAX_OVRCLK)
                            End If

                        Case Else
                            ' Default combo path: the register comes from ControlDictionary and
                            ' receives SelectedIndex unchanged, so -1 for no selection is passed
                            ' through as is. A failed lookup is caught by the Try above, and
                            ' nothing is queued in that case because the Add follows the lookup.
                            Dim tempReg As RegisterClass = ControlDictionary(controlItem.Name)
                            commandList.Add(tempReg)
                            Dim tempCombo As ComboBox = controlItem
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tempReg, tempCombo.SelectedIndex)
                    End Select
                Catch ex As Exception

                End Try
        End Select
    End Sub

End Class
