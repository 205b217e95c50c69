' Turns the current-sense page of the form into register values and keeps its Loop A and Loop B
' controls consistent while the user edits them. UpdateRegisters walks the control tree
' recursively. For each input control it computes a register value, stores it for the device
' picked by SelectedGroupIndex and SelectedDeviceIndex, and appends the register to the caller's
' command list. ControlDictionary maps control names to registers. The event handlers run only
' once FormLoaded is set. They rebuild the power-stage choices when the sense type changes, swap
' the circuit picture and the visible groups when the power stage changes, and call the loop's
' Action routines before marking the write button with an asterisk. The power-stage item positions
' built here are the same indexes that UpdateRegisters later maps to traveler codes, so both
' places must change together.
#Region " Using Statements "
Imports TahoeGUI.SierraRegisterModule
#End Region

Partial Public Class SierraCurrentSense
    Inherits System.Windows.Forms.Form

#Region " Private Variables "

#End Region

#Region " Controls "

#End Region

#Region " Private Functions "

    ''' <summary>
    ''' Recursive worker that adds a register to commandList for each input control it handles and
    ''' updates that register's stored value. Containers (tab pages, group boxes, panels) are
    ''' descended into rather than written. Control types with no case here, such as labels or
    ''' picture boxes, add nothing. ByRef is not needed for the list to grow, because List is a
    ''' reference type and the caller sees every Add either way.
    ''' </summary>
    Private Sub UpdateRegisters(ByRef controlItem As Control, ByRef commandList As List(Of RegisterClass))

        Dim bondRegister As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.BOND_OPTION_TRIM)

        Dim registerItem As RegisterClass

        ' The loop mode is read once per call, and on every level of the recursion. Only the Loop
        ' B phase current offset cases below use it, to choose which channel register they target.
        Dim loopMode As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LOOP_MODE)

        ' Matching is on the exact runtime type, so a control derived from one of these classes
        ' (for example a custom panel) matches no case and its children are never visited.
        Select Case controlItem.GetType

            Case GetType(TabControl)

                Dim tabControlItem As TabControl = DirectCast(controlItem, TabControl)

                For Each tabPageItem As TabPage In tabControlItem.TabPages
                    For Each childControl As Control In tabPageItem.Controls
                        UpdateRegisters(childControl, commandList)
                    Next
                Next

            Case GetType(GroupBox)

                Dim groupBoxItem As GroupBox = DirectCast(controlItem, GroupBox)

                For Each childControl As Control In groupBoxItem.Controls
                    UpdateRegisters(childControl, commandList)
                Next

            Case GetType(Panel)

                Dim panelItem As Panel = DirectCast(controlItem, Panel)

                For Each childControl As Control In panelItem.Controls
                    UpdateRegisters(childControl, commandList)
                Next

            Case GetType(RadioButton)

                ' Each radio button reached here must have an entry in ControlDictionary under its
                ' Name. Its checked state becomes 1 or 0 through Bln2Int, so a group of radio
                ' buttons produces one register per button.
                registerItem = ControlDictionary(controlItem.Name)

                commandList.Add(registerItem)

                Dim radioButtonItem As RadioButton = DirectCast(controlItem, RadioButton)

                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem, Bln2Int(radioButtonItem.Checked))

            Case GetType(CheckBox)

                ' The two "use Rc" check boxes have empty cases. They are deliberately not mapped
                ' to a register here, and every other check box is written as 1 or 0 from its
                ' Checked state.
                Select Case controlItem.Name
                    Case chkLoopAUseRc.Name
                    Case chkLoopBUseRc.Name
                    Case Else

                        registerItem = ControlDictionary(controlItem.Name)

                        commandList.Add(registerItem)

                        Dim checkBoxItem As CheckBox = DirectCast(controlItem, CheckBox)

                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem, Bln2Int(checkBoxItem.Checked))

                End Select

            Case GetType(NumericUpDown)

                Dim NudItem As NumericUpDown = DirectCast(controlItem, NumericUpDown)

                Dim newValue As Integer

                Select Case controlItem.Name
                    ' Position adjust is stored in steps of 40 starting at -160. For example, a
                    ' value of -160 gives (−160+160)/40 = 0, a value of 0 gives 4, and a value of
                    ' 40 gives 5. Convert.ToInt32 on the Decimal result rounds to the nearest
                    ' whole number with ties to even, so a value of 20 gives 4.5, which becomes 4.
                    Case nudLoopAPositionAdjust.Name

                        registerItem = ControlDictionary(controlItem.Name)
                        commandList.Add(registerItem)
                        NudItem = DirectCast(controlItem, NumericUpDown)
                        newValue = Convert.ToInt32((((NudItem.Value) + 160) / 40))
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem, Int2UInt(newValue, registerItem.Length))

                    ' Same mapping as Loop A: the register value is (Value + 160) / 40, rounded,
                    ' then passed through Int2UInt using the register's bit length.
                    Case nudLoopBPositionAdjust.Name

                        registerItem = ControlDictionary(controlItem.Name)
                        commandList.Add(registerItem)
                        NudItem = DirectCast(controlItem, NumericUpDown)
                        newValue = Convert.ToInt32((((NudItem.Value) + 160) / 40))
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem, Int2UInt(newValue, registerItem.Length))

                    ' These six controls have an empty case, so they never produce a register
                    ' write from this routine, even when visible. Select Case in VB does not fall
                    ' through, so they do not reach the temperature-coefficient case below.
                    Case nudLoopAMismatch.Name, nudLoopBMismatch.Name, nudLoopARc.Name, nudLoopBRc.Name, nudLoopARb.Name, nudLoopBRb.Name
                    ' Temperature-coefficient gains are stored as a count of increments. For
                    ' example, a value of 0.3 with an increment of 0.1 gives 3. If Value is not a
                    ' whole multiple of Increment, the count is rounded to nearest with ties to
                    ' even.
                    Case nudLoopAIsenGainTC.Name, nudLoopBIsenGainTC.Name

                        registerItem = ControlDictionary(controlItem.Name)
                        commandList.Add(registerItem)
                        NudItem = DirectCast(controlItem, NumericUpDown)
                        newValue = Convert.ToInt32((NudItem.Value / NudItem.Increment))
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem, Int2UInt(newValue, registerItem.Length))

                    ' Loop A and Loop B current-sense gain are handed to their own Action routines
                    ' with the command list, instead of the generic offset/delta conversion below,
                    ' so any registers they produce go through those routines.
                    Case nudLoopAIsenGain.Name
                        Action_26_1(commandList)

                    Case nudLoopBIsenGain.Name
                        Action_26_1_1(commandList)

                    ' Loop B phase 1 offset goes to CH5 when the loop mode is 7 or 3 and to CH8
                    ' otherwise. The count is Value divided by Increment, and the register is
                    ' added only after its value is stored. The Or here is the non-short-circuit
                    ' operator, which is harmless because both sides are plain comparisons.
                    Case nudLoopBPh1IOffset.Name
                        Dim nudPh1IOffset As NumericUpDown = nudLoopBPh1IOffset
                        If loopMode = 7 Or loopMode = 3 Then
                            registerItem = Sierra.CH5_IOFFSET
                        Else
                            registerItem = Sierra.CH8_IOFFSET
                        End If
                        newValue = Convert.ToInt32((nudPh1IOffset.Value / nudPh1IOffset.Increment))
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem, Int2UInt(newValue, registerItem.Length))
                        commandList.Add(registerItem)

                    ' Loop B phase 2 offset goes to CH4 only for loop mode 3; every other mode,
                    ' including 7, uses CH7. This split differs from the phase 1 rule above, so
                    ' changing one does not imply changing the other.
                    Case nudLoopBPh2IOffset.Name
                        Dim nudPh2IOffset As NumericUpDown = nudLoopBPh2IOffset
                        If loopMode = 3 Then
                            registerItem = Sierra.CH4_IOFFSET
                        Else
                            registerItem = Sierra.CH7_IOFFSET
                        End If
                        newValue = Convert.ToInt32((nudPh2IOffset.Value / nudPh2IOffset.Increment))
                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem, Int2UInt(newValue, registerItem.Length))
                        commandList.Add(registerItem)

                    ' Generic numeric path. Hidden controls are skipped entirely, so switching
                    ' power stage or sense type can remove fields from the write list just by
                    ' changing visibility.
                    Case Else

                        If NudItem.Visible Then

                            registerItem = ControlDictionary(controlItem.Name)

                            NudItem = DirectCast(controlItem, NumericUpDown)

                            ' The raw code is (Value − Offset) / Delta, rounded by CInt to nearest
                            ' with ties to even. For example, a value of 1.5 with Offset 0.5 and
                            ' Delta 0.25 gives 4.
                            newValue = CInt((Convert.ToSingle(NudItem.Value) - registerItem.Offset) / registerItem.Delta)

                            ' Signed registers go through Int2UInt with the register length, so
                            ' negative results are encoded to fit that width. Unsigned registers
                            ' receive the raw integer unchanged.
                            If registerItem.Signed = True Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem, Int2UInt(newValue, registerItem.Length))
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem, newValue)
                            End If

                            commandList.Add(registerItem)

                        End If

                End Select
            Case GetType(ComboBox)

                Select Case controlItem.Name

                    ' The two Cb selectors have an empty case and are never written from this
                    ' routine.
                    Case cboLoopACb.Name, cboLoopBCb.Name

                    Case cboLoopACurrentSenseType.Name

                        ' Index 0 (DCR) stores 1 and index 1 (sense resistor) stores 0. Any other
                        ' index, such as -1 with nothing selected, leaves the stored value
                        ' untouched, but the register is still added to the command list below.
                        Select Case cboLoopACurrentSenseType.SelectedIndex
                            Case 0  'DCR
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_DCR_MODE, 1)
                            Case 1  'Sense Resistor
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_DCR_MODE, 0)
                        End Select
                        commandList.Add(Sierra.LP0_DCR_MODE)

                    Case cboLoopBCurrentSenseType.Name

                        Select Case cboLoopBCurrentSenseType.SelectedIndex
                            Case 0  'DCR
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_DCR_MODE, 1)
                            Case 1  'Sense Resistor
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_DCR_MODE, 0)
                        End Select
                        commandList.Add(Sierra.LP1_DCR_MODE)

                    ' Action_26_12 runs before the traveler code is computed and gets the same
                    ' command list. The traveler code then follows from sense type and stage
                    ' together. With DCR (type 0), stage 0 gives 0 and any other stage gives 3.
                    ' Otherwise stage 0 gives 1, stage 1 gives 2, and anything else gives 4. So
                    ' sense resistor with Big Rock (index 1) yields 2, and a stage index of -1
                    ' also yields 4.
                    Case cboLoopAPowerStage.Name

                        Action_26_12(commandList)

                        If cboLoopACurrentSenseType.SelectedIndex = 0 Then

                            If cboLoopAPowerStage.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_TRAVELER, 0)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_TRAVELER, 3)
                            End If
                        Else
                            If cboLoopAPowerStage.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_TRAVELER, 1)
                            ElseIf cboLoopAPowerStage.SelectedIndex = 1 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_TRAVELER, 2)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_TRAVELER, 4)
                            End If
                        End If

                        commandList.Add(Sierra.LP0_TRAVELER)

                    ' Loop B mirrors Loop A: Action_26_1_12 runs first, then LP1_TRAVELER gets the
                    ' same code table keyed by the Loop B sense type and power stage selections.
                    Case cboLoopBPowerStage.Name

                        Action_26_1_12(commandList)

                        If cboLoopBCurrentSenseType.SelectedIndex = 0 Then

                            If cboLoopBPowerStage.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_TRAVELER, 0)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_TRAVELER, 3)
                            End If
                        Else
                            If cboLoopBPowerStage.SelectedIndex = 0 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_TRAVELER, 1)
                            ElseIf cboLoopBPowerStage.SelectedIndex = 1 Then
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_TRAVELER, 2)
                            Else
                                UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_TRAVELER, 4)
                            End If

                        End If

                        commandList.Add(Sierra.LP1_TRAVELER)

                    ' Any other combo box writes its SelectedIndex directly as the register value,
                    ' so its item order must match the register encoding. An empty selection would
                    ' write -1.
                    Case Else

                        registerItem = ControlDictionary(controlItem.Name)

                        commandList.Add(registerItem)

                        Dim comboBoxItem As ComboBox = DirectCast(controlItem, ComboBox)

                        UpdateRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem, comboBoxItem.SelectedIndex)

                End Select

            ' Text boxes and buttons are recognised here only so that they produce no register and
            ' are not descended into.
            Case GetType(TextBox)
                'Not currently being used...

            Case GetType(Button)
                'Not currently being used...

        End Select

    End Sub

#End Region

#Region " Control Events "

    ''' <summary>
    ''' Rebuilds the Loop A power-stage list to match the chosen sense type: two N/A entries for DCR
    ''' (index 0) and three named stages for sense resistor (index 1). These positions are the
    ''' indexes that the power-stage handler and the traveler mapping in UpdateRegisters rely on.
    ''' Clearing Items drops the current power-stage selection, so the user has to pick a stage
    ''' again after a sense type change.
    ''' </summary>
    Private Sub cboLoopACurrentSenseType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopACurrentSenseType.SelectedIndexChanged

        Dim comboBoxItem As ComboBox = DirectCast(sender, ComboBox)

        Dim LPTC As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_TRAVELER)

        If FormLoaded Then
            Select Case cboLoopACurrentSenseType.SelectedIndex
                Case 0
                    SetError(cboLoopACurrentSenseType, "")
                    Call cboLoopAPowerStage.Items.Clear()

                    cboLoopAPowerStage.Items.Add("N/A (DCR)")
                    cboLoopAPowerStage.Items.Add("N/A (Sense Resistor)")
                    ' Action_26_15 runs in both branches after the new items are in place, so it
                    ' sees the rebuilt list rather than the old one.
                    Action_26_15()

                Case 1
                    SetError(cboLoopACurrentSenseType, "")
                    cboLoopAPowerStage.Items.Clear()

                    cboLoopAPowerStage.Items.Add("Traveler/Voyager")
                    cboLoopAPowerStage.Items.Add("Big Rock")
                    cboLoopAPowerStage.Items.Add("Sapphire/Denali")
                    Action_26_15()
            End Select

            ' After the list is rebuilt, Action_26_11 runs and the write button gains an asterisk
            ' to show there are edits not yet written to the device.
            Action_26_11()
            btnWrite.Text = "Write to device*"

        End If

    End Sub

    ''' <summary>
    ''' Runs Action_26_5 and Action_26_11, then picks the circuit picture and shows or hides the DCR
    ''' and resistor groups for the current sense type and stage. Because UpdateRegisters skips
    ''' invisible numeric controls, these visibility changes also decide which fields get written.
    ''' </summary>
    Private Sub cboLoopAPowerStage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopAPowerStage.SelectedIndexChanged
        Dim cboSIndexObj As ComboBox
        Dim strFeedback As String = ""
        If FormLoaded Then
            cboSIndexObj = DirectCast(sender, ComboBox)
            Action_26_5()
            Action_26_11()

            ' With no stage selected, the picture is cleared and nothing else changes. The error
            ' text is then set by the check at the end of the handler.
            If cboLoopAPowerStage.SelectedIndex = -1 Then
                picLoopACurrentSenseCircuit.Image = Nothing
            Else
                Select Case cboLoopACurrentSenseType.SelectedIndex

                    ' DCR sense type: stage 0 shows both groups, stage 1 shows only the resistor
                    ' group, and both cases show Rb.
                    Case 0
                        Select Case cboLoopAPowerStage.SelectedIndex
                            Case 0
                                picLoopACurrentSenseCircuit.Image = My.Resources.Resources.DCRSenseNormal
                                ShowDCRGroup()
                                ShowResistorGroup()
                                lblLoopARb.Visible = True
                                nudLoopARb.Visible = True
                            Case 1
                                picLoopACurrentSenseCircuit.Image = My.Resources.Resources.DCRSenseShunt
                                HideDCRGRoup()
                                ShowResistorGroup()
                                lblLoopARb.Visible = True
                                nudLoopARb.Visible = True
                            Case Else
                                ' Assigning -1 to SelectedIndex raises SelectedIndexChanged again.
                                ' The nested call takes the -1 branch above, so the reset does not
                                ' loop.
                                cboLoopAPowerStage.SelectedIndex = -1
                                picLoopACurrentSenseCircuit.Image = Nothing
                                SetError(cboLoopAPowerStage, "Please select a valid value.")
                                HideDCRGRoup()
                                HideResistorGroup()
                        End Select

                        Exit Select
                    ' Sense resistor type. Traveler/Voyager (0) hides both groups and is the only
                    ' case that hides Rb. Big Rock (1) shows both groups. Sapphire/Denali (2)
                    ' hides both groups but keeps Rb visible.
                    Case 1
                        Select Case cboLoopAPowerStage.SelectedIndex
                            Case 0
                                picLoopACurrentSenseCircuit.Image = My.Resources.Resources.Traveler
                                HideDCRGRoup()
                                HideResistorGroup()
                                lblLoopARb.Visible = False
                                nudLoopARb.Visible = False
                            Case 1
                                picLoopACurrentSenseCircuit.Image = My.Resources.Resources.BigRock
                                ShowDCRGroup()
                                ShowResistorGroup()
                                lblLoopARb.Visible = True
                                nudLoopARb.Visible = True
                            Case 2
                                picLoopACurrentSenseCircuit.Image = My.Resources.Resources.Denali
                                HideDCRGRoup()
                                HideResistorGroup()
                                lblLoopARb.Visible = True
                                nudLoopARb.Visible = True
                            Case Else
                                cboLoopAPowerStage.SelectedIndex = -1
                                picLoopACurrentSenseCircuit.Image = Nothing
                                HideDCRGRoup()
                                HideResistorGroup()
                                SetError(cboLoopAPowerStage, "Please select a valid value.")
                        End Select
                        Exit Select
                    ' Any sense type other than 0 or 1, including none selected, clears the stage
                    ' and flags it as invalid.
                    Case Else
                        cboLoopAPowerStage.SelectedIndex = -1
                        picLoopACurrentSenseCircuit.Image = Nothing
                        HideDCRGRoup()
                        HideResistorGroup()
                        SetError(cboLoopAPowerStage, "Please select a valid value.")
                End Select
            End If

            ' Final error state depends only on whether a stage is selected. It overwrites any
            ' message set above with the same text when the index is -1, and clears the error when
            ' a valid stage is selected.
            If cboSIndexObj.SelectedIndex = -1 Then strFeedback = "Please select a valid value." Else strFeedback = ""
            SetError(cboSIndexObj, strFeedback)

            'for write lable
            btnWrite.Text = "Write to device*"

        End If

    End Sub

    ''' <summary>
    ''' Changing the Loop A Cb selection recomputes through Action_26_7, then Action_26_11, before
    ''' the write button is marked.
    ''' </summary>
    Private Sub cboLoopACb_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopACb.SelectedIndexChanged
        If FormLoaded Then
            Action_26_7()
            Action_26_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Rb changes follow the same recompute order as the Cb selection: Action_26_7, then
    ''' Action_26_11.
    ''' </summary>
    Private Sub nudLoopARb_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopARb.ValueChanged
        If FormLoaded Then
            Action_26_7()
            Action_26_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Rc changes also call Action_26_9 between Action_26_7 and Action_26_11, which the other Loop
    ''' A inputs do not.
    ''' </summary>
    Private Sub nudLoopARc_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopARc.ValueChanged
        If FormLoaded Then
            Action_26_7()
            Action_26_9()
            Action_26_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Mismatch changes use the same two-step recompute as Rb.
    ''' </summary>
    Private Sub nudLoopAMismatch_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopAMismatch.ValueChanged
        If FormLoaded Then
            Action_26_7()
            Action_26_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Loop B version of the power-stage handler. It runs Action_26_1_5 and Action_26_1_11 first,
    ''' and uses the same picture, group and Rb visibility table as Loop A, applied to the Loop B
    ''' controls.
    ''' </summary>
    Private Sub cboLoopBPowerStage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopBPowerStage.SelectedIndexChanged
        Dim cboSIndexObj As ComboBox
        Dim strFeedback As String = ""
        If FormLoaded Then
            cboSIndexObj = DirectCast(sender, ComboBox)
            Action_26_1_5()
            Action_26_1_11()

            If cboLoopBPowerStage.SelectedIndex = -1 Then
                picLoopBCurrentSenseCircuit.Image = Nothing
            Else
                Select Case cboLoopBCurrentSenseType.SelectedIndex

                    Case 0
                        Select Case cboLoopBPowerStage.SelectedIndex
                            Case 0
                                picLoopBCurrentSenseCircuit.Image = My.Resources.Resources.DCRSenseNormal
                                ShowDCRGroupLoopB()
                                ShowResistorGroupLoopB()
                                lblLoopBRb.Visible = True
                                nudLoopBRb.Visible = True
                            Case 1
                                picLoopBCurrentSenseCircuit.Image = My.Resources.Resources.DCRSenseShunt
                                HideDCRGRoupLoopB()
                                ShowResistorGroupLoopB()
                                lblLoopBRb.Visible = True
                                nudLoopBRb.Visible = True
                            Case Else
                                ' Setting -1 here re-enters this handler through
                                ' SelectedIndexChanged, which then takes the -1 branch and clears
                                ' the picture.
                                cboLoopBPowerStage.SelectedIndex = -1
                                picLoopBCurrentSenseCircuit.Image = Nothing
                                SetError(cboLoopBPowerStage, "Please select a valid value.")
                                HideDCRGRoupLoopB()
                                HideResistorGroupLoopB()
                        End Select

                        Exit Select
                    ' Same table as Loop A: only Traveler/Voyager hides Rb, Big Rock shows both
                    ' groups, and Sapphire/Denali hides both groups.
                    Case 1
                        Select Case cboLoopBPowerStage.SelectedIndex
                            Case 0
                                picLoopBCurrentSenseCircuit.Image = My.Resources.Resources.Traveler
                                HideDCRGRoupLoopB()
                                HideResistorGroupLoopB()
                                lblLoopBRb.Visible = False
                                nudLoopBRb.Visible = False
                            Case 1
                                picLoopBCurrentSenseCircuit.Image = My.Resources.Resources.BigRock
                                ShowDCRGroupLoopB()
                                ShowResistorGroupLoopB()
                                lblLoopBRb.Visible = True
                                nudLoopBRb.Visible = True
                            Case 2
                                picLoopBCurrentSenseCircuit.Image = My.Resources.Resources.Denali
                                HideDCRGRoupLoopB()
                                HideResistorGroupLoopB()
                                lblLoopBRb.Visible = True
                                nudLoopBRb.Visible = True
                            Case Else
                                cboLoopBPowerStage.SelectedIndex = -1
                                picLoopBCurrentSenseCircuit.Image = Nothing
                                HideDCRGRoupLoopB()
                                HideResistorGroupLoopB()
                                SetError(cboLoopBPowerStage, "Please select a valid value.")
                        End Select
                        Exit Select

                    Case Else
                        cboLoopBPowerStage.SelectedIndex = -1
                        picLoopBCurrentSenseCircuit.Image = Nothing
                        HideDCRGRoupLoopB()
                        HideResistorGroupLoopB()
                        SetError(cboLoopBPowerStage, "Please select a valid value.")
                End Select
            End If


            ' As for Loop A, the final error text is set from the selection alone, whether or not
            ' a branch above already set it.
            If cboSIndexObj.SelectedIndex = -1 Then strFeedback = "Please select a valid value." Else strFeedback = ""
            SetError(cboSIndexObj, strFeedback)

            'for write lable
            btnWrite.Text = "Write to device*"

        End If

    End Sub

    ''' <summary>
    ''' Loop B inputs use the Loop B routines Action_26_1_7 and Action_26_1_11, in that order,
    ''' before marking the write button.
    ''' </summary>
    Private Sub cboLoopBCb_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopBCb.SelectedIndexChanged
        If FormLoaded Then
            Action_26_1_7()
            Action_26_1_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Same recompute sequence as the Loop B Cb selector.
    ''' </summary>
    Private Sub nudLoopBRb_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLoopBRb.ValueChanged
        If FormLoaded Then
            Action_26_1_7()
            Action_26_1_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Unlike the Loop A Rc handler, this one does not call a separate step between Action_26_1_7
    ''' and Action_26_1_11. It also has no Handles clause of its own.
    ''' </summary>
    Private Sub nudLoopBRc_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If FormLoaded Then
            Action_26_1_7()
            Action_26_1_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' UpdateRegisters writes no register directly for this check box, so a change reaches the
    ''' device only through the recompute routines called here.
    ''' </summary>
    Private Sub chkLoopBUseRc_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoopBUseRc.CheckedChanged
        If FormLoaded Then
            Action_26_1_7()
            Action_26_1_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Same two-step Loop B recompute as the other Loop B inputs. It also has no Handles clause of
    ''' its own.
    ''' </summary>
    Private Sub nudLoopBtMismatch_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If FormLoaded Then
            Action_26_1_7()
            Action_26_1_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

#End Region

End Class
