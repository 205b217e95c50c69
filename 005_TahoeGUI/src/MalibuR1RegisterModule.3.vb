' Describes, as plain data, the register map and PMBus command set of one device for the rest of
' the program to use. The constructor first sets inclusive byte-address bounds for six sections.
' It then creates one MalibuModule.MalibuRegisterClass descriptor per bit field, giving each its
' name, section tag, access string, section index, word address, lowest bit, width, default and
' description. Field initializers, which VB runs before that constructor body, build the isOTP
' address list, a set of PMBus command codes, and a dictionary keyed by those codes. The
' dictionary must stay below the command-code fields because initializers run in declaration
' order. Nothing here reads or writes hardware.
Partial Module MalibuR1RegisterModule
	Partial Public Class MalibuR1Register
		''' <summary>
		''' Runs after all field initializers of this class, so isOTP, the command codes and
		''' dictPMBusOTPRegisters already hold their values when this body starts. Each New builds
		''' fresh descriptor objects, so two instances never share a descriptor through these
		''' assignments.
		''' </summary>
		Public Sub New()
			'// Constants
			ComCnfgStart = 0
			' Each End value is the last byte address of its section, inclusive. Registers are
			' 16-bit words at even addresses, so the bound is the section's final word address
			' plus one: package_config and cnfg_gpr_0 sit at word &H2, and &H2 + 1 = 3.
			ComCnfgEnd = 3
			' The TRIM bounds are written in decimal, unlike the hex used for the other sections.
			' 4 is &H4, the word holding the bandgap fields, and 59 is &H3B, the high byte of
			' trim_password's word at &H3A.
			ComTrimStart = 4
			ComTrimEnd = 59
			' USER spans bytes &H40 through &H75. These are the same 54 addresses that open the
			' isOTP list, and its last word, user_password at &H74, ends at &H75.
			ComUserStart = &H40
			ComUserEnd = &H75
			' Read-only status and telemetry words run from &H80 to &HBB, with fpga_ro_0 at &HBA
			' as the last word. Bytes &HBC to &HBF fall between this range and the RW range and
			' belong to no section here.
			ComROStart = &H80
			ComROEnd = &HBB
			' Read/write control words run from &HC0 to &HE3 and end with fpga_rw_3 at &HE2. Bytes
			' &HE4 through &HF5 lie between this range and the USRRO range and belong to no
			' section defined here.
			ComRWStart = &HC0
			ComRWEnd = &HE3
			' The USRRO range is a short read-only tail of four words at &HF6, &HF8, &HFA and
			' &HFC. The high byte of product_id's word at &HFC gives the end value &HFD.
			ComUserROStart = &HF6
			ComUserROEnd = &HFD

			'// CNFG
			CNFG_FIRST_USER_IMAGE = New MalibuModule.MalibuRegisterClass("cnfg_first_user_image", "cnfg", "RW", 0, &H0, 8, 5, &H0, "Specify the first USER image that can be selected by the ADDR pin." + "" + "This allows multi-config images to be reprogrammed.")
			' The arguments run in this order: name, section tag, access string, section index,
			' word address, lowest bit, width in bits, default value, description. The
			' descriptions bear out the width argument: trim_password, called a 16 bit password,
			' gets 16, and nvm_ptr_cnfg, called a 5-bit bitfield, gets 5. This field covers bits
			' 0-3 of word &H0 with width 4. cnfg_first_user_image above covers bits 8-12 with
			' width 5, so the two never overlap.
			CNFG_NUM_USER_CONFIGS = New MalibuModule.MalibuRegisterClass("cnfg_num_user_configs", "cnfg", "RW", 0, &H0, 0, 4, &H0, " Enables multiple USER configuration images in NVM. This register defines the number of USER images that can be selected by the ADDR pin at power-on. If the value specified by the ADDR pin exceeds this value, no USER image will be restored at reset. This register is zero-based. Set it to 1 for 2 USER images." + "" + "Set it to 0 for 1 USER image, which effectively disables the multi-config feature.")
			' cnfg_gpr_0 fills the upper byte of word &H2 (bits 8-15) and package_config its
			' lowest two bits, which leaves bits 2-7 without a field. The empty description string
			' on package_config is passed through unchanged.
			CNFG_GPR_0 = New MalibuModule.MalibuRegisterClass("cnfg_gpr_0", "cnfg", "RW", 0, &H2, 8, 8, &H0, "general-purpose register.")
			PACKAGE_CONFIG = New MalibuModule.MalibuRegisterClass("package_config", "cnfg", "RW", 0, &H2, 0, 2, &H0, "")

			'// TRIM
			BG_CC_X2_TRIM = New MalibuModule.MalibuRegisterClass("bg_cc_x2_trim", "trim", "RW", 1, &H4, 13, 1, &H0, "Curvature correction enhanced by factor 2.", True)
			' TRIM entries carry section tag "trim", access "RW" and index 1. Most of them also
			' pass a trailing True. Entries without it, such as csa_slope_corr or vs_a, use the
			' nine-argument form of the constructor.
			BG_CHOP_EN = New MalibuModule.MalibuRegisterClass("bg_chop_en", "trim", "RW", 1, &H4, 12, 1, &H1, "Enable bandgap chopping.", True)
			BG_NOTCH_EN = New MalibuModule.MalibuRegisterClass("bg_notch_en", "trim", "RW", 1, &H4, 11, 1, &H1, "Enable the bandgap notch filter.", True)
			BG_AMP2_CHOP_EN = New MalibuModule.MalibuRegisterClass("bg_amp2_chop_en", "trim", "RW", 1, &H4, 10, 1, &H1, "Enable bandgap buffer chopping.", True)
			BG_AMP2_NOTCH_EN = New MalibuModule.MalibuRegisterClass("bg_amp2_notch_en", "trim", "RW", 1, &H4, 9, 1, &H1, "Enable bandgap buffer notch filter.", True)
			BG_CC_EN = New MalibuModule.MalibuRegisterClass("bg_cc_en", "trim", "RW", 1, &H4, 8, 1, &H1, "Enable bandgap curvature correction.", True)
			' Word &H4 worked through: bg_cc_x2_trim is bit 13, five single-bit enables follow at
			' bits 12 down to 8, and bandgap_trim takes bits 0-6, leaving bits 7, 14 and 15
			' without a field. All five enables default to 1 and the rest to 0, so together the
			' defaults form the word &H1F00.
			BANDGAP_TRIM = New MalibuModule.MalibuRegisterClass("bandgap_trim", "trim", "RW", 1, &H4, 0, 7, &H0, "Trim for the high precision bandgap.", True)
			BG_BUFF_TRIM = New MalibuModule.MalibuRegisterClass("bg_buff_trim", "trim", "RW", 1, &H6, 12, 4, &H0, "trim buffered v_ref_1p201, of course.", True)
			' Word &H6 is filled exactly: bg_buff_trim covers bits 12-15 and bg_cc_trim bits 0-11,
			' since 4 + 12 = 16. A new field at this address would overlap one of them.
			BG_CC_TRIM = New MalibuModule.MalibuRegisterClass("bg_cc_trim", "trim", "RW", 1, &H6, 0, 12, &H0, "Trim bits for curvature correction.", True)
			' The default &HF0 (240) fits the 8-bit range 0-255. This field is the high byte of
			' word &H8, so with csa_inp_offset_trim defaulting to 0 the word's defaults combine to
			' &HF000.
			CSA_INP_GAIN_TRIM = New MalibuModule.MalibuRegisterClass("csa_inp_gain_trim", "trim", "RW", 1, &H8, 8, 8, &HF0, "(Isense) Gain trim of the first stage amplifier.", True)
			CSA_INP_OFFSET_TRIM = New MalibuModule.MalibuRegisterClass("csa_inp_offset_trim", "trim", "RW", 1, &H8, 0, 8, &H0, "(Isense) Offset trim of the first stage amplifier.", True)
			' Word &HA is split five ways: csa_zcd_trim bits 11-15, csa_slope_corr 8-10,
			' csa_gain_adjust 6-7, csa_trim_ioutflt 4-5 and csa_trim_timing 0-2. Bit 3 is the only
			' bit left without a field.
			CSA_ZCD_TRIM = New MalibuModule.MalibuRegisterClass("csa_zcd_trim", "trim", "RW", 1, &HA, 11, 5, &H0, "(Isense) Offset trim for the zero cross detect.", True)
			CSA_SLOPE_CORR = New MalibuModule.MalibuRegisterClass("csa_slope_corr", "trim", "RW", 1, &HA, 8, 3, &H0, "(Isense) adjust slope correction.")
			' The 2-bit width gives four codes, 0 to 3, which matches the four values 1.0, 1.5,
			' 2.0 and 2.5 implied by the description's 0.5 steps over 1.0 to 2.5.
			CSA_GAIN_ADJUST = New MalibuModule.MalibuRegisterClass("csa_gain_adjust", "trim", "RW", 1, &HA, 6, 2, &H0, "(Isense) coarse adjustment of gain at test. Resolution 0.5, range 1.0 to 2.5.")
			CSA_TRIM_IOUTFLT = New MalibuModule.MalibuRegisterClass("csa_trim_ioutflt", "trim", "RW", 1, &HA, 4, 2, &H0, "(Isense) Adjustment of anti aliasing filter.", True)
			CSA_TRIM_TIMING = New MalibuModule.MalibuRegisterClass("csa_trim_timing", "trim", "RW", 1, &HA, 0, 3, &H0, "(Isense) Configuration to optimize timing of the current sense.", True)
			' The two dead-time selects share the upper byte of word &HC. dtc_hl_sel covers bits
			' 12-15 with default 7 and dtc_lh_sel bits 8-11 with default &HA (10); both fit the
			' 4-bit range 0-15.
			DTC_HL_SEL = New MalibuModule.MalibuRegisterClass("dtc_hl_sel", "trim", "RW", 1, &HC, 12, 4, &H7, "(gate_ctrl) High to low dead time trim.", True)
			DTC_LH_SEL = New MalibuModule.MalibuRegisterClass("dtc_lh_sel", "trim", "RW", 1, &HC, 8, 4, &HA, "(gate_ctrl) Low to high dead time trim.", True)
			COT_EN_CHOP_AMP = New MalibuModule.MalibuRegisterClass("cot_en_chop_amp", "trim", "RW", 1, &HC, 7, 1, &H0, "(cot) Enables the chop for the opamp which generates the idac reference.", True)
			COT_EN_CHOP_MIR = New MalibuModule.MalibuRegisterClass("cot_en_chop_mir", "trim", "RW", 1, &HC, 6, 1, &H0, "(cot) Enables the chop for current mirror which generates the idac reference.", True)
			' The low byte of word &HC holds two chop enables at bits 7 and 6 and
			' cot_floor_park_trim in bits 0-5. Its default &H37 (55) is below the 6-bit maximum of
			' 63. Adding the dead-time defaults, 7 shifted to bit 12 and 10 shifted to bit 8,
			' gives the word default &H7A37.
			COT_FLOOR_PARK_TRIM = New MalibuModule.MalibuRegisterClass("cot_floor_park_trim", "trim", "RW", 1, &HC, 0, 6, &H37, "(cot) Trimming floor parking levels. Resolution 0.75 mV.", True)
			COT_OFFS_CORR_EN = New MalibuModule.MalibuRegisterClass("cot_offs_corr_en", "trim", "RW", 1, &HE, 14, 1, &H0, "(cot) Enables the auto-zero offset correction for the floor and park amps.", True)
			' cot_vid_vos covers bits 8-13 of word &HE, just below cot_offs_corr_en at bit 14. Its
			' default &H20 is 32, half of the 64 codes a 6-bit field holds. cot_ton_trim and
			' ocp_tmp_comp split the low byte into nibbles 4-7 and 0-3.
			COT_VID_VOS = New MalibuModule.MalibuRegisterClass("cot_vid_vos", "trim", "RW", 1, &HE, 8, 6, &H20, "(cot) Analog offset DAC. AFE + Floor amp offset correction. Resolution: 0.625mV.Setpoint offset will be trimmed digitally, this trim is needed in case of DNL Bist.", True)
			COT_TON_TRIM = New MalibuModule.MalibuRegisterClass("cot_ton_trim", "trim", "RW", 1, &HE, 4, 4, &H0, "(cot) Ton trim.", True)
			OCP_TMP_COMP = New MalibuModule.MalibuRegisterClass("ocp_tmp_comp", "trim", "RW", 1, &HE, 0, 4, &H0, "check with Jordan.", True)
			' Word &H10 holds ibias_ext_trim in bits 8-12 and d2a_iin_offset in bits 0-5, whose
			' default is again &H20 (32). The description carries the HTML character reference
			' &#181; as literal text, because VB string literals do not translate it.
			IBIAS_EXT_TRIM = New MalibuModule.MalibuRegisterClass("ibias_ext_trim", "trim", "RW", 1, &H10, 8, 5, &H0, "Trim bits for the current sources (15 and 105 &#181;A) for external resistors.", True)
			D2A_IIN_OFFSET = New MalibuModule.MalibuRegisterClass("d2a_iin_offset", "trim", "RW", 1, &H10, 0, 6, &H20, "VIN Isense analog offset trim.  +/- 3.3mV range, ~105 &#181;V resolution, input referred.")
			' Word &H12 holds ocp_gain_trim as 7 bits from bit 8 (bits 8-14) and ocp_offset_trim
			' as the full low byte. Bit 15 has no field.
			OCP_GAIN_TRIM = New MalibuModule.MalibuRegisterClass("ocp_gain_trim", "trim", "RW", 1, &H12, 8, 7, &H0, "(Isense) Gain trim of the analog OCP threshold based on Rdson.", True)
			OCP_OFFSET_TRIM = New MalibuModule.MalibuRegisterClass("ocp_offset_trim", "trim", "RW", 1, &H12, 0, 8, &H0, "(Isense) Offset trim of the OCP comparator.", True)
			' drv_slice_en_hs is the only field in word &H14 that defaults to 1. It alone
			' contributes &H8000 to that word's default.
			DRV_SLICE_EN_HS = New MalibuModule.MalibuRegisterClass("drv_slice_en_hs", "trim", "RW", 1, &H14, 15, 1, &H1, "Sets gate driver strength. One slice is always on. The other gate h pmos slice can be switched on and off by this signal.")
			OSC_TCC_MODE = New MalibuModule.MalibuRegisterClass("osc_tcc_mode", "trim", "RW", 1, &H14, 14, 1, &H0, "(osc) Temperature compensation mode (0=pTAT, 1=CTAT).", True)
			OSC_TCC_SEL = New MalibuModule.MalibuRegisterClass("osc_tcc_sel", "trim", "RW", 1, &H14, 13, 1, &H0, "(osc) Extent of temperature compensation (0= gradual TC, 1= steeper TC).", True)
			OSC_TCC_EN = New MalibuModule.MalibuRegisterClass("osc_tcc_en", "trim", "RW", 1, &H14, 12, 1, &H0, "(osc) Enable temperature compensation.", True)
			OSC_FINE_SEL = New MalibuModule.MalibuRegisterClass("osc_fine_sel", "trim", "RW", 1, &H14, 8, 4, &H7, "Oscillator fine trim centered @ 96MHz for midscale.", True)
			' Word &H14 worked through: drv_slice_en_hs is bit 15, the three oscillator
			' temperature bits are 14, 13 and 12, the fine select covers bits 8-11 with default 7,
			' and the coarse select bits 0-5 with default &H1C (28). Bits 6 and 7 have no field.
			' The defaults combine as &H8000 + &H0700 + &H1C = &H871C.
			OSC_COARSE_SEL = New MalibuModule.MalibuRegisterClass("osc_coarse_sel", "trim", "RW", 1, &H14, 0, 6, &H1C, "Oscillator coarse trim centered @ 96MHz for midscale.", True)
			AFE_DIG_GAIN_TRIM = New MalibuModule.MalibuRegisterClass("afe_dig_gain_trim", "trim", "RW", 1, &H16, 8, 7, &H0, "(afed) s-3.10", True)
			' Word &H16 holds the digital AFE trims: gain as 7 bits at 8-14 and offset as 6 bits
			' at 0-5. Fixed-point notations such as s5.1 appear only inside the description
			' strings and take no part in any argument.
			AFE_DIG_OFFSET_TRIM = New MalibuModule.MalibuRegisterClass("afe_dig_offset_trim", "trim", "RW", 1, &H16, 0, 6, &H0, "(afed) range -16 to 15.5, resolution 0.5 (s5.1).", True)
			TEMP_GAIN_TRIM_DIG = New MalibuModule.MalibuRegisterClass("temp_gain_trim_dig", "trim", "RW", 1, &H18, 8, 6, &H0, "Digital temperature gain trim. Signed, resolution 1/256 mV/&deg;C, range +/- 12.5%.", True)
			' Word &H18 holds temp_gain_trim_dig as 6 bits at 8-13 and iout_offset_trim as the
			' whole low byte with default &HEE (238).
			IOUT_OFFSET_TRIM = New MalibuModule.MalibuRegisterClass("iout_offset_trim", "trim", "RW", 1, &H18, 0, 8, &HEE, "Signed IOUT offset trim. Resolution is [s6.2] in ADC codes.", True)
			' iout_gain_trim alone occupies word &H1A, in bits 0-10. Its default &H469 is 1129,
			' within the 11-bit range 0-2047.
			IOUT_GAIN_TRIM = New MalibuModule.MalibuRegisterClass("iout_gain_trim", "trim", "RW", 1, &H1A, 0, 11, &H469, "Combined gain for IOUT calculation, equal to (2.4/(2048*Rdson*Gain). Resolution is [u-2.13].")
			IOUT_TEMP_COMPENSATION_A = New MalibuModule.MalibuRegisterClass("iout_temp_compensation_a", "trim", "RW", 1, &H1C, 12, 4, &H8, "tc_A, [u-6.10].")
			' Word &H1C packs iout_temp_compensation_a into bits 12-15 and _b into bits 8-11, both
			' with default 8. rdson_temp_compensation_a takes bits 0-5 with default &H21 (33). The
			' defaults combine to &H8000 + &H0800 + &H21 = &H8821.
			IOUT_TEMP_COMPENSATION_B = New MalibuModule.MalibuRegisterClass("iout_temp_compensation_b", "trim", "RW", 1, &H1C, 8, 4, &H8, "Used to calculate an IOUT-compensated temperature adjustment. tc_B, [u-3.7].IOUT compensation = (iout_temp_compensation_a * Iout^2) + (iout_temp_compensation_b * Iout)")
			RDSON_TEMP_COMPENSATION_A = New MalibuModule.MalibuRegisterClass("rdson_temp_compensation_a", "trim", "RW", 1, &H1C, 0, 6, &H21, "Rdson temperature coefficient for T >= 25C. [u-7.13].  Rdson compensation = 1/(1 + rdson_temp_compensation_a * (T-25)) for T >= 25CRdson compensation = 1/(1 + rdson_temp_compensation_b * (T-25)) for T ")
			' rdson_temp_compensation_b does not share a word with its _a partner. It sits in word
			' &H1E, bits 8-13, with default &H19 (25). temp_offset_trim_dig fills bits 0-5 of the
			' same word.
			RDSON_TEMP_COMPENSATION_B = New MalibuModule.MalibuRegisterClass("rdson_temp_compensation_b", "trim", "RW", 1, &H1E, 8, 6, &H19, "Rdson temperature coefficient for T < 25C. [u-7.13].")
			TEMP_OFFSET_TRIM_DIG = New MalibuModule.MalibuRegisterClass("temp_offset_trim_dig", "trim", "RW", 1, &H1E, 0, 6, &H0, "Digital temperature offset trim. Signed, resolution 4.6875mV (4 ADC codes, ~1 &deg;C) .", True)
			' vs_a through vs_d are each 9 bits wide starting at bit 0, one per word at &H20,
			' &H22, &H24 and &H26, so each has the range 0-511. Their defaults &H38, &H98, &H48
			' and &HE8 are 56, 152, 72 and 232, all within that range.
			VS_A = New MalibuModule.MalibuRegisterClass("vs_a", "trim", "RW", 1, &H20, 0, 9, &H38, "One of 4 coefficients used to calculate the change in RDSon due to a change in VDRV voltage (VCC) on Q2. [u6.3].")
			AFE_STARTUP_PULSE_WIDTH = New MalibuModule.MalibuRegisterClass("afe_startup_pulse_width", "trim", "RW", 1, &H22, 15, 1, &H0, "(afe) Set the width of the AFED startup pulse to 160ns (0) or 320ns (1).")
			AFE_CHOP_FREQ = New MalibuModule.MalibuRegisterClass("afe_chop_freq", "trim", "RW", 1, &H22, 12, 3, &H0, "(afe) Modulate the chop frequency.  ")
			AC_GAIN_CONFIG = New MalibuModule.MalibuRegisterClass("ac_gain_config", "trim", "RW", 1, &H22, 9, 3, &H3, "(cot) Adjust the AC gain of the control loop to the output voltage undershoot on load steps.  This value indicates which resistors are connected to the integrator capacitor.  ")
			' Word &H22 is filled completely: afe_startup_pulse_width is bit 15, afe_chop_freq
			' bits 12-14, ac_gain_config bits 9-11 with default 3, and vs_b bits 0-8. The widths
			' add up as 1 + 3 + 3 + 9 = 16.
			VS_B = New MalibuModule.MalibuRegisterClass("vs_b", "trim", "RW", 1, &H22, 0, 9, &H98, "see vs_a. Resolution is [u6.3].")
			VS_C = New MalibuModule.MalibuRegisterClass("vs_c", "trim", "RW", 1, &H24, 0, 9, &H48, "see vs_a. Resolution is [u6.3].")
			' Word &H26 holds ldo_trim in bits 12-15 next to vs_d in bits 0-8. ldo_trim_user in
			' the RW section repeats the same 4-bit width and description at word &HCE, bits 0-3.
			LDO_TRIM = New MalibuModule.MalibuRegisterClass("ldo_trim", "trim", "RW", 1, &H26, 12, 4, &H0, "Trim bits for VDDD 1.2 V LDO.  Resolution is 23.06mV, range is 999.84mV to 1.395V.", True)
			VS_D = New MalibuModule.MalibuRegisterClass("vs_d", "trim", "RW", 1, &H26, 0, 9, &HE8, "see vs_a. Resolution is [u6.3].")
			' iin_offset_trim is 6 bits from bit 4 (bits 4-9) and iin_gain_trim is 4 bits from bit
			' 0, so together they fill bits 0-9 of word &H28. The USER counterparts at word &H64
			' use the same two widths.
			IIN_OFFSET_TRIM = New MalibuModule.MalibuRegisterClass("iin_offset_trim", "trim", "RW", 1, &H28, 4, 6, &H0, "VIN Isense digital offset.")
			IIN_GAIN_TRIM = New MalibuModule.MalibuRegisterClass("iin_gain_trim", "trim", "RW", 1, &H28, 0, 4, &H0, "VIN Isense digital gain.")
			' vout_gnd_telem_trim is 5 bits from bit 8 (bits 8-12), which gives 32 codes. That
			' count matches the -16 to +15 span in its description. gpr_trim_0 fills the low byte.
			VOUT_GND_TELEM_TRIM = New MalibuModule.MalibuRegisterClass("vout_gnd_telem_trim", "trim", "RW", 1, &H2A, 8, 5, &H0, "Signed trim for the (VOUT - GND) measurement. -16 to +15 ADC codes.", True)
			GPR_TRIM_0 = New MalibuModule.MalibuRegisterClass("gpr_trim_0", "trim", "RW", 1, &H2A, 0, 8, &H0, "General purpose register.")
			MISC_ADC_CH0_GAIN = New MalibuModule.MalibuRegisterClass("misc_adc_ch0_gain", "trim", "RW", 1, &H2C, 8, 8, &H0, "Gain trim for ADC channel 0.", True)
			' The misc ADC trims repeat one pattern for channels 0 to 5: gain in the high byte and
			' offset in the low byte of one word. The words start at &H2C and step by 2, so
			' channel n sits at &H2C + 2n; channel 5 lands at &H36.
			MISC_ADC_CH0_OFFSET = New MalibuModule.MalibuRegisterClass("misc_adc_ch0_offset", "trim", "RW", 1, &H2C, 0, 8, &H0, "Offset trim for ADC channel 0.", True)
			MISC_ADC_CH1_GAIN = New MalibuModule.MalibuRegisterClass("misc_adc_ch1_gain", "trim", "RW", 1, &H2E, 8, 8, &H0, "Gain trim for ADC channel 1.", True)
			MISC_ADC_CH1_OFFSET = New MalibuModule.MalibuRegisterClass("misc_adc_ch1_offset", "trim", "RW", 1, &H2E, 0, 8, &H0, "Offset trim for ADC channel 1.", True)
			MISC_ADC_CH2_GAIN = New MalibuModule.MalibuRegisterClass("misc_adc_ch2_gain", "trim", "RW", 1, &H30, 8, 8, &H0, "Gain trim for ADC channel 2.", True)
			MISC_ADC_CH2_OFFSET = New MalibuModule.MalibuRegisterClass("misc_adc_ch2_offset", "trim", "RW", 1, &H30, 0, 8, &H0, "Offset trim for ADC channel 2.", True)
			MISC_ADC_CH3_GAIN = New MalibuModule.MalibuRegisterClass("misc_adc_ch3_gain", "trim", "RW", 1, &H32, 8, 8, &H0, "Gain trim for ADC channel 3.", True)
			MISC_ADC_CH3_OFFSET = New MalibuModule.MalibuRegisterClass("misc_adc_ch3_offset", "trim", "RW", 1, &H32, 0, 8, &H0, "Offset trim for ADC channel 3.", True)
			MISC_ADC_CH4_GAIN = New MalibuModule.MalibuRegisterClass("misc_adc_ch4_gain", "trim", "RW", 1, &H34, 8, 8, &H0, "Gain trim for ADC channel 4.", True)
			MISC_ADC_CH4_OFFSET = New MalibuModule.MalibuRegisterClass("misc_adc_ch4_offset", "trim", "RW", 1, &H34, 0, 8, &H0, "Offset trim for ADC channel 4.", True)
			MISC_ADC_CH5_GAIN = New MalibuModule.MalibuRegisterClass("misc_adc_ch5_gain", "trim", "RW", 1, &H36, 8, 8, &H0, "Gain trim for ADC channel 5.", True)
			MISC_ADC_CH5_OFFSET = New MalibuModule.MalibuRegisterClass("misc_adc_ch5_offset", "trim", "RW", 1, &H36, 0, 8, &H0, "Offset trim for ADC channel 5.", True)
			' product_id_trim takes the low byte of word &H38 with default &H82. The description
			' of pmb_mfr_model in the USER section refers back to this field by name.
			PRODUCT_ID_TRIM = New MalibuModule.MalibuRegisterClass("product_id_trim", "trim", "RW", 1, &H38, 0, 8, &H82, "Malibu product ID.")
			' trim_password fills word &H3A, the last TRIM word, so its high byte &H3B is the 59
			' in ComTrimEnd. The width of 16 matches the 16-bit try password at &HD8 in the RW
			' section.
			TRIM_PASSWORD = New MalibuModule.MalibuRegisterClass("trim_password", "trim", "RW", 1, &H3A, 0, 16, &H0, "  A 16 bit password that provides read/write protection for the TRIM section in all REGMAPs, and  some of the read/write registers in REGMAP Common." + "    This register resets to zero, which is the default password." + "Once the password is set, access protection is enabled until trim_try_password is set to the same value.")

			'// USER
			I2C_DEVICE_ADDR = New MalibuModule.MalibuRegisterClass("i2c_device_addr", "usr", "RW", 2, &H40, 8, 7, &H10, "  Sets the I2C device address.  In test mode, the device address is forced to 0x0A (7-bit address).  If this register is set to 0, the test address (0x0A) will be selected.  Reserved I2C addresses should be avoided: (0x00 to 0x07), 0x08, 0x0c, 0x28, 0x37, 0x61, (0x78 to 0x7F).All registers at this address are protected by the i2c_pmb_addr_lock register.")
			' Word &H40 is the first USER word. i2c_device_addr covers bits 8-14 and
			' pmb_device_addr bits 0-6; each is 7 bits wide, enough for a 7-bit bus address from 0
			' to 127. Their defaults are &H10 and &H40. Bits 7 and 15 carry no field.
			PMB_DEVICE_ADDR = New MalibuModule.MalibuRegisterClass("pmb_device_addr", "usr", "RW", 2, &H40, 0, 7, &H40, "  The chip PMBus address. Setting the address to zero disables the interface." + "Recommended addresses are 0x40-0x47 and 0x70-0x77.")
			' USER entries use section tag "usr", index 2 and access "RW". Their word addresses
			' run from &H40 to &H74, inside ComUserStart and ComUserEnd.
			PMB_PAGE_PLUS_LATCH_NEW_PAGE = New MalibuModule.MalibuRegisterClass("pmb_page_plus_latch_new_page", "usr", "RW", 2, &H42, 14, 1, &H0, "By default, the page specified in a PAGE_PLUS_READ or PAGE_PLUS_WRITE command is only used for that single transfer.  The PAGE command value remains the same before and after a PAGE_PLUS command. This is the preferred behavior." + "" + "When this bit is set, the PAGE command value will be changed to the page value specified in the PAGE_PLUS command.")
			PMB_NO_CML_ON_BUS_SCAN = New MalibuModule.MalibuRegisterClass("pmb_no_cml_on_bus_scan", "usr", "RW", 2, &H42, 13, 1, &H0, "Set this to prevent CML faults for too-short commands produced by unenlightened I2C/PMBus bus scans.")
			PMB_NAK_WHILE_NVM_BUSY = New MalibuModule.MalibuRegisterClass("pmb_nak_while_nvm_busy", "usr", "RW", 2, &H42, 12, 1, &H0, "When set, the PMBus interface will NAK all commands while the NVM is being accessed.")
			PMB_SALERT_DISABLE = New MalibuModule.MalibuRegisterClass("pmb_salert_disable", "usr", "RW", 2, &H42, 11, 1, &H0, "If this bit is set, the SALERT signal will not be asserted.")
			PMB_TIMEOUT_DISABLE = New MalibuModule.MalibuRegisterClass("pmb_timeout_disable", "usr", "RW", 2, &H42, 10, 1, &H0, "For debug only. Disable the PMBus timeout monitor.")
			PMB_PEC_MODE = New MalibuModule.MalibuRegisterClass("pmb_pec_mode", "usr", "RW", 2, &H42, 8, 2, &H0, "A 16-bit password that provides read/write protection for the USER section in all REGMAPs.  Use of this password is enabled by the Protect Section registers.    This register resets to zero, which is the default password. Once the password is set, access protection is enableduntil user_try_password is set to the same value")
			I2C_INPUT_DLY_SEL = New MalibuModule.MalibuRegisterClass("i2c_input_dly_sel", "usr", "RW", 2, &H42, 7, 1, &H0, "Select a delay of either 360ns (0) or 50ns (1) on the delayed versions of the I2C SCL and SDA input signals.")
			I2C_DISABLE_ADDR_OFFSET = New MalibuModule.MalibuRegisterClass("i2c_disable_addr_offset", "usr", "RW", 2, &H42, 6, 1, &H0, "When this bit is 0, the value in addr_pin_value is added to  both i2c_device_addr and pmb_device_addrto set the device addresses. This allows multiple devices on the same bus to have unique device addresses.")
			I2C_ADD_DOUT_HOLD = New MalibuModule.MalibuRegisterClass("i2c_add_dout_hold", "usr", "RW", 2, &H42, 5, 1, &H0, "Set this bit to provide additional hold time (SCL to SDA) for outgoing I2C data.")
			I2C_ADD_DIN_HOLD = New MalibuModule.MalibuRegisterClass("i2c_add_din_hold", "usr", "RW", 2, &H42, 4, 1, &H1, "Set this bit to provide additional hold time (SCL to SDA) for incoming I2C data. Enable this when themaster provides insufficient hold time. Disable this when you want to run fast.")
			I2C_SCL_DEGLITCH_EN = New MalibuModule.MalibuRegisterClass("i2c_scl_deglitch_en", "usr", "RW", 2, &H42, 2, 2, &H3, "Enable the digital SCL deglitcher.  ")
			' Word &H42 worked through: single bits sit at 14 down to 10, pmb_pec_mode covers bits
			' 8-9, single bits sit at 7 down to 4, and two 2-bit deglitch fields cover 2-3 and
			' 0-1, both with default 3. Bit 15 has no field. The defaults combine as &H10 from bit
			' 4, plus &HC, plus &H3, which gives &H1F.
			I2C_SDA_DEGLITCH_EN = New MalibuModule.MalibuRegisterClass("i2c_sda_deglitch_en", "usr", "RW", 2, &H42, 0, 2, &H3, "Enable the digital SDA deglitcher. Note: both deglitchers should be set to the same value.")
			SVID_MODE = New MalibuModule.MalibuRegisterClass("svid_mode", "usr", "RW", 2, &H44, 15, 1, &H0, "When this bit is 0, VOUT is controlled by PMBus. When this bit is 1, VOUT is controlled by SVID.")
			SVID_VID_RES = New MalibuModule.MalibuRegisterClass("svid_vid_res", "usr", "RW", 2, &H44, 14, 1, &H0, "This register is used to select the VID resolution (0= 5mV, 1= 10mV) in SVID modes that do not define the resolution explicitly.")
			SVID_RES_OVERRIDE_PIN = New MalibuModule.MalibuRegisterClass("svid_res_override_pin", "usr", "RW", 2, &H44, 13, 1, &H0, "  Torritix device only: the VID resolution is set by resistor values on the TON/MODE and VBT pins. If this bit is set, the VID resolutionis set by a combination of the svid_protocol_id and svid_vid_res registers.")
			' svid_protocol_id is 5 bits from bit 8 (bits 8-12) with default 9. The RO field
			' pin_calc_svid_protocol_id keeps only 4 bits, matching the "4 LSBs only" wording in
			' its own description.
			SVID_PROTOCOL_ID = New MalibuModule.MalibuRegisterClass("svid_protocol_id", "usr", "RW", 2, &H44, 8, 5, &H9, "  SVID register 05h: Protocol ID Register.  In VR12.n and IMVPn modes, the VID table resolution is specified in register svid_vid_res.  ")
			VR13_HC_SUPPORT = New MalibuModule.MalibuRegisterClass("vr13_hc_support", "usr", "RW", 2, &H44, 7, 1, &H0, "VR13.HC mode supported.")
			VR13_HC_ACTIVE = New MalibuModule.MalibuRegisterClass("vr13_hc_active", "usr", "RW", 2, &H44, 6, 1, &H0, "VR13.HC mode activated.")
			' Word &H44 holds svid_mode at 15, svid_vid_res at 14, svid_res_override_pin at 13,
			' the protocol ID at 8-12, two VR13 bits at 7 and 6, and svid_slew_rate_slow at 0-1
			' with default 1. Bits 2 to 5 have no field.
			SVID_SLEW_RATE_SLOW = New MalibuModule.MalibuRegisterClass("svid_slew_rate_slow", "usr", "RW", 2, &H44, 0, 2, &H1, "Set the SVID slow slew rate to a fracton of the fast slew rate. See also svid_slew_rate_slow_dflt  ")
			SVID_EN_TO_VRRDY_LATENCY = New MalibuModule.MalibuRegisterClass("svid_en_to_vrrdy_latency", "usr", "RW", 2, &H46, 14, 2, &H2, "This value is reported in SVID register 0x2D. It indicates the time from EN to when we are ready to accept SVID commands.  ")
			' Word &H46 holds the latency at bits 14-15 (default 2), the slow-rate default at
			' 12-13 (default 1), the fast rate at 8-11, the local address at 4-7, the override at
			' bit 3 and all-call at 0-1 (default 3). Bit 2 is free. The defaults combine to &H8000
			' + &H1000 + &H3 = &H9003.
			SVID_SLEW_RATE_SLOW_DFLT = New MalibuModule.MalibuRegisterClass("svid_slew_rate_slow_dflt", "usr", "RW", 2, &H46, 12, 2, &H1, "the default Slow Slew Rate value. The slew rate is reset when ENABLE is deasserted. ")
			SVID_SLEW_RATE_FAST = New MalibuModule.MalibuRegisterClass("svid_slew_rate_fast", "usr", "RW", 2, &H46, 8, 4, &H0, "Set the output slew rate.  ")
			SVID_LOCAL_ADDRESS = New MalibuModule.MalibuRegisterClass("svid_local_address", "usr", "RW", 2, &H46, 4, 4, &H0, "The SVID address to which this device will respond.")
			SVID_ADDR_OVERRIDE_PIN = New MalibuModule.MalibuRegisterClass("svid_addr_override_pin", "usr", "RW", 2, &H46, 3, 1, &H0, "Torritix device only: the SVID slave address is taken from the ADDR pin by default.Set this bit to use the svid_local_addresss register instead of the pin value.")
			SVID_ALLCALL_ACT = New MalibuModule.MalibuRegisterClass("svid_allcall_act", "usr", "RW", 2, &H46, 0, 2, &H3, "SVID register 0Fh: all-call response register.  ")
			' svid_vboot is the high byte of word &H48. svid_multi_vr_cfg covers bits 0-2 with
			' default 1, which leaves bits 3-7 without a field.
			SVID_VBOOT = New MalibuModule.MalibuRegisterClass("svid_vboot", "usr", "RW", 2, &H48, 8, 8, &H0, "  SVID register 26h: the Vboot voltage during start-up. The values 0x00, 0x01 and 0xFF are not allowed.0V can be set by using the value 0xFE. Values are in VID resolution.")
			SVID_MULTI_VR_CFG = New MalibuModule.MalibuRegisterClass("svid_multi_vr_cfg", "usr", "RW", 2, &H48, 0, 3, &H1, "SVID register 34h. ")
			' svid_vid_max, with default &HFB (251), and svid_vid_offset share word &H4A as its
			' high and low bytes.
			SVID_VID_MAX = New MalibuModule.MalibuRegisterClass("svid_vid_max", "usr", "RW", 2, &H4A, 8, 8, &HFB, "SVID register 30h: maximum VID value that will be accepted at the SVID interface.")
			SVID_VID_OFFSET = New MalibuModule.MalibuRegisterClass("svid_vid_offset", "usr", "RW", 2, &H4A, 0, 8, &H0, "SVID register 33h: offset in VID steps added to the VID. 2s complement.")
			SVID_VIN_FULLSCALE_SEL = New MalibuModule.MalibuRegisterClass("svid_vin_fullscale_sel", "usr", "RW", 2, &H4C, 14, 2, &H3, "Select a value for the SVID VIN_FULLSCALE_x registers.  ")
			' svid_icc_max is 6 bits from bit 8 (bits 8-13). Its default &H3F is the largest 6-bit
			' value, 63. svid_vin_fullscale_sel sits above it in bits 14-15 with default 3, so
			' together they fill the upper byte of word &H4C.
			SVID_ICC_MAX = New MalibuModule.MalibuRegisterClass("svid_icc_max", "usr", "RW", 2, &H4C, 8, 6, &H3F, "SVID register 21h: the maximum total Icc the platform supports. Values are in 1A resolution.")
			SVID_PWR_IN_MAX = New MalibuModule.MalibuRegisterClass("svid_pwr_in_max", "usr", "RW", 2, &H4C, 0, 8, &H0, "SVID register 2Eh. Used for SVID input power ratio calculation. 2W/LSB.")
			' Word &H4E holds two full-byte thresholds: default &H80 (128) in the high byte and 0
			' in the low byte.
			SVID_PIN_ALERT_THRESH = New MalibuModule.MalibuRegisterClass("svid_pin_alert_thresh", "usr", "RW", 2, &H4E, 8, 8, &H80, "SVID register 2Fh. VR13 or IMPV8 modes only. [u8.-1].")
			SVID_PIN_ALERT_THRESH_ADD = New MalibuModule.MalibuRegisterClass("svid_pin_alert_thresh_add", "usr", "RW", 2, &H4E, 0, 8, &H0, "SVID register 52h. When VR13 HC mode is activated in VR13 or IMPV8 modes. [u8.-2].")
			SVID_DECAY_STEP_SIZE = New MalibuModule.MalibuRegisterClass("svid_decay_step_size", "usr", "RW", 2, &H50, 14, 2, &H0, "SVID mode: in decay, step the VDAC down to approximate the VOUT decay.  ")
			' Word &H50 holds the decay step in bits 14-15, svid_temp_max in bits 8-13 with
			' default &H24 (36), and svid_timeout_value in the low byte with default 6. Applying
			' the description's rule of adding 64 °C, the default of 36 reads as 100 °C.
			SVID_TEMP_MAX = New MalibuModule.MalibuRegisterClass("svid_temp_max", "usr", "RW", 2, &H50, 8, 6, &H24, "SVID register 22h: the maximum temperature that the platform supports, and the level at which the SVID Thermal Alert asserts.This value should be added to 64 &deg;C. Values are in 1 &deg;C resolution.")
			SVID_TIMEOUT_VALUE = New MalibuModule.MalibuRegisterClass("svid_timeout_value", "usr", "RW", 2, &H50, 0, 8, &H6, "SVID timeout value. Resolution is 166ns, range is 42.5 &#181;sec. A value of 0 or 1 disables the timeout.")
			SVID_VOUT_PG_OFFSET_SEL = New MalibuModule.MalibuRegisterClass("svid_vout_pg_offset_sel", "usr", "RW", 2, &H52, 12, 2, &H0, "Select the value for the offset (from VOUT) at which to assert VR_READY in SVID mode.0= 1 DAC code, 1= 2 DAC codes, 2= 3 DAC codes, 3= 4 DAC codes.")
			' Word &H52 holds the power-good offset select at 12-13, svid_iin_offset at 8-11,
			' svid_phshed_act at 4-5 and svid_phshed_sup at 0-3. Bits 6, 7, 14 and 15 have no
			' field.
			SVID_IIN_OFFSET = New MalibuModule.MalibuRegisterClass("svid_iin_offset", "usr", "RW", 2, &H52, 8, 4, &H0, "SVID input current offset. Unsigned, Q = 1/16 A.")
			SVID_PHSHED_ACT = New MalibuModule.MalibuRegisterClass("svid_phshed_act", "usr", "RW", 2, &H52, 4, 2, &H0, "SVID register 53h.")
			SVID_PHSHED_SUP = New MalibuModule.MalibuRegisterClass("svid_phshed_sup", "usr", "RW", 2, &H52, 0, 4, &H0, "SVID register 52h.")
			SVID_NEGVREN_ACT = New MalibuModule.MalibuRegisterClass("svid_negvren_act", "usr", "RW", 2, &H54, 13, 3, &H0, "SVID register 55h.")
			' Word &H54 is full: svid_negvren_act covers bits 13-15, svid_negvren_sup bits 8-12
			' with default &H19 (25), and svid_cfg_file_id the low byte.
			SVID_NEGVREN_SUP = New MalibuModule.MalibuRegisterClass("svid_negvren_sup", "usr", "RW", 2, &H54, 8, 5, &H19, "SVID register 54h.")
			SVID_CFG_FILE_ID = New MalibuModule.MalibuRegisterClass("svid_cfg_file_id", "usr", "RW", 2, &H54, 0, 8, &H0, "SVID register 1Eh.")
			PS4_ENABLE = New MalibuModule.MalibuRegisterClass("ps4_enable", "usr", "RW", 2, &H56, 15, 1, &H0, "Enable PS4 responses on the SVID bus.")
			PS4_DVID_OR_DECAY = New MalibuModule.MalibuRegisterClass("ps4_dvid_or_decay", "usr", "RW", 2, &H56, 14, 1, &H1, "This bit controls whether we DVID down (0) or decay down (1) when we enter PS4.")
			SVID_ALERT_IN_DECAY = New MalibuModule.MalibuRegisterClass("svid_alert_in_decay", "usr", "RW", 2, &H56, 13, 1, &H1, "The SVID Alert behavior during SVID Decay (0= don't assert, 1= assert).")
			SVID_ALERT_ON_0V = New MalibuModule.MalibuRegisterClass("svid_alert_on_0v", "usr", "RW", 2, &H56, 12, 1, &H0, "When set, SVID Alert will be issued when VOUT reaches 0V.")
			SVID_AUTO_ALERT = New MalibuModule.MalibuRegisterClass("svid_auto_alert", "usr", "RW", 2, &H56, 11, 1, &H0, "If enabled, ALERT will automatically assert every 384us.")
			SVID_HYSTERESIS_EN = New MalibuModule.MalibuRegisterClass("svid_hysteresis_en", "usr", "RW", 2, &H56, 10, 1, &H1, "Enables hysteresis on the ICC_max and TEMP_max indicators used for SVID alert.")
			SVID_SETTLED_AFTER_DECAY_0V = New MalibuModule.MalibuRegisterClass("svid_settled_after_decay_0v", "usr", "RW", 2, &H56, 9, 1, &H1, "If this bit is set, the VR settled bit in SVID Status1 register will be asserted after a VID decay to 0V.")
			SVID_V12_LOW_CLEAR_REGS_EN = New MalibuModule.MalibuRegisterClass("svid_v12_low_clear_regs_en", "usr", "RW", 2, &H56, 8, 1, &H1, "Reset all the read/write registers in the SVID interface when VIN goes low.")
			' The 2-bit width allows codes 0 to 3. At the 1.2 µs resolution in the description,
			' the top code gives 3 × 1.2 = 3.6 µs, the stated upper limit.
			SVID_VRRDY_DELAY = New MalibuModule.MalibuRegisterClass("svid_vrrdy_delay", "usr", "RW", 2, &H56, 6, 2, &H1, "Sets a delay between the time that the DAC reaches the target voltage, and the assertion of VR_Ready.Resolution is 1.2 us, range is 0 - 3.6 &#181;sec.")
			' Word &H56 is full: eight single bits run from 15 down to 8, svid_vrrdy_delay covers
			' 6-7 and svid_alert_delay 0-5. The largest 6-bit value 63 × 666.7 ns is about 42 µs,
			' the range the description gives. Bits 14, 13, 10, 9 and 8 default to 1 and the delay
			' adds &H40, so the default word is &H6740.
			SVID_ALERT_DELAY = New MalibuModule.MalibuRegisterClass("svid_alert_delay", "usr", "RW", 2, &H56, 0, 6, &H0, "Sets a delay between the time that the DAC reaches the target voltage, and the assertion of ALERT_.Resolution is 666.7 ns, range is 0 - 42 &#181;sec.")
			SVID_TCO_DELAY_MODE = New MalibuModule.MalibuRegisterClass("svid_tco_delay_mode", "usr", "RW", 2, &H58, 14, 1, &H0, "Enable adding the glitch-eater delay to the SVID data time to clock out (TCO).  0= data is clocked out on the pre-glitch-eater-clock.1= data is clocked out on the post-glitcher-eater-clock.")
			SVID_GLITCH_EATER_DEL = New MalibuModule.MalibuRegisterClass("svid_glitch_eater_del", "usr", "RW", 2, &H58, 12, 2, &H1, "The maximum glitch pulse width that will be blocked on VCLK and VDIO.  ")
			SVID_DELAY_SEL = New MalibuModule.MalibuRegisterClass("svid_delay_sel", "usr", "RW", 2, &H58, 10, 2, &H0, "Extra delay added to the SVID clock line before it reaches the core.  ")
			SVID_FILTER_CORNER = New MalibuModule.MalibuRegisterClass("svid_filter_corner", "usr", "RW", 2, &H58, 8, 2, &H1, "Time constant of the RC filter on both the SVID clock and data signals.  ")
			PS3_EXIT_LATENCY = New MalibuModule.MalibuRegisterClass("ps3_exit_latency", "usr", "RW", 2, &H58, 6, 2, &H0, "Specify the exit latency from ps3 (the time from receiving a command to exit ps3 to the time the voltage starts slewing).  ")
			PS4_ACK_RESPONSE = New MalibuModule.MalibuRegisterClass("ps4_ack_response", "usr", "RW", 2, &H58, 5, 1, &H0, "If ps4_enable is off and we receive a PS4 command, we will either reject it (0) or acknowledge it (1).")
			SVID_DISABLE_PS_IN_DVID = New MalibuModule.MalibuRegisterClass("svid_disable_ps_in_dvid", "usr", "RW", 2, &H58, 4, 1, &H0, "When this bit is 1, PS commands during DVID are rejected.When set to 0, PS commands are accepted during DVID in VR12.5 and rejected in VR12.")
			SVID_PS_OVERRIDE = New MalibuModule.MalibuRegisterClass("svid_ps_override", "usr", "RW", 2, &H58, 3, 1, &H0, "When set, force the Power State to the value in svid_ps_override_val.")
			' Word &H58 holds the TCO mode at bit 14, the glitch-eater delay at 12-13 (default 1),
			' the delay select at 10-11, the filter corner at 8-9 (default 1) and the ps3 exit
			' latency at 6-7. Bits 5, 4 and 3 are single flags, and svid_ps_override_val takes
			' bits 0-2. Bit 15 has no field.
			SVID_PS_OVERRIDE_VAL = New MalibuModule.MalibuRegisterClass("svid_ps_override_val", "usr", "RW", 2, &H58, 0, 3, &H0, "Manually force the Power State to the value in this register.")
			SVID_DRIVE_STRENGTH_CONTROL = New MalibuModule.MalibuRegisterClass("svid_drive_strength_control", "usr", "RW", 2, &H5A, 14, 1, &H1, "(pads) Driver strength control (0=weak/PMBus, 1=strong/SVID) for all SVID outputs.")
			SVID_INPUT_LEVEL_SEL = New MalibuModule.MalibuRegisterClass("svid_input_level_sel", "usr", "RW", 2, &H5A, 12, 2, &H3, "(pads) Input level (threshold) select for the SVID VCLK and VDIO pins. Note that the SVID pin assignments  vary based on package_config.    ")
			CHIP_ENABLE_DEBOUNCE_DELAY = New MalibuModule.MalibuRegisterClass("chip_enable_debounce_delay", "usr", "RW", 2, &H5A, 11, 1, &H0, "Sets the width of the debounce filter to either 100ns (0) or 1 &#181;sec (1) for the ENABLE input signal.")
			I2C_DRIVE_STRENGTH_CONTROL = New MalibuModule.MalibuRegisterClass("i2c_drive_strength_control", "usr", "RW", 2, &H5A, 10, 1, &H0, "(pads) Driver strength control (0=weak/PMBus, 1=strong/SVID) for all I2C/PMBus outputs.")
			I2C_INPUT_LEVEL_SEL = New MalibuModule.MalibuRegisterClass("i2c_input_level_sel", "usr", "RW", 2, &H5A, 8, 2, &H0, "(pads) Input level (threshold) select for the I2C/PMBus SCL and SDA pins. Note that the I2C/PMBus  pin assignments vary based on package_config.")
			OV_ASSERTS_LSFET = New MalibuModule.MalibuRegisterClass("ov_asserts_lsfet", "usr", "RW", 2, &H5A, 6, 1, &H1, "Select whether to turn on the low side FET in response to a high-side short.")
			OV_NEG_CURRENT_LIMIT = New MalibuModule.MalibuRegisterClass("ov_neg_current_limit", "usr", "RW", 2, &H5A, 4, 2, &H0, "Set the limit for negative inductor current below which we turn off the LS FET during an OV event.  ")
			FCCM_MODE = New MalibuModule.MalibuRegisterClass("fccm_mode", "usr", "RW", 2, &H5A, 1, 1, &H0, "Set this to force CCM mode. In Torritix and GM parts, FCCM can be selected via the TON pin.")
			' Word &H5A holds svid_drive_strength_control at 14, svid_input_level_sel at 12-13,
			' the enable debounce at 11, the I2C drive strength at 10, i2c_input_level_sel at 8-9,
			' ov_asserts_lsfet at 6, ov_neg_current_limit at 4-5, fccm_mode at 1 and
			' vid_dac_high_res at 0. Bits 2, 3, 7 and 15 carry no field.
			VID_DAC_HIGH_RES = New MalibuModule.MalibuRegisterClass("vid_dac_high_res", "usr", "RW", 2, &H5A, 0, 1, &H0, "High-resolution (0.625 mV) VOUT trim based on the conversion of the VOUT_COMMAND value in PMBus mode.", True)
			RELATIVE_OVP_THRESH_EN = New MalibuModule.MalibuRegisterClass("relative_ovp_thresh_en", "usr", "RW", 2, &H5C, 15, 1, &H0, "Use register relative_ovp_thresh to specify the OVP threshold. This register overrides the PMBus commands.")
			RELATIVE_OVP_THRESH = New MalibuModule.MalibuRegisterClass("relative_ovp_thresh", "usr", "RW", 2, &H5C, 12, 3, &H0, " Specify the relative OVP threshold. Uses the same encoding as relative_uvp_thresh.")
			RELATIVE_UVP_THRESH_EN = New MalibuModule.MalibuRegisterClass("relative_uvp_thresh_en", "usr", "RW", 2, &H5C, 11, 1, &H0, "Use register relative_uvp_thresh to specify the UVP threshold. This register overrides the PMBus commands.")
			RELATIVE_UVP_THRESH = New MalibuModule.MalibuRegisterClass("relative_uvp_thresh", "usr", "RW", 2, &H5C, 8, 3, &H0, "Specify the relative UVP threshold.")
			ROVP_OVERRIDE_PIN = New MalibuModule.MalibuRegisterClass("rovp_override_pin", "usr", "RW", 2, &H5C, 7, 1, &H0, "  (torritix, gm) Ignore the VBT pin, use the PMBus commands  (or registers relative_[ovp,uvp]_thresh)to set the OVP and UVP thresholds in 50 mV steps.")
			FOVP_OVERRIDE_PIN = New MalibuModule.MalibuRegisterClass("fovp_override_pin", "usr", "RW", 2, &H5C, 6, 1, &H0, "(torritix, gm) Ignore the VBT pin, use register fixed_ovp_thresh.")
			FCCM_OVERRIDE_PIN = New MalibuModule.MalibuRegisterClass("fccm_override_pin", "usr", "RW", 2, &H5C, 5, 1, &H0, "(torritix, gm) Ignore the TON pin value, use register fccm_mode.")
			TON_OVERRIDE_PIN = New MalibuModule.MalibuRegisterClass("ton_override_pin", "usr", "RW", 2, &H5C, 4, 1, &H0, "Ignore the TON pin value, use PMBus command FREQUENCY_SWITCH(rounded to the 8 supported frequencies) to set the switching frequency.")
			VBOOT_OVERRIDE_PIN = New MalibuModule.MalibuRegisterClass("vboot_override_pin", "usr", "RW", 2, &H5C, 3, 1, &H0, "(torritix, gm) Ignore the VBT pin, use register svid_vboot (torritix/SVID)  or the VOUT_COMMAND value (gm/PMBus).      In SVID mode, the Vboot value reported on the SVID bus will return voltage specified by the VBT pin.     In PMBus mode, the value of VOUT_COMMAND will not reflect the voltage specified by the VBT pin. To determine the VBT    output voltage, read the value in register  and convert to the specified voltage.")
			LCF_ZERO_OVERRIDE_PIN = New MalibuModule.MalibuRegisterClass("lcf_zero_override_pin", "usr", "RW", 2, &H5C, 2, 1, &H0, "(torritix, gm) Ignore the ILIM pin value, use register loop_compensation_filter_zero_0 for the loop compensation zero value.")
			ILIM_AOCP_OVERRIDE_PIN = New MalibuModule.MalibuRegisterClass("ilim_aocp_override_pin", "usr", "RW", 2, &H5C, 1, 1, &H0, "(torritix, gm) Ignore the ILIM pin value, use register aocp_thresh_sel for the analog OCP threshold.")
			' Word &H5C is filled exactly: the relative OVP enable and 3-bit threshold occupy 15
			' and 12-14, the UVP pair occupies 11 and 8-10, and eight single override bits fill 7
			' down to 0.
			ILIM_DOCP_OVERRIDE_PIN = New MalibuModule.MalibuRegisterClass("ilim_docp_override_pin", "usr", "RW", 2, &H5C, 0, 1, &H0, "(torritix, gm) Ignore the ILIM pin value, use PMBus command IOUT_OC_FAULT_LIMIT for the digital OCP threshold.")
			DISABLE_RELATIVE_OVP = New MalibuModule.MalibuRegisterClass("disable_relative_ovp", "usr", "RW", 2, &H5E, 15, 1, &H0, "Ignore the relative OVP comparator. Use the fixed OVP threshold at all times.")
			DISABLE_RELATIVE_UVP = New MalibuModule.MalibuRegisterClass("disable_relative_uvp", "usr", "RW", 2, &H5E, 14, 1, &H0, "Ignore the relative UVP comparator.")
			BLANK_OV_SEL = New MalibuModule.MalibuRegisterClass("blank_ov_sel", "usr", "RW", 2, &H5E, 12, 2, &H1, "Relative VOUT OV faults can be blanked during voltage transitions. ")
			BLANK_UV_SEL = New MalibuModule.MalibuRegisterClass("blank_uv_sel", "usr", "RW", 2, &H5E, 10, 2, &H0, "Relative VOUT UV faults can be blanked during voltage transitions. ")
			BLANK_OC_SEL = New MalibuModule.MalibuRegisterClass("blank_oc_sel", "usr", "RW", 2, &H5E, 8, 2, &H0, "Digital IOUT OC faults can be blanked during voltage transitions. ")
			DISABLE_DIGITAL_OCP = New MalibuModule.MalibuRegisterClass("disable_digital_ocp", "usr", "RW", 2, &H5E, 7, 1, &H0, "Disables the digital over-current protection.")
			AOCP_THRESH_SEL = New MalibuModule.MalibuRegisterClass("aocp_thresh_sel", "usr", "RW", 2, &H5E, 4, 3, &H0, "Analog OCP threshold select. On parts that support the ILIM pin, the OCP threshold is taken from the ILIM pin.  On other parts, this register sets the OCP threshold.  ")
			DOCP_FROM_AOCP = New MalibuModule.MalibuRegisterClass("docp_from_aocp", "usr", "RW", 2, &H5E, 3, 1, &H0, "Source the digital OC fault from the analog OC comparator.")
			' Word &H5E is also full: disable bits at 15 and 14, three 2-bit blanking selects at
			' 12-13, 10-11 and 8-9, disable_digital_ocp at 7, aocp_thresh_sel at 4-6,
			' docp_from_aocp at 3 and fixed_ovp_thresh at 0-2. The fixed_ovp_thresh default &H7 is
			' the all-ones 3-bit value.
			FIXED_OVP_THRESH = New MalibuModule.MalibuRegisterClass("fixed_ovp_thresh", "usr", "RW", 2, &H5E, 0, 3, &H7, "  (cot) Fixed (pre-) ovp threshold control bits.   ")
			LOOP_COMPENSATION_FILTER_ZERO_4 = New MalibuModule.MalibuRegisterClass("loop_compensation_filter_zero_4", "usr", "RW", 2, &H60, 12, 3, &H7, "")
			LOOP_COMPENSATION_FILTER_ZERO_3 = New MalibuModule.MalibuRegisterClass("loop_compensation_filter_zero_3", "usr", "RW", 2, &H60, 8, 3, &H5, "")
			LOOP_COMPENSATION_FILTER_ZERO_2 = New MalibuModule.MalibuRegisterClass("loop_compensation_filter_zero_2", "usr", "RW", 2, &H60, 4, 3, &H3, "")
			' The four 3-bit zero selects in word &H60 start at bits 12, 8, 4 and 0, leaving bits
			' 3, 7, 11 and 15 empty between them. Their defaults descend 7, 5, 3, 1, so the word
			' default is &H7531. The fifth select, zero_0, lives in word &H62.
			LOOP_COMPENSATION_FILTER_ZERO_1 = New MalibuModule.MalibuRegisterClass("loop_compensation_filter_zero_1", "usr", "RW", 2, &H60, 0, 3, &H1, "")
			GPR_USR_0 = New MalibuModule.MalibuRegisterClass("gpr_usr_0", "usr", "RW", 2, &H62, 11, 5, &H0, "general purpose register")
			LOOP_COMPENSATION_FILTER_ZERO_0 = New MalibuModule.MalibuRegisterClass("loop_compensation_filter_zero_0", "usr", "RW", 2, &H62, 8, 3, &H0, "One of 5 loop compensation filter zero values that can be selected by the ILIM pin at startup.")
			INPUT_POWER_VIN_SEL = New MalibuModule.MalibuRegisterClass("input_power_vin_sel", "usr", "RW", 2, &H62, 7, 1, &H0, "Select whether the input power calculation uses sensed VIN (0) or fixed 12V VIN (1).")
			IIN_SENSE_PD = New MalibuModule.MalibuRegisterClass("iin_sense_pd", "usr", "RW", 2, &H62, 6, 1, &H0, "VIN Isense: powerdown (disable). Assert for all applications not utilizing sensed input current (for power reduction, SOA parking w/ VCC pin).")
			' Word &H62 is full: gpr_usr_0 covers bits 11-15, loop_compensation_filter_zero_0 bits
			' 8-10, input_power_vin_sel bit 7, iin_sense_pd bit 6 and low_power_when_enable_off
			' bits 0-5.
			LOW_POWER_WHEN_ENABLE_OFF = New MalibuModule.MalibuRegisterClass("low_power_when_enable_off", "usr", "RW", 2, &H62, 0, 6, &H0, "Power down analog circuits when the output is not enabled, either by the EN pin or by PMBus command.  Set this register to zero to disable the power-down feature.  ")
			IIN_SENSE_MODE = New MalibuModule.MalibuRegisterClass("iin_sense_mode", "usr", "RW", 2, &H64, 14, 2, &H0, "  Select the source of the reported IIN.   ")
			IIN_OFFSET_USER = New MalibuModule.MalibuRegisterClass("iin_offset_user", "usr", "RW", 2, &H64, 8, 6, &H0, "VIN Isense digital gain. User version of  iin_gain_trim .")
			IIN_GAIN_USER = New MalibuModule.MalibuRegisterClass("iin_gain_user", "usr", "RW", 2, &H64, 4, 4, &H0, "VIN Isense digital gain. User version of  iin_gain_trim .")
			' Word &H64 is full: iin_sense_mode covers 14-15, iin_offset_user 8-13, iin_gain_user
			' 4-7 and iin_rsense_value 0-3 with default 1.
			IIN_RSENSE_VALUE = New MalibuModule.MalibuRegisterClass("iin_rsense_value", "usr", "RW", 2, &H64, 0, 4, &H1, "Select the value of the external sense resistor.  ")
			CURRENT_EST_P_TERM = New MalibuModule.MalibuRegisterClass("current_est_p_term", "usr", "RW", 2, &H66, 12, 4, &H4, "P term for current correction. [u-3.7]")
			GPR_USR_1 = New MalibuModule.MalibuRegisterClass("gpr_usr_1", "usr", "RW", 2, &H66, 11, 1, &H0, "general purpose register")
			' Word &H66 is full: current_est_p_term covers bits 12-15 (default 4), gpr_usr_1 bit
			' 11, and current_est_dt_l bits 0-10 with default &HED (237). The defaults combine to
			' &H4000 + &HED = &H40ED.
			CURRENT_EST_DT_L = New MalibuModule.MalibuRegisterClass("current_est_dt_l", "usr", "RW", 2, &H66, 0, 11, &HED, "dt/L [u-1.12]. dt = 10.4166 ns.")
			CURRENT_EST_I_TERM = New MalibuModule.MalibuRegisterClass("current_est_i_term", "usr", "RW", 2, &H68, 12, 4, &H1, "I term for current correction. [u-15.19]")
			' Per the description, the number of ignored samples is twice the value. The default 4
			' therefore means 8 samples, and the 3-bit maximum of 7 means 14.
			LOADLINE_IGNORE_ADC_WINDOW = New MalibuModule.MalibuRegisterClass("loadline_ignore_adc_window", "usr", "RW", 2, &H68, 8, 3, &H4, "Ignore ADC output for (value * 2) samples after load release.")
			LOADLINE_RANGE_SEL = New MalibuModule.MalibuRegisterClass("loadline_range_sel", "usr", "RW", 2, &H68, 6, 1, &H0, "The loadline resistance is 0 - 10 m&#8486; by default. Set this register to extend the resistance by 5X.")
			LOADLINE_CURRENT_SEL = New MalibuModule.MalibuRegisterClass("loadline_current_sel", "usr", "RW", 2, &H68, 4, 2, &H0, "Select the source of the output current for the loadline. ")
			' Word &H68 holds current_est_i_term at 12-15 (default 1), loadline_ignore_adc_window
			' at 8-10 (default 4), loadline_range_sel at 6, loadline_current_sel at 4-5 and
			' loadline_bandwidth at 0-3 (default 7). Bits 7 and 11 have no field.
			LOADLINE_BANDWIDTH = New MalibuModule.MalibuRegisterClass("loadline_bandwidth", "usr", "RW", 2, &H68, 0, 4, &H7, "Loadline bandwidth. [u-4.9]")
			UVP_REL_DB_SEL = New MalibuModule.MalibuRegisterClass("uvp_rel_db_sel", "usr", "RW", 2, &H6A, 15, 1, &H0, "Select either 80ns (0) or 640ns (1) debounce delay.")
			OVP_REL_DB_SEL = New MalibuModule.MalibuRegisterClass("ovp_rel_db_sel", "usr", "RW", 2, &H6A, 14, 1, &H0, "Select either 80ns (0) or 640ns (1) debounce delay.")
			OVP_FIXED_DB_SEL = New MalibuModule.MalibuRegisterClass("ovp_fixed_db_sel", "usr", "RW", 2, &H6A, 12, 2, &H1, "Select a debounce duration for the analog Fixed OVP signal.  ")
			COT_DEM_FAST_EXIT = New MalibuModule.MalibuRegisterClass("cot_dem_fast_exit", "usr", "RW", 2, &H6A, 11, 1, &H0, "The modulator will normally stay in diode emulation mode for a minimum of 4 switching cycles. This bit reduces the minimum number to 1.")
			' Word &H6A holds single bits at 15, 14 and 11, the fixed OVP debounce at 12-13 and
			' cot_mintoff_sel at 8-10 with default 4. Bits 7, 6 and 5 are single flags, and the
			' two protect-section selects take 2-3 and 0-1. Bit 4 carries no field.
			COT_MINTOFF_SEL = New MalibuModule.MalibuRegisterClass("cot_mintoff_sel", "usr", "RW", 2, &H6A, 8, 3, &H4, "(cot) Programmable minimum off time. ")
			CSA_SAMPLE_300MV_VALLEY_IN_DEM = New MalibuModule.MalibuRegisterClass("csa_sample_300mV_valley_in_dem", "usr", "RW", 2, &H6A, 7, 1, &H1, "Forces the current sense amplifier to sample 300mV during diode emulation mode.")
			CSA_HIGH_PERIOD_MARK = New MalibuModule.MalibuRegisterClass("csa_high_period_mark", "usr", "RW", 2, &H6A, 6, 1, &H0, "Adjustment for current sampling.  If the PWM on time exceeds the value set by the programmed swithing period, the CSA is induced to sample the current.0= 1.12 switching period, 1= 1.18 switching period.")
			VID_DIRECT_CLR_ON_0V_VID = New MalibuModule.MalibuRegisterClass("vid_direct_clr_on_0v_vid", "usr", "RW", 2, &H6A, 5, 1, &H0, "When set, vid_direct mode will be cleared when the target VOUT is set to 0V.")
			' The 2-bit width holds exactly the four codes 0 to 3 that the description lists, so
			' no value of this field falls outside that list.
			READ_PROTECT_SECTION = New MalibuModule.MalibuRegisterClass("read_protect_section", "usr", "RW", 2, &H6A, 2, 2, &H0, "Select the REGMAP section to be read-protected. Reads from protected registers return 0xFFFF. read_protect_section applies to all sections (CNFG, TRIM and USER). Note that only the USER password is used for read protection, and it applies to CNFG, TRIM and USER sections. The TRIM password is used for write protection only. 0 = no_protection.  1 = protect_configuration.  2 = protect_all_but_telemetry.  3 = protect_all. ")
			WRITE_PROTECT_SECTION = New MalibuModule.MalibuRegisterClass("write_protect_section", "usr", "RW", 2, &H6A, 0, 2, &H0, "Select the REGMAP section to be write-protected. Writes to protected registers will be silently ignored. write_protect_section applies to the USER and CNFG sections. The TRIM section is write-protected by trim_password. 0 = no_protection.  1 = protect_configuration.  2 = reserved.  3 = protect_all. ")
			' Each of the four PMBus manufacturer fields fills its own 16-bit word, from &H6C to
			' &H72, with nothing else sharing those words.
			PMB_MFR_ID = New MalibuModule.MalibuRegisterClass("pmb_mfr_id", "usr", "RW", 2, &H6C, 0, 16, &H4946, "MFR_ID (PMBus command).")
			PMB_MFR_DATE = New MalibuModule.MalibuRegisterClass("pmb_mfr_date", "usr", "RW", 2, &H6E, 0, 16, &H0, "MFR_DATE (PMBus command).")
			PMB_MFR_MODEL = New MalibuModule.MalibuRegisterClass("pmb_mfr_model", "usr", "RW", 2, &H70, 0, 16, &H0, "MFR_MODEL[15:0] (PMBus command). If this register is zero, reading the command will return the value in product_id_trim.")
			PMB_MFR_REVISION = New MalibuModule.MalibuRegisterClass("pmb_mfr_revision", "usr", "RW", 2, &H72, 0, 16, &H0, "MFR_REVISION[15:0] (PMBus command). If this register is zero, reading the command will return the silicon revision.")
			' user_password fills word &H74, the last USER word, whose high byte &H75 equals
			' ComUserEnd and is also the last entry of the first isOTP block.
			USER_PASSWORD = New MalibuModule.MalibuRegisterClass("user_password", "usr", "RW", 2, &H74, 0, 16, &H0, "  A 16 bit password that provides read/write protection for the USER section in all REGMAPs.  Password protection is enabled by the Protect Section and Protect Mode registers.    This register resets to zero, which is the default password.Once the password is set, access protection is enabled until user_try_password is set to the same value.")

			'// RO
			FAIL_CODE_NONSTICK = New MalibuModule.MalibuRegisterClass("fail_code_nonstick", "ro", "R", 3, &H80, 8, 8, &H0, "  .      Cleared by cycling Enable, at the end of a Vboot ramp, or by writing to clear_sticky_codes.")
			' RO entries use section tag "ro", access "R" and index 3, and every one of them has a
			' default of 0. fail_code_sticky and fail_code_nonstick split word &H80 into bytes.
			FAIL_CODE_STICKY = New MalibuModule.MalibuRegisterClass("fail_code_sticky", "ro", "R", 3, &H80, 0, 8, &H0, "  .      Cleared by writing to clear_sticky_codes.")
			TRIM_PASSWORD_CORRECT = New MalibuModule.MalibuRegisterClass("trim_password_correct", "ro", "R", 3, &H82, 15, 1, &H0, "Indicates that trim_password matches trim_try_password.")
			USER_PASSWORD_CORRECT = New MalibuModule.MalibuRegisterClass("user_password_correct", "ro", "R", 3, &H82, 14, 1, &H0, "Indicates that user_password matches user_try_password.")
			A2D_DRV_TST_EN_2ND_COND = New MalibuModule.MalibuRegisterClass("a2d_drv_tst_en_2nd_cond", "ro", "R", 3, &H82, 13, 1, &H0, "UVLO on low side driver pseudo rail PGND+3V. Available only in testmode.")
			A2D_DRV_TST_UVLO_HV = New MalibuModule.MalibuRegisterClass("a2d_drv_tst_uvlo_hv", "ro", "R", 3, &H82, 12, 1, &H0, "NOR combination of UVLO gateh pseudo rail signals tst_uvlo_vssh_i and tst_uvlo_vddhs_i.Available only if d2a_drv_tst_en is set. Active low.")
			A2D_OVP_FIXED_DB = New MalibuModule.MalibuRegisterClass("a2d_ovp_fixed_db", "ro", "R", 3, &H82, 11, 1, &H0, "debounced output of the analog fixed OV comparator.")
			A2D_OVP_REL_DB = New MalibuModule.MalibuRegisterClass("a2d_ovp_rel_db", "ro", "R", 3, &H82, 10, 1, &H0, "debounced output of the analog relative OV comparator.")
			A2D_UVP_REL_DB = New MalibuModule.MalibuRegisterClass("a2d_uvp_rel_db", "ro", "R", 3, &H82, 9, 1, &H0, "debounced output of the analog relative UV comparator.")
			VIN_OV_FAULT = New MalibuModule.MalibuRegisterClass("vin_ov_fault", "ro", "R", 3, &H82, 8, 1, &H0, "output of the digital VIN OV comparator.")
			DRV_HIGH_SIDE_SHORT = New MalibuModule.MalibuRegisterClass("drv_high_side_short", "ro", "R", 3, &H82, 7, 1, &H0, "Latched output of the High Side Short detector. Cleared by clear_sticky_codes.")
			DRV_HIGH_SIDE_SHORT_RAW = New MalibuModule.MalibuRegisterClass("drv_high_side_short_raw", "ro", "R", 3, &H82, 6, 1, &H0, "raw unfiltered unlatched output of the comparator to detect high side short.")
			VCC_GOOD = New MalibuModule.MalibuRegisterClass("vcc_good", "ro", "R", 3, &H82, 5, 1, &H0, "VCC is above 4.0 V, and having acheived same, is not now below 3.8 V.")
			VIN_GOOD = New MalibuModule.MalibuRegisterClass("vin_good", "ro", "R", 3, &H82, 4, 1, &H0, "VIN is above VIN_ON, and once so, not below VIN_OFF.")
			VOUT_OV_FAULT = New MalibuModule.MalibuRegisterClass("vout_ov_fault", "ro", "R", 3, &H82, 3, 1, &H0, "VOUT over voltage fault.")
			IOUT_OC_FAULT = New MalibuModule.MalibuRegisterClass("iout_oc_fault", "ro", "R", 3, &H82, 2, 1, &H0, "digital IOUT Over Current fault.")
			OT_FAULT = New MalibuModule.MalibuRegisterClass("ot_fault", "ro", "R", 3, &H82, 1, 1, &H0, "digital over temperature fault indication")
			' Word &H82 holds sixteen one-bit flags, from trim_password_correct at bit 15 down to
			' ot_warn at bit 0, so every bit of the word is a separate status.
			OT_WARN = New MalibuModule.MalibuRegisterClass("ot_warn", "ro", "R", 3, &H82, 0, 1, &H0, "digital over temperature warning indication")
			ENABLE_ANY = New MalibuModule.MalibuRegisterClass("enable_any", "ro", "R", 3, &H84, 15, 1, &H0, "Indicates that the VR is enabled (by pin, command or other mechanism).")
			PS_DAC = New MalibuModule.MalibuRegisterClass("ps_dac", "ro", "R", 3, &H84, 12, 3, &H0, "SST state. ")
			' Word &H84 is full: enable_any is bit 15, ps_dac bits 12-14 and output_voltage bits
			' 0-11. At the 1/512 V step in the description, code 512 is 1 V and the 12-bit maximum
			' 4095 is about 8.0 V.
			OUTPUT_VOLTAGE = New MalibuModule.MalibuRegisterClass("output_voltage", "ro", "R", 3, &H84, 0, 12, &H0, "Output voltage. Resolution: 1/512 V [u3.9].")
			' At 1/32 A per code, the 11-bit maximum of 2047 is about 64 A, and code 32 is 1 A.
			OUTPUT_CURRENT = New MalibuModule.MalibuRegisterClass("output_current", "ro", "R", 3, &H86, 0, 11, &H0, "Output current. Resolution 1/32 A [u6.5], 5.5 KHz.")
			INPUT_CURRENT = New MalibuModule.MalibuRegisterClass("input_current", "ro", "R", 3, &H88, 0, 15, &H0, "Input current. There are three sources, selected by iin_sense_mode.  ")
			' The field is 10 bits wide, and the description gives 0.5 °C per code.
			' temperature_max at &H90 uses 9 bits at whole degrees.
			TEMPERATURE = New MalibuModule.MalibuRegisterClass("temperature", "ro", "R", 3, &H8A, 0, 10, &H0, "The measured temperature. Signed value. Resolution: 0.5 &deg;C [s9.1].", True)
			CURRENT_OUT_MAX = New MalibuModule.MalibuRegisterClass("current_out_max", "ro", "R", 3, &H8C, 0, 10, &H0, "The maximum IOUT value since the last time this register was read. [u6.4]")
			VOLTAGE_OUT_MAX = New MalibuModule.MalibuRegisterClass("voltage_out_max", "ro", "R", 3, &H8E, 0, 16, &H0, "The maximum VOUT value since the last time this register was read. Resolution set by VOUT_MODE.")
			TEMPERATURE_MAX = New MalibuModule.MalibuRegisterClass("temperature_max", "ro", "R", 3, &H90, 0, 9, &H0, "The maximum temperature value since the last time this register was read. Signed value. [s9.0]", True)
			VDAC_SETTING = New MalibuModule.MalibuRegisterClass("vdac_setting", "ro", "R", 3, &H92, 0, 16, &H0, " ")
			' vin_final is 12 bits at 1/128 V, so 4095 is about 32 V. vcc_final below is 11 bits
			' at 1/256 V, so 2047 is about 8 V.
			VIN_FINAL = New MalibuModule.MalibuRegisterClass("vin_final", "ro", "R", 3, &H94, 0, 12, &H0, "Filtered VIN value. Resolution: 1/128 V [u5.7].")
			VCC_FINAL = New MalibuModule.MalibuRegisterClass("vcc_final", "ro", "R", 3, &H96, 0, 11, &H0, "Filtered VCC value. Resolution: 1/256 V [u3.8].")
			VOUT_F = New MalibuModule.MalibuRegisterClass("vout_f", "ro", "R", 3, &H98, 0, 12, &H0, "sampled VOUT, first filter stage, [u11.1].", True)
			' vout_f and gnd_f occupy the low 12 bits of adjacent words &H98 and &H9A.
			GND_F = New MalibuModule.MalibuRegisterClass("gnd_f", "ro", "R", 3, &H9A, 0, 12, &H0, "sample GND, first filter stage, [u11.1].", True)
			MISC_ADC_OUTPUT_S1 = New MalibuModule.MalibuRegisterClass("misc_adc_output_s1", "ro", "R", 3, &H9C, 0, 11, &H0, "ADC output, not offset-corrected.The user can look at a particular ADC source by using the misc_adc_freeze mechanism. Debug only.")
			DVID_ACTIVE = New MalibuModule.MalibuRegisterClass("dvid_active", "ro", "R", 3, &H9E, 15, 1, &H0, "The DAC reference is moving up or down.")
			PIN_CALC_SVID_PROTOCOL_ID = New MalibuModule.MalibuRegisterClass("pin_calc_svid_protocol_id", "ro", "R", 3, &H9E, 11, 4, &H0, "The SVID protocol ID may be modified by the TON and VBT pin values (Torritix only). This is the calculated protocol ID value (4 LSBs only).")
			' Word &H9E holds dvid_active at bit 15, the calculated protocol ID at 11-14 and
			' misc_adc_output_gain_offset at 0-10. misc_adc_output_s1 at &H9C has the same 11-bit
			' width.
			MISC_ADC_OUTPUT_GAIN_OFFSET = New MalibuModule.MalibuRegisterClass("misc_adc_output_gain_offset", "ro", "R", 3, &H9E, 0, 11, &H0, "ADC output, including gain and offset correction.")
			ADDR_PIN_VALUE = New MalibuModule.MalibuRegisterClass("addr_pin_value", "ro", "R", 3, &HA0, 12, 4, &H0, "The filtered value of the ADDR pin. This value is latched at the end of initialization.")
			ILIM_PIN_VALUE = New MalibuModule.MalibuRegisterClass("ilim_pin_value", "ro", "R", 3, &HA0, 8, 4, &H0, "The filtered value of the ILIM pin. This value is latched at the end of initialization.")
			TON_PIN_VALUE = New MalibuModule.MalibuRegisterClass("ton_pin_value", "ro", "R", 3, &HA0, 4, 4, &H0, "The filtered value of the TON pin. This value is latched at the end of initialization.")
			' Word &HA0 is four 4-bit fields, one per pin value: ADDR at 12-15, ILIM at 8-11, TON
			' at 4-7 and VBT at 0-3.
			VBOOT_PIN_VALUE = New MalibuModule.MalibuRegisterClass("vboot_pin_value", "ro", "R", 3, &HA0, 0, 4, &H0, "The filtered value of the VBT pin. This value is latched at the end of initialization.")
			PIN_CALC_VOUT_COMMAND = New MalibuModule.MalibuRegisterClass("pin_calc_vout_command", "ro", "R", 3, &HA2, 0, 16, &H0, "value of VOUT_COMMAND calculated from the VBT pin (unless the override is set).Includes VOUT_MODE and VOUT_SCALE_LOOP scaling.")
			PIN_CALC_SVID_VBOOT = New MalibuModule.MalibuRegisterClass("pin_calc_svid_vboot", "ro", "R", 3, &HA4, 8, 8, &H0, "value of SVID Vboot calculated from the VBT pin (unless the override is set).")
			PIN_CALC_SVID_VID_STEP_SEL = New MalibuModule.MalibuRegisterClass("pin_calc_svid_vid_step_sel", "ro", "R", 3, &HA4, 7, 1, &H0, "VID table resolution determined by the VBT pin (unless the override is set).")
			PIN_CALC_D2A_OVP_THRESH = New MalibuModule.MalibuRegisterClass("pin_calc_d2a_ovp_thresh", "ro", "R", 3, &HA4, 4, 3, &H0, "value of relative VOUT OV fault threshold calculated from the VBT pin (unless the override is set).")
			' Word &HA4 holds the calculated Vboot at 8-15, the VID step select at 7, the relative
			' OVP at 4-6 and the relative UVP at 2-0. Bit 3 is free. The 3-bit thresholds match
			' the width of relative_ovp_thresh and relative_uvp_thresh in the USER section.
			PIN_CALC_D2A_UVP_THRESH = New MalibuModule.MalibuRegisterClass("pin_calc_d2a_uvp_thresh", "ro", "R", 3, &HA4, 0, 3, &H0, "value of relative VOUT UV fault threshold  calculated from the VBT pin (unless the override is set).")
			PIN_CALC_D2A_FIXED_OVP_THRESH = New MalibuModule.MalibuRegisterClass("pin_calc_d2a_fixed_ovp_thresh", "ro", "R", 3, &HA6, 12, 3, &H0, "value of fixed VOUT OV failt threshold calculated from the VBT pin (unless the override is set).")
			PIN_CALC_FCCM_MODE = New MalibuModule.MalibuRegisterClass("pin_calc_fccm_mode", "ro", "R", 3, &HA6, 11, 1, &H0, "value of FCCM_MODE calculated from the TON pin (unless the override is set).")
			PIN_CALC_D2A_TON_SELECT = New MalibuModule.MalibuRegisterClass("pin_calc_d2a_ton_select", "ro", "R", 3, &HA6, 8, 3, &H0, "value of Switching Frequency calculated from the TON pin (unless the override is set).")
			PIN_CALC_D2A_OCP_CONTROL = New MalibuModule.MalibuRegisterClass("pin_calc_d2a_ocp_control", "ro", "R", 3, &HA6, 4, 3, &H0, "value of analog OCP comparator threshold calculated from the ILIM pin (unless the override is set).")
			' Word &HA6 holds the fixed OVP at 12-14, FCCM at 11, the TON select at 8-10, the OCP
			' control at 4-6 and the LCF zero at 0-2. Bits 3, 7 and 15 carry no field. Each 3-bit
			' value has the same width as the USER select it reports on, such as aocp_thresh_sel.
			PIN_CALC_D2A_LCF_ZERO = New MalibuModule.MalibuRegisterClass("pin_calc_d2a_lcf_zero", "ro", "R", 3, &HA6, 0, 3, &H0, "value of Loop Compensation Filter zero value calculated from the ILIM pin (unless the override is set).")
			NVM_TEST_OP_ERR = New MalibuModule.MalibuRegisterClass("nvm_test_op_err", "ro", "R", 3, &HA8, 15, 1, &H0, "Set when an NVM Test operation is attempted while the TRIM password is engaged.")
			NVM_ARRAY_CLEAN_FAIL = New MalibuModule.MalibuRegisterClass("nvm_array_clean_fail", "ro", "R", 3, &HA8, 13, 1, &H0, "Indicates that the Array Clean operation failed. The flag remains asserted until the next NVM operation.")
			NVM_SENSE_AMP_FAIL = New MalibuModule.MalibuRegisterClass("nvm_sense_amp_fail", "ro", "R", 3, &HA8, 12, 1, &H0, "Indicates that the Sense Amp operation failed. The flag remains asserted until the next NVM operation.")
			NVM_BAD_PROG_PIN_VALUE = New MalibuModule.MalibuRegisterClass("nvm_bad_prog_pin_value", "ro", "R", 3, &HA8, 10, 1, &H0, "This flag indicates that the value on the PROG pin is outside the max value specified incnfg_num_user_configs.")
			NVM_READ_NO_IMAGE = New MalibuModule.MalibuRegisterClass("nvm_read_no_image", "ro", "R", 3, &HA8, 9, 1, &H0, "This flag is set when the user attempts to read an invalid or unavailable image from NVM, in any Section.  If an image is read correctly, the nvm_xxx_loaded flag for the corresponding Section is set.  If multiple images are being read, this flag reflects the last Section read (CNFG is read first, then TRIM, then USER).  This flag remains set until the next NVM operation.Note that when a device with a blank NVM powers up, this flag will be asserted.")
			NVM_RETRY_ACTIVE = New MalibuModule.MalibuRegisterClass("nvm_retry_active", "ro", "R", 3, &HA8, 8, 1, &H0, "This flag will be asserted when the logic is retrying the CNFG and TRIM restore operation after reset.  If the images cannot be restored, this flag will remain set. If the images are restore correctly after some numberof retries, this flag will be cleared. The flag will also clear at the start of a subsequent NVM operation.")
			NVM_RETRY_CNT = New MalibuModule.MalibuRegisterClass("nvm_retry_cnt", "ro", "R", 3, &HA8, 4, 4, &H0, "The number of retries performed when restoring CNFG and TRIM images after reset.The value in register remains until the next reset event.")
			NVM_USER_LOADED = New MalibuModule.MalibuRegisterClass("nvm_user_loaded", "ro", "R", 3, &HA8, 2, 1, &H0, "Indicates that the USER registers have been restored from the NVM.")
			NVM_TRIM_LOADED = New MalibuModule.MalibuRegisterClass("nvm_trim_loaded", "ro", "R", 3, &HA8, 1, 1, &H0, "Indicates that the TRIM registers have been restored from the NVM.")
			' Word &HA8 holds NVM status flags at bits 15, 13, 12, 10, 9 and 8, nvm_retry_cnt at
			' bits 4-7, and the three loaded flags at 2, 1 and 0. Bits 3, 11 and 14 carry no
			' field.
			NVM_CNFG_LOADED = New MalibuModule.MalibuRegisterClass("nvm_cnfg_loaded", "ro", "R", 3, &HA8, 0, 1, &H0, "Indicates that the CNFG registers have been restored from the NVM.")
			NVM_PROGRAM_INVALID_IMAGE = New MalibuModule.MalibuRegisterClass("nvm_program_invalid_image", "ro", "R", 3, &HAA, 15, 1, &H0, "This flag indicates an attempt to program an image that has already been programmed, or an image that does not exist.The flag remains asserted until the next NVM operation.")
			NVM_PROGRAM_FAIL = New MalibuModule.MalibuRegisterClass("nvm_program_fail", "ro", "R", 3, &HAA, 14, 1, &H0, "If a bit in the NVM fails to program successfully, the hardware automatically retries that same bit up to 10 times.If the bit cannot be programmed, the program operation aborts and this bit is set. The flag remains asserted until the next NVM operation.")
			' nvm_program_soak_cnt is 5 bits from bit 8, so it can hold up to 31, above the 10
			' named in its description. nvm_program_soak_total below uses the full low byte.
			NVM_PROGRAM_SOAK_CNT = New MalibuModule.MalibuRegisterClass("nvm_program_soak_cnt", "ro", "R", 3, &HAA, 8, 5, &H0, "NVM Soak counter. The NVM word size is 32 bits, and the bits are programmed one at a time. After all bits in a word are programmed, the word is read back and verified. If the verify operation fails, this register is incremented, and all troublesome bits are automatically reprogrammed using one or more soak operations. If the word is still not programmed after 10 soaks, the nvm_program_fail register is set and this register will contain the value 10. If the soak operation is successful, this counter will be reset to 0.This register is most useful during test mode writes, which program one word at a time.")
			NVM_PROGRAM_SOAK_TOTAL = New MalibuModule.MalibuRegisterClass("nvm_program_soak_total", "ro", "R", 3, &HAA, 0, 8, &H0, "Indicates the number of NVM soak operations that were executed on the most recently programmed image.Note that a soak may occur more than once per word.")
			NVM_USER_IMAGE_SEL = New MalibuModule.MalibuRegisterClass("nvm_user_image_sel", "ro", "R", 3, &HAC, 12, 4, &H0, "Shows the user image that was selected by the combination of the MTP pin and register cnfg_num_user_configs.")
			' nvm_crc_err covers bits 8-10 of word &HAC. Field bit 0 is CNFG, bit 1 TRIM and bit 2
			' USER, so a field value of 5 (binary 101) flags CNFG and USER. nvm_user_image_sel
			' takes bits 12-15.
			NVM_CRC_ERR = New MalibuModule.MalibuRegisterClass("nvm_crc_err", "ro", "R", 3, &HAC, 8, 3, &H0, "One-hot bitfield shows when a CRC error was detected when reading a CNFG (bit 0), TRIM (bit 1) and/or USER (bit 2) image from NVM.")
			NVM_CRC_CALC_MSB = New MalibuModule.MalibuRegisterClass("nvm_crc_calc_msb", "ro", "R", 3, &HAE, 0, 16, &H0, "")
			' The CRC value spans two words, the MSB half at &HAE and the LSB half at &HB0. A
			' caller must read both and combine them as (msb << 16) Or lsb to get the full 32-bit
			' value.
			NVM_CRC_CALC_LSB = New MalibuModule.MalibuRegisterClass("nvm_crc_calc_lsb", "ro", "R", 3, &HB0, 0, 16, &H0, "Contains the CRC value from the most-recently accessed image.   After power-on in a fully-programmed device, this will contain the CRC value from the USER image.  After restoring a specific image (in any section) via the nvm_command register,      this will contain the CRC value from the most recent image in that section.  When an image is programmed, this will contain the value of the calculated CRC value.  If a restored image has a CRC error, this register will show the stored CRC value for the corrupt image.  The CRC value is live from the controller, so subsequent NVM operations may modify the CRC value.")
			NVM_VPP_MON = New MalibuModule.MalibuRegisterClass("nvm_vpp_mon", "ro", "R", 3, &HB2, 15, 1, &H0, "SiPROM output signal VPP_MON. Indicates when VPP is applied.")
			NVM_NUM_USER_IMAGES = New MalibuModule.MalibuRegisterClass("nvm_num_user_images", "ro", "R", 3, &HB2, 8, 5, &H0, "Indicates the total number of USER images supported in this device.")
			NVM_PTR_CNFG = New MalibuModule.MalibuRegisterClass("nvm_ptr_cnfg", "ro", "R", 3, &HB2, 3, 5, &H0, "5-bit bitfield indicating which CNFG images have been programmed. This register will be 0 for a new, unprogrammed part.It will be 0x1F when all 5 CNFG images are programmed.")
			' Word &HB2 holds nvm_vpp_mon at 15, nvm_num_user_images at 8-12, nvm_ptr_cnfg at 3-7
			' and nvm_ptr_trim at 0-2. &H1F and &H7, the "all programmed" values in the
			' descriptions, are the all-ones values of those 5-bit and 3-bit widths.
			NVM_PTR_TRIM = New MalibuModule.MalibuRegisterClass("nvm_ptr_trim", "ro", "R", 3, &HB2, 0, 3, &H0, "3-bit bitfield indicating which TRIM images have been programmed. This register will be 0 for a new, unprogrammed part.It will be 0x7 when all 3 Trim images are programmed.")
			NVM_PTR_USER_MSB = New MalibuModule.MalibuRegisterClass("nvm_ptr_user_msb", "ro", "R", 3, &HB4, 0, 16, &H0, "The 16 MSBs of the USER pointer.")
			' As with the CRC pair, the 32-bit USER pointer is split into a high word at &HB4 and
			' a low word at &HB6.
			NVM_PTR_USER_LSB = New MalibuModule.MalibuRegisterClass("nvm_ptr_user_lsb", "ro", "R", 3, &HB6, 0, 16, &H0, "The 16 LSBs of the USER pointer, which is a 32-bit bitfield indicating which USER images have been programmed.")
			NVM_MRX = New MalibuModule.MalibuRegisterClass("nvm_MRx", "ro", "R", 3, &HB8, 0, 16, &H0, "muxed SiPROM mode registers. ")
			' fpga_ro_0 at &HBA is the last RO word, whose high byte gives ComROEnd = &HBB.
			FPGA_RO_0 = New MalibuModule.MalibuRegisterClass("fpga_ro_0", "ro", "R", 3, &HBA, 0, 16, &H0, "Support register for FPGA emulation platform.")

			'// RW
			FORCE_FAULTS = New MalibuModule.MalibuRegisterClass("force_faults", "rw", "RW", 4, &HC0, 4, 12, &H0, "  Force the corresponding fault. These bits are sticky; the 'fault' will persist until the force is removed.  ")
			' RW entries use section tag "rw", access "RW" and index 4. force_faults covers bits
			' 4-15 of word &HC0 and clear_sticky_codes bit 0, which leaves bits 1-3 without a
			' field.
			CLEAR_STICKY_CODES = New MalibuModule.MalibuRegisterClass("clear_sticky_codes", "rw", "RW", 4, &HC0, 0, 1, &H0, "Write 1 to clear the fail codes.")
			FORCE_ADDR_IEXT_EN = New MalibuModule.MalibuRegisterClass("force_addr_iext_en", "rw", "RW", 4, &HC2, 15, 1, &H0, "Turn on the external current source for the ADDR pin. ibias_ext_en must be active when using this signal.")
			FORCE_ILIM_IEXT_EN = New MalibuModule.MalibuRegisterClass("force_ilim_iext_en", "rw", "RW", 4, &HC2, 14, 1, &H0, "Turn on the external current source for the ILIM pin. ibias_ext_en must be active when using this signal.")
			FORCE_TONMODE_IEXT_EN = New MalibuModule.MalibuRegisterClass("force_tonmode_iext_en", "rw", "RW", 4, &HC2, 13, 1, &H0, "Turn on the external current source for the TON/Mode pin. ibias_ext_en must be active when using this signal.")
			FORCE_VBOOT_IEXT_EN = New MalibuModule.MalibuRegisterClass("force_vboot_iext_en", "rw", "RW", 4, &HC2, 12, 1, &H0, "Turn on the external current source for the VBT pin. ibias_ext_en must be active when using this signal.")
			FORCE_COT_DEM_SOFT_RESET = New MalibuModule.MalibuRegisterClass("force_cot_dem_soft_reset", "rw", "RW", 4, &HC2, 10, 1, &H0, "(cot) force DEM soft reset in the COT engine. This signal is active high.")
			FORCE_INIT_DONE_OFF = New MalibuModule.MalibuRegisterClass("force_init_done_off", "rw", "RW", 4, &HC2, 9, 1, &H0, "put design into init mode.")
			FORCE_VIN_GOOD = New MalibuModule.MalibuRegisterClass("force_vin_good", "rw", "RW", 4, &HC2, 8, 1, &H0, "(ate) Ignore VIN, pretend it's good.")
			FORCE_NVM_USER_LOADED = New MalibuModule.MalibuRegisterClass("force_nvm_user_loaded", "rw", "RW", 4, &HC2, 7, 1, &H0, "Force the nvm_user_loaded signal. This allows the part to operate without a valid USER image in the NVM. protected by debug_lock")
			FORCE_NVM_TRIM_LOADED = New MalibuModule.MalibuRegisterClass("force_nvm_trim_loaded", "rw", "RW", 4, &HC2, 6, 1, &H0, "Force the nvm_trim_loaded signal. This allows the part to operate without a valid TRIM image in the NVM. protected by debug_lock")
			FORCE_SS_DONE = New MalibuModule.MalibuRegisterClass("force_ss_done", "rw", "RW", 4, &HC2, 5, 1, &H0, "(cot) force internal ss_done signal.")
			FORCE_FLOOR_UNPARK = New MalibuModule.MalibuRegisterClass("force_floor_unpark", "rw", "RW", 4, &HC2, 4, 1, &H0, "(cot) force internal force_floor_unpark signal.")
			POR_TESTMODE = New MalibuModule.MalibuRegisterClass("por_testmode", "rw", "RW", 4, &HC2, 2, 1, &H0, "Test mode for the POR circuit.")
			TEST_IN_PROGRESS_RMAP = New MalibuModule.MalibuRegisterClass("test_in_progress_rmap", "rw", "RW", 4, &HC2, 1, 1, &H0, "Enables a test mode wherein the NVM does not restore any images, and the I2C device address is set to 0x0A.")
			' Word &HC2 holds the four pin current-source forces at bits 15-12, then single bits
			' at 10, 9, 8, 7, 6, 5, 4, 2, 1 and 0. Bits 3 and 11 carry no field.
			SOFT_RESET = New MalibuModule.MalibuRegisterClass("soft_reset", "rw", "RW", 4, &HC2, 0, 1, &H0, "Induce a soft reset. If the NVM contains a valid image, it is restored to the REGMAPs. This bit clears automatically.")
			SVID_TEST_CURRENT_RATIO = New MalibuModule.MalibuRegisterClass("svid_test_current_ratio", "rw", "RW", 4, &HC4, 8, 8, &H0, "Bypass the SVID current_ratio calculation, provide a value directly.")
			SVID_TEST_CURRENT_EN = New MalibuModule.MalibuRegisterClass("svid_test_current_en", "rw", "RW", 4, &HC4, 7, 1, &H0, "Enable use of svid_test_current_ratio.")
			SCAN_CLK_ENABLES_EN = New MalibuModule.MalibuRegisterClass("scan_clk_enables_en", "rw", "RW", 4, &HC4, 4, 3, &H7, "Clock gating controls during scan mode. Value is latched during scan mode and can only be cleared by power-on reset. ")
			EDT_BYPASS_EN = New MalibuModule.MalibuRegisterClass("edt_bypass_en", "rw", "RW", 4, &HC4, 3, 1, &H0, "It's for scan, leave it alone. Value is latched during scan mode and can only be cleared by power-on reset.")
			SCAN_SPEED_MODE_EN = New MalibuModule.MalibuRegisterClass("scan_speed_mode_en", "rw", "RW", 4, &HC4, 2, 1, &H0, "Enables at-speed scan. Value is latched during scan mode and can only be cleared by power-on reset.protected by debug_lock.")
			IDDQ_MODE_EN = New MalibuModule.MalibuRegisterClass("iddq_mode_en", "rw", "RW", 4, &HC4, 1, 1, &H0, "Enables Iddq mode. Value is latched during scan mode and can only be cleared by power-on reset.protected by debug_lock")
			' Word &HC4 is full: svid_test_current_ratio covers 8-15, its enable bit 7,
			' scan_clk_enables_en 4-6 with default 7, and four single scan bits 3 down to 0. The
			' defaults combine to &H70.
			SCAN_MODE_EN = New MalibuModule.MalibuRegisterClass("scan_mode_en", "rw", "RW", 4, &HC4, 0, 1, &H0, "Enables scan mode for the chip. Can only be cleared by power-on reset.protected by debug_lock")
			SCAN_ESCHEW_EXT_CHAINS_EN = New MalibuModule.MalibuRegisterClass("scan_eschew_ext_chains_en", "rw", "RW", 4, &HC6, 15, 1, &H0, "If the AFED and/or ADC scan is giving you trouble, set this bit to replace all AFED and ADC scan chains with single registers.")
			NVM_MRX_FROM_RMAP = New MalibuModule.MalibuRegisterClass("nvm_mrx_from_rmap", "rw", "RW", 4, &HC6, 10, 1, &H0, "The NVM mode registers (MR, MRA, MRB) are set by the control logic in normal operation.For NVM test modes, the mode register values are taken from the fpga_rw_[0,1,2] registers when this register is set.")
			BOOT_REFRESH_PULSE_DISABLE = New MalibuModule.MalibuRegisterClass("boot_refresh_pulse_disable", "rw", "RW", 4, &HC6, 9, 1, &H0, "Disable boot refresh pulses.")
			TELEM_ADC_DISABLE = New MalibuModule.MalibuRegisterClass("telem_adc_disable", "rw", "RW", 4, &HC6, 8, 1, &H0, "Disable the telemetry ADC.")
			BG_CC_USE_TR_1U = New MalibuModule.MalibuRegisterClass("bg_cc_use_tr_1u", "rw", "RW", 4, &HC6, 7, 1, &H0, "Enable using trimmed 1 &#181;A for BG-CC.", True)
			BG_AMP_ENABLE = New MalibuModule.MalibuRegisterClass("bg_amp_enable", "rw", "RW", 4, &HC6, 6, 1, &H1, "Enable the bandgap amplifier.", True)
			CSA_INT_CLK_EN = New MalibuModule.MalibuRegisterClass("csa_int_clk_en", "rw", "RW", 4, &HC6, 5, 1, &H0, "(Isense) Enable 500 KHz clock to the Isense circuit.")
			CSA_DISABLE = New MalibuModule.MalibuRegisterClass("csa_disable", "rw", "RW", 4, &HC6, 4, 1, &H0, "(Isense) Disable Isense.")
			CSA_CORR_DIS = New MalibuModule.MalibuRegisterClass("csa_corr_dis", "rw", "RW", 4, &HC6, 3, 1, &H0, "(Isense) disable slope correction.")
			' Word &HC6 holds scan_eschew_ext_chains_en at 15, single bits at 10 down to 3, and
			' csa_control at 0-2. Bits 11-14 carry no field. Only bg_amp_enable at bit 6 defaults
			' to 1, which gives a word default of &H40.
			CSA_CONTROL = New MalibuModule.MalibuRegisterClass("csa_control", "rw", "RW", 4, &HC6, 0, 3, &H0, "(Isense) configure the CSA for trimming and characterization.")
			AFEA_DISABLE = New MalibuModule.MalibuRegisterClass("afea_disable", "rw", "RW", 4, &HC8, 15, 1, &H0, "Disable AFEA.")
			COT_ENGINE_DISABLE = New MalibuModule.MalibuRegisterClass("cot_engine_disable", "rw", "RW", 4, &HC8, 14, 1, &H0, "Disable the COT engine.")
			OCP_ZCD_DISABLE = New MalibuModule.MalibuRegisterClass("ocp_zcd_disable", "rw", "RW", 4, &HC8, 13, 1, &H0, "Disable the OCP and ZCD circuits.")
			IMON_DIODE_EMULATION_DIS = New MalibuModule.MalibuRegisterClass("imon_diode_emulation_dis", "rw", "RW", 4, &HC8, 12, 1, &H0, "(imon) Disable diode emulation mode. Debug only.")
			ENABLE_ALTERNATE_VDD_1P2 = New MalibuModule.MalibuRegisterClass("enable_alternate_vdd_1p2", "rw", "RW", 4, &HC8, 11, 1, &H0, "Disables the VDDD 1.2V regulator and activates the alternate path from VDDD to pin #28 (vbt_prog)." + "Must be set to 1 in IDDQ.")
			IBIAS_EXT_EN = New MalibuModule.MalibuRegisterClass("ibias_ext_en", "rw", "RW", 4, &HC8, 10, 1, &H1, "Enables the external vbg/R current sources and amplifier.", True)
			IBIAS_INT_EN = New MalibuModule.MalibuRegisterClass("ibias_int_en", "rw", "RW", 4, &HC8, 9, 1, &H1, "Enables the internal vbg/R current sources and amplifier.")
			IIN_EN_100MV_OFFSET = New MalibuModule.MalibuRegisterClass("iin_en_100mv_offset", "rw", "RW", 4, &HC8, 8, 1, &H1, "VIN Isense: enable for 100mV offset c.m. at 0A to LSADC.")
			PWM_DTC_EN = New MalibuModule.MalibuRegisterClass("pwm_dtc_en", "rw", "RW", 4, &HC8, 7, 1, &H1, "(gate_ctrl) Dead time control enable.")
			DRV_HSS_DET_EN = New MalibuModule.MalibuRegisterClass("drv_hss_det_en", "rw", "RW", 4, &HC8, 6, 1, &H1, "(driver) Enables the HSS latch/event catcher and also the comparator output (if =0 then hss_raw and hss = 0).")
			DRV_UVLO_BOOT_EN = New MalibuModule.MalibuRegisterClass("drv_uvlo_boot_en", "rw", "RW", 4, &HC8, 5, 1, &H1, "Enables the whole uvlo boot block (for faults and boot refresh).")
			DRV_LS_TRISTATE = New MalibuModule.MalibuRegisterClass("drv_ls_tristate", "rw", "RW", 4, &HC8, 4, 1, &H0, "Low side driver tristate signal, sets GL net to high impedance with pull down resistor.")
			DRV_TST_UVLO_VDDHS = New MalibuModule.MalibuRegisterClass("drv_tst_uvlo_vddhs", "rw", "RW", 4, &HC8, 3, 1, &H0, "1= reduce the floating supply to one half of the normal operation, which causes UVLO to trigger.Not used in production test.")
			DRV_TST_UVLO_VSSH = New MalibuModule.MalibuRegisterClass("drv_tst_uvlo_vssh", "rw", "RW", 4, &HC8, 2, 1, &H0, "1= reduce the floating supply to one-half of the normal operation, which causes UVLO to trigger.Not used in production test.")
			DRV_TEST_EN = New MalibuModule.MalibuRegisterClass("drv_test_en", "rw", "RW", 4, &HC8, 1, 1, &H0, "General testmode activation. If this is low, no testmode is active.")
			' Word &HC8 is sixteen one-bit controls from afea_disable at 15 down to drv_disable at
			' 0. The six controls at bits 10 down to 5 default to 1, so the word default is
			' &H07E0.
			DRV_DISABLE = New MalibuModule.MalibuRegisterClass("drv_disable", "rw", "RW", 4, &HC8, 0, 1, &H0, "(driver) Disables the current sources for both high side and low drivers.")
			POWER_DOWNS = New MalibuModule.MalibuRegisterClass("power_downs", "rw", "RW", 4, &HCA, 12, 4, &H0, "Active high power down controls. This register is active high; individual power-down signals may be active low. ")
			ENABLE_FOR_ATE = New MalibuModule.MalibuRegisterClass("enable_for_ate", "rw", "RW", 4, &HCA, 10, 1, &H0, "(ate) The AFE, CSA, DRV, OCP and COT analog circuits are disabled when Malibu is not regulating (for power savings).  When this bit is active, the circuits are enabled at all times. This was created to assist ATE, but it can be used to block thepower-saving mode.")
			SVID_LOOPBACK_CLK_IN = New MalibuModule.MalibuRegisterClass("svid_loopback_clk_in", "rw", "RW", 4, &HCA, 9, 1, &H0, "analog test control for clock loopback.")
			SVID_LOOPBACK_DAT_IN = New MalibuModule.MalibuRegisterClass("svid_loopback_dat_in", "rw", "RW", 4, &HCA, 8, 1, &H0, "analog test control for data loopback.")
			VDDD_BYPASS_EN = New MalibuModule.MalibuRegisterClass("vddd_bypass_en", "rw", "RW", 4, &HCA, 7, 1, &H0, "Allows control of the VDDD FET in the padring independently of IDDQ mode.")
			TST_DTC_HS = New MalibuModule.MalibuRegisterClass("tst_dtc_hs", "rw", "RW", 4, &HCA, 6, 1, &H0, "(gate_ctrl) Inspect dtc_hl_sel control, output on a2d_tst_dtc_o.")
			TST_DTC_LS = New MalibuModule.MalibuRegisterClass("tst_dtc_ls", "rw", "RW", 4, &HCA, 5, 1, &H0, "(gate_ctrl) Inspect dtc_lh_sel control, output on a2d_tst_dtc_o.")
			TST_PWM_LOGIC = New MalibuModule.MalibuRegisterClass("tst_pwm_logic", "rw", "RW", 4, &HCA, 4, 1, &H0, "(gate_ctrl) Inspect logical pwm signal within gate_control, output on a2d_tst_pwm_ec_o.")
			TST_FORCE_TRISTATE = New MalibuModule.MalibuRegisterClass("tst_force_tristate", "rw", "RW", 4, &HCA, 3, 1, &H0, "(gate_ctrl) Tristate (high-Z) Q1 & Q2.")
			TST_FORCE_HS = New MalibuModule.MalibuRegisterClass("tst_force_hs", "rw", "RW", 4, &HCA, 2, 1, &H0, "(gate_ctrl) Activate Q1.")
			TST_FORCE_LS = New MalibuModule.MalibuRegisterClass("tst_force_ls", "rw", "RW", 4, &HCA, 1, 1, &H0, "(gate_ctrl) Activate Q2.")
			' Word &HCA holds power_downs at 12-15, enable_for_ate at 10 and single test bits at 9
			' down to 0. Bit 11 is the only bit without a field.
			TST_Q1_AND_Q2_ACT = New MalibuModule.MalibuRegisterClass("tst_q1_and_q2_act", "rw", "RW", 4, &HCA, 0, 1, &H0, "(gate_ctrl) Activate both Q1 & Q2 at the same time. Must activate testmode from the test pin to utilize this test mode.")
			DTB_SELECT = New MalibuModule.MalibuRegisterClass("dtb_select", "rw", "RW", 4, &HCC, 12, 4, &H0, "Digital Test Bus select. Debug only. ")
			DTB_EN = New MalibuModule.MalibuRegisterClass("dtb_en", "rw", "RW", 4, &HCC, 11, 1, &H0, "Enable the digital test bus signals to be driven on the ALERT pin.")
			MISC_ADC_TELEM_BYPASS = New MalibuModule.MalibuRegisterClass("misc_adc_telem_bypass", "rw", "RW", 4, &HCC, 10, 1, &H0, "Bypass the low-bandwidth digital telemetry filters (PMBus telemetry).")
			MISC_ADC_PVIN_DIV_EN = New MalibuModule.MalibuRegisterClass("misc_adc_pvin_div_en", "rw", "RW", 4, &HCC, 9, 1, &H1, "Turns pvin resistor divider on/off.")
			MISC_ADC_AAF_BYPASS = New MalibuModule.MalibuRegisterClass("misc_adc_aaf_bypass", "rw", "RW", 4, &HCC, 8, 1, &H0, "Bypass the anti-aliasing filters in front of the ADC.")
			MISC_ADC_FREEZE = New MalibuModule.MalibuRegisterClass("misc_adc_freeze", "rw", "RW", 4, &HCC, 7, 1, &H0, "Force the miscellaneous ADC mux selects to misc_adc_sel. protected by debug_lock")
			MISC_ADC_TEST_BYPASS = New MalibuModule.MalibuRegisterClass("misc_adc_test_bypass", "rw", "RW", 4, &HCC, 6, 1, &H0, "Bypass the first stage of the digital telemetry filters.")
			MISC_ADC_TEST_CHNR = New MalibuModule.MalibuRegisterClass("misc_adc_test_chnr", "rw", "RW", 4, &HCC, 4, 2, &H0, "When misc_adc_freeze is asserted, this register provides the ADC channel number.")
			MISC_ADC_TEST_CYCNR = New MalibuModule.MalibuRegisterClass("misc_adc_test_cycnr", "rw", "RW", 4, &HCC, 3, 1, &H0, "When misc_adc_freeze is asserted, this register specifies the ADC TDM cycle number.")
			' Word &HCC is full: dtb_select covers 12-15, single bits fill 11 down to 6,
			' misc_adc_test_chnr takes 4-5, misc_adc_test_cycnr bit 3 and misc_adc_test_shnr 0-2.
			' Only misc_adc_pvin_div_en defaults to 1, so the word default is &H0200.
			MISC_ADC_TEST_SHNR = New MalibuModule.MalibuRegisterClass("misc_adc_test_shnr", "rw", "RW", 4, &HCC, 0, 3, &H0, "When misc_adc_freeze is asserted, this register sets the ADC sample-and-hold selection.")
			ATB_MUX_SEL = New MalibuModule.MalibuRegisterClass("atb_mux_sel", "rw", "RW", 4, &HCE, 14, 2, &H0, "Select for 4-input mux, common to all analog blocks.")
			ATB_BLOCK_SEL = New MalibuModule.MalibuRegisterClass("atb_block_sel", "rw", "RW", 4, &HCE, 8, 6, &H0, "Select which analog block is active on the ATB pins. ")
			AFED_DTB_SEL = New MalibuModule.MalibuRegisterClass("afed_dtb_sel", "rw", "RW", 4, &HCE, 4, 3, &H0, "Select for the AFED digital test signal.")
			' Word &HCE holds atb_mux_sel at 14-15, atb_block_sel at 8-13, afed_dtb_sel at 4-6 and
			' ldo_trim_user at 0-3, which leaves bit 7 without a field.
			LDO_TRIM_USER = New MalibuModule.MalibuRegisterClass("ldo_trim_user", "rw", "RW", 4, &HCE, 0, 4, &H0, "Trim bits for VDDD 1.2 V LDO.  Resolution is 23.06mV, range is 999.84mV to 1.395V.", True)
			VID_DIRECT_MODE = New MalibuModule.MalibuRegisterClass("vid_direct_mode", "rw", "RW", 4, &HD0, 12, 2, &H0, "Provides several methods to specify the output voltage. This replaces Salem's pin_vdec_bypass and pin_vdec_trans_bypass registers. ")
			' vid_direct_mode and vid_direct_value share word &HD0, covering bits 12-13 and 0-11.
			' Bits 14 and 15 are free.
			VID_DIRECT_VALUE = New MalibuModule.MalibuRegisterClass("vid_direct_value", "rw", "RW", 4, &HD0, 0, 12, &H0, "This value is used in harmony with vid_direct_mode.")
			' faults_disable is 12 bits at the bottom of word &HD2, the same width as
			' force_faults, which sits at bits 4-15 of word &HC0.
			FAULTS_DISABLE = New MalibuModule.MalibuRegisterClass("faults_disable", "rw", "RW", 4, &HD2, 0, 12, &H0, "Disable one or more faults from affecting the operation of the device.")
			RMAP_RO_SEL = New MalibuModule.MalibuRegisterClass("rmap_ro_sel", "rw", "RW", 4, &HD4, 4, 2, &H0, "Mux selects for read-only values vdac_setting and nvm_MRx.")
			I2C_PMB_ADDR_LOCK = New MalibuModule.MalibuRegisterClass("i2c_pmb_addr_lock", "rw", "RW", 4, &HD4, 2, 1, &H1, "Set this bit to prevent write access to the i2c_device_addr and pmb_device_addr registers.")
			DEBUG_LOCK = New MalibuModule.MalibuRegisterClass("debug_lock", "rw", "RW", 4, &HD4, 1, 1, &H1, "Set this bit to prevent write access to the read/write registers that follow this register.")
			' Word &HD4 holds rmap_ro_sel at bits 4-5 and three lock bits at 2, 1 and 0. All three
			' locks default to 1, so the low bits of the word default to &H7.
			TRIM_LOCK = New MalibuModule.MalibuRegisterClass("trim_lock", "rw", "RW", 4, &HD4, 0, 1, &H1, "Set this bit to prevent write access to the TRIM registers.")
			NVM_COMMAND = New MalibuModule.MalibuRegisterClass("nvm_command", "rw", "RW", 4, &HD6, 0, 16, &H0, "NVM Manager Command register.     ")
			TRIM_TRY_PASSWORD = New MalibuModule.MalibuRegisterClass("trim_try_password", "rw", "RW", 4, &HD8, 0, 16, &H0, "")
			' The two try-password words at &HD8 and &HDA are 16 bits wide, matching trim_password
			' at &H3A and user_password at &H74. The empty description strings pass through
			' unchanged.
			USER_TRY_PASSWORD = New MalibuModule.MalibuRegisterClass("user_try_password", "rw", "RW", 4, &HDA, 0, 16, &H0, "")
			FPGA_RW_0 = New MalibuModule.MalibuRegisterClass("fpga_rw_0", "rw", "RW", 4, &HDC, 0, 16, &H0, "Support register for FPGA emulation platform. Used as nvm_test_addr[10:0] during NVM Test Program and Test Read operations.")
			FPGA_RW_1 = New MalibuModule.MalibuRegisterClass("fpga_rw_1", "rw", "RW", 4, &HDE, 0, 16, &H0, "Support register for FPGA emulation platform. Used as nvm_test_mrr[15:0] during NVM Test Program and Test Read operations.")
			FPGA_RW_2 = New MalibuModule.MalibuRegisterClass("fpga_rw_2", "rw", "RW", 4, &HE0, 0, 16, &H0, "Support register for FPGA emulation platform. Used as write/read data during NVM Test Program and Test Read operations.")
			' fpga_rw_3 at &HE2 is the last RW word, whose high byte gives ComRWEnd = &HE3.
			FPGA_RW_3 = New MalibuModule.MalibuRegisterClass("fpga_rw_3", "rw", "RW", 4, &HE2, 0, 16, &H0, "Support register for FPGA emulation platform. Used as write/read data during NVM Test Program and Test Read operations.")

			'// USRRO
			PMB_REVISION = New MalibuModule.MalibuRegisterClass("pmb_revision", "usrro", "R", 5, &HF6, 8, 8, &H0, "PMBUS_REVISION command value.")
			' USRRO entries use section tag "usrro", access "R" and index 5, and all of them
			' default to 0. pmb_revision and pmb_capability split word &HF6 into bytes.
			PMB_CAPABILITY = New MalibuModule.MalibuRegisterClass("pmb_capability", "usrro", "R", 5, &HF6, 0, 8, &H0, "PMBus CAPABILITY command value.")
			RTL_RELEASE_YMDD = New MalibuModule.MalibuRegisterClass("rtl_release_ymdd", "usrro", "R", 5, &HF8, 0, 16, &H0, "Build code: Y (6-F hex), M (1-C hex) and DD (1-31 dec).")
			' The two build-code words at &HF8 and &HFA are each read as a whole 16-bit value. The
			' date and time parts named in the descriptions are not split into separate fields
			' here.
			RTL_RELEASE_HHMM = New MalibuModule.MalibuRegisterClass("rtl_release_hhmm", "usrro", "R", 5, &HFA, 0, 16, &H0, "Build code: HH (1-12 dec) and MM (0-59 dec)")
			SILICON_VER = New MalibuModule.MalibuRegisterClass("silicon_ver", "usrro", "R", 5, &HFC, 8, 8, &H0, "Hard-wired silicon revision.")
			' product_id fills the low byte of word &HFC, whose high byte &HFD is ComUserROEnd.
			' silicon_ver takes the upper byte of the same word.
			PRODUCT_ID = New MalibuModule.MalibuRegisterClass("product_id", "usrro", "R", 5, &HFC, 0, 8, &H0, "The Product ID (same as the value stored in the NVM).")
		End Sub

		''' <summary>
		''' A public, mutable list of integers filled by a collection initializer before the
		''' constructor body runs. The first block lists every byte from &amp;H40 to &amp;H75,
		''' exactly the USER range. The remaining values run from &amp;H202 to &amp;H35C, all even
		''' and all above &amp;HFD, the highest bound set in New, so they are addresses outside the
		''' sections this class describes. Any holder of the object can add or remove entries.
		''' </summary>
		Public isOTP As List(Of Integer) = New List(Of Integer) From _
			{
	&H40, &H41, &H42, &H43, &H44, &H45, &H46, &H47, _
	&H48, &H49, &H4A, &H4B, &H4C, &H4D, &H4E, &H4F, _
	&H50, &H51, &H52, &H53, &H54, &H55, &H56, &H57, _
	&H58, &H59, &H5A, &H5B, &H5C, &H5D, &H5E, &H5F, _
	&H60, &H61, &H62, &H63, &H64, &H65, &H66, &H67, _
	&H68, &H69, &H6A, &H6B, &H6C, &H6D, &H6E, &H6F, _
	&H70, &H71, &H72, &H73, &H74, &H75, _
			&H202, &H204, &H206, &H222, &H224, &H22A, _
			&H22C, &H232, &H236, &H240, &H242, &H248, _
			&H24A, &H24C, &H24E, &H252, &H266, &H26A, _
			&H26C, &H270, &H272, &H280, &H282, &H288, _
			&H28A, &H28C, &H28E, &H29E, &H2A0, &H2A2, &H2AA, &H2AC, &H2BC, &H2BE, _
			&H2C0, &H2C2, &H2C8, &H2CA, &H2F0, &H2F2, &H2F4, &H2F6, &H2F8, &H2FA, &H2FC, _
			&H310, &H312, &H316, &H318, &H31A, &H32C, &H32E, &H330, &H332, &H334, &H336, _
			&H35A, &H35C
		}

		''' <summary>
		''' PMBus command codes held as public instance Integer fields rather than constants, so
		''' each instance has its own writable copy. Their values follow the PMBus command
		''' numbering, and the trailing comments give the transfer type. dictPMBusOTPRegisters reads
		''' these fields as keys, so they must keep their place above it.
		''' </summary>
		Public OPERATION As Integer = 						&H1		' R/W, byte
		Public ON_OFF_CONFIG As Integer = 					&H2		' R/W, byte
		Public CLEAR_FAULTS As Integer = 					&H3		' Send Byte
		Public STORE_DEFAULT_ALL As Integer = 				&H11	' Send Byte
		Public RESTORE_DEFAULT_ALL As Integer = 			&H12	' Send Byte
		Public STORE_USER_ALL As Integer = 					&H15	' Send Byte
		Public RESTORE_USER_ALL As Integer = 				&H16	' Send Byte
		Public CAPABILITY As Integer = 				  		&H19	' Read Byte
		Public SMBALERT_MASK As Integer = 				 	&H1B	' R/W (3 bytes)
		Public VOUT_MODE As Integer = 					 	&H20	' R/W Byte
		''' <summary>
		''' VOUT_COMMAND is a word command, and its mask in dictPMBusOTPRegisters is sixteen ones.
		''' The RO field pin_calc_vout_command holds a value for this command derived from the VBT
		''' pin.
		''' </summary>
		Public VOUT_COMMAND As Integer = 				&H21	' R/W Word
		Public VOUT_MAX As Integer = 					 	&H24	' R/W Word
		Public VOUT_MARGIN_HIGH As Integer = 				&H25	' R/W Word
		Public VOUT_MARGIN_LOW As Integer = 				&H26	' R/W Word
		Public VOUT_TRANSITION_RATE As Integer = 			&H27	' R/W Word
		''' <summary>
		''' Although marked as not supported, VOUT_SCALE_LOOP still appears as a key in
		''' dictPMBusOTPRegisters, with a mask whose last eight characters are ones.
		''' </summary>
		Public VOUT_SCALE_LOOP As Integer = 				&H29	' Not Supported
		Public FREQUENCY_SWITCH As Integer = 			  	&H33	' R/W Word
		Public VIN_ON As Integer = 					  		&H35	' R/W Word
		Public VIN_OFF As Integer = 					  	&H36	' R/W Word
		Public IOUT_CAL_GAIN As Integer = 				  	&H38	' R/W Word
		Public IOUT_CAL_OFFSET As Integer = 			 	&H39	' R/W Word
		''' <summary>
		''' Here &amp;H40 is a PMBus command code. The same number is also ComUserStart and the
		''' first isOTP entry, but those are register byte addresses, so the two number spaces must
		''' not be mixed when looking values up.
		''' </summary>
		Public VOUT_OV_FAULT_LIMIT As Integer = 		 	&H40	' R/W Word
		Public VOUT_OV_FAULT_RESPONSE As Integer = 			&H41	' R/W Byte
		Public VOUT_UV_FAULT_LIMIT As Integer = 			&H44	' R/W Word
		Public VOUT_UV_FAULT_RESPONSE As Integer = 		 	&H45	' R/W Byte
		Public IOUT_OC_FAULT_LIMIT As Integer = 		 	&H46	' R/W Word
		Public IOUT_OC_FAULT_RESPONSE As Integer = 			&H47	' R/W Byte
		Public OT_FAULT_LIMIT As Integer = 				 	&H4F	' R/W Byte
		Public OT_FAULT_RESPONSE As Integer = 				&H50	' R/W Byte
		Public OT_WARN_LIMIT As Integer = 				  	&H51	' R/W Byte
		''' <summary>
		''' VIN_OV_FAULT_LIMIT is the one word command whose mask has twelve trailing ones rather
		''' than eight or sixteen.
		''' </summary>
		Public VIN_OV_FAULT_LIMIT As Integer = 			 	&H55	' R/W Word
		Public VIN_OV_FAULT_RESPONSE As Integer = 			&H56	' R/W Byte
		Public POWER_GOOD_ON As Integer = 				 	&H5E	' R/W Word
		Public POWER_GOOD_OFF As Integer = 				 	&H5F	' R/W Word
		''' <summary>
		''' TON_DELAY, TON_RISE, TOFF_DELAY and TOFF_FALL are word commands, yet their masks in the
		''' dictionary have only the last eight characters set to one.
		''' </summary>
		Public TON_DELAY As Integer = 					 	&H60	' R/W Word
		Public TON_RISE As Integer = 					  	&H61	' R/W Word
		Public TOFF_DELAY As Integer = 			  		  	&H64	' R/W Word
		Public TOFF_FALL As Integer = 					  	&H65	' R/W Word
		''' <summary>
		''' STATUS_BYTE has no entry in dictPMBusOTPRegisters. Reading it through the dictionary
		''' indexer throws KeyNotFoundException, while TryGetValue returns False. The same holds for
		''' CLEAR_FAULTS, the four store and restore commands, CAPABILITY and SMBALERT_MASK.
		''' </summary>
		Public STATUS_BYTE As Integer = 				  	&H78	' R/W Byte
		''' <summary>
		''' STATUS_WORD does have a dictionary entry, but its mask is all zeros. STATUS_VOUT through
		''' STATUS_CML instead have ones in the first eight characters and zeros in the last eight.
		''' </summary>
		Public STATUS_WORD As Integer = 				  	&H79	' R/W Word
		Public STATUS_VOUT As Integer = 				  	&H7A	' R/W Byte
		Public STATUS_IOUT As Integer = 				  	&H7B	' R/W Byte
		Public STATUS_INPUT As Integer = 				 	&H7C	' R/W Byte
		Public STATUS_TEMPERATURE As Integer = 			 	&H7D	' R/W Byte
		Public STATUS_CML As Integer = 					  	&H7E	' R/W Byte
		''' <summary>
		''' Every READ_ command from READ_VIN to READ_PIN maps to an all-zero mask in the
		''' dictionary.
		''' </summary>
		Public READ_VIN As Integer = 					  	&H88	' Read Word
		Public READ_IIN As Integer = 					  	&H89	' Read Word
		Public READ_VOUT As Integer = 					  	&H8B	' Word
		Public READ_IOUT As Integer = 					  	&H8C	' Word
		Public READ_TEMPERATURE_1 As Integer = 			 	&H8D	' Word
		Public READ_POUT As Integer = 					  	&H96	' Read Word
		Public READ_PIN As Integer = 					  	&H97	' Read Word
		''' <summary>
		''' PMBUS_REVISION, MFR_ID, MFR_MODEL, MFR_REVISION, IC_DEVICE_ID and IC_DEVICE_REV are not
		''' dictionary keys. A lookup must use TryGetValue or ContainsKey to avoid
		''' KeyNotFoundException.
		''' </summary>
		Public PMBUS_REVISION As Integer = 				 	&H98	' Read single byte
		Public MFR_ID As Integer = 						 	&H99	' R/W Word
		Public MFR_MODEL As Integer = 					 	&H9A	' R/W Word
		Public MFR_REVISION As Integer = 					&H9B	' R/W Word
		Public IC_DEVICE_ID As Integer = 					&HAD	' Read Word
		Public IC_DEVICE_REV As Integer = 					&HAE	' Read Word

		''' <summary>
		''' Maps command codes to 16-character strings of 0 and 1. Byte commands get eight trailing
		''' ones, most word commands sixteen ones, the status commands eight leading ones, and the
		''' read commands all zeros. The keys are read from the fields above at initialization. If
		''' this declaration moved above them, every key would still be 0, and the second Add would
		''' throw ArgumentException for a duplicate key, failing construction. Giving two commands
		''' the same code would fail the same way.
		''' </summary>
		Public dictPMBusOTPRegisters As Dictionary(Of Integer, String) = New Dictionary(Of Integer, String) From {
				{OPERATION, "0000000011111111"},
				{ON_OFF_CONFIG, "0000000011111111"}, {VOUT_MODE, "0000000011111111"},
				{VOUT_COMMAND, "1111111111111111"},
				{VOUT_MAX, "1111111111111111"}, {VOUT_MARGIN_HIGH, "1111111111111111"}, {VOUT_MARGIN_LOW, "1111111111111111"},
				{VOUT_TRANSITION_RATE, "1111111111111111"}, {VOUT_SCALE_LOOP, "0000000011111111"},
				{FREQUENCY_SWITCH, "1111111111111111"}, {VIN_ON, "0000000011111111"}, {VIN_OFF, "0000000011111111"},
				{IOUT_CAL_GAIN, "0000000011111111"},
				{IOUT_CAL_OFFSET, "0000000011111111"},
				{VOUT_OV_FAULT_LIMIT, "1111111111111111"},
				{VOUT_OV_FAULT_RESPONSE, "0000000011111111"},
				{VOUT_UV_FAULT_LIMIT, "1111111111111111"},
				{VOUT_UV_FAULT_RESPONSE, "0000000011111111"},
				{IOUT_OC_FAULT_LIMIT, "1111111111111111"},
				{IOUT_OC_FAULT_RESPONSE, "0000000011111111"},
				{OT_FAULT_LIMIT, "0000000011111111"},
				{OT_FAULT_RESPONSE, "0000000011111111"},
				{OT_WARN_LIMIT, "0000000011111111"},
				{VIN_OV_FAULT_LIMIT, "0000111111111111"},
				{VIN_OV_FAULT_RESPONSE, "0000000011111111"},
				{POWER_GOOD_ON, "1111111111111111"},
				{POWER_GOOD_OFF, "1111111111111111"},
				{TON_DELAY, "0000000011111111"},
				{TON_RISE, "0000000011111111"},
				{TOFF_DELAY, "0000000011111111"},
				{TOFF_FALL, "0000000011111111"},
				{STATUS_WORD, "0000000000000000"},
				{STATUS_VOUT, "1111111100000000"},
				{STATUS_IOUT, "1111111100000000"},
				{STATUS_INPUT, "1111111100000000"},
				{STATUS_TEMPERATURE, "1111111100000000"},
				{STATUS_CML, "1111111100000000"},
				{READ_VIN, "0000000000000000"},
				{READ_IIN, "0000000000000000"},
				{READ_VOUT, "0000000000000000"},
				{READ_IOUT, "0000000000000000"},
				{READ_TEMPERATURE_1, "0000000000000000"},
				{READ_POUT, "0000000000000000"},
				{READ_PIN, "0000000000000000"}
			}
	End Class
End Module
