' Maps each configuration control on this form to a SierraB register entry, and reacts to combo
' box changes by flagging empty selections, marking the Write button with "*" for unwritten edits,
' and rescaling numeric fields to the chosen resolution. BuildControlDictionary fills
' ControlDictionary using the control Name as the key, and several controls share one register
' entry. Most handlers do nothing until FormLoaded is set, so values filled in during loading
' raise no errors and set no "*". The resolution handlers rebuild each field from the stored
' register value: they call GetRegisterValue with SelectedGroupIndex and SelectedDeviceIndex and
' multiply the result by a per-resolution step.
Partial Public Class SierraBVR14
    Inherits System.Windows.Forms.Form

#Region "Member Events"

    Private Sub BuildControlDictionary()
        ' Keys are Name strings, not control references, so any lookup elsewhere must use the
        ' exact Name spelling. Many controls map to the same SierraB entry, which means each one
        ' edits part of a single register value rather than a register of its own.
        With ControlDictionary
            'Sierra B
            .Add(chkLoopAEnableVR14.Name, SierraB.LP0_VR14_ENABLE)
            .Add(chkLoopBEnableVR14.Name, SierraB.LP1_VR14_ENABLE)

            'Slew rate tab sub-tab
            .Add(nudLoopASRFast.Name, SierraB.LP0_DVID_SR_FAST)
            ' The slow slew selector here maps to the OTP entry, while the I2C tab's slow slew
            ' combo further down maps to LP0_DVID_SR_SLOW_SEL, so the two combos edit separate
            ' values.
            .Add(cboLoopASRSlow.Name, SierraB.LP0_SR_SLOW_SEL_OTP)

            'Min/Max tab sub-tab
            .Add(nudLoopAIccMax.Name, SierraB.LP0_ICC_MAX)
            ' The resolution combo and nudLoopAIccMax are tied together:
            ' cboLoopAIccMaxResolution_SelectedIndexChanged rescales the numeric field whenever
            ' the resolution changes.
            .Add(cboLoopAIccMaxResolution.Name, SierraB.LP0_ICC_MAX_SCALE)
            .Add(nudLoopATempMax.Name, SierraB.LP0_TMAX)
            .Add(nudLoopATolerance.Name, SierraB.LP0_VR_TOL)
            .Add(cboLoopAVboot.Name, SierraB.LP0_VBOOT)

            ' Voltage/Current Scaling
            .Add(cboLoopAVoutMax.Name, SierraB.LP0_VOUT_MAX_OTP)
            .Add(txtLoopALoadlineSlope.Name, SierraB.LP0_KAVP)
            .Add(nudLoopAVoutFullScale.Name, SierraB.LP0_VOUT_FULLSCALE_L)
            .Add(cboLoopAPoutResolution.Name, SierraB.LP0_POUT_SCALE)
            .Add(cboLoopAVIDTable.Name, SierraB.LP0_VID_TABLE)
            .Add(cboLoopAAllCallSelection.Name, SierraB.LP0_ALLCALL_SEL)
            .Add(cboLoopAIoutScaling.Name, SierraB.LP0_ICUR_SCALE)
            .Add(nudLoopAMaxVidOffset.Name, SierraB.LP0_VIDOMAX_L)
            .Add(cboLoopASetVid0vBehavior.Name, SierraB.LP0_VID0_DECAY_ONLY_N)
            .Add(cboLoopASetVidFastBehavior.Name, SierraB.LP0_VID_FAST_TO_SLOW)
            .Add(cboLoopAVidSettingBehavior.Name, SierraB.LP0_VID_SETTING_PLUS_OFFSET)


            ' Misc tab sub-tab
            .Add(cboLoopAProtocolID.Name, SierraB.LP0_PROT_ID)

            'Qualification Tab
            .Add(txtLoopACapacity.Name, SierraB.LP0_CAPABILITY)
            ' This text box is keyed to LP0_VIDOMAX_H_CAPA, while nudLoopAMaxVidOffset above uses
            ' LP0_VIDOMAX_L, so the two fields touch different entries.
            .Add(txtLoopAExtendedCapacity.Name, SierraB.LP0_VIDOMAX_H_CAPA)
            .Add(txtLoopAHighPwr.Name, SierraB.LP0_HIGH_PWR)
            .Add(txtLoopAExpAccuracy.Name, SierraB.LP0_EXP_ACCURACY)
            .Add(txtLoopAPwrStateSup.Name, SierraB.LP0_PWRSTATE_SUP)
            .Add(txtLoopAPhshedSup.Name, SierraB.LP0_PHSHED_SUP)
            ' The qualification text boxes use the _OTP entries for PHSHED_ACT and NEGVREN_ACT,
            ' while the dialog combos below use the plain LP0_PHSHED_ACT and LP0_NEGVREN_ACT
            ' entries.
            .Add(txtLoopAPhshedAct.Name, SierraB.LP0_PHSHED_ACT_OTP)
            .Add(txtLoopANegVrenSup.Name, SierraB.LP0_NEGVREN_SUP)
            .Add(txtLoopANegVrenAct.Name, SierraB.LP0_NEGVREN_ACT_OTP)

            'Telemetry tab sub-tab
            .Add(cboLoopAVoutSource.Name, SierraB.LP0_SV_VOUT_SLOW_SEL)
            .Add(cboLoopAIoutSource.Name, SierraB.LP0_SV_IOUT_SLOW_SEL)
            .Add(cboLoopAPoutSource.Name, SierraB.LP0_SV_POUT_SLOW_SEL)

            'I2C tab sub-tab
            .Add(cboLoopADefaultSetVid0v.Name, SierraB.LP0_MULT_VR_CONF_OTP)
            .Add(cboLoopADefaultLockVid.Name, SierraB.LP0_MULT_VR_CONF_OTP)
            .Add(chkLoopAEnableVidReject.Name, SierraB.LP0_VID_VMAX_REJECT_EN)
            .Add(txtLoopAI2cVid.Name, SierraB.LP0_VID_SETTING)

            ' I2C-tab controls map to the plain entries (LP0_VOUT_MAX, LP0_DVID_SR_SLOW_SEL),
            ' separate from the _OTP entries used by the scaling and slew tabs.
            .Add(cboLoopAI2CSlewRateSlow.Name, SierraB.LP0_DVID_SR_SLOW_SEL)
            .Add(cboLoopAI2CVoutMax.Name, SierraB.LP0_VOUT_MAX)
            .Add(cboLoopAI2CPowerState.Name, SierraB.LP0_PWR_STATE)
            .Add(nudLoopAI2CVidOffset.Name, SierraB.LP0_OFFSET)

            'dialog
            .Add(cboLoopAAllCallAct.Name, SierraB.LP0_ALLCALL_ACT)
            .Add(cboLoopAPhshedAct.Name, SierraB.LP0_PHSHED_ACT)
            .Add(cboLoopANegvrenAct.Name, SierraB.LP0_NEGVREN_ACT)

            'bottom tab
            .Add(cboLoopASetVid0v.Name, SierraB.LP0_MULT_VR_CONF)
            .Add(cboLoopALockVid.Name, SierraB.LP0_MULT_VR_CONF)

            'WP Tab
            .Add(txtLoopAWp0.Name, SierraB.LP0_WP0)
            .Add(cboLoopAAlertWp0.Name, SierraB.LP0_WP_SLEW_0)
            .Add(cboLoopASlewRateWp0.Name, SierraB.LP0_WP_SLEW_0)
            .Add(txtLoopAWp1.Name, SierraB.LP0_WP1)
            .Add(cboLoopAAlertWp1.Name, SierraB.LP0_WP_SLEW_0)
            .Add(cboLoopASlewRateWp1.Name, SierraB.LP0_WP_SLEW_0)
            .Add(txtLoopAWp2.Name, SierraB.LP0_WP2)
            .Add(cboLoopAAlertWp2.Name, SierraB.LP0_WP_SLEW_1)
            .Add(cboLoopASlewRateWp2.Name, SierraB.LP0_WP_SLEW_1)
            .Add(txtLoopAWp3.Name, SierraB.LP0_WP3)
            .Add(cboLoopAAlertWp3.Name, SierraB.LP0_WP_SLEW_1)
            .Add(cboLoopASlewRateWp3.Name, SierraB.LP0_WP_SLEW_1)
            .Add(txtLoopAWp4.Name, SierraB.LP0_WP4)
            .Add(cboLoopAAlertWp4.Name, SierraB.LP0_WP_SLEW_2)
            .Add(cboLoopASlewRateWp4.Name, SierraB.LP0_WP_SLEW_2)
            .Add(txtLoopAWp5.Name, SierraB.LP0_WP5)
            .Add(cboLoopAAlertWp5.Name, SierraB.LP0_WP_SLEW_2)
            .Add(cboLoopASlewRateWp5.Name, SierraB.LP0_WP_SLEW_2)
            .Add(txtLoopAWp6.Name, SierraB.LP0_WP6)
            .Add(cboLoopAAlertWp6.Name, SierraB.LP0_WP_SLEW_3)
            .Add(cboLoopASlewRateWp6.Name, SierraB.LP0_WP_SLEW_3)
            .Add(txtLoopAWp7.Name, SierraB.LP0_WP7)
            .Add(cboLoopAAlertWp7.Name, SierraB.LP0_WP_SLEW_3)
            .Add(cboLoopASlewRateWp7.Name, SierraB.LP0_WP_SLEW_3)
            ' The fast, slow, decay and table combos all share LP0_WP_SLEW_TT.
            .Add(cboLoopAWpFast.Name, SierraB.LP0_WP_SLEW_TT)
            .Add(cboLoopAWpSlow.Name, SierraB.LP0_WP_SLEW_TT)
            .Add(cboLoopAWpDecay.Name, SierraB.LP0_WP_SLEW_TT)
            .Add(cboLoopAWpTable.Name, SierraB.LP0_WP_SLEW_TT)

            '###---'    '###---'
            'LOOP B'    'LOOP B'
            '###---'    '###---'

            'Slew Rate tab sub-tab
            .Add(nudLoopBSRFast.Name, SierraB.LP1_DVID_SR_FAST)
            .Add(cboLoopBSRSlow.Name, SierraB.LP1_SR_SLOW_SEL_OTP)

            'Min/Max tab sub-tab
            .Add(nudLoopBICCMax.Name, SierraB.LP1_ICC_MAX)
            .Add(cboLoopBIccMaxResolution.Name, SierraB.LP1_ICC_MAX_SCALE)
            .Add(nudLoopBTempMax.Name, SierraB.LP1_TMAX)
            .Add(nudLoopBTolerance.Name, SierraB.LP1_VR_TOL)
            .Add(cboLoopBVboot.Name, SierraB.LP1_VBOOT)

            ' Voltage/Current Scaling
            .Add(cboLoopBVoutMax.Name, SierraB.LP1_VOUT_MAX_OTP)
            .Add(txtLoopBLoadlineSlope.Name, SierraB.LP1_KAVP)
            .Add(nudLoopBVoutFullScale.Name, SierraB.LP1_VOUT_FULLSCALE_L)
            .Add(cboLoopBPoutResolution.Name, SierraB.LP1_POUT_SCALE)
            .Add(cboLoopBVIDTable.Name, SierraB.LP1_VID_TABLE)
            .Add(cboLoopBAllCallSelection.Name, SierraB.LP1_ALLCALL_SEL)
            .Add(cboLoopBIoutScaling.Name, SierraB.LP1_ICUR_SCALE)
            .Add(nudLoopBMaxVidOffset.Name, SierraB.LP1_VIDOMAX_L)
            .Add(cboLoopBSetVid0vBehavior.Name, SierraB.LP1_VID0_DECAY_ONLY_N)
            .Add(cboLoopBSetVidFastBehavior.Name, SierraB.LP1_VID_FAST_TO_SLOW)
            .Add(cboLoopBVidSettingBehavior.Name, SierraB.LP1_VID_SETTING_PLUS_OFFSET)

            'Misc tab sub-tab
            .Add(cboLoopBProtocolID.Name, SierraB.LP1_PROT_ID)

            'Qualification tab sub-tab
            .Add(txtLoopBCapacity.Name, SierraB.LP1_CAPABILITY)
            .Add(txtLoopBExtendedCapacity.Name, SierraB.LP1_VIDOMAX_H_CAPA)
            .Add(txtLoopBHighPwr.Name, SierraB.LP1_HIGH_PWR)
            .Add(txtLoopBExpAccuracy.Name, SierraB.LP1_EXP_ACCURACY)
            .Add(txtLoopBPwrStateSup.Name, SierraB.LP1_PWRSTATE_SUP)
            .Add(txtLoopBPhshedSup.Name, SierraB.LP1_PHSHED_SUP)
            .Add(txtLoopBPhshedAct.Name, SierraB.LP1_PHSHED_ACT_OTP)
            .Add(txtLoopBNegVrenSup.Name, SierraB.LP1_NEGVREN_SUP)
            .Add(txtLoopBNegVrenAct.Name, SierraB.LP1_NEGVREN_ACT_OTP)

            'Telemetry tab sub-tab
            .Add(cboLoopBVoutSource.Name, SierraB.LP1_SV_VOUT_SLOW_SEL)
            .Add(cboLoopBIoutSource.Name, SierraB.LP1_SV_IOUT_SLOW_SEL)
            .Add(cboLoopBPoutSource.Name, SierraB.LP1_SV_POUT_SLOW_SEL)

            'I2C tab sub-tab
            .Add(cboLoopBDefaultSetVid0v.Name, SierraB.LP1_MULT_VR_CONF_OTP)
            .Add(cboLoopBDefaultLockVid.Name, SierraB.LP1_MULT_VR_CONF_OTP)
            .Add(chkLoopBEnableVidReject.Name, SierraB.LP1_VID_VMAX_REJECT_EN)
            .Add(txtLoopBI2CVID.Name, SierraB.LP1_VID_SETTING)

            .Add(cboLoopBI2CSlewRateSlow.Name, SierraB.LP1_DVID_SR_SLOW_SEL)
            .Add(cboLoopBI2CVoutMax.Name, SierraB.LP1_VOUT_MAX)
            .Add(cboLoopBI2CPowerState.Name, SierraB.LP1_PWR_STATE)
            .Add(nudLoopBI2CVIDOffset.Name, SierraB.LP1_OFFSET)

            'dialog
            .Add(cboLoopBAllCallAct.Name, SierraB.LP1_ALLCALL_ACT)
            .Add(cboLoopBPhshedAct.Name, SierraB.LP1_PHSHED_ACT)
            .Add(cboLoopBNegvrenAct.Name, SierraB.LP1_NEGVREN_ACT)

            'bottom tab
            .Add(cboLoopBSetVid0v.Name, SierraB.LP1_MULT_VR_CONF)
            .Add(cboLoopBLockVid.Name, SierraB.LP1_MULT_VR_CONF)

            'WP tab
            .Add(txtLoopBWp0.Name, SierraB.LP1_WP0)
            .Add(cboLoopBAlertWp0.Name, SierraB.LP1_WP_SLEW_0)
            .Add(cboLoopBSlewRateWp0.Name, SierraB.LP1_WP_SLEW_0)
            .Add(txtLoopBWp1.Name, SierraB.LP1_WP1)
            .Add(cboLoopBAlertWp1.Name, SierraB.LP1_WP_SLEW_0)
            .Add(cboLoopBSlewRateWp1.Name, SierraB.LP1_WP_SLEW_0)
            .Add(txtLoopBWp2.Name, SierraB.LP1_WP2)
            .Add(cboLoopBAlertWp2.Name, SierraB.LP1_WP_SLEW_1)
            .Add(cboLoopBSlewRateWp2.Name, SierraB.LP1_WP_SLEW_1)
            .Add(txtLoopBWp3.Name, SierraB.LP1_WP3)
            .Add(cboLoopBAlertWp3.Name, SierraB.LP1_WP_SLEW_1)
            .Add(cboLoopBSlewRateWp3.Name, SierraB.LP1_WP_SLEW_1)
            .Add(txtLoopBWp4.Name, SierraB.LP1_WP4)
            .Add(cboLoopBAlertWp4.Name, SierraB.LP1_WP_SLEW_2)
            .Add(cboLoopBSlewRateWp4.Name, SierraB.LP1_WP_SLEW_2)
            .Add(txtLoopBWp5.Name, SierraB.LP1_WP5)
            .Add(cboLoopBAlertWp5.Name, SierraB.LP1_WP_SLEW_2)
            .Add(cboLoopBSlewRateWp5.Name, SierraB.LP1_WP_SLEW_2)
            .Add(txtLoopBWp6.Name, SierraB.LP1_WP6)
            .Add(cboLoopBAlertWp6.Name, SierraB.LP1_WP_SLEW_3)
            .Add(cboLoopBSlewRateWp6.Name, SierraB.LP1_WP_SLEW_3)
            .Add(txtLoopBWp7.Name, SierraB.LP1_WP7)
            .Add(cboLoopBAlertWp7.Name, SierraB.LP1_WP_SLEW_3)
            .Add(cboLoopBSlewRateWp7.Name, SierraB.LP1_WP_SLEW_3)
            .Add(cboLoopBWpFast.Name, SierraB.LP1_WP_SLEW_TT)
            .Add(cboLoopBWpSlow.Name, SierraB.LP1_WP_SLEW_TT)
            .Add(cboLoopBWpDecay.Name, SierraB.LP1_WP_SLEW_TT)
            .Add(cboLoopBWpTable.Name, SierraB.LP1_WP_SLEW_TT)

            ' Miscellaneous IDs
            .Add(cboAlertOnVboot.Name, SierraB.MASK_VBOOT_ALERT_EN)
            .Add(cboVRReadyInPS4.Name, SierraB.PS4_RDY_MODE_SEL)
            .Add(chkVbootWhenVADDRGND.Name, SierraB.ALT_VBOOT_EN)

            .Add(txtMiscProductID.Name, SierraB.PROD_ID)
            .Add(txtMiscProductRevision.Name, SierraB.PROD_REV)
            .Add(nudMiscDateCode.Name, SierraB.PROD_DATE_CODE)
            .Add(nudMiscLotCode.Name, SierraB.LOT_CODE)
            .Add(nudMiscConfigID.Name, SierraB.CFG_FILE_ID)

            ' Dialogs
            .Add(cboLoopAAddressBase.Name, SierraB.LP0_XV_VADDR_BASE)
            .Add(cboLoopBAddressBase.Name, SierraB.LP1_XV_VADDR_BASE)

            ' Platform Power
            .Add(cboPsysSource.Name, SierraB.PSYS_2P0_SRC_SEL)
            .Add(cboPsysResetCondition.Name, SierraB.USE_LP0_VR_EN)
            .Add(nudPsysMaxPin.Name, SierraB.PIN_MAX)
            .Add(cboPsysPinMaxResolution.Name, SierraB.PIN_MAX_SCALE)
            .Add(nudPsysIccInMax.Name, SierraB.ICC_IN_MAX)
            .Add(cboPsysIccInResolution.Name, SierraB.ICCIN_MAX_SCALE)

            ' Platform Power Misc
            .Add(cboPsysProtocolID.Name, SierraB.LP3_PROT_ID)
            .Add(cboPsysAllCallSelection.Name, SierraB.LP3_ALLCALL_SEL)

            ' Platform Power Qualification
            .Add(nudPsysCapacity.Name, SierraB.CAPABILITY)
            .Add(txtPsysExtCapacity.Name, SierraB.LP3_VIDOMAX_H_CAPA)
            .Add(txtPsysHighPwr.Name, SierraB.LP3_HIGH_PWR)
            .Add(txtPsysExpAccuracy.Name, SierraB.LP3_EXP_ACCURACY)
            .Add(txtPsysPwrStateSup.Name, SierraB.LP3_PWRSTATE_SUP)

            ' Critical and warning levels map to the _H entries, and assertion and de-assertion
            ' map to the debounce set and clear entries.
            .Add(nudPsysCritical.Name, SierraB.LP3_PSYS_CR_LVL_H)
            .Add(nudPsysWarning1.Name, SierraB.LP3_PSYS_W1_LVL_H)
            .Add(nudPsysWarning2.Name, SierraB.LP3_PSYS_W2_LVL_H)
            .Add(nudPsysAssertion.Name, SierraB.LP3_PSYSC_DBC_SET)
            .Add(nudPsysDeassertion.Name, SierraB.LP3_PSYSC_DBC_CLR)

            ' Platform Power Telemetry
            .Add(cboPsysVin.Name, SierraB.SV_VIN_SLOW_SEL)
            .Add(cboPsysIin.Name, SierraB.SV_IIN_SLOW_SEL)
            .Add(cboPsysPin.Name, SierraB.SV_PIN_SLOW_SEL)

        End With

    End Sub

    ''' <summary>
    ''' One handler serves most combo boxes. The resolution combos and the SVID address setting
    ''' combo have dedicated handlers, so they are not listed here.
    ''' </summary>
    Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAIoutScaling.SelectedIndexChanged, cboLoopAAllCallSelection.SelectedIndexChanged, cboLoopADefaultLockVid.SelectedIndexChanged, cboLoopADefaultSetVid0v.SelectedIndexChanged, cboLoopAProtocolID.SelectedIndexChanged, cboLoopAVoutMax.SelectedIndexChanged, cboLoopAVboot.SelectedIndexChanged, cboLoopASRSlow.SelectedIndexChanged, cboLoopAI2CPowerState.SelectedIndexChanged, cboLoopAI2CSlewRateSlow.SelectedIndexChanged, cboLoopAI2CVoutMax.SelectedIndexChanged, cboLoopANegvrenAct.SelectedIndexChanged, cboLoopALockVid.SelectedIndexChanged, cboLoopASetVid0v.SelectedIndexChanged, cboLoopAAlertWp0.SelectedIndexChanged, cboLoopASlewRateWp0.SelectedIndexChanged, cboLoopBIoutScaling.SelectedIndexChanged, cboLoopBAllCallSelection.SelectedIndexChanged, cboLoopBDefaultLockVid.SelectedIndexChanged, cboLoopBDefaultSetVid0v.SelectedIndexChanged, cboLoopBProtocolID.SelectedIndexChanged, cboLoopBVoutMax.SelectedIndexChanged, cboLoopBVboot.SelectedIndexChanged, cboLoopBSRSlow.SelectedIndexChanged, cboLoopBI2CSlewRateSlow.SelectedIndexChanged, cboLoopBI2CVoutMax.SelectedIndexChanged, cboLoopBI2CPowerState.SelectedIndexChanged, cboLoopBLockVid.SelectedIndexChanged, cboLoopBSetVid0v.SelectedIndexChanged, cboVRReadyInPS4.SelectedIndexChanged, cboAlertOnVboot.SelectedIndexChanged, cboLoopAAlertWp7.SelectedIndexChanged, cboLoopASlewRateWp7.SelectedIndexChanged, cboLoopAAlertWp6.SelectedIndexChanged, cboLoopASlewRateWp6.SelectedIndexChanged, cboLoopAAlertWp5.SelectedIndexChanged, cboLoopASlewRateWp5.SelectedIndexChanged, cboLoopAAlertWp4.SelectedIndexChanged, cboLoopASlewRateWp4.SelectedIndexChanged, cboLoopAAlertWp3.SelectedIndexChanged, cboLoopASlewRateWp3.SelectedIndexChanged, cboLoopAAlertWp2.SelectedIndexChanged, cboLoopASlewRateWp2.SelectedIndexChanged, cboLoopAAlertWp1.SelectedIndexChanged, cboLoopASlewRateWp1.SelectedIndexChanged, cboLoopBAlertWp7.SelectedIndexChanged, cboLoopBSlewRateWp7.SelectedIndexChanged, cboLoopBAlertWp6.SelectedIndexChanged, cboLoopBSlewRateWp6.SelectedIndexChanged, cboLoopBAlertWp5.SelectedIndexChanged, cboLoopBSlewRateWp5.SelectedIndexChanged, cboLoopBAlertWp4.SelectedIndexChanged, cboLoopBSlewRateWp4.SelectedIndexChanged, cboLoopBAlertWp3.SelectedIndexChanged, cboLoopBSlewRateWp3.SelectedIndexChanged, cboLoopBAlertWp2.SelectedIndexChanged, cboLoopBSlewRateWp2.SelectedIndexChanged, cboLoopBAlertWp1.SelectedIndexChanged, cboLoopBSlewRateWp1.SelectedIndexChanged, cboLoopBAlertWp0.SelectedIndexChanged, cboLoopBSlewRateWp0.SelectedIndexChanged, cboLoopAPoutResolution.SelectedIndexChanged, cboLoopAPoutSource.SelectedIndexChanged, cboLoopAIoutSource.SelectedIndexChanged, cboLoopAVoutSource.SelectedIndexChanged, cboLoopBPoutSource.SelectedIndexChanged, cboLoopBIoutSource.SelectedIndexChanged, cboLoopBVoutSource.SelectedIndexChanged, cboLoopBVidSettingBehavior.SelectedIndexChanged, cboLoopBSetVidFastBehavior.SelectedIndexChanged, cboLoopBSetVid0vBehavior.SelectedIndexChanged, cboLoopBPoutResolution.SelectedIndexChanged, cboLoopAPhshedAct.SelectedIndexChanged, cboLoopBPhshedAct.SelectedIndexChanged, cboLoopBNegvrenAct.SelectedIndexChanged, cboPsysResetCondition.SelectedIndexChanged, cboPsysAllCallSelection.SelectedIndexChanged, cboPsysProtocolID.SelectedIndexChanged, cboLoopAVidSettingBehavior.SelectedIndexChanged, cboLoopASetVidFastBehavior.SelectedIndexChanged, cboLoopASetVid0vBehavior.SelectedIndexChanged, cboInputPowerSensorSVIDAddress.SelectedIndexChanged
        Dim c As ComboBox
        Dim msg As String = ""

        ' Before FormLoaded is set, programmatic selections while the form fills raise these
        ' events, and they are ignored here.
        If FormLoaded Then

            ' DirectCast throws if sender is not a ComboBox, and every event in the Handles list
            ' comes from a combo box.
            c = DirectCast(sender, ComboBox)
            ' Only enabled combos with no selection are flagged, so a disabled, empty combo has
            ' its message cleared rather than set. VB's And evaluates both operands, and both are
            ' plain property reads.
            If c.SelectedIndex = -1 And c.Enabled Then
                msg = "Select a valid item"
            Else
                msg = ""
            End If

            ' SetError runs on both paths, with an empty message when the selection is valid or
            ' the combo is disabled.
            SetError(c, msg)
            btnWrite.Text = "Write to device*"
            ' The VID table check runs again after every combo change, because the values listed
            ' here can affect it.
            CheckVIDTableErrors()
        End If

    End Sub

    ''' <summary>
    ''' The Loop A resolution drives both loops: it copies its index to Loop B and rescales the Loop
    ''' A ICC max field.
    ''' </summary>
    Private Sub cboLoopAIccMaxResolution_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLoopAIccMaxResolution.SelectedIndexChanged
        If FormLoaded Then
            ' Setting Loop B's index raises Loop B's handler when the index actually changes, so
            ' Loop B rescales from its own register as well.
            cboLoopBIccMaxResolution.SelectedIndex = cboLoopAIccMaxResolution.SelectedIndex

            Dim multiplier As Integer
            ' The step doubles with each index: 0 gives 1, 1 gives 2, 2 gives 4. With index 2 and
            ' a stored value of 50, the field shows 200 and its maximum is 1020. With no selection
            ' (-1), 2 ^ -1 is 0.5, and CInt rounds it to 0 under banker's rounding.
            multiplier = CInt(2 ^ cboLoopAIccMaxResolution.SelectedIndex)
            ' Increment and Maximum are set before Value because NumericUpDown throws when Value
            ' is set outside Minimum to Maximum. The new maximum must already cover the scaled
            ' value.
            nudLoopAIccMax.Increment = multiplier
            nudLoopAIccMax.Maximum = 255 * multiplier
            ' The value is rebuilt from the stored register in raw steps of 0 to 255, not from the
            ' field's current contents, so an unwritten edit in this field is replaced.
            nudLoopAIccMax.Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP0_ICC_MAX) * multiplier

            SetError(cboLoopAIccMaxResolution, "")
            btnWrite.Text = "Write to device*"

        End If
    End Sub

    ''' <summary>
    ''' Loop B's handler does not copy its index back to Loop A, so the mirroring from Loop A cannot
    ''' bounce back and forth.
    ''' </summary>
    Private Sub cboLoopBIccMaxResolution_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLoopBIccMaxResolution.SelectedIndexChanged
        If FormLoaded Then
            Dim multiplier As Integer
            multiplier = CInt(2 ^ cboLoopBIccMaxResolution.SelectedIndex)
            nudLoopBICCMax.Increment = multiplier
            nudLoopBICCMax.Maximum = 255 * multiplier
            ' Like Loop A, it reads the stored LP1_ICC_MAX raw value and multiplies it by 2 ^
            ' index after raising the maximum.
            nudLoopBICCMax.Value = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.LP1_ICC_MAX) * multiplier

            SetError(cboLoopBIccMaxResolution, "")
            btnWrite.Text = "Write to device*"

        End If
    End Sub

    ''' <summary>
    ''' The SVID address setting controls whether the address grid is shown, and it runs Action_6_4
    ''' whenever something is selected.
    ''' </summary>
    Private Sub cboSVIDAddressSetting_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSVIDAddressSetting.SelectedIndexChanged
        Dim c As ComboBox
        Dim msg As String = ""

        If FormLoaded Then

            c = DirectCast(sender, ComboBox)
            If c.SelectedIndex = -1 Then
                msg = "Select a valid item"
            Else
                ' Action_6_4 runs before the message is cleared, and only when an item is
                ' selected.
                Action_6_4()
                msg = ""
            End If

            ' Only index 0 hides the grid. Any other index, including -1 with no selection, shows
            ' it.
            If c.SelectedIndex = 0 Then
                dgvSvidAddress.Visible = False
            Else
                dgvSvidAddress.Visible = True
            End If
            SetError(c, msg)
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' This handler also rescales while the form is loading, but sets the "*" only once FormLoaded
    ''' is set.
    ''' </summary>
    Private Sub cboPsysIccInResolution_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPsysIccInResolution.SelectedIndexChanged
        ' Rescaling runs even before FormLoaded, so the field is in the right units as soon as the
        ' form shows it.
        Dim deviceValue As Integer
        Dim modValue As Integer
        deviceValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.ICC_IN_MAX)
        modValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.ICCIN_MAX_SCALE)
        ' Index 0 and index 3 both use a step of 1; indexes 1 and 2 use steps of 2 and 4. With
        ' index 2 and a stored value of 100, the field shows 400 out of 1020. An index outside 0
        ' to 3 matches no case and leaves the field as it is.
        Select Case cboPsysIccInResolution.SelectedIndex
            Case 0
                ' In each case the maximum is set before Value, so the scaled value always fits
                ' the new range.
                nudPsysIccInMax.Increment = 1
                nudPsysIccInMax.Maximum = 255
                nudPsysIccInMax.Value = deviceValue
            Case 1
                nudPsysIccInMax.Increment = 2
                nudPsysIccInMax.Maximum = 510
                nudPsysIccInMax.Value = deviceValue * 2
            Case 2
                nudPsysIccInMax.Increment = 4
                nudPsysIccInMax.Maximum = 1020
                nudPsysIccInMax.Value = deviceValue * 4
            Case 3
                nudPsysIccInMax.Increment = 1
                nudPsysIccInMax.Maximum = 255
                nudPsysIccInMax.Value = deviceValue
        End Select
        ' The "*" is kept for edits made after loading, so filling the form does not show
        ' unwritten changes.
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

    ''' <summary>
    ''' This handler also rescales during loading, but sets the "*" only once FormLoaded is set.
    ''' </summary>
    Private Sub cboPsysPinMaxResolution_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPsysPinMaxResolution.SelectedIndexChanged
        Dim deviceValue As Integer
        Dim modValue As Integer
        deviceValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_MAX)
        modValue = GetRegisterValue(SelectedGroupIndex, SelectedDeviceIndex, SierraB.PIN_MAX_SCALE)
        ' The input power steps start one doubling higher than ICC in: index 0 gives 2, index 1
        ' gives 4, and indexes 2 and 3 give 8. With index 1 and a stored value of 60, the field
        ' shows 240 out of 1020.
        Select Case cboPsysPinMaxResolution.SelectedIndex
            Case 0
                nudPsysMaxPin.Increment = 2
                nudPsysMaxPin.Maximum = 510
                nudPsysMaxPin.Value = deviceValue * 2
            Case 1
                nudPsysMaxPin.Increment = 4
                nudPsysMaxPin.Maximum = 1020
                nudPsysMaxPin.Value = deviceValue * 4
            Case 2, 3
                nudPsysMaxPin.Increment = 8
                nudPsysMaxPin.Maximum = 2040
                nudPsysMaxPin.Value = deviceValue * 8
        End Select
        ' As with the ICC in handler, the field rescales during loading, but the pending-write
        ' marker is set only after FormLoaded.
        If FormLoaded Then
            btnWrite.Text = "Write to device*"
        End If
    End Sub

#End Region

End Class
