Partial Module MalibuRegisterModule
    Partial Public Class MalibuRegister
#Region "Constructor and init"

        ''' <summary>
        ''' Constructor
        ''' </summary>
        ''' <remarks>
        ''' If you add a register here and want it to be acknowledged to the user
        ''' as an OTP register for programming, then you must add the address to the
        ''' <see cref="isOTP" /> list.
        ''' </remarks>
        Sub New()
            ' Section bounds are inclusive byte addresses. Registers are 16-bit words at even
            ' addresses, so each End is the last word's address plus one. For example, the last
            ' TRIM word is at 54 and covers bytes 54 and 55, so ComTrimEnd is 55. Bytes 56–63,
            ' 116–127 and 228–245 fall outside every range set here.
            ComCnfgStart = 0
            ComCnfgEnd = 3
            ComTrimStart = 4
            ComTrimEnd = 55
            ' 64–115 (0x40–0x73) is exactly the first block of isOTP. Changing these bounds
            ' without editing that list leaves the two out of step.
            ComUserStart = 64
            ComUserEnd = 115
            ComROStart = 128
            ComROEnd = 191
            ComRWStart = 192
            ComRWEnd = 227
            ' The user read-only block starts at 246, not at 228 where the rw block ends, so bytes
            ' 228–245 belong to no section.
            ComUserROStart = 246
            ComUserROEnd = 253
            ' Each entry gives the name, section, access, section number (0 cnfg, 1 trim, 2 usr, 3
            ' ro, 4 rw, 5 usrro, used consistently below), byte address of its 16-bit word, lowest
            ' bit, width and reset default. A field covers bits offset through offset+width-1, so
            ' offset+width must not exceed 16. Here 8+5 = 13 gives bits 12:8 and mask 0x1F00.
            ' Fields in the same word must not overlap; this one sits above cnfg_num_user_configs
            ' at bits 3:0, leaving bits 7:4 and 15:13 unused. The default must also fit the width.
            ' Five bits give image numbers 0–31, the same count as the 32-bit USER pointer at
            ' 180/182.
            CNFG_FIRST_USER_IMAGE = New MalibuModule.MalibuRegisterClass("cnfg_first_user_image", "cnfg", "RW", 0, 0, 8, 5, &H0, "Specify the first USER image that can be selected by the ADDR pin.This allows multi-config images to be reprogrammed.", False)
            ' The value is zero-based: N selects N+1 USER images, so the 4-bit maximum of 15 gives
            ' 16 images. An ADDR pin value above N restores no USER image, and
            ' nvm_bad_prog_pin_value at 168 bit 10 flags this.
            CNFG_NUM_USER_CONFIGS = New MalibuModule.MalibuRegisterClass("cnfg_num_user_configs", "cnfg", "RW", 0, 0, 0, 4, &H0, " Enables multiple USER configuration images in NVM. This register defines the number of USER images that can be selected by the ADDR pin at power-on. If the value specified by the ADDR pin exceeds this value, no USER image will be restored at reset. This register is zero-based. Set it to 1 for 2 USER images.Set it to 0 for 1 USER image, which effectively disables the multi-config feature.", False)
            ' Word 2 holds cnfg_gpr_0 in bits 15:8 and package_config in bits 1:0; bits 7:2 are
            ' unused.
            CNFG_GPR_0 = New MalibuModule.MalibuRegisterClass("cnfg_gpr_0", "cnfg", "RW", 0, 2, 8, 8, &H0, "general-purpose register.", False)
            ' package_config changes which pins carry SVID and I2C/PMBus, as the notes on the
            ' input-level fields at 90 state.
            PACKAGE_CONFIG = New MalibuModule.MalibuRegisterClass("package_config", "cnfg", "RW", 0, 2, 0, 2, &H0, "", False)
            ' Word 4 holds six single-bit controls in bits 13:8 and bandgap_trim in bits 6:0, with
            ' bits 15:14 and 7 unused. With bits 12–8 defaulting to 1, the word resets to 0x1F00.
            BG_CC_X2_TRIM = New MalibuModule.MalibuRegisterClass("bg_cc_x2_trim", "trim", "RW", 1, 4, 13, 1, &H0, "Curvature correction enhanced by factor 2.", True)
            BG_CHOP_EN = New MalibuModule.MalibuRegisterClass("bg_chop_en", "trim", "RW", 1, 4, 12, 1, &H1, "Enable bandgap chopping.", True)
            BG_NOTCH_EN = New MalibuModule.MalibuRegisterClass("bg_notch_en", "trim", "RW", 1, 4, 11, 1, &H1, "Enable the bandgap notch filter.", True)
            BG_AMP2_CHOP_EN = New MalibuModule.MalibuRegisterClass("bg_amp2_chop_en", "trim", "RW", 1, 4, 10, 1, &H1, "Enable bandgap buffer chopping.", True)
            BG_AMP2_NOTCH_EN = New MalibuModule.MalibuRegisterClass("bg_amp2_notch_en", "trim", "RW", 1, 4, 9, 1, &H1, "Enable bandgap buffer notch filter.", True)
            BG_CC_EN = New MalibuModule.MalibuRegisterClass("bg_cc_en", "trim", "RW", 1, 4, 8, 1, &H1, "Enable bandgap curvature correction.", True)
            BANDGAP_TRIM = New MalibuModule.MalibuRegisterClass("bandgap_trim", "trim", "RW", 1, 4, 0, 7, &H0, "Trim for the high precision bandgap.", True)
            ' Word 6 is fully used: mask 0xF000 for bg_buff_trim and 0x0FFF for bg_cc_trim.
            BG_BUFF_TRIM = New MalibuModule.MalibuRegisterClass("bg_buff_trim", "trim", "RW", 1, 6, 12, 4, &H0, "trim buffered v_ref_1p201, of course.", True)
            BG_CC_TRIM = New MalibuModule.MalibuRegisterClass("bg_cc_trim", "trim", "RW", 1, 6, 0, 12, &H0, "Trim bits for curvature correction.", True)
            ' Word 8 splits into a gain byte and an offset byte. The 0xF0 gain default makes the
            ' reset word 0xF000.
            CSA_INP_GAIN_TRIM = New MalibuModule.MalibuRegisterClass("csa_inp_gain_trim", "trim", "RW", 1, 8, 8, 8, &HF0, "(Isense) Gain trim of the first stage amplifier.", True)
            CSA_INP_OFFSET_TRIM = New MalibuModule.MalibuRegisterClass("csa_inp_offset_trim", "trim", "RW", 1, 8, 0, 8, &H0, "(Isense) Offset trim of the first stage amplifier.", True)
            ' Word 10 uses bits 15:11, 10:8, 7:6, 5:4 and 2:0; bit 3 is unused.
            CSA_ZCD_TRIM = New MalibuModule.MalibuRegisterClass("csa_zcd_trim", "trim", "RW", 1, 10, 11, 5, &H0, "(Isense) Offset trim for the zero cross detect.", True)
            CSA_SLOPE_CORR = New MalibuModule.MalibuRegisterClass("csa_slope_corr", "trim", "RW", 1, 10, 8, 3, &H0, "(Isense) adjust slope correction.", False)
            ' Codes map as 1.0 + 0.5 × code: 0 gives 1.0 and 3 gives 2.5, which fills the 2-bit
            ' range exactly.
            CSA_GAIN_ADJUST = New MalibuModule.MalibuRegisterClass("csa_gain_adjust", "trim", "RW", 1, 10, 6, 2, &H0, "(Isense) coarse adjustment of gain at test. Resolution 0.5, range 1.0 to 2.5.", False)
            CSA_TRIM_IOUTFLT = New MalibuModule.MalibuRegisterClass("csa_trim_ioutflt", "trim", "RW", 1, 10, 4, 2, &H0, "(Isense) Adjustment of anti aliasing filter.", True)
            CSA_TRIM_TIMING = New MalibuModule.MalibuRegisterClass("csa_trim_timing", "trim", "RW", 1, 10, 0, 3, &H0, "(Isense) Configuration to optimize timing of the current sense.", True)
            ' Word 12 is fully used and resets to 0x7A37: 0x7 << 12, 0xA << 8, and floor_park 0x37
            ' in bits 5:0.
            DTC_HL_SEL = New MalibuModule.MalibuRegisterClass("dtc_hl_sel", "trim", "RW", 1, 12, 12, 4, &H7, "(gate_ctrl) High to low dead time trim.", True)
            DTC_LH_SEL = New MalibuModule.MalibuRegisterClass("dtc_lh_sel", "trim", "RW", 1, 12, 8, 4, &HA, "(gate_ctrl) Low to high dead time trim.", True)
            COT_EN_CHOP_AMP = New MalibuModule.MalibuRegisterClass("cot_en_chop_amp", "trim", "RW", 1, 12, 7, 1, &H0, "(cot) Enables the chop for the opamp which generates the idac reference.", True)
            COT_EN_CHOP_MIR = New MalibuModule.MalibuRegisterClass("cot_en_chop_mir", "trim", "RW", 1, 12, 6, 1, &H0, "(cot) Enables the chop for current mirror which generates the idac reference.", True)
            ' 0x37 is 55 codes × 0.75 mV = 41.25 mV above code 0, out of a 63-code span of 47.25
            ' mV.
            COT_FLOOR_PARK_TRIM = New MalibuModule.MalibuRegisterClass("cot_floor_park_trim", "trim", "RW", 1, 12, 0, 6, &H37, "(cot) Trimming floor parking levels. Resolution 0.75 mV.", True)
            ' Word 14 resets to 0x2000 from cot_vid_vos; bit 15 is unused.
            COT_OFFS_CORR_EN = New MalibuModule.MalibuRegisterClass("cot_offs_corr_en", "trim", "RW", 1, 14, 14, 1, &H0, "(cot) Enables the auto-zero offset correction for the floor and park amps.", True)
            ' 0x20 = 32 is the middle of the 6-bit 0–63 range. At 0.625 mV per step, the full span
            ' is 39.375 mV.
            COT_VID_VOS = New MalibuModule.MalibuRegisterClass("cot_vid_vos", "trim", "RW", 1, 14, 8, 6, &H20, "(cot) Analog offset DAC. AFE + Floor amp offset correction. Resolution: 0.625mV.Setpoint offset will be trimmed digitally, this trim is needed in case of DNL Bist.", True)
            COT_TON_TRIM = New MalibuModule.MalibuRegisterClass("cot_ton_trim", "trim", "RW", 1, 14, 4, 4, &H0, "(cot) Ton trim.", True)
            OCP_TMP_COMP = New MalibuModule.MalibuRegisterClass("ocp_tmp_comp", "trim", "RW", 1, 14, 0, 4, &H0, "check with Morgan.", True)
            ' Word 16 uses bits 14:10, 9:4 and 3:0; bit 15 is unused.
            IBIAS_EXT_TRIM = New MalibuModule.MalibuRegisterClass("ibias_ext_trim", "trim", "RW", 1, 16, 10, 5, &H0, "Trim bits for the current sources (15 and 105 uA) for external resistors.", True)
            D2A_IIN_OFFSET = New MalibuModule.MalibuRegisterClass("d2a_iin_offset", "trim", "RW", 1, 16, 4, 6, &H0, "Isense analog offset trim (~6.6mV range, input referred).", False)
            D2A_IIN_GAIN = New MalibuModule.MalibuRegisterClass("d2a_iin_gain", "trim", "RW", 1, 16, 0, 4, &H0, "Isense analog gain trim.", False)
            OCP_GAIN_TRIM = New MalibuModule.MalibuRegisterClass("ocp_gain_trim", "trim", "RW", 1, 18, 8, 7, &H0, "(Isense) Gain trim of the analog OCP threshold based on Rdson.", True)
            OCP_OFFSET_TRIM = New MalibuModule.MalibuRegisterClass("ocp_offset_trim", "trim", "RW", 1, 18, 0, 8, &H0, "(Isense) Offset trim of the OCP comparator.", True)
            ' Word 20 resets to 0x871C: bit 15 set, fine trim 7 in bits 11:8, coarse trim 0x1C in
            ' bits 5:0. Bits 7:6 are unused.
            DRV_SLICE_EN_HS = New MalibuModule.MalibuRegisterClass("drv_slice_en_hs", "trim", "RW", 1, 20, 15, 1, &H1, "Sets gate driver strength. One slice is always on. The other gate h pmos slice can be switched on and off by this signal.", False)
            OSC_TCC_MODE = New MalibuModule.MalibuRegisterClass("osc_tcc_mode", "trim", "RW", 1, 20, 14, 1, &H0, "(osc) Temperature compensation mode (0=pTAT, 1=CTAT).", True)
            OSC_TCC_SEL = New MalibuModule.MalibuRegisterClass("osc_tcc_sel", "trim", "RW", 1, 20, 13, 1, &H0, "(osc) Extent of temperature compensation (0= gradual TC, 1= steeper TC).", True)
            OSC_TCC_EN = New MalibuModule.MalibuRegisterClass("osc_tcc_en", "trim", "RW", 1, 20, 12, 1, &H0, "(osc) Enable temperature compensation.", True)
            ' The fine default 7 sits in the 0–15 range and the coarse default 0x1C = 28 in the
            ' 0–63 range.
            OSC_FINE_SEL = New MalibuModule.MalibuRegisterClass("osc_fine_sel", "trim", "RW", 1, 20, 8, 4, &H7, "Oscillator fine trim centered @ 96MHz for midscale.", True)
            OSC_COARSE_SEL = New MalibuModule.MalibuRegisterClass("osc_coarse_sel", "trim", "RW", 1, 20, 0, 6, &H1C, "Oscillator coarse trim centered @ 96MHz for midscale.", True)
            ' In the sM.F and uM.F notation, the width is M+F and one LSB is 2^-F. Here s-3.10
            ' gives 7 bits: a two's-complement value of −64..63 times 1/1024, about −0.0625 to
            ' +0.0615.
            AFE_DIG_GAIN_TRIM = New MalibuModule.MalibuRegisterClass("afe_dig_gain_trim", "trim", "RW", 1, 22, 8, 7, &H0, "(afed) s-3.10", True)
            ' s5.1 gives 6 bits: −32..31 × 0.5 = −16 to 15.5. Raw 0x3F is −0.5 and raw 0x20 is
            ' −16.
            AFE_DIG_OFFSET_TRIM = New MalibuModule.MalibuRegisterClass("afe_dig_offset_trim", "trim", "RW", 1, 22, 0, 6, &H0, "(afed) range -16 to 15.5, resolution 0.5 (s5.1).", True)
            ' This is a 6-bit two's-complement value: −32..31 steps of 1/256 mV/°C.
            TEMP_GAIN_TRIM_DIG = New MalibuModule.MalibuRegisterClass("temp_gain_trim_dig", "trim", "RW", 1, 24, 8, 6, &H0, "Digital temperature gain trim. Signed, resolution 1/256 mV/&deg;C, range +/- 12.5%.", True)
            ' s6.2 gives 8 bits. The default 0xEE = 238 is 238 − 256 = −18, times 0.25 = −4.5 ADC
            ' codes. Word 24 resets to 0x00EE.
            IOUT_OFFSET_TRIM = New MalibuModule.MalibuRegisterClass("iout_offset_trim", "trim", "RW", 1, 24, 0, 8, &HEE, "Signed IOUT offset trim. Resolution is [s6.2] in ADC codes.", True)
            ' u-2.13 gives 11 bits with an LSB of 2^-13. The default 0x469 = 1129 is 1129/8192 ≈
            ' 0.1378, and the maximum is 2047/8192 ≈ 0.2499. Bits 15:11 of word 26 are unused.
            IOUT_GAIN_TRIM = New MalibuModule.MalibuRegisterClass("iout_gain_trim", "trim", "RW", 1, 26, 0, 11, &H469, "Combined gain for IOUT calculation, equal to (2.4/(2048*Rdson*Gain). Resolution is [u-2.13].", False)
            ' u-6.10 gives 4 bits of 1/1024, so the default 8 is 0.0078125. Word 28 resets to
            ' 0x8807 with this entry and the next two.
            IOUT_TEMP_COMPENSATION_A = New MalibuModule.MalibuRegisterClass("iout_temp_compensation_a", "trim", "RW", 1, 28, 12, 4, &H8, "tc_A, [u-6.10].", False)
            ' u-3.7 gives 4 bits of 1/128, so the default 8 is 0.0625.
            IOUT_TEMP_COMPENSATION_B = New MalibuModule.MalibuRegisterClass("iout_temp_compensation_b", "trim", "RW", 1, 28, 8, 4, &H8, "Used to calculate an IOUT-compensated temperature adjustment. tc_B, [u-3.7].comp_temp = tc_A*Iout^2 + tc_B*Iout", False)
            ' The coefficient is rdson_tc/8192: the default 7 is about 0.000854, and the 6-bit
            ' maximum 63 is about 0.00769. Bits 7:6 are unused.
            RDSON_TC = New MalibuModule.MalibuRegisterClass("rdson_tc", "trim", "RW", 1, 28, 0, 6, &H7, "Temperature coefficient for Rdson. Actual coefficient is rdson_tc/2^13. Used to calculate output current.", False)
            ' This is a 6-bit signed value times 4.6875 mV: −32 is −150 mV and +31 is +145.3125
            ' mV.
            TEMP_OFFSET_TRIM_DIG = New MalibuModule.MalibuRegisterClass("temp_offset_trim_dig", "trim", "RW", 1, 30, 8, 6, &H0, "Digital temperature offset trim. Signed, resolution 4.6875mV (4 ADC codes, ~1 &deg;C) .", True)
            ' This is 5-bit two's complement: 0x10 is −16, 0x0F is +15 and 0x1F is −1.
            VOUT_GND_TELEM_TRIM = New MalibuModule.MalibuRegisterClass("vout_gnd_telem_trim", "trim", "RW", 1, 30, 0, 5, &H0, "Signed trim for the (VOUT - GND) measurement. -16 to +15 ADC codes.", True)
            ' u6.3 is 9 bits of 1/8, with a maximum of 511/8 = 63.875. The defaults decode to vs_a
            ' 0x38 = 7.0, vs_b 0x98 = 19.0, vs_c 0x48 = 9.0 and vs_d 0xE8 = 29.0.
            VS_A = New MalibuModule.MalibuRegisterClass("vs_a", "trim", "RW", 1, 32, 0, 9, &H38, "One of 4 coefficients used to calculate the change in RDSon due to a change in VDRV voltage (VCC) on Q2. [u6.3].", False)
            ' Word 34 holds bit 15, bits 14:12 and bits 8:0; bits 11:9 are unused. It resets to
            ' 0x0098.
            AFE_STARTUP_PULSE_WIDTH = New MalibuModule.MalibuRegisterClass("afe_startup_pulse_width", "trim", "RW", 1, 34, 15, 1, &H0, "(afe) Set the width of the AFED startup pulse to 160ns (0) or 320ns (1).", False)
            AFE_CHOP_FREQ = New MalibuModule.MalibuRegisterClass("afe_chop_freq", "trim", "RW", 1, 34, 12, 3, &H0, "(afe) Modulate the chop frequency.  ", False)
            VS_B = New MalibuModule.MalibuRegisterClass("vs_b", "trim", "RW", 1, 34, 0, 9, &H98, "see vs_a. Resolution is [u6.3].", False)
            VS_C = New MalibuModule.MalibuRegisterClass("vs_c", "trim", "RW", 1, 36, 0, 9, &H48, "see vs_a. Resolution is [u6.3].", False)
            ' Word 38 holds ldo_trim in bits 15:12 and vs_d in bits 8:0. ldo_trim_user at 206 bits
            ' 3:0 carries the same help text and width.
            LDO_TRIM = New MalibuModule.MalibuRegisterClass("ldo_trim", "trim", "RW", 1, 38, 12, 4, &H0, "Trim bits for VDDD 1.2 V LDO.  Resolution is 23.06mV, range is 999.84mV to 1.395V.", True)
            VS_D = New MalibuModule.MalibuRegisterClass("vs_d", "trim", "RW", 1, 38, 0, 9, &HE8, "see vs_a. Resolution is [u6.3].", False)
            ' Channel n takes one word at 40 + 2n, with gain in the high byte and offset in the
            ' low byte. Channel 3 is therefore at 46.
            MISC_ADC_CH0_GAIN = New MalibuModule.MalibuRegisterClass("misc_adc_ch0_gain", "trim", "RW", 1, 40, 8, 8, &H0, "Gain trim for ADC channel 0.", True)
            MISC_ADC_CH0_OFFSET = New MalibuModule.MalibuRegisterClass("misc_adc_ch0_offset", "trim", "RW", 1, 40, 0, 8, &H0, "Offset trim for ADC channel 0.", True)
            MISC_ADC_CH1_GAIN = New MalibuModule.MalibuRegisterClass("misc_adc_ch1_gain", "trim", "RW", 1, 42, 8, 8, &H0, "Gain trim for ADC channel 1.", True)
            MISC_ADC_CH1_OFFSET = New MalibuModule.MalibuRegisterClass("misc_adc_ch1_offset", "trim", "RW", 1, 42, 0, 8, &H0, "Offset trim for ADC channel 1.", True)
            MISC_ADC_CH2_GAIN = New MalibuModule.MalibuRegisterClass("misc_adc_ch2_gain", "trim", "RW", 1, 44, 8, 8, &H0, "Gain trim for ADC channel 2.", True)
            MISC_ADC_CH2_OFFSET = New MalibuModule.MalibuRegisterClass("misc_adc_ch2_offset", "trim", "RW", 1, 44, 0, 8, &H0, "Offset trim for ADC channel 2.", True)
            MISC_ADC_CH3_GAIN = New MalibuModule.MalibuRegisterClass("misc_adc_ch3_gain", "trim", "RW", 1, 46, 8, 8, &H0, "Gain trim for ADC channel 3.", True)
            MISC_ADC_CH3_OFFSET = New MalibuModule.MalibuRegisterClass("misc_adc_ch3_offset", "trim", "RW", 1, 46, 0, 8, &H0, "Offset trim for ADC channel 3.", True)
            MISC_ADC_CH4_GAIN = New MalibuModule.MalibuRegisterClass("misc_adc_ch4_gain", "trim", "RW", 1, 48, 8, 8, &H0, "Gain trim for ADC channel 4.", True)
            MISC_ADC_CH4_OFFSET = New MalibuModule.MalibuRegisterClass("misc_adc_ch4_offset", "trim", "RW", 1, 48, 0, 8, &H0, "Offset trim for ADC channel 4.", True)
            MISC_ADC_CH5_GAIN = New MalibuModule.MalibuRegisterClass("misc_adc_ch5_gain", "trim", "RW", 1, 50, 8, 8, &H0, "Gain trim for ADC channel 5.", True)
            MISC_ADC_CH5_OFFSET = New MalibuModule.MalibuRegisterClass("misc_adc_ch5_offset", "trim", "RW", 1, 50, 0, 8, &H0, "Offset trim for ADC channel 5.", True)
            GPR_TRIM_0 = New MalibuModule.MalibuRegisterClass("gpr_trim_0", "trim", "RW", 1, 52, 8, 8, &H0, "General purpose register.", False)
            ' When pmb_mfr_model at 108 is zero, a MFR_MODEL read returns this byte instead. Word
            ' 52 puts gpr_trim_0 in the high byte.
            PRODUCT_ID_TRIM = New MalibuModule.MalibuRegisterClass("product_id_trim", "trim", "RW", 1, 52, 0, 8, &H82, "Malibu product ID.", False)
            ' trim_password is the last TRIM word (bytes 54–55, hence ComTrimEnd = 55). While it
            ' is nonzero, the TRIM section and some rw registers stay write-protected until
            ' trim_try_password at 216 holds the same value. trim_password_correct at 130 bit 15
            ' reports that match. This password controls writes only; read protection uses
            ' user_password.
            TRIM_PASSWORD = New MalibuModule.MalibuRegisterClass("trim_password", "trim", "RW", 1, 54, 0, 16, &H0, "  A 16 bit password that provides read/write protection for the TRIM section in all REGMAPs, and  some of the read/write registers in REGMAP Common.    This register resets to zero, which is the default password.Once the password is set, access protection is enabled until trim_try_password is set to the same value.", False)
            ' Word 64 holds two 7-bit addresses, I2C in bits 14:8 and PMBus in bits 6:0, with bits
            ' 15 and 7 unused; it resets to 0x1040. i2c_pmb_addr_lock, which resets to 1, blocks
            ' writes to both, and both bytes (0x40, 0x41) are in isOTP. Writing 0 here selects
            ' address 0x0A.
            I2C_DEVICE_ADDR = New MalibuModule.MalibuRegisterClass("i2c_device_addr", "usr", "RW", 2, 64, 8, 7, &H10, "  Sets the I2C device address.  In test mode, the device address is forced to 0x0A (7-bit address).  If this register is set to 0, the test address (0x0A) will be selected.  Reserved I2C addresses should be avoided: (0x00 to 0x07), 0x08, 0x0c, 0x28, 0x37, 0x61, (0x78 to 0x7F).All registers at this address are protected by the i2c_pmb_addr_lock register.", False)
            ' Zero disables the PMBus interface, so the chip is then reachable only by I2C.
            PMB_DEVICE_ADDR = New MalibuModule.MalibuRegisterClass("pmb_device_addr", "usr", "RW", 2, 64, 0, 7, &H40, "  The chip PMBus address. Setting the address to zero disables the interface.Recommended addresses are 0x40-0x47 and 0x70-0x77.", False)
            ' Word 66 uses bits 14:0; bit 15 is unused. It resets to 0x001F from din_hold at bit 4
            ' and the two deglitch fields at 3:2 and 1:0.
            PMB_PAGE_PLUS_LATCH_NEW_PAGE = New MalibuModule.MalibuRegisterClass("pmb_page_plus_latch_new_page", "usr", "RW", 2, 66, 14, 1, &H0, "By default, the page specified during a PAGE_PLUS_READ or PAGE_PLUS_WRITE command is only used for that single transfer.  The PAGE command value remains the same before and after a PAGE_PLUS command.When this bit is asserted, the PAGE command value will be changed to the page value specified in the PAGE_PLUS command.", False)
            PMB_NO_CML_ON_BUS_SCAN = New MalibuModule.MalibuRegisterClass("pmb_no_cml_on_bus_scan", "usr", "RW", 2, 66, 13, 1, &H0, "Set this to prevent CML faults for too-short commands produced by unenlightened I2C/PMBus bus scans.", False)
            ' With this set, a tool polling during an NVM program or restore will see NAKs until
            ' the operation finishes.
            PMB_NAK_WHILE_NVM_BUSY = New MalibuModule.MalibuRegisterClass("pmb_nak_while_nvm_busy", "usr", "RW", 2, 66, 12, 1, &H0, "When set, the PMBus interface will NAK all commands while the NVM is being accessed.", False)
            PMB_SALERT_DISABLE = New MalibuModule.MalibuRegisterClass("pmb_salert_disable", "usr", "RW", 2, 66, 11, 1, &H0, "If this bit is set, the SALERT signal will not be asserted.", False)
            PMB_TIMEOUT_DISABLE = New MalibuModule.MalibuRegisterClass("pmb_timeout_disable", "usr", "RW", 2, 66, 10, 1, &H0, "For debug only. Disable the PMBus timeout monitor.", False)
            PMB_PEC_MODE = New MalibuModule.MalibuRegisterClass("pmb_pec_mode", "usr", "RW", 2, 66, 8, 2, &H0, "A 16-bit password that provides read/write protection for the USER section in all REGMAPs.  Use of this password is enabled by the Protect Section registers.    This register resets to zero, which is the default password. Once the password is set, access protection is enableduntil user_try_password is set to the same value", False)
            I2C_INPUT_DLY_SEL = New MalibuModule.MalibuRegisterClass("i2c_input_dly_sel", "usr", "RW", 2, 66, 7, 1, &H0, "Select a delay of either 360ns (0) or 50ns (1) on the delayed versions of the I2C SCL and SDA input signals.", False)
            ' While this bit is 0 (the default), addr_pin_value at 160 is added to both addresses.
            ' Pin value 3 turns the defaults into I2C 0x13 and PMBus 0x43.
            I2C_DISABLE_ADDR_OFFSET = New MalibuModule.MalibuRegisterClass("i2c_disable_addr_offset", "usr", "RW", 2, 66, 6, 1, &H0, "When this bit is 0, the value in addr_pin_value is added to  both i2c_device_addr and pmb_device_addrto set the device addresses. This allows multiple devices on the same bus to have unique device addresses.", False)
            I2C_ADD_DOUT_HOLD = New MalibuModule.MalibuRegisterClass("i2c_add_dout_hold", "usr", "RW", 2, 66, 5, 1, &H0, "Set this bit to provide additional hold time (SCL to SDA) for outgoing I2C data.", False)
            I2C_ADD_DIN_HOLD = New MalibuModule.MalibuRegisterClass("i2c_add_din_hold", "usr", "RW", 2, 66, 4, 1, &H1, "Set this bit to provide additional hold time (SCL to SDA) for incoming I2C data. Enable this when themaster provides insufficient hold time. Disable this when you want to run fast.", False)
            I2C_SCL_DEGLITCH_EN = New MalibuModule.MalibuRegisterClass("i2c_scl_deglitch_en", "usr", "RW", 2, 66, 2, 2, &H3, "Enable the digital SCL deglitcher.  ", False)
            ' Keep this equal to i2c_scl_deglitch_en; both default to 3.
            I2C_SDA_DEGLITCH_EN = New MalibuModule.MalibuRegisterClass("i2c_sda_deglitch_en", "usr", "RW", 2, 66, 0, 2, &H3, "Enable the digital SDA deglitcher. Note: both deglitchers should be set to the same value.", False)
            ' Word 68 uses bits 15:13, 12:8, 7:6 and 1:0, with bits 5:2 unused. It resets to
            ' 0x0901.
            SVID_MODE = New MalibuModule.MalibuRegisterClass("svid_mode", "usr", "RW", 2, 68, 15, 1, &H0, "When this bit is 0, VOUT is controlled by PMBus. When this bit is 1, VOUT is controlled by SVID.", False)
            SVID_VID_RES = New MalibuModule.MalibuRegisterClass("svid_vid_res", "usr", "RW", 2, 68, 14, 1, &H0, "This register is used to select the VID resolution (0= 5mV, 1= 10mV) in SVID modes that do not define the resolution explicitly.", False)
            SVID_RES_OVERRIDE_PIN = New MalibuModule.MalibuRegisterClass("svid_res_override_pin", "usr", "RW", 2, 68, 13, 1, &H0, "  Contoso device only: the VID resolution is set by resistor values on the TON/MODE and VBT pins. If this bit is set, the VID resolutionis set by a combination of the svid_protocol_id and svid_vid_res registers.", False)
            ' This field is 5 bits, but pin_calc_svid_protocol_id at 158 holds only the low 4.
            SVID_PROTOCOL_ID = New MalibuModule.MalibuRegisterClass("svid_protocol_id", "usr", "RW", 2, 68, 8, 5, &H9, "  SVID register 05h: Protocol ID Register.  In VR12.n and IMVPn modes, the VID table resolution is specified in register svid_vid_res  ", False)
            VR13_HC_SUPPORT = New MalibuModule.MalibuRegisterClass("vr13_hc_support", "usr", "RW", 2, 68, 7, 1, &H0, "VR13.HC mode supported.", False)
            VR13_HC_ACTIVE = New MalibuModule.MalibuRegisterClass("vr13_hc_active", "usr", "RW", 2, 68, 6, 1, &H0, "VR13.HC mode activated.", False)
            SVID_SLEW_RATE_SLOW = New MalibuModule.MalibuRegisterClass("svid_slew_rate_slow", "usr", "RW", 2, 68, 0, 2, &H1, "Set the SVID slow slew rate to a fracton of the fast slew rate. See also svid_slew_rate_slow_dflt  ", False)
            ' Word 70 resets to 0x9003, and bit 2 is unused.
            SVID_EN_TO_VRRDY_LATENCY = New MalibuModule.MalibuRegisterClass("svid_en_to_vrrdy_latency", "usr", "RW", 2, 70, 14, 2, &H2, "This value is reported in SVID register 0x2D. It indicates the time from EN to when we are ready to accept SVID commands.  ", False)
            ' svid_slew_rate_slow returns to this default when ENABLE deasserts, so a value
            ' written there does not survive an enable cycle.
            SVID_SLEW_RATE_SLOW_DFLT = New MalibuModule.MalibuRegisterClass("svid_slew_rate_slow_dflt", "usr", "RW", 2, 70, 12, 2, &H1, "the default Slow Slew Rate value. The slew rate is reset when ENABLE is deasserted. ", False)
            SVID_SLEW_RATE_FAST = New MalibuModule.MalibuRegisterClass("svid_slew_rate_fast", "usr", "RW", 2, 70, 8, 4, &H0, "Set the output slew rate.  ", False)
            ' Takes effect only when svid_addr_override_pin is set; otherwise the ADDR pin sets
            ' the SVID address.
            SVID_LOCAL_ADDRESS = New MalibuModule.MalibuRegisterClass("svid_local_address", "usr", "RW", 2, 70, 4, 4, &H0, "The SVID address to which this device will respond.", False)
            SVID_ADDR_OVERRIDE_PIN = New MalibuModule.MalibuRegisterClass("svid_addr_override_pin", "usr", "RW", 2, 70, 3, 1, &H0, "Contoso device only: the SVID slave address is taken from the ADDR pin by default.Set this bit to use the svid_local_addresss register instead of the pin value.", False)
            SVID_ALLCALL_ACT = New MalibuModule.MalibuRegisterClass("svid_allcall_act", "usr", "RW", 2, 70, 0, 2, &H3, "SVID register 0Fh: all-call response register.  ", False)
            ' Word 72 holds vboot in bits 15:8 and multi_vr_cfg in bits 2:0. For vboot, the codes
            ' 0x00, 0x01 and 0xFF are not allowed, and 0 V is written as 0xFE.
            SVID_VBOOT = New MalibuModule.MalibuRegisterClass("svid_vboot", "usr", "RW", 2, 72, 8, 8, &H0, "  SVID register 26h: the Vboot voltage during start-up. The values 0x00, 0x01 and 0xFF are not allowed.0V can be set by using the value 0xFE. Values are in VID resolution.", False)
            SVID_MULTI_VR_CFG = New MalibuModule.MalibuRegisterClass("svid_multi_vr_cfg", "usr", "RW", 2, 72, 0, 3, &H1, "SVID register 34h. ", False)
            SVID_VID_MAX = New MalibuModule.MalibuRegisterClass("svid_vid_max", "usr", "RW", 2, 74, 8, 8, &HFB, "SVID register 30h: maximum VID value that will be accepted at the SVID interface.", False)
            ' This is 8-bit two's complement: 0xFF is −1 step, 0x7F is +127 and 0x80 is −128.
            SVID_VID_OFFSET = New MalibuModule.MalibuRegisterClass("svid_vid_offset", "usr", "RW", 2, 74, 0, 8, &H0, "SVID register 33h: offset in VID steps added to the VID. 2s complement.", False)
            ' icc_max occupies bits 13:8, so the default 0x3F = 63 A is also its maximum.
            ' pwr_in_max at 2 W per LSB tops out at 510 W.
            SVID_ICC_MAX = New MalibuModule.MalibuRegisterClass("svid_icc_max", "usr", "RW", 2, 76, 8, 6, &H3F, "SVID register 21h: the maximum total Icc the platform supports. Values are in 1A resolution.", False)
            SVID_PWR_IN_MAX = New MalibuModule.MalibuRegisterClass("svid_pwr_in_max", "usr", "RW", 2, 76, 0, 8, &H0, "SVID register 2Eh. Used for SVID input power ratio calculation. 2W/LSB.", False)
            ' u8.-1 means 8 bits with an LSB of 2, so the default 0x80 = 128 stands for 256. The
            ' next field is u8.-2 with an LSB of 4, so its maximum is 1020.
            SVID_PIN_ALERT_THRESH = New MalibuModule.MalibuRegisterClass("svid_pin_alert_thresh", "usr", "RW", 2, 78, 8, 8, &H80, "SVID register 2Fh. VR13 or IMPV8 modes only. [u8.-1].", False)
            SVID_PIN_ALERT_THRESH_ADD = New MalibuModule.MalibuRegisterClass("svid_pin_alert_thresh_add", "usr", "RW", 2, 78, 0, 8, &H0, "SVID register 52h. When VR13 HC mode is activated in VR13 or IMPV8 modes. [u8.-2].", False)
            ' Word 80 is fully used and resets to 0x2406.
            SVID_DECAY_STEP_SIZE = New MalibuModule.MalibuRegisterClass("svid_decay_step_size", "usr", "RW", 2, 80, 14, 2, &H0, "SVID mode: in decay, step the VDAC down to approximate the VOUT decay.  ", False)
            ' The chip adds 64 °C, so the default 0x24 = 36 means 100 °C and the 6-bit maximum 63
            ' means 127 °C.
            SVID_TEMP_MAX = New MalibuModule.MalibuRegisterClass("svid_temp_max", "usr", "RW", 2, 80, 8, 6, &H24, "SVID register 22h: the maximum temperature that the platform supports, and the level at which the SVID Thermal Alert asserts.This value should be added to 64&deg;C. Values are in 1 &deg;C resolution.", False)
            ' 255 × 166 ns is about 42.3 µs. The default 6 is about 1 µs, and 0 and 1 both disable
            ' the timeout.
            SVID_TIMEOUT_VALUE = New MalibuModule.MalibuRegisterClass("svid_timeout_value", "usr", "RW", 2, 80, 0, 8, &H6, "SVID timeout value. Resolution is 166ns, range is 42.5usec. A value of 0 or 1 disables the timeout.", False)
            ' Word 82 uses bits 13:12, 11:8, 5:4 and 3:0. Here the code is the DAC-code offset
            ' minus one, so 2 means 3 codes.
            SVID_VOUT_PG_OFFSET_SEL = New MalibuModule.MalibuRegisterClass("svid_vout_pg_offset_sel", "usr", "RW", 2, 82, 12, 2, &H0, "Select the value for the offset (from VOUT) at which to assert VR_READY in SVID mode.0= 1 DAC code, 1= 2 DAC codes, 2= 3 DAC codes, 3= 4 DAC codes.", False)
            ' Four bits of 1/16 A reach at most 0.9375 A.
            SVID_IIN_OFFSET = New MalibuModule.MalibuRegisterClass("svid_iin_offset", "usr", "RW", 2, 82, 8, 4, &H0, "SVID input current offset. Unsigned, Q = 1/16 A.", False)
            SVID_PHSHED_ACT = New MalibuModule.MalibuRegisterClass("svid_phshed_act", "usr", "RW", 2, 82, 4, 2, &H0, "SVID register 53h.", False)
            SVID_PHSHED_SUP = New MalibuModule.MalibuRegisterClass("svid_phshed_sup", "usr", "RW", 2, 82, 0, 4, &H0, "SVID register 52h.", False)
            ' Word 84 is fully used and resets to 0x1900 from negvren_sup 0x19.
            SVID_NEGVREN_ACT = New MalibuModule.MalibuRegisterClass("svid_negvren_act", "usr", "RW", 2, 84, 13, 3, &H0, "SVID register 55h.", False)
            SVID_NEGVREN_SUP = New MalibuModule.MalibuRegisterClass("svid_negvren_sup", "usr", "RW", 2, 84, 8, 5, &H19, "SVID register 54h.", False)
            SVID_CFG_FILE_ID = New MalibuModule.MalibuRegisterClass("svid_cfg_file_id", "usr", "RW", 2, 84, 0, 8, &H0, "SVID register 1Eh.", False)
            ' Word 86 is fully used and resets to 0x6740: bits 14, 13, 10, 9 and 8, plus
            ' vrrdy_delay 1 << 6.
            PS4_ENABLE = New MalibuModule.MalibuRegisterClass("ps4_enable", "usr", "RW", 2, 86, 15, 1, &H0, "Enable PS4 responses on the SVID bus.", False)
            PS4_DVID_OR_DECAY = New MalibuModule.MalibuRegisterClass("ps4_dvid_or_decay", "usr", "RW", 2, 86, 14, 1, &H1, "This bit controls whether we DVID down (0) or decay down (1) when we enter PS4.", False)
            SVID_ALERT_IN_DECAY = New MalibuModule.MalibuRegisterClass("svid_alert_in_decay", "usr", "RW", 2, 86, 13, 1, &H1, "The SVID Alert behavior during SVID Decay (0= don't assert, 1= assert).", False)
            SVID_ALERT_ON_0V = New MalibuModule.MalibuRegisterClass("svid_alert_on_0v", "usr", "RW", 2, 86, 12, 1, &H0, "When set, SVID Alert will be issued when VOUT reaches 0V.", False)
            SVID_AUTO_ALERT = New MalibuModule.MalibuRegisterClass("svid_auto_alert", "usr", "RW", 2, 86, 11, 1, &H0, "If enabled, ALERT will automatically assert every 384us.", False)
            SVID_HYSTERESIS_EN = New MalibuModule.MalibuRegisterClass("svid_hysteresis_en", "usr", "RW", 2, 86, 10, 1, &H1, "Enables hysteresis on the ICC_max and TEMP_max indicators used for SVID alert.", False)
            SVID_SETTLED_AFTER_DECAY_0V = New MalibuModule.MalibuRegisterClass("svid_settled_after_decay_0v", "usr", "RW", 2, 86, 9, 1, &H1, "If this bit is set, the VR settled bit in SVID Status1 register will be asserted after a VID decay to 0V.", False)
            SVID_V12_LOW_CLEAR_REGS_EN = New MalibuModule.MalibuRegisterClass("svid_v12_low_clear_regs_en", "usr", "RW", 2, 86, 8, 1, &H1, "Reset all the read/write registers in the SVID interface when VIN goes low.", False)
            ' Two bits of 1.2 µs give 0–3.6 µs; the default 1 is 1.2 µs.
            SVID_VRRDY_DELAY = New MalibuModule.MalibuRegisterClass("svid_vrrdy_delay", "usr", "RW", 2, 86, 6, 2, &H1, "Sets a delay between the time that the DAC reaches the target voltage, and the assertion of VR_Ready.Resolution is 1.2 us, range is 0 - 3.6 usec.", False)
            ' Six bits of 666.7 ns give a maximum of 63 × 666.7 ns ≈ 42.0 µs.
            SVID_ALERT_DELAY = New MalibuModule.MalibuRegisterClass("svid_alert_delay", "usr", "RW", 2, 86, 0, 6, &H0, "Sets a delay between the time that the DAC reaches the target voltage, and the assertion of ALERT_.Resolution is 666.7 ns, range is 0 - 42 usec.", False)
            ' Word 88 resets to 0x1100, and bit 15 is unused.
            SVID_TCO_DELAY_MODE = New MalibuModule.MalibuRegisterClass("svid_tco_delay_mode", "usr", "RW", 2, 88, 14, 1, &H0, "Enable adding the glitch-eater delay to the SVID data time to clock out (TCO).  0= data is clocked out on the pre-glitch-eater-clock.1= data is clocked out on the post-glitcher-eater-clock.", False)
            SVID_GLITCH_EATER_DEL = New MalibuModule.MalibuRegisterClass("svid_glitch_eater_del", "usr", "RW", 2, 88, 12, 2, &H1, "The maximum glitch pulse width that will be blocked on VCLK and VDIO.  ", False)
            SVID_DELAY_SEL = New MalibuModule.MalibuRegisterClass("svid_delay_sel", "usr", "RW", 2, 88, 10, 2, &H0, "Extra delay added to the SVID clock line before it reaches the core.  ", False)
            SVID_FILTER_CORNER = New MalibuModule.MalibuRegisterClass("svid_filter_corner", "usr", "RW", 2, 88, 8, 2, &H1, "Time constant of the RC filter on both the SVID clock and data signals.  ", False)
            PS3_EXIT_LATENCY = New MalibuModule.MalibuRegisterClass("ps3_exit_latency", "usr", "RW", 2, 88, 6, 2, &H0, "Specify the exit latency from ps3 (the time from receiving a command to exit ps3 to the time the voltage starts slewing).  ", False)
            ' Matters only while ps4_enable at 86 bit 15 is 0.
            PS4_ACK_RESPONSE = New MalibuModule.MalibuRegisterClass("ps4_ack_response", "usr", "RW", 2, 88, 5, 1, &H0, "If ps4_enable is off and we receive a PS4 command, we will either reject it (0) or acknowledge it (1).", False)
            SVID_DISABLE_PS_IN_DVID = New MalibuModule.MalibuRegisterClass("svid_disable_ps_in_dvid", "usr", "RW", 2, 88, 4, 1, &H0, "When this bit is 1, PS commands during DVID are rejected.When set to 0, PS commands are accepted during DVID in VR12.5 and rejected in VR12.", False)
            ' Pairs with the 3-bit value below (0–7), which applies only while this bit is set.
            SVID_PS_OVERRIDE = New MalibuModule.MalibuRegisterClass("svid_ps_override", "usr", "RW", 2, 88, 3, 1, &H0, "When set, force the Power State to the value in svid_ps_override_val.", False)
            SVID_PS_OVERRIDE_VAL = New MalibuModule.MalibuRegisterClass("svid_ps_override_val", "usr", "RW", 2, 88, 0, 3, &H0, "Manually force the Power State to the value in this register.", False)
            ' Word 90 uses bits 14, 13:12, 10, 9:8 and 4:1; bits 15, 11, 7:5 and 0 are unused. It
            ' resets to 0x7000.
            SVID_DRIVE_STRENGTH_CONTROL = New MalibuModule.MalibuRegisterClass("svid_drive_strength_control", "usr", "RW", 2, 90, 14, 1, &H1, "(pads) Driver strength control (0=weak/PMBus, 1=strong/SVID) for all SVID outputs.", False)
            SVID_INPUT_LEVEL_SEL = New MalibuModule.MalibuRegisterClass("svid_input_level_sel", "usr", "RW", 2, 90, 12, 2, &H3, "(pads) Input level (threshold) select for the SVID VCLK and VDIO pins. Note that the SVID pin assignments  vary based on package_config.    ", False)
            I2C_DRIVE_STRENGTH_CONTROL = New MalibuModule.MalibuRegisterClass("i2c_drive_strength_control", "usr", "RW", 2, 90, 10, 1, &H0, "(pads) Driver strength control (0=weak/PMBus, 1=strong/SVID) for all I2C/PMBus outputs.", False)
            I2C_INPUT_LEVEL_SEL = New MalibuModule.MalibuRegisterClass("i2c_input_level_sel", "usr", "RW", 2, 90, 8, 2, &H0, "(pads) Input level (threshold) select for the I2C/PMBus SCL and SDA pins. Note that the I2C/PMBus  pin assignments vary based on package_config.", False)
            INPUT_CURRENT_SENSE_MODE = New MalibuModule.MalibuRegisterClass("input_current_sense_mode", "usr", "RW", 2, 90, 4, 1, &H0, "Select whether the input power calculation uses sensed (0) or estimated(1) input current.", False)
            CHIP_ENABLE_DEBOUNCE_DELAY = New MalibuModule.MalibuRegisterClass("chip_enable_debounce_delay", "usr", "RW", 2, 90, 3, 1, &H0, "Sets the width of the debounce filter to either 100ns (0) or 1 usec (1) for the ENABLE input signal.", False)
            FCCM_MODE = New MalibuModule.MalibuRegisterClass("fccm_mode", "usr", "RW", 2, 90, 2, 1, &H0, "Set this to force CCM mode. In Contoso and Fabrikam parts, FCCM can be selected via the TON pin.", False)
            VID_DAC_HIGH_RES = New MalibuModule.MalibuRegisterClass("vid_dac_high_res", "usr", "RW", 2, 90, 1, 1, &H0, "High-resolution (0.625 mV) VOUT trim based on the conversion of the VOUT_COMMAND value in PMBus mode.", True)
            ' Word 92 is fully used. Each threshold enable overrides the PMBus limit commands, and
            ' bits 7:0 are per-pin override flags that make the chip ignore a strap pin.
            RELATIVE_OVP_THRESH_EN = New MalibuModule.MalibuRegisterClass("relative_ovp_thresh_en", "usr", "RW", 2, 92, 15, 1, &H0, "Use register relative_ovp_thresh to specify the OVP threshold. This register overrides the PMBus commands.", False)
            RELATIVE_OVP_THRESH = New MalibuModule.MalibuRegisterClass("relative_ovp_thresh", "usr", "RW", 2, 92, 12, 3, &H0, " Specify the relative OVP threshold. Uses the same encoding as relative_uvp_thresh.", False)
            RELATIVE_UVP_THRESH_EN = New MalibuModule.MalibuRegisterClass("relative_uvp_thresh_en", "usr", "RW", 2, 92, 11, 1, &H0, "Use register relative_uvp_thresh to specify the UVP threshold. This register overrides the PMBus commands.", False)
            RELATIVE_UVP_THRESH = New MalibuModule.MalibuRegisterClass("relative_uvp_thresh", "usr", "RW", 2, 92, 8, 3, &H0, "Specify the relative UVP threshold.", False)
            ROVP_OVERRIDE_PIN = New MalibuModule.MalibuRegisterClass("rovp_override_pin", "usr", "RW", 2, 92, 7, 1, &H0, "  (contoso, fabrikam) Ignore the VBT pin, use the PMBus commands  (or registers relative_[ovp,uvp]_thresh)to set the OVP and UVP thresholds in 50 mV steps.", False)
            FOVP_OVERRIDE_PIN = New MalibuModule.MalibuRegisterClass("fovp_override_pin", "usr", "RW", 2, 92, 6, 1, &H0, "(contoso, fabrikam) Ignore the VBT pin, use register fixed_ovp_thresh.", False)
            FCCM_OVERRIDE_PIN = New MalibuModule.MalibuRegisterClass("fccm_override_pin", "usr", "RW", 2, 92, 5, 1, &H0, "(contoso, fabrikam) Ignore the TON pin value, use register fccm_mode.", False)
            TON_OVERRIDE_PIN = New MalibuModule.MalibuRegisterClass("ton_override_pin", "usr", "RW", 2, 92, 4, 1, &H0, "Ignore the TON pin value, use PMBus command FREQUENCY_SWITCH(rounded to the 8 supported frequencies) to set the switching frequency.", False)
            VBOOT_OVERRIDE_PIN = New MalibuModule.MalibuRegisterClass("vboot_override_pin", "usr", "RW", 2, 92, 3, 1, &H0, "(contoso, fabrikam) Ignore the VBT pin, use register svid_vboot (contoso/SVID)  or the VOUT_COMMAND value (fabrikam/PMBus).      In SVID mode, the Vboot value reported on the SVID bus will return voltage specified by the VBT pin.     In PMBus mode, the value of VOUT_COMMAND will not reflect the voltage specified by the VBT pin. To determine the VBT    output voltage, read the value in register  and convert to the specified voltage.", False)
            LCF_ZERO_OVERRIDE_PIN = New MalibuModule.MalibuRegisterClass("lcf_zero_override_pin", "usr", "RW", 2, 92, 2, 1, &H0, "(contoso, fabrikam) Ignore the ILIM pin value, use register loop_compensation_filter_zero_0 for the loop compensation zero value.", False)
            ILIM_AOCP_OVERRIDE_PIN = New MalibuModule.MalibuRegisterClass("ilim_aocp_override_pin", "usr", "RW", 2, 92, 1, 1, &H0, "(contoso, fabrikam) Ignore the ILIM pin value, use register aocp_thresh_sel for the analog OCP threshold.", False)
            ILIM_DOCP_OVERRIDE_PIN = New MalibuModule.MalibuRegisterClass("ilim_docp_override_pin", "usr", "RW", 2, 92, 0, 1, &H0, "(contoso, fabrikam) Ignore the ILIM pin value, use PMBus command IOUT_OC_FAULT_LIMIT for the digital OCP threshold.", False)
            ' Word 94 is fully used and resets to 0x1007 from blank_ov_sel 1 and fixed_ovp_thresh
            ' 7.
            DISABLE_RELATIVE_OVP = New MalibuModule.MalibuRegisterClass("disable_relative_ovp", "usr", "RW", 2, 94, 15, 1, &H0, "Ignore the relative OVP comparator. Use the fixed OVP threshold at all times.", False)
            DISABLE_RELATIVE_UVP = New MalibuModule.MalibuRegisterClass("disable_relative_uvp", "usr", "RW", 2, 94, 14, 1, &H0, "Ignore the relative UVP comparator.", False)
            BLANK_OV_SEL = New MalibuModule.MalibuRegisterClass("blank_ov_sel", "usr", "RW", 2, 94, 12, 2, &H1, "Relative VOUT OV faults can be blanked during voltage transitions. ", False)
            BLANK_UV_SEL = New MalibuModule.MalibuRegisterClass("blank_uv_sel", "usr", "RW", 2, 94, 10, 2, &H0, "Relative VOUT UV faults can be blanked during voltage transitions. ", False)
            BLANK_OC_SEL = New MalibuModule.MalibuRegisterClass("blank_oc_sel", "usr", "RW", 2, 94, 8, 2, &H0, "Digital IOUT OC faults can be blanked during voltage transitions. ", False)
            DISABLE_DIGITAL_OCP = New MalibuModule.MalibuRegisterClass("disable_digital_ocp", "usr", "RW", 2, 94, 7, 1, &H0, "Disables the digital over-current protection.", False)
            ' This register sets the threshold only on parts without an ILIM pin or when
            ' ilim_aocp_override_pin is set; otherwise the ILIM pin decides.
            AOCP_THRESH_SEL = New MalibuModule.MalibuRegisterClass("aocp_thresh_sel", "usr", "RW", 2, 94, 4, 3, &H0, "Analog OCP threshold select. On parts that support the ILIM pin, the OCP threshold is taken from the ILIM pin.  On other parts, this register sets the OCP threshold.  ", False)
            DOCP_FROM_AOCP = New MalibuModule.MalibuRegisterClass("docp_from_aocp", "usr", "RW", 2, 94, 3, 1, &H0, "Source the digital OC fault from the analog OC comparator.", False)
            FIXED_OVP_THRESH = New MalibuModule.MalibuRegisterClass("fixed_ovp_thresh", "usr", "RW", 2, 94, 0, 3, &H7, "  (cot) Fixed (pre-) ovp threshold control bits.   ", False)
            ' Word 96 holds zeros 4..1 as 3-bit fields in the four nibbles, with the top bit of
            ' each nibble unused; it resets to 0x7531. Zero 0 sits alone at 98 bits 10:8. The ILIM
            ' pin picks one of the five at startup unless lcf_zero_override_pin forces zero 0.
            LOOP_COMPENSATION_FILTER_ZERO_4 = New MalibuModule.MalibuRegisterClass("loop_compensation_filter_zero_4", "usr", "RW", 2, 96, 12, 3, &H7, "", False)
            LOOP_COMPENSATION_FILTER_ZERO_3 = New MalibuModule.MalibuRegisterClass("loop_compensation_filter_zero_3", "usr", "RW", 2, 96, 8, 3, &H5, "", False)
            LOOP_COMPENSATION_FILTER_ZERO_2 = New MalibuModule.MalibuRegisterClass("loop_compensation_filter_zero_2", "usr", "RW", 2, 96, 4, 3, &H3, "", False)
            LOOP_COMPENSATION_FILTER_ZERO_1 = New MalibuModule.MalibuRegisterClass("loop_compensation_filter_zero_1", "usr", "RW", 2, 96, 0, 3, &H1, "", False)
            LOOP_COMPENSATION_FILTER_ZERO_0 = New MalibuModule.MalibuRegisterClass("loop_compensation_filter_zero_0", "usr", "RW", 2, 98, 8, 3, &H0, "One of 5 loop compensation filter zero values that can be selected by the ILIM pin at startup.", False)
            ' Zero turns the power-down feature off; the 4-bit field otherwise ranges 1–15.
            LOW_POWER_WHEN_ENABLE_OFF = New MalibuModule.MalibuRegisterClass("low_power_when_enable_off", "usr", "RW", 2, 98, 0, 4, &H0, "Power down analog circuits when the output is not enabled, either by the EN pin or by PMBus command.  Set this register to zero to disable the power-down feature.  ", False)
            GPR_USR_0 = New MalibuModule.MalibuRegisterClass("gpr_usr_0", "usr", "RW", 2, 100, 8, 8, &H0, "general purpose register", False)
            ' Word 102 is fully used and resets to 0x1440: ovp_fixed_db 1 << 12, mintoff 4 << 8
            ' and iin_pd at bit 6.
            UVP_REL_DB_SEL = New MalibuModule.MalibuRegisterClass("uvp_rel_db_sel", "usr", "RW", 2, 102, 15, 1, &H0, "Select either 80ns (0) or 640ns (1) debounce delay.", False)
            OVP_REL_DB_SEL = New MalibuModule.MalibuRegisterClass("ovp_rel_db_sel", "usr", "RW", 2, 102, 14, 1, &H0, "Select either 80ns (0) or 640ns (1) debounce delay.", False)
            OVP_FIXED_DB_SEL = New MalibuModule.MalibuRegisterClass("ovp_fixed_db_sel", "usr", "RW", 2, 102, 12, 2, &H1, "Select a debounce duration for the analog Fixed OVP signal.  ", False)
            COT_DEM_FAST_EXIT = New MalibuModule.MalibuRegisterClass("cot_dem_fast_exit", "usr", "RW", 2, 102, 11, 1, &H0, "The modulator will normally stay in diode emulation mode for a minimum of 4 switching cycles. This bit reduces the minimum number to 1.", False)
            COT_MINTOFF_SEL = New MalibuModule.MalibuRegisterClass("cot_mintoff_sel", "usr", "RW", 2, 102, 8, 3, &H4, "(cot) Programmable minimum off time. ", False)
            ENABLE_FOR_ATE = New MalibuModule.MalibuRegisterClass("enable_for_ate", "usr", "RW", 2, 102, 7, 1, &H0, "(ate) The AFE, CSA, DRV, OCP and COT analog circuits are disabled when Malibu is not regulating (for power savings).  When this bit is active, the circuits are enabled at all times. This was created to assist ATE, but it can be used to block thepower-saving mode.", False)
            ' Defaults to 1, so sensed input current is powered down unless cleared.
            ' input_current_sense_mode at 90 bit 4 chooses sensed or estimated current.
            IIN_PD = New MalibuModule.MalibuRegisterClass("iin_pd", "usr", "RW", 2, 102, 6, 1, &H1, "VIN Isense: powerdown (disable). Assert for all applications not utilizing sensed input current (for power reduction, SOA parking w/ VCC pin).", False)
            VID_DIRECT_CLR_ON_0V_VID = New MalibuModule.MalibuRegisterClass("vid_direct_clr_on_0v_vid", "usr", "RW", 2, 102, 5, 1, &H0, "When set, vid_direct mode will be cleared when the target VOUT is set to 0V.", False)
            ' When set, the NVM mode registers take their values from fpga_rw_0..2 at 220–224.
            NVM_MRX_FROM_RMAP = New MalibuModule.MalibuRegisterClass("nvm_mrx_from_rmap", "usr", "RW", 2, 102, 4, 1, &H0, "The NVM mode registers (MR, MRA, MRB) are set by the control logic in normal operation.For NVM test modes, the mode register values are taken from the fpga_rw_[0,1,2] registers when this register is set.", False)
            ' A read that comes back as 0xFFFF may reflect read protection rather than chip data.
            ' Check this field and user_password_correct before trusting such a value. The 2-bit
            ' code selects 0 none, 1 configuration, 2 all but telemetry, 3 all.
            READ_PROTECT_SECTION = New MalibuModule.MalibuRegisterClass("read_protect_section", "usr", "RW", 2, 102, 2, 2, &H0, "Select the REGMAP section to be read-protected. Reads from protected registers return 0xFFFF. read_protect_section applies to all sections (CNFG, TRIM and USER). Note that only the USER password is used for read protection, and it applies to CNFG, TRIM and USER sections. The TRIM password is used for write protection only. 0 = no_protection.  1 = protect_configuration.  2 = protect_all_but_telemetry.  3 = protect_all. ", False)
            ' Writes to protected registers are dropped without any error on the bus. Reading the
            ' value back is the only way to see that a write took effect. TRIM is not covered by
            ' this field; trim_password governs it.
            WRITE_PROTECT_SECTION = New MalibuModule.MalibuRegisterClass("write_protect_section", "usr", "RW", 2, 102, 0, 2, &H0, "Select the REGMAP section to be write-protected. Writes to protected registers will be silently ignored. write_protect_section applies to the USER and CNFG sections. The TRIM section is write-protected by trim_password. 0 = no_protection.  1 = protect_configuration.  2 = reserved.  3 = protect_all. ", False)
            ' Words 104–110 each hold one full 16-bit PMBus MFR_ value. Word 112 lies inside the
            ' USER range with no field, yet its bytes 0x70 and 0x71 are still in isOTP.
            PMB_MFR_ID = New MalibuModule.MalibuRegisterClass("pmb_mfr_id", "usr", "RW", 2, 104, 0, 16, &H4946, "MFR_ID (PMBus command).", False)
            PMB_MFR_DATE = New MalibuModule.MalibuRegisterClass("pmb_mfr_date", "usr", "RW", 2, 106, 0, 16, &H0, "MFR_DATE (PMBus command).", False)
            ' A zero here makes MFR_MODEL return product_id_trim, and a zero in pmb_mfr_revision
            ' makes MFR_REVISION return the silicon revision.
            PMB_MFR_MODEL = New MalibuModule.MalibuRegisterClass("pmb_mfr_model", "usr", "RW", 2, 108, 0, 16, &H0, "MFR_MODEL[15:0] (PMBus command). If this register is zero, reading the command will return the value in product_id_trim.", False)
            PMB_MFR_REVISION = New MalibuModule.MalibuRegisterClass("pmb_mfr_revision", "usr", "RW", 2, 110, 0, 16, &H0, "MFR_REVISION[15:0] (PMBus command). If this register is zero, reading the command will return the silicon revision.", False)
            ' user_password is the last USER word (bytes 114–115), and both of its bytes, 0x72 and
            ' 0x73, are in isOTP. While it is nonzero, protection stays on until user_try_password
            ' at 218 matches, which user_password_correct at 130 bit 14 reports. Per
            ' read_protect_section, this is also the password that governs read protection of the
            ' CNFG, TRIM and USER sections.
            USER_PASSWORD = New MalibuModule.MalibuRegisterClass("user_password", "usr", "RW", 2, 114, 0, 16, &H0, "  A 16 bit password that provides read/write protection for the USER section in all REGMAPs.  Password protection is enabled by the Protect Section and Protect Mode registers.    This register resets to zero, which is the default password.Once the password is set, access protection is enabled until user_try_password is set to the same value.", False)
            ' The non-sticky code is the high byte and the sticky code the low byte. Writing 1 to
            ' clear_sticky_codes at 192 bit 0 clears both; the non-sticky code also clears on an
            ' enable cycle or at the end of a Vboot ramp.
            FAIL_CODE_NONSTICK = New MalibuModule.MalibuRegisterClass("fail_code_nonstick", "ro", "R", 3, 128, 8, 8, &H0, "  .      Cleared by cycling Enable, at the end of a Vboot ramp, or by writing to clear_sticky_codes.", False)
            FAIL_CODE_STICKY = New MalibuModule.MalibuRegisterClass("fail_code_sticky", "ro", "R", 3, 128, 0, 8, &H0, "  .      Cleared by writing to clear_sticky_codes.", False)
            ' Word 130 uses all 16 bits as single-bit status flags.
            TRIM_PASSWORD_CORRECT = New MalibuModule.MalibuRegisterClass("trim_password_correct", "ro", "R", 3, 130, 15, 1, &H0, "Indicates that trim_password matches trim_try_password.", False)
            USER_PASSWORD_CORRECT = New MalibuModule.MalibuRegisterClass("user_password_correct", "ro", "R", 3, 130, 14, 1, &H0, "Indicates that user_password matches user_try_password.", False)
            A2D_DRV_TST_EN_2ND_COND = New MalibuModule.MalibuRegisterClass("a2d_drv_tst_en_2nd_cond", "ro", "R", 3, 130, 13, 1, &H0, "UVLO on low side driver pseudo rail PGND+3V. Available only in testmode.", False)
            A2D_DRV_TST_UVLO_HV = New MalibuModule.MalibuRegisterClass("a2d_drv_tst_uvlo_hv", "ro", "R", 3, 130, 12, 1, &H0, "NOR combination of UVLO gateh pseudo rail signals tst_uvlo_vssh_i and tst_uvlo_vddhs_i.Available only if d2a_drv_tst_en is set. Active low.", False)
            A2D_OVP_FIXED_DB = New MalibuModule.MalibuRegisterClass("a2d_ovp_fixed_db", "ro", "R", 3, 130, 11, 1, &H0, "debounced output of the analog fixed OV comparator.", False)
            A2D_OVP_REL_DB = New MalibuModule.MalibuRegisterClass("a2d_ovp_rel_db", "ro", "R", 3, 130, 10, 1, &H0, "debounced output of the analog relative OV comparator.", False)
            A2D_UVP_REL_DB = New MalibuModule.MalibuRegisterClass("a2d_uvp_rel_db", "ro", "R", 3, 130, 9, 1, &H0, "debounced output of the analog relative UV comparator.", False)
            VIN_OV_FAULT = New MalibuModule.MalibuRegisterClass("vin_ov_fault", "ro", "R", 3, 130, 8, 1, &H0, "output of the digital VIN OV comparator.", False)
            ' Once latched, this bit stays set until clear_sticky_codes; the raw comparator is at
            ' bit 6. Both read 0 while drv_hss_det_en at 200 bit 6 is clear.
            DRV_HIGH_SIDE_SHORT = New MalibuModule.MalibuRegisterClass("drv_high_side_short", "ro", "R", 3, 130, 7, 1, &H0, "Latched output of the High Side Short detector. Cleared by clear_sticky_codes.", False)
            DRV_HIGH_SIDE_SHORT_RAW = New MalibuModule.MalibuRegisterClass("drv_high_side_short_raw", "ro", "R", 3, 130, 6, 1, &H0, "raw unfiltered unlatched output of the comparator to detect high side short.", False)
            ' The set and clear points differ (4.0 V and 3.8 V), so VCC between them keeps the
            ' previous state.
            VCC_GOOD = New MalibuModule.MalibuRegisterClass("vcc_good", "ro", "R", 3, 130, 5, 1, &H0, "VCC is above 4.0 V, and having acheived same, is not now below 3.8 V.", False)
            VIN_GOOD = New MalibuModule.MalibuRegisterClass("vin_good", "ro", "R", 3, 130, 4, 1, &H0, "VIN is above VIN_ON, and once so, not below VIN_OFF.", False)
            VOUT_OV_FAULT = New MalibuModule.MalibuRegisterClass("vout_ov_fault", "ro", "R", 3, 130, 3, 1, &H0, "VOUT over voltage fault.", False)
            IOUT_OC_FAULT = New MalibuModule.MalibuRegisterClass("iout_oc_fault", "ro", "R", 3, 130, 2, 1, &H0, "digital IOUT Over Current fault.", False)
            OT_FAULT = New MalibuModule.MalibuRegisterClass("ot_fault", "ro", "R", 3, 130, 1, 1, &H0, "digital over temperature fault indication", False)
            OT_WARN = New MalibuModule.MalibuRegisterClass("ot_warn", "ro", "R", 3, 130, 0, 1, &H0, "digital over temperature warning indication", False)
            ' u3.9 gives 12 bits of 1/512 V: raw 512 is 1.000 V and 4095 is about 7.998 V.
            OUTPUT_VOLTAGE = New MalibuModule.MalibuRegisterClass("output_voltage", "ro", "R", 3, 132, 0, 12, &H0, "Output voltage. Resolution: 1/512 V [u3.9].", False)
            ' u6.4 gives 10 bits of 1/16 A: raw 160 is 10 A and 1023 is 63.9375 A.
            OUTPUT_CURRENT = New MalibuModule.MalibuRegisterClass("output_current", "ro", "R", 3, 134, 0, 10, &H0, "Output current. Resolution 1/16 A [u6.4].", False)
            ' u4.4 gives 8 bits of 1/16 A, so the maximum is 15.9375 A.
            INPUT_CURRENT = New MalibuModule.MalibuRegisterClass("input_current", "ro", "R", 3, 136, 0, 8, &H0, "Input current. Resolution 1/16 A [u4.4].", False)
            ' s9.1 gives 10-bit two's complement in 0.5 °C steps, with bit 9 of the field as the
            ' sign. Raw 50 is 25.0 °C, 0x3FF is −0.5 °C and 0x200 is −256 °C.
            TEMPERATURE = New MalibuModule.MalibuRegisterClass("temperature", "ro", "R", 3, 138, 0, 10, &H0, "The measured temperature. Signed value. Resolution: 0.5 &deg;C [s9.1].", True)
            ' The chip clears this peak when it is read, so any read, including a display refresh,
            ' restarts the tracking. voltage_out_max at 142 and temperature_max at 144 behave the
            ' same way. Field is u6.4 over 10 bits, like output_current.
            CURRENT_OUT_MAX = New MalibuModule.MalibuRegisterClass("current_out_max", "ro", "R", 3, 140, 0, 10, &H0, "The maximum IOUT value since the last time this register was read. [u6.4]", False)
            ' The scaling comes from VOUT_MODE, not a fixed fraction, so decoding needs the
            ' current VOUT_MODE value.
            VOLTAGE_OUT_MAX = New MalibuModule.MalibuRegisterClass("voltage_out_max", "ro", "R", 3, 142, 0, 16, &H0, "The maximum VOUT value since the last time this register was read. Resolution set by VOUT_MODE.", False)
            ' s9.0 gives 9-bit two's complement: −256..255 °C, with 0x1FF as −1 °C.
            TEMPERATURE_MAX = New MalibuModule.MalibuRegisterClass("temperature_max", "ro", "R", 3, 144, 0, 9, &H0, "The maximum temperature value since the last time this register was read. Signed value. [s9.0]", True)
            ' Word 146 is fully used: bit 15, bits 14:12 and bits 11:0.
            ENABLE_ANY = New MalibuModule.MalibuRegisterClass("enable_any", "ro", "R", 3, 146, 15, 1, &H0, "Indicates that the VR is enabled (by pin, command or other mechanism).", False)
            PS_DAC = New MalibuModule.MalibuRegisterClass("ps_dac", "ro", "R", 3, 146, 12, 3, &H0, "SST state. ", False)
            VDAC_VALUE = New MalibuModule.MalibuRegisterClass("vdac_value", "ro", "R", 3, 146, 0, 12, &H0, "VDAC reference value.", False)
            ' u5.7 gives 12 bits of 1/128 V: raw 1536 is 12.0 V and 4095 is about 31.99 V.
            VIN_FINAL = New MalibuModule.MalibuRegisterClass("vin_final", "ro", "R", 3, 148, 0, 12, &H0, "Filtered VIN value. Resolution: 1/128 V [u5.7].", False)
            ' u3.8 gives 11 bits of 1/256 V: raw 1024 is the 4.0 V vcc_good point and 1280 is 5.0
            ' V.
            VCC_FINAL = New MalibuModule.MalibuRegisterClass("vcc_final", "ro", "R", 3, 150, 0, 11, &H0, "Filtered VCC value. Resolution: 1/256 V [u3.8].", False)
            VOUT_F = New MalibuModule.MalibuRegisterClass("vout_f", "ro", "R", 3, 152, 0, 12, &H0, "sampled VOUT, first filter stage.", True)
            GND_F = New MalibuModule.MalibuRegisterClass("gnd_f", "ro", "R", 3, 154, 0, 12, &H0, "sample GND, first filter stage.", True)
            ' To pin this to one ADC source, set misc_adc_freeze at 204 bit 7 and choose the
            ' source with the test fields there.
            MISC_ADC_OUTPUT_S1 = New MalibuModule.MalibuRegisterClass("misc_adc_output_s1", "ro", "R", 3, 156, 0, 11, &H0, "ADC output, not offset-corrected.The user can look at a particular ADC source by using the misc_adc_freeze mechanism. Debug only.", False)
            DVID_ACTIVE = New MalibuModule.MalibuRegisterClass("dvid_active", "ro", "R", 3, 158, 15, 1, &H0, "The DAC reference is moving up or down.", False)
            PIN_CALC_SVID_PROTOCOL_ID = New MalibuModule.MalibuRegisterClass("pin_calc_svid_protocol_id", "ro", "R", 3, 158, 11, 4, &H0, "The SVID protocol ID may be modified by the TON and VBT pin values (Contoso only). This is the calculated protocol ID value (4 LSBs only).", False)
            MISC_ADC_OUTPUT_GAIN_OFFSET = New MalibuModule.MalibuRegisterClass("misc_adc_output_gain_offset", "ro", "R", 3, 158, 0, 11, &H0, "ADC output, including gain and offset correction.", False)
            ' Word 160 holds four 4-bit pin values. They are latched at the end of initialization,
            ' so a pin change shows only after a reset.
            ADDR_PIN_VALUE = New MalibuModule.MalibuRegisterClass("addr_pin_value", "ro", "R", 3, 160, 12, 4, &H0, "The filtered value of the ADDR pin. This value is latched at the end of initialization.", False)
            ILIM_PIN_VALUE = New MalibuModule.MalibuRegisterClass("ilim_pin_value", "ro", "R", 3, 160, 8, 4, &H0, "The filtered value of the ILIM pin. This value is latched at the end of initialization.", False)
            TON_PIN_VALUE = New MalibuModule.MalibuRegisterClass("ton_pin_value", "ro", "R", 3, 160, 4, 4, &H0, "The filtered value of the TON pin. This value is latched at the end of initialization.", False)
            VBOOT_PIN_VALUE = New MalibuModule.MalibuRegisterClass("vboot_pin_value", "ro", "R", 3, 160, 0, 4, &H0, "The filtered value of the VBT pin. This value is latched at the end of initialization.", False)
            ' This already includes VOUT_MODE and VOUT_SCALE_LOOP scaling, so compare it with
            ' VOUT_COMMAND as read, without rescaling.
            PIN_CALC_VOUT_COMMAND = New MalibuModule.MalibuRegisterClass("pin_calc_vout_command", "ro", "R", 3, 162, 0, 16, &H0, "value of VOUT_COMMAND calculated from the VBT pin (unless the override is set).Includes VOUT_MODE and VOUT_SCALE_LOOP scaling.", False)
            PIN_CALC_SVID_VBOOT = New MalibuModule.MalibuRegisterClass("pin_calc_svid_vboot", "ro", "R", 3, 164, 8, 8, &H0, "value of SVID Vboot calculated from the VBT pin (unless the override is set).", False)
            PIN_CALC_SVID_VID_STEP_SEL = New MalibuModule.MalibuRegisterClass("pin_calc_svid_vid_step_sel", "ro", "R", 3, 164, 7, 1, &H0, "VID table resolution determined by the VBT pin (unless the override is set).", False)
            PIN_CALC_D2A_OVP_THRESH = New MalibuModule.MalibuRegisterClass("pin_calc_d2a_ovp_thresh", "ro", "R", 3, 164, 4, 3, &H0, "value of relative VOUT OV fault threshold calculated from the VBT pin (unless the override is set).", False)
            PIN_CALC_D2A_UVP_THRESH = New MalibuModule.MalibuRegisterClass("pin_calc_d2a_uvp_thresh", "ro", "R", 3, 164, 0, 3, &H0, "value of relative VOUT UV fault threshold  calculated from the VBT pin (unless the override is set).", False)
            ' Word 166 leaves bits 15, 7 and 3 unused.
            PIN_CALC_D2A_FIXED_OVP_THRESH = New MalibuModule.MalibuRegisterClass("pin_calc_d2a_fixed_ovp_thresh", "ro", "R", 3, 166, 12, 3, &H0, "value of fixed VOUT OV failt threshold calculated from the VBT pin (unless the override is set).", False)
            PIN_CALC_FCCM_MODE = New MalibuModule.MalibuRegisterClass("pin_calc_fccm_mode", "ro", "R", 3, 166, 11, 1, &H0, "value of FCCM_MODE calculated from the TON pin (unless the override is set).", False)
            PIN_CALC_D2A_TON_SELECT = New MalibuModule.MalibuRegisterClass("pin_calc_d2a_ton_select", "ro", "R", 3, 166, 8, 3, &H0, "value of Switching Frequency calculated from the TON pin (unless the override is set).", False)
            PIN_CALC_D2A_OCP_CONTROL = New MalibuModule.MalibuRegisterClass("pin_calc_d2a_ocp_control", "ro", "R", 3, 166, 4, 3, &H0, "value of analog OCP comparator threshold calculated from the ILIM pin (unless the override is set).", False)
            PIN_CALC_D2A_LCF_ZERO = New MalibuModule.MalibuRegisterClass("pin_calc_d2a_lcf_zero", "ro", "R", 3, 166, 0, 3, &H0, "value of Loop Compensation Filter zero value calculated from the ILIM pin (unless the override is set).", False)
            ' Word 168 leaves bits 14, 11 and 3 unused.
            NVM_TEST_OP_ERR = New MalibuModule.MalibuRegisterClass("nvm_test_op_err", "ro", "R", 3, 168, 15, 1, &H0, "Set when an NVM Test operation is attempted while the TRIM password is engaged.", False)
            NVM_ARRAY_CLEAN_FAIL = New MalibuModule.MalibuRegisterClass("nvm_array_clean_fail", "ro", "R", 3, 168, 13, 1, &H0, "Indicates that the Array Clean operation failed. The flag remains asserted until the next NVM operation.", False)
            NVM_SENSE_AMP_FAIL = New MalibuModule.MalibuRegisterClass("nvm_sense_amp_fail", "ro", "R", 3, 168, 12, 1, &H0, "Indicates that the Sense Amp operation failed. The flag remains asserted until the next NVM operation.", False)
            NVM_BAD_PROG_PIN_VALUE = New MalibuModule.MalibuRegisterClass("nvm_bad_prog_pin_value", "ro", "R", 3, 168, 10, 1, &H0, "This flag indicates that the value on the PROG pin is outside the max value specified incnfg_num_user_configs.", False)
            ' A blank NVM sets this flag at power-up, so on a new part it does not by itself mean
            ' a read failed. Sections are read CNFG, then TRIM, then USER, and the flag reflects
            ' the last one.
            NVM_READ_NO_IMAGE = New MalibuModule.MalibuRegisterClass("nvm_read_no_image", "ro", "R", 3, 168, 9, 1, &H0, "This flag is set when the user attempts to read an invalid or unavailable image from NVM, in any Section.  If an image is read correctly, the nvm_xxx_loaded flag for the corresponding Section is set.  If multiple images are being read, this flag reflects the last Section read (CNFG is read first, then TRIM, then USER).  This flag remains set until the next NVM operation.Note that when a device with a blank NVM powers up, this flag will be asserted.", False)
            NVM_RETRY_ACTIVE = New MalibuModule.MalibuRegisterClass("nvm_retry_active", "ro", "R", 3, 168, 8, 1, &H0, "This flag will be asserted when the logic is retrying the CNFG and TRIM restore operation after reset.  If the images cannot be restored, this flag will remain set. If the images are restore correctly after some numberof retries, this flag will be cleared. The flag will also clear at the start of a subsequent NVM operation.", False)
            ' Four bits cap the count at 15. The value holds until the next reset event.
            NVM_RETRY_CNT = New MalibuModule.MalibuRegisterClass("nvm_retry_cnt", "ro", "R", 3, 168, 4, 4, &H0, "The number of retries performed when restoring CNFG and TRIM images after reset.The value in register remains until the next reset event.", False)
            NVM_USER_LOADED = New MalibuModule.MalibuRegisterClass("nvm_user_loaded", "ro", "R", 3, 168, 2, 1, &H0, "Indicates that the USER registers have been restored from the NVM.", False)
            NVM_TRIM_LOADED = New MalibuModule.MalibuRegisterClass("nvm_trim_loaded", "ro", "R", 3, 168, 1, 1, &H0, "Indicates that the TRIM registers have been restored from the NVM.", False)
            NVM_CNFG_LOADED = New MalibuModule.MalibuRegisterClass("nvm_cnfg_loaded", "ro", "R", 3, 168, 0, 1, &H0, "Indicates that the CNFG registers have been restored from the NVM.", False)
            ' Word 170 leaves bit 13 unused. Programming an image that is already programmed sets
            ' this flag, since images are written once.
            NVM_PROGRAM_INVALID_IMAGE = New MalibuModule.MalibuRegisterClass("nvm_program_invalid_image", "ro", "R", 3, 170, 15, 1, &H0, "This flag indicates an attempt to program an image that has already been programmed, or an image that does not exist.The flag remains asserted until the next NVM operation.", False)
            NVM_PROGRAM_FAIL = New MalibuModule.MalibuRegisterClass("nvm_program_fail", "ro", "R", 3, 170, 14, 1, &H0, "If a bit in the NVM fails to program successfully, the hardware automatically retries that same bit up to 10 times.If the bit cannot be programmed, the program operation aborts and this bit is set. The flag remains asserted until the next NVM operation.", False)
            ' Five bits hold 0–31. The count reaches 10 when a word still fails after 10 soaks.
            NVM_PROGRAM_SOAK_CNT = New MalibuModule.MalibuRegisterClass("nvm_program_soak_cnt", "ro", "R", 3, 170, 8, 5, &H0, "NVM Soak counter. The NVM word size is 32 bits, and the bits are programmed one at a time. After all bits in a word are programmed, the word is read back and verified. If the verify operation fails, this register is incremented, and all troublesome bits are automatically reprogrammed using one or more soak operations. If the word is still not programmed after 10 soaks, the nvm_program_fail register is set and this register will contain the value 10. If the soak operation is successful, this counter will be reset to 0.This register is most useful during test mode writes, which program one word at a time.", False)
            ' Eight bits cap the total at 255 soaks per image.
            NVM_PROGRAM_SOAK_TOTAL = New MalibuModule.MalibuRegisterClass("nvm_program_soak_total", "ro", "R", 3, 170, 0, 8, &H0, "Indicates the number of NVM soak operations that were executed on the most recently programmed image.Note that a soak may occur more than once per word.", False)
            NVM_USER_IMAGE_SEL = New MalibuModule.MalibuRegisterClass("nvm_user_image_sel", "ro", "R", 3, 172, 12, 4, &H0, "Shows the user image that was selected by the combination of the MTP pin and register cnfg_num_user_configs.", False)
            ' Bit values are 0x1 CNFG, 0x2 TRIM and 0x4 USER, and more than one can be set: 0x6
            ' means TRIM and USER both failed CRC.
            NVM_CRC_ERR = New MalibuModule.MalibuRegisterClass("nvm_crc_err", "ro", "R", 3, 172, 8, 3, &H0, "One-hot bitfield shows when a CRC error was detected when reading a CNFG (bit 0), TRIM (bit 1) and/or USER (bit 2) image from NVM.", False)
            ' The 32-bit CRC is split across two words, with the high half at the lower address:
            ' CRC = msb × 65536 + lsb, with lsb at 176. The value is live, so an NVM operation
            ' that runs between the two reads can leave the halves from different CRCs.
            NVM_CRC_CALC_MSB = New MalibuModule.MalibuRegisterClass("nvm_crc_calc_msb", "ro", "R", 3, 174, 0, 16, &H0, "", False)
            NVM_CRC_CALC_LSB = New MalibuModule.MalibuRegisterClass("nvm_crc_calc_lsb", "ro", "R", 3, 176, 0, 16, &H0, "Contains the CRC value from the most-recently accessed image.   After power-on in a fully-programmed device, this will contain the CRC value from the USER image.  After restoring a specific image (in any section) via the nvm_command register,      this will contain the CRC value from the most recent image in that section.  When an image is programmed, this will contain the value of the calculated CRC value.  If a restored image has a CRC error, this register will show the stored CRC value for the corrupt image.  The CRC value is live from the controller, so subsequent NVM operations may modify the CRC value.", False)
            NVM_VPP_MON = New MalibuModule.MalibuRegisterClass("nvm_vpp_mon", "ro", "R", 3, 178, 15, 1, &H0, "SiPROM output signal VPP_MON. Indicates when VPP is applied.", False)
            ' Word 178 uses bit 15, 12:8, 7:3 and 2:0, with bits 14:13 unused. The CNFG pointer
            ' reads 0x1F with all five images programmed, and the TRIM pointer reads 0x7 with all
            ' three.
            NVM_NUM_USER_IMAGES = New MalibuModule.MalibuRegisterClass("nvm_num_user_images", "ro", "R", 3, 178, 8, 5, &H0, "Indicates the total number of USER images supported in this device.", False)
            NVM_PTR_CNFG = New MalibuModule.MalibuRegisterClass("nvm_ptr_cnfg", "ro", "R", 3, 178, 3, 5, &H0, "5-bit bitfield indicating which CNFG images have been programmed. This register will be 0 for a new, unprogrammed part.It will be 0x1F when all 5 CNFG images are programmed.", False)
            NVM_PTR_TRIM = New MalibuModule.MalibuRegisterClass("nvm_ptr_trim", "ro", "R", 3, 178, 0, 3, &H0, "3-bit bitfield indicating which TRIM images have been programmed. This register will be 0 for a new, unprogrammed part.It will be 0x7 when all 3 Trim images are programmed.", False)
            ' The 32-bit USER pointer is split the same way: pointer = msb × 65536 + lsb, where
            ' lsb is at 182. For example, msb 0x0001 and lsb 0x8000 give 0x00018000.
            NVM_PTR_USER_MSB = New MalibuModule.MalibuRegisterClass("nvm_ptr_user_msb", "ro", "R", 3, 180, 0, 16, &H0, "The 16 MSBs of the USER pointer.", False)
            NVM_PTR_USER_LSB = New MalibuModule.MalibuRegisterClass("nvm_ptr_user_lsb", "ro", "R", 3, 182, 0, 16, &H0, "The 16 LSBs of the USER pointer, which is a 32-bit bitfield indicating which USER images have been programmed.", False)
            ' Words 184–188 read back the mode registers that nvm_mrx_from_rmap can redirect to
            ' fpga_rw_0..2.
            NVM_MR = New MalibuModule.MalibuRegisterClass("nvm_MR", "ro", "R", 3, 184, 0, 16, &H0, "SiPROM mode register MR.", False)
            NVM_MRA = New MalibuModule.MalibuRegisterClass("nvm_MRA", "ro", "R", 3, 186, 0, 16, &H0, "SiPROM auxiliary mode register MRA.", False)
            NVM_MRB = New MalibuModule.MalibuRegisterClass("nvm_MRB", "ro", "R", 3, 188, 0, 16, &H0, "SiPROM auxiliary mode register MRB.", False)
            FPGA_RO_0 = New MalibuModule.MalibuRegisterClass("fpga_ro_0", "ro", "R", 3, 190, 0, 16, &H0, "Support register for FPGA emulation platform.", False)
            ' Word 192 holds a 12-bit force_faults field in bits 15:4, the same width as
            ' faults_disable at 210, and clear_sticky_codes at bit 0; bits 3:1 are unused. A
            ' forced fault persists until its bit is written back to 0.
            FORCE_FAULTS = New MalibuModule.MalibuRegisterClass("force_faults", "rw", "RW", 4, 192, 4, 12, &H0, "  Force the corresponding fault. These bits are sticky; the 'fault' will persist until the force is removed.  ", False)
            CLEAR_STICKY_CODES = New MalibuModule.MalibuRegisterClass("clear_sticky_codes", "rw", "RW", 4, 192, 0, 1, &H0, "Write 1 to clear the fail codes.", False)
            ' Word 194 leaves bits 11 and 3 unused. The four IEXT forces need ibias_ext_en at 200
            ' bit 10, which resets to 1.
            FORCE_ADDR_IEXT_EN = New MalibuModule.MalibuRegisterClass("force_addr_iext_en", "rw", "RW", 4, 194, 15, 1, &H0, "Turn on the external current source for the ADDR pin. ibias_ext_en must be active when using this signal.", False)
            FORCE_ILIM_IEXT_EN = New MalibuModule.MalibuRegisterClass("force_ilim_iext_en", "rw", "RW", 4, 194, 14, 1, &H0, "Turn on the external current source for the ILIM pin. ibias_ext_en must be active when using this signal.", False)
            FORCE_TONMODE_IEXT_EN = New MalibuModule.MalibuRegisterClass("force_tonmode_iext_en", "rw", "RW", 4, 194, 13, 1, &H0, "Turn on the external current source for the TON/Mode pin. ibias_ext_en must be active when using this signal.", False)
            FORCE_VBOOT_IEXT_EN = New MalibuModule.MalibuRegisterClass("force_vboot_iext_en", "rw", "RW", 4, 194, 12, 1, &H0, "Turn on the external current source for the VBT pin. ibias_ext_en must be active when using this signal.", False)
            FORCE_COT_DEM_SOFT_RESET = New MalibuModule.MalibuRegisterClass("force_cot_dem_soft_reset", "rw", "RW", 4, 194, 10, 1, &H0, "(cot) force DEM soft reset in the COT engine. This signal is active high.", False)
            FORCE_INIT_DONE_OFF = New MalibuModule.MalibuRegisterClass("force_init_done_off", "rw", "RW", 4, 194, 9, 1, &H0, "put design into init mode.", False)
            FORCE_VIN_GOOD = New MalibuModule.MalibuRegisterClass("force_vin_good", "rw", "RW", 4, 194, 8, 1, &H0, "(ate) Ignore VIN, pretend it's good.", False)
            ' These force bits let the part run with no valid image in NVM.
            FORCE_NVM_USER_LOADED = New MalibuModule.MalibuRegisterClass("force_nvm_user_loaded", "rw", "RW", 4, 194, 7, 1, &H0, "Force the nvm_user_loaded signal. This allows the part to operate without a valid USER image in the NVM. protected by debug_lock", False)
            FORCE_NVM_TRIM_LOADED = New MalibuModule.MalibuRegisterClass("force_nvm_trim_loaded", "rw", "RW", 4, 194, 6, 1, &H0, "Force the nvm_trim_loaded signal. This allows the part to operate without a valid TRIM image in the NVM. protected by debug_lock", False)
            FORCE_SS_DONE = New MalibuModule.MalibuRegisterClass("force_ss_done", "rw", "RW", 4, 194, 5, 1, &H0, "(cot) force internal ss_done signal.", False)
            FORCE_FLOOR_UNPARK = New MalibuModule.MalibuRegisterClass("force_floor_unpark", "rw", "RW", 4, 194, 4, 1, &H0, "(cot) force internal force_floor_unpark signal.", False)
            POR_TESTMODE = New MalibuModule.MalibuRegisterClass("por_testmode", "rw", "RW", 4, 194, 2, 1, &H0, "Test mode for the POR circuit.", False)
            ' With this set the NVM restores no image and the I2C address becomes 0x0A. After
            ' writing it, the tool reaches the chip only at 0x0A.
            TEST_IN_PROGRESS_RMAP = New MalibuModule.MalibuRegisterClass("test_in_progress_rmap", "rw", "RW", 4, 194, 1, 1, &H0, "Enables a test mode wherein the NVM does not restore any images, and the I2C device address is set to 0x0A.", False)
            ' A soft reset copies a valid NVM image back over the REGMAP values, so register edits
            ' that have not been programmed into NVM are replaced. The bit clears itself, so
            ' reading back 1 is not a sign that the write failed.
            SOFT_RESET = New MalibuModule.MalibuRegisterClass("soft_reset", "rw", "RW", 4, 194, 0, 1, &H0, "Induce a soft reset. If the NVM contains a valid image, it is restored to the REGMAPs. This bit clears automatically.", False)
            ' Word 196 is fully used and resets to 0x0070 from scan_clk_enables_en 7 << 4.
            SVID_TEST_CURRENT_RATIO = New MalibuModule.MalibuRegisterClass("svid_test_current_ratio", "rw", "RW", 4, 196, 8, 8, &H0, "Bypass the SVID current_ratio calculation, provide a value directly.", False)
            SVID_TEST_CURRENT_EN = New MalibuModule.MalibuRegisterClass("svid_test_current_en", "rw", "RW", 4, 196, 7, 1, &H0, "Enable use of svid_test_current_ratio.", False)
            ' These scan and IDDQ bits latch in scan mode and clear only at power-on reset, so
            ' undoing them needs a power cycle, not a register write.
            SCAN_CLK_ENABLES_EN = New MalibuModule.MalibuRegisterClass("scan_clk_enables_en", "rw", "RW", 4, 196, 4, 3, &H7, "Clock gating controls during scan mode. Value is latched during scan mode and can only be cleared by power-on reset. ", False)
            EDT_BYPASS_EN = New MalibuModule.MalibuRegisterClass("edt_bypass_en", "rw", "RW", 4, 196, 3, 1, &H0, "It's for scan, leave it alone. Value is latched during scan mode and can only be cleared by power-on reset.", False)
            SCAN_SPEED_MODE_EN = New MalibuModule.MalibuRegisterClass("scan_speed_mode_en", "rw", "RW", 4, 196, 2, 1, &H0, "Enables at-speed scan. Value is latched during scan mode and can only be cleared by power-on reset.protected by debug_lock.", False)
            IDDQ_MODE_EN = New MalibuModule.MalibuRegisterClass("iddq_mode_en", "rw", "RW", 4, 196, 1, 1, &H0, "Enables Iddq mode. Value is latched during scan mode and can only be cleared by power-on reset.protected by debug_lock", False)
            SCAN_MODE_EN = New MalibuModule.MalibuRegisterClass("scan_mode_en", "rw", "RW", 4, 196, 0, 1, &H0, "Enables scan mode for the chip. Can only be cleared by power-on reset.protected by debug_lock", False)
            ' Word 198 leaves bits 14:10 unused and resets to 0x0040 from bg_amp_enable.
            SCAN_ESCHEW_EXT_CHAINS_EN = New MalibuModule.MalibuRegisterClass("scan_eschew_ext_chains_en", "rw", "RW", 4, 198, 15, 1, &H0, "If the AFED and/or ADC scan is giving you trouble, set this bit to replace all AFED and ADC scan chains with single registers.", False)
            BOOT_REFRESH_PULSE_DISABLE = New MalibuModule.MalibuRegisterClass("boot_refresh_pulse_disable", "rw", "RW", 4, 198, 9, 1, &H0, "Disable boot refresh pulses.", False)
            TELEM_ADC_DISABLE = New MalibuModule.MalibuRegisterClass("telem_adc_disable", "rw", "RW", 4, 198, 8, 1, &H0, "Disable the telemetry ADC.", False)
            BG_CC_USE_TR_1U = New MalibuModule.MalibuRegisterClass("bg_cc_use_tr_1u", "rw", "RW", 4, 198, 7, 1, &H0, "Enable using trimmed 1uA for BG-CC.", True)
            BG_AMP_ENABLE = New MalibuModule.MalibuRegisterClass("bg_amp_enable", "rw", "RW", 4, 198, 6, 1, &H1, "Enable the bandgap amplifier.", True)
            CSA_INT_CLK_EN = New MalibuModule.MalibuRegisterClass("csa_int_clk_en", "rw", "RW", 4, 198, 5, 1, &H0, "(Isense) Enable 500 KHz clock to the Isense circuit.", False)
            CSA_DISABLE = New MalibuModule.MalibuRegisterClass("csa_disable", "rw", "RW", 4, 198, 4, 1, &H0, "(Isense) Disable Isense.", False)
            CSA_CORR_DIS = New MalibuModule.MalibuRegisterClass("csa_corr_dis", "rw", "RW", 4, 198, 3, 1, &H0, "(Isense) disable slope correction.", False)
            CSA_CONTROL = New MalibuModule.MalibuRegisterClass("csa_control", "rw", "RW", 4, 198, 0, 3, &H0, "(Isense) configure the CSA for trimming and characterization.", False)
            ' Word 200 is fully used and resets to 0x07E0 from bits 10 through 5.
            AFEA_DISABLE = New MalibuModule.MalibuRegisterClass("afea_disable", "rw", "RW", 4, 200, 15, 1, &H0, "Disable AFEA.", False)
            COT_ENGINE_DISABLE = New MalibuModule.MalibuRegisterClass("cot_engine_disable", "rw", "RW", 4, 200, 14, 1, &H0, "Disable the COT engine.", False)
            OCP_ZCD_DISABLE = New MalibuModule.MalibuRegisterClass("ocp_zcd_disable", "rw", "RW", 4, 200, 13, 1, &H0, "Disable the OCP and ZCD circuits.", False)
            IMON_DIODE_EMULATION_DIS = New MalibuModule.MalibuRegisterClass("imon_diode_emulation_dis", "rw", "RW", 4, 200, 12, 1, &H0, "(imon) Disable diode emulation mode. Debug only.", False)
            ' Must be 1 whenever iddq_mode_en at 196 bit 1 is used.
            ENABLE_ALTERNATE_VDD_1P2 = New MalibuModule.MalibuRegisterClass("enable_alternate_vdd_1p2", "rw", "RW", 4, 200, 11, 1, &H0, "Disables the VDDD 1.2V regulator and activates the alternate path from VDDD to pin #28 (vbt_prog).Must be set to 1 in IDDQ.", False)
            IBIAS_EXT_EN = New MalibuModule.MalibuRegisterClass("ibias_ext_en", "rw", "RW", 4, 200, 10, 1, &H1, "Enables the external vbg/R current sources and amplifier.", True)
            IBIAS_INT_EN = New MalibuModule.MalibuRegisterClass("ibias_int_en", "rw", "RW", 4, 200, 9, 1, &H1, "Enables the internal vbg/R current sources and amplifier.", False)
            IIN_EN_100MV_OFFSET = New MalibuModule.MalibuRegisterClass("iin_en_100mv_offset", "rw", "RW", 4, 200, 8, 1, &H1, "VIN Isense: enable for 100mV offset c.m. at 0A to LSADC.", False)
            PWM_DTC_EN = New MalibuModule.MalibuRegisterClass("pwm_dtc_en", "rw", "RW", 4, 200, 7, 1, &H1, "(gate_ctrl) Dead time control enable.", False)
            DRV_HSS_DET_EN = New MalibuModule.MalibuRegisterClass("drv_hss_det_en", "rw", "RW", 4, 200, 6, 1, &H1, "(driver) Enables the HSS latch/event catcher and also the comparator output (if =0 then hss_raw and hss = 0).", False)
            DRV_UVLO_BOOT_EN = New MalibuModule.MalibuRegisterClass("drv_uvlo_boot_en", "rw", "RW", 4, 200, 5, 1, &H1, "Enables the whole uvlo boot block (for faults and boot refresh).", False)
            DRV_LS_TRISTATE = New MalibuModule.MalibuRegisterClass("drv_ls_tristate", "rw", "RW", 4, 200, 4, 1, &H0, "Low side driver tristate signal, sets GL net to high impedance with pull down resistor.", False)
            DRV_TST_UVLO_VDDHS = New MalibuModule.MalibuRegisterClass("drv_tst_uvlo_vddhs", "rw", "RW", 4, 200, 3, 1, &H0, "1= reduce the floating supply to one half of the normal operation, which causes UVLO to trigger.Not used in production test.", False)
            DRV_TST_UVLO_VSSH = New MalibuModule.MalibuRegisterClass("drv_tst_uvlo_vssh", "rw", "RW", 4, 200, 2, 1, &H0, "1= reduce the floating supply to one-half of the normal operation, which causes UVLO to trigger.Not used in production test.", False)
            DRV_TEST_EN = New MalibuModule.MalibuRegisterClass("drv_test_en", "rw", "RW", 4, 200, 1, 1, &H0, "General testmode activation. If this is low, no testmode is active.", False)
            DRV_DISABLE = New MalibuModule.MalibuRegisterClass("drv_disable", "rw", "RW", 4, 200, 0, 1, &H0, "(driver) Disables the current sources for both high side and low drivers.", False)
            ' Word 202 leaves bits 11:10 unused. This register is active high even where the
            ' individual power-down signals are active low.
            POWER_DOWNS = New MalibuModule.MalibuRegisterClass("power_downs", "rw", "RW", 4, 202, 12, 4, &H0, "Active high power down controls. This register is active high; individual power-down signals may be active low. ", False)
            SVID_LOOPBACK_CLK_IN = New MalibuModule.MalibuRegisterClass("svid_loopback_clk_in", "rw", "RW", 4, 202, 9, 1, &H0, "analog test control for clock loopback.", False)
            SVID_LOOPBACK_DAT_IN = New MalibuModule.MalibuRegisterClass("svid_loopback_dat_in", "rw", "RW", 4, 202, 8, 1, &H0, "analog test control for data loopback.", False)
            VDDD_BYPASS_EN = New MalibuModule.MalibuRegisterClass("vddd_bypass_en", "rw", "RW", 4, 202, 7, 1, &H0, "Allows control of the VDDD FET in the padring independently of IDDQ mode.", False)
            TST_DTC_HS = New MalibuModule.MalibuRegisterClass("tst_dtc_hs", "rw", "RW", 4, 202, 6, 1, &H0, "(gate_ctrl) Inspect dtc_hl_sel control, output on a2d_tst_dtc_o.", False)
            TST_DTC_LS = New MalibuModule.MalibuRegisterClass("tst_dtc_ls", "rw", "RW", 4, 202, 5, 1, &H0, "(gate_ctrl) Inspect dtc_lh_sel control, output on a2d_tst_dtc_o.", False)
            TST_PWM_LOGIC = New MalibuModule.MalibuRegisterClass("tst_pwm_logic", "rw", "RW", 4, 202, 4, 1, &H0, "(gate_ctrl) Inspect logical pwm signal within gate_control, output on a2d_tst_pwm_ec_o.", False)
            TST_FORCE_TRISTATE = New MalibuModule.MalibuRegisterClass("tst_force_tristate", "rw", "RW", 4, 202, 3, 1, &H0, "(gate_ctrl) Tristate (high-Z) Q1 & Q2.", False)
            TST_FORCE_HS = New MalibuModule.MalibuRegisterClass("tst_force_hs", "rw", "RW", 4, 202, 2, 1, &H0, "(gate_ctrl) Activate Q1.", False)
            TST_FORCE_LS = New MalibuModule.MalibuRegisterClass("tst_force_ls", "rw", "RW", 4, 202, 1, 1, &H0, "(gate_ctrl) Activate Q2.", False)
            ' Takes effect only when test mode is entered from the test pin.
            TST_Q1_AND_Q2_ACT = New MalibuModule.MalibuRegisterClass("tst_q1_and_q2_act", "rw", "RW", 4, 202, 0, 1, &H0, "(gate_ctrl) Activate both Q1 & Q2 at the same time. Must activate testmode from the test pin to utilize this test mode.", False)
            ' Word 204 leaves bit 10 unused and resets to 0x0200 from misc_adc_pvin_div_en.
            DTB_SELECT = New MalibuModule.MalibuRegisterClass("dtb_select", "rw", "RW", 4, 204, 12, 4, &H0, "Digital Test Bus select. Debug only.", False)
            DTB_EN = New MalibuModule.MalibuRegisterClass("dtb_en", "rw", "RW", 4, 204, 11, 1, &H0, "Enable the digital test bus signals to be driven on the ALERT pin.", False)
            MISC_ADC_PVIN_DIV_EN = New MalibuModule.MalibuRegisterClass("misc_adc_pvin_div_en", "rw", "RW", 4, 204, 9, 1, &H1, "Turns pvin resistor divider on/off.", False)
            MISC_ADC_AAF_BYPASS = New MalibuModule.MalibuRegisterClass("misc_adc_aaf_bypass", "rw", "RW", 4, 204, 8, 1, &H0, "Bypass the anti-aliasing filters in front of the ADC.", False)
            ' The channel, cycle and sample-and-hold fields below apply only while this bit is
            ' set.
            MISC_ADC_FREEZE = New MalibuModule.MalibuRegisterClass("misc_adc_freeze", "rw", "RW", 4, 204, 7, 1, &H0, "Force the miscellaneous ADC mux selects to misc_adc_sel. protected by debug_lock", False)
            MISC_ADC_TEST_BYPASS = New MalibuModule.MalibuRegisterClass("misc_adc_test_bypass", "rw", "RW", 4, 204, 6, 1, &H0, "Bypass the telemetry filters.", False)
            MISC_ADC_TEST_CHNR = New MalibuModule.MalibuRegisterClass("misc_adc_test_chnr", "rw", "RW", 4, 204, 4, 2, &H0, "When misc_adc_freeze is asserted, this register provides the ADC channel number.", False)
            MISC_ADC_TEST_CYCNR = New MalibuModule.MalibuRegisterClass("misc_adc_test_cycnr", "rw", "RW", 4, 204, 3, 1, &H0, "When misc_adc_freeze is asserted, this register specifies the ADC TDM cycle number.", False)
            MISC_ADC_TEST_SHNR = New MalibuModule.MalibuRegisterClass("misc_adc_test_shnr", "rw", "RW", 4, 204, 0, 3, &H0, "When misc_adc_freeze is asserted, this register sets the ADC sample-and-hold selection.", False)
            ' Word 206 uses bits 15:14, 13:8, 6:4 and 3:0; bit 7 is unused.
            ATB_MUX_SEL = New MalibuModule.MalibuRegisterClass("atb_mux_sel", "rw", "RW", 4, 206, 14, 2, &H0, "Select for 4-input mux, common to all analog blocks.", False)
            ATB_BLOCK_SEL = New MalibuModule.MalibuRegisterClass("atb_block_sel", "rw", "RW", 4, 206, 8, 6, &H0, "Select which analog block is active on the ATB pins. ", False)
            AFED_DTB_SEL = New MalibuModule.MalibuRegisterClass("afed_dtb_sel", "rw", "RW", 4, 206, 4, 3, &H0, "Select for the AFED digital test signal.", False)
            LDO_TRIM_USER = New MalibuModule.MalibuRegisterClass("ldo_trim_user", "rw", "RW", 4, 206, 0, 4, &H0, "Trim bits for VDDD 1.2 V LDO.  Resolution is 23.06mV, range is 999.84mV to 1.395V.", True)
            ' Word 208 leaves bits 15:14 unused. vid_direct_value is 12 bits, the same width as
            ' vdac_value at 146.
            VID_DIRECT_MODE = New MalibuModule.MalibuRegisterClass("vid_direct_mode", "rw", "RW", 4, 208, 12, 2, &H0, "Provides several methods to specify the output voltage. This replaces Salem's pin_vdec_bypass and pin_vdec_trans_bypass registers. ", False)
            VID_DIRECT_VALUE = New MalibuModule.MalibuRegisterClass("vid_direct_value", "rw", "RW", 4, 208, 0, 12, &H0, "This value is used in harmony with vid_direct_mode.", False)
            FAULTS_DISABLE = New MalibuModule.MalibuRegisterClass("faults_disable", "rw", "RW", 4, 210, 0, 12, &H0, "Disable one or more faults from affecting the operation of the device.", False)
            ' Word 212 holds three locks in bits 2:0, and all reset to 1, so the word reads 0x0007
            ' after reset. Writes to the address fields at 64 and to the TRIM registers therefore
            ' stay blocked until the matching bit is cleared.
            I2C_PMB_ADDR_LOCK = New MalibuModule.MalibuRegisterClass("i2c_pmb_addr_lock", "rw", "RW", 4, 212, 2, 1, &H1, "Set this bit to prevent write access to the i2c_device_addr and pmb_device_addr registers.", False)
            DEBUG_LOCK = New MalibuModule.MalibuRegisterClass("debug_lock", "rw", "RW", 4, 212, 1, 1, &H1, "Set this bit to prevent write access to the read/write registers that follow this register.", False)
            TRIM_LOCK = New MalibuModule.MalibuRegisterClass("trim_lock", "rw", "RW", 4, 212, 0, 1, &H1, "Set this bit to prevent write access to the TRIM registers.", False)
            NVM_COMMAND = New MalibuModule.MalibuRegisterClass("nvm_command", "rw", "RW", 4, 214, 0, 16, &H0, "NVM Manager Command register.     ", False)
            ' Writing the same value as the matching password unlocks access, and the _correct
            ' flags at 130 show the result.
            TRIM_TRY_PASSWORD = New MalibuModule.MalibuRegisterClass("trim_try_password", "rw", "RW", 4, 216, 0, 16, &H0, "", False)
            USER_TRY_PASSWORD = New MalibuModule.MalibuRegisterClass("user_try_password", "rw", "RW", 4, 218, 0, 16, &H0, "", False)
            ' During NVM test operations, fpga_rw_0 supplies the address in bits 10:0, fpga_rw_1
            ' the mrr value, and fpga_rw_2 and fpga_rw_3 the data. nvm_test_op_err at 168 bit 15
            ' is set if this is tried while the trim password is engaged.
            FPGA_RW_0 = New MalibuModule.MalibuRegisterClass("fpga_rw_0", "rw", "RW", 4, 220, 0, 16, &H0, "Support register for FPGA emulation platform. Used as nvm_test_addr[10:0] during NVM Test Program and Test Read operations.", False)
            FPGA_RW_1 = New MalibuModule.MalibuRegisterClass("fpga_rw_1", "rw", "RW", 4, 222, 0, 16, &H0, "Support register for FPGA emulation platform. Used as nvm_test_mrr[15:0] during NVM Test Program and Test Read operations.", False)
            FPGA_RW_2 = New MalibuModule.MalibuRegisterClass("fpga_rw_2", "rw", "RW", 4, 224, 0, 16, &H0, "Support register for FPGA emulation platform. Used as write/read data during NVM Test Program and Test Read operations.", False)
            FPGA_RW_3 = New MalibuModule.MalibuRegisterClass("fpga_rw_3", "rw", "RW", 4, 226, 0, 16, &H0, "Support register for FPGA emulation platform. Used as write/read data during NVM Test Program and Test Read operations.", False)
            ' Word 246 holds the PMBus revision in the high byte and capability in the low byte.
            ' The revision's nibbles are major.minor, so 0x12 means 1.2.
            PMB_REVISION = New MalibuModule.MalibuRegisterClass("pmb_revision", "usrro", "R", 5, 246, 8, 8, &H0, "PMBUS_REVISION command value.", False)
            PMB_CAPABILITY = New MalibuModule.MalibuRegisterClass("pmb_capability", "usrro", "R", 5, 246, 0, 8, &H0, "PMBus CAPABILITY command value.", False)
            RTL_RELEASE_YMDD = New MalibuModule.MalibuRegisterClass("rtl_release_ymdd", "usrro", "R", 5, 248, 0, 16, &H0, "Build code: Y (6-F hex), M (1-C hex) and DD (1-31 dec).", False)
            RTL_RELEASE_HHMM = New MalibuModule.MalibuRegisterClass("rtl_release_hhmm", "usrro", "R", 5, 250, 0, 16, &H0, "Build code: HH (1-12 dec) and MM (0-59 dec)", False)
            ' Word 252 holds the silicon version in the high byte and product_id in the low byte.
            ' MFR_REVISION returns the high byte when pmb_mfr_revision is zero.
            SILICON_VER = New MalibuModule.MalibuRegisterClass("silicon_ver", "usrro", "R", 5, 252, 8, 8, &H0, "Hard-wired silicon revision.", False)
            PRODUCT_ID = New MalibuModule.MalibuRegisterClass("product_id", "usrro", "R", 5, 252, 0, 8, &H0, "The Product ID (same as the value stored in the NVM).", False)


            ' These are the byte addresses treated as one-time-programmable. The first block, 0x40
            ' to 0x73 (64 to 115), lists every byte of the USER section, ComUserStart through
            ' ComUserEnd, so both bytes of each USER word are present. The second block starts at
            ' 0x202, above every Com range set at the top of Sub New, and lists only even
            ' addresses. A lookup by a word's even address matches in both blocks, but a lookup by
            ' an odd address matches only in the first. A register added to this constructor is
            ' not offered for OTP programming until its address is added here.
            isOTP = New List(Of Integer) From {
            &H40, &H41, &H42, &H43, &H44, &H45, &H46, &H47, _
            &H48, &H49, &H4A, &H4B, &H4C, &H4D, &H4E, &H4F, _
            &H50, &H51, &H52, &H53, &H54, &H55, &H56, &H57, _
            &H58, &H59, &H5A, &H5B, &H5C, &H5D, &H5E, &H5F, _
            &H60, &H61, &H62, &H63, &H64, &H65, &H66, &H67, _
            &H68, &H69, &H6A, &H6B, &H6C, &H6D, &H6E, &H6F, _
            &H70, &H71, &H72, &H73, _
            &H202, &H204, &H206, &H222, &H224, &H22A, &H22C, &H232, _
            &H236, &H240, &H242, &H248, &H24A, &H24C, &H24E, &H252, _
            &H266, &H26A, &H26C, &H270, &H272, &H280, &H282, &H288, _
            &H28A, &H28C, &H28E, &H29E, &H2A0, &H2A2, &H2AA, &H2AC, _
            &H2BC, &H2BE, &H2C0, &H2C2, &H2C8, &H2CA, &H2F0, &H2F2, _
            &H2F4, &H2F6, &H2F8, &H2FA, &H2FC, &H310, &H312, &H316, _
            &H318, &H31A, &H32C, &H32E, &H330, &H332, &H334, &H336, _
            &H35A, &H35C _
}

            dictPMBusOTPRegisters = New Dictionary(Of Int32, String) From {
    {OPERATION, "0000000011111111"}, _
    {ON_OFF_CONFIG, "0000000011111111"}, _
    {VOUT_MODE, "0000000011111111"}, _
    {VOUT_COMMAND, "1111111111111111"}, _
    {VOUT_MAX, "1111111111111111"}, _
    {VOUT_MARGIN_HIGH, "1111111111111111"}, _
    {VOUT_MARGIN_LOW, "1111111111111111"}, _
    {VOUT_TRANSITION_RATE, "1111111111111111"}, _
    {VOUT_SCALE_LOOP, "0000000011111111"}, _
    {FREQUENCY_SWITCH, "1111111111111111"}, _
    {VIN_ON, "0000000011111111"}, _
    {VIN_OFF, "0000000011111111"}, _
    {IOUT_CAL_GAIN, "0000000011111111"}, _
    {IOUT_CAL_OFFSET, "0000000011111111"}, _
    {VOUT_OV_FAULT_LIMIT, "1111111111111111"}, _
    {VOUT_OV_FAULT_RESPONSE, "0000000011111111"}, _
    {VOUT_UV_FAULT_LIMIT, "1111111111111111"}, _
    {VOUT_UV_FAULT_RESPONSE, "0000000011111111"}, _
    {IOUT_OC_FAULT_LIMIT, "1111111111111111"}, _
    {IOUT_OC_FAULT_RESPONSE, "0000000011111111"}, _
    {OT_FAULT_LIMIT, "0000000011111111"}, _
    {OT_FAULT_RESPONSE, "0000000011111111"}, _
    {OT_WARN_LIMIT, "0000000011111111"}, _
    {VIN_OV_FAULT_LIMIT, "0000111111111111"}, _
    {VIN_OV_FAULT_RESPONSE, "0000000011111111"}, _
    {POWER_GOOD_ON, "1111111111111111"}, _
    {POWER_GOOD_OFF, "1111111111111111"}, _
    {TON_DELAY, "0000000011111111"}, _
    {TON_RISE, "0000000011111111"}, _
    {TOFF_DELAY, "0000000011111111"}, _
    {TOFF_FALL, "0000000011111111"}, _
    {STATUS_WORD, "0000000000000000"}, _
    {STATUS_VOUT, "1111111100000000"}, _
    {STATUS_IOUT, "1111111100000000"}, _
    {STATUS_INPUT, "1111111100000000"}, _
    {STATUS_TEMPERATURE, "1111111100000000"}, _
    {STATUS_CML, "1111111100000000"}, _
    {READ_VIN, "0000000000000000"}, _
    {READ_IIN, "0000000000000000"}, _
    {READ_VOUT, "0000000000000000"}, _
    {READ_IOUT, "0000000000000000"}, _
    {READ_TEMPERATURE_1, "0000000000000000"}, _
    {READ_POUT, "0000000000000000"}, _
    {READ_PIN, "0000000000000000"}}

        End Sub

