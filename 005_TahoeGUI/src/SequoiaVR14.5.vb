' Builds a lookup table on the form that turns a control's Name into the Sequoia entry that
' control is tied to, so other form code can start from a control and reach its Sequoia value.
' BuildControlDictionary fills ControlDictionary in one pass. Loop A controls are paired with
' LP0-prefixed entries and Loop B controls with LP1-prefixed entries. The Psys and
' input-power-sensor controls are paired with LP3-prefixed or unprefixed entries. The mapping is
' many-to-one: a value box and its hex twin, a group of bit selectors, or two waypoints' selectors
' resolve to the same entry, so only the key tells such controls apart.
Partial Class SequoiaVR14
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each key is read from the control's Name property, so every control named here must already
    ''' be constructed when this runs; a control field that is still Nothing raises a
    ''' NullReferenceException at its .Name. The keys are the controls' designer names, so renaming
    ''' a control in the designer changes its key, and a lookup by the old name no longer finds it.
    ''' </summary>
    Private Sub BuildControlDictionary()
        ' The two error indicators share LP0_STAT2, and the three indicators after them share
        ' LP0_STAT1. A lookup returns only the shared entry, so the control's own name is the only
        ' thing that separates, for example, the data-frame error from the parity error.
        ControlDictionary.Add(picLoopADataFrameError.Name, Sequoia.LP0_STAT2)
        ControlDictionary.Add(picLoopAParityError.Name, Sequoia.LP0_STAT2)
        ControlDictionary.Add(picLoopAICCMaxError.Name, Sequoia.LP0_STAT1)
        ControlDictionary.Add(picLoopAThermalAlert.Name, Sequoia.LP0_STAT1)
        ControlDictionary.Add(picLoopAVRSettled.Name, Sequoia.LP0_STAT1)
        ControlDictionary.Add(txtLoopASVIDAddress.Name, Sequoia.LP0_XV_SVADDR)
        ' Each measured quantity is added twice, once for the readable box and once for its Hex
        ' box, with the same entry. For example, txtLoopAVin and txtLoopAVinHex both resolve to
        ' LP0_SV_INP_VOLT, so either lookup returns the same value.
        ControlDictionary.Add(txtLoopAVin.Name, Sequoia.LP0_SV_INP_VOLT)
        ControlDictionary.Add(txtLoopAVinHex.Name, Sequoia.LP0_SV_INP_VOLT)
        ControlDictionary.Add(txtLoopAIin.Name, Sequoia.LP0_SV_INP_CURR)
        ControlDictionary.Add(txtLoopAIinHex.Name, Sequoia.LP0_SV_INP_CURR)
        ControlDictionary.Add(txtLoopAPin.Name, Sequoia.LP0_SV_INP_POWER)
        ControlDictionary.Add(txtLoopAPinHex.Name, Sequoia.LP0_SV_INP_POWER)
        ControlDictionary.Add(txtLoopAVout.Name, Sequoia.LP0_SV_OUTP_VOLT)
        ControlDictionary.Add(txtLoopAVoutHex.Name, Sequoia.LP0_SV_OUTP_VOLT)
        ControlDictionary.Add(txtLoopAIout.Name, Sequoia.LP0_SV_OUTP_CURR)
        ControlDictionary.Add(txtLoopAIoutHex.Name, Sequoia.LP0_SV_OUTP_CURR)
        ControlDictionary.Add(txtLoopAPout.Name, Sequoia.LP0_SV_OUTP_POWER)
        ControlDictionary.Add(txtLoopAPoutHex.Name, Sequoia.LP0_SV_OUTP_POWER)
        ControlDictionary.Add(txtLoopATemperature.Name, Sequoia.LP0_SV_TEMP)
        ControlDictionary.Add(txtLoopATemperatureHex.Name, Sequoia.LP0_SV_TEMP)
        ControlDictionary.Add(txtLoopATemperatureZoneHex.Name, Sequoia.LP0_TEMP_ZONE)
        ControlDictionary.Add(txtLoopASRSlow.Name, Sequoia.LP0_DVID_SR_SLOW)
        ControlDictionary.Add(txtLoopAEnableToSvidReady.Name, Sequoia.LP0_EN_TO_SVID_RDY_LATENCY)
        ControlDictionary.Add(txtLoopAVIDSetting31h.Name, Sequoia.LP0_VID_SETTING)
        ControlDictionary.Add(txtLoopAVIDSetting31hHex.Name, Sequoia.LP0_VID_SETTING)
        ' The ManualVid pair goes to LP0_VID_SETTING_I2C, while the VIDSetting31h pair above uses
        ' LP0_VID_SETTING. These are two separate entries, so the two pairs do not share a value.
        ControlDictionary.Add(txtLoopAManualVid.Name, Sequoia.LP0_VID_SETTING_I2C)
        ControlDictionary.Add(txtLoopAManualVidHex.Name, Sequoia.LP0_VID_SETTING_I2C)
        ControlDictionary.Add(nudLoopASRFast.Name, Sequoia.LP0_DVID_SR_FAST)
        ' This slow slew-rate combo maps to the _OTP entry. cboLoopAI2CSlewRateSlow and
        ' cboLoopAHcActive further down both map to LP0_DVID_SR_SLOW_SEL instead, so changing one
        ' of these mappings does not carry over to the others.
        ControlDictionary.Add(cboLoopASRSlow.Name, Sequoia.LP0_SR_SLOW_SEL_OTP)
        ControlDictionary.Add(nudLoopAIccMax.Name, Sequoia.LP0_ICC_MAX)
        ControlDictionary.Add(nudLoopATempMax.Name, Sequoia.LP0_TMAX)
        ControlDictionary.Add(nudLoopATolerance.Name, Sequoia.LP0_VR_TOL)
        ControlDictionary.Add(cboLoopAVboot.Name, Sequoia.LP0_VBOOT)
        ControlDictionary.Add(cboLoopAVoutMax.Name, Sequoia.LP0_VOUT_MAX_OTP)
        ControlDictionary.Add(txtLoopALoadlineSlope.Name, Sequoia.LP0_KAVP)
        ControlDictionary.Add(nudLoopAVoutFullScale.Name, Sequoia.LP0_VOUT_FULLSCALE_L)
        ControlDictionary.Add(chkLoopADisableFilter.Name, Sequoia.LP0_SV_IOUT_INST_SEL)
        ' ICC_MAX_ALERT_LATCH_EN and PIN_MAX carry no loop prefix and appear only in this Loop A
        ' block. No Loop B control is paired with them.
        ControlDictionary.Add(cboLoopAIccMaxAlert.Name, Sequoia.ICC_MAX_ALERT_LATCH_EN)
        ControlDictionary.Add(txtBoxLoopAPwrInMax2Eh.Name, Sequoia.PIN_MAX)
        ControlDictionary.Add(cboLoopAVIDTable.Name, Sequoia.LP0_VID_TABLE)
        ' Product ID, revision, date code and lot code have no loop prefix, and the Loop B block
        ' adds its own controls for the same four entries, so both loops resolve to one shared
        ' entry each. The date and lot controls are numeric up-downs here but text boxes in Loop
        ' B, so the control kind differs even where the entry matches.
        ControlDictionary.Add(txtLoopAProductID.Name, Sequoia.PROD_ID)
        ControlDictionary.Add(txtLoopAProductRevision.Name, Sequoia.PROD_REV)
        ControlDictionary.Add(nudLoopADateCode.Name, Sequoia.PROD_DATE_CODE)
        ControlDictionary.Add(nudLoopALotCode.Name, Sequoia.LOT_CODE)
        ControlDictionary.Add(cboLoopAAllCallAddress.Name, Sequoia.LP0_ALLCALL_SEL)
        ControlDictionary.Add(cboLoopAIoutScaling.Name, Sequoia.LP0_ICUR_SCALE)
        ControlDictionary.Add(nudLoopAMaxVidOffset.Name, Sequoia.LP0_VIDOMAX_L)
        ControlDictionary.Add(cboLoopASetVid0vBehavior.Name, Sequoia.LP0_VID0_DECAY_ONLY_N)
        ControlDictionary.Add(cboLoopASetVidFastBehavior.Name, Sequoia.LP0_VID_FAST_TO_SLOW)
        ControlDictionary.Add(nudLoopAPinAlert.Name, Sequoia.LP0_PIN_ALERT_THR)
        ' These two Loop B pin-alert controls sit among the Loop A entries. Each Add is keyed on
        ' its own control name, so where they appear in the list changes nothing, and the Loop B
        ' block below does not add them again.
        ControlDictionary.Add(nudLoopBPinAlert.Name, Sequoia.LP1_PIN_ALERT_THR)
        ControlDictionary.Add(nudLoopAPinAlertAdd.Name, Sequoia.LP0_PIN_ALERT_ADD)
        ControlDictionary.Add(nudLoopBPinAlertAdd.Name, Sequoia.LP1_PIN_ALERT_ADD)
        ControlDictionary.Add(cboLoopAProtocolID.Name, Sequoia.LP0_PROT_ID)
        ControlDictionary.Add(nudLoopACapability.Name, Sequoia.LP0_CAPABILITY)
        ControlDictionary.Add(txtLoopAExtendedCapability.Name, Sequoia.LP0_VIDOMAX_H_CAPA)
        ControlDictionary.Add(txtLoopAHighPwr.Name, Sequoia.LP0_HIGH_PWR)
        ControlDictionary.Add(txtLoopAExpectedPrecision.Name, Sequoia.LP0_EXP_ACCURACY)
        ControlDictionary.Add(txtLoopASupportedPowerState.Name, Sequoia.LP0_PWRSTATE_SUP)
        ControlDictionary.Add(txtLoopASupportedPhaseShedding.Name, Sequoia.LP0_PHSHED_SUP)
        ControlDictionary.Add(txtLoopAPhaseSheddingMethod.Name, Sequoia.LP0_PHSHED_ACT_OTP)
        ControlDictionary.Add(txtLoopAVrenNegEdgeBehavior.Name, Sequoia.LP0_NEGVREN_SUP)
        ControlDictionary.Add(txtLoopAVrenNegEdgeResponse.Name, Sequoia.LP0_NEGVREN_ACT_OTP)
        ControlDictionary.Add(cboLoopAVoutSource.Name, Sequoia.LP0_SV_VOUT_SLOW_SEL)
        ControlDictionary.Add(cboLoopAIoutSource.Name, Sequoia.LP0_SV_IOUT_SLOW_SEL)
        ControlDictionary.Add(cboLoopAPoutSource.Name, Sequoia.LP0_SV_POUT_SLOW_SEL)
        ' All four bit selectors, b0 to b3, resolve to LP0_MULT_VR_CONF_OTP. The entry covers the
        ' whole field, so which bit a combo handles is carried only by its name.
        ControlDictionary.Add(cboLoopAb0.Name, Sequoia.LP0_MULT_VR_CONF_OTP)
        ControlDictionary.Add(cboLoopAb1.Name, Sequoia.LP0_MULT_VR_CONF_OTP)
        ControlDictionary.Add(cboLoopAb2.Name, Sequoia.LP0_MULT_VR_CONF_OTP)
        ControlDictionary.Add(cboLoopAb3.Name, Sequoia.LP0_MULT_VR_CONF_OTP)
        ControlDictionary.Add(nudLoopAIccMaxAdd.Name, Sequoia.LP0_ICC_MAX_ADD)
        ' nudLoopAPinMaxAdd and txtBoxLoopBPinMaxAdd further down share PIN_MAX_ADD, one as a
        ' numeric up-down and one as a text box. The two TestVbootEnable check boxes likewise both
        ' resolve to ALT_VBOOT_EN.
        ControlDictionary.Add(nudLoopAPinMaxAdd.Name, Sequoia.PIN_MAX_ADD)
        ControlDictionary.Add(cboLoopAVidDacHigh.Name, Sequoia.VID_DAC_HIGH_EN)
        ControlDictionary.Add(cboLoopAAlertAtVboot.Name, Sequoia.MASK_VBOOT_ALERT_EN)
        ControlDictionary.Add(cboLoopAPs4VrReady.Name, Sequoia.PS4_RDY_MODE_SEL)
        ControlDictionary.Add(chkLoopATestVbootEnable.Name, Sequoia.ALT_VBOOT_EN)
        ControlDictionary.Add(chkLoopBTestVbootEnable.Name, Sequoia.ALT_VBOOT_EN)
        ' txtLoopAI2cVid reuses LP0_VID_SETTING, which gives that entry three Loop A controls
        ' together with the VIDSetting31h pair.
        ControlDictionary.Add(txtLoopAI2cVid.Name, Sequoia.LP0_VID_SETTING)
        ControlDictionary.Add(cboLoopAI2CSlewRateSlow.Name, Sequoia.LP0_DVID_SR_SLOW_SEL)
        ControlDictionary.Add(cboLoopAI2CVoutMax.Name, Sequoia.LP0_VOUT_MAX)
        ControlDictionary.Add(cboLoopAI2CPowerState.Name, Sequoia.LP0_PWR_STATE)
        ControlDictionary.Add(nudLoopAI2CVidOffset.Name, Sequoia.LP0_OFFSET)
        ControlDictionary.Add(cboLoopAAllCallAct.Name, Sequoia.LP0_ALLCALL_ACT)
        ControlDictionary.Add(cboLoopAPhshedAct.Name, Sequoia.LP0_PHSHED_ACT)
        ControlDictionary.Add(cboLoopANegvrenAct.Name, Sequoia.LP0_NEGVREN_ACT)
        ' These four combos use the non-OTP LP0_MULT_VR_CONF entry. They are the run-time
        ' counterpart of the b0 to b3 group above, which maps to the _OTP entry.
        ControlDictionary.Add(cboLoopASetVid0v.Name, Sequoia.LP0_MULT_VR_CONF)
        ControlDictionary.Add(cboLoopALockVid.Name, Sequoia.LP0_MULT_VR_CONF)
        ControlDictionary.Add(cboLoopAb2FastPsysLoopUses.Name, Sequoia.LP0_MULT_VR_CONF)
        ControlDictionary.Add(cboLoopAb3FastPsysLoopUses.Name, Sequoia.LP0_MULT_VR_CONF)
        ControlDictionary.Add(cboLoopAHcActive.Name, Sequoia.LP0_DVID_SR_SLOW_SEL)

        ' Waypoint controls are grouped two waypoints per entry: waypoints 2k and 2k+1 share
        ' LP0_WP_SLEW_k for both their alert and slew-rate combos. For example, Wp5 gives 5 \ 2 =
        ' 2, so cboLoopAAlertWp5 and cboLoopASlewRateWp5 map to LP0_WP_SLEW_2, alongside Wp4's
        ' pair. Each of the four entries therefore has four controls.
        ControlDictionary.Add(cboLoopAAlertWp0.Name, Sequoia.LP0_WP_SLEW_0)
        ControlDictionary.Add(cboLoopASlewRateWp0.Name, Sequoia.LP0_WP_SLEW_0)
        ControlDictionary.Add(cboLoopAAlertWp1.Name, Sequoia.LP0_WP_SLEW_0)
        ControlDictionary.Add(cboLoopASlewRateWp1.Name, Sequoia.LP0_WP_SLEW_0)
        ControlDictionary.Add(cboLoopAAlertWp2.Name, Sequoia.LP0_WP_SLEW_1)
        ControlDictionary.Add(cboLoopASlewRateWp2.Name, Sequoia.LP0_WP_SLEW_1)
        ControlDictionary.Add(cboLoopAAlertWp3.Name, Sequoia.LP0_WP_SLEW_1)
        ControlDictionary.Add(cboLoopASlewRateWp3.Name, Sequoia.LP0_WP_SLEW_1)
        ControlDictionary.Add(cboLoopAAlertWp4.Name, Sequoia.LP0_WP_SLEW_2)
        ControlDictionary.Add(cboLoopASlewRateWp4.Name, Sequoia.LP0_WP_SLEW_2)
        ControlDictionary.Add(cboLoopAAlertWp5.Name, Sequoia.LP0_WP_SLEW_2)
        ControlDictionary.Add(cboLoopASlewRateWp5.Name, Sequoia.LP0_WP_SLEW_2)
        ControlDictionary.Add(cboLoopAAlertWp6.Name, Sequoia.LP0_WP_SLEW_3)
        ControlDictionary.Add(cboLoopASlewRateWp6.Name, Sequoia.LP0_WP_SLEW_3)
        ControlDictionary.Add(cboLoopAAlertWp7.Name, Sequoia.LP0_WP_SLEW_3)
        ControlDictionary.Add(cboLoopASlewRateWp7.Name, Sequoia.LP0_WP_SLEW_3)

        ' The fast, slow, decay and table selectors all share LP0_WP_SLEW_TT. The next four repeat
        ' the same roles against LP0_WP_SLEW_TT_OTP.
        ControlDictionary.Add(cboLoopAWpFast.Name, Sequoia.LP0_WP_SLEW_TT)
        ControlDictionary.Add(cboLoopAWpSlow.Name, Sequoia.LP0_WP_SLEW_TT)
        ControlDictionary.Add(cboLoopAWpDecay.Name, Sequoia.LP0_WP_SLEW_TT)
        ControlDictionary.Add(cboLoopAWpTable.Name, Sequoia.LP0_WP_SLEW_TT)

        ControlDictionary.Add(cboLoopAWpFastOtp.Name, Sequoia.LP0_WP_SLEW_TT_OTP)
        ControlDictionary.Add(cboLoopAWpSlowOtp.Name, Sequoia.LP0_WP_SLEW_TT_OTP)
        ControlDictionary.Add(cboLoopAWpDecayOtp.Name, Sequoia.LP0_WP_SLEW_TT_OTP)
        ControlDictionary.Add(cboLoopAWpTableOtp.Name, Sequoia.LP0_WP_SLEW_TT_OTP)

        ' The OTP alert selectors follow the same two-waypoints-per-entry rule, so Wp6 and Wp7 go
        ' to LP0_WP_SLEW_3_OTP. The SRWp combos below reuse the same four entries, so each _OTP
        ' slew entry ends up with four controls. For example, LP0_WP_SLEW_1_OTP serves
        ' VRSetAlertWp2, VRSetAlertWp3, SRWp2 and SRWp3.
        ControlDictionary.Add(cboLoopAVRSetAlertWp0.Name, Sequoia.LP0_WP_SLEW_0_OTP)
        ControlDictionary.Add(cboLoopAVRSetAlertWp1.Name, Sequoia.LP0_WP_SLEW_0_OTP)
        ControlDictionary.Add(cboLoopAVRSetAlertWp2.Name, Sequoia.LP0_WP_SLEW_1_OTP)
        ControlDictionary.Add(cboLoopAVRSetAlertWp3.Name, Sequoia.LP0_WP_SLEW_1_OTP)
        ControlDictionary.Add(cboLoopAVRSetAlertWp4.Name, Sequoia.LP0_WP_SLEW_2_OTP)
        ControlDictionary.Add(cboLoopAVRSetAlertWp5.Name, Sequoia.LP0_WP_SLEW_2_OTP)
        ControlDictionary.Add(cboLoopAVRSetAlertWp6.Name, Sequoia.LP0_WP_SLEW_3_OTP)
        ControlDictionary.Add(cboLoopAVRSetAlertWp7.Name, Sequoia.LP0_WP_SLEW_3_OTP)

        ControlDictionary.Add(cboLoopASRWp0.Name, Sequoia.LP0_WP_SLEW_0_OTP)
        ControlDictionary.Add(cboLoopASRWp1.Name, Sequoia.LP0_WP_SLEW_0_OTP)
        ControlDictionary.Add(cboLoopASRWp2.Name, Sequoia.LP0_WP_SLEW_1_OTP)
        ControlDictionary.Add(cboLoopASRWp3.Name, Sequoia.LP0_WP_SLEW_1_OTP)
        ControlDictionary.Add(cboLoopASRWp4.Name, Sequoia.LP0_WP_SLEW_2_OTP)
        ControlDictionary.Add(cboLoopASRWp5.Name, Sequoia.LP0_WP_SLEW_2_OTP)
        ControlDictionary.Add(cboLoopASRWp6.Name, Sequoia.LP0_WP_SLEW_3_OTP)
        ControlDictionary.Add(cboLoopASRWp7.Name, Sequoia.LP0_WP_SLEW_3_OTP)

        ' The Loop B block mirrors Loop A with LP1-prefixed entries, although the order of
        ' additions differs. Some Loop B controls are text boxes where Loop A uses numeric
        ' up-downs, such as capability, date code and lot code, so the control kind does not
        ' follow from the entry.
        ControlDictionary.Add(picLoopBDataFrameError.Name, Sequoia.LP1_STAT2)
        ControlDictionary.Add(picLoopBParityError.Name, Sequoia.LP1_STAT2)
        ControlDictionary.Add(picLoopBICCMaxError.Name, Sequoia.LP1_STAT1)
        ControlDictionary.Add(picLoopBThermalAlert.Name, Sequoia.LP1_STAT1)
        ControlDictionary.Add(picLoopBVRSettled.Name, Sequoia.LP1_STAT1)
        ControlDictionary.Add(txtLoopBVIDSetting31h.Name, Sequoia.LP1_VID_SETTING)
        ControlDictionary.Add(txtLoopBVIDSetting31hHex.Name, Sequoia.LP1_VID_SETTING)
        ControlDictionary.Add(txtLoopBManualVid.Name, Sequoia.LP1_VID_SETTING_I2C)
        ControlDictionary.Add(txtLoopBManualVidHex.Name, Sequoia.LP1_VID_SETTING_I2C)
        ControlDictionary.Add(txtLoopBSVIDAddress.Name, Sequoia.LP1_XV_SVADDR)
        ControlDictionary.Add(txtLoopBVin.Name, Sequoia.LP1_SV_INP_VOLT)
        ControlDictionary.Add(txtLoopBVinHex.Name, Sequoia.LP1_SV_INP_VOLT)
        ControlDictionary.Add(txtLoopBIin.Name, Sequoia.LP1_SV_INP_CURR)
        ControlDictionary.Add(txtLoopBIinHex.Name, Sequoia.LP1_SV_INP_CURR)
        ControlDictionary.Add(txtLoopBPin.Name, Sequoia.LP1_SV_INP_POWER)
        ControlDictionary.Add(txtLoopBPinHex.Name, Sequoia.LP1_SV_INP_POWER)
        ControlDictionary.Add(txtLoopBVout.Name, Sequoia.LP1_SV_OUTP_VOLT)
        ControlDictionary.Add(txtLoopBVoutHex.Name, Sequoia.LP1_SV_OUTP_VOLT)
        ControlDictionary.Add(txtLoopBIout.Name, Sequoia.LP1_SV_OUTP_CURR)
        ControlDictionary.Add(txtLoopBIoutHex.Name, Sequoia.LP1_SV_OUTP_CURR)
        ControlDictionary.Add(txtLoopBPout.Name, Sequoia.LP1_SV_OUTP_POWER)
        ControlDictionary.Add(txtLoopBPoutHex.Name, Sequoia.LP1_SV_OUTP_POWER)
        ControlDictionary.Add(txtLoopBTemperature.Name, Sequoia.LP1_SV_TEMP)
        ' Here the suffix is spelled HEX, while Loop A uses Hex. Keys are the exact Name strings,
        ' so any lookup that builds a name from a pattern has to use this spelling, unless the
        ' table's comparer ignores case.
        ControlDictionary.Add(txtLoopBTemperatureHEX.Name, Sequoia.LP1_SV_TEMP)
        ControlDictionary.Add(txtLoopBTemperatureZoneHEX.Name, Sequoia.LP1_TEMP_ZONE)
        ControlDictionary.Add(txtLoopBSRSlow.Name, Sequoia.LP1_DVID_SR_SLOW)
        ControlDictionary.Add(txtLoopBEnableToSvidReady.Name, Sequoia.LP1_EN_TO_SVID_RDY_LATENCY)
        ControlDictionary.Add(nudLoopBSRFast.Name, Sequoia.LP1_DVID_SR_FAST)
        ControlDictionary.Add(cboLoopBSRSlow.Name, Sequoia.LP1_SR_SLOW_SEL_OTP)
        ControlDictionary.Add(nudLoopBICCMax.Name, Sequoia.LP1_ICC_MAX)
        ControlDictionary.Add(nudLoopBTempMax.Name, Sequoia.LP1_TMAX)
        ControlDictionary.Add(nudLoopBTolerance.Name, Sequoia.LP1_VR_TOL)
        ControlDictionary.Add(cboLoopBVboot.Name, Sequoia.LP1_VBOOT)
        ControlDictionary.Add(cboLoopBVoutMax.Name, Sequoia.LP1_VOUT_MAX_OTP)
        ControlDictionary.Add(txtLoopBLoadlineSlope.Name, Sequoia.LP1_KAVP)
        ControlDictionary.Add(nudLoopBVoutFullScale.Name, Sequoia.LP1_VOUT_FULLSCALE_L)
        ControlDictionary.Add(chkLoopBDisableFilter.Name, Sequoia.LP1_SV_IOUT_INST_SEL)
        ControlDictionary.Add(cboLoopBVIDTable.Name, Sequoia.LP1_VID_TABLE)
        ' Loop B's product ID box resolves to the same PROD_ID entry as txtLoopAProductID, so both
        ' tabs read one shared entry.
        ControlDictionary.Add(txtLoopBProductID.Name, Sequoia.PROD_ID)
        ControlDictionary.Add(cboLoopBAllCallAddress.Name, Sequoia.LP1_ALLCALL_SEL)
        ControlDictionary.Add(cboLoopBIoutScaling.Name, Sequoia.LP1_ICUR_SCALE)
        ControlDictionary.Add(nudLoopBMaxVidOffset.Name, Sequoia.LP1_VIDOMAX_L)
        ControlDictionary.Add(cboLoopBSetVid0vBehavior.Name, Sequoia.LP1_VID0_DECAY_ONLY_N)
        ControlDictionary.Add(cboLoopBSetVidFastBehavior.Name, Sequoia.LP1_VID_FAST_TO_SLOW)
        ControlDictionary.Add(txtLoopBProductRevision.Name, Sequoia.PROD_REV)
        ControlDictionary.Add(txtLoopBDateCode.Name, Sequoia.PROD_DATE_CODE)
        ControlDictionary.Add(txtLoopBLotCode.Name, Sequoia.LOT_CODE)
        ControlDictionary.Add(cboLoopBProtocolID.Name, Sequoia.LP1_PROT_ID)
        ControlDictionary.Add(txtLoopBCapability.Name, Sequoia.LP1_CAPABILITY)
        ControlDictionary.Add(txtLoopBExtendedCapability.Name, Sequoia.LP1_VIDOMAX_H_CAPA)
        ControlDictionary.Add(txtLoopBHighPwr.Name, Sequoia.LP1_HIGH_PWR)
        ControlDictionary.Add(txtLoopBExpectedPrecision.Name, Sequoia.LP1_EXP_ACCURACY)
        ControlDictionary.Add(txtLoopBSupportedPowerState.Name, Sequoia.LP1_PWRSTATE_SUP)
        ControlDictionary.Add(txtLoopBSupportedPhaseShedding.Name, Sequoia.LP1_PHSHED_SUP)
        ControlDictionary.Add(txtLoopBPhaseSheddingMethod.Name, Sequoia.LP1_PHSHED_ACT_OTP)
        ControlDictionary.Add(txtLoopBVrenNegEdgeBehavior.Name, Sequoia.LP1_NEGVREN_SUP)
        ControlDictionary.Add(txtLoopBVrenNegEdgeResponse.Name, Sequoia.LP1_NEGVREN_ACT_OTP)
        ControlDictionary.Add(cboLoopBVoutSource.Name, Sequoia.LP1_SV_VOUT_SLOW_SEL)
        ControlDictionary.Add(cboLoopBIoutSource.Name, Sequoia.LP1_SV_IOUT_SLOW_SEL)
        ControlDictionary.Add(cboLoopBPoutSource.Name, Sequoia.LP1_SV_POUT_SLOW_SEL)
        ' As in Loop A, the four bit selectors share LP1_MULT_VR_CONF_OTP, and only the control
        ' name says which bit each one handles.
        ControlDictionary.Add(cboLoopBb0.Name, Sequoia.LP1_MULT_VR_CONF_OTP)
        ControlDictionary.Add(cboLoopBb1.Name, Sequoia.LP1_MULT_VR_CONF_OTP)
        ControlDictionary.Add(cboLoopBb2.Name, Sequoia.LP1_MULT_VR_CONF_OTP)
        ControlDictionary.Add(cboLoopBb3.Name, Sequoia.LP1_MULT_VR_CONF_OTP)
        ControlDictionary.Add(nudLoopBIccMaxAdd.Name, Sequoia.LP1_ICC_MAX_ADD)
        ' PIN_MAX_ADD is shared with nudLoopAPinMaxAdd. Loop B has no control of its own for
        ' PIN_MAX or ICC_MAX_ALERT_LATCH_EN.
        ControlDictionary.Add(txtBoxLoopBPinMaxAdd.Name, Sequoia.PIN_MAX_ADD)
        ' txtLoopBI2CVID shares LP1_VID_SETTING with the VIDSetting31h pair, the same pattern as
        ' in Loop A.
        ControlDictionary.Add(txtLoopBI2CVID.Name, Sequoia.LP1_VID_SETTING)
        ControlDictionary.Add(cboLoopBI2CSlewRateSlow.Name, Sequoia.LP1_DVID_SR_SLOW_SEL)
        ControlDictionary.Add(cboLoopBI2CVoutMax.Name, Sequoia.LP1_VOUT_MAX)
        ControlDictionary.Add(cboLoopBI2CPowerState.Name, Sequoia.LP1_PWR_STATE)
        ControlDictionary.Add(nudLoopBI2CVIDOffset.Name, Sequoia.LP1_OFFSET)
        ControlDictionary.Add(cboLoopBAllCallAct.Name, Sequoia.LP1_ALLCALL_ACT)
        ControlDictionary.Add(cboLoopBPhshedAct.Name, Sequoia.LP1_PHSHED_ACT)
        ControlDictionary.Add(cboLoopBNegvrenAct.Name, Sequoia.LP1_NEGVREN_ACT)
        ' The run-time LP1_MULT_VR_CONF group mirrors Loop A's four-combo group.
        ControlDictionary.Add(cboLoopBSetVid0v.Name, Sequoia.LP1_MULT_VR_CONF)
        ControlDictionary.Add(cboLoopBLockVid.Name, Sequoia.LP1_MULT_VR_CONF)
        ControlDictionary.Add(cboLoopBb2FastPsysLoopUses.Name, Sequoia.LP1_MULT_VR_CONF)
        ControlDictionary.Add(cboLoopBb3FastPsysLoopUses.Name, Sequoia.LP1_MULT_VR_CONF)
        ' HcActive and the I2C slow slew-rate combo both resolve to LP1_DVID_SR_SLOW_SEL, so a
        ' lookup from either one returns the same entry.
        ControlDictionary.Add(cboLoopBHcActive.Name, Sequoia.LP1_DVID_SR_SLOW_SEL)

        ' The same pairing rule as Loop A applies here: waypoints 0 and 1 share LP1_WP_SLEW_0, 2
        ' and 3 share LP1_WP_SLEW_1, and so on up to 7, with four controls per entry.
        ControlDictionary.Add(cboLoopBAlertWp0.Name, Sequoia.LP1_WP_SLEW_0)
        ControlDictionary.Add(cboLoopBSlewRateWp0.Name, Sequoia.LP1_WP_SLEW_0)
        ControlDictionary.Add(cboLoopBAlertWp1.Name, Sequoia.LP1_WP_SLEW_0)
        ControlDictionary.Add(cboLoopBSlewRateWp1.Name, Sequoia.LP1_WP_SLEW_0)
        ControlDictionary.Add(cboLoopBAlertWp2.Name, Sequoia.LP1_WP_SLEW_1)
        ControlDictionary.Add(cboLoopBSlewRateWp2.Name, Sequoia.LP1_WP_SLEW_1)
        ControlDictionary.Add(cboLoopBAlertWp3.Name, Sequoia.LP1_WP_SLEW_1)
        ControlDictionary.Add(cboLoopBSlewRateWp3.Name, Sequoia.LP1_WP_SLEW_1)
        ControlDictionary.Add(cboLoopBAlertWp4.Name, Sequoia.LP1_WP_SLEW_2)
        ControlDictionary.Add(cboLoopBSlewRateWp4.Name, Sequoia.LP1_WP_SLEW_2)
        ControlDictionary.Add(cboLoopBAlertWp5.Name, Sequoia.LP1_WP_SLEW_2)
        ControlDictionary.Add(cboLoopBSlewRateWp5.Name, Sequoia.LP1_WP_SLEW_2)
        ControlDictionary.Add(cboLoopBAlertWp6.Name, Sequoia.LP1_WP_SLEW_3)
        ControlDictionary.Add(cboLoopBSlewRateWp6.Name, Sequoia.LP1_WP_SLEW_3)
        ControlDictionary.Add(cboLoopBAlertWp7.Name, Sequoia.LP1_WP_SLEW_3)
        ControlDictionary.Add(cboLoopBSlewRateWp7.Name, Sequoia.LP1_WP_SLEW_3)

        ' The four trip-table selectors share LP1_WP_SLEW_TT. The group after them maps the same
        ' roles to LP1_WP_SLEW_TT_OTP.
        ControlDictionary.Add(cboLoopBWpFast.Name, Sequoia.LP1_WP_SLEW_TT)
        ControlDictionary.Add(cboLoopBWpSlow.Name, Sequoia.LP1_WP_SLEW_TT)
        ControlDictionary.Add(cboLoopBWpDecay.Name, Sequoia.LP1_WP_SLEW_TT)
        ControlDictionary.Add(cboLoopBWpTable.Name, Sequoia.LP1_WP_SLEW_TT)

        ControlDictionary.Add(cboLoopBWpFastOtp.Name, Sequoia.LP1_WP_SLEW_TT_OTP)
        ControlDictionary.Add(cboLoopBWpSlowOtp.Name, Sequoia.LP1_WP_SLEW_TT_OTP)
        ControlDictionary.Add(cboLoopBWpDecayOtp.Name, Sequoia.LP1_WP_SLEW_TT_OTP)
        ControlDictionary.Add(cboLoopBWpTableOtp.Name, Sequoia.LP1_WP_SLEW_TT_OTP)

        ' The OTP alert and SR combos for Loop B again share one entry for every two waypoints.
        ' For example, VRSetAlertWp4, VRSetAlertWp5, SRWp4 and SRWp5 all map to LP1_WP_SLEW_2_OTP.
        ControlDictionary.Add(cboLoopBVRSetAlertWp0.Name, Sequoia.LP1_WP_SLEW_0_OTP)
        ControlDictionary.Add(cboLoopBVRSetAlertWp1.Name, Sequoia.LP1_WP_SLEW_0_OTP)
        ControlDictionary.Add(cboLoopBVRSetAlertWp2.Name, Sequoia.LP1_WP_SLEW_1_OTP)
        ControlDictionary.Add(cboLoopBVRSetAlertWp3.Name, Sequoia.LP1_WP_SLEW_1_OTP)
        ControlDictionary.Add(cboLoopBVRSetAlertWp4.Name, Sequoia.LP1_WP_SLEW_2_OTP)
        ControlDictionary.Add(cboLoopBVRSetAlertWp5.Name, Sequoia.LP1_WP_SLEW_2_OTP)
        ControlDictionary.Add(cboLoopBVRSetAlertWp6.Name, Sequoia.LP1_WP_SLEW_3_OTP)
        ControlDictionary.Add(cboLoopBVRSetAlertWp7.Name, Sequoia.LP1_WP_SLEW_3_OTP)

        ControlDictionary.Add(cboLoopBSRWp0.Name, Sequoia.LP1_WP_SLEW_0_OTP)
        ControlDictionary.Add(cboLoopBSRWp1.Name, Sequoia.LP1_WP_SLEW_0_OTP)
        ControlDictionary.Add(cboLoopBSRWp2.Name, Sequoia.LP1_WP_SLEW_1_OTP)
        ControlDictionary.Add(cboLoopBSRWp3.Name, Sequoia.LP1_WP_SLEW_1_OTP)
        ControlDictionary.Add(cboLoopBSRWp4.Name, Sequoia.LP1_WP_SLEW_2_OTP)
        ControlDictionary.Add(cboLoopBSRWp5.Name, Sequoia.LP1_WP_SLEW_2_OTP)
        ControlDictionary.Add(cboLoopBSRWp6.Name, Sequoia.LP1_WP_SLEW_3_OTP)
        ControlDictionary.Add(cboLoopBSRWp7.Name, Sequoia.LP1_WP_SLEW_3_OTP)

        ' Each loop has its own address-base selector with its own LP0 or LP1 entry, so these two
        ' do not share a value.
        ControlDictionary.Add(cboLoopAAddressBase.Name, Sequoia.LP0_XV_VADDR_BASE)
        ControlDictionary.Add(cboLoopBAddressBase.Name, Sequoia.LP1_XV_VADDR_BASE)
        ' The Psys group starts here. cboPsysResetCondition maps to USE_LP0_VR_EN, an entry named
        ' for Loop 0 rather than LP3, so a lookup from this Psys control yields a Loop A-named
        ' entry.
        ControlDictionary.Add(cboPsysSource.Name, Sequoia.PSYS_2P0_SRC_SEL)
        ControlDictionary.Add(cboPsysResetCondition.Name, Sequoia.USE_LP0_VR_EN)
        ControlDictionary.Add(txtBoxPwrInMaxRes.Name, Sequoia.PIN_MAX_SCALE)
        ControlDictionary.Add(nudPsysIccInMax.Name, Sequoia.ICC_IN_MAX)
        ControlDictionary.Add(txtBoxIccInMaxResolution.Name, Sequoia.ICCIN_MAX_SCALE)
        ' Protocol ID, all-call selection and the capability-related text boxes use LP3-prefixed
        ' entries, parallel to the LP0 and LP1 ones in the loop blocks.
        ControlDictionary.Add(cboPsysProtocolID.Name, Sequoia.LP3_PROT_ID)
        ControlDictionary.Add(cboPsysAllCallSelection.Name, Sequoia.LP3_ALLCALL_SEL)
        ' nudPsysCapacity maps to the unprefixed CAPABILITY entry, unlike the loops, which use
        ' LP0_CAPABILITY and LP1_CAPABILITY.
        ControlDictionary.Add(nudPsysCapacity.Name, Sequoia.CAPABILITY)
        ControlDictionary.Add(txtPsysExtCapacity.Name, Sequoia.LP3_VIDOMAX_H_CAPA)
        ControlDictionary.Add(txtPsysHighPwr.Name, Sequoia.LP3_HIGH_PWR)
        ControlDictionary.Add(txtPsysExpAccuracy.Name, Sequoia.LP3_EXP_ACCURACY)
        ControlDictionary.Add(txtPsysPwrStateSup.Name, Sequoia.LP3_PWRSTATE_SUP)
        ' The critical and two warning thresholds map to _H entries, and the assertion and
        ' deassertion controls map to the SET and CLR debounce entries. Each control here has an
        ' entry of its own.
        ControlDictionary.Add(nudPsysCritical.Name, Sequoia.LP3_PSYS_CR_LVL_H)
        ControlDictionary.Add(nudPsysWarning1.Name, Sequoia.LP3_PSYS_W1_LVL_H)
        ControlDictionary.Add(nudPsysWarning2.Name, Sequoia.LP3_PSYS_W2_LVL_H)
        ControlDictionary.Add(nudPsysAssertion.Name, Sequoia.LP3_PSYSC_DBC_SET)
        ControlDictionary.Add(nudPsysDeassertion.Name, Sequoia.LP3_PSYSC_DBC_CLR)
        ' These three source selectors use unprefixed SV_*_SLOW_SEL entries, while the per-loop
        ' source combos use LP0_SV_* and LP1_SV_* entries.
        ControlDictionary.Add(cboPsysVin.Name, Sequoia.SV_VIN_SLOW_SEL)
        ControlDictionary.Add(cboPsysIin.Name, Sequoia.SV_IIN_SLOW_SEL)
        ControlDictionary.Add(cboPsysPin.Name, Sequoia.SV_PIN_SLOW_SEL)
        ' Each of the three input-power-sensor address options has its own entry, XV_SPS_ADDR1
        ' through XV_SPS_ADDR3.
        ControlDictionary.Add(cboInputPowerSensorSVIDAddressOpt1.Name, Sequoia.XV_SPS_ADDR1)
        ControlDictionary.Add(cboInputPowerSensorSVIDAddressOpt2.Name, Sequoia.XV_SPS_ADDR2)
        ControlDictionary.Add(cboInputPowerSensorSVIDAddressOpt3.Name, Sequoia.XV_SPS_ADDR3)

    End Sub

End Class
