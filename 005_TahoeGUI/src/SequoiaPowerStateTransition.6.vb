' Copies the settings on the power-state transition form into stored register values for the
' selected group and device, builds a voltage pick list, and reacts to edits of the numeric
' fields. UpdateRegisters walks the control tree depth first. It turns each check box, numeric
' field and combo box into a raw register code, stores it through UpdateRegisterValue and appends
' the register to a list supplied by the caller. Two enable values, read on every call, decide
' whether the per-phase PFM settings come from the check boxes or from the per-phase combo boxes.
' PopulateVoutComboBox rebuilds a 256-entry voltage list and keeps the current selection. The
' event handlers mark the write button as pending and refill a numeric field whose text was
' emptied.
Imports System.Timers

Partial Public Class SequoiaPowerStateTransition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recurses from controlItem through tab pages, group boxes and panels down to leaf controls,
    ''' appending to commandList in visiting order, so a register can appear more than once. Select
    ''' Case compares each control's exact type for equality. Subclasses of the listed types, labels
    ''' and all other control types fall through and are ignored.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        ' Both enable values are read again on every recursive call. A value of 1 routes a loop's
        ' per-phase PFM bits through the check boxes, 0 routes them through the per-phase combo
        ' boxes, and any other value skips both paths.
        Dim LoopAPSCount As Integer = GetRegisterValue(SelectedGroupIndex, _
                                                             SelectedDeviceIndex, _
                                                             Sequoia.LP0_VR14_ENABLE)
        Dim LoopBPSCount As Integer = GetRegisterValue(SelectedGroupIndex, _
                                                             SelectedDeviceIndex, _
                                                             Sequoia.LP1_VR14_ENABLE)
        Select Case controlItem.GetType
            Case Is = GetType(TabControl)
                Dim tc As TabControl = controlItem
                ' Every tab page is visited, not only the selected one, so controls on hidden
                ' pages are written as well.
                For Each tp As TabPage In tc.TabPages
                    For Each c As Control In tp.Controls
                        UpdateRegisters(c, commandList)
                    Next
                Next

            ' Group boxes and panels add no register of their own; only their children are
            ' visited.
            Case Is = GetType(GroupBox)
                Dim gb As GroupBox = controlItem
                For Each c As Control In gb.Controls
                    UpdateRegisters(c, commandList)
                Next

            Case Is = GetType(Panel)
                Dim p As Panel = controlItem
                For Each c As Control In p.Controls
                    UpdateRegisters(c, commandList)
                Next

            Case Is = GetType(CheckBox)
                '-- Skip if the Phase SEt in PFM option
                Select Case controlItem.Name
                    Case chkLoopAPS0PFM.Name, _
                        chkLoopAPS1PFM.Name, _
                        chkLoopAPS2PFM.Name, _
                        chkLoopAPS3PFM.Name
                        ' Each of the four loop A boxes rebuilds the whole mask from all four,
                        ' with weights 1, 2, 4 and 8 for PS0 to PS3. For example, PS0 and PS2
                        ' checked give 1 + 4 = 5. Since every box lands here, LP0_PD_EN_PFM is
                        ' written four times with the same value and queued four times.
                        If LoopAPSCount = 1 Then
                            Dim setValue As Integer = 0
                            setValue = (Bln2Int(chkLoopAPS0PFM.Checked) * 1) + _
                                        (Bln2Int(chkLoopAPS1PFM.Checked) * 2) + _
                                        (Bln2Int(chkLoopAPS2PFM.Checked) * 4) + _
                                        (Bln2Int(chkLoopAPS3PFM.Checked) * 8)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                             Sequoia.LP0_PD_EN_PFM, setValue)
                            commandList.Add(Sequoia.LP0_PD_EN_PFM)
                        End If

                    Case chkLoopBPS0PFM.Name, _
                        chkLoopBPS1PFM.Name, _
                        chkLoopBPS2PFM.Name, _
                        chkLoopBPS3PFM.Name
                        ' Loop B mirror of the mask above, gated by the LP1_VR14_ENABLE value and
                        ' stored in LP1_PD_EN_PFM.
                        If LoopBPSCount = 1 Then
                            Dim setValue As Integer = 0
                            setValue = (Bln2Int(chkLoopBPS0PFM.Checked) * 1) + _
                                        (Bln2Int(chkLoopBPS1PFM.Checked) * 2) + _
                                        (Bln2Int(chkLoopBPS2PFM.Checked) * 4) + _
                                        (Bln2Int(chkLoopBPS3PFM.Checked) * 8)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                             Sequoia.LP1_PD_EN_PFM, setValue)
                            commandList.Add(Sequoia.LP1_PD_EN_PFM)
                        End If

                    ' This box has no register of its own; leaving the Select here keeps it away
                    ' from the dictionary lookup below.
                    Case chkLoopBIgnoreSetPS.Name
                        Exit Select

                    Case Else
                        ' Any other check box needs an entry keyed by its Name, and its Checked
                        ' state is converted by Bln2Int before being stored.
                        Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                        commandList.Add(reg)
                        Dim chk As CheckBox = controlItem
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, _
                                            Bln2Int(chk.Checked))
                End Select

            ' Numeric fields are matched by Name; the named cases use their own scaling, and the
            ' rest use the register's Offset and Delta.
            Case Is = GetType(NumericUpDown)
                Select Case controlItem.Name
                    ' Stored as a count of increments, Value / Increment, rounded by
                    ' Convert.ToInt32 to the nearest integer with halves going to even. For
                    ' example, Value 0.75 with Increment 0.25 gives 3. Changing the control's
                    ' Increment therefore changes the code that is written.
                    Case Is = nudLoopAVdropThresholdExitPFM.Name
                        Dim nud As NumericUpDown = nudLoopAVdropThresholdExitPFM
                        Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                            reg, Convert.ToInt32(Decimal.Divide(nud.Value, _
                                            nud.Increment)))
                        commandList.Add(reg)

                    Case Is = nudLoopAPhaseAddVerrorThreshold.Name
                        Dim nud As NumericUpDown = nudLoopAPhaseAddVerrorThreshold
                        Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                            reg, Convert.ToInt32(Decimal.Divide(nud.Value, _
                                            nud.Increment)))
                        commandList.Add(reg)

                    Case Is = nudLoopBVdropThresholdExitPFM.Name
                        Dim nud As NumericUpDown = nudLoopBVdropThresholdExitPFM
                        Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                            reg, Convert.ToInt32(Decimal.Divide(nud.Value, _
                                            nud.Increment)))
                        commandList.Add(reg)

                    Case Is = nudLoopBPhaseAddVerrorThreshold.Name
                        Dim nud As NumericUpDown = nudLoopBPhaseAddVerrorThreshold
                        Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                            reg, Convert.ToInt32(Decimal.Divide(nud.Value, _
                                            nud.Increment)))
                        commandList.Add(reg)

                    ' These four fields store their Value directly, rounded to an integer; for
                    ' example, 12.5 becomes 12 and 13.5 becomes 14.
                    Case Is = nudLoopARebalancingTime.Name, _
                                nudLoopADropDelay.Name, _
                                nudLoopBRebalancingTime.Name, _
                                nudLoopBDropDelay.Name
                        Dim nud As NumericUpDown = controlItem
                        Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                            reg, Convert.ToInt32(nud.Value))
                        commandList.Add(reg)

                    Case Is = nudLoopALoadlineInPFM.Name
                        Dim nud As NumericUpDown = controlItem
                        Dim reg As RegisterClass = ControlDictionary(controlItem.Name)


                        ' The loadline code depends on the loop A KAVP register as already stored,
                        ' so the result follows whatever KAVP holds at this point in the walk.
                        Dim regKAVP As RegisterClass = Sequoia.LP0_KAVP
                        Dim KAVPRegisterValue As Integer = GetRegisterValue(SelectedGroupIndex, _
                                                                           SelectedDeviceIndex, _
                                                                           regKAVP)
                        ' When the stored KAVP code is 0, the loadline is neither written nor
                        ' queued, and its register keeps its previous value.
                        If KAVPRegisterValue <> 0 Then
                            ' The step is KAVP's scaled value (code × Delta + Offset) divided by
                            ' 8. The code is Value / step minus 1, rounded by CInt. For example,
                            ' KAVP code 4 with Delta 0.5 and Offset 0 gives a step of 0.25, and
                            ' Value 1.0 then gives 4 - 1 = 3.
                            Dim rDelta As Single = (KAVPRegisterValue * regKAVP.Delta + regKAVP.Offset) / 8.0F
                            Dim greggaren As Integer = CInt((Convert.ToSingle(nud.Value) / rDelta) - 1)

                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                reg, greggaren)
                            commandList.Add(reg)
                        End If

                    Case Is = nudLoopBLoadlineInPFM.Name
                        Dim nud As NumericUpDown = controlItem
                        Dim reg As RegisterClass = ControlDictionary(controlItem.Name)

                        ' Same conversion as loop A, but based on LP1_KAVP, so the loop B loadline
                        ' depends on the loop B KAVP code.
                        Dim regKAVP As RegisterClass = Sequoia.LP1_KAVP
                        Dim KAVPRegisterValue As Integer = GetRegisterValue(SelectedGroupIndex, _
                                                                           SelectedDeviceIndex, _
                                                                           regKAVP)
                        If KAVPRegisterValue <> 0 Then
                            Dim rDelta As Single = (KAVPRegisterValue * regKAVP.Delta + regKAVP.Offset) / 8.0F
                            Dim greggaren As Integer = CInt((Convert.ToSingle(nud.Value) / rDelta) - 1)

                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                reg, greggaren)
                            commandList.Add(reg)
                        End If


                    ' Phase-drop thresholds are stored incrementally: the 1-phase field as Value /
                    ' 2 and each later field as half the gap above the previous field. For
                    ' example, 1-phase 10 and 2-phase 16 give codes 5 and 3. A disabled field is
                    ' neither written nor queued. Halves round to even, so 7 / 2 = 3.5 gives 4
                    ' while 5 / 2 = 2.5 gives 2.
                    Case Is = nudLoopAPhaseDropTo1Phase.Name
                        If nudLoopAPhaseDropTo1Phase.Enabled Then
                            Dim nud As NumericUpDown = controlItem
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim setValue As Integer = Convert.ToInt32(Decimal.Divide(nud.Value, 2))
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, setValue)
                            commandList.Add(reg)
                        End If

                    ' The gap uses the 1-phase field's current Value even when that field is
                    ' disabled and was not written itself.
                    Case Is = nudLoopAPhaseDropTo2Phase.Name
                        If nudLoopAPhaseDropTo2Phase.Enabled Then
                            Dim nud As NumericUpDown = controlItem
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim setValue As Integer = _
                                    Convert.ToInt32((nudLoopAPhaseDropTo2Phase.Value - _
                                                     nudLoopAPhaseDropTo1Phase.Value) / 2)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, setValue)
                            commandList.Add(reg)
                        End If

                    Case Is = nudLoopAPhaseDropTo3Phase.Name
                        If nudLoopAPhaseDropTo3Phase.Enabled Then
                            Dim nud As NumericUpDown = controlItem
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim setValue As Integer = _
                                    Convert.ToInt32((nudLoopAPhaseDropTo3Phase.Value - _
                                                     nudLoopAPhaseDropTo2Phase.Value) / 2)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, setValue)
                            commandList.Add(reg)
                        End If

                    ' Each later threshold repeats the half-gap rule against the field just below
                    ' it, so editing one field changes the code of the next field up as well.
                    Case Is = nudLoopAPhaseDropTo4Phase.Name
                        If nudLoopAPhaseDropTo4Phase.Enabled Then
                            Dim nud As NumericUpDown = controlItem
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim setValue As Integer = _
                                    Convert.ToInt32((nudLoopAPhaseDropTo4Phase.Value - _
                                                     nudLoopAPhaseDropTo3Phase.Value) / 2)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, setValue)
                            commandList.Add(reg)
                        End If

                    Case Is = nudLoopAPhaseDropTo5Phase.Name
                        If nudLoopAPhaseDropTo5Phase.Enabled Then
                            Dim nud As NumericUpDown = controlItem
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim setValue As Integer = _
                                    Convert.ToInt32((nudLoopAPhaseDropTo5Phase.Value - _
                                                     nudLoopAPhaseDropTo4Phase.Value) / 2)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, setValue)
                            commandList.Add(reg)
                        End If

                    Case Is = nudLoopAPhaseDropTo6Phase.Name
                        If nudLoopAPhaseDropTo6Phase.Enabled Then
                            Dim nud As NumericUpDown = controlItem
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim setValue As Integer = _
                                    Convert.ToInt32((nudLoopAPhaseDropTo6Phase.Value - _
                                                     nudLoopAPhaseDropTo5Phase.Value) / 2)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, setValue)
                            commandList.Add(reg)
                        End If

                    ' Last link of loop A's seven-step chain; its code depends only on the 6-phase
                    ' field below it.
                    Case Is = nudLoopAPhaseDropTo7Phase.Name
                        If nudLoopAPhaseDropTo7Phase.Enabled Then
                            Dim nud As NumericUpDown = controlItem
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim setValue As Integer = _
                                    Convert.ToInt32((nudLoopAPhaseDropTo7Phase.Value - _
                                                     nudLoopAPhaseDropTo6Phase.Value) / 2)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, setValue)
                            commandList.Add(reg)
                        End If

                    ' Loop B has a shorter chain of three thresholds with the same half-value and
                    ' half-gap encoding.
                    Case Is = nudLoopBPhaseDropTo1Phase.Name
                        If nudLoopBPhaseDropTo1Phase.Enabled Then
                            Dim nud As NumericUpDown = controlItem
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim setValue As Integer = Convert.ToInt32(nud.Value / 2)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, setValue)
                            commandList.Add(reg)
                        End If

                    Case Is = nudLoopBPhaseDropTo2Phase.Name
                        If nudLoopBPhaseDropTo2Phase.Enabled Then
                            Dim nud As NumericUpDown = controlItem
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim setValue As Integer = _
                                    Convert.ToInt32((nudLoopBPhaseDropTo2Phase.Value - _
                                                     nudLoopBPhaseDropTo1Phase.Value) / 2)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, setValue)
                            commandList.Add(reg)
                        End If

                    Case Is = nudLoopBPhaseDropTo3Phase.Name
                        If nudLoopBPhaseDropTo3Phase.Enabled Then
                            Dim nud As NumericUpDown = controlItem
                            Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                            Dim setValue As Integer = _
                                    Convert.ToInt32((nudLoopBPhaseDropTo3Phase.Value - _
                                                     nudLoopBPhaseDropTo2Phase.Value) / 2)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, setValue)
                            commandList.Add(reg)
                        End If

                    ' Fallback for all other numeric fields, which must be present in
                    ' ControlDictionary under their Name.
                    Case Else
                        Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                        commandList.Add(reg)
                        Dim nud As NumericUpDown = controlItem
                        ' (Value - Offset) / Delta is computed in Single and then assigned to
                        ' Integer, which rounds to the nearest integer. For example, Value 1.5
                        ' with Offset 0.5 and Delta 0.25 gives 4.
                        Dim setValue As Integer = (Convert.ToSingle(nud.Value) - reg.Offset) / reg.Delta
                        ' A negative code, such as Value 0 with Offset 0.5 and Delta 0.25 giving
                        ' -2, is passed through Int2UInt with the register's Length before it is
                        ' stored.
                        If setValue < 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, Int2UInt(setValue, reg.Length))
                        Else
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg, setValue)
                        End If

                End Select
            ' Combo boxes store codes derived from SelectedIndex. With no selection that index is
            ' -1, and most cases below do not guard against it.
            Case Is = GetType(ComboBox)
                Select Case controlItem.Name
                    ' The OTP copy and the active copy of loop A's auto-phasing register both
                    ' receive the same SelectedIndex, and both are queued.
                    Case Is = cboLoopAAutoPhasing.Name
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                        Sequoia.LP0_PHSHED_ACT_OTP, cboLoopAAutoPhasing.SelectedIndex)
                        commandList.Add(Sequoia.LP0_PHSHED_ACT_OTP)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                            Sequoia.LP0_PHSHED_ACT, cboLoopAAutoPhasing.SelectedIndex)
                        commandList.Add(Sequoia.LP0_PHSHED_ACT)

                    Case Is = cboLoopBAutoPhasing.Name
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                        Sequoia.LP1_PHSHED_ACT_OTP, cboLoopBAutoPhasing.SelectedIndex)
                        commandList.Add(Sequoia.LP1_PHSHED_ACT_OTP)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                            Sequoia.LP1_PHSHED_ACT, cboLoopBAutoPhasing.SelectedIndex)
                        commandList.Add(Sequoia.LP1_PHSHED_ACT)


                    ' The per-phase combos apply only when the loop A enable value is 0. Both
                    ' per-phase registers are queued before their new values are computed, and
                    ' they are queued once per combo visited.
                    Case Is = cboLoopAPS0AutoPhasing.Name, _
                        cboLoopAPS1AutoPhasing.Name, _
                        cboLoopAPS2AutoPhasing.Name, _
                        cboLoopAPS3PFM.Name
                        If LoopAPSCount = 0 Then
                            commandList.Add(Sequoia.LP0_PD_EN_AUTOPHASE)
                            commandList.Add(Sequoia.LP0_PD_EN_PFM)

                            Dim cb As ComboBox = controlItem
                            ' phaseID is the combo's position in this fixed list, from 0 for PS0
                            ' to 3 for PS3. IndexOf compares references, so only these four
                            ' controls yield a position from 0 to 3.
                            Dim phaseID As Integer = (New List(Of ComboBox) From {cboLoopAPS0AutoPhasing, cboLoopAPS1AutoPhasing, cboLoopAPS2AutoPhasing, cboLoopAPS3PFM}).IndexOf(cb)

                            ' Read-modify-write: each register is read from its stored value and
                            ' turned into a bit string of its register Length. Only position 3 -
                            ' phaseID is then replaced, and the bits of the other phases are kept
                            ' as read.
                            Dim paReg As Integer = GetRegisterValue(SelectedGroupIndex, _
                                                                    SelectedDeviceIndex, _
                                                                    Sequoia.LP0_PD_EN_AUTOPHASE)
                            Dim paBin As String = Int2Bin(paReg, Sequoia.LP0_PD_EN_AUTOPHASE.Length)
                            Dim pfmReg As Integer = GetRegisterValue(SelectedGroupIndex, _
                                                                     SelectedDeviceIndex, _
                                                                     Sequoia.LP0_PD_EN_PFM)
                            Dim pfmBin As String = Int2Bin(pfmReg, Sequoia.LP0_PD_EN_PFM.Length)

                            ' Index 0 clears both bits, 1 sets only the auto-phase bit, and 2 sets
                            ' both. For example, PS1 with index 1 puts "1" at position 2 of the
                            ' auto-phase string and "0" at position 2 of the PFM string. Any other
                            ' index, such as -1, writes both registers back unchanged.
                            Select Case cb.SelectedIndex
                                Case 0
                                    paReg = Bin2Int(ReplaceBit(paBin, 3 - phaseID, "0"), False)
                                    pfmReg = Bin2Int(ReplaceBit(pfmBin, 3 - phaseID, "0"), False)
                                Case 1
                                    paReg = Bin2Int(ReplaceBit(paBin, 3 - phaseID, "1"), False)
                                    pfmReg = Bin2Int(ReplaceBit(pfmBin, 3 - phaseID, "0"), False)
                                Case 2
                                    paReg = Bin2Int(ReplaceBit(paBin, 3 - phaseID, "1"), False)
                                    pfmReg = Bin2Int(ReplaceBit(pfmBin, 3 - phaseID, "1"), False)
                            End Select
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PD_EN_AUTOPHASE, paReg)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PD_EN_PFM, pfmReg)
                            ' LP0_PHSHED_ACT_OTP is set to 1 whatever index was chosen. The loop A
                            ' auto-phasing combo also writes this register, so whichever of the
                            ' two is visited later decides its stored value.
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                        Sequoia.LP0_PHSHED_ACT_OTP, 1)
                            commandList.Add(Sequoia.LP0_PHSHED_ACT_OTP)

                        End If

                    Case Is = cboLoopBPS0AutoPhasing.Name, _
                        cboLoopBPS1AutoPhasing.Name, _
                        cboLoopBPS2AutoPhasing.Name, _
                        cboLoopBPS3PFM.Name
                        ' Loop B mirror of the per-phase logic, gated by the LP1_VR14_ENABLE value
                        ' and touching only LP1 registers.
                        If LoopBPSCount = 0 Then
                            commandList.Add(Sequoia.LP1_PD_EN_AUTOPHASE)
                            commandList.Add(Sequoia.LP1_PD_EN_PFM)

                            Dim cb As ComboBox = controlItem
                            Dim phaseID As Integer = (New List(Of ComboBox) From {cboLoopBPS0AutoPhasing, cboLoopBPS1AutoPhasing, cboLoopBPS2AutoPhasing, cboLoopBPS3PFM}).IndexOf(cb)

                            Dim paReg As Integer = GetRegisterValue(SelectedGroupIndex, _
                                                                    SelectedDeviceIndex, _
                                                                    Sequoia.LP1_PD_EN_AUTOPHASE)
                            Dim paBin As String = Int2Bin(paReg, Sequoia.LP1_PD_EN_AUTOPHASE.Length)
                            Dim pfmReg As Integer = GetRegisterValue(SelectedGroupIndex, _
                                                                     SelectedDeviceIndex, _
                                                                     Sequoia.LP1_PD_EN_PFM)
                            Dim pfmBin As String = Int2Bin(pfmReg, Sequoia.LP1_PD_EN_PFM.Length)

                            Select Case cb.SelectedIndex
                                Case 0
                                    paReg = Bin2Int(ReplaceBit(paBin, 3 - phaseID, "0"), False)
                                    pfmReg = Bin2Int(ReplaceBit(pfmBin, 3 - phaseID, "0"), False)
                                Case 1
                                    paReg = Bin2Int(ReplaceBit(paBin, 3 - phaseID, "1"), False)
                                    pfmReg = Bin2Int(ReplaceBit(pfmBin, 3 - phaseID, "0"), False)
                                Case 2
                                    paReg = Bin2Int(ReplaceBit(paBin, 3 - phaseID, "1"), False)
                                    pfmReg = Bin2Int(ReplaceBit(pfmBin, 3 - phaseID, "1"), False)
                            End Select
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PD_EN_AUTOPHASE, paReg)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PD_EN_PFM, pfmReg)
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                        Sequoia.LP1_PHSHED_ACT_OTP, 1)
                            commandList.Add(Sequoia.LP1_PHSHED_ACT_OTP)

                        End If

                    ' Index 0 stores 0 and index 1 stores 2. Any other index leaves the register
                    ' as it was, yet the register is still queued.
                    Case Is = cboLoopAAtrPs1.Name, _
                                cboLoopAAtrPs2.Name, _
                                cboLoopBAtrPs1.Name, _
                                cboLoopBAtrPs2.Name
                        Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                        Dim cb As ComboBox = controlItem
                        If cb.SelectedIndex = 0 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                reg, 0)
                        ElseIf cb.SelectedIndex = 1 Then
                            UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                                reg, 2)
                        End If
                        commandList.Add(reg)

                    ' Remaining combos store SelectedIndex directly, so their item order has to
                    ' match the register codes; with no selection, -1 is stored.
                    Case Else
                        Dim reg As RegisterClass = ControlDictionary(controlItem.Name)
                        commandList.Add(reg)
                        Dim cb As ComboBox = controlItem
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                            reg, cb.SelectedIndex)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Refills cboControl with voltage strings scaled by a factor taken from vidTableValue: 0 gives
    ''' factor 2 and 1 gives factor 1. Any other value empties the list, clears the selection, calls
    ''' SetError with a prompt and returns without refilling.
    ''' </summary>
    Private Sub PopulateVoutComboBox(ByRef cboControl As ComboBox, ByRef vidTableValue As Integer)
        Dim prefix As Integer = 0
        Select Case vidTableValue
            Case Is = 0
                prefix = 2

            Case Is = 1
                prefix = 1

            Case Else
                prefix = 0
                cboControl.Items.Clear()
                cboControl.SelectedIndex = -1
                SetError(cboControl, "Select a valid item")
                Exit Sub
        End Select

        ' The current SelectedIndex is parked in Tag so it survives Items.Clear. A first fill
        ' starts at index 0. If nothing was selected, -1 is saved and restored.
        If cboControl.Items.Count <> 0 Then
            cboControl.Tag = cboControl.SelectedIndex()
            cboControl.Items.Clear()
        Else
            cboControl.Tag = 0
        End If

        ' Entry 0 is 0.000 V. Entry i, for i from 1 to 255, is (0.25 + 0.005 × (i - 1)) × factor.
        ' Factor 1 gives 0.250 V at entry 1 and 1.520 V at entry 255; factor 2 gives 0.500 V and
        ' 3.040 V. Both factors produce 256 entries, so a saved index stays in range after the
        ' factor changes.
        cboControl.Items.Add("0.000 V")
        For i As Integer = 1 To 255
            cboControl.Items.Add(Format((0.25 + 0.005 * (i - 1)) * prefix, "0.000 V"))
        Next
        ' Restoring from Tag keeps the same position, so after a factor change the selection shows
        ' the new voltage at that index.
        cboControl.SelectedIndex() = cboControl.Tag
    End Sub

    ''' <summary>
    ''' Acts only once the form has loaded and is visible, so values set while the form is being
    ''' filled do not mark it as changed. The asterisk on the write button flags unsent edits. The
    ''' drop adjustment for the edited field runs before the add adjustment.
    ''' </summary>
    Private Sub nudLoopAPhaseDrop_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAPhaseDropTo2Phase.ValueChanged, nudLoopAPhaseDropTo1Phase.ValueChanged, nudLoopAPhaseDropTo3Phase.ValueChanged, nudLoopAPhaseDropTo4Phase.ValueChanged, nudLoopAPhaseDropTo5Phase.ValueChanged, nudLoopAPhaseDropTo6Phase.ValueChanged, nudLoopAPhaseDropTo7Phase.ValueChanged
        If FormLoaded And Me.Visible Then
            btnWrite.Text = "Write to device*"
            Dim nud As NumericUpDown = sender
            AdjustLoopAPhaseDrop(nud)
            AdjustLoopAPhaseAdd()
        End If
    End Sub

    ''' <summary>
    ''' Marks a pending edit like the drop handler above, but runs only the phase-add adjustment.
    ''' </summary>
    Private Sub nudLoopAPhaseAddHysteresis_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If FormLoaded And Me.Visible Then
            btnWrite.Text = "Write to device*"
            AdjustLoopAPhaseAdd()
        End If
    End Sub

    ''' <summary>
    ''' When a listed numeric field is left with blank text, the child control at index 1 gets its
    ''' text rebuilt from the current Value. The format pattern is "0." padded with zeros to
    ''' DecimalPlaces + 2 characters; for example, 3 decimal places give "0.000", and a Value of 1.5
    ''' then shows as 1.500.
    ''' </summary>
    Private Sub nud_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBLoadlineInPFM.Leave, nudLoopAKpAVP.Leave, nudLoopBKpAVP.Leave, nudLoopAVinScaleFactor.Leave, nudLoopBVinScaleFactor.Leave, nudLoopALoadlineInPFM.Leave, nudLoopACurrentThresholdEnterPFM.Leave, nudLoopACurrentThresholdExitPFM.Leave, nudLoopAVdropThresholdExitPFM.Leave, nudLoopAMinHizDurationExitPFM.Leave, nudLoopACurrentReadingGainAdjust.Leave, nudLoopAHiZDelayCompensation.Leave, nudLoopAOffsetVout.Leave, nudLoopBHiZDelayCompensation.Leave, nudLoopBCurrentReadingGainAdjust.Leave, nudLoopBCurrentThresholdEnterPFM.Leave, nudLoopBCurrentThresholdExitPFM.Leave, nudLoopBVdropThresholdExitPFM.Leave, nudLoopBMinHizDurationExitPFM.Leave, nudLoopBOffsetVout.Leave, nudLoopAPhaseDropTo2Phase.Leave, nudLoopAPhaseDropTo1Phase.Leave, nudLoopAPhaseDropTo3Phase.Leave, nudLoopAPhaseDropTo4Phase.Leave, nudLoopAPhaseDropTo5Phase.Leave, nudLoopAPhaseDropTo6Phase.Leave, nudLoopAPhaseDropTo7Phase.Leave, nudLoopAPhaseAddVerrorThreshold.Leave, nudLoopBPhaseAddVerrorThreshold.Leave, nudLoopBPhaseDropTo3Phase.Leave, nudLoopBPhaseDropTo2Phase.Leave, nudLoopBPhaseDropTo1Phase.Leave, nudLoopADropDelay.Leave, nudLoopBDropDelay.Leave
        Dim nud As NumericUpDown = sender
        If nud.Controls(1).Text = "" Then
            nud.Controls(1).Text = Format$(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"))
        End If
    End Sub

End Class
