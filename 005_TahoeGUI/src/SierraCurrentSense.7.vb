Partial Public Class SierraCurrentSense
    Inherits System.Windows.Forms.Form

#Region " Methods "
    ''' <summary>
    ''' This adds to the dictionary that already exists and does not create a new one. A second call
    ''' on the same dictionary would throw on the first duplicate key, so it must run once for each
    ''' dictionary.
    ''' </summary>
    Private Sub BuildControlDictionary()
        'Loop A
        ControlDictionary.Add(cboLoopACurrentSenseType.Name, Sierra.LP0_DCR_MODE)
        ControlDictionary.Add(cboLoopAPowerStage.Name, Sierra.LP0_TRAVELER)
        ControlDictionary.Add(nudLoopAIsenGainTC.Name, Sierra.LP0_DCR_TCOMP)
        ' Loop A's phase offsets 1 to 8 map to CH1_IOFFSET to CH8_IOFFSET in order.
        ControlDictionary.Add(nudLoopAPh1IOffset.Name, Sierra.CH1_IOFFSET)
        ControlDictionary.Add(nudLoopAPh2IOffset.Name, Sierra.CH2_IOFFSET)
        ControlDictionary.Add(nudLoopAPh3IOffset.Name, Sierra.CH3_IOFFSET)
        ControlDictionary.Add(nudLoopAPh4IOffset.Name, Sierra.CH4_IOFFSET)
        ControlDictionary.Add(nudLoopAPh5IOffset.Name, Sierra.CH5_IOFFSET)
        ControlDictionary.Add(nudLoopAPh6IOffset.Name, Sierra.CH6_IOFFSET)
        ControlDictionary.Add(nudLoopAPh7IOffset.Name, Sierra.CH7_IOFFSET)
        ControlDictionary.Add(nudLoopAPh8IOffset.Name, Sierra.CH8_IOFFSET)
        ControlDictionary.Add(nudLoopAPS0IOffset.Name, Sierra.LP0_IOFFSET_PS0)
        ControlDictionary.Add(nudLoopAPS1IOffset.Name, Sierra.LP0_IOFFSET_PS1)
        ControlDictionary.Add(nudLoopAPS2IOffset.Name, Sierra.LP0_IOFFSET_PS2)
        ControlDictionary.Add(nudLoopAPS3IOffset.Name, Sierra.LP0_IOFFSET_PS3)
        ' DR_NL_KNEE and DR_NL_GAIN have no loop prefix. Loop A's nuds edit them, and loop B's
        ' text boxes below map to the same registers.
        ControlDictionary.Add(nudLoopACondition.Name, Sierra.DR_NL_KNEE)
        ControlDictionary.Add(nudLoopAGainAdjust.Name, Sierra.DR_NL_GAIN)
        ControlDictionary.Add(nudLoopAVoutGainAdjust.Name, Sierra.LP0_APC_DELTA_VOUT_SCALE)
        ControlDictionary.Add(nudLoopAVoutIoffsetAdjust.Name, Sierra.LP0_IOFFSET_DELTA_VOUT_SCALE)
        ControlDictionary.Add(nudLoopAPositionAdjust.Name, Sierra.LP0_PWMCNT_ADJ)

        'Loop B
        ControlDictionary.Add(cboLoopBCurrentSenseType.Name, Sierra.LP1_DCR_MODE)
        ControlDictionary.Add(cboLoopBPowerStage.Name, Sierra.LP1_TRAVELER)
        ControlDictionary.Add(nudLoopBIsenGainTC.Name, Sierra.LP1_DCR_TCOMP)
        ' Ph1 and Ph2 take their register from LOOP_MODE in RefreshForm and UpdateRegisters; Ph3
        ' and Ph4 share CH6 and CH5 with loop A.
        ControlDictionary.Add(nudLoopBPh3IOffset.Name, Sierra.CH6_IOFFSET)
        ControlDictionary.Add(nudLoopBPh4IOffset.Name, Sierra.CH5_IOFFSET)
        ControlDictionary.Add(nudLoopBPS0IOffset.Name, Sierra.LP1_IOFFSET_PS0)
        ControlDictionary.Add(nudLoopBPS1IOffset.Name, Sierra.LP1_IOFFSET_PS1)
        ControlDictionary.Add(nudLoopBPS2IOffset.Name, Sierra.LP1_IOFFSET_PS2)
        ControlDictionary.Add(nudLoopBPS3IOffset.Name, Sierra.LP1_IOFFSET_PS3)
        ControlDictionary.Add(nudLoopBVoutGainAdjust.Name, Sierra.LP1_APC_DELTA_VOUT_SCALE)
        ControlDictionary.Add(nudLoopBVoutIoffsetAdjust.Name, Sierra.LP1_IOFFSET_DELTA_VOUT_SCALE)
        ControlDictionary.Add(nudLoopBPositionAdjust.Name, Sierra.LP1_PWMCNT_ADJ)
        ' Loop B shows loop A's DR_NL_KNEE and DR_NL_GAIN in text boxes.
        ControlDictionary.Add(txtLoopBCondition.Name, Sierra.DR_NL_KNEE)
        ControlDictionary.Add(txtLoopBGainAdjust.Name, Sierra.DR_NL_GAIN)
    End Sub

    ''' <summary>
    ''' The phase counts decide which tabs and phase rows are visible before the per-control
    ''' overload fills the values. The loop A and loop B mode actions then run, and the write marker
    ''' is reset last.
    ''' </summary>
    Private Sub RefreshForm()
        Dim NumberOfActiveLoopAPhases As Integer
        Dim NumberOfActiveLoopBPhases As Integer
        Dim i As Integer
        ' The controls come in groups of three per phase: the box, the name label and the unit
        ' label. Index i \ 3 is therefore the phase number minus one.
        Dim loopAPhase() As Control = {nudLoopAPh1IOffset, lblLoopAPh1Offset, lblLoopAPh1Unit, nudLoopAPh2IOffset, lblLoopAPh2Offset, lblLoopAPh2Unit, _
                                       nudLoopAPh3IOffset, lblLoopAPh3Offset, lblLoopAPh3Unit, nudLoopAPh4IOffset, lblLoopAPh4Offset, lblLoopAPh4Unit, _
                                       nudLoopAPh5IOffset, lblLoopAPh5Offset, lblLoopAPh5Unit, nudLoopAPh6IOffset, lblLoopAPh6Offset, lblLoopAPh6Unit, _
                                       nudLoopAPh7IOffset, lblLoopAPh7Offset, lblLoopAPh7Unit, nudLoopAPh8IOffset, lblLoopAPh8Offset, lblLoopAPh8Unit}
        Dim loopBPhase() As Control = {nudLoopBPh1IOffset, lblLoopBPh1IOffset, lblLoopBPh1Unit, nudLoopBPh2IOffset, lblLoopBPh2IOffset, lblLoopBPh2Unit, _
                                       nudLoopBPh3IOffset, lblLoopBPh3IOffset, lblLoopBPh3Unit, nudLoopBPh4IOffset, lblLoopBPh4IOffset, lblLoopBPh4Unit}

        SelectedDeviceIndex = GlobalVariables.SelectedDeviceIndex
        SelectedGroupIndex = GlobalVariables.SelectedGroupIndex

        ' The LPx_NPH_MAX register values are used as the count of active phases for each loop.
        NumberOfActiveLoopAPhases = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP0_NPH_MAX)
        NumberOfActiveLoopBPhases = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sierra.LP1_NPH_MAX)

        If GlobalVariables.Use8BitAddress Then
            ' The 8-bit form doubles the 7-bit address, so 0x30 is shown as 0x60. PadLeft gives
            ' single-digit addresses a leading zero.
            Me.Text = "Current Sense - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress * 2).PadLeft(2, "0"c)
        Else
            Me.Text = "Current Sense - 0x" & Hex(GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).i2cAddress).PadLeft(2, "0"c)
        End If

        ' Loop B's tab is shown only when loop B has phases; index 1 puts it back after loop A.
        If NumberOfActiveLoopBPhases = 0 Then
            ' The Contains checks make removal and insertion happen at most once, however often
            ' RefreshForm runs.
            If tbcTopLevel.TabPages.Contains(tabLoopB) Then tbcTopLevel.TabPages.Remove(tabLoopB)
        Else
            If Not tbcTopLevel.TabPages.Contains(tabLoopB) Then tbcTopLevel.TabPages.Insert(1, tabLoopB)
        End If

        ' The first N phases of each loop are shown (box, name and unit) and the rest hidden.
        For i = 0 To loopAPhase.Length - 1
            ' For example, with 3 active phases, items 0 to 8 give i \ 3 of 0, 1 and 2 and are
            ' shown, while items 9 to 23 are hidden.
            loopAPhase(i).Visible = (i \ 3) < NumberOfActiveLoopAPhases
        Next
        For i = 0 To loopBPhase.Length - 1
            loopBPhase(i).Visible = (i \ 3) < NumberOfActiveLoopBPhases
        Next

        ' Only pages still in the tab control are visited, so loop B's controls are not refreshed
        ' while its tab is removed.
        For Each tp As TabPage In tbcTopLevel.TabPages
            For Each ctrl As Control In tp.Controls
                RefreshForm(ctrl)
            Next
        Next

        Action_26_6()  'Sub setup current sense loop A mode
        Action_26_1_6()  'Sub setup current sense loop B mode
        ' The mirrors are copied after the nuds have been refreshed, so loop B shows the values
        ' just read for loop A.
        txtLoopBCondition.Text = nudLoopACondition.Value.ToString
        txtLoopBGainAdjust.Text = nudLoopAGainAdjust.Value.ToString

        ' Once FormLoaded is set, the ValueChanged handlers mark the button while values are
        ' filled in, so the marker is reset after all of them have run.
        btnWrite.Text = "Write to device"

    End Sub

    ''' <summary>
    ''' Loads loop A's existing network (Use Rc, Rb, Rc, Cb, mismatch) from the device object,
    ''' where UpdateRegisters keeps it, and recalculates tNetwork, DCReff, Leff and tLDCR.
    ''' </summary>
    Private Sub UpdateChkLoopAUseRc()
        With GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex)
            chkLoopAUseRc.Checked = .LoopAUseRc
            SetValue(nudLoopARb, .LoopARb)
            SetValue(nudLoopARc, .LoopARc)
            ' The stored index is assigned to SelectedIndex without a check, so it must be -1 or
            ' an index of an item already in cboLoopACb.
            cboLoopACb.SelectedIndex = .LoopACb
            SetValue(nudLoopAMismatch, .LoopAMismatch)
            ' With Rc unused the stored Rc is 0.
            If chkLoopAUseRc.Checked Then .LoopARc = CSng(nudLoopARc.Value) Else .LoopARc = 0
        End With
        ' The recalculations run after the stored network values are loaded into the controls, so
        ' they use those values.
        Action_26_7()
        Action_26_11()
    End Sub

    ''' <summary>
    ''' This is loop B's counterpart, with loop B's stored network and its own recalculation
    ''' actions.
    ''' </summary>
    Private Sub UpdateChkLoopBUseRc()
        With GlobalVariables.Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex)
            chkLoopBUseRc.Checked = .LoopBUseRc
            SetValue(nudLoopBRb, .LoopBRb)
            SetValue(nudLoopBRc, .LoopBRc)
            cboLoopBCb.SelectedIndex = .LoopBCb
            SetValue(nudLoopBMismatch, .LoopBMismatch)
            If chkLoopBUseRc.Checked Then .LoopBRc = CSng(nudLoopBRc.Value) Else .LoopBRc = 0
        End With
        Action_26_1_7()
        Action_26_1_11()
    End Sub

    ''' <summary>
    ''' LPx_DCR_MODE 1 is DCR sensing (index 0) and 0 the diff-amp/sense resistor case (index 1), as
    ''' UpdateRegisters writes it. The power stage list is rebuilt only when it holds the other
    ''' type's items, so a stage already selected in this refresh is kept.
    ''' </summary>
    Private Sub UpdateCboLoopACurrentSenseType()
        UpdateCurrentSenseType(Sierra.LP0_DCR_MODE, cboLoopACurrentSenseType, cboLoopAPowerStage, picLoopACurrentSenseCircuit)
    End Sub

    Private Sub UpdateCboLoopBCurrentSenseType()
        UpdateCurrentSenseType(Sierra.LP1_DCR_MODE, cboLoopBCurrentSenseType, cboLoopBPowerStage, picLoopBCurrentSenseCircuit)
    End Sub

    ''' <summary>
    ''' This is shared by both loops; only the register and the three controls passed in differ. For
    ''' example, a register value of 1 selects index 0 and uses the two "N/A" stage items.
    ''' </summary>
    Private Sub UpdateCurrentSenseType(ByVal dcrMode As RegisterClass, ByVal cboType As ComboBox, ByVal cboStage As ComboBox, ByVal picCircuit As PictureBox)
        Dim stages() As String

        Select Case GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, dcrMode)
            Case 1
                cboType.SelectedIndex = 0
                stages = New String() {"N/A (DCR)", "N/A (Sense Resistor)"}
            Case 0
                cboType.SelectedIndex = 1
                stages = New String() {"Traveler/Voyager", "Big Rock", "Sapphire/Denali"}
            Case Else
                ' For an unknown mode, the stage list and the circuit picture are emptied and Exit
                ' Sub skips the error clearing below.
                cboType.SelectedIndex = -1
                cboStage.Items.Clear()
                picCircuit.Image = Nothing
                SetError(cboType, "Please select a valid value.")
                Exit Sub
        End Select
        ' The error is cleared only after a mode of 0 or 1 has been read.
        SetError(cboType, "")

        ' If a list holds the three stage items and the mode is 1, the count 3 differs from 2 and
        ' the list is rebuilt. If the mode is 0 again, the count and first item match and the
        ' selection is kept. OrElse keeps Items(0) from being read on an empty list.
        If cboStage.Items.Count <> stages.Length OrElse CStr(cboStage.Items(0)) <> stages(0) Then
            cboStage.Items.Clear()
            ' Clearing the items also drops the selected stage, which is why this runs only when
            ' the list type has changed.
            cboStage.Items.AddRange(stages)
        End If
    End Sub

    Private Sub UpdateCboLoopAPowerStage()
        Action_26_15()
    End Sub

    Private Sub UpdateCboLoopBPowerStage()
        Action_26_1_17()
    End Sub

    ''' <summary>
    ''' Isen gain from the APC registers, then DCReff, Leff and tLDCR that follow from it.
    ''' </summary>
    Private Sub UpdateNudLoopAIsenGain()
        ' The gain is set first because the DCReff, Leff and tLDCR recalculation depends on it.
        Action_26_2()
        Action_26_11()
    End Sub

    Private Sub UpdateNudLoopBIsenGain()
        Action_26_1_2()
        Action_26_1_11()
    End Sub

    ''' <summary>
    ''' The Imax capability and requirement that depend on the power stage and the Isen gain.
    ''' </summary>
    Private Sub UpdateLoopADependentControls()
        Action_26_5()
        Action_26_6()
    End Sub

    Private Sub UpdateLoopBDependentControls()
        Action_26_1_5()
        Action_26_1_6()
    End Sub
#End Region

#Region " Control Events "
    Private Sub nud_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        nudLoopAPh1IOffset.ValueChanged, nudLoopAPh2IOffset.ValueChanged, nudLoopAPh3IOffset.ValueChanged, nudLoopAPh4IOffset.ValueChanged, _
        nudLoopAPh5IOffset.ValueChanged, nudLoopAPh6IOffset.ValueChanged, nudLoopAPh7IOffset.ValueChanged, nudLoopAPh8IOffset.ValueChanged, _
        nudLoopAPS0IOffset.ValueChanged, nudLoopAPS1IOffset.ValueChanged, nudLoopAPS2IOffset.ValueChanged, nudLoopAPS3IOffset.ValueChanged, _
        nudLoopAPositionAdjust.ValueChanged, nudLoopAVoutGainAdjust.ValueChanged, nudLoopAVoutIoffsetAdjust.ValueChanged, _
        nudLoopBPh1IOffset.ValueChanged, nudLoopBPh3IOffset.ValueChanged, nudLoopBPh4IOffset.ValueChanged, _
        nudLoopBPS0IOffset.ValueChanged, nudLoopBPS1IOffset.ValueChanged, nudLoopBPS2IOffset.ValueChanged, nudLoopBPS3IOffset.ValueChanged, _
        nudLoopBPositionAdjust.ValueChanged, nudLoopBVoutGainAdjust.ValueChanged, nudLoopBVoutIoffsetAdjust.ValueChanged
        ' RefreshForm sets values that fire this handler. The test keeps fills that happen before
        ' Load finishes from marking unsaved edits.
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudLoopAIsenGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAIsenGain.ValueChanged
        If FormLoaded Then
            ' A zero gain is only flagged. The dependent values are not recalculated and the
            ' button is not marked until the gain is above zero.
            If nudLoopAIsenGain.Value = 0 Then
                SetError(nudLoopAIsenGain, "Set Isen Gain > 0")
            Else
                SetError(nudLoopAIsenGain, "")
                ' The DCReff, Leff and tLDCR values are recalculated before the Imax capability
                ' that follows from the gain.
                Action_26_11()
                Action_26_5()
                btnWrite.Text = "Write to device*"
            End If
        End If
    End Sub

    Private Sub nudLoopBIsenGain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBIsenGain.ValueChanged
        If FormLoaded Then
            If nudLoopBIsenGain.Value = 0 Then
                SetError(nudLoopBIsenGain, "Set Isen Gain > 0")
            Else
                SetError(nudLoopBIsenGain, "")
                Action_26_1_11()
                Action_26_1_5()
                btnWrite.Text = "Write to device*"
            End If
        End If
    End Sub

    Private Sub nudLoopAIsenGainTC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAIsenGainTC.ValueChanged
        If FormLoaded Then
            ' Only the Imax capability depends on the temperature coefficient, so the gain-derived
            ' values are not recalculated.
            Action_26_5()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudLoopBIsenGainTC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBIsenGainTC.ValueChanged
        If FormLoaded Then
            Action_26_1_5()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudLoopACondition_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudLoopACondition.ValueChanged
        If FormLoaded Then
            ' This keeps loop B's read-only mirror in step as loop A's knee is edited.
            txtLoopBCondition.Text = nudLoopACondition.Value.ToString
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudLoopAGainAdjust_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudLoopAGainAdjust.ValueChanged
        If FormLoaded Then
            txtLoopBGainAdjust.Text = nudLoopAGainAdjust.Value.ToString
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Toggling Rc changes the network, so tNetwork and the values derived from it are recalculated
    ''' in the same order as in UpdateChkLoopAUseRc.
    ''' </summary>
    Private Sub chkLoopAUseRc_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkLoopAUseRc.CheckedChanged
        If FormLoaded Then
            Action_26_7()
            Action_26_11()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nud_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        nudLoopAIsenGain.Leave, nudLoopAIsenGainTC.Leave, nudLoopAPositionAdjust.Leave, nudLoopAVoutGainAdjust.Leave, nudLoopAVoutIoffsetAdjust.Leave, _
        nudLoopAPh1IOffset.Leave, nudLoopAPh2IOffset.Leave, nudLoopAPh3IOffset.Leave, nudLoopAPh4IOffset.Leave, _
        nudLoopAPh5IOffset.Leave, nudLoopAPh6IOffset.Leave, nudLoopAPh7IOffset.Leave, nudLoopAPh8IOffset.Leave, _
        nudLoopAPS0IOffset.Leave, nudLoopAPS1IOffset.Leave, nudLoopAPS2IOffset.Leave, nudLoopAPS3IOffset.Leave, _
        nudLoopBIsenGain.Leave, nudLoopBIsenGainTC.Leave, nudLoopBPositionAdjust.Leave, nudLoopBVoutGainAdjust.Leave, nudLoopBVoutIoffsetAdjust.Leave, _
        nudLoopBPh1IOffset.Leave, nudLoopBPh2IOffset.Leave, nudLoopBPh3IOffset.Leave, nudLoopBPh4IOffset.Leave, _
        nudLoopBPS0IOffset.Leave, nudLoopBPS1IOffset.Leave, nudLoopBPS2IOffset.Leave, nudLoopBPS3IOffset.Leave
        ' CType requires the sender to be a NumericUpDown, and every control listed in Handles is
        ' one.
        Dim nud As NumericUpDown = CType(sender, NumericUpDown)

        'The following line will format the text back into the nud when the text portion is empty and focus is lost
        If nud.Controls.Item(1).Text = "" Then nud.Controls.Item(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"c))
    End Sub
#End Region

End Class
