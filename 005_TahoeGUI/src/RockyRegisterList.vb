''' <summary>
''' Builds a fixed map of a device's register fields: one shared RockyRegisterClass instance exposes
''' integer address bounds per block and each named field as a GlobalVariables.stRegisterList built
''' from a name and three numbers. In every entry the second number is an even byte address and the
''' last two never sum past 16, so each field reads as a bit slice of one 16-bit word, and no two
''' entries in the same word overlap. The map has a common block below 0x100, four loop blocks that
''' repeat one layout at 0x400 steps, and an LDO block at 0x1400. No code here touches hardware;
''' other code reads these values through Rocky.
''' </summary>
Module RockyRegisterList

#Region "Rocky Register Types"
    ''' <summary>
    ''' The single instance every caller reaches as Rocky.Field; it is created by the module's
    ''' shared initialization. Because each member is a Public mutable field, an assignment made
    ''' through Rocky anywhere in the program is seen by every later reader.
    ''' </summary>
    Public Rocky As New RockyRegisterClass

    ''' <summary>
    ''' A class with fields only and no methods. Entries are grouped roughly by block but are not
    ''' sorted by address, so the fields of one word can be declared far apart; word 34, for
    ''' example, is split across the user, I2C and later groups.
    ''' </summary>
    Public Class RockyRegisterClass
        ''' <summary>
        ''' Common bounds are byte addresses of 16-bit words, stepping by 2. The trim range 0 to 10
        ''' spans the six words 0, 2, 4, 6, 8 and 10, and these are exactly the addresses the common
        ''' trim entries below use.
        ''' </summary>
        Public ComTrimStart As Integer = 0 '0x000 - 0x00A
        Public ComTrimEnd As Integer = 10
        ''' <summary>
        ''' User entries in this class sit at words 32 through 52; words 54 to 64 inside this range
        ''' carry no entry here.
        ''' </summary>
        Public ComUserStart As Integer = 32 '0x020 - 0x040
        Public ComUserEnd As Integer = 64
        ''' <summary>
        ''' Read-only entries below use every even address from 80 to 100 inclusive: eleven words in
        ''' all.
        ''' </summary>
        Public ComROStart As Integer = 80 '0x050 - 0x064
        Public ComROEnd As Integer = 100
        ''' <summary>
        ''' Control words start at 112; the FPGA_RW byte pairs further down occupy the top of this
        ''' span from 142 upward.
        ''' </summary>
        Public ComRWStart As Integer = 112 '0x070 - 0x096
        Public ComRWEnd As Integer = 150
        ''' <summary>
        ''' Entries in this group sit at 248 and 250, and the silicon and product id bytes sit at
        ''' 252.
        ''' </summary>
        Public ComUserROStart As Integer = 248 '0x0F8
        Public ComUserROEnd As Integer = 252 'Not real, gets 4 for table
        ''' <summary>
        ''' Loop bounds are offsets within a loop block, not absolute addresses. Adding 1024 times
        ''' one more than the loop number gives the L0 to L3 bounds: LoopUserStart 32 + 1024 = 1056
        ''' = L0_UserStart, and 32 + 2048 = 2080 = L1_UserStart.
        ''' </summary>
        Public LoopTrimStart As Integer = 0 '0x00 - 0x04, -0x048 +0x40 eZspi 
        Public LoopTrimEnd As Integer = 4
        Public LoopUserStart As Integer = 32 '0x20 - 0x3E, -0x60 +0x40 eZspi 
        Public LoopUserEnd As Integer = 62
        ''' <summary>
        ''' Start equals End here, so the read-only bound names a single address (80); each loop
        ''' copy repeats it, such as L0_ROStart and L0_ROEnd both at 1104.
        ''' </summary>
        Public LoopROStart As Integer = 80 '0x50 - 0x50,-0x90 +0x40 eZspi 
        Public LoopROEnd As Integer = 80
        Public LoopRWStart As Integer = 112 '0x70 - 0x72, -0xF0 + 0x80 eZspi
        Public LoopRWEnd As Integer = 114
        ''' <summary>
        ''' Unlike the loop bounds, all eight Ldo bounds hold zero; the LDO field entries at the
        ''' bottom carry absolute addresses from 5120 instead of being built from these.
        ''' </summary>
        Public LdoTrimStart As Integer = 0 '0x00 - 0x00
        Public LdoTrimEnd As Integer = 0
        Public LdoUserStart As Integer = 0 '0x00 - 0x00
        Public LdoUserEnd As Integer = 0
        Public LdoROStart As Integer = 0 '0x00 - 0x00
        Public LdoROEnd As Integer = 0
        Public LdoRWStart As Integer = 0 '0x00 - 0x00
        Public LdoRWEnd As Integer = 0
        ''' <summary>
        ''' Each L0 bound is the matching Loop bound plus 1024 (0x400): LoopRWEnd 114 + 1024 = 1138
        ''' = L0_RWEnd.
        ''' </summary>
        Public L0_TrimStart As Integer = 1024   '0x400 - 0x404
        Public L0_TrimEnd As Integer = 1028     '0x404
        Public L0_UserStart As Integer = 1056   '0x420 - 0x43e
        Public L0_UserEnd As Integer = 1086     '0x43e
        Public L0_ROStart As Integer = 1104     '0x450 - 0x450
        Public L0_ROEnd As Integer = 1104       '0x450
        Public L0_RWStart As Integer = 1136     '0x470 - 0x472
        Public L0_RWEnd As Integer = 1138       '0x472

        ''' <summary>
        ''' L1 bounds are the Loop bounds plus 2048 (0x800); consecutive loop blocks are always 1024
        ''' apart.
        ''' </summary>
        Public L1_TrimStart As Integer = 2048   '0x800 - 0x804
        Public L1_TrimEnd As Integer = 2052     '0x804
        Public L1_UserStart As Integer = 2080   '0x820 - 0x83e
        Public L1_UserEnd As Integer = 2110     '0x83e
        Public L1_ROStart As Integer = 2128     '0x850 - 0x850
        Public L1_ROEnd As Integer = 2128       '0x850
        Public L1_RWStart As Integer = 2160     '0x870 - 0x872
        Public L1_RWEnd As Integer = 2162       '0x872

        ''' <summary>
        ''' L2 bounds are the Loop bounds plus 3072 (0xC00): LoopRWStart 112 + 3072 = 3184.
        ''' </summary>
        Public L2_TrimStart As Integer = 3072   '0xC00 - 0xC04
        Public L2_TrimEnd As Integer = 3076     '0xC04
        Public L2_UserStart As Integer = 3104   '0xC20 - 0xC3E
        Public L2_UserEnd As Integer = 3134     '0xC3E
        Public L2_ROStart As Integer = 3152     '0xC50 - 0xC50
        Public L2_ROEnd As Integer = 3152       '0xC50
        Public L2_RWStart As Integer = 3184     '0xC70 - 0xC72
        Public L2_RWEnd As Integer = 3186       '0xC72

        ''' <summary>
        ''' L3 bounds are the Loop bounds plus 4096 (0x1000): LoopROStart 80 + 4096 = 4176. The
        ''' field entries below hold literal addresses, so changing this step means editing every
        ''' loop entry as well.
        ''' </summary>
        Public L3_TrimStart As Integer = 4096   '0x1000 - 0x1004
        Public L3_TrimEnd As Integer = 4100     '0x1004
        Public L3_UserStart As Integer = 4128   '0x1020 - 0x103e
        Public L3_UserEnd As Integer = 4158     '0x103e
        Public L3_ROStart As Integer = 4176     '0x1050 - 0x1050
        Public L3_ROEnd As Integer = 4176       '0x1050
        Public L3_RWStart As Integer = 4208     '0x1070 - 0x1072
        Public L3_RWEnd As Integer = 4210       '0x1072

        ''' <summary>
        ''' Each entry's name string mirrors its identifier, mostly in lower case; the second number
        ''' is the word address, the third the first bit and the fourth the bit count. Here the
        ''' field is bit 0 of word 0; word 0 is filled by this bit, TRIM_SYNC_ENABLE (bit 1),
        ''' BGAP_DECODE (bits 2–3), BGAP_TS (4–7) and PRODUCT_ID_OTP (8–15).
        ''' </summary>
        Public VCC_UV_TH As New GlobalVariables.stRegisterList("vcc_uv_th", 0, 0, 1)
        Public BGAP_TS As New GlobalVariables.stRegisterList("bgap_ts", 0, 4, 4)
        ''' <summary>
        ''' Word 6 is shared by RDSON_TC (bits 0–5), GPR_TRIM_0 (6), DISABLE_OUTPUT (7–11) and Q2_VT
        ''' (12–15), declared in two separate groups.
        ''' </summary>
        Public RDSON_TC As New GlobalVariables.stRegisterList("rdson_tc", 6, 0, 6)
        Public Q2_VT As New GlobalVariables.stRegisterList("q2_vt", 6, 12, 4)
        ''' <summary>
        ''' Start 11 plus width 5 reaches exactly 16, the top of word 10; GPR_TRIM_1 takes bits
        ''' 8–10, and bits 0–7 of that word have no entry.
        ''' </summary>
        Public TEMPERATURE_OFFSET As New GlobalVariables.stRegisterList("temperature_offset", 10, 11, 5)
        ''' <summary>
        ''' Bits 3–7 of word 82. The rest of that word goes to OSC_TRIM_PASS (8), VDRV_UV (9),
        ''' MISC_ADC_RFLAG (10–11) and MADC_ADDR_FILT (12–15); bits 0–2 carry no entry.
        ''' </summary>
        Public CHIP_ENABLES As New GlobalVariables.stRegisterList("chip_enables", 82, 3, 5)
        Public VDRV_UV As New GlobalVariables.stRegisterList("vdrv_uv", 82, 9, 1)
        Public MADC_ADDR_FILT As New GlobalVariables.stRegisterList("madc_addr_filt", 82, 12, 4)
        ''' <summary>
        ''' Word 84 holds bits 0–3 here, the two loaded flags at 6 and 7, NVM_PTR_USR at 8–11 and
        ''' NVM_PTR_TRIM at 13–15; bits 4–5 and 12 have no entry.
        ''' </summary>
        Public NVM_USER_IMAGE_SEL As New GlobalVariables.stRegisterList("nvm_user_image_sel", 84, 0, 4)
        Public NVM_USER_LOADED As New GlobalVariables.stRegisterList("nvm_user_loaded", 84, 6, 1)
        Public NVM_TRIM_LOADED As New GlobalVariables.stRegisterList("nvm_trim_loaded", 84, 7, 1)
        ''' <summary>
        ''' Word 86 splits into two bytes: bits 0–7 for this field and bits 8–15 for NVM_CALC_CRC,
        ''' each 0 to 255.
        ''' </summary>
        Public NVM_LAST_CRC As New GlobalVariables.stRegisterList("nvm_last_crc", 86, 0, 8)
        Public NVM_CALC_CRC As New GlobalVariables.stRegisterList("nvm_calc_crc", 86, 8, 8)
        ''' <summary>
        ''' Word 88 uses bit 0, bits 1–2, bits 3–7 and, through NVM_FSM_STATE below, bits 11–15;
        ''' bits 8–10 have no entry.
        ''' </summary>
        Public SYNC_IN_RANGE As New GlobalVariables.stRegisterList("sync_in_range", 88, 0, 1)
        Public SYNC_STATE As New GlobalVariables.stRegisterList("sync_state", 88, 1, 2)
        Public NVM_FSM_IFACE As New GlobalVariables.stRegisterList("nvm_fsm_iface", 88, 3, 5)
        ''' <summary>
        ''' Twelve bits starting at bit 4 cover bits 4–15, so values run 0 to 4095.
        ''' </summary>
        Public FILTERED_MTP_CODE As New GlobalVariables.stRegisterList("filtered_mtp_code", 90, 4, 12)
        ''' <summary>
        ''' The suffix 1 takes the low byte of word 92 and the suffix 0 the high byte.
        ''' </summary>
        Public TEMPERATURE_VALUE_1 As New GlobalVariables.stRegisterList("temperature_value_1", 92, 0, 8)
        Public TEMPERATURE_VALUE_0 As New GlobalVariables.stRegisterList("temperature_value_0", 92, 8, 8)
        Public VDRV_VALUE As New GlobalVariables.stRegisterList("vdrv_value", 94, 0, 8)
        Public VCC_VALUE As New GlobalVariables.stRegisterList("vcc_value", 94, 8, 8)
        Public DTB_DATA_OUT As New GlobalVariables.stRegisterList("dtb_data_out", 96, 0, 8)
        ''' <summary>
        ''' 3 + 13 = 16 fills the word from bit 3 up, giving values 0 to 8191; bits 0–2 have no
        ''' entry.
        ''' </summary>
        Public TOTAL_INPUT_POWER As New GlobalVariables.stRegisterList("total_input_power", 98, 3, 13)
        ''' <summary>
        ''' Ten bits from bit 6 cover bits 6–15, giving values 0 to 1023.
        ''' </summary>
        Public A2D_LSADC_OUTPUT_DLY As New GlobalVariables.stRegisterList("a2d_lsadc_output_dly", 100, 6, 10)
        Public GPR_RO_USR_0 As New GlobalVariables.stRegisterList("gpr_ro_usr_0", 248, 0, 16)
        ''' <summary>
        ''' Word 250 holds a 14-bit field in bits 0–13 (0 to 16383) and the two-bit A2D_DIE_ID in
        ''' bits 14–15 (0 to 3).
        ''' </summary>
        Public GPR_RO_USR_1 As New GlobalVariables.stRegisterList("gpr_ro_usr_1", 250, 0, 14)
        Public A2D_DIE_ID As New GlobalVariables.stRegisterList("a2d_die_id", 250, 14, 2)
        ''' <summary>
        ''' Address 52 lies in the user range 32 to 64 though it is listed with the read-only
        ''' entries; it shares word 52 with GPR_USR_3 (bits 8–14) and ECS_OVERRIDE_OFFSET (bit 15).
        ''' </summary>
        Public ECS_SCALE As New GlobalVariables.stRegisterList("ecs_scale", 52, 0, 8)

        '' COMMON CONTROL
        Public TRIM_SYNC_ENABLE As New GlobalVariables.stRegisterList("trim_sync_enable", 0, 1, 1)
        Public BGAP_DECODE As New GlobalVariables.stRegisterList("bgap_decode", 0, 2, 2)
        Public PRODUCT_ID_OTP As New GlobalVariables.stRegisterList("product_id_otp", 0, 8, 8)
        Public TRIM_OSC As New GlobalVariables.stRegisterList("trim_osc", 2, 0, 8)
        Public TRIM_PREC_RES As New GlobalVariables.stRegisterList("trim_prec_res", 2, 8, 8)
        Public RST_IS_NULL As New GlobalVariables.stRegisterList("rst_is_null", 4, 0, 1)
        ''' <summary>
        ''' Seven bits from bit 1 cover bits 1–7; with RST_IS_NULL at bit 0 and MISC_ADC_SC at bits
        ''' 8–15, word 4 is fully used.
        ''' </summary>
        Public MISC_ADC_OFFSET As New GlobalVariables.stRegisterList("misc_adc_offset", 4, 1, 7)
        Public MISC_ADC_SC As New GlobalVariables.stRegisterList("misc_adc_sc", 4, 8, 8)
        Public GPR_TRIM_0 As New GlobalVariables.stRegisterList("gpr_trim_0", 6, 6, 1)
        ''' <summary>
        ''' Bits 7–11 cross the byte boundary of word 6, so this field lies in both bytes of the
        ''' word.
        ''' </summary>
        Public DISABLE_OUTPUT As New GlobalVariables.stRegisterList("disable_output", 6, 7, 5)
        ''' <summary>
        ''' Start 0 with width 16 takes the whole word, 0 to 65535; the other full-word entries
        ''' follow the same pattern.
        ''' </summary>
        Public TRIM_PASSWORD As New GlobalVariables.stRegisterList("trim_password", 8, 0, 16)
        Public GPR_TRIM_1 As New GlobalVariables.stRegisterList("gpr_trim_1", 10, 8, 3)

        ''' <summary>
        ''' Word 36 is filled by L0_INTERNAL_DRIVER (bit 0), this bit 1, LDO_IIN_BIAS_CURRENT (bits
        ''' 2–7) and ECS_OFFSET_REF_CODE (bits 8–15), declared in three different groups.
        ''' </summary>
        Public GPR_USR_1 As New GlobalVariables.stRegisterList("gpr_usr_1", 36, 1, 1)
        Public ECS_OFFSET_REF_CODE As New GlobalVariables.stRegisterList("ecs_offset_ref_code", 36, 8, 8)
        Public ICS_OCP_RETRY_LIMIT As New GlobalVariables.stRegisterList("ics_ocp_retry_limit", 38, 0, 2)
        Public GPR_USR_2 As New GlobalVariables.stRegisterList("gpr_usr_2", 38, 3, 1)
        ''' <summary>
        ''' Seven bits from bit 8 cover bits 8–14 of word 52, leaving bit 15 for
        ''' ECS_OVERRIDE_OFFSET.
        ''' </summary>
        Public GPR_USR_3 As New GlobalVariables.stRegisterList("gpr_usr_3", 52, 8, 7)
        Public ECS_OVERRIDE_OFFSET As New GlobalVariables.stRegisterList("ecs_override_offset", 52, 15, 1)

        ''' <summary>
        ''' Word 80 carries only bits 3–7 and bits 12–15 among these entries.
        ''' </summary>
        Public RO_SALERT As New GlobalVariables.stRegisterList("ro_salert", 80, 3, 5)
        Public ADC_SADDR As New GlobalVariables.stRegisterList("adc_saddr", 80, 12, 4)
        Public OSC_TRIM_PASS As New GlobalVariables.stRegisterList("osc_trim_pass", 82, 8, 1)
        Public MISC_ADC_RFLAG As New GlobalVariables.stRegisterList("misc_adc_rflag", 82, 10, 2)
        '' NVM
        Public NVM_PTR_USR As New GlobalVariables.stRegisterList("nvm_ptr_usr", 84, 8, 4)
        Public NVM_PTR_TRIM As New GlobalVariables.stRegisterList("nvm_ptr_trim", 84, 13, 3)
        ''' <summary>
        ''' Bits 11–15 of word 88, above the gap at bits 8–10.
        ''' </summary>
        Public NVM_FSM_STATE As New GlobalVariables.stRegisterList("nvm_fsm_state", 88, 11, 5)

        Public FPGA_RO As New GlobalVariables.stRegisterList("fpga_ro", 96, 8, 8)
        ''' <summary>
        ''' Word 112 is split by ten entries into bits 0–2, 3, 4, 5, 6, 7, 8–12, 13, 14 and 15,
        ''' covering all sixteen bits.
        ''' </summary>
        Public GPR_RW_0 As New GlobalVariables.stRegisterList("gpr_rw_0", 112, 0, 3)
        Public HSADC_EXT_CLK As New GlobalVariables.stRegisterList("hsadc_ext_clk", 112, 3, 1)
        Public LSADC_EXT_CLK As New GlobalVariables.stRegisterList("lsadc_ext_clk", 112, 4, 1)

        Public PREVENT_NVM_READ As New GlobalVariables.stRegisterList("prevent_nvm_read", 112, 5, 1)
        Public FORCE_NVM_USER_LOADED As New GlobalVariables.stRegisterList("force_nvm_user_loaded", 112, 6, 1)
        Public FORCE_NVM_TRIM_LOADED As New GlobalVariables.stRegisterList("force_nvm_trim_loaded", 112, 7, 1)
        Public GPR_RW_1 As New GlobalVariables.stRegisterList("gpr_rw_1", 112, 8, 5)
        Public TEST_IN_PROGRESS As New GlobalVariables.stRegisterList("test_in_progress", 112, 13, 1)

        Public SCAN_MODE_EN As New GlobalVariables.stRegisterList("scan_mode_en", 112, 14, 1)
        Public SOFT_RESET As New GlobalVariables.stRegisterList("soft_reset", 112, 15, 1)
        ''' <summary>
        ''' Word 114 is fully used: bits 0–1 here, single bits 2 to 6, GPR_RW_3 at bit 7 (declared
        ''' later among the loop common control entries), GPR_RW_4 at bits 8–9 and PROG_PW at bits
        ''' 10–15.
        ''' </summary>
        Public GPR_RW_2 As New GlobalVariables.stRegisterList("gpr_rw_2", 114, 0, 2)
        Public ICS_TRIM_ON As New GlobalVariables.stRegisterList("ics_trim_on", 114, 2, 1)
        Public OSC_TRIM_EN As New GlobalVariables.stRegisterList("osc_trim_en", 114, 3, 1)
        Public REF_CLOCK_EN As New GlobalVariables.stRegisterList("ref_clock_en", 114, 4, 1)

        Public TEST_RST_IS_NULL As New GlobalVariables.stRegisterList("test_rst_is_null", 114, 5, 1)
        Public IS_INPUT_NULL As New GlobalVariables.stRegisterList("is_input_null", 114, 6, 1)
        ''' <summary>
        ''' Six bits from bit 10 cover bits 10–15, so values run 0 to 63.
        ''' </summary>
        Public GPR_RW_4 As New GlobalVariables.stRegisterList("gpr_rw_4", 114, 8, 2)
        Public PROG_PW As New GlobalVariables.stRegisterList("prog_pw", 114, 10, 6)
        '0x74 - 0x75
        Public MISC_ADC_FREEZE As New GlobalVariables.stRegisterList("misc_adc_freeze", 116, 0, 1)
        Public MISC_ADC_TEMP_SEL As New GlobalVariables.stRegisterList("misc_adc_temp_sel", 116, 1, 1)
        Public MISC_ADC_SEL As New GlobalVariables.stRegisterList("misc_adc_sel", 116, 2, 6)

        Public GPR_RW_5 As New GlobalVariables.stRegisterList("gpr_rw_5", 116, 8, 2)

        Public TEMPERATURE_5U_SEL As New GlobalVariables.stRegisterList("temperature_5u_sel", 116, 10, 2)
        Public MADC_TEST_BYPASS As New GlobalVariables.stRegisterList("madc_test_bypass", 116, 12, 1)
        Public FORCE_OVP_UVPB As New GlobalVariables.stRegisterList("force_ovp_uvpb", 116, 13, 1)

        Public FORCE_COMP_EN As New GlobalVariables.stRegisterList("force_comp_en", 116, 14, 1)
        Public FORCE_VBOOT As New GlobalVariables.stRegisterList("force_vboot", 116, 15, 1)

        '0x76 - 0x77
        Public GPR_RW_6 As New GlobalVariables.stRegisterList("gpr_rw_6", 118, 0, 12)
        Public DFT_MODE As New GlobalVariables.stRegisterList("dft_mode", 118, 12, 4)
        '0x78 -0x79
        Public GPR_RW_7 As New GlobalVariables.stRegisterList("gpr_rw_7", 120, 0, 5)
        Public ANALOG_MUX_SEL As New GlobalVariables.stRegisterList("analog_mux_sel", 120, 5, 2)
        Public ANALOG_TB_EN As New GlobalVariables.stRegisterList("analog_tb_en", 120, 7, 1)

        Public GPR_RW_8 As New GlobalVariables.stRegisterList("gpr_rw_8", 120, 8, 2)
        Public ANALOG_TB_SEL As New GlobalVariables.stRegisterList("analog_tb_sel", 120, 10, 6)

        ''' <summary>
        ''' Words 122 and 124 each split into two bytes, A and B in word 122, C and D in word 124,
        ''' each 0 to 255.
        ''' </summary>
        Public ANALOG_TEST_CTRL_A As New GlobalVariables.stRegisterList("analog_test_ctrl_a", 122, 0, 8)
        Public ANALOG_TEST_CTRL_B As New GlobalVariables.stRegisterList("analog_test_ctrl_b", 122, 8, 8)

        Public ANALOG_TEST_CTRL_C As New GlobalVariables.stRegisterList("analog_test_ctrl_c", 124, 0, 8)
        Public ANALOG_TEST_CTRL_D As New GlobalVariables.stRegisterList("analog_test_ctrl_d", 124, 8, 8)
        '0x7E - 0x7F
        Public DTB_ENABLE As New GlobalVariables.stRegisterList("dtb_enable", 126, 0, 1)
        Public DTB_DATA_SEL As New GlobalVariables.stRegisterList("dtb_data_sel", 126, 1, 7)
        Public DTB_CLK_SEL As New GlobalVariables.stRegisterList("dtb_clk_sel", 126, 8, 2)

        Public FORCE_INITIAL_MEASURE As New GlobalVariables.stRegisterList("force_initial_measure", 126, 10, 1)
        Public FORCE_INITIAL_MUX As New GlobalVariables.stRegisterList("force_initial_mux", 126, 11, 1)
        Public CLK_SYNC_HYS As New GlobalVariables.stRegisterList("clk_sync_hys", 126, 14, 1)
        Public TRIM_CLOCK_EN As New GlobalVariables.stRegisterList("trim_clock_en", 126, 15, 1)

        '0x80 - 0x83
        Public POWER_DOWNS_0 As New GlobalVariables.stRegisterList("power_downs_0", 128, 0, 16)
        Public POWER_DOWNS_1 As New GlobalVariables.stRegisterList("power_downs_1", 130, 0, 16)
        Public GPR_RW_9 As New GlobalVariables.stRegisterList("gpr_rw_9", 132, 0, 8)
        Public POWER_DOWNS_2 As New GlobalVariables.stRegisterList("power_downs_2", 132, 8, 8)
        ''' <summary>
        ''' Word 134 uses bits 0–4, 5–7 and 8–12 here; its top three bits go to
        ''' WRITE_PROTECT_FOREVER_OVERRIDE (13), I2C_PMB_ADDR_LOCK (14) and IR_TRIM_LOCK (15),
        ''' declared later.
        ''' </summary>
        Public GPR_RW_10 As New GlobalVariables.stRegisterList("gpr_rw_10", 134, 0, 5)
        Public FPGA_RO_SEL As New GlobalVariables.stRegisterList("fpga_ro_sel", 134, 5, 3)
        Public GPR_RW_11 As New GlobalVariables.stRegisterList("gpr_rw_11", 134, 8, 5)

        ''' <summary>
        ''' A full word at 140, between the two try-password words at 136 and 138 and the FPGA_RW
        ''' bytes from 142.
        ''' </summary>
        Public NVM_COMMAND As New GlobalVariables.stRegisterList("nvm_command", 140, 0, 16)

        ''' <summary>
        ''' Word 252 splits into two bytes, bits 0–7 and 8–15.
        ''' </summary>
        Public SILICON_VER As New GlobalVariables.stRegisterList("silicon_ver", 252, 0, 8)
        Public PRODUCT_ID As New GlobalVariables.stRegisterList("product_id", 252, 8, 8)

        '' LOOP COMMON CONTROL OFFSET
        ''USER
        Public L0_INTERNAL_DRIVER As New GlobalVariables.stRegisterList("l0_internal_driver", 36, 0, 1)
        ''' <summary>
        ''' Despite the heading, these entries use common addresses (34, 36, 38, 114, 126) with no
        ''' loop offset added.
        ''' </summary>
        Public USR_SYNC_ENABLE As New GlobalVariables.stRegisterList("usr_sync_enable", 38, 4, 1)
        Public CLK_SYNC_LTH As New GlobalVariables.stRegisterList("clk_sync_lth", 126, 12, 2)

        ''' <summary>
        ''' Word 38 is filled across three groups: bits 0–1, then single bits 2 to 7, then four
        ''' two-bit protect fields at 8–9, 10–11, 12–13 and 14–15.
        ''' </summary>
        Public VCC_UV_EN As New GlobalVariables.stRegisterList("vcc_uv_en", 38, 7, 1)
        Public VDRV_UV_EN As New GlobalVariables.stRegisterList("vdrv_uv_en", 38, 6, 1)
        ''' <summary>
        ''' Word 34 is filled by ten entries spread over this group, the I2C group and the entries
        ''' after it: single bits 0 to 6, TELEMETRY_BW at 7–9, INT_DR_MIN_PW at 10–12 and
        ''' EXT_DR_MIN_PW at 13–15.
        ''' </summary>
        Public GLOBAL_FAULT_EN As New GlobalVariables.stRegisterList("global_fault_en", 34, 4, 1)
        Public VCPU_HIGH_RELEASE_EN As New GlobalVariables.stRegisterList("vcpu_high_release_en", 38, 5, 1)
        Public GPR_RW_3 As New GlobalVariables.stRegisterList("gpr_rw_3", 114, 7, 1)

        ''' <summary>
        ''' For FPGA_RW_n the address is 142 + 2 × (n \ 2) and the first bit is 8 × (n Mod 2): n = 5
        ''' gives 146 at bit 8, and n = 10 gives 152 at bit 0.
        ''' </summary>
        Public FPGA_RW_0 As New GlobalVariables.stRegisterList("fpga_rw_0", 142, 0, 8)
        Public FPGA_RW_1 As New GlobalVariables.stRegisterList("fpga_rw_1", 142, 8, 8)
        Public FPGA_RW_2 As New GlobalVariables.stRegisterList("fpga_rw_2", 144, 0, 8)
        Public FPGA_RW_3 As New GlobalVariables.stRegisterList("fpga_rw_3", 144, 8, 8)
        Public FPGA_RW_4 As New GlobalVariables.stRegisterList("fpga_rw_4", 146, 0, 8)
        Public FPGA_RW_5 As New GlobalVariables.stRegisterList("fpga_rw_5", 146, 8, 8)
        Public FPGA_RW_6 As New GlobalVariables.stRegisterList("fpga_rw_6", 148, 0, 8)
        Public FPGA_RW_7 As New GlobalVariables.stRegisterList("fpga_rw_7", 148, 8, 8)
        Public FPGA_RW_8 As New GlobalVariables.stRegisterList("fpga_rw_8", 150, 0, 8)
        Public FPGA_RW_9 As New GlobalVariables.stRegisterList("fpga_rw_9", 150, 8, 8)
        Public FPGA_RW_10 As New GlobalVariables.stRegisterList("fpga_rw_10", 152, 0, 8)
        ''' <summary>
        ''' A full word at 50, the last user word before 52.
        ''' </summary>
        Public GPR_CUSTOMER As New GlobalVariables.stRegisterList("gpr_customer", 50, 0, 16)

        'I2C
        Public I2C_TAKE_ADDR_FROM_EXT As New GlobalVariables.stRegisterList("i2c_take_addr_from_ext", 32, 0, 1)
        Public I2C_DEVICE_ADDR As New GlobalVariables.stRegisterList("i2c_device_addr", 32, 1, 7)
        Public I2C_ADD_DATA_DELAY As New GlobalVariables.stRegisterList("i2c_add_data_delay", 32, 8, 1)
        Public PMB_DEVICE_ADDR As New GlobalVariables.stRegisterList("pmb_device_addr", 32, 9, 7)
        Public I2C_HIGH_SPEED_MODE As New GlobalVariables.stRegisterList("i2c_high_speed_mode", 34, 0, 1)
        ''' <summary>
        ''' Word 42 splits into bits 0, 1, 2–3 and a twelve-bit field at 4–15 (0 to 4095).
        ''' </summary>
        Public PMB_TIMEOUT_DISABLE As New GlobalVariables.stRegisterList("pmb_timeout_disable", 42, 0, 1)
        Public PMB_SALERT_DISABLE As New GlobalVariables.stRegisterList("pmb_salert_disable", 42, 1, 1)
        Public PMB_PEC_MODE As New GlobalVariables.stRegisterList("pmb_pec_mode", 42, 2, 2)
        Public PMB_MFR_REVISION As New GlobalVariables.stRegisterList("pmb_mfr_revision", 42, 4, 12)
        ''' <summary>
        ''' Words 44, 46 and 48 are each taken whole by one entry.
        ''' </summary>
        Public PMB_MFR_ID As New GlobalVariables.stRegisterList("pmb_mfr_id", 44, 0, 16)
        Public PMB_MFR_DATE As New GlobalVariables.stRegisterList("pmb_mfr_date", 46, 0, 16)
        Public PMB_MFR_MODEL As New GlobalVariables.stRegisterList("pmb_mfr_model", 48, 0, 16)
        '' HSADC_EXT_CLK present ABOVE
        Public I2C_PMB_ADDR_LOCK As New GlobalVariables.stRegisterList("i2c_pmb_addr_lock", 134, 14, 1)
        Public D2A_IRS_DISABLE_INTERNAL_REGULATOR As New GlobalVariables.stRegisterList("d2a_irs_disable_internal_regulator", 38, 2, 1)
        Public LDO_IIN_BIAS_CURRENT As New GlobalVariables.stRegisterList("ldo_iin_bias_current", 36, 2, 6)
        Public PAD_INPUT_THRESH_SEL_FOR_ENABLE_PINS As New GlobalVariables.stRegisterList("pad_input_thresh_sel_for_enable_pins", 34, 1, 1)
        Public PAD_INPUT_THRESH_SEL As New GlobalVariables.stRegisterList("pad_input_thresh_sel", 34, 2, 1)
        Public POR_STANDBY_MODE_EN As New GlobalVariables.stRegisterList("por_standby_mode_en", 34, 5, 1)
        Public POR_SLEEP_MODE_EN As New GlobalVariables.stRegisterList("por_sleep_mode_en", 34, 6, 1)
        Public INT_DR_MIN_PW As New GlobalVariables.stRegisterList("int_dr_min_pw", 34, 10, 3)
        Public EXT_DR_MIN_PW As New GlobalVariables.stRegisterList("ext_dr_min_pw", 34, 13, 3)
        ''' <summary>
        ''' The high byte of word 38 splits into four two-bit fields, each holding 0 to 3.
        ''' </summary>
        Public WRITE_PROTECT_MODE As New GlobalVariables.stRegisterList("write_protect_mode", 38, 8, 2)
        Public READ_PROTECT_MODE As New GlobalVariables.stRegisterList("read_protect_mode", 38, 10, 2)
        Public WRITE_PROTECT_SECTION As New GlobalVariables.stRegisterList("write_protect_section", 38, 12, 2)
        Public READ_PROTECT_SECTION As New GlobalVariables.stRegisterList("read_protect_section", 38, 14, 2)
        ''' <summary>
        ''' A full word at 40 in the user range.
        ''' </summary>
        Public USR_PASSWORD As New GlobalVariables.stRegisterList("usr_password", 40, 0, 16)

        Public WRITE_PROTECT_FOREVER_OVERRIDE As New GlobalVariables.stRegisterList("write_protect_forever_override", 134, 13, 1)
        ''' <summary>
        ''' The two try-password entries take the whole of words 136 and 138 in the control range.
        ''' </summary>
        Public USR_TRY_PASSWORD As New GlobalVariables.stRegisterList("usr_try_password", 136, 0, 16)
        Public TRIM_TRY_PASSWORD As New GlobalVariables.stRegisterList("trim_try_password", 138, 0, 16)

        Public COMBINE_OUTPUTS_C_D As New GlobalVariables.stRegisterList("combine_outputs_c_d", 34, 3, 1)
        ''' <summary>
        ''' Bits 7–9 cross the byte boundary of word 34; three bits give 0 to 7.
        ''' </summary>
        Public TELEMETRY_BW As New GlobalVariables.stRegisterList("telemetry_bw", 34, 7, 3)
        Public IR_TRIM_LOCK As New GlobalVariables.stRegisterList("ir_trim_lock", 134, 15, 1)

        '' Loop0
        Public L0_D2A_AFE_COARSE_VID_TRIM As New GlobalVariables.stRegisterList("L0_d2a_afe_coarse_vid_trim", 1024, 0, 2)
        Public L0_D2A_ICS_OCPTRIM As New GlobalVariables.stRegisterList("L0_d2a_ics_ocptrim", 1024, 2, 6)
        Public L0_D2A_ICS_CSA_GAIN As New GlobalVariables.stRegisterList("L0_d2a_ics_csa_gain", 1024, 8, 2)
        Public L0_D2A_ICS_CSA_OSTRIM As New GlobalVariables.stRegisterList("L0_d2a_ics_csa_ostrim", 1024, 10, 6)

        ''' <summary>
        ''' Word 1026 splits into GPR_LOOP_TRIM_0 (bit 0, declared below), bits 1–3, bits 4–7 and
        ''' bits 8–15.
        ''' </summary>
        Public L0_D2A_ECS_OS_TRIM As New GlobalVariables.stRegisterList("L0_d2a_ecs_os_trim", 1026, 1, 3)
        Public L0_D2A_ECS_GM_TRIM As New GlobalVariables.stRegisterList("L0_d2a_ecs_gm_trim", 1026, 4, 4)
        Public L0_D2A_AFE_OS_TRIM As New GlobalVariables.stRegisterList("L0_d2a_afe_os_trim", 1026, 8, 8)

        ''' <summary>
        ''' Word 1028 splits into DRIVER_DEAD_TIME_TRIM (bits 0–4), bits 5–10 here and
        ''' VADC_OFFSET_TRIM (bits 11–15).
        ''' </summary>
        Public L0_D2A_BCT_VID_TRIM As New GlobalVariables.stRegisterList("L0_d2a_bct_vid_trim", 1028, 5, 6)
        Public L0_VADC_OFFSET_TRIM As New GlobalVariables.stRegisterList("L0_vadc_offset_trim", 1028, 11, 5)
        ''' <summary>
        ''' At 1030 (0x406), high byte only; no L0 entry uses bits 0–7 of this word.
        ''' </summary>
        Public L0_ICS_SCALE As New GlobalVariables.stRegisterList("L0_ics_scale", 1030, 8, 8)

        ''' <summary>
        ''' Word 1108 holds seven bits here (0–6) and the nine-bit VID_DECODE at 7–15, which ranges
        ''' 0 to 511.
        ''' </summary>
        Public L0_GPR_LOOP_RO_0 As New GlobalVariables.stRegisterList("L0_gpr_loop_ro_0", 1108, 0, 7)
        Public L0_GPR_LOOP_RO_1 As New GlobalVariables.stRegisterList("L0_gpr_loop_ro_1", 1110, 8, 1)
        ''' <summary>
        ''' Word 1110 is fully used: single bits 0 to 3, SST_CURR_STATE at 4–7, bit 8, a three-bit
        ''' threshold at 9–11, bit 12 and another three-bit threshold at 13–15.
        ''' </summary>
        Public L0_VOUT_UV_FAULT_THRESH As New GlobalVariables.stRegisterList("L0_vout_uv_fault_thresh", 1110, 9, 3)
        Public L0_GPR_LOOP_RO_2 As New GlobalVariables.stRegisterList("L0_gpr_loop_ro_2", 1110, 12, 1)
        Public L0_VOUT_OV_FAULT_THRESH As New GlobalVariables.stRegisterList("L0_vout_ov_fault_thresh", 1110, 13, 3)

        ''' <summary>
        ''' Word 1064 splits into PWS_DRV_SEL (bit 0), bits 1–3 here, GPR_LOOP_USR_3 (4–7),
        ''' DUTYC_ADJ (8–11) and DE_OFF_TIME_ADJ (12–15).
        ''' </summary>
        Public L0_D2A_ECS_GAIN As New GlobalVariables.stRegisterList("L0_d2a_ecs_gain", 1064, 1, 3)

        ''' <summary>
        ''' Word 1062 splits into bit 0 here, DIODE_EMU_THRESH (1–3), DIODE_EMU_PW (4–7), VIN_UVP_EN
        ''' (8), FIXED_OVP_THRESH (9) and INDUCTOR_NI_THRESH (10–15).
        ''' </summary>
        Public L0_DAC_RESOLUTION As New GlobalVariables.stRegisterList("L0_dac_resolution", 1062, 0, 1)
        Public L0_GPR_LOOP_TRIM_0 As New GlobalVariables.stRegisterList("L0_gpr_loop_trim_0", 1026, 0, 1)
        Public L0_DRIVER_DEAD_TIME_TRIM As New GlobalVariables.stRegisterList("L0_driver_dead_time_trim", 1028, 0, 5)

        ''' <summary>
        ''' Word 1058 alternates two-bit and six-bit fields: bits 0–1, KP at 2–7, bits 8–9 and KI at
        ''' 10–15, with KP and KI each ranging 0 to 63.
        ''' </summary>
        Public L0_GPR_LOOP_USR_0 As New GlobalVariables.stRegisterList("L0_gpr_loop_usr_0", 1058, 0, 2)
        Public L0_GPR_LOOP_USR_1 As New GlobalVariables.stRegisterList("L0_gpr_loop_usr_1", 1058, 8, 2)

        ''' <summary>
        ''' Word 1060 splits into bits 0–1, 2–4, 5–7, KPOLE1 at 8–11 and KPWM at 12–15.
        ''' </summary>
        Public L0_LE_TH As New GlobalVariables.stRegisterList("L0_le_th", 1060, 0, 2)
        Public L0_COARSE_CST_ADJ As New GlobalVariables.stRegisterList("L0_coarse_cst_adj", 1060, 2, 3)
        Public L0_FINE_CST_ADJ As New GlobalVariables.stRegisterList("L0_fine_cst_adj", 1060, 5, 3)
        Public L0_KPWM As New GlobalVariables.stRegisterList("L0_kpwm", 1060, 12, 4)

        Public L0_D2A_PWS_DRV_SEL As New GlobalVariables.stRegisterList("L0_d2a_pws_drv_sel", 1064, 0, 1)
        Public L0_GPR_LOOP_USR_3 As New GlobalVariables.stRegisterList("L0_gpr_loop_usr_3", 1064, 4, 4)

        ''' <summary>
        ''' Words 1104 and 1106 each split into two bytes; 1104 is L0_ROStart.
        ''' </summary>
        Public L0_PULSE_DELAY As New GlobalVariables.stRegisterList("L0_pulse_delay", 1104, 0, 8)
        Public L0_IOUT_STARTUP_REF_CODE As New GlobalVariables.stRegisterList("L0_iout_startup_ref_code", 1104, 8, 8)
        Public L0_FAIL_CODE_STICKY As New GlobalVariables.stRegisterList("L0_fail_code_sticky", 1106, 0, 8)
        Public L0_FAIL_CODE_NONSTICK As New GlobalVariables.stRegisterList("L0_fail_code_nonstick", 1106, 8, 8)
        Public L0_VID_DECODE As New GlobalVariables.stRegisterList("L0_vid_decode", 1108, 7, 9)
        Public L0_PS_MODE As New GlobalVariables.stRegisterList("L0_ps_mode", 1110, 0, 1)
        Public L0_VIN_LOW As New GlobalVariables.stRegisterList("L0_vin_low", 1110, 1, 1)
        Public L0_VIN_HIGH As New GlobalVariables.stRegisterList("L0_vin_high", 1110, 2, 1)
        Public L0_C_COMP_OUT As New GlobalVariables.stRegisterList("L0_c_comp_out", 1110, 3, 1)
        Public L0_SST_CURR_STATE As New GlobalVariables.stRegisterList("L0_sst_curr_state", 1110, 4, 4)

        ''' <summary>
        ''' Word 1136 splits into bits 0–3, single bits 4, 5 and 6, and the nine-bit VID_DIRECT at
        ''' 7–15.
        ''' </summary>
        Public L0_GPR_LOOP_RW_0 As New GlobalVariables.stRegisterList("L0_gpr_loop_rw_0", 1136, 0, 4)
        Public L0_VOUT_UV_BY_ADC As New GlobalVariables.stRegisterList("L0_vout_uv_by_adc", 1136, 4, 1)
        Public L0_CS_AAF_EN_LOOP1 As New GlobalVariables.stRegisterList("L0_cs_aaf_en_loop1", 1136, 5, 1)

        Public L0_VID_DIRECT_EN As New GlobalVariables.stRegisterList("L0_vid_direct_en", 1136, 6, 1)
        Public L0_DIODE_EMU_THRESH As New GlobalVariables.stRegisterList("L0_diode_emu_thresh", 1062, 1, 3)
        Public L0_DIODE_EMU_PW As New GlobalVariables.stRegisterList("L0_diode_emu_pw", 1062, 4, 4)
        Public L0_INDUCTOR_NI_THRESH As New GlobalVariables.stRegisterList("L0_inductor_ni_thresh", 1062, 10, 6)
        ''' <summary>
        ''' Bit 15 is the only L0 entry in word 1138 (L0_RWEnd).
        ''' </summary>
        Public L0_CLEAR_STICKY_CODES As New GlobalVariables.stRegisterList("L0_clear_sticky_codes", 1138, 15, 1)
        Public L0_FIXED_OVP_THRESH As New GlobalVariables.stRegisterList("L0_fixed_ovp_thresh", 1062, 9, 1)
        Public L0_VIN_UVP_EN As New GlobalVariables.stRegisterList("L0_vin_uvp_en", 1062, 8, 1)
        ''' <summary>
        ''' Same first bit and width (7 and 9) as VID_DECODE in word 1108, so both hold 0 to 511.
        ''' </summary>
        Public L0_VID_DIRECT As New GlobalVariables.stRegisterList("L0_vid_direct", 1136, 7, 9)
        ''' <summary>
        ''' Word 1056 (L0_UserStart) splits into bits 0–7, NUMBER_IN_GROUP at 8–11 and
        ''' INTERLEAVE_ORDER at 12–15.
        ''' </summary>
        Public L0_IIN_OFFSET As New GlobalVariables.stRegisterList("L0_iin_offset", 1056, 0, 8)
        Public L0_DUTYC_ADJ As New GlobalVariables.stRegisterList("L0_dutyc_adj", 1064, 8, 4)
        Public L0_KP As New GlobalVariables.stRegisterList("L0_kp", 1058, 2, 6)
        Public L0_KI As New GlobalVariables.stRegisterList("L0_ki", 1058, 10, 6)
        Public L0_KPOLE1 As New GlobalVariables.stRegisterList("L0_kpole1", 1060, 8, 4)
        Public L0_DE_OFF_TIME_ADJ As New GlobalVariables.stRegisterList("L0_de_off_time_adj", 1064, 12, 4)
        Public L0_NUMBER_IN_GROUP As New GlobalVariables.stRegisterList("L0_number_in_group", 1056, 8, 4)
        Public L0_INTERLEAVE_ORDER As New GlobalVariables.stRegisterList("L0_interleave_order", 1056, 12, 4)


        '' Loop1
        Public L1_D2A_AFE_COARSE_VID_TRIM As New GlobalVariables.stRegisterList("L1_d2a_afe_coarse_vid_trim", 2048, 0, 2)
        Public L1_D2A_ICS_OCPTRIM As New GlobalVariables.stRegisterList("L1_d2a_ics_ocptrim", 2048, 2, 6)
        Public L1_D2A_ICS_CSA_GAIN As New GlobalVariables.stRegisterList("L1_d2a_ics_csa_gain", 2048, 8, 2)
        Public L1_D2A_ICS_CSA_OSTRIM As New GlobalVariables.stRegisterList("L1_d2a_ics_csa_ostrim", 2048, 10, 6)

        Public L1_D2A_ECS_OS_TRIM As New GlobalVariables.stRegisterList("L1_d2a_ecs_os_trim", 2050, 1, 3)
        Public L1_D2A_ECS_GM_TRIM As New GlobalVariables.stRegisterList("L1_d2a_ecs_gm_trim", 2050, 4, 4)
        Public L1_D2A_AFE_OS_TRIM As New GlobalVariables.stRegisterList("L1_d2a_afe_os_trim", 2050, 8, 8)

        Public L1_D2A_BCT_VID_TRIM As New GlobalVariables.stRegisterList("L1_d2a_bct_vid_trim", 2052, 5, 6)
        Public L1_VADC_OFFSET_TRIM As New GlobalVariables.stRegisterList("L1_vadc_offset_trim", 2052, 11, 5)
        Public L1_ICS_SCALE As New GlobalVariables.stRegisterList("L1_ics_scale", 2054, 8, 8)

        ''' <summary>
        ''' 2132 is 1108 + 1024, keeping the seven-bit and nine-bit split of that word.
        ''' </summary>
        Public L1_GPR_LOOP_RO_0 As New GlobalVariables.stRegisterList("L1_gpr_loop_ro_0", 2132, 0, 7)
        Public L1_GPR_LOOP_RO_1 As New GlobalVariables.stRegisterList("L1_gpr_loop_ro_1", 2134, 8, 1)
        Public L1_VOUT_UV_FAULT_THRESH As New GlobalVariables.stRegisterList("L1_vout_uv_fault_thresh", 2134, 9, 3)
        Public L1_GPR_LOOP_RO_2 As New GlobalVariables.stRegisterList("L1_gpr_loop_ro_2", 2134, 12, 1)
        Public L1_VOUT_OV_FAULT_THRESH As New GlobalVariables.stRegisterList("L1_vout_ov_fault_thresh", 2134, 13, 3)

        Public L1_D2A_ECS_GAIN As New GlobalVariables.stRegisterList("L1_d2a_ecs_gain", 2088, 1, 3)

        Public L1_DAC_RESOLUTION As New GlobalVariables.stRegisterList("L1_dac_resolution", 2086, 0, 1)
        Public L1_GPR_LOOP_TRIM_0 As New GlobalVariables.stRegisterList("L1_gpr_loop_trim_0", 2050, 0, 1)
        Public L1_DRIVER_DEAD_TIME_TRIM As New GlobalVariables.stRegisterList("L1_driver_dead_time_trim", 2052, 0, 5)

        Public L1_GPR_LOOP_USR_0 As New GlobalVariables.stRegisterList("L1_gpr_loop_usr_0", 2082, 0, 2)
        Public L1_GPR_LOOP_USR_1 As New GlobalVariables.stRegisterList("L1_gpr_loop_usr_1", 2082, 8, 2)

        Public L1_LE_TH As New GlobalVariables.stRegisterList("L1_le_th", 2084, 0, 2)
        Public L1_COARSE_CST_ADJ As New GlobalVariables.stRegisterList("L1_coarse_cst_adj", 2084, 2, 3)
        Public L1_FINE_CST_ADJ As New GlobalVariables.stRegisterList("L1_fine_cst_adj", 2084, 5, 3)
        Public L1_KPWM As New GlobalVariables.stRegisterList("L1_kpwm", 2084, 12, 4)

        Public L1_D2A_PWS_DRV_SEL As New GlobalVariables.stRegisterList("L1_d2a_pws_drv_sel", 2088, 0, 1)
        Public L1_GPR_LOOP_USR_3 As New GlobalVariables.stRegisterList("L1_gpr_loop_usr_3", 2088, 4, 4)

        Public L1_PULSE_DELAY As New GlobalVariables.stRegisterList("L1_pulse_delay", 2128, 0, 8)
        Public L1_IOUT_STARTUP_REF_CODE As New GlobalVariables.stRegisterList("L1_iout_startup_ref_code", 2128, 8, 8)
        Public L1_FAIL_CODE_STICKY As New GlobalVariables.stRegisterList("L1_fail_code_sticky", 2130, 0, 8)
        Public L1_FAIL_CODE_NONSTICK As New GlobalVariables.stRegisterList("L1_fail_code_nonstick", 2130, 8, 8)
        Public L1_VID_DECODE As New GlobalVariables.stRegisterList("L1_vid_decode", 2132, 7, 9)
        Public L1_PS_MODE As New GlobalVariables.stRegisterList("L1_ps_mode", 2134, 0, 1)
        Public L1_VIN_LOW As New GlobalVariables.stRegisterList("L1_vin_low", 2134, 1, 1)
        Public L1_VIN_HIGH As New GlobalVariables.stRegisterList("L1_vin_high", 2134, 2, 1)
        Public L1_C_COMP_OUT As New GlobalVariables.stRegisterList("L1_c_comp_out", 2134, 3, 1)
        Public L1_SST_CURR_STATE As New GlobalVariables.stRegisterList("L1_sst_curr_state", 2134, 4, 4)

        ''' <summary>
        ''' 2160 (0x870) equals L1_RWStart and is 1136 + 1024.
        ''' </summary>
        Public L1_GPR_LOOP_RW_0 As New GlobalVariables.stRegisterList("L1_gpr_loop_rw_0", 2160, 0, 4)
        Public L1_VOUT_UV_BY_ADC As New GlobalVariables.stRegisterList("L1_vout_uv_by_adc", 2160, 4, 1)
        Public L1_CS_AAF_EN_LOOP1 As New GlobalVariables.stRegisterList("L1_cs_aaf_en_loop1", 2160, 5, 1)
        Public L1_VID_DIRECT_EN As New GlobalVariables.stRegisterList("L1_vid_direct_en", 2160, 6, 1)

        Public L1_DIODE_EMU_THRESH As New GlobalVariables.stRegisterList("L1_diode_emu_thresh", 2086, 1, 3)
        Public L1_DIODE_EMU_PW As New GlobalVariables.stRegisterList("L1_diode_emu_pw", 2086, 4, 4)
        Public L1_INDUCTOR_NI_THRESH As New GlobalVariables.stRegisterList("L1_inductor_ni_thresh", 2086, 10, 6)

        ''' <summary>
        ''' 2162 is L1_RWEnd, with the flag again at bit 15.
        ''' </summary>
        Public L1_CLEAR_STICKY_CODES As New GlobalVariables.stRegisterList("L1_clear_sticky_codes", 2162, 15, 1)

        Public L1_FIXED_OVP_THRESH As New GlobalVariables.stRegisterList("L1_fixed_ovp_thresh", 2086, 9, 1)
        Public L1_VIN_UVP_EN As New GlobalVariables.stRegisterList("L1_vin_uvp_en", 2086, 8, 1)
        Public L1_VID_DIRECT As New GlobalVariables.stRegisterList("L1_vid_direct", 2160, 7, 9)

        Public L1_IIN_OFFSET As New GlobalVariables.stRegisterList("L1_iin_offset", 2080, 0, 8)
        Public L1_DUTYC_ADJ As New GlobalVariables.stRegisterList("L1_dutyc_adj", 2088, 8, 4)
        Public L1_KP As New GlobalVariables.stRegisterList("L1_kp", 2082, 2, 6)
        Public L1_KI As New GlobalVariables.stRegisterList("L1_ki", 2082, 10, 6)
        Public L1_KPOLE1 As New GlobalVariables.stRegisterList("L1_kpole1", 2084, 8, 4)
        Public L1_DE_OFF_TIME_ADJ As New GlobalVariables.stRegisterList("L1_de_off_time_adj", 2088, 12, 4)

        Public L1_NUMBER_IN_GROUP As New GlobalVariables.stRegisterList("L1_number_in_group", 2080, 8, 4)
        Public L1_INTERLEAVE_ORDER As New GlobalVariables.stRegisterList("L1_interleave_order", 2080, 12, 4)

        '' Loop2
        Public L2_D2A_AFE_COARSE_VID_TRIM As New GlobalVariables.stRegisterList("L2_d2a_afe_coarse_vid_trim", 3072, 0, 2)
        Public L2_D2A_ICS_OCPTRIM As New GlobalVariables.stRegisterList("L2_d2a_ics_ocptrim", 3072, 2, 6)
        Public L2_D2A_ICS_CSA_GAIN As New GlobalVariables.stRegisterList("L2_d2a_ics_csa_gain", 3072, 8, 2)
        Public L2_D2A_ICS_CSA_OSTRIM As New GlobalVariables.stRegisterList("L2_d2a_ics_csa_ostrim", 3072, 10, 6)

        Public L2_D2A_ECS_OS_TRIM As New GlobalVariables.stRegisterList("L2_d2a_ecs_os_trim", 3074, 1, 3)
        Public L2_D2A_ECS_GM_TRIM As New GlobalVariables.stRegisterList("L2_d2a_ecs_gm_trim", 3074, 4, 4)
        Public L2_D2A_AFE_OS_TRIM As New GlobalVariables.stRegisterList("L2_d2a_afe_os_trim", 3074, 8, 8)

        Public L2_D2A_BCT_VID_TRIM As New GlobalVariables.stRegisterList("L2_d2a_bct_vid_trim", 3076, 5, 6)
        Public L2_VADC_OFFSET_TRIM As New GlobalVariables.stRegisterList("L2_vadc_offset_trim", 3076, 11, 5)
        Public L2_ICS_SCALE As New GlobalVariables.stRegisterList("L2_ics_scale", 3078, 8, 8)

        Public L2_GPR_LOOP_RO_0 As New GlobalVariables.stRegisterList("L2_gpr_loop_ro_0", 3156, 0, 7)
        Public L2_GPR_LOOP_RO_1 As New GlobalVariables.stRegisterList("L2_gpr_loop_ro_1", 3158, 8, 1)
        Public L2_VOUT_UV_FAULT_THRESH As New GlobalVariables.stRegisterList("L2_vout_uv_fault_thresh", 3158, 9, 3)
        Public L2_GPR_LOOP_RO_2 As New GlobalVariables.stRegisterList("L2_gpr_loop_ro_2", 3158, 12, 1)
        Public L2_VOUT_OV_FAULT_THRESH As New GlobalVariables.stRegisterList("L2_vout_ov_fault_thresh", 3158, 13, 3)

        Public L2_D2A_ECS_GAIN As New GlobalVariables.stRegisterList("L2_d2a_ecs_gain", 3112, 1, 3)

        Public L2_DAC_RESOLUTION As New GlobalVariables.stRegisterList("L2_dac_resolution", 3110, 0, 1)
        Public L2_GPR_LOOP_TRIM_0 As New GlobalVariables.stRegisterList("L2_gpr_loop_trim_0", 3074, 0, 1)
        Public L2_DRIVER_DEAD_TIME_TRIM As New GlobalVariables.stRegisterList("L2_driver_dead_time_trim", 3076, 0, 5)

        Public L2_GPR_LOOP_USR_0 As New GlobalVariables.stRegisterList("L2_gpr_loop_usr_0", 3106, 0, 2)
        Public L2_GPR_LOOP_USR_1 As New GlobalVariables.stRegisterList("L2_gpr_loop_usr_1", 3106, 8, 2)

        Public L2_LE_TH As New GlobalVariables.stRegisterList("L2_le_th", 3108, 0, 2)
        Public L2_COARSE_CST_ADJ As New GlobalVariables.stRegisterList("L2_coarse_cst_adj", 3108, 2, 3)
        Public L2_FINE_CST_ADJ As New GlobalVariables.stRegisterList("L2_fine_cst_adj", 3108, 5, 3)
        Public L2_KPWM As New GlobalVariables.stRegisterList("L2_kpwm", 3108, 12, 4)

        Public L2_D2A_PWS_DRV_SEL As New GlobalVariables.stRegisterList("L2_d2a_pws_drv_sel", 3112, 0, 1)
        Public L2_GPR_LOOP_USR_3 As New GlobalVariables.stRegisterList("L2_gpr_loop_usr_3", 3112, 4, 4)

        ''' <summary>
        ''' 3152 (0xC50) equals L2_ROStart.
        ''' </summary>
        Public L2_PULSE_DELAY As New GlobalVariables.stRegisterList("L2_pulse_delay", 3152, 0, 8)
        Public L2_IOUT_STARTUP_REF_CODE As New GlobalVariables.stRegisterList("L2_iout_startup_ref_code", 3152, 8, 8)
        Public L2_FAIL_CODE_STICKY As New GlobalVariables.stRegisterList("L2_fail_code_sticky", 3154, 0, 8)
        Public L2_FAIL_CODE_NONSTICK As New GlobalVariables.stRegisterList("L2_fail_code_nonstick", 3154, 8, 8)
        Public L2_VID_DECODE As New GlobalVariables.stRegisterList("L2_vid_decode", 3156, 7, 9)
        Public L2_PS_MODE As New GlobalVariables.stRegisterList("L2_ps_mode", 3158, 0, 1)
        Public L2_VIN_LOW As New GlobalVariables.stRegisterList("L2_vin_low", 3158, 1, 1)
        Public L2_VIN_HIGH As New GlobalVariables.stRegisterList("L2_vin_high", 3158, 2, 1)
        Public L2_C_COMP_OUT As New GlobalVariables.stRegisterList("L2_c_comp_out", 3158, 3, 1)
        Public L2_SST_CURR_STATE As New GlobalVariables.stRegisterList("L2_sst_curr_state", 3158, 4, 4)

        Public L2_GPR_LOOP_RW_0 As New GlobalVariables.stRegisterList("L2_gpr_loop_rw_0", 3184, 0, 4)
        Public L2_VOUT_UV_BY_ADC As New GlobalVariables.stRegisterList("L2_vout_uv_by_adc", 3184, 4, 1)
        Public L2_CS_AAF_EN_LOOP1 As New GlobalVariables.stRegisterList("L2_cs_aaf_en_loop1", 3184, 5, 1)
        Public L2_VID_DIRECT_EN As New GlobalVariables.stRegisterList("L2_vid_direct_en", 3184, 6, 1)

        Public L2_DIODE_EMU_THRESH As New GlobalVariables.stRegisterList("L2_diode_emu_thresh", 3110, 1, 3)
        Public L2_DIODE_EMU_PW As New GlobalVariables.stRegisterList("L2_diode_emu_pw", 3110, 4, 4)
        Public L2_INDUCTOR_NI_THRESH As New GlobalVariables.stRegisterList("L2_inductor_ni_thresh", 3110, 10, 6)

        ''' <summary>
        ''' 3186 is 1138 + 2048 and equals L2_RWEnd.
        ''' </summary>
        Public L2_CLEAR_STICKY_CODES As New GlobalVariables.stRegisterList("L2_clear_sticky_codes", 3186, 15, 1)
        Public L2_FIXED_OVP_THRESH As New GlobalVariables.stRegisterList("L2_fixed_ovp_thresh", 3110, 9, 1)

        Public L2_VIN_UVP_EN As New GlobalVariables.stRegisterList("L2_vin_uvp_en", 3110, 8, 1)
        Public L2_VID_DIRECT As New GlobalVariables.stRegisterList("L2_vid_direct", 3184, 7, 9)

        Public L2_IIN_OFFSET As New GlobalVariables.stRegisterList("L2_iin_offset", 3104, 0, 8)
        Public L2_DUTYC_ADJ As New GlobalVariables.stRegisterList("L2_dutyc_adj", 3112, 8, 4)
        Public L2_KP As New GlobalVariables.stRegisterList("L2_kp", 3106, 2, 6)
        Public L2_KI As New GlobalVariables.stRegisterList("L2_ki", 3106, 10, 6)
        Public L2_KPOLE1 As New GlobalVariables.stRegisterList("L2_kpole1", 3108, 8, 4)
        Public L2_DE_OFF_TIME_ADJ As New GlobalVariables.stRegisterList("L2_de_off_time_adj", 3112, 12, 4)

        Public L2_NUMBER_IN_GROUP As New GlobalVariables.stRegisterList("L2_number_in_group", 3104, 8, 4)
        Public L2_INTERLEAVE_ORDER As New GlobalVariables.stRegisterList("L2_interleave_order", 3104, 12, 4)


        '' Loop3
        Public L3_D2A_AFE_COARSE_VID_TRIM As New GlobalVariables.stRegisterList("L3_d2a_afe_coarse_vid_trim", 4096, 0, 2)
        Public L3_D2A_ICS_OCPTRIM As New GlobalVariables.stRegisterList("L3_d2a_ics_ocptrim", 4096, 2, 6)
        Public L3_D2A_ICS_CSA_GAIN As New GlobalVariables.stRegisterList("L3_d2a_ics_csa_gain", 4096, 8, 2)
        Public L3_D2A_ICS_CSA_OSTRIM As New GlobalVariables.stRegisterList("L3_d2a_ics_csa_ostrim", 4096, 10, 6)

        Public L3_D2A_ECS_OS_TRIM As New GlobalVariables.stRegisterList("L3_d2a_ecs_os_trim", 4098, 1, 3)
        Public L3_D2A_ECS_GM_TRIM As New GlobalVariables.stRegisterList("L3_d2a_ecs_gm_trim", 4098, 4, 4)
        Public L3_D2A_AFE_OS_TRIM As New GlobalVariables.stRegisterList("L3_d2a_afe_os_trim", 4098, 8, 8)

        Public L3_D2A_BCT_VID_TRIM As New GlobalVariables.stRegisterList("L3_d2a_bct_vid_trim", 4100, 5, 6)
        Public L3_VADC_OFFSET_TRIM As New GlobalVariables.stRegisterList("L3_vadc_offset_trim", 4100, 11, 5)
        Public L3_ICS_SCALE As New GlobalVariables.stRegisterList("L3_ics_scale", 4102, 8, 8)

        Public L3_GPR_LOOP_RO_0 As New GlobalVariables.stRegisterList("L3_gpr_loop_ro_0", 4180, 0, 7)
        Public L3_GPR_LOOP_RO_1 As New GlobalVariables.stRegisterList("L3_gpr_loop_ro_1", 4182, 8, 1)
        Public L3_VOUT_UV_FAULT_THRESH As New GlobalVariables.stRegisterList("L3_vout_uv_fault_thresh", 4182, 9, 3)
        Public L3_GPR_LOOP_RO_2 As New GlobalVariables.stRegisterList("L3_gpr_loop_ro_2", 4182, 12, 1)
        Public L3_VOUT_OV_FAULT_THRESH As New GlobalVariables.stRegisterList("L3_vout_ov_fault_thresh", 4182, 13, 3)
        ''' <summary>
        ''' 4136 is 1064 + 3072; within this loop the entries are declared in a slightly different
        ''' order, but addresses and bits match the other loops.
        ''' </summary>
        Public L3_D2A_ECS_GAIN As New GlobalVariables.stRegisterList("L3_d2a_ecs_gain", 4136, 1, 3)
        Public L3_DAC_RESOLUTION As New GlobalVariables.stRegisterList("L3_dac_resolution", 4134, 0, 1)
        Public L3_GPR_LOOP_TRIM_0 As New GlobalVariables.stRegisterList("L3_gpr_loop_trim_0", 4098, 0, 1)
        Public L3_DRIVER_DEAD_TIME_TRIM As New GlobalVariables.stRegisterList("L3_driver_dead_time_trim", 4100, 0, 5)

        Public L3_GPR_LOOP_USR_0 As New GlobalVariables.stRegisterList("L3_gpr_loop_usr_0", 4130, 0, 2)
        Public L3_GPR_LOOP_USR_1 As New GlobalVariables.stRegisterList("L3_gpr_loop_usr_1", 4130, 8, 2)
        Public L3_LE_TH As New GlobalVariables.stRegisterList("L3_le_th", 4132, 0, 2)
        Public L3_COARSE_CST_ADJ As New GlobalVariables.stRegisterList("L3_coarse_cst_adj", 4132, 2, 3)
        Public L3_FINE_CST_ADJ As New GlobalVariables.stRegisterList("L3_fine_cst_adj", 4132, 5, 3)
        Public L3_KPWM As New GlobalVariables.stRegisterList("L3_kpwm", 4132, 12, 4)


        Public L3_D2A_PWS_DRV_SEL As New GlobalVariables.stRegisterList("L3_d2a_pws_drv_sel", 4136, 0, 1)
        Public L3_GPR_LOOP_USR_3 As New GlobalVariables.stRegisterList("L3_gpr_loop_usr_3", 4136, 4, 4)
        ''' <summary>
        ''' 4176 equals L3_ROStart.
        ''' </summary>
        Public L3_PULSE_DELAY As New GlobalVariables.stRegisterList("L3_pulse_delay", 4176, 0, 8)
        Public L3_IOUT_STARTUP_REF_CODE As New GlobalVariables.stRegisterList("L3_iout_startup_ref_code", 4176, 8, 8)
        Public L3_FAIL_CODE_STICKY As New GlobalVariables.stRegisterList("L3_fail_code_sticky", 4178, 0, 8)
        Public L3_FAIL_CODE_NONSTICK As New GlobalVariables.stRegisterList("L3_fail_code_nonstick", 4178, 8, 8)
        Public L3_VID_DECODE As New GlobalVariables.stRegisterList("L3_vid_decode", 4180, 7, 9)
        Public L3_PS_MODE As New GlobalVariables.stRegisterList("L3_ps_mode", 4182, 0, 1)
        Public L3_VIN_LOW As New GlobalVariables.stRegisterList("L3_vin_low", 4182, 1, 1)
        Public L3_VIN_HIGH As New GlobalVariables.stRegisterList("L3_vin_high", 4182, 2, 1)
        Public L3_C_COMP_OUT As New GlobalVariables.stRegisterList("L3_c_comp_out", 4182, 3, 1)
        Public L3_SST_CURR_STATE As New GlobalVariables.stRegisterList("L3_sst_curr_state", 4182, 4, 4)

        Public L3_GPR_LOOP_RW_0 As New GlobalVariables.stRegisterList("L3_gpr_loop_rw_0", 4208, 0, 4)
        Public L3_VOUT_UV_BY_ADC As New GlobalVariables.stRegisterList("L3_vout_uv_by_adc", 4208, 4, 1)
        Public L3_CS_AAF_EN_LOOP1 As New GlobalVariables.stRegisterList("L3_cs_aaf_en_loop1", 4208, 5, 1)
        Public L3_VID_DIRECT_EN As New GlobalVariables.stRegisterList("L3_vid_direct_en", 4208, 6, 1)

        Public L3_DIODE_EMU_THRESH As New GlobalVariables.stRegisterList("L3_diode_emu_thresh", 4134, 1, 3)
        Public L3_DIODE_EMU_PW As New GlobalVariables.stRegisterList("L3_diode_emu_pw", 4134, 4, 4)
        Public L3_INDUCTOR_NI_THRESH As New GlobalVariables.stRegisterList("L3_inductor_ni_thresh", 4134, 10, 6)

        ''' <summary>
        ''' 4210 equals L3_RWEnd.
        ''' </summary>
        Public L3_CLEAR_STICKY_CODES As New GlobalVariables.stRegisterList("L3_clear_sticky_codes", 4210, 15, 1)

        Public L3_FIXED_OVP_THRESH As New GlobalVariables.stRegisterList("L3_fixed_ovp_thresh", 4134, 9, 1)
        Public L3_VIN_UVP_EN As New GlobalVariables.stRegisterList("L3_vin_uvp_en", 4134, 8, 1)
        Public L3_VID_DIRECT As New GlobalVariables.stRegisterList("L3_vid_direct", 4208, 7, 9)

        ''' <summary>
        ''' 4128 equals L3_UserStart and is 1056 + 3072.
        ''' </summary>
        Public L3_IIN_OFFSET As New GlobalVariables.stRegisterList("L3_iin_offset", 4128, 0, 8)
        Public L3_DUTYC_ADJ As New GlobalVariables.stRegisterList("L3_dutyc_adj", 4136, 8, 4)
        Public L3_KP As New GlobalVariables.stRegisterList("L3_kp", 4130, 2, 6)
        Public L3_KI As New GlobalVariables.stRegisterList("L3_ki", 4130, 10, 6)
        Public L3_KPOLE1 As New GlobalVariables.stRegisterList("L3_kpole1", 4132, 8, 4)
        Public L3_DE_OFF_TIME_ADJ As New GlobalVariables.stRegisterList("L3_de_off_time_adj", 4136, 12, 4)

        Public L3_NUMBER_IN_GROUP As New GlobalVariables.stRegisterList("L3_number_in_group", 4128, 8, 4)
        Public L3_INTERLEAVE_ORDER As New GlobalVariables.stRegisterList("L3_interleave_order", 4128, 12, 4)

        'Vout 
        Public LDO_TRACK_SOURCE_AMP_OFFSET As New GlobalVariables.stRegisterList("ldo_track_source_amp_offset", 5120, 0, 8) '-0x10) + 0x10
        Public LDO_TRACK_SINK_AMP_OFFSET As New GlobalVariables.stRegisterList("ldo_track_sink_amp_offset", 5120, 8, 8) '-0x10 +0x12

        ''' <summary>
        ''' Word 5122 splits into bytes: this field in bits 0–7 and LDO_SOURCE_IREPORT_GAIN in bits
        ''' 8–15.
        ''' </summary>
        Public LDO_STANDARD_SOURCE_AMP_OFFSET As New GlobalVariables.stRegisterList("ldo_standard_source_amp_offset", 5122, 0, 8) '-0x12 +0x14

        Public LDO_SOURCE_IREPORT_GAIN As New GlobalVariables.stRegisterList("ldo_source_Ireport_gain", 5122, 8, 8) '-0x13+0x18 eZspi 
        ''' <summary>
        ''' Word 5124 uses only bits 8–9 here and 10–15 for LDO_SOURCE_IREPORT_OFFSET; its low byte
        ''' has no entry.
        ''' </summary>
        Public GPR_LDO_TRIM_0 As New GlobalVariables.stRegisterList("gpr_ldo_trim_0", 5124, 8, 2) '-0x14+0x1A eZspi 
        Public LDO_SOURCE_IREPORT_OFFSET As New GlobalVariables.stRegisterList("ldo_source_Ireport_offset", 5124, 10, 6) '-0x14+0x1A eZspi

        ''' <summary>
        ''' 5200 is 5120 + 80, split into sticky and non-sticky bytes like each loop's word at base
        ''' + 82.
        ''' </summary>
        Public LDO_FAIL_CODE_STICKY As New GlobalVariables.stRegisterList("ldo_fail_code_sticky", 5200, 0, 8) '-0x50 + 0xA2 eZspi 
        Public LDO_FAIL_CODE_NONSTICK As New GlobalVariables.stRegisterList("ldo_fail_code_nonstick", 5200, 8, 8) '-0x50 +0xA2 eZspi

        ''' <summary>
        ''' Word 5232 splits into ten bits (0–9, 0 to 1023), two bits (10–11) and four bits (12–15).
        ''' </summary>
        Public GPR_LDO_RW_0 As New GlobalVariables.stRegisterList("gpr_ldo_rw_0", 5232, 0, 10) '-0x70 +0xD0 eZspi 
        Public LDO_ATB_SEL As New GlobalVariables.stRegisterList("ldo_atb_sel", 5232, 10, 2) '-0x70 +0xD0 eZspi
        Public LDO_ATB_EN As New GlobalVariables.stRegisterList("ldo_atb_en", 5232, 12, 4) '-0x70 +0xD0 eZspi
        ''' <summary>
        ''' Bit 15 of 5234, the same position the CLEAR_STICKY_CODES entry takes in each loop's last
        ''' control word (1138, 2162, 3186, 4210).
        ''' </summary>
        Public LDO_CLEAR_STICKY_CODES As New GlobalVariables.stRegisterList("ldo_clear_sticky_codes", 5234, 15, 1) '-0x72 +0x696 eZspi

        ''' <summary>
        ''' Word 5152 (5120 + 32) is fully used: bit 0, bits 1–2, single bits 3 to 7 and
        ''' LDO_TARGET_VOUT at 8–15.
        ''' </summary>
        Public LDO_AAF_EN As New GlobalVariables.stRegisterList("ldo_aaf_en", 5152, 0, 1) '-0x20 0xB0 eZspi 
        Public LDO_POLEZERO_CONFIG As New GlobalVariables.stRegisterList("ldo_polezero_config", 5152, 1, 2) '-0x20 0xB0 eZspi 
        Public LDO_IREPORT_DISABLE As New GlobalVariables.stRegisterList("ldo_ireport_disable", 5152, 3, 1) '-0x20 0xB0 eZspi 
        Public LDO_FOLDBACK_OPTION As New GlobalVariables.stRegisterList("ldo_foldback_option", 5152, 4, 1) '-0x20 0xB0 eZspi 
        Public LDO_BOOST_DISABLE As New GlobalVariables.stRegisterList("ldo_boost_disable", 5152, 5, 1) '-0x20 0xB0 eZspi 
        Public LDO_DISABLE As New GlobalVariables.stRegisterList("ldo_disable", 5152, 6, 1) '-0x20 0xB0 eZspi 

        Public LDO_TRACK_CONFIG As New GlobalVariables.stRegisterList("ldo_track_config", 5152, 7, 1) '-0x20 0xB0 eZspi 
        ''' <summary>
        ''' The high byte of word 5152, so values run 0 to 255.
        ''' </summary>
        Public LDO_TARGET_VOUT As New GlobalVariables.stRegisterList("ldo_target_vout", 5152, 8, 8) '-0x20 0xB0 eZspi

    End Class

#End Region

End Module
