Partial Module MalibuR2RegisterModule
    Partial Public Class MalibuR2Register
        ''' <summary>
        ''' Each Start/End pair is an inclusive byte range. Registers are 16-bit words at even
        ''' addresses, so each End is the last word's address plus one. CNFG fields sit at words 0
        ''' and 2, giving 0x0 through 0x3. The bytes between the ranges (0x3C-0x3F, 0x76-0x7F,
        ''' 0xBC-0xBF, 0xE4-0xF5, 0xFE-0xFF) hold no field.
        ''' </summary>
        Public ComCnfgStart As Integer = &H0
        ''' <summary>
        ''' The range bounds are Public Integer fields, not constants, so any code holding an
        ''' instance can reassign them. Each new MalibuR2Register starts again from these initial
        ''' values, because instance field initializers run once per construction.
        ''' </summary>
        Public ComCnfgEnd As Integer = &H3
        ''' <summary>
        ''' The last TRIM word is trim_password at 58, and it spans bytes 58 and 59, which gives
        ''' 0x3B.
        ''' </summary>
        Public ComTrimStart As Integer = &H4
        ''' <summary>
        ''' TRIM starts at byte 4, directly after CNFG's last byte 3, so the two ranges touch with
        ''' no gap. Its 0x3B - 0x4 + 1 = 56 bytes are the 28 words at even addresses 4 through 58.
        ''' </summary>
        Public ComTrimEnd As Integer = &H3B
        ''' <summary>
        ''' USER words run from 64 to user_password at 116, so the range ends at 117 (0x75). The
        ''' same 64 through 117 opens the isOTP list.
        ''' </summary>
        Public ComUserStart As Integer = &H40
        ''' <summary>
        ''' 0x75 - 0x40 + 1 = 54 bytes, which is 27 words at even addresses 64 through 116. Every
        ''' USER field declared below falls on one of those words.
        ''' </summary>
        Public ComUserEnd As Integer = &H75
        ''' <summary>
        ''' The last RO word is fpga_ro_0 at 186, so the range ends at 187 (0xBB).
        ''' </summary>
        Public ComROStart As Integer = &H80
        ''' <summary>
        ''' 0xBB - 0x80 + 1 = 60 bytes, or 30 words from 128 to 186. The first RO field,
        ''' fail_code_nonstick, sits at word 128, which equals ComROStart.
        ''' </summary>
        Public ComROEnd As Integer = &HBB
        ''' <summary>
        ''' The last RW word is fpga_rw_3 at 226, so the range ends at 227 (0xE3).
        ''' </summary>
        Public ComRWStart As Integer = &HC0
        ''' <summary>
        ''' 0xE3 - 0xC0 + 1 = 36 bytes, or 18 words from 192 to 226. force_faults and
        ''' clear_sticky_codes open the section at word 192, which equals ComRWStart.
        ''' </summary>
        Public ComRWEnd As Integer = &HE3
        ''' <summary>
        ''' The last USER-RO word is silicon_ver/product_id at 252, so the range ends at 253 (0xFD).
        ''' </summary>
        Public ComUserROStart As Integer = &HF6
        ''' <summary>
        ''' 0xFD - 0xF6 + 1 = 8 bytes, which is the four words 246, 248, 250 and 252. Each of those
        ''' words carries fields below.
        ''' </summary>
        Public ComUserROEnd As Integer = &HFD

        ' cnfg section

        Dim CNFG_FIRST_USER_IMAGE As New MalibuRegisterClass("cnfg_first_user_image", "cnfg", "RW", 0, 0, 8, 5, 0 _
            , "Specify the first USER image that can be selected by the ADDR pin." _
            + "This allows multi-config images to be reprogrammed.", False)
        ''' <summary>
        ''' After the name, the arguments run in this order: section tag, access ("RW", or "R" in
        ''' the ro and usrro sections), section index (0 cnfg, 1 trim, 2 usr, 3 ro, 4 rw, 5 usrro),
        ''' byte address, lowest bit, width, reset default, description and a final flag. The
        ''' section index and address must agree with the Com*Start/End ranges above.
        ''' </summary>
        Dim CNFG_NUM_USER_CONFIGS As New MalibuRegisterClass("cnfg_num_user_configs", "cnfg", "RW", 0, 0, 0, 4, 0 _
            , " Enables multiple USER configuration images in NVM. This register defines the number of USER images " & _
              "that can be selected by the ADDR pin at power-on. If the value specified by the ADDR pin exceeds this value, " & _
              "no USER image will be restored at reset. This register is zero-based. Set it to 1 for 2 USER images." & _
              "Set it to 0 for 1 USER image, which effectively disables the multi-config feature.", False)
        ''' <summary>
        ''' Bits 8-15 of word 2, so 0-255. Instance field initializers such as this one run in
        ''' declaration order each time a MalibuR2Register is constructed, so every instance builds
        ''' its own set of register objects.
        ''' </summary>
        Dim CNFG_GPR_0 As New MalibuRegisterClass("cnfg_gpr_0", "cnfg", "RW", 0, 2, 8, 8, 0 _
            , "general-purpose register.", False)
        ''' <summary>
        ''' Bits 0-1 of word 2 give the four values 0-3. Bits 2-7 of word 2 hold no field. The
        ''' pad-level selects in word 90 name package_config in their descriptions, because the pin
        ''' assignments they describe depend on it.
        ''' </summary>
        Dim PACKAGE_CONFIG As New MalibuRegisterClass("package_config", "cnfg", "RW", 0, 2, 0, 2, 0 _
            , "", False)

        ' trim section

        Dim BG_CC_X2_TRIM As New MalibuRegisterClass("bg_cc_x2_trim", "trim", "RW", 1, 4, 13, 1, 0 _
            , "Curvature correction enhanced by factor 2.", True)
        ''' <summary>
        ''' Bit 12 of word 4, with a default of 1. Five of word 4's six flag bits, bits 8 through
        ''' 12, reset to 1. Only bg_cc_x2_trim at bit 13 resets to 0.
        ''' </summary>
        Dim BG_CHOP_EN As New MalibuRegisterClass("bg_chop_en", "trim", "RW", 1, 4, 12, 1, 1 _
            , "Enable bandgap chopping.", True)
        ''' <summary>
        ''' Bit 11 of word 4, with a default of 1.
        ''' </summary>
        Dim BG_NOTCH_EN As New MalibuRegisterClass("bg_notch_en", "trim", "RW", 1, 4, 11, 1, 1 _
            , "Enable the bandgap notch filter.", True)
        ''' <summary>
        ''' Bit 10 of word 4, with a default of 1.
        ''' </summary>
        Dim BG_AMP2_CHOP_EN As New MalibuRegisterClass("bg_amp2_chop_en", "trim", "RW", 1, 4, 10, 1, 1 _
            , "Enable bandgap buffer chopping.", True)
        ''' <summary>
        ''' Bit 9 of word 4, with a default of 1.
        ''' </summary>
        Dim BG_AMP2_NOTCH_EN As New MalibuRegisterClass("bg_amp2_notch_en", "trim", "RW", 1, 4, 9, 1, 1 _
            , "Enable bandgap buffer notch filter.", True)
        ''' <summary>
        ''' Bit 8 of word 4, with a default of 1. It is the lowest of the single-bit bandgap flags.
        ''' </summary>
        Dim BG_CC_EN As New MalibuRegisterClass("bg_cc_en", "trim", "RW", 1, 4, 8, 1, 1 _
            , "Enable bandgap curvature correction.", True)
        ''' <summary>
        ''' Bits 0-6 of word 4 give seven bits, 0-127. Bit 7 and bits 14-15 of word 4 hold no field.
        ''' Taken together, the field defaults put 0x1F00 in word 4: bits 8 through 12 set and
        ''' everything else clear.
        ''' </summary>
        Dim BANDGAP_TRIM As New MalibuRegisterClass("bandgap_trim", "trim", "RW", 1, 4, 0, 7, 0 _
            , "Trim for the high precision bandgap.", True)
        ''' <summary>
        ''' Bits 12-15 of word 6 give 0-15.
        ''' </summary>
        Dim BG_BUFF_TRIM As New MalibuRegisterClass("bg_buff_trim", "trim", "RW", 1, 6, 12, 4, 0 _
            , "trim buffered v_ref_1p201, of course.", True)
        ''' <summary>
        ''' Bits 0-11 of word 6 give 0-4095. Together with bg_buff_trim above it, this field fills
        ''' all 16 bits of word 6.
        ''' </summary>
        Dim BG_CC_TRIM As New MalibuRegisterClass("bg_cc_trim", "trim", "RW", 1, 6, 0, 12, 0 _
            , "Trim bits for curvature correction.", True)
        ''' <summary>
        ''' The default 0xF0 = 240 sits near the top of 0-255.
        ''' </summary>
        Dim CSA_INP_GAIN_TRIM As New MalibuRegisterClass("csa_inp_gain_trim", "trim", "RW", 1, 8, 8, 8, &HF0 _
            , "(Isense) Gain trim of the first stage amplifier.", True)
        ''' <summary>
        ''' This is the low byte of word 8, and csa_inp_gain_trim is the high byte. With their
        ''' defaults, word 8 holds 0xF000.
        ''' </summary>
        Dim CSA_INP_OFFSET_TRIM As New MalibuRegisterClass("csa_inp_offset_trim", "trim", "RW", 1, 8, 0, 8, 0 _
            , "(Isense) Offset trim of the first stage amplifier.", True)
        ''' <summary>
        ''' Bits 11-15 of word 10 give 0-31.
        ''' </summary>
        Dim CSA_ZCD_TRIM As New MalibuRegisterClass("csa_zcd_trim", "trim", "RW", 1, 10, 11, 5, 0 _
            , "(Isense) Offset trim for the zero cross detect.", True)
        ''' <summary>
        ''' Bits 8-10 of word 10 give 0-7.
        ''' </summary>
        Dim CSA_SLOPE_CORR As New MalibuRegisterClass("csa_slope_corr", "trim", "RW", 1, 10, 8, 3, 0 _
            , "(Isense) adjust slope correction.", False)
        ''' <summary>
        ''' Bits 6-7 of word 10. Four codes at 0.5 per step span exactly the 1.5 between the stated
        ''' 1.0 and 2.5.
        ''' </summary>
        Dim CSA_GAIN_ADJUST As New MalibuRegisterClass("csa_gain_adjust", "trim", "RW", 1, 10, 6, 2, 0 _
            , "(Isense) coarse adjustment of gain at test. Resolution 0.5, range 1.0 to 2.5.", False)
        ''' <summary>
        ''' Bits 4-5 of word 10 give 0-3.
        ''' </summary>
        Dim CSA_TRIM_IOUTFLT As New MalibuRegisterClass("csa_trim_ioutflt", "trim", "RW", 1, 10, 4, 2, 0 _
            , "(Isense) Adjustment of anti aliasing filter.", True)
        ''' <summary>
        ''' Bits 0-2 of word 10 give 0-7. Bit 3 of word 10 is the only bit in that word with no
        ''' field.
        ''' </summary>
        Dim CSA_TRIM_TIMING As New MalibuRegisterClass("csa_trim_timing", "trim", "RW", 1, 10, 0, 3, 0 _
            , "(Isense) Configuration to optimize timing of the current sense.", True)
        ''' <summary>
        ''' Bits 12-15 of word 12. The default 7 sits in the range 0-15.
        ''' </summary>
        Dim DTC_HL_SEL As New MalibuRegisterClass("dtc_hl_sel", "trim", "RW", 1, 12, 12, 4, 7 _
            , "(gate_ctrl) High to low dead time trim.", True)
        ''' <summary>
        ''' Bits 8-11 of word 12, with a default of 10. The two dead-time trims reset to different
        ''' values. With cot_floor_park_trim's 55 (0x37) in bits 0-5, the word 12 defaults combine
        ''' to 0x7000 + 0xA00 + 0x37 = 0x7A37.
        ''' </summary>
        Dim DTC_LH_SEL As New MalibuRegisterClass("dtc_lh_sel", "trim", "RW", 1, 12, 8, 4, 10 _
            , "(gate_ctrl) Low to high dead time trim.", True)
        ''' <summary>
        ''' Bit 7 of word 12, with a default of 0.
        ''' </summary>
        Dim COT_EN_CHOP_AMP As New MalibuRegisterClass("cot_en_chop_amp", "trim", "RW", 1, 12, 7, 1, 0 _
            , "(cot) Enables the chop for the opamp which generates the idac reference.", True)
        ''' <summary>
        ''' Bit 6 of word 12. It sits just above the 6-bit floor/park trim in bits 0-5.
        ''' </summary>
        Dim COT_EN_CHOP_MIR As New MalibuRegisterClass("cot_en_chop_mir", "trim", "RW", 1, 12, 6, 1, 0 _
            , "(cot) Enables the chop for current mirror which generates the idac reference.", True)
        ''' <summary>
        ''' The default 55 at 0.75 mV is 41.25 mV from code zero, and the maximum 63 is 47.25 mV.
        ''' </summary>
        Dim COT_FLOOR_PARK_TRIM As New MalibuRegisterClass("cot_floor_park_trim", "trim", "RW", 1, 12, 0, 6, 55 _
            , "(cot) Trimming floor parking levels. Resolution 0.75 mV.", True)
        ''' <summary>
        ''' Bit 14 of word 14. Bit 15 of that word holds no field. With cot_vid_vos's default 32 in
        ''' bits 8-13, word 14 resets to 0x2000.
        ''' </summary>
        Dim COT_OFFS_CORR_EN As New MalibuRegisterClass("cot_offs_corr_en", "trim", "RW", 1, 14, 14, 1, 0 _
            , "(cot) Enables the auto-zero offset correction for the floor and park amps.", True)
        ''' <summary>
        ''' The default 32 sits at the middle of the 6-bit range. The full 63 steps at 0.625 mV span
        ''' 39.375 mV.
        ''' </summary>
        Dim COT_VID_VOS As New MalibuRegisterClass("cot_vid_vos", "trim", "RW", 1, 14, 8, 6, 32 _
            , "(cot) Analog offset DAC. AFE + Floor amp offset correction. Resolution: 0.625mV." _
            & "Setpoint offset will be trimmed digitally, this trim is needed in case of DNL Bist.", True)
        ''' <summary>
        ''' Bits 4-7 of word 14 give 0-15.
        ''' </summary>
        Dim COT_TON_TRIM As New MalibuRegisterClass("cot_ton_trim", "trim", "RW", 1, 14, 4, 4, 0 _
            , "(cot) Ton trim.", True)
        ''' <summary>
        ''' Bits 0-3 of word 14 give 0-15. Together with the three fields above, this completes bits
        ''' 0-14 of the word.
        ''' </summary>
        Dim OCP_TMP_COMP As New MalibuRegisterClass("ocp_tmp_comp", "trim", "RW", 1, 14, 0, 4, 0 _
            , "check with Jordan.", True)
        ''' <summary>
        ''' Descriptions embed HTML character entities such as &amp;#181; for µ, &amp;deg; for ° and
        ''' &amp;#8486; for Ω. They appear literally unless the display decodes them.
        ''' </summary>
        Dim IBIAS_EXT_TRIM As New MalibuRegisterClass("ibias_ext_trim", "trim", "RW", 1, 16, 8, 5, 0 _
            , "Trim bits for the current sources (15 and 105 &#181;A) for external resistors.", True)
        ''' <summary>
        ''' The default 32 sits at the middle of 0-63. At about 105 µV per code, 32 codes is about
        ''' 3.36 mV either way, which matches the stated ±3.3 mV.
        ''' </summary>
        Dim D2A_IIN_OFFSET As New MalibuRegisterClass("d2a_iin_offset", "trim", "RW", 1, 16, 0, 6, 32 _
            , "VIN Isense analog offset trim.  +/- 3.3mV range, ~105 &#181;V resolution, input referred.", False)
        ''' <summary>
        ''' Bits 8-14 of word 18 give 0-127. Bit 15 holds no field.
        ''' </summary>
        Dim OCP_GAIN_TRIM As New MalibuRegisterClass("ocp_gain_trim", "trim", "RW", 1, 18, 8, 7, 0 _
            , "(Isense) Gain trim of the analog OCP threshold based on Rdson.", True)
        ''' <summary>
        ''' This is the low byte of word 18, 0-255. It sits below ocp_gain_trim in the same word.
        ''' </summary>
        Dim OCP_OFFSET_TRIM As New MalibuRegisterClass("ocp_offset_trim", "trim", "RW", 1, 18, 0, 8, 0 _
            , "(Isense) Offset trim of the OCP comparator.", True)
        ''' <summary>
        ''' These six fields are declared with "= New" and no As clause. Type inference applies only
        ''' to local variables, not to class fields, so these are typed Object, and members reached
        ''' through them bind late. Every other field here is typed MalibuRegisterClass.
        ''' </summary>
        Dim DRV_SLICE_EN_HS = New MalibuRegisterClass("drv_slice_en_hs", "trim", "RW", 1, 20, 15, 1, 1 _
            , "Sets gate driver strength. One slice is always on. The other gate h pmos slice can be switched on and off by this signal.", False)
        ''' <summary>
        ''' Bit 14 of word 20, with a default of 0.
        ''' </summary>
        Dim OSC_TCC_MODE = New MalibuRegisterClass("osc_tcc_mode", "trim", "RW", 1, 20, 14, 1, 0 _
            , "(osc) Temperature compensation mode (0=pTAT, 1=CTAT).", True)
        ''' <summary>
        ''' Bit 13 of word 20.
        ''' </summary>
        Dim OSC_TCC_SEL = New MalibuRegisterClass("osc_tcc_sel", "trim", "RW", 1, 20, 13, 1, 0 _
            , "(osc) Extent of temperature compensation (0= gradual TC, 1= steeper TC).", True)
        ''' <summary>
        ''' Bit 12 of word 20. It sits just above the 4-bit fine trim.
        ''' </summary>
        Dim OSC_TCC_EN = New MalibuRegisterClass("osc_tcc_en", "trim", "RW", 1, 20, 12, 1, 0 _
            , "(osc) Enable temperature compensation.", True)
        ''' <summary>
        ''' Bits 8-11 of word 20 give 0-15. The midpoint of 16 codes falls between 7 and 8, and the
        ''' default is 7.
        ''' </summary>
        Dim OSC_FINE_SEL = New MalibuRegisterClass("osc_fine_sel", "trim", "RW", 1, 20, 8, 4, 7 _
            , "Oscillator fine trim centered @ 96MHz for midscale.", True)
        ''' <summary>
        ''' Bits 0-5 of word 20 give 0-63, and bits 6-7 hold no field. With drv_slice_en_hs at bit
        ''' 15, the word 20 defaults add up to 0x8000 + 0x700 + 0x1C = 0x871C.
        ''' </summary>
        Dim OSC_COARSE_SEL = New MalibuRegisterClass("osc_coarse_sel", "trim", "RW", 1, 20, 0, 6, 28 _
            , "Oscillator coarse trim centered @ 96MHz for midscale.", True)
        ''' <summary>
        ''' Fixed-point tags count bits: [sI.F] or [uI.F] spans I+F bits with an LSB of 2^-F. The
        ''' descriptions bear this out, for example temperature [s9.1] is 10 bits at 0.5 °C. Here
        ''' s-3.10 gives 7 signed bits with an LSB of 2^-10, so the range is -64 to 63 codes, or
        ''' about -0.0625 to +0.0615.
        ''' </summary>
        Dim AFE_DIG_GAIN_TRIM As New MalibuRegisterClass("afe_dig_gain_trim", "trim", "RW", 1, 22, 8, 7, 0 _
            , "(afed) s-3.10", True)
        ''' <summary>
        ''' This is 6 signed bits at 0.5 per code: -32 to 31 codes give -16 to 15.5, as stated.
        ''' </summary>
        Dim AFE_DIG_OFFSET_TRIM As New MalibuRegisterClass("afe_dig_offset_trim", "trim", "RW", 1, 22, 0, 6, 0 _
            , "(afed) range -16 to 15.5, resolution 0.5 (s5.1).", True)
        ''' <summary>
        ''' This is 6 signed bits at 1/256 per code: -32 to 31 codes give -12.5% to +12.1%.
        ''' </summary>
        Dim TEMP_GAIN_TRIM_DIG As New MalibuRegisterClass("temp_gain_trim_dig", "trim", "RW", 1, 24, 8, 6, 0 _
            , "Digital temperature gain trim. Signed, resolution 1/256 mV/&deg;C, range +/- 12.5%.", True)
        ''' <summary>
        ''' The default 238 is 0xEE, which is -18 as an 8-bit two's complement value. At [s6.2],
        ''' that is -18 x 0.25 = -4.5 ADC codes.
        ''' </summary>
        Dim IOUT_OFFSET_TRIM As New MalibuRegisterClass("iout_offset_trim", "trim", "RW", 1, 24, 0, 8, 238 _
            , "Signed IOUT offset trim. Resolution is [s6.2] in ADC codes.", True)
        ''' <summary>
        ''' [u-2.13] is 11 bits with an LSB of 2^-13. The default 1129/8192 is about 0.1378, and the
        ''' maximum 2047/8192 is about 0.2499.
        ''' </summary>
        Dim IOUT_GAIN_TRIM As New MalibuRegisterClass("iout_gain_trim", "trim", "RW", 1, 26, 0, 11, 1129 _
            , "Combined gain for IOUT calculation, equal to (2.4/(2048*Rdson*Gain). Resolution is [u-2.13].", False)
        ''' <summary>
        ''' [u-6.10] is 4 bits with an LSB of 2^-10, so the default 8 gives 0.0078125.
        ''' </summary>
        Dim IOUT_TEMP_COMPENSATION_A As New MalibuRegisterClass("iout_temp_compensation_a", "trim", "RW", 1, 28, 12, 4, 8 _
            , "tc_A, [u-6.10].", False)
        ''' <summary>
        ''' [u-3.7] is 4 bits with an LSB of 2^-7, so the default 8 gives 0.0625. At 10 A this gives
        ''' 0.0078125 x 100 + 0.0625 x 10 = 1.40625.
        ''' </summary>
        Dim IOUT_TEMP_COMPENSATION_B As New MalibuRegisterClass("iout_temp_compensation_b", "trim", "RW", 1, 28, 8, 4, 8 _
            , "Used to calculate an IOUT-compensated temperature adjustment. tc_B, [u-3.7].IOUT compensation = " &
            "(iout_temp_compensation_a * Iout^2) + (iout_temp_compensation_b * Iout)", False)
        ''' <summary>
        ''' [u-7.13] is 6 bits with an LSB of 2^-13. The default 0x21 = 33 gives about 0.00403 per
        ''' °C. At 75 °C, the compensation is 1/(1 + 0.00403 x 50), about 0.832.
        ''' </summary>
        Dim RDSON_TEMP_COMPENSATION_A As New MalibuRegisterClass("rdson_temp_compensation_a", "trim", "RW", 1, 28, 0, 6, &H21 _
            , "Rdson temperature coefficient for T >= 25C. [u-7.13]." &
            "  Rdson compensation = 1/(1 + rdson_temp_compensation_a * (T-25)) for T >= 25C" &
            "Rdson compensation = 1/(1 + rdson_temp_compensation_b * (T-25)) for T ", False)
        ''' <summary>
        ''' The default 0x19 = 25 gives 25/8192, about 0.00305 per °C. At 5 °C, 1/(1 + 0.00305 x
        ''' -20) is about 1.065.
        ''' </summary>
        Dim RDSON_TEMP_COMPENSATION_B As New MalibuRegisterClass("rdson_temp_compensation_b", "trim", "RW", 1, 30, 8, 6, &H19 _
            , "Rdson temperature coefficient for T < 25C. [u-7.13].", False)
        ''' <summary>
        ''' This is 6 signed bits at 4.6875 mV: -32 to 31 codes span -150 mV to +145.3 mV.
        ''' </summary>
        Dim TEMP_OFFSET_TRIM_DIG As New MalibuRegisterClass("temp_offset_trim_dig", "trim", "RW", 1, 30, 0, 6, 0 _
            , "Digital temperature offset trim. Signed, resolution 4.6875mV (4 ADC codes, ~1 &deg;C) .", True)
        ''' <summary>
        ''' [u6.3] is 9 bits with an LSB of 0.125. The default 0x38 = 56 gives 7.0, and the maximum
        ''' 511 gives 63.875.
        ''' </summary>
        Dim VS_A As New MalibuRegisterClass("vs_a", "trim", "RW", 1, 32, 0, 9, &H38 _
            , "One of 4 coefficients used to calculate the change in RDSon due to a change in VDRV voltage (VCC) on Q2. [u6.3].", False)
        ''' <summary>
        ''' Bit 15 of word 34. The value 0 selects 160 ns and 1 selects 320 ns, so setting the bit
        ''' doubles the pulse.
        ''' </summary>
        Dim AFE_STARTUP_PULSE_WIDTH As New MalibuRegisterClass("afe_startup_pulse_width", "trim", "RW", 1, 34, 15, 1, 0 _
            , "(afe) Set the width of the AFED startup pulse to 160ns (0) or 320ns (1).", False)
        ''' <summary>
        ''' Bits 12-14 of word 34 give 0-7.
        ''' </summary>
        Dim AFE_CHOP_FREQ As New MalibuRegisterClass("afe_chop_freq", "trim", "RW", 1, 34, 12, 3, 0 _
            , "(afe) Modulate the chop frequency.  ", False)
        ''' <summary>
        ''' Bits 9-11 of word 34, with a default of 3. Word 34 is fully used: bit 15, bits 12-14,
        ''' bits 9-11 and vs_b in bits 0-8. Its defaults combine to 0x600 + 0x98 = 0x698.
        ''' </summary>
        Dim AC_GAIN_CONFIG As New MalibuRegisterClass("ac_gain_config", "trim", "RW", 1, 34, 9, 3, 3 _
            , "(cot) Adjust the AC gain of the control loop to the output voltage undershoot on load steps." _
            & "  This value indicates which resistors are connected to the integrator capacitor.  ", False)
        ''' <summary>
        ''' The default 0x98 = 152 gives 19.0 at 0.125 per code.
        ''' </summary>
        Dim VS_B As New MalibuRegisterClass("vs_b", "trim", "RW", 1, 34, 0, 9, &H98 _
            , "see vs_a. Resolution is [u6.3].", False)
        ''' <summary>
        ''' The default 72 gives 9.0 at 0.125 per code.
        ''' </summary>
        Dim VS_C As New MalibuRegisterClass("vs_c", "trim", "RW", 1, 36, 0, 9, 72 _
            , "see vs_a. Resolution is [u6.3].", False)
        ''' <summary>
        ''' ldo_trim_user in word 206 carries the same text and width. The two are separate fields
        ''' in different sections.
        ''' </summary>
        Dim LDO_TRIM As New MalibuRegisterClass("ldo_trim", "trim", "RW", 1, 38, 12, 4, 0 _
            , "Trim bits for VDDD 1.2 V LDO.  Resolution is 23.06mV, range is 999.84mV to 1.395V.", True)
        ''' <summary>
        ''' The default 0xE8 = 232 gives 29.0 at 0.125 per code.
        ''' </summary>
        Dim VS_D As New MalibuRegisterClass("vs_d", "trim", "RW", 1, 38, 0, 9, &HE8 _
            , "see vs_a. Resolution is [u6.3].", False)
        ''' <summary>
        ''' Bits 4-9 of word 40 give 0-63. Bits 10-15 of that word hold no field.
        ''' </summary>
        Dim IIN_OFFSET_TRIM As New MalibuRegisterClass("iin_offset_trim", "trim", "RW", 1, 40, 4, 6, 0 _
            , "VIN Isense digital offset.", False)
        ''' <summary>
        ''' Bits 0-3 of word 40 give 0-15.
        ''' </summary>
        Dim IIN_GAIN_TRIM As New MalibuRegisterClass("iin_gain_trim", "trim", "RW", 1, 40, 0, 4, 0 _
            , "VIN Isense digital gain.", False)
        ''' <summary>
        ''' This is 5 signed bits, so -16 to +15 is the whole range.
        ''' </summary>
        Dim VOUT_GND_TELEM_TRIM As New MalibuRegisterClass("vout_gnd_telem_trim", "trim", "RW", 1, 42, 8, 5, 0 _
            , "Signed trim for the (VOUT - GND) measurement. -16 to +15 ADC codes.", True)
        ''' <summary>
        ''' This is the low byte of word 42. vout_gnd_telem_trim uses bits 8-12, so bits 13-15 hold
        ''' no field.
        ''' </summary>
        Dim GPR_TRIM_0 As New MalibuRegisterClass("gpr_trim_0", "trim", "RW", 1, 42, 0, 8, 0 _
            , "General purpose register.", False)
        ''' <summary>
        ''' Each ADC channel takes one whole word, with gain in the high byte and offset in the low
        ''' byte. Channel n therefore sits at word 44 + 2n: channel 3 at 50 and channel 5 at 54.
        ''' </summary>
        Dim MISC_ADC_CH0_GAIN As New MalibuRegisterClass("misc_adc_ch0_gain", "trim", "RW", 1, 44, 8, 8, 0 _
            , "Gain trim for ADC channel 0.", True)
        ''' <summary>
        ''' This is the low byte of word 44. It shares the word with the channel 0 gain above.
        ''' </summary>
        Dim MISC_ADC_CH0_OFFSET As New MalibuRegisterClass("misc_adc_ch0_offset", "trim", "RW", 1, 44, 0, 8, 0 _
            , "Offset trim for ADC channel 0.", True)
        ''' <summary>
        ''' Word 46 is 44 + 2 x 1. The gain is in bits 8-15.
        ''' </summary>
        Dim MISC_ADC_CH1_GAIN As New MalibuRegisterClass("misc_adc_ch1_gain", "trim", "RW", 1, 46, 8, 8, 0 _
            , "Gain trim for ADC channel 1.", True)
        ''' <summary>
        ''' This is the low byte of word 46.
        ''' </summary>
        Dim MISC_ADC_CH1_OFFSET As New MalibuRegisterClass("misc_adc_ch1_offset", "trim", "RW", 1, 46, 0, 8, 0 _
            , "Offset trim for ADC channel 1.", True)
        ''' <summary>
        ''' Word 48 is 44 + 2 x 2. The gain is in bits 8-15.
        ''' </summary>
        Dim MISC_ADC_CH2_GAIN As New MalibuRegisterClass("misc_adc_ch2_gain", "trim", "RW", 1, 48, 8, 8, 0 _
            , "Gain trim for ADC channel 2.", True)
        ''' <summary>
        ''' This is the low byte of word 48.
        ''' </summary>
        Dim MISC_ADC_CH2_OFFSET As New MalibuRegisterClass("misc_adc_ch2_offset", "trim", "RW", 1, 48, 0, 8, 0 _
            , "Offset trim for ADC channel 2.", True)
        ''' <summary>
        ''' Word 50 is 44 + 2 x 3. The gain is in bits 8-15.
        ''' </summary>
        Dim MISC_ADC_CH3_GAIN As New MalibuRegisterClass("misc_adc_ch3_gain", "trim", "RW", 1, 50, 8, 8, 0 _
            , "Gain trim for ADC channel 3.", True)
        ''' <summary>
        ''' This is the low byte of word 50.
        ''' </summary>
        Dim MISC_ADC_CH3_OFFSET As New MalibuRegisterClass("misc_adc_ch3_offset", "trim", "RW", 1, 50, 0, 8, 0 _
            , "Offset trim for ADC channel 3.", True)
        ''' <summary>
        ''' Word 52 is 44 + 2 x 4. The gain is in bits 8-15.
        ''' </summary>
        Dim MISC_ADC_CH4_GAIN As New MalibuRegisterClass("misc_adc_ch4_gain", "trim", "RW", 1, 52, 8, 8, 0 _
            , "Gain trim for ADC channel 4.", True)
        ''' <summary>
        ''' This is the low byte of word 52.
        ''' </summary>
        Dim MISC_ADC_CH4_OFFSET As New MalibuRegisterClass("misc_adc_ch4_offset", "trim", "RW", 1, 52, 0, 8, 0 _
            , "Offset trim for ADC channel 4.", True)
        ''' <summary>
        ''' Word 54 is 44 + 2 x 5, the last channel word. The gain is in bits 8-15.
        ''' </summary>
        Dim MISC_ADC_CH5_GAIN As New MalibuRegisterClass("misc_adc_ch5_gain", "trim", "RW", 1, 54, 8, 8, 0 _
            , "Gain trim for ADC channel 5.", True)
        ''' <summary>
        ''' This is the low byte of word 54. It closes the six-channel block that began at word 44.
        ''' </summary>
        Dim MISC_ADC_CH5_OFFSET As New MalibuRegisterClass("misc_adc_ch5_offset", "trim", "RW", 1, 54, 0, 8, 0 _
            , "Offset trim for ADC channel 5.", True)
        ''' <summary>
        ''' This is the low byte of word 56, with a default of 130 (0x82). The high byte holds no
        ''' field. product_id at word 252 is also 8 bits wide.
        ''' </summary>
        Dim PRODUCT_ID_TRIM As New MalibuRegisterClass("product_id_trim", "trim", "RW", 1, 56, 0, 8, 130 _
            , "Malibu product ID.", False)
        ''' <summary>
        ''' The password is checked against trim_try_password (word 216), and the match shows in
        ''' trim_password_correct (word 130, bit 15).
        ''' </summary>
        Dim TRIM_PASSWORD As New MalibuRegisterClass("trim_password", "trim", "RW", 1, 58, 0, 16, 0 _
            , "  A 16 bit password that provides read/write protection for the TRIM section in all REGMAPs, and " _
            + " some of the read/write registers in REGMAP Common.    This register resets to zero, which is the default" _
            + " password.Once the password is set, access protection is enabled until trim_try_password is set to" _
            + " the same value.", False)

        ' user section

        Dim I2C_DEVICE_ADDR As New MalibuRegisterClass("i2c_device_addr", "usr", "RW", 2, 64, 8, 7, &H10 _
            , "  Sets the I2C device address.  In test mode, the device address is forced to 0x0A (7-bit address)." _
            + "  If this register is set to 0, the test address (0x0A) will be selected.  Reserved I2C addresses " _
            + "should be avoided: (0x00 to 0x07), 0x08, 0x0c, 0x28, 0x37, 0x61, (0x78 to 0x7F)." _
            + "All registers at this address are protected by the i2c_pmb_addr_lock register.", False)
        ''' <summary>
        ''' Both addresses are 7 bits: I2C in bits 8-14 (default 0x10) and PMBus in bits 0-6
        ''' (default 0x40). While i2c_disable_addr_offset is 0, the 4-bit addr_pin_value (0-15) is
        ''' added to each. A pin value of 3 makes PMBus 0x43; pin values above 7 land beyond 0x47.
        ''' </summary>
        Dim PMB_DEVICE_ADDR As New MalibuRegisterClass("pmb_device_addr", "usr", "RW", 2, 64, 0, 7, &H40 _
            , "  The chip PMBus address. Setting the address to zero disables the interface." _
            + "Recommended addresses are 0x40-0x47 and 0x70-0x77.", False)
        ''' <summary>
        ''' Bit 14 of word 66. Bit 15 of that word holds no field.
        ''' </summary>
        Dim PMB_PAGE_PLUS_LATCH_NEW_PAGE As New MalibuRegisterClass("pmb_page_plus_latch_new_page", "usr", "RW", 2, 66, 14, 1, 0 _
            , "By default, the page specified in a PAGE_PLUS_READ or PAGE_PLUS_WRITE command is only used for that single" _
            + " transfer.  The PAGE command value remains the same before and after a PAGE_PLUS command. This is the preferred" _
            + " behavior.When this bit is set, the PAGE command value will be changed to the page value specified in the PAGE_PLUS command.", False)
        ''' <summary>
        ''' Bit 13 of word 66, with a default of 0.
        ''' </summary>
        Dim PMB_NO_CML_ON_BUS_SCAN As New MalibuRegisterClass("pmb_no_cml_on_bus_scan", "usr", "RW", 2, 66, 13, 1, 0 _
            , "Set this to prevent CML faults for too-short commands produced by unenlightened I2C/PMBus bus scans.", False)
        ''' <summary>
        ''' While this is set, commands sent during NVM programming are NAKed and have to be
        ''' retried.
        ''' </summary>
        Dim PMB_NAK_WHILE_NVM_BUSY As New MalibuRegisterClass("pmb_nak_while_nvm_busy", "usr", "RW", 2, 66, 12, 1, 0 _
            , "When set, the PMBus interface will NAK all commands while the NVM is being accessed.", False)
        ''' <summary>
        ''' Bit 11 of word 66, with a default of 0.
        ''' </summary>
        Dim PMB_SALERT_DISABLE As New MalibuRegisterClass("pmb_salert_disable", "usr", "RW", 2, 66, 11, 1, 0 _
            , "If this bit is set, the SALERT signal will not be asserted.", False)
        ''' <summary>
        ''' Bit 10 of word 66, with a default of 0.
        ''' </summary>
        Dim PMB_TIMEOUT_DISABLE As New MalibuRegisterClass("pmb_timeout_disable", "usr", "RW", 2, 66, 10, 1, 0 _
            , "For debug only. Disable the PMBus timeout monitor.", False)
        ''' <summary>
        ''' Bits 8-9 of word 66 give 0-3.
        ''' </summary>
        Dim PMB_PEC_MODE As New MalibuRegisterClass("pmb_pec_mode", "usr", "RW", 2, 66, 8, 2, 0 _
            , "A 16-bit password that provides read/write protection for the USER section in all REGMAPs." _
            + "  Use of this password is enabled by the Protect Section registers." _
            + "    This register resets to zero, which is the default password. Once the password is set, access" _
            + " protection is enableduntil user_try_password is set to the same value", False)
        ''' <summary>
        ''' Bit 7 of word 66. The value 0 gives 360 ns and 1 gives 50 ns, so setting the bit
        ''' shortens the delay.
        ''' </summary>
        Dim I2C_INPUT_DLY_SEL As New MalibuRegisterClass("i2c_input_dly_sel", "usr", "RW", 2, 66, 7, 1, 0 _
            , "Select a delay of either 360ns (0) or 50ns (1) on the delayed versions of the I2C SCL and SDA input signals.", False)
        ''' <summary>
        ''' With this bit at 0, the effective address is the register value plus the pin value, for
        ''' example 0x10 + 5 = 0x15 for I2C.
        ''' </summary>
        Dim I2C_DISABLE_ADDR_OFFSET As New MalibuRegisterClass("i2c_disable_addr_offset", "usr", "RW", 2, 66, 6, 1, 0 _
            , "When this bit is 0, the value in addr_pin_value is added to " _
            + " both i2c_device_addr and pmb_device_addrto set the device addresses." _
            + " This allows multiple devices on the same bus to have unique device addresses.", False)
        ''' <summary>
        ''' Bit 5 of word 66, with a default of 0.
        ''' </summary>
        Dim I2C_ADD_DOUT_HOLD As New MalibuRegisterClass("i2c_add_dout_hold", "usr", "RW", 2, 66, 5, 1, 0 _
            , "Set this bit to provide additional hold time (SCL to SDA) for outgoing I2C data.", False)
        ''' <summary>
        ''' Bit 4 of word 66, with a default of 1. It is the only single-bit field in word 66 that
        ''' resets to 1. With both deglitchers at 3, word 66 resets to 0x10 + 0xC + 0x3 = 0x1F.
        ''' </summary>
        Dim I2C_ADD_DIN_HOLD As New MalibuRegisterClass("i2c_add_din_hold", "usr", "RW", 2, 66, 4, 1, 1 _
            , "Set this bit to provide additional hold time (SCL to SDA) for incoming I2C data. Enable this when themaster" _
            + " provides insufficient hold time. Disable this when you want to run fast.", False)
        ''' <summary>
        ''' Bits 2-3 of word 66. The default 3 sets both bits.
        ''' </summary>
        Dim I2C_SCL_DEGLITCH_EN As New MalibuRegisterClass("i2c_scl_deglitch_en", "usr", "RW", 2, 66, 2, 2, 3 _
            , "Enable the digital SCL deglitcher.  ", False)
        ''' <summary>
        ''' Both deglitchers default to 3, and the description asks for equal values, so change them
        ''' together.
        ''' </summary>
        Dim I2C_SDA_DEGLITCH_EN As New MalibuRegisterClass("i2c_sda_deglitch_en", "usr", "RW", 2, 66, 0, 2, 3 _
            , "Enable the digital SDA deglitcher. Note: both deglitchers should be set to the same value.", False)
        ''' <summary>
        ''' Bit 15 of word 68. This field is Public, while the Dim fields around it are Private at
        ''' class level, so code outside the class can reach it directly.
        ''' </summary>
        Public SVID_MODE As New MalibuRegisterClass("svid_mode", "usr", "RW", 2, 68, 15, 1, 0 _
            , "When this bit is 0, VOUT is controlled by PMBus. When this bit is 1, VOUT is controlled by SVID.", False)
        ''' <summary>
        ''' Bit 14 of word 68. pin_calc_svid_vid_step_sel at word 164, bit 7, is the one-bit value
        ''' the pin would supply.
        ''' </summary>
        Public SVID_VID_RES As New MalibuRegisterClass("svid_vid_res", "usr", "RW", 2, 68, 14, 1, 0 _
            , "This register is used to select the VID resolution (0= 5mV, 1= 10mV) in SVID modes that do not define the resolution explicitly.", False)
        ''' <summary>
        ''' Bit 13 of word 68, and it is Public.
        ''' </summary>
        Public SVID_RES_OVERRIDE_PIN As New MalibuRegisterClass("svid_res_override_pin", "usr", "RW", 2, 68, 13, 1, 0 _
            , "  Torritix device only: the VID resolution is set by resistor values on the TON/MODE and VBT pins. If this bit is set, the VID resolution" _
            + "is set by a combination of the svid_protocol_id and svid_vid_res registers.", False)
        ''' <summary>
        ''' Bits 8-12 of word 68, with a default of 9 in the range 0-31. pin_calc_svid_protocol_id
        ''' at word 158 is only 4 bits wide, so it can show 0-15 only.
        ''' </summary>
        Dim SVID_PROTOCOL_ID As New MalibuRegisterClass("svid_protocol_id", "usr", "RW", 2, 68, 8, 5, 9 _
            , "  SVID register 05h: Protocol ID Register.  In VR12.n and IMVPn modes, the VID table resolution is specified in register svid_vid_res. " _
            + " ", False)
        ''' <summary>
        ''' Bit 7 of word 68.
        ''' </summary>
        Dim VR13_HC_SUPPORT As New MalibuRegisterClass("vr13_hc_support", "usr", "RW", 2, 68, 7, 1, 0 _
            , "VR13.HC mode supported.", False)
        ''' <summary>
        ''' Bit 6 of word 68. Bits 2-5 of that word hold no field.
        ''' </summary>
        Dim VR13_HC_ACTIVE As New MalibuRegisterClass("vr13_hc_active", "usr", "RW", 2, 68, 6, 1, 0 _
            , "VR13.HC mode activated.", False)
        ''' <summary>
        ''' Bits 0-1 of word 68, with a default of 1. svid_slew_rate_slow_dflt in word 70 has the
        ''' same 2-bit width and the same default.
        ''' </summary>
        Dim SVID_SLEW_RATE_SLOW As New MalibuRegisterClass("svid_slew_rate_slow", "usr", "RW", 2, 68, 0, 2, 1 _
            , "Set the SVID slow slew rate to a fracton of the fast slew rate. See also svid_slew_rate_slow_dflt  ", False)
        ''' <summary>
        ''' Bits 14-15 of word 70, with a default of 2 in the range 0-3.
        ''' </summary>
        Dim SVID_EN_TO_VRRDY_LATENCY As New MalibuRegisterClass("svid_en_to_vrrdy_latency", "usr", "RW", 2, 70, 14, 2, 2 _
            , "This value is reported in SVID register 0x2D. It indicates the time from EN to when we are ready to accept SVID commands.  ", False)
        ''' <summary>
        ''' Bits 12-13 of word 70, with a default of 1, which matches svid_slew_rate_slow.
        ''' </summary>
        Dim SVID_SLEW_RATE_SLOW_DFLT As New MalibuRegisterClass("svid_slew_rate_slow_dflt", "usr", "RW", 2, 70, 12, 2, 1 _
            , "the default Slow Slew Rate value. The slew rate is reset when ENABLE is deasserted. ", False)
        ''' <summary>
        ''' Bits 8-11 of word 70 give 0-15.
        ''' </summary>
        Dim SVID_SLEW_RATE_FAST As New MalibuRegisterClass("svid_slew_rate_fast", "usr", "RW", 2, 70, 8, 4, 0 _
            , "Set the output slew rate.  ", False)
        ''' <summary>
        ''' Bits 4-7 of word 70 give 0-15. addr_pin_value is also 4 bits, so the register and the
        ''' pin cover the same 16 values.
        ''' </summary>
        Dim SVID_LOCAL_ADDRESS As New MalibuRegisterClass("svid_local_address", "usr", "RW", 2, 70, 4, 4, 0 _
            , "The SVID address to which this device will respond.", False)
        ''' <summary>
        ''' Bit 3 of word 70. Bit 2 of that word holds no field.
        ''' </summary>
        Dim SVID_ADDR_OVERRIDE_PIN As New MalibuRegisterClass("svid_addr_override_pin", "usr", "RW", 2, 70, 3, 1, 0 _
            , "Torritix device only: the SVID slave address is taken from the ADDR pin by default." _
            + "Set this bit to use the svid_local_addresss register instead of the pin value.", False)
        ''' <summary>
        ''' Bits 0-1 of word 70, with a default of 3.
        ''' </summary>
        Dim SVID_ALLCALL_ACT As New MalibuRegisterClass("svid_allcall_act", "usr", "RW", 2, 70, 0, 2, 3 _
            , "SVID register 0Fh: all-call response register.  ", False)
        ''' <summary>
        ''' This is the high byte of word 72, and it is Public. pin_calc_svid_vboot, the high byte
        ''' of word 164, is its pin-derived counterpart and has the same 8-bit width.
        ''' </summary>
        Public SVID_VBOOT As New MalibuRegisterClass("svid_vboot", "usr", "RW", 2, 72, 8, 8, 0 _
            , "  SVID register 26h: the Vboot voltage during start-up. The values 0x00, 0x01 and 0xFF are not allowed." _
            + "0V can be set by using the value 0xFE. Values are in VID resolution.", False)
        ''' <summary>
        ''' Bits 0-2 of word 72, with a default of 1. Bits 3-7 hold no field.
        ''' </summary>
        Dim SVID_MULTI_VR_CFG As New MalibuRegisterClass("svid_multi_vr_cfg", "usr", "RW", 2, 72, 0, 3, 1 _
            , "SVID register 34h. ", False)
        ''' <summary>
        ''' This is the high byte of word 74, with a default of 0xFB (251). Together with
        ''' svid_vid_offset in the low byte, word 74 resets to 0xFB00.
        ''' </summary>
        Dim SVID_VID_MAX As New MalibuRegisterClass("svid_vid_max", "usr", "RW", 2, 74, 8, 8, &HFB _
            , "SVID register 30h: maximum VID value that will be accepted at the SVID interface.", False)
        ''' <summary>
        ''' This is an 8-bit two's complement value: 0xFE is -2 VID steps, and the range is -128 to
        ''' +127.
        ''' </summary>
        Public SVID_VID_OFFSET As New MalibuRegisterClass("svid_vid_offset", "usr", "RW", 2, 74, 0, 8, 0 _
            , "SVID register 33h: offset in VID steps added to the VID. 2s complement.", False)
        ''' <summary>
        ''' Bits 14-15 of word 76, with a default of 3.
        ''' </summary>
        Dim SVID_VIN_FULLSCALE_SEL As New MalibuRegisterClass("svid_vin_fullscale_sel", "usr", "RW", 2, 76, 14, 2, 3 _
            , "Select a value for the SVID VIN_FULLSCALE_x registers.  ", False)
        ''' <summary>
        ''' The default 63 is the largest 6-bit value, which is 63 A at 1 A per LSB.
        ''' </summary>
        Dim SVID_ICC_MAX As New MalibuRegisterClass("svid_icc_max", "usr", "RW", 2, 76, 8, 6, 63 _
            , "SVID register 21h: the maximum total Icc the platform supports. Values are in 1A resolution.", False)
        ''' <summary>
        ''' 8 bits at 2 W per LSB reach 510 W.
        ''' </summary>
        Public SVID_PWR_IN_MAX As New MalibuRegisterClass("svid_pwr_in_max", "usr", "RW", 2, 76, 0, 8, 0 _
            , "SVID register 2Eh. Used for SVID input power ratio calculation. 2W/LSB.", False)
        ''' <summary>
        ''' This is the high byte of word 78, with a default of 0x80 (128).
        ''' </summary>
        Dim SVID_PIN_ALERT_THRESH As New MalibuRegisterClass("svid_pin_alert_thresh", "usr", "RW", 2, 78, 8, 8, &H80 _
            , "SVID register 2Fh. VR13 or IMPV8 modes only. [u8.-1].", False)
        ''' <summary>
        ''' This is the low byte of word 78, with a default of 0.
        ''' </summary>
        Dim SVID_PIN_ALERT_THRESH_ADD As New MalibuRegisterClass("svid_pin_alert_thresh_add", "usr", "RW", 2, 78, 0, 8, 0 _
            , "SVID register 52h. When VR13 HC mode is activated in VR13 or IMPV8 modes. [u8.-2].", False)
        ''' <summary>
        ''' Bits 14-15 of word 80 give 0-3.
        ''' </summary>
        Dim SVID_DECAY_STEP_SIZE As New MalibuRegisterClass("svid_decay_step_size", "usr", "RW", 2, 80, 14, 2, 0 _
            , "SVID mode: in decay, step the VDAC down to approximate the VOUT decay.  ", False)
        ''' <summary>
        ''' The default 0x24 = 36 gives 36 + 64 = 100 °C. The 6-bit maximum of 63 gives 127 °C.
        ''' </summary>
        Dim SVID_TEMP_MAX As New MalibuRegisterClass("svid_temp_max", "usr", "RW", 2, 80, 8, 6, &H24 _
            , "SVID register 22h: the maximum temperature that the platform supports, and the level at which the SVID Thermal Alert asserts." _
            + "This value should be added to 64 &deg;C. Values are in 1 &deg;C resolution.", False)
        ''' <summary>
        ''' The default 6 x 166 ns is about 1.0 µs, and 255 x 166 ns is about 42.3 µs. Values 0 and
        ''' 1 disable the timeout.
        ''' </summary>
        Dim SVID_TIMEOUT_VALUE As New MalibuRegisterClass("svid_timeout_value", "usr", "RW", 2, 80, 0, 8, 6 _
            , "SVID timeout value. Resolution is 166ns, range is 42.5 &#181;sec. A value of 0 or 1 disables the timeout.", False)
        ''' <summary>
        ''' The number of DAC codes is the field value plus one.
        ''' </summary>
        Dim SVID_VOUT_PG_OFFSET_SEL As New MalibuRegisterClass("svid_vout_pg_offset_sel", "usr", "RW", 2, 82, 12, 2, 0 _
            , "Select the value for the offset (from VOUT) at which to assert VR_READY in SVID mode." _
            + "0= 1 DAC code, 1= 2 DAC codes, 2= 3 DAC codes, 3= 4 DAC codes.", False)
        ''' <summary>
        ''' 4 bits at 1/16 A span 0 to 0.9375 A.
        ''' </summary>
        Dim SVID_IIN_OFFSET As New MalibuRegisterClass("svid_iin_offset", "usr", "RW", 2, 82, 8, 4, 0 _
            , "SVID input current offset. Unsigned, Q = 1/16 A.", False)
        ''' <summary>
        ''' Bits 4-5 of word 82. Bits 6-7 and 14-15 of that word hold no field.
        ''' </summary>
        Dim SVID_PHSHED_ACT As New MalibuRegisterClass("svid_phshed_act", "usr", "RW", 2, 82, 4, 2, 0 _
            , "SVID register 53h.", False)
        ''' <summary>
        ''' Bits 0-3 of word 82 give 0-15.
        ''' </summary>
        Dim SVID_PHSHED_SUP As New MalibuRegisterClass("svid_phshed_sup", "usr", "RW", 2, 82, 0, 4, 0 _
            , "SVID register 52h.", False)
        ''' <summary>
        ''' Bits 13-15 of word 84 give 0-7.
        ''' </summary>
        Dim SVID_NEGVREN_ACT As New MalibuRegisterClass("svid_negvren_act", "usr", "RW", 2, 84, 13, 3, 0 _
            , "SVID register 55h.", False)
        ''' <summary>
        ''' Bits 8-12 of word 84, with a default of 0x19 (25) in the range 0-31.
        ''' </summary>
        Dim SVID_NEGVREN_SUP As New MalibuRegisterClass("svid_negvren_sup", "usr", "RW", 2, 84, 8, 5, &H19 _
            , "SVID register 54h.", False)
        ''' <summary>
        ''' This is the low byte of word 84, 0-255.
        ''' </summary>
        Dim SVID_CFG_FILE_ID As New MalibuRegisterClass("svid_cfg_file_id", "usr", "RW", 2, 84, 0, 8, 0 _
            , "SVID register 1Eh.", False)
        ''' <summary>
        ''' Bit 15 of word 86. Bits 8 through 15 of that word are all single-bit flags.
        ''' </summary>
        Dim PS4_ENABLE As New MalibuRegisterClass("ps4_enable", "usr", "RW", 2, 86, 15, 1, 0 _
            , "Enable PS4 responses on the SVID bus.", False)
        ''' <summary>
        ''' Bit 14 of word 86, with a default of 1.
        ''' </summary>
        Dim PS4_DVID_OR_DECAY As New MalibuRegisterClass("ps4_dvid_or_decay", "usr", "RW", 2, 86, 14, 1, 1 _
            , "This bit controls whether we DVID down (0) or decay down (1) when we enter PS4.", False)
        ''' <summary>
        ''' Bit 13 of word 86, with a default of 1.
        ''' </summary>
        Dim SVID_ALERT_IN_DECAY As New MalibuRegisterClass("svid_alert_in_decay", "usr", "RW", 2, 86, 13, 1, 1 _
            , "The SVID Alert behavior during SVID Decay (0= don't assert, 1= assert).", False)
        ''' <summary>
        ''' Bit 12 of word 86, with a default of 0.
        ''' </summary>
        Dim SVID_ALERT_ON_0V As New MalibuRegisterClass("svid_alert_on_0v", "usr", "RW", 2, 86, 12, 1, 0 _
            , "When set, SVID Alert will be issued when VOUT reaches 0V.", False)
        ''' <summary>
        ''' Bit 11 of word 86, with a default of 0.
        ''' </summary>
        Dim SVID_AUTO_ALERT As New MalibuRegisterClass("svid_auto_alert", "usr", "RW", 2, 86, 11, 1, 0 _
            , "If enabled, ALERT will automatically assert every 384us.", False)
        ''' <summary>
        ''' Bit 10 of word 86, with a default of 1.
        ''' </summary>
        Dim SVID_HYSTERESIS_EN As New MalibuRegisterClass("svid_hysteresis_en", "usr", "RW", 2, 86, 10, 1, 1 _
            , "Enables hysteresis on the ICC_max and TEMP_max indicators used for SVID alert.", False)
        ''' <summary>
        ''' Bit 9 of word 86, with a default of 1.
        ''' </summary>
        Dim SVID_SETTLED_AFTER_DECAY_0V As New MalibuRegisterClass("svid_settled_after_decay_0v", "usr", "RW", 2, 86, 9, 1, 1 _
            , "If this bit is set, the VR settled bit in SVID Status1 register will be asserted after a VID decay to 0V.", False)
        ''' <summary>
        ''' Bit 8 of word 86, with a default of 1. Bits 14, 13, 10, 9 and 8 reset high, and
        ''' svid_vrrdy_delay adds 1 &lt;&lt; 6, so word 86 resets to 0x6700 + 0x40 = 0x6740.
        ''' </summary>
        Dim SVID_V12_LOW_CLEAR_REGS_EN As New MalibuRegisterClass("svid_v12_low_clear_regs_en", "usr", "RW", 2, 86, 8, 1, 1 _
            , "Reset all the read/write registers in the SVID interface when VIN goes low.", False)
        ''' <summary>
        ''' The default 1 gives 1.2 µs, and 3 gives 3.6 µs.
        ''' </summary>
        Dim SVID_VRRDY_DELAY As New MalibuRegisterClass("svid_vrrdy_delay", "usr", "RW", 2, 86, 6, 2, 1 _
            , "Sets a delay between the time that the DAC reaches the target voltage, and the assertion of VR_Ready." _
            + "Resolution is 1.2 us, range is 0 - 3.6 &#181;sec.", False)
        ''' <summary>
        ''' 6 bits at 666.7 ns: 63 gives 42.0 µs.
        ''' </summary>
        Dim SVID_ALERT_DELAY As New MalibuRegisterClass("svid_alert_delay", "usr", "RW", 2, 86, 0, 6, 0 _
            , "Sets a delay between the time that the DAC reaches the target voltage, and the assertion of ALERT_." _
            + "Resolution is 666.7 ns, range is 0 - 42 &#181;sec.", False)
        ''' <summary>
        ''' Bit 14 of word 88. Bit 15 of that word holds no field.
        ''' </summary>
        Dim SVID_TCO_DELAY_MODE As New MalibuRegisterClass("svid_tco_delay_mode", "usr", "RW", 2, 88, 14, 1, 0 _
            , "Enable adding the glitch-eater delay to the SVID data time to clock out (TCO).  0= data is clocked out on the pre-glitch-eater-clock.1= data is clocked out on the post-glitcher-eater-clock.", False)
        ''' <summary>
        ''' Bits 12-13 of word 88, with a default of 1.
        ''' </summary>
        Dim SVID_GLITCH_EATER_DEL As New MalibuRegisterClass("svid_glitch_eater_del", "usr", "RW", 2, 88, 12, 2, 1 _
            , "The maximum glitch pulse width that will be blocked on VCLK and VDIO.  ", False)
        ''' <summary>
        ''' Bits 10-11 of word 88 give 0-3.
        ''' </summary>
        Dim SVID_DELAY_SEL As New MalibuRegisterClass("svid_delay_sel", "usr", "RW", 2, 88, 10, 2, 0 _
            , "Extra delay added to the SVID clock line before it reaches the core.  ", False)
        ''' <summary>
        ''' Bits 8-9 of word 88, with a default of 1.
        ''' </summary>
        Dim SVID_FILTER_CORNER As New MalibuRegisterClass("svid_filter_corner", "usr", "RW", 2, 88, 8, 2, 1 _
            , "Time constant of the RC filter on both the SVID clock and data signals.  ", False)
        ''' <summary>
        ''' Bits 6-7 of word 88 give 0-3.
        ''' </summary>
        Dim PS3_EXIT_LATENCY As New MalibuRegisterClass("ps3_exit_latency", "usr", "RW", 2, 88, 6, 2, 0 _
            , "Specify the exit latency from ps3 (the time from receiving a command to exit ps3 to the time the voltage starts slewing).  ", False)
        ''' <summary>
        ''' Bit 5 of word 88. By its description, it matters only while ps4_enable (word 86, bit 15)
        ''' is 0.
        ''' </summary>
        Dim PS4_ACK_RESPONSE As New MalibuRegisterClass("ps4_ack_response", "usr", "RW", 2, 88, 5, 1, 0 _
            , "If ps4_enable is off and we receive a PS4 command, we will either reject it (0) or acknowledge it (1).", False)
        ''' <summary>
        ''' Bit 4 of word 88.
        ''' </summary>
        Dim SVID_DISABLE_PS_IN_DVID As New MalibuRegisterClass("svid_disable_ps_in_dvid", "usr", "RW", 2, 88, 4, 1, 0 _
            , "When this bit is 1, PS commands during DVID are rejected." _
            + "When set to 0, PS commands are accepted during DVID in VR12.5 and rejected in VR12.", False)
        ''' <summary>
        ''' Bit 3 of word 88. It gates the 3-bit value held just below it.
        ''' </summary>
        Dim SVID_PS_OVERRIDE As New MalibuRegisterClass("svid_ps_override", "usr", "RW", 2, 88, 3, 1, 0 _
            , "When set, force the Power State to the value in svid_ps_override_val.", False)
        ''' <summary>
        ''' Bits 0-2 of word 88 give 0-7.
        ''' </summary>
        Dim SVID_PS_OVERRIDE_VAL As New MalibuRegisterClass("svid_ps_override_val", "usr", "RW", 2, 88, 0, 3, 0 _
            , "Manually force the Power State to the value in this register.", False)
        ''' <summary>
        ''' Bit 14 of word 90, with a default of 1 (strong). The I2C counterpart at bit 10 defaults
        ''' to 0 (weak).
        ''' </summary>
        Dim SVID_DRIVE_STRENGTH_CONTROL As New MalibuRegisterClass("svid_drive_strength_control", "usr", "RW", 2, 90, 14, 1, 1 _
            , "(pads) Driver strength control (0=weak/PMBus, 1=strong/SVID) for all SVID outputs.", False)
        ''' <summary>
        ''' Bits 12-13 of word 90, with a default of 3.
        ''' </summary>
        Dim SVID_INPUT_LEVEL_SEL As New MalibuRegisterClass("svid_input_level_sel", "usr", "RW", 2, 90, 12, 2, 3 _
            , "(pads) Input level (threshold) select for the SVID VCLK and VDIO pins. Note that the SVID pin assignments " _
            + " vary based on package_config.    ", False)
        ''' <summary>
        ''' Bit 11 of word 90. The value 1 widens the filter tenfold, from 100 ns to 1 µs.
        ''' </summary>
        Dim CHIP_ENABLE_DEBOUNCE_DELAY As New MalibuRegisterClass("chip_enable_debounce_delay", "usr", "RW", 2, 90, 11, 1, 0 _
            , "Sets the width of the debounce filter to either 100ns (0) or 1 &#181;sec (1) for the ENABLE input signal.", False)
        ''' <summary>
        ''' Bit 10 of word 90, with a default of 0.
        ''' </summary>
        Dim I2C_DRIVE_STRENGTH_CONTROL As New MalibuRegisterClass("i2c_drive_strength_control", "usr", "RW", 2, 90, 10, 1, 0 _
            , "(pads) Driver strength control (0=weak/PMBus, 1=strong/SVID) for all I2C/PMBus outputs.", False)
        ''' <summary>
        ''' Bits 8-9 of word 90, with a default of 0. The SVID input-level select in bits 12-13
        ''' defaults to 3.
        ''' </summary>
        Dim I2C_INPUT_LEVEL_SEL As New MalibuRegisterClass("i2c_input_level_sel", "usr", "RW", 2, 90, 8, 2, 0 _
            , "(pads) Input level (threshold) select for the I2C/PMBus SCL and SDA pins. Note that the I2C/PMBus " _
            + " pin assignments vary based on package_config.", False)
        ''' <summary>
        ''' Bit 6 of word 90, with a default of 1. Bit 7 of that word holds no field.
        ''' </summary>
        Dim OV_ASSERTS_LSFET As New MalibuRegisterClass("ov_asserts_lsfet", "usr", "RW", 2, 90, 6, 1, 1 _
            , "Select whether to turn on the low side FET in response to a high-side short.", False)
        ''' <summary>
        ''' Bits 4-5 of word 90 give 0-3.
        ''' </summary>
        Dim OV_NEG_CURRENT_LIMIT As New MalibuRegisterClass("ov_neg_current_limit", "usr", "RW", 2, 90, 4, 2, 0 _
            , "Set the limit for negative inductor current below which we turn off the LS FET during an OV event.  ", False)
        ''' <summary>
        ''' Bit 1 of word 90, and it is Public. Bits 2-3 hold no field. fccm_override_pin (word 92,
        ''' bit 5) selects this register over the TON pin, and pin_calc_fccm_mode (word 166, bit 11)
        ''' shows the pin value.
        ''' </summary>
        Public FCCM_MODE As New MalibuRegisterClass("fccm_mode", "usr", "RW", 2, 90, 1, 1, 0 _
            , "Set this to force CCM mode. In Torritix and GM parts, FCCM can be selected via the TON pin.", False)
        ''' <summary>
        ''' Bit 0 of word 90, and it is Public.
        ''' </summary>
        Public VID_DAC_HIGH_RES As New MalibuRegisterClass("vid_dac_high_res", "usr", "RW", 2, 90, 0, 1, 0 _
            , "High-resolution (0.625 mV) VOUT trim based on the conversion of the VOUT_COMMAND value in PMBus mode.", True)
        ''' <summary>
        ''' Bit 15 of word 92. It enables the 3-bit threshold directly below it.
        ''' </summary>
        Dim RELATIVE_OVP_THRESH_EN As New MalibuRegisterClass("relative_ovp_thresh_en", "usr", "RW", 2, 92, 15, 1, 0 _
            , "Use register relative_ovp_thresh to specify the OVP threshold. This register overrides the PMBus commands.", False)
        ''' <summary>
        ''' Bits 12-14 of word 92 give 0-7. pin_calc_d2a_ovp_thresh in word 164 has the same 3-bit
        ''' width.
        ''' </summary>
        Dim RELATIVE_OVP_THRESH As New MalibuRegisterClass("relative_ovp_thresh", "usr", "RW", 2, 92, 12, 3, 0 _
            , " Specify the relative OVP threshold. Uses the same encoding as relative_uvp_thresh.", False)
        ''' <summary>
        ''' Bit 11 of word 92.
        ''' </summary>
        Dim RELATIVE_UVP_THRESH_EN As New MalibuRegisterClass("relative_uvp_thresh_en", "usr", "RW", 2, 92, 11, 1, 0 _
            , "Use register relative_uvp_thresh to specify the UVP threshold. This register overrides the PMBus commands.", False)
        ''' <summary>
        ''' Bits 8-10 of word 92 give 0-7. pin_calc_d2a_uvp_thresh has the same width.
        ''' </summary>
        Dim RELATIVE_UVP_THRESH As New MalibuRegisterClass("relative_uvp_thresh", "usr", "RW", 2, 92, 8, 3, 0 _
            , "Specify the relative UVP threshold.", False)
        ''' <summary>
        ''' Bit 7 of word 92.
        ''' </summary>
        Dim ROVP_OVERRIDE_PIN As New MalibuRegisterClass("rovp_override_pin", "usr", "RW", 2, 92, 7, 1, 0 _
            , "  (torritix, gm) Ignore the VBT pin, use the PMBus commands " _
            + " (or registers relative_[ovp,uvp]_thresh)to set the OVP and UVP thresholds in 50 mV steps.", False)
        ''' <summary>
        ''' Bit 6 of word 92. The register it selects, fixed_ovp_thresh, is in word 94 at bits 0-2.
        ''' </summary>
        Dim FOVP_OVERRIDE_PIN As New MalibuRegisterClass("fovp_override_pin", "usr", "RW", 2, 92, 6, 1, 0 _
            , "(torritix, gm) Ignore the VBT pin, use register fixed_ovp_thresh.", False)
        ''' <summary>
        ''' Bit 5 of word 92.
        ''' </summary>
        Dim FCCM_OVERRIDE_PIN As New MalibuRegisterClass("fccm_override_pin", "usr", "RW", 2, 92, 5, 1, 0 _
            , "(torritix, gm) Ignore the TON pin value, use register fccm_mode.", False)
        ''' <summary>
        ''' Bit 4 of word 92. The TON-derived pin_calc_d2a_ton_select is 3 bits, so it holds exactly
        ''' the 8 codes the description rounds to.
        ''' </summary>
        Dim TON_OVERRIDE_PIN As New MalibuRegisterClass("ton_override_pin", "usr", "RW", 2, 92, 4, 1, 0 _
            , "Ignore the TON pin value, use PMBus command FREQUENCY_SWITCH" _
            + "(rounded to the 8 supported frequencies) to set the switching frequency.", False)
        ''' <summary>
        ''' Bit 3 of word 92, and it is Public.
        ''' </summary>
        Public VBOOT_OVERRIDE_PIN As New MalibuRegisterClass("vboot_override_pin", "usr", "RW", 2, 92, 3, 1, 0 _
            , "(torritix, gm) Ignore the VBT pin, use register svid_vboot (torritix/SVID) " _
            + " or the VOUT_COMMAND value (gm/PMBus).  " _
            + "    In SVID mode, the Vboot value reported on the SVID bus will return voltage specified by the VBT pin.  " _
            + "   In PMBus mode, the value of VOUT_COMMAND will not reflect the voltage specified by the VBT pin. To determine the VBT " _
            + "   output voltage, read the value in register  and convert to the specified voltage.", False)
        ''' <summary>
        ''' Bit 2 of word 92. The register it selects is loop_compensation_filter_zero_0 in word 98.
        ''' </summary>
        Dim LCF_ZERO_OVERRIDE_PIN As New MalibuRegisterClass("lcf_zero_override_pin", "usr", "RW", 2, 92, 2, 1, 0 _
            , "(torritix, gm) Ignore the ILIM pin value, use register loop_compensation_filter_zero_0 for the loop compensation zero value.", False)
        ''' <summary>
        ''' Bit 1 of word 92.
        ''' </summary>
        Dim ILIM_AOCP_OVERRIDE_PIN As New MalibuRegisterClass("ilim_aocp_override_pin", "usr", "RW", 2, 92, 1, 1, 0 _
            , "(torritix, gm) Ignore the ILIM pin value, use register aocp_thresh_sel for the analog OCP threshold.", False)
        ''' <summary>
        ''' Bit 0 of word 92. All sixteen bits of word 92 are now assigned.
        ''' </summary>
        Dim ILIM_DOCP_OVERRIDE_PIN As New MalibuRegisterClass("ilim_docp_override_pin", "usr", "RW", 2, 92, 0, 1, 0 _
            , "(torritix, gm) Ignore the ILIM pin value, use PMBus command IOUT_OC_FAULT_LIMIT for the digital OCP threshold.", False)
        ''' <summary>
        ''' Bit 15 of word 94.
        ''' </summary>
        Dim DISABLE_RELATIVE_OVP As New MalibuRegisterClass("disable_relative_ovp", "usr", "RW", 2, 94, 15, 1, 0 _
            , "Ignore the relative OVP comparator. Use the fixed OVP threshold at all times.", False)
        ''' <summary>
        ''' Bit 14 of word 94.
        ''' </summary>
        Dim DISABLE_RELATIVE_UVP As New MalibuRegisterClass("disable_relative_uvp", "usr", "RW", 2, 94, 14, 1, 0 _
            , "Ignore the relative UVP comparator.", False)
        ''' <summary>
        ''' Bits 12-13 of word 94, with a default of 1.
        ''' </summary>
        Dim BLANK_OV_SEL As New MalibuRegisterClass("blank_ov_sel", "usr", "RW", 2, 94, 12, 2, 1 _
            , "Relative VOUT OV faults can be blanked during voltage transitions. ", False)
        ''' <summary>
        ''' Bits 10-11 of word 94.
        ''' </summary>
        Dim BLANK_UV_SEL As New MalibuRegisterClass("blank_uv_sel", "usr", "RW", 2, 94, 10, 2, 0 _
            , "Relative VOUT UV faults can be blanked during voltage transitions. ", False)
        ''' <summary>
        ''' Bits 8-9 of word 94.
        ''' </summary>
        Dim BLANK_OC_SEL As New MalibuRegisterClass("blank_oc_sel", "usr", "RW", 2, 94, 8, 2, 0 _
            , "Digital IOUT OC faults can be blanked during voltage transitions. ", False)
        ''' <summary>
        ''' Bit 7 of word 94.
        ''' </summary>
        Dim DISABLE_DIGITAL_OCP As New MalibuRegisterClass("disable_digital_ocp", "usr", "RW", 2, 94, 7, 1, 0 _
            , "Disables the digital over-current protection.", False)
        ''' <summary>
        ''' Bits 4-6 of word 94 give 0-7. This is the same width as pin_calc_d2a_ocp_control, which
        ''' the ILIM pin supplies.
        ''' </summary>
        Dim AOCP_THRESH_SEL As New MalibuRegisterClass("aocp_thresh_sel", "usr", "RW", 2, 94, 4, 3, 0 _
            , "Analog OCP threshold select. On parts that support the ILIM pin, the OCP threshold is taken " _
            + "from the ILIM pin.  On other parts, this register sets the OCP threshold.  ", False)
        ''' <summary>
        ''' Bit 3 of word 94.
        ''' </summary>
        Dim DOCP_FROM_AOCP As New MalibuRegisterClass("docp_from_aocp", "usr", "RW", 2, 94, 3, 1, 0 _
            , "Source the digital OC fault from the analog OC comparator.", False)
        ''' <summary>
        ''' Bits 0-2 of word 94. The default 7 is the top of 0-7. With blank_ov_sel at 1 &lt;&lt;
        ''' 12, word 94 resets to 0x1007.
        ''' </summary>
        Dim FIXED_OVP_THRESH As New MalibuRegisterClass("fixed_ovp_thresh", "usr", "RW", 2, 94, 0, 3, 7 _
            , "  (cot) Fixed (pre-) ovp threshold control bits.   ", False)
        ''' <summary>
        ''' Bits 12-14 of word 96, with a default of 7. Bits 15, 11, 7 and 3 of word 96 hold no
        ''' field.
        ''' </summary>
        Dim LOOP_COMPENSATION_FILTER_ZERO_4 As New MalibuRegisterClass("loop_compensation_filter_zero_4", "usr", "RW", 2, 96, 12, 3, 7 _
            , "", False)
        ''' <summary>
        ''' Bits 8-10 of word 96, with a default of 5.
        ''' </summary>
        Dim LOOP_COMPENSATION_FILTER_ZERO_3 As New MalibuRegisterClass("loop_compensation_filter_zero_3", "usr", "RW", 2, 96, 8, 3, 5 _
            , "", False)
        ''' <summary>
        ''' Bits 4-6 of word 96, with a default of 3.
        ''' </summary>
        Dim LOOP_COMPENSATION_FILTER_ZERO_2 As New MalibuRegisterClass("loop_compensation_filter_zero_2", "usr", "RW", 2, 96, 4, 3, 3 _
            , "", False)
        ''' <summary>
        ''' Bits 0-2 of word 96, with a default of 1. The four zero values give word 96 a reset
        ''' value of 0x7000 + 0x500 + 0x30 + 0x1 = 0x7531.
        ''' </summary>
        Dim LOOP_COMPENSATION_FILTER_ZERO_1 As New MalibuRegisterClass("loop_compensation_filter_zero_1", "usr", "RW", 2, 96, 0, 3, 1 _
            , "", False)
        ''' <summary>
        ''' Bits 11-15 of word 98 give 0-31.
        ''' </summary>
        Dim GPR_USR_0 As New MalibuRegisterClass("gpr_usr_0", "usr", "RW", 2, 98, 11, 5, 0 _
            , "general purpose register", False)
        ''' <summary>
        ''' zero_1 through zero_4 sit in word 96, and zero_0 sits here in bits 8-10 of word 98.
        ''' Setting lcf_zero_override_pin makes the device use this field instead of the ILIM pin.
        ''' </summary>
        Public LOOP_COMPENSATION_FILTER_ZERO_0 As New MalibuRegisterClass("loop_compensation_filter_zero_0", "usr", "RW", 2, 98, 8, 3, 0 _
            , "One of 5 loop compensation filter zero values that can be selected by the ILIM pin at startup.", False)
        ''' <summary>
        ''' Bit 7 of word 98, and it is Public. The value 0 uses sensed VIN and 1 uses a fixed 12 V.
        ''' </summary>
        Public INPUT_POWER_VIN_SEL As New MalibuRegisterClass("input_power_vin_sel", "usr", "RW", 2, 98, 7, 1, 0 _
            , "Select whether the input power calculation uses sensed VIN (0) or fixed 12V VIN (1).", False)
        ''' <summary>
        ''' Bit 6 of word 98, and it is Public.
        ''' </summary>
        Public IIN_SENSE_PD As New MalibuRegisterClass("iin_sense_pd", "usr", "RW", 2, 98, 6, 1, 0 _
            , "VIN Isense: powerdown (disable). Assert for all applications not utilizing sensed input current (for power reduction, SOA parking w/ VCC pin).", False)
        ''' <summary>
        ''' This is a 6-bit field, and 0 turns the feature off.
        ''' </summary>
        Dim LOW_POWER_WHEN_ENABLE_OFF As New MalibuRegisterClass("low_power_when_enable_off", "usr", "RW", 2, 98, 0, 6, 0 _
            , "Power down analog circuits when the output is not enabled, either by the EN pin or by PMBus command." _
            + "  Set this register to zero to disable the power-down feature.  ", False)
        ''' <summary>
        ''' Bits 14-15 of word 100 give four sources, 0-3. It is Public.
        ''' </summary>
        Public IIN_SENSE_MODE As New MalibuRegisterClass("iin_sense_mode", "usr", "RW", 2, 100, 14, 2, 0 _
            , "  Select the source of the reported IIN.   ", False)
        ''' <summary>
        ''' This field and iin_gain_user match the widths of iin_offset_trim (6 bits) and
        ''' iin_gain_trim (4 bits) in word 40.
        ''' </summary>
        Public IIN_OFFSET_USER As New MalibuRegisterClass("iin_offset_user", "usr", "RW", 2, 100, 8, 6, 0 _
            , "VIN Isense digital gain. User version of  iin_gain_trim .", False)
        ''' <summary>
        ''' Bits 4-7 of word 100 give 0-15. With the fields around it, word 100 is fully used.
        ''' </summary>
        Public IIN_GAIN_USER As New MalibuRegisterClass("iin_gain_user", "usr", "RW", 2, 100, 4, 4, 0 _
            , "VIN Isense digital gain. User version of  iin_gain_trim .", False)
        ''' <summary>
        ''' Bits 0-3 of word 100, with a default of 1.
        ''' </summary>
        Public IIN_RSENSE_VALUE As New MalibuRegisterClass("iin_rsense_value", "usr", "RW", 2, 100, 0, 4, 1 _
            , "Select the value of the external sense resistor.  ", False)
        ''' <summary>
        ''' 4 bits at 2^-7: the default 4 gives 0.03125.
        ''' </summary>
        Dim CURRENT_EST_P_TERM As New MalibuRegisterClass("current_est_p_term", "usr", "RW", 2, 102, 12, 4, 4 _
            , "P term for current correction. [u-3.7]", False)
        ''' <summary>
        ''' Bit 11 of word 102. It sits between the 4-bit P term and the 11-bit dt/L field, which
        ''' fills bits 0-10.
        ''' </summary>
        Dim GPR_USR_1 As New MalibuRegisterClass("gpr_usr_1", "usr", "RW", 2, 102, 11, 1, 0 _
            , "general purpose register", False)
        ''' <summary>
        ''' [u-1.12] is 11 bits at 2^-12. The default 0xED = 237 gives about 0.0579.
        ''' </summary>
        Public CURRENT_EST_DT_L As New MalibuRegisterClass("current_est_dt_l", "usr", "RW", 2, 102, 0, 11, &HED _
            , "dt/L [u-1.12]. dt = 10.4166 ns.", False)
        ''' <summary>
        ''' [u-15.19] is 4 bits at 2^-19. The default 1 gives about 1.9e-6.
        ''' </summary>
        Dim CURRENT_EST_I_TERM As New MalibuRegisterClass("current_est_i_term", "usr", "RW", 2, 104, 12, 4, 1 _
            , "I term for current correction. [u-15.19]", False)
        ''' <summary>
        ''' The default 4 ignores 8 samples, and the maximum 7 ignores 14.
        ''' </summary>
        Dim LOADLINE_IGNORE_ADC_WINDOW As New MalibuRegisterClass("loadline_ignore_adc_window", "usr", "RW", 2, 104, 8, 3, 4 _
            , "Ignore ADC output for (value * 2) samples after load release.", False)
        ''' <summary>
        ''' With this bit set, the loadline range becomes 0-50 mΩ instead of 0-10 mΩ.
        ''' </summary>
        Public LOADLINE_RANGE_SEL As New MalibuRegisterClass("loadline_range_sel", "usr", "RW", 2, 104, 6, 1, 0 _
            , "The loadline resistance is 0 - 10 m&#8486; by default. Set this register to extend the resistance by 5X.", False)
        ''' <summary>
        ''' Bits 4-5 of word 104 give 0-3. Bits 7 and 11 of word 104 hold no field.
        ''' </summary>
        Dim LOADLINE_CURRENT_SEL As New MalibuRegisterClass("loadline_current_sel", "usr", "RW", 2, 104, 4, 2, 0 _
            , "Select the source of the output current for the loadline. ", False)
        ''' <summary>
        ''' Bits 0-3 of word 104, with a default of 7. It is Public.
        ''' </summary>
        Public LOADLINE_BANDWIDTH As New MalibuRegisterClass("loadline_bandwidth", "usr", "RW", 2, 104, 0, 4, 7 _
            , "Loadline bandwidth. [u-4.9]", False)
        ''' <summary>
        ''' Bit 15 of word 106. The value 1 makes the debounce 8 times longer, 640 ns instead of 80
        ''' ns.
        ''' </summary>
        Dim UVP_REL_DB_SEL As New MalibuRegisterClass("uvp_rel_db_sel", "usr", "RW", 2, 106, 15, 1, 0 _
            , "Select either 80ns (0) or 640ns (1) debounce delay.", False)
        ''' <summary>
        ''' Bit 14 of word 106. It uses the same 80/640 ns choice as the UVP bit above.
        ''' </summary>
        Dim OVP_REL_DB_SEL As New MalibuRegisterClass("ovp_rel_db_sel", "usr", "RW", 2, 106, 14, 1, 0 _
            , "Select either 80ns (0) or 640ns (1) debounce delay.", False)
        ''' <summary>
        ''' Bits 12-13 of word 106, with a default of 1.
        ''' </summary>
        Dim OVP_FIXED_DB_SEL As New MalibuRegisterClass("ovp_fixed_db_sel", "usr", "RW", 2, 106, 12, 2, 1 _
            , "Select a debounce duration for the analog Fixed OVP signal.  ", False)
        ''' <summary>
        ''' Bit 11 of word 106. Setting it cuts the minimum diode-emulation stay from 4 cycles to 1.
        ''' </summary>
        Dim COT_DEM_FAST_EXIT As New MalibuRegisterClass("cot_dem_fast_exit", "usr", "RW", 2, 106, 11, 1, 0 _
            , "The modulator will normally stay in diode emulation mode for a minimum of 4 switching cycles. This bit" _
            + " reduces the minimum number to 1.", False)
        ''' <summary>
        ''' Bits 8-10 of word 106, with a default of 4 in the range 0-7.
        ''' </summary>
        Dim COT_MINTOFF_SEL As New MalibuRegisterClass("cot_mintoff_sel", "usr", "RW", 2, 106, 8, 3, 4 _
            , "(cot) Programmable minimum off time. ", False)
        ''' <summary>
        ''' Bit 7 of word 106, with a default of 1.
        ''' </summary>
        Dim CSA_SAMPLE_300MV_VALLEY_IN_DEM As New MalibuRegisterClass("csa_sample_300mV_valley_in_dem", "usr", "RW", 2, 106, 7, 1, 1 _
            , "Forces the current sense amplifier to sample 300mV during diode emulation mode.", False)
        ''' <summary>
        ''' Bit 6 of word 106. The value 0 gives 1.12 periods and 1 gives 1.18.
        ''' </summary>
        Dim CSA_HIGH_PERIOD_MARK As New MalibuRegisterClass("csa_high_period_mark", "usr", "RW", 2, 106, 6, 1, 0 _
            , "Adjustment for current sampling.  If the PWM on time exceeds the value set by the programmed swithing period, " _
            + "the CSA is induced to sample the current.0= 1.12 switching period, 1= 1.18 switching period.", False)
        ''' <summary>
        ''' Bit 5 of word 106. Bit 4 of that word holds no field.
        ''' </summary>
        Dim VID_DIRECT_CLR_ON_0V_VID As New MalibuRegisterClass("vid_direct_clr_on_0v_vid", "usr", "RW", 2, 106, 5, 1, 0 _
            , "When set, vid_direct mode will be cleared when the target VOUT is set to 0V.", False)
        ''' <summary>
        ''' A protected read returns 0xFFFF, which looks the same as a word whose bits are all set.
        ''' Check user_password_correct (word 130, bit 14) before taking values read from a
        ''' protected section at face value.
        ''' </summary>
        Dim READ_PROTECT_SECTION As New MalibuRegisterClass("read_protect_section", "usr", "RW", 2, 106, 2, 2, 0 _
            , "Select the REGMAP section to be read-protected. Reads from protected registers return 0xFFFF." _
            + " read_protect_section applies to all sections (CNFG, TRIM and USER)." _
            + " Note that only the USER password is used for read protection, and it applies to CNFG, TRIM and USER sections." _
            + " The TRIM password is used for write protection only." _
            + " 0 = no_protection.  1 = protect_configuration. " _
            + " 2 = protect_all_but_telemetry.  3 = protect_all. ", False)
        ''' <summary>
        ''' Protected writes are dropped without an error, so only a read-back shows whether a write
        ''' took effect.
        ''' </summary>
        Dim WRITE_PROTECT_SECTION As New MalibuRegisterClass("write_protect_section", "usr", "RW", 2, 106, 0, 2, 0 _
            , "Select the REGMAP section to be write-protected. Writes to protected registers will be silently ignored." _
            + " write_protect_section applies to the USER and CNFG sections. The TRIM section is write-protected by trim_password." _
            + " 0 = no_protection.  1 = protect_configuration. " _
            + " 2 = reserved.  3 = protect_all. ", False)
        ''' <summary>
        ''' A full 16-bit field, so its value is the whole of word 108. It is the register behind
        ''' the MFR_ID code declared further down.
        ''' </summary>
        Dim PMB_MFR_ID As New MalibuRegisterClass("pmb_mfr_id", "usr", "RW", 2, 108, 0, 16, &H4946 _
            , "MFR_ID (PMBus command).", False)
        ''' <summary>
        ''' A full 16-bit field at word 110, with a default of 0.
        ''' </summary>
        Dim PMB_MFR_DATE As New MalibuRegisterClass("pmb_mfr_date", "usr", "RW", 2, 110, 0, 16, 0 _
            , "MFR_DATE (PMBus command).", False)
        ''' <summary>
        ''' A value of 0 here makes MFR_MODEL return product_id_trim instead.
        ''' </summary>
        Dim PMB_MFR_MODEL As New MalibuRegisterClass("pmb_mfr_model", "usr", "RW", 2, 112, 0, 16, 0 _
            , "MFR_MODEL[15:0] (PMBus command). If this register is zero, reading the command will return the value in product_id_trim.", False)
        ''' <summary>
        ''' A value of 0 here makes MFR_REVISION return silicon_ver from word 252.
        ''' </summary>
        Dim PMB_MFR_REVISION As New MalibuRegisterClass("pmb_mfr_revision", "usr", "RW", 2, 114, 0, 16, 0 _
            , "MFR_REVISION[15:0] (PMBus command). If this register is zero, reading the command will return the silicon revision.", False)
        ''' <summary>
        ''' The password is checked against user_try_password (word 218), and the match shows in
        ''' user_password_correct (word 130, bit 14).
        ''' </summary>
        Dim USER_PASSWORD As New MalibuRegisterClass("user_password", "usr", "RW", 2, 116, 0, 16, 0 _
            , "  A 16 bit password that provides read/write protection for the USER section in all REGMAPs. " _
            + " Password protection is enabled by the Protect Section and Protect Mode registers.    This register resets to zero," _
            + " which is the default password.Once the password is set, access protection is enabled until user_try_password is set to" _
            + " the same value.", False)

        ' RO section

        Dim FAIL_CODE_NONSTICK As New MalibuRegisterClass("fail_code_nonstick", "ro", "R", 3, 128, 8, 8, 0 _
            , "  .      Cleared by cycling Enable, at the end of a Vboot ramp, or by writing to clear_sticky_codes.", False)
        ''' <summary>
        ''' This is the low byte of word 128. fail_code_nonstick holds the high byte.
        ''' </summary>
        Dim FAIL_CODE_STICKY As New MalibuRegisterClass("fail_code_sticky", "ro", "R", 3, 128, 0, 8, 0 _
            , "  .      Cleared by writing to clear_sticky_codes.", False)
        ''' <summary>
        ''' Bit 15 of word 130. Every one of word 130's sixteen bits is a separate one-bit status
        ''' field, from bit 15 here down to ot_warn at bit 0.
        ''' </summary>
        Dim TRIM_PASSWORD_CORRECT As New MalibuRegisterClass("trim_password_correct", "ro", "R", 3, 130, 15, 1, 0 _
            , "Indicates that trim_password matches trim_try_password.", False)
        ''' <summary>
        ''' Bit 14 of word 130. It is the USER counterpart of the TRIM match flag at bit 15.
        ''' </summary>
        Dim USER_PASSWORD_CORRECT As New MalibuRegisterClass("user_password_correct", "ro", "R", 3, 130, 14, 1, 0 _
            , "Indicates that user_password matches user_try_password.", False)
        ''' <summary>
        ''' Bit 13 of word 130.
        ''' </summary>
        Dim A2D_DRV_TST_EN_2ND_COND As New MalibuRegisterClass("a2d_drv_tst_en_2nd_cond", "ro", "R", 3, 130, 13, 1, 0 _
            , "UVLO on low side driver pseudo rail PGND+3V. Available only in testmode.", False)
        ''' <summary>
        ''' Bit 12 of word 130.
        ''' </summary>
        Dim A2D_DRV_TST_UVLO_HV As New MalibuRegisterClass("a2d_drv_tst_uvlo_hv", "ro", "R", 3, 130, 12, 1, 0 _
            , "NOR combination of UVLO gateh pseudo rail signals tst_uvlo_vssh_i and tst_uvlo_vddhs_i." _
            + "Available only if d2a_drv_tst_en is set. Active low.", False)
        ''' <summary>
        ''' Bit 11 of word 130.
        ''' </summary>
        Dim A2D_OVP_FIXED_DB As New MalibuRegisterClass("a2d_ovp_fixed_db", "ro", "R", 3, 130, 11, 1, 0 _
            , "debounced output of the analog fixed OV comparator.", False)
        ''' <summary>
        ''' Bit 10 of word 130.
        ''' </summary>
        Dim A2D_OVP_REL_DB As New MalibuRegisterClass("a2d_ovp_rel_db", "ro", "R", 3, 130, 10, 1, 0 _
            , "debounced output of the analog relative OV comparator.", False)
        ''' <summary>
        ''' Bit 9 of word 130.
        ''' </summary>
        Dim A2D_UVP_REL_DB As New MalibuRegisterClass("a2d_uvp_rel_db", "ro", "R", 3, 130, 9, 1, 0 _
            , "debounced output of the analog relative UV comparator.", False)
        ''' <summary>
        ''' Bit 8 of word 130.
        ''' </summary>
        Dim VIN_OV_FAULT As New MalibuRegisterClass("vin_ov_fault", "ro", "R", 3, 130, 8, 1, 0 _
            , "output of the digital VIN OV comparator.", False)
        ''' <summary>
        ''' Bit 7 of word 130, and it is Public. The bit below it is the unlatched form of the same
        ''' detector.
        ''' </summary>
        Public DRV_HIGH_SIDE_SHORT As New MalibuRegisterClass("drv_high_side_short", "ro", "R", 3, 130, 7, 1, 0 _
            , "Latched output of the High Side Short detector. Cleared by clear_sticky_codes.", False)
        ''' <summary>
        ''' Bit 6 of word 130.
        ''' </summary>
        Dim DRV_HIGH_SIDE_SHORT_RAW As New MalibuRegisterClass("drv_high_side_short_raw", "ro", "R", 3, 130, 6, 1, 0 _
            , "raw unfiltered unlatched output of the comparator to detect high side short.", False)
        ''' <summary>
        ''' In vcc_final codes at 1/256 V, 4.0 V is 1024 and 3.8 V is about 973.
        ''' </summary>
        Dim VCC_GOOD As New MalibuRegisterClass("vcc_good", "ro", "R", 3, 130, 5, 1, 0 _
            , "VCC is above 4.0 V, and having acheived same, is not now below 3.8 V.", False)
        ''' <summary>
        ''' The thresholds are the PMBus VIN_ON (0x35) and VIN_OFF (0x36) values.
        ''' </summary>
        Dim VIN_GOOD As New MalibuRegisterClass("vin_good", "ro", "R", 3, 130, 4, 1, 0 _
            , "VIN is above VIN_ON, and once so, not below VIN_OFF.", False)
        ''' <summary>
        ''' Bit 3 of word 130.
        ''' </summary>
        Dim VOUT_OV_FAULT As New MalibuRegisterClass("vout_ov_fault", "ro", "R", 3, 130, 3, 1, 0 _
            , "VOUT over voltage fault.", False)
        ''' <summary>
        ''' Bit 2 of word 130.
        ''' </summary>
        Dim IOUT_OC_FAULT As New MalibuRegisterClass("iout_oc_fault", "ro", "R", 3, 130, 2, 1, 0 _
            , "digital IOUT Over Current fault.", False)
        ''' <summary>
        ''' Bit 1 of word 130.
        ''' </summary>
        Dim OT_FAULT As New MalibuRegisterClass("ot_fault", "ro", "R", 3, 130, 1, 1, 0 _
            , "digital over temperature fault indication", False)
        ''' <summary>
        ''' Bit 0 of word 130. It is the last of the sixteen one-bit status flags in this word.
        ''' </summary>
        Dim OT_WARN As New MalibuRegisterClass("ot_warn", "ro", "R", 3, 130, 0, 1, 0 _
            , "digital over temperature warning indication", False)
        ''' <summary>
        ''' Bit 15 of word 132. output_voltage fills bits 0-11 of the same word.
        ''' </summary>
        Dim ENABLE_ANY As New MalibuRegisterClass("enable_any", "ro", "R", 3, 132, 15, 1, 0 _
            , "Indicates that the VR is enabled (by pin, command or other mechanism).", False)
        ''' <summary>
        ''' Bits 12-14 of word 132 give 0-7.
        ''' </summary>
        Dim PS_DAC As New MalibuRegisterClass("ps_dac", "ro", "R", 3, 132, 12, 3, 0 _
            , "SST state. ", False)
        ''' <summary>
        ''' [u3.9] is 12 bits at 1/512 V. For example, 0x200 gives 1.000 V, and 4095 gives 7.998 V.
        ''' </summary>
        Dim OUTPUT_VOLTAGE As New MalibuRegisterClass("output_voltage", "ro", "R", 3, 132, 0, 12, 0 _
            , "Output voltage. Resolution: 1/512 V [u3.9].", False)
        ''' <summary>
        ''' [u6.5] is 11 bits at 1/32 A. For example, 0x140 = 320 gives 10.0 A, and the maximum 2047
        ''' gives 63.97 A.
        ''' </summary>
        Dim OUTPUT_CURRENT As New MalibuRegisterClass("output_current", "ro", "R", 3, 134, 0, 11, 0 _
            , "Output current. Resolution 1/32 A [u6.5], 5.5 KHz.", False)
        ''' <summary>
        ''' Bits 0-14 of word 136 give 0-32767. Bit 15 holds no field.
        ''' </summary>
        Dim INPUT_CURRENT As New MalibuRegisterClass("input_current", "ro", "R", 3, 136, 0, 15, 0 _
            , "Input current. There are three sources, selected by iin_sense_mode. " _
            + " ", False)
        ''' <summary>
        ''' [s9.1] is 10 signed bits: -512 to 511 codes span -256.0 to 255.5 °C. A raw 0x3F6 is 1014
        ''' - 1024 = -10 codes, which is -5.0 °C.
        ''' </summary>
        Dim TEMPERATURE As New MalibuRegisterClass("temperature", "ro", "R", 3, 138, 0, 10, 0 _
            , "The measured temperature. Signed value. Resolution: 0.5 &deg;C [s9.1].", True)
        ''' <summary>
        ''' The peak resets on every read, so a polling display consumes the value it shows. It is
        ''' [u6.4]: 10 bits with an LSB of 1/16 A, coarser than output_current's 1/32 A, with a
        ''' maximum of 1023/16 = 63.94 A.
        ''' </summary>
        Dim CURRENT_OUT_MAX As New MalibuRegisterClass("current_out_max", "ro", "R", 3, 140, 0, 10, 0 _
            , "The maximum IOUT value since the last time this register was read. [u6.4]", False)
        ''' <summary>
        ''' Like current_out_max, this peak resets when it is read.
        ''' </summary>
        Dim VOLTAGE_OUT_MAX As New MalibuRegisterClass("voltage_out_max", "ro", "R", 3, 142, 0, 16, 0 _
            , "The maximum VOUT value since the last time this register was read. Resolution set by VOUT_MODE.", False)
        ''' <summary>
        ''' It is [s9.0]: 9 signed bits in whole degrees, covering -256 to 255 °C. That is half the
        ''' resolution of temperature at word 138.
        ''' </summary>
        Dim TEMPERATURE_MAX As New MalibuRegisterClass("temperature_max", "ro", "R", 3, 144, 0, 9, 0 _
            , "The maximum temperature value since the last time this register was read. Signed value. [s9.0]", True)
        ''' <summary>
        ''' A full word at 146. rmap_ro_sel chooses what appears here, so two reads can differ
        ''' without anything else changing.
        ''' </summary>
        Dim VDAC_SETTING As New MalibuRegisterClass("vdac_setting", "ro", "R", 3, 146, 0, 16, 0 _
            , " ", False)
        ''' <summary>
        ''' [u5.7] is 12 bits at 1/128 V. For example, 0x600 = 1536 gives 12.0 V, and the maximum is
        ''' 31.99 V.
        ''' </summary>
        Dim VIN_FINAL As New MalibuRegisterClass("vin_final", "ro", "R", 3, 148, 0, 12, 0 _
            , "Filtered VIN value. Resolution: 1/128 V [u5.7].", False)
        ''' <summary>
        ''' [u3.8] is 11 bits at 1/256 V. For example, 0x500 = 1280 gives 5.0 V, and the maximum is
        ''' 7.996 V.
        ''' </summary>
        Dim VCC_FINAL As New MalibuRegisterClass("vcc_final", "ro", "R", 3, 150, 0, 11, 0 _
            , "Filtered VCC value. Resolution: 1/256 V [u3.8].", False)
        ''' <summary>
        ''' 12 bits at [u11.1]. The LSB is 0.5, so the maximum 4095 reads as 2047.5.
        ''' </summary>
        Dim VOUT_F As New MalibuRegisterClass("vout_f", "ro", "R", 3, 152, 0, 12, 0 _
            , "sampled VOUT, first filter stage, [u11.1].", True)
        ''' <summary>
        ''' Same 12-bit [u11.1] layout as vout_f, at word 154.
        ''' </summary>
        Dim GND_F As New MalibuRegisterClass("gnd_f", "ro", "R", 3, 154, 0, 12, 0 _
            , "sample GND, first filter stage, [u11.1].", True)
        ''' <summary>
        ''' 11 bits, 0-2047, at word 156.
        ''' </summary>
        Dim MISC_ADC_OUTPUT_S1 As New MalibuRegisterClass("misc_adc_output_s1", "ro", "R", 3, 156, 0, 11, 0 _
            , "ADC output, not offset-corrected.The user can look at a particular ADC source by using the misc_adc_freeze" _
            + " mechanism. Debug only.", False)
        ''' <summary>
        ''' Bit 15 of word 158.
        ''' </summary>
        Dim DVID_ACTIVE As New MalibuRegisterClass("dvid_active", "ro", "R", 3, 158, 15, 1, 0 _
            , "The DAC reference is moving up or down.", False)
        ''' <summary>
        ''' Bits 11-14 of word 158 give 0-15.
        ''' </summary>
        Dim PIN_CALC_SVID_PROTOCOL_ID As New MalibuRegisterClass("pin_calc_svid_protocol_id", "ro", "R", 3, 158, 11, 4, 0 _
            , "The SVID protocol ID may be modified by the TON and VBT pin values (Torritix only)." _
            + " This is the calculated protocol ID value (4 LSBs only).", False)
        ''' <summary>
        ''' Bits 0-10 of word 158. It has the same 11-bit width as misc_adc_output_s1.
        ''' </summary>
        Dim MISC_ADC_OUTPUT_GAIN_OFFSET As New MalibuRegisterClass("misc_adc_output_gain_offset", "ro", "R", 3, 158, 0, 11, 0 _
            , "ADC output, including gain and offset correction.", False)
        ''' <summary>
        ''' The four pin fields latch at the end of initialization, so a pin change shows only after
        ''' a reset.
        ''' </summary>
        Dim ADDR_PIN_VALUE As New MalibuRegisterClass("addr_pin_value", "ro", "R", 3, 160, 12, 4, 0 _
            , "The filtered value of the ADDR pin. This value is latched at the end of initialization.", False)
        ''' <summary>
        ''' Bits 8-11 of word 160 give 0-15.
        ''' </summary>
        Dim ILIM_PIN_VALUE As New MalibuRegisterClass("ilim_pin_value", "ro", "R", 3, 160, 8, 4, 0 _
            , "The filtered value of the ILIM pin. This value is latched at the end of initialization.", False)
        ''' <summary>
        ''' Bits 4-7 of word 160, and it is Public.
        ''' </summary>
        Public TON_PIN_VALUE As New MalibuRegisterClass("ton_pin_value", "ro", "R", 3, 160, 4, 4, 0 _
            , "The filtered value of the TON pin. This value is latched at the end of initialization.", False)
        ''' <summary>
        ''' Bits 0-3 of word 160, and it is Public. Word 160 packs four 4-bit pin values: ADDR,
        ''' ILIM, TON and VBT, from high to low.
        ''' </summary>
        Public VBOOT_PIN_VALUE As New MalibuRegisterClass("vboot_pin_value", "ro", "R", 3, 160, 0, 4, 0 _
            , "The filtered value of the VBT pin. This value is latched at the end of initialization.", False)
        ''' <summary>
        ''' A full word at 162. Its scaling depends on the VOUT_MODE and VOUT_SCALE_LOOP command
        ''' codes declared below.
        ''' </summary>
        Dim PIN_CALC_VOUT_COMMAND As New MalibuRegisterClass("pin_calc_vout_command", "ro", "R", 3, 162, 0, 16, 0 _
            , "value of VOUT_COMMAND calculated from the VBT pin (unless the override is set)." _
            + "Includes VOUT_MODE and VOUT_SCALE_LOOP scaling.", False)
        ''' <summary>
        ''' This is the high byte of word 164.
        ''' </summary>
        Dim PIN_CALC_SVID_VBOOT As New MalibuRegisterClass("pin_calc_svid_vboot", "ro", "R", 3, 164, 8, 8, 0 _
            , "value of SVID Vboot calculated from the VBT pin (unless the override is set).", False)
        ''' <summary>
        ''' Bit 7 of word 164.
        ''' </summary>
        Dim PIN_CALC_SVID_VID_STEP_SEL As New MalibuRegisterClass("pin_calc_svid_vid_step_sel", "ro", "R", 3, 164, 7, 1, 0 _
            , "VID table resolution determined by the VBT pin (unless the override is set).", False)
        ''' <summary>
        ''' Bits 4-6 of word 164 give 0-7.
        ''' </summary>
        Dim PIN_CALC_D2A_OVP_THRESH As New MalibuRegisterClass("pin_calc_d2a_ovp_thresh", "ro", "R", 3, 164, 4, 3, 0 _
            , "value of relative VOUT OV fault threshold calculated from the VBT pin (unless the override is set).", False)
        ''' <summary>
        ''' Bits 0-2 of word 164. Bit 3 holds no field.
        ''' </summary>
        Dim PIN_CALC_D2A_UVP_THRESH As New MalibuRegisterClass("pin_calc_d2a_uvp_thresh", "ro", "R", 3, 164, 0, 3, 0 _
            , "value of relative VOUT UV fault threshold " _
            + " calculated from the VBT pin (unless the override is set).", False)
        ''' <summary>
        ''' Bits 12-14 of word 166. Bit 15 holds no field. It has the same 3-bit width as
        ''' fixed_ovp_thresh.
        ''' </summary>
        Dim PIN_CALC_D2A_FIXED_OVP_THRESH As New MalibuRegisterClass("pin_calc_d2a_fixed_ovp_thresh", "ro", "R", 3, 166, 12, 3, 0 _
            , "value of fixed VOUT OV failt threshold calculated from the VBT pin (unless the override is set).", False)
        ''' <summary>
        ''' Bit 11 of word 166.
        ''' </summary>
        Dim PIN_CALC_FCCM_MODE As New MalibuRegisterClass("pin_calc_fccm_mode", "ro", "R", 3, 166, 11, 1, 0 _
            , "value of FCCM_MODE calculated from the TON pin (unless the override is set).", False)
        ''' <summary>
        ''' Bits 8-10 of word 166 give 8 codes.
        ''' </summary>
        Dim PIN_CALC_D2A_TON_SELECT As New MalibuRegisterClass("pin_calc_d2a_ton_select", "ro", "R", 3, 166, 8, 3, 0 _
            , "value of Switching Frequency calculated from the TON pin (unless the override is set).", False)
        ''' <summary>
        ''' Bits 4-6 of word 166. Bit 7 holds no field.
        ''' </summary>
        Dim PIN_CALC_D2A_OCP_CONTROL As New MalibuRegisterClass("pin_calc_d2a_ocp_control", "ro", "R", 3, 166, 4, 3, 0 _
            , "value of analog OCP comparator threshold calculated from the ILIM pin (unless the override is set).", False)
        ''' <summary>
        ''' Bits 0-2 of word 166, matching the 3-bit loop compensation zeros. Bit 3 holds no field.
        ''' </summary>
        Dim PIN_CALC_D2A_LCF_ZERO As New MalibuRegisterClass("pin_calc_d2a_lcf_zero", "ro", "R", 3, 166, 0, 3, 0 _
            , "value of Loop Compensation Filter zero value calculated from the ILIM pin (unless the override is set).", False)
        ''' <summary>
        ''' The NVM flags in words 168 and 170 clear at the next NVM operation, so read them
        ''' straight after the operation they report on.
        ''' </summary>
        Dim NVM_TEST_OP_ERR As New MalibuRegisterClass("nvm_test_op_err", "ro", "R", 3, 168, 15, 1, 0 _
            , "Set when an NVM Test operation is attempted while the TRIM password is engaged.", False)
        ''' <summary>
        ''' Bit 13 of word 168. Bit 14 holds no field.
        ''' </summary>
        Dim NVM_ARRAY_CLEAN_FAIL As New MalibuRegisterClass("nvm_array_clean_fail", "ro", "R", 3, 168, 13, 1, 0 _
            , "Indicates that the Array Clean operation failed. The flag remains asserted until the next NVM operation.", False)
        ''' <summary>
        ''' Bit 12 of word 168.
        ''' </summary>
        Dim NVM_SENSE_AMP_FAIL As New MalibuRegisterClass("nvm_sense_amp_fail", "ro", "R", 3, 168, 12, 1, 0 _
            , "Indicates that the Sense Amp operation failed. The flag remains asserted until the next NVM operation.", False)
        ''' <summary>
        ''' Bit 10 of word 168. Bit 11 holds no field.
        ''' </summary>
        Dim NVM_BAD_PROG_PIN_VALUE As New MalibuRegisterClass("nvm_bad_prog_pin_value", "ro", "R", 3, 168, 10, 1, 0 _
            , "This flag indicates that the value on the PROG pin is outside the max value specified in" _
            + "cnfg_num_user_configs.", False)
        ''' <summary>
        ''' Bit 9 of word 168.
        ''' </summary>
        Dim NVM_READ_NO_IMAGE As New MalibuRegisterClass("nvm_read_no_image", "ro", "R", 3, 168, 9, 1, 0 _
            , "This flag is set when the user attempts to read an invalid or unavailable image from NVM, in any Section." _
            + "  If an image is read correctly, the nvm_xxx_loaded flag for the corresponding Section is set." _
            + "  If multiple images are being read, this flag reflects the last Section read (CNFG is read first, then TRIM," _
            + " then USER).  This flag remains set until the next NVM operation." _
            + "Note that when a device with a blank NVM powers up, this flag will be asserted.", False)
        ''' <summary>
        ''' Bit 8 of word 168.
        ''' </summary>
        Dim NVM_RETRY_ACTIVE As New MalibuRegisterClass("nvm_retry_active", "ro", "R", 3, 168, 8, 1, 0 _
            , "This flag will be asserted when the logic is retrying the CNFG and TRIM restore operation after reset." _
            + "  If the images cannot be restored, this flag will remain set. If the images are restore correctly after some number" _
            + "of retries, this flag will be cleared. The flag will also clear at the start of a subsequent NVM operation.", False)
        ''' <summary>
        ''' Bits 4-7 of word 168 give a count of 0-15.
        ''' </summary>
        Dim NVM_RETRY_CNT As New MalibuRegisterClass("nvm_retry_cnt", "ro", "R", 3, 168, 4, 4, 0 _
            , "The number of retries performed when restoring CNFG and TRIM images after reset." _
            + "The value in register remains until the next reset event.", False)
        ''' <summary>
        ''' Bit 2 of word 168. Bit 3 holds no field.
        ''' </summary>
        Dim NVM_USER_LOADED As New MalibuRegisterClass("nvm_user_loaded", "ro", "R", 3, 168, 2, 1, 0 _
            , "Indicates that the USER registers have been restored from the NVM.", False)
        ''' <summary>
        ''' Bit 1 of word 168.
        ''' </summary>
        Dim NVM_TRIM_LOADED As New MalibuRegisterClass("nvm_trim_loaded", "ro", "R", 3, 168, 1, 1, 0 _
            , "Indicates that the TRIM registers have been restored from the NVM.", False)
        ''' <summary>
        ''' Bit 0 of word 168. The three loaded flags run CNFG, TRIM, USER at bits 0, 1, 2, which is
        ''' the same order nvm_crc_err uses at word 172.
        ''' </summary>
        Dim NVM_CNFG_LOADED As New MalibuRegisterClass("nvm_cnfg_loaded", "ro", "R", 3, 168, 0, 1, 0 _
            , "Indicates that the CNFG registers have been restored from the NVM.", False)
        ''' <summary>
        ''' Bit 15 of word 170. Bit 13 holds no field.
        ''' </summary>
        Dim NVM_PROGRAM_INVALID_IMAGE As New MalibuRegisterClass("nvm_program_invalid_image", "ro", "R", 3, 170, 15, 1, 0 _
            , "This flag indicates an attempt to program an image that has already been programmed, or an image" _
            + " that does not exist." _
            + "The flag remains asserted until the next NVM operation.", False)
        ''' <summary>
        ''' Bit 14 of word 170.
        ''' </summary>
        Dim NVM_PROGRAM_FAIL As New MalibuRegisterClass("nvm_program_fail", "ro", "R", 3, 170, 14, 1, 0 _
            , "If a bit in the NVM fails to program successfully, the hardware automatically retries that same bit up to" _
            + " 10 times." _
            + "If the bit cannot be programmed, the program operation aborts and this bit is set." _
            + " The flag remains asserted until the next NVM operation.", False)
        ''' <summary>
        ''' A 5-bit field holds the stated ceiling of 10 soaks.
        ''' </summary>
        Dim NVM_PROGRAM_SOAK_CNT As New MalibuRegisterClass("nvm_program_soak_cnt", "ro", "R", 3, 170, 8, 5, 0 _
            , "NVM Soak counter. The NVM word size is 32 bits, and the bits are programmed one at a time. " _
            + "After all bits in a word are programmed, the word is read back and verified. " _
            + "If the verify operation fails, this register is incremented, and all troublesome bits are automatically" _
            + " reprogrammed using one or more soak operations. If the word is still not programmed after 10 soaks, the " _
            + "nvm_program_fail register is set and this register will contain the value 10. " _
            + "If the soak operation is successful, this counter will be reset to 0." _
            + "This register is most useful during test mode writes, which program one word at a time.", False)
        ''' <summary>
        ''' This is the low byte of word 170, 0-255.
        ''' </summary>
        Dim NVM_PROGRAM_SOAK_TOTAL As New MalibuRegisterClass("nvm_program_soak_total", "ro", "R", 3, 170, 0, 8, 0 _
            , "Indicates the number of NVM soak operations that were executed on the most recently programmed image." _
            + "Note that a soak may occur more than once per word.", False)
        ''' <summary>
        ''' Bits 12-15 of word 172 give 0-15. This is the same width as cnfg_num_user_configs. Bit
        ''' 11 and bits 0-7 of word 172 hold no field.
        ''' </summary>
        Dim NVM_USER_IMAGE_SEL As New MalibuRegisterClass("nvm_user_image_sel", "ro", "R", 3, 172, 12, 4, 0 _
            , "Shows the user image that was selected by the combination of the MTP pin and register cnfg_num_user_configs.", False)
        ''' <summary>
        ''' One bit per section: for example, 0x5 means CRC errors in both CNFG and USER.
        ''' </summary>
        Dim NVM_CRC_ERR As New MalibuRegisterClass("nvm_crc_err", "ro", "R", 3, 172, 8, 3, 0 _
            , "One-hot bitfield shows when a CRC error was detected when reading a CNFG (bit 0), TRIM (bit 1) and/or USER (bit 2) image from NVM.", False)
        ''' <summary>
        ''' A full word at 174, the upper half of a 32-bit CRC whose lower half is at word 176.
        ''' Joining the halves calls for the same care with bit 31 that the USER pointer needs.
        ''' </summary>
        Dim NVM_CRC_CALC_MSB As New MalibuRegisterClass("nvm_crc_calc_msb", "ro", "R", 3, 174, 0, 16, 0 _
            , "", False)
        ''' <summary>
        ''' A full word at 176, the lower half of the CRC.
        ''' </summary>
        Dim NVM_CRC_CALC_LSB As New MalibuRegisterClass("nvm_crc_calc_lsb", "ro", "R", 3, 176, 0, 16, 0 _
            , "Contains the CRC value from the most-recently accessed image. " _
            + "  After power-on in a fully-programmed device, this will contain the CRC value from the USER image." _
            + "  After restoring a specific image (in any section) via the nvm_command register, " _
            + "     this will contain the CRC value from the most recent image in that section.  " _
            + "When an image is programmed, this will contain the value of the calculated CRC value." _
            + "  If a restored image has a CRC error, this register will show the stored CRC value for the corrupt image.  " _
            + "The CRC value is live from the controller, so subsequent NVM operations may modify the CRC value.", False)
        ''' <summary>
        ''' Bit 15 of word 178. Bits 13-14 hold no field.
        ''' </summary>
        Dim NVM_VPP_MON As New MalibuRegisterClass("nvm_vpp_mon", "ro", "R", 3, 178, 15, 1, 0 _
            , "SiPROM output signal VPP_MON. Indicates when VPP is applied.", False)
        ''' <summary>
        ''' Bits 8-12 of word 178 give 0-31.
        ''' </summary>
        Dim NVM_NUM_USER_IMAGES As New MalibuRegisterClass("nvm_num_user_images", "ro", "R", 3, 178, 8, 5, 0 _
            , "Indicates the total number of USER images supported in this device.", False)
        ''' <summary>
        ''' nvm_ptr_cnfg sits in bits 3-7 and nvm_ptr_trim in bits 0-2. A word 178 value of 0x00FF
        ''' gives 0x1F and 0x7, meaning every image is programmed.
        ''' </summary>
        Public NVM_PTR_CNFG As New MalibuRegisterClass("nvm_ptr_cnfg", "ro", "R", 3, 178, 3, 5, 0 _
            , "5-bit bitfield indicating which CNFG images have been programmed. This register will be 0 for a new, unprogrammed part." _
            + "It will be 0x1F when all 5 CNFG images are programmed.", False)
        ''' <summary>
        ''' Bits 0-2 of word 178, one bit per TRIM image, and it is Public.
        ''' </summary>
        Public NVM_PTR_TRIM As New MalibuRegisterClass("nvm_ptr_trim", "ro", "R", 3, 178, 0, 3, 0 _
            , "3-bit bitfield indicating which TRIM images have been programmed. This register will be 0 for a new, unprogrammed part." _
            + "It will be 0x7 when all 3 Trim images are programmed.", False)
        ''' <summary>
        ''' A full word at 180, and it is Public. It is the upper 16 bits of the USER pointer.
        ''' </summary>
        Public NVM_PTR_USER_MSB As New MalibuRegisterClass("nvm_ptr_user_msb", "ro", "R", 3, 180, 0, 16, 0 _
            , "The 16 MSBs of the USER pointer.", False)
        ''' <summary>
        ''' The full pointer is (msb &lt;&lt; 16) Or lsb. Build it in a Long or UInteger, because
        ''' bit 31 set would make an Integer negative.
        ''' </summary>
        Public NVM_PTR_USER_LSB As New MalibuRegisterClass("nvm_ptr_user_lsb", "ro", "R", 3, 182, 0, 16, 0 _
            , "The 16 LSBs of the USER pointer, which is a 32-bit bitfield indicating which USER images have been programmed.", False)
        ''' <summary>
        ''' A full word at 184. Its content depends on rmap_ro_sel.
        ''' </summary>
        Dim NVM_MRX As New MalibuRegisterClass("nvm_MRx", "ro", "R", 3, 184, 0, 16, 0 _
            , "muxed SiPROM mode registers. ", False)
        ''' <summary>
        ''' Word 186 is the last RO word, and 186 + 1 = 187 = ComROEnd.
        ''' </summary>
        Dim FPGA_RO_0 As New MalibuRegisterClass("fpga_ro_0", "ro", "R", 3, 186, 0, 16, 0 _
            , "Support register for FPGA emulation platform.", False)

        ' rw section

        Dim FORCE_FAULTS As New MalibuRegisterClass("force_faults", "rw", "RW", 4, 192, 4, 12, 0 _
            , "  Force the corresponding fault. These bits are sticky; the 'fault' will persist until the force is removed. " _
            + " ", False)
        ''' <summary>
        ''' This field shares word 192 with force_faults (bits 4-15). Writing 1 here writes
        ''' force_faults in the same word, so carry those bits over from a read, or forced faults
        ''' will be set or released as a side effect.
        ''' </summary>
        Dim CLEAR_STICKY_CODES As New MalibuRegisterClass("clear_sticky_codes", "rw", "RW", 4, 192, 0, 1, 0 _
            , "Write 1 to clear the fail codes.", False)
        ''' <summary>
        ''' ibias_ext_en is bit 10 of word 200 and defaults to 1.
        ''' </summary>
        Dim FORCE_ADDR_IEXT_EN As New MalibuRegisterClass("force_addr_iext_en", "rw", "RW", 4, 194, 15, 1, 0 _
            , "Turn on the external current source for the ADDR pin. ibias_ext_en must be active when using this signal.", False)
        ''' <summary>
        ''' Bit 14 of word 194.
        ''' </summary>
        Dim FORCE_ILIM_IEXT_EN As New MalibuRegisterClass("force_ilim_iext_en", "rw", "RW", 4, 194, 14, 1, 0 _
            , "Turn on the external current source for the ILIM pin. ibias_ext_en must be active when using this signal.", False)
        ''' <summary>
        ''' Bit 13 of word 194.
        ''' </summary>
        Dim FORCE_TONMODE_IEXT_EN As New MalibuRegisterClass("force_tonmode_iext_en", "rw", "RW", 4, 194, 13, 1, 0 _
            , "Turn on the external current source for the TON/Mode pin. " _
            + "ibias_ext_en must be active when using this signal.", False)
        ''' <summary>
        ''' Bit 12 of word 194. Bit 11 holds no field.
        ''' </summary>
        Dim FORCE_VBOOT_IEXT_EN As New MalibuRegisterClass("force_vboot_iext_en", "rw", "RW", 4, 194, 12, 1, 0 _
            , "Turn on the external current source for the VBT pin. ibias_ext_en must be active when using this signal.", False)
        ''' <summary>
        ''' Bit 10 of word 194.
        ''' </summary>
        Dim FORCE_COT_DEM_SOFT_RESET As New MalibuRegisterClass("force_cot_dem_soft_reset", "rw", "RW", 4, 194, 10, 1, 0 _
            , "(cot) force DEM soft reset in the COT engine. This signal is active high.", False)
        ''' <summary>
        ''' Bit 9 of word 194.
        ''' </summary>
        Dim FORCE_INIT_DONE_OFF As New MalibuRegisterClass("force_init_done_off", "rw", "RW", 4, 194, 9, 1, 0 _
            , "put design into init mode.", False)
        ''' <summary>
        ''' Bit 8 of word 194.
        ''' </summary>
        Dim FORCE_VIN_GOOD As New MalibuRegisterClass("force_vin_good", "rw", "RW", 4, 194, 8, 1, 0 _
            , "(ate) Ignore VIN, pretend it's good.", False)
        ''' <summary>
        ''' Bit 7 of word 194.
        ''' </summary>
        Dim FORCE_NVM_USER_LOADED As New MalibuRegisterClass("force_nvm_user_loaded", "rw", "RW", 4, 194, 7, 1, 0 _
            , "Force the nvm_user_loaded signal. This allows the part to operate without a valid USER image in the NVM." _
            + " protected by debug_lock", False)
        ''' <summary>
        ''' Bit 6 of word 194.
        ''' </summary>
        Dim FORCE_NVM_TRIM_LOADED As New MalibuRegisterClass("force_nvm_trim_loaded", "rw", "RW", 4, 194, 6, 1, 0 _
            , "Force the nvm_trim_loaded signal. This allows the part to operate without a valid TRIM image in the NVM." _
            + " protected by debug_lock", False)
        ''' <summary>
        ''' Bit 5 of word 194.
        ''' </summary>
        Dim FORCE_SS_DONE As New MalibuRegisterClass("force_ss_done", "rw", "RW", 4, 194, 5, 1, 0 _
            , "(cot) force internal ss_done signal.", False)
        ''' <summary>
        ''' Bit 4 of word 194. Bit 3 holds no field.
        ''' </summary>
        Dim FORCE_FLOOR_UNPARK As New MalibuRegisterClass("force_floor_unpark", "rw", "RW", 4, 194, 4, 1, 0 _
            , "(cot) force internal force_floor_unpark signal.", False)
        ''' <summary>
        ''' Bit 2 of word 194.
        ''' </summary>
        Dim POR_TESTMODE As New MalibuRegisterClass("por_testmode", "rw", "RW", 4, 194, 2, 1, 0 _
            , "Test mode for the POR circuit.", False)
        ''' <summary>
        ''' While this is set, the I2C device address becomes 0x0A, so the tool stops answering at
        ''' its configured address.
        ''' </summary>
        Dim TEST_IN_PROGRESS_RMAP As New MalibuRegisterClass("test_in_progress_rmap", "rw", "RW", 4, 194, 1, 1, 0 _
            , "Enables a test mode wherein the NVM does not restore any images, and the I2C device address is set to 0x0A.", False)
        ''' <summary>
        ''' Soft reset clears itself, so it always reads back as 0. It restores the NVM image when
        ''' one is valid, which means register edits that were never stored are lost.
        ''' </summary>
        Dim SOFT_RESET As New MalibuRegisterClass("soft_reset", "rw", "RW", 4, 194, 0, 1, 0 _
            , "Induce a soft reset. If the NVM contains a valid image, it is restored to the REGMAPs. This bit clears automatically.", False)
        ''' <summary>
        ''' This is the high byte of word 196, 0-255. It is used only when the enable bit below it
        ''' is set.
        ''' </summary>
        Dim SVID_TEST_CURRENT_RATIO As New MalibuRegisterClass("svid_test_current_ratio", "rw", "RW", 4, 196, 8, 8, 0 _
            , "Bypass the SVID current_ratio calculation, provide a value directly.", False)
        ''' <summary>
        ''' Bit 7 of word 196.
        ''' </summary>
        Dim SVID_TEST_CURRENT_EN As New MalibuRegisterClass("svid_test_current_en", "rw", "RW", 4, 196, 7, 1, 0 _
            , "Enable use of svid_test_current_ratio.", False)
        ''' <summary>
        ''' This field and the other scan fields in word 196 latch in scan mode, and only a power-on
        ''' reset clears them. Writing 0 afterwards does not undo them.
        ''' </summary>
        Dim SCAN_CLK_ENABLES_EN As New MalibuRegisterClass("scan_clk_enables_en", "rw", "RW", 4, 196, 4, 3, 7 _
            , "Clock gating controls during scan mode. Value is latched during scan mode and can only be cleared by power-on reset. ", False)
        ''' <summary>
        ''' Bit 3 of word 196.
        ''' </summary>
        Dim EDT_BYPASS_EN As New MalibuRegisterClass("edt_bypass_en", "rw", "RW", 4, 196, 3, 1, 0 _
            , "It's for scan, leave it alone. Value is latched during scan mode and can only be cleared by power-on reset.", False)
        ''' <summary>
        ''' Bit 2 of word 196.
        ''' </summary>
        Dim SCAN_SPEED_MODE_EN As New MalibuRegisterClass("scan_speed_mode_en", "rw", "RW", 4, 196, 2, 1, 0 _
            , "Enables at-speed scan. Value is latched during scan mode and can only be cleared by power-on reset." _
            + "protected by debug_lock.", False)
        ''' <summary>
        ''' Bit 1 of word 196.
        ''' </summary>
        Dim IDDQ_MODE_EN As New MalibuRegisterClass("iddq_mode_en", "rw", "RW", 4, 196, 1, 1, 0 _
            , "Enables Iddq mode. Value is latched during scan mode and can only be cleared by power-on reset." _
            + "protected by debug_lock", False)
        ''' <summary>
        ''' Once this is set, only a power-on reset clears it.
        ''' </summary>
        Dim SCAN_MODE_EN As New MalibuRegisterClass("scan_mode_en", "rw", "RW", 4, 196, 0, 1, 0 _
            , "Enables scan mode for the chip. Can only be cleared by power-on reset." _
            + "protected by debug_lock", False)
        ''' <summary>
        ''' Bit 15 of word 198. Bits 11-14 hold no field.
        ''' </summary>
        Dim SCAN_ESCHEW_EXT_CHAINS_EN As New MalibuRegisterClass("scan_eschew_ext_chains_en", "rw", "RW", 4, 198, 15, 1, 0 _
            , "If the AFED and/or ADC scan is giving you trouble, set this bit to replace all AFED and ADC scan chains " _
            + "with single registers.", False)
        ''' <summary>
        ''' In NVM test modes, fpga_rw_0 through fpga_rw_2 supply the address, mode and data.
        ''' </summary>
        Dim NVM_MRX_FROM_RMAP As New MalibuRegisterClass("nvm_mrx_from_rmap", "rw", "RW", 4, 198, 10, 1, 0 _
            , "The NVM mode registers (MR, MRA, MRB) are set by the control logic in normal operation." _
            + "For NVM test modes, the mode register values are taken from the fpga_rw_[0,1,2] registers when this register is set.", False)
        ''' <summary>
        ''' Bit 9 of word 198.
        ''' </summary>
        Dim BOOT_REFRESH_PULSE_DISABLE As New MalibuRegisterClass("boot_refresh_pulse_disable", "rw", "RW", 4, 198, 9, 1, 0 _
            , "Disable boot refresh pulses.", False)
        ''' <summary>
        ''' Bit 8 of word 198.
        ''' </summary>
        Dim TELEM_ADC_DISABLE As New MalibuRegisterClass("telem_adc_disable", "rw", "RW", 4, 198, 8, 1, 0 _
            , "Disable the telemetry ADC.", False)
        ''' <summary>
        ''' Bit 7 of word 198.
        ''' </summary>
        Dim BG_CC_USE_TR_1U As New MalibuRegisterClass("bg_cc_use_tr_1u", "rw", "RW", 4, 198, 7, 1, 0 _
            , "Enable using trimmed 1 &#181;A for BG-CC.", True)
        ''' <summary>
        ''' Bit 6 of word 198, with a default of 1. It is the only field in word 198 that resets
        ''' high, so the word resets to 0x40.
        ''' </summary>
        Dim BG_AMP_ENABLE As New MalibuRegisterClass("bg_amp_enable", "rw", "RW", 4, 198, 6, 1, 1 _
            , "Enable the bandgap amplifier.", True)
        ''' <summary>
        ''' Bit 5 of word 198.
        ''' </summary>
        Dim CSA_INT_CLK_EN As New MalibuRegisterClass("csa_int_clk_en", "rw", "RW", 4, 198, 5, 1, 0 _
            , "(Isense) Enable 500 KHz clock to the Isense circuit.", False)
        ''' <summary>
        ''' Bit 4 of word 198.
        ''' </summary>
        Dim CSA_DISABLE As New MalibuRegisterClass("csa_disable", "rw", "RW", 4, 198, 4, 1, 0 _
            , "(Isense) Disable Isense.", False)
        ''' <summary>
        ''' Bit 3 of word 198.
        ''' </summary>
        Dim CSA_CORR_DIS As New MalibuRegisterClass("csa_corr_dis", "rw", "RW", 4, 198, 3, 1, 0 _
            , "(Isense) disable slope correction.", False)
        ''' <summary>
        ''' Bits 0-2 of word 198 give 0-7.
        ''' </summary>
        Dim CSA_CONTROL As New MalibuRegisterClass("csa_control", "rw", "RW", 4, 198, 0, 3, 0 _
            , "(Isense) configure the CSA for trimming and characterization.", False)
        ''' <summary>
        ''' Bit 15 of word 200. All sixteen bits of word 200 are one-bit fields.
        ''' </summary>
        Dim AFEA_DISABLE As New MalibuRegisterClass("afea_disable", "rw", "RW", 4, 200, 15, 1, 0 _
            , "Disable AFEA.", False)
        ''' <summary>
        ''' Bit 14 of word 200.
        ''' </summary>
        Dim COT_ENGINE_DISABLE As New MalibuRegisterClass("cot_engine_disable", "rw", "RW", 4, 200, 14, 1, 0 _
            , "Disable the COT engine.", False)
        ''' <summary>
        ''' Bit 13 of word 200.
        ''' </summary>
        Dim OCP_ZCD_DISABLE As New MalibuRegisterClass("ocp_zcd_disable", "rw", "RW", 4, 200, 13, 1, 0 _
            , "Disable the OCP and ZCD circuits.", False)
        ''' <summary>
        ''' Bit 12 of word 200.
        ''' </summary>
        Dim IMON_DIODE_EMULATION_DIS As New MalibuRegisterClass("imon_diode_emulation_dis", "rw", "RW", 4, 200, 12, 1, 0 _
            , "(imon) Disable diode emulation mode. Debug only.", False)
        ''' <summary>
        ''' Bit 11 of word 200.
        ''' </summary>
        Dim ENABLE_ALTERNATE_VDD_1P2 As New MalibuRegisterClass("enable_alternate_vdd_1p2", "rw", "RW", 4, 200, 11, 1, 0 _
            , "Disables the VDDD 1.2V regulator and activates the alternate path from VDDD " _
            + "to pin #28 (vbt_prog).Must be set to 1 in IDDQ.", False)
        ''' <summary>
        ''' Bit 10 of word 200, with a default of 1.
        ''' </summary>
        Dim IBIAS_EXT_EN As New MalibuRegisterClass("ibias_ext_en", "rw", "RW", 4, 200, 10, 1, 1 _
            , "Enables the external vbg/R current sources and amplifier.", True)
        ''' <summary>
        ''' Bit 9 of word 200, with a default of 1.
        ''' </summary>
        Dim IBIAS_INT_EN As New MalibuRegisterClass("ibias_int_en", "rw", "RW", 4, 200, 9, 1, 1 _
            , "Enables the internal vbg/R current sources and amplifier.", False)
        ''' <summary>
        ''' Bit 8 of word 200, with a default of 1.
        ''' </summary>
        Dim IIN_EN_100MV_OFFSET As New MalibuRegisterClass("iin_en_100mv_offset", "rw", "RW", 4, 200, 8, 1, 1 _
            , "VIN Isense: enable for 100mV offset c.m. at 0A to LSADC.", False)
        ''' <summary>
        ''' Bit 7 of word 200, with a default of 1.
        ''' </summary>
        Dim PWM_DTC_EN As New MalibuRegisterClass("pwm_dtc_en", "rw", "RW", 4, 200, 7, 1, 1 _
            , "(gate_ctrl) Dead time control enable.", False)
        ''' <summary>
        ''' Bit 6 of word 200, with a default of 1.
        ''' </summary>
        Dim DRV_HSS_DET_EN As New MalibuRegisterClass("drv_hss_det_en", "rw", "RW", 4, 200, 6, 1, 1 _
            , "(driver) Enables the HSS latch/event catcher and also the comparator output " _
            + "(if =0 then hss_raw and hss = 0).", False)
        ''' <summary>
        ''' Bit 5 of word 200, with a default of 1. Bits 5 through 10 reset high, so word 200 resets
        ''' to 0x20 + 0x40 + 0x80 + 0x100 + 0x200 + 0x400 = 0x07E0.
        ''' </summary>
        Dim DRV_UVLO_BOOT_EN As New MalibuRegisterClass("drv_uvlo_boot_en", "rw", "RW", 4, 200, 5, 1, 1 _
            , "Enables the whole uvlo boot block (for faults and boot refresh).", False)
        ''' <summary>
        ''' Bit 4 of word 200.
        ''' </summary>
        Dim DRV_LS_TRISTATE As New MalibuRegisterClass("drv_ls_tristate", "rw", "RW", 4, 200, 4, 1, 0 _
            , "Low side driver tristate signal, sets GL net to high impedance with pull down resistor.", False)
        ''' <summary>
        ''' Bit 3 of word 200.
        ''' </summary>
        Dim DRV_TST_UVLO_VDDHS As New MalibuRegisterClass("drv_tst_uvlo_vddhs", "rw", "RW", 4, 200, 3, 1, 0 _
            , "1= reduce the floating supply to one half of the normal operation, which causes UVLO to trigger.Not used in production test.", False)
        ''' <summary>
        ''' Bit 2 of word 200.
        ''' </summary>
        Dim DRV_TST_UVLO_VSSH As New MalibuRegisterClass("drv_tst_uvlo_vssh", "rw", "RW", 4, 200, 2, 1, 0 _
            , "1= reduce the floating supply to one-half of the normal operation, which causes UVLO to trigger.Not used in production test.", False)
        ''' <summary>
        ''' Bit 1 of word 200.
        ''' </summary>
        Dim DRV_TEST_EN As New MalibuRegisterClass("drv_test_en", "rw", "RW", 4, 200, 1, 1, 0 _
            , "General testmode activation. If this is low, no testmode is active.", False)
        ''' <summary>
        ''' Bit 0 of word 200.
        ''' </summary>
        Dim DRV_DISABLE As New MalibuRegisterClass("drv_disable", "rw", "RW", 4, 200, 0, 1, 0 _
            , "(driver) Disables the current sources for both high side and low drivers.", False)
        ''' <summary>
        ''' Bits 12-15 of word 202 give four power-down bits.
        ''' </summary>
        Dim POWER_DOWNS As New MalibuRegisterClass("power_downs", "rw", "RW", 4, 202, 12, 4, 0 _
            , "Active high power down controls. This register is active high; individual power-down signals may be active low. ", False)
        ''' <summary>
        ''' Bit 10 of word 202. Bit 11 holds no field.
        ''' </summary>
        Dim ENABLE_FOR_ATE As New MalibuRegisterClass("enable_for_ate", "rw", "RW", 4, 202, 10, 1, 0 _
            , "(ate) The AFE, CSA, DRV, OCP and COT analog circuits are disabled when Malibu is not " _
            + "regulating (for power savings).  When this bit is active, the circuits are enabled at all times. This was created to assist ATE, but " _
            + "it can be used to block thepower-saving mode.", False)
        ''' <summary>
        ''' Bit 9 of word 202.
        ''' </summary>
        Dim SVID_LOOPBACK_CLK_IN As New MalibuRegisterClass("svid_loopback_clk_in", "rw", "RW", 4, 202, 9, 1, 0 _
            , "analog test control for clock loopback.", False)
        ''' <summary>
        ''' Bit 8 of word 202.
        ''' </summary>
        Dim SVID_LOOPBACK_DAT_IN As New MalibuRegisterClass("svid_loopback_dat_in", "rw", "RW", 4, 202, 8, 1, 0 _
            , "analog test control for data loopback.", False)
        ''' <summary>
        ''' Bit 7 of word 202.
        ''' </summary>
        Dim VDDD_BYPASS_EN As New MalibuRegisterClass("vddd_bypass_en", "rw", "RW", 4, 202, 7, 1, 0 _
            , "Allows control of the VDDD FET in the padring independently of IDDQ mode.", False)
        ''' <summary>
        ''' Bit 6 of word 202.
        ''' </summary>
        Dim TST_DTC_HS As New MalibuRegisterClass("tst_dtc_hs", "rw", "RW", 4, 202, 6, 1, 0 _
            , "(gate_ctrl) Inspect dtc_hl_sel control, output on a2d_tst_dtc_o.", False)
        ''' <summary>
        ''' Bit 5 of word 202.
        ''' </summary>
        Dim TST_DTC_LS As New MalibuRegisterClass("tst_dtc_ls", "rw", "RW", 4, 202, 5, 1, 0 _
            , "(gate_ctrl) Inspect dtc_lh_sel control, output on a2d_tst_dtc_o.", False)
        ''' <summary>
        ''' Bit 4 of word 202.
        ''' </summary>
        Dim TST_PWM_LOGIC As New MalibuRegisterClass("tst_pwm_logic", "rw", "RW", 4, 202, 4, 1, 0 _
            , "(gate_ctrl) Inspect logical pwm signal within gate_control, output on a2d_tst_pwm_ec_o.", False)
        ''' <summary>
        ''' Bit 3 of word 202.
        ''' </summary>
        Dim TST_FORCE_TRISTATE As New MalibuRegisterClass("tst_force_tristate", "rw", "RW", 4, 202, 3, 1, 0 _
            , "(gate_ctrl) Tristate (high-Z) Q1 & Q2.", False)
        ''' <summary>
        ''' Bit 2 of word 202.
        ''' </summary>
        Dim TST_FORCE_HS As New MalibuRegisterClass("tst_force_hs", "rw", "RW", 4, 202, 2, 1, 0 _
            , "(gate_ctrl) Activate Q1.", False)
        ''' <summary>
        ''' Bit 1 of word 202.
        ''' </summary>
        Dim TST_FORCE_LS As New MalibuRegisterClass("tst_force_ls", "rw", "RW", 4, 202, 1, 1, 0 _
            , "(gate_ctrl) Activate Q2.", False)
        ''' <summary>
        ''' Bit 0 of word 202.
        ''' </summary>
        Dim TST_Q1_AND_Q2_ACT As New MalibuRegisterClass("tst_q1_and_q2_act", "rw", "RW", 4, 202, 0, 1, 0 _
            , "(gate_ctrl) Activate both Q1 & Q2 at the same time. Must activate testmode from the test pin to utilize this test mode.", False)
        ''' <summary>
        ''' Bits 12-15 of word 204 give 0-15.
        ''' </summary>
        Dim DTB_SELECT As New MalibuRegisterClass("dtb_select", "rw", "RW", 4, 204, 12, 4, 0 _
            , "Digital Test Bus select. Debug only. ", False)
        ''' <summary>
        ''' Bit 11 of word 204.
        ''' </summary>
        Dim DTB_EN As New MalibuRegisterClass("dtb_en", "rw", "RW", 4, 204, 11, 1, 0 _
            , "Enable the digital test bus signals to be driven on the ALERT pin.", False)
        ''' <summary>
        ''' Bit 10 of word 204.
        ''' </summary>
        Dim MISC_ADC_TELEM_BYPASS As New MalibuRegisterClass("misc_adc_telem_bypass", "rw", "RW", 4, 204, 10, 1, 0 _
            , "Bypass the low-bandwidth digital telemetry filters (PMBus telemetry).", False)
        ''' <summary>
        ''' Bit 9 of word 204, with a default of 1. It is the only field in word 204 that resets
        ''' high, so the word resets to 0x200.
        ''' </summary>
        Dim MISC_ADC_PVIN_DIV_EN As New MalibuRegisterClass("misc_adc_pvin_div_en", "rw", "RW", 4, 204, 9, 1, 1 _
            , "Turns pvin resistor divider on/off.", False)
        ''' <summary>
        ''' Bit 8 of word 204.
        ''' </summary>
        Dim MISC_ADC_AAF_BYPASS As New MalibuRegisterClass("misc_adc_aaf_bypass", "rw", "RW", 4, 204, 8, 1, 0 _
            , "Bypass the anti-aliasing filters in front of the ADC.", False)
        ''' <summary>
        ''' Frozen readings come back in misc_adc_output_s1 (word 156).
        ''' </summary>
        Dim MISC_ADC_FREEZE As New MalibuRegisterClass("misc_adc_freeze", "rw", "RW", 4, 204, 7, 1, 0 _
            , "Force the miscellaneous ADC mux selects to misc_adc_sel. " _
            + "protected by debug_lock", False)
        ''' <summary>
        ''' Bit 6 of word 204.
        ''' </summary>
        Dim MISC_ADC_TEST_BYPASS As New MalibuRegisterClass("misc_adc_test_bypass", "rw", "RW", 4, 204, 6, 1, 0 _
            , "Bypass the first stage of the digital telemetry filters.", False)
        ''' <summary>
        ''' Bits 4-5 of word 204 give 0-3.
        ''' </summary>
        Dim MISC_ADC_TEST_CHNR As New MalibuRegisterClass("misc_adc_test_chnr", "rw", "RW", 4, 204, 4, 2, 0 _
            , "When misc_adc_freeze is asserted, this register provides the ADC channel number.", False)
        ''' <summary>
        ''' Bit 3 of word 204.
        ''' </summary>
        Dim MISC_ADC_TEST_CYCNR As New MalibuRegisterClass("misc_adc_test_cycnr", "rw", "RW", 4, 204, 3, 1, 0 _
            , "When misc_adc_freeze is asserted, this register specifies the ADC TDM cycle number.", False)
        ''' <summary>
        ''' Bits 0-2 of word 204 give 0-7.
        ''' </summary>
        Dim MISC_ADC_TEST_SHNR As New MalibuRegisterClass("misc_adc_test_shnr", "rw", "RW", 4, 204, 0, 3, 0 _
            , "When misc_adc_freeze is asserted, this register sets the ADC sample-and-hold selection.", False)
        ''' <summary>
        ''' Bits 14-15 of word 206 give exactly the four selections of a 4-input mux.
        ''' </summary>
        Dim ATB_MUX_SEL As New MalibuRegisterClass("atb_mux_sel", "rw", "RW", 4, 206, 14, 2, 0 _
            , "Select for 4-input mux, common to all analog blocks.", False)
        ''' <summary>
        ''' Bits 8-13 of word 206 give 0-63.
        ''' </summary>
        Dim ATB_BLOCK_SEL As New MalibuRegisterClass("atb_block_sel", "rw", "RW", 4, 206, 8, 6, 0 _
            , "Select which analog block is active on the ATB pins. ", False)
        ''' <summary>
        ''' Bits 4-6 of word 206. Bit 7 is the only bit in word 206 with no field.
        ''' </summary>
        Dim AFED_DTB_SEL As New MalibuRegisterClass("afed_dtb_sel", "rw", "RW", 4, 206, 4, 3, 0 _
            , "Select for the AFED digital test signal.", False)
        ''' <summary>
        ''' Bits 0-3 of word 206. It has the same 4-bit width and default as ldo_trim in word 38.
        ''' </summary>
        Dim LDO_TRIM_USER As New MalibuRegisterClass("ldo_trim_user", "rw", "RW", 4, 206, 0, 4, 0 _
            , "Trim bits for VDDD 1.2 V LDO.  Resolution is 23.06mV, range is 999.84mV to 1.395V.", True)
        ''' <summary>
        ''' Bits 12-13 of word 208 give 0-3. Bits 14-15 hold no field.
        ''' </summary>
        Dim VID_DIRECT_MODE As New MalibuRegisterClass("vid_direct_mode", "rw", "RW", 4, 208, 12, 2, 0 _
            , "Provides several methods to specify the output voltage. This replaces Salem's pin_vdec_bypass and pin_vdec_trans_bypass registers. ", False)
        ''' <summary>
        ''' Bits 0-11 of word 208 give 0-4095.
        ''' </summary>
        Dim VID_DIRECT_VALUE As New MalibuRegisterClass("vid_direct_value", "rw", "RW", 4, 208, 0, 12, 0 _
            , "This value is used in harmony with vid_direct_mode.", False)
        ''' <summary>
        ''' Bits 0-11 of word 210. Bits 12-15 hold no field. It has the same 12-bit width as
        ''' force_faults in word 192.
        ''' </summary>
        Dim FAULTS_DISABLE As New MalibuRegisterClass("faults_disable", "rw", "RW", 4, 210, 0, 12, 0 _
            , "Disable one or more faults from affecting the operation of the device.", False)
        ''' <summary>
        ''' vdac_setting (146) and nvm_MRx (184) show whatever this field selects, so set it before
        ''' reading them.
        ''' </summary>
        Dim RMAP_RO_SEL As New MalibuRegisterClass("rmap_ro_sel", "rw", "RW", 4, 212, 4, 2, 0 _
            , "Mux selects for read-only values vdac_setting and nvm_MRx.", False)
        ''' <summary>
        ''' All three locks in word 212 (bits 0-2) default to 1. After reset, writes to the device
        ''' addresses, to the debug-protected registers and to TRIM are blocked until the matching
        ''' bit is cleared.
        ''' </summary>
        Dim I2C_PMB_ADDR_LOCK As New MalibuRegisterClass("i2c_pmb_addr_lock", "rw", "RW", 4, 212, 2, 1, 1 _
            , "Set this bit to prevent write access to the i2c_device_addr and pmb_device_addr registers.", False)
        ''' <summary>
        ''' Bit 1 of word 212, with a default of 1.
        ''' </summary>
        Dim DEBUG_LOCK As New MalibuRegisterClass("debug_lock", "rw", "RW", 4, 212, 1, 1, 1 _
            , "Set this bit to prevent write access to the read/write registers that follow this register.", False)
        ''' <summary>
        ''' Bit 0 of word 212, with a default of 1. With i2c_pmb_addr_lock, word 212 resets to 0x7.
        ''' </summary>
        Dim TRIM_LOCK As New MalibuRegisterClass("trim_lock", "rw", "RW", 4, 212, 0, 1, 1 _
            , "Set this bit to prevent write access to the TRIM registers.", False)
        ''' <summary>
        ''' A full word at 214.
        ''' </summary>
        Dim NVM_COMMAND As New MalibuRegisterClass("nvm_command", "rw", "RW", 4, 214, 0, 16, 0 _
            , "NVM Manager Command register.     ", False)
        ''' <summary>
        ''' Written values are compared against trim_password (word 58).
        ''' </summary>
        Dim TRIM_TRY_PASSWORD As New MalibuRegisterClass("trim_try_password", "rw", "RW", 4, 216, 0, 16, 0 _
            , "", False)
        ''' <summary>
        ''' Written values are compared against user_password (word 116).
        ''' </summary>
        Dim USER_TRY_PASSWORD As New MalibuRegisterClass("user_try_password", "rw", "RW", 4, 218, 0, 16, 0 _
            , "", False)
        ''' <summary>
        ''' The NVM test address uses bits 0-10 of this field.
        ''' </summary>
        Dim FPGA_RW_0 As New MalibuRegisterClass("fpga_rw_0", "rw", "RW", 4, 220, 0, 16, 0 _
            , "Support register for FPGA emulation platform. Used as nvm_test_addr[10:0]" _
            + " during NVM Test Program and Test Read operations.", False)
        ''' <summary>
        ''' A full word at 222.
        ''' </summary>
        Dim FPGA_RW_1 As New MalibuRegisterClass("fpga_rw_1", "rw", "RW", 4, 222, 0, 16, 0 _
            , "Support register for FPGA emulation platform. Used as nvm_test_mrr[15:0] " _
            + "during NVM Test Program and Test Read operations.", False)
        ''' <summary>
        ''' A full word at 224.
        ''' </summary>
        Dim FPGA_RW_2 As New MalibuRegisterClass("fpga_rw_2", "rw", "RW", 4, 224, 0, 16, 0 _
            , "Support register for FPGA emulation platform. Used as write/read data during NVM Test Program and Test Read operations.", False)
        ''' <summary>
        ''' Word 226 is the last RW word, and 226 + 1 = 227 = ComRWEnd.
        ''' </summary>
        Dim FPGA_RW_3 As New MalibuRegisterClass("fpga_rw_3", "rw", "RW", 4, 226, 0, 16, 0 _
            , "Support register for FPGA emulation platform. Used as write/read data during NVM Test Program and Test Read operations.", False)

        ' usrro section

        Dim PMB_REVISION As New MalibuRegisterClass("pmb_revision", "usrro", "R", 5, 246, 8, 8, 0 _
            , "PMBUS_REVISION command value.", False)
        ''' <summary>
        ''' This is the low byte of word 246. pmb_revision holds the high byte.
        ''' </summary>
        Dim PMB_CAPABILITY As New MalibuRegisterClass("pmb_capability", "usrro", "R", 5, 246, 0, 8, 0 _
            , "PMBus CAPABILITY command value.", False)
        ''' <summary>
        ''' A full word at 248.
        ''' </summary>
        Dim RTL_RELEASE_YMDD As New MalibuRegisterClass("rtl_release_ymdd", "usrro", "R", 5, 248, 0, 16, 0 _
            , "Build code: Y (6-F hex), M (1-C hex) and DD (1-31 dec).", False)
        ''' <summary>
        ''' A full word at 250.
        ''' </summary>
        Dim RTL_RELEASE_HHMM As New MalibuRegisterClass("rtl_release_hhmm", "usrro", "R", 5, 250, 0, 16, 0 _
            , "Build code: HH (1-12 dec) and MM (0-59 dec)", False)
        ''' <summary>
        ''' silicon_ver is the high byte of word 252 and product_id the low byte, so split them with
        ''' a shift of 8 and a mask of 0xFF.
        ''' </summary>
        Dim SILICON_VER As New MalibuRegisterClass("silicon_ver", "usrro", "R", 5, 252, 8, 8, 0 _
            , "Hard-wired silicon revision.", False)
        ''' <summary>
        ''' This is the low byte of word 252. Word 252 is the last USER-RO word, and 252 + 1 = 253 =
        ''' ComUserROEnd.
        ''' </summary>
        Dim PRODUCT_ID As New MalibuRegisterClass("product_id", "usrro", "R", 5, 252, 0, 8, 0 _
            , "The Product ID (same as the value stored in the NVM).", False)

        ''' <summary>
        ''' The first 54 values, 64 through 117, are every byte from ComUserStart to ComUserEnd, odd
        ''' and even. Both bytes of every USER word are therefore listed. The rest are even numbers
        ''' from 514 to 860, ascending and without duplicates; none of them lies inside any section
        ''' range declared above. List.Contains scans the whole list, so the order of entries does
        ''' not change a lookup.
        ''' </summary>
        Public isOTP As New List(Of Integer) From {64, 65, 66, 67, 68, 69, 70, 71, 72, 73, 74, 75, 76, 77, 78, 79,
             80, 81, 82, 83, 84, 85, 86, 87, 88, 89, 90, 91, 92, 93, 94, 95, 96, 97, 98, 99, 100, 101, 102, 103, 104, 105,
             106, 107, 108, 109, 110, 111, 112, 113, 114, 115, 116, 117,
             514, 516, 518, 546, 548, 554, 556, 562, 566, 576, 578, 584, 586, 588, 590, 594, 614, 618, 620, 624, 626,
             640, 642, 648, 650, 652, 654, 670, 672, 674, 682, 684, 700, 702, 704, 706, 712, 714, 752, 754, 756, 758,
             760, 762, 764, 784, 786, 790, 792, 794, 812, 814, 816, 818, 820, 822, 858, 860}


        ''' <summary>
        ''' These values are the standard PMBus command codes and must match what the device
        ''' decodes.
        ''' </summary>
        Public OPERATION As Integer = &H1
        ''' <summary>
        ''' Each code here is a Public Integer holding a one-byte command number, from 0x01 up to
        ''' 0xAE. These are separate from the register word addresses above.
        ''' </summary>
        Public ON_OFF_CONFIG As Integer = &H2
        ''' <summary>
        ''' CLEAR_FAULTS has no dictPMBusOTPRegisters entry.
        ''' </summary>
        Public CLEAR_FAULTS As Integer = &H3
        ''' <summary>
        ''' STORE_DEFAULT_ALL has no dictionary entry.
        ''' </summary>
        Public STORE_DEFAULT_ALL As Integer = &H11
        ''' <summary>
        ''' RESTORE_DEFAULT_ALL has no dictionary entry.
        ''' </summary>
        Public RESTORE_DEFAULT_ALL As Integer = &H12
        ''' <summary>
        ''' The STORE commands copy operating memory to NVM. Programming an image that is already
        ''' programmed sets nvm_program_invalid_image.
        ''' </summary>
        Public STORE_USER_ALL As Integer = &H15
        ''' <summary>
        ''' RESTORE_USER_ALL sits next to STORE_USER_ALL at 0x16, and neither has a dictionary
        ''' entry.
        ''' </summary>
        Public RESTORE_USER_ALL As Integer = &H16
        ''' <summary>
        ''' pmb_capability, the low byte of word 246, holds this command's value. CAPABILITY has no
        ''' dictionary entry.
        ''' </summary>
        Public CAPABILITY As Integer = &H19
        ''' <summary>
        ''' SMBALERT_MASK has no dictionary entry.
        ''' </summary>
        Public SMBALERT_MASK As Integer = &H1B
        ''' <summary>
        ''' VOUT_MODE is a dictionary key. Its setting fixes the resolution of voltage_out_max at
        ''' word 142.
        ''' </summary>
        Public VOUT_MODE As Integer = &H20
        ''' <summary>
        ''' Its dictionary string has sixteen '1' characters. pin_calc_vout_command at word 162
        ''' holds the pin-derived value.
        ''' </summary>
        Public VOUT_COMMAND As Integer = &H21
        ''' <summary>
        ''' VOUT_MAX is a dictionary key, and its string has sixteen '1' characters.
        ''' </summary>
        Public VOUT_MAX As Integer = &H24
        ''' <summary>
        ''' VOUT_MARGIN_HIGH is a dictionary key, and its string has sixteen '1' characters.
        ''' </summary>
        Public VOUT_MARGIN_HIGH As Integer = &H25
        ''' <summary>
        ''' VOUT_MARGIN_LOW is a dictionary key, and its string has sixteen '1' characters.
        ''' </summary>
        Public VOUT_MARGIN_LOW As Integer = &H26
        ''' <summary>
        ''' VOUT_TRANSITION_RATE is a dictionary key, and its string has sixteen '1' characters.
        ''' </summary>
        Public VOUT_TRANSITION_RATE As Integer = &H27
        ''' <summary>
        ''' Its dictionary string has '1' only in the last eight characters, unlike the VOUT
        ''' commands around it.
        ''' </summary>
        Public VOUT_SCALE_LOOP As Integer = &H29
        ''' <summary>
        ''' ton_override_pin (word 92, bit 4) makes the device take its switching frequency from
        ''' this command.
        ''' </summary>
        Public FREQUENCY_SWITCH As Integer = &H33
        ''' <summary>
        ''' vin_good at word 130, bit 4, compares VIN against the values set by this command and
        ''' VIN_OFF.
        ''' </summary>
        Public VIN_ON As Integer = &H35
        ''' <summary>
        ''' VIN_OFF is a dictionary key, and its string has '1' only in the last eight characters.
        ''' </summary>
        Public VIN_OFF As Integer = &H36
        ''' <summary>
        ''' IOUT_CAL_GAIN is a dictionary key, and its string has '1' only in the last eight
        ''' characters.
        ''' </summary>
        Public IOUT_CAL_GAIN As Integer = &H38
        ''' <summary>
        ''' IOUT_CAL_OFFSET is a dictionary key, and its string has '1' only in the last eight
        ''' characters.
        ''' </summary>
        Public IOUT_CAL_OFFSET As Integer = &H39
        ''' <summary>
        ''' VOUT_OV_FAULT_LIMIT is a dictionary key, and its string has sixteen '1' characters.
        ''' </summary>
        Public VOUT_OV_FAULT_LIMIT As Integer = &H40
        ''' <summary>
        ''' In the dictionary, each fault RESPONSE command gets a string with '1' only in the last
        ''' eight characters.
        ''' </summary>
        Public VOUT_OV_FAULT_RESPONSE As Integer = &H41
        ''' <summary>
        ''' VOUT_UV_FAULT_LIMIT is a dictionary key, and its string has sixteen '1' characters.
        ''' </summary>
        Public VOUT_UV_FAULT_LIMIT As Integer = &H44
        ''' <summary>
        ''' VOUT_UV_FAULT_RESPONSE is a dictionary key, with the same string as the other response
        ''' commands.
        ''' </summary>
        Public VOUT_UV_FAULT_RESPONSE As Integer = &H45
        ''' <summary>
        ''' ilim_docp_override_pin (word 92, bit 0) makes the device take its digital OCP threshold
        ''' from this command.
        ''' </summary>
        Public IOUT_OC_FAULT_LIMIT As Integer = &H46
        ''' <summary>
        ''' IOUT_OC_FAULT_RESPONSE is a dictionary key, with the same string as the other response
        ''' commands.
        ''' </summary>
        Public IOUT_OC_FAULT_RESPONSE As Integer = &H47
        ''' <summary>
        ''' OT_FAULT_LIMIT is a dictionary key, and its string has '1' only in the last eight
        ''' characters.
        ''' </summary>
        Public OT_FAULT_LIMIT As Integer = &H4F
        ''' <summary>
        ''' OT_FAULT_RESPONSE is a dictionary key, with the same string as the other response
        ''' commands.
        ''' </summary>
        Public OT_FAULT_RESPONSE As Integer = &H50
        ''' <summary>
        ''' OT_WARN_LIMIT is a dictionary key, and its string has '1' only in the last eight
        ''' characters.
        ''' </summary>
        Public OT_WARN_LIMIT As Integer = &H51
        ''' <summary>
        ''' VIN_OV_FAULT_LIMIT is the only dictionary entry whose string has twelve '1' characters,
        ''' "0000111111111111".
        ''' </summary>
        Public VIN_OV_FAULT_LIMIT As Integer = &H55
        ''' <summary>
        ''' VIN_OV_FAULT_RESPONSE is a dictionary key, with the same string as the other response
        ''' commands.
        ''' </summary>
        Public VIN_OV_FAULT_RESPONSE As Integer = &H56
        ''' <summary>
        ''' POWER_GOOD_ON is a dictionary key, and its string has sixteen '1' characters.
        ''' </summary>
        Public POWER_GOOD_ON As Integer = &H5E
        ''' <summary>
        ''' POWER_GOOD_OFF is a dictionary key, and its string has sixteen '1' characters.
        ''' </summary>
        Public POWER_GOOD_OFF As Integer = &H5F
        ''' <summary>
        ''' The four timing commands, TON_DELAY, TON_RISE, TOFF_DELAY and TOFF_FALL, share one
        ''' dictionary string with '1' only in the last eight characters.
        ''' </summary>
        Public TON_DELAY As Integer = &H60
        ''' <summary>
        ''' TON_RISE is 0x61, next to TON_DELAY at 0x60.
        ''' </summary>
        Public TON_RISE As Integer = &H61
        ''' <summary>
        ''' TOFF_DELAY is 0x64.
        ''' </summary>
        Public TOFF_DELAY As Integer = &H64
        ''' <summary>
        ''' TOFF_FALL is 0x65, next to TOFF_DELAY at 0x64.
        ''' </summary>
        Public TOFF_FALL As Integer = &H65
        ''' <summary>
        ''' STATUS_BYTE has no entry in dictPMBusOTPRegisters, although STATUS_WORD does.
        ''' </summary>
        Public STATUS_BYTE As Integer = &H78
        ''' <summary>
        ''' STATUS_WORD's dictionary string contains no '1'. The READ commands below share that same
        ''' string.
        ''' </summary>
        Public STATUS_WORD As Integer = &H79
        ''' <summary>
        ''' STATUS_VOUT through STATUS_CML use strings with '1' in the first eight characters only,
        ''' which is the reverse of the byte-wide setup commands above.
        ''' </summary>
        Public STATUS_VOUT As Integer = &H7A
        ''' <summary>
        ''' STATUS_IOUT uses the same dictionary string as STATUS_VOUT.
        ''' </summary>
        Public STATUS_IOUT As Integer = &H7B
        ''' <summary>
        ''' STATUS_INPUT uses the same dictionary string as STATUS_VOUT.
        ''' </summary>
        Public STATUS_INPUT As Integer = &H7C
        ''' <summary>
        ''' STATUS_TEMPERATURE uses the same dictionary string as STATUS_VOUT.
        ''' </summary>
        Public STATUS_TEMPERATURE As Integer = &H7D
        ''' <summary>
        ''' STATUS_CML uses the same dictionary string as STATUS_VOUT.
        ''' </summary>
        Public STATUS_CML As Integer = &H7E
        ''' <summary>
        ''' READ_VIN is a dictionary key, with the same string as STATUS_WORD.
        ''' </summary>
        Public READ_VIN As Integer = &H88
        ''' <summary>
        ''' READ_IIN is a dictionary key, with the same string as STATUS_WORD.
        ''' </summary>
        Public READ_IIN As Integer = &H89
        ''' <summary>
        ''' READ_VOUT is a dictionary key, with the same string as STATUS_WORD.
        ''' </summary>
        Public READ_VOUT As Integer = &H8B
        ''' <summary>
        ''' READ_IOUT is a dictionary key, with the same string as STATUS_WORD.
        ''' </summary>
        Public READ_IOUT As Integer = &H8C
        ''' <summary>
        ''' READ_TEMPERATURE_1 is a dictionary key, with the same string as STATUS_WORD.
        ''' </summary>
        Public READ_TEMPERATURE_1 As Integer = &H8D
        ''' <summary>
        ''' READ_POUT is a dictionary key, with the same string as STATUS_WORD.
        ''' </summary>
        Public READ_POUT As Integer = &H96
        ''' <summary>
        ''' READ_PIN is the last dictionary entry, which brings the dictionary to 44 keys out of the
        ''' 58 codes declared here.
        ''' </summary>
        Public READ_PIN As Integer = &H97
        ''' <summary>
        ''' pmb_revision, the high byte of word 246, holds this command's value. PMBUS_REVISION has
        ''' no dictionary entry.
        ''' </summary>
        Public PMBUS_REVISION As Integer = &H98
        ''' <summary>
        ''' pmb_mfr_id at word 108 supplies this command. MFR_ID has no dictionary entry.
        ''' </summary>
        Public MFR_ID As Integer = &H99
        ''' <summary>
        ''' pmb_mfr_model at word 112 supplies this command. MFR_MODEL has no dictionary entry.
        ''' </summary>
        Public MFR_MODEL As Integer = &H9A
        ''' <summary>
        ''' pmb_mfr_revision at word 114 supplies this command. MFR_REVISION has no dictionary
        ''' entry.
        ''' </summary>
        Public MFR_REVISION As Integer = &H9B
        ''' <summary>
        ''' IC_DEVICE_ID has no dictionary entry.
        ''' </summary>
        Public IC_DEVICE_ID As Integer = &HAD
        ''' <summary>
        ''' IC_DEVICE_REV has no dictionary entry. It is the highest code declared here.
        ''' </summary>
        Public IC_DEVICE_REV As Integer = &HAE

        ''' <summary>
        ''' Field initializers run in declaration order, so the command-code fields above must stay
        ''' declared before this dictionary. If they were moved below it, each would still be 0 when
        ''' the dictionary is built. Every key would then be 0, and Add would throw
        ''' ArgumentException on the second entry. The collection initializer calls Add for each
        ''' pair, so two commands that share a code also throw when the class is constructed. Each
        ''' key is copied as a value here, so reassigning one of the Public code fields later does
        ''' not rekey its entry.
        ''' </summary>
        Public dictPMBusOTPRegisters As New Dictionary(Of Integer, String) From {
             {OPERATION, "0000000011111111"},
     {ON_OFF_CONFIG, "0000000011111111"},
     {VOUT_MODE, "0000000011111111"},
         {VOUT_COMMAND, "1111111111111111"},
         {VOUT_MAX, "1111111111111111"},
         {VOUT_MARGIN_HIGH, "1111111111111111"},
         {VOUT_MARGIN_LOW, "1111111111111111"},
         {VOUT_TRANSITION_RATE, "1111111111111111"},
         {VOUT_SCALE_LOOP, "0000000011111111"},
         {FREQUENCY_SWITCH, "1111111111111111"},
         {VIN_ON, "0000000011111111"},
         {VIN_OFF, "0000000011111111"},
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