#End Region

#Region "Registers"
#End Region

#Region "PMBus commands"

        '''<summary>
        '''The Operation command is used to control if the i Power-Management device (PMD) is enabled or disabled for regulating voltage. 
        '''In addition, this command controls how the i PMD responds or operates during soft-off transitions. If the i PMD is operating in an 
        '''Output Disabled state or a Fault state, the i Power-Management Device (PMD) will not respond to Operation to turn on or off the regulated 
        '''outputs until an implicit (user initiated) or explicit (Clear Fault) restart. If faults occur that do not cause an output to 
        '''latch OFF, The i PMD responses may be executed without first cycling the general enable pin.OPERATION is a paged command.
        '''<para />
        '''I2C Addr = 01h,r/w
        '''<para />
        '''Value Format: BOUND VALUE
        '''         Value    Bound Value                         Description
        '''00000000b (00h) IMMEDIATE OFF Turn output off immediately, thus no soft-off (default)
        '''01000000b (40h) SOFT OFF      Initiate a soft-off using the programmed sequencing and timing parameters
        '''10000000b (80h) ON            Turn output on
        '''<para />
        ''' 7:6 :Condition
        '''00b = Turn output off immediately using IMMEDIATE OFF
        '''01b = Initiate a soft-off using the programmed sequencing and timing parameters using SOFT OFF
        '''10b = Turn output on to nominal value of VOUT COMMAND and margining with VOUT MARGINING
        '''OFF, including update of VOUT COMMAND
        ''' 5:4 :Margin State
        '''00b = Turn off margining (default upon initialization)
        '''01b = Margin Low
        '''10b = Margin High
        ''' 3:0: Reserved
        '''
        ''' </summary>
        Public OPERATION As Int32 = &H1

        ''' <summary>
        ''' ON_OFF_CONFIG is the command used to configure the combination of CHIP ENABLE pin and OPERATION command to control PMBus voltage regulator
        ''' turn On/Off function. This configuration command configures: 
        ''' <para />
        ''' -CHIP ENABLE pin operation 
        ''' <para />
        ''' - Turn On/Off via OPERATION command 
        ''' <para />
        ''' - Combined ON/OFF via CHIP ENABLE pin and OPERATION command 
        ''' <para />
        ''' -PMBus device response to CHIP ENABLE pin and OPERATION command when turning off
        ''' <para />
        ''' I2C Addr = 02h
        ''' <para />
        ''' 7 :Power up from CHIP ENABLE
        '''0b = Disabled
        '''1b = Enabled
        ''' 6 :Power up from OPERATION On
        '''0b = Disabled
        '''1b = Enabled
        ''' 5 :Power off from OPERATION OFF
        '''0b = Immediate
        '''1b = Using programmed timing and sequencing parameters
        ''' 4 :Power off from CHIP ENABLE
        '''0b = Immediate
        '''1b = Using programmed timing and sequencing parameters
        ''' 3 :CHIP ENABLE Input
        '''0b = Active Low
        '''1b = Active High
        ''' 2 :OPERATION Command Control
        '''0b = Ignore/No Response.
        '''1b = Respond
        ''' 1 :Reserved
        ''' 0 :Chip Enable pin and OPERATION command ON/OFF control
        '''0b = CHIP ENABLE pin provides the primary active control 
        '''1b = OPERATION command provides the primary active control
        ''' </summary>
        Public ON_OFF_CONFIG As Int32 = &H2

        ''' <summary>
        ''' The CLEAR_FAULTS command is used to clear any fault bits that have been set. 
        ''' Clearing the fault bits will also release the SMBALERT# line if it has been asserted for power good synchronization.
        ''' <para />
        ''' Note that this command will not clear an Invalid/Unsupported Command or Data (CML) fault condition until the
        ''' command or data that generated the CML fault is corrected.
        ''' SMBAlert# will be cleared if all faults that resulted in SMBAlert# are cleared.
        ''' If the condition that caused the fault has not cleared, the corresponding Status bit will not be cleared and the
        ''' SMBAlert# line will be asserted again.
        ''' <para />
        ''' I2C Addr = 03h
        ''' </summary>
        Public CLEAR_FAULTS As Int32 = &H3

        ''' <summary>
        ''' The STORE_DEFAULT_ALL command causes the i Power-Management Device to copy the entire contents of all "operational" memory
        ''' locations (i.e., RAM) into the NVM. The STORE_DEFAULT_ALL should be executed only 
        ''' when the output is disabled (e.g., via the enable pin or the OPERATION command). Note also that no PMBus commands
        ''' can be executed while the STORE_DEFAULT_ALL function is being performed.
        ''' <para />
        ''' I2C Addr = 11h
        ''' </summary>
        Public STORE_DEFAULT_ALL As Int32 = &H11

        ''' <summary>
        ''' I2C Addr = 12h
        ''' </summary>
        Public RESTORE_DEFAULT_ALL As Int32 = &H12

        ''' <summary>
        ''' The STORE_USER_ALL command causes the i Power-Management Device to copy the entire contents of operating memory into the NVM User
        ''' Program (User Section of the NVM). Executing the STORE_USER_ALL command, will overwrite the existing values in
        ''' the User Program NVM locations.
        ''' The STORE_USER_ALL should be executed only when the output is disabled (e.g., via the enable pin or the OPERATION
        ''' command). Note also that no PMBus commands can be executed while the STORE_USER_ALL function is being performed
        ''' <para />
        ''' I2C Addr = 15h
        ''' </summary>
        Public STORE_USER_ALL As Int32 = &H15

        ''' <summary>
        ''' The RESTORE_USER_ALL command restores the "operational" memory locations (i.e., RAM) 
        ''' from the NVM. No PMBus command can be executed while the RESTORE_USER_ALL function is being performed.
        ''' <para />
        ''' I2C Addr = 16h
        ''' </summary>
        Public RESTORE_USER_ALL As Int32 = &H16

        ''' <summary>
        ''' CAPABILITY provides a way for a host system to determine some key operational parameters of the i Power-Management Device.
        ''' <para />
        ''' I2C Addr = 19h
        ''' </summary>
        Public CAPABILITY As Int32 = &H19

        ''' <summary>
        ''' SMBALERT_MASK allows individual bits in a STATUS register to be masked from asserting the SMBALERT# signal.
        ''' <para />
        ''' 7: Masks assertion of SMBALERT# when VOUT_OV_FAULT is set.
        ''' <para />
        ''' 6: Masks assertion of SMBALERT# when IOUT_OC_FAULT is set.
        ''' <para />
        ''' 5: Not Applicable
        ''' <para />
        ''' 4: Masks assertion of SMBALERT# when OT_FAULT is set.
        ''' <para />
        ''' 3: Not Applicable
        ''' <para />
        ''' 2: Not Applicable
        ''' <para />
        ''' 1: Masks assertion of SMBALERT# when POWER_GOOD# is deasserted.
        ''' <para />
        ''' 0: Not Applicable
        ''' </summary>
        ''' <remarks>
        ''' aa: The "aa" designates which one of the status registers (00-Status Word, 
        ''' 01-Status_VOUT, 02-Status_IOUT, 04-Status_TEMPERATURE, 20-Status_CML, etc.)
        ''' </remarks>
        Public SMBALERT_MASK As Int32 = &H1B

        ''' <summary>
        ''' I2C Addr = 20h,8b
        ''' </summary>
        ''' <remarks>
        ''' The VOUT_MODE command is used to set a number of data formatting parameters that will be used with subsequent VOUT commands. VOUT_MODE
        ''' support is limited to the following values: 04h, 15h and 16h. 
        ''' <para />
        ''' 7 :Indicates that VOUT has Relative or Absolute Mode, returns '0' 
        ''' 6 :Indicates that track enable is not supported, returns '0'. 
        ''' 5 :Indicates the availability of the PMBus Interface to accept an Extended Voltage command code, returns '0'  
        ''' 4:0: Exponent (2^(-N))
        ''' </remarks>
        Public VOUT_MODE As Int32 = &H20

        ''' <summary>
        ''' VOUT_COMMAND defines the Initial Output Target value and highest target output value when the i Malibu is set to respond to 
        ''' PMBus command for defining the output voltage.
        ''' <para />
        ''' Resolution: 3.125 mV/LSB
        ''' <para />
        ''' Range: 0 to 3.25 V
        ''' <para />
        ''' Value Format: u-4.12
        ''' <para />
        ''' I2C Addr = 21h, 16b
        ''' </summary>
        Public VOUT_COMMAND As Int32 = &H21

        ''' <summary>
        ''' VOUT_MAX sets an upper limit on the output voltage the device can command regardless of any other commands or combination 
        ''' of commands.
        ''' <para />
        ''' Resolution: 3.125 mV/LSB
        ''' <para />
        ''' Range: 0 to 3.25 V
        ''' <para />
        '''Value Format: u-4.12
        '''I2C Addr = 24h, 16b
        ''' </summary>
        Public VOUT_MAX As Int32 = &H24

        ''' <summary>
        ''' VOUT_MARGIN_HIGH  is used in conjunction with the OPERATION Command to place the output voltage in a  margin-high mode.
        ''' <para />
        '''I2C Addr = 25h,16b
        ''' </summary>
        Public VOUT_MARGIN_HIGH As Int32 = &H25

        ''' <summary>
        ''' VOUT_MARGIN_LOW is used in conjunction with the OPERATION Command to place the output voltage in a margin-low mode.
        '''I2C Addr = 26h,16b
        ''' </summary>
        Public VOUT_MARGIN_LOW As Int32 = &H26

        ''' <summary>
        ''' defines the rate at which the output changes (i.e. ramping) in response to one of the voltage 
        ''' commands for VOUT_COMMAND.
        ''' <para />
        ''' I2C Addr = 27h
        ''' </summary>
        Public VOUT_TRANSITION_RATE As Int32 = &H27

        ''' <summary>
        ''' used to scale output voltage and related limits
        ''' <para />
        ''' I2C Addr = 29h
        ''' </summary>
        Public VOUT_SCALE_LOOP As Int32 = &H29

        ''' <summary>
        ''' This command allows the ability to set the switching frequency.
        ''' <para />
        '''I2C Addr = 33h,16b
        ''' </summary>
        Public FREQUENCY_SWITCH As Int32 = &H33

        ''' <summary>
        ''' The VIN_ON command sets the value of the input voltage, in volts, at which the unit should begin power conversion.
        ''' <para />
        ''' I2C Addr = 35h,R/W, 8b
        ''' </summary>
        Public VIN_ON As Int32 = &H35

        ''' <summary>
        ''' The VIN_OFF command sets the value of the input voltage, in volts, at which the unit should stop power conversion.
        ''' <para />
        ''' I2C Addr = 36h,R/W, 8b
        ''' </summary>
        Public VIN_OFF As Int32 = &H36

        '''<summary>
        '''IOUT_CAL_GAIN is used to scale the current sense gain so that it reports output current accurately.  
        '''I2C Addr = 38h, 16b
        '''</summary>
        Public IOUT_CAL_GAIN As Int32 = &H38

        ''' <summary>
        ''' I2C Addr = 39h
        ''' </summary>
        Public IOUT_CAL_OFFSET As Int32 = &H39

        ''' <summary>
        '''The VOUT_OV_FAULT_LIMIT sets the output over-voltage fault limit above the programmed VOUT_COMMAND value that will cause 
        ''' a fault response as defined by command set VOUT_OV_FAULT_RESPONSE to occur.
        ''' <para />
        ''' I2C Addr = 40h, 16b
        ''' </summary>
        Public VOUT_OV_FAULT_LIMIT As Int32 = &H40

        ''' <summary>
        ''' VOUT_OV_FAULT_RESPONSE instructs the device on what action to take in response to an output overvoltage fault. 
        ''' <para />
        ''' I2C Addr = 41h
        ''' </summary>
        Public VOUT_OV_FAULT_RESPONSE As Int32 = &H41

        ''' <summary>
        '''VOUT_UV_FAULT_LIMIT sets the output under-voltage fault limit below the programmed VOUT_COMMAND value that will cause a fault
        ''' response as defined by command set VOUT_UV_FAULT_RESPONSE to occur.
        ''' <para />
        ''' I2C Addr = 44h
        ''' </summary>
        Public VOUT_UV_FAULT_LIMIT As Int32 = &H44

        ''' <summary>
        ''' VOUT_UV_FAULT_RESPONSE instructs the device on what action to take in response to an output undervoltage fault.
        ''' <para />
        '''I2C Addr = 45h
        ''' </summary>
        Public VOUT_UV_FAULT_RESPONSE As Int32 = &H45

        ''' <summary>
        ''' The IOUT_OC_FAULT_LIMIT command sets the average output overcurrent fault limit. 
        ''' <para />
        ''' Range: 0 to 150 A
        ''' <para />
        '''Resolution: 1/16 A
        ''' <para />
        ''' Value Format: u8.4
        ''' <para />
        '''I2C Addr = 46h, 16b
        ''' </summary>
        Public IOUT_OC_FAULT_LIMIT As Int32 = &H46

        ''' <summary>
        ''' IOUT_OC_FAULT_RESPONSE instructs the device on what action to take in response to an output overcurrent
        ''' fault and should be used in conjunction with the IOUT_OC_FAULT_LIMIT command.
        ''' <para />
        ''' I2C Addr = 47h
        ''' </summary>
        Public IOUT_OC_FAULT_RESPONSE As Int32 = &H47

        ''' <summary>
        '''OT_FAULT_LIMIT is the command used to set the over-temperature fault limit. If the measured temperature passes this limit 
        ''' a fault response as defined by command set OT_FAULT_RESPONSE is initiated.
        ''' <para />
        '''Range: 0 to 150°C
        ''' <para />
        ''' Resolution: 1°C/LSB
        ''' <para />
        '''Value Format: s9.0
        ''' <para />
        ''' I2C Addr = 4Fh, 16b
        ''' </summary>
        Public OT_FAULT_LIMIT As Int32 = &H4F

        ''' <summary>
        ''' OT_FAULT_RESPONSE instructs the device on what action to take in response to a temperature fault.
        ''' <para />
        ''' I2C Addr = 50h, r/w, 8b
        ''' </summary>
        Public OT_FAULT_RESPONSE As Int32 = &H50

        ''' <summary>
        ''' OT_WARN_LIMIT is the command used to set the over-temperature warning limit.
        ''' <para />
        ''' Range: 0 to 150°C
        ''' <para />
        ''' Resolution: 1°C/LSB
        ''' <para />
        ''' Value Format: s9.0
        ''' <para />
        ''' I2C Addr = 51h, 16b
        ''' </summary>
        Public OT_WARN_LIMIT As Int32 = &H51

        ''' <summary>
        ''' VIN_OV_FAULT_LIMIT is the command used to set the input over-voltage fault limit. If the measured input voltage exceeds the fault
        ''' limit, a VIN_OV_FAULT response as defined by command set VIN_OV_FAULT_RESPONSE will occur.
        ''' <para />
        ''' I2C Addr = 55h
        ''' </summary>
        Public VIN_OV_FAULT_LIMIT As Int32 = &H55

        ''' <summary>
        ''' VIN_OV_FAULT_RESPONSE instructs the device on what action to take in response to an input overvoltage fault. 
        ''' <para />
        '''I2C Addr = 56h
        ''' </summary>
        Public VIN_OV_FAULT_RESPONSE As Int32 = &H56

        ''' <summary>
        ''' The POWER_GOOD_ON command sets the  output voltage at which a POWER_GOOD# signal must be asserted following the 
        ''' turn-On of the regulator.
        ''' <para />
        '''I2C Addr = 5Eh
        ''' </summary>
        Public POWER_GOOD_ON As Int32 = &H5E

        ''' <summary>
        ''' The POWER_GOOD_OFF command sets the output voltage at which a POWER_GOOD# signal must be de-asserted during turn-Off of the regulator. 
        ''' <para />
        '''I2C Addr = 5Fh,16b
        ''' </summary>
        Public POWER_GOOD_OFF As Int32 = &H5F

        ''' <summary>
        ''' The TON_DELAY command sets the time from when both the input voltage is good and a turned -On condition is received to the
        ''' time when the regulator output begins to change.
        ''' <para />
        '''I2C Addr = 60h, 16b
        ''' </summary>
        Public TON_DELAY As Int32 = &H60

        ''' <summary>
        ''' The TON_RISE command sets the output rise time.
        ''' <para />
        ''' I2C Addr = 61h
        ''' </summary>
        Public TON_RISE As Int32 = &H61

        ''' <summary>
        ''' TOFF_DELAY sets the time from the turn-Off command until output voltage begins to descend toward zero.
        ''' <para />
        ''' I2C Addr = 64h
        ''' </summary>
        Public TOFF_DELAY As Int32 = &H64

        ''' <summary>
        ''' The TOFF_FALL command sets the output fall time.
        '''I2C Addr = 65h
        ''' </summary>
        Public TOFF_FALL As Int32 = &H65

        ''' <summary>
        '''The STATUS_BYTE command returns one byte of information with a summary of the most critical device faults.
        ''' <para />
        ''' I2C Addr = 78h
        ''' </summary>
        Public STATUS_BYTE As Int32 = &H78

        ''' <summary>
        ''' The STATUS_WORD command returns information with a summary of the most critical device faults. 
        ''' The bit field in the lower byte (STATUS_BYTE[7:0]) is an exact copy of the same information in the STATUS_BYTE command. 
        ''' <para />
        ''' I2C Addr = 79h
        ''' </summary>
        Public STATUS_WORD As Int32 = &H79

        ''' <summary>
        ''' The STATUS_VOUT command returns information about the output voltage faults.
        ''' <para />
        ''' I2C Addr = 7Ah
        ''' </summary>
        Public STATUS_VOUT As Int32 = &H7A

        ''' <summary>
        ''' The STATUS_IOUT command returns information about the output current faults.
        ''' <para />
        ''' I2C Addr = 7Bh
        ''' </summary>
        Public STATUS_IOUT As Int32 = &H7B

        ''' <summary>
        ''' The STATUS_INPUT command returns information about the device's input faults.
        ''' <para />
        ''' I2C Addr = 7Ch
        ''' </summary>
        Public STATUS_INPUT As Int32 = &H7C

        ''' <summary>
        '''The STATUS_TEMPERATURE command returns information about the status the device's thermal monitoring circuitry.
        ''' <para />
        ''' I2C Addr = 7Dh
        ''' </summary>
        Public STATUS_TEMPERATURE As Int32 = &H7D

        ''' <summary>
        ''' The STATUS_CML command returns information about potential i Communication, Memory, or Logic faults.
        ''' <para />
        ''' I2C Addr = 7Eh
        ''' </summary>
        Public STATUS_CML As Int32 = &H7E

        ''' <summary>
        ''' READ_VIN command returns the measured input voltage. 
        ''' <para />
        ''' Resolution: 1/128 V/LSB
        ''' Value Format: u5.7
        ''' I2C Addr = 88h, 16b
        ''' </summary>
        Public READ_VIN As Int32 = &H88

        ''' <summary>
        ''' The READ_IIN command obtains the input current measurement from the device.
        ''' <para />
        ''' Value Format: u4.4
        ''' I2C Addr = 89h
        ''' </summary>
        Public READ_IIN As Int32 = &H89

        ''' <summary>
        '''READ_VOUT command returns the output voltage measurement. The format of the data is based on the mode specified in Command VOUT_MODE.
        ''' </summary>
        ''' <remarks>
        ''' I2C Addr = 8Bh,16b
        ''' </remarks>
        Public READ_VOUT As Int32 = &H8B

        ''' <summary>
        ''' READ_IOUT command returns the averaged output current measurement.
        ''' Resolution: 1/16 A/LSB
        ''' Value Format: u6.4
        ''' I2C Addr = 8Ch, 16b
        ''' </summary>
        Public READ_IOUT As Int32 = &H8C

        ''' <summary>
        ''' READ_TEMPERATURE_1 returns the measurement of the temperature of the device. A negative temperature is represented in two's complement format.
        ''' <para />
        '''I2C Addr = 8Dh, 16b
        ''' </summary>
        Public READ_TEMPERATURE_1 As Int32 = &H8D

        ''' <summary>
        '''READ_POUT command returns the output power reading of the device. This is a calculated value.
        ''' I2C Addr = 96h, 16b
        ''' </summary>
        Public READ_POUT As Int32 = &H96

        ''' <summary>
        ''' The READ_PIN command returns the input power reading of the device.
        ''' I2C Addr = 97h, 16b
        ''' </summary>
        Public READ_PIN As Int32 = &H97


        ''' <summary>
        ''' this command is used to indicate PMBus revision with which the i Power-Management Device is compliant. The two revision nibbles are 
        ''' defined such that the most significant nibble is the major revision number and the least significant 
        ''' nibble the minor revision number.
        ''' <para />
        ''' Example: Value = 12h corresponds to PMBus Revision 1.2
        ''' <para />
        '''I2C Addr = 98h
        ''' </summary>
        Public PMBUS_REVISION As Int32 = &H98

        ''' <summary>
        ''' The MFR_ID command is commonly used to identify the manufacturer of the device.
        ''' <para />
        ''' I2C Addr = 99h
        ''' </summary>
        Public MFR_ID As Int32 = &H99

        ''' <summary>
        '''MFR_MODEL identifies specific model and series of a device. If this register is zero, reading the command will return the value in product_id_trim.
        '''<para />
        ''' I2C Addr = 9Ah 
        ''' </summary>
        Public MFR_MODEL As Int32 = &H9A

        ''' <summary>
        ''' MFR_REVISION defines the hardware or firmware revision of the device. 
        ''' If this register is zero, reading the command will return the silicon revision.
        ''' <para />
        ''' I2C Addr = 9Bh
        ''' </summary>
        Public MFR_REVISION As Int32 = &H9B

        ''' <summary>
        ''' IC_DEVICE_ID provides device identification.
        ''' <para />
        '''I2C Addr = ADh
        ''' </summary>
        Public IC_DEVICE_ID As Int32 = &HAD

        ''' <summary>
        ''' IC_DEVICE_REV provides device revision identification.
        ''' <para />
        '''I2C Addr = AEh
        ''' </summary>
        Public IC_DEVICE_REV As Int32 = &HAE

#End Region
    End Class
End Module
