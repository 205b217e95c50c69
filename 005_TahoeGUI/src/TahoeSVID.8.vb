' Maps raw SVID register codes to voltage strings on the Tahoe SVID form, using the VID table
' selected for each of two loops, A and B. When a loop's VID table selection changes, that loop's
' voltage-dependent controls are refilled through PopulateVoutComboBox, and CheckVIDTableErrors
' then sets protocol-versus-table warnings on both loops. Each control's register comes from
' ControlDictionary, keyed by the control's Name, and its value is read for the current
' SelectedGroupIndex and SelectedDeviceIndex. Controls that are disabled and not listed in
' lstAlwaysUpdate are skipped or left without a selection. Most change handlers act only once
' FormLoaded is set, and then put an asterisk on btnWrite's caption.
Imports System.Windows.Forms.Control

Partial Public Class TahoeSVID
    Inherits System.Windows.Forms.Form

    'This form is used to modify the SVID table and VBoot

#Region "Private Form Handlers"

    ''' <summary>
    ''' Rebuilds one voltage control from its register value for the given VID table code (0, 1 or
    ''' 3; 2 and any other value count as no table). A ComboBox gets a fresh item list and a
    ''' selection; a TextBox gets only the formatted voltage. Both ByRef parameters are only read.
    ''' </summary>
    Private Sub PopulateVoutComboBox(ByRef controlItem As Control, ByRef vidTableValue As Integer)
        ' Exact type equality is used, so a control derived from ComboBox or TextBox falls through
        ' to the message box at the end.
        If controlItem.GetType = GetType(ComboBox) Then
            Dim currentComboBox As ComboBox = CType(controlItem, ComboBox)
            ' ControlDictionary must hold the control's Name, or the lookup fails before anything
            ' is changed.
            Dim tmpRegister As RegisterClass = ControlDictionary(currentComboBox.Name)
            Dim registerValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRegister)
            ' Clearing first means every branch below starts from an empty list, including the
            ' Case Else branches that add nothing.
            currentComboBox.Items.Clear()

            Select Case controlItem.Name
                Case cboLoopAVoutMax.Name, cboLoopBVoutMax.Name 'Vout Max controls
                    ' The VoutMax lists hold "0.000" at index 0 for register 0, then one entry per
                    ' register code from 193 upward. Index k therefore stands for register 192 +
                    ' k.
                    Select Case vidTableValue
                        Case 0 '6.2 mV table
                            currentComboBox.Items.Add("0.000")
                            ' Codes 193 to 243 give 51 entries stepping 0.04 from 0.530 to 2.530;
                            ' for example, code 200 gives 0.53 + 0.04 * 7 = "0.810" at index 8.
                            For i = 193 To 243
                                currentComboBox.Items.Add(Format(0.53 + 0.04 * (i - 193), "0.000"))
                            Next i
                            ' A disabled control that isn't always updated keeps its refilled item
                            ' list but gets no selection and no error change.
                            If (Not currentComboBox.Enabled And Not lstAlwaysUpdate.Contains(currentComboBox)) Then Return
                            ' Nonzero codes below 193 have no entry in the list, so the box is
                            ' blanked and flagged instead of selected.
                            If registerValue < 193 And registerValue <> 0 Then
                                currentComboBox.SelectedIndex = -1
                                SetError(currentComboBox, "Please select a valid value.")
                                currentComboBox.Text = ""
                            ElseIf registerValue = 0 Then
                                currentComboBox.SelectedIndex = 0
                            Else
                                'Since VoutMax is rounding up, we should not attempt to find the closest value in our list
                                Dim strVoutMax As String = Format(0.53 + 0.04 * (registerValue - 193), "0.000")
                                ' The register's voltage is formatted exactly like the list
                                ' entries and matched as a string. A code above the list's last
                                ' entry (243 here) yields a string that isn't found and ends in
                                ' the error branch.
                                Dim indexFound As Integer = -1
                                For i = 0 To currentComboBox.Items.Count - 1
                                    If currentComboBox.Items.Item(i).ToString = strVoutMax Then
                                        indexFound = i
                                        Exit For
                                    End If
                                Next i
                                ' A found match clears any earlier error; a miss blanks the text
                                ' so no stale voltage stays shown.
                                If indexFound = -1 Then
                                    'string not found
                                    currentComboBox.SelectedIndex = -1
                                    SetError(currentComboBox, "Please select a valid value.")
                                    currentComboBox.Text = ""
                                Else
                                    currentComboBox.SelectedIndex = indexFound
                                    SetError(currentComboBox, "")
                                End If
                            End If
                        ' Same mapping as table 0, but with 0.02 steps from 0.265 over codes 193
                        ' to 255; code 200 gives 0.265 + 0.14 = "0.405".
                        Case 1 '5mV table
                            currentComboBox.Items.Add("0.000")
                            For i = 193 To 255
                                currentComboBox.Items.Add(Format(0.265 + 0.02 * (i - 193), "0.000"))
                            Next i
                            If (Not currentComboBox.Enabled And Not lstAlwaysUpdate.Contains(currentComboBox)) Then Return
                            If registerValue < 193 And registerValue <> 0 Then
                                currentComboBox.SelectedIndex = -1
                                SetError(currentComboBox, "Please select a valid value.")
                                currentComboBox.Text = ""
                            ElseIf registerValue = 0 Then
                                currentComboBox.SelectedIndex = 0
                            Else
                                'Since VoutMax is rounding up, we should not attempt to find the closest value in our list
                                Dim strVoutMax As String = Format(0.265 + 0.02 * (registerValue - 193), "0.000")
                                Dim indexFound As Integer = -1
                                For i = 0 To currentComboBox.Items.Count - 1
                                    If currentComboBox.Items.Item(i).ToString = strVoutMax Then
                                        indexFound = i
                                        Exit For
                                    End If
                                Next i
                                If indexFound = -1 Then
                                    'string not found
                                    currentComboBox.SelectedIndex = -1
                                    SetError(currentComboBox, "Please select a valid value.")
                                    currentComboBox.Text = ""
                                Else
                                    currentComboBox.SelectedIndex = indexFound
                                    SetError(currentComboBox, "")
                                End If
                            End If
                        ' Codes 193 to 255 with 0.04 steps from 0.230, so code 255 gives 0.23 +
                        ' 0.04 * 62 = "2.710" as the last entry.
                        Case 3 '7.8mV table
                            currentComboBox.Items.Add("0.000")
                            For i = 193 To 255
                                currentComboBox.Items.Add(Format(0.23 + 0.04 * (i - 193), "0.000"))
                            Next i
                            If (Not currentComboBox.Enabled And Not lstAlwaysUpdate.Contains(currentComboBox)) Then Return
                            If registerValue < 193 And registerValue <> 0 Then
                                currentComboBox.SelectedIndex = -1
                                SetError(currentComboBox, "Please select a valid value.")
                                currentComboBox.Text = ""
                            ElseIf registerValue = 0 Then
                                currentComboBox.SelectedIndex = 0
                            Else
                                'Since VoutMax is rounding up, we should not attempt to find the closest value in our list
                                Dim strVoutMax As String = Format(0.23 + 0.04 * (registerValue - 193), "0.000")
                                Dim indexFound As Integer = -1
                                For i = 0 To currentComboBox.Items.Count - 1
                                    If currentComboBox.Items.Item(i).ToString = strVoutMax Then
                                        indexFound = i
                                        Exit For
                                    End If
                                Next i
                                If indexFound = -1 Then
                                    'string not found
                                    currentComboBox.SelectedIndex = -1
                                    SetError(currentComboBox, "Please select a valid value.")
                                    currentComboBox.Text = ""
                                Else
                                    currentComboBox.SelectedIndex = indexFound
                                    SetError(currentComboBox, "")
                                End If
                            End If
                        ' An unknown table code leaves the box empty and unselected. Only code 2
                        ' clears the error; every other unknown code sets one.
                        Case Else
                            currentComboBox.Items.Clear()
                            currentComboBox.SelectedIndex = -1
                            Dim errorMessage As String = ""
                            If vidTableValue <> 2 Then
                                'If vid table is set to invalid value, 2 (reserved), then don't display an error message
                                errorMessage = "Please select a valid value"
                            End If
                            SetError(currentComboBox, errorMessage)
                    End Select
                Case Else 'Vboot, cboLoopAI2CVoutMax, cboLoopAI2CIVID1VID, cboLoopAI2CIVID2VID, cboLoopAI2CIVID3VID, cboLoopBVboot, cboLoopBI2CVoutMax, cboLoopBI2CIVID1VID, cboLoopBI2CIVID2VID, cboLoopBI2CIVID3VID
                    ' For these controls the item index equals the register code, because entry i
                    ' is the voltage for code i and entry 0 is "0.000".
                    Select Case vidTableValue
                        Case 0 '6.25 mV table
                            currentComboBox.Items.Add("0.000")
                            ' Table 0 gives 207 entries, for codes 0 to 206; code 100 selects
                            ' index 100, shown as 0.5 + 0.01 * 99 = "1.490".
                            For i = 1 To 206
                                currentComboBox.Items.Add(Format(0.5 + 0.01 * (i - 1), "0.000"))
                            Next i
                            If (Not currentComboBox.Enabled And Not lstAlwaysUpdate.Contains(currentComboBox)) Then Return
                            ' Any code past the last index cannot be selected, so the box is
                            ' blanked and flagged; for table 0 that is any code above 206.
                            If registerValue > currentComboBox.Items.Count - 1 Then
                                currentComboBox.SelectedIndex = -1
                                SetError(currentComboBox, "Please select a valid value.")
                                currentComboBox.Text = ""
                            Else
                                ' Success sets no error here, so an error already on the control
                                ' stays until something else clears it.
                                currentComboBox.SelectedIndex = registerValue
                            End If
                        ' Table 1 gives 256 entries in 0.005 steps from 0.250, so code 255 shows
                        ' "1.520".
                        Case 1 '5mV table
                            currentComboBox.Items.Add("0.000")
                            For i = 1 To 255
                                currentComboBox.Items.Add(Format(0.25 + 0.005 * (i - 1), "0.000"))
                            Next i
                            If (Not currentComboBox.Enabled And Not lstAlwaysUpdate.Contains(currentComboBox)) Then Return
                            If registerValue > currentComboBox.Items.Count - 1 Then
                                currentComboBox.SelectedIndex = -1
                                SetError(currentComboBox, "Please select a valid value.")
                                currentComboBox.Text = ""
                            Else
                                currentComboBox.SelectedIndex = registerValue
                            End If
                        ' Table 3 gives 256 entries in 0.01 steps from 0.200, so code 255 shows
                        ' "2.740".
                        Case 3 '7.8mV table
                            currentComboBox.Items.Add("0.000")
                            For i = 1 To 255
                                currentComboBox.Items.Add(Format(0.2 + 0.01 * (i - 1), "0.000"))
                            Next i
                            If (Not currentComboBox.Enabled And Not lstAlwaysUpdate.Contains(currentComboBox)) Then Return
                            If registerValue > currentComboBox.Items.Count - 1 Then
                                currentComboBox.SelectedIndex = -1
                                SetError(currentComboBox, "Please select a valid value.")
                                currentComboBox.Text = ""
                            Else
                                currentComboBox.SelectedIndex = registerValue
                            End If
                        ' Same handling as the VoutMax Case Else: empty list, no selection, and an
                        ' error for every code except 2.
                        Case Else
                            currentComboBox.Items.Clear()
                            currentComboBox.SelectedIndex = -1
                            Dim errorMessage As String = ""
                            If vidTableValue <> 2 Then
                                'If vid table is set to invalid value, 2 (reserved), then don't display an error message
                                errorMessage = "Please select a valid value"
                            End If
                            SetError(currentComboBox, errorMessage)
                    End Select
            End Select
        ElseIf controlItem.GetType = GetType(TextBox) Then
            ' A TextBox shows only the computed voltage, with no range check. A large code such as
            ' 300 on table 1 still formats as 0.25 + 0.005 * 299 = "1.745".
            Dim currentTextBox As TextBox = CType(controlItem, TextBox)
            Dim tmpRegister As RegisterClass = ControlDictionary(currentTextBox.Name)
            Dim registerValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, tmpRegister)

            ' The formulas match the non-VoutMax ComboBox lists, so a text box and a list for the
            ' same register and table show the same string.
            Select Case vidTableValue
                Case 0 '6.25 mV table
                    If registerValue = 0 Then
                        currentTextBox.Text = "0.000"
                    Else
                        currentTextBox.Text = Format(0.5 + 0.01 * (registerValue - 1), "0.000")
                    End If
                Case 1 '5mV table
                    If registerValue = 0 Then
                        currentTextBox.Text = "0.000"
                    Else
                        currentTextBox.Text = Format(0.25 + 0.005 * (registerValue - 1), "0.000")
                    End If
                Case 3 '7.8 mV table
                    If registerValue = 0 Then
                        currentTextBox.Text = "0.000"
                    Else
                        currentTextBox.Text = Format(0.2 + 0.01 * (registerValue - 1), "0.000")
                    End If
                ' Any unknown table code, including 2, shows "N/A" instead of a voltage.
                Case Else
                    currentTextBox.Text = "N/A"
            End Select
        Else
            ' Any control type other than ComboBox or TextBox only raises this message and changes
            ' nothing.
            MsgBox("PopulateVoutComboBox has been called with an invalid Control Type.")
        End If
    End Sub

    ''' <summary>
    ''' Returns the position of the first "1" character in the 4-character string from Int2Bin,
    ''' counted from the left, or -1 if there is none. For a string such as "0100" the result is 1.
    ''' </summary>
    Private Function CalculateSRSlowIndex(ByRef registerValue As Integer) As Integer
        Dim binaryRegValue As String = Int2Bin(registerValue, 4)
        Dim slowRampIndex As Integer = -1
        ' The loop returns as soon as it meets a "1", so only the leftmost set character counts.
        For i = 0 To 3
            If CDbl(binaryRegValue.Substring(i, 1)) = 1 Then
                slowRampIndex = i
                Return slowRampIndex
            End If
        Next
        ' Reached only when all four characters are "0".
        Return slowRampIndex
    End Function

    ''' <summary>
    ''' Runs the same protocol-to-table check for loop A and then loop B. Only protocol indexes 1,
    ''' 2, 4, 5 and 7 are checked; any other protocol index leaves the message empty.
    ''' </summary>
    Private Sub CheckVIDTableErrors()
        'Display warnings if the decoding doesn't match the protocol selected. VR12 protocol should go with 4'b0001, VR12.5 towards 10mV table VID 4'b0010, VR13 Vcore towards 10mV table VID 4'b0100, 
        'VR13 towards 5mV table VID 4'b0010, IMVP8 4'b0020, VR13 non-Vcore 4'b0010. If the user selects another value, display a warning message.
        Dim currentValue As Integer = cboLoopAProtocolID.SelectedIndex
        ' Starting from an empty message means a protocol and table that match clear any earlier
        ' warning on the VID table box.
        Dim warningMessage As String = ""
        If currentValue = 1 Then '4'b0001
            If cboLoopAVIDTable.SelectedIndex <> 1 Then warningMessage = "You should select 5mV table for VR12/IMVP7 applications"
        ElseIf currentValue = 2 Then '4'b0010
            If cboLoopAVIDTable.SelectedIndex = 1 Then warningMessage = "You should select 10mV table for VR12.5 applications"
        ElseIf currentValue = 4 Then '4'b0100
            If cboLoopAVIDTable.SelectedIndex = 1 Then warningMessage = "You should select 10mV table for VR13 Vcore applications"
        ElseIf currentValue = 5 Then '4'b0010
            If cboLoopAVIDTable.SelectedIndex <> 1 Then warningMessage = "You should select 5mV table for IMVP8 applications"
        ElseIf currentValue = 7 Then '4'b0010
            If cboLoopAVIDTable.SelectedIndex <> 1 Then warningMessage = "You should select 5mV table for VR13 Non-Vcore applications"
        End If
        ' Indexes 1, 5 and 7 expect VID table index 1, while indexes 2 and 4 warn when index 1 is
        ' chosen.
        SetWarning(cboLoopAVIDTable, warningMessage)

        ' Loop B repeats the same rules on its own protocol and VID table boxes, with the message
        ' reset first.
        currentValue = cboLoopBProtocolID.SelectedIndex
        warningMessage = ""
        If currentValue = 1 Then '4'b0001
            If cboLoopBVIDTable.SelectedIndex <> 1 Then warningMessage = "You should select 5mV table for VR12/IMVP7 applications"
        ElseIf currentValue = 2 Then '4'b0010
            If cboLoopBVIDTable.SelectedIndex = 1 Then warningMessage = "You should select 10mV table for VR12.5 applications"
        ElseIf currentValue = 4 Then '4'b0100
            If cboLoopBVIDTable.SelectedIndex = 1 Then warningMessage = "You should select 10mV table for VR13 Vcore applications"
        ElseIf currentValue = 5 Then '4'b0010
            If cboLoopBVIDTable.SelectedIndex <> 1 Then warningMessage = "You should select 5mV table for IMVP8 applications"
        ElseIf currentValue = 7 Then '4'b0010
            If cboLoopBVIDTable.SelectedIndex <> 1 Then warningMessage = "You should select 5mV table for VR13 Non-Vcore applications"
        End If
        SetWarning(cboLoopBVIDTable, warningMessage)
    End Sub

#Region "Form Load, Ok, Cancel Clicked"

    ''' <summary>
    ''' Turns the power state and pin alert controls on or off together with the emulator check box.
    ''' </summary>
    Private Sub chkEnableSVIDEmulatorThroughI2C_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkEnableSVIDEmulatorThroughI2C.CheckedChanged
        ' Without this guard, setting the check box while the form loads would refresh the
        ' controls and mark the form changed.
        If FormLoaded Then
            If chkEnableSVIDEmulatorThroughI2C.Checked Then
                cboPowerState.Enabled = True
                nudPinAlert.Enabled = True
                ' The controls are enabled before RefreshForm runs, so they are treated as live
                ' controls when refreshed.
                RefreshForm(cboPowerState)
                RefreshForm(nudPinAlert)
            Else
                cboPowerState.Enabled = False
                nudPinAlert.Enabled = False
                ' Disabled controls have their errors cleared so stale messages don't stay on
                ' controls the user cannot edit.
                SetError(cboPowerState, "")
                SetError(nudPinAlert, "")
            End If
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Reloads only the power state and pin alert controls, whether or not they are enabled.
    ''' </summary>
    Private Sub btnSvidRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSvidRefresh.Click
        RefreshForm(cboPowerState)
        RefreshForm(nudPinAlert)
    End Sub

    ''' <summary>
    ''' This handler has no FormLoaded check, so it also runs and marks btnWrite while the form is
    ''' loading.
    ''' </summary>
    Private Sub cboInputPowerSensorSVIDAddress_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboInputPowerSensorSVIDAddress.SelectedIndexChanged
        ' Only item 13 enables the rail group; any other selection, including -1, disables it.
        If cboInputPowerSensorSVIDAddress.SelectedIndex = 13 Then
            grpInputPowerSensorRail.Enabled = True
            RefreshForm(grpInputPowerSensorRail)
        Else
            grpInputPowerSensorRail.Enabled = False
            ' The rail group's messages are cleared while it is disabled so no errors show for
            ' settings that aren't in use.
            ClearMessages(grpInputPowerSensorRail, True)
        End If
        Dim currentControl As ComboBox = CType(sender, ComboBox)
        Dim errorMessage As String = ""
        ' A selection of -1 means nothing is chosen, which is the only case flagged here.
        If currentControl.SelectedIndex = -1 Then
            errorMessage = "Select a valid item."
        Else
            ' Nothing, not an empty string, clears the error here; the VID table handlers do the
            ' same.
            errorMessage = Nothing
        End If
        SetError(currentControl, errorMessage)
        btnWrite.Text = "Write to device*"
    End Sub

#End Region

#End Region

#Region "Tahoe Specific Form Handlers"

    ''' <summary>
    ''' Refills every loop A control whose lookup depends on the VID table, then rechecks the
    ''' protocol warnings for both loops.
    ''' </summary>
    Private Sub cboLoopAVIDTable_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopAVIDTable.SelectedIndexChanged
        Dim controlList As New List(Of Control)
        'VbootVIDOffset, VRHot2ndDeglitchTimeout use Byte 7 and have no dependency on VID Offset
        'VoutMax, Vboot are set with byte 0 and have no dependency on VID Offset
        'I2CVBootVoltage uses byte 0 value to locate the voltage.
        'I2CVoutMax uses byte 1 value for lookup table
        'svidRegIVID1VID, svidRegIVID2VID & Svid(0x3C  VID Address)
        'svidRegIVID3VID(0x3E VID Address) uses byte 2/3 value for lookup table. It has same lookup table with byte 0 VID value
        'Remaining values are independent, so don't need to be added to this list.
        controlList.Add(cboLoopAVboot)
        ' The loop A VID text box is listed too, and PopulateVoutComboBox handles it through its
        ' TextBox branch.
        controlList.Add(cboLoopAVoutMax)
        controlList.Add(cboLoopAI2CVoutMax)
        controlList.Add(txtLoopAI2CVID)
        controlList.Add(cboLoopAI2CWP0)
        controlList.Add(cboLoopAI2CWP1)
        controlList.Add(cboLoopAI2CWP2)
        controlList.Add(cboLoopAI2CWP3)
        controlList.Add(cboLoopAI2CWP4)
        controlList.Add(cboLoopAI2CIVID1VID)
        controlList.Add(cboLoopAI2CIVID2VID)
        controlList.Add(cboLoopAI2CIVID3VID)
        ' Sender is cast to ComboBox, so this handler can only be attached to combo box events.
        Dim currentControl As ComboBox = CType(sender, ComboBox)
        Dim errorMessage As String = ""
        If currentControl.SelectedIndex = -1 Then
            errorMessage = "Select a valid item."
        Else
            errorMessage = Nothing
        End If
        SetError(currentControl, errorMessage)
        ' Controls that are disabled and not in lstAlwaysUpdate are skipped completely and keep
        ' their current items.
        For Each controlItem As Control In controlList
            If (controlItem.Enabled Or lstAlwaysUpdate.Contains(controlItem)) Then
                ' Combo index 2 is passed as table code 3. Other indexes pass through unchanged,
                ' so -1 ends in PopulateVoutComboBox's Case Else and shows an error.
                If cboLoopAVIDTable.SelectedIndex = 2 Then
                    Call PopulateVoutComboBox(controlItem, 3)
                Else
                    ' The VID table index is read before the refill and written back afterward, so
                    ' the loop A VID table box ends each pass with the selection it had before.
                    Dim tmpValue As Integer = 0
                    With cboLoopAVIDTable
                        tmpValue = .SelectedIndex
                        PopulateVoutComboBox(controlItem, tmpValue)
                        .SelectedIndex = tmpValue
                    End With
                End If
            End If
        Next controlItem
        ' Runs after all refills so the warnings match the table that is now selected.
        CheckVIDTableErrors()
    End Sub

    ''' <summary>
    ''' Loop B copy of the loop A handler, using loop B's controls and VID table box.
    ''' </summary>
    Private Sub cboLoopBVIDTable_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopBVIDTable.SelectedIndexChanged
        Dim controlList As New List(Of Control)
        'VbootVIDOffset, VRHot2ndDeglitchTimeout use Byte 7 and have no dependency on VID Offset
        'VoutMax, Vboot are set with byte 0 and have no dependency on VID Offset
        'I2CVBootVoltage uses byte 0 value to locate the voltage.
        'I2CVoutMax uses byte 1 value for lookup table
        'svidRegIVID1VID, svidRegIVID2VID & Svid(0x3C  VID Address)
        'svidRegIVID3VID(0x3E VID Address) uses byte 2/3 value for lookup table. It has same lookup table with byte 0 VID value
        'Remaining values are independent, so don't need to be added to this list.
        controlList.Add(cboLoopBVboot)
        controlList.Add(cboLoopBVoutMax)
        controlList.Add(cboLoopBI2CVoutMax)
        controlList.Add(txtLoopBI2CVID)
        controlList.Add(cboLoopBI2CWP0)
        controlList.Add(cboLoopBI2CWP1)
        controlList.Add(cboLoopBI2CWP2)
        controlList.Add(cboLoopBI2CWP3)
        controlList.Add(cboLoopBI2CWP4)
        controlList.Add(cboLoopBI2CIVID1VID)
        controlList.Add(cboLoopBI2CIVID2VID)
        controlList.Add(cboLoopBI2CIVID3VID)
        Dim currentControl As ComboBox = CType(sender, ComboBox)
        Dim errorMessage As String = ""
        If currentControl.SelectedIndex = -1 Then
            errorMessage = "Select a valid item."
        Else
            errorMessage = Nothing
        End If
        SetError(currentControl, errorMessage)
        For Each controlItem As Control In controlList
            If (controlItem.Enabled Or lstAlwaysUpdate.Contains(controlItem)) Then
                ' Same mapping as loop A: combo index 2 is passed as table code 3.
                If cboLoopBVIDTable.SelectedIndex = 2 Then
                    Call PopulateVoutComboBox(controlItem, 3)
                Else
                    ' Reads and restores loop B's VID table index around each refill, as the loop
                    ' A handler does.
                    Dim tmpValue As Integer = 0
                    With cboLoopBVIDTable
                        tmpValue = .SelectedIndex
                        PopulateVoutComboBox(controlItem, tmpValue)
                        .SelectedIndex = tmpValue
                    End With
                End If
            End If
        Next controlItem
        ' CheckVIDTableErrors also resets loop A's warning, which reflects loop A's current
        ' selections.
        CheckVIDTableErrors()
    End Sub

    ''' <summary>
    ''' Argument 0 selects loop A's Vout settings on the main form; the loop B button passes 1.
    ''' </summary>
    Private Sub btnLoopALoadlineSlope_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLoopALoadlineSlope.Click
        frmMain.TahoeShowVoutSettings(0)
    End Sub

    Private Sub btnLoopBLoadlineSlope_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLoopBLoadlineSlope.Click
        frmMain.TahoeShowVoutSettings(1)
    End Sub

    ''' <summary>
    ''' Shared by both loops' address base boxes; the sender decides which box gets the first error
    ''' check.
    ''' </summary>
    Private Sub cboAddressBase_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBAddressBase.SelectedIndexChanged, cboLoopAAddressBase.SelectedIndexChanged
        If FormLoaded Then
            Dim currentControl As ComboBox = CType(sender, ComboBox)
            If currentControl.SelectedIndex = -1 Then
                SetError(currentControl, "Select a valid value")
            Else
                SetError(currentControl, "")
                ' Action_6_4 runs only for a valid selection, so an empty box never triggers it.
                Call Action_6_4() 'Address Base
            End If
            ' A duplicate is always reported on loop B's box, even when loop A was the one that
            ' changed.
            If cboLoopAAddressBase.SelectedIndex = cboLoopBAddressBase.SelectedIndex And cboLoopBAddressBase.Enabled = True And cboLoopBAddressBase.SelectedIndex <> 14 Then 'SelectedIndex = 14 would be for 'Disabled'
                SetError(cboLoopBAddressBase, "SVID Address needs to be different.")
            ElseIf cboLoopAAddressBase.SelectedIndex <> cboLoopBAddressBase.SelectedIndex And cboLoopAAddressBase.SelectedIndex <> -1 And cboLoopBAddressBase.SelectedIndex <> -1 Then
                ' The error is cleared only when both boxes have a selection and they differ; an
                ' equal pair with loop B disabled keeps its current error.
                SetError(cboLoopBAddressBase, "")
            End If
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Both loops' check boxes only mark the form as changed, and only after loading.
    ''' </summary>
    Private Sub chkRejectVIDOverVoutMax_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkLoopARejectVIDOverVoutMax.CheckedChanged, chkLoopBRejectVIDOverVoutMax.CheckedChanged
        If FormLoaded Then btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Both loop handlers rebuild their control list on every check change and hand it to
    ''' CheckSVIDEmulationState.
    ''' </summary>
    Private Sub chkLoopAI2CEnabledWriteFunction_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoopAI2CEnabledWriteFunction.CheckedChanged
        LoopACheckSVIDEmulationState()
    End Sub

    Private Sub chkLoopBI2CEnabledWriteFunction_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopBI2CEnabledWriteFunction.CheckedChanged
        LoopBCheckSVIDEmulationState()
    End Sub

    ''' <summary>
    ''' Check whether SVID Emulation through I2C is enabled or not. If enabled, allow the related controls to be used.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoopACheckSVIDEmulationState()
        ' This list covers every loop A I2C emulation control, which includes more controls than
        ' the VID table handler refills on a table change.
        Dim tmpList As New List(Of Control)
        tmpList.Add(cboLoopAI2CSRSlow)
        tmpList.Add(cboLoopAI2CVoutMax)
        tmpList.Add(cboLoopAI2CPowerState)
        tmpList.Add(nudLoopAI2CVIDOffset)
        tmpList.Add(nudLoopAI2CPinAlert)
        tmpList.Add(cboLoopAI2CWP0)
        tmpList.Add(cboLoopAI2CWP1)
        tmpList.Add(cboLoopAI2CWP2)
        tmpList.Add(cboLoopAI2CWP3)
        tmpList.Add(cboLoopAI2CWP4)
        tmpList.Add(cboLoopAI2CIVID1VID)
        tmpList.Add(nudLoopAI2CIVID1I)
        tmpList.Add(cboLoopAI2CIVID2VID)
        tmpList.Add(nudLoopAI2CIVID2I)
        tmpList.Add(cboLoopAI2CIVID3VID)
        tmpList.Add(nudLoopAI2CIVID3I)
        tmpList.Add(cboLoopAI2CMultiVRConfigBit0)
        tmpList.Add(cboLoopAI2CMultiVRConfigBit1)
        CheckSVIDEmulationState(chkLoopAI2CEnabledWriteFunction, tmpList)
    End Sub

    ''' <summary>
    ''' Check whether SVID Emulation through I2C is enabled or not. If enabled, allow the related controls to be used.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoopBCheckSVIDEmulationState()
        ' Loop B counterpart of the loop A list, in the same order.
        Dim tmpList As New List(Of Control)
        tmpList.Add(cboLoopBI2CSRSlow)
        tmpList.Add(cboLoopBI2CVoutMax)
        tmpList.Add(cboLoopBI2CPowerState)
        tmpList.Add(nudLoopBI2CVIDOffset)
        tmpList.Add(nudLoopBI2CPinAlert)
        tmpList.Add(cboLoopBI2CWP0)
        tmpList.Add(cboLoopBI2CWP1)
        tmpList.Add(cboLoopBI2CWP2)
        tmpList.Add(cboLoopBI2CWP3)
        tmpList.Add(cboLoopBI2CWP4)
        tmpList.Add(cboLoopBI2CIVID1VID)
        tmpList.Add(nudLoopBI2CIVID1I)
        tmpList.Add(cboLoopBI2CIVID2VID)
        tmpList.Add(nudLoopBI2CIVID2I)
        tmpList.Add(cboLoopBI2CIVID3VID)
        tmpList.Add(nudLoopBI2CIVID3I)
        tmpList.Add(cboLoopBI2CMultiVRConfigBit0)
        tmpList.Add(cboLoopBI2CMultiVRConfigBit1)
        CheckSVIDEmulationState(chkLoopBI2CEnabledWriteFunction, tmpList)
    End Sub

    ''' <summary>
    ''' Enable and refresh the listed controls when the check box is checked; otherwise disable them and clear their errors.
    ''' </summary>
    Private Sub CheckSVIDEmulationState(ByRef sender As CheckBox, ByVal lstControls As List(Of Control))
        ' Only the box's Checked state is read, even though it is passed ByRef.
        If sender.Checked Then
            ' Every control is enabled before any is refreshed, because PopulateVoutComboBox skips
            ' disabled controls that are not in lstAlwaysUpdate.
            For Each controlItem As Control In lstControls
                controlItem.Enabled = True
            Next controlItem
            For Each controlItem As Control In lstControls
                RefreshForm(controlItem)
            Next controlItem
        Else
            ' On uncheck, every control is disabled first and then all errors are cleared,
            ' whatever their contents.
            For Each controlItem As Control In lstControls
                controlItem.Enabled = False
            Next controlItem
            For Each controlItem As Control In lstControls
                SetError(controlItem, "")
            Next controlItem
        End If
    End Sub
#End Region

#Region "Refresh buttons"
    ''' <summary>
    ''' Refreshes only the direct children of loop A's I2C tab that are enabled or in
    ''' lstAlwaysUpdate.
    ''' </summary>
    Private Sub btnLoopAI2CRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopAI2CRefresh.Click
        For Each controlItem As Control In tabLoopASVIDEmulatorThroughI2C.Controls
            If controlItem.Enabled Or lstAlwaysUpdate.Contains(controlItem) Then
                RefreshForm(controlItem)
            End If
        Next controlItem
    End Sub
    ''' <summary>
    ''' Loop B version of the tab refresh, with the same enabled-or-always-update rule.
    ''' </summary>
    Private Sub btnLoopBI2CRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopBI2CRefresh.Click
        For Each controlItem As Control In tabLoopBSVIDEmulatorThroughI2C.Controls
            If controlItem.Enabled Or lstAlwaysUpdate.Contains(controlItem) Then
                RefreshForm(controlItem)
            End If
        Next controlItem
    End Sub
#End Region

#Region " Misc Handlers"
    ''' <summary>
    ''' Only marks the form as changed, and only after loading.
    ''' </summary>
    Private Sub chkVbootWhenVADDRGND_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkVbootWhenVADDRGND.CheckedChanged
        If FormLoaded Then btnWrite.Text = "Write to device*"
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnHelp.Click
        ' Opens the help file for the SVID topic.
        HelpDocuments.LaunchHelpFile(TahoeHelpDocuments.SVID)
    End Sub
#End Region
End Class
