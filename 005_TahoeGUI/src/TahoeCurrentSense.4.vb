' Copies the selected device's current-sense settings between the form and its register values, in
' both directions. RefreshForm walks a control tree recursively and loads each control from its
' register, usually found in ControlDictionary by control name, after scaling. The parameterless
' UpdateRegisters stores the loop values that have no register on the Board device. It then walks
' the tab pages with its overload, which stages new register values and collects them in one list,
' and finally writes that list and reads it back. Several controls are handed to the numbered
' Action routines instead of being mapped here. For the Isen gain TC and Loop B Ph2 offset boxes,
' the write side divides by the Increment that the refresh side set, so a refresh must come before
' a write for the scaling to match.
Imports System.Math
Imports System.Convert
Partial Public Class TahoeCurrentSense
    Inherits System.Windows.Forms.Form

#Region " Read Registers and Update Form "
    ''' <summary>
    ''' Refreshes one control. For a TabControl, GroupBox or Panel, it also refreshes every control
    ''' below by calling itself on each child. The type tests compare exact types, so a control
    ''' whose class derives from one of these types matches no branch and is left unchanged. Each
    ''' call has its own Try, so an exception in one child is reported and its siblings are still
    ''' refreshed.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)

        'Phases FSM
        Dim bondOption As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BOND_OPTION_TRIM)
        Dim loopMode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LOOP_MODE)

        'Current Sense
        Dim currentSenseMode1 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_DCR_MODE)
        Dim currentSenseMode2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_DCR_MODE)

        'Power Stage
        Dim powerStageSettingLoopA As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_TRAVELER)
        Dim powerStageSettingLoopB As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_TRAVELER)

        Dim AutoCalEn As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.AUTO_CAL_EN)


        Try

            'found Tab Control
            If controlItem.GetType Is GetType(TabControl) Then
                Dim TabControlItem As TabControl = CType(controlItem, TabControl)
                ' The controls of a TabControl live on its pages, so the walk goes through
                ' TabPages and not through the TabControl's own Controls.
                For Each tPage As TabPage In TabControlItem.TabPages
                    For Each item As Control In tPage.Controls
                        RefreshForm(item)
                    Next
                Next

                'Found Group Box
            ElseIf controlItem.GetType Is GetType(GroupBox) Then
                Dim GroupBoxItem As GroupBox = CType(controlItem, GroupBox)
                For Each item As Control In GroupBoxItem.Controls
                    RefreshForm(item)
                Next

            ElseIf controlItem.GetType Is GetType(Panel) Then
                Dim item As Panel = CType(controlItem, Panel)
                For Each i As Control In item.Controls
                    RefreshForm(i)
                Next
                'Found Radio Button
            ElseIf controlItem.GetType Is GetType(RadioButton) Then
                ' The register is looked up by the control's Name, so each radio button name needs
                ' an entry in ControlDictionary; if the lookup throws, the outer handler reports
                ' it.
                Dim controlReg As RegisterClass = ControlDictionary(controlItem.Name)
                CType(controlItem, RadioButton).Checked _
                    = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlReg))
                'Found Check Boxes
            ElseIf controlItem.GetType Is GetType(CheckBox) Then

                Select Case controlItem.Name
                    ' The UseRc boxes are not loaded from a register; refreshing them is left to
                    ' the numbered Action routines, and UpdateRegisters saves their Checked state
                    ' as a Board property instead.
                    Case chkLoopAUseRc.Name
                        Action_26_7()
                        Action_26_11()
                    Case chkLoopBUseRc.Name
                        Action_26_1_7()
                        Action_26_1_11()
                    Case Else
                        Dim controlReg As RegisterClass = ControlDictionary(controlItem.Name)
                        CType(controlItem, CheckBox).Checked _
                            = Int2Bln(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlReg))
                End Select

                'Found nudControl Box
            ElseIf controlItem.GetType Is GetType(NumericUpDown) Then

                Dim controlNud As NumericUpDown = CType(controlItem, NumericUpDown)

                Select Case controlItem.Name
                    ' Rb and Mismatch boxes are left as they are, because UpdateRegisters copies
                    ' their values to Board properties rather than to registers.
                    Case nudLoopARb.Name, nudLoopBRb.Name, nudLoopAMismatch.Name, nudLoopBMismatch.Name

                    'TC Registers
                    Case nudLoopAIsenGainTC.Name, nudLoopBIsenGainTC.Name
                        Dim controlReg As RegisterClass = ControlDictionary(controlItem.Name)
                        ' Limits, step and value are all multiplied by 10000, so the box counts in
                        ' steps of Delta * 10000. For example, a Delta of 0.0001 gives an
                        ' Increment of 1, and a decoded count of -3 shows as -3. UpdateRegisters
                        ' recovers the count by dividing Value by this Increment.
                        controlNud.Minimum = CDec(controlReg.Min * 10000)
                        controlNud.Maximum = CDec(controlReg.Max * 10000)
                        controlNud.Increment = CDec(controlReg.Delta * 10000)
                        SetValue(controlNud, CSng(UInt2Int( _
                            GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlReg), _
                            controlReg.Length) * controlReg.Delta * 10000))

                    Case nudLoopBPh2IOffset.Name
                        ' Unlike the general case below, this box always decodes through UInt2Int
                        ' and adds no Offset, which matches the write side's Round(Value /
                        ' Increment). For example, with Delta 0.5 a count of -3 shows as -1.5 and
                        ' is written back as -3.
                        Dim controlReg As RegisterClass = Tahoe.CH7_IOFFSET
                        If bondOption = 1 And loopMode = 3 Then controlReg = Tahoe.CH4_IOFFSET
                        controlNud.Minimum = CDec(controlReg.Min)
                        controlNud.Maximum = CDec(controlReg.Max)
                        controlNud.Increment = CDec(controlReg.Delta)
                        ' The limits and the value shown come from CH4_IOFFSET when bondOption
                        ' is 1 and loopMode is 3; otherwise from CH7_IOFFSET.
                        If bondOption = 1 And loopMode = 3 Then
                            controlReg = Tahoe.CH4_IOFFSET
                            SetValue(controlNud, CSng(UInt2Int( _
                                 GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlReg), _
                                  controlReg.Length) * controlReg.Delta))
                        Else
                            controlReg = Tahoe.CH7_IOFFSET
                            SetValue(controlNud, CSng(UInt2Int( _
                                GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlReg), _
                                    controlReg.Length) * controlReg.Delta))
                        End If

                    Case nudLoopAIsenGain.Name
                        Dim controlReg As RegisterClass = Tahoe.CH1_APC
                        ' Refreshing the Loop A Isen gain is handed to the Action routines. The
                        ' zero test runs after Action_26_2 and Action_26_11, so it checks whatever
                        ' value the box holds once they return, and Action_26_5 runs last.
                        Action_26_2()
                        Action_26_11()
                        ' A zero gain gets an error prompt, and an empty message replaces the
                        ' prompt otherwise.
                        If nudLoopAIsenGain.Value = 0 Then
                            SetError(nudLoopAIsenGain, "Set Isen Gain > 0")
                        Else
                            SetError(nudLoopAIsenGain, "")
                        End If
                        Action_26_5()

                    Case nudLoopBIsenGain.Name
                        Dim controlReg As RegisterClass = Tahoe.CH1_APC
                        ' Same order as the Loop A gain, using the Loop B Action routines.
                        Action_26_1_2()
                        Action_26_1_11()
                        If nudLoopBIsenGain.Value = 0 Then
                            SetError(nudLoopBIsenGain, "Set Isen Gain > 0")
                        Else
                            SetError(nudLoopBIsenGain, "")
                        End If
                        Action_26_1_5()

                    Case nudLoopBPh2IOffset.Name
                        If nudLoopBPh2IOffset.Visible Then
                            Dim controlReg As RegisterClass
                            If bondOption = 1 And loopMode = 3 Then
                                controlReg = Tahoe.CH4_IOFFSET
                            Else
                                controlReg = Tahoe.CH7_IOFFSET
                            End If
                            controlNud = nudLoopBPh2IOffset
                            controlNud.Minimum = CDec(controlReg.Min)
                            controlNud.Maximum = CDec(controlReg.Max)
                            controlNud.Increment = CDec(controlReg.Delta)
                            If controlReg.Signed Then
                                SetValue(controlNud, CSng(UInt2Int( _
                                    GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlReg), _
                                        controlReg.Length) * controlReg.Delta + controlReg.Offset))
                            Else
                                SetValue(controlNud, CSng( _
                                    GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlReg) _
                                    * controlReg.Delta + controlReg.Offset))
                            End If
                        End If

                    ' Rc boxes are also skipped here; their values are kept as Board properties by
                    ' UpdateRegisters.
                    Case nudLoopARc.Name, nudLoopBRc.Name

                    Case Else
                        ' Hidden boxes keep their current limits and value; UpdateRegisters
                        ' likewise skips hidden boxes, so their registers are neither shown nor
                        ' written.
                        If controlNud.Visible Then
                            Dim controlReg As RegisterClass = ControlDictionary(controlItem.Name)
                            controlNud = CType(controlItem, NumericUpDown)
                            controlNud.Minimum = CDec(controlReg.Min)
                            controlNud.Maximum = CDec(controlReg.Max)
                            controlNud.Increment = CDec(controlReg.Delta)
                            ' Both forms show count * Delta + Offset, and only signed registers
                            ' are decoded through UInt2Int first. For example, an unsigned raw
                            ' value of 20 with Delta 0.5 and Offset 1 shows 11, and
                            ' UpdateRegisters maps 11 back to (11 - 1) / 0.5 = 20.
                            If controlReg.Signed Then
                                SetValue(controlNud, CSng(UInt2Int( _
                                    GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlReg), _
                                        controlReg.Length) * controlReg.Delta + controlReg.Offset))
                            Else
                                SetValue(controlNud, CSng( _
                                    GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlReg) _
                                    * controlReg.Delta + controlReg.Offset))
                            End If
                        End If

                End Select

            ElseIf controlItem.GetType Is GetType(ComboBox) Then
                Dim comboBoxItem As ComboBox
                Select Case controlItem.Name
                    ' The sense-type and Cb combos are not loaded from a register here; the power
                    ' stage combos are handed to Action routines for their loop.
                    Case cboLoopACurrentSenseType.Name, cboLoopBCurrentSenseType.Name, cboLoopACb.Name, cboLoopBCb.Name
                    Case cboLoopAPowerStage.Name
                        Action_26_15()
                        Action_26_5()
                    Case cboLoopBPowerStage.Name
                        Action_26_1_17()
                        Action_26_1_5()
                    Case Else
                        Dim controlReg As RegisterClass = ControlDictionary(controlItem.Name)
                        ' Setting SelectedIndex outside -1 to Items.Count - 1 throws
                        ' ArgumentOutOfRangeException, so a register value with no matching item
                        ' clears the selection and flags the box instead of raising a message box.
                        ' A failed lookup on the line above is outside this Try and reaches the
                        ' outer handler.
                        Try
                            comboBoxItem = CType(controlItem, ComboBox)
                            comboBoxItem.SelectedIndex = _
                                GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlReg)
                        Catch ex As Exception
                            comboBoxItem.SelectedIndex = -1
                            SetError(comboBoxItem, "Select a valid item")
                        End Try
                End Select
            End If


        Catch ex As Exception
            ' Any other failure in this call is shown in a message box and not propagated, so the
            ' caller's loop continues with the next sibling.
            MsgBox(ex.ToString)
        End Try


    End Sub
