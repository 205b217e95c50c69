' Collects the register settings shown on the current-sense form for the selected group and
' device, stages each value through UpdateRegisterValue and queues the register in a command list,
' then writes that list to the device and reads it back. The parameterless UpdateRegisters is the
' entry point. It first copies loop component values onto the Board device object. It then walks
' every tab page through the recursive UpdateRegisters overload, which dispatches on each
' control's exact type. After that it adds the two phase calibration masks and calls
' UpdateIsenseGain. The outcome of the write and read-back is shown as an error on the Write
' button.
Partial Public Class SequoiaCurrentSense
    Inherits System.Windows.Forms.Form


#Region " Configuration Methods. Updates GUI based on user selection "

#Region " Private Methods "
    ''' <summary>
    ''' Entry point for a write: gathers all form values into registers for
    ''' SelectedGroupIndex/SelectedDeviceIndex, then writes and reads them back. The list is built
    ''' fresh on every call, so only registers touched in this pass are sent.
    ''' </summary>
    Private Sub UpdateRegisters()
        ' Holds the status of the write and then of the read-back: 0 is success, -1 and any other
        ' value select different error messages below.
        Dim errVal As Integer
        Dim commandList As New List(Of RegisterClass)

        'convert specific controls and load all register values from form elements.
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAUseRc = chkLoopAUseRc.Checked
        ' The loop resistor, capacitor and mismatch values go onto the Board device object rather
        ' than into registers. This is why the recursive walk skips these controls (and the UseRc
        ' checkboxes) by name.
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopARb = CSng(nudLoopARb.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopARc = CSng(nudLoopARc.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopACb = cboLoopACb.SelectedIndex
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMismatch = CSng(nudLoopAMismatch.Value)

        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBUseRc = chkLoopBUseRc.Checked
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBRb = CSng(nudLoopBRb.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBRc = CSng(nudLoopBRc.Value)
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBCb = cboLoopBCb.SelectedIndex
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMismatch = CSng(nudLoopBMismatch.Value)

        ' Only the direct children of each top-level tab page are passed in here. Nested tab
        ' controls, group boxes and panels are reached by the overload's own recursion.
        For Each tabItem As TabPage In tbcTopLevel.TabPages
            For Each controlItem As Control In tabItem.Controls
                UpdateRegisters(controlItem, commandList)
            Next
        Next

        'Update the checkbox
        Dim tmpstring As String = ""
        ' Builds an 8-character bit string with the first character taken from chkLoopAPh(7). The
        ' string therefore reads highest phase first: with only phases 0 and 1 checked it becomes
        ' "00000011".
        For index As Integer = 0 To 7

            If chkLoopAPh(7 - index).Checked Then
                tmpstring += "1"
            Else
                tmpstring += "0"
            End If
        Next
        ' The mask register is added after the walk, so it is queued even when no control on the
        ' tabs maps to it.
        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_PD_CAL_MASK, Bin2Int(tmpstring, False))
        commandList.Add(Sequoia.LP0_PD_CAL_MASK)
        ' The reset is required; without it the loop B string would be appended to the 8 loop A
        ' characters and give a 12-character value.
        tmpstring = "" '!!
        ' Same ordering as loop A but over 4 phases: chkLoopBPh(3) supplies the first character,
        ' so only phase 0 checked gives "0001".
        For index As Integer = 0 To 3
            If chkLoopBPh(3 - index).Checked Then
                tmpstring += "1"
            Else
                tmpstring += "0"
            End If
        Next
        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_PD_CAL_MASK, Bin2Int(tmpstring, False))
        commandList.Add(Sequoia.LP1_PD_CAL_MASK)

        'update Isense Gain
        UpdateIsenseGain(commandList)

        'perform write command
        errVal = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        ' The read-back only happens when the write returned 0, so errVal afterwards reflects
        ' whichever of the two steps ran last.
        If errVal = 0 Then
            errVal = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If

        ' An empty string clears any earlier error shown next to btnWrite, so a successful write
        ' removes a stale warning.
        If errVal = 0 Then
            errWriteButton.SetError(btnWrite, "")
        ElseIf errVal = -1 Then
            errWriteButton.SetError(btnWrite, "Check USB cable connections.")
        Else
            errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. Please make sure that the I2C communication has no interruption, then click the Refresh button to update the GUI.")
        End If

    End Sub

    ''' <summary>
    ''' Stages the current-sense gain registers for both loops and appends them to commandList. For
    ''' each loop, a checkbox decides whether the per-phase gains come from the numeric controls or
    ''' from an Action_26 routine.
    ''' </summary>
    Private Sub UpdateIsenseGain(ByRef commandList As List(Of RegisterClass))
        Dim regValue As Integer
        ' Loop A has eight per-phase gain controls. Loop B lists only Gain3 and Gain4 here,
        ' because Gain1 and Gain2 map to different channels depending on topology and are handled
        ' at the end.
        Dim LoopAIsenGainList() As NumericUpDown = {nudLoopAGain1, nudLoopAGain2, nudLoopAGain3, nudLoopAGain4, nudLoopAGain5, nudLoopAGain6, nudLoopAGain7, nudLoopAGain8}
        Dim LoopBIsenGainList() As NumericUpDown = {nudLoopBGain3, nudLoopBGain4}
        Dim regItem As RegisterClass
        Dim control As NumericUpDown
        Dim boardTopology As Integer
        'Process registers one by one
        boardTopology = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LOOP_MODE)

        'Loop A IsenGain 
        If chkLoopAIsenGain.Checked = True Then
            ' With the checkbox set, the per-phase gains are computed by
            ' Action_26_1 instead of being read from the controls below.
            Action_26_1(commandList)
        Else
            ' Hidden controls are skipped, so phases not shown for the current configuration add
            ' nothing to the list.
            For Each item In LoopAIsenGainList
                If item.Visible Then
                    'Get addr from device dictionary
                    regItem = ControlDictionary(item.Name)
                    ' Value divided by Increment gives the step count, rounded into the Integer.
                    ' For example, a value of 1.5 with an increment of 0.5 stores 3. These values
                    ' are passed without Int2UInt, unlike Gain1 and Gain2 below.
                    regValue = item.Value / item.Increment
                    Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, regValue)
                    commandList.Add(regItem)
                End If
            Next 'item in lopaIsenGain
        End If

        'LoopB
        If chkLoopBIsenGain.Checked = True Then
            ' Action_26_1_1 is the loop B counterpart of Action_26_1 and receives the same command
            ' list.
            Action_26_1_1(commandList)
        Else
            For Each item In LoopBIsenGainList
                If item.Visible Then
                    'Get addr from device dictionary
                    regItem = ControlDictionary(item.Name)
                    regValue = item.Value / item.Increment
                    Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, regValue)
                    commandList.Add(regItem)
                End If
            Next
        End If

        '=Loop B ON Chnl5/8
        control = nudLoopBGain1
        ' Gain1 and Gain2 are written whenever visible, regardless of chkLoopBIsenGain, because
        ' they are outside LoopBIsenGainList.
        If control.Visible Then
            ' boardTopology is the stored LOOP_MODE value. Modes 7 and 3 put loop B's first gain
            ' on CH5_APC; every other mode uses CH8_APC.
            If boardTopology = 7 Or boardTopology = 3 Then
                regItem = Sequoia.CH5_APC
            Else
                regItem = Sequoia.CH8_APC
            End If
            regValue = control.Value / control.Increment
            ' Int2UInt is given the register's bit length, so a negative step count is converted
            ' to the register's unsigned form before staging.
            Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, Int2UInt(regValue, regItem.Length))
            commandList.Add(regItem)
        End If

        control = nudLoopBGain2
        If control.Visible Then
            ' Only mode 3 moves loop B's second gain to CH4_APC; mode 7 keeps CH7_APC, unlike the
            ' first gain.
            If boardTopology = 3 Then
                regItem = Sequoia.CH4_APC
            Else
                regItem = Sequoia.CH7_APC
            End If
            regValue = control.Value / control.Increment
            Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, Int2UInt(regValue, regItem.Length))
            commandList.Add(regItem)
        End If

    End Sub

    ''' <summary>
    ''' Recursive worker that maps one control to its register, stages the converted value and
    ''' appends the register to commandList. Containers recurse into their children. Names listed in
    ''' the inner Select Case statements either get special conversion or are skipped because
    ''' another method handles them.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))
        Dim regBopValue1 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.BOND_OPTION_TRIM)

        Dim regItem As RegisterClass
        Dim regValue As Integer
        Dim comboControl As ComboBox
        Dim numericControl As NumericUpDown
        Dim radiobtnControl As RadioButton
        Dim chkControl As CheckBox
        ' LOOP_MODE is re-read on every call, including each recursive one. The topology seen here
        ' is whatever is stored at the moment this control is visited.
        Dim boardTopology = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LOOP_MODE)

        ' Any exception inside this call is discarded by the empty Catch at the end. A failing
        ' control loses only its own work, and the caller's loop moves on to the next sibling.
        Try
            'Process registers one by one
            Select Case controlItem.GetType
                ' Select Case compares Type objects for equality, so only exact types match.
                ' Controls of a derived type, such as a class inheriting from Panel, fall through
                ' every case and are ignored.
                Case GetType(TabControl)
                    Dim tabItem As TabControl = controlItem
                    For Each tabPageItem As TabPage In tabItem.TabPages
                        For Each tabControlItem As Control In tabPageItem.Controls
                            UpdateRegisters(tabControlItem, commandList)
                        Next
                    Next
                Case GetType(GroupBox)
                    Dim boxItem As GroupBox = controlItem
                    For Each tabPageItem As Control In boxItem.Controls
                        UpdateRegisters(tabPageItem, commandList)
                    Next
                Case GetType(Panel)
                    Dim panelItem As Panel = controlItem
                    For Each panelControlItem As Control In panelItem.Controls
                        UpdateRegisters(panelControlItem, commandList)
                    Next
                ' A radio button stores 1 or 0 via Bln2Int. Controls without a ControlDictionary
                ' entry are silently skipped.
                Case GetType(RadioButton)
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        regItem = ControlDictionary(controlItem.Name)
                        commandList.Add(regItem)

                        radiobtnControl = controlItem
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, Bln2Int(radiobtnControl.Checked))
                    End If
                Case GetType(CheckBox)
                    Select Case controlItem.Name
                        ' UseRc checkboxes are empty cases because their state was already copied
                        ' onto the Board device object by the caller.
                        Case chkLoopAUseRc.Name, chkLoopBUseRc.Name
                        ' The Update checkboxes map to no register here and are skipped.
                        Case chkLoopAUpdate0.Name, chkLoopAUpdate1.Name, chkLoopAUpdate2.Name, chkLoopAUpdate3.Name
                        Case chkLoopBUpdate0.Name, chkLoopBUpdate1.Name, chkLoopBUpdate2.Name, chkLoopBUpdate3.Name
                        Case Else
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                regItem = ControlDictionary(controlItem.Name)
                                commandList.Add(regItem)

                                chkControl = controlItem
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, Bln2Int(chkControl.Checked))
                            End If

                    End Select
                ' numericControl is assigned before the name switch, so the Visible checks further
                ' down test this same control.
                Case GetType(NumericUpDown)
                    numericControl = controlItem

                    Select Case controlItem.Name
                        Case nudLoopAPositionAdjust.Name
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                regItem = ControlDictionary(controlItem.Name)
                                commandList.Add(regItem)

                                numericControl = controlItem
                                ' Converts the displayed position to a register code in steps of
                                ' 40 from -160. For example, -160 gives 0, 0 gives 4 and 80 gives
                                ' 6.
                                regValue = (numericControl.Value + 160) / 40
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, Int2UInt(regValue, regItem.Length))
                            End If
                        Case nudLoopBPositionAdjust.Name
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                regItem = ControlDictionary(controlItem.Name)
                                commandList.Add(regItem)

                                numericControl = controlItem
                                regValue = (numericControl.Value + 160) / 40
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, Int2UInt(regValue, regItem.Length))
                            End If
                        ' For mismatch values, control range is changed according to the bits before writing to the registers.
                        Case nudLoopAMismatch.Name, nudLoopBMismatch.Name, nudLoopARc.Name, nudLoopBRc.Name, nudLoopARb.Name, nudLoopBRb.Name

                        ' For Isen Gain registers, control increment are changed to scale up the ISEN GAIN (/exp)
                        Case nudLoopAIsenGainTC.Name, nudLoopBIsenGainTC.Name
                            ' TC gain registers use the step count Value/Increment rather than the
                            ' dictionary's Offset/Delta scaling.
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                regItem = ControlDictionary(controlItem.Name)
                                commandList.Add(regItem)

                                numericControl = controlItem
                                regValue = numericControl.Value / numericControl.Increment
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, Int2UInt(regValue, regItem.Length))
                            End If
                        ' The per-phase and loop gain controls are empty here. The per-phase ones
                        ' are staged by UpdateIsenseGain after the walk, so this case keeps them
                        ' out of the generic branch below.
                        Case nudLoopAGain1.Name, nudLoopAGain2.Name, nudLoopAGain3.Name, nudLoopAGain4.Name, nudLoopAGain5.Name, nudLoopAGain6.Name, nudLoopAGain7.Name, nudLoopAGain8.Name, nudLoopBGain1.Name, nudLoopBGain2.Name, nudLoopBGain3.Name, nudLoopBGain4.Name, nudLoopAIsenGain.Name, nudLoopBIsenGain.Name
                        ' read only, not need to update
                        Case nudLoopBIoffset1.Name
                            numericControl = nudLoopBIoffset1
                            ' Uses the same topology rule as loop B Gain1 in UpdateIsenseGain:
                            ' modes 7 or 3 select CH5_IOFFSET, otherwise CH8_IOFFSET. No
                            ' ControlDictionary lookup is needed.
                            If boardTopology = 7 Or boardTopology = 3 Then
                                regItem = Sequoia.CH5_IOFFSET
                            Else

                                regItem = Sequoia.CH8_IOFFSET
                            End If
                            regValue = numericControl.Value / numericControl.Increment
                            Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, Int2UInt(regValue, regItem.Length))
                            commandList.Add(regItem)
                        Case nudLoopBIoffset2.Name
                            numericControl = nudLoopBIoffset2
                            ' As with Gain2, only mode 3 selects CH4_IOFFSET; all other modes use
                            ' CH7_IOFFSET.
                            If boardTopology = 3 Then
                                regItem = Sequoia.CH4_IOFFSET
                            Else
                                regItem = Sequoia.CH7_IOFFSET
                            End If
                            regValue = numericControl.Value / numericControl.Increment
                            Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, Int2UInt(regValue, regItem.Length))
                            commandList.Add(regItem)
                        ' Register location used for adaptive Voutgain and Adaptive Vout Ioffset changes.
                        Case nudLoopAVoutGainAdjust.Name, nudLoopBVoutGainAdjust.Name
                            ' The Vout gain adjust value is always passed through Int2UInt,
                            ' whereas the Vout Ioffset case below converts only when the register
                            ' is marked Signed.
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                regItem = ControlDictionary(controlItem.Name)
                                numericControl = controlItem
                                regValue = numericControl.Value / numericControl.Increment
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, Int2UInt(regValue, regItem.Length))
                                commandList.Add(regItem)
                            End If
                        Case nudLoopAVoutIoffsetAdjust.Name, nudLoopBVoutIoffsetAdjust.Name                           ' Register location used for adaptive Voutgain and Adaptive Vout Ioffset changes.
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                regItem = ControlDictionary(controlItem.Name)
                                numericControl = controlItem
                                regValue = numericControl.Value / numericControl.Increment
                                If regItem.Signed Then
                                    Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, Int2UInt(regValue, regItem.Length))
                                Else
                                    Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, regValue)
                                End If
                                commandList.Add(regItem)
                            End If
                        Case nudLoopAIOffset1.Name, nudLoopAIOffset2.Name, nudLoopAIOffset3.Name, nudLoopAIOffset4.Name, nudLoopAIOffset5.Name, nudLoopAIOffset6.Name, nudLoopAIOffset7.Name, nudLoopAIOffset8.Name
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                ' Hidden offset controls are skipped, matching the visibility
                                ' filtering of the per-phase gain controls.
                                If numericControl.Visible Then

                                    regItem = ControlDictionary(controlItem.Name)
                                    numericControl = controlItem

                                    ' Scales the display value with the register's Offset and
                                    ' Delta. For example, with Offset 0 and Delta 0.5 a value of
                                    ' 2.0 gives 4.
                                    regValue = (Convert.ToSingle(numericControl.Value) - regItem.Offset) / regItem.Delta
                                    ' Negative codes are written as 8-bit two's complement by
                                    ' adding 256, so -3 is staged as 253. Unlike other branches,
                                    ' this one does not consult regItem.Signed or Length.
                                    If regValue < 0 Then
                                        '!Add 256 for negative values (two's complement); this is the mfr writeup for two's complement values through calling codes.
                                        '!Note that this belongs in the bitConversion class.
                                        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, regValue + 256)
                                    Else
                                        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, regValue)
                                    End If
                                    commandList.Add(regItem)
                                End If
                            End If
                        ' This case does no ContainsKey or Visible check. A name missing from
                        ' ControlDictionary throws, and the empty Catch drops the control without
                        ' queuing anything.
                        Case nudLoopACondition.Name, nudLoopBCondition.Name, nudLoopAGainAdjust.Name, nudLoopBGainAdjust.Name
                            regItem = ControlDictionary(controlItem.Name)
                            numericControl = controlItem

                            regValue = (Convert.ToSingle(numericControl.Value) - regItem.Offset) / regItem.Delta
                            If regItem.Signed Then
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, Int2UInt(regValue, regItem.Length))
                            Else
                                Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, regValue)
                            End If
                            commandList.Add(regItem)

                        ' Generic numeric path: any other mapped and visible control is scaled by
                        ' Offset and Delta. For example, a value of 1.2 with Offset 0.5 and Delta
                        ' 0.1 gives 7. Signed registers go through Int2UInt.
                        Case Else
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                If numericControl.Visible Then
                                    regItem = ControlDictionary(controlItem.Name)
                                    numericControl = controlItem

                                    regValue = (Convert.ToSingle(numericControl.Value) - regItem.Offset) / regItem.Delta
                                    If regItem.Signed Then
                                        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, Int2UInt(regValue, regItem.Length))
                                    Else
                                        Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, regValue)
                                    End If
                                    commandList.Add(regItem)
                                End If
                            End If
                    End Select
                Case GetType(ComboBox)
                    ' conversion attention
                    Select Case controlItem.Name
                        ' The capacitor combos are skipped because the caller already stored their
                        ' indexes on the Board device object.
                        Case cboLoopACb.Name, cboLoopBCb.Name
                        Case cboLoopACurrentSenseType.Name
                            ' The mode bit is the inverse of the selected index: index 0 writes 1
                            ' and index 1 writes 0. Any other index writes nothing, but the
                            ' register is still queued.
                            Select Case cboLoopACurrentSenseType.SelectedIndex
                                Case 0 : Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_DCR_MODE, 1)
                                Case 1 : Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_DCR_MODE, 0)
                            End Select
                            commandList.Add(Sequoia.LP0_DCR_MODE)
                        Case cboLoopBCurrentSenseType.Name
                            Select Case cboLoopBCurrentSenseType.SelectedIndex
                                Case 0 : Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_DCR_MODE, 1)
                                Case 1 : Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_DCR_MODE, 0)
                            End Select
                            commandList.Add(Sequoia.LP1_DCR_MODE)
                        Case cboLoopAPowerStage.Name
                            ' LP0_TRAVELER depends on both combos. With sense type index 0, stage
                            ' 0 gives 0 and any other stage gives 3. With any other sense type,
                            ' stage 0 gives 1, stage 1 gives 2 and the rest give 4.
                            If cboLoopACurrentSenseType.SelectedIndex = 0 Then '1=Inductor 0=DCR
                                If cboLoopAPowerStage.SelectedIndex = 0 Then
                                    Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_TRAVELER, 0)
                                Else
                                    Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_TRAVELER, 3)
                                End If
                            Else
                                If cboLoopAPowerStage.SelectedIndex = 0 Then
                                    Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_TRAVELER, 1)
                                ElseIf cboLoopAPowerStage.SelectedIndex = 1 Then
                                    Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_TRAVELER, 2)
                                Else
                                    Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_TRAVELER, 4)
                                End If
                            End If
                            commandList.Add(Sequoia.LP0_TRAVELER)
                            ' Action_26_12 runs each time this combo is visited and receives the
                            ' same list, after LP0_TRAVELER is queued.
                            Action_26_12(commandList)
                        ' Loop B uses the identical traveler table, writing LP1_TRAVELER and then
                        ' calling Action_26_1_12.
                        Case cboLoopBPowerStage.Name
                            If cboLoopBCurrentSenseType.SelectedIndex = 0 Then '1=Inductor 0=DCR
                                If cboLoopBPowerStage.SelectedIndex = 0 Then
                                    Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_TRAVELER, 0)
                                Else
                                    Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_TRAVELER, 3)
                                End If
                            Else
                                If cboLoopBPowerStage.SelectedIndex = 0 Then
                                    Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_TRAVELER, 1)
                                ElseIf cboLoopBPowerStage.SelectedIndex = 1 Then
                                    Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_TRAVELER, 2)
                                Else
                                    Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_TRAVELER, 4)
                                End If
                            End If
                            commandList.Add(Sequoia.LP1_TRAVELER)
                            Action_26_1_12(commandList)
                        ' The remaining combos need a ControlDictionary entry; a missing name
                        ' throws and is swallowed by the Catch. The register is queued before its
                        ' value is staged.
                        Case Else
                            regItem = ControlDictionary(controlItem.Name)
                            commandList.Add(regItem)

                            comboControl = controlItem
                            ' The raw SelectedIndex is stored, so an unselected combo writes -1.
                            Call UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, regItem, comboControl.SelectedIndex)
                    End Select
                ' Text boxes and buttons carry no register values and are ignored.
                Case GetType(TextBox)
                Case GetType(Button)

            End Select

        Catch ex As Exception
        End Try
    End Sub
#End Region

#End Region

End Class
