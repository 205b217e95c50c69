' Manages the SVID settings of the Sierra form: it turns VID-table register codes into voltage
' text, checks that each loop's protocol and VID table fit together and that the two SVID
' addresses differ, and fills the power-state and telemetry displays from register values. Every
' read goes through GetRegisterValue with the shared selectedGroupIndex and selectedDeviceIndex. A
' VID-table change runs PopulateVoutComboBox on each enabled loop control, or on each one listed
' in lstAlwaysUpdate, and then runs CheckVIDTableErrors. Most change handlers set the write button
' text to "Write to device*", and several do nothing while FormLoaded is false.
Imports System.Math

Partial Public Class SierraSVID
    Inherits Form

    ''' <summary>
    ''' Turns the register code behind a ComboBox or TextBox into volts, using the table chosen by
    ''' vidTableValue: 0 for VR11, 1 for VR12/IMVP7, 3 for VR13 Vcore. Code 0 is always "0.000", and
    ''' code n ≥ 1 maps to base + step*(n-1). The register is found through ControlDictionary using
    ''' the control's Name, so each control passed in needs an entry there.
    ''' </summary>
    Private Sub PopulateVoutComboBox(ByRef controlItem As Control, ByVal vidTableValue As Integer)



        Dim controlReg As RegisterClass
        ' The check uses the exact type, not TypeOf, so a subclass of ComboBox or TextBox falls
        ' through to the message box.
        If controlItem.GetType Is GetType(ComboBox) Then

            Dim itm As ComboBox = CType(controlItem, ComboBox)
            controlReg = ControlDictionary(itm.Name)


            Dim controlVal As Integer = GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, controlReg)
            ' The list is cleared and rebuilt every time, so a table switch replaces all 256
            ' entries (index 0 plus codes 1..255), and item index equals register code.
            itm.Items.Clear()

            Select Case vidTableValue
                Case 0 'VR11
                    itm.Items.Add("0.000")
                    For i = 1 To 255
                        ' VR11 uses a 0.5 V base and 10 mV steps: code 1 gives 0.500, code 100
                        ' gives 1.490 and code 255 gives 3.040.
                        itm.Items.Add(Format(0.5 + (10 / 1000) * (i - 1), "0.000"))
                    Next

                    ' This runs after the items are filled, so a disabled control that is not in
                    ' lstAlwaysUpdate gets the new list but keeps no selection from the register.
                    If itm.Enabled = False And Not lstAlwaysUpdate.Contains(itm) Then Exit Sub
                    'Set the status of the combobox
                    If controlVal > itm.Items.Count - 1 Then

                        ' A register code above 255 has no matching item, so the box is cleared
                        ' and flagged rather than left showing a stale entry.
                        itm.SelectedIndex = -1
                        SetError(itm, "Please select a valid value.")
                        itm.Text = ""
                        Exit Sub

                    Else
                        itm.SelectedIndex = controlVal
                    End If


                Case 1 'VR12/IMVP7

                    itm.Items.Add("0.000")
                    For i = 1 To 255
                        ' VR12/IMVP7 uses a 0.25 V base and 5 mV steps: code 1 gives 0.250 and
                        ' code 255 gives 1.520.
                        itm.Items.Add(Format(0.25 + (5 / 1000) * (i - 1), "0.000"))
                    Next

                    If itm.Enabled = False And Not lstAlwaysUpdate.Contains(itm) Then Exit Sub
                    'Set the status of the combobox
                    If controlVal > itm.Items.Count - 1 Then

                        itm.SelectedIndex = -1
                        SetError(itm, "Please select a valid value.")
                        itm.Text = ""
                        Exit Sub

                    Else
                        itm.SelectedIndex = controlVal
                    End If


                Case 3  'VR13 Vcore

                    itm.Items.Add("0.000")
                    For i = 1 To 255
                        ' VR13 Vcore uses a 0.2 V base and 10 mV steps: code 1 gives 0.200 and
                        ' code 255 gives 2.740. The VID-table handlers below send table index 2
                        ' here as 3.
                        itm.Items.Add(Format(0.2 + (10 / 1000) * (i - 1), "0.000"))
                    Next

                    If itm.Enabled = False And Not lstAlwaysUpdate.Contains(itm) Then Exit Sub
                    'Set the status of the combobox
                    If controlVal > itm.Items.Count - 1 Then

                        itm.SelectedIndex = -1
                        SetError(itm, "Please select a valid value.")
                        itm.Text = ""
                        Exit Sub

                    Else
                        itm.SelectedIndex = controlVal
                    End If

                Case Else
                    ' Any other table value leaves an empty list. Value 2 passes an empty message
                    ' to SetError, and any other value, such as -1 from an empty table selection,
                    ' gets the error text.
                    itm.Items.Clear()
                    itm.SelectedIndex = -1
                    Dim errmsg As String = ""
                    If vidTableValue <> 2 Then
                        errmsg = "Please select a valid value"
                    End If
                    SetError(itm, errmsg)
            End Select

        ElseIf controlItem.GetType Is GetType(TextBox) Then

            Dim itm As TextBox = CType(controlItem, TextBox)
            controlReg = ControlDictionary(itm.Name)

            ' A TextBox shows one converted value and no list. For example, code 100 shows 1.490
            ' under VR11 and 0.745 under VR12/IMVP7.
            Dim controlVal As Integer = GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, controlReg)

            Select Case vidTableValue
                Case 0 'VR11

                    If controlVal = 0 Then
                        itm.Text = "0.000"
                    Else
                        itm.Text = Format(0.5 + (10 / 1000) * (controlVal - 1), "0.000")
                    End If

                Case 1 'VR12/IMVP7

                    If controlVal = 0 Then
                        itm.Text = "0.000"
                    Else
                        itm.Text = Format(0.25 + (5 / 1000) * (controlVal - 1), "0.000")
                    End If
                Case 3
                    If controlVal = 0 Then
                        itm.Text = "0.000"
                    Else
                        itm.Text = Format(0.2 + (10 / 1000) * (controlVal - 1), "0.000")
                    End If

                Case Else
                    ' Unknown table values show "N/A" and set no error, unlike the ComboBox
                    ' branch.
                    itm.Text = "N/A"

            End Select


        Else

            MsgBox("PopulateVoutComboBox has been called with an invalid Control Type.")

        End If

    End Sub
    ''' <summary>
    ''' Returns the position, from 0 to 3, of the first "1" character in the 4-character string that
    ''' Int2Bin builds from the register value, or -1 when there is none. For example, the string
    ''' "0100" returns 1 and "0000" returns -1.
    ''' </summary>
    Private Function CalculateSRSlowIndex(ByRef registerValue As Integer) As Integer
        'Purpose: This function will calculate the SR Slow index based on the register value.
        'Inputs: Register Value

        Dim regStr As String = Int2Bin(registerValue, 4)
        Dim bitIndex As Integer = -1
        For i = 0 To 3
            ' Substring returns a String that VB compares with the number 1, so this relies on VB
            ' converting the character before comparing.
            If regStr.Substring(i, 1) = 1 Then
                bitIndex = i
                Exit For
            End If

        Next

        Return bitIndex

    End Function
    ''' <summary>
    ''' Sets a warning on each loop's VID-table box from a fixed table of protocol index to table
    ''' rule. Protocols 1, 5 and 7 need table 1; protocols 2 and 4 must not use table 1; protocol 8
    ''' needs table 2. Any other protocol passes an empty message.
    ''' </summary>
    Private Sub CheckVIDTableErrors()
        'Purpose: This subroutine will set a warning if the comboboxes for protocol id and vid table do not match.
        'LoopA
        Dim tmpProtocolID As Integer = cboLoopAProtocolID.SelectedIndex
        ' The message starts empty for each loop, so a valid pairing passes "" to SetWarning in
        ' place of an earlier warning.
        Dim errMsg As String = ""
        If tmpProtocolID = 1 Then
            If cboLoopAVIDTable.SelectedIndex <> 1 Then
                errMsg = "You should select 5mV table for VR12/IMVP7 applications"
            End If
        ElseIf tmpProtocolID = 2 Then
            If cboLoopAVIDTable.SelectedIndex = 1 Then
                errMsg = "You should select 10mV table for VR12.5 applications"
            End If
        ElseIf tmpProtocolID = 4 Then
            If cboLoopAVIDTable.SelectedIndex = 1 Then
                errMsg = "You should select 10mV table for VR13 Vcore applications"
            End If
        ElseIf tmpProtocolID = 5 Then
            If cboLoopAVIDTable.SelectedIndex <> 1 Then
                errMsg = "You should select 5mV table for IMVP8 applications"
            End If
        ElseIf tmpProtocolID = 7 Then
            If cboLoopAVIDTable.SelectedIndex <> 1 Then
                errMsg = "You should select 5mV table for VR13 Non-Vcore applications"
            End If
        ElseIf tmpProtocolID = 8 Then
            'IMVP9 - taking reference from Pareto
            If cboLoopAVIDTable.SelectedIndex <> 2 Then
                errMsg = "You should select 10mV (IMVP9) table for IMVP9 application"
            End If

        End If

        ' Loop A and Loop B are checked one after the other with the same rules, so a change to
        ' either loop's table rechecks both loops.
        SetWarning(cboLoopAVIDTable, errMsg)

        'LoopB
        tmpProtocolID = cboLoopBProtocolID.SelectedIndex
        errMsg = ""
        If tmpProtocolID = 1 Then
            If cboLoopBVIDTable.SelectedIndex <> 1 Then
                errMsg = "You should select 5mV table for VR12/IMVP7 applications"
            End If
        ElseIf tmpProtocolID = 2 Then
            If cboLoopBVIDTable.SelectedIndex = 1 Then
                errMsg = "You should select 10mV table for VR12.5 applications"
            End If
        ElseIf tmpProtocolID = 4 Then
            If cboLoopBVIDTable.SelectedIndex = 1 Then
                errMsg = "You should select 10mV table for VR13 Vcore applications"
            End If
        ElseIf tmpProtocolID = 5 Then
            If cboLoopBVIDTable.SelectedIndex <> 1 Then
                errMsg = "You should select 5mV table for IMVP8 applications"
            End If
        ElseIf tmpProtocolID = 7 Then
            If cboLoopBVIDTable.SelectedIndex <> 1 Then
                errMsg = "You should select 5mV table for VR13 Non-Vcore applications"
            End If
        ElseIf tmpProtocolID = 8 Then
            'IMVP9 - taking reference from Pareto
            If cboLoopBVIDTable.SelectedIndex <> 2 Then
                errMsg = "You should select 10mV (IMVP9) table for IMVP9 application"
            End If

        End If

        SetWarning(cboLoopBVIDTable, errMsg)

    End Sub
    Private Sub chkEnableSVIDEmulatorThroughI2C_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableSVIDEmulatorThroughI2C.CheckedChanged

        ' Until FormLoaded is set, toggling the box changes neither the dependent controls nor the
        ' write button.
        If FormLoaded Then
            ' HC support is read once and decides whether the Pin Alert add spin box can be
            ' edited. With support 0, only the base Pin Alert value counts.
            Dim hcSupport = GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, Sierra.LP0_HC_SUPPORT)

            If chkEnableSVIDEmulatorThroughI2C.Checked Then
                cboPowerState.Enabled = True
                nudPinAlert.Enabled = True
                If hcSupport = 0 Then
                    nudPinAlertAdd.Enabled = False
                Else
                    nudPinAlertAdd.Enabled = True
                End If
                ' Refreshing only on enable fills the power state and the derived "actual" totals
                ' as soon as the controls are usable.
                RefreshPowerState()


            Else
                cboPowerState.Enabled = False
                nudPinAlert.Enabled = False
                nudPinAlertAdd.Enabled = False

                ' Disabling also clears the errors on the two controls, so stale red marks do not
                ' stay on fields that cannot be edited.
                SetError(cboPowerState, "")
                SetError(nudPinAlert, "")

            End If
            btnWrite.Text = "Write to device*"
        End If


    End Sub
    ''' <summary>
    ''' Shows the stored power state and recomputes the "actual" text boxes. Each actual value is
    ''' the base spin box when HC support is 0, and base plus its add spin box otherwise. For
    ''' example, Pin Alert 50 with add 10 shows 60.
    ''' </summary>
    Private Sub RefreshPowerState()

        Try

            ' A register value outside the list makes setting SelectedIndex throw
            ' ArgumentOutOfRangeException. The Catch then clears the box and marks it invalid.
            cboPowerState.SelectedIndex = GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, Sierra.LP3_PWR_STATE)

        Catch ex As Exception
            cboPowerState.SelectedIndex = -1
            cboPowerState.Text = ""
            SetError(cboPowerState, "Please select a valid value")
        End Try

        If GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, Sierra.LP0_HC_SUPPORT) = 0 Then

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

        txtPinMaxAdd.Text = nudLoopAPinMaxAdd.Value.ToString

        ' This copies Loop A's actual Pin Max, so it must stay after the If that computes that
        ' text.
        txtActualMaxPin.Text = txtLoopAActualPinMax.Text


    End Sub
    Private Sub cboInputPowerSensorSVIDAddress_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboInputPowerSensorSVIDAddress.SelectedIndexChanged

        'Purpose: This subroutine toggles the Input Power Sensor Rail group box based on the SVID address selected.
        If cboInputPowerSensorSVIDAddress.SelectedIndex = 13 Then
            grpInputPowerSensorRail.Enabled = True
        Else
            grpInputPowerSensorRail.Enabled = False
            ClearMessages(grpPowerSensor, True)
        End If

        'Refresh the Power State and Pin Alert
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

        Dim itm As ComboBox = CType(sender, ComboBox)
        Dim errmsg As String = ""

        If itm.SelectedIndex = -1 Then
            errmsg = "Select a valid item."
        Else
            errmsg = Nothing
        End If

        SetError(itm, errmsg)

        btnWrite.Text = "Write to device*"
    End Sub
    ''' <summary>
    ''' Rebuilds the voltage list of each Loop A voltage control for the new table, then rechecks
    ''' the protocol/table pairing. Disabled controls are skipped unless they are in
    ''' lstAlwaysUpdate.
    ''' </summary>
    Private Sub cboLoopAVIDTable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAVIDTable.SelectedIndexChanged
        'Purpose: This subroutine changes the Vout combo box values as the VID table changes.

        Dim recipientList As New List(Of Control) From {
            cboLoopAVboot, cboLoopAVoutMax,
            cboLoopAI2CVoutMax, txtLoopAI2CVID,
            cboLoopAI2CWP0, cboLoopAI2CWP1, cboLoopAI2CWP2, cboLoopAI2CWP3, cboLoopAI2CWP4,
            cboLoopAI2CIVID1VID, cboLoopAI2CIVID2VID, cboLoopAI2CIVID3VID}

        Dim itm As ComboBox = CType(sender, ComboBox)
        Dim errmsg As String = ""

        If itm.SelectedIndex = -1 Then
            errmsg = "Select a valid item."
        Else
            errmsg = Nothing
        End If

        SetError(itm, errmsg)

        For Each recipient In recipientList
            If recipient.Enabled Or lstAlwaysUpdate.Contains(recipient) Then

                ' Table index 2 is passed as 3, so it uses the 0.2 V/10 mV VR13 Vcore scale in
                ' PopulateVoutComboBox. Index -1 goes straight through and reaches that method's
                ' error branch.
                If cboLoopAVIDTable.SelectedIndex = 2 Then
                    PopulateVoutComboBox(recipient, 3)
                Else
                    PopulateVoutComboBox(recipient, cboLoopAVIDTable.SelectedIndex)
                End If

            End If
        Next

        ' Runs last so the warning reflects the newly selected table.
        CheckVIDTableErrors()

    End Sub
    Private Sub cboLoopBVIDTable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBVIDTable.SelectedIndexChanged
        'Purpose: This subroutine changes the Vout combo box values as the VID table changes.

        Dim recipientList As New List(Of Control) From {
            cboLoopBVboot, cboLoopBVoutMax,
            cboLoopBI2CVoutMax, txtLoopBI2CVID,
            cboLoopBI2CWP0, cboLoopBI2CWP1, cboLoopBI2CWP2, cboLoopBI2CWP3, cboLoopBI2CWP4,
            cboLoopBI2CIVID1VID, cboLoopBI2CIVID2VID, cboLoopBI2CIVID3VID}

        Dim itm As ComboBox = CType(sender, ComboBox)
        Dim errmsg As String = ""

        If itm.SelectedIndex = -1 Then
            errmsg = "Select a valid item."
        Else
            errmsg = Nothing
        End If

        SetError(itm, errmsg)

        For Each recipient In recipientList
            If recipient.Enabled Or lstAlwaysUpdate.Contains(recipient) Then


                ' Same index-2-to-3 mapping as Loop A, so both loops stay on the same table
                ' numbering.
                If cboLoopBVIDTable.SelectedIndex = 2 Then
                    PopulateVoutComboBox(recipient, 3)
                Else
                    PopulateVoutComboBox(recipient, cboLoopBVIDTable.SelectedIndex)
                End If

            End If
        Next

        CheckVIDTableErrors()

    End Sub
    Private Sub btnLoopALoadlineSlope_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopALoadlineSlope.Click
        'Purpose: Launch the loadline dialog for rail A
        frmMain.SierraShowVoutSettings(0)
    End Sub
    Private Sub btnLoopBLoadlineSlope_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopBLoadlineSlope.Click
        'Purpose: Launch the loadline dialog for rail B
        frmMain.SierraShowVoutSettings(1)
    End Sub
    ''' <summary>
    ''' One handler serves both address boxes. A valid choice runs Action_6_4, and an empty choice
    ''' is flagged without running it.
    ''' </summary>
    Private Sub cboAddressBase_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBAddressBase.SelectedIndexChanged, cboLoopAAddressBase.SelectedIndexChanged
        If FormLoaded Then
            Dim itm As ComboBox = CType(sender, ComboBox)
            If itm.SelectedIndex = -1 Then
                SetError(itm, "Select a valid value")
            Else
                SetError(itm, "")
                Action_6_4()
            End If

            ' The duplicate error goes on Loop B only, and only while Loop B is enabled. Index 14
            ' is exempt, so A=3, B=3 is flagged but A=14, B=14 is not.
            If cboLoopAAddressBase.SelectedIndex = cboLoopBAddressBase.SelectedIndex And cboLoopBAddressBase.Enabled And cboLoopBAddressBase.SelectedIndex <> 14 Then
                SetError(cboLoopBAddressBase, "SVID Address needs to be different.")
            ElseIf Not (cboLoopAAddressBase.SelectedIndex = cboLoopBAddressBase.SelectedIndex) And Not cboLoopAAddressBase.SelectedIndex = -1 And Not cboLoopBAddressBase.SelectedIndex = -1 Then
                SetError(cboLoopBAddressBase, "")
            End If
            btnWrite.Text = "Write to device*"

        End If
    End Sub
    Private Sub chkRejectVIDOverVoutMax_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopARejectVIDOverVoutMax.CheckedChanged, chkLoopBRejectVIDOverVoutMax.CheckedChanged
        If FormLoaded Then

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    'I2C Tab
    Private Sub chkLoopAI2CEnabledWriteFunction_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopAI2CEnabledWriteFunction.CheckedChanged


        ' No FormLoaded check here, so this also runs while the form loads. It shares
        ' nudPinAlertAdd with the emulator checkbox handler, and whichever handler runs last
        ' decides that control's enable state.
        If chkLoopAI2CEnabledWriteFunction.Checked Then

            pnlLoopATest.Enabled = True
            grpLoopAI2CMultiVRConfig.Enabled = True

            nudPinAlertAdd.Enabled = True

            cboLoopAI2cHcActive.Enabled = True

        Else

            pnlLoopATest.Enabled = False
            grpLoopAI2CMultiVRConfig.Enabled = False

            nudPinAlertAdd.Enabled = False

            cboLoopAI2cHcActive.Enabled = False
        End If

        btnWrite.Text = "Write to device*"
    End Sub
    Private Sub chkLoopBI2CEnabledWriteFunction_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopBI2CEnabledWriteFunction.CheckedChanged
        ' Loop B toggles only its panel and multi-VR group. It has no counterpart to the Pin Alert
        ' add and HC-active controls that Loop A toggles.
        If chkLoopBI2CEnabledWriteFunction.Checked Then

            pnlLoopBTest.Enabled = True
            grpLoopBI2CMultiVRConfig.Enabled = True
        Else

            pnlLoopBTest.Enabled = False
            grpLoopBI2CMultiVRConfig.Enabled = False
        End If

        btnWrite.Text = "Write to device*"
    End Sub
    Private Sub chkVbootWhenVADDRGND_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVbootWhenVADDRGND.CheckedChanged
        If FormLoaded Then

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    'Help Button
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        LaunchHelpFile(SierraHelpDocuments.SVID)
    End Sub

    ''' <summary>
    ''' Copies the register array into a List in the same order, repeated entries included, and
    ''' returns whatever ReadRegisterList returns for the current group and device. The array covers
    ''' Loop 0 and Loop 1 status, telemetry and settings registers plus the shared LP3, PSYS and PIN
    ''' entries.
    ''' </summary>
    Private Function REadSvidRegisters() As Integer

        Dim regList() As RegisterClass = {
            Sierra.LP0_STAT2, Sierra.LP0_STAT2,
            Sierra.LP0_STAT1, Sierra.LP0_STAT1, Sierra.LP0_STAT1, Sierra.LP0_SV_TEMP,
            Sierra.LP0_XV_SVADDR, Sierra.LP0_SV_TEMP, Sierra.LP0_TEMP_ZONE,
            Sierra.LP0_SV_OUTP_CURR, Sierra.LP0_SV_OUTP_CURR, Sierra.LP0_EN_TO_SVID_RDY_LATENCY,
            Sierra.LP0_SV_INP_POWER, Sierra.LP0_SV_INP_POWER, Sierra.LP0_DVID_SR_SLOW,
            Sierra.LP0_VID_SETTING, Sierra.LP0_VOUT_MAX, Sierra.LP0_PWR_STATE, Sierra.LP0_OFFSET, Sierra.LP0_PIN_ALERT_THR,
            Sierra.LP0_PIN_ALERT_ADD, Sierra.LP0_MULT_VR_CONF, Sierra.LP0_MULT_VR_CONF,
            Sierra.LP0_WP0, Sierra.LP0_WP1, Sierra.LP0_WP2, Sierra.LP0_WP3, Sierra.LP0_WP4, Sierra.LP3_PWR_STATE,
            Sierra.LP3_PIN_ALERT_THR, Sierra.LP0_DVID_SR_SLOW_SEL, Sierra.LP3_PIN_ALERT_ADD, Sierra.PSYS_2P0_SRC_SEL,
            Sierra.PIN_PWL_SLOPE, Sierra.PIN_PWL_OFFSET, Sierra.LP3_PSYS_CR_LVL_H, Sierra.LP3_PSYS_W1_LVL_H,
            Sierra.LP3_PSYS_W2_LVL_H, Sierra.LP3_PSYS_WARN1_CNT, Sierra.LP3_PSYS_WARN2_CNT, Sierra.LP3_PSYSC_DBC_SET,
            Sierra.LP3_PSYSC_DBC_CLR,
            Sierra.LP1_STAT2, Sierra.LP1_STAT2, Sierra.LP1_STAT1, Sierra.LP1_STAT1, Sierra.LP1_STAT1,
            Sierra.LP1_SV_TEMP, Sierra.LP1_XV_SVADDR, Sierra.LP1_SV_TEMP, Sierra.LP1_TEMP_ZONE, Sierra.LP1_SV_OUTP_CURR,
            Sierra.LP1_SV_OUTP_CURR, Sierra.LP1_EN_TO_SVID_RDY_LATENCY, Sierra.LP1_SV_INP_POWER, Sierra.LP1_SV_INP_POWER,
            Sierra.LP1_DVID_SR_SLOW, Sierra.LP1_VID_SETTING, Sierra.LP1_VOUT_MAX, Sierra.LP1_PWR_STATE, Sierra.LP1_OFFSET,
            Sierra.LP1_PIN_ALERT_THR, Sierra.LP1_PIN_ALERT_ADD, Sierra.LP1_MULT_VR_CONF, Sierra.LP1_MULT_VR_CONF, Sierra.LP1_WP0,
            Sierra.LP1_WP1, Sierra.LP1_WP2, Sierra.LP1_WP3, Sierra.LP1_WP4, Sierra.LP3_PWR_STATE, Sierra.LP3_PIN_ALERT_THR,
            Sierra.LP1_DVID_SR_SLOW_SEL, Sierra.LP3_PIN_ALERT_ADD, Sierra.PSYS_2P0_SRC_SEL, Sierra.PIN_PWL_SLOPE,
            Sierra.PIN_PWL_OFFSET, Sierra.LP3_PSYS_CR_LVL_H, Sierra.LP3_PSYS_W1_LVL_H, Sierra.LP3_PSYS_W2_LVL_H,
            Sierra.LP3_PSYS_WARN1_CNT, Sierra.LP3_PSYS_WARN2_CNT, Sierra.LP3_PSYSC_DBC_SET, Sierra.LP3_PSYSC_DBC_CLR}

        Dim regClass As RegisterClass
        Dim register As New List(Of RegisterClass)
        For Each regClass In regList
            register.Add(regClass)
        Next


        REadSvidRegisters = ReadRegisterList(selectedGroupIndex, selectedDeviceIndex, register)
    End Function

    ''' <summary>
    ''' Fills Loop A's telemetry and status display from register values: address, temperature,
    ''' current, input power, slew rate, enable-to-ready time, and five status lamps.
    ''' </summary>
    Private Sub RefreshLoopA()

        ' Address values of 14 or more show "N/A". Lower values show as hex, for example 10
        ' becomes "A".
        If GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, Sierra.LP0_XV_SVADDR) >= 14 Then
            txtLoopASVIDAddress.Text = "N/A"
        Else
            txtLoopASVIDAddress.Text = Hex(GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, Sierra.LP0_XV_SVADDR))
        End If
        ' PadLeft keeps hex fields at two digits, so 5 shows "05", while 3-digit values stay as
        ' they are.
        txtLoopATemperatureHEX.Text = Hex(GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, Sierra.LP0_SV_TEMP)).PadLeft(2, "0")
        txtLoopATemperatureDEC.Text = GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, Sierra.LP0_SV_TEMP)
        txtLoopATemperatureZoneHEX.Text = Hex(GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, Sierra.LP0_TEMP_ZONE)).PadLeft(2, "0")

        Dim hcMode = GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, Sierra.LP0_HC_ACTIVE)

        Dim lp0Iccmax = GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, Sierra.LP0_ICC_MAX)
        Dim lp0Iccaddmax = GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, Sierra.LP0_ICC_MAX_ADD)
        Dim lp0Iout = GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, Sierra.LP0_SV_OUTP_CURR)

        Dim lp0iccMaxActual As Integer
        ' In HC mode the add register counts double: ICC max 100 with add 10 gives 120, and
        ' otherwise 100 stays.
        If hcMode = 1 Then
            lp0iccMaxActual = lp0Iccmax + lp0Iccaddmax * 2
        Else
            lp0iccMaxActual = lp0Iccmax
        End If


        ' Telemetry scales by full scale 255. VB's / is floating-point division, so current code
        ' 128 with 120 gives about 60.235, and code 255 gives 120.
        txtLoopATeleActualIout.Text = (lp0Iout / 255 * lp0iccMaxActual).ToString
        txtLoopATelelIout.Text = Hex(GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, Sierra.LP0_SV_OUTP_CURR)).PadLeft(2, "0")

        Dim pinMax = GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, Sierra.PIN_MAX)
        Dim pinMaxAdd = GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, Sierra.PIN_MAX_ADD)
        Dim pwr_tele = GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, Sierra.LP0_SV_INP_POWER)

        Dim lp0pinMaxActual As Integer
        ' Pin max is doubled, and in HC mode the add register counts four times: pinMax 50 with
        ' add 5 gives 120, and without HC mode it gives 100.
        If hcMode = 1 Then
            lp0pinMaxActual = pinMax * 2 + pinMaxAdd * 4
        Else
            lp0pinMaxActual = pinMax * 2
        End If

        txtLoopATeleActualPin.Text = (pwr_tele / 255 * lp0pinMaxActual).ToString
        txtLoopATelePin.Text = Hex(GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, Sierra.LP0_SV_INP_POWER)).PadLeft(2, "0")

        txtLoopASRSlowDEC.Text = GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, Sierra.LP0_DVID_SR_SLOW).ToString

        ' The 8-character string is split into chars 0-3 (named base) and chars 4-7 (named
        ' exponent). The shown value is exponent/16 * 2^base, so base 3 and exponent 8 give 8/16 *
        ' 8 = 4.
        Dim enable2SVIDReadyRegister As String = Int2Bin(GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, Sierra.LP0_EN_TO_SVID_RDY_LATENCY), 8)
        Dim enable2SVIDReadyBase = Bin2Int(enable2SVIDReadyRegister.Substring(0, 4), False)
        Dim enable2SVIDReadyExponent = Bin2Int(enable2SVIDReadyRegister.Substring(4, 4), False)
        txtLoopAEnableToSVIDReadyDEC.Text = enable2SVIDReadyExponent / 16 * Pow(2, enable2SVIDReadyBase)
        ' Status flags are single characters of the 8-character string from Int2Bin. STAT2
        ' characters 6 and 7 drive the data-frame and parity lamps, and STAT1 characters 5, 6 and
        ' 7 drive the ICC max, thermal and settled lamps.
        If Str2Bln(Int2Bin(GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, Sierra.LP0_STAT2), 8).Substring(6, 1)) Then
            picLoopADataFrameError.BackgroundImage = My.Resources.WhiteRed
        Else
            picLoopADataFrameError.BackgroundImage = My.Resources.WhiteGreen
        End If

        If Str2Bln(Int2Bin(GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, Sierra.LP0_STAT2), 8).Substring(7, 1)) Then
            picLoopAParityError.BackgroundImage = My.Resources.WhiteRed
        Else
            picLoopAParityError.BackgroundImage = My.Resources.WhiteGreen
        End If

        If Str2Bln(Int2Bin(GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, Sierra.LP0_STAT1), 8).Substring(5, 1)) Then
            picLoopAICCMaxError.BackgroundImage = My.Resources.WhiteRed
        Else
            picLoopAICCMaxError.BackgroundImage = My.Resources.WhiteGreen
        End If

        If Str2Bln(Int2Bin(GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, Sierra.LP0_STAT1), 8).Substring(6, 1)) Then
            picLoopAThermalAlert.BackgroundImage = My.Resources.WhiteRed
        Else
            picLoopAThermalAlert.BackgroundImage = My.Resources.WhiteGreen
        End If

        ' This lamp's colors are reversed from the others: a set flag shows green, and a clear
        ' flag shows red.
        If Str2Bln(Int2Bin(GetRegisterValue(selectedGroupIndex, selectedDeviceIndex, Sierra.LP0_STAT1), 8).Substring(7, 1)) Then
            picLoopAVRSettled.BackgroundImage = My.Resources.WhiteGreen
        Else
            picLoopAVRSettled.BackgroundImage = My.Resources.WhiteRed
        End If


    End Sub


End Class