#End Region

#Region " Write Information From Form to Registers "
    ''' <summary>
    ''' Saves the form to the selected device in three stages. First it copies the Rb, Rc, Cb,
    ''' Mismatch and UseRc values to Board properties. Next it walks every top-level tab page to
    ''' stage register values and gather them in commandList. Last it writes that list and reads the
    ''' same list back. Status 0 clears the error on the Write button, -1 points to the USB cable,
    ''' and any other value reports an I2C interruption.
    ''' </summary>
    Private Sub UpdateRegisters()

        Dim status As Integer
        ' Only registers added to this list during the walk are written and read back; staged
        ' values of other registers stay unsent.
        Dim commandList As New List(Of RegisterClass)

        'Property values to board

        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAUseRc = chkLoopAUseRc.Checked
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopARb = nudLoopARb.Value
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopARc = nudLoopARc.Value
        ' Cb is stored as the combo's SelectedIndex, so -1 is stored when nothing is selected.
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopACb = cboLoopACb.SelectedIndex
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMismatch = nudLoopAMismatch.Value
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBUseRc = chkLoopBUseRc.Checked
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBRb = nudLoopBRb.Value
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBRc = nudLoopBRc.Value
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBCb = cboLoopBCb.SelectedIndex
        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMismatch = nudLoopBMismatch.Value

        ' tbcTopLevel itself is not passed; its pages are walked here, and any nested containers
        ' are reached through the overload's recursion.
        For Each tPage As TabPage In tbcTopLevel.TabPages
            For Each item As Control In tPage.Controls
                UpdateRegisters(item, commandList)
            Next
        Next

        'Write Register List
        status = WriteRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)

        'Read Register List
        If status = 0 Then
            ' The same registers that were just written are read back only after a write with
            ' status 0; after a failed write, status keeps the write's code.
            status = ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, commandList)
        End If

        Select Case status
            Case 0
                errWriteButton.SetError(btnWrite, "")
            Case -1
                errWriteButton.SetError(btnWrite, "Check USB cable connections.")
            Case Else
                errWriteButton.SetError(btnWrite, "There was an interruption on the I2C bus during communication. " _
                    & "Please make sure that the I2C communication has no interruption, then click the Refresh button to " _
                    & "update the GUI.")
        End Select


    End Sub

    ''' <summary>
    ''' Stages one control's value into the selected device's register values and appends each
    ''' affected register to commandList, recursing through TabControl, GroupBox and Panel as
    ''' RefreshForm does. Select Case on GetType matches exact types, so derived control types are
    ''' skipped, and so are TextBox and Button. There is no handler here, so an exception in any
    ''' branch ends the whole walk before the caller reaches WriteRegisterList.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))

        'Registers
        Dim controlReg As RegisterClass

        'comboBoxItems
        Dim comboBoxItem As ComboBox

        'nudControl 
        Dim nudItem As NumericUpDown
        Dim nudValue As Int32

        'Check Boxes
        Dim radionBtnItem As RadioButton

        'checkBox
        Dim checkBoxItem As CheckBox

        'Phases FSM
        Dim bondOption As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.BOND_OPTION_TRIM)
        ' Read on every call; they choose CH4_IOFFSET or CH7_IOFFSET for the Loop B Ph2 offset
        ' box, by the same rule RefreshForm uses.
        Dim loopMode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LOOP_MODE)

        Select Case controlItem.GetType
            Case GetType(TabControl)
                Dim TabControlItem As TabControl = CType(controlItem, TabControl)
                For Each tPage As TabPage In TabControlItem.TabPages
                    For Each item As Control In tPage.Controls
                        UpdateRegisters(item, commandList)
                    Next
                Next

            Case GetType(GroupBox)
                Dim GroupBoxItem As GroupBox = CType(controlItem, GroupBox)
                For Each item As Control In GroupBoxItem.Controls
                    UpdateRegisters(item, commandList)
                Next

            Case GetType(Panel)
                Dim PanelItem As Panel = CType(controlItem, Panel)
                For Each item As Control In PanelItem.Controls
                    UpdateRegisters(item, commandList)
                Next

            Case GetType(RadioButton)
                controlReg = ControlDictionary(controlItem.Name)
                commandList.Add(controlReg)
                radionBtnItem = CType(controlItem, RadioButton)
                UpdateRegisterValue( _
                    SelectedGroupIndex, SelectedDeviceIndex, controlReg, Bln2Int(radionBtnItem.Checked))

            Case GetType(CheckBox)
                Select Case controlItem.Name
                    ' UseRc boxes have no register and are saved as Board properties by the
                    ' caller.
                    Case chkLoopAUseRc.Name, chkLoopBUseRc.Name

                    Case Else
                        controlReg = ControlDictionary(controlItem.Name)
                        commandList.Add(controlReg)
                        checkBoxItem = CType(controlItem, CheckBox)
                        UpdateRegisterValue( _
                            SelectedGroupIndex, SelectedDeviceIndex, controlReg, Bln2Int(checkBoxItem.Checked))
                End Select

            Case GetType(NumericUpDown)
                nudItem = CType(controlItem, NumericUpDown)
                Select Case controlItem.Name
                    ' These values go to Board properties in the caller, so no register is staged
                    ' for them.
                    Case nudLoopAMismatch.Name, nudLoopBMismatch.Name, nudLoopARc.Name, nudLoopBRc.Name, _
                        nudLoopARb.Name, nudLoopBRb.Name

                    'TC REGISTERS
                    Case nudLoopAIsenGainTC.Name, nudLoopBIsenGainTC.Name
                        controlReg = ControlDictionary(controlItem.Name)
                        commandList.Add(controlReg)
                        nudItem = CType(controlItem, NumericUpDown)
                        ' Dividing by the Increment that RefreshForm set (Delta * 10000) gives
                        ' back the count. Math.Round on a Decimal rounds halves to even, so a
                        ' quotient of 2.5 gives 2.
                        nudValue = ToInt32(Round(nudItem.Value / nudItem.Increment))
                        UpdateRegisterValue( _
                              SelectedGroupIndex, SelectedDeviceIndex, controlReg, Int2UInt(nudValue, controlReg.Length))
                    Case nudLoopBPh2IOffset.Name
                        nudItem = nudLoopBPh2IOffset

                        If bondOption = 1 And loopMode = 3 Then
                            controlReg = Tahoe.CH4_IOFFSET
                        Else
                            controlReg = Tahoe.CH7_IOFFSET
                        End If

                        ' The count uses the Increment set during refresh, which is the chosen
                        ' register's Delta, and no Offset is applied, matching RefreshForm. For
                        ' example, with Delta 0.5 a shown -1.5 gives -3, which is passed through
                        ' Int2UInt with the register's Length.
                        nudValue = ToInt32(Round(nudItem.Value / nudItem.Increment))
                        UpdateRegisterValue( _
                              SelectedGroupIndex, SelectedDeviceIndex, controlReg, Int2UInt(nudValue, controlReg.Length))
                        commandList.Add(controlReg)
                    Case nudLoopAIsenGain.Name
                        ' The Isen gain boxes are staged by Action routines that receive
                        ' commandList, so those routines decide which registers are added for the
                        ' gain.
                        Action_26_1(commandList)

                    Case nudLoopBIsenGain.Name
                        Action_26_1_1(commandList)

                    Case nudLoopAIsenGain.Name
                        controlReg = ControlDictionary(controlItem.Name)
                        Dim reg As Integer
                        reg = CalculateAPCRegisterValue(nudLoopAIsenGain.Value)
                        UpdateRegisterValue( _
                              SelectedGroupIndex, SelectedDeviceIndex, controlReg, Int2UInt(reg, controlReg.Length))
                        commandList.Add(controlReg)
                    Case nudLoopBIsenGain.Name
                        controlReg = ControlDictionary(controlItem.Name)
                        Dim reg As Integer
                        reg = CalculateAPCRegisterValue(nudLoopBIsenGain.Value)
                        UpdateRegisterValue( _
                              SelectedGroupIndex, SelectedDeviceIndex, controlReg, Int2UInt(reg, controlReg.Length))
                        commandList.Add(controlReg)

                    Case Else
                        'Values From Board to Form -  ALL OTHER NBRs
                        If nudItem.Visible Then
                            controlReg = ControlDictionary(controlItem.Name)
                            nudItem = CType(controlItem, NumericUpDown)
                            ' This inverts RefreshForm's count * Delta + Offset. CInt also rounds
                            ' halves to even, so with Offset 0 and Delta 1 a value of 2.5 gives 2.
                            nudValue = CInt((ToSingle(nudItem.Value) - controlReg.Offset) / controlReg.Delta)

                            ' Only signed registers go through Int2UInt; an unsigned register
                            ' receives the count unchanged, including a negative one.
                            If controlReg.Signed Then

                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                    controlReg, Int2UInt(nudValue, controlReg.Length))
                            Else

                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, _
                                    controlReg, nudValue)
                            End If

                            commandList.Add(controlReg)
                        End If

                End Select

            'comboBox Items 
            Case GetType(ComboBox)
                Select Case controlItem.Name

                    ' Cb combos are saved as Board properties by the caller, not as registers.
                    Case cboLoopACb.Name, cboLoopBCb.Name
                        Exit Sub

                    Case cboLoopACurrentSenseType.Name

                        ' The Loop A sense type sets the DCR mode of both loops and AUTO_CAL_EN
                        ' together: index 0 sets all three to 1, and index 1 sets all three to 0.
                        ' Any other index, including -1 for no selection, changes none of them,
                        ' but all three are still added below, so their current values are written
                        ' again.
                        Select Case cboLoopACurrentSenseType.SelectedIndex
                            Case 0
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_DCR_MODE, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_DCR_MODE, 1)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.AUTO_CAL_EN, 1)

                            Case 1
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_DCR_MODE, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_DCR_MODE, 0)
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.AUTO_CAL_EN, 0)
                        End Select


                        commandList.Add(Tahoe.LP0_DCR_MODE)
                        commandList.Add(Tahoe.LP1_DCR_MODE)
                        commandList.Add(Tahoe.AUTO_CAL_EN)

                        Exit Sub

                    ' The Loop B sense type writes nothing of its own; both DCR modes follow the
                    ' Loop A combo, and the Loop B index is read only by the Loop B power stage
                    ' mapping.
                    Case cboLoopBCurrentSenseType.Name
                        Exit Sub

                    Case cboLoopAPowerStage.Name
                        Action_26_12(commandList)
                        'decides what power stage to use.
                        'translates selection into LP0_TRAVELER  Traveler Preset bits
                        If cboLoopACurrentSenseType.SelectedIndex = 0 Then 'if DCR
                            ' The two indexes pick LP0_TRAVELER. Sense 0 with stage 0 gives 0, and
                            ' sense 0 with any other stage gives 3. Another sense with stage 0
                            ' gives 1, and with any other stage gives 2. For example, sense 1 and
                            ' stage 1 give 2. A stage index of -1 counts as not 0 and gives 3 or
                            ' 2.
                            If cboLoopAPowerStage.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_TRAVELER, 0)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_TRAVELER, 3)
                            End If
                        Else

                            If cboLoopAPowerStage.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_TRAVELER, 1)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP0_TRAVELER, 2)
                            End If
                        End If

                        commandList.Add(Tahoe.LP0_TRAVELER)

                        Exit Sub

                    Case cboLoopBPowerStage.Name
                        ' Same mapping as Loop A, written to LP1_TRAVELER and driven by the Loop B
                        ' sense-type and power stage combos, after Action_26_1_12 has run.
                        Action_26_1_12(commandList)
                        'decides what power stage to use.
                        'translates selection into LP1_TRAVELER  Traveler Preset bits
                        If cboLoopBCurrentSenseType.SelectedIndex = 0 Then 'if DCR
                            If cboLoopBPowerStage.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_TRAVELER, 0)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_TRAVELER, 3)
                            End If
                        Else

                            If cboLoopBPowerStage.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_TRAVELER, 1)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Tahoe.LP1_TRAVELER, 2)
                            End If
                        End If

                        commandList.Add(Tahoe.LP1_TRAVELER)

                        Exit Sub

                    Case Else
                        ' Other combos write their SelectedIndex as the register value, the
                        ' inverse of RefreshForm, so item order must follow the register's
                        ' encoding; -1 is written when nothing is selected.
                        controlReg = ControlDictionary(controlItem.Name)
                        commandList.Add(controlReg)
                        comboBoxItem = CType(controlItem, ComboBox)
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, controlReg, comboBoxItem.SelectedIndex)
                End Select

            Case GetType(TextBox)
                ' Text boxes and buttons hold no register value and are ignored, as are other
                ' control types that no case lists.
                Exit Select
            Case GetType(Button)
                Exit Select
        End Select

    End Sub

#End Region

End Class
