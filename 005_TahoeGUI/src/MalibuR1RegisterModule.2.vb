Partial Module MalibuR1RegisterModule
    Partial Public Class MalibuR1Register
        ''' <summary>
        ''' Each Start/End pair bounds one slice of the register map. As Integer fields they read 0
        ''' until assigned, so an unset pair looks like a range at address 0 rather than no range.
        ''' The register fields below are Nothing until assigned, and so are isOTP and
        ''' dictPMBusOTPRegisters, since none of them is created with New here.
        ''' </summary>
        Public ComCnfgStart As Integer
        Public ComCnfgEnd As Integer
        Public ComTrimStart As Integer
        Public ComTrimEnd As Integer
        Public ComUserStart As Integer
        Public ComUserEnd As Integer
        Public ComROStart As Integer
        Public ComROEnd As Integer
        Public ComRWStart As Integer
        Public ComRWEnd As Integer
        ''' <summary>
        ''' The ComUserRO pair is declared apart from both the ComUser and the ComRO pairs, so a
        ''' range check has to name which of the three pairs it means.
        ''' </summary>
        Public ComUserROStart As Integer
        Public ComUserROEnd As Integer
        'Addr = 00h
        Public CNFG_FIRST_USER_IMAGE As MalibuModule.MalibuRegisterClass
        'Addr = 01h
        Public CNFG_NUM_USER_CONFIGS As MalibuModule.MalibuRegisterClass
        'Addr = 02h
        Public CNFG_GPR_0 As MalibuModule.MalibuRegisterClass
        'Addr = 03h
        Public PACKAGE_CONFIG As MalibuModule.MalibuRegisterClass
        ' SVID 11
        'Addr = 11h
        Public BG_CC_X2_TRIM As MalibuModule.MalibuRegisterClass
        ' SVID 12
        Public BG_CHOP_EN As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' BG_CHOP_EN and the four fields down to BG_CC_EN have no address comment of their own and
        ''' fall under the SVID 12 marker. A field for another address needs its own marker above
        ''' it, or it will read as part of SVID 12.
        ''' </summary>
        Public BG_NOTCH_EN As MalibuModule.MalibuRegisterClass
        Public BG_AMP2_CHOP_EN As MalibuModule.MalibuRegisterClass
        Public BG_AMP2_NOTCH_EN As MalibuModule.MalibuRegisterClass
        Public BG_CC_EN As MalibuModule.MalibuRegisterClass
        ' SVID 13
        Public BANDGAP_TRIM As MalibuModule.MalibuRegisterClass
        ' SVID 14
        Public BG_BUFF_TRIM As MalibuModule.MalibuRegisterClass
        ' SVID 15
        Public BG_CC_TRIM As MalibuModule.MalibuRegisterClass
        ' SVID 16
        Public CSA_INP_GAIN_TRIM As MalibuModule.MalibuRegisterClass
        ' SVID 17
        Public CSA_INP_OFFSET_TRIM As MalibuModule.MalibuRegisterClass
        ' SVID 18
        Public CSA_ZCD_TRIM As MalibuModule.MalibuRegisterClass
        ' SVID 19
        Public CSA_SLOPE_CORR As MalibuModule.MalibuRegisterClass
        ' SVID 1A
        Public CSA_GAIN_ADJUST As MalibuModule.MalibuRegisterClass
        ' SVID 1B
        Public CSA_TRIM_IOUTFLT As MalibuModule.MalibuRegisterClass
        ' SVID 1C
        Public CSA_TRIM_TIMING As MalibuModule.MalibuRegisterClass
        ' SVID 1D
        Public DTC_HL_SEL As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' DTC_LH_SEL shares the SVID 1D marker with DTC_HL_SEL. They are two register objects at
        ''' one address.
        ''' </summary>
        Public DTC_LH_SEL As MalibuModule.MalibuRegisterClass
        ' SVID 1E
        Public COT_EN_CHOP_AMP As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' COT_EN_CHOP_AMP through COT_VID_VOS share the SVID 1E marker, which puts five fields at
        ''' one address.
        ''' </summary>
        Public COT_EN_CHOP_MIR As MalibuModule.MalibuRegisterClass
        Public COT_FLOOR_PARK_TRIM As MalibuModule.MalibuRegisterClass
        Public COT_OFFS_CORR_EN As MalibuModule.MalibuRegisterClass
        Public COT_VID_VOS As MalibuModule.MalibuRegisterClass
        ' SVID 1F
        Public COT_TON_TRIM As MalibuModule.MalibuRegisterClass
        ' SVID 20
        Public OCP_TMP_COMP As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' IBIAS_EXT_TRIM and D2A_IIN_OFFSET sit under SVID 20 with OCP_TMP_COMP. The SVID 21
        ''' marker that follows starts the next address.
        ''' </summary>
        Public IBIAS_EXT_TRIM As MalibuModule.MalibuRegisterClass
        Public D2A_IIN_OFFSET As MalibuModule.MalibuRegisterClass
        ' SVID 21
        Public OCP_GAIN_TRIM As MalibuModule.MalibuRegisterClass
        ' SVID 22
        Public OCP_OFFSET_TRIM As MalibuModule.MalibuRegisterClass
        ' SVID 23
        Public DRV_SLICE_EN_HS As MalibuModule.MalibuRegisterClass
        ' SVID 24
        Public OSC_TCC_MODE As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' OSC_TCC_MODE through OSC_COARSE_SEL share the SVID 24 marker.
        ''' </summary>
        Public OSC_TCC_SEL As MalibuModule.MalibuRegisterClass
        Public OSC_TCC_EN As MalibuModule.MalibuRegisterClass
        Public OSC_FINE_SEL As MalibuModule.MalibuRegisterClass
        Public OSC_COARSE_SEL As MalibuModule.MalibuRegisterClass
        ' SVID 25
        Public AFE_DIG_GAIN_TRIM As MalibuModule.MalibuRegisterClass
        ' SVID 26
        Public AFE_DIG_OFFSET_TRIM As MalibuModule.MalibuRegisterClass
        ' SVID 27
        Public TEMP_GAIN_TRIM_DIG As MalibuModule.MalibuRegisterClass
        ' SVID 28
        Public IOUT_OFFSET_TRIM As MalibuModule.MalibuRegisterClass
        ' SVID 29
        Public IOUT_GAIN_TRIM As MalibuModule.MalibuRegisterClass
        ' SVID 2A
        Public IOUT_TEMP_COMPENSATION_A As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' The A and B fields share the SVID 2A marker, and the RDSON pair below shares SVID 2B the
        ''' same way.
        ''' </summary>
        Public IOUT_TEMP_COMPENSATION_B As MalibuModule.MalibuRegisterClass
        ' SVID 2B
        Public RDSON_TEMP_COMPENSATION_A As MalibuModule.MalibuRegisterClass
        Public RDSON_TEMP_COMPENSATION_B As MalibuModule.MalibuRegisterClass
        ' SVID 2C
        Public TEMP_OFFSET_TRIM_DIG As MalibuModule.MalibuRegisterClass
        ' SVID 2D
        Public VS_A As MalibuModule.MalibuRegisterClass
        ' SVID 2E
        Public AFE_STARTUP_PULSE_WIDTH As MalibuModule.MalibuRegisterClass
        ' SVID 2F
        Public AFE_CHOP_FREQ As MalibuModule.MalibuRegisterClass
        ' SVID 30
        Public AC_GAIN_CONFIG As MalibuModule.MalibuRegisterClass
        ' SVID 31
        Public VS_B As MalibuModule.MalibuRegisterClass
        ' SVID 32
        Public VS_C As MalibuModule.MalibuRegisterClass
        ' SVID 33
        Public LDO_TRIM As MalibuModule.MalibuRegisterClass
        ' SVID 34
        Public VS_D As MalibuModule.MalibuRegisterClass
        ' SVID 35
        Public IIN_OFFSET_TRIM As MalibuModule.MalibuRegisterClass
        ' SVID 36
        Public IIN_GAIN_TRIM As MalibuModule.MalibuRegisterClass
        ' SVID 37
        Public VOUT_GND_TELEM_TRIM As MalibuModule.MalibuRegisterClass
        ' SVID 3D
        Public GPR_TRIM_0 As MalibuModule.MalibuRegisterClass
        ' SVID 3F
        Public MISC_ADC_CH0_GAIN As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' Channels CH0 to CH5 each have one gain and one offset field, twelve fields in all under
        ''' the single SVID 3F marker. Adding a channel means adding both of its fields.
        ''' </summary>
        Public MISC_ADC_CH0_OFFSET As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_CH1_GAIN As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_CH1_OFFSET As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_CH2_GAIN As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_CH2_OFFSET As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_CH3_GAIN As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_CH3_OFFSET As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_CH4_GAIN As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_CH4_OFFSET As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_CH5_GAIN As MalibuModule.MalibuRegisterClass
        Public MISC_ADC_CH5_OFFSET As MalibuModule.MalibuRegisterClass
        ' SVID F1
        Public PRODUCT_ID_TRIM As MalibuModule.MalibuRegisterClass

        '****************************************************************************************************************************************************
        ' PMBus Configuration Registers
        '****************************************************************************************************************************************************
        Public TRIM_PASSWORD As MalibuModule.MalibuRegisterClass ' SVID F0
        ' MFR_SPECIFIC_INFO
        ' PMB_I2C_CONTROL
        Public I2C_DEVICE_ADDR As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' The fields from I2C_DEVICE_ADDR through I2C_SDA_DEGLITCH_EN belong to the
        ''' PMB_I2C_CONTROL group named by the marker above. None of them carries its own address.
        ''' </summary>
        Public PMB_DEVICE_ADDR As MalibuModule.MalibuRegisterClass
        Public PMB_PAGE_PLUS_LATCH_NEW_PAGE As MalibuModule.MalibuRegisterClass
        Public PMB_NO_CML_ON_BUS_SCAN As MalibuModule.MalibuRegisterClass
        Public PMB_NAK_WHILE_NVM_BUSY As MalibuModule.MalibuRegisterClass
        Public PMB_SALERT_DISABLE As MalibuModule.MalibuRegisterClass
        Public PMB_TIMEOUT_DISABLE As MalibuModule.MalibuRegisterClass
        Public PMB_PEC_MODE As MalibuModule.MalibuRegisterClass
        Public I2C_INPUT_DLY_SEL As MalibuModule.MalibuRegisterClass
        Public I2C_DISABLE_ADDR_OFFSET As MalibuModule.MalibuRegisterClass
        Public I2C_ADD_DOUT_HOLD As MalibuModule.MalibuRegisterClass
        Public I2C_ADD_DIN_HOLD As MalibuModule.MalibuRegisterClass
        Public I2C_SCL_DEGLITCH_EN As MalibuModule.MalibuRegisterClass
        Public I2C_SDA_DEGLITCH_EN As MalibuModule.MalibuRegisterClass
        ' SVID_CONTROLLER
        Public SVID_MODE As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' The SVID_CONTROLLER group runs through SVID_V12_LOW_CLEAR_REGS_EN. The
        ''' SVID_EXTRA_DELAY_CFG marker then starts the next group.
        ''' </summary>
        Public SVID_VID_RES As MalibuModule.MalibuRegisterClass
        Public SVID_RES_OVERRIDE_PIN As MalibuModule.MalibuRegisterClass
        Public SVID_PROTOCOL_ID As MalibuModule.MalibuRegisterClass
        Public VR13_HC_SUPPORT As MalibuModule.MalibuRegisterClass
        Public VR13_HC_ACTIVE As MalibuModule.MalibuRegisterClass
        Public SVID_SLEW_RATE_SLOW As MalibuModule.MalibuRegisterClass
        Public SVID_EN_TO_VRRDY_LATENCY As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' SVID_SLEW_RATE_SLOW_DFLT and SVID_SLEW_RATE_SLOW are two separate register objects
        ''' despite the shared stem.
        ''' </summary>
        Public SVID_SLEW_RATE_SLOW_DFLT As MalibuModule.MalibuRegisterClass
        Public SVID_SLEW_RATE_FAST As MalibuModule.MalibuRegisterClass
        Public SVID_LOCAL_ADDRESS As MalibuModule.MalibuRegisterClass
        Public SVID_ADDR_OVERRIDE_PIN As MalibuModule.MalibuRegisterClass
        Public SVID_ALLCALL_ACT As MalibuModule.MalibuRegisterClass
        Public SVID_VBOOT As MalibuModule.MalibuRegisterClass
        Public SVID_MULTI_VR_CFG As MalibuModule.MalibuRegisterClass
        Public SVID_VID_MAX As MalibuModule.MalibuRegisterClass
        Public SVID_VID_OFFSET As MalibuModule.MalibuRegisterClass
        Public SVID_VIN_FULLSCALE_SEL As MalibuModule.MalibuRegisterClass
        Public SVID_ICC_MAX As MalibuModule.MalibuRegisterClass
        Public SVID_PWR_IN_MAX As MalibuModule.MalibuRegisterClass
        Public SVID_PIN_ALERT_THRESH As MalibuModule.MalibuRegisterClass
        Public SVID_PIN_ALERT_THRESH_ADD As MalibuModule.MalibuRegisterClass
        Public SVID_DECAY_STEP_SIZE As MalibuModule.MalibuRegisterClass
        Public SVID_TEMP_MAX As MalibuModule.MalibuRegisterClass
        Public SVID_TIMEOUT_VALUE As MalibuModule.MalibuRegisterClass
        Public SVID_VOUT_PG_OFFSET_SEL As MalibuModule.MalibuRegisterClass
        Public SVID_IIN_OFFSET As MalibuModule.MalibuRegisterClass
        Public SVID_PHSHED_ACT As MalibuModule.MalibuRegisterClass
        Public SVID_PHSHED_SUP As MalibuModule.MalibuRegisterClass
        Public SVID_NEGVREN_ACT As MalibuModule.MalibuRegisterClass
        Public SVID_NEGVREN_SUP As MalibuModule.MalibuRegisterClass
        Public SVID_CFG_FILE_ID As MalibuModule.MalibuRegisterClass
        Public PS4_ENABLE As MalibuModule.MalibuRegisterClass
        Public PS4_DVID_OR_DECAY As MalibuModule.MalibuRegisterClass
        Public SVID_ALERT_IN_DECAY As MalibuModule.MalibuRegisterClass
        Public SVID_ALERT_ON_0V As MalibuModule.MalibuRegisterClass
        Public SVID_AUTO_ALERT As MalibuModule.MalibuRegisterClass
        Public SVID_HYSTERESIS_EN As MalibuModule.MalibuRegisterClass
        Public SVID_SETTLED_AFTER_DECAY_0V As MalibuModule.MalibuRegisterClass
        Public SVID_V12_LOW_CLEAR_REGS_EN As MalibuModule.MalibuRegisterClass
        ' SVID_EXTRA_DELAY_CFG
        Public SVID_VRRDY_DELAY As MalibuModule.MalibuRegisterClass
        Public SVID_ALERT_DELAY As MalibuModule.MalibuRegisterClass
        Public SVID_TCO_DELAY_MODE As MalibuModule.MalibuRegisterClass
        Public SVID_GLITCH_EATER_DEL As MalibuModule.MalibuRegisterClass
        ' SVID_DELAY_CFG
        Public SVID_DELAY_SEL As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' SVID_DELAY_CFG has no closing marker. By layout, everything from here down to the
        ''' PIN_CALCULATION marker falls under it, including the I2C level, OVP/UVP, FCCM,
        ''' override-pin and loop compensation fields.
        ''' </summary>
        Public SVID_FILTER_CORNER As MalibuModule.MalibuRegisterClass
        Public PS3_EXIT_LATENCY As MalibuModule.MalibuRegisterClass
        Public PS4_ACK_RESPONSE As MalibuModule.MalibuRegisterClass
        Public SVID_DISABLE_PS_IN_DVID As MalibuModule.MalibuRegisterClass
        Public SVID_PS_OVERRIDE As MalibuModule.MalibuRegisterClass
        Public SVID_PS_OVERRIDE_VAL As MalibuModule.MalibuRegisterClass
        Public SVID_DRIVE_STRENGTH_CONTROL As MalibuModule.MalibuRegisterClass
        Public SVID_INPUT_LEVEL_SEL As MalibuModule.MalibuRegisterClass
        Public CHIP_ENABLE_DEBOUNCE_DELAY As MalibuModule.MalibuRegisterClass
        Public I2C_DRIVE_STRENGTH_CONTROL As MalibuModule.MalibuRegisterClass
        Public I2C_INPUT_LEVEL_SEL As MalibuModule.MalibuRegisterClass
        Public OV_ASSERTS_LSFET As MalibuModule.MalibuRegisterClass
        Public OV_NEG_CURRENT_LIMIT As MalibuModule.MalibuRegisterClass
        Public FCCM_MODE As MalibuModule.MalibuRegisterClass
        Public VID_DAC_HIGH_RES As MalibuModule.MalibuRegisterClass
        Public RELATIVE_OVP_THRESH_EN As MalibuModule.MalibuRegisterClass
        Public RELATIVE_OVP_THRESH As MalibuModule.MalibuRegisterClass
        Public RELATIVE_UVP_THRESH_EN As MalibuModule.MalibuRegisterClass
        Public RELATIVE_UVP_THRESH As MalibuModule.MalibuRegisterClass
        Public ROVP_OVERRIDE_PIN As MalibuModule.MalibuRegisterClass
        Public FOVP_OVERRIDE_PIN As MalibuModule.MalibuRegisterClass
        Public FCCM_OVERRIDE_PIN As MalibuModule.MalibuRegisterClass
        Public TON_OVERRIDE_PIN As MalibuModule.MalibuRegisterClass
        Public VBOOT_OVERRIDE_PIN As MalibuModule.MalibuRegisterClass
        Public LCF_ZERO_OVERRIDE_PIN As MalibuModule.MalibuRegisterClass
        Public ILIM_AOCP_OVERRIDE_PIN As MalibuModule.MalibuRegisterClass
        Public ILIM_DOCP_OVERRIDE_PIN As MalibuModule.MalibuRegisterClass
        Public DISABLE_RELATIVE_OVP As MalibuModule.MalibuRegisterClass
        Public DISABLE_RELATIVE_UVP As MalibuModule.MalibuRegisterClass
        Public BLANK_OV_SEL As MalibuModule.MalibuRegisterClass
        Public BLANK_UV_SEL As MalibuModule.MalibuRegisterClass
        Public BLANK_OC_SEL As MalibuModule.MalibuRegisterClass
        Public DISABLE_DIGITAL_OCP As MalibuModule.MalibuRegisterClass
        Public AOCP_THRESH_SEL As MalibuModule.MalibuRegisterClass
        Public DOCP_FROM_AOCP As MalibuModule.MalibuRegisterClass
        Public FIXED_OVP_THRESH As MalibuModule.MalibuRegisterClass
        Public LOOP_COMPENSATION_FILTER_ZERO_4 As MalibuModule.MalibuRegisterClass
        Public LOOP_COMPENSATION_FILTER_ZERO_3 As MalibuModule.MalibuRegisterClass
        Public LOOP_COMPENSATION_FILTER_ZERO_2 As MalibuModule.MalibuRegisterClass
        Public LOOP_COMPENSATION_FILTER_ZERO_1 As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' GPR_USR_0 sits between LOOP_COMPENSATION_FILTER_ZERO_1 and
        ''' LOOP_COMPENSATION_FILTER_ZERO_0, so the ZERO fields are not declared in one run.
        ''' </summary>
        Public GPR_USR_0 As MalibuModule.MalibuRegisterClass
        Public LOOP_COMPENSATION_FILTER_ZERO_0 As MalibuModule.MalibuRegisterClass
        Public INPUT_POWER_VIN_SEL As MalibuModule.MalibuRegisterClass
        Public IIN_SENSE_PD As MalibuModule.MalibuRegisterClass
        Public LOW_POWER_WHEN_ENABLE_OFF As MalibuModule.MalibuRegisterClass
        Public IIN_SENSE_MODE As MalibuModule.MalibuRegisterClass
        Public IIN_OFFSET_USER As MalibuModule.MalibuRegisterClass
        Public IIN_GAIN_USER As MalibuModule.MalibuRegisterClass
        Public IIN_RSENSE_VALUE As MalibuModule.MalibuRegisterClass
        ' PIN_CALCULATION
        Public CURRENT_EST_P_TERM As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' GPR_USR_1 sits inside the PIN_CALCULATION group, between CURRENT_EST_P_TERM and
        ''' CURRENT_EST_DT_L.
        ''' </summary>
        Public GPR_USR_1 As MalibuModule.MalibuRegisterClass
        Public CURRENT_EST_DT_L As MalibuModule.MalibuRegisterClass
        Public CURRENT_EST_I_TERM As MalibuModule.MalibuRegisterClass
        ' LOADLINE_CURRENT
        Public LOADLINE_IGNORE_ADC_WINDOW As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' From UVP_REL_DB_SEL on, the names leave the load-line topic, but no marker separates
        ''' them from the LOADLINE_CURRENT group.
        ''' </summary>
        Public LOADLINE_RANGE_SEL As MalibuModule.MalibuRegisterClass
        Public LOADLINE_CURRENT_SEL As MalibuModule.MalibuRegisterClass
        Public LOADLINE_BANDWIDTH As MalibuModule.MalibuRegisterClass
        Public UVP_REL_DB_SEL As MalibuModule.MalibuRegisterClass
        Public OVP_REL_DB_SEL As MalibuModule.MalibuRegisterClass
        Public OVP_FIXED_DB_SEL As MalibuModule.MalibuRegisterClass
        Public COT_DEM_FAST_EXIT As MalibuModule.MalibuRegisterClass
        Public COT_MINTOFF_SEL As MalibuModule.MalibuRegisterClass
        Public CSA_SAMPLE_300MV_VALLEY_IN_DEM As MalibuModule.MalibuRegisterClass
        Public CSA_HIGH_PERIOD_MARK As MalibuModule.MalibuRegisterClass
        ' DISCONTINUOUS_CURRENCT_MODE
        Public VID_DIRECT_CLR_ON_0V_VID As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' These two protect-section fields are the ones the comment closing this class links to
        ''' the PMBus registers in dictPMBusOTPRegisters.
        ''' </summary>
        Public READ_PROTECT_SECTION As MalibuModule.MalibuRegisterClass
        Public WRITE_PROTECT_SECTION As MalibuModule.MalibuRegisterClass
        Public PMB_MFR_ID As MalibuModule.MalibuRegisterClass
        Public PMB_MFR_DATE As MalibuModule.MalibuRegisterClass
        Public PMB_MFR_MODEL As MalibuModule.MalibuRegisterClass
        Public PMB_MFR_REVISION As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' USER_PASSWORD goes with USER_TRY_PASSWORD and USER_PASSWORD_CORRECT, and TRIM_PASSWORD
        ''' at SVID F0 goes with TRIM_TRY_PASSWORD and TRIM_PASSWORD_CORRECT. Keep each trio in step
        ''' when renaming.
        ''' </summary>
        Public USER_PASSWORD As MalibuModule.MalibuRegisterClass

        'Addr = 9Fh
        'FF2h = 4082 - Page 0x0F (for viewing page 4 = Application Configuration) (Config-RW)
        Public FAIL_CODE_NONSTICK As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' The sticky fail code is a separate field from the non-sticky one. CLEAR_STICKY_CODES
        ''' below is the writable field whose name matches it.
        ''' </summary>
        Public FAIL_CODE_STICKY As MalibuModule.MalibuRegisterClass

        Public TRIM_PASSWORD_CORRECT As MalibuModule.MalibuRegisterClass
        Public USER_PASSWORD_CORRECT As MalibuModule.MalibuRegisterClass

        'Addr = 60h
        'F89h = 3977 - Page 0xB (for viewing page 4 = Application Configuration) - R/W
        Public A2D_DRV_TST_EN_2ND_COND As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' In decimal, 60h is 96 and 61h is 97. F89h = 15 × 256 + 8 × 16 + 9 = 3977, matching the
        ''' decimal form in the header.
        ''' </summary>
        Public A2D_DRV_TST_UVLO_HV As MalibuModule.MalibuRegisterClass
        ' A2D_CLK_GEN_CNFG

        'Addr = 61h
        'F86h = 3974 - Page 0xB (for viewing page 1 = VFET Control) - RW
        Public A2D_OVP_FIXED_DB As MalibuModule.MalibuRegisterClass
        ''' <summary>
        ''' The three debounce fields share the 61h header with A2D_OVP_FIXED_DB.
        ''' </summary>
        Public A2D_OVP_REL_DB As MalibuModule.MalibuRegisterClass
        Public A2D_UVP_REL_DB As MalibuModule.MalibuRegisterClass

        ' Faults:
        Public VIN_OV_FAULT As MalibuModule.MalibuRegisterClass ' 'ID_VIN_OV_STATUS',/* Addr = 16h */Read-Only, /* Description = VIN overvoltage fault */
        ''' <summary>
        ''' Every trailing comment from here down to the SDL section gives Addr = 16h, so that text
        ''' does not tell the registers apart. The quoted identifier at the start of each comment is
        ''' the distinguishing name.
        ''' </summary>
        Public DRV_HIGH_SIDE_SHORT As MalibuModule.MalibuRegisterClass ' 'ID_OC_HS_SHORT_DETECTED_STATUS',/* Addr = 16h */Read-Only, /* Description = Overcurrent or high side short detected */
        Public DRV_HIGH_SIDE_SHORT_RAW As MalibuModule.MalibuRegisterClass ' 'ID_OC_HS_SHORT_RAW_STATUS',/* Addr = 16h */Read-Only, /* Description = Raw value of high-side short event status */
        ''' <summary>
        ''' VCC_GOOD reads 1 only when vcc_pgood is 1 and vcc_ov_flt is 0. VIN_GOOD also needs
        ''' vin_uv_flt at 0, so a VIN undervoltage alone clears VIN_GOOD while VCC_GOOD's formula
        ''' does not include it.
        ''' </summary>
        Public VCC_GOOD As MalibuModule.MalibuRegisterClass ' 'ID_VCC_GOOD_STATUS',/* Addr = 16h */Read-Only, /* Description = VCC good: vcc_pgood & ~vcc_ov_flt */
        Public VIN_GOOD As MalibuModule.MalibuRegisterClass ' 'ID_VIN_GOOD_STATUS',/* Addr = 16h */Read-Only, /* Description = VIN good: vin_pgood & ~vin_uv_flt & ~vin_ov_flt */
        Public VOUT_OV_FAULT As MalibuModule.MalibuRegisterClass ' 'ID_VOUT_OV_FAULT_STATUS',/* Addr = 16h */Read-Only, /* Description = VO overvoltage fault */
        Public IOUT_OC_FAULT As MalibuModule.MalibuRegisterClass ' 'ID_IOUT_OC_FAULT_STATUS',/* Addr = 16h */Read-Only, /* Description = IOUT overcurrent fault */
        Public OT_FAULT As MalibuModule.MalibuRegisterClass ' 'ID_OT_FAULT_STATUS',/* Addr = 16h */Read-Only, /* Description = Overtemperature fault */
        Public OT_WARN As MalibuModule.MalibuRegisterClass ' 'ID_OT_WARNING_STATUS',/* Addr = 16h */Read-Only, /* Description = Overtemperature warning: Temp >= Treg */

        ' Power States and Configuration:
        Public ENABLE_ANY As MalibuModule.MalibuRegisterClass ' 'ID_ENABLE_ANY', /* Addr = 16h */Read-Only, /* Description = { enable_pin_out_reg, ps_sw_enable, enable_pin_out_reg_safe_io, ps_sw_enable_safe_io, + VBIAS_POR_, ENABLE_4, ENABLE_3, ENABLE_2, ENABLE_1, ENABLE_0, PS_SW_ENABLE } */

        ' Voltage-Current-and-Temperature Control Registers and Telemetry:
        Public PS_DAC As MalibuModule.MalibuRegisterClass ' 'ID_READ_PS_DAC_VALUE',/* Addr = 16h */Read-Only, /* Description = Current SVID voltage const for D2A */
        Public OUTPUT_VOLTAGE As MalibuModule.MalibuRegisterClass ' 'ID_READ_VOUT_USER_VALUE',/* Addr = 16h */Read-Only, /* Description = Vout in user units using corrected settings */
        Public OUTPUT_CURRENT As MalibuModule.MalibuRegisterClass ' 'ID_READ_IOUT_USER_VALUE',/* Addr = 16h */Read-Only, /* Description = Iout in user units of amps using corrected settings */
        Public INPUT_CURRENT As MalibuModule.MalibuRegisterClass ' 'ID_READ_IIN_USER_VALUE',/* Addr = 16h */Read-Only, /* Description = Iin in user units using corrected settings */
        Public TEMPERATURE As MalibuModule.MalibuRegisterClass ' 'ID_READ_TEMPERATURE_USER_VALUE',/* Addr = 16h */Read-Only, /* Description = CSA temp for active phase */
        Public CURRENT_OUT_MAX As MalibuModule.MalibuRegisterClass ' 'ID_IOUT_UC_MAX',/* Addr = 16h */Read-Write?, /* Description = Software settable or resettable max of Iout, from PMBus */
        Public VOLTAGE_OUT_MAX As MalibuModule.MalibuRegisterClass ' 'ID_VOUT_MAX_REGISTER',/* Addr = 16h */Read-Write?, /* Description = Software settable or resettable max of Vout, from PMBus */
        Public TEMPERATURE_MAX As MalibuModule.MalibuRegisterClass ' 'ID_TEMPERATURE_LOG',/* Addr = 16h */Read-Write?, /* Description = Software settable or resettable max of Temp, from PMBus */
        ''' <summary>
        ''' As a worked example of the formula, 100 steps at a resolution of 5 with an offset of 250
        ''' give 100 × 5 + 250 = 750, in whatever unit the resolution and offset share.
        ''' </summary>
        Public VDAC_SETTING As MalibuModule.MalibuRegisterClass ' 'ID_READ_DAC_VALUE',/* Addr = 16h */Read-Only, /* Description = Vdac = (Vdac_steps * vid_dac_resolution) + Vdac_offset. This is the commanded voltage value to the voltage mode DAC(VMD) */
        Public VIN_FINAL As MalibuModule.MalibuRegisterClass ' 'VIN_FINAL',/* Addr = 16h */Read-Only, /* Description = Gain & offset adjusted ADC value for Vin */
        Public VCC_FINAL As MalibuModule.MalibuRegisterClass ' 'VCC_FINAL',/* Addr = 16h */Read-Only, /* Description = Gain & offset adjusted ADC value for Vin */
        Public VOUT_F As MalibuModule.MalibuRegisterClass ' 'VOUT_F',/* Addr = 16h */Read-Only, /* Description = Gain & offset adjusted ADC value for Vout */
        Public GND_F As MalibuModule.MalibuRegisterClass ' 'GND_F',/* Addr = 16h */Read-Only, /* Description = Gain & offset adjusted ADC value for Vout gnd */
        ''' <summary>
        ''' 'd5 is a decimal 5, and channels CH0 to CH5 are declared above. A reading of 5 on its
        ''' own therefore fits both a reset converter and channel 5 being converted.
        ''' </summary>
        Public MISC_ADC_OUTPUT_S1 As MalibuModule.MalibuRegisterClass ' 'MISC_ADC_OUTPUT_S1',/* Addr = 16h */Read-Only, /* Description = ID of the misc_adc channel currently being conversted, or 'd5 if the misc_adc is reset */
        Public DVID_ACTIVE As MalibuModule.MalibuRegisterClass ' 'DVID_ACTIVE_C',/* Addr = 16h */Read-Only, /* Description = DVID is active (set) or not (clr) */
        Public PIN_CALC_SVID_PROTOCOL_ID As MalibuModule.MalibuRegisterClass ' 'ID_PIN_CALC_SVID_PROTOCOL_ID',/* Addr = 16h */Read-Only, /* Description = PIN or NVM value of SVID_PROTOCOL_ID */
        ''' <summary>
        ''' This scaled value applies the MISC_ADC_CHn gain and offset trims of whichever channel
        ''' MISC_ADC_OUTPUT_S1 reports as active.
        ''' </summary>
        Public MISC_ADC_OUTPUT_GAIN_OFFSET As MalibuModule.MalibuRegisterClass ' 'MISC_ADC_OUTPUT_GAIN_OFFSET',/* Addr = 16h */Read-Only, /* Description = Active misc_adc channel value after scaling by the misc_adc gain and offset settings */

        ' Analog Test Input (ATI) Pin
        ' Analog Test Bus (ATB)

        ' CNFG REGISTERS
        Public ADDR_PIN_VALUE As MalibuModule.MalibuRegisterClass ' 'ADDR_PIN_VALUE',/* Addr = 16h */Read-Only, /* Description = Raw value from the addr_pin interface */
        ''' <summary>
        ''' These four fields hold raw pin readings. The PIN_CALC_ fields below are the decoded
        ''' forms.
        ''' </summary>
        Public ILIM_PIN_VALUE As MalibuModule.MalibuRegisterClass ' 'ILIM_PIN_VALUE',/* Addr = 16h */Read-Only, /* Description = Raw value from the ilim_pin interface */
        Public TON_PIN_VALUE As MalibuModule.MalibuRegisterClass ' 'TON_PIN_VALUE',/* Addr = 16h */Read-Only, /* Description = Raw value from the ton_pin interface */
        Public VBOOT_PIN_VALUE As MalibuModule.MalibuRegisterClass ' 'VBOOT_PIN_VALUE',/* Addr = 16h */Read-Only, /* Description = Raw value from the vboot_pin interface */
        ' PIN INTERFACE PINS - These registers will display the decoded values of the ADDR, ILIM, TON and VBOOT pins
        Public PIN_CALC_VOUT_COMMAND As MalibuModule.MalibuRegisterClass ' 'PIN_CALC_VOUT_COMMAND',/* Addr = 16h */Read-Only, /* Description = PIN or NVM/external register value of VOUT_COMMAND */
        ''' <summary>
        ''' Each PIN_CALC_ field reports the pin-derived value or the NVM value. The descriptions do
        ''' not say which source was used for a given reading.
        ''' </summary>
        Public PIN_CALC_SVID_VBOOT As MalibuModule.MalibuRegisterClass ' 'PIN_CALC_SVID_VBOOT',/* Addr = 16h */Read-Only, /* Description = PIN or NVM value of SVID_VBOOT */
        ''' <summary>
        ''' The field name says STEP_SEL but its identifier says ID_PIN_CALC_SVID_VID_RES, so search
        ''' by both when tracing it.
        ''' </summary>
        Public PIN_CALC_SVID_VID_STEP_SEL As MalibuModule.MalibuRegisterClass ' 'ID_PIN_CALC_SVID_VID_RES',/* Addr = 16h */Read-Only, /* Description = PIN or NVM value of SVID_VID_RES */
        Public PIN_CALC_D2A_OVP_THRESH As MalibuModule.MalibuRegisterClass ' 'PIN_CALC_D2A_OVP_THRESH',/* Addr = 16h */Read-Only, /* Description = PIN or NVM value of relative Vout OV threshold */
        Public PIN_CALC_D2A_UVP_THRESH As MalibuModule.MalibuRegisterClass ' 'PIN_CALC_D2A_UVP_THRESH',/* Addr = 16h */Read-Only, /* Description = PIN or NVM value of relative Vout UV threshold */
        Public PIN_CALC_D2A_FIXED_OVP_THRESH As MalibuModule.MalibuRegisterClass ' 'PIN_CALC_D2A_FIXED_OVP_THRESH',/* Addr = 16h */Read-Only, /* Description = PIN or NVM value of fixed OV threshold */
        Public PIN_CALC_FCCM_MODE As MalibuModule.MalibuRegisterClass ' 'PIN_CALC_FCCM_MODE',/* Addr = 16h */Read-Only, /* Description = FCCM mode selection from the pin or NVM */
        Public PIN_CALC_D2A_TON_SELECT As MalibuModule.MalibuRegisterClass ' 'PIN_CALC_D2A_TON_SELECT',/* Addr = 16h */Read-Only, /* Description = TONR value from the TON pin or NVM */
        Public PIN_CALC_D2A_OCP_CONTROL As MalibuModule.MalibuRegisterClass ' 'PIN_CALC_D2A_OCP_CONTROL',/* Addr = 16h */Read-Only, /* Description = Analog OCP  and digital OCP setting from ILIM pin or NVM */
        Public PIN_CALC_D2A_LCF_ZERO As MalibuModule.MalibuRegisterClass ' 'PIN_CALC_D2A_LCF_ZERO',/* Addr = 16h */Read-Only, /* Description = LCF zero selection from the ILIM pin or NVM */
        'PIN CALC REGISTERS - These registers display the value being read on the interface pins.

        ' NVM Control & Mapped Registers:
        Public NVM_TEST_OP_ERR As MalibuModule.MalibuRegisterClass ' 'NVM_TEST_OP_ERR', /* Addr = 16h */Read-Only, /* Description = NVM operation error */
        Public NVM_ARRAY_CLEAN_FAIL As MalibuModule.MalibuRegisterClass ' 'NVM_ARRAY_CLEAN_FAIL', /* Addr = 16h */Read-Only, /* Description = Array_clean operation failed */
        Public NVM_SENSE_AMP_FAIL As MalibuModule.MalibuRegisterClass ' 'NVM_SENSE_AMP_FAIL', /* Addr = 16h */Read-Only, /* Description = Utility block copy error */
        Public NVM_BAD_PROG_PIN_VALUE As MalibuModule.MalibuRegisterClass ' 'NVM_BAD_PROG_PIN_VALUE', /* Addr = 16h */Read-Only, /* Description = PIN will use fixed_OVP threshold indicating an incorrectly programmed pins */
        Public NVM_READ_NO_IMAGE As MalibuModule.MalibuRegisterClass ' 'NVM_READ_NO_IMAGE', /* Addr = 16h */Read-Only, /* Description = No image present at read address - all bits erased */
        Public NVM_RETRY_ACTIVE As MalibuModule.MalibuRegisterClass ' 'NVM_READ_RETRY_ACTIVE', /* Addr = 16h */Read-Only, /* Description = Indicates that a read retry is in progress */
        Public NVM_RETRY_CNT As MalibuModule.MalibuRegisterClass ' 'NVM_READ_RETRY_CNT', /* Addr = 16h */Read-Only, /* Description = Read retry count */
        ''' <summary>
        ''' 1'b1 is a one-bit literal 1. There are three LOADED flags, one each for the user, trim
        ''' and configuration images. The writable FORCE_NVM_USER_LOADED and FORCE_NVM_TRIM_LOADED
        ''' fields below match the first two by name, and there is no FORCE field for the
        ''' configuration image.
        ''' </summary>
        Public NVM_USER_LOADED As MalibuModule.MalibuRegisterClass ' 'NVM_USER_DID_TO_RMAP_LOAD', /* Addr = 16h */Read-Only, /* Description = If 1'b1, the NVM user image has been loaded from the NVM onto the register map (RMAP) */
        Public NVM_TRIM_LOADED As MalibuModule.MalibuRegisterClass ' 'NVM_TRIM_DID_TO_RMAP_LOAD', /* Addr = 16h */Read-Only, /* Description = If 1'b1, the NVM trim image has been loaded from the NVM onto the register map (RMAP) */
        Public NVM_CNFG_LOADED As MalibuModule.MalibuRegisterClass ' 'NVM_CNFG_DID_TO_RMAP_LOAD', /* Addr = 16h */Read-Only, /* Description = If 1'b1, the NVM configuration image has been loaded from the NVM onto the register map (RMAP) */
        Public NVM_PROGRAM_INVALID_IMAGE As MalibuModule.MalibuRegisterClass ' 'NVM_PROGRAM_INVALID_IMAGE', /* Addr = 16h */Read-Only, /* Description = Indicates that an invalid image was written to the NVM */
        Public NVM_PROGRAM_FAIL As MalibuModule.MalibuRegisterClass ' 'NVM_PROGRAM_NVM_FAIL', /* Addr = 16h */Read-Only, /* Description = Indicates that the programimage_to_nvm operation failed */
        ''' <summary>
        ''' NVM_PROGRAM_SOAK_CNT and NVM_PROGRAM_SOAK_TOTAL are two register objects, one for the
        ''' count and one for the total.
        ''' </summary>
        Public NVM_PROGRAM_SOAK_CNT As MalibuModule.MalibuRegisterClass ' 'NVM_PROGRAM_SOAK_CNT', /* Addr = 16h */Read-Only, /* Description = Indicates that the programimage_to_nvm operation failed */
        Public NVM_PROGRAM_SOAK_TOTAL As MalibuModule.MalibuRegisterClass ' 'NVM_PROGRAM_SOAK_TOTAL', /* Addr = 16h */Read-Only, /* Description = Indicates that the programimage_to_nvm operation failed */
        Public NVM_USER_IMAGE_SEL As MalibuModule.MalibuRegisterClass ' 'ID_NVM_USER_IMAGE_SEL', /* Addr = 16h */Read-Only, /* Description = Indicates which user-selected image is active in the NVM image */
        Public NVM_CRC_ERR As MalibuModule.MalibuRegisterClass ' 'NVM_CRC_ERR',/* Addr = 16h */Read-Only, /* Description = Indicates that the CRC check on NVM or the RMAP failed */
        ''' <summary>
        ''' Per the two descriptions the full CRC is 16 bits, (MSB &lt;&lt; 4) Or LSB. An MSB of
        ''' &amp;HABC and an LSB of &amp;HD give &amp;HABCD.
        ''' </summary>
        Public NVM_CRC_CALC_MSB As MalibuModule.MalibuRegisterClass ' 'NVM_CRC_CALC_MSB',/* Addr = 16h */Read-Only, /* Description = Upper 12 bits of calculated CRC value */
        Public NVM_CRC_CALC_LSB As MalibuModule.MalibuRegisterClass ' 'NVM_CRC_CALC_LSB',/* Addr = 16h */Read-Only, /* Description = Lower 4 bits of calculated CRC value */
        Public NVM_VPP_MON As MalibuModule.MalibuRegisterClass ' 'NVM_VPP_MON',/* Addr = 16h */Read-Only, /* Description = NVM Vpp power is present */
        ''' <summary>
        ''' This count is taken at the last read of the NVM, while CNFG_NUM_USER_CONFIGS at 01h is a
        ''' separate register object.
        ''' </summary>
        Public NVM_NUM_USER_IMAGES As MalibuModule.MalibuRegisterClass ' 'NVM_READ_PTR_NUM_USER_IMAGES',/* Addr = 16h */Read-Only, /* Description = The number of user images present in the cfg area at last read */
        Public NVM_PTR_CNFG As MalibuModule.MalibuRegisterClass ' 'NVM_READ_PTR_CNFG',/* Addr = 16h */Read-Only, /* Description = Location of the cfg data at last read of the NVM row containing the pointers */
        Public NVM_PTR_TRIM As MalibuModule.MalibuRegisterClass ' 'NVM_READ_PTR_TRIM',/* Addr = 16h */Read-Only, /* Description = Location of the trim data at last read of the NVM row containing the pointers */
        ''' <summary>
        ''' Per the two descriptions the first user data row is a 12-bit number, (MSB &lt;&lt; 8) Or
        ''' LSB. An MSB of 3 and an LSB of &amp;H1F give &amp;H31F, which is row 799.
        ''' </summary>
        Public NVM_PTR_USER_MSB As MalibuModule.MalibuRegisterClass ' 'NVM_READ_PTR_USER_MSB',/* Addr = 16h */Read-Only, /* Description = Upper 4 bits of the first user data row in the last addressed image */
        Public NVM_PTR_USER_LSB As MalibuModule.MalibuRegisterClass ' 'NVM_READ_PTR_USER_LSB',/* Addr = 16h */Read-Only, /* Description = Lower 8 bits of the first user data row in the last addressed image */
        Public NVM_MRX As MalibuModule.MalibuRegisterClass ' 'NVM_MRX',/* Addr = 16h */Read-Only, /* Description = Non/metal-programmable read region in NVM */
        ' NVM_CLIENT_SRC_SEL - PCB Specific & not required: configures automatic NVM loading required for SDL


        Public FPGA_RO_0 As MalibuModule.MalibuRegisterClass ' 'FPGAROSCRATCHSTICKY',/* Addr = 16h */Read-Only, /* Description = Text Document */

        Public FORCE_FAULTS As MalibuModule.MalibuRegisterClass ' 'ID_FORCE_FAULTS',/* Addr = 16h */Read/Write, /* Description = Placeholder for future use */
        Public CLEAR_STICKY_CODES As MalibuModule.MalibuRegisterClass ' 'ID_CLEAR_STICKY_CODES',/* Addr = 16h */Read/Write, /* Description = Placeholder for future use */
        Public FORCE_ADDR_IEXT_EN As MalibuModule.MalibuRegisterClass ' 'ID_FORCE_ADDR_IEXT_EN',/* Addr = 16h */Read/Write, /* Description = Bypasses DC resistance of ADDR using external current path */
        Public FORCE_ILIM_IEXT_EN As MalibuModule.MalibuRegisterClass ' ADDR_IEXT_EN',/* Addr = 16h */Read/Write, /* Description = Bypasses DC resistance of ILIM using external current path */
        Public FORCE_TONMODE_IEXT_EN As MalibuModule.MalibuRegisterClass ' 'ID_FORCE_TONMODE_IEXT_EN',/* Addr = 16h */Read/Write, /* Description = Bypasses DC resistance of TONMODE using external current path */
        Public FORCE_VBOOT_IEXT_EN As MalibuModule.MalibuRegisterClass ' 'ID_FORCE_VBOOT_IEXT_EN',/* Addr = 16h */Read/Write, /* Description = Bypasses DC resistance of VBOOT using external current path */
        Public FORCE_COT_DEM_SOFT_RESET As MalibuModule.MalibuRegisterClass ' 'FORCE_COT_DEM_SOFT_RESET',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public FORCE_INIT_DONE_OFF As MalibuModule.MalibuRegisterClass ' 'FORCE_INIT_DONE_OFF',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public FORCE_VIN_GOOD As MalibuModule.MalibuRegisterClass ' 'FORCE_VIN_GOOD',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public FORCE_NVM_USER_LOADED As MalibuModule.MalibuRegisterClass ' 'FORCE_NVM_USER_LOADED',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public FORCE_NVM_TRIM_LOADED As MalibuModule.MalibuRegisterClass ' 'FORCE_NVM_TRIM_LOADED',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public FORCE_SS_DONE As MalibuModule.MalibuRegisterClass ' 'FORCE_SS_DONE',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public FORCE_FLOOR_UNPARK As MalibuModule.MalibuRegisterClass ' 'FORCE_FLOOR_UNPARK',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public POR_TESTMODE As MalibuModule.MalibuRegisterClass ' 'POR_TESTMODE',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public TEST_IN_PROGRESS_RMAP As MalibuModule.MalibuRegisterClass ' 'TEST_IN_PROGRESS_RMAP',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public SOFT_RESET As MalibuModule.MalibuRegisterClass ' 'SOFT_RESET',/* Addr = 16h */Read/Write, /* Description = SVID MASTER PWR GOOD */
        Public SVID_TEST_CURRENT_RATIO As MalibuModule.MalibuRegisterClass ' 'SVID_TEST_CURRENT_RATIO',/* Addr = 16h */Read/Write, /* Description = SVID TEST CURRENT RATIO, "0" - 10-100, "1" - 15-65 (Only Use 00 or 01) */
        Public SVID_TEST_CURRENT_EN As MalibuModule.MalibuRegisterClass ' 'SVID_TEST_CURRENT_EN',/* Addr = 16h */Read/Write, /* Description = SVID TEST CURRENT EN */
        Public SCAN_CLK_ENABLES_EN As MalibuModule.MalibuRegisterClass ' 'SCAN_CLK_ENABLES_EN',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public EDT_BYPASS_EN As MalibuModule.MalibuRegisterClass ' 'EDT_BYPASS_EN',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public SCAN_SPEED_MODE_EN As MalibuModule.MalibuRegisterClass ' 'SCAN_SPEED_MODE_EN',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public IDDQ_MODE_EN As MalibuModule.MalibuRegisterClass ' 'IDDQ_MODE_EN',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public SCAN_MODE_EN As MalibuModule.MalibuRegisterClass ' 'SCAN_MODE_EN',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public SCAN_ESCHEW_EXT_CHAINS_EN As MalibuModule.MalibuRegisterClass ' 'SCAN_ESCHEW_EXT_CHAINS_EN',/* Addr = 16h */Read/Write, /* Description = Text Document */
        ''' <summary>
        ''' 16'h20 in this comment is a 16-bit hex 20. That is the MRX address the string gives, and
        ''' it differs from the 16h shown for the neighbouring fields.
        ''' </summary>
        Public NVM_MRX_FROM_RMAP As MalibuModule.MalibuRegisterClass     ' "1|indicates that the Metal-Read registers (MRX, mapped above at address 16'h20) are loaded from the RMAP, not the NVM.   |1'b0          IR"
        Public BOOT_REFRESH_PULSE_DISABLE As MalibuModule.MalibuRegisterClass ' 'BOOT_REFRESH_PULSE_DISABLE',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public TELEM_ADC_DISABLE As MalibuModule.MalibuRegisterClass ' 'TELEM_ADC_DISABLE',/* Addr = 16h */Read/Write, /* Description = Disables the regular update of the telemetry ADC values */
        Public BG_CC_USE_TR_1U As MalibuModule.MalibuRegisterClass ' 'BG_CC_USE_TR_1U',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public BG_AMP_ENABLE As MalibuModule.MalibuRegisterClass ' 'BG_AMP_ENABLE',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public CSA_INT_CLK_EN As MalibuModule.MalibuRegisterClass ' 'CSA_INT_CLK_EN',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public CSA_DISABLE As MalibuModule.MalibuRegisterClass ' 'CSA_DISABLE',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public CSA_CORR_DIS As MalibuModule.MalibuRegisterClass ' 'CSA_CORR_DIS',/* Addr = 16h */Read/Write, /* Description = Disable CSA's correction calculation */
        Public CSA_CONTROL As MalibuModule.MalibuRegisterClass ' 'CSA_CONTROL',/* Addr = 16h */Read/Write, /* Description = CSA controls overwrite */
        Public AFEA_DISABLE As MalibuModule.MalibuRegisterClass ' 'AFEA_DISABLE',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public COT_ENGINE_DISABLE As MalibuModule.MalibuRegisterClass ' 'COT_ENGINE_DISABLE',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public OCP_ZCD_DISABLE As MalibuModule.MalibuRegisterClass ' 'OCP_ZCD_DISABLE',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public IMON_DIODE_EMULATION_DIS As MalibuModule.MalibuRegisterClass ' 'IMON_DIODE_EMULATION_DIS',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public ENABLE_ALTERNATE_VDD_1P2 As MalibuModule.MalibuRegisterClass ' 'ENABLE_ALTERNATE_VDD_1P2',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public IBIAS_EXT_EN As MalibuModule.MalibuRegisterClass ' 'IBIAS_EXT_EN',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public IBIAS_INT_EN As MalibuModule.MalibuRegisterClass ' 'IBIAS_INT_EN',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public IIN_EN_100MV_OFFSET As MalibuModule.MalibuRegisterClass ' 'IIN_EN_100MV_OFFSET',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public PWM_DTC_EN As MalibuModule.MalibuRegisterClass ' 'PWM_DTC_EN',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public DRV_HSS_DET_EN As MalibuModule.MalibuRegisterClass ' 'DRV_HSS_DET_EN',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public DRV_UVLO_BOOT_EN As MalibuModule.MalibuRegisterClass ' 'DRV_UVLO_BOOT_EN',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public DRV_LS_TRISTATE As MalibuModule.MalibuRegisterClass ' 'DRV_LS_TRISTATE',/* Addr = 16h */Read/Write, /* Description = Enable tristate mode for low-side drivers */
        Public DRV_TST_UVLO_VDDHS As MalibuModule.MalibuRegisterClass ' 'DRV_TST_UVLO_VDDHS',/* Addr = 16h */Read/Write, /* Description = When '1', switching is allowed when internal VDDHS is as low as 3.2V */
        Public DRV_TST_UVLO_VSSH As MalibuModule.MalibuRegisterClass ' 'DRV_TST_UVLO_VSSH',/* Addr = 16h */Read/Write, /* Description = When '1', switching is allowed when internal VSSH is as low as 0.85V */
        Public DRV_TEST_EN As MalibuModule.MalibuRegisterClass ' 'DRV_TEST_EN',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public DRV_DISABLE As MalibuModule.MalibuRegisterClass ' 'DRV_DISABLE',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public POWER_DOWNS As MalibuModule.MalibuRegisterClass ' 'POWER_DOWNS',/* Addr = 16h */Read/Write, /* Description = Power down control overwrite */
        Public ENABLE_FOR_ATE As MalibuModule.MalibuRegisterClass ' 'ENABLE_FOR_ATE',/* Addr = 16h */Read/Write, /* Description = Forces the ENABLE pin true for ATE testing */
        Public SVID_LOOPBACK_CLK_IN As MalibuModule.MalibuRegisterClass ' 'SVID_LOOPBACK_CLK_IN',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public SVID_LOOPBACK_DAT_IN As MalibuModule.MalibuRegisterClass ' 'SVID_LOOPBACK_DAT_IN',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public VDDD_BYPASS_EN As MalibuModule.MalibuRegisterClass ' 'VDDD_BYPASS_EN',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public TST_DTC_HS As MalibuModule.MalibuRegisterClass ' 'TST_DTC_HS',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public TST_DTC_LS As MalibuModule.MalibuRegisterClass ' 'TST_DTC_LS',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public TST_PWM_LOGIC As MalibuModule.MalibuRegisterClass ' 'TST_PWM_LOGIC',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public TST_FORCE_TRISTATE As MalibuModule.MalibuRegisterClass ' 'TST_FORCE_TRISTATE',/* Addr = 16h */Read/Write, /* Description = When '1', overrides DRV driver and force PMOS-OFF and NMOS-OFF */
        Public TST_FORCE_HS As MalibuModule.MalibuRegisterClass ' 'TST_FORCE_HS',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public TST_FORCE_LS As MalibuModule.MalibuRegisterClass ' 'TST_FORCE_LS',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public TST_Q1_AND_Q2_ACT As MalibuModule.MalibuRegisterClass ' 'TST_Q1_AND_Q2_ACT',/* Addr = 16h */Read/Write, /* Description = When '1', vsswcs is internally forced hard low for ocp diag */
        Public DTB_SELECT As MalibuModule.MalibuRegisterClass ' 'DTB_SELECT',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public DTB_EN As MalibuModule.MalibuRegisterClass ' 'DTB_EN',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public MISC_ADC_TELEM_BYPASS As MalibuModule.MalibuRegisterClass ' 'MISC_ADC_TELEM_BYPASS',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public MISC_ADC_PVIN_DIV_EN As MalibuModule.MalibuRegisterClass ' 'MISC_ADC_PVIN_DIV_EN',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public MISC_ADC_AAF_BYPASS As MalibuModule.MalibuRegisterClass ' 'MISC_ADC_AAF_BYPASS',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public MISC_ADC_FREEZE As MalibuModule.MalibuRegisterClass ' 'MISC_ADC_FREEZE',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public MISC_ADC_TEST_BYPASS As MalibuModule.MalibuRegisterClass ' 'MISC_ADC_TEST_BYPASS',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public MISC_ADC_TEST_CHNR As MalibuModule.MalibuRegisterClass ' 'MISC_ADC_TEST_CHNR',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public MISC_ADC_TEST_CYCNR As MalibuModule.MalibuRegisterClass ' 'MISC_ADC_TEST_CYCNR',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public MISC_ADC_TEST_SHNR As MalibuModule.MalibuRegisterClass ' 'MISC_ADC_TEST_SHNR',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public ATB_MUX_SEL As MalibuModule.MalibuRegisterClass ' 'ATB_MUX_SEL',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public ATB_BLOCK_SEL As MalibuModule.MalibuRegisterClass ' 'ATB_BLOCK_SEL',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public AFED_DTB_SEL As MalibuModule.MalibuRegisterClass ' 'AFED_DTB_SEL',/* Addr = 16h */Read/Write, /* Description = Text Document */
        Public LDO_TRIM_USER As MalibuModule.MalibuRegisterClass ' 'LDO_TRIM_USER',/* Addr = 16h */Read/Write, /* Description = User control for *vs_d register */

        ''' <summary>
        ''' VID_DIRECT_MODE and VID_DIRECT_VALUE work with VID_DIRECT_CLR_ON_0V_VID, which is
        ''' declared under the DISCONTINUOUS_CURRENCT_MODE marker above. The case given below covers
        ''' only CLR at 0 with MODE at 1.
        ''' </summary>
        Public VID_DIRECT_MODE As MalibuModule.MalibuRegisterClass ' 'VID_DIRECT_MODE',/* Addr = 16h */Read/Write, /* Description = When '1', vid_direct_value is used to set the voltage output instead of using the decoded svid value */
        Public VID_DIRECT_VALUE As MalibuModule.MalibuRegisterClass ' 'VID_DIRECT_VALUE',/* Addr = 16h */Read/Write, /* Description = Case 1: If VID_DIRECT_CLR_ON_0V_VID is 0 and VID_DIRECT_MODE is 1, SVID_VID_OFFSET is used to base control of the voltage output */
        Public FAULTS_DISABLE As MalibuModule.MalibuRegisterClass ' 'ID_FAULTS_DISABLE',/* Addr = 16h */Read/Write, /* Description = Faults Disable */

        Public RMAP_RO_SEL As MalibuModule.MalibuRegisterClass ' 'RMAP_RO_SEL',/* Addr = 16h */Read/Write, /* Description = This is set by SDL during read of NVM for SDL */
        Public I2C_PMB_ADDR_LOCK As MalibuModule.MalibuRegisterClass ' 'ID_I2C_PMB_ADDR_LOCK',/* Addr = 16h */Read/Write, /* Description = Locks the I2c_pmb address */
        Public DEBUG_LOCK As MalibuModule.MalibuRegisterClass ' 'ID_DEBUG_LOCK',/* Addr = 16h */Read/Write, /* Description = Locks the debug registers */
        Public TRIM_LOCK As MalibuModule.MalibuRegisterClass ' 'ID_TRIM_LOCK',/* Addr = 16h */Read/Write, /* Description = Locks the trim registers */
        ' SDL RO Section of RMAP:
        Public NVM_COMMAND As MalibuModule.MalibuRegisterClass ' SDL 0x30, /* Description = Initiates an NVM operation */
        ''' <summary>
        ''' TRIM_TRY_PASSWORD and USER_TRY_PASSWORD have no address of their own. The
        ''' nvm_command_try_password note ties them to NVM_COMMAND at SDL 0x30.
        ''' </summary>
        Public TRIM_TRY_PASSWORD As MalibuModule.MalibuRegisterClass
        ' nvm_command_try_password
        Public USER_TRY_PASSWORD As MalibuModule.MalibuRegisterClass ' nvm_command_try_password
        Public FPGA_RW_0 As MalibuModule.MalibuRegisterClass ' Text Document

        Public FPGA_RW_1 As MalibuModule.MalibuRegisterClass ' Text Document

        Public FPGA_RW_2 As MalibuModule.MalibuRegisterClass ' Text Document

        Public FPGA_RW_3 As MalibuModule.MalibuRegisterClass ' Text Document

        ''' <summary>
        ''' PMB_REVISION is a register object. PMBUS_REVISION in the PMBus block below is a plain
        ''' Integer, so the two names are not interchangeable even though they differ only by "US".
        ''' </summary>
        Public PMB_REVISION As MalibuModule.MalibuRegisterClass ' 'PMB_REVISION',/* Description = PMB Revision */
        Public PMB_CAPABILITY As MalibuModule.MalibuRegisterClass ' 'PMB_CAPABILITY',/* Description = PMB capabilities */
        Public RTL_RELEASE_YMDD As MalibuModule.MalibuRegisterClass ' 'RTL_RELEASE_YMDD',/* Description = Year Month Day Day */
        Public RTL_RELEASE_HHMM As MalibuModule.MalibuRegisterClass ' 'RTL_RELEASE_HHMM',/* Description = Hour Hour Minute Minute */
        ''' <summary>
        ''' SILICON_VER and PRODUCT_ID are separate from PRODUCT_ID_TRIM at SVID F1, which is a
        ''' trim-area field with a similar name.
        ''' </summary>
        Public SILICON_VER As MalibuModule.MalibuRegisterClass ' 'SILICON_VER',/* Description = Silicon version identifier */
        Public PRODUCT_ID As MalibuModule.MalibuRegisterClass ' Product ID     'PRODUCT_ID',/* Description = Product_ID is mapped from the NVM-climate+TRIM, or METAL + CONST */

        ' For sorting registers when System.Xml.Serialization.XmlSerializer.Serialize is called.

        '************************************************************************************
        '*** PMBus Registers
        '************************************************************************************

        ' These are the registers that are governed by the PMBus specification.
        ' Any changed register is stored into non-volatile memory, and recovered on reset.
        ' There are factory trim registers, and User Config. registers in the lower 256 register addresses.
        ' They are linked to the Write Protect Section command.
        End Class
    End Module
