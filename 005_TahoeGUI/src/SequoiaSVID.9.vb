' Drives the SVID page of a device register form: it turns a loop's VID table choice into voltage
' lists for the related combo boxes and text boxes, warns when a loop's protocol and VID table
' don't match, and shows loop A telemetry as text and red/green status images. All register values
' come from GetRegisterValue for the selected group and device, and ControlDictionary maps each
' control's name to its register. REadSvidRegisters reads a fixed register list through
' ReadRegisterList, and RefreshLoopA and RefreshPowerState then format values fetched through
' GetRegisterValue. Most handlers set the write button's text to "Write to device*" to mark
' unsaved edits, and some act only once FormLoaded is set.
#Region "Imports"

Imports System.Windows.Forms.DataVisualization.Charting


#End Region


Partial Public Class SequoiaSVID
    Inherits Form

#Region "Methods / Functions"

    ''' <summary>
    ''' For a ComboBox it rebuilds the list so that each item index equals the register code: index
    ''' 0 is always "0.000" and code n≥1 maps to base + step*(n-1). For example, the 10mV table
    ''' gives code 1 = 0.500 and code 206 = 0.5+0.01*205 = 2.550; the 5mV table ends at
    ''' 0.25+0.005*254 = 1.520; table 3 ends at 0.2+0.01*254 = 2.740. For a TextBox it formats just
    ''' the current register value with the same formula.
    ''' </summary>
    Private Sub PopulateVoutComboBox(ByRef controlItem As Control, ByVal vidTableValue As Integer)
        If controlItem.GetType Is GetType(ComboBox) Then
            Dim combo As ComboBox = controlItem
            Dim registerItem As RegisterClass = ControlDictionary(combo.Name)
            ' The register value is read before the list is cleared, and it is read even when the
            ' table turns out to be invalid.
            Dim registerValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem)

            Dim i As Integer
            combo.Items.Clear()       'Clear old data

            ' The table handlers pass 3 when the table combo is at index 2. A value of 2 itself
            ' therefore reaches Case Else.
            Select Case vidTableValue
                Case 0    '10mV table
                    combo.Items.Add("0.000")
                    For i = 1 To 206
                        combo.Items.Add(Format(0.5 + 0.01 * (i - 1), "0.000"))
                    Next i
                Case 1    '5mV table
                    combo.Items.Add("0.000")
                    For i = 1 To 255
                        combo.Items.Add(Format(0.25 + 0.005 * (i - 1), "0.000"))
                    Next i
                Case 3    'IMVP9 table
                    combo.Items.Add("0.000")
                    For i = 1 To 255
                        combo.Items.Add(Format(0.2 + 0.01 * (i - 1), "0.000"))
                    Next i
                Case Else     'No valid table selected, leave the list empty
                    combo.Items.Clear()
                    combo.SelectedIndex = -1     'Clear old selected
                    Dim sError As String = ""
                    ' A value of 2 leaves the error string empty, so any error on the combo is
                    ' cleared. Any other unknown value, such as -1 when no table is selected,
                    ' shows a message.
                    If vidTableValue <> 2 Then sError = "Please select a valid value"
                    SetError(combo, sError)
                    Exit Sub
            End Select

            ' A disabled control that is not in lstAlwaysUpdate keeps the rebuilt list but gets no
            ' selection.
            If Not combo.Enabled And Not lstAlwaysUpdate.Contains(combo) Then Exit Sub
            ' This guards the SelectedIndex setter, which would throw past the last item. For
            ' example, code 207 on the 10mV table (indexes 0 to 206) is shown as blank with an
            ' error.
            If registerValue > combo.Items.Count - 1 Then
                combo.SelectedIndex = -1
                SetError(combo, "Please select a valid value.")
                combo.Text = ""
            Else
                combo.SelectedIndex = registerValue
            End If
        ElseIf controlItem.GetType Is GetType(TextBox) Then
            Dim textControl As TextBox = controlItem
            Dim registerItem As RegisterClass = ControlDictionary(textControl.Name)
            Dim registerValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, registerItem)

            ' The text box path has no item list, so it shows whatever the formula gives. Code 300
            ' on the 10mV table, for example, displays 0.5+0.01*299 = 3.490.
            Select Case vidTableValue
                Case 0  '10mV table
                    If registerValue = 0 Then
                        textControl.Text = "0.000"
                    Else
                        textControl.Text = Format(0.5 + 0.01 * (registerValue - 1), "0.000")
                    End If
                Case 1  '5mV table
                    If registerValue = 0 Then
                        textControl.Text = "0.000"
                    Else
                        textControl.Text = Format(0.25 + 0.005 * (registerValue - 1), "0.000")
                    End If
                Case 3  'IMVP9
                    If registerValue = 0 Then
                        textControl.Text = "0.000"
                    Else
                        textControl.Text = Format(0.2 + 0.01 * (registerValue - 1), "0.000")
                    End If
                Case Else
                    ' Table value 2 and unknown values display "N/A" instead of a voltage.
                    textControl.Text = "N/A"
            End Select

        Else
            ' Controls that are neither a ComboBox nor a TextBox only produce this message box;
            ' nothing is populated.
            MsgBox("PopulateVoutComboBox has been called with an invalid Control Type.")
        End If
    End Sub
    ''' <summary>
    ''' Scans the four characters returned by Int2Bin from left to right and returns the position of
    ''' the first one equal to 1. It returns -1 if there is none; for example, a string "0100" gives
    ''' 1. The ByRef argument is not modified.
    ''' </summary>
    Private Function CalculateSRSlowIndex(ByRef registerValue As Integer) As Integer
        Dim strVID As String = Int2Bin(registerValue, 4)
        CalculateSRSlowIndex = -1
        For i As Integer = 0 To 3
            If CDbl(strVID.Substring(i, 1)) = 1 Then
                CalculateSRSlowIndex = i
                Exit For
            End If
        Next

    End Function

    ''' <summary>
    ''' Protocol indexes 1, 5 and 7 require VID table index 1 (the 5mV table). Indexes 2 and 4 only
    ''' forbid index 1, and index 8 requires index 2. Other protocol indexes, including -1, leave
    ''' the message empty. The result is shown as a warning rather than an error.
    ''' </summary>
    Private Sub CheckVIDTableErrors()
        Dim selIndex As Integer = cboLoopAProtocolID.SelectedIndex
        Dim sError As String = ""

        If selIndex = 1 Then      'VR12/IMVP7
            If cboLoopAVIDTable.SelectedIndex <> 1 Then
                sError = "You should select 5mV table for VR12/IMVP7 applications"
            End If
        ElseIf selIndex = 2 Then   'VR12.5
            If cboLoopAVIDTable.SelectedIndex = 1 Then
                sError = "You should select 10mV table for VR12.5 applications"
            End If
        ElseIf selIndex = 4 Then   'VR13 Vcore
            If cboLoopAVIDTable.SelectedIndex = 1 Then
                sError = "You should select 10mV table for VR13 Vcore applications"
            End If
        ElseIf selIndex = 5 Then   'IMVP8
            If cboLoopAVIDTable.SelectedIndex <> 1 Then
                sError = "You should select 5mV table for IMVP8 applications"
            End If
        ElseIf selIndex = 7 Then   'VR13 Non-Vcore
            If cboLoopAVIDTable.SelectedIndex <> 1 Then
                sError = "You should select 5mV table for VR13 Non-Vcore applications"
            End If
        ElseIf selIndex = 8 Then   'IMVP9
            If cboLoopAVIDTable.SelectedIndex <> 2 Then
                sError = "You should select 10mV (IMVP9) table for IMVP9 application"
            End If
        End If
        ' SetWarning is called even with an empty string, so a warning from an earlier mismatch is
        ' cleared once the pair is consistent.
        SetWarning(cboLoopAVIDTable, sError)

        ' Loop B repeats loop A's rules exactly, so a change to one block needs the same change in
        ' the other.
        selIndex = cboLoopBProtocolID.SelectedIndex
        sError = ""

        If selIndex = 1 Then      'VR12/IMVP7
            If cboLoopBVIDTable.SelectedIndex <> 1 Then
                sError = "You should select 5mV table for VR12/IMVP7 applications"
            End If
        ElseIf selIndex = 2 Then   'VR12.5
            If cboLoopBVIDTable.SelectedIndex = 1 Then
                sError = "You should select 10mV table for VR12.5 applications"
            End If
        ElseIf selIndex = 4 Then   'VR13 Vcore
            If cboLoopBVIDTable.SelectedIndex = 1 Then
                sError = "You should select 10mV table for VR13 Vcore applications"
            End If
        ElseIf selIndex = 5 Then   'IMVP8
            If cboLoopBVIDTable.SelectedIndex <> 1 Then
                sError = "You should select 5mV table for IMVP8 applications"
            End If
        ElseIf selIndex = 7 Then   'VR13 Non-Vcore
            If cboLoopBVIDTable.SelectedIndex <> 1 Then
                sError = "You should select 5mV table for VR13 Non-Vcore applications"
            End If
        ElseIf selIndex = 8 Then   'IMVP9
            If cboLoopBVIDTable.SelectedIndex <> 2 Then
                sError = "You should select 10mV (IMVP9) table for IMVP9 application"
            End If
        End If
        SetWarning(cboLoopBVIDTable, sError)
    End Sub

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' The pin-alert add control is enabled only when LP0_HC_SUPPORT is nonzero. Unchecking the box
    ''' clears the errors on the controls it disables, so no message is left on a control the user
    ''' cannot edit.
    ''' </summary>
    Private Sub chkEnableSVIDEmulatorThroughI2C_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnableSVIDEmulatorThroughI2C.CheckedChanged
        If FormLoaded Then
            Dim lp0hcSupport = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_HC_SUPPORT)
            If chkEnableSVIDEmulatorThroughI2C.Checked Then
                cboPowerState.Enabled = True
                nudPinAlert.Enabled = True
                If lp0hcSupport = 0 Then
                    nudPinAlertAdd.Enabled = False
                Else
                    nudPinAlertAdd.Enabled = True
                End If
                RefreshPowerState()
            Else
                cboPowerState.Enabled = False
                nudPinAlert.Enabled = False
                nudPinAlertAdd.Enabled = False
                SetError(cboPowerState, "")
                SetError(nudPinAlert, "")
            End If
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' The Try is there because assigning a register value outside the combo's item range throws;
    ''' in that case the combo is blanked and flagged instead. The "actual" boxes show the base
    ''' value alone when LP0_HC_SUPPORT is 0. Otherwise they show base plus add; for example, ICC
    ''' max 100 with add 20 shows 120.
    ''' </summary>
    Private Sub RefreshPowerState()
        Try
            cboPowerState.SelectedIndex = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP3_PWR_STATE)
        Catch ex As Exception
            cboPowerState.SelectedIndex = -1
            cboPowerState.Text = ""
            SetError(cboPowerState, "Please select a valid value")
        End Try
        Dim lp0hcSupport = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_HC_SUPPORT)
        If lp0hcSupport = 0 Then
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

        ' The pin-max add value is shown even when HC support is 0, and the max-pin box copies
        ' loop A's actual pin max computed just above.
        txtPinMaxAdd.Text = nudLoopAPinMaxAdd.Value.ToString
        txtActualMaxPin.Text = txtLoopAActualPinMax.Text
    End Sub

    ''' <summary>
    ''' Only sensor address index 13 enables the rail group; any other choice disables it and clears
    ''' the messages in grpPowerSensor. The power-state block then repeats the enable logic, but it
    ''' neither touches nudPinAlertAdd nor checks FormLoaded.
    ''' </summary>
    Private Sub cboInputPowerSensorSVIDAddress_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboInputPowerSensorSVIDAddress.SelectedIndexChanged
        If cboInputPowerSensorSVIDAddress.SelectedIndex = 13 Then
            grpInputPowerSensorRail.Enabled = True
        Else
            grpInputPowerSensorRail.Enabled = False
            ClearMessages(grpPowerSensor, True)
        End If
        If chkEnableSVIDEmulatorThroughI2C.Checked Then
            cboPowerState.Enabled = True
            nudPinAlert.Enabled = True
            RefreshPowerState()
        Else
            cboPowerState.Enabled = False
            nudPinAlert.Enabled = False
            SetError(cboPowerState, "")
            SetError(nudPinAlert, "")
        End If
        Dim cbo As ComboBox = sender
        Dim sError As String = ""
        If cbo.SelectedIndex = -1 Then
            sError = "Select a valid item."
        Else
            ' Both Nothing and "" are passed to SetError to remove a message.
            sError = Nothing
        End If
        SetError(cbo, sError)
        btnWrite.Text = "Write to device*"
    End Sub

    ''' <summary>
    ''' Validates the table combo, then rebuilds the six loop A voltage lists for controls that are
    ''' enabled or in lstAlwaysUpdate. Table index 2 is passed as 3 so that it reaches the IMVP9
    ''' case; indexes 0 and 1 pass through unchanged. Choosing index 2, for example, rebuilds each
    ''' list as 0.000, 0.200, 0.210 and so on.
    ''' </summary>
    Private Sub cboLoopAVIDTable_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopAVIDTable.SelectedIndexChanged
        Dim ctrlList As List(Of Control) = New List(Of Control) From {
            cboLoopAVboot,
            cboLoopAVoutMax,
            cboLoopAI2CVoutMax,
            cboLoopAI2CIVID1VID,
            cboLoopAI2CIVID2VID,
            cboLoopAI2CIVID3VID
        }

        Dim cbo As ComboBox = sender
        Dim sError As String = ""
        If cbo.SelectedIndex = -1 Then
            sError = "Select a valid item."
        Else
            sError = Nothing
        End If
        SetError(cbo, sError)
        For Each ctrl As Control In ctrlList
            If ctrl.Enabled Or lstAlwaysUpdate.Contains(ctrl) Then
                If cboLoopAVIDTable.SelectedIndex = 2 Then
                    PopulateVoutComboBox(ctrl, 3)
                Else
                    PopulateVoutComboBox(ctrl, cboLoopAVIDTable.SelectedIndex)
                End If
            End If
        Next
        ' Both loops are rechecked here, although only loop A's table changed.
        CheckVIDTableErrors()

    End Sub

    ''' <summary>
    ''' Mirrors the loop A handler for loop B's six voltage controls.
    ''' </summary>
    Private Sub cboLoopBVIDTable_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopBVIDTable.SelectedIndexChanged
        Dim ctrlList As List(Of Control) = New List(Of Control) From {
            cboLoopBVboot,
            cboLoopBVoutMax,
            cboLoopBI2CVoutMax,
            cboLoopBI2CIVID1VID,
            cboLoopBI2CIVID2VID,
            cboLoopBI2CIVID3VID
        }

        Dim cbo As ComboBox = sender
        Dim sError As String = ""
        If cbo.SelectedIndex = -1 Then
            sError = "Select a valid item."
        Else
            sError = Nothing
        End If
        SetError(cbo, sError)
        For Each ctrl As Control In ctrlList
            If ctrl.Enabled Or lstAlwaysUpdate.Contains(ctrl) Then
                If cboLoopBVIDTable.SelectedIndex = 2 Then
                    PopulateVoutComboBox(ctrl, 3)
                Else
                    PopulateVoutComboBox(ctrl, cboLoopBVIDTable.SelectedIndex)
                End If
            End If
        Next
        CheckVIDTableErrors()
    End Sub

    Private Sub btnLoopALoadlineSlope_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoopALoadlineSlope.Click
        ' The argument selects the loop: 0 for loop A here and 1 for loop B in the next handler.
        frmMain.SequoiaShowVoutSettings(0)
    End Sub

    Private Sub btnLoopBLoadlineSlope_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoopBLoadlineSlope.Click
        frmMain.SequoiaShowVoutSettings(1)
    End Sub


    ''' <summary>
    ''' Both address-base combos share this handler. Action_6_4 runs only when the changed combo has
    ''' a valid selection.
    ''' </summary>
    Private Sub cboAddressBase_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopAAddressBase.SelectedIndexChanged, cboLoopBAddressBase.SelectedIndexChanged
        If FormLoaded Then
            Dim cbo As ComboBox = sender
            If cbo.SelectedIndex = -1 Then
                SetError(cbo, "Select a valid value")
            Else
                SetError(cbo, "")
                Action_6_4()
            End If

            ' Equal selections flag loop B only while it is enabled and not at index 14. For
            ' example, A=3 and B=3 is flagged, while A=3 and B=14 is not. The flag is cleared only
            ' when the two differ and both have a selection; otherwise an earlier message stays.
            If cboLoopAAddressBase.SelectedIndex = cboLoopBAddressBase.SelectedIndex And cboLoopBAddressBase.Enabled And cboLoopBAddressBase.SelectedIndex <> 14 Then
                'Check if Loop B is disabled
                SetError(cboLoopBAddressBase, "SVID Address needs to be different.")
            ElseIf cboLoopAAddressBase.SelectedIndex <> cboLoopBAddressBase.SelectedIndex And cboLoopAAddressBase.SelectedIndex <> -1 And cboLoopBAddressBase.SelectedIndex <> -1 Then
                SetError(cboLoopBAddressBase, "")
            End If
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub chkRejectVIDOverVoutMax_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoopARejectVIDOverVoutMax.CheckedChanged, chkLoopBRejectVIDOverVoutMax.CheckedChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub chkLoopAI2CEnabledWriteFunction_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopAI2CEnabledWriteFunction.CheckedChanged
        ' Loop A's box toggles four controls, while loop B's handler toggles only the test panel
        ' and the multi-VR group. Neither handler checks FormLoaded, so both mark the write button
        ' even during setup.
        If chkLoopAI2CEnabledWriteFunction.Checked Then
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
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub chkLoopBI2CEnabledWriteFunction_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoopBI2CEnabledWriteFunction.CheckedChanged
        If chkLoopBI2CEnabledWriteFunction.Checked Then
            pnlLoopBTest.Enabled = True
            grpLoopBI2CMultiVRConfig.Enabled = True
        Else
            pnlLoopBTest.Enabled = False
            grpLoopBI2CMultiVRConfig.Enabled = False
        End If
        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub chkVbootWhenVADDRGND_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVbootWhenVADDRGND.CheckedChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnHelp.Click
        LaunchHelpFile(SequoiaHelpDocuments.SVID)
    End Sub

    ''' <summary>
    ''' Reads the loop 0 registers, then the same layout for loop 1. The shared LP3 and PSYS/PIN
    ''' entries appear in both halves, and several registers repeat within a half. The list is
    ''' passed exactly in this order, repeats included, and ReadRegisterList's result is returned
    ''' unchanged.
    ''' </summary>
    Private Function REadSvidRegisters() As Integer

        Dim RegisterArray As RegisterClass() = {Sequoia.LP0_STAT2, Sequoia.LP0_STAT2, Sequoia.LP0_STAT1, Sequoia.LP0_STAT1,
                                                Sequoia.LP0_STAT1, Sequoia.LP0_SV_TEMP, Sequoia.LP0_XV_SVADDR, Sequoia.LP0_SV_TEMP,
                                                Sequoia.LP0_TEMP_ZONE, Sequoia.LP0_SV_OUTP_CURR, Sequoia.LP0_SV_OUTP_CURR, Sequoia.LP0_EN_TO_SVID_RDY_LATENCY,
                                                Sequoia.LP0_SV_INP_POWER, Sequoia.LP0_SV_INP_POWER, Sequoia.LP0_DVID_SR_SLOW, Sequoia.LP0_VID_SETTING,
                                                Sequoia.LP0_VOUT_MAX, Sequoia.LP0_PWR_STATE, Sequoia.LP0_OFFSET, Sequoia.LP0_PIN_ALERT_THR,
                                                Sequoia.LP0_PIN_ALERT_ADD, Sequoia.LP0_MULT_VR_CONF, Sequoia.LP0_MULT_VR_CONF, Sequoia.LP0_WP0,
                                                Sequoia.LP0_WP1, Sequoia.LP0_WP2, Sequoia.LP0_WP3, Sequoia.LP0_WP4, Sequoia.LP3_PWR_STATE, Sequoia.LP3_PIN_ALERT_THR,
                                                Sequoia.LP0_DVID_SR_SLOW_SEL,
                                                Sequoia.LP3_PIN_ALERT_ADD, Sequoia.PSYS_2P0_SRC_SEL,
                                                Sequoia.PIN_PWL_SLOPE, Sequoia.PIN_PWL_OFFSET,
                                                Sequoia.LP3_PSYS_CR_LVL_H, Sequoia.LP3_PSYS_W1_LVL_H, Sequoia.LP3_PSYS_W2_LVL_H,
                                                Sequoia.LP3_PSYS_WARN1_CNT, Sequoia.LP3_PSYS_WARN2_CNT, Sequoia.LP3_PSYSC_DBC_SET,
                                                Sequoia.LP3_PSYSC_DBC_CLR,
                                                Sequoia.LP1_STAT2, Sequoia.LP1_STAT2, Sequoia.LP1_STAT1, Sequoia.LP1_STAT1,
                                                Sequoia.LP1_STAT1, Sequoia.LP1_SV_TEMP, Sequoia.LP1_XV_SVADDR, Sequoia.LP1_SV_TEMP,
                                                Sequoia.LP1_TEMP_ZONE, Sequoia.LP1_SV_OUTP_CURR, Sequoia.LP1_SV_OUTP_CURR, Sequoia.LP1_EN_TO_SVID_RDY_LATENCY,
                                                Sequoia.LP1_SV_INP_POWER, Sequoia.LP1_SV_INP_POWER, Sequoia.LP1_DVID_SR_SLOW, Sequoia.LP1_VID_SETTING,
                                                Sequoia.LP1_VOUT_MAX, Sequoia.LP1_PWR_STATE, Sequoia.LP1_OFFSET, Sequoia.LP1_PIN_ALERT_THR,
                                                Sequoia.LP1_PIN_ALERT_ADD, Sequoia.LP1_MULT_VR_CONF, Sequoia.LP1_MULT_VR_CONF, Sequoia.LP1_WP0,
                                                Sequoia.LP1_WP1, Sequoia.LP1_WP2, Sequoia.LP1_WP3, Sequoia.LP1_WP4, Sequoia.LP3_PWR_STATE, Sequoia.LP3_PIN_ALERT_THR,
                                                Sequoia.LP1_DVID_SR_SLOW_SEL,
                                                Sequoia.LP3_PIN_ALERT_ADD, Sequoia.PSYS_2P0_SRC_SEL,
                                                Sequoia.PIN_PWL_SLOPE, Sequoia.PIN_PWL_OFFSET,
                                                Sequoia.LP3_PSYS_CR_LVL_H, Sequoia.LP3_PSYS_W1_LVL_H, Sequoia.LP3_PSYS_W2_LVL_H,
                                                Sequoia.LP3_PSYS_WARN1_CNT, Sequoia.LP3_PSYS_WARN2_CNT, Sequoia.LP3_PSYSC_DBC_SET,
                                                Sequoia.LP3_PSYSC_DBC_CLR}

        ' The array is copied element by element because ReadRegisterList takes a List(Of
        ' RegisterClass).
        Dim registerList As New List(Of RegisterClass)
        For Each register In RegisterArray
            registerList.Add(register)
        Next
        Return ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, registerList)

    End Function

    ''' <summary>
    ''' Only displays values already held for the selected device; no register is read from hardware
    ''' here.
    ''' </summary>
    Private Sub RefreshLoopA()

        ' Addresses of 14 and above show "N/A"; lower values are shown as plain hex with no
        ' padding.
        If GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_SVADDR) >= 14 Then
            txtLoopASVIDAddress.Text = "N/A"
        Else
            txtLoopASVIDAddress.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_XV_SVADDR))
        End If
        ' The hex value is padded to two digits, so 5 shows as "05". The decimal box shows the
        ' same register unpadded.
        txtLoopATemperatureHEX.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SV_TEMP)).PadLeft(2, "0"c)
        txtLoopATemperatureDEC.Text = CStr(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SV_TEMP))
        txtLoopATemperatureZoneHEX.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_TEMP_ZONE)).PadLeft(2, "0"c)

        Dim lp0hcActive = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_HC_ACTIVE)
        Dim lp0Iccmax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ICC_MAX)
        Dim lp0IccMaxAdd As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_ICC_MAX_ADD)
        Dim lp0SVoCurr As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SV_OUTP_CURR)
        Dim lp0IccMaxActual As Integer

        ' With HC active the add field counts double. For example, ICC max 100 with add 10 gives
        ' 120, and telemetry 128 then shows 128/255*120 ≈ 60.235.
        If lp0hcActive = 1 Then
            lp0IccMaxActual = lp0Iccmax + lp0IccMaxAdd * 2
        Else
            lp0IccMaxActual = lp0Iccmax
        End If
        ' VB's / operator divides as Double, so the value is not truncated and its ToString can
        ' show many decimals.
        txtLoopATeleActualIout.Text = (lp0SVoCurr / 255 * (lp0IccMaxActual)).ToString
        txtLoopATelelIout.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SV_OUTP_CURR)).PadLeft(2, "0"c)

        Dim lp0PinMax As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_MAX)
        Dim lp0PinMaxAdd As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.PIN_MAX_ADD)
        Dim lp0SVInpPower As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SV_INP_POWER)
        Dim lp0PinMaxActual As Integer

        ' Pin max is always doubled, and the add field is quadrupled only when HC is active. For
        ' example, 50 with add 5 gives 50*2+5*4 = 120 when active and 100 otherwise. These use
        ' PIN_MAX and PIN_MAX_ADD, not LP0 registers.
        If lp0hcActive = 1 Then
            lp0PinMaxActual = lp0PinMax * 2 + lp0PinMaxAdd * 4
        Else
            lp0PinMaxActual = lp0PinMax * 2
        End If
        txtLoopATeleActualPin.Text = (lp0SVInpPower / 255 * (lp0PinMaxActual)).ToString
        txtLoopATelePin.Text = Hex(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_SV_INP_POWER)).PadLeft(2, "0"c)

        ' The raw register value is shown in decimal; CalculateSRSlowIndex is not used for this
        ' box.
        txtLoopASRSlowDEC.Text = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_DVID_SR_SLOW).ToString

        ' The first four characters of the eight-character string are used as an exponent and the
        ' last four as a mantissa. The result is mantissa/16 * 2^exponent; for example, "00110101"
        ' gives 5/16 * 2^3 = 2.5.
        Dim EnableReadyDAC As String = Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_EN_TO_SVID_RDY_LATENCY), 8)
        Dim EnableReadyDacLeft As Integer = Bin2Int(EnableReadyDAC.Substring(0, 4), False)
        Dim EnableReadyDacRight As Integer = Bin2Int(EnableReadyDAC.Substring(4, 4), False)

        txtLoopAEnableToSVIDReadyDEC.Text = CStr(EnableReadyDacRight / 16 * 2 ^ EnableReadyDacLeft)

        ' Each status image reads one character of the eight-character string: red when it is set
        ' and green when it is clear.
        If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_STAT2), 8).Substring(6, 1)) Then
            picLoopADataFrameError.BackgroundImage = My.Resources.WhiteRed
        Else
            picLoopADataFrameError.BackgroundImage = My.Resources.WhiteGreen
        End If

        If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_STAT2), 8).Substring(7, 1)) Then
            picLoopAParityError.BackgroundImage = My.Resources.WhiteRed
        Else
            picLoopAParityError.BackgroundImage = My.Resources.WhiteGreen
        End If


        If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_STAT1), 8).Substring(5, 1)) Then
            picLoopAICCMaxError.BackgroundImage = My.Resources.WhiteRed
        Else
            picLoopAICCMaxError.BackgroundImage = My.Resources.WhiteGreen
        End If

        If Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_STAT1), 8).Substring(6, 1)) Then
            picLoopAThermalAlert.BackgroundImage = My.Resources.WhiteRed
        Else
            picLoopAThermalAlert.BackgroundImage = My.Resources.WhiteGreen
        End If

        ' This check is inverted: the settled indicator is red when its character is clear and
        ' green when it is set.
        If Not Str2Bln(Int2Bin(GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, Sequoia.LP0_STAT1), 8).Substring(7, 1)) Then
            picLoopAVRSettled.BackgroundImage = My.Resources.WhiteRed
        Else
            picLoopAVRSettled.BackgroundImage = My.Resources.WhiteGreen
        End If

    End Sub

#End Region

End Class
