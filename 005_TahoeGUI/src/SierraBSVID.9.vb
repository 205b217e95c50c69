' Drives the SVID settings view of a device form: it fills and validates per-loop controls from
' values returned by GetRegisterValue for the selected group and device, and it reacts to user
' edits. A VID table change on either loop rebuilds that loop's voltage lists through
' PopulateVoutComboBox and then re-runs CheckVIDTableErrors, which warns when the table does not
' suit the chosen protocol. Most edit handlers return early until FormLoaded is set; after that
' they append an asterisk to the write button text to mark unwritten changes. REadSvidRegisters
' fetches a fixed register set in one call. RefreshLoopA and RefreshPowerState turn register
' values into telemetry, derived limits and status images.
Partial Public Class SierraBSVID
    Inherits Form

    ''' <summary>
    ''' Fills a voltage control from one of three step tables. Table 0 starts at 0.500 in 0.010
    ''' steps, table 1 at 0.250 in 0.005 steps, and table 3 at 0.200 in 0.010 steps; index 0 always
    ''' means 0.000. A ComboBox gets the full 256-entry list and selects the register value as its
    ''' index. A TextBox gets only the one formatted value for that register. Any other control type
    ''' shows a message box.
    ''' </summary>
    Private Sub PopulateVoutComboBox(ByRef controlItem As Control, ByVal vidTableValue As Integer)
        If controlItem.GetType() Is GetType(ComboBox) Then
            Dim tempCombobox As ComboBox
            Dim tempRegisterValue As Integer
            Dim temp_Control As RegisterClass
            tempCombobox = controlItem

            ' The control's Name must match its key in ControlDictionary, because that key is how
            ' the register behind the control is found.
            temp_Control = ControlDictionary.Item(tempCombobox.Name)
            tempRegisterValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, temp_Control)

            ' Clearing first means each call replaces the list for the new table rather than
            ' adding to the old one.
            tempCombobox.Items.Clear()

            Select Case vidTableValue
                Case 0
                    tempCombobox.Items.Add("0.000")
                    ' Entry i is 0.5 + 0.01*(i-1), so i=1 gives 0.500 and i=255 gives 3.040. The
                    ' register value is used directly as the list index.
                    For i = 1 To 255
                        tempCombobox.Items.Add(Format(0.5 + (0.01 * (i - 1)), "0.000"))
                    Next
                    ' A disabled control that is not in lstAlwaysUpdate keeps the rebuilt list,
                    ' but its selection and error state are left untouched.
                    If tempCombobox.Enabled = False And lstAlwaysUpdate.Contains(tempCombobox) = False Then Exit Sub
                    ' A register value above 255 has no matching entry. The box is blanked and
                    ' flagged instead of being given an index that would throw.
                    If tempRegisterValue > tempCombobox.Items.Count - 1 Then
                        tempCombobox.SelectedIndex = -1
                        SetError(tempCombobox, "Please select a valid value.")
                        tempCombobox.Text = ""
                    Else
                        tempCombobox.SelectedIndex = tempRegisterValue
                    End If

                Case 1
                    tempCombobox.Items.Add("0.000")
                    For i = 1 To 255
                        ' 0.25 + 0.005*(i-1): i=1 gives 0.250 and i=255 gives 1.520.
                        tempCombobox.Items.Add(Format(0.25 + (0.005 * (i - 1)), "0.000"))
                    Next
                    If tempCombobox.Enabled = False And lstAlwaysUpdate.Contains(tempCombobox) = False Then Exit Sub
                    If tempRegisterValue > tempCombobox.Items.Count - 1 Then
                        tempCombobox.SelectedIndex = -1
                        SetError(tempCombobox, "Please select a valid value.")
                        tempCombobox.Text = ""
                    Else
                        tempCombobox.SelectedIndex = tempRegisterValue
                    End If

                Case 3
                    tempCombobox.Items.Add("0.000")
                    For i = 1 To 255
                        ' 0.2 + 0.01*(i-1): i=1 gives 0.200 and i=255 gives 2.740.
                        tempCombobox.Items.Add(Format(0.2 + (0.01 * (i - 1)), "0.000"))
                    Next
                    If tempCombobox.Enabled = False And lstAlwaysUpdate.Contains(tempCombobox) = False Then Exit Sub
                    If tempRegisterValue > tempCombobox.Items.Count - 1 Then
                        tempCombobox.SelectedIndex = -1
                        SetError(tempCombobox, "Please select a valid value.")
                        tempCombobox.Text = ""
                    Else
                        tempCombobox.SelectedIndex = tempRegisterValue
                    End If

                ' Any other table leaves the list empty with nothing selected. A value of 2 clears
                ' the error, while every other value sets one.
                Case Else
                    tempCombobox.Items.Clear()
                    tempCombobox.SelectedIndex = -1
                    Dim tempString As String = ""
                    If vidTableValue <> 2 Then
                        tempString = "Please select a valid value"
                    End If
                    SetError(tempCombobox, tempString)
            End Select

        ElseIf controlItem.GetType() Is GetType(TextBox) Then
            Dim tempCombobox As TextBox
            Dim tempRegisterValue As Integer
            Dim temp_Control As RegisterClass
            tempCombobox = controlItem
            temp_Control = ControlDictionary.Item(tempCombobox.Name)
            tempRegisterValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, temp_Control)
            ' Applies the same formulas as the ComboBox branch to a single value. For example,
            ' table 0 with register 11 gives 0.5 + 0.01*10 = 0.600. Values above 255 still produce
            ' a number here.
            Select Case vidTableValue
                Case 0
                    If tempRegisterValue = 0 Then
                        tempCombobox.Text = "0.000"
                    Else
                        tempCombobox.Text = Format(0.5 + (0.01 * (tempRegisterValue - 1)), "0.000")
                    End If
                Case 1
                    If tempRegisterValue = 0 Then
                        tempCombobox.Text = "0.000"
                    Else

                        tempCombobox.Text = Format(0.25 + (0.005 * (tempRegisterValue - 1)), "0.000")
                    End If
                Case 3
                    If tempRegisterValue = 0 Then
                        tempCombobox.Text = "0.000"
                    Else
                        tempCombobox.Text = Format(0.2 + (0.01 * (tempRegisterValue - 1)), "0.000")
                    End If
                Case Else
                    tempCombobox.Text = "N/A"
            End Select

        Else
            ' The type checks are exact matches, so a subclass of ComboBox or TextBox also ends up
            ' at this message.
            MsgBox("PopulateVoutComboBox has been called with an invalid Control Type.")
        End If

    End Sub

    ''' <summary>
    ''' Scans the four-character string from Int2Bin starting at index 0. It returns the index of
    ''' the first character that equals 1, or -1 if none does; for a string 0010 the result is 2.
    ''' The Substring is compared with the number 1 through VB's implicit conversion.
    ''' </summary>
    Private Function CalculateSRSlowIndex(ByRef registerValue As Integer) As Integer
        Dim slewRateString As String = Int2Bin(registerValue, 4)
        Dim bitPosition As Integer = -1

        For i = 0 To 3
            If slewRateString.Substring(i, 1) = 1 Then
                bitPosition = i
                Exit For
            End If
        Next

        Return bitPosition

    End Function

    ''' <summary>
    ''' Applies the same protocol-to-table rule to both loops and reports the result through
    ''' SetWarning; an empty message clears any earlier warning. Protocol indices 1, 5 and 7 require
    ''' table index 1. Indices 2 and 4 reject table index 1, and index 8 requires table index 2. Any
    ''' other protocol index never warns. For example, protocol 2 passes with table 0 or 2 but warns
    ''' with table 1.
    ''' </summary>
    Private Sub CheckVIDTableErrors()
        Dim selectedItem As Integer = cboLoopAProtocolID.SelectedIndex
        Dim message As String = ""
        If selectedItem = 1 Then
            If cboLoopAVIDTable.SelectedIndex <> 1 Then
                message = "You should select 5mV table for VR12/IMVP7 applications"
            End If
        ElseIf selectedItem = 2 Then
            If cboLoopAVIDTable.SelectedIndex = 1 Then
                message = "You should select 10mV table for VR12.5 applications"
            End If
        ElseIf selectedItem = 4 Then
            If cboLoopAVIDTable.SelectedIndex = 1 Then
                message = "You should select 10mV table for VR13 Vcore applications"
            End If
        ElseIf selectedItem = 5 Then
            If cboLoopAVIDTable.SelectedIndex <> 1 Then
                message = "You should select 5mV table for IMVP8 applications"
            End If
        ElseIf selectedItem = 7 Then
            If cboLoopAVIDTable.SelectedIndex <> 1 Then
                message = "You should select 5mV table for VR13 Non-Vcore applications"
            End If
        ElseIf selectedItem = 8 Then
            If cboLoopAVIDTable.SelectedIndex <> 2 Then
                message = "You should select 10mV (IMVP9) table for IMVP9 application"
            End If
        End If
        SetWarning(cboLoopAVIDTable, message)

        ' The message is reset so that a Loop A warning does not carry over to Loop B.
        selectedItem = cboLoopBProtocolID.SelectedIndex
        message = ""
        If selectedItem = 1 Then
            If cboLoopBVIDTable.SelectedIndex <> 1 Then
                message = "You should select 5mV table for VR12/IMVP7 applications"
            End If
        ElseIf selectedItem = 2 Then
            If cboLoopBVIDTable.SelectedIndex = 1 Then
                message = "You should select 10mV table for VR12.5 applications"
            End If
        ElseIf selectedItem = 4 Then
            If cboLoopBVIDTable.SelectedIndex = 1 Then
                message = "You should select 10mV table for VR13 Vcore applications"
            End If
        ElseIf selectedItem = 5 Then
            If cboLoopBVIDTable.SelectedIndex <> 1 Then
                message = "You should select 5mV table for IMVP8 applications"
            End If
        ElseIf selectedItem = 7 Then
            If cboLoopBVIDTable.SelectedIndex <> 1 Then
                message = "You should select 5mV table for VR13 Non-Vcore applications"
            End If
        ElseIf selectedItem = 8 Then
            If cboLoopBVIDTable.SelectedIndex <> 2 Then
                message = "You should select 10mV (IMVP9) table for IMVP9 application"
            End If
        End If
        SetWarning(cboLoopBVIDTable, message)

    End Sub

    ''' <summary>
    ''' The pin alert add field is enabled only when LP0_HC_SUPPORT is nonzero. Unchecking the box
    ''' disables all three controls and clears the errors on the power state and pin alert controls,
    ''' so disabled controls keep no error marks.
    ''' </summary>
    Private Sub chkEnableSVIDEmulatorThroughI2C_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableSVIDEmulatorThroughI2C.CheckedChanged
        ' Changes raised while the controls are still being populated during load are ignored, so
        ' loading does not mark the form as changed.
        If FormLoaded = False Then
            Exit Sub
        End If

        Dim hcSupportRegisterValue As Integer
        hcSupportRegisterValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_HC_SUPPORT)

        If chkEnableSVIDEmulatorThroughI2C.Checked = True Then
            cboPowerState.Enabled = True
            nudPinAlert.Enabled = True
            If hcSupportRegisterValue = 0 Then
                nudPinAlertAdd.Enabled = False
            Else
                nudPinAlertAdd.Enabled = True
            End If
            ' Reloads the power state selection and recomputes the actual totals once the controls
            ' are active.
            RefreshPowerState()
        Else
            cboPowerState.Enabled = False
            nudPinAlert.Enabled = False
            nudPinAlertAdd.Enabled = False
            SetError(cboPowerState, "")
            SetError(nudPinAlert, "")
        End If
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Selects the power state from LP3_PWR_STATE, then recomputes the displayed actual limits for
    ''' both loops.
    ''' </summary>
    Private Sub RefreshPowerState()
        Try
            ' If the register value is outside the item range, the SelectedIndex assignment
            ' throws. The catch then blanks and flags the box instead of letting the error escape.
            cboPowerState.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP3_PWR_STATE)
        Catch ex As Exception
            cboPowerState.SelectedIndex = -1
            cboPowerState.Text = ""
            SetError(cboPowerState, "Please select a valid value")
        End Try

        ' With HC support at 0, each actual value equals its base value. Otherwise the add value
        ' is summed in, so a base of 100 with an add of 20 shows 120.
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_HC_SUPPORT) = 0 Then
            txtLoopAI2CActualPinAlert.Text = nudLoopAI2CPinAlert.Value.ToString
            txtLoopAActualIccMax.Text = nudLoopAICCMax.Value.ToString
            txtLoopAActualPinMax.Text = nudLoopAPinMax.Value.ToString
            txtActualPinAlert.Text = nudPinAlert.Value.ToString
        Else
            txtLoopAI2CActualPinAlert.Text = (nudLoopAI2CPinAlert.Value + nudLoopAI2CPinAlertAdd.Value).ToString
            txtLoopAActualIccMax.Text = (nudLoopAICCMax.Value + nudLoopAIccMaxAdd.Value).ToString
            txtLoopAActualPinMax.Text = (nudLoopAPinMax.Value + nudLoopAPinMaxAdd.Value).ToString
            txtActualPinAlert.Text = (nudPinAlert.Value + nudPinAlertAdd.Value).ToString
        End If

        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_HC_SUPPORT) = 0 Then
            txtLoopBActualPinAlert.Text = nudLoopBPinAlert.Value.ToString
            txtLoopBActualIccMax.Text = nudLoopBIccMax.Value.ToString
        Else
            txtLoopBActualPinAlert.Text = (nudLoopBPinAlert.Value + nudLoopBPinAlertAdd.Value).ToString
            txtLoopBActualIccMax.Text = (nudLoopBIccMax.Value + nudLoopBIccMaxAdd.Value).ToString
        End If

        ' Loop B shows Loop A's pin max add and actual pin max. This must run after the Loop A
        ' totals above are set, or it copies stale text.
        txtLoopBPinMaxAdd.Text = nudLoopAPinMaxAdd.Value.ToString
        txtLoopBActualPinMax.Text = txtLoopAActualPinMax.Text

        txtPinMaxAdd.Text = nudLoopAPinMaxAdd.Value.ToString
        txtActualMaxPin.Text = txtLoopAActualPinMax.Text

    End Sub

    ''' <summary>
    ''' Rebuilds only the controls that are enabled or listed in lstAlwaysUpdate. Table index 2 is
    ''' passed as 3, so it uses the 0.200-based list. Indices 0 and 1 pass through unchanged, and -1
    ''' reaches the Case Else of PopulateVoutComboBox, which empties the lists.
    ''' </summary>
    Private Sub cboLoopAVIDTable_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopAVIDTable.SelectedIndexChanged
        Dim tempList As New List(Of Control) From {cboLoopAVboot, cboLoopAVoutMax, cboLoopAI2CVoutMax, cboLoopAI2CIVID1VID, cboLoopAI2CIVID2VID, cboLoopAI2CIVID3VID}
        Dim tempCombobox As ComboBox = sender
        If tempCombobox.SelectedIndex = -1 Then
            SetError(tempCombobox, "Select a valid item.")
        Else
            SetError(tempCombobox, Nothing)
        End If
        For Each item As Control In tempList
            If item.Enabled = True Or lstAlwaysUpdate.Contains(item) Then
                If cboLoopAVIDTable.SelectedIndex = 2 Then
                    PopulateVoutComboBox(item, 3)
                Else
                    PopulateVoutComboBox(item, cboLoopAVIDTable.SelectedIndex)
                End If
            End If
        Next
        ' Warnings depend on both the protocol and the table selection, so they are re-evaluated
        ' after every table change.
        CheckVIDTableErrors()
    End Sub

    ''' <summary>
    ''' Does the same as the Loop A handler, using the Loop B controls.
    ''' </summary>
    Private Sub cboLoopBVIDTable_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopBVIDTable.SelectedIndexChanged
        Dim tempList As New List(Of Control) From {cboLoopBVboot, cboLoopBVoutMax, cboLoopBI2CVoutMax, cboLoopBI2CIVID1VID, cboLoopBI2CIVID2VID, cboLoopBI2CIVID3VID}
        Dim tempCombobox As ComboBox = sender
        If tempCombobox.SelectedIndex = -1 Then
            SetError(tempCombobox, "Select a valid item.")
        Else
            SetError(tempCombobox, Nothing)
        End If
        For Each item As Control In tempList
            If item.Enabled = True Or lstAlwaysUpdate.Contains(item) Then
                If cboLoopBVIDTable.SelectedIndex = 2 Then
                    PopulateVoutComboBox(item, 3)
                Else
                    PopulateVoutComboBox(item, cboLoopBVIDTable.SelectedIndex)
                End If
            End If
        Next
        CheckVIDTableErrors()
    End Sub


    Private Sub btnLoopALoadlineSlope_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopALoadlineSlope.Click
        ' The Vout settings are opened by loop index, 0 for Loop A and 1 for Loop B.
        frmMain.SierraBShowVoutSettings(0) 'Loop A
    End Sub

    Private Sub btnLoopBLoadlineSlope_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopBLoadlineSlope.Click
        frmMain.SierraBShowVoutSettings(1) 'Loop B
    End Sub

    ''' <summary>
    ''' Handles both loops' address selectors. Action_6_4 runs only when the selection is valid.
    ''' Loop B is flagged when both loops pick the same index while Loop B is enabled, except at
    ''' index 14. The flag is cleared only when both selections are valid and different; in every
    ''' other case the previous error state stays.
    ''' </summary>
    Private Sub cboAddressBase_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBAddressBase.SelectedIndexChanged, cboLoopAAddressBase.SelectedIndexChanged
        If FormLoaded = False Then
            Exit Sub
        End If

        Dim tempCombo As ComboBox
        tempCombo = CType(sender, ComboBox)

        If tempCombo.SelectedIndex = -1 Then
            SetError(tempCombo, "Select a valid value")
        Else
            SetError(tempCombo, "")
            Action_6_4()
        End If

        If cboLoopAAddressBase.SelectedIndex = cboLoopBAddressBase.SelectedIndex And cboLoopBAddressBase.Enabled = True And cboLoopBAddressBase.SelectedIndex <> 14 Then
            SetError(cboLoopBAddressBase, "SVID Address needs to be different.")
        ElseIf cboLoopAAddressBase.SelectedIndex <> cboLoopBAddressBase.SelectedIndex And cboLoopAAddressBase.SelectedIndex <> -1 And cboLoopBAddressBase.SelectedIndex <> -1 Then
            SetError(cboLoopBAddressBase, "")
        End If
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub chkRejectVIDOverVoutMax_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopARejectVIDOverVoutMax.CheckedChanged, chkLoopBRejectVIDOverVoutMax.CheckedChanged
        If FormLoaded = False Then
            Exit Sub
        End If
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' This handler has no FormLoaded check, so it also runs during loading.
    ''' LoopACheckSVIDEmulationState runs before the enable states change, and RefreshForm runs
    ''' after, so the refresh sees the new states.
    ''' </summary>
    Private Sub chkLoopAI2CEnabledWriteFunction_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopAI2CEnabledWriteFunction.CheckedChanged
        LoopACheckSVIDEmulationState()
        If chkLoopAI2CEnabledWriteFunction.Checked = True Then
            pnlLoopATest.Enabled = True
            grpLoopAI2CMultiVRConfig.Enabled = True
            nudLoopAI2CPinAlertAdd.Enabled = True
            cboLoopAI2cHcActive.Enabled = True
        Else
            pnlLoopATest.Enabled = False
            grpLoopAI2CMultiVRConfig.Enabled = False
            nudLoopAI2CPinAlertAdd.Enabled = False
            cboLoopAI2cHcActive.Enabled = False
        End If
        RefreshForm()
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Loop B toggles only its test panel and multi-VR group. Its pin alert add and HC active
    ''' controls are not changed here.
    ''' </summary>
    Private Sub chkLoopBI2CEnabledWriteFunction_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopBI2CEnabledWriteFunction.CheckedChanged
        LoopBCheckSVIDEmulationState()
        If chkLoopBI2CEnabledWriteFunction.Checked = True Then
            pnlLoopBTest.Enabled = True
            grpLoopBI2CMultiVRConfig.Enabled = True
        Else
            pnlLoopBTest.Enabled = False
            grpLoopBI2CMultiVRConfig.Enabled = False
        End If
        RefreshForm()
        btnWrite.Text = "Write to device*"

    End Sub

    Private Sub chkVbootWhenVADDRGND_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVbootWhenVADDRGND.CheckedChanged
        If FormLoaded = False Then
            Exit Sub
        End If
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Opens the SVID help document through LaunchHelpFile.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LaunchHelpFile(SierraBHelpDocuments.SVID)
    End Sub

    ''' <summary>
    ''' Lists the registers the SVID view uses, Loop A (LP0) entries first and Loop B (LP1) after.
    ''' All of them are read in one ReadRegisterList call, and its integer result is returned
    ''' unchanged. Several registers appear more than once, and the LP3 and shared PSYS and PIN
    ''' registers are listed in both halves.
    ''' </summary>
    Private Function REadSvidRegisters() As Integer
        Dim registerArray() As RegisterClass = {
            SierraBRegisterModule.SierraB.LP0_STAT2,
            SierraBRegisterModule.SierraB.LP0_STAT2,
            SierraBRegisterModule.SierraB.LP0_STAT1,
            SierraBRegisterModule.SierraB.LP0_STAT1,
            SierraBRegisterModule.SierraB.LP0_STAT1,
            SierraBRegisterModule.SierraB.LP0_SV_TEMP,
            SierraBRegisterModule.SierraB.LP0_XV_SVADDR,
            SierraBRegisterModule.SierraB.LP0_SV_TEMP,
            SierraBRegisterModule.SierraB.LP0_TEMP_ZONE,
            SierraBRegisterModule.SierraB.LP0_SV_OUTP_CURR,
            SierraBRegisterModule.SierraB.LP0_SV_OUTP_CURR,
            SierraBRegisterModule.SierraB.LP0_EN_TO_SVID_RDY_LATENCY,
            SierraBRegisterModule.SierraB.LP0_SV_INP_POWER,
            SierraBRegisterModule.SierraB.LP0_SV_INP_POWER,
            SierraBRegisterModule.SierraB.LP0_DVID_SR_SLOW,
            SierraBRegisterModule.SierraB.LP0_VID_SETTING,
            SierraBRegisterModule.SierraB.LP0_VOUT_MAX,
            SierraBRegisterModule.SierraB.LP0_PWR_STATE,
            SierraBRegisterModule.SierraB.LP0_OFFSET,
            SierraBRegisterModule.SierraB.LP0_PIN_ALERT_THR,
            SierraBRegisterModule.SierraB.LP0_PIN_ALERT_ADD,
            SierraBRegisterModule.SierraB.LP0_MULT_VR_CONF,
            SierraBRegisterModule.SierraB.LP0_MULT_VR_CONF,
            SierraBRegisterModule.SierraB.LP0_WP0,
            SierraBRegisterModule.SierraB.LP0_WP1,
            SierraBRegisterModule.SierraB.LP0_WP2,
            SierraBRegisterModule.SierraB.LP0_WP3,
            SierraBRegisterModule.SierraB.LP0_WP4,
            SierraBRegisterModule.SierraB.LP3_PWR_STATE,
            SierraBRegisterModule.SierraB.LP3_PIN_ALERT_THR,
            SierraBRegisterModule.SierraB.LP0_DVID_SR_SLOW_SEL,
            SierraBRegisterModule.SierraB.LP3_PIN_ALERT_ADD,
            SierraBRegisterModule.SierraB.PSYS_2P0_SRC_SEL,
            SierraBRegisterModule.SierraB.PIN_PWL_SLOPE,
            SierraBRegisterModule.SierraB.PIN_PWL_OFFSET,
            SierraBRegisterModule.SierraB.LP3_PSYS_CR_LVL_H,
            SierraBRegisterModule.SierraB.LP3_PSYS_W1_LVL_H,
            SierraBRegisterModule.SierraB.LP3_PSYS_W2_LVL_H,
            SierraBRegisterModule.SierraB.LP3_PSYS_WARN1_CNT,
            SierraBRegisterModule.SierraB.LP3_PSYS_WARN2_CNT,
            SierraBRegisterModule.SierraB.LP3_PSYSC_DBC_SET,
            SierraBRegisterModule.SierraB.LP3_PSYSC_DBC_CLR,
            SierraBRegisterModule.SierraB.LP1_STAT2,
            SierraBRegisterModule.SierraB.LP1_STAT2,
            SierraBRegisterModule.SierraB.LP1_STAT1,
            SierraBRegisterModule.SierraB.LP1_STAT1,
            SierraBRegisterModule.SierraB.LP1_STAT1,
            SierraBRegisterModule.SierraB.LP1_SV_TEMP,
            SierraBRegisterModule.SierraB.LP1_XV_SVADDR,
            SierraBRegisterModule.SierraB.LP1_SV_TEMP,
            SierraBRegisterModule.SierraB.LP1_TEMP_ZONE,
            SierraBRegisterModule.SierraB.LP1_SV_OUTP_CURR,
            SierraBRegisterModule.SierraB.LP1_SV_OUTP_CURR,
            SierraBRegisterModule.SierraB.LP1_EN_TO_SVID_RDY_LATENCY,
            SierraBRegisterModule.SierraB.LP1_SV_INP_POWER,
            SierraBRegisterModule.SierraB.LP1_SV_INP_POWER,
            SierraBRegisterModule.SierraB.LP1_DVID_SR_SLOW,
            SierraBRegisterModule.SierraB.LP1_VID_SETTING,
            SierraBRegisterModule.SierraB.LP1_VOUT_MAX,
            SierraBRegisterModule.SierraB.LP1_PWR_STATE,
            SierraBRegisterModule.SierraB.LP1_OFFSET,
            SierraBRegisterModule.SierraB.LP1_PIN_ALERT_THR,
            SierraBRegisterModule.SierraB.LP1_PIN_ALERT_ADD,
            SierraBRegisterModule.SierraB.LP1_MULT_VR_CONF,
            SierraBRegisterModule.SierraB.LP1_MULT_VR_CONF,
            SierraBRegisterModule.SierraB.LP1_WP0,
            SierraBRegisterModule.SierraB.LP1_WP1,
            SierraBRegisterModule.SierraB.LP1_WP2,
            SierraBRegisterModule.SierraB.LP1_WP3,
            SierraBRegisterModule.SierraB.LP1_WP4,
            SierraBRegisterModule.SierraB.LP3_PWR_STATE,
            SierraBRegisterModule.SierraB.LP3_PIN_ALERT_THR,
            SierraBRegisterModule.SierraB.LP1_DVID_SR_SLOW_SEL,
            SierraBRegisterModule.SierraB.LP3_PIN_ALERT_ADD,
            SierraBRegisterModule.SierraB.PSYS_2P0_SRC_SEL,
            SierraBRegisterModule.SierraB.PIN_PWL_SLOPE,
            SierraBRegisterModule.SierraB.PIN_PWL_OFFSET,
            SierraBRegisterModule.SierraB.LP3_PSYS_CR_LVL_H,
            SierraBRegisterModule.SierraB.LP3_PSYS_W1_LVL_H,
            SierraBRegisterModule.SierraB.LP3_PSYS_W2_LVL_H,
            SierraBRegisterModule.SierraB.LP3_PSYS_WARN1_CNT,
            SierraBRegisterModule.SierraB.LP3_PSYS_WARN2_CNT,
            SierraBRegisterModule.SierraB.LP3_PSYSC_DBC_SET,
            SierraBRegisterModule.SierraB.LP3_PSYSC_DBC_CLR
        }

        Dim i As RegisterClass
        Dim tempList As New List(Of RegisterClass)

        ' ReadRegisterList is given a List, so the array is copied into one in the same order.
        For Each i In registerArray
            tempList.Add(i)
        Next

        Return ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, tempList)


    End Function

    ''' <summary>
    ''' Fills the Loop A address, temperature, telemetry, latency and status controls from
    ''' GetRegisterValue results, then mirrors the pin max fields to Loop B.
    ''' </summary>
    Private Sub RefreshLoopA()
        ' Address values of 14 and above show N/A. Lower values are shown in hex without padding.
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_XV_SVADDR) >= 14 Then
            txtLoopASVIDAddress.Text = "N/A"
        Else
            txtLoopASVIDAddress.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_XV_SVADDR))
        End If

        ' The same temperature register is shown twice, as two-digit hex and as decimal.
        txtLoopATemperatureHEX.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_SV_TEMP)).PadLeft(2, "0"c)
        txtLoopATemperatureDEC.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_SV_TEMP)
        txtLoopATemperatureZoneHEX.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_TEMP_ZONE)).PadLeft(2, "0"c)


        Dim hcModeStatus As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_HC_ACTIVE)
        Dim currentIccMaxValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_ICC_MAX)
        Dim iccMaxAddValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_ICC_MAX_ADD)
        Dim Vout_Curr_Value As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_SV_OUTP_CURR)
        Dim ActualIccMax As Integer

        ' When HC is active the ICC max add counts twice, so ICC max 100 with add 10 gives 120.
        ' The output current reading is then scaled by that limit: 255 shows 120 and 128 shows
        ' about 60.24. Because / is floating division, the fraction is not truncated.
        If hcModeStatus = 1 Then
            ActualIccMax = currentIccMaxValue + iccMaxAddValue * 2
        Else
            ActualIccMax = currentIccMaxValue
        End If

        txtLoopATeleActualIout.Text = ((Vout_Curr_Value / 255) * ActualIccMax).ToString
        ' The raw reading is shown as two-digit hex next to the scaled value.
        txtLoopATelelIout.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_SV_OUTP_CURR)).PadLeft(2, "0"c)


        Dim currentPinValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PIN_MAX)
        Dim pinAddValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.PIN_MAX_ADD)
        Dim Vout_Power_Value As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_SV_INP_POWER)
        Dim ActualPinMax As Integer

        ' The pin limit is doubled, and when HC is active the add is quadrupled. Pin max 50 with
        ' add 5 gives 100 + 20 = 120, which scales LP0_SV_INP_POWER the same way as the current
        ' above.
        If hcModeStatus = 1 Then
            ActualPinMax = currentPinValue * 2 + pinAddValue * 4
        Else
            ActualPinMax = currentPinValue * 2
        End If

        txtLoopATeleActualPin.Text = ((Vout_Power_Value / 255) * ActualPinMax).ToString
        txtLoopATelePin.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_SV_INP_POWER)).PadLeft(2, "0"c)

        txtLoopASRSlowDEC.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_DVID_SR_SLOW).ToString

        ' Turns the latency register into an eight-character string. The first four characters are
        ' the exponent and the last four the multiplier, and the value is multiplier/16 *
        ' 2^exponent. If those parse to 5 and 8, the result is 8/16 * 32 = 16.
        Dim tempString As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_EN_TO_SVID_RDY_LATENCY), 8)
        Dim tempBINDAC_EXP As Integer = Bin2Int(tempString.Substring(0, 4), False)
        Dim tempBINDAC_MULT As Integer = Bin2Int(tempString.Substring(4, 4), False)

        txtLoopAEnableToSVIDReadyDEC.Text = CStr(CDbl(tempBINDAC_MULT / 16) * Math.Pow(2, CDbl(tempBINDAC_EXP)))

        'Error Checks
        If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_STAT2), 8).Substring(6, 1)) Then
            picLoopADataFrameError.BackgroundImage = My.Resources.WhiteRed
        Else
            picLoopADataFrameError.BackgroundImage = My.Resources.WhiteGreen
        End If
        If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_STAT2), 8).Substring(7, 1)) Then
            picLoopAParityError.BackgroundImage = My.Resources.WhiteRed
        Else
            picLoopAParityError.BackgroundImage = My.Resources.WhiteGreen
        End If

        If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_STAT1), 8).Substring(5, 1)) Then
            picLoopAICCMaxError.BackgroundImage = My.Resources.WhiteRed
        Else
            picLoopAICCMaxError.BackgroundImage = My.Resources.WhiteGreen
        End If
        If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_STAT1), 8).Substring(6, 1)) Then
            picLoopAThermalAlert.BackgroundImage = My.Resources.WhiteRed
        Else
            picLoopAThermalAlert.BackgroundImage = My.Resources.WhiteGreen
        End If
        ' The settled flag works the other way: a set character shows green and a clear one shows
        ' red.
        If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_STAT1), 8).Substring(7, 1)) Then
            picLoopAVRSettled.BackgroundImage = My.Resources.WhiteGreen
        Else
            picLoopAVRSettled.BackgroundImage = My.Resources.WhiteRed
        End If

        ' Mirrors Loop A's pin max to Loop B as in RefreshPowerState, using whatever
        ' txtLoopAActualPinMax holds at this point.
        txtLoopBPinMaxAdd.Text = nudLoopAPinMaxAdd.Value.ToString
        txtLoopBActualPinMax.Text = txtLoopAActualPinMax.Text

    End Sub

End Class
