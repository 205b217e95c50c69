' Converts register codes into the voltage lists and values shown on the form's two-loop SVID
' page, flags invalid or mismatched selections, and turns groups of settings on or off from their
' checkboxes. When a loop's VID table changes, that loop's four output-voltage controls are
' refilled through PopulateVoutComboBox, CheckVIDTableErrors re-checks both loops, and the max VID
' offset spinner is recomputed from a pair of registers. Register reads go through
' GetRegisterValue with the shared SelectedGroupIndex and SelectedDeviceIndex. ControlDictionary
' maps each control name to its register. Edits made after FormLoaded is set add an asterisk to
' the write button caption.
Partial Class SierraBVR14
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Controls"

#End Region

#Region "Function & Subs"

    ''' <summary>
    ''' Builds the voltage list or text for one control from its register value under the given VID
    ''' table code (0, 1 or 3). The register comes from ControlDictionary keyed by the control's
    ''' name. For every table, code 0 shows "0.000" and any nonzero code n shows base + (n - 1) *
    ''' step.
    ''' </summary>
    Private Sub PopulateVoutComboBox(ByRef controlItem As Control, ByVal vidTableValue As Integer)

        ' The type test is an exact match, so a control derived from ComboBox or TextBox falls
        ' through to the message box at the end.
        If (controlItem.GetType() = GetType(System.Windows.Forms.ComboBox)) Then

            Dim cboItem As ComboBox = controlItem
            Dim reg As RegisterClass = ControlDictionary(cboItem.Name)

            Dim RegValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)

            ' The list is cleared first so repeated calls rebuild it rather than append to it.
            cboItem.Items.Clear()

            Select Case vidTableValue
                Case 0 'Sierra VR14 5 mV
                    cboItem.Items.Add("0.000") 'Add 0
                    ' Table 0 gives 207 entries, from "0.000" through 0.500 to 2.550 in 0.01
                    ' steps, so the list index equals the register code.
                    For i = 1 To 206
                        cboItem.Items.Add(Format(0.5 + ((i - 1) * 0.01), "0.000"))
                    Next
                    ' A disabled control that is not in lstAlwaysUpdate still gets the new list,
                    ' but its selection is left alone.
                    If (Not cboItem.Enabled And Not lstAlwaysUpdate.Contains(cboItem)) Then
                        Exit Select
                    End If

                    ' A code past the last index is not shown; for example, code 210 under table 0
                    ' exceeds index 206, so the box is blanked and an error is set.
                    If (RegValue > cboItem.Items.Count - 1) Then
                        cboItem.SelectedIndex = -1
                        SetError(cboItem, "Please select a valid value.")
                        cboItem.Text = ""
                        Exit Select
                    End If
                    ' The register code is used directly as the index; code 3 under table 0
                    ' selects "0.520".
                    cboItem.SelectedIndex = RegValue
                Case 1 'Sierra VR14 2.5 mV
                    cboItem.Items.Add("0.000") 'Add 0
                    ' Table 1 gives 256 entries, from 0.250 to 1.520 in 0.005 steps.
                    For i = 1 To 255
                        cboItem.Items.Add(Format(0.25 + ((i - 1) * 0.005), "0.000"))
                    Next
                    If (Not cboItem.Enabled And Not lstAlwaysUpdate.Contains(cboItem)) Then

                        Exit Select
                    End If

                    If (RegValue > cboItem.Items.Count - 1) Then
                        cboItem.SelectedIndex = -1
                        SetError(cboItem, "Please select a valid value.")
                        cboItem.Text = ""
                        Exit Select
                    End If
                    cboItem.SelectedIndex = RegValue
                Case 3 'Sierra VR14 2V - VR13
                    cboItem.Items.Add("0.000") 'Add 0
                    ' Table 3 gives 256 entries, from 0.200 to 2.740 in 0.01 steps.
                    For i = 1 To 255
                        cboItem.Items.Add(Format(0.2 + ((i - 1) * 0.01), "0.000"))
                    Next
                    If (Not cboItem.Enabled And Not lstAlwaysUpdate.Contains(cboItem)) Then
                        Exit Select
                    End If

                    If (RegValue > cboItem.Items.Count - 1) Then
                        cboItem.SelectedIndex = -1
                        SetError(cboItem, "Please select a valid value.")
                        cboItem.Text = ""
                        Exit Select
                    End If
                    cboItem.SelectedIndex = RegValue
                Case Else
                    ' Any other table code leaves the box empty. Code 2 passes an empty message to
                    ' SetError, and every other code passes the prompt text.
                    cboItem.Items.Clear()
                    cboItem.SelectedIndex = -1
                    Dim strError As String = ""
                    If vidTableValue <> 2 Then
                        strError = "Please select a valid value"
                    End If

                    SetError(cboItem, strError)
            End Select

        ElseIf (controlItem.GetType() = GetType(System.Windows.Forms.TextBox)) Then

            Dim txtItem As TextBox = controlItem
            Dim reg As RegisterClass = ControlDictionary(txtItem.Name)

            Dim RegValue As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, reg)

            ' The text box uses the same formulas but does no range check, so any code yields a
            ' number; code 5 under table 1 shows 0.25 + 4 * 0.005 = "0.270".
            Select Case vidTableValue
                Case 0 'Sierra VR14 5 mV
                    If (RegValue = 0) Then
                        txtItem.Text = "0.000"
                    Else
                        txtItem.Text = Format(0.5 + ((RegValue - 1) * 0.01), "0.000")
                    End If
                Case 1 'Sierra VR14 2.5 mV
                    If (RegValue = 0) Then
                        txtItem.Text = "0.000"
                    Else
                        txtItem.Text = Format(0.25 + ((RegValue - 1) * 0.005), "0.000")
                    End If
                Case 3 'Sierra VR14 2.0V -VR13
                    If (RegValue = 0) Then
                        txtItem.Text = "0.000"
                    Else
                        txtItem.Text = Format(0.2 + ((RegValue - 1) * 0.01), "0.000")
                    End If
                Case Else
                    ' A table code without a formula shows "N/A" instead of a number.
                    txtItem.Text = "N/A"
            End Select
        Else
            MsgBox("PopulateVoutComboBox has been called with an invalid Control Type.")
        End If

    End Sub

    ''' <summary>
    ''' Returns the position (0 to 3) of the first "1" character in the four-character string from
    ''' Int2Bin, scanning left to right, or -1 if there is none; "0100" gives 1. The string must
    ''' have at least four characters or Substring throws.
    ''' </summary>
    Private Function CalculateSRSlowIndex(ByRef registerValue As Integer) As Integer

        Dim strBinary As String = Int2Bin(registerValue, 4)
        Dim index As Integer = -1

        For i = 0 To 3

            If (CDbl(strBinary.Substring(i, 1)) = 1) Then

                index = i
                Exit For

            End If

        Next

        Return index

    End Function

    ''' <summary>
    ''' Warns when a loop's protocol choice does not match its VID table: protocol index 0 expects
    ''' table index 1, and protocol index 1 expects table index 0. Any other protocol index passes
    ''' empty text to SetWarning. The two conditions cannot both hold, so neither message overrides
    ''' the other.
    ''' </summary>
    Private Sub CheckVIDTableErrors()


        ' Loop A
        Dim BoardSelection As Integer = cboLoopAProtocolID.SelectedIndex
        Dim errorText As String = ""
        If BoardSelection = 0 And (Not cboLoopAVIDTable.SelectedIndex = 1) Then
            errorText = "You should select 5mV table for VR14 with 5mV application"

        End If
        If (BoardSelection = 1) And (Not cboLoopAVIDTable.SelectedIndex = 0) Then
            errorText = "You should select 10mV (VR12.5, VR13) table for VR14 with 10mV application"

        End If
        SetWarning(cboLoopAVIDTable, errorText)

        'Loop B
        BoardSelection = cboLoopBProtocolID.SelectedIndex
        ' Reset so that loop A's message is not carried over to loop B.
        errorText = ""
        If (BoardSelection = 0) And (Not cboLoopBVIDTable.SelectedIndex = 1) Then
            errorText = "You should select 5mV table for VR14 with 5mV application"

        End If
        If (BoardSelection = 1) And (Not cboLoopBVIDTable.SelectedIndex = 0) Then
            errorText = "You should select 10mV (VR12.5, VR13) table for VR14 with 10mV application"

        End If
        SetWarning(cboLoopBVIDTable, errorText)
    End Sub

    ''' <summary>
    ''' Validates loop A's table choice, refills loop A's voltage controls for the new table,
    ''' re-checks both loops, then reloads the max VID offset spinner from the register pair.
    ''' </summary>
    Private Sub cboLoopAVIDTable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAVIDTable.SelectedIndexChanged

        Dim regList As New List(Of Control) From {cboLoopAVboot, cboLoopAVoutMax, cboLoopAI2CVoutMax, txtLoopAI2cVid}

        Dim cbo As ComboBox = sender
        Dim strError As String = ""

        ' No selection sets an error; any selection passes Nothing so that the error is removed.
        If (cbo.SelectedIndex = -1) Then
            strError = "Select a valid item."
        Else
            strError = Nothing
        End If

        SetError(cbo, strError)

        For Each reg As Control In regList
            ' Only enabled controls, or those listed in lstAlwaysUpdate, are refilled; the rest
            ' keep their old list.
            If (reg.Enabled Or lstAlwaysUpdate.Contains(reg)) Then

                ' Combo index 2 maps to formula code 3 in PopulateVoutComboBox, while indexes 0
                ' and 1 pass through unchanged. Index -1 reaches the Case Else branch and empties
                ' the controls.
                If cboLoopAVIDTable.SelectedIndex = 2 Then
                    PopulateVoutComboBox(reg, 3)
                Else

                    PopulateVoutComboBox(reg, cboLoopAVIDTable.SelectedIndex)
                End If
            End If
        Next

        ' Runs after the refill and checks both loops, so changing one loop's table also refreshes
        ' the other loop's warning.
        CheckVIDTableErrors()

        'Max Vid Offset Handling
        Dim RegValueH As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VIDOMAX_H_CAPA) Mod 2
        Dim RegValueL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP0_VIDOMAX_L) Mod 256
        Dim regVidVal As Single = RegValueH * 256 + RegValueL

        Select Case cboLoopAVIDTable.SelectedIndex
            Case 0  ' 5 mV
                ' Each branch sets the spinner step to the table's step, so arrows move one code
                ' at a time.
                nudLoopAMaxVidOffset.Increment = 0.01
                If (regVidVal = 0) Then
                    nudLoopAMaxVidOffset.Value = 0
                Else
                    ' 0.49 + n * 0.01 equals 0.5 + (n - 1) * 0.01, matching the VID list; code 1
                    ' gives 0.50 and code 511 gives 5.60. The result must lie within the spinner's
                    ' Minimum and Maximum, or assigning Value throws.
                    nudLoopAMaxVidOffset.Value = 0.49 + (regVidVal * 0.01)
                End If

            Case 1  ' 2.5 mV
                nudLoopAMaxVidOffset.Increment = 0.005
                If (regVidVal = 0) Then
                    nudLoopAMaxVidOffset.Value = 0
                Else
                    nudLoopAMaxVidOffset.Value = 0.245 + (regVidVal * 0.005)
                End If

            ' This branch also covers index -1 (no table selected) and uses the 0.01 step with a
            ' base of 0.19.
            Case Else 'vr13 and lower
                nudLoopAMaxVidOffset.Increment = 0.01
                If (regVidVal = 0) Then
                    nudLoopAMaxVidOffset.Value = 0
                Else
                    nudLoopAMaxVidOffset.Value = 0.19 + (regVidVal * 0.01)
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Mirrors the loop A handler for loop B, using loop B's controls and its LP1 offset registers.
    ''' </summary>
    Private Sub cboLoopBVIDTable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBVIDTable.SelectedIndexChanged

        Dim regList As New List(Of Control) From {cboLoopBVboot, cboLoopBVoutMax, cboLoopBI2CVoutMax, txtLoopBI2CVID}

        Dim cbo As ComboBox = sender
        Dim strError As String = ""
        If (cbo.SelectedIndex = -1) Then
            strError = "Select a valid item."
        Else
            strError = Nothing
        End If
        SetError(cbo, strError)

        For Each reg As Control In regList
            If (reg.Enabled Or lstAlwaysUpdate.Contains(reg)) Then
                If (cboLoopBVIDTable.SelectedIndex = 2) Then
                    PopulateVoutComboBox(reg, 3)
                Else
                    PopulateVoutComboBox(reg, cboLoopBVIDTable.SelectedIndex)

                End If
            End If

        Next

        CheckVIDTableErrors()

        'Max Vid Offset Handling
        Dim RegValueH As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VIDOMAX_H_CAPA) Mod 2
        Dim RegValueL As Integer = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraBRegisterModule.SierraB.LP1_VIDOMAX_L) Mod 256
        Dim regVidVal As Single = RegValueH * 256 + RegValueL

        Select Case cboLoopBVIDTable.SelectedIndex
            Case 0  ' 5 mV
                nudLoopBMaxVidOffset.Increment = 0.01
                If (regVidVal = 0) Then
                    nudLoopBMaxVidOffset.Value = 0
                Else
                    nudLoopBMaxVidOffset.Value = 0.49 + (regVidVal * 0.01)
                End If

            Case 1  ' 2.5 mV
                nudLoopBMaxVidOffset.Increment = 0.005
                If (regVidVal = 0) Then
                    nudLoopBMaxVidOffset.Value = 0
                Else
                    nudLoopBMaxVidOffset.Value = 0.245 + (regVidVal * 0.005)
                End If

            Case Else 'vr13 and lower
                nudLoopBMaxVidOffset.Increment = 0.01
                If (regVidVal = 0) Then
                    nudLoopBMaxVidOffset.Value = 0
                Else
                    nudLoopBMaxVidOffset.Value = 0.19 + (regVidVal * 0.01)
                End If

        End Select


    End Sub

    ''' <summary>
    ''' Loop A is passed as index 0 and loop B as index 1.
    ''' </summary>
    Private Sub btnLoopALoadlineSlope_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopALoadlineSlope.Click
        frmMain.SierraBShowVoutSettings(0)
    End Sub

    Private Sub btnLoopBLoadlineSlope_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoopBLoadlineSlope.Click
        frmMain.SierraBShowVoutSettings(1)
    End Sub

    ''' <summary>
    ''' Shared by both loops' address boxes and ignored until FormLoaded, so filling the boxes
    ''' during loading neither validates nor marks pending changes. A valid selection clears the
    ''' box's error and runs Action_6_4.
    ''' </summary>
    Private Sub cboAddressBase_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopBAddressBase.SelectedIndexChanged, cboLoopAAddressBase.SelectedIndexChanged
        If FormLoaded Then
            Dim cbo As ComboBox = sender

            If (cbo.SelectedIndex = -1) Then
                SetError(cbo, "Select a valid value")
            Else
                SetError(cbo, "")
                Action_6_4()
            End If

            ' Loop B is flagged when both loops have the same index, loop B is enabled, and its
            ' index is not 14. Two empty selections (-1) also count as equal.
            If ((cboLoopAAddressBase.SelectedIndex = cboLoopBAddressBase.SelectedIndex) And _
                cboLoopBAddressBase.Enabled And
                Not cboLoopBAddressBase.SelectedIndex = 14) Then

                SetError(cboLoopBAddressBase, "SVID Address needs to be different.")
            Else
                ' Loop B's error is cleared only when both boxes have a selection and the
                ' selections differ. Equal indexes with loop B disabled, or with index 14, leave
                ' its error as it was.
                If ((Not cboLoopAAddressBase.SelectedIndex = cboLoopBAddressBase.SelectedIndex) And _
                    Not cboLoopAAddressBase.SelectedIndex = -1 And
                     Not cboLoopBAddressBase.SelectedIndex = -1) Then

                    SetError(cboLoopBAddressBase, "")
                End If
            End If

            ' The asterisk is added even when the selection is invalid.
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' One handler serves four checkboxes; before FormLoaded, the caption is left unchanged.
    ''' </summary>
    Private Sub chkRejectVIDOverVoutMax_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopAEnableVidReject.CheckedChanged, _
                                                                                                                            chkLoopBEnableVidReject.CheckedChanged,
                                                                                                                            chkLoopAEnableVR14.CheckedChanged,
                                                                                                                            chkLoopBEnableVR14.CheckedChanged
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' The panel and the multi-VR group are always enabled or disabled together. The caption
    ''' changes without a FormLoaded check, so it also changes when the box is set during loading.
    ''' </summary>
    Private Sub chkLoopAI2CEnabledWriteFunction_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopAI2CEnabledWrite.CheckedChanged
        If (chkLoopAI2CEnabledWrite.Checked = True) Then
            pnlLoopAi2c.Enabled = True
            grpLoopAI2CMultiVRConfig.Enabled = True
        Else
            pnlLoopAi2c.Enabled = False
            grpLoopAI2CMultiVRConfig.Enabled = False
        End If

        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub chkLoopBI2CEnabledWriteFunction_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopBI2CEnabledWrite.CheckedChanged
        If (chkLoopBI2CEnabledWrite.Checked = True) Then
            pnlLoopBi2c.Enabled = True
            grpLoopBI2CMultiVRConfig.Enabled = True
        Else
            pnlLoopBi2c.Enabled = False
            grpLoopBI2CMultiVRConfig.Enabled = False
        End If

        btnWrite.Text = "Write to device*"
    End Sub

    Private Sub chkVbootWhenVADDRGND_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVbootWhenVADDRGND.CheckedChanged
        If (FormLoaded) Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        LaunchHelpFile(SierraBHelpDocuments.SVID)
    End Sub

    ''' <summary>
    ''' Reads a fixed set of registers for loop A (LP0), then loop B (LP1), then the LP3 Psys group,
    ''' through ReadRegisterList, and returns its Integer result unchanged. Each WPn entry is
    ''' followed by two entries of its shared WP_SLEW register, and MULT_VR_CONF is listed twice per
    ''' loop; the list is passed as built, in this order, with repeats kept.
    ''' </summary>
    Private Function ReadSvidRegisters() As Integer
        Dim regList As RegisterClass() = _
            {SierraB.LP0_VID_SETTING, _
            SierraB.LP0_DVID_SR_SLOW_SEL, _
            SierraB.LP0_VOUT_MAX, _
            SierraB.LP0_PWR_STATE, _
            SierraB.LP0_OFFSET, _
            SierraB.LP0_ALLCALL_ACT, _
            SierraB.LP0_PHSHED_ACT, _
            SierraB.LP0_NEGVREN_ACT, _
            SierraB.LP0_MULT_VR_CONF, _
            SierraB.LP0_MULT_VR_CONF, _
            SierraB.LP0_WP0, _
            SierraB.LP0_WP_SLEW_0, _
            SierraB.LP0_WP_SLEW_0, _
            SierraB.LP0_WP1, _
            SierraB.LP0_WP_SLEW_0, _
            SierraB.LP0_WP_SLEW_0, _
            SierraB.LP0_WP2, _
            SierraB.LP0_WP_SLEW_1, _
            SierraB.LP0_WP_SLEW_1, _
            SierraB.LP0_WP3, _
            SierraB.LP0_WP_SLEW_1, _
            SierraB.LP0_WP_SLEW_1, _
            SierraB.LP0_WP4, _
            SierraB.LP0_WP_SLEW_2, _
            SierraB.LP0_WP_SLEW_2, _
            SierraB.LP0_WP5, _
            SierraB.LP0_WP_SLEW_2, _
            SierraB.LP0_WP_SLEW_2, _
            SierraB.LP0_WP6, _
            SierraB.LP0_WP_SLEW_3, _
            SierraB.LP0_WP_SLEW_3, _
            SierraB.LP0_WP7, _
            SierraB.LP0_WP_SLEW_3, _
            SierraB.LP0_WP_SLEW_3, _
            SierraB.LP0_WP_SLEW_TT, _
            SierraB.LP1_VID_SETTING, _
            SierraB.LP1_DVID_SR_SLOW_SEL, _
            SierraB.LP1_VOUT_MAX, _
            SierraB.LP1_PWR_STATE, _
            SierraB.LP1_OFFSET, _
            SierraB.LP1_ALLCALL_ACT, _
            SierraB.LP1_PHSHED_ACT, _
            SierraB.LP1_NEGVREN_ACT, _
            SierraB.LP1_MULT_VR_CONF, _
            SierraB.LP1_MULT_VR_CONF, _
            SierraB.LP1_WP0, _
            SierraB.LP1_WP_SLEW_0, _
            SierraB.LP1_WP_SLEW_0, _
            SierraB.LP1_WP1, _
            SierraB.LP1_WP_SLEW_0, _
            SierraB.LP1_WP_SLEW_0, _
            SierraB.LP1_WP2, _
            SierraB.LP1_WP_SLEW_1, _
            SierraB.LP1_WP_SLEW_1, _
            SierraB.LP1_WP3, _
            SierraB.LP1_WP_SLEW_1, _
            SierraB.LP1_WP_SLEW_1, _
            SierraB.LP1_WP4, _
            SierraB.LP1_WP_SLEW_2, _
            SierraB.LP1_WP_SLEW_2, _
            SierraB.LP1_WP5, _
            SierraB.LP1_WP_SLEW_2, _
            SierraB.LP1_WP_SLEW_2, _
            SierraB.LP1_WP6, _
            SierraB.LP1_WP_SLEW_3, _
            SierraB.LP1_WP_SLEW_3, _
            SierraB.LP1_WP7, _
            SierraB.LP1_WP_SLEW_3, _
            SierraB.LP1_WP_SLEW_3, _
            SierraB.LP1_WP_SLEW_TT, _
            SierraB.LP3_PSYS_CR_LVL_H, _
            SierraB.LP3_PSYS_CR_LVL_L, _
            SierraB.LP3_PSYS_W1_LVL_H, _
            SierraB.LP3_PSYS_W1_LVL_L, _
            SierraB.LP3_PSYS_W2_LVL_H, _
            SierraB.LP3_PSYS_W2_LVL_L, _
            SierraB.LP3_PSYS_WARN1_CNT, _
            SierraB.LP3_PSYS_WARN2_CNT, _
            SierraB.LP3_PSYSC_DBC_SET, _
            SierraB.LP3_PSYSC_DBC_CLR}

        ' The array is copied into a List because ReadRegisterList takes a list.
        Dim lstRegLis As New List(Of RegisterClass)

        For Each reg As RegisterClass In regList
            lstRegLis.Add(reg)
        Next

        Return ReadRegisterList(SelectedGroupIndex, SelectedDeviceIndex, lstRegLis)
    End Function

    ''' <summary>
    ''' Enables or disables all eight working-point panels and their group together from one
    ''' checkbox. The write button caption is not changed.
    ''' </summary>
    Private Sub chkLoopAWpEnableWrite_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopAWpEnableWrite.CheckedChanged
        If (chkLoopAWpEnableWrite.Checked = True) Then
            pnlLoopAWp0.Enabled = True
            pnlLoopAWp1.Enabled = True
            pnlLoopAWp2.Enabled = True
            pnlLoopAWp3.Enabled = True
            pnlLoopAWp4.Enabled = True
            pnlLoopAWp5.Enabled = True
            pnlLoopAWp6.Enabled = True
            pnlLoopAWp7.Enabled = True
            grpLoopAWp.Enabled = True
        Else
            pnlLoopAWp0.Enabled = False
            pnlLoopAWp1.Enabled = False
            pnlLoopAWp2.Enabled = False
            pnlLoopAWp3.Enabled = False
            pnlLoopAWp4.Enabled = False
            pnlLoopAWp5.Enabled = False
            pnlLoopAWp6.Enabled = False
            pnlLoopAWp7.Enabled = False
            grpLoopAWp.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Loop B counterpart of the working-point toggle above.
    ''' </summary>
    Private Sub chkLoopBWpEnableWrite_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopBWpEnableWrite.CheckedChanged
        If (chkLoopBWpEnableWrite.Checked = True) Then
            pnlLoopBWp0.Enabled = True
            pnlLoopBWp1.Enabled = True
            pnlLoopBWp2.Enabled = True
            pnlLoopBWp3.Enabled = True
            pnlLoopBWp4.Enabled = True
            pnlLoopBWp5.Enabled = True
            pnlLoopBWp6.Enabled = True
            pnlLoopBWp7.Enabled = True
            grpLoopBWp.Enabled = True
        Else
            pnlLoopBWp0.Enabled = False
            pnlLoopBWp1.Enabled = False
            pnlLoopBWp2.Enabled = False
            pnlLoopBWp3.Enabled = False
            pnlLoopBWp4.Enabled = False
            pnlLoopBWp5.Enabled = False
            pnlLoopBWp6.Enabled = False
            pnlLoopBWp7.Enabled = False
            grpLoopBWp.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Enables or disables the Psys panel from its checkbox, without marking the write button.
    ''' </summary>
    Private Sub chkPsysEnableWrite_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPsysEnableWrite.CheckedChanged
        If (chkPsysEnableWrite.Checked = True) Then
            pnlPsys.Enabled = True
        Else
            pnlPsys.Enabled = False
        End If
    End Sub

#End Region
End Class
