' Keeps the phase, switching-frequency and power-state inputs of two control loops consistent on
' this form, flagging bad entries through SetError and adding an asterisk to btnWrite when a
' setting changes after formLoaded is set. Loop A's phase count comes from a NumericUpDown, and
' loop B's from the selected index of a ComboBox, where index 0 leaves loop B without phases. A
' new phase count refills that loop's switching-frequency list from SequoiaFswList, preselects the
' entry matching the registers read through GetRegisterValue, then reruns the power-state checks.
' PS0 to PS3 form a descending chain in which each state may not exceed the one before it, except
' that in PWM-VID mode PS3 is bounded by the phase count instead of PS2. Action_7_11_Note45
' applies the same mode rule to panel visibility and PS3 spin box ranges.
Partial Public Class SequoiaPhaseAndFrequency
    Inherits System.Windows.Forms.Form

#Region " Action 7.11 Note 45 "
    ''' <summary>
    ''' there are additional preset for PS3 if ops mode is PWM-VID
    ''' </summary>
    Private Sub Action_7_11_Note45()
        ' Nothing changes until an operation mode is chosen; with no selection the panels, labels
        ' and PS3 ranges keep what they last had.
        If cboOperationMode.SelectedIndex <> -1 Then
            ' Having a mode clears any error on the selector's parent panel.
            SetError(cboOperationMode.Parent, "")
            ' POL/Telecom hides the PS state and PS3 panels of both loops; the labels are reset so
            ' switching away from PWM-VID does not keep the PSI wording.
            If cboOperationMode.SelectedItem.ToString = "POL/Telecom" Then
                pnlLoopAPsState.Visible = False
                pnlLoopAPS3.Visible = False
                pnlLoopBPsState.Visible = False
                pnlLoopBPS3.Visible = False

                lblLoopAPS3State.Text = "PS3 State"
                lblLoopBPS3State.Text = "PS3 State"
            ElseIf cboOperationMode.SelectedItem.ToString = "PWM-VID" Then
                ' In PWM-VID only PS3 stays visible, relabelled as the PSI/Low Performance mode
                ' setting.
                pnlLoopAPsState.Visible = False
                pnlLoopAPS3.Visible = True
                pnlLoopBPsState.Visible = False
                pnlLoopBPS3.Visible = True

                lblLoopAPS3State.Text = "PSI/Low Performance mode"
                lblLoopBPS3State.Text = "PSI/Low Performance mode"
            Else
                ' Any other mode shows every PS panel.
                pnlLoopAPsState.Visible = True
                pnlLoopAPS3.Visible = True
                pnlLoopBPsState.Visible = True
                pnlLoopBPS3.Visible = True

                lblLoopAPS3State.Text = "PS3 State"
                lblLoopBPS3State.Text = "PS3 State"
            End If

            ' PS3 ranges follow the rule the check routines enforce: phase count in PWM-VID, the
            ' PS2 value otherwise. Loop A's PS3 starts at 1 while loop B's may be 0. A
            ' NumericUpDown pulls its Value into a new Minimum..Maximum range, so lowering a
            ' Maximum here can change the current PS3 value and raise its ValueChanged handler.
            If cboOperationMode.SelectedItem.ToString = "PWM-VID" Then
                nudLoopAPS3State.Minimum = 1
                nudLoopAPS3State.Maximum = nudLoopANphMax.Value
                nudLoopBPS3State.Minimum = 0
                ' Loop B's phase count is the ComboBox index, so index 3 gives a PS3 range of 0 to
                ' 3.
                nudLoopBPS3State.Maximum = cboLoopBNphMax.SelectedIndex
            Else
                nudLoopAPS3State.Minimum = 1
                nudLoopAPS3State.Maximum = nudLoopAPS2State.Value
                nudLoopBPS3State.Minimum = 0
                nudLoopBPS3State.Maximum = nudLoopBPS2State.Value
            End If
        End If
    End Sub
#End Region

#Region " Loop A Controls"
    ''' <summary>
    ''' Validates loop A's power states as a chain, each required to be nonzero and within its
    ''' bound: PS0 against the phase count, PS1 against PS0, PS2 against PS1. With 6 phases and PS0
    ''' = 4, a PS1 of 5 is flagged with "Value must be &lt;= 4". A zero value gets the same message
    ''' text.
    ''' </summary>
    Private Sub CheckLoopAPsSettings()
        If nudLoopAPS0State.Value = 0 Or nudLoopAPS0State.Value > nudLoopANphMax.Value Then
            SetError(nudLoopAPS0State, "Value must be <= " + nudLoopANphMax.Value.ToString)
        Else
            SetError(nudLoopAPS0State, "")
        End If
        If nudLoopAPS1State.Value = 0 Or nudLoopAPS1State.Value > nudLoopAPS0State.Value Then
            SetError(nudLoopAPS1State, "Value must be <= " + nudLoopAPS0State.Value.ToString)
        Else
            SetError(nudLoopAPS1State, "")
        End If
        If nudLoopAPS2State.Value = 0 Or nudLoopAPS2State.Value > nudLoopAPS1State.Value Then
            SetError(nudLoopAPS2State, "Value must be <= " + nudLoopAPS1State.Value.ToString)
        Else
            SetError(nudLoopAPS2State, "")
        End If

        ' PS3 is checked only once an operation mode exists; in PWM-VID it is bounded by the phase
        ' count, otherwise by PS2, and zero is rejected in both cases.
        If cboOperationMode.SelectedIndex <> -1 Then
            If cboOperationMode.SelectedItem.ToString = "PWM-VID" Then
                If nudLoopAPS3State.Value = 0 Or nudLoopAPS3State.Value > nudLoopANphMax.Value Then
                    SetError(nudLoopAPS3State, "Value must be <= " + nudLoopANphMax.Value.ToString)
                Else
                    SetError(nudLoopAPS3State, "")
                End If
            Else
                If nudLoopAPS3State.Value = 0 Or nudLoopAPS3State.Value > nudLoopAPS2State.Value Then
                    SetError(nudLoopAPS3State, "Value must be <= " + nudLoopAPS2State.Value.ToString)
                Else
                    SetError(nudLoopAPS3State, "")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reacts to a new loop A phase count only after the form is loaded and a loop mode is chosen.
    ''' It rebuilds the frequency list, reports frequency and phase-limit errors, sets the PS3 range
    ''' for listed parts in PWM-VID, and revalidates the PS chain. Any exception is swallowed, so a
    ''' failure partway leaves the controls as they were at that point.
    ''' </summary>
    Private Sub nudLoopANphMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopANphMax.ValueChanged
        Dim ErrorString As String = ""
        Dim nud As NumericUpDown = sender

        Try
            If formLoaded And cboLoopMode.SelectedIndex <> -1 Then

                Dim NumPhases As Integer = Convert.ToInt32(nudLoopANphMax.Value)
                ' The LP0_OSRATE register value is the lookup key into the base-frequency table
                ' below.
                Dim LoopAOscillator As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_OSRATE)

                ' Only 1 to 8 phases have a table, picked by 8 - NumPhases, so 8 phases use entry
                ' 0 and 1 phase entry 7. Outside this range the list is left as it was and the
                ' phase-range message goes to the frequency panel.
                If nudLoopANphMax.Value > 0 And nudLoopANphMax.Value < 9 Then
                    cboLoopAFsw.Items.Clear()
                    For Each SW As Integer In SequoiaFswList(8 - NumPhases).Values
                        cboLoopAFsw.Items.Add(SW)
                    Next

                    Dim SwitchingIndex As Integer
                    Try
                        ' The base frequency comes from the table for the phase count currently
                        ' held in the LP0_NPH_MAX register, not the new spin box value.
                        Dim NumPhases2 As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_NPH_MAX)
                        Dim BaseSwitchingFrequency As Integer = SequoiaFswList(8 - NumPhases2)(LoopAOscillator)
                        ' The stored setting is turned into a key for the new phase count: with a
                        ' base of 125 and 4 phases, 50000 / (4 * 125) = 100, which is then
                        ' searched among the new table's keys. A missing oscillator key or a
                        ' conversion overflow lands in the Catch and clears the selection.
                        Dim FswValue As Integer = Convert.ToInt32(50000 / (nudLoopANphMax.Value * BaseSwitchingFrequency))
                        SwitchingIndex = Array.IndexOf(SequoiaFswList(8 - NumPhases).Keys.ToArray, FswValue)
                        If SwitchingIndex = -1 Then
                            cboLoopAFsw.Text = ""
                            ErrorString = "Select a switching frequency"
                        Else
                            ErrorString = ""
                        End If
                    Catch ex As Exception
                        SwitchingIndex = -1
                        ErrorString = "Select a switching frequency"
                    End Try

                    ' An index of -1 leaves the list unselected, so the user must pick a
                    ' frequency.
                    cboLoopAFsw.SelectedIndex = SwitchingIndex
                Else
                    ErrorString = "Valid phase numbers are 1 - 8"
                End If

                ' validate values
                If cboLoopAFsw.Enabled Then
                    ' The frequency error is shown only while the list is enabled; a disabled list
                    ' has its error cleared.
                    SetError(cboLoopAFsw.Parent, ErrorString)
                Else
                    SetError(cboLoopAFsw.Parent, "")
                End If

                btnWrite.Text = "Write to device*"
                ' ErrorString is reused for the loop-mode check, so it is reset here or the
                ' frequency message would land on the phase spin box.
                ErrorString = ""

                ' The loop mode text gives the phase split between loops, and loop A may not
                ' exceed the first figure, e.g. "6 + 2" rejects 7 phases. Unlisted modes impose no
                ' limit.
                Select Case cboLoopMode.SelectedItem.ToString
                    Case "8 + 0"
                        If nudLoopANphMax.Value > 8 Then
                            ErrorString = "valid number of phases <= 8"
                        End If
                    Case "7 + 1"
                        If nudLoopANphMax.Value > 7 Then
                            ErrorString = "valid number of phases <= 7"
                        End If
                    Case "6 + 2"
                        If nudLoopANphMax.Value > 6 Then
                            ErrorString = "valid number of phases <= 6"
                        End If
                    Case "5 + 3"
                        If nudLoopANphMax.Value > 5 Then
                            ErrorString = "valid number of phases <= 5"
                        End If
                    Case "4 + 4", "4 + 1"
                        If nudLoopANphMax.Value > 4 Then
                            ErrorString = "valid number of phases <= 4"
                        End If
                    Case "3 + 2", "3 + 1"
                        If nudLoopANphMax.Value > 3 Then
                            ErrorString = "valid number of phases <= 3"
                        End If
                    Case Else
                        ErrorString = ""
                End Select
                SetError(nudLoopANphMax, ErrorString)

                ' For the three listed part numbers in PWM-VID, PS3's range follows the new phase
                ' count, matching the bound CheckLoopAPsSettings applies next.
                If (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE14283A" Or
                    Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE18287A" Or
                    Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE14286A") AndAlso
                    cboOperationMode.SelectedIndex <> -1 AndAlso cboOperationMode.SelectedItem.ToString = "PWM-VID" Then
                    nudLoopAPS3State.Minimum = 1
                    nudLoopAPS3State.Maximum = nudLoopANphMax.Value
                End If

                ' Runs last so the PS checks see the new phase count and any updated PS3 range.
                CheckLoopAPsSettings()

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shared by both loops' frequency lists: with no selection the leftover text is cleared and an
    ''' error is placed on the list's parent panel. Any change, including the selection set by the
    ''' phase handlers, marks the write button.
    ''' </summary>
    Private Sub cboLoopFsw_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
                           Handles cboLoopAFsw.SelectedIndexChanged, cboLoopBFsw.SelectedIndexChanged
        Dim ErrorString As String = ""
        Dim cbo As ComboBox
        cbo = sender

        If cbo.SelectedIndex = -1 Then
            ErrorString = "Select a switching frequency"
            cbo.Text = ""
        Else
            ErrorString = ""
        End If
        SetError(cbo.Parent, ErrorString)
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Reacts to a new loop B phase setting, where the selected index is the phase count and index
    ''' 0 turns the loop's PS and frequency panels off. Unlike the loop A handler it has no outer
    ''' Try, so register or board lookup errors outside the inner block reach the caller.
    ''' </summary>
    Private Sub cboLoopBNphMax_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBNphMax.SelectedIndexChanged
        Dim ErrorString As String = ""
        Dim Index As Integer = -1

        ' This register read happens before the formLoaded check, so it runs on every index
        ' change; the LP1_NPH_MAX value selects the base-frequency table below.
        Dim LoopBOscillator As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_NPH_MAX)

        If formLoaded Then
            If cboLoopBNphMax.SelectedIndex > 0 Then
                cboLoopBFsw.Items.Clear()
                Dim NumPhases As Integer = cboLoopBNphMax.SelectedIndex
                Dim RegisterValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP1_OSRATE)
                Index = -1

                ' Only 1 to 4 phases rebuild the list; for a higher index the old list stays and
                ' ErrorString remains empty.
                If NumPhases >= 1 And NumPhases <= 4 Then
                    pnlLoopBPsState.Enabled = True


                    For Each Sw As Integer In SequoiaFswList(8 - NumPhases).Values
                        cboLoopBFsw.Items.Add(Sw)
                    Next

                    Dim SwitchingIndex As Integer
                    Try
                        Dim BaseSwitchingFrequency As Integer = SequoiaFswList(8 - LoopBOscillator)(RegisterValue)
                        ' Same conversion as loop A: with 2 phases and a base of 250, 50000 / (2 *
                        ' 250) = 100 becomes the key searched in the new table.
                        Dim key As Integer = CInt(50000 / (NumPhases * BaseSwitchingFrequency))
                        SwitchingIndex = Array.IndexOf(SequoiaFswList(8 - NumPhases).Keys.ToArray, key)
                        If SwitchingIndex = -1 Then
                            cboLoopBFsw.Text = ""
                            ErrorString = "Select a switching frequency"
                        Else
                            ErrorString = ""
                        End If
                    Catch ex As Exception
                        SwitchingIndex = -1
                        ErrorString = "Select a switching frequency"
                    End Try

                    cboLoopBFsw.SelectedIndex = SwitchingIndex
                End If

                ' validate values
                If cboLoopBNphMax.SelectedIndex > 0 And grpLoopB.Enabled Then
                    ' The frequency error only shows while loop B has phases and its group is
                    ' enabled.
                    SetError(cboLoopBFsw.Parent, ErrorString)
                Else
                    SetError(cboLoopBFsw.Parent, "")
                End If
            Else
                ' validate values
                SetError(nudLoopBPS0State, "")
                SetError(nudLoopBPS1State, "")
                SetError(nudLoopBPS2State, "")
                SetError(nudLoopBPS3State, "")
                SetError(cboLoopBFsw.Parent, "")
            End If

            ' No selection is an error; index 0 disables the PS3, PS state and frequency panels; a
            ' real count enables them and reruns the PS chain check. pnlLoopBPsState is enabled
            ' only in the 1 to 4 phase branch above.
            If cboLoopBNphMax.SelectedIndex = -1 Then
                ErrorString = "Select a phase setting"
                SetError(cboLoopBNphMax.Parent, ErrorString)
            ElseIf cboLoopBNphMax.SelectedIndex = 0 Then
                pnlLoopBPS3.Enabled = False
                pnlLoopBPsState.Enabled = False
                pnlLoopBFsw.Enabled = False
                SetError(cboLoopBNphMax.Parent, "")
            Else
                pnlLoopBPS3.Enabled = True
                pnlLoopBFsw.Enabled = True
                cboLoopBFsw.Enabled = True
                nudLoopBMaxDutyCycle.Enabled = True
                CheckLoopBPsSettings()
                If cboLoopBNphMax.SelectedIndex = 0 Then
                    SetError(cboLoopBFsw.Parent, "")
                End If
            End If
            ' As for loop A, listed parts in PWM-VID get a PS3 range of 0 to the phase count.
            If (Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE14283A" Or
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE18287A" Or
                        Board.Group(SelectedGroupIndex).Device(SelectedDeviceIndex).PartNumber = "XDPE14286A") And
                        cboOperationMode.SelectedIndex <> -1 AndAlso cboOperationMode.SelectedItem.ToString = "PWM-VID" Then
                nudLoopBPS3State.Minimum = 0
                nudLoopBPS3State.Maximum = cboLoopBNphMax.SelectedIndex
            End If
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Shared change handler that only marks unsaved changes, and only after formLoaded so loading
    ''' values does not mark the form.
    ''' </summary>
    Private Sub nudLoopAMaxDutyCycle_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles nudLoopAMaxDutyCycle.ValueChanged,
                        nudLoopBMaxDutyCycle.ValueChanged,
                        chkLoopBUseDoubler.CheckedChanged,
                        chkAutoPhaseDetect.CheckedChanged, chkLoopAUseDoubler.CheckedChanged

        If formLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nud_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles _
                nudLoopANphMax.Leave, nudLoopAMaxDutyCycle.Leave, nudLoopBMaxDutyCycle.Leave
        ' change the textbox to value specfied by the numericupdown and it's formatting specification
        Dim nudTemp As NumericUpDown = sender
        ' Controls(1) of a NumericUpDown is its edit box; if it was left empty the value is
        ' written back, e.g. 3.5 with two decimal places becomes "3.50" through the format "0.00".
        If nudTemp.Controls.Item(1).Text = "" Then
            nudTemp.Controls.Item(1).Text = Format(nudTemp.Value, "0.".PadRight(nudTemp.DecimalPlaces + 2, "0"c))
        End If
    End Sub
#End Region


#Region " Loop B Controls "
    ''' <summary>
    ''' Loop B version of the chain check, bounded by the ComboBox index. PS3 has no zero check,
    ''' matching its spin box Minimum of 0, and all four errors are cleared rather than checked when
    ''' the loop has no phases.
    ''' </summary>
    Private Sub CheckLoopBPsSettings()
        Dim NumPhases As Integer = cboLoopBNphMax.SelectedIndex

        If NumPhases > 0 Then
            If nudLoopBPS0State.Value = 0 Or nudLoopBPS0State.Value > NumPhases Then
                SetError(nudLoopBPS0State, "Value must be <= " + cboLoopBNphMax.SelectedIndex.ToString)
            Else
                SetError(nudLoopBPS0State, "")
            End If
            If nudLoopBPS1State.Value = 0 Or nudLoopBPS1State.Value > nudLoopBPS0State.Value Then
                SetError(nudLoopBPS1State, "Value must be <= " + nudLoopBPS0State.Value.ToString)
            Else
                SetError(nudLoopBPS1State, "")
            End If
            If nudLoopBPS2State.Value = 0 Or nudLoopBPS2State.Value > nudLoopBPS1State.Value Then
                SetError(nudLoopBPS2State, "Value must be <= " + nudLoopBPS1State.Value.ToString)
            Else
                SetError(nudLoopBPS2State, "")
            End If

            If cboOperationMode.SelectedIndex <> -1 Then
                If cboOperationMode.SelectedItem.ToString = "PWM-VID" Then
                    ' In PWM-VID, PS3 may be any value up to the phase count; otherwise up to PS2.
                    If nudLoopBPS3State.Value > cboLoopBNphMax.SelectedIndex Then
                        SetError(nudLoopBPS3State, "Value must be <= " + cboLoopBNphMax.SelectedIndex.ToString)
                    Else
                        SetError(nudLoopBPS3State, "")
                    End If
                Else
                    If nudLoopBPS3State.Value > nudLoopBPS2State.Value Then
                        SetError(nudLoopBPS3State, "Value must be <= " + nudLoopBPS2State.Value.ToString)
                    Else
                        SetError(nudLoopBPS3State, "")
                    End If
                End If
            End If
        Else
            SetError(nudLoopBPS0State, "")
            SetError(nudLoopBPS1State, "")
            SetError(nudLoopBPS2State, "")
            SetError(nudLoopBPS3State, "")
        End If
    End Sub

    ' when loop A ps state changes
    Private Sub nudLoopAPowerState_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles _
                nudLoopAPS0State.ValueChanged,
                nudLoopAPS1State.ValueChanged,
                nudLoopAPS2State.ValueChanged,
                nudLoopAPS3State.ValueChanged

        ' A change to one state moves the bound of the next, so the whole chain is rechecked
        ' rather than just the sender.
        If formLoaded Then
            CheckLoopAPsSettings()
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub nudLoopBPowerState_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles _
                nudLoopBPS0State.ValueChanged,
                nudLoopBPS1State.ValueChanged,
                nudLoopBPS2State.ValueChanged,
                nudLoopBPS3State.ValueChanged

        If formLoaded Then
            ' With loop B at 0 phases its PS changes are neither checked nor marked unsaved; a
            ' missing selection (-1) still passes, and CheckLoopBPsSettings then clears all four
            ' errors.
            If cboLoopBNphMax.SelectedIndex <> 0 Then
                CheckLoopBPsSettings()

                btnWrite.Text = "Write to device*"
            End If
        End If
    End Sub
#End Region

End Class
