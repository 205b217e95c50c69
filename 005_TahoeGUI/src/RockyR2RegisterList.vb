''' <summary>
''' Holds the register map for one chip as a single shared object, with no logic of its own. It has
''' two kinds of data: integer Start/End pairs that bound address sections, and stRegisterList
''' entries, each built from a name string and three integers. The map has a common area; an LDO
''' area whose addresses restart near zero; four loop copies placed 1024 apart from 1024 upward; and
''' four command blocks, each 512 past its loop's base. Other code reads these values through
''' RockyR2. Nothing here talks to hardware.
''' </summary>
Module RockyR2RegisterList
    ''' <summary>
    ''' Created once with the module, so every caller shares the same field objects. The fields are
    ''' ordinary Public variables, not Const, so assigning to one through RockyR2 changes it for
    ''' every later reader. A RockyR2RegisterClass built separately with New gets its own copies,
    ''' set to the same numbers.
    ''' </summary>
    Public RockyR2 As New RockyR2RegisterClass

    ''' <summary>
    ''' There is no constructor or method. The field initializers below run top to bottom on each
    ''' construction, creating a new stRegisterList per field. Source order therefore carries no
    ''' meaning beyond initialization: the entries are not sorted by address. Related fields are
    ''' sometimes declared far apart, such as GPR_RW_3 and CLK_SYNC_LTH.
    ''' </summary>
    Public Class RockyR2RegisterClass
        ''' <summary>
        ''' Section bounds are inclusive, and registers sit at even addresses. Every End value shown
        ''' has a field at exactly that address (CNFG_GPR_2 at 2, USER_PASSWORD at 58, FPGA_RW_5 at
        ''' 152). So a section holds (End-Start)/2+1 registers: here (2-0)/2+1 = 2. Code walking a
        ''' section must use &lt;= End with a step of 2, or it skips the last register.
        ''' </summary>
        Public ComCnfgStart As Integer = 0
        Public ComCnfgEnd As Integer = 2
        ''' <summary>
        ''' The trim section runs 8, 10, 12, 14, 16, 18, which is six registers. No common field
        ''' uses 4 or 6. Those two numbers belong to the LDO trim section instead (GPR_LDO_TRIM_0
        ''' and LDO_SOURCE_IREPORT_OFFSET at 4).
        ''' </summary>
        Public ComTrimStart As Integer = 8
        Public ComTrimEnd As Integer = 18
        ''' <summary>
        ''' The common user section spans (58-32)/2+1 = 14 registers. It holds the I2C and PMB
        ''' address fields, the general-purpose user fields, the manufacturer words and
        ''' USER_PASSWORD, which is the last register at 58.
        ''' </summary>
        Public ComUserStart As Integer = 32
        Public ComUserEnd As Integer = 58
        ''' <summary>
        ''' The read-only status section spans (108-80)/2+1 = 15 registers. The LDO section reuses
        ''' 80 and 82 with a different bit layout, so the number 80 alone does not say which field
        ''' is meant.
        ''' </summary>
        Public ComROStart As Integer = 80
        Public ComROEnd As Integer = 108
        ''' <summary>
        ''' The read/write section spans (152-112)/2+1 = 21 registers. Its last three fields run
        ''' contiguously: FPGA_RW_0 through FPGA_RW_5 fill 142 to 152.
        ''' </summary>
        Public ComRWStart As Integer = 112
        Public ComRWEnd As Integer = 152
        ''' <summary>
        ''' This pair sits far above the other common sections and covers only 250 and 252. 250
        ''' holds GPR_RO_USR_0, and 252 is split between SILICON_VER (low byte) and PRODUCT_ID (high
        ''' byte).
        ''' </summary>
        Public ComUserROStart As Integer = 250
        Public ComUserROEnd As Integer = 252
        ''' <summary>
        ''' Loop bounds are offsets within one loop, not absolute addresses. Adding 1024 gives the
        ''' L0 values (LoopUserStart 32 becomes L0_UserStart 1056), and 2048, 3072 and 4096 give L1,
        ''' L2 and L3. Sizes: trim (6-0)/2+1 = 4 registers, user (42-32)/2+1 = 6, read-only 4,
        ''' read/write 2.
        ''' </summary>
        Public LoopTrimStart As Integer = 0
        Public LoopTrimEnd As Integer = 6
        Public LoopUserStart As Integer = 32
        Public LoopUserEnd As Integer = 42
        Public LoopROStart As Integer = 80
        Public LoopROEnd As Integer = 86
        Public LoopRWStart As Integer = 112
        Public LoopRWEnd As Integer = 114
        ''' <summary>
        ''' Each L0 bound equals the matching Loop bound plus 1024 (LoopROEnd 86 gives L0_ROEnd
        ''' 1110). Nothing computes one from the other. Changing a Loop bound without the four
        ''' absolute copies leaves them out of step with each other and with the per-loop fields,
        ''' which use absolute addresses.
        ''' </summary>
        Public L0_TrimStart As Integer = 1024
        Public L0_TrimEnd As Integer = 1030
        Public L0_UserStart As Integer = 1056
        Public L0_UserEnd As Integer = 1066
        Public L0_ROStart As Integer = 1104
        Public L0_ROEnd As Integer = 1110
        Public L0_RWStart As Integer = 1136
        Public L0_RWEnd As Integer = 1138
        ''' <summary>
        ''' L1 bounds are the Loop values plus 2048, or equivalently the L0 values plus 1024:
        ''' L0_TrimStart 1024 becomes L1_TrimStart 2048.
        ''' </summary>
        Public L1_TrimStart As Integer = 2048
        Public L1_TrimEnd As Integer = 2054
        Public L1_UserStart As Integer = 2080
        Public L1_UserEnd As Integer = 2090
        Public L1_ROStart As Integer = 2128
        Public L1_ROEnd As Integer = 2134
        Public L1_RWStart As Integer = 2160
        Public L1_RWEnd As Integer = 2162
        ''' <summary>
        ''' L2 bounds are the Loop values plus 3072. L2_UserStart 3104 = 32 + 3072, matching the
        ''' L2_IIN_OFFSET and L2_KPOLE1 entries at 3104.
        ''' </summary>
        Public L2_TrimStart As Integer = 3072
        Public L2_TrimEnd As Integer = 3078
        Public L2_UserStart As Integer = 3104
        Public L2_UserEnd As Integer = 3114
        Public L2_ROStart As Integer = 3152
        Public L2_ROEnd As Integer = 3158
        Public L2_RWStart As Integer = 3184
        Public L2_RWEnd As Integer = 3186
        ''' <summary>
        ''' L3 bounds are the Loop values plus 4096, and L3_RWEnd 4210 is the highest loop register.
        ''' The L3 command entries reach 5050, above every bound in this class, because no Start/End
        ''' pair covers any command block.
        ''' </summary>
        Public L3_TrimStart As Integer = 4096
        Public L3_TrimEnd As Integer = 4102
        Public L3_UserStart As Integer = 4128
        Public L3_UserEnd As Integer = 4138
        Public L3_ROStart As Integer = 4176
        Public L3_ROEnd As Integer = 4182
        Public L3_RWStart As Integer = 4208
        Public L3_RWEnd As Integer = 4210
        ''' <summary>
        ''' The LDO bounds reuse low numbers also used by the common and loop sections: 0, 32, 80
        ''' and 112. For example, 112 is both the common GPR_RW_0 register and the LDO GPR_LDO_RW_0
        ''' register. LdoUserStart equals LdoUserEnd, so the LDO user section is the single register
        ''' at 32.
        ''' </summary>
        Public LdoTrimStart As Integer = 0
        Public LdoTrimEnd As Integer = 4
        Public LdoUserStart As Integer = 32
        Public LdoUserEnd As Integer = 32
        Public LdoROStart As Integer = 80
        Public LdoROEnd As Integer = 82
        Public LdoRWStart As Integer = 112
        Public LdoRWEnd As Integer = 114

        ''' <summary>
        ''' Each entry passes a name string and three integers. The first integer lies inside one of
        ''' the sections above: 56 falls in ComUser 32..58. The last two read as a starting bit and
        ''' a bit count within a 16-bit register. At 56 they tile all 16 bits: GPR_USR_3 takes bits
        ''' 0-1, PMB_PEC_MODE 2-3, four one-bit flags 4-7, GPR_USR_4 8-9, AUTO_LOW_POWER_EN 10, and
        ''' this field 11 with count 5 (11+5 = 16).
        ''' </summary>
        Public DISABLE_OUTPUT As New stRegisterList("disable_output", 56, 11, 5)
        ''' <summary>
        ''' Register 34 is fully used. The two pad threshold flags take bits 0 and 1, then
        ''' SW_A_USE_INTERNAL_DRIVER 2, COMBINE_OUTPUTS_C_D 3, the three POR flags 4-6, TELEMETRY_BW
        ''' 7-9, INT_DR_MIN_PW 10-12 and EXT_DR_MIN_PW 13-15. Widening any one of them would overlap
        ''' its neighbour.
        ''' </summary>
        Public POR_SLEEP_MODE_EN As New stRegisterList("por_sleep_mode_en", 34, 6, 1)
        ''' <summary>
        ''' ECS_SCALE and ECS_OFFSET_REF_CODE split register 38 into an upper and a lower byte. Each
        ''' holds raw values 0..255.
        ''' </summary>
        Public ECS_SCALE As New stRegisterList("ecs_scale", 38, 8, 8)
        ''' <summary>
        ''' This field takes 10 bits from bit 6, reaching the top bit (6+10 = 16), so its raw range
        ''' is 0..1023. A2D_VINDIV_LV_SEL uses bits 0-3 of the same register 102. Bits 4-5 of 102
        ''' have no entry.
        ''' </summary>
        Public A2D_LSADC_OUTPUT_DLY As New stRegisterList("a2d_lsadc_output_dly", 102, 6, 10)
        Public A2D_VINDIV_LV_SEL As New stRegisterList("a2d_vindiv_lv_sel", 102, 0, 4)
        ''' <summary>
        ''' Register 120 is shared by six entries. NVM_TEST_RP_MAX is bit 0, GPR_RW_7 bits 1-4,
        ''' ANALOG_MUX_SEL 5-6, ANALOG_TB_EN 7, GPR_RW_8 8-9 and ANALOG_TB_SEL 10-15. Together they
        ''' cover all 16 bits.
        ''' </summary>
        Public ANALOG_MUX_SEL As New stRegisterList("analog_mux_sel", 120, 5, 2)
        Public ANALOG_TB_EN As New stRegisterList("analog_tb_en", 120, 7, 1)
        Public ANALOG_TB_SEL As New stRegisterList("analog_tb_sel", 120, 10, 6)
        ''' <summary>
        ''' The four ANALOG_TEST_CTRL entries occupy 122 and 124 as byte halves: A and C in bits
        ''' 0-7, B and D in bits 8-15. Each register therefore carries two of these fields.
        ''' </summary>
        Public ANALOG_TEST_CTRL_A As New stRegisterList("analog_test_ctrl_a", 122, 0, 8)
        Public ANALOG_TEST_CTRL_B As New stRegisterList("analog_test_ctrl_b", 122, 8, 8)
        Public ANALOG_TEST_CTRL_C As New stRegisterList("analog_test_ctrl_c", 124, 0, 8)
        Public ANALOG_TEST_CTRL_D As New stRegisterList("analog_test_ctrl_d", 124, 8, 8)
        ''' <summary>
        ''' Register 14 is fully used. BGAP_CURVATURE_CORRECTION_EN is bit 0, GPR_TRIM_0 bit 1,
        ''' RDSON_TC0 bits 2-7, GPR_TRIM_1 bits 8-9 and RDSON_TC1 bits 10-15. Both RDSON fields are
        ''' 6 bits wide, giving a raw range of 0..63.
        ''' </summary>
        Public BGAP_CURVATURE_CORRECTION_EN As New stRegisterList("bgap_curvature_correction_en", 14, 0, 1)
        ''' <summary>
        ''' Register 8 starts the trim section. VCC_UV_TH is bit 0, TRIM_SYNC_ENABLE bit 1,
        ''' BGAP_DECODE bits 2-3 and BGAP_TS 4-7. PRODUCT_ID_OTP takes the high byte, a
        ''' byte-for-byte counterpart in width to PRODUCT_ID at 252.
        ''' </summary>
        Public BGAP_DECODE As New stRegisterList("bgap_decode", 8, 2, 2)
        Public BGAP_TS As New stRegisterList("bgap_ts", 8, 4, 4)
        ''' <summary>
        ''' CHIP_ENABLES takes bits 3-7 of status register 80, alongside VCC_UV_FAULT (1),
        ''' LOW_SPEED_PBAL_SATURATION (2), OSC_TRIM_PASS (8), VDRV_UV (9), MISC_ADC_RFLAG (10-11)
        ''' and MADC_ADDR_FILT (12-15). Bit 0 has no common entry. The LDO list places
        ''' LDO_FAIL_CODE_STICKY over bits 0-7 of its own 80.
        ''' </summary>
        Public CHIP_ENABLES As New stRegisterList("chip_enables", 80, 3, 5)
        ''' <summary>
        ''' CLK_SYNC_HYS is one of eight entries at 126, declared in scattered order. Reading by bit
        ''' position: DTB_ENABLE 0, DTB_DATA_SEL 1-7, DTB_CLK_SEL 8-9, FORCE_INITIAL_MEASURE 10,
        ''' FORCE_INITIAL_MUX 11, CLK_SYNC_LTH 12-13, this bit 14 and TRIM_CLOCK_EN 15.
        ''' </summary>
        Public CLK_SYNC_HYS As New stRegisterList("clk_sync_hys", 126, 14, 1)
        ''' <summary>
        ''' These entries fill the two configuration registers, the whole ComCnfg section. At 0 they
        ''' are CNFG_GPR_0 bits 0-3, CNFG_NVM_PROG_MAX 4-7 and CNFG_GPR_1 8-15. At 2 they are
        ''' CNFG_RESERVED in the low byte and CNFG_GPR_2 in the high byte.
        ''' </summary>
        Public CNFG_GPR_0 As New stRegisterList("cnfg_gpr_0", 0, 0, 4)
        Public CNFG_GPR_1 As New stRegisterList("cnfg_gpr_1", 0, 8, 8)
        Public CNFG_GPR_2 As New stRegisterList("cnfg_gpr_2", 2, 8, 8)
        Public CNFG_NVM_PROG_MAX As New stRegisterList("cnfg_nvm_prog_max", 0, 4, 4)
        Public CNFG_RESERVED As New stRegisterList("cnfg_reserved", 2, 0, 8)
        Public COMBINE_OUTPUTS_C_D As New stRegisterList("combine_outputs_c_d", 34, 3, 1)
        ''' <summary>
        ''' Register 40 is fully used. ECS_OVERRIDE_OFFSET is bit 0, LOW_SPEED_PBAL_EN 1 and
        ''' LDO_IIN_BIAS_CURRENT 2-7. GLOBAL_FAULT_EN, SST_OFF_AT_0V and this bit follow at 8-10,
        ''' then the I2C flags fill 11-15. These entries are spread across the file, so check the
        ''' others before moving one.
        ''' </summary>
        Public CYA_SST_ENABLE_STARTUP_SAMPLE_PULSES As New stRegisterList("cya_sst_enable_startup_sample_pulses", 40, 10, 1)
        Public D2A_IRS_DISABLE_INTERNAL_REGULATOR As New stRegisterList("d2a_irs_disable_internal_regulator", 36, 3, 1)
        Public D2A_LSADC_BIASCTRL As New stRegisterList("d2a_lsadc_biasctrl", 132, 5, 3)
        Public D2A_LSADC_OPM As New stRegisterList("d2a_lsadc_opm", 132, 3, 2)
        ''' <summary>
        ''' DFT_MODE takes the top four bits of 118. NVM_TEST_SLP_MR uses bits 0-7 and
        ''' NVM_TEST_IPS_MPP bits 8-11. Those two name strings keep their capital suffixes, so a
        ''' case-sensitive lookup must use "nvm_test_slp_MR" and "nvm_test_ips_MPP" exactly.
        ''' </summary>
        Public DFT_MODE As New stRegisterList("dft_mode", 118, 12, 4)
        Public DTB_CLK_SEL As New stRegisterList("dtb_clk_sel", 126, 8, 2)
        Public DTB_DATA_OUT As New stRegisterList("dtb_data_out", 106, 0, 8)
        Public DTB_DATA_SEL As New stRegisterList("dtb_data_sel", 126, 1, 7)
        Public DTB_ENABLE As New stRegisterList("dtb_enable", 126, 0, 1)
        Public ECS_OFFSET_REF_CODE As New stRegisterList("ecs_offset_ref_code", 38, 0, 8)
        Public ECS_OVERRIDE_OFFSET As New stRegisterList("ecs_override_offset", 40, 0, 1)
        ''' <summary>
        ''' FILTERED_MTP_CODE is 12 bits starting at bit 4, a raw range of 0..4095. MADC_MTP_FILT
        ''' fills the low four bits of the same register 92.
        ''' </summary>
        Public FILTERED_MTP_CODE As New stRegisterList("filtered_mtp_code", 92, 4, 12)
        Public FORCE_COMP_EN As New stRegisterList("force_comp_en", 116, 14, 1)
        Public FORCE_INITIAL_MEASURE As New stRegisterList("force_initial_measure", 126, 10, 1)
        Public FORCE_INITIAL_MUX As New stRegisterList("force_initial_mux", 126, 11, 1)
        Public FORCE_NVM_TRIM_LOADED As New stRegisterList("force_nvm_trim_loaded", 112, 7, 1)
        Public FORCE_NVM_USER_LOADED As New stRegisterList("force_nvm_user_loaded", 112, 6, 1)
        Public FORCE_OVP_UVPB As New stRegisterList("force_ovp_uvpb", 116, 13, 1)
        Public FORCE_VBOOT As New stRegisterList("force_vboot", 116, 15, 1)
        Public FPGA_RO As New stRegisterList("fpga_ro", 108, 0, 8)
        Public FPGA_RO_SEL As New stRegisterList("fpga_ro_sel", 134, 5, 3)
        ''' <summary>
        ''' GPR_RO_USR_0 is the only entry at 250 and spans the full 16 bits (start 0, count 16), a
        ''' raw range of 0..65535.
        ''' </summary>
        Public GPR_RO_USR_0 As New stRegisterList("gpr_ro_usr_0", 250, 0, 16)
        ''' <summary>
        ''' The GPR_RW numbers in the names are not consecutive. There is no GPR_RW_2, _4 or _5, and
        ''' GPR_RW_3 is declared much further down at 114. At 112 these two-bit fields share the
        ''' register with the clock-source flags (2, 3), the NVM-loaded overrides (6, 7) and the
        ''' test and scan flags (13, 14).
        ''' </summary>
        Public GPR_RW_0 As New stRegisterList("gpr_rw_0", 112, 0, 2)
        Public GPR_RW_1 As New stRegisterList("gpr_rw_1", 112, 4, 2)
        ''' <summary>
        ''' GPR_RW_10 takes bits 0-4 of 134, FPGA_RO_SEL 5-7 and GPR_RW_11 8-11. Four one-bit lock
        ''' and override flags declared elsewhere fill bits 12-15.
        ''' </summary>
        Public GPR_RW_10 As New stRegisterList("gpr_rw_10", 134, 0, 5)
        Public GPR_RW_11 As New stRegisterList("gpr_rw_11", 134, 8, 4)
        Public GPR_RW_6 As New stRegisterList("gpr_rw_6", 116, 8, 2)
        Public GPR_RW_7 As New stRegisterList("gpr_rw_7", 120, 1, 4)
        Public GPR_RW_8 As New stRegisterList("gpr_rw_8", 120, 8, 2)
        Public GPR_RW_9 As New stRegisterList("gpr_rw_9", 132, 0, 3)
        Public GPR_TRIM_0 As New stRegisterList("gpr_trim_0", 14, 1, 1)
        Public GPR_TRIM_1 As New stRegisterList("gpr_trim_1", 14, 8, 2)
        Public GPR_TRIM_2 As New stRegisterList("gpr_trim_2", 16, 4, 2)
        ''' <summary>
        ''' Register 32 is shared with the 7-bit address fields declared near the end of the list.
        ''' GPR_USR_0 is bit 0, I2C_DEVICE_ADDR bits 1-7, GPR_USR_1 bit 8 and PMB_DEVICE_ADDR bits
        ''' 9-15.
        ''' </summary>
        Public GPR_USR_0 As New stRegisterList("gpr_usr_0", 32, 0, 1)
        Public GPR_USR_1 As New stRegisterList("gpr_usr_1", 32, 8, 1)
        Public GPR_USR_3 As New stRegisterList("gpr_usr_3", 56, 0, 2)
        Public GPR_USR_4 As New stRegisterList("gpr_usr_4", 56, 8, 2)
        Public HSADC_EXT_CLK As New stRegisterList("hsadc_ext_clk", 112, 2, 1)
        ''' <summary>
        ''' Register 36 is fully used. ICS_OCP_RETRY_LIMIT takes bits 0-2, then five enable flags
        ''' fill 3-7. The four two-bit protect fields, declared much later, take 8-9, 10-11, 12-13
        ''' and 14-15.
        ''' </summary>
        Public ICS_OCP_RETRY_LIMIT As New stRegisterList("ics_ocp_retry_limit", 36, 0, 3)
        Public ICS_TRIM_ON As New stRegisterList("ics_trim_on", 114, 2, 1)
        Public IR_DEBUG_LOCK As New stRegisterList("ir_debug_lock", 134, 14, 1)
        Public IS_INPUT_NULL As New stRegisterList("is_input_null", 114, 6, 1)
        Public LOW_SPEED_PBAL_SATURATION As New stRegisterList("low_speed_pbal_saturation", 80, 2, 1)
        Public LSADC_EXT_CLK As New stRegisterList("lsadc_ext_clk", 112, 3, 1)
        Public MADC_ADDR_FILT As New stRegisterList("madc_addr_filt", 80, 12, 4)
        Public MADC_MTP_FILT As New stRegisterList("madc_mtp_filt", 92, 0, 4)
        Public MADC_TEST_BYPASS As New stRegisterList("madc_test_bypass", 116, 12, 1)
        ''' <summary>
        ''' Register 116 is fully used. MISC_ADC_FREEZE is bit 0, MISC_ADC_TEMP_SEL bit 1,
        ''' MISC_ADC_SEL 2-7, GPR_RW_6 8-9 and TEMPERATURE_5U_SEL 10-11, followed by four single-bit
        ''' flags at 12-15.
        ''' </summary>
        Public MISC_ADC_FREEZE As New stRegisterList("misc_adc_freeze", 116, 0, 1)
        Public MISC_ADC_OFFSET As New stRegisterList("misc_adc_offset", 12, 1, 7)
        Public MISC_ADC_RFLAG As New stRegisterList("misc_adc_rflag", 80, 10, 2)
        Public MISC_ADC_SC As New stRegisterList("misc_adc_sc", 12, 8, 8)
        Public MISC_ADC_SEL As New stRegisterList("misc_adc_sel", 116, 2, 6)
        Public MISC_ADC_TEMP_SEL As New stRegisterList("misc_adc_temp_sel", 116, 1, 1)
        ''' <summary>
        ''' The NVM status word at 84 is fully used. The soak count takes bits 0-3, four one-bit
        ''' fail flags take 4-7 and NVM_CALC_CRC takes the high byte.
        ''' </summary>
        Public NVM_ARRAY_CLEAN_FAIL As New stRegisterList("nvm_array_clean_fail", 84, 6, 1)
        Public NVM_CALC_CRC As New stRegisterList("nvm_calc_crc", 84, 8, 8)
        Public NVM_CNFG_LOADED As New stRegisterList("nvm_cnfg_loaded", 82, 15, 1)
        ''' <summary>
        ''' NVM_COMMAND, TRIM_TRY_PASSWORD and USER_TRY_PASSWORD occupy three consecutive full
        ''' registers: 136, 138 and 140.
        ''' </summary>
        Public NVM_COMMAND As New stRegisterList("nvm_command", 136, 0, 16)
        ''' <summary>
        ''' Register 82 is only partly covered in the common map. NVM_READ_NO_IMAGE is bit 3,
        ''' NVM_USER_IMAGE_SEL 4-7, NVM_CRC_ERR 9-11 and the three loaded flags 13-15. Bits 0-2, 8
        ''' and 12 have no common entry.
        ''' </summary>
        Public NVM_CRC_ERR As New stRegisterList("nvm_crc_err", 82, 9, 3)
        Public NVM_NUM_USER_IMAGES As New stRegisterList("nvm_num_user_images", 86, 2, 6)
        Public NVM_PROG_FAIL As New stRegisterList("nvm_prog_fail", 84, 4, 1)
        Public NVM_PROG_INVALID_IMAGE As New stRegisterList("nvm_prog_invalid_image", 84, 5, 1)
        Public NVM_PROG_SOAK_CNT As New stRegisterList("nvm_prog_soak_cnt", 84, 0, 4)
        Public NVM_PTR_CNFG As New stRegisterList("nvm_ptr_cnfg", 86, 11, 5)
        Public NVM_PTR_TRIM As New stRegisterList("nvm_ptr_trim", 86, 8, 3)
        ''' <summary>
        ''' The MSB half sits at the lower address, 88, and the LSB half at 90. Both are full 16-bit
        ''' fields. If a caller joins them with the MSB as the high word, MSB 0x0001 and LSB 0x0002
        ''' give 0x00010002.
        ''' </summary>
        Public NVM_PTR_USER_LSB As New stRegisterList("nvm_ptr_user_lsb", 90, 0, 16)
        Public NVM_PTR_USER_MSB As New stRegisterList("nvm_ptr_user_msb", 88, 0, 16)
        Public NVM_READ_NO_IMAGE As New stRegisterList("nvm_read_no_image", 82, 3, 1)
        Public NVM_TEST_IPS_MPP As New stRegisterList("nvm_test_ips_MPP", 118, 8, 4)
        Public NVM_TEST_OP_ERR As New stRegisterList("nvm_test_op_err", 84, 7, 1)
        Public NVM_TEST_RP_MAX As New stRegisterList("nvm_test_rp_max", 120, 0, 1)
        Public NVM_TEST_SLP_MR As New stRegisterList("nvm_test_slp_MR", 118, 0, 8)
        Public NVM_TRIM_LOADED As New stRegisterList("nvm_trim_loaded", 82, 14, 1)
        Public NVM_USER_IMAGE_SEL As New stRegisterList("nvm_user_image_sel", 82, 4, 4)
        Public NVM_USER_LOADED As New stRegisterList("nvm_user_loaded", 82, 13, 1)
        Public OSC_TRIM_EN As New stRegisterList("osc_trim_en", 114, 3, 1)
        Public OSC_TRIM_PASS As New stRegisterList("osc_trim_pass", 80, 8, 1)
        ''' <summary>
        ''' PMB_CAPABILITY covers only the high byte of 104. No entry uses bits 0-7 there.
        ''' </summary>
        Public PMB_CAPABILITY As New stRegisterList("pmb_capability", 104, 8, 8)
        Public PMB_NAK_WHILE_NVM_BUSY As New stRegisterList("pmb_nak_while_nvm_busy", 56, 5, 1)
        Public PMB_REVISION As New stRegisterList("pmb_revision", 106, 8, 8)
        Public POR_ARMING_CLK_EN As New stRegisterList("por_arming_clk_en", 34, 4, 1)
        Public POR_STANDBY_MODE_EN As New stRegisterList("por_standby_mode_en", 34, 5, 1)
        ''' <summary>
        ''' POWER_DOWNS_0 and _1 are full words at 128 and 130. POWER_DOWNS_2 takes only the high
        ''' byte of 132, whose low byte is split among GPR_RW_9 (0-2), D2A_LSADC_OPM (3-4) and
        ''' D2A_LSADC_BIASCTRL (5-7).
        ''' </summary>
        Public POWER_DOWNS_0 As New stRegisterList("power_downs_0", 128, 0, 16)
        Public POWER_DOWNS_1 As New stRegisterList("power_downs_1", 130, 0, 16)
        Public POWER_DOWNS_2 As New stRegisterList("power_downs_2", 132, 8, 8)
        ''' <summary>
        ''' PRODUCT_ID and SILICON_VER split 252, the last register of the common user read-only
        ''' section, into high and low bytes.
        ''' </summary>
        Public PRODUCT_ID As New stRegisterList("product_id", 252, 8, 8)
        Public PRODUCT_ID_OTP As New stRegisterList("product_id_otp", 8, 8, 8)
        Public PROG_PW As New stRegisterList("prog_pw", 114, 8, 8)
        ''' <summary>
        ''' Register 16 is fully used. Q2_VT is bits 0-3, GPR_TRIM_2 4-5, VCC_OFFSET 6-10 and
        ''' TEMPERATURE_OFFSET 11-15, the last declared much later in the list.
        ''' </summary>
        Public Q2_VT As New stRegisterList("q2_vt", 16, 0, 4)
        Public RDSON_TC0 As New stRegisterList("rdson_tc0", 14, 2, 6)
        Public RDSON_TC1 As New stRegisterList("rdson_tc1", 14, 10, 6)
        Public REF_CLOCK_EN As New stRegisterList("ref_clock_en", 114, 4, 1)
        ''' <summary>
        ''' RO_SALERT takes bits 2-6 of 94 and TEMPERATURE_VALUE_0 bits 7-15. TEMPERATURE_VALUE_1
        ''' uses the same 9-bit slot at 96, so both readings have a raw range of 0..511.
        ''' </summary>
        Public RO_SALERT As New stRegisterList("ro_salert", 94, 2, 5)
        Public RST_IS_NULL As New stRegisterList("rst_is_null", 12, 0, 1)
        Public SCAN_MODE_EN As New stRegisterList("scan_mode_en", 112, 14, 1)
        Public SILICON_VER As New stRegisterList("silicon_ver", 252, 0, 8)
        Public SOFT_RESET As New stRegisterList("soft_reset", 114, 7, 1)
        Public SST_OFF_AT_0V As New stRegisterList("sst_off_at_0v", 40, 9, 1)
        ''' <summary>
        ''' The name string keeps the capital "SW_A" prefix even though the other common names are
        ''' lower case. Any code matching names must use it exactly as written.
        ''' </summary>
        Public SW_A_USE_INTERNAL_DRIVER As New stRegisterList("SW_A_use_internal_driver", 34, 2, 1)
        Public USR_SYNC_ENABLE As New stRegisterList("usr_sync_enable", 36, 4, 1)
        ''' <summary>
        ''' Declared out of address order. It belongs between FORCE_INITIAL_MUX (bit 11) and
        ''' CLK_SYNC_HYS (bit 14) at 126.
        ''' </summary>
        Public CLK_SYNC_LTH As New stRegisterList("clk_sync_lth", 126, 12, 2)
        Public SYNC_IN_RANGE As New stRegisterList("sync_in_range", 100, 0, 1)
        Public SYNC_STATE As New stRegisterList("sync_state", 100, 1, 2)
        Public TEMPERATURE_5U_SEL As New stRegisterList("temperature_5u_sel", 116, 10, 2)
        Public TEMPERATURE_VALUE_0 As New stRegisterList("temperature_value_0", 94, 7, 9)
        Public TEMPERATURE_VALUE_1 As New stRegisterList("temperature_value_1", 96, 7, 9)
        Public TEST_IN_PROGRESS As New stRegisterList("test_in_progress", 112, 13, 1)
        Public TEST_RST_IS_NULL As New stRegisterList("test_rst_is_null", 114, 5, 1)
        ''' <summary>
        ''' TOTAL_INPUT_POWER takes 13 bits from bit 3 (3+13 = 16), a raw range of 0..8191.
        ''' SYNC_IN_RANGE (bit 0) and SYNC_STATE (bits 1-2) complete register 100.
        ''' </summary>
        Public TOTAL_INPUT_POWER As New stRegisterList("total_input_power", 100, 3, 13)
        Public TRIM_CLOCK_EN As New stRegisterList("trim_clock_en", 126, 15, 1)
        Public TRIM_OSC As New stRegisterList("trim_osc", 10, 0, 8)
        ''' <summary>
        ''' TRIM_PASSWORD fills the full register 18, the end of the trim section.
        ''' TRIM_PASSWORD_CORRECT is bit 14 of 108, next to USER_PASSWORD_CORRECT at bit 15, while
        ''' FPGA_RO holds 108's low byte.
        ''' </summary>
        Public TRIM_PASSWORD As New stRegisterList("trim_password", 18, 0, 16)
        Public TRIM_PASSWORD_CORRECT As New stRegisterList("trim_password_correct", 108, 14, 1)
        Public TRIM_PREC_RES As New stRegisterList("trim_prec_res", 10, 8, 8)
        Public TRIM_SYNC_ENABLE As New stRegisterList("trim_sync_enable", 8, 1, 1)
        Public USER_PASSWORD_CORRECT As New stRegisterList("user_password_correct", 108, 15, 1)
        Public VCC_OFFSET As New stRegisterList("vcc_offset", 16, 6, 5)
        Public VCC_UV_FAULT As New stRegisterList("vcc_uv_fault", 80, 1, 1)
        Public VCC_UV_TH As New stRegisterList("vcc_uv_th", 8, 0, 1)
        ''' <summary>
        ''' VCC_VALUE and VDRV_VALUE split 98 into high and low bytes, each with a raw range of
        ''' 0..255.
        ''' </summary>
        Public VCC_VALUE As New stRegisterList("vcc_value", 98, 8, 8)
        Public VDRV_UV As New stRegisterList("vdrv_uv", 80, 9, 1)
        Public VDRV_VALUE As New stRegisterList("vdrv_value", 98, 0, 8)
        Public GLOBAL_FAULT_EN As New stRegisterList("global_fault_en", 40, 8, 1)
        Public VCC_UV_EN As New stRegisterList("vcc_uv_en", 36, 7, 1)
        Public VDRV_UV_EN As New stRegisterList("vdrv_uv_en", 36, 6, 1)
        Public VCPU_HIGH_RELEASE_EN As New stRegisterList("vcpu_high_release_en", 36, 5, 1)
        ''' <summary>
        ''' The FPGA_RW entries fill 142 to 150 as full words. FPGA_RW_5 at 152 holds only bits 0-7,
        ''' and 152 is ComRWEnd.
        ''' </summary>
        Public FPGA_RW_0 As New stRegisterList("fpga_rw_0", 142, 0, 16)
        Public FPGA_RW_1 As New stRegisterList("fpga_rw_1", 144, 0, 16)
        Public FPGA_RW_2 As New stRegisterList("fpga_rw_2", 146, 0, 16)
        Public FPGA_RW_3 As New stRegisterList("fpga_rw_3", 148, 0, 16)
        Public FPGA_RW_4 As New stRegisterList("fpga_rw_4", 150, 0, 16)
        Public FPGA_RW_5 As New stRegisterList("fpga_rw_5", 152, 0, 8)
        ''' <summary>
        ''' GPR_RW_3 takes bits 0-1 of 114. The other entries there are ICS_TRIM_ON 2, OSC_TRIM_EN
        ''' 3, REF_CLOCK_EN 4, TEST_RST_IS_NULL 5, IS_INPUT_NULL 6, SOFT_RESET 7 and PROG_PW 8-15,
        ''' completing the register.
        ''' </summary>
        Public GPR_RW_3 As New stRegisterList("gpr_rw_3", 114, 0, 2)

        ''' <summary>
        ''' Registers 42 to 54 in the user section are full words for GPR_CUSTOMER and the PMB
        ''' manufacturer words. The exception is 46, where PMB_MFR_ID_1 has only the high byte.
        ''' </summary>
        Public GPR_CUSTOMER As New stRegisterList("gpr_customer", 42, 0, 16)
        ''' <summary>
        ''' Both device-address fields are 7 bits wide (raw 0..127): one at bits 1-7 and one at bits
        ''' 9-15 of register 32.
        ''' </summary>
        Public I2C_DEVICE_ADDR As New stRegisterList("i2c_device_addr", 32, 1, 7)
        Public PMB_DEVICE_ADDR As New stRegisterList("pmb_device_addr", 32, 9, 7)
        Public I2C_ADD_DOUT_HOLD As New stRegisterList("i2c_add_dout_hold", 40, 14, 1)
        Public PMB_TIMEOUT_DISABLE As New stRegisterList("pmb_timeout_disable", 56, 4, 1)
        Public I2C_HIGH_SPEED_MODE As New stRegisterList("i2c_high_speed_mode", 40, 15, 1)
        Public I2C_PMB_ADDR_LOCK As New stRegisterList("i2c_pmb_addr_lock", 134, 13, 1)
        Public PMB_PEC_MODE As New stRegisterList("pmb_pec_mode", 56, 2, 2)
        ''' <summary>
        ''' PMB_MFR_ID_0 is a full word at 44, and PMB_MFR_ID_1 adds 8 more bits at 46. That is 24
        ''' bits in all if they are combined. The MODEL and REVISION pairs are each two full words.
        ''' </summary>
        Public PMB_MFR_ID_0 As New stRegisterList("pmb_mfr_id_0", 44, 0, 16)
        Public PMB_MFR_ID_1 As New stRegisterList("pmb_mfr_id_1", 46, 8, 8)
        Public PMB_MFR_MODEL_0 As New stRegisterList("pmb_mfr_model_0", 48, 0, 16)
        Public PMB_MFR_MODEL_1 As New stRegisterList("pmb_mfr_model_1", 50, 0, 16)
        Public PMB_MFR_REVISION_0 As New stRegisterList("pmb_mfr_revision_0", 52, 0, 16)
        Public PMB_MFR_REVISION_1 As New stRegisterList("pmb_mfr_revision_1", 54, 0, 16)
        Public PMB_PAGE_PLUS_LATCH_NEW_PAGE As New stRegisterList("pmb_page_plus_latch_new_page", 56, 7, 1)
        Public PMB_NO_CML_ON_BUS_SCAN As New stRegisterList("pmb_no_cml_on_bus_scan", 56, 6, 1)
        Public I2C_TAKE_ADDR_FROM_EXT As New stRegisterList("i2c_take_addr_from_ext", 40, 13, 1)
        Public LDO_IIN_BIAS_CURRENT As New stRegisterList("ldo_iin_bias_current", 40, 2, 6)
        Public I2C_SCL_DEGLITCH_EN As New stRegisterList("i2c_scl_deglitch_en", 40, 11, 1)
        Public I2C_SDA_DEGLITCH_EN As New stRegisterList("i2c_sda_deglitch_en", 40, 12, 1)
        Public TEMPERATURE_OFFSET As New stRegisterList("temperature_offset", 16, 11, 5)
        Public LOW_SPEED_PBAL_EN As New stRegisterList("low_speed_pbal_en", 40, 1, 1)
        Public PAD_INPUT_THRESH_SEL As New stRegisterList("pad_input_thresh_sel", 34, 1, 1)
        Public PAD_INPUT_THRESH_SEL_FOR_ENABLE_PINS As New stRegisterList("pad_input_thresh_sel_for_enable_pins", 34, 0, 1)
        Public AUTO_LOW_POWER_EN As New stRegisterList("auto_low_power_en", 56, 10, 1)
        Public EXT_DR_MIN_PW As New stRegisterList("ext_dr_min_pw", 34, 13, 3)
        Public INT_DR_MIN_PW As New stRegisterList("int_dr_min_pw", 34, 10, 3)
        ''' <summary>
        ''' The protect controls are four two-bit fields in the upper byte of 36, each with a raw
        ''' range of 0..3. WRITE_PROTECT_FOREVER_OVERRIDE is separate, at bit 12 of 134.
        ''' </summary>
        Public READ_PROTECT_MODE As New stRegisterList("read_protect_mode", 36, 10, 2)
        Public READ_PROTECT_SECTION As New stRegisterList("read_protect_section", 36, 14, 2)
        Public TRIM_TRY_PASSWORD As New stRegisterList("trim_try_password", 138, 0, 16)
        Public USER_PASSWORD As New stRegisterList("user_password", 58, 0, 16)
        Public USER_TRY_PASSWORD As New stRegisterList("user_try_password", 140, 0, 16)
        Public WRITE_PROTECT_FOREVER_OVERRIDE As New stRegisterList("write_protect_forever_override", 134, 12, 1)
        Public WRITE_PROTECT_MODE As New stRegisterList("write_protect_mode", 36, 8, 2)
        Public WRITE_PROTECT_SECTION As New stRegisterList("write_protect_section", 36, 12, 2)
        ''' <summary>
        ''' TELEMETRY_BW covers bits 7-9 of 34, between the POR flags and INT_DR_MIN_PW.
        ''' </summary>
        Public TELEMETRY_BW As New stRegisterList("telemetry_bw", 34, 7, 3)
        Public IR_TRIM_LOCK As New stRegisterList("ir_trim_lock", 134, 15, 1)
        ''' <summary>
        ''' The per-loop entries use absolute addresses inside the L0 bounds, and their name strings
        ''' carry an "L0_" prefix. The L1, L2 and L3 lists below repeat them in the same order, with
        ''' the same bit numbers, at +1024, +2048 and +3072. For example, this field at 1064
        ''' reappears at 2088, 3112 and 4136.
        ''' </summary>
        Public L0_D2A_ECS_GAIN As New stRegisterList("L0_d2a_ecs_gain", 1064, 1, 3)
        ''' <summary>
        ''' 1066 is the last loop user register. DAC_RESOLUTION is bit 2, FINE_CST_ADJ 3-7,
        ''' IOUT_OC_LIMIT_EXT 8-11, BCC_FREQ 12 and BCC_WIDTH 13-15. Bits 0-1 have no entry.
        ''' </summary>
        Public L0_BCC_FREQ As New stRegisterList("L0_bcc_freq", 1066, 12, 1)
        Public L0_BCC_WIDTH As New stRegisterList("L0_bcc_width", 1066, 13, 3)
        ''' <summary>
        ''' Read-only register 1110 is fully covered. PS_MODE is bit 0, VIN_LOW 1, VIN_HIGH 2,
        ''' C_COMP_OUT 3, SST_CURR_STATE 4-7, GPR_LOOP_RO_1 8, VOUT_UV_FAULT_THRESH 9-11,
        ''' GPR_LOOP_RO_2 12 and VOUT_OV_FAULT_THRESH 13-15.
        ''' </summary>
        Public L0_C_COMP_OUT As New stRegisterList("L0_c_comp_out", 1110, 3, 1)
        ''' <summary>
        ''' CLEAR_STICKY_CODES is the top bit of 1136, above the 15-bit GPR_LOOP_RW_0 (bits 0-14).
        ''' The same split appears at 112 in the LDO map.
        ''' </summary>
        Public L0_CLEAR_STICKY_CODES As New stRegisterList("L0_clear_sticky_codes", 1136, 15, 1)
        Public L0_CS_AAF_EN_LOOP1 As New stRegisterList("L0_cs_aaf_en_loop1", 1138, 5, 1)
        ''' <summary>
        ''' Trim register 1024 is fully used. COARSE_VID_TRIM is bits 0-1, ICS_OCPTRIM 2-7,
        ''' ICS_CSA_GAIN 8-9 and ICS_CSA_OSTRIM 10-15.
        ''' </summary>
        Public L0_D2A_AFE_COARSE_VID_TRIM As New stRegisterList("L0_d2a_afe_coarse_vid_trim", 1024, 0, 2)
        ''' <summary>
        ''' Register 1026 holds AFE_OS_TRIM in the low byte and the two ECS gm trims at 8-11 and
        ''' 12-15. Register 1028 holds ECS_OS_TRIM 0-2, VADC_OFFSET_TRIM 3-7 and BCT_VID_TRIM 10-15,
        ''' leaving bits 8-9 unused.
        ''' </summary>
        Public L0_D2A_AFE_OS_TRIM As New stRegisterList("L0_d2a_afe_os_trim", 1026, 0, 8)
        Public L0_D2A_BCT_VID_TRIM As New stRegisterList("L0_d2a_bct_vid_trim", 1028, 10, 6)
        Public L0_D2A_ECS_GM_TRIM_G10 As New stRegisterList("L0_d2a_ecs_gm_trim_g10", 1026, 8, 4)
        Public L0_D2A_ECS_GM_TRIM_G30 As New stRegisterList("L0_d2a_ecs_gm_trim_g30", 1026, 12, 4)
        Public L0_D2A_ECS_OS_TRIM As New stRegisterList("L0_d2a_ecs_os_trim", 1028, 0, 3)
        Public L0_D2A_ICS_CSA_GAIN As New stRegisterList("L0_d2a_ics_csa_gain", 1024, 8, 2)
        Public L0_D2A_ICS_CSA_OSTRIM As New stRegisterList("L0_d2a_ics_csa_ostrim", 1024, 10, 6)
        Public L0_D2A_ICS_OCPTRIM As New stRegisterList("L0_d2a_ics_ocptrim", 1024, 2, 6)
        Public L0_D2A_LV_EN As New stRegisterList("L0_d2a_lv_en", 1064, 6, 1)
        Public L0_D2A_PWS_DRV_SEL As New stRegisterList("L0_d2a_pws_drv_sel", 1064, 0, 1)
        Public L0_D2A_PWS_DT_SEL As New stRegisterList("L0_d2a_pws_dt_sel", 1030, 5, 3)
        Public L0_DAC_RESOLUTION As New stRegisterList("L0_dac_resolution", 1066, 2, 1)
        Public L0_ECS_NULL_BELOW_200MV As New stRegisterList("L0_ecs_null_below_200mv", 1064, 7, 1)
        ''' <summary>
        ''' The two fail-code bytes split 1104: sticky codes in the low byte and non-sticky in the
        ''' high byte. The LDO fail codes follow the same split at 80.
        ''' </summary>
        Public L0_FAIL_CODE_NONSTICK As New stRegisterList("L0_fail_code_nonstick", 1104, 8, 8)
        Public L0_FAIL_CODE_STICKY As New stRegisterList("L0_fail_code_sticky", 1104, 0, 8)
        Public L0_FINE_CST_ADJ As New stRegisterList("L0_fine_cst_adj", 1066, 3, 5)
        Public L0_FORCE_PROG_PW As New stRegisterList("L0_force_prog_pw", 1138, 2, 1)
        Public L0_GPR_LOOP_RO_0 As New stRegisterList("L0_gpr_loop_ro_0", 1108, 0, 7)
        Public L0_GPR_LOOP_RO_1 As New stRegisterList("L0_gpr_loop_ro_1", 1110, 8, 1)
        Public L0_GPR_LOOP_RO_2 As New stRegisterList("L0_gpr_loop_ro_2", 1110, 12, 1)
        Public L0_GPR_LOOP_RW_0 As New stRegisterList("L0_gpr_loop_rw_0", 1136, 0, 15)
        Public L0_GPR_LOOP_TRIM_0 As New stRegisterList("L0_gpr_loop_trim_0", 1030, 4, 1)
        Public L0_GPR_LOOP_USR_0 As New stRegisterList("L0_gpr_loop_usr_0", 1058, 0, 2)
        Public L0_GPR_LOOP_USR_1 As New stRegisterList("L0_gpr_loop_usr_1", 1058, 8, 2)
        ''' <summary>
        ''' ICS_SCALE takes the high byte of 1030, the last trim register. Below it, PWS_DT_SEL uses
        ''' bits 5-7 and GPR_LOOP_TRIM_0 bit 4. Bits 0-3 have no entry.
        ''' </summary>
        Public L0_ICS_SCALE As New stRegisterList("L0_ics_scale", 1030, 8, 8)
        Public L0_IOUT_OC_FAST_RETRY As New stRegisterList("L0_iout_oc_fast_retry", 1138, 3, 1)
        Public L0_IOUT_OC_LIMIT_EXT As New stRegisterList("L0_iout_oc_limit_ext", 1066, 8, 4)
        Public L0_IOUT_STARTUP_REF_CODE As New stRegisterList("L0_iout_startup_ref_code", 1106, 8, 8)
        Public L0_KPWM As New stRegisterList("L0_kpwm", 1060, 12, 4)
        Public L0_MIN_OFF_TIME As New stRegisterList("L0_min_off_time", 1064, 5, 1)
        Public L0_PHASE_PULLDN_EN As New stRegisterList("L0_phase_pulldn_en", 1064, 4, 1)
        Public L0_POST_DE_PW As New stRegisterList("L0_post_de_pw", 1062, 8, 2)
        Public L0_PS_MODE As New stRegisterList("L0_ps_mode", 1110, 0, 1)
        Public L0_PULSE_DELAY As New stRegisterList("L0_pulse_delay", 1106, 0, 8)
        Public L0_SST_CURR_STATE As New stRegisterList("L0_sst_curr_state", 1110, 4, 4)
        Public L0_VADC_OFFSET_TRIM As New stRegisterList("L0_vadc_offset_trim", 1028, 3, 5)
        ''' <summary>
        ''' VID_DECODE is 9 bits from bit 7 of 1108, a raw range of 0..511. GPR_LOOP_RO_0 uses bits
        ''' 0-6 of the same register.
        ''' </summary>
        Public L0_VID_DECODE As New stRegisterList("L0_vid_decode", 1108, 7, 9)
        Public L0_VID_DIRECT_EN As New stRegisterList("L0_vid_direct_en", 1138, 6, 1)
        ''' <summary>
        ''' VID_DIRECT_VALUE has the same 9-bit width and position as VID_DECODE, but in read/write
        ''' register 1138. 1138 holds flags at bits 2-6 below it, and bits 0-1 have no entry.
        ''' </summary>
        Public L0_VID_DIRECT_VALUE As New stRegisterList("L0_vid_direct_value", 1138, 7, 9)
        Public L0_VIN_HIGH As New stRegisterList("L0_vin_high", 1110, 2, 1)
        Public L0_VIN_LOW As New stRegisterList("L0_vin_low", 1110, 1, 1)
        Public L0_VOUT_OV_FAULT_THRESH As New stRegisterList("L0_vout_ov_fault_thresh", 1110, 13, 3)
        Public L0_VOUT_UV_BY_ADC As New stRegisterList("L0_vout_uv_by_adc", 1138, 4, 1)
        Public L0_VOUT_UV_FAULT_THRESH As New stRegisterList("L0_vout_uv_fault_thresh", 1110, 9, 3)
        ''' <summary>
        ''' Register 1062 is fully used. VIN_UVP_EN is bit 0, DIODE_EMU_THRESH 1-3, FIXED_OVP_THRESH
        ''' 4, DIODE_EMU_PW 5-7, POST_DE_PW 8-9 and INDUCTOR_NI_THRESH 10-15.
        ''' </summary>
        Public L0_FIXED_OVP_THRESH As New stRegisterList("L0_fixed_ovp_thresh", 1062, 4, 1)
        Public L0_VIN_UVP_EN As New stRegisterList("L0_vin_uvp_en", 1062, 0, 1)
        ''' <summary>
        ''' Register 1064 is fully used. PWS_DRV_SEL is bit 0, ECS_GAIN 1-3, four single flags 4-7,
        ''' DUTYC_ADJ 8-11 and DE_OFF_TIME_ADJ 12-15.
        ''' </summary>
        Public L0_DUTYC_ADJ As New stRegisterList("L0_dutyc_adj", 1064, 8, 4)
        ''' <summary>
        ''' At 1056, IIN_OFFSET takes the low byte and KPOLE1 bits 12-15, leaving 8-11 unused. At
        ''' 1058, KP (2-7) and KI (10-15) alternate with the two-bit GPR_LOOP_USR fields at 0 and 8.
        ''' </summary>
        Public L0_IIN_OFFSET As New stRegisterList("L0_iin_offset", 1056, 0, 8)
        ''' <summary>
        ''' Register 1060 holds KD at bits 2-7, LE_TH 8-11 and KPWM 12-15. Bits 0-1 have no entry.
        ''' </summary>
        Public L0_KD As New stRegisterList("L0_kd", 1060, 2, 6)
        Public L0_KI As New stRegisterList("L0_ki", 1058, 10, 6)
        Public L0_KP As New stRegisterList("L0_kp", 1058, 2, 6)
        Public L0_KPOLE1 As New stRegisterList("L0_kpole1", 1056, 12, 4)
        Public L0_LE_TH As New stRegisterList("L0_le_th", 1060, 8, 4)
        Public L0_INDUCTOR_NI_THRESH As New stRegisterList("L0_inductor_ni_thresh", 1062, 10, 6)
        Public L0_DE_OFF_TIME_ADJ As New stRegisterList("L0_de_off_time_adj", 1064, 12, 4)
        Public L0_DIODE_EMU_PW As New stRegisterList("L0_diode_emu_pw", 1062, 5, 3)
        Public L0_DIODE_EMU_THRESH As New stRegisterList("L0_diode_emu_thresh", 1062, 1, 3)
        ''' <summary>
        ''' The L1 copy repeats the L0 list at 1024 higher. This entry is 1064 + 1024 = 2088. The
        ''' name strings change prefix to "L1_", so names stay distinct across loops.
        ''' </summary>
        Public L1_D2A_ECS_GAIN As New stRegisterList("L1_d2a_ecs_gain", 2088, 1, 3)
        Public L1_BCC_FREQ As New stRegisterList("L1_bcc_freq", 2090, 12, 1)
        Public L1_BCC_WIDTH As New stRegisterList("L1_bcc_width", 2090, 13, 3)
        Public L1_C_COMP_OUT As New stRegisterList("L1_c_comp_out", 2134, 3, 1)
        Public L1_CLEAR_STICKY_CODES As New stRegisterList("L1_clear_sticky_codes", 2160, 15, 1)
        Public L1_CS_AAF_EN_LOOP1 As New stRegisterList("L1_cs_aaf_en_loop1", 2162, 5, 1)
        Public L1_D2A_AFE_COARSE_VID_TRIM As New stRegisterList("L1_d2a_afe_coarse_vid_trim", 2048, 0, 2)
        Public L1_D2A_AFE_OS_TRIM As New stRegisterList("L1_d2a_afe_os_trim", 2050, 0, 8)
        Public L1_D2A_BCT_VID_TRIM As New stRegisterList("L1_d2a_bct_vid_trim", 2052, 10, 6)
        Public L1_D2A_ECS_GM_TRIM_G10 As New stRegisterList("L1_d2a_ecs_gm_trim_g10", 2050, 8, 4)
        Public L1_D2A_ECS_GM_TRIM_G30 As New stRegisterList("L1_d2a_ecs_gm_trim_g30", 2050, 12, 4)
        Public L1_D2A_ECS_OS_TRIM As New stRegisterList("L1_d2a_ecs_os_trim", 2052, 0, 3)
        Public L1_D2A_ICS_CSA_GAIN As New stRegisterList("L1_d2a_ics_csa_gain", 2048, 8, 2)
        Public L1_D2A_ICS_CSA_OSTRIM As New stRegisterList("L1_d2a_ics_csa_ostrim", 2048, 10, 6)
        Public L1_D2A_ICS_OCPTRIM As New stRegisterList("L1_d2a_ics_ocptrim", 2048, 2, 6)
        Public L1_D2A_LV_EN As New stRegisterList("L1_d2a_lv_en", 2088, 6, 1)
        Public L1_D2A_PWS_DRV_SEL As New stRegisterList("L1_d2a_pws_drv_sel", 2088, 0, 1)
        Public L1_D2A_PWS_DT_SEL As New stRegisterList("L1_d2a_pws_dt_sel", 2054, 5, 3)
        Public L1_DAC_RESOLUTION As New stRegisterList("L1_dac_resolution", 2090, 2, 1)
        Public L1_ECS_NULL_BELOW_200MV As New stRegisterList("L1_ecs_null_below_200mv", 2088, 7, 1)
        Public L1_FAIL_CODE_NONSTICK As New stRegisterList("L1_fail_code_nonstick", 2128, 8, 8)
        Public L1_FAIL_CODE_STICKY As New stRegisterList("L1_fail_code_sticky", 2128, 0, 8)
        Public L1_FINE_CST_ADJ As New stRegisterList("L1_fine_cst_adj", 2090, 3, 5)
        Public L1_FORCE_PROG_PW As New stRegisterList("L1_force_prog_pw", 2162, 2, 1)
        Public L1_GPR_LOOP_RO_0 As New stRegisterList("L1_gpr_loop_ro_0", 2132, 0, 7)
        Public L1_GPR_LOOP_RO_1 As New stRegisterList("L1_gpr_loop_ro_1", 2134, 8, 1)
        Public L1_GPR_LOOP_RO_2 As New stRegisterList("L1_gpr_loop_ro_2", 2134, 12, 1)
        Public L1_GPR_LOOP_RW_0 As New stRegisterList("L1_gpr_loop_rw_0", 2160, 0, 15)
        Public L1_GPR_LOOP_TRIM_0 As New stRegisterList("L1_gpr_loop_trim_0", 2054, 4, 1)
        Public L1_GPR_LOOP_USR_0 As New stRegisterList("L1_gpr_loop_usr_0", 2082, 0, 2)
        Public L1_GPR_LOOP_USR_1 As New stRegisterList("L1_gpr_loop_usr_1", 2082, 8, 2)
        Public L1_ICS_SCALE As New stRegisterList("L1_ics_scale", 2054, 8, 8)
        Public L1_IOUT_OC_FAST_RETRY As New stRegisterList("L1_iout_oc_fast_retry", 2162, 3, 1)
        Public L1_IOUT_OC_LIMIT_EXT As New stRegisterList("L1_iout_oc_limit_ext", 2090, 8, 4)
        Public L1_IOUT_STARTUP_REF_CODE As New stRegisterList("L1_iout_startup_ref_code", 2130, 8, 8)
        Public L1_KPWM As New stRegisterList("L1_kpwm", 2084, 12, 4)
        Public L1_MIN_OFF_TIME As New stRegisterList("L1_min_off_time", 2088, 5, 1)
        Public L1_PHASE_PULLDN_EN As New stRegisterList("L1_phase_pulldn_en", 2088, 4, 1)
        Public L1_POST_DE_PW As New stRegisterList("L1_post_de_pw", 2086, 8, 2)
        Public L1_PS_MODE As New stRegisterList("L1_ps_mode", 2134, 0, 1)
        Public L1_PULSE_DELAY As New stRegisterList("L1_pulse_delay", 2130, 0, 8)
        Public L1_SST_CURR_STATE As New stRegisterList("L1_sst_curr_state", 2134, 4, 4)
        Public L1_VADC_OFFSET_TRIM As New stRegisterList("L1_vadc_offset_trim", 2052, 3, 5)
        Public L1_VID_DECODE As New stRegisterList("L1_vid_decode", 2132, 7, 9)
        Public L1_VID_DIRECT_EN As New stRegisterList("L1_vid_direct_en", 2162, 6, 1)
        Public L1_VID_DIRECT_VALUE As New stRegisterList("L1_vid_direct_value", 2162, 7, 9)
        Public L1_VIN_HIGH As New stRegisterList("L1_vin_high", 2134, 2, 1)
        Public L1_VIN_LOW As New stRegisterList("L1_vin_low", 2134, 1, 1)
        Public L1_VOUT_OV_FAULT_THRESH As New stRegisterList("L1_vout_ov_fault_thresh", 2134, 13, 3)
        Public L1_VOUT_UV_BY_ADC As New stRegisterList("L1_vout_uv_by_adc", 2162, 4, 1)
        Public L1_VOUT_UV_FAULT_THRESH As New stRegisterList("L1_vout_uv_fault_thresh", 2134, 9, 3)
        Public L1_FIXED_OVP_THRESH As New stRegisterList("L1_fixed_ovp_thresh", 2086, 4, 1)
        Public L1_VIN_UVP_EN As New stRegisterList("L1_vin_uvp_en", 2086, 0, 1)
        Public L1_DUTYC_ADJ As New stRegisterList("L1_dutyc_adj", 2088, 8, 4)
        Public L1_IIN_OFFSET As New stRegisterList("L1_iin_offset", 2080, 0, 8)
        Public L1_KD As New stRegisterList("L1_kd", 2084, 2, 6)
        Public L1_KI As New stRegisterList("L1_ki", 2082, 10, 6)
        Public L1_KP As New stRegisterList("L1_kp", 2082, 2, 6)
        Public L1_KPOLE1 As New stRegisterList("L1_kpole1", 2080, 12, 4)
        Public L1_LE_TH As New stRegisterList("L1_le_th", 2084, 8, 4)
        Public L1_INDUCTOR_NI_THRESH As New stRegisterList("L1_inductor_ni_thresh", 2086, 10, 6)
        Public L1_DE_OFF_TIME_ADJ As New stRegisterList("L1_de_off_time_adj", 2088, 12, 4)
        Public L1_DIODE_EMU_PW As New stRegisterList("L1_diode_emu_pw", 2086, 5, 3)
        Public L1_DIODE_EMU_THRESH As New stRegisterList("L1_diode_emu_thresh", 2086, 1, 3)
        ''' <summary>
        ''' The L2 copy is 2048 above L0: 1064 + 2048 = 3112. Its name strings carry "L2_".
        ''' </summary>
        Public L2_D2A_ECS_GAIN As New stRegisterList("L2_d2a_ecs_gain", 3112, 1, 3)
        Public L2_BCC_FREQ As New stRegisterList("L2_bcc_freq", 3114, 12, 1)
        Public L2_BCC_WIDTH As New stRegisterList("L2_bcc_width", 3114, 13, 3)
        Public L2_C_COMP_OUT As New stRegisterList("L2_c_comp_out", 3158, 3, 1)
        Public L2_CLEAR_STICKY_CODES As New stRegisterList("L2_clear_sticky_codes", 3184, 15, 1)
        Public L2_CS_AAF_EN_LOOP1 As New stRegisterList("L2_cs_aaf_en_loop1", 3186, 5, 1)
        Public L2_D2A_AFE_COARSE_VID_TRIM As New stRegisterList("L2_d2a_afe_coarse_vid_trim", 3072, 0, 2)
        Public L2_D2A_AFE_OS_TRIM As New stRegisterList("L2_d2a_afe_os_trim", 3074, 0, 8)
        Public L2_D2A_BCT_VID_TRIM As New stRegisterList("L2_d2a_bct_vid_trim", 3076, 10, 6)
        Public L2_D2A_ECS_GM_TRIM_G10 As New stRegisterList("L2_d2a_ecs_gm_trim_g10", 3074, 8, 4)
        Public L2_D2A_ECS_GM_TRIM_G30 As New stRegisterList("L2_d2a_ecs_gm_trim_g30", 3074, 12, 4)
        Public L2_D2A_ECS_OS_TRIM As New stRegisterList("L2_d2a_ecs_os_trim", 3076, 0, 3)
        Public L2_D2A_ICS_CSA_GAIN As New stRegisterList("L2_d2a_ics_csa_gain", 3072, 8, 2)
        Public L2_D2A_ICS_CSA_OSTRIM As New stRegisterList("L2_d2a_ics_csa_ostrim", 3072, 10, 6)
        Public L2_D2A_ICS_OCPTRIM As New stRegisterList("L2_d2a_ics_ocptrim", 3072, 2, 6)
        Public L2_D2A_LV_EN As New stRegisterList("L2_d2a_lv_en", 3112, 6, 1)
        Public L2_D2A_PWS_DRV_SEL As New stRegisterList("L2_d2a_pws_drv_sel", 3112, 0, 1)
        Public L2_D2A_PWS_DT_SEL As New stRegisterList("L2_d2a_pws_dt_sel", 3078, 5, 3)
        Public L2_DAC_RESOLUTION As New stRegisterList("L2_dac_resolution", 3114, 2, 1)
        Public L2_ECS_NULL_BELOW_200MV As New stRegisterList("L2_ecs_null_below_200mv", 3112, 7, 1)
        Public L2_FAIL_CODE_NONSTICK As New stRegisterList("L2_fail_code_nonstick", 3152, 8, 8)
        Public L2_FAIL_CODE_STICKY As New stRegisterList("L2_fail_code_sticky", 3152, 0, 8)
        Public L2_FINE_CST_ADJ As New stRegisterList("L2_fine_cst_adj", 3114, 3, 5)
        Public L2_FORCE_PROG_PW As New stRegisterList("L2_force_prog_pw", 3186, 2, 1)
        Public L2_GPR_LOOP_RO_0 As New stRegisterList("L2_gpr_loop_ro_0", 3156, 0, 7)
        Public L2_GPR_LOOP_RO_1 As New stRegisterList("L2_gpr_loop_ro_1", 3158, 8, 1)
        Public L2_GPR_LOOP_RO_2 As New stRegisterList("L2_gpr_loop_ro_2", 3158, 12, 1)
        Public L2_GPR_LOOP_RW_0 As New stRegisterList("L2_gpr_loop_rw_0", 3184, 0, 15)
        Public L2_GPR_LOOP_TRIM_0 As New stRegisterList("L2_gpr_loop_trim_0", 3078, 4, 1)
        Public L2_GPR_LOOP_USR_0 As New stRegisterList("L2_gpr_loop_usr_0", 3106, 0, 2)
        Public L2_GPR_LOOP_USR_1 As New stRegisterList("L2_gpr_loop_usr_1", 3106, 8, 2)
        Public L2_ICS_SCALE As New stRegisterList("L2_ics_scale", 3078, 8, 8)
        Public L2_IOUT_OC_FAST_RETRY As New stRegisterList("L2_iout_oc_fast_retry", 3186, 3, 1)
        Public L2_IOUT_OC_LIMIT_EXT As New stRegisterList("L2_iout_oc_limit_ext", 3114, 8, 4)
        Public L2_IOUT_STARTUP_REF_CODE As New stRegisterList("L2_iout_startup_ref_code", 3154, 8, 8)
        Public L2_KPWM As New stRegisterList("L2_kpwm", 3108, 12, 4)
        Public L2_MIN_OFF_TIME As New stRegisterList("L2_min_off_time", 3112, 5, 1)
        Public L2_PHASE_PULLDN_EN As New stRegisterList("L2_phase_pulldn_en", 3112, 4, 1)
        Public L2_POST_DE_PW As New stRegisterList("L2_post_de_pw", 3110, 8, 2)
        Public L2_PS_MODE As New stRegisterList("L2_ps_mode", 3158, 0, 1)
        Public L2_PULSE_DELAY As New stRegisterList("L2_pulse_delay", 3154, 0, 8)
        Public L2_SST_CURR_STATE As New stRegisterList("L2_sst_curr_state", 3158, 4, 4)
        Public L2_VADC_OFFSET_TRIM As New stRegisterList("L2_vadc_offset_trim", 3076, 3, 5)
        Public L2_VID_DECODE As New stRegisterList("L2_vid_decode", 3156, 7, 9)
        Public L2_VID_DIRECT_EN As New stRegisterList("L2_vid_direct_en", 3186, 6, 1)
        Public L2_VID_DIRECT_VALUE As New stRegisterList("L2_vid_direct_value", 3186, 7, 9)
        Public L2_VIN_HIGH As New stRegisterList("L2_vin_high", 3158, 2, 1)
        Public L2_VIN_LOW As New stRegisterList("L2_vin_low", 3158, 1, 1)
        Public L2_VOUT_OV_FAULT_THRESH As New stRegisterList("L2_vout_ov_fault_thresh", 3158, 13, 3)
        Public L2_VOUT_UV_BY_ADC As New stRegisterList("L2_vout_uv_by_adc", 3186, 4, 1)
        Public L2_VOUT_UV_FAULT_THRESH As New stRegisterList("L2_vout_uv_fault_thresh", 3158, 9, 3)
        Public L2_FIXED_OVP_THRESH As New stRegisterList("L2_fixed_ovp_thresh", 3110, 4, 1)
        Public L2_VIN_UVP_EN As New stRegisterList("L2_vin_uvp_en", 3110, 0, 1)
        Public L2_DUTYC_ADJ As New stRegisterList("L2_dutyc_adj", 3112, 8, 4)
        Public L2_IIN_OFFSET As New stRegisterList("L2_iin_offset", 3104, 0, 8)
        Public L2_KD As New stRegisterList("L2_kd", 3108, 2, 6)
        Public L2_KI As New stRegisterList("L2_ki", 3106, 10, 6)
        Public L2_KP As New stRegisterList("L2_kp", 3106, 2, 6)
        Public L2_KPOLE1 As New stRegisterList("L2_kpole1", 3104, 12, 4)
        Public L2_LE_TH As New stRegisterList("L2_le_th", 3108, 8, 4)
        Public L2_INDUCTOR_NI_THRESH As New stRegisterList("L2_inductor_ni_thresh", 3110, 10, 6)
        Public L2_DE_OFF_TIME_ADJ As New stRegisterList("L2_de_off_time_adj", 3112, 12, 4)
        Public L2_DIODE_EMU_PW As New stRegisterList("L2_diode_emu_pw", 3110, 5, 3)
        Public L2_DIODE_EMU_THRESH As New stRegisterList("L2_diode_emu_thresh", 3110, 1, 3)
        ''' <summary>
        ''' The L3 copy is 3072 above L0: 1064 + 3072 = 4136. Its name strings carry "L3_".
        ''' </summary>
        Public L3_D2A_ECS_GAIN As New stRegisterList("L3_d2a_ecs_gain", 4136, 1, 3)
        Public L3_BCC_FREQ As New stRegisterList("L3_bcc_freq", 4138, 12, 1)
        Public L3_BCC_WIDTH As New stRegisterList("L3_bcc_width", 4138, 13, 3)
        Public L3_C_COMP_OUT As New stRegisterList("L3_c_comp_out", 4182, 3, 1)
        Public L3_CLEAR_STICKY_CODES As New stRegisterList("L3_clear_sticky_codes", 4208, 15, 1)
        Public L3_CS_AAF_EN_LOOP1 As New stRegisterList("L3_cs_aaf_en_loop1", 4210, 5, 1)
        Public L3_D2A_AFE_COARSE_VID_TRIM As New stRegisterList("L3_d2a_afe_coarse_vid_trim", 4096, 0, 2)
        Public L3_D2A_AFE_OS_TRIM As New stRegisterList("L3_d2a_afe_os_trim", 4098, 0, 8)
        Public L3_D2A_BCT_VID_TRIM As New stRegisterList("L3_d2a_bct_vid_trim", 4100, 10, 6)
        Public L3_D2A_ECS_GM_TRIM_G10 As New stRegisterList("L3_d2a_ecs_gm_trim_g10", 4098, 8, 4)
        Public L3_D2A_ECS_GM_TRIM_G30 As New stRegisterList("L3_d2a_ecs_gm_trim_g30", 4098, 12, 4)
        Public L3_D2A_ECS_OS_TRIM As New stRegisterList("L3_d2a_ecs_os_trim", 4100, 0, 3)
        Public L3_D2A_ICS_CSA_GAIN As New stRegisterList("L3_d2a_ics_csa_gain", 4096, 8, 2)
        Public L3_D2A_ICS_CSA_OSTRIM As New stRegisterList("L3_d2a_ics_csa_ostrim", 4096, 10, 6)
        Public L3_D2A_ICS_OCPTRIM As New stRegisterList("L3_d2a_ics_ocptrim", 4096, 2, 6)
        Public L3_D2A_LV_EN As New stRegisterList("L3_d2a_lv_en", 4136, 6, 1)
        Public L3_D2A_PWS_DRV_SEL As New stRegisterList("L3_d2a_pws_drv_sel", 4136, 0, 1)
        Public L3_D2A_PWS_DT_SEL As New stRegisterList("L3_d2a_pws_dt_sel", 4102, 5, 3)
        Public L3_DAC_RESOLUTION As New stRegisterList("L3_dac_resolution", 4138, 2, 1)
        Public L3_ECS_NULL_BELOW_200MV As New stRegisterList("L3_ecs_null_below_200mv", 4136, 7, 1)
        Public L3_FAIL_CODE_NONSTICK As New stRegisterList("L3_fail_code_nonstick", 4176, 8, 8)
        Public L3_FAIL_CODE_STICKY As New stRegisterList("L3_fail_code_sticky", 4176, 0, 8)
        Public L3_FINE_CST_ADJ As New stRegisterList("L3_fine_cst_adj", 4138, 3, 5)
        Public L3_FORCE_PROG_PW As New stRegisterList("L3_force_prog_pw", 4210, 2, 1)
        Public L3_GPR_LOOP_RO_0 As New stRegisterList("L3_gpr_loop_ro_0", 4180, 0, 7)
        Public L3_GPR_LOOP_RO_1 As New stRegisterList("L3_gpr_loop_ro_1", 4182, 8, 1)
        Public L3_GPR_LOOP_RO_2 As New stRegisterList("L3_gpr_loop_ro_2", 4182, 12, 1)
        Public L3_GPR_LOOP_RW_0 As New stRegisterList("L3_gpr_loop_rw_0", 4208, 0, 15)
        Public L3_GPR_LOOP_TRIM_0 As New stRegisterList("L3_gpr_loop_trim_0", 4102, 4, 1)
        Public L3_GPR_LOOP_USR_0 As New stRegisterList("L3_gpr_loop_usr_0", 4130, 0, 2)
        Public L3_GPR_LOOP_USR_1 As New stRegisterList("L3_gpr_loop_usr_1", 4130, 8, 2)
        Public L3_ICS_SCALE As New stRegisterList("L3_ics_scale", 4102, 8, 8)
        Public L3_IOUT_OC_FAST_RETRY As New stRegisterList("L3_iout_oc_fast_retry", 4210, 3, 1)
        Public L3_IOUT_OC_LIMIT_EXT As New stRegisterList("L3_iout_oc_limit_ext", 4138, 8, 4)
        Public L3_IOUT_STARTUP_REF_CODE As New stRegisterList("L3_iout_startup_ref_code", 4178, 8, 8)
        Public L3_KPWM As New stRegisterList("L3_kpwm", 4132, 12, 4)
        Public L3_MIN_OFF_TIME As New stRegisterList("L3_min_off_time", 4136, 5, 1)
        Public L3_PHASE_PULLDN_EN As New stRegisterList("L3_phase_pulldn_en", 4136, 4, 1)
        Public L3_POST_DE_PW As New stRegisterList("L3_post_de_pw", 4134, 8, 2)
        Public L3_PS_MODE As New stRegisterList("L3_ps_mode", 4182, 0, 1)
        Public L3_PULSE_DELAY As New stRegisterList("L3_pulse_delay", 4178, 0, 8)
        Public L3_SST_CURR_STATE As New stRegisterList("L3_sst_curr_state", 4182, 4, 4)
        Public L3_VADC_OFFSET_TRIM As New stRegisterList("L3_vadc_offset_trim", 4100, 3, 5)
        Public L3_VID_DECODE As New stRegisterList("L3_vid_decode", 4180, 7, 9)
        Public L3_VID_DIRECT_EN As New stRegisterList("L3_vid_direct_en", 4210, 6, 1)
        Public L3_VID_DIRECT_VALUE As New stRegisterList("L3_vid_direct_value", 4210, 7, 9)
        Public L3_VIN_HIGH As New stRegisterList("L3_vin_high", 4182, 2, 1)
        Public L3_VIN_LOW As New stRegisterList("L3_vin_low", 4182, 1, 1)
        Public L3_VOUT_OV_FAULT_THRESH As New stRegisterList("L3_vout_ov_fault_thresh", 4182, 13, 3)
        Public L3_VOUT_UV_BY_ADC As New stRegisterList("L3_vout_uv_by_adc", 4210, 4, 1)
        Public L3_VOUT_UV_FAULT_THRESH As New stRegisterList("L3_vout_uv_fault_thresh", 4182, 9, 3)
        Public L3_FIXED_OVP_THRESH As New stRegisterList("L3_fixed_ovp_thresh", 4134, 4, 1)
        Public L3_VIN_UVP_EN As New stRegisterList("L3_vin_uvp_en", 4134, 0, 1)
        Public L3_DUTYC_ADJ As New stRegisterList("L3_dutyc_adj", 4136, 8, 4)
        Public L3_IIN_OFFSET As New stRegisterList("L3_iin_offset", 4128, 0, 8)
        Public L3_KD As New stRegisterList("L3_kd", 4132, 2, 6)
        Public L3_KI As New stRegisterList("L3_ki", 4130, 10, 6)
        Public L3_KP As New stRegisterList("L3_kp", 4130, 2, 6)
        Public L3_KPOLE1 As New stRegisterList("L3_kpole1", 4128, 12, 4)
        Public L3_LE_TH As New stRegisterList("L3_le_th", 4132, 8, 4)
        Public L3_INDUCTOR_NI_THRESH As New stRegisterList("L3_inductor_ni_thresh", 4134, 10, 6)
        Public L3_DE_OFF_TIME_ADJ As New stRegisterList("L3_de_off_time_adj", 4136, 12, 4)
        Public L3_DIODE_EMU_PW As New stRegisterList("L3_diode_emu_pw", 4134, 5, 3)
        Public L3_DIODE_EMU_THRESH As New stRegisterList("L3_diode_emu_thresh", 4134, 1, 3)
        ''' <summary>
        ''' The LDO entries use the LDO section numbers, which collide with common ones. This field
        ''' covers bits 0-14 of 112, while the common GPR_RW_0 also sits at 112 with bits 0-1. Only
        ''' the surrounding context, not the address, separates them.
        ''' </summary>
        Public GPR_LDO_RW_0 As New stRegisterList("gpr_ldo_rw_0", 112, 0, 15)
        ''' <summary>
        ''' The LDO trim registers are 0, 2 and 4. Registers 0 and 2 each hold two amplifier or
        ''' report bytes. At 4, GPR_LDO_TRIM_0 takes bits 8-9 and LDO_SOURCE_IREPORT_OFFSET 10-15.
        ''' Two name strings keep a capital "I" in "Ireport".
        ''' </summary>
        Public GPR_LDO_TRIM_0 As New stRegisterList("gpr_ldo_trim_0", 4, 8, 2)
        ''' <summary>
        ''' LDO_ATB_SEL (10-11) and LDO_ATB_EN (12-15) are the only LDO entries at 114, the last LDO
        ''' read/write register.
        ''' </summary>
        Public LDO_ATB_EN As New stRegisterList("ldo_atb_en", 114, 12, 4)
        Public LDO_ATB_SEL As New stRegisterList("ldo_atb_sel", 114, 10, 2)
        Public LDO_CLEAR_STICKY_CODES As New stRegisterList("ldo_clear_sticky_codes", 112, 15, 1)
        Public LDO_FAIL_CODE_NONSTICK As New stRegisterList("ldo_fail_code_nonstick", 80, 8, 8)
        Public LDO_FAIL_CODE_STICKY As New stRegisterList("ldo_fail_code_sticky", 80, 0, 8)
        Public LDO_SOURCE_IREPORT_GAIN As New stRegisterList("ldo_source_Ireport_gain", 2, 8, 8)
        Public LDO_SOURCE_IREPORT_OFFSET As New stRegisterList("ldo_source_Ireport_offset", 4, 10, 6)
        Public LDO_STANDARD_SOURCE_AMP_OFFSET As New stRegisterList("ldo_standard_source_amp_offset", 2, 0, 8)
        Public LDO_TRACK_SINK_AMP_OFFSET As New stRegisterList("ldo_track_sink_amp_offset", 0, 8, 8)
        Public LDO_TRACK_SOURCE_AMP_OFFSET As New stRegisterList("ldo_track_source_amp_offset", 0, 0, 8)
        ''' <summary>
        ''' VOUT_OV_FAULT_THR takes 10 bits from bit 6 of LDO register 82, a raw range of 0..1023.
        ''' Bits 0-5 have no entry.
        ''' </summary>
        Public VOUT_OV_FAULT_THR As New stRegisterList("vout_ov_fault_thr", 82, 6, 10)
        ''' <summary>
        ''' The single LDO user register 32 is fully used. AAF_EN is bit 0, POLEZERO_CONFIG 1-2,
        ''' four one-bit controls 3-6, TRACK_CONFIG 7 and TARGET_VOUT the high byte.
        ''' </summary>
        Public LDO_AAF_EN As New stRegisterList("ldo_aaf_en", 32, 0, 1)
        Public LDO_BOOST_DISABLE As New stRegisterList("ldo_boost_disable", 32, 5, 1)
        Public LDO_DISABLE As New stRegisterList("ldo_disable", 32, 6, 1)
        Public LDO_FOLDBACK_OPTION As New stRegisterList("ldo_foldback_option", 32, 4, 1)
        Public LDO_IREPORT_DISABLE As New stRegisterList("ldo_ireport_disable", 32, 3, 1)
        Public LDO_POLEZERO_CONFIG As New stRegisterList("ldo_polezero_config", 32, 1, 2)
        Public LDO_TARGET_VOUT As New stRegisterList("ldo_target_vout", 32, 8, 8)
        Public LDO_TRACK_CONFIG As New stRegisterList("ldo_track_config", 32, 7, 1)
        ''' <summary>
        ''' The command entries start here. Their name strings carry no loop prefix, so "CAPABILITY"
        ''' appears four times: at 1586, 2610, 3634 and 4658, which are 1024 apart. Only the address
        ''' distinguishes them. The L0 commands lie between 1536 and 1978, above L0_RWEnd 1138 and
        ''' below L1_TrimStart 2048, outside every bound in this class.
        ''' </summary>
        Public L0_CMD_CAPABILITY As New stRegisterList("CAPABILITY", 1586, 0, 16)
        Public L0_CMD_CLEAR_FAULTS As New stRegisterList("CLEAR_FAULTS", 1542, 0, 16)
        Public L0_CMD_FREQUENCY_SWITCH As New stRegisterList("FREQUENCY_SWITCH", 1638, 0, 16)
        Public L0_CMD_IC_DEVICE_ID As New stRegisterList("IC_DEVICE_ID", 1882, 0, 16)
        Public L0_CMD_IC_DEVICE_REV As New stRegisterList("IC_DEVICE_REV", 1884, 0, 16)
        Public L0_CMD_IOUT_CAL_OFFSET As New stRegisterList("IOUT_CAL_OFFSET", 1650, 0, 16)
        Public L0_CMD_IOUT_OC_FAULT_LIMIT As New stRegisterList("IOUT_OC_FAULT_LIMIT", 1676, 0, 16)
        ''' <summary>
        ''' The RESPONSE commands here, and the OT, VIN and TON ones below, use only the high byte
        ''' of their register (start bit 8, count 8). The matching LIMIT commands are full words.
        ''' </summary>
        Public L0_CMD_IOUT_OC_FAULT_RESPONSE As New stRegisterList("IOUT_OC_FAULT_RESPONSE", 1678, 8, 8)
        Public L0_CMD_IOUT_OC_WARN_LIMIT As New stRegisterList("IOUT_OC_WARN_LIMIT", 1684, 0, 16)
        Public L0_CMD_MFR_FCCM As New stRegisterList("MFR_FCCM", 1970, 8, 8)
        Public L0_CMD_MFR_I2C_ADDRESS As New stRegisterList("MFR_I2C_ADDRESS", 1964, 0, 16)
        Public L0_CMD_MFR_ID As New stRegisterList("MFR_ID", 1842, 0, 16)
        Public L0_CMD_MFR_IOUT_PEAK As New stRegisterList("MFR_IOUT_PEAK", 1976, 0, 16)
        Public L0_CMD_MFR_MODEL As New stRegisterList("MFR_MODEL", 1844, 0, 16)
        Public L0_CMD_MFR_REG_ACCESS As New stRegisterList("MFR_REG_ACCESS", 1952, 0, 16)
        Public L0_CMD_MFR_REVISION As New stRegisterList("MFR_REVISION", 1846, 0, 16)
        Public L0_CMD_MFR_TEMPERATURE_PEAK As New stRegisterList("MFR_TEMPERATURE_PEAK", 1978, 0, 16)
        Public L0_CMD_MFR_TPGDLY As New stRegisterList("MFR_TPGDLY", 1968, 0, 16)
        Public L0_CMD_MFR_VOUT_PEAK As New stRegisterList("MFR_VOUT_PEAK", 1974, 0, 16)
        ''' <summary>
        ''' ON_OFF_CONFIG and OPERATION also use only the high byte of their registers, 1540 and
        ''' 1538.
        ''' </summary>
        Public L0_CMD_ON_OFF_CONFIG As New stRegisterList("ON_OFF_CONFIG", 1540, 8, 8)
        Public L0_CMD_OPERATION As New stRegisterList("OPERATION", 1538, 8, 8)
        Public L0_CMD_OT_FAULT_LIMIT As New stRegisterList("OT_FAULT_LIMIT", 1694, 0, 16)
        Public L0_CMD_OT_FAULT_RESPONSE As New stRegisterList("OT_FAULT_RESPONSE", 1696, 8, 8)
        Public L0_CMD_OT_WARN_LIMIT As New stRegisterList("OT_WARN_LIMIT", 1698, 0, 16)
        ''' <summary>
        ''' PAGE sits at 1536 = 1024 + 512, the lowest L0 command address. The other L0 command
        ''' addresses are measured from it: OPERATION is 2 above and CAPABILITY 50 above.
        ''' </summary>
        Public L0_CMD_PAGE As New stRegisterList("PAGE", 1536, 0, 16)
        Public L0_CMD_PAGE_PLUS_READ As New stRegisterList("PAGE_PLUS_READ", 1548, 0, 16)
        Public L0_CMD_PAGE_PLUS_WRITE As New stRegisterList("PAGE_PLUS_WRITE", 1546, 0, 16)
        Public L0_CMD_PMBUS_REVISION As New stRegisterList("PMBUS_REVISION", 1840, 0, 16)
        Public L0_CMD_POWER_GOOD_OFF As New stRegisterList("POWER_GOOD_OFF", 1726, 0, 16)
        Public L0_CMD_POWER_GOOD_ON As New stRegisterList("POWER_GOOD_ON", 1724, 0, 16)
        Public L0_CMD_READ_IIN As New stRegisterList("READ_IIN", 1810, 0, 16)
        Public L0_CMD_READ_IOUT As New stRegisterList("READ_IOUT", 1816, 0, 16)
        Public L0_CMD_READ_PIN As New stRegisterList("READ_PIN", 1838, 0, 16)
        Public L0_CMD_READ_POUT As New stRegisterList("READ_POUT", 1836, 0, 16)
        Public L0_CMD_READ_TEMPERATURE_1 As New stRegisterList("READ_TEMPERATURE_1", 1818, 0, 16)
        Public L0_CMD_READ_VIN As New stRegisterList("READ_VIN", 1808, 0, 16)
        Public L0_CMD_READ_VOUT As New stRegisterList("READ_VOUT", 1814, 0, 16)
        Public L0_CMD_RESTORE_DEFAULT_ALL As New stRegisterList("RESTORE_DEFAULT_ALL", 1572, 0, 16)
        Public L0_CMD_RESTORE_USER_ALL As New stRegisterList("RESTORE_USER_ALL", 1580, 0, 16)
        Public L0_CMD_SMBALERT_MASK As New stRegisterList("SMBALERT_MASK", 1590, 0, 16)
        ''' <summary>
        ''' STATUS_BYTE and STATUS_WORD are full 16-bit fields at 1776 and 1778, as their counts
        ''' show.
        ''' </summary>
        Public L0_CMD_STATUS_BYTE As New stRegisterList("STATUS_BYTE", 1776, 0, 16)
        ''' <summary>
        ''' Each status register from 1780 to 1788 pairs a status byte (bits 8-15) with its mask
        ''' byte (bits 0-7). For example, STATUS_CML and STATUS_CML_MASK share 1788.
        ''' </summary>
        Public L0_CMD_STATUS_CML As New stRegisterList("STATUS_CML", 1788, 8, 8)
        Public L0_CMD_STATUS_CML_MASK As New stRegisterList("STATUS_CML_MASK", 1788, 0, 8)
        Public L0_CMD_STATUS_INPUT As New stRegisterList("STATUS_INPUT", 1784, 8, 8)
        Public L0_CMD_STATUS_INPUT_MASK As New stRegisterList("STATUS_INPUT_MASK", 1784, 0, 8)
        Public L0_CMD_STATUS_IOUT As New stRegisterList("STATUS_IOUT", 1782, 8, 8)
        Public L0_CMD_STATUS_IOUT_MASK As New stRegisterList("STATUS_IOUT_MASK", 1782, 0, 8)
        Public L0_CMD_STATUS_TEMPERATURE As New stRegisterList("STATUS_TEMPERATURE", 1786, 8, 8)
        Public L0_CMD_STATUS_TEMPERATURE_MASK As New stRegisterList("STATUS_TEMPERATURE_MASK", 1786, 0, 8)
        Public L0_CMD_STATUS_VOUT As New stRegisterList("STATUS_VOUT", 1780, 8, 8)
        Public L0_CMD_STATUS_VOUT_MASK As New stRegisterList("STATUS_VOUT_MASK", 1780, 0, 8)
        Public L0_CMD_STATUS_WORD As New stRegisterList("STATUS_WORD", 1778, 0, 16)
        Public L0_CMD_STORE_USER_ALL As New stRegisterList("STORE_USER_ALL", 1578, 0, 16)
        Public L0_CMD_TOFF_DELAY As New stRegisterList("TOFF_DELAY", 1736, 0, 16)
        Public L0_CMD_TOFF_FALL As New stRegisterList("TOFF_FALL", 1738, 0, 16)
        Public L0_CMD_TON_DELAY As New stRegisterList("TON_DELAY", 1728, 0, 16)
        Public L0_CMD_TON_MAX_FAULT_LIMIT As New stRegisterList("TON_MAX_FAULT_LIMIT", 1732, 0, 16)
        Public L0_CMD_TON_MAX_FAULT_RESPONSE As New stRegisterList("TON_MAX_FAULT_RESPONSE", 1734, 8, 8)
        Public L0_CMD_TON_RISE As New stRegisterList("TON_RISE", 1730, 0, 16)
        Public L0_CMD_VIN_OFF As New stRegisterList("VIN_OFF", 1644, 0, 16)
        Public L0_CMD_VIN_ON As New stRegisterList("VIN_ON", 1642, 0, 16)
        Public L0_CMD_VIN_OV_FAULT_LIMIT As New stRegisterList("VIN_OV_FAULT_LIMIT", 1706, 0, 16)
        Public L0_CMD_VIN_OV_FAULT_RESPONSE As New stRegisterList("VIN_OV_FAULT_RESPONSE", 1708, 8, 8)
        Public L0_CMD_VIN_UV_WARN_LIMIT As New stRegisterList("VIN_UV_WARN_LIMIT", 1712, 0, 16)
        Public L0_CMD_VOUT_COMMAND As New stRegisterList("VOUT_COMMAND", 1602, 0, 16)
        Public L0_CMD_VOUT_MARGIN_HIGH As New stRegisterList("VOUT_MARGIN_HIGH", 1610, 0, 16)
        Public L0_CMD_VOUT_MARGIN_LOW As New stRegisterList("VOUT_MARGIN_LOW", 1612, 0, 16)
        Public L0_CMD_VOUT_MAX As New stRegisterList("VOUT_MAX", 1608, 0, 16)
        Public L0_CMD_VOUT_MODE As New stRegisterList("VOUT_MODE", 1600, 8, 8)
        Public L0_CMD_VOUT_OV_FAULT_LIMIT As New stRegisterList("VOUT_OV_FAULT_LIMIT", 1664, 0, 16)
        Public L0_CMD_VOUT_OV_FAULT_RESPONSE As New stRegisterList("VOUT_OV_FAULT_RESPONSE", 1666, 8, 8)
        Public L0_CMD_VOUT_OV_WARN_LIMIT As New stRegisterList("VOUT_OV_WARN_LIMIT", 1668, 0, 16)
        Public L0_CMD_VOUT_SCALE_LOOP As New stRegisterList("VOUT_SCALE_LOOP", 1618, 0, 16)
        Public L0_CMD_VOUT_TRANSITION_RATE As New stRegisterList("VOUT_TRANSITION_RATE", 1614, 0, 16)
        Public L0_CMD_VOUT_TRIM As New stRegisterList("VOUT_TRIM", 1604, 0, 16)
        Public L0_CMD_VOUT_UV_FAULT_LIMIT As New stRegisterList("VOUT_UV_FAULT_LIMIT", 1672, 0, 16)
        Public L0_CMD_VOUT_UV_FAULT_RESPONSE As New stRegisterList("VOUT_UV_FAULT_RESPONSE", 1674, 8, 8)
        Public L0_CMD_VOUT_UV_WARN_LIMIT As New stRegisterList("VOUT_UV_WARN_LIMIT", 1670, 0, 16)
        Public L0_CMD_WRITE_PROTECT As New stRegisterList("WRITE_PROTECT", 1568, 8, 8)
        ''' <summary>
        ''' L1 commands are the L0 commands plus 1024 (PAGE moves from 1536 to 2560), with the same
        ''' bits and the same unprefixed name strings.
        ''' </summary>
        Public L1_CMD_CAPABILITY As New stRegisterList("CAPABILITY", 2610, 0, 16)
        Public L1_CMD_CLEAR_FAULTS As New stRegisterList("CLEAR_FAULTS", 2566, 0, 16)
        Public L1_CMD_FREQUENCY_SWITCH As New stRegisterList("FREQUENCY_SWITCH", 2662, 0, 16)
        Public L1_CMD_IC_DEVICE_ID As New stRegisterList("IC_DEVICE_ID", 2906, 0, 16)
        Public L1_CMD_IC_DEVICE_REV As New stRegisterList("IC_DEVICE_REV", 2908, 0, 16)
        Public L1_CMD_IOUT_CAL_OFFSET As New stRegisterList("IOUT_CAL_OFFSET", 2674, 0, 16)
        Public L1_CMD_IOUT_OC_FAULT_LIMIT As New stRegisterList("IOUT_OC_FAULT_LIMIT", 2700, 0, 16)
        Public L1_CMD_IOUT_OC_FAULT_RESPONSE As New stRegisterList("IOUT_OC_FAULT_RESPONSE", 2702, 8, 8)
        Public L1_CMD_IOUT_OC_WARN_LIMIT As New stRegisterList("IOUT_OC_WARN_LIMIT", 2708, 0, 16)
        Public L1_CMD_MFR_FCCM As New stRegisterList("MFR_FCCM", 2994, 8, 8)
        Public L1_CMD_MFR_I2C_ADDRESS As New stRegisterList("MFR_I2C_ADDRESS", 2988, 0, 16)
        Public L1_CMD_MFR_ID As New stRegisterList("MFR_ID", 2866, 0, 16)
        Public L1_CMD_MFR_IOUT_PEAK As New stRegisterList("MFR_IOUT_PEAK", 3000, 0, 16)
        Public L1_CMD_MFR_MODEL As New stRegisterList("MFR_MODEL", 2868, 0, 16)
        Public L1_CMD_MFR_REG_ACCESS As New stRegisterList("MFR_REG_ACCESS", 2976, 0, 16)
        Public L1_CMD_MFR_REVISION As New stRegisterList("MFR_REVISION", 2870, 0, 16)
        Public L1_CMD_MFR_TEMPERATURE_PEAK As New stRegisterList("MFR_TEMPERATURE_PEAK", 3002, 0, 16)
        Public L1_CMD_MFR_TPGDLY As New stRegisterList("MFR_TPGDLY", 2992, 0, 16)
        Public L1_CMD_MFR_VOUT_PEAK As New stRegisterList("MFR_VOUT_PEAK", 2998, 0, 16)
        Public L1_CMD_ON_OFF_CONFIG As New stRegisterList("ON_OFF_CONFIG", 2564, 8, 8)
        Public L1_CMD_OPERATION As New stRegisterList("OPERATION", 2562, 8, 8)
        Public L1_CMD_OT_FAULT_LIMIT As New stRegisterList("OT_FAULT_LIMIT", 2718, 0, 16)
        Public L1_CMD_OT_FAULT_RESPONSE As New stRegisterList("OT_FAULT_RESPONSE", 2720, 8, 8)
        Public L1_CMD_OT_WARN_LIMIT As New stRegisterList("OT_WARN_LIMIT", 2722, 0, 16)
        Public L1_CMD_PAGE As New stRegisterList("PAGE", 2560, 0, 16)
        Public L1_CMD_PAGE_PLUS_READ As New stRegisterList("PAGE_PLUS_READ", 2572, 0, 16)
        Public L1_CMD_PAGE_PLUS_WRITE As New stRegisterList("PAGE_PLUS_WRITE", 2570, 0, 16)
        Public L1_CMD_PMBUS_REVISION As New stRegisterList("PMBUS_REVISION", 2864, 0, 16)
        Public L1_CMD_POWER_GOOD_OFF As New stRegisterList("POWER_GOOD_OFF", 2750, 0, 16)
        Public L1_CMD_POWER_GOOD_ON As New stRegisterList("POWER_GOOD_ON", 2748, 0, 16)
        Public L1_CMD_READ_IIN As New stRegisterList("READ_IIN", 2834, 0, 16)
        Public L1_CMD_READ_IOUT As New stRegisterList("READ_IOUT", 2840, 0, 16)
        Public L1_CMD_READ_PIN As New stRegisterList("READ_PIN", 2862, 0, 16)
        Public L1_CMD_READ_POUT As New stRegisterList("READ_POUT", 2860, 0, 16)
        Public L1_CMD_READ_TEMPERATURE_1 As New stRegisterList("READ_TEMPERATURE_1", 2842, 0, 16)
        Public L1_CMD_READ_VIN As New stRegisterList("READ_VIN", 2832, 0, 16)
        Public L1_CMD_READ_VOUT As New stRegisterList("READ_VOUT", 2838, 0, 16)
        Public L1_CMD_RESTORE_DEFAULT_ALL As New stRegisterList("RESTORE_DEFAULT_ALL", 2596, 0, 16)
        Public L1_CMD_RESTORE_USER_ALL As New stRegisterList("RESTORE_USER_ALL", 2604, 0, 16)
        Public L1_CMD_SMBALERT_MASK As New stRegisterList("SMBALERT_MASK", 2614, 0, 16)
        Public L1_CMD_STATUS_BYTE As New stRegisterList("STATUS_BYTE", 2800, 0, 16)
        Public L1_CMD_STATUS_CML As New stRegisterList("STATUS_CML", 2812, 8, 8)
        Public L1_CMD_STATUS_CML_MASK As New stRegisterList("STATUS_CML_MASK", 2812, 0, 8)
        Public L1_CMD_STATUS_INPUT As New stRegisterList("STATUS_INPUT", 2808, 8, 8)
        Public L1_CMD_STATUS_INPUT_MASK As New stRegisterList("STATUS_INPUT_MASK", 2808, 0, 8)
        Public L1_CMD_STATUS_IOUT As New stRegisterList("STATUS_IOUT", 2806, 8, 8)
        Public L1_CMD_STATUS_IOUT_MASK As New stRegisterList("STATUS_IOUT_MASK", 2806, 0, 8)
        Public L1_CMD_STATUS_TEMPERATURE As New stRegisterList("STATUS_TEMPERATURE", 2810, 8, 8)
        Public L1_CMD_STATUS_TEMPERATURE_MASK As New stRegisterList("STATUS_TEMPERATURE_MASK", 2810, 0, 8)
        Public L1_CMD_STATUS_VOUT As New stRegisterList("STATUS_VOUT", 2804, 8, 8)
        Public L1_CMD_STATUS_VOUT_MASK As New stRegisterList("STATUS_VOUT_MASK", 2804, 0, 8)
        Public L1_CMD_STATUS_WORD As New stRegisterList("STATUS_WORD", 2802, 0, 16)
        Public L1_CMD_STORE_USER_ALL As New stRegisterList("STORE_USER_ALL", 2602, 0, 16)
        Public L1_CMD_TOFF_DELAY As New stRegisterList("TOFF_DELAY", 2760, 0, 16)
        Public L1_CMD_TOFF_FALL As New stRegisterList("TOFF_FALL", 2762, 0, 16)
        Public L1_CMD_TON_DELAY As New stRegisterList("TON_DELAY", 2752, 0, 16)
        Public L1_CMD_TON_MAX_FAULT_LIMIT As New stRegisterList("TON_MAX_FAULT_LIMIT", 2756, 0, 16)
        Public L1_CMD_TON_MAX_FAULT_RESPONSE As New stRegisterList("TON_MAX_FAULT_RESPONSE", 2758, 8, 8)
        Public L1_CMD_TON_RISE As New stRegisterList("TON_RISE", 2754, 0, 16)
        Public L1_CMD_VIN_OFF As New stRegisterList("VIN_OFF", 2668, 0, 16)
        Public L1_CMD_VIN_ON As New stRegisterList("VIN_ON", 2666, 0, 16)
        Public L1_CMD_VIN_OV_FAULT_LIMIT As New stRegisterList("VIN_OV_FAULT_LIMIT", 2730, 0, 16)
        Public L1_CMD_VIN_OV_FAULT_RESPONSE As New stRegisterList("VIN_OV_FAULT_RESPONSE", 2732, 8, 8)
        Public L1_CMD_VIN_UV_WARN_LIMIT As New stRegisterList("VIN_UV_WARN_LIMIT", 2736, 0, 16)
        Public L1_CMD_VOUT_COMMAND As New stRegisterList("VOUT_COMMAND", 2626, 0, 16)
        Public L1_CMD_VOUT_MARGIN_HIGH As New stRegisterList("VOUT_MARGIN_HIGH", 2634, 0, 16)
        Public L1_CMD_VOUT_MARGIN_LOW As New stRegisterList("VOUT_MARGIN_LOW", 2636, 0, 16)
        Public L1_CMD_VOUT_MAX As New stRegisterList("VOUT_MAX", 2632, 0, 16)
        Public L1_CMD_VOUT_MODE As New stRegisterList("VOUT_MODE", 2624, 8, 8)
        Public L1_CMD_VOUT_OV_FAULT_LIMIT As New stRegisterList("VOUT_OV_FAULT_LIMIT", 2688, 0, 16)
        Public L1_CMD_VOUT_OV_FAULT_RESPONSE As New stRegisterList("VOUT_OV_FAULT_RESPONSE", 2690, 8, 8)
        Public L1_CMD_VOUT_OV_WARN_LIMIT As New stRegisterList("VOUT_OV_WARN_LIMIT", 2692, 0, 16)
        Public L1_CMD_VOUT_SCALE_LOOP As New stRegisterList("VOUT_SCALE_LOOP", 2642, 0, 16)
        Public L1_CMD_VOUT_TRANSITION_RATE As New stRegisterList("VOUT_TRANSITION_RATE", 2638, 0, 16)
        Public L1_CMD_VOUT_TRIM As New stRegisterList("VOUT_TRIM", 2628, 0, 16)
        Public L1_CMD_VOUT_UV_FAULT_LIMIT As New stRegisterList("VOUT_UV_FAULT_LIMIT", 2696, 0, 16)
        Public L1_CMD_VOUT_UV_FAULT_RESPONSE As New stRegisterList("VOUT_UV_FAULT_RESPONSE", 2698, 8, 8)
        Public L1_CMD_VOUT_UV_WARN_LIMIT As New stRegisterList("VOUT_UV_WARN_LIMIT", 2694, 0, 16)
        Public L1_CMD_WRITE_PROTECT As New stRegisterList("WRITE_PROTECT", 2592, 8, 8)
        ''' <summary>
        ''' L2 commands are the L0 commands plus 2048: CAPABILITY is 1586 + 2048 = 3634.
        ''' </summary>
        Public L2_CMD_CAPABILITY As New stRegisterList("CAPABILITY", 3634, 0, 16)
        Public L2_CMD_CLEAR_FAULTS As New stRegisterList("CLEAR_FAULTS", 3590, 0, 16)
        Public L2_CMD_FREQUENCY_SWITCH As New stRegisterList("FREQUENCY_SWITCH", 3686, 0, 16)
        Public L2_CMD_IC_DEVICE_ID As New stRegisterList("IC_DEVICE_ID", 3930, 0, 16)
        Public L2_CMD_IC_DEVICE_REV As New stRegisterList("IC_DEVICE_REV", 3932, 0, 16)
        Public L2_CMD_IOUT_CAL_OFFSET As New stRegisterList("IOUT_CAL_OFFSET", 3698, 0, 16)
        Public L2_CMD_IOUT_OC_FAULT_LIMIT As New stRegisterList("IOUT_OC_FAULT_LIMIT", 3724, 0, 16)
        Public L2_CMD_IOUT_OC_FAULT_RESPONSE As New stRegisterList("IOUT_OC_FAULT_RESPONSE", 3726, 8, 8)
        Public L2_CMD_IOUT_OC_WARN_LIMIT As New stRegisterList("IOUT_OC_WARN_LIMIT", 3732, 0, 16)
        Public L2_CMD_MFR_FCCM As New stRegisterList("MFR_FCCM", 4018, 8, 8)
        Public L2_CMD_MFR_I2C_ADDRESS As New stRegisterList("MFR_I2C_ADDRESS", 4012, 0, 16)
        Public L2_CMD_MFR_ID As New stRegisterList("MFR_ID", 3890, 0, 16)
        Public L2_CMD_MFR_IOUT_PEAK As New stRegisterList("MFR_IOUT_PEAK", 4024, 0, 16)
        Public L2_CMD_MFR_MODEL As New stRegisterList("MFR_MODEL", 3892, 0, 16)
        Public L2_CMD_MFR_REG_ACCESS As New stRegisterList("MFR_REG_ACCESS", 4000, 0, 16)
        Public L2_CMD_MFR_REVISION As New stRegisterList("MFR_REVISION", 3894, 0, 16)
        Public L2_CMD_MFR_TEMPERATURE_PEAK As New stRegisterList("MFR_TEMPERATURE_PEAK", 4026, 0, 16)
        Public L2_CMD_MFR_TPGDLY As New stRegisterList("MFR_TPGDLY", 4016, 0, 16)
        Public L2_CMD_MFR_VOUT_PEAK As New stRegisterList("MFR_VOUT_PEAK", 4022, 0, 16)
        Public L2_CMD_ON_OFF_CONFIG As New stRegisterList("ON_OFF_CONFIG", 3588, 8, 8)
        Public L2_CMD_OPERATION As New stRegisterList("OPERATION", 3586, 8, 8)
        Public L2_CMD_OT_FAULT_LIMIT As New stRegisterList("OT_FAULT_LIMIT", 3742, 0, 16)
        Public L2_CMD_OT_FAULT_RESPONSE As New stRegisterList("OT_FAULT_RESPONSE", 3744, 8, 8)
        Public L2_CMD_OT_WARN_LIMIT As New stRegisterList("OT_WARN_LIMIT", 3746, 0, 16)
        Public L2_CMD_PAGE As New stRegisterList("PAGE", 3584, 0, 16)
        Public L2_CMD_PAGE_PLUS_READ As New stRegisterList("PAGE_PLUS_READ", 3596, 0, 16)
        Public L2_CMD_PAGE_PLUS_WRITE As New stRegisterList("PAGE_PLUS_WRITE", 3594, 0, 16)
        Public L2_CMD_PMBUS_REVISION As New stRegisterList("PMBUS_REVISION", 3888, 0, 16)
        Public L2_CMD_POWER_GOOD_OFF As New stRegisterList("POWER_GOOD_OFF", 3774, 0, 16)
        Public L2_CMD_POWER_GOOD_ON As New stRegisterList("POWER_GOOD_ON", 3772, 0, 16)
        Public L2_CMD_READ_IIN As New stRegisterList("READ_IIN", 3858, 0, 16)
        Public L2_CMD_READ_IOUT As New stRegisterList("READ_IOUT", 3864, 0, 16)
        Public L2_CMD_READ_PIN As New stRegisterList("READ_PIN", 3886, 0, 16)
        Public L2_CMD_READ_POUT As New stRegisterList("READ_POUT", 3884, 0, 16)
        Public L2_CMD_READ_TEMPERATURE_1 As New stRegisterList("READ_TEMPERATURE_1", 3866, 0, 16)
        Public L2_CMD_READ_VIN As New stRegisterList("READ_VIN", 3856, 0, 16)
        Public L2_CMD_READ_VOUT As New stRegisterList("READ_VOUT", 3862, 0, 16)
        Public L2_CMD_RESTORE_DEFAULT_ALL As New stRegisterList("RESTORE_DEFAULT_ALL", 3620, 0, 16)
        Public L2_CMD_RESTORE_USER_ALL As New stRegisterList("RESTORE_USER_ALL", 3628, 0, 16)
        Public L2_CMD_SMBALERT_MASK As New stRegisterList("SMBALERT_MASK", 3638, 0, 16)
        Public L2_CMD_STATUS_BYTE As New stRegisterList("STATUS_BYTE", 3824, 0, 16)
        Public L2_CMD_STATUS_CML As New stRegisterList("STATUS_CML", 3836, 8, 8)
        Public L2_CMD_STATUS_CML_MASK As New stRegisterList("STATUS_CML_MASK", 3836, 0, 8)
        Public L2_CMD_STATUS_INPUT As New stRegisterList("STATUS_INPUT", 3832, 8, 8)
        Public L2_CMD_STATUS_INPUT_MASK As New stRegisterList("STATUS_INPUT_MASK", 3832, 0, 8)
        Public L2_CMD_STATUS_IOUT As New stRegisterList("STATUS_IOUT", 3830, 8, 8)
        Public L2_CMD_STATUS_IOUT_MASK As New stRegisterList("STATUS_IOUT_MASK", 3830, 0, 8)
        Public L2_CMD_STATUS_TEMPERATURE As New stRegisterList("STATUS_TEMPERATURE", 3834, 8, 8)
        Public L2_CMD_STATUS_TEMPERATURE_MASK As New stRegisterList("STATUS_TEMPERATURE_MASK", 3834, 0, 8)
        Public L2_CMD_STATUS_VOUT As New stRegisterList("STATUS_VOUT", 3828, 8, 8)
        Public L2_CMD_STATUS_VOUT_MASK As New stRegisterList("STATUS_VOUT_MASK", 3828, 0, 8)
        Public L2_CMD_STATUS_WORD As New stRegisterList("STATUS_WORD", 3826, 0, 16)
        Public L2_CMD_STORE_USER_ALL As New stRegisterList("STORE_USER_ALL", 3626, 0, 16)
        Public L2_CMD_TOFF_DELAY As New stRegisterList("TOFF_DELAY", 3784, 0, 16)
        Public L2_CMD_TOFF_FALL As New stRegisterList("TOFF_FALL", 3786, 0, 16)
        Public L2_CMD_TON_DELAY As New stRegisterList("TON_DELAY", 3776, 0, 16)
        Public L2_CMD_TON_MAX_FAULT_LIMIT As New stRegisterList("TON_MAX_FAULT_LIMIT", 3780, 0, 16)
        Public L2_CMD_TON_MAX_FAULT_RESPONSE As New stRegisterList("TON_MAX_FAULT_RESPONSE", 3782, 8, 8)
        Public L2_CMD_TON_RISE As New stRegisterList("TON_RISE", 3778, 0, 16)
        Public L2_CMD_VIN_OFF As New stRegisterList("VIN_OFF", 3692, 0, 16)
        Public L2_CMD_VIN_ON As New stRegisterList("VIN_ON", 3690, 0, 16)
        Public L2_CMD_VIN_OV_FAULT_LIMIT As New stRegisterList("VIN_OV_FAULT_LIMIT", 3754, 0, 16)
        Public L2_CMD_VIN_OV_FAULT_RESPONSE As New stRegisterList("VIN_OV_FAULT_RESPONSE", 3756, 8, 8)
        Public L2_CMD_VIN_UV_WARN_LIMIT As New stRegisterList("VIN_UV_WARN_LIMIT", 3760, 0, 16)
        Public L2_CMD_VOUT_COMMAND As New stRegisterList("VOUT_COMMAND", 3650, 0, 16)
        Public L2_CMD_VOUT_MARGIN_HIGH As New stRegisterList("VOUT_MARGIN_HIGH", 3658, 0, 16)
        Public L2_CMD_VOUT_MARGIN_LOW As New stRegisterList("VOUT_MARGIN_LOW", 3660, 0, 16)
        Public L2_CMD_VOUT_MAX As New stRegisterList("VOUT_MAX", 3656, 0, 16)
        Public L2_CMD_VOUT_MODE As New stRegisterList("VOUT_MODE", 3648, 8, 8)
        Public L2_CMD_VOUT_OV_FAULT_LIMIT As New stRegisterList("VOUT_OV_FAULT_LIMIT", 3712, 0, 16)
        Public L2_CMD_VOUT_OV_FAULT_RESPONSE As New stRegisterList("VOUT_OV_FAULT_RESPONSE", 3714, 8, 8)
        Public L2_CMD_VOUT_OV_WARN_LIMIT As New stRegisterList("VOUT_OV_WARN_LIMIT", 3716, 0, 16)
        Public L2_CMD_VOUT_SCALE_LOOP As New stRegisterList("VOUT_SCALE_LOOP", 3666, 0, 16)
        Public L2_CMD_VOUT_TRANSITION_RATE As New stRegisterList("VOUT_TRANSITION_RATE", 3662, 0, 16)
        Public L2_CMD_VOUT_TRIM As New stRegisterList("VOUT_TRIM", 3652, 0, 16)
        Public L2_CMD_VOUT_UV_FAULT_LIMIT As New stRegisterList("VOUT_UV_FAULT_LIMIT", 3720, 0, 16)
        Public L2_CMD_VOUT_UV_FAULT_RESPONSE As New stRegisterList("VOUT_UV_FAULT_RESPONSE", 3722, 8, 8)
        Public L2_CMD_VOUT_UV_WARN_LIMIT As New stRegisterList("VOUT_UV_WARN_LIMIT", 3718, 0, 16)
        Public L2_CMD_WRITE_PROTECT As New stRegisterList("WRITE_PROTECT", 3616, 8, 8)
        ''' <summary>
        ''' L3 commands are the L0 commands plus 3072. They include MFR_TEMPERATURE_PEAK at 5050,
        ''' the highest address in the map.
        ''' </summary>
        Public L3_CMD_CAPABILITY As New stRegisterList("CAPABILITY", 4658, 0, 16)
        Public L3_CMD_CLEAR_FAULTS As New stRegisterList("CLEAR_FAULTS", 4614, 0, 16)
        Public L3_CMD_FREQUENCY_SWITCH As New stRegisterList("FREQUENCY_SWITCH", 4710, 0, 16)
        Public L3_CMD_IC_DEVICE_ID As New stRegisterList("IC_DEVICE_ID", 4954, 0, 16)
        Public L3_CMD_IC_DEVICE_REV As New stRegisterList("IC_DEVICE_REV", 4956, 0, 16)
        Public L3_CMD_IOUT_CAL_OFFSET As New stRegisterList("IOUT_CAL_OFFSET", 4722, 0, 16)
        Public L3_CMD_IOUT_OC_FAULT_LIMIT As New stRegisterList("IOUT_OC_FAULT_LIMIT", 4748, 0, 16)
        Public L3_CMD_IOUT_OC_FAULT_RESPONSE As New stRegisterList("IOUT_OC_FAULT_RESPONSE", 4750, 8, 8)
        Public L3_CMD_IOUT_OC_WARN_LIMIT As New stRegisterList("IOUT_OC_WARN_LIMIT", 4756, 0, 16)
        Public L3_CMD_MFR_FCCM As New stRegisterList("MFR_FCCM", 5042, 8, 8)
        Public L3_CMD_MFR_I2C_ADDRESS As New stRegisterList("MFR_I2C_ADDRESS", 5036, 0, 16)
        Public L3_CMD_MFR_ID As New stRegisterList("MFR_ID", 4914, 0, 16)
        Public L3_CMD_MFR_IOUT_PEAK As New stRegisterList("MFR_IOUT_PEAK", 5048, 0, 16)
        Public L3_CMD_MFR_MODEL As New stRegisterList("MFR_MODEL", 4916, 0, 16)
        Public L3_CMD_MFR_REG_ACCESS As New stRegisterList("MFR_REG_ACCESS", 5024, 0, 16)
        Public L3_CMD_MFR_REVISION As New stRegisterList("MFR_REVISION", 4918, 0, 16)
        Public L3_CMD_MFR_TEMPERATURE_PEAK As New stRegisterList("MFR_TEMPERATURE_PEAK", 5050, 0, 16)
        Public L3_CMD_MFR_TPGDLY As New stRegisterList("MFR_TPGDLY", 5040, 0, 16)
        Public L3_CMD_MFR_VOUT_PEAK As New stRegisterList("MFR_VOUT_PEAK", 5046, 0, 16)
        Public L3_CMD_ON_OFF_CONFIG As New stRegisterList("ON_OFF_CONFIG", 4612, 8, 8)
        Public L3_CMD_OPERATION As New stRegisterList("OPERATION", 4610, 8, 8)
        Public L3_CMD_OT_FAULT_LIMIT As New stRegisterList("OT_FAULT_LIMIT", 4766, 0, 16)
        Public L3_CMD_OT_FAULT_RESPONSE As New stRegisterList("OT_FAULT_RESPONSE", 4768, 8, 8)
        Public L3_CMD_OT_WARN_LIMIT As New stRegisterList("OT_WARN_LIMIT", 4770, 0, 16)
        Public L3_CMD_PAGE As New stRegisterList("PAGE", 4608, 0, 16)
        Public L3_CMD_PAGE_PLUS_READ As New stRegisterList("PAGE_PLUS_READ", 4620, 0, 16)
        Public L3_CMD_PAGE_PLUS_WRITE As New stRegisterList("PAGE_PLUS_WRITE", 4618, 0, 16)
        Public L3_CMD_PMBUS_REVISION As New stRegisterList("PMBUS_REVISION", 4912, 0, 16)
        Public L3_CMD_POWER_GOOD_OFF As New stRegisterList("POWER_GOOD_OFF", 4798, 0, 16)
        Public L3_CMD_POWER_GOOD_ON As New stRegisterList("POWER_GOOD_ON", 4796, 0, 16)
        Public L3_CMD_READ_IIN As New stRegisterList("READ_IIN", 4882, 0, 16)
        Public L3_CMD_READ_IOUT As New stRegisterList("READ_IOUT", 4888, 0, 16)
        Public L3_CMD_READ_PIN As New stRegisterList("READ_PIN", 4910, 0, 16)
        Public L3_CMD_READ_POUT As New stRegisterList("READ_POUT", 4908, 0, 16)
        Public L3_CMD_READ_TEMPERATURE_1 As New stRegisterList("READ_TEMPERATURE_1", 4890, 0, 16)
        Public L3_CMD_READ_VIN As New stRegisterList("READ_VIN", 4880, 0, 16)
        Public L3_CMD_READ_VOUT As New stRegisterList("READ_VOUT", 4886, 0, 16)
        Public L3_CMD_RESTORE_DEFAULT_ALL As New stRegisterList("RESTORE_DEFAULT_ALL", 4644, 0, 16)
        Public L3_CMD_RESTORE_USER_ALL As New stRegisterList("RESTORE_USER_ALL", 4652, 0, 16)
        Public L3_CMD_SMBALERT_MASK As New stRegisterList("SMBALERT_MASK", 4662, 0, 16)
        Public L3_CMD_STATUS_BYTE As New stRegisterList("STATUS_BYTE", 4848, 0, 16)
        Public L3_CMD_STATUS_CML As New stRegisterList("STATUS_CML", 4860, 8, 8)
        Public L3_CMD_STATUS_CML_MASK As New stRegisterList("STATUS_CML_MASK", 4860, 0, 8)
        Public L3_CMD_STATUS_INPUT As New stRegisterList("STATUS_INPUT", 4856, 8, 8)
        Public L3_CMD_STATUS_INPUT_MASK As New stRegisterList("STATUS_INPUT_MASK", 4856, 0, 8)
        Public L3_CMD_STATUS_IOUT As New stRegisterList("STATUS_IOUT", 4854, 8, 8)
        Public L3_CMD_STATUS_IOUT_MASK As New stRegisterList("STATUS_IOUT_MASK", 4854, 0, 8)
        Public L3_CMD_STATUS_TEMPERATURE As New stRegisterList("STATUS_TEMPERATURE", 4858, 8, 8)
        Public L3_CMD_STATUS_TEMPERATURE_MASK As New stRegisterList("STATUS_TEMPERATURE_MASK", 4858, 0, 8)
        Public L3_CMD_STATUS_VOUT As New stRegisterList("STATUS_VOUT", 4852, 8, 8)
        Public L3_CMD_STATUS_VOUT_MASK As New stRegisterList("STATUS_VOUT_MASK", 4852, 0, 8)
        Public L3_CMD_STATUS_WORD As New stRegisterList("STATUS_WORD", 4850, 0, 16)
        Public L3_CMD_STORE_USER_ALL As New stRegisterList("STORE_USER_ALL", 4650, 0, 16)
        Public L3_CMD_TOFF_DELAY As New stRegisterList("TOFF_DELAY", 4808, 0, 16)
        Public L3_CMD_TOFF_FALL As New stRegisterList("TOFF_FALL", 4810, 0, 16)
        Public L3_CMD_TON_DELAY As New stRegisterList("TON_DELAY", 4800, 0, 16)
        Public L3_CMD_TON_MAX_FAULT_LIMIT As New stRegisterList("TON_MAX_FAULT_LIMIT", 4804, 0, 16)
        Public L3_CMD_TON_MAX_FAULT_RESPONSE As New stRegisterList("TON_MAX_FAULT_RESPONSE", 4806, 8, 8)
        Public L3_CMD_TON_RISE As New stRegisterList("TON_RISE", 4802, 0, 16)
        Public L3_CMD_VIN_OFF As New stRegisterList("VIN_OFF", 4716, 0, 16)
        Public L3_CMD_VIN_ON As New stRegisterList("VIN_ON", 4714, 0, 16)
        Public L3_CMD_VIN_OV_FAULT_LIMIT As New stRegisterList("VIN_OV_FAULT_LIMIT", 4778, 0, 16)
        Public L3_CMD_VIN_OV_FAULT_RESPONSE As New stRegisterList("VIN_OV_FAULT_RESPONSE", 4780, 8, 8)
        Public L3_CMD_VIN_UV_WARN_LIMIT As New stRegisterList("VIN_UV_WARN_LIMIT", 4784, 0, 16)
        Public L3_CMD_VOUT_COMMAND As New stRegisterList("VOUT_COMMAND", 4674, 0, 16)
        Public L3_CMD_VOUT_MARGIN_HIGH As New stRegisterList("VOUT_MARGIN_HIGH", 4682, 0, 16)
        Public L3_CMD_VOUT_MARGIN_LOW As New stRegisterList("VOUT_MARGIN_LOW", 4684, 0, 16)
        Public L3_CMD_VOUT_MAX As New stRegisterList("VOUT_MAX", 4680, 0, 16)
        Public L3_CMD_VOUT_MODE As New stRegisterList("VOUT_MODE", 4672, 8, 8)
        Public L3_CMD_VOUT_OV_FAULT_LIMIT As New stRegisterList("VOUT_OV_FAULT_LIMIT", 4736, 0, 16)
        Public L3_CMD_VOUT_OV_FAULT_RESPONSE As New stRegisterList("VOUT_OV_FAULT_RESPONSE", 4738, 8, 8)
        Public L3_CMD_VOUT_OV_WARN_LIMIT As New stRegisterList("VOUT_OV_WARN_LIMIT", 4740, 0, 16)
        Public L3_CMD_VOUT_SCALE_LOOP As New stRegisterList("VOUT_SCALE_LOOP", 4690, 0, 16)
        Public L3_CMD_VOUT_TRANSITION_RATE As New stRegisterList("VOUT_TRANSITION_RATE", 4686, 0, 16)
        Public L3_CMD_VOUT_TRIM As New stRegisterList("VOUT_TRIM", 4676, 0, 16)
        Public L3_CMD_VOUT_UV_FAULT_LIMIT As New stRegisterList("VOUT_UV_FAULT_LIMIT", 4744, 0, 16)
        Public L3_CMD_VOUT_UV_FAULT_RESPONSE As New stRegisterList("VOUT_UV_FAULT_RESPONSE", 4746, 8, 8)
        Public L3_CMD_VOUT_UV_WARN_LIMIT As New stRegisterList("VOUT_UV_WARN_LIMIT", 4742, 0, 16)
        ''' <summary>
        ''' WRITE_PROTECT uses only the high byte of 4640, as its L0 counterpart does at 1568. A new
        ''' field must be added as another Public line with its own New stRegisterList.
        ''' </summary>
        Public L3_CMD_WRITE_PROTECT As New stRegisterList("WRITE_PROTECT", 4640, 8, 8)
    End Class

End Module
