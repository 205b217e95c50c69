' Links the SierraB SVID window's controls to device register fields and keeps the form's derived
' displays and error marks current as the user edits. BuildControlDictionary fills
' ControlDictionary, keyed by control Name, and several controls can share one register or have no
' register at all. The combo box and numeric handlers act only once FormLoaded is set. They mark
' bad selections through SetError and change the write button caption to "Write to device*" to
' flag unsaved edits. The VR13 HC support combo shows or hides the HC controls and re-runs the
' numeric handlers so the derived totals follow the new mode. The SVID address setting combo
' rebuilds the address grid in Action_6_4 from the two loop address base combos.
Imports Libraries.HID.UsbHidLibrary
Imports System.Drawing
Imports System.IO.Directory
Imports System.IO.Path
Imports System.ComponentModel
Imports TahoeGUI.SharedFunctions
Imports System.Timers
Imports System.Math


''' <summary>
''' This part contains the control dictionary and event handlers for the SierraB SVID window
''' </summary>
''' <remarks></remarks>
Partial Public Class SierraBSVID
    Inherits System.Windows.Forms.Form

#Region "Component connection"

    ''' <summary>
    ''' Build the dictionary between component name and corresponding register class field here
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BuildControlDictionary()
        '''''''''''''''''''''''''''Loop 0 Controls'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        ControlDictionary.Add(picLoopADataFrameError.Name, SierraBRegisterModule.SierraB.LP0_STAT2)
        ' Keys are control names, so each control must be added only once. Several controls, such
        ' as both error pictures here, point at the same status register, so the mapping is many
        ' controls to one register.
        ControlDictionary.Add(picLoopAParityError.Name, SierraBRegisterModule.SierraB.LP0_STAT2)
        ControlDictionary.Add(picLoopAICCMaxError.Name, SierraBRegisterModule.SierraB.LP0_STAT1)
        ControlDictionary.Add(picLoopAThermalAlert.Name, SierraBRegisterModule.SierraB.LP0_STAT1)
        ControlDictionary.Add(picLoopAVRSettled.Name, SierraBRegisterModule.SierraB.LP0_STAT1)
        ' Loop A read-back fields start here. The DEC and HEX temperature boxes below both map to
        ' LP0_SV_TEMP, so one register value feeds two displays.
        ControlDictionary.Add(txtLoopASVIDAddress.Name, SierraBRegisterModule.SierraB.LP0_XV_SVADDR)
        ControlDictionary.Add(txtLoopATemperatureDEC.Name, SierraBRegisterModule.SierraB.LP0_SV_TEMP)
        ControlDictionary.Add(txtLoopATemperatureHEX.Name, SierraBRegisterModule.SierraB.LP0_SV_TEMP)
        ControlDictionary.Add(txtLoopATemperatureZoneHEX.Name, SierraBRegisterModule.SierraB.LP0_TEMP_ZONE)

        ' The actual and reported Iout boxes share LP0_SV_OUTP_CURR, and the two Pin boxes share
        ' LP0_SV_INP_POWER, so each register feeds two text boxes.
        ControlDictionary.Add(txtLoopATeleActualIout.Name, SierraBRegisterModule.SierraB.LP0_SV_OUTP_CURR)
        ControlDictionary.Add(txtLoopATelelIout.Name, SierraBRegisterModule.SierraB.LP0_SV_OUTP_CURR)
        ControlDictionary.Add(txtLoopATeleActualPin.Name, SierraBRegisterModule.SierraB.LP0_SV_INP_POWER)
        ControlDictionary.Add(txtLoopATelePin.Name, SierraBRegisterModule.SierraB.LP0_SV_INP_POWER)

        ControlDictionary.Add(txtLoopASRSlowDEC.Name, SierraBRegisterModule.SierraB.LP0_DVID_SR_SLOW_SEL)
        ControlDictionary.Add(txtLoopAEnableToSVIDReadyDEC.Name, SierraBRegisterModule.SierraB.LP0_EN_TO_SVID_RDY_LATENCY)
        ' The 31h VID setting and the manual VID setting each have a decimal box and a hex box
        ' that map to the same register.
        ControlDictionary.Add(txtLoopAVIDSetting31h.Name, SierraBRegisterModule.SierraB.LP0_VID_SETTING)
        ControlDictionary.Add(txtLoopAVIDSetting31hHex.Name, SierraBRegisterModule.SierraB.LP0_VID_SETTING)
        ControlDictionary.Add(txtLoopAManualVid.Name, SierraBRegisterModule.SierraB.LP0_VID_SETTING_I2C)
        ControlDictionary.Add(txtLoopAManualVidHex.Name, SierraBRegisterModule.SierraB.LP0_VID_SETTING_I2C)

        ' Loop A configuration controls start here.
        ControlDictionary.Add(nudLoopASRFast.Name, SierraBRegisterModule.SierraB.LP0_DVID_SR_FAST)
        ControlDictionary.Add(cboLoopASRSlow.Name, SierraBRegisterModule.SierraB.LP0_SR_SLOW_SEL_OTP)
        ControlDictionary.Add(nudLoopAICCMax.Name, SierraBRegisterModule.SierraB.LP0_ICC_MAX)
        ControlDictionary.Add(nudLoopATempMax.Name, SierraBRegisterModule.SierraB.LP0_TMAX)
        ControlDictionary.Add(nudLoopATolerance.Name, SierraBRegisterModule.SierraB.LP0_VR_TOL)
        ControlDictionary.Add(cboLoopAVboot.Name, SierraBRegisterModule.SierraB.LP0_VBOOT)
        ControlDictionary.Add(cboLoopAVoutMax.Name, SierraBRegisterModule.SierraB.LP0_VOUT_MAX_OTP)
        ControlDictionary.Add(txtLoopALoadlineSlope.Name, SierraBRegisterModule.SierraB.LP0_KAVP)
        ' PIN_MAX has no loop prefix. Loop B's txtLoopBPinMax and the misc txtMaxInputPower also
        ' map to it, so all three controls share one register.
        ControlDictionary.Add(nudLoopAPinMax.Name, SierraBRegisterModule.SierraB.PIN_MAX)
        ControlDictionary.Add(cboLoopAProtocolID.Name, SierraBRegisterModule.SierraB.LP0_PROT_ID)
        ' Both multi-VR config bit combos map to the same LP0_MULT_VR_CONF_OTP register.
        ControlDictionary.Add(cboLoopADefaultMultiVRConfigBit0.Name, SierraBRegisterModule.SierraB.LP0_MULT_VR_CONF_OTP)
        ControlDictionary.Add(cboLoopADefaultMultiVRConfigBit1.Name, SierraBRegisterModule.SierraB.LP0_MULT_VR_CONF_OTP)

        ControlDictionary.Add(cboLoopAVIDTable.Name, SierraBRegisterModule.SierraB.LP0_VID_TABLE)
        ControlDictionary.Add(cboLoopAAllCallSelection.Name, SierraBRegisterModule.SierraB.LP0_ALLCALL_SEL)
        ControlDictionary.Add(cboLoopASVIDIoutReportScaling.Name, SierraBRegisterModule.SierraB.LP0_ICUR_SCALE)
        ControlDictionary.Add(chkLoopARejectVIDOverVoutMax.Name, SierraBRegisterModule.SierraB.LP0_VID_VMAX_REJECT_EN)
        ' VIN_FULLSCALE_H is shared with nudLoopBVinFullScale, so both loops' full-scale controls
        ' point at one register.
        ControlDictionary.Add(nudLoopAVinFullScale.Name, SierraBRegisterModule.SierraB.VIN_FULLSCALE_H)

        ' HC support and the "Add" controls below work together. When HC support is active, the
        ' Add values are summed into the actual Icc max and Pin alert displays by the numeric
        ' handlers.
        ControlDictionary.Add(cboLoopAVr13HcSupport.Name, SierraBRegisterModule.SierraB.LP0_HC_SUPPORT)
        ControlDictionary.Add(nudLoopAIccMaxAdd.Name, SierraBRegisterModule.SierraB.LP0_ICC_MAX_ADD)
        ControlDictionary.Add(nudLoopAPinMaxAdd.Name, SierraBRegisterModule.SierraB.PIN_MAX_ADD)
        ControlDictionary.Add(nudLoopACapability.Name, SierraBRegisterModule.SierraB.LP0_CAPABILITY)

        ' Loop A I2C controls start here. txtLoopAI2CVID shares LP0_VID_SETTING with the 31h VID
        ' boxes above.
        ControlDictionary.Add(txtLoopAI2CVID.Name, SierraBRegisterModule.SierraB.LP0_VID_SETTING)
        ControlDictionary.Add(cboLoopAI2CSRSlow.Name, SierraBRegisterModule.SierraB.LP0_DVID_SR_SLOW_SEL)
        ControlDictionary.Add(cboLoopAI2CVoutMax.Name, SierraBRegisterModule.SierraB.LP0_VOUT_MAX)
        ControlDictionary.Add(cboLoopAI2CPowerState.Name, SierraBRegisterModule.SierraB.LP0_PWR_STATE)
        ControlDictionary.Add(nudLoopAI2CVIDOffset.Name, SierraBRegisterModule.SierraB.LP0_OFFSET)
        ControlDictionary.Add(nudLoopAI2CPinAlert.Name, SierraBRegisterModule.SierraB.LP0_PIN_ALERT_THR)

        ControlDictionary.Add(txtLoopAI2CWP0.Name, SierraBRegisterModule.SierraB.LP0_WP0)
        ControlDictionary.Add(txtLoopAI2CWP1.Name, SierraBRegisterModule.SierraB.LP0_WP1)
        ControlDictionary.Add(txtLoopAI2CWP2.Name, SierraBRegisterModule.SierraB.LP0_WP2)
        ControlDictionary.Add(txtLoopAI2CWP3.Name, SierraBRegisterModule.SierraB.LP0_WP3)
        ControlDictionary.Add(txtLoopAI2CWP4.Name, SierraBRegisterModule.SierraB.LP0_WP4)
        ControlDictionary.Add(cboLoopAI2CIVID1VID.Name, SierraBRegisterModule.SierraB.LP0_IVID1_VID)
        ControlDictionary.Add(nudLoopAI2CIVID1I.Name, SierraBRegisterModule.SierraB.LP0_IVID1_CUR)
        ControlDictionary.Add(cboLoopAI2CIVID2VID.Name, SierraBRegisterModule.SierraB.LP0_IVID2_VID)
        ControlDictionary.Add(nudLoopAI2CIVID2I.Name, SierraBRegisterModule.SierraB.LP0_IVID2_CUR)
        ControlDictionary.Add(cboLoopAI2CIVID3VID.Name, SierraBRegisterModule.SierraB.LP0_IVID3_VID)
        ControlDictionary.Add(nudLoopAI2CIVID3I.Name, SierraBRegisterModule.SierraB.LP0_IVID3_CUR)
        ' These mirror the OTP multi-VR config pair above but map to the LP0_MULT_VR_CONF register
        ' instead of LP0_MULT_VR_CONF_OTP.
        ControlDictionary.Add(cboLoopAI2CMultiVRConfigBit0.Name, SierraBRegisterModule.SierraB.LP0_MULT_VR_CONF)
        ControlDictionary.Add(cboLoopAI2CMultiVRConfigBit1.Name, SierraBRegisterModule.SierraB.LP0_MULT_VR_CONF)
        ControlDictionary.Add(nudLoopAI2CPinAlertAdd.Name, SierraBRegisterModule.SierraB.LP0_PIN_ALERT_ADD)
        ' The HC active combo maps to LP0_DVID_SR_SLOW_SEL, which txtLoopASRSlowDEC and
        ' cboLoopAI2CSRSlow also map to.
        ControlDictionary.Add(cboLoopAI2cHcActive.Name, SierraBRegisterModule.SierraB.LP0_DVID_SR_SLOW_SEL)
        ' The control is registered with Nothing as its register. Its text is computed by
        ' nudLoopAI2cPinAlert_ValueChanged from the Pin alert value and, in HC mode, the added
        ' value.
        ControlDictionary.Add(txtLoopAI2CActualPinAlert.Name, Nothing)

        '''''''''''''''''''''''''''Loop 1 Controls''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ControlDictionary.Add(picLoopBDataFrameError.Name, SierraBRegisterModule.SierraB.LP1_STAT2)
        ' Loop B entries follow the same layout as loop A but use the LP1 registers.
        ControlDictionary.Add(picLoopBParityError.Name, SierraBRegisterModule.SierraB.LP1_STAT2)
        ControlDictionary.Add(picLoopBICCMaxError.Name, SierraBRegisterModule.SierraB.LP1_STAT1)
        ControlDictionary.Add(picLoopBThermalAlert.Name, SierraBRegisterModule.SierraB.LP1_STAT1)
        ControlDictionary.Add(picLoopBVRSettled.Name, SierraBRegisterModule.SierraB.LP1_STAT1)
        ControlDictionary.Add(txtLoopBSVIDAddress.Name, SierraBRegisterModule.SierraB.LP1_XV_SVADDR)
        ControlDictionary.Add(txtLoopBTemperatureDEC.Name, SierraBRegisterModule.SierraB.LP1_SV_TEMP)
        ControlDictionary.Add(txtLoopBTemperatureHEX.Name, SierraBRegisterModule.SierraB.LP1_SV_TEMP)
        ControlDictionary.Add(txtLoopBTemperatureZoneHEX.Name, SierraBRegisterModule.SierraB.LP1_TEMP_ZONE)

        ControlDictionary.Add(txtLoopBTeleActualIout.Name, SierraBRegisterModule.SierraB.LP1_SV_OUTP_CURR)
        ControlDictionary.Add(txtLoopBTeleIout.Name, SierraBRegisterModule.SierraB.LP1_SV_OUTP_CURR)
        ControlDictionary.Add(txtLoopBTeleActualPin.Name, SierraBRegisterModule.SierraB.LP1_SV_INP_POWER)
        ControlDictionary.Add(txtLoopBTelePin.Name, SierraBRegisterModule.SierraB.LP1_SV_INP_POWER)

        ControlDictionary.Add(txtLoopBSRSlowDEC.Name, SierraBRegisterModule.SierraB.LP1_DVID_SR_SLOW_SEL)
        ControlDictionary.Add(txtLoopBEnableToSVIDReadyDEC.Name, SierraBRegisterModule.SierraB.LP1_EN_TO_SVID_RDY_LATENCY)
        ControlDictionary.Add(txtLoopBVIDSetting31h.Name, SierraBRegisterModule.SierraB.LP1_VID_SETTING)
        ControlDictionary.Add(txtLoopBVIDSetting31hHex.Name, SierraBRegisterModule.SierraB.LP1_VID_SETTING)
        ControlDictionary.Add(txtLoopBManualVid.Name, SierraBRegisterModule.SierraB.LP1_VID_SETTING_I2C)
        ControlDictionary.Add(txtLoopBManualVidHex.Name, SierraBRegisterModule.SierraB.LP1_VID_SETTING_I2C)

        ControlDictionary.Add(nudLoopBSRFast.Name, SierraBRegisterModule.SierraB.LP1_DVID_SR_FAST)
        ControlDictionary.Add(cboLoopBSRSlow.Name, SierraBRegisterModule.SierraB.LP1_SR_SLOW_SEL_OTP)
        ControlDictionary.Add(nudLoopBIccMax.Name, SierraBRegisterModule.SierraB.LP1_ICC_MAX)
        ControlDictionary.Add(nudLoopBTempMax.Name, SierraBRegisterModule.SierraB.LP1_TMAX)
        ControlDictionary.Add(nudLoopBTolerance.Name, SierraBRegisterModule.SierraB.LP1_VR_TOL)
        ControlDictionary.Add(cboLoopBVboot.Name, SierraBRegisterModule.SierraB.LP1_VBOOT)
        ControlDictionary.Add(cboLoopBVoutMax.Name, SierraBRegisterModule.SierraB.LP1_VOUT_MAX_OTP)
        ControlDictionary.Add(txtLoopBLoadlineSlope.Name, SierraBRegisterModule.SierraB.LP1_KAVP)
        ' Loop B's Pin max and Pin max Add use text boxes mapped to the shared PIN_MAX and
        ' PIN_MAX_ADD registers, while loop A uses numeric controls for the same registers.
        ControlDictionary.Add(txtLoopBPinMax.Name, SierraBRegisterModule.SierraB.PIN_MAX)
        ControlDictionary.Add(cboLoopBProtocolID.Name, SierraBRegisterModule.SierraB.LP1_PROT_ID)
        ControlDictionary.Add(cboLoopBDefaultMultiVRConfigBit0.Name, SierraBRegisterModule.SierraB.LP1_MULT_VR_CONF_OTP)
        ControlDictionary.Add(cboLoopBDefaultMultiVRConfigBit1.Name, SierraBRegisterModule.SierraB.LP1_MULT_VR_CONF_OTP)
        ControlDictionary.Add(cboLoopBVIDTable.Name, SierraBRegisterModule.SierraB.LP1_VID_TABLE)
        ControlDictionary.Add(cboLoopBAllCallSelection.Name, SierraBRegisterModule.SierraB.LP1_ALLCALL_SEL)
        ControlDictionary.Add(cboLoopBSVIDIoutReportScaling.Name, SierraBRegisterModule.SierraB.LP1_ICUR_SCALE)
        ControlDictionary.Add(chkLoopBRejectVIDOverVoutMax.Name, SierraBRegisterModule.SierraB.LP1_VID_VMAX_REJECT_EN)
        ControlDictionary.Add(nudLoopBCapability.Name, SierraBRegisterModule.SierraB.LP1_CAPABILITY)
        ' Loop B's full-scale control maps to the same VIN_FULLSCALE_H register as
        ' nudLoopAVinFullScale.
        ControlDictionary.Add(nudLoopBVinFullScale.Name, SierraBRegisterModule.SierraB.VIN_FULLSCALE_H)

        ControlDictionary.Add(cboLoopBVr13HcSupport.Name, SierraBRegisterModule.SierraB.LP1_HC_SUPPORT)
        ControlDictionary.Add(nudLoopBIccMaxAdd.Name, SierraBRegisterModule.SierraB.LP1_ICC_MAX_ADD)
        ControlDictionary.Add(txtLoopBPinMaxAdd.Name, SierraBRegisterModule.SierraB.PIN_MAX_ADD)

        ControlDictionary.Add(txtLoopBI2CVID.Name, SierraBRegisterModule.SierraB.LP1_VID_SETTING)
        ControlDictionary.Add(cboLoopBI2CSRSlow.Name, SierraBRegisterModule.SierraB.LP1_DVID_SR_SLOW_SEL)
        ControlDictionary.Add(cboLoopBI2CVoutMax.Name, SierraBRegisterModule.SierraB.LP1_VOUT_MAX)
        ControlDictionary.Add(cboLoopBI2CPowerState.Name, SierraBRegisterModule.SierraB.LP1_PWR_STATE)
        ControlDictionary.Add(nudLoopBI2CVIDOffset.Name, SierraBRegisterModule.SierraB.LP1_OFFSET)
        ' Loop B's Pin alert controls drop the I2C infix that loop A's names carry.
        ' nudloopBPinAlert_ValueChanged handles both of them.
        ControlDictionary.Add(nudLoopBPinAlert.Name, SierraBRegisterModule.SierraB.LP1_PIN_ALERT_THR)
        ControlDictionary.Add(txtLoopBI2CWP0.Name, SierraBRegisterModule.SierraB.LP1_WP0)
        ControlDictionary.Add(txtLoopBI2CWP1.Name, SierraBRegisterModule.SierraB.LP1_WP1)
        ControlDictionary.Add(txtLoopBI2CWP2.Name, SierraBRegisterModule.SierraB.LP1_WP2)
        ControlDictionary.Add(txtLoopBI2CWP3.Name, SierraBRegisterModule.SierraB.LP1_WP3)
        ControlDictionary.Add(txtLoopBI2CWP4.Name, SierraBRegisterModule.SierraB.LP1_WP4)
        ControlDictionary.Add(cboLoopBI2CIVID1VID.Name, SierraBRegisterModule.SierraB.LP1_IVID1_VID)
        ControlDictionary.Add(nudLoopBI2CIVID1I.Name, SierraBRegisterModule.SierraB.LP1_IVID1_CUR)
        ControlDictionary.Add(cboLoopBI2CIVID2VID.Name, SierraBRegisterModule.SierraB.LP1_IVID2_VID)
        ControlDictionary.Add(nudLoopBI2CIVID2I.Name, SierraBRegisterModule.SierraB.LP1_IVID2_CUR)
        ControlDictionary.Add(cboLoopBI2CIVID3VID.Name, SierraBRegisterModule.SierraB.LP1_IVID3_VID)
        ControlDictionary.Add(nudLoopBI2CIVID3I.Name, SierraBRegisterModule.SierraB.LP1_IVID3_CUR)
        ControlDictionary.Add(cboLoopBI2CMultiVRConfigBit0.Name, SierraBRegisterModule.SierraB.LP1_MULT_VR_CONF)
        ControlDictionary.Add(cboLoopBI2CMultiVRConfigBit1.Name, SierraBRegisterModule.SierraB.LP1_MULT_VR_CONF)
        ControlDictionary.Add(nudLoopBPinAlertAdd.Name, SierraBRegisterModule.SierraB.LP1_PIN_ALERT_ADD)

        '''''''''''''''''''''''''''''Misc Controls'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ControlDictionary.Add(cboVIDDACHigh.Name, SierraBRegisterModule.SierraB.VID_DAC_HIGH_EN)
        ' Misc controls map to device-wide fields that have no loop number.
        ControlDictionary.Add(cboAlertOnVboot.Name, SierraBRegisterModule.SierraB.MASK_VBOOT_ALERT_EN)
        ControlDictionary.Add(cboVRReadyInPS4.Name, SierraBRegisterModule.SierraB.PS4_RDY_MODE_SEL)
        ControlDictionary.Add(chkVbootWhenVADDRGND.Name, SierraBRegisterModule.SierraB.ALT_VBOOT_EN)
        ControlDictionary.Add(txtMiscProductID.Name, SierraBRegisterModule.SierraB.PROD_ID)
        ControlDictionary.Add(txtMiscProductRevision.Name, SierraBRegisterModule.SierraB.PROD_REV)
        ControlDictionary.Add(nudMiscDateCode.Name, SierraBRegisterModule.SierraB.PROD_DATE_CODE)
        ControlDictionary.Add(nudMiscLotCode.Name, SierraBRegisterModule.SierraB.LOT_CODE)
        ControlDictionary.Add(txtCapability.Name, SierraBRegisterModule.SierraB.CAPABILITY)
        ControlDictionary.Add(cboResetCondition.Name, SierraBRegisterModule.SierraB.USE_LP0_VR_EN)
        ' These two address base combos are read by index in Action_6_4 to compute the SVID
        ' address table.
        ControlDictionary.Add(cboLoopAAddressBase.Name, SierraBRegisterModule.SierraB.LP0_XV_VADDR_BASE)
        ControlDictionary.Add(cboLoopBAddressBase.Name, SierraBRegisterModule.SierraB.LP1_XV_VADDR_BASE)

        ControlDictionary.Add(cboInputPowerSensorSVIDAddressOpt1.Name, SierraBRegisterModule.SierraB.XV_SPS_ADDR1)
        ControlDictionary.Add(cboInputPowerSensorSVIDAddressOpt2.Name, SierraBRegisterModule.SierraB.XV_SPS_ADDR2)
        ControlDictionary.Add(cboInputPowerSensorSVIDAddressOpt3.Name, SierraBRegisterModule.SierraB.XV_SPS_ADDR3)
        ' txtMaxInputPower is a third control on the shared PIN_MAX register.
        ControlDictionary.Add(txtMaxInputPower.Name, SierraBRegisterModule.SierraB.PIN_MAX)

        ' The controls from here map to LP3 fields: protocol, all-call, power state and Pin alert.
        ControlDictionary.Add(cboProtocolID.Name, SierraBRegisterModule.SierraB.LP3_PROT_ID)
        ControlDictionary.Add(cboAllCallSelection.Name, SierraBRegisterModule.SierraB.LP3_ALLCALL_SEL)
        ControlDictionary.Add(cboPowerState.Name, SierraBRegisterModule.SierraB.LP3_PWR_STATE)
        ControlDictionary.Add(nudPinAlert.Name, SierraBRegisterModule.SierraB.LP3_PIN_ALERT_THR)
        ControlDictionary.Add(nudPinAlertAdd.Name, SierraBRegisterModule.SierraB.LP3_PIN_ALERT_ADD)
        ' The Nothing entries here and for txtActualMaxPin are display-only boxes with no register
        ' of their own.
        ControlDictionary.Add(txtActualPinAlert.Name, Nothing)
        ControlDictionary.Add(txtPinMaxAdd.Name, SierraBRegisterModule.SierraB.PIN_MAX_ADD)
        ControlDictionary.Add(txtActualMaxPin.Name, Nothing)
        ControlDictionary.Add(cboPsysSource.Name, SierraBRegisterModule.SierraB.PSYS_2P0_SRC_SEL)
        ControlDictionary.Add(nudPsysPinGain.Name, SierraBRegisterModule.SierraB.PIN_PWL_SLOPE)
        ControlDictionary.Add(nudPsysPinOffset.Name, SierraBRegisterModule.SierraB.PIN_PWL_OFFSET)
        ' Psys threshold, counter and debounce controls map to LP3 Psys fields. They live in
        ' grpPsysInputPower, which cbo_SelectedIndexChanged enables only for Psys source index 2.
        ControlDictionary.Add(nudPsysCritical.Name, SierraBRegisterModule.SierraB.LP3_PSYS_CR_LVL_H)
        ControlDictionary.Add(nudPsysWarning1.Name, SierraBRegisterModule.SierraB.LP3_PSYS_W1_LVL_H)
        ControlDictionary.Add(nudPsysWarning2.Name, SierraBRegisterModule.SierraB.LP3_PSYS_W2_LVL_H)
        ControlDictionary.Add(nudPsysCounter1.Name, SierraBRegisterModule.SierraB.LP3_PSYS_WARN1_CNT)
        ControlDictionary.Add(nudPsysCounter2.Name, SierraBRegisterModule.SierraB.LP3_PSYS_WARN2_CNT)
        ControlDictionary.Add(nudPsysAssertion.Name, SierraBRegisterModule.SierraB.LP3_PSYSC_DBC_SET)
        ControlDictionary.Add(nudPsysDeassertion.Name, SierraBRegisterModule.SierraB.LP3_PSYSC_DBC_CLR)
    End Sub
#End Region

#Region "Event handlers"
    Private Sub cboLoopAI2CMultiVRConfigBit1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAI2CMultiVRConfigBit1.SelectedIndexChanged
    End Sub


    ''' <summary>
    ''' Handles all combo box events, set required textboxes according to combobox index
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopAVoutMax.SelectedIndexChanged, cboLoopAVboot.SelectedIndexChanged, cboLoopASRSlow.SelectedIndexChanged, cboLoopADefaultMultiVRConfigBit1.SelectedIndexChanged, cboLoopADefaultMultiVRConfigBit0.SelectedIndexChanged, cboLoopAProtocolID.SelectedIndexChanged, cboLoopASVIDIoutReportScaling.SelectedIndexChanged, cboLoopAAllCallSelection.SelectedIndexChanged, cboLoopAI2CIVID1VID.SelectedIndexChanged, cboLoopAI2CIVID3VID.SelectedIndexChanged, cboLoopAI2CIVID2VID.SelectedIndexChanged, cboLoopBSVIDIoutReportScaling.SelectedIndexChanged, cboLoopBAllCallSelection.SelectedIndexChanged, cboLoopBDefaultMultiVRConfigBit1.SelectedIndexChanged, cboLoopBDefaultMultiVRConfigBit0.SelectedIndexChanged, cboLoopBProtocolID.SelectedIndexChanged, cboLoopBVoutMax.SelectedIndexChanged, cboLoopBVboot.SelectedIndexChanged, cboLoopBSRSlow.SelectedIndexChanged, cboLoopBI2CIVID3VID.SelectedIndexChanged, cboLoopBI2CIVID2VID.SelectedIndexChanged, cboLoopBI2CIVID1VID.SelectedIndexChanged, cboLoopBI2CPowerState.SelectedIndexChanged, cboLoopBI2CVoutMax.SelectedIndexChanged, cboLoopBI2CSRSlow.SelectedIndexChanged, cboAlertOnVboot.SelectedIndexChanged, cboVIDDACHigh.SelectedIndexChanged, cboVRReadyInPS4.SelectedIndexChanged, cboProtocolID.SelectedIndexChanged, cboInputPowerSensorSVIDAddressOpt1.SelectedIndexChanged, cboAllCallSelection.SelectedIndexChanged, cboPowerState.SelectedIndexChanged, cboLoopAI2CMultiVRConfigBit1.SelectedIndexChanged, cboLoopAI2CMultiVRConfigBit0.SelectedIndexChanged, cboLoopBI2CMultiVRConfigBit1.SelectedIndexChanged, cboLoopBI2CMultiVRConfigBit0.SelectedIndexChanged, cboPsysSource.SelectedIndexChanged, cboLoopAI2cHcActive.SelectedIndexChanged, cboResetCondition.SelectedIndexChanged, cboLoopAI2CPowerState.SelectedIndexChanged, cboLoopAI2CSRSlow.SelectedIndexChanged, cboLoopAI2CVoutMax.SelectedIndexChanged, cboInputPowerSensorSVIDAddressOpt2.SelectedIndexChanged, cboInputPowerSensorSVIDAddressOpt3.SelectedIndexChanged
        ' Shared handler for most combo boxes on the form. It re-applies the Psys group rule on
        ' every selection change, validates the sender and flags unsaved edits.
        Dim ctl As ComboBox
        Dim errormessage As String = ""

        ' Events raised while the form is still being filled are ignored, so that loading saved
        ' values does not mark errors or change the write caption.
        If FormLoaded = True Then
            ctl = DirectCast(sender, ComboBox)

            ' The Psys input power group is enabled only for source index 2. It is re-evaluated on
            ' any combo change, not just a change of cboPsysSource.
            If cboPsysSource.SelectedIndex = 2 Then
                grpPsysInputPower.Enabled = True
            Else
                grpPsysInputPower.Enabled = False
            End If
            'Check to see if user selected something
            If ctl.SelectedIndex = -1 And ctl.Enabled = True Then
                ' An empty selection counts as an error only on an enabled combo, so disabled
                ' combos left blank are not flagged.
                errormessage = "Select a valid item"
            Else
                errormessage = ""
            End If
            ' The error message is always written, so an empty string clears an earlier mark on
            ' this combo.
            SetError(ctl, errormessage)

            'Change Write button caption to write to device*
            btnWrite.Text = "Write to device*"
            ' VID table consistency is rechecked after every combo change, because many of these
            ' combos affect VID-related fields.
            CheckVIDTableErrors()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Executes the action when cboSVIDAddressSetting combobox is changed
    ''' </summary>
    ''' <param name="sender">Automatically populated with cboSVIDAddressSetting combo box that it fires on </param>
    ''' <param name="e">Automatically populated with EventArgs value on combobox event</param>
    ''' <remarks></remarks>
    Private Sub cboSVIDAddressSetting_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSVIDAddressSetting.SelectedIndexChanged
        ' Handles the address option combo. A valid choice rebuilds the address table, and option
        ' 0 hides the grid.
        Dim ctl As ComboBox
        Dim errormessage As String = ""

        ' As with the other handlers, nothing happens until FormLoaded is set.
        If FormLoaded Then

            ctl = CType(sender, ComboBox)
            'Check to see if user selected something
            If ctl.SelectedIndex = -1 Then
                errormessage = "Select a valid item"
            Else
                ' The table is rebuilt before the visibility is set, so the grid holds fresh rows
                ' when it becomes visible.
                Action_6_4()
                errormessage = ""
            End If

            ' Index 0 hides the grid. Action_6_4 also leaves the address cells blank for index 0,
            ' because only indices 1 to 12 have a formula.
            If ctl.SelectedIndex = 0 Then
                dgvSvidAddress.Visible = False

            Else
                dgvSvidAddress.Visible = True
            End If
            ' The error mark is set or cleared last, after the table and grid visibility have been
            ' updated.
            SetError(ctl, errormessage)
            'Change Write button caption to write to device*
            btnWrite.Text = "Write to device*"

        End If

    End Sub
#End Region
#Region "SVID Address Table"


    ''' <summary>
    ''' Rebuilds dgvSvidAddress with 16 rows, one per IREF resistor value. For each row it computes
    ''' the loop A address in column 1 and the loop B address in column 2 from the loop's address
    ''' base index, the row number n and the selected address option. Options 1 to 6 use (base +
    ''' n·x′) Mod p′ · sa1. Options 7 to 12 use ((base + n·x′) · sa1) Mod 15. Any other option
    ''' leaves the cells blank.
    ''' </summary>
    Private Sub Action_6_4()

        ' The three arrays are indexed by cboSVIDAddressSetting.SelectedIndex. Entry 0 is never
        ' read. The p′ entries for 7 to 12 are 0, but they are only read by the 1 to 6 branch, so
        ' Mod by zero cannot occur.
        Dim xprime As Integer() = {0, 1, 1, 2, 1, 1, 2, 1, 2, 4, 1, 2, 4}
        Dim pprime As Integer() = {0, 2, 4, 4, 2, 4, 4, 0, 0, 0, 0, 0, 0}
        Dim sa1 As Integer() = {0, 1, 1, 1, 2, 2, 2, 1, 1, 1, 2, 2, 2}
        Dim rIndex As Integer
        Dim selectedRow As DataGridViewRow
        ' The sixteen resistor labels set both the row count and the column 0 text, and they do
        ' not depend on the chosen option.
        Dim IRef(15) As String
        Dim rowindex As Integer
        Dim loopA As Integer
        Dim loopB As Integer
        Dim n As Integer

        'Populate DataGridView with IREF Values doesn't change from selection of address option.
        IRef = {"49.9KΩ", "38.3KΩ", "29.4KΩ", "22.6KΩ", "17.4KΩ", "13.3KΩ", "10.2KΩ", "7.87KΩ", "6.04KΩ", "4.64KΩ", "3.57KΩ", "2.67KΩ", "2KΩ", "1.47KΩ", "1.07KΩ", "680Ω"}

        'Loop0 address base
        loopA = cboLoopAAddressBase.SelectedIndex

        'Loop1 address base
        loopB = cboLoopBAddressBase.SelectedIndex

        'Create a new row for every IREF value
        dgvSvidAddress.Rows.Clear()
        For n = 0 To 15

            ' Rows.Add returns the new row's index, which is used to fetch the row and fill its
            ' cells.
            rowindex = dgvSvidAddress.Rows.Add()
            selectedRow = dgvSvidAddress.Rows(rowindex)
            selectedRow.Cells(0).Value = IRef(n)

            'Address for loopA
            If loopA = 14 Then
                ' Base index 14 shows "Disabled" in every loop A cell, whatever the address
                ' option.
                selectedRow.Cells(1).Value = "Disabled"

            ElseIf (cboSVIDAddressSetting.SelectedIndex >= 1 And cboSVIDAddressSetting.SelectedIndex <= 6) Then

                ' For example, option 6 reads x′=2, p′=4, sa1=2. With base 1, n=0 gives (1 Mod
                ' 4)·2 = 2, n=1 gives (3 Mod 4)·2 = 6 and n=2 gives (5 Mod 4)·2 = 2. Results in
                ' this branch never exceed (p′−1)·sa1, which is 6 at most.
                rIndex = ((cboLoopAAddressBase.SelectedIndex + n * xprime(cboSVIDAddressSetting.SelectedIndex)) Mod pprime(cboSVIDAddressSetting.SelectedIndex)) * sa1(cboSVIDAddressSetting.SelectedIndex)
                selectedRow.Cells(1).Value = rIndex.ToString()

            ElseIf cboSVIDAddressSetting.SelectedIndex >= 7 And cboSVIDAddressSetting.SelectedIndex <= 12 Then
                'I = (AddressBase + n * x')sa1 Modulo 15 (for loopA)
                rIndex = ((cboLoopAAddressBase.SelectedIndex + n * xprime(cboSVIDAddressSetting.SelectedIndex)) * sa1(cboSVIDAddressSetting.SelectedIndex)) Mod 15
                ' For example, option 12 reads x′=4 and sa1=2. With base 1 and n=3, the result is
                ' ((1+12)·2) Mod 15 = 26 Mod 15 = 11. For a non-negative base, results stay
                ' between 0 and 14.
                selectedRow.Cells(1).Value = rIndex.ToString

            Else
                ' Option 0 or no selection leaves the loop A cell empty.
                selectedRow.Cells(1).Value = ""
            End If

            'Address for loopB
            If loopB = 14 Then
                ' Loop B uses the same rule: base index 14 shows "Disabled" in column 2.
                selectedRow.Cells(2).Value = "Disabled"

            ElseIf (cboSVIDAddressSetting.SelectedIndex >= 1 And cboSVIDAddressSetting.SelectedIndex <= 6) Then

                ' Same formula as loop A with loop B's base. For example, option 4 reads x′=1,
                ' p′=2, sa1=2, so with base 3 the rows alternate between 2 (n=0) and 0 (n=1).
                rIndex = ((cboLoopBAddressBase.SelectedIndex + n * xprime(cboSVIDAddressSetting.SelectedIndex)) Mod pprime(cboSVIDAddressSetting.SelectedIndex)) * sa1(cboSVIDAddressSetting.SelectedIndex)
                selectedRow.Cells(2).Value = rIndex.ToString()

            ElseIf (cboSVIDAddressSetting.SelectedIndex >= 7 And cboSVIDAddressSetting.SelectedIndex <= 12) Then
                'I = (AddressBase + n * x')sa1 Modulo 15 (for loopB)
                rIndex = ((cboLoopBAddressBase.SelectedIndex + n * xprime(cboSVIDAddressSetting.SelectedIndex)) * sa1(cboSVIDAddressSetting.SelectedIndex)) Mod 15
                ' For example, option 9 reads x′=4 and sa1=1. With base 2 and n=5, the result is
                ' (2+20) Mod 15 = 7.
                selectedRow.Cells(2).Value = rIndex.ToString

            Else
                ' Option 0 or no selection leaves the loop B cell empty.
                selectedRow.Cells(2).Value = ""
            End If
            ' Centres the three cells of row n.
            dgvSvidAddress.Rows(n).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

    End Sub

    ''' <summary>
    ''' Toggles the loop A HC controls and recomputes the derived totals that depend on HC mode.
    ''' Unlike the other combo handlers it does not check FormLoaded.
    ''' </summary>
    Private Sub cboLoopAVR13Support_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAVr13HcSupport.SelectedIndexChanged
        Dim ctl As ComboBox
        Dim errormessage As String = ""

        ctl = DirectCast(sender, ComboBox)

        ' A negative index means nothing is selected. The code skips the visibility changes and
        ' goes straight to the error mark at the end.
        If cboLoopAVr13HcSupport.SelectedIndex >= 0 Then
            ' Visibility depends on the item text "Yes", but the numeric handlers decide between
            ' base-only and summed totals by index 0. Both rules read this same combo.
            If cboLoopAVr13HcSupport.SelectedItem.ToString() = "Yes" Then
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

            ' The value-change handlers are called directly so that the actual Icc max, Pin max
            ' and Pin alert displays are recomputed for the new HC mode. Those handlers still
            ' return early before FormLoaded is set.
            nudLoopAIccMaxAdd_ValueChanged(nudLoopAICCMax, EventArgs.Empty)
            nudLoopAPinMaxAdd_ValueChanged(nudLoopAPinMax, EventArgs.Empty)
            nudLoopAI2cPinAlert_ValueChanged(nudLoopAI2CPinAlert, EventArgs.Empty)
            'SetError
            SetError(ctl, errormessage)
            'Change Write button caption to write to device*
            btnWrite.Text = "Write to device*"
            Exit Sub

        End If
        ' Reached only when nothing is selected. The HC controls keep their previous visibility.
        SetError(ctl, "Select a Valid Item")

    End Sub


