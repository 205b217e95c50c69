' Fills the current-sense form from the register values and board model of the device picked in
' GlobalVariables, for two loops. RefreshForm() copies the selected group and device indices into
' the form's fields, sets the title, shows or hides the Loop B tab and the per-phase rows, and
' loads model values such as Rb, Rc and Cb. It then walks every control on every tab page through
' the RefreshForm(Control) overload. That overload recurses through containers and turns raw
' register values into control values using each register's Delta, Offset, Min and Max. The
' indices must be stored before the walk, because the overload reads them from the form fields.
Partial Public Class SequoiaCurrentSense
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the whole form for the current device, then runs the Action_26_* follow-ups after
    ''' all controls hold fresh values. Any exception ends the refresh quietly, with no message.
    ''' </summary>
    Private Sub RefreshForm()
        Dim nudLoopAIOffsetArray(7) As Label
        Dim lblLoopACalIoffsetUnitArray(3) As Label
        Dim nudLoopBIoffsetArray(7) As Label
        Dim lblLoopBCalIoffsetUnitArray(3) As Label

        Try
            'Make sure were using the right board
            SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
            SelectedGroupIndex = GlobalVariables.SelectedGroupIndex
            ' -1 means no device is selected, so the method returns before any register is read or
            ' any control is changed.
            If SelectedDeviceIndex = -1 Then
                Exit Sub
            End If
            ' These counts decide how many phase rows each loop shows, for example loopMaxA = 6
            ' shows rows 0 to 5 and hides rows 6 and 7.
            Dim loopMaxA As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX)
            Dim loopMaxB As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)

            ' In 8-bit mode the stored address is doubled before formatting, so 0x40 shows as
            ' 0x80; PadLeft turns a one-digit result such as 5 into 05.
            If GlobalVariables.Use8BitAddress Then
                Me.Text = "Current Sense - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0")
            Else
                Me.Text = "Current Sense - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0")
            End If
            ' The Loop B tab and calibration group appear only when Loop B reports a nonzero phase
            ' count.
            If Not (GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX) = 0) Then
                ' The tab-count checks stop the Loop B tab from being inserted twice or removed
                ' when it is already gone. Inserting at index 1 places it second.
                If tbcTopLevel.TabPages.Count = 2 Then
                    tbcTopLevel.TabPages.Insert(1, tabLoopB)
                End If
                grpLoopBCal.Enabled = True
            Else
                If tbcTopLevel.TabPages.Count = 3 Then
                    tbcTopLevel.TabPages.Remove(tabLoopB)
                End If
                grpLoopBCal.Enabled = False
            End If
            ' Loop A has eight rows of controls, so the first loop shows rows 1 to loopMaxA and
            ' the second hides the rest. If loopMaxA is 0, the first loop does nothing and every
            ' row is hidden.
            For i = 1 To loopMaxA
                Me.nudLoopAIoffset(i - 1).Visible = True
                Me.nudLoopAGain(i - 1).Visible = True
                Me.txtLoopACalIoffset(i - 1).Visible = True
                Me.txtLoopACalGain(i - 1).Visible = True
                Me.lblLoopACalIoffsetUnit(i - 1).Visible = True
                Me.lblLoopAIOffsetUnit(i - 1).Visible = True
                Me.chkLoopAPh(i - 1).Visible = True
            Next i
            For i = loopMaxA + 1 To 8
                Me.nudLoopAIoffset(i - 1).Visible = False
                Me.nudLoopAGain(i - 1).Visible = False
                Me.txtLoopACalIoffset(i - 1).Visible = False
                Me.txtLoopACalGain(i - 1).Visible = False
                Me.lblLoopACalIoffsetUnit(i - 1).Visible = False
                Me.lblLoopAIOffsetUnit(i - 1).Visible = False
                Me.chkLoopAPh(i - 1).Visible = False
            Next i

            ' Loop B has only four rows. For example, loopMaxB = 2 shows rows 0 and 1 and hides
            ' rows 2 and 3.
            For i = 1 To loopMaxB
                Me.nudLoopBIoffset(i - 1).Visible = True
                Me.nudLoopBGain(i - 1).Visible = True
                Me.txtLoopBCalIoffset(i - 1).Visible = True
                Me.txtLoopBCalGain(i - 1).Visible = True
                Me.lblLoopBCalIoffsetUnit(i - 1).Visible = True
                Me.lblLoopBIoffsetUnit(i - 1).Visible = True
                Me.chkLoopBPh(i - 1).Visible = True
            Next i
            For i = loopMaxB + 1 To 4
                Me.nudLoopBIoffset(i - 1).Visible = False
                Me.nudLoopBGain(i - 1).Visible = False
                Me.txtLoopBCalIoffset(i - 1).Visible = False
                Me.txtLoopBCalGain(i - 1).Visible = False
                Me.lblLoopBCalIoffsetUnit(i - 1).Visible = False
                Me.lblLoopBIoffsetUnit(i - 1).Visible = False
                Me.chkLoopBPh(i - 1).Visible = False
            Next i

            ' Rb, Rc, Cb and mismatch come from the board model, not from registers. The control
            ' overload leaves those controls untouched so these values stay in place.
            Me.chkLoopAUseRc.Checked = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAUseRc
            SetValue(Me.nudLoopARb, Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopARb)
            SetValue(Me.nudLoopARc, Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopARc)
            Me.cboLoopACb.SelectedIndex = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopACb
            SetValue(Me.nudLoopAMismatch, Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopAMismatch)

            Me.chkLoopBUseRc.Checked = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBUseRc
            SetValue(Me.nudLoopBRb, Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBRb)
            SetValue(Me.nudLoopBRc, Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBRc)
            Me.cboLoopBCb.SelectedIndex = Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBCb
            SetValue(Me.nudLoopBMismatch, Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopBMismatch)

            ' Only Loop A's Rc is written back to the model here. It is set to 0 whenever the Use
            ' Rc box is cleared.
            If chkLoopAUseRc.Checked Then
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopARc = CSng(Me.nudLoopARc.Value)
            Else
                Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).LoopARc = 0
            End If

            Dim currentSenseA As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_DCR_MODE)            '1 = DCR
            Dim currentSenseB As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_DCR_MODE)
            Dim travelerA As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_TRAVELER)
            Dim travelerB As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_TRAVELER)

            'Set Power Stage and Current Sense type
            If currentSenseA = 1 Then                                'Current Sense = DCR
                ' The power-stage list is cleared and rebuilt on every refresh, so any earlier
                ' selection in it is lost. In DCR mode it holds two not-applicable entries;
                ' otherwise it holds three power-stage entries.
                Me.cboLoopAPowerStage.Items.Clear()
                Me.cboLoopAPowerStage.Items.Add("N/A (DCR)")
                Me.cboLoopAPowerStage.Items.Add("N/A (Sense Resistor)")
                ' A DCR-mode value of 1 selects type index 0. Any other value, including 0,
                ' selects index 1.
                Me.cboLoopACurrentSenseType.SelectedIndex = 0
            Else
                Me.cboLoopAPowerStage.Items.Clear()         'Current Sense = Sense Resistor
                Me.cboLoopAPowerStage.Items.Add("Traveler/Voyager")
                Me.cboLoopAPowerStage.Items.Add("Big Rock")
                Me.cboLoopAPowerStage.Items.Add("Sapphire/Denali")
                Me.cboLoopACurrentSenseType.SelectedIndex = 1
            End If

            ' Loop B follows the same rule: a DCR-mode value of 1 gives the two-entry list and
            ' type index 0, and anything else gives the three-entry list and index 1.
            If currentSenseB = 1 Then
                Me.cboLoopBPowerStage.Items.Clear()
                Me.cboLoopBPowerStage.Items.Add("N/A (DCR)")
                Me.cboLoopBPowerStage.Items.Add("N/A (Sense Resistor)")
                Me.cboLoopBCurrentSenseType.SelectedIndex = 0
            Else
                Me.cboLoopBPowerStage.Items.Clear()
                Me.cboLoopBPowerStage.Items.Add("Traveler/Voyager")
                Me.cboLoopBPowerStage.Items.Add("Big Rock")
                Me.cboLoopBPowerStage.Items.Add("Sapphire/Denali")
                Me.cboLoopBCurrentSenseType.SelectedIndex = 1

            End If

            cboLoopACurrentSenseType.Enabled = True

            cboLoopBCurrentSenseType.Enabled = True


            ' Only tab pages currently in the tab control are walked, so a removed Loop B tab is
            ' not refreshed. The extra parentheses pass a copy, because the For Each variable
            ' cannot be passed ByRef.
            For Each tpItem As TabPage In tbcTopLevel.TabPages                  'Updates the value of all register controls
                For Each controlItem As Control In tpItem.Controls
                    RefreshForm((controlItem))
                Next
            Next

            ' These actions run after the register walk, so they see controls that already hold
            ' the refreshed values.
            Action_26_5()
            Action_26_6()
            Action_26_1_5()
            Action_26_1_6()

            ' The write button's caption is reset on each successful refresh.
            btnWrite.Text = "Write to device"

            Exit Sub

        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Refreshes one control and, for TabControl, GroupBox and Panel, everything inside it. Select
    ''' Case on GetType matches exact types only, so a control of a derived type falls through with
    ''' nothing done.
    ''' </summary>
    Private Sub RefreshForm(ByRef controlItem As Control)
        Dim r As RegisterClass
        Dim nud As NumericUpDown
        Dim cbo As ComboBox

        ' Short copies of the form's index fields, which RefreshForm() must have set first.
        Dim GI = SelectedGroupIndex
        Dim DI = SelectedDeviceIndex

        ' These seven registers are read on every call, including calls for containers. The reads
        ' sit outside the Try, so a failure here goes to the caller rather than to the message box
        ' below.
        Dim tempBondOptionTrim As Integer = GetRegisterValue(GI, DI, Sequoia.BOND_OPTION_TRIM)
        Dim tempLoopMode As Integer = GetRegisterValue(GI, DI, Sequoia.LOOP_MODE)
        Dim tempDcrModeA As Integer = GetRegisterValue(GI, DI, Sequoia.LP0_DCR_MODE)
        Dim tempDcrModeB As Integer = GetRegisterValue(GI, DI, Sequoia.LP1_DCR_MODE)
        Dim tempTravelerA As Integer = GetRegisterValue(GI, DI, Sequoia.LP0_TRAVELER)
        Dim tempTravelerB As Integer = GetRegisterValue(GI, DI, Sequoia.LP1_TRAVELER)
        Dim tempAutoCalEn As Integer = GetRegisterValue(GI, DI, Sequoia.AUTO_CAL_EN)



        Try
            Select Case controlItem.GetType
                Case GetType(TabControl)
                    Dim ctrlList As TabControl = CType(controlItem, TabControl)
                    For Each tpItem As TabPage In ctrlList.TabPages
                        For Each controlItem2 As Control In tpItem.Controls
                            ' Children are refreshed one at a time in collection order, using the
                            ' same by-value copy as the top-level walk.
                            RefreshForm((controlItem2))
                        Next
                    Next
                Case GetType(GroupBox)
                    Dim ctrlList As GroupBox = CType(controlItem, GroupBox)
                    For Each controlItem2 As Control In ctrlList.Controls
                        RefreshForm((controlItem2))
                    Next
                Case GetType(Panel)
                    Dim ctrlList As Panel = CType(controlItem, Panel)
                    For Each controlItem2 As Control In ctrlList.Controls
                        RefreshForm((controlItem2))
                    Next
                Case GetType(RadioButton)               'All radio buttons
                    ' Radio buttons with a register mapping are checked from that register through
                    ' Int2Bln; unmapped ones are left alone.
                    If ControlDictionary.ContainsKey(controlItem.Name) Then
                        r = ControlDictionary(controlItem.Name)
                        Dim controlItem2 As RadioButton = CType(controlItem, RadioButton)
                        controlItem2.Checked = Int2Bln(GetRegisterValue(GI, DI, r))

                    End If
                Case GetType(CheckBox)
                    Select Case controlItem.Name
                        Case chkLoopAUseRc.Name
                            ' For the Use Rc boxes, the action routines run instead of reading a
                            ' register. Their checked state was already set from the model.
                            Action_26_7()
                            Action_26_11()
                        Case chkLoopBUseRc.Name
                            Action_26_1_7()
                            Action_26_1_11()
                        ' The phase check boxes match an empty case, so their state is never
                        ' overwritten from registers here.
                        Case chkLoopAPh1.Name, chkLoopAPh2.Name, chkLoopAPh3.Name, chkLoopAPh4.Name, chkLoopAPh5.Name, chkLoopAPh6.Name, chkLoopAPh7.Name, chkLoopAPh8.Name, chkLoopBPh1.Name, chkLoopBPh2.Name, chkLoopBPh3.Name, chkLoopBPh4.Name

                        Case Else
                            ' Other mapped check boxes take their state from their register
                            ' through Int2Bln.
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                r = ControlDictionary(controlItem.Name)
                                Dim controlItem2 As CheckBox = CType(controlItem, CheckBox)
                                controlItem2.Checked = Int2Bln(GetRegisterValue(GI, DI, r))
                            End If
                    End Select
                Case GetType(NumericUpDown)
                    nud = CType(controlItem, NumericUpDown)
                    Select Case controlItem.Name
                        ' These gain boxes look up their register without ContainsKey, so a
                        ' missing name throws, is caught below and is shown in a message box. The
                        ' value is raw * Delta / 1000; for example, raw 250 with Delta 4 gives 1.
                        Case nudLoopAGain1.Name, nudLoopAGain2.Name, nudLoopAGain3.Name, _
                                nudLoopAGain4.Name, nudLoopAGain5.Name, nudLoopAGain6.Name, _
                                nudLoopAGain7.Name, nudLoopAGain8.Name, nudLoopBGain3.Name, nudLoopBGain4.Name
                            r = ControlDictionary(controlItem.Name)
                            nud = CType(controlItem, NumericUpDown)
                            SetValue(nud, GetRegisterValue(GI, DI, r) * r.Delta / 1000)
                        Case nudLoopBGain1.Name
                            ' LOOP_MODE chooses which channel's register feeds Loop B gain 1:
                            ' modes 3 and 7 use CH5, and every other mode uses CH8.
                            If tempLoopMode = 7 Or tempLoopMode = 3 Then
                                r = Sequoia.CH5_APC
                            Else : r = Sequoia.CH8_APC
                            End If
                            SetValue(nud, GetRegisterValue(GI, DI, r) * r.Delta / 1000)
                        Case nudLoopBGain2.Name
                            ' Loop B gain 2 uses CH4 only in mode 3. Mode 7 and every other mode
                            ' use CH7, so mode 7 pairs CH5 with CH7.
                            If tempLoopMode = 3 Then
                                r = Sequoia.CH4_APC
                            Else : r = Sequoia.CH7_APC
                            End If
                            SetValue(nud, GetRegisterValue(GI, DI, r) * r.Delta / 1000)
                        Case nudLoopAPositionAdjust.Name, nudLoopBPositionAdjust.Name
                            r = ControlDictionary(controlItem.Name)
                            ' Position adjust maps the raw value linearly: raw 0 gives -160, raw 4
                            ' gives 0 and raw 8 gives 160.
                            SetValue(nud, GetRegisterValue(GI, DI, r) * 40 - 160)
                        ' This empty case keeps the model values loaded in RefreshForm() from
                        ' being replaced by register values.
                        Case nudLoopARb.Name, nudLoopBRb.Name, nudLoopAMismatch.Name, nudLoopBMismatch.Name

                        Case nudLoopAIsenGainTC.Name, nudLoopBIsenGainTC.Name
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                r = ControlDictionary(controlItem.Name)
                                ' The limits and step are scaled by 10000, like the value. With
                                ' Delta 0.0001 the box steps by 1, and a signed raw value of -3
                                ' shows as -3.
                                nud.Minimum = r.Min * 10000
                                nud.Maximum = r.Max * 10000
                                nud.Increment = r.Delta * 10000
                                SetValue(nud, (UInt2Int(GetRegisterValue(GI, DI, r), r.Length) * r.Delta * 10000))
                            End If
                        Case nudLoopAIsenGain.Name
                            r = Sequoia.CH1_APC
                            Action_26_2()
                            Action_26_11()
                            ' A zero Isen gain sets an error on the box, and any other value
                            ' clears it with an empty message. Both loops run their update actions
                            ' before and after this check.
                            If nudLoopAIsenGain.Value = 0 Then
                                SetError(nudLoopAIsenGain, "Set Isen Gain > 0")
                            Else
                                SetError(nudLoopAIsenGain, "")
                            End If
                            Action_26_5()
                        Case nudLoopBIsenGain.Name
                            r = Sequoia.CH1_APC
                            Action_26_1_2()
                            Action_26_1_11()
                            If nudLoopBIsenGain.Value = 0 Then
                                SetError(nudLoopBIsenGain, "Set Isen Gain > 0")
                            Else
                                SetError(nudLoopBIsenGain, "")
                            End If
                            Action_26_1_5()
                        ' The Rc boxes are also skipped, since their values come from the model.
                        Case nudLoopARc.Name, nudLoopBRc.Name

                        Case nudLoopBIoffset1.Name
                            ' The offset boxes pick channels by the same LOOP_MODE rule as the
                            ' gain boxes. Range and step come from the chosen register before the
                            ' value is set.
                            If tempLoopMode = 7 Or tempLoopMode = 3 Then
                                r = Sequoia.CH5_IOFFSET
                            Else
                                r = Sequoia.CH8_IOFFSET
                            End If
                            nud.Minimum = r.Min
                            nud.Maximum = r.Max
                            nud.Increment = r.Delta
                            SetValue(nud, UInt2Int(GetRegisterValue(GI, DI, r), r.Length) * r.Delta)
                        Case nudLoopBIoffset2.Name
                            If tempLoopMode = 3 Then
                                r = Sequoia.CH4_IOFFSET
                            Else
                                r = Sequoia.CH7_IOFFSET
                            End If
                            nud.Minimum = r.Min
                            nud.Maximum = r.Max
                            nud.Increment = r.Delta
                            SetValue(nud, UInt2Int(GetRegisterValue(GI, DI, r), r.Length) * r.Delta)
                        Case nudLoopAVoutGainAdjust.Name, nudLoopBVoutGainAdjust.Name
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                r = ControlDictionary(controlItem.Name)
                                nud = CType(controlItem, NumericUpDown)
                                ' The Vout gain and offset adjust boxes use fixed bounds instead
                                ' of the register's Min and Max. The step still comes from Delta.
                                nud.Minimum = 0.1953125 * -1
                                nud.Maximum = 0.1937893
                                nud.Increment = r.Delta
                                SetValue(nud, (UInt2Int(GetRegisterValue(GI, DI, r), r.Length) * r.Delta))
                            End If
                        Case nudLoopAVoutIoffsetAdjust.Name, nudLoopBVoutIoffsetAdjust.Name
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                r = ControlDictionary(controlItem.Name)
                                nud = CType(controlItem, NumericUpDown)
                                nud.Minimum = 0.78125 * -1
                                nud.Maximum = 0.7751465
                                nud.Increment = r.Delta
                                ' Signed registers pass through UInt2Int with the field length
                                ' before scaling. Unsigned ones are multiplied by Delta directly,
                                ' and no Offset is added in this case.
                                If r.Signed = True Then
                                    SetValue(nud, (UInt2Int(GetRegisterValue(GI, DI, r), r.Length) * r.Delta))
                                Else
                                    SetValue(nud, (GetRegisterValue(GI, DI, r) * r.Delta))
                                End If

                            End If
                        ' The general rule for mapped boxes is value = raw * Delta + Offset,
                        ' within the register's Min and Max. For example, raw 10 with Delta 0.5
                        ' and Offset 1 shows 6.
                        Case Else
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                r = ControlDictionary(controlItem.Name)
                                nud = CType(controlItem, NumericUpDown)
                                nud.Minimum = r.Min
                                nud.Maximum = r.Max
                                nud.Increment = r.Delta
                                If r.Signed = True Then
                                    SetValue(nud, (UInt2Int(GetRegisterValue(GI, DI, r), r.Length) * r.Delta + r.Offset))
                                Else
                                    SetValue(nud, (GetRegisterValue(GI, DI, r) * r.Delta + r.Offset))
                                End If
                            End If
                    End Select
                Case GetType(ComboBox)
                    cbo = CType(controlItem, ComboBox)
                    Select Case controlItem.Name
                        Case cboLoopACurrentSenseType.Name
                            ' Changing the current-sense type only runs its action; there is no
                            ' register lookup for this combo.
                            Action_26_11()
                        Case cboLoopBCurrentSenseType.Name
                            Action_26_1_11()
                        ' Cb combos are skipped because RefreshForm() set them from the model.
                        Case cboLoopACb.Name, cboLoopBCb.Name
                        Case cboLoopAPowerStage.Name
                            ' Each power-stage combo runs its loop's power-stage update and then
                            ' its follow-up action.
                            Action_26_15()
                            Action_26_5()
                        Case cboLoopBPowerStage.Name
                            Action26_1_15_regUpdate()
                            Action_26_1_5()
                        Case Else
                            If ControlDictionary.ContainsKey(controlItem.Name) Then
                                r = ControlDictionary(controlItem.Name)
                                Try
                                    ' The raw register value is used directly as the list index. A
                                    ' value past the end of the list, such as 5 for a three-item
                                    ' combo, throws; the combo is then cleared to -1 and flagged
                                    ' for the user.
                                    cbo.SelectedIndex = GetRegisterValue(GI, DI, r)
                                Catch f As Exception
                                    cbo.SelectedIndex = -1
                                    SetError(cbo, "Select a valid item")
                                End Try
                            End If
                    End Select
            End Select
        Catch ex As Exception
            ' Errors inside the control walk are shown in a message box. Errors that escape this
            ' method end RefreshForm() without any message.
            MsgBox(ex.ToString)
        End Try
    End Sub
End Class
