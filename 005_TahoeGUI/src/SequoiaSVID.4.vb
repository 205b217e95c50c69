' Binds the SVID configuration form's controls to entries of Sequoia and keeps the dependent
' displays in step as the user edits. BuildControlDictionary records which Sequoia entry each
' control's Name stands for. The change handlers then validate the edited control, recompute
' derived read-only totals, toggle dependent panels and groups, and mark btnWrite's caption with
' an asterisk. Most handlers do nothing until FormLoaded is set, so filling the controls at load
' time neither flags errors nor marks the form as edited. Action_6_4 rebuilds the SVID address
' grid from the address-base and address-setting combo boxes.
Partial Class SequoiaSVID
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills ControlDictionary with each control's Name as the key and the Sequoia entry it
    ''' displays or edits as the value. Keys must differ, but values may repeat: a DEC/HEX pair, an
    ''' actual/scaled telemetry pair, or the two MultiVRConfig bit combos all point at one entry.
    ''' Loop A uses LP0_ entries, loop B uses LP1_ entries, and the Psys and global power section
    ''' uses LP3_ entries. A few unprefixed entries, such as PIN_MAX and VIN_FULLSCALE_H, are shared
    ''' by both loops.
    ''' </summary>
    Private Sub BuildControlDictionary()

        ' Status indicators: several picture boxes share one status entry, so each must read its
        ' own part of that one value.
        ControlDictionary.Add(picLoopADataFrameError.Name, Sequoia.LP0_STAT2)
        ControlDictionary.Add(picLoopAParityError.Name, Sequoia.LP0_STAT2)
        ControlDictionary.Add(picLoopAICCMaxError.Name, Sequoia.LP0_STAT1)
        ControlDictionary.Add(picLoopAThermalAlert.Name, Sequoia.LP0_STAT1)
        ControlDictionary.Add(picLoopAVRSettled.Name, Sequoia.LP0_STAT1)
        ControlDictionary.Add(txtLoopASVIDAddress.Name, Sequoia.LP0_XV_SVADDR)
        ControlDictionary.Add(txtLoopATemperatureDEC.Name, Sequoia.LP0_SV_TEMP)
        ControlDictionary.Add(txtLoopATemperatureHEX.Name, Sequoia.LP0_SV_TEMP)
        ControlDictionary.Add(txtLoopATemperatureZoneHEX.Name, Sequoia.LP0_TEMP_ZONE)
        ControlDictionary.Add(txtLoopATeleActualIout.Name, Sequoia.LP0_SV_OUTP_CURR)
        ControlDictionary.Add(txtLoopATelelIout.Name, Sequoia.LP0_SV_OUTP_CURR)
        ControlDictionary.Add(txtLoopATeleActualPin.Name, Sequoia.LP0_SV_INP_POWER)
        ControlDictionary.Add(txtLoopATelePin.Name, Sequoia.LP0_SV_INP_POWER)
        ControlDictionary.Add(txtLoopASRSlowDEC.Name, Sequoia.LP0_DVID_SR_SLOW_SEL)
        ControlDictionary.Add(txtLoopAEnableToSVIDReadyDEC.Name, Sequoia.LP0_EN_TO_SVID_RDY_LATENCY)
        ControlDictionary.Add(nudLoopASRFast.Name, Sequoia.LP0_DVID_SR_FAST)
        ControlDictionary.Add(cboLoopASRSlow.Name, Sequoia.LP0_SR_SLOW_SEL_OTP)
        ControlDictionary.Add(nudLoopAICCMax.Name, Sequoia.LP0_ICC_MAX)
        ControlDictionary.Add(nudLoopATempMax.Name, Sequoia.LP0_TMAX)
        ControlDictionary.Add(nudLoopATolerance.Name, Sequoia.LP0_VR_TOL)
        ControlDictionary.Add(cboLoopAVboot.Name, Sequoia.LP0_VBOOT)
        ControlDictionary.Add(cboLoopAVoutMax.Name, Sequoia.LP0_VOUT_MAX_OTP)
        ControlDictionary.Add(txtLoopALoadlineSlope.Name, Sequoia.LP0_KAVP)
        ControlDictionary.Add(nudLoopAPinMax.Name, Sequoia.PIN_MAX)
        ControlDictionary.Add(cboLoopAProtocolID.Name, Sequoia.LP0_PROT_ID)
        ControlDictionary.Add(cboLoopADefaultMultiVRConfigBit0.Name, Sequoia.LP0_MULT_VR_CONF_OTP)
        ControlDictionary.Add(cboLoopADefaultMultiVRConfigBit1.Name, Sequoia.LP0_MULT_VR_CONF_OTP)
        ControlDictionary.Add(cboLoopAVIDTable.Name, Sequoia.LP0_VID_TABLE)
        ControlDictionary.Add(cboLoopAAllCallSelection.Name, Sequoia.LP0_ALLCALL_SEL)
        ControlDictionary.Add(cboLoopASVIDIoutReportScaling.Name, Sequoia.LP0_ICUR_SCALE)
        ControlDictionary.Add(chkLoopARejectVIDOverVoutMax.Name, Sequoia.LP0_VID_VMAX_REJECT_EN)
        ControlDictionary.Add(nudLoopAVinFullScale.Name, Sequoia.VIN_FULLSCALE_H)
        ControlDictionary.Add(cboLoopAVR13Support.Name, Sequoia.LP0_HC_SUPPORT)
        ControlDictionary.Add(nudLoopAIccMaxAdd.Name, Sequoia.LP0_ICC_MAX_ADD)
        ControlDictionary.Add(nudLoopAPinMaxAdd.Name, Sequoia.PIN_MAX_ADD)
        ControlDictionary.Add(nudLoopACapability.Name, Sequoia.LP0_CAPABILITY)
        ControlDictionary.Add(txtLoopAI2CVID.Name, Sequoia.LP0_VID_SETTING)
        ControlDictionary.Add(cboLoopAI2CSRSlow.Name, Sequoia.LP0_DVID_SR_SLOW_SEL)
        ControlDictionary.Add(cboLoopAI2CVoutMax.Name, Sequoia.LP0_VOUT_MAX)
        ControlDictionary.Add(cboLoopAI2CPowerState.Name, Sequoia.LP0_PWR_STATE)
        ControlDictionary.Add(nudLoopAI2CVIDOffset.Name, Sequoia.LP0_OFFSET)
        ControlDictionary.Add(nudLoopAI2CPinAlert.Name, Sequoia.LP0_PIN_ALERT_THR)
        ControlDictionary.Add(txtLoopAI2CWP0.Name, Sequoia.LP0_WP0)
        ControlDictionary.Add(txtLoopAI2CWP1.Name, Sequoia.LP0_WP1)
        ControlDictionary.Add(txtLoopAI2CWP2.Name, Sequoia.LP0_WP2)
        ControlDictionary.Add(txtLoopAI2CWP3.Name, Sequoia.LP0_WP3)
        ControlDictionary.Add(txtLoopAI2CWP4.Name, Sequoia.LP0_WP4)
        ControlDictionary.Add(cboLoopAI2CIVID1VID.Name, Sequoia.LP0_IVID1_VID)
        ControlDictionary.Add(nudLoopAI2CIVID1I.Name, Sequoia.LP0_IVID1_CUR)
        ControlDictionary.Add(cboLoopAI2CIVID2VID.Name, Sequoia.LP0_IVID2_VID)
        ControlDictionary.Add(nudLoopAI2CIVID2I.Name, Sequoia.LP0_IVID2_CUR)
        ControlDictionary.Add(cboLoopAI2CIVID3VID.Name, Sequoia.LP0_IVID3_VID)
        ControlDictionary.Add(nudLoopAI2CIVID3I.Name, Sequoia.LP0_IVID3_CUR)
        ControlDictionary.Add(cboLoopAI2CMultiVRConfigBit0.Name, Sequoia.LP0_MULT_VR_CONF)
        ControlDictionary.Add(cboLoopAI2CMultiVRConfigBit1.Name, Sequoia.LP0_MULT_VR_CONF)
        ControlDictionary.Add(nudLoopAI2CPinAlertAdd.Name, Sequoia.LP0_PIN_ALERT_ADD)
        ControlDictionary.Add(cboLoopAI2cHcActive.Name, Sequoia.LP0_DVID_SR_SLOW_SEL)
        ' Nothing marks a display-only box whose text is computed on this form (here by
        ' nudLoopAI2cPinAlert_ValueChanged) rather than read from a Sequoia entry.
        ControlDictionary.Add(txtLoopAI2CActualPinAlert.Name, Nothing)

        ControlDictionary.Add(picLoopBDataFrameError.Name, Sequoia.LP1_STAT2)
        ControlDictionary.Add(picLoopBParityError.Name, Sequoia.LP1_STAT2)
        ControlDictionary.Add(picLoopBICCMaxError.Name, Sequoia.LP1_STAT1)
        ControlDictionary.Add(picLoopBThermalAlert.Name, Sequoia.LP1_STAT1)
        ControlDictionary.Add(picLoopBVRSettled.Name, Sequoia.LP1_STAT1)
        ControlDictionary.Add(txtLoopBSVIDAddress.Name, Sequoia.LP1_XV_SVADDR)
        ControlDictionary.Add(txtLoopBTemperatureDEC.Name, Sequoia.LP1_SV_TEMP)
        ControlDictionary.Add(txtLoopBTemperatureHEX.Name, Sequoia.LP1_SV_TEMP)
        ControlDictionary.Add(txtLoopBTemperatureZoneHEX.Name, Sequoia.LP1_TEMP_ZONE)
        ControlDictionary.Add(txtLoopBTeleActualIout.Name, Sequoia.LP1_SV_OUTP_CURR)
        ControlDictionary.Add(txtLoopBTeleIout.Name, Sequoia.LP1_SV_OUTP_CURR)
        ControlDictionary.Add(txtLoopBTeleActualPin.Name, Sequoia.LP1_SV_INP_POWER)
        ControlDictionary.Add(txtLoopBTelePin.Name, Sequoia.LP1_SV_INP_POWER)
        ControlDictionary.Add(txtLoopBSRSlowDEC.Name, Sequoia.LP1_DVID_SR_SLOW_SEL)
        ControlDictionary.Add(txtLoopBEnableToSVIDReadyDEC.Name, Sequoia.LP1_EN_TO_SVID_RDY_LATENCY)
        ControlDictionary.Add(nudLoopBSRFast.Name, Sequoia.LP1_DVID_SR_FAST)
        ControlDictionary.Add(cboLoopBSRSlow.Name, Sequoia.LP1_SR_SLOW_SEL_OTP)
        ControlDictionary.Add(nudLoopBICCMax.Name, Sequoia.LP1_ICC_MAX)
        ControlDictionary.Add(nudLoopBTempMax.Name, Sequoia.LP1_TMAX)
        ControlDictionary.Add(nudLoopBTolerance.Name, Sequoia.LP1_VR_TOL)
        ControlDictionary.Add(cboLoopBVboot.Name, Sequoia.LP1_VBOOT)
        ControlDictionary.Add(cboLoopBVoutMax.Name, Sequoia.LP1_VOUT_MAX_OTP)
        ControlDictionary.Add(txtLoopBLoadlineSlope.Name, Sequoia.LP1_KAVP)
        ControlDictionary.Add(nudLoopBPinMax.Name, Sequoia.PIN_MAX)
        ControlDictionary.Add(cboLoopBProtocolID.Name, Sequoia.LP1_PROT_ID)
        ControlDictionary.Add(cboLoopBDefaultMultiVRConfigBit0.Name, Sequoia.LP1_MULT_VR_CONF_OTP)
        ControlDictionary.Add(cboLoopBDefaultMultiVRConfigBit1.Name, Sequoia.LP1_MULT_VR_CONF_OTP)
        ControlDictionary.Add(cboLoopBVIDTable.Name, Sequoia.LP1_VID_TABLE)
        ControlDictionary.Add(cboLoopBAllCallSelection.Name, Sequoia.LP1_ALLCALL_SEL)
        ControlDictionary.Add(cboLoopBSVIDIoutReportScaling.Name, Sequoia.LP1_ICUR_SCALE)
        ControlDictionary.Add(chkLoopBRejectVIDOverVoutMax.Name, Sequoia.LP1_VID_VMAX_REJECT_EN)
        ControlDictionary.Add(nudLoopBCapability.Name, Sequoia.LP1_CAPABILITY)
        ControlDictionary.Add(nudLoopBVinFullScale.Name, Sequoia.VIN_FULLSCALE_H)
        ControlDictionary.Add(txtLoopBI2CVID.Name, Sequoia.LP1_VID_SETTING)
        ControlDictionary.Add(cboLoopBI2CSRSlow.Name, Sequoia.LP1_DVID_SR_SLOW_SEL)
        ControlDictionary.Add(cboLoopBI2CVoutMax.Name, Sequoia.LP1_VOUT_MAX)
        ControlDictionary.Add(cboLoopBI2CPowerState.Name, Sequoia.LP1_PWR_STATE)
        ControlDictionary.Add(nudLoopBI2CVIDOffset.Name, Sequoia.LP1_OFFSET)
        ControlDictionary.Add(nudLoopBI2CPinAlert.Name, Sequoia.LP1_PIN_ALERT_THR)
        ControlDictionary.Add(txtLoopBI2CWP0.Name, Sequoia.LP1_WP0)
        ControlDictionary.Add(txtLoopBI2CWP1.Name, Sequoia.LP1_WP1)
        ControlDictionary.Add(txtLoopBI2CWP2.Name, Sequoia.LP1_WP2)
        ControlDictionary.Add(txtLoopBI2CWP3.Name, Sequoia.LP1_WP3)
        ControlDictionary.Add(txtLoopBI2CWP4.Name, Sequoia.LP1_WP4)
        ControlDictionary.Add(cboLoopBI2CIVID1VID.Name, Sequoia.LP1_IVID1_VID)
        ControlDictionary.Add(nudLoopBI2CIVID1I.Name, Sequoia.LP1_IVID1_CUR)
        ControlDictionary.Add(cboLoopBI2CIVID2VID.Name, Sequoia.LP1_IVID2_VID)
        ControlDictionary.Add(nudLoopBI2CIVID2I.Name, Sequoia.LP1_IVID2_CUR)
        ControlDictionary.Add(cboLoopBI2CIVID3VID.Name, Sequoia.LP1_IVID3_VID)
        ControlDictionary.Add(nudLoopBI2CIVID3I.Name, Sequoia.LP1_IVID3_CUR)
        ControlDictionary.Add(cboLoopBI2CMultiVRConfigBit0.Name, Sequoia.LP1_MULT_VR_CONF)
        ControlDictionary.Add(cboLoopBI2CMultiVRConfigBit1.Name, Sequoia.LP1_MULT_VR_CONF)

        ' Settings that belong to neither loop.
        ControlDictionary.Add(cboVIDDACHigh.Name, Sequoia.VID_DAC_HIGH_EN)
        ControlDictionary.Add(cboAlertOnVboot.Name, Sequoia.MASK_VBOOT_ALERT_EN)
        ControlDictionary.Add(cboVRReadyInPS4.Name, Sequoia.PS4_RDY_MODE_SEL)
        ControlDictionary.Add(chkVbootWhenVADDRGND.Name, Sequoia.ALT_VBOOT_EN)
        ControlDictionary.Add(txtMiscProductID.Name, Sequoia.PROD_ID)
        ControlDictionary.Add(txtMiscProductRevision.Name, Sequoia.PROD_REV)
        ControlDictionary.Add(nudMiscDateCode.Name, Sequoia.PROD_DATE_CODE)
        ControlDictionary.Add(nudMiscLotCode.Name, Sequoia.LOT_CODE)
        ControlDictionary.Add(txtCapability.Name, Sequoia.CAPABILITY)
        ControlDictionary.Add(cboResetCondition.Name, Sequoia.USE_LP0_VR_EN)

        ControlDictionary.Add(cboLoopAAddressBase.Name, Sequoia.LP0_XV_VADDR_BASE)
        ControlDictionary.Add(cboLoopBAddressBase.Name, Sequoia.LP1_XV_VADDR_BASE)
        ControlDictionary.Add(cboInputPowerSensorSVIDAddress.Name, Sequoia.XV_SPS_ADDR1)
        ' txtMaxInputPower shares PIN_MAX with nudLoopAPinMax and nudLoopBPinMax, so all three
        ' show the same entry.
        ControlDictionary.Add(txtMaxInputPower.Name, Sequoia.PIN_MAX)

        ControlDictionary.Add(cboProtocolID.Name, Sequoia.LP3_PROT_ID)
        ControlDictionary.Add(cboAllCallSelection.Name, Sequoia.LP3_ALLCALL_SEL)
        ControlDictionary.Add(cboPowerState.Name, Sequoia.LP3_PWR_STATE)
        ControlDictionary.Add(nudPinAlert.Name, Sequoia.LP3_PIN_ALERT_THR)
        ControlDictionary.Add(nudPinAlertAdd.Name, Sequoia.LP3_PIN_ALERT_ADD)
        ' Computed by nudPinAlert_ValueChanged from nudPinAlert plus nudPinAlertAdd, so it has no
        ' entry of its own.
        ControlDictionary.Add(txtActualPinAlert.Name, Nothing)
        ' txtPinMaxAdd is filled from nudLoopAPinMaxAdd in nudLoopAPinMaxAdd_ValueChanged, and
        ' both map to PIN_MAX_ADD.
        ControlDictionary.Add(txtPinMaxAdd.Name, Sequoia.PIN_MAX_ADD)
        ControlDictionary.Add(txtActualMaxPin.Name, Nothing)
        ControlDictionary.Add(cboPsysSource.Name, Sequoia.PSYS_2P0_SRC_SEL)
        ControlDictionary.Add(nudPsysPinGain.Name, Sequoia.PIN_PWL_SLOPE)
        ControlDictionary.Add(nudPsysPinOffset.Name, Sequoia.PIN_PWL_OFFSET)
        ControlDictionary.Add(nudPsysCritical.Name, Sequoia.LP3_PSYS_CR_LVL_H)
        ControlDictionary.Add(nudPsysWarning1.Name, Sequoia.LP3_PSYS_W1_LVL_H)
        ControlDictionary.Add(nudPsysWarning2.Name, Sequoia.LP3_PSYS_W2_LVL_H)
        ControlDictionary.Add(nudPsysCounter1.Name, Sequoia.LP3_PSYS_WARN1_CNT)
        ControlDictionary.Add(nudPsysCounter2.Name, Sequoia.LP3_PSYS_WARN2_CNT)
        ControlDictionary.Add(nudPsysAssertion.Name, Sequoia.LP3_PSYSC_DBC_SET)
        ControlDictionary.Add(nudPsysDeassertion.Name, Sequoia.LP3_PSYSC_DBC_CLR)

    End Sub

    Private Sub cboLoopAI2CMultiVRConfigBit1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboLoopAI2CMultiVRConfigBit1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Shared handler for nearly every combo box on the form. Whichever combo fired, it
    ''' re-evaluates the Psys group, validates the sender, marks the write button and re-runs
    ''' CheckVIDTableErrors. cboSVIDAddressSetting and cboLoopAVR13Support have their own handlers
    ''' instead.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboVIDDACHigh.SelectedIndexChanged, cboAlertOnVboot.SelectedIndexChanged, cboVRReadyInPS4.SelectedIndexChanged, cboProtocolID.SelectedIndexChanged, cboAllCallSelection.SelectedIndexChanged, cboPowerState.SelectedIndexChanged, cboPsysSource.SelectedIndexChanged, cboResetCondition.SelectedIndexChanged, _
 cboLoopAProtocolID.SelectedIndexChanged, cboLoopADefaultMultiVRConfigBit1.SelectedIndexChanged, cboLoopADefaultMultiVRConfigBit0.SelectedIndexChanged, cboLoopASRSlow.SelectedIndexChanged, cboLoopAVboot.SelectedIndexChanged, cboLoopAVoutMax.SelectedIndexChanged, cboLoopASVIDIoutReportScaling.SelectedIndexChanged, cboLoopAAllCallSelection.SelectedIndexChanged, cboLoopAI2CPowerState.SelectedIndexChanged, cboLoopAI2CVoutMax.SelectedIndexChanged, cboLoopAI2CSRSlow.SelectedIndexChanged, cboLoopAI2CIVID1VID.SelectedIndexChanged, cboLoopAI2CIVID3VID.SelectedIndexChanged, cboLoopAI2CIVID2VID.SelectedIndexChanged, cboLoopAI2CMultiVRConfigBit0.SelectedIndexChanged, cboLoopAI2CMultiVRConfigBit1.SelectedIndexChanged, cboLoopAI2cHcActive.SelectedIndexChanged, _
 cboLoopBProtocolID.SelectedIndexChanged, cboLoopBDefaultMultiVRConfigBit1.SelectedIndexChanged, cboLoopBDefaultMultiVRConfigBit0.SelectedIndexChanged, cboLoopBSRSlow.SelectedIndexChanged, cboLoopBVboot.SelectedIndexChanged, cboLoopBVoutMax.SelectedIndexChanged, cboLoopBSVIDIoutReportScaling.SelectedIndexChanged, cboLoopBAllCallSelection.SelectedIndexChanged, cboLoopBI2CPowerState.SelectedIndexChanged, cboLoopBI2CVoutMax.SelectedIndexChanged, cboLoopBI2CSRSlow.SelectedIndexChanged, cboLoopBI2CIVID1VID.SelectedIndexChanged, cboLoopBI2CIVID3VID.SelectedIndexChanged, cboLoopBI2CIVID2VID.SelectedIndexChanged, cboLoopBI2CMultiVRConfigBit0.SelectedIndexChanged, cboLoopBI2CMultiVRConfigBit1.SelectedIndexChanged

        Dim control As ComboBox
        Dim errorMessage As String = ""

        ' Skipped while FormLoaded is False, so that setting SelectedIndex during load does not
        ' flag errors or mark the form as edited.
        If FormLoaded Then
            control = CType(sender, ComboBox)

            ' Recomputed on every combo change, not only when cboPsysSource fires, so the group's
            ' Enabled state always follows the current cboPsysSource selection.
            If cboPsysSource.SelectedIndex = 1 Then
                grpPsysInputPower.Enabled = True
            Else
                grpPsysInputPower.Enabled = False
            End If

            ' A disabled combo with no selection is not flagged. Only an enabled combo left at -1
            ' gets the error text.
            If control.SelectedIndex = -1 And control.Enabled Then
                errorMessage = "Select a valid item"
            Else
                errorMessage = ""
            End If

            ' An empty message is passed as well, which clears any error shown earlier for this
            ' combo.
            SetError(control, errorMessage)

            ' The trailing asterisk on the button caption marks that the form holds edits not yet
            ' written.
            btnWrite.Text = "Write to device*"
            CheckVIDTableErrors()

        End If
    End Sub

    ''' <summary>
    ''' When a valid item is selected, rebuilds the address grid through Action_6_4 and shows the
    ''' grid for any setting other than index 0.
    ''' </summary>
    Private Sub cboSVIDAddressSetting_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboSVIDAddressSetting.SelectedIndexChanged
        Dim control As ComboBox
        Dim errorMessage As String = ""
        If FormLoaded Then
            control = CType(sender, ComboBox)

            ' At -1 the grid is not rebuilt, and the error text is shown instead.
            If control.SelectedIndex = -1 Then
                errorMessage = "Select a valid item"
            Else
                Action_6_4()
                errorMessage = ""
            End If

            ' Index 0 hides the grid. Action_6_4 has still run for it, and because setting 0 falls
            ' into its Else branches, the rows hold only resistor labels and blank or Disabled
            ' cells.
            If control.SelectedIndex = 0 Then
                dgvSvidAddress.Visible = False
            Else
                dgvSvidAddress.Visible = True
            End If

            SetError(control, errorMessage)

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds dgvSvidAddress with 16 rows, one per resistor label. Column 1 is computed from
    ''' cboLoopAAddressBase and column 2 from cboLoopBAddressBase, both using the current
    ''' cboSVIDAddressSetting index. The three integer arrays are indexed by that setting index and
    ''' have 13 entries (0 to 12). Index 0, and any index above 12, fall to the branches that leave
    ''' the cells blank, so the arrays are never read out of range.
    ''' </summary>
    Private Sub Action_6_4()

        ' Step added to the address base for each row: tmp grows by this step times the row number
        ' n.
        Dim SVIDAddresses2Bit() As Integer = {0, 1, 1, 2, 1, 1, 2, 1, 2, 4, 1, 2, 4}
        Dim dgvRow As DataGridViewRow
        Dim rowIndex As Integer
        Dim tmp As Integer
        ' Modulus used only for settings 1 to 6. Its entries for 7 to 12 are 0, but that branch
        ' never reads them, so there is no Mod by zero.
        Dim LpAddress1Bit() As Integer = {0, 2, 4, 4, 2, 4, 4, 0, 0, 0, 0, 0, 0}
        ' Multiplier applied after the Mod for settings 1 to 6, and before the Mod 15 for settings
        ' 7 to 12.
        Dim LpAddressInc1Bit() As Integer = {0, 1, 1, 1, 2, 2, 2, 1, 1, 1, 2, 2, 2}
        ' 16 row labels, matching the 16 rows of the loop below (n = 0 to 15).
        Dim SVIDAddress As String() = {"49.9KΩ", "38.3KΩ", "29.4KΩ", "22.6KΩ", "17.4KΩ", "13.3KΩ", "10.2KΩ", _
                                        "7.87KΩ", "6.04KΩ", "4.64KΩ", "3.57KΩ", "2.67KΩ", "2KΩ", "1.47KΩ", "1.07KΩ", "680Ω"}

        Dim Index As Integer = cboLoopAAddressBase.SelectedIndex
        Dim Index2 As Integer = cboLoopBAddressBase.SelectedIndex

        ' Clearing first makes each new row's index equal to n, which the Rows(n) call at the end
        ' of the loop relies on.
        dgvSvidAddress.Rows.Clear()
        Dim n As Integer

        For n = 0 To 15

            rowIndex = dgvSvidAddress.Rows.Add()
            dgvRow = dgvSvidAddress.Rows(rowIndex)
            dgvRow.Cells(0).Value = SVIDAddress(n)

            If Index = 14 Then 'None ==> Disabled
                dgvRow.Cells(1).Value = "Disabled"
            Else
                ' Settings 1 to 6 wrap the address inside a small group. For example, with setting
                ' 1 (step 1, modulus 2, multiplier 1), base index 3 and n = 4, the cell is ((3 +
                ' 4) Mod 2) * 1 = 1. With setting 4 (step 1, modulus 2, multiplier 2), base 3 and
                ' n = 0, the cell is (3 Mod 2) * 2 = 2.
                If cboSVIDAddressSetting.SelectedIndex >= 1 And cboSVIDAddressSetting.SelectedIndex <= 6 Then

                    tmp = ((cboLoopAAddressBase.SelectedIndex + n * SVIDAddresses2Bit(cboSVIDAddressSetting.SelectedIndex)) Mod LpAddress1Bit(cboSVIDAddressSetting.SelectedIndex)) * LpAddressInc1Bit(cboSVIDAddressSetting.SelectedIndex)
                    dgvRow.Cells(1).Value = tmp.ToString

                ElseIf cboSVIDAddressSetting.SelectedIndex >= 7 And cboSVIDAddressSetting.SelectedIndex <= 12 Then
                    tmp = ((cboLoopAAddressBase.SelectedIndex + n * SVIDAddresses2Bit(cboSVIDAddressSetting.SelectedIndex)) * LpAddressInc1Bit(cboSVIDAddressSetting.SelectedIndex)) Mod (&HF)
                    dgvRow.Cells(1).Value = tmp.ToString
                Else
                    dgvRow.Cells(1).Value = ""
                End If
            End If

            ' Same computation as column 1, but driven by the loop B address base. Only the base
            ' index differs between the two columns.
            If Index2 = 14 Then 'None ==> Disabled
                dgvRow.Cells(2).Value = "Disabled"
            Else
                If cboSVIDAddressSetting.SelectedIndex >= 1 And cboSVIDAddressSetting.SelectedIndex <= 6 Then

                    tmp = ((cboLoopBAddressBase.SelectedIndex + n * SVIDAddresses2Bit(cboSVIDAddressSetting.SelectedIndex)) Mod LpAddress1Bit(cboSVIDAddressSetting.SelectedIndex)) * LpAddressInc1Bit(cboSVIDAddressSetting.SelectedIndex)
                    dgvRow.Cells(2).Value = tmp.ToString

                ElseIf cboSVIDAddressSetting.SelectedIndex >= 7 And cboSVIDAddressSetting.SelectedIndex <= 12 Then

                    tmp = ((cboLoopBAddressBase.SelectedIndex + n * SVIDAddresses2Bit(cboSVIDAddressSetting.SelectedIndex)) * LpAddressInc1Bit(cboSVIDAddressSetting.SelectedIndex)) Mod (&HF)
                    dgvRow.Cells(2).Value = tmp.ToString

                Else
                    dgvRow.Cells(2).Value = ""
                End If
            End If

            dgvSvidAddress.Rows(n).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

    End Sub

    ''' <summary>
    ''' Not gated by FormLoaded, but the three handlers it calls are, so during load only the
    ''' visibility of the VR13 controls changes. Items whose text is not "Yes" hide those controls.
    ''' </summary>
    Private Sub cboLoopAVR13Support_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboLoopAVR13Support.SelectedIndexChanged

        Dim control As ComboBox
        Dim errorMessage As String = ""

        control = CType(sender, ComboBox)

        ' At -1, SelectedItem would be Nothing, so nothing is done until an item is chosen.
        If cboLoopAVR13Support.SelectedIndex >= 0 Then

            If cboLoopAVR13Support.SelectedItem.ToString() = "Yes" Then
                grpVR13HC.Visible = True
                cboLoopAI2cHcActive.Visible = True
                lblLoopAHcActive.Visible = True
                pnlLoopAEmulatorHC.Visible = True
            Else
                grpVR13HC.Visible = False
                cboLoopAI2cHcActive.Visible = False
                lblLoopAHcActive.Visible = False
                pnlLoopAEmulatorHC.Visible = False
            End If

            ' Re-runs the three loop A total calculations, because each one adds its Add value
            ' only when this combo's index is not 0. The controls passed as sender are the ones
            ' those handlers clear errors on.
            nudLoopAIccMaxAdd_ValueChanged(nudLoopAICCMax, EventArgs.Empty)
            nudLoopAPinMaxAdd_ValueChanged(nudLoopAPinMax, EventArgs.Empty)
            nudLoopAI2cPinAlert_ValueChanged(nudLoopAI2CPinAlert, EventArgs.Empty)

            SetError(control, errorMessage)

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Fills txtLoopAI2CActualPinAlert. At VR13 index 0 it shows the base alert alone; otherwise it
    ''' shows base plus add, for example 50 + 10 = 60. nudLoopAI2CPinAlert also fires
    ''' nud_ValueChanged, so a change there runs both handlers.
    ''' </summary>
    Private Sub nudLoopAI2cPinAlert_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopAI2CPinAlert.ValueChanged, nudLoopAI2CPinAlertAdd.ValueChanged
        Dim control As NumericUpDown

        If FormLoaded Then
            control = CType(sender, NumericUpDown)

            If cboLoopAVR13Support.SelectedIndex = 0 Then
                txtLoopAI2CActualPinAlert.Text = nudLoopAI2CPinAlert.Value.ToString
            Else
                txtLoopAI2CActualPinAlert.Text = (nudLoopAI2CPinAlert.Value + nudLoopAI2CPinAlertAdd.Value).ToString
            End If

            SetError(control, "")

            btnWrite.Text = "Write to device*"
        End If
    End Sub
    ''' <summary>
    ''' Fills txtLoopAActualIccMax by the same rule: at VR13 index 0 it shows ICC max alone,
    ''' otherwise ICC max plus the add value, for example 100 + 20 = 120.
    ''' </summary>
    Private Sub nudLoopAIccMaxAdd_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopAIccMaxAdd.ValueChanged, nudLoopAICCMax.ValueChanged
        Dim control As NumericUpDown

        If FormLoaded Then
            control = CType(sender, NumericUpDown)

            If cboLoopAVR13Support.SelectedIndex = 0 Then
                txtLoopAActualIccMax.Text = nudLoopAICCMax.Value.ToString
            Else
                txtLoopAActualIccMax.Text = (nudLoopAICCMax.Value + nudLoopAIccMaxAdd.Value).ToString
            End If

            SetError(control, "")

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Fills txtLoopAActualPinMax by the same VR13 rule, for example 200 + 25 = 225 when the index
    ''' is not 0. It also copies the add value to txtPinMaxAdd so that box matches the loop A add
    ''' value.
    ''' </summary>
    Private Sub nudLoopAPinMaxAdd_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopAPinMaxAdd.ValueChanged, nudLoopAPinMax.ValueChanged
        Dim control As NumericUpDown

        If FormLoaded Then
            control = CType(sender, NumericUpDown)

            If cboLoopAVR13Support.SelectedIndex = 0 Then
                txtLoopAActualPinMax.Text = nudLoopAPinMax.Value.ToString
            Else
                txtLoopAActualPinMax.Text = (nudLoopAPinMax.Value + nudLoopAPinMaxAdd.Value).ToString
            End If

            txtPinMaxAdd.Text = nudLoopAPinMaxAdd.Value.ToString

            SetError(control, "")

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' When the user empties a NumericUpDown's text and leaves, the control's Value is unchanged
    ''' but its text stays blank. Controls(1) is the inner edit box, so its text is refilled from
    ''' Value using one zero per decimal place: with DecimalPlaces = 2 the pattern is "0." padded to
    ''' "0.00", so 1.5 shows as "1.50".
    ''' </summary>
    Private Sub nud_Leave(sender As System.Object, e As System.EventArgs) Handles nudLoopATolerance.Leave, nudLoopAPinMax.Leave, nudLoopAICCMax.Leave, nudLoopATempMax.Leave, nudLoopASRFast.Leave, nudLoopAI2CPinAlert.Leave, nudLoopAI2CVIDOffset.Leave, nudLoopAI2CIVID1I.Leave, nudLoopAI2CIVID2I.Leave, nudLoopAI2CIVID3I.Leave, _
        nudLoopBTolerance.Leave, nudLoopBPinMax.Leave, nudLoopBICCMax.Leave, nudLoopBTempMax.Leave, nudLoopBSRFast.Leave, nudLoopBI2CPinAlert.Leave, nudLoopBI2CVIDOffset.Leave, nudLoopBI2CIVID1I.Leave, nudLoopBI2CIVID2I.Leave, nudLoopBI2CIVID3I.Leave, _
        nudMiscLotCode.Leave, nudMiscDateCode.Leave, nudPsysCritical.Leave, nudPsysWarning1.Leave, nudPsysWarning2.Leave, nudPsysCounter1.Leave, nudPsysCounter2.Leave, nudPsysAssertion.Leave, nudPsysDeassertion.Leave, nudPinAlert.Leave, nudPinAlertAdd.Leave, nudPsysPinGain.Leave, nudPsysPinOffset.Leave, nudLoopAVinFullScale.Leave, nudLoopBVinFullScale.Leave, nudLoopAI2CPinAlertAdd.Leave
        Dim nud As NumericUpDown = CType(sender, NumericUpDown)

        If nud.Controls(1).Text = "" Then
            nud.Controls(1).Text = Format(nud.Value, "0.".PadRight(nud.DecimalPlaces + 2, "0"c))
        End If
    End Sub

    ''' <summary>
    ''' Only marks the write button. The values themselves are picked up elsewhere through
    ''' ControlDictionary. Several of these controls also have a specific handler that runs on the
    ''' same change.
    ''' </summary>
    Private Sub nud_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopATolerance.ValueChanged, nudLoopAPinMax.ValueChanged, nudLoopAICCMax.ValueChanged, nudLoopATempMax.ValueChanged, nudLoopASRFast.ValueChanged, nudLoopAI2CPinAlert.ValueChanged, nudLoopAI2CVIDOffset.ValueChanged, nudLoopAI2CIVID1I.ValueChanged, nudLoopAI2CIVID2I.ValueChanged, nudLoopAI2CIVID3I.ValueChanged, _
        nudLoopBTolerance.ValueChanged, nudLoopBPinMax.ValueChanged, nudLoopBICCMax.ValueChanged, nudLoopBTempMax.ValueChanged, nudLoopBSRFast.ValueChanged, nudLoopBI2CPinAlert.ValueChanged, nudLoopBI2CVIDOffset.ValueChanged, nudLoopBI2CIVID1I.ValueChanged, nudLoopBI2CIVID2I.ValueChanged, nudLoopBI2CIVID3I.ValueChanged, _
        nudMiscLotCode.ValueChanged, nudMiscDateCode.ValueChanged, nudPsysPinGain.ValueChanged, nudPsysPinOffset.ValueChanged, nudLoopBVinFullScale.ValueChanged, nudLoopACapability.ValueChanged, nudLoopBCapability.ValueChanged
        Dim control As NumericUpDown

        If FormLoaded Then
            control = CType(sender, NumericUpDown)

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Loop B's full-scale value follows loop A's, and both map to VIN_FULLSCALE_H. Setting
    ''' nudLoopBVinFullScale.Value raises its ValueChanged, which runs nud_ValueChanged for loop B
    ''' as well.
    ''' </summary>
    Private Sub nudLoopAVinFullScale_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudLoopAVinFullScale.ValueChanged
        Dim control As NumericUpDown

        If FormLoaded Then
            control = CType(sender, NumericUpDown)

            nudLoopBVinFullScale.Value = nudLoopAVinFullScale.Value

            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Unlike the loop A alert, this total always adds the two values, with no VR13 check, for
    ''' example 40 + 5 = 45 in txtActualPinAlert.
    ''' </summary>
    Private Sub nudPinAlert_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nudPinAlert.ValueChanged, nudPinAlertAdd.ValueChanged

        If FormLoaded Then

            txtActualPinAlert.Text = (nudPinAlert.Value + nudPinAlertAdd.Value).ToString

            btnWrite.Text = "Write to device*"
        End If
    End Sub

End Class