#End Region
#Region "Numeric Up/Down control event handles"
    'Loop 0
    Private Sub nudLoopAI2cPinAlert_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAI2CPinAlert.ValueChanged, nudLoopAI2CPinAlertAdd.ValueChanged

        ' Shared by the loop A Pin alert and Pin alert Add controls. Either change refreshes the
        ' derived actual Pin alert box.
        If FormLoaded Then
            Dim ctl As NumericUpDown
            ctl = DirectCast(sender, NumericUpDown)
            ' With HC support at index 0 only the base threshold is shown. Any other index shows
            ' the sum, for example 100 + 20 gives "120".
            If cboLoopAVr13HcSupport.SelectedIndex = 0 Then
                txtLoopAI2CActualPinAlert.Text = nudLoopAI2CPinAlert.Value.ToString
            Else
                ' The sum uses Decimal values, so its text keeps the controls' decimal places.
                txtLoopAI2CActualPinAlert.Text = (nudLoopAI2CPinAlert.Value + nudLoopAI2CPinAlertAdd.Value).ToString
            End If
            SetError(ctl, "")
            'Change Write button caption to write to device*
            btnWrite.Text = "Write to device*"
        End If
    End Sub
    'Loop 1 

    Private Sub nudloopBPinAlert_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBPinAlert.ValueChanged, nudLoopBPinAlertAdd.ValueChanged

        ' Loop B counterpart of the Pin alert handler, using cboLoopBVr13HcSupport to pick between
        ' the base value and the sum.
        If FormLoaded Then
            Dim ctl As NumericUpDown
            ctl = DirectCast(sender, NumericUpDown)
            ' HC support at index 0 shows only nudLoopBPinAlert. Other indices add
            ' nudLoopBPinAlertAdd.
            If cboLoopBVr13HcSupport.SelectedIndex = 0 Then
                txtLoopBActualPinAlert.Text = nudLoopBPinAlert.Value.ToString
            Else
                txtLoopBActualPinAlert.Text = (nudLoopBPinAlert.Value + nudLoopBPinAlertAdd.Value).ToString
            End If
            SetError(ctl, "")
            'Change Write button caption to write to device*
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' Show the actual Icc max of loop A
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub nudLoopAIccMaxAdd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopAICCMax.ValueChanged, nudLoopAIccMaxAdd.ValueChanged
        ' Handles both loop A Icc max controls. cboLoopAVR13Support_SelectedIndexChanged also
        ' calls it directly when the HC mode changes.
        If FormLoaded Then
            Dim ctl As NumericUpDown
            ctl = DirectCast(sender, NumericUpDown)
            ' Without HC support at index 0, the Add value is ignored even if it is non-zero.
            If cboLoopAVr13HcSupport.SelectedIndex = 0 Then
                txtLoopAActualIccMax.Text = nudLoopAICCMax.Value.ToString
            Else
                ' For example, Icc max 150 and Add 30 display as "180". SetError on the sender
                ' then clears any earlier mark.
                txtLoopAActualIccMax.Text = (nudLoopAICCMax.Value + nudLoopAIccMaxAdd.Value).ToString
            End If

            SetError(ctl, "")
            'Change Write button caption to write to device*
            btnWrite.Text = "Write to device*"
        End If

    End Sub

    ''' <summary>
    ''' Loop B counterpart. It shows nudLoopBIccMax alone when cboLoopBVr13HcSupport is at index 0,
    ''' and otherwise the sum with nudLoopBIccMaxAdd.
    ''' </summary>
    Private Sub nudloopBIccMaxAdd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLoopBIccMax.ValueChanged, nudLoopBIccMaxAdd.ValueChanged
        If FormLoaded Then
            Dim ctl As NumericUpDown
            ctl = DirectCast(sender, NumericUpDown)
            ' This uses the same index 0 rule as loop A, but reads loop B's HC support combo.
            If cboLoopBVr13HcSupport.SelectedIndex = 0 Then
                txtLoopBActualIccMax.Text = nudLoopBIccMax.Value.ToString
            Else
                txtLoopBActualIccMax.Text = (nudLoopBIccMax.Value + nudLoopBIccMaxAdd.Value).ToString
            End If

            SetError(ctl, "")
            'Change Write button caption to write to device*
            btnWrite.Text = "Write to device*"
        End If
    End Sub

#End Region

End Class
