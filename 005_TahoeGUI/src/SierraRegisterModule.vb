Partial Module SierraRegisterModule

    Partial Public Class SierraRegister
#Region " BLOCK PD "
        ''' <summary>
        ''' Every member of SierraRegister is a public instance field of type RegisterClass with no
        ''' initializer. Each one holds its type's default value until something assigns it. Members
        ''' of a class nested in a module are not made Shared, so each SierraRegister instance
        ''' carries its own set of these fields. The #Region lines only fold the editor view and
        ''' have no effect on the compiled type. These are fields, not properties, so Windows Forms
        ''' data binding and the PropertyGrid do not list them.
        ''' </summary>
        Public LP0_IBAL_KI_INDEX As RegisterClass
        ''' <summary>
        ''' LP0_IBAL_FAULT_THRESH is one of many IBAL members in this loop, and they are not kept
        ''' together. LP0_IBAL_KI_INDEX opens the group, LP0_IBAL_FAULT_KFP_INDEX sits a score of
        ''' members on, and the IBAL_KP, CM_GAIN, INTEG_THRESH, OSRATE_DELTA and OFFSET_PCT members
        ''' come much later. Collecting them means matching the LP0_IBAL_ stem, not reading a
        ''' contiguous run.
        ''' </summary>
        Public LP0_IBAL_FAULT_THRESH As RegisterClass
        ''' <summary>
        ''' The three LP0_OCP_ITOT_*_PS0 members are AVG here, WARN and FSW further down, and they
        ''' are not adjacent. The three LP0_OCP_IPH_*_PS0_AUTO members form a separate run later in
        ''' the group. Nothing in these declarations ties their values together.
        ''' </summary>
        Public LP0_OCP_ITOT_AVG_PS0 As RegisterClass
        Public LP0_KP_FF_LPF As RegisterClass
        ''' <summary>
        ''' LP0_KAVP, LP0_DKAVP_PFM and LP0_KAVP_PMB are three separate members. LP0_KAVP_PMB sits
        ''' in the second LP0 run inside the BLOCK LP3, PI region, so code limited to this region
        ''' sees only the first two.
        ''' </summary>
        Public LP0_KAVP As RegisterClass
        Public LP0_PWMCNT_ADJ As RegisterClass
        Public LP0_L_DIV_TCLK As RegisterClass
        Public LP0_VR_EN_SEL As RegisterClass
        Public LP0_KP_AVP_DELTA_ATR As RegisterClass
        ''' <summary>
        ''' FATR1_TMAX and FATR2_TMAX are split by LP0_HSS_ILIMIT, while FATR1_WINDOW and
        ''' FATR2_WINDOW further down are adjacent. The numbered FATR members come only as 1 and 2;
        ''' neither loop declares a FATR3 member.
        ''' </summary>
        Public LP0_FATR1_TMAX As RegisterClass
        ''' <summary>
        ''' LP0_HSS_ILIMIT and LP0_HSS_EN are this loop's only HSS members, and they are far apart.
        ''' LP0_HSS_EN is the 50th member of the LP0 group, and LP1_HSS_EN is the 50th of the LP1
        ''' group. It is the last index at which the two groups still agree.
        ''' </summary>
        Public LP0_HSS_ILIMIT As RegisterClass
        Public LP0_FATR2_TMAX As RegisterClass
        ''' <summary>
        ''' LP0_PH_FAULT_DI, LP0_DRFAULT_EN, LP0_ERR_FAULT_EN and LP0_PHASE_FAULT_EN are separate
        ''' per-loop fault members. PH_FAULT_CLR_SEND_BYTE and ERR_FAULT_CLR_SEND_BYTE near the end
        ''' of the class have no loop prefix and are declared once, not once per loop.
        ''' </summary>
        Public LP0_PH_FAULT_DI As RegisterClass
        Public LP0_DRFAULT_EN As RegisterClass
        ''' <summary>
        ''' LP0_OC_VMAX, LP0_OC_IOUT_TELEM_SCALE and LP0_OC_TEMP_TELEM_SCALE share the OC_ stem.
        ''' LP0_VID_OFFSET_OC in the second run and the unprefixed OC_MODE_1V2 carry the same
        ''' letters in other positions and are separate members.
        ''' </summary>
        Public LP0_OC_VMAX As RegisterClass
        Public LP0_OC_IOUT_TELEM_SCALE As RegisterClass
        ''' <summary>
        ''' DUTY_LIMIT and DUTY_LIMIT_LOWV are adjacent, and LP0_VOUT_LOWV_THRESH a few members on
        ''' is the only other LOWV member. LP0_DUTY_AVG in the status group, LP0_FORCE_DUTY,
        ''' LP0_FORCE_DUTY_EN and the unprefixed FORCE_DUTY_QUAL are distinct members despite the
        ''' shared word.
        ''' </summary>
        Public LP0_DUTY_LIMIT As RegisterClass
        Public LP0_DUTY_LIMIT_LOWV As RegisterClass
        ''' <summary>
        ''' This loop has many slew-rate members with similar names. DVID_SR_FAST is here,
        ''' DVID_SR_BOOST and SS_SR_SLOW_SEL come next, then SR_SLOW_SEL_OTP and
        ''' DVID_SR_FAST_OVRCLK. DVID_SR_SLOW_SEL is in the second run, and DVID_SR_SLOW and
        ''' DVID_SR_FAST_ACT are in the status group. Each is its own field, and nothing here ties
        ''' their values together.
        ''' </summary>
        Public LP0_DVID_SR_FAST As RegisterClass
        ''' <summary>
        ''' The four overvoltage and undervoltage thresholds are split into two adjacent pairs. The
        ''' FIXED pair is here, and the TRACK pair, LP0_OOVP_TRACK_THR and LP0_OUVP_TRACK_THR, sits
        ''' further down. Each threshold has an enable member with the same stem and _EN in place of
        ''' _THR.
        ''' </summary>
        Public LP0_OOVP_FIXED_THR As RegisterClass
        Public LP0_OUVP_FIXED_THR As RegisterClass
        Public LP0_VOUT_LOWV_THRESH As RegisterClass
        Public LP0_IBAL_FAULT_KFP_INDEX As RegisterClass
        ''' <summary>
        ''' KTRACK_HIZ, KTRACK_OFF, KTRACK_TR and KTRACK_ON are the four KTRACK members of this
        ''' loop, declared at three separate spots. LP0_KTRACK_ON comes last, just before
        ''' LP0_IVID1_VID_OTP.
        ''' </summary>
        Public LP0_KTRACK_HIZ As RegisterClass
        ''' <summary>
        ''' Six members of this loop end in _INDEX_1PH: KFP2 here, then KFP1, KI, KP_AVP, KP and KD,
        ''' in that order. They are scattered through the group, so a routine that walks the 1PH
        ''' indexes must name all six.
        ''' </summary>
        Public LP0_KFP2_INDEX_1PH As RegisterClass
        ''' <summary>
        ''' LP0_KP_ESR_INDEX has no _1PH suffix and is a different member from LP0_KP_INDEX_1PH. The
        ''' ESR stem also appears in LP0_K_DVID_ESR_DN and LP0_K_DVID_ESR_UP, which are separate
        ''' again.
        ''' </summary>
        Public LP0_KP_ESR_INDEX As RegisterClass
        Public LP0_KFP1_INDEX_1PH As RegisterClass
        ''' <summary>
        ''' LP0_PFM_EXIT_THRESH here and LP0_PFM_EXIT_THR further down are two distinct fields whose
        ''' names differ only in the suffix.
        ''' </summary>
        Public LP0_PFM_EXIT_THRESH As RegisterClass
        Public LP0_KI_INDEX_1PH As RegisterClass
        Public LP0_DVID_SR_BOOST As RegisterClass
        Public LP0_KP_AVP_INDEX_1PH As RegisterClass
        Public LP0_SS_SR_SLOW_SEL As RegisterClass
        ''' <summary>
        ''' LP0_OUVP_VOUT_MIN is separate from the unprefixed VOUT_VID_VMIN and from
        ''' LP0_VOUT_MIN_HILO in the status group. The names overlap in part, but each is its own
        ''' field.
        ''' </summary>
        Public LP0_OUVP_VOUT_MIN As RegisterClass
        ''' <summary>
        ''' The PFM members of this loop are spread across the group: EN_START_HIGH, TON_SCALE_EN,
        ''' ENTRY_THRESH, TOFF_ADJ, OFFSET, EXIT_THR, TON_SCALE_THIZ_RATIO, THIZ_THRESH, ILOAD_TRIM
        ''' and TON_PW, plus EXIT_THRESH above. LP0_PFM_FORCE_TON_SCALE and LP0_PD_EN_PFM sit
        ''' elsewhere. PFM_EN_IMMEDIATE_EXIT and PFM_COMP_ADD_EN have no loop prefix.
        ''' </summary>
        Public LP0_PFM_EN_START_HIGH As RegisterClass
        Public LP0_PFM_TON_SCALE_EN As RegisterClass
        ''' <summary>
        ''' LP0_VSTART and LP0_VBOOT are separate per-loop members. ALT_VBOOT_EN,
        ''' MASK_VBOOT_ALERT_EN and PWM_VID_VBOOT_VID_SEL carry no loop prefix and are each declared
        ''' once.
        ''' </summary>
        Public LP0_VSTART As RegisterClass
        ''' <summary>
        ''' PROT_ID exists as LP0_PROT_ID, LP1_PROT_ID and LP3_PROT_ID. No member in the class uses
        ''' an LP2_ prefix, so the loop prefixes go LP0, LP1, LP3, with LPD_ as a further prefix.
        ''' </summary>
        Public LP0_PROT_ID As RegisterClass
        Public LP0_PCL_LIM_UPPER As RegisterClass
        ''' <summary>
        ''' LP0_PD_DROP_DLY and LP0_PD_DROP_IBAL_DLY are per loop. The seven PD_DROP_THRESH members
        ''' are unprefixed and declared once, in the shared region.
        ''' </summary>
        Public LP0_PD_DROP_DLY As RegisterClass
        ''' <summary>
        ''' Only PS1 and PS2 have an ATR_PSn_EN member. Neither loop declares ATR_PS0_EN or
        ''' ATR_PS3_EN.
        ''' </summary>
        Public LP0_ATR_PS1_EN As RegisterClass
        Public LP0_ATR_PS2_EN As RegisterClass
        Public LP0_PD_DROP_IBAL_DLY As RegisterClass
        Public LP0_FATR1_WINDOW As RegisterClass
        Public LP0_FATR2_WINDOW As RegisterClass
        ''' <summary>
        ''' ATRL_EN, ATRLZ_EN and ATRH_EN are this loop's three ATR enables. ATRH_EN sits further
        ''' down among the ATRH3 members, not next to these two.
        ''' </summary>
        Public LP0_ATRL_EN As RegisterClass
        Public LP0_ATRLZ_EN As RegisterClass
        ''' <summary>
        ''' LP0_KSLOPE_DIDV and LP0_KSLOPE_CORR are separate members. PIP_IIN_DIDV in the shared
        ''' region shares only the DIDV suffix.
        ''' </summary>
        Public LP0_KSLOPE_DIDV As RegisterClass
        Public LP0_PFM_ENTRY_THRESH As RegisterClass
        ''' <summary>
        ''' LP0_HIZ_SHUTDOWN_EN is per loop. BYPASS_SHUTDOWN_WAIT, MODE_SHUTDOWN_FAULT and the
        ''' SHUTDOWN_MASK halves are unprefixed and declared once.
        ''' </summary>
        Public LP0_HIZ_SHUTDOWN_EN As RegisterClass
        Public LP0_HSS_EN As RegisterClass
        Public LP0_PFM_TOFF_ADJ As RegisterClass
        ''' <summary>
        ''' LP0_PD_EN_ADD_FAST_ATRH is the only per-loop PD_EN_ADD_FAST member. Its DVID, FATR, PCL
        ''' and TEMP siblings are unprefixed and sit together in the shared region.
        ''' LP0_PD_EN_ADD_MAX_ATRH further down is a separate member.
        ''' </summary>
        Public LP0_PD_EN_ADD_FAST_ATRH As RegisterClass
        Public LP0_SS_RATE As RegisterClass
        ''' <summary>
        ''' LP0_XV_MODULO_SHIFT and LP0_XV_VADDR_BASE are per loop. XV_VADDR_MODULO and
        ''' XV_VADDR_OFFSET are unprefixed, and LP3_XV_VADDR_BASE gives a third VADDR_BASE member
        ''' alongside the LP0 and LP1 ones.
        ''' </summary>
        Public LP0_XV_MODULO_SHIFT As RegisterClass
        Public LP0_XV_VADDR_BASE As RegisterClass
        ''' <summary>
        ''' Temperature members of this loop are split between configuration and status.
        ''' TEMP_SHUT_THR, TMAX and TEMP_SRC are in this group, while TEMP, SV_TEMP, SV_TEMP_RDBK
        ''' and TEMP_ZONE are in the status group. TEMP_ZONE_EN and WAIT_FOR_TEMP_OK have no loop
        ''' prefix.
        ''' </summary>
        Public LP0_TEMP_SHUT_THR As RegisterClass
        Public LP0_TMAX As RegisterClass
        Public LP0_VBOOT As RegisterClass
        ''' <summary>
        ''' The FALL and RISE members come in FALL-then-RISE order for both POST_HOLD and
        ''' POST_OFFSET. The DN and UP members come in DN-then-UP order for DVID_K and for
        ''' K_DVID_ESR. Positional pairing across these sets works only if that order is kept.
        ''' </summary>
        Public LP0_DVID_FALL_POST_HOLD As RegisterClass
        Public LP0_VID_TABLE As RegisterClass
        Public LP0_DVID_K_DN As RegisterClass
        Public LP0_DVID_K_UP As RegisterClass
        Public LP0_OOVP_TRACK_THR As RegisterClass
        Public LP0_OUVP_TRACK_THR As RegisterClass
        Public LP0_DVID_RISE_POST_HOLD As RegisterClass
        ''' <summary>
        ''' LP0_VOUT_OFFSET_LL and LP0_VOUT_OFFSET, the second-to-last member of this group, are
        ''' separate members. Neither is LP0_OFFSET or LP0_OFFSET_I2C from the second run, nor
        ''' LP0_SUM_OFFSET from the status group.
        ''' </summary>
        Public LP0_VOUT_OFFSET_LL As RegisterClass
        ''' <summary>
        ''' The KI_DELTA_NL family has four members: NL_NEG here, NL_POS_THR and NL_NEG_THR together
        ''' further down, and NL_POS later still. In the LP1 group, LP1_TRACK_MODE_VIN_EQ_VDDQ is
        ''' inserted directly after this member's counterpart.
        ''' </summary>
        Public LP0_KI_DELTA_NL_NEG As RegisterClass
        ''' <summary>
        ''' LP0_TOFF_DELAY is the 68th member of the LP0 group, and LP1_TOFF_DELAY is the 70th of
        ''' the LP1 group. From here to the end of the groups, an LP1 index is the LP0 index plus
        ''' two.
        ''' </summary>
        Public LP0_TOFF_DELAY As RegisterClass
        ''' <summary>
        ''' There are four PS01 thresholds per loop, for ATRH1, ATRH3, ATRL1 and ATRL2. Neither loop
        ''' declares an ATRH2 or ATRL3 member.
        ''' </summary>
        Public LP0_ATRH1_PS01_THR As RegisterClass
        Public LP0_ATRH3_TOFF As RegisterClass
        Public LP0_ATRH3_TON As RegisterClass
        Public LP0_ATRH_EN As RegisterClass
        Public LP0_ATRL_HIZ_IMIN_PH As RegisterClass
        Public LP0_ATRH3_PS01_THR As RegisterClass
        ''' <summary>
        ''' ATRLZ has TMIN, TOFF and TON members, while ATRH3 has only TOFF and TON.
        ''' LP0_ATRL1_PS01_THR sits between ATRLZ_TOFF and ATRLZ_TON.
        ''' </summary>
        Public LP0_ATRLZ_TMIN As RegisterClass
        Public LP0_ATRLZ_TOFF As RegisterClass
        Public LP0_ATRL1_PS01_THR As RegisterClass
        Public LP0_ATRLZ_TON As RegisterClass
        Public LP0_DKAVP_PFM As RegisterClass
        Public LP0_ATRL2_PS01_THR As RegisterClass
        Public LP0_DVID_FALL_POST_OFFSET As RegisterClass
        Public LP0_DVID_RISE_POST_OFFSET As RegisterClass
        ''' <summary>
        ''' The _DELTA_FATR members of this loop are KD, KP, KFP1 and KFP2. LP0_KP_AVP_DELTA_ATR
        ''' near the top ends in ATR, not FATR. The _DELTA_SS members are KPID and KFP2. Each is a
        ''' separate field.
        ''' </summary>
        Public LP0_KD_DELTA_FATR As RegisterClass
        Public LP0_KP_DELTA_FATR As RegisterClass
        ''' <summary>
        ''' MANUAL_VID_TYPE, MANUAL_PS_EN and MANUAL_VID_CLAMP_EN are configuration members, while
        ''' LP0_MANUAL_MODE sits in the status group. SVI2_CLEAR_MANUAL_OFFSET is unprefixed.
        ''' </summary>
        Public LP0_MANUAL_VID_TYPE As RegisterClass
        Public LP0_MANUAL_PS_EN As RegisterClass
        ''' <summary>
        ''' LP0_SVI2_OFFSET_OTP and LP0_SVI2_DVID_DELAY are this loop's two SVI2 members. The other
        ''' SVI2 members, such as SVI2_DEGLITCH_BYPASS, SVI2_ACK_SUPPORTED and
        ''' SVI2_SWAP_LP0_LP1_ADDR, have no loop prefix, though the last names both loops.
        ''' </summary>
        Public LP0_SVI2_OFFSET_OTP As RegisterClass
        Public LP0_KI_DELTA_ATRL As RegisterClass
        ''' <summary>
        ''' NCL_ILIMIT, NCL_TMIN and NCL_EN are this loop's three NCL members, declared at three
        ''' separate spots.
        ''' </summary>
        Public LP0_NCL_ILIMIT As RegisterClass
        Public LP0_PFM_OFFSET As RegisterClass
        ''' <summary>
        ''' The three PWM_MIN members run THIZ, TOFF, TON. PWM_VALID_CLR_AUTO and PWM_VALID_SET_AUTO
        ''' further down are a separate pair, with the CLR member first.
        ''' </summary>
        Public LP0_PWM_MIN_THIZ As RegisterClass
        Public LP0_PWM_MIN_TOFF As RegisterClass
        Public LP0_PWM_MIN_TON As RegisterClass
        Public LP0_PD_EN_ADD_MAX_ATRH As RegisterClass
        Public LP0_PD_VIN_GAIN As RegisterClass
        Public LP0_K_DVID_ESR_DN As RegisterClass
        Public LP0_K_DVID_ESR_UP As RegisterClass
        Public LP0_PD_ADD_HYST As RegisterClass
        Public LP0_KI_DELTA_NL_POS_THR As RegisterClass
        Public LP0_KI_DELTA_NL_NEG_THR As RegisterClass
        Public LP0_OC_TEMP_TELEM_SCALE As RegisterClass
        Public LP0_KTRACK_OFF As RegisterClass
        Public LP0_KTRACK_TR As RegisterClass
        ''' <summary>
        ''' LP0_DECAY_OFFSET is per loop, while DECAY_EXIT_PS is unprefixed and declared once.
        ''' </summary>
        Public LP0_DECAY_OFFSET As RegisterClass
        ''' <summary>
        ''' LP0_NPH_MAX is separate from the four per-state members LP0_NPH_PS0_MAX to
        ''' LP0_NPH_PS3_MAX. That set has no PS4 entry, although LP0_PS4 and LP0_PS4_ANALOG_RDY
        ''' exist in the status group.
        ''' </summary>
        Public LP0_NPH_MAX As RegisterClass
        ''' <summary>
        ''' LP0_PD_EXIT_THR sits directly before LP0_PFM_EXIT_THR. Both exit members end in _THR, so
        ''' only the PD or PFM stem tells them apart.
        ''' </summary>
        Public LP0_PD_EXIT_THR As RegisterClass
        ''' <summary>
        ''' This is a different member from LP0_PFM_EXIT_THRESH above, so pick by the exact name.
        ''' </summary>
        Public LP0_PFM_EXIT_THR As RegisterClass
        ''' <summary>
        ''' LP0_PWMWIN_DLY and LP0_PWMWIN_TR_DLY are per loop. PWMWIN_TRACK_TEST and
        ''' PWMWIN_TRACK_FORCE are unprefixed and sit among the test members near the end.
        ''' </summary>
        Public LP0_PWMWIN_DLY As RegisterClass
        ''' <summary>
        ''' The five FATR_*_SEL members run in alphabetical order: ATRH, ATRLI, IBAL, PD, PID.
        ''' LP0_FATR_OFFSET_SEL is a sixth FATR select, declared much later and outside that run.
        ''' </summary>
        Public LP0_FATR_ATRH_SEL As RegisterClass
        Public LP0_FATR_ATRLI_SEL As RegisterClass
        Public LP0_FATR_IBAL_SEL As RegisterClass
        Public LP0_FATR_PD_SEL As RegisterClass
        Public LP0_FATR_PID_SEL As RegisterClass
        Public LP0_IBAL_CM_GAIN As RegisterClass
        ''' <summary>
        ''' LP0_DCR_MODE and LP0_DCR_TCOMP are per loop. DCR_TCOMP_ALT is an unprefixed member
        ''' declared with the other _ALT members.
        ''' </summary>
        Public LP0_DCR_MODE As RegisterClass
        Public LP0_IBAL_INTEG_THRESH As RegisterClass
        Public LP0_KSLOPE_CORR As RegisterClass
        Public LP0_PWM_VALID_CLR_AUTO As RegisterClass
        Public LP0_PWM_VALID_SET_AUTO As RegisterClass
        Public LP0_PWMWIN_TR_DLY As RegisterClass
        Public LP0_NCL_TMIN As RegisterClass
        Public LP0_ATRH1_GAIN As RegisterClass
        Public LP0_TEMP_SRC As RegisterClass
        ''' <summary>
        ''' This loop has five ICC_MAX members: ICC_MAX here, ICC_MAX_OVRCLK, ICC_MAX_ADD,
        ''' ICC_MAX_SCALE and, in the status group, ICC_MAX_ACT. LP0_ICC_MAX is the 124th member of
        ''' the LP0 group, and LP1_ICC_MAX is the 126th of the LP1 group.
        ''' </summary>
        Public LP0_ICC_MAX As RegisterClass
        Public LP0_VR_TOL As RegisterClass
        Public LP0_EN_TO_SVID_RDY_LATENCY As RegisterClass
        Public LP0_VOUT_MAX_INT As RegisterClass
        Public LP0_ERR_FAULT_EN As RegisterClass
        ''' <summary>
        ''' LP0_DOUBLER_MODE_N_CFG and LP0_IBAL_DOUBLER_MODE are separate members. The latter sits
        ''' between the PH6 and PH7 IBAL offset members.
        ''' </summary>
        Public LP0_DOUBLER_MODE_N_CFG As RegisterClass
        Public LP0_ICUR_SCALE As RegisterClass
        Public LP0_OCP_ITOT_WARN_PS0 As RegisterClass
        ''' <summary>
        ''' ALLCALL_SEL exists as LP0_ALLCALL_SEL, LP1_ALLCALL_SEL and LP3_ALLCALL_SEL. The LP3
        ''' member opens the BLOCK LP3, PI region rather than sitting in a loop group.
        ''' </summary>
        Public LP0_ALLCALL_SEL As RegisterClass
        ''' <summary>
        ''' This loop has several separate VOUT_MAX fields: LP0_VOUT_MAX_OTP, LP0_VOUT_MAX_INT,
        ''' LP0_VOUT_MAX_OVRCLK, LP0_VOUT_MAX, LP0_VOUT_MAX_ACT and LP0_VOUT_MAX_HILO. Each is its
        ''' own member.
        ''' </summary>
        Public LP0_VOUT_MAX_OTP As RegisterClass
        Public LP0_SR_SLOW_SEL_OTP As RegisterClass
        ''' <summary>
        ''' LP0_VID_I2C_SEL is configuration, LP0_VID_I2C_SEL_INT is in the status group, and
        ''' LP0_VID_I2C_SR_MODE is in the second run. Shared I2C_ members such as I2C_EN_3V3 and
        ''' I2C_RESYNC_ON_START have no loop prefix.
        ''' </summary>
        Public LP0_VID_I2C_SEL As RegisterClass
        Public LP0_KP_INDEX_1PH As RegisterClass
        Public LP0_OCP_ITOT_FSW_PS0 As RegisterClass
        Public LP0_KD_INDEX_1PH As RegisterClass
        ''' <summary>
        ''' LP0_IVID_OFFSET is a single member. It is not part of the numbered IVID1 to IVID3 sets
        ''' and has no _OTP counterpart.
        ''' </summary>
        Public LP0_IVID_OFFSET As RegisterClass
        ''' <summary>
        ''' LP0_TON_DELAY is far from LP0_TOFF_DELAY, which sits between LP0_KI_DELTA_NL_NEG and the
        ''' ATRH members.
        ''' </summary>
        Public LP0_TON_DELAY As RegisterClass
        ''' <summary>
        ''' LP0_OSRATE, LP0_MAX_OSRATE_DELTA and LP0_IBAL_OSRATE_DELTA are three separate members
        ''' with the OSRATE stem.
        ''' </summary>
        Public LP0_OSRATE As RegisterClass
        Public LP0_NCL_EN As RegisterClass
        Public LP0_KI_DELTA_NL_POS As RegisterClass
        ''' <summary>
        ''' The enables run OOVP_FIXED, OOVP_TRACK, OUVP_FIXED, OUVP_TRACK, while the thresholds run
        ''' OOVP_FIXED, OUVP_FIXED, OOVP_TRACK, OUVP_TRACK. Pairing the two sets by position goes
        ''' wrong in the middle: the second threshold, OUVP_FIXED_THR, would meet OOVP_TRACK_EN.
        ''' Pair them by name.
        ''' </summary>
        Public LP0_OOVP_FIXED_EN As RegisterClass
        Public LP0_OOVP_TRACK_EN As RegisterClass
        Public LP0_OUVP_FIXED_EN As RegisterClass
        Public LP0_OUVP_TRACK_EN As RegisterClass
        ''' <summary>
        ''' LP0_PD_IGNORE_IVID is per loop, while PD_IGNORE_PS in the shared region is unprefixed.
        ''' </summary>
        Public LP0_PD_IGNORE_IVID As RegisterClass
        ''' <summary>
        ''' LP0_PID_SCALE_VIN_EN and LP0_PID_NPH_SCALE_STRENGTH are separate members.
        ''' LP0_KPID_DELTA_SS and LP0_FATR_PID_SEL also carry PID in their names.
        ''' </summary>
        Public LP0_PID_SCALE_VIN_EN As RegisterClass
        Public LP0_MANUAL_VID_CLAMP_EN As RegisterClass
        Public LP0_PHASE_FAULT_EN As RegisterClass
        ''' <summary>
        ''' This field sits among the LP0 fields but lacks the LP0_ prefix, so selecting a loop's
        ''' fields by name prefix leaves it out. VS1_AUTO_ZERO sits the same way among the LP1
        ''' fields.
        ''' </summary>
        Public VS0_AUTO_ZERO As RegisterClass
        ''' <summary>
        ''' The four BIF_VS_STEP members come in the order STEP, STEP_LIM, STEP_LIM_EN, STEP_EN. The
        ''' enables are therefore in reverse order to the values, and LP0_VERR_BIG_THR and
        ''' LP0_PID_NPH_SCALE_STRENGTH sit between the two pairs.
        ''' </summary>
        Public LP0_BIF_VS_STEP As RegisterClass
        Public LP0_BIF_VS_STEP_LIM As RegisterClass
        Public LP0_VERR_BIG_THR As RegisterClass
        Public LP0_PID_NPH_SCALE_STRENGTH As RegisterClass
        Public LP0_BIF_VS_STEP_LIM_EN As RegisterClass
        Public LP0_BIF_VS_STEP_EN As RegisterClass
        Public LP0_PFM_TON_SCALE_THIZ_RATIO As RegisterClass
        Public LP0_KFP1_DELTA_FATR As RegisterClass
        Public LP0_PFM_THIZ_THRESH As RegisterClass
        ''' <summary>
        ''' LP0_FAST_NUM_AVG, LP1_FAST_NUM_AVG and the unprefixed FAST_NUM_AVG are three separate
        ''' fields.
        ''' </summary>
        Public LP0_FAST_NUM_AVG As RegisterClass
        Public LP0_PFM_ILOAD_TRIM As RegisterClass
        Public LP0_KPID_DELTA_SS As RegisterClass
        Public LP0_SVI2_DVID_DELAY As RegisterClass
        ''' <summary>
        ''' LP0_VID_VMAX_REJECT_EN is per loop. VID_REJECT_EN and SVID_REJECT_LATENCY are unprefixed
        ''' and declared once.
        ''' </summary>
        Public LP0_VID_VMAX_REJECT_EN As RegisterClass
        Public LP0_KP_AVP_INDEX_PFM As RegisterClass
        ''' <summary>
        ''' The PIN_ALERT members use three prefixes. LP0_ and LP1_ cover CLR_SEL, THR, ADD,
        ''' RST_SEND_BYTE and the ON and OFF COMPARE status members. LP3_ covers the same six. The
        ''' unprefixed members are DRIVE_EN, FLIP, PAD_SEL, PAD_SEL_OLD, PSYS_SEL and ASSERT_CNT.
        ''' </summary>
        Public LP0_PIN_ALERT_CLR_SEL As RegisterClass
        ''' <summary>
        ''' AUTO_PH_DETECT_EN in the shared region is unprefixed and separate from this per-loop
        ''' member.
        ''' </summary>
        Public LP0_PD_EN_AUTOPHASE As RegisterClass
        Public LP0_PD_EN_PFM As RegisterClass
        Public LP0_NPH_PS0_MAX As RegisterClass
        Public LP0_NPH_PS1_MAX As RegisterClass
        Public LP0_NPH_PS2_MAX As RegisterClass
        Public LP0_NPH_PS3_MAX As RegisterClass
        Public LP0_KFP_SLOW_INDEX As RegisterClass
        Public LP0_KFP2_DELTA_SS As RegisterClass
        Public LP0_KFP2_DELTA_FATR As RegisterClass
        Public LP0_PFM_TON_PW As RegisterClass
        Public LP0_PH_ADD_SET_SEL As RegisterClass
        Public LP0_PH_DROP_SET_SEL As RegisterClass
        Public LP0_DCR_TCOMP As RegisterClass
        ''' <summary>
        ''' LP0_FSW_SPECTRUM_EN and LP0_FSW_SPECTRUM_DELAY have thirteen members between them.
        ''' LP0_FSW_HOP_BLANK is a third FSW member, declared a few places after the delay.
        ''' </summary>
        Public LP0_FSW_SPECTRUM_EN As RegisterClass
        ''' <summary>
        ''' LP0_ONE_OVER_L and LP0_L_DIV_TCLK near the top are separate members. Nothing in these
        ''' declarations relates one to the other.
        ''' </summary>
        Public LP0_ONE_OVER_L As RegisterClass
        Public LP0_KTRACK_ON As RegisterClass
        ''' <summary>
        ''' The IVID fields ending in _OTP are separate members from LP0_IVID1_VID and its siblings,
        ''' which are declared with the later run of LP0 fields.
        ''' </summary>
        Public LP0_IVID1_VID_OTP As RegisterClass
        ''' <summary>
        ''' The _OTP IVID run alternates VID and CUR for indexes 1 to 3, six members in all. The run
        ''' without the suffix in the second LP0 block uses the same order, so the two sets pair one
        ''' to one by index and by VID or CUR.
        ''' </summary>
        Public LP0_IVID1_CUR_OTP As RegisterClass
        Public LP0_IVID2_VID_OTP As RegisterClass
        Public LP0_IVID2_CUR_OTP As RegisterClass
        Public LP0_IVID3_VID_OTP As RegisterClass
        Public LP0_IVID3_CUR_OTP As RegisterClass
        ''' <summary>
        ''' This loop has SPARE_CFG5 and SPARE_CFG0 and no LP0_SPARE_CFG1 to LP0_SPARE_CFG4. The
        ''' unprefixed SPARE_EXTRA_CFG set likewise has no member with index 4.
        ''' </summary>
        Public LP0_SPARE_CFG5 As RegisterClass
        ''' <summary>
        ''' The three OVRCLK members, VOUT_MAX, ICC_MAX and DVID_SR_FAST, sit together here, apart
        ''' from their base members. OVERCLOCK_EN in the shared region spells the word in full and
        ''' is declared once.
        ''' </summary>
        Public LP0_VOUT_MAX_OVRCLK As RegisterClass
        Public LP0_ICC_MAX_OVRCLK As RegisterClass
        Public LP0_DVID_SR_FAST_OVRCLK As RegisterClass
        Public LP0_MAX_OSRATE_DELTA As RegisterClass
        Public LP0_FSW_SPECTRUM_DELAY As RegisterClass
        ''' <summary>
        ''' LP0_IBAL_KP and LP0_IBAL_KP_FATR are adjacent. LP0_IBAL_KI_INDEX, the first member of
        ''' the group, is the only IBAL_KI member.
        ''' </summary>
        Public LP0_IBAL_KP As RegisterClass
        Public LP0_IBAL_KP_FATR As RegisterClass
        Public LP0_OCP_IPH_FSW_PS0_AUTO As RegisterClass
        Public LP0_OCP_IPH_AVG_DELTA_PS0_AUTO As RegisterClass
        Public LP0_OCP_IPH_WARN_DELTA_PS0_AUTO As RegisterClass
        Public LP0_FSW_HOP_BLANK As RegisterClass
        Public LP0_IBAL_NFSW_CYCLE_DETECT As RegisterClass
        Public LP0_IBAL_NFSW_CYCLE_ATRH0 As RegisterClass
        Public LP0_FATR_OFFSET_SEL As RegisterClass
        ''' <summary>
        ''' LP0_APC_DELTA_FSW1 and LP0_APC_DELTA_VOUT_SCALE are per loop. The eight CHn_APC members
        ''' and APC_ALT are unprefixed.
        ''' </summary>
        Public LP0_APC_DELTA_FSW1 As RegisterClass
        Public LP0_FAST_OCP_WARN_HYST As RegisterClass
        Public LP0_IBAL_ERR_DET_EXIT_MASK As RegisterClass
        Public LP0_CBOOT_EN As RegisterClass
        Public LP0_SVID_PMBUS_SEL As RegisterClass
        Public LP0_IPH_IMBALANCE_THR As RegisterClass
        ''' <summary>
        ''' ZLOAD_OFFSET exists for PS0 and PS1 only, and the two members are not adjacent: seven
        ''' members sit between them.
        ''' </summary>
        Public LP0_ZLOAD_OFFSET_PS0 As RegisterClass
        Public LP0_HC_SUPPORT As RegisterClass
        Public LP0_OPERATION As RegisterClass
        Public LP0_ON_OFF_CONFIG As RegisterClass
        Public LP0_VOUT_MARGIN_LOW As RegisterClass
        Public LP0_VOUT_MARGIN_HIGH As RegisterClass
        ''' <summary>
        ''' LP0_MULT_VR_CONF_OTP and LP0_MULT_VR_CONF are separate members, and the same holds for
        ''' LPD_MULT_VR_CONF_OTP and LPD_MULT_VR_CONF.
        ''' </summary>
        Public LP0_MULT_VR_CONF_OTP As RegisterClass
        Public LP0_ICC_MAX_ADD As RegisterClass
        Public LP0_ZLOAD_OFFSET_PS1 As RegisterClass
        Public LP0_OCWARN_MIN_ON_TIME As RegisterClass
        Public LP0_VOUT_MODE As RegisterClass
        Public LP0_IOFFSET_DELTA_VOUT_SCALE As RegisterClass
        Public LP0_APC_DELTA_VOUT_SCALE As RegisterClass
        Public LP0_OCWARN_FSW_NCOUNT As RegisterClass
        ''' <summary>
        ''' LP0_LOADLINE_SCALE here and LP0_LL_SCALE_PMB in the second run are two members.
        ''' LP0_RLL_OVERRIDE in that run is a third, and nothing in these declarations links them.
        ''' </summary>
        Public LP0_LOADLINE_SCALE As RegisterClass
        Public LP0_ICC_MAX_SCALE As RegisterClass
        Public LP0_VOUT_COMMAND As RegisterClass
        ''' <summary>
        ''' The per-state IOFFSET members run from PS0 to PS3 and stop there. CH1_IOFFSET to
        ''' CH8_IOFFSET and IOFFSET_ALT are unprefixed, and LP0_IOFFSET_DELTA_VOUT_SCALE is another
        ''' separate member.
        ''' </summary>
        Public LP0_IOFFSET_PS0 As RegisterClass
        Public LP0_IOFFSET_PS1 As RegisterClass
        Public LP0_IOFFSET_PS2 As RegisterClass
        Public LP0_IOFFSET_PS3 As RegisterClass
        Public LP0_IBAL_OSRATE_DELTA As RegisterClass
        ''' <summary>
        ''' The IBAL offset percentages start at PH2; there is no PH1 member. Because
        ''' LP0_IBAL_DOUBLER_MODE sits between PH6 and PH7, a positional walk starting at PH2
        ''' reaches the doubler member on its sixth step. Walk by name instead.
        ''' </summary>
        Public LP0_IBAL_OFFSET_PCT_PH2 As RegisterClass
        Public LP0_IBAL_OFFSET_PCT_PH3 As RegisterClass
        Public LP0_IBAL_OFFSET_PCT_PH4 As RegisterClass
        Public LP0_IBAL_OFFSET_PCT_PH5 As RegisterClass
        Public LP0_IBAL_OFFSET_PCT_PH6 As RegisterClass
        Public LP0_IBAL_DOUBLER_MODE As RegisterClass
        Public LP0_IBAL_OFFSET_PCT_PH7 As RegisterClass
        Public LP0_IBAL_OFFSET_PCT_PH8 As RegisterClass
        Public LP0_VOUT_OFFSET As RegisterClass
        ''' <summary>
        ''' LP0_SPARE_CFG0 is the 243rd and last member of this group. LP0 members reappear in the
        ''' BLOCK LP3, PI region at LP0_FORCE_MPWM_DATA, and outside any region at
        ''' LP0_IS_CM_REFRESH, LP0_FH_FAULT_0, LP0_TRAVELER and the GAMER members.
        ''' </summary>
        Public LP0_SPARE_CFG0 As RegisterClass
#End Region
        ''' <summary>
        ''' IC_VERSION is declared between the two loop groups and belongs to neither region.
        ''' </summary>
        Public IC_VERSION As RegisterClass
#Region " BLOCK LP1 "
        ''' <summary>
        ''' The LP1 group repeats the LP0 group name for name with the prefix changed, plus two
        ''' extras: LP1_TRACKING_MODE_ENABLE and LP1_TRACK_MODE_VIN_EQ_VDDQ. That gives 245 fields
        ''' here against 243 in the LP0 group, so pairing the two groups by position slips by one
        ''' after each extra.
        ''' </summary>
        Public LP1_IBAL_KI_INDEX As RegisterClass
        ''' <summary>
        ''' Up to LP1_HSS_EN each LP1 member sits at the same index as its LP0 twin, so this member
        ''' and LP0_IBAL_FAULT_THRESH are both second in their groups. Reflection through
        ''' Type.GetFields does not promise declaration order, so positional pairing is safer when
        ''' done on names.
        ''' </summary>
        Public LP1_IBAL_FAULT_THRESH As RegisterClass
        Public LP1_OCP_ITOT_AVG_PS0 As RegisterClass
        Public LP1_KP_FF_LPF As RegisterClass
        Public LP1_KAVP As RegisterClass
        Public LP1_PWMCNT_ADJ As RegisterClass
        Public LP1_L_DIV_TCLK As RegisterClass
        Public LP1_VR_EN_SEL As RegisterClass
        Public LP1_KP_AVP_DELTA_ATR As RegisterClass
        Public LP1_FATR1_TMAX As RegisterClass
        Public LP1_HSS_ILIMIT As RegisterClass
        Public LP1_FATR2_TMAX As RegisterClass
        Public LP1_PH_FAULT_DI As RegisterClass
        Public LP1_DRFAULT_EN As RegisterClass
        Public LP1_OC_VMAX As RegisterClass
        Public LP1_OC_IOUT_TELEM_SCALE As RegisterClass
        Public LP1_DUTY_LIMIT As RegisterClass
        Public LP1_DUTY_LIMIT_LOWV As RegisterClass
        Public LP1_DVID_SR_FAST As RegisterClass
        Public LP1_OOVP_FIXED_THR As RegisterClass
        Public LP1_OUVP_FIXED_THR As RegisterClass
        Public LP1_VOUT_LOWV_THRESH As RegisterClass
        Public LP1_IBAL_FAULT_KFP_INDEX As RegisterClass
        Public LP1_KTRACK_HIZ As RegisterClass
        Public LP1_KFP2_INDEX_1PH As RegisterClass
        Public LP1_KP_ESR_INDEX As RegisterClass
        Public LP1_KFP1_INDEX_1PH As RegisterClass
        Public LP1_PFM_EXIT_THRESH As RegisterClass
        Public LP1_KI_INDEX_1PH As RegisterClass
        Public LP1_DVID_SR_BOOST As RegisterClass
        Public LP1_KP_AVP_INDEX_1PH As RegisterClass
        Public LP1_SS_SR_SLOW_SEL As RegisterClass
        Public LP1_OUVP_VOUT_MIN As RegisterClass
        Public LP1_PFM_EN_START_HIGH As RegisterClass
        Public LP1_PFM_TON_SCALE_EN As RegisterClass
        Public LP1_VSTART As RegisterClass
        Public LP1_PROT_ID As RegisterClass
        Public LP1_PCL_LIM_UPPER As RegisterClass
        Public LP1_PD_DROP_DLY As RegisterClass
        Public LP1_ATR_PS1_EN As RegisterClass
        Public LP1_ATR_PS2_EN As RegisterClass
        Public LP1_PD_DROP_IBAL_DLY As RegisterClass
        Public LP1_FATR1_WINDOW As RegisterClass
        Public LP1_FATR2_WINDOW As RegisterClass
        Public LP1_ATRL_EN As RegisterClass
        Public LP1_ATRLZ_EN As RegisterClass
        Public LP1_KSLOPE_DIDV As RegisterClass
        Public LP1_PFM_ENTRY_THRESH As RegisterClass
        Public LP1_HIZ_SHUTDOWN_EN As RegisterClass
        Public LP1_HSS_EN As RegisterClass
        ''' <summary>
        ''' No LP0_TRACKING_MODE_ENABLE field exists. Swapping the LP1_ prefix for LP0_ on this name
        ''' finds no member.
        ''' </summary>
        Public LP1_TRACKING_MODE_ENABLE As RegisterClass
        ''' <summary>
        ''' LP0_PFM_TOFF_ADJ is the 51st LP0 member, while LP1_PFM_TOFF_ADJ is the 52nd LP1 member.
        ''' LP1_TRACKING_MODE_ENABLE took index 51, so from here to the next extra an LP1 index is
        ''' the LP0 index plus one.
        ''' </summary>
        Public LP1_PFM_TOFF_ADJ As RegisterClass
        Public LP1_PD_EN_ADD_FAST_ATRH As RegisterClass
        Public LP1_SS_RATE As RegisterClass
        Public LP1_XV_MODULO_SHIFT As RegisterClass
        Public LP1_XV_VADDR_BASE As RegisterClass
        Public LP1_TEMP_SHUT_THR As RegisterClass
        Public LP1_TMAX As RegisterClass
        Public LP1_VBOOT As RegisterClass
        Public LP1_DVID_FALL_POST_HOLD As RegisterClass
        Public LP1_VID_TABLE As RegisterClass
        Public LP1_DVID_K_DN As RegisterClass
        Public LP1_DVID_K_UP As RegisterClass
        Public LP1_OOVP_TRACK_THR As RegisterClass
        Public LP1_OUVP_TRACK_THR As RegisterClass
        Public LP1_DVID_RISE_POST_HOLD As RegisterClass
        Public LP1_VOUT_OFFSET_LL As RegisterClass
        Public LP1_KI_DELTA_NL_NEG As RegisterClass
        ''' <summary>
        ''' No LP0_TRACK_MODE_VIN_EQ_VDDQ field exists, so this is the second place where positional
        ''' pairing with the LP0 group slips.
        ''' </summary>
        Public LP1_TRACK_MODE_VIN_EQ_VDDQ As RegisterClass
        ''' <summary>
        ''' This is member 70 of the LP1 group, against member 68 for LP0_TOFF_DELAY. The offset is
        ''' now two, and it stays two through LP1_SPARE_CFG0.
        ''' </summary>
        Public LP1_TOFF_DELAY As RegisterClass
        Public LP1_ATRH1_PS01_THR As RegisterClass
        Public LP1_ATRH3_TOFF As RegisterClass
        Public LP1_ATRH3_TON As RegisterClass
        Public LP1_ATRH_EN As RegisterClass
        Public LP1_ATRL_HIZ_IMIN_PH As RegisterClass
        Public LP1_ATRH3_PS01_THR As RegisterClass
        Public LP1_ATRLZ_TMIN As RegisterClass
        Public LP1_ATRLZ_TOFF As RegisterClass
        Public LP1_ATRL1_PS01_THR As RegisterClass
        Public LP1_ATRLZ_TON As RegisterClass
        Public LP1_DKAVP_PFM As RegisterClass
        Public LP1_ATRL2_PS01_THR As RegisterClass
        Public LP1_DVID_FALL_POST_OFFSET As RegisterClass
        Public LP1_DVID_RISE_POST_OFFSET As RegisterClass
        Public LP1_KD_DELTA_FATR As RegisterClass
        Public LP1_KP_DELTA_FATR As RegisterClass
        Public LP1_MANUAL_VID_TYPE As RegisterClass
        Public LP1_MANUAL_PS_EN As RegisterClass
        Public LP1_SVI2_OFFSET_OTP As RegisterClass
        Public LP1_KI_DELTA_ATRL As RegisterClass
        Public LP1_NCL_ILIMIT As RegisterClass
        Public LP1_PFM_OFFSET As RegisterClass
        Public LP1_PWM_MIN_THIZ As RegisterClass
        Public LP1_PWM_MIN_TOFF As RegisterClass
        Public LP1_PWM_MIN_TON As RegisterClass
        Public LP1_PD_EN_ADD_MAX_ATRH As RegisterClass
        Public LP1_PD_VIN_GAIN As RegisterClass
        Public LP1_K_DVID_ESR_DN As RegisterClass
        Public LP1_K_DVID_ESR_UP As RegisterClass
        Public LP1_PD_ADD_HYST As RegisterClass
        Public LP1_KI_DELTA_NL_POS_THR As RegisterClass
        Public LP1_KI_DELTA_NL_NEG_THR As RegisterClass
        Public LP1_OC_TEMP_TELEM_SCALE As RegisterClass
        Public LP1_KTRACK_OFF As RegisterClass
        Public LP1_KTRACK_TR As RegisterClass
        Public LP1_DECAY_OFFSET As RegisterClass
        Public LP1_NPH_MAX As RegisterClass
        Public LP1_PD_EXIT_THR As RegisterClass
        ''' <summary>
        ''' LP1 also has both exit members: LP1_PFM_EXIT_THRESH near the top of this group and
        ''' LP1_PFM_EXIT_THR here. They follow the same two-member split as in LP0.
        ''' </summary>
        Public LP1_PFM_EXIT_THR As RegisterClass
        Public LP1_PWMWIN_DLY As RegisterClass
        Public LP1_FATR_ATRH_SEL As RegisterClass
        Public LP1_FATR_ATRLI_SEL As RegisterClass
        Public LP1_FATR_IBAL_SEL As RegisterClass
        Public LP1_FATR_PD_SEL As RegisterClass
        Public LP1_FATR_PID_SEL As RegisterClass
        Public LP1_IBAL_CM_GAIN As RegisterClass
        Public LP1_DCR_MODE As RegisterClass
        Public LP1_IBAL_INTEG_THRESH As RegisterClass
        Public LP1_KSLOPE_CORR As RegisterClass
        Public LP1_PWM_VALID_CLR_AUTO As RegisterClass
        Public LP1_PWM_VALID_SET_AUTO As RegisterClass
        Public LP1_PWMWIN_TR_DLY As RegisterClass
        Public LP1_NCL_TMIN As RegisterClass
        Public LP1_ATRH1_GAIN As RegisterClass
        Public LP1_TEMP_SRC As RegisterClass
        ''' <summary>
        ''' LP1_ICC_MAX is the 126th member of the LP1 group, two past LP0_ICC_MAX at 124. This is
        ''' one worked case of the offset of two that holds after the second extra.
        ''' </summary>
        Public LP1_ICC_MAX As RegisterClass
        Public LP1_VR_TOL As RegisterClass
        Public LP1_EN_TO_SVID_RDY_LATENCY As RegisterClass
        Public LP1_VOUT_MAX_INT As RegisterClass
        Public LP1_ERR_FAULT_EN As RegisterClass
        Public LP1_DOUBLER_MODE_N_CFG As RegisterClass
        Public LP1_ICUR_SCALE As RegisterClass
        Public LP1_OCP_ITOT_WARN_PS0 As RegisterClass
        Public LP1_ALLCALL_SEL As RegisterClass
        Public LP1_VOUT_MAX_OTP As RegisterClass
        Public LP1_SR_SLOW_SEL_OTP As RegisterClass
        Public LP1_VID_I2C_SEL As RegisterClass
        Public LP1_KP_INDEX_1PH As RegisterClass
        Public LP1_OCP_ITOT_FSW_PS0 As RegisterClass
        Public LP1_KD_INDEX_1PH As RegisterClass
        Public LP1_IVID_OFFSET As RegisterClass
        Public LP1_TON_DELAY As RegisterClass
        Public LP1_OSRATE As RegisterClass
        Public LP1_NCL_EN As RegisterClass
        Public LP1_KI_DELTA_NL_POS As RegisterClass
        Public LP1_OOVP_FIXED_EN As RegisterClass
        Public LP1_OOVP_TRACK_EN As RegisterClass
        Public LP1_OUVP_FIXED_EN As RegisterClass
        Public LP1_OUVP_TRACK_EN As RegisterClass
        Public LP1_PD_IGNORE_IVID As RegisterClass
        Public LP1_PID_SCALE_VIN_EN As RegisterClass
        Public LP1_MANUAL_VID_CLAMP_EN As RegisterClass
        Public LP1_PHASE_FAULT_EN As RegisterClass
        ''' <summary>
        ''' Like VS0_AUTO_ZERO, this field has no LP1_ prefix even though it sits among the LP1
        ''' fields.
        ''' </summary>
        Public VS1_AUTO_ZERO As RegisterClass
        Public LP1_BIF_VS_STEP As RegisterClass
        Public LP1_BIF_VS_STEP_LIM As RegisterClass
        Public LP1_VERR_BIG_THR As RegisterClass
        Public LP1_PID_NPH_SCALE_STRENGTH As RegisterClass
        Public LP1_BIF_VS_STEP_LIM_EN As RegisterClass
        Public LP1_BIF_VS_STEP_EN As RegisterClass
        Public LP1_PFM_TON_SCALE_THIZ_RATIO As RegisterClass
        Public LP1_KFP1_DELTA_FATR As RegisterClass
        Public LP1_PFM_THIZ_THRESH As RegisterClass
        Public LP1_FAST_NUM_AVG As RegisterClass
        Public LP1_PFM_ILOAD_TRIM As RegisterClass
        Public LP1_KPID_DELTA_SS As RegisterClass
        Public LP1_SVI2_DVID_DELAY As RegisterClass
        Public LP1_VID_VMAX_REJECT_EN As RegisterClass
        Public LP1_KP_AVP_INDEX_PFM As RegisterClass
        Public LP1_PIN_ALERT_CLR_SEL As RegisterClass
        Public LP1_PD_EN_AUTOPHASE As RegisterClass
        Public LP1_PD_EN_PFM As RegisterClass
        Public LP1_NPH_PS0_MAX As RegisterClass
        Public LP1_NPH_PS1_MAX As RegisterClass
        Public LP1_NPH_PS2_MAX As RegisterClass
        Public LP1_NPH_PS3_MAX As RegisterClass
        Public LP1_KFP_SLOW_INDEX As RegisterClass
        Public LP1_KFP2_DELTA_SS As RegisterClass
        Public LP1_KFP2_DELTA_FATR As RegisterClass
        Public LP1_PFM_TON_PW As RegisterClass
        Public LP1_PH_ADD_SET_SEL As RegisterClass
        Public LP1_PH_DROP_SET_SEL As RegisterClass
        Public LP1_DCR_TCOMP As RegisterClass
        Public LP1_FSW_SPECTRUM_EN As RegisterClass
        Public LP1_ONE_OVER_L As RegisterClass
        Public LP1_KTRACK_ON As RegisterClass
        Public LP1_IVID1_VID_OTP As RegisterClass
        Public LP1_IVID1_CUR_OTP As RegisterClass
        Public LP1_IVID2_VID_OTP As RegisterClass
        Public LP1_IVID2_CUR_OTP As RegisterClass
        Public LP1_IVID3_VID_OTP As RegisterClass
        Public LP1_IVID3_CUR_OTP As RegisterClass
        Public LP1_SPARE_CFG5 As RegisterClass
        Public LP1_VOUT_MAX_OVRCLK As RegisterClass
        Public LP1_ICC_MAX_OVRCLK As RegisterClass
        Public LP1_DVID_SR_FAST_OVRCLK As RegisterClass
        Public LP1_MAX_OSRATE_DELTA As RegisterClass
        Public LP1_FSW_SPECTRUM_DELAY As RegisterClass
        Public LP1_IBAL_KP As RegisterClass
        Public LP1_IBAL_KP_FATR As RegisterClass
        Public LP1_OCP_IPH_FSW_PS0_AUTO As RegisterClass
        Public LP1_OCP_IPH_AVG_DELTA_PS0_AUTO As RegisterClass
        Public LP1_OCP_IPH_WARN_DELTA_PS0_AUTO As RegisterClass
        Public LP1_FSW_HOP_BLANK As RegisterClass
        Public LP1_IBAL_NFSW_CYCLE_DETECT As RegisterClass
        Public LP1_IBAL_NFSW_CYCLE_ATRH0 As RegisterClass
        Public LP1_FATR_OFFSET_SEL As RegisterClass
        Public LP1_APC_DELTA_FSW1 As RegisterClass
        Public LP1_FAST_OCP_WARN_HYST As RegisterClass
        Public LP1_IBAL_ERR_DET_EXIT_MASK As RegisterClass
        Public LP1_CBOOT_EN As RegisterClass
        Public LP1_SVID_PMBUS_SEL As RegisterClass
        Public LP1_IPH_IMBALANCE_THR As RegisterClass
        Public LP1_ZLOAD_OFFSET_PS0 As RegisterClass
        Public LP1_HC_SUPPORT As RegisterClass
        Public LP1_OPERATION As RegisterClass
        Public LP1_ON_OFF_CONFIG As RegisterClass
        Public LP1_VOUT_MARGIN_LOW As RegisterClass
        Public LP1_VOUT_MARGIN_HIGH As RegisterClass
        Public LP1_MULT_VR_CONF_OTP As RegisterClass
        Public LP1_ICC_MAX_ADD As RegisterClass
        Public LP1_ZLOAD_OFFSET_PS1 As RegisterClass
        Public LP1_OCWARN_MIN_ON_TIME As RegisterClass
        Public LP1_VOUT_MODE As RegisterClass
        Public LP1_IOFFSET_DELTA_VOUT_SCALE As RegisterClass
        Public LP1_APC_DELTA_VOUT_SCALE As RegisterClass
        Public LP1_OCWARN_FSW_NCOUNT As RegisterClass
        Public LP1_LOADLINE_SCALE As RegisterClass
        Public LP1_ICC_MAX_SCALE As RegisterClass
        Public LP1_VOUT_COMMAND As RegisterClass
        Public LP1_IOFFSET_PS0 As RegisterClass
        Public LP1_IOFFSET_PS1 As RegisterClass
        Public LP1_IOFFSET_PS2 As RegisterClass
        Public LP1_IOFFSET_PS3 As RegisterClass
        Public LP1_IBAL_OSRATE_DELTA As RegisterClass
        Public LP1_IBAL_OFFSET_PCT_PH2 As RegisterClass
        Public LP1_IBAL_OFFSET_PCT_PH3 As RegisterClass
        Public LP1_IBAL_OFFSET_PCT_PH4 As RegisterClass
        Public LP1_IBAL_OFFSET_PCT_PH5 As RegisterClass
        Public LP1_IBAL_OFFSET_PCT_PH6 As RegisterClass
        ''' <summary>
        ''' As in LP0, the doubler member sits between the PH6 and PH7 offset members. A walk over
        ''' the LP1 offset percentages must skip it the same way.
        ''' </summary>
        Public LP1_IBAL_DOUBLER_MODE As RegisterClass
        Public LP1_IBAL_OFFSET_PCT_PH7 As RegisterClass
        Public LP1_IBAL_OFFSET_PCT_PH8 As RegisterClass
        Public LP1_VOUT_OFFSET As RegisterClass
        ''' <summary>
        ''' This is member 245 of the LP1 group, two past LP0_SPARE_CFG0 at 243. This confirms the
        ''' offset of two at the end of both groups.
        ''' </summary>
        Public LP1_SPARE_CFG0 As RegisterClass
#End Region
#Region " BLOCK BG "
        ''' <summary>
        ''' The eight fields in this region carry no loop prefix.
        ''' </summary>
        Public PTAT_MIN_CODE As RegisterClass
        ''' <summary>
        ''' ATSEN and BTSEN members come in matched pairs across the class: TEMP_TRIM and MEAS_EN
        ''' here, then TEMP_SOURCE_TYPE, PTAT_ATE_GAIN, PTAT_ATE_OFFSET, TS_*_SHORT and ADC_COMP. In
        ''' this region each pair is declared ATSEN first.
        ''' </summary>
        Public ATSEN_TEMP_TRIM As RegisterClass
        Public BTSEN_TEMP_TRIM As RegisterClass
        Public ATSEN_MEAS_EN As RegisterClass
        Public BTSEN_MEAS_EN As RegisterClass
        ''' <summary>
        ''' GP0 and GP1 each have FLIP, PAD_SEL, DRIVE_EN and a PAD_*_CTRL_OVERRIDE member.
        ''' GP1_PAD_SEL is declared before GP0_PAD_SEL, and GP0_DRIVE_EN and GP1_DRIVE_EN are split
        ''' by PIN_MAX and SADDR_BASE.
        ''' </summary>
        Public GP0_FLIP As RegisterClass
        Public GP1_FLIP As RegisterClass
        ''' <summary>
        ''' VBODY_LSFET ends the BG region. LSFET_EN in the next region is a separate member.
        ''' </summary>
        Public VBODY_LSFET As RegisterClass
#End Region
#Region " BLOCK LP3, PI "
        ''' <summary>
        ''' This region holds unprefixed shared fields and LP3_ fields. From LP0_FORCE_MPWM_DATA on,
        ''' it also holds a second run of LP0_ and LP1_ fields, so region and prefix do not line up.
        ''' </summary>
        Public LP3_ALLCALL_SEL As RegisterClass
        ''' <summary>
        ''' Unlike the APC members, the eight IOFFSET members are contiguous and in channel order
        ''' from CH1 to CH8. They are the only per-channel set in this region that can be walked by
        ''' position.
        ''' </summary>
        Public CH1_IOFFSET As RegisterClass
        Public CH2_IOFFSET As RegisterClass
        Public CH3_IOFFSET As RegisterClass
        Public CH4_IOFFSET As RegisterClass
        Public CH5_IOFFSET As RegisterClass
        Public CH6_IOFFSET As RegisterClass
        Public CH7_IOFFSET As RegisterClass
        Public CH8_IOFFSET As RegisterClass
        Public CONFIG_DELAY As RegisterClass
        ''' <summary>
        ''' Only two PWL inputs have both a slope and an offset member: PI_VIN, whose offset is here
        ''' and slope at PI_VIN_PWL_SLOPE, and PIN. VIN, IIN, PI_IIN, VAUX and PTAT have a PWL slope
        ''' member only.
        ''' </summary>
        Public PI_VIN_PWL_OFFSET As RegisterClass
        ''' <summary>
        ''' VAUX_ and LPD_VIN_ both have ON and IUVP threshold members. Only the LPD_VIN set adds an
        ''' IOVP member, LPD_VIN_IOVP_THR.
        ''' </summary>
        Public VAUX_ON_THR As RegisterClass
        Public VAUX_IUVP_THR As RegisterClass
        Public VIN_SRC_SEL As RegisterClass
        Public FAULT_LPF_NUM_FSW As RegisterClass
        ''' <summary>
        ''' VIN_TRIM, VAUX_TRIM and IIN_TRIM are unprefixed trim members. VIN_FIX, later in this
        ''' run, is another separate VIN member.
        ''' </summary>
        Public VIN_TRIM As RegisterClass
        Public TS_PULSE_MODE As RegisterClass
        ''' <summary>
        ''' The three IIN_EST members, ALPHA, EN and OFFSET, are declared at three separate places
        ''' in this run.
        ''' </summary>
        Public IIN_EST_ALPHA As RegisterClass
        Public DR_NL_GAIN As RegisterClass
        Public DR_NL_KNEE As RegisterClass
        Public PFM_EN_IMMEDIATE_EXIT As RegisterClass
        Public VID_DAC_HIGH_EN As RegisterClass
        Public ATRH_IMMEDIATE_ADD_EN As RegisterClass
        Public PFM_COMP_ADD_EN As RegisterClass
        Public BYPASS_SHUTDOWN_WAIT As RegisterClass
        Public DRIVER_HIZ_TYPE_SEL As RegisterClass
        Public LSFET_EN As RegisterClass
        Public PD_IGNORE_PS As RegisterClass
        Public XV_VADDR_MODULO As RegisterClass
        Public VAUX_LOOP_EN As RegisterClass
        Public IIN_EST_EN As RegisterClass
        Public FORCE_DUTY_QUAL As RegisterClass
        Public TEMP_ZONE_EN As RegisterClass
        Public OOVP_PROTECT_EN As RegisterClass
        ''' <summary>
        ''' The MDAC_ members are scattered. OFFSET and OUT_SIGN_FORMAT are here, and
        ''' IN_UNSIGNED_FORMAT, NEG_IGNORE, EN, IMON_SEL and SHIFT follow a little later.
        ''' REF_DIG_FORCE_DIN, REF_DIG_RAMP_SEL, REF_DIG_FORCE_EN and MASK sit among the test
        ''' members near the end.
        ''' </summary>
        Public MDAC_OFFSET As RegisterClass
        Public MDAC_OUT_SIGN_FORMAT As RegisterClass
        Public PD_EN_ADD_FAST_DVID As RegisterClass
        Public PD_EN_ADD_FAST_FATR As RegisterClass
        Public PD_EN_ADD_FAST_PCL As RegisterClass
        Public PD_EN_ADD_FAST_TEMP As RegisterClass
        ''' <summary>
        ''' FAULT1 and FAULT2 members come in parallel sets: EXT_FAULTn_IN_SEL, FAULTn_MASK_LP,
        ''' FAULTn_FLIP, FAULTn_SEL, FAULTn_DRIVE_EN, the two mask halves and two pad selects.
        ''' PAD_FAULT1_CTRL_OVERRIDE has no FAULT2 counterpart, so the sets are not fully symmetric.
        ''' </summary>
        Public EXT_FAULT1_IN_SEL As RegisterClass
        Public EXT_FAULT2_IN_SEL As RegisterClass
        ''' <summary>
        ''' The _MEAS_EN members, including PI_, IIN_, VAUX_, DRID_, ATSEN_, BTSEN_ and the LO_CLK
        ''' ones, are spread over several parts of the class. No declaration groups them.
        ''' </summary>
        Public PI_MEAS_EN As RegisterClass
        Public VAUX_SRC_SEL As RegisterClass
        Public VID_REJECT_EN As RegisterClass
        Public SVI2_DEGLITCH_BYPASS As RegisterClass
        ''' <summary>
        ''' MCFG_EN is the only MCFG member in this run. The MCFG send bytes, download offset,
        ''' index, status and block members are declared far down among the unregioned members.
        ''' </summary>
        Public MCFG_EN As RegisterClass
        Public OVERCLOCK_EN As RegisterClass
        Public GP1_PAD_SEL As RegisterClass
        Public ISZ_ACQ_ERR_LIMIT As RegisterClass
        Public XV_VADDR_OFFSET As RegisterClass
        Public IIN_EST_OFFSET As RegisterClass
        Public MASK_VBOOT_ALERT_EN As RegisterClass
        Public PTAT_PWL_SLOPE As RegisterClass
        Public AUTO_PH_DETECT_EN As RegisterClass
        Public LANLETRA_OCP_EN As RegisterClass
        Public OC_MODE_1V2 As RegisterClass
        Public PIP_RMUX_CAL_EN As RegisterClass
        ''' <summary>
        ''' DATA_RDY_WIN_LENGTH and DATA_RDY_WIN_START are two members declared far apart within
        ''' this region.
        ''' </summary>
        Public DATA_RDY_WIN_LENGTH As RegisterClass
        Public IIN_PWL_SLOPE As RegisterClass
        Public VAUX_TRIM As RegisterClass
        ''' <summary>
        ''' The LPD_ members here are IIN_IOCP_THR, PIN_CATFAULT_EN, VIN_IOVP_THR, VIN_ON_THR,
        ''' VIN_IUVP_THR and PIN_CATFAULT_LIMIT, interleaved with unrelated members.
        ''' LPD_MULT_VR_CONF_OTP, LPD_HILO_MARK_SEL and LPD_MULT_VR_CONF are declared elsewhere.
        ''' </summary>
        Public LPD_IIN_IOCP_THR As RegisterClass
        Public PI_IIN_PWL_SLOPE As RegisterClass
        ''' <summary>
        ''' PS4_RDY_MODE_SEL, PS4_ANA_MODE_EN and PS4_OUT_LOOP_EN are unprefixed. VR_RDY_MODE_SEL is
        ''' a separate mode select with a similar suffix.
        ''' </summary>
        Public PS4_RDY_MODE_SEL As RegisterClass
        Public WAIT_FOR_TEMP_OK As RegisterClass
        Public LP3_PIN_ALERT_CLR_SEL As RegisterClass
        Public PIP_CAL_BYPASS As RegisterClass
        Public PI_VIN_PWL_SLOPE As RegisterClass
        ''' <summary>
        ''' Three members name a 50 MHz clock in different forms: CLK_50MHZ_SP_PH_SEL,
        ''' SVID_CLK50_OVERRIDE_EN and I2C_CLK_50MHZ_EN. A name search for one spelling misses the
        ''' others.
        ''' </summary>
        Public CLK_50MHZ_SP_PH_SEL As RegisterClass
        Public LPD_PIN_CATFAULT_EN As RegisterClass
        Public VIN_PWL_SLOPE As RegisterClass
        ''' <summary>
        ''' The ready members use two spellings. VR_READY_ is used for PAD_SEL, FLIP and DRIVE_EN,
        ''' and VR_RDY_ for MODE_SEL and OUT_SEL.
        ''' </summary>
        Public VR_READY_PAD_SEL As RegisterClass
        Public I2C_EN_3V3 As RegisterClass
        Public SVID_REJECT_LATENCY As RegisterClass
        Public FAULT1_MASK_LP As RegisterClass
        Public FAULT2_MASK_LP As RegisterClass
        Public ERR_RATIO_SEL As RegisterClass
        Public VIN_FIX As RegisterClass
        Public ATSEN_TEMP_SOURCE_TYPE As RegisterClass
        Public BTSEN_TEMP_SOURCE_TYPE As RegisterClass
        ''' <summary>
        ''' The CH1 to CH8 APC fields are scattered among unrelated declarations. Declaration order
        ''' does not give channel order.
        ''' </summary>
        Public CH1_APC As RegisterClass
        Public LPD_VIN_IOVP_THR As RegisterClass
        Public CH2_APC As RegisterClass
        Public FAULT1_FLIP As RegisterClass
        Public FAULT1_SEL As RegisterClass
        Public FAULT1_DRIVE_EN As RegisterClass
        Public FAULT2_FLIP As RegisterClass
        Public FAULT2_SEL As RegisterClass
        Public FAULT2_DRIVE_EN As RegisterClass
        Public CH3_APC As RegisterClass
        Public LPD_VIN_ON_THR As RegisterClass
        Public CH4_APC As RegisterClass
        Public LPD_VIN_IUVP_THR As RegisterClass
        Public CH5_APC As RegisterClass
        Public LP3_XV_VADDR_BASE As RegisterClass
        Public CATFAULT_OOVP_EN As RegisterClass
        ''' <summary>
        ''' VALERTN_FLIP has no matching DRIVE_EN member. The PIN_ALERT, VR_HOT, VR_READY,
        ''' SMB_ALERT, IMON, FAULT1, FAULT2, GP0 and GP1 outputs each have both a FLIP and a
        ''' DRIVE_EN member.
        ''' </summary>
        Public VALERTN_FLIP As RegisterClass
        Public CH6_APC As RegisterClass
        Public MDAC_IN_UNSIGNED_FORMAT As RegisterClass
        Public MDAC_NEG_IGNORE As RegisterClass
        Public MDAC_EN As RegisterClass
        Public SVI2_SWAP_LP0_LP1_ADDR As RegisterClass
        Public SVI2_ACK_SUPPORTED As RegisterClass
        Public MDAC_IMON_SEL As RegisterClass
        Public CH7_APC As RegisterClass
        Public PIN_ALERT_DRIVE_EN As RegisterClass
        Public VR_HOT_DRIVE_EN As RegisterClass
        Public VR_READY_FLIP As RegisterClass
        Public VR_READY_DRIVE_EN As RegisterClass
        Public VR_RDY_MODE_SEL As RegisterClass
        Public MODE_SHUTDOWN_FAULT As RegisterClass
        Public PIP_IIN_DIDV As RegisterClass
        Public VR_RDY_OUT_SEL As RegisterClass
        Public PIN_ALERT_FLIP As RegisterClass
        Public MDAC_SHIFT As RegisterClass
        ''' <summary>
        ''' PTAT_0C_CODE here and PTAT_MIN_CODE in the BG region are the two PTAT code members.
        ''' PTAT_PWL_SLOPE, LO_PTAT_TRIM and BG_VPTAT_TRIM also carry PTAT in their names.
        ''' </summary>
        Public PTAT_0C_CODE As RegisterClass
        Public IIN_MEAS_EN As RegisterClass
        Public PS4_ANA_MODE_EN As RegisterClass
        Public VAUX_MEAS_EN As RegisterClass
        Public VIN_CLEAR_FAULTS_EN As RegisterClass
        ''' <summary>
        ''' VR_HOT_SEL, VR_HOT_DRIVE_EN and VR_HOT_FLIP use the VR_HOT_ spelling, while the pad
        ''' select is VRHOTN_PAD_SEL. A search on VR_HOT misses the pad select.
        ''' </summary>
        Public VR_HOT_SEL As RegisterClass
        ''' <summary>
        ''' The SHUTDOWN and HICCUP_SHUTDOWN masks are each split into a _15_0 field and a _23_16
        ''' field, while the FAULT1 and FAULT2 masks split into _15_0 and _29_16. The halves are
        ''' independent members, and nothing in this declaration keeps them in step.
        ''' </summary>
        Public HICCUP_SHUTDOWN_MASK_15_0 As RegisterClass
        Public SHUTDOWN_MASK_15_0 As RegisterClass
        Public HICCUP_SHUTDOWN_MASK_23_16 As RegisterClass
        Public SHUTDOWN_MASK_23_16 As RegisterClass
        Public FAULT1_MASK_15_0 As RegisterClass
        Public FAULT1_MASK_29_16 As RegisterClass
        ''' <summary>
        ''' PI_CAL_TIME_SEL sits between the FAULT1 and FAULT2 mask halves, so the four FAULT mask
        ''' members are not contiguous.
        ''' </summary>
        Public PI_CAL_TIME_SEL As RegisterClass
        Public FAULT2_MASK_15_0 As RegisterClass
        Public FAULT2_MASK_29_16 As RegisterClass
        Public PS4_OUT_LOOP_EN As RegisterClass
        ''' <summary>
        ''' PM_LP_OVERRIDE is spread over three independent fields, declared low range first: _15_0,
        ''' _31_16, _47_32.
        ''' </summary>
        Public PM_LP_OVERRIDE_15_0 As RegisterClass
        Public PM_LP_OVERRIDE_31_16 As RegisterClass
        Public PM_LP_OVERRIDE_47_32 As RegisterClass
        Public DATA_RDY_WIN_START As RegisterClass
        ''' <summary>
        ''' AUTO_CAL_EN, AUTO_CAL_MEAS_DLY and AUTO_CAL_NUM_AVG are adjacent, and AUTO_CAL_LOOP_DLY
        ''' comes later. IS_AUTO_CAL_EN, near the test members, is a separate enable.
        ''' </summary>
        Public AUTO_CAL_EN As RegisterClass
        Public AUTO_CAL_MEAS_DLY As RegisterClass
        Public AUTO_CAL_NUM_AVG As RegisterClass
        Public TS_PI_OFFS_SEL As RegisterClass
        Public VR_HOT_FLIP As RegisterClass
        Public USE_TRIM_XV_SADDR As RegisterClass
        Public SVID_CLK50_OVERRIDE_EN As RegisterClass
        Public CH8_APC As RegisterClass
        ''' <summary>
        ''' PIN_ALERT_PAD_SEL_OLD and PIN_ALERT_PAD_SEL are separate fields. The FAULT1, FAULT2 and
        ''' IMON pad selects come in the same pairs, as does IS_TEST_ISEN_SRC_SEL.
        ''' </summary>
        Public PIN_ALERT_PAD_SEL_OLD As RegisterClass
        Public VRHOTN_PAD_SEL As RegisterClass
        Public IIN_TRIM As RegisterClass
        Public LPD_PIN_CATFAULT_LIMIT As RegisterClass
        Public VAUX_PWL_SLOPE As RegisterClass
        Public XV_OVERRIDE_EN As RegisterClass
        ''' <summary>
        ''' The numbered XV members come in threes, PINSET1 to 3 here and SPS_ADDR1 to 3 later. The
        ''' short-detect set has only two, TS_XV1_SHORT and TS_XV2_SHORT.
        ''' </summary>
        Public XV_PINSET1_MEAS As RegisterClass
        Public XV_PINSET2_MEAS As RegisterClass
        Public XV_PINSET3_MEAS As RegisterClass
        Public XV_DECODE_SEL As RegisterClass
        Public WDT_CFG As RegisterClass
        Public WDT_CLK_HIGH_ENABLE As RegisterClass
        Public I2C_RESYNC_ON_START As RegisterClass
        Public DECAY_EXIT_PS As RegisterClass
        Public ALT_VBOOT_EN As RegisterClass
        Public SVID_OFF_IN_INACTIVE As RegisterClass
        Public SVID_CMD_MASK As RegisterClass
        Public VOUT_VID_VMIN As RegisterClass
        Public IMON_FLIP As RegisterClass
        Public IMON_DRIVE_EN As RegisterClass
        Public GP0_DRIVE_EN As RegisterClass
        Public PIN_MAX As RegisterClass
        ''' <summary>
        ''' Address members are spread widely. SADDR_BASE and SADDR_SHIFT are in this region, along
        ''' with NVM_PMB_SADDR, XV_SADDR_OVERRIDE and USE_TRIM_XV_SADDR. XV_SADDR_BASE_TRIM,
        ''' I2C_SADDR, XV_SADDR, XV_SADDR_BASE_MUXED, ATE_SLAVE_ADDR with its override, and
        ''' BFD_SLAVE_ADDR_S are declared later.
        ''' </summary>
        Public SADDR_BASE As RegisterClass
        Public GP1_DRIVE_EN As RegisterClass
        ''' <summary>
        ''' PROD_ID, PROD_DATE_CODE, LOT_CODE and PROD_REV are single members. MFR_MODEL, MFR_DATE
        ''' and IC_SERIAL are instead split by range suffix into several members.
        ''' </summary>
        Public PROD_ID As RegisterClass
        Public PROD_DATE_CODE As RegisterClass
        Public LOT_CODE As RegisterClass
        Public PROD_REV As RegisterClass
        ''' <summary>
        ''' MFR_MODEL is spread over three independent fields, declared low range first, in the same
        ''' order as PM_LP_OVERRIDE.
        ''' </summary>
        Public MFR_MODEL_15_0 As RegisterClass
        Public MFR_MODEL_31_16 As RegisterClass
        Public MFR_MODEL_39_32 As RegisterClass
        Public PWM_VID_EN As RegisterClass
        Public PWM_VID_MODE As RegisterClass
        Public PWM_VID_VBOOT_VID_SEL As RegisterClass
        ''' <summary>
        ''' PD_DROP_THRESH1 to 7 are not contiguous: SP_CLK_FSLEEP_20 sits between 3 and 4, and
        ''' IS_SE_EN between 6 and 7. The seventh threshold is therefore the ninth member counting
        ''' from PD_DROP_THRESH1.
        ''' </summary>
        Public PD_DROP_THRESH1 As RegisterClass
        Public PD_DROP_THRESH2 As RegisterClass
        Public PD_DROP_THRESH3 As RegisterClass
        Public SP_CLK_FSLEEP_20 As RegisterClass
        Public PD_DROP_THRESH4 As RegisterClass
        Public PD_DROP_THRESH5 As RegisterClass
        Public PD_DROP_THRESH6 As RegisterClass
        Public IS_SE_EN As RegisterClass
        Public PD_DROP_THRESH7 As RegisterClass
        Public PWM_VID_SLOPE As RegisterClass
        Public PWM_VID_CTRL_TYPE As RegisterClass
        Public MFR_ID As RegisterClass
        Public MFR_LOCATION As RegisterClass
        Public MFR_REVISION As RegisterClass
        Public LP3_PROT_ID As RegisterClass
        ''' <summary>
        ''' CAPABILITY and PMB_CAPABILITY are two separate members.
        ''' </summary>
        Public CAPABILITY As RegisterClass
        Public XV_SPS_ADDR1 As RegisterClass
        Public XV_SPS_ADDR2 As RegisterClass
        Public XV_SPS_ADDR3 As RegisterClass
        Public GP0_PAD_SEL As RegisterClass
        Public VAUX_ADC_VMAX As RegisterClass
        Public VAUX_ADC_VMIN As RegisterClass
        Public VOUT_VID_MINUS_OFFSET As RegisterClass
        Public VOUT_VID_PLUS_OFFSET As RegisterClass
        Public SP_MODE As RegisterClass
        Public USER_DATA0 As RegisterClass
        Public USER_DATA1 As RegisterClass
        Public SPARE_EXTRA_CFG5 As RegisterClass
        Public NVM_PMB_SADDR As RegisterClass
        Public XV_SADDR_OVERRIDE As RegisterClass
        Public AUTO_CAL_LOOP_DLY As RegisterClass
        ''' <summary>
        ''' These _OLD pad-select fields are distinct from the FAULT1_PAD_SEL, IMON_PAD_SEL and
        ''' FAULT2_PAD_SEL fields declared further down.
        ''' </summary>
        Public FAULT1_PAD_SEL_OLD As RegisterClass
        Public IMON_PAD_SEL_OLD As RegisterClass
        Public FAULT2_PAD_SEL_OLD As RegisterClass
        Public PI_CAL_TEMP_DELTA_SEL As RegisterClass
        Public PI_CAL_VIN_DELTA_SEL As RegisterClass
        Public VAUX_ADC_STDBY As RegisterClass
        Public VAUX_VID_STDBY As RegisterClass
        Public LOOP_MODE As RegisterClass
        ''' <summary>
        ''' PWM_CBOOT_FSW_CNT and PWM_CBOOT_LOW_TIME are adjacent, and PWM_CBOOT_REFRESH_RATE
        ''' follows a few members later. LP0_CBOOT_EN and LP1_CBOOT_EN are the per-loop CBOOT
        ''' members.
        ''' </summary>
        Public PWM_CBOOT_FSW_CNT As RegisterClass
        Public PWM_CBOOT_LOW_TIME As RegisterClass
        ''' <summary>
        ''' This is the unprefixed FAST_NUM_AVG, not the per-loop LP0_ or LP1_ field of the same
        ''' stem.
        ''' </summary>
        Public FAST_NUM_AVG As RegisterClass
        Public SPARE_EXTRA_CFG0 As RegisterClass
        Public SVI2_CLEAR_MANUAL_OFFSET As RegisterClass
        Public PWM_CBOOT_REFRESH_RATE As RegisterClass
        Public SADDR_SHIFT As RegisterClass
        Public PMB_TORRITIX_EN As RegisterClass
        Public PMB_HP_EN As RegisterClass
        Public PIN_ALERT_PSYS_SEL As RegisterClass
        Public PIN_SRC_SEL As RegisterClass
        Public PIN_MAX_ADD As RegisterClass
        ''' <summary>
        ''' VIN_FULLSCALE is split into _L and _H fields. The LP3_PSYS level fields further down
        ''' follow the same _L and _H pattern.
        ''' </summary>
        Public VIN_FULLSCALE_L As RegisterClass
        Public VIN_FULLSCALE_H As RegisterClass
        Public PIN_PWL_SLOPE As RegisterClass
        Public PSYS_2P0_SRC_SEL As RegisterClass
        Public DRID_MEAS_EN As RegisterClass
        Public ISYS_SRC_SEL As RegisterClass
        Public PIN_PWL_OFFSET As RegisterClass
        ''' <summary>
        ''' Seven TS_*_SHORT members run together: ATSEN, BTSEN, IINSEN, VINSEN, DRID, XV1 and XV2.
        ''' </summary>
        Public TS_ATSEN_SHORT As RegisterClass
        Public TS_BTSEN_SHORT As RegisterClass
        Public TS_IINSEN_SHORT As RegisterClass
        Public TS_VINSEN_SHORT As RegisterClass
        Public TS_DRID_SHORT As RegisterClass
        Public TS_XV1_SHORT As RegisterClass
        Public TS_XV2_SHORT As RegisterClass
        ''' <summary>
        ''' The PWM_VID_ members sit in three places. EN, MODE, VBOOT_VID_SEL, SLOPE and CTRL_TYPE
        ''' are near the product members, V12_AUX_EN is here, and OFFSET, SR_MODE, PWR_STATE and
        ''' SETTING are near the end of the class.
        ''' </summary>
        Public PWM_VID_V12_AUX_EN As RegisterClass
        Public TS_VAUX_SRC_SEL As RegisterClass
        Public SMB_ALERT_PAD_SEL As RegisterClass
        Public PIN_MAX_SCALE As RegisterClass
        Public SMB_ALERT_DRIVE_EN As RegisterClass
        Public SMB_ALERT_FLIP As RegisterClass
        Public IS_DAC_TRIM_EN As RegisterClass
        Public XV_MODE As RegisterClass
        ''' <summary>
        ''' These pad selects are separate members from the _OLD fields of the same stem.
        ''' </summary>
        Public FAULT1_PAD_SEL As RegisterClass
        Public IMON_PAD_SEL As RegisterClass
        Public FAULT2_PAD_SEL As RegisterClass
        Public PIN_ALERT_PAD_SEL As RegisterClass
        ''' <summary>
        ''' The _ALT members APC_ALT, IOFFSET_ALT, DR_NL_GAIN_ALT, DCR_TCOMP_ALT and DR_NL_KNEE_ALT
        ''' run together here, apart from the members whose stems they share. DCR_TCOMP_ALT sits
        ''' between the two DR_NL twins.
        ''' </summary>
        Public APC_ALT As RegisterClass
        Public DRID_SEL As RegisterClass
        Public DRIVER_ID_EN As RegisterClass
        Public SVI2_ENABLE_CFG As RegisterClass
        Public IOFFSET_ALT As RegisterClass
        Public DR_NL_GAIN_ALT As RegisterClass
        Public DCR_TCOMP_ALT As RegisterClass
        Public DR_NL_KNEE_ALT As RegisterClass
        Public DRIVER_ID_AVG_WINDOW As RegisterClass
        Public PMB_CAPABILITY As RegisterClass
        Public WRITE_PROTECT As RegisterClass
        Public PSYS_ENABLE As RegisterClass
        Public PIN_ALERT_ASSERT_CNT As RegisterClass
        Public PIN_INST_FILT_SEL As RegisterClass
        Public LPD_MULT_VR_CONF_OTP As RegisterClass
        Public SPARE_EXTRA_CFG3 As RegisterClass
        Public SPARE_EXTRA_CFG2 As RegisterClass
        Public SPARE_EXTRA_CFG1 As RegisterClass
        ''' <summary>
        ''' This is the second run of LP0 fields, 55 members ending at LP0_VOUT_TRIM_PMB. The LP1
        ''' run that follows repeats it name for name, so the two runs can be paired by position.
        ''' </summary>
        Public LP0_FORCE_MPWM_DATA As RegisterClass
        ''' <summary>
        ''' LP0_VR_EN_FLIP and LP0_VR_EN_SEL from the first group are separate members.
        ''' </summary>
        Public LP0_VR_EN_FLIP As RegisterClass
        ''' <summary>
        ''' FORCE_DUTY and FORCE_DUTY_EN are an adjacent per-loop pair. They split the
        ''' FORCE_MPWM_DATA and FORCE_MPWM_EN pair, and FORCE_DUTY_QUAL is unprefixed.
        ''' </summary>
        Public LP0_FORCE_DUTY As RegisterClass
        Public LP0_FORCE_DUTY_EN As RegisterClass
        Public LP0_FORCE_MPWM_EN As RegisterClass
        Public LP0_SVID_I2C_VOUT_SRC_SEL As RegisterClass
        Public LP0_VID_I2C_SR_MODE As RegisterClass
        Public LP0_PWM_FORCE_SOURCE As RegisterClass
        Public LP0_PWM_FAST_HIZ_FORCE As RegisterClass
        ''' <summary>
        ''' The HILO members span three areas: this select, HILO_RD_CLR_SEND_BYTE a few members on,
        ''' and VOUT_MIN_HILO, VOUT_MAX_HILO and VOUT_AT_IOUT_MAX_HILO in the status group.
        ''' LPD_HILO_MARK_SEL and LP3_HILO_RD_CLR_SEND_BYTE are the non-loop members of the same
        ''' stems.
        ''' </summary>
        Public LP0_HILO_MARK_SEL As RegisterClass
        Public LP0_IPH_PHASE_SEL As RegisterClass
        Public LP0_PFM_FORCE_TON_SCALE As RegisterClass
        Public LP0_FATR_VHYST As RegisterClass
        Public LP0_RLL_OVERRIDE As RegisterClass
        Public LP0_PD_CAL_MASK As RegisterClass
        Public LP0_PD_CAL_MODE_START As RegisterClass
        Public LP0_HILO_RD_CLR_SEND_BYTE As RegisterClass
        Public LP0_PIN_ALERT_RST_SEND_BYTE As RegisterClass
        Public LP0_SVID_RESET_SEND_BYTE As RegisterClass
        Public LP0_VOUT_MAX As RegisterClass
        ''' <summary>
        ''' LP0_VID_SETTING and LP0_VID_SETTING_I2C are two members. PWM_VID_SETTING is a third,
        ''' unprefixed one.
        ''' </summary>
        Public LP0_VID_SETTING As RegisterClass
        ''' <summary>
        ''' LP0_PWR_STATE, LP1_PWR_STATE, LP3_PWR_STATE and PWM_VID_PWR_STATE are four separate
        ''' members.
        ''' </summary>
        Public LP0_PWR_STATE As RegisterClass
        ''' <summary>
        ''' LP0_OFFSET and LP0_OFFSET_I2C follow the same plain-and-I2C pattern as the VID_SETTING
        ''' pair. LP0_OFFSET_SEL in the status group is a further separate member.
        ''' </summary>
        Public LP0_OFFSET As RegisterClass
        Public LP0_MULT_VR_CONF As RegisterClass
        Public LP0_DVID_SR_SLOW_SEL As RegisterClass
        Public LP0_PIN_ALERT_THR As RegisterClass
        ''' <summary>
        ''' The WP0 to WP4 fields are five named members, not an array. A loop over them has to name
        ''' each one.
        ''' </summary>
        Public LP0_WP0 As RegisterClass
        Public LP0_WP1 As RegisterClass
        Public LP0_WP2 As RegisterClass
        Public LP0_WP3 As RegisterClass
        Public LP0_WP4 As RegisterClass
        Public LP0_IVID1_VID As RegisterClass
        Public LP0_IVID1_CUR As RegisterClass
        Public LP0_IVID2_VID As RegisterClass
        Public LP0_IVID2_CUR As RegisterClass
        Public LP0_IVID3_VID As RegisterClass
        Public LP0_IVID3_CUR As RegisterClass
        Public LP0_VID_SETTING_I2C As RegisterClass
        Public LP0_OFFSET_I2C As RegisterClass
        Public LP0_PIN_ALERT_ADD As RegisterClass
        ''' <summary>
        ''' The nine SMB_STAT masks are in the same order as the nine LP0_STATUS_ members in the
        ''' status group, but two stems differ: MFR against MFR_SPECIFIC and TEMP against
        ''' TEMPERATURE. Pairing by position works. Pairing by rewriting SMB_STAT_x_MASK as STATUS_x
        ''' fails for those two.
        ''' </summary>
        Public LP0_SMB_STAT_BYTE_MASK As RegisterClass
        Public LP0_SMB_STAT_CML_MASK As RegisterClass
        Public LP0_SMB_STAT_INPUT_MASK As RegisterClass
        Public LP0_SMB_STAT_IOUT_MASK As RegisterClass
        Public LP0_SMB_STAT_MFR_MASK As RegisterClass
        Public LP0_SMB_STAT_OTHER_MASK As RegisterClass
        Public LP0_SMB_STAT_TEMP_MASK As RegisterClass
        Public LP0_SMB_STAT_VOUT_MASK As RegisterClass
        Public LP0_SMB_STAT_WORD_MASK As RegisterClass
        Public LP0_SVID_IOUT_OFFSET As RegisterClass
        Public LP0_SVID_PIN_OFFSET As RegisterClass
        Public LP0_KAVP_PMB As RegisterClass
        Public LP0_LL_SCALE_PMB As RegisterClass
        Public LP0_VID_OFFSET_OC As RegisterClass
        ''' <summary>
        ''' LP0_VOUT_TRIM_PMB is the 55th and last member of this run. LP1_VOUT_TRIM_PMB closes the
        ''' LP1 run at the same index, just before the region ends.
        ''' </summary>
        Public LP0_VOUT_TRIM_PMB As RegisterClass
        ''' <summary>
        ''' This run mirrors the 55 LP0 fields above in the same order.
        ''' </summary>
        Public LP1_FORCE_MPWM_DATA As RegisterClass
        Public LP1_VR_EN_FLIP As RegisterClass
        Public LP1_FORCE_DUTY As RegisterClass
        Public LP1_FORCE_DUTY_EN As RegisterClass
        Public LP1_FORCE_MPWM_EN As RegisterClass
        Public LP1_SVID_I2C_VOUT_SRC_SEL As RegisterClass
        Public LP1_VID_I2C_SR_MODE As RegisterClass
        Public LP1_PWM_FORCE_SOURCE As RegisterClass
        Public LP1_PWM_FAST_HIZ_FORCE As RegisterClass
        Public LP1_HILO_MARK_SEL As RegisterClass
        Public LP1_IPH_PHASE_SEL As RegisterClass
        Public LP1_PFM_FORCE_TON_SCALE As RegisterClass
        Public LP1_FATR_VHYST As RegisterClass
        Public LP1_RLL_OVERRIDE As RegisterClass
        Public LP1_PD_CAL_MASK As RegisterClass
        Public LP1_PD_CAL_MODE_START As RegisterClass
        Public LP1_HILO_RD_CLR_SEND_BYTE As RegisterClass
        Public LP1_PIN_ALERT_RST_SEND_BYTE As RegisterClass
        Public LP1_SVID_RESET_SEND_BYTE As RegisterClass
        ''' <summary>
        ''' LP1_VOUT_MAX is the 20th member of this run, as LP0_VOUT_MAX is of the LP0 run. This
        ''' confirms the one-to-one index match between the two runs.
        ''' </summary>
        Public LP1_VOUT_MAX As RegisterClass
        Public LP1_VID_SETTING As RegisterClass
        Public LP1_PWR_STATE As RegisterClass
        Public LP1_OFFSET As RegisterClass
        Public LP1_MULT_VR_CONF As RegisterClass
        Public LP1_DVID_SR_SLOW_SEL As RegisterClass
        Public LP1_PIN_ALERT_THR As RegisterClass
        ''' <summary>
        ''' As in LP0, the WP members run 0 to 4 here, but the LP1_WPn_WRITTEN status members list
        ''' WP0 last.
        ''' </summary>
        Public LP1_WP0 As RegisterClass
        Public LP1_WP1 As RegisterClass
        Public LP1_WP2 As RegisterClass
        Public LP1_WP3 As RegisterClass
        Public LP1_WP4 As RegisterClass
        Public LP1_IVID1_VID As RegisterClass
        Public LP1_IVID1_CUR As RegisterClass
        Public LP1_IVID2_VID As RegisterClass
        Public LP1_IVID2_CUR As RegisterClass
        Public LP1_IVID3_VID As RegisterClass
        Public LP1_IVID3_CUR As RegisterClass
        Public LP1_VID_SETTING_I2C As RegisterClass
        Public LP1_OFFSET_I2C As RegisterClass
        Public LP1_PIN_ALERT_ADD As RegisterClass
        Public LP1_SMB_STAT_BYTE_MASK As RegisterClass
        Public LP1_SMB_STAT_CML_MASK As RegisterClass
        Public LP1_SMB_STAT_INPUT_MASK As RegisterClass
        Public LP1_SMB_STAT_IOUT_MASK As RegisterClass
        Public LP1_SMB_STAT_MFR_MASK As RegisterClass
        Public LP1_SMB_STAT_OTHER_MASK As RegisterClass
        Public LP1_SMB_STAT_TEMP_MASK As RegisterClass
        Public LP1_SMB_STAT_VOUT_MASK As RegisterClass
        Public LP1_SMB_STAT_WORD_MASK As RegisterClass
        Public LP1_SVID_IOUT_OFFSET As RegisterClass
        Public LP1_SVID_PIN_OFFSET As RegisterClass
        Public LP1_KAVP_PMB As RegisterClass
        Public LP1_LL_SCALE_PMB As RegisterClass
        Public LP1_VID_OFFSET_OC As RegisterClass
        Public LP1_VOUT_TRIM_PMB As RegisterClass
#End Region
        ''' <summary>
        ''' From here to the end, no region encloses the declarations.
        ''' </summary>
        Public TS_TEST_TSADC_OFFS_EXPECTED As RegisterClass
        Public TS_TEST_TSADC_GAIN_EXPECTED As RegisterClass
        Public IS_TEST_DNL_MASK As RegisterClass
        Public IS_TEST_EEC As RegisterClass
        Public MDAC_REF_DIG_FORCE_DIN As RegisterClass
        ''' <summary>
        ''' The RAMP_GEN_ members are scattered through this part of the class: MIN_CNT here, then
        ''' MAX_CNT, DWELL_CNT, TYPE, START_MODE, START, ONE_SHOT and ARM further down.
        ''' RAMP_DLY_TIME uses a different stem.
        ''' </summary>
        Public RAMP_GEN_MIN_CNT As RegisterClass
        Public IS_TEST_OFFS_EXPECTED As RegisterClass
        Public IS_TEST_GAIN_EXPECTED As RegisterClass
        ''' <summary>
        ''' These LP3 send-byte fields are separate from the LP0_ and LP1_ fields of the same stem.
        ''' </summary>
        Public LP3_HILO_RD_CLR_SEND_BYTE As RegisterClass
        Public LP3_PIN_ALERT_RST_SEND_BYTE As RegisterClass
        Public RAMP_DLY_TIME As RegisterClass
        Public RAMP_GEN_MAX_CNT As RegisterClass
        ''' <summary>
        ''' TMUXA and TMUXB do not mirror each other in position. The SEL pair is adjacent here,
        ''' TMUXB_BLK and TMUXB_SUBBLK come soon after, TMUXA_BLK and TMUXA_SUBBLK much later, and
        ''' TMUXA_STAT and TMUXB_STAT sit among the status members.
        ''' </summary>
        Public TMUXA_SEL As RegisterClass
        Public TMUXB_SEL As RegisterClass
        ''' <summary>
        ''' The TBUS members run SEL, SUBBLK, BLK, while the TMUXA and TMUXB pairs run BLK then
        ''' SUBBLK. TEST_TBUS in the status area is a further separate member.
        ''' </summary>
        Public TBUS_SEL As RegisterClass
        Public TBUS_SUBBLK As RegisterClass
        Public TBUS_BLK As RegisterClass
        Public I2C_CLK_50MHZ_EN As RegisterClass
        Public LP3_PWR_STATE As RegisterClass
        Public PI_FORCE_CHOP_CURR_MIR As RegisterClass
        Public PI_FORCE_CHOP_ADC As RegisterClass
        Public TMUXB_BLK As RegisterClass
        Public TMUXB_SUBBLK As RegisterClass
        ''' <summary>
        ''' FORCE_ALL_IN, FORCE_ALL_HI and FORCE_ALL_LO are three separate members. The last two are
        ''' adjacent, further down.
        ''' </summary>
        Public FORCE_ALL_IN As RegisterClass
        Public TS_TEST_TSADC_AZ As RegisterClass
        Public TMUX_SEL_ANA As RegisterClass
        Public RAMP_GEN_DWELL_CNT As RegisterClass
        Public VS_TEST_GAIN_LIMIT As RegisterClass
        Public VS_TEST_OFFS_LIMIT As RegisterClass
        Public DEGLITCH_BYPASS_IB As RegisterClass
        Public VS_TEST_DAC_EN As RegisterClass
        Public LP3_PIN_ALERT_THR As RegisterClass
        Public TS_TEST_TSADC_GAIN_LIMIT As RegisterClass
        Public TS_TEST_TSADC_OFFS_LIMIT As RegisterClass
        Public SP_CLK_FREQ As RegisterClass
        Public VS_TEST_DNL_AVG_LEN As RegisterClass
        Public VS_TEST_DNL_LIMIT As RegisterClass
        Public VS_TEST_GAIN_AVG_LEN As RegisterClass
        ''' <summary>
        ''' VS_TEST_MODE, IS_TEST_MODE, TS_TEST_MODE and SM_TEST_MODE are four distinct mode members
        ''' at separate spots.
        ''' </summary>
        Public VS_TEST_MODE As RegisterClass
        Public VS_TEST_OFFS_AVG_LEN As RegisterClass
        Public TMUX_ANA_MODE_3V3 As RegisterClass
        Public IS_TEST_GAIN_AVG_LEN As RegisterClass
        Public IS_TEST_DNL_LIMIT As RegisterClass
        Public IS_TEST_DNL_AVG_LEN As RegisterClass
        Public IS_TEST_COMP_SEL_IB As RegisterClass
        Public IS_TEST_COMP_EN As RegisterClass
        Public FORCE_ALL_HI As RegisterClass
        Public FORCE_ALL_LO As RegisterClass
        Public TS_TEST_TSADC_DNL_AVG_LEN As RegisterClass
        Public TS_TSADC_MEAS_SEL As RegisterClass
        Public TS_TEST_TSADC_GAIN_AVG_LEN As RegisterClass
        Public TS_TEST_TSIDAC_DNL_AVG_LEN As RegisterClass
        Public TS_TEST_TSADC_OFFS_AVG_LEN As RegisterClass
        Public TS_TEST_TSIDAC_DNL_LIMIT As RegisterClass
        Public TS_TEST_TSADC_DNL_LIMIT As RegisterClass
        Public TS_TEST_MODE As RegisterClass
        Public TS_TEST_P1P2_SEL As RegisterClass
        Public DNL_MUX As RegisterClass
        Public SVIO_FORCE_CTRL As RegisterClass
        Public XV_INMUX_TEST_SEL As RegisterClass
        Public IS_TEST_MODE As RegisterClass
        Public IS_TEST_COMP_LIMIT As RegisterClass
        Public TEST_IN_PROGRESS_SVI2 As RegisterClass
        Public SET_REG_ADR As RegisterClass
        Public REF_DIG_TARGET As RegisterClass
        ''' <summary>
        ''' TEST_STEP and TEST_STEP_EN are split by TS_TEST_TSADC_EN.
        ''' </summary>
        Public TEST_STEP As RegisterClass
        Public TS_TEST_TSADC_EN As RegisterClass
        Public TEST_STEP_EN As RegisterClass
        Public SM_TEST_MODE As RegisterClass
        Public XV_CONFIG_TEST_EN As RegisterClass
        Public RAMP_GEN_TYPE As RegisterClass
        Public RAMP_GEN_START_MODE As RegisterClass
        Public IS_TEST_DAC_EN As RegisterClass
        Public RAMP_GEN_START As RegisterClass
        Public RAMP_GEN_ONE_SHOT As RegisterClass
        Public VS_TEST_P1P2_SEL As RegisterClass
        Public TS_TEST_TSIDAC_EN As RegisterClass
        Public RAMP_GEN_ARM As RegisterClass
        Public PWMWIN_TRACK_TEST As RegisterClass
        Public PWMWIN_TRACK_FORCE As RegisterClass
        Public MDAC_REF_DIG_RAMP_SEL As RegisterClass
        Public MDAC_REF_DIG_FORCE_EN As RegisterClass
        ''' <summary>
        ''' There are five password members: REG, TRIM, NVM and SVID together here, and
        ''' RESET_PASSWORD much further down. Each is its own member, and nothing in these
        ''' declarations links them.
        ''' </summary>
        Public REG_PASSWORD As RegisterClass
        Public TRIM_PASSWORD As RegisterClass
        Public NVM_PASSWORD As RegisterClass
        Public SVID_PASSWORD As RegisterClass
        ''' <summary>
        ''' The unprefixed send-byte members run from CGEN_RESET to PIP_START_SENSOR_CAL, followed
        ''' by four spares numbered 3 down to 0. Other send bytes sit apart: per-loop ones in the
        ''' second LP runs, LP3 ones above, and OTP ones among the OTP members.
        ''' </summary>
        Public CGEN_RESET_SEND_BYTE As RegisterClass
        Public CLR_FAULTS_SEND_BYTE As RegisterClass
        Public ERR_FAULT_CLR_SEND_BYTE As RegisterClass
        Public PH_FAULT_CLR_SEND_BYTE As RegisterClass
        Public VS_INTEG_RESET_SEND_BYTE As RegisterClass
        ''' <summary>
        ''' UPLOAD, DOWNLOAD, UPLOAD_TRIM and UPLOAD_CFG are the four send bytes in this stretch.
        ''' There is no DOWNLOAD_TRIM or DOWNLOAD_CFG send byte, though the status area has
        ''' TRIM_DOWNLOAD_BUSY and CONFIG_0_DOWNLOAD_BUSY.
        ''' </summary>
        Public UPLOAD_SEND_BYTE As RegisterClass
        Public DOWNLOAD_SEND_BYTE As RegisterClass
        Public UPLOAD_TRIM_SEND_BYTE As RegisterClass
        Public UPLOAD_CFG_SEND_BYTE As RegisterClass
        Public MCFG_GO_SEND_BYTE As RegisterClass
        Public MCFG_UPLOAD_SEND_BYTE As RegisterClass
        Public PIP_START_SENSOR_CAL_SEND_BYTE As RegisterClass
        Public SEND_BYTE_SPARE_3 As RegisterClass
        Public SEND_BYTE_SPARE_2 As RegisterClass
        Public SEND_BYTE_SPARE_1 As RegisterClass
        Public SEND_BYTE_SPARE_0 As RegisterClass
        ''' <summary>
        ''' MCFG_DOWNLOAD_OFFSET is followed by two enables, MCFG_ABS_DOWNLOAD_OFFSET_EN and
        ''' MCFG_DOWNLOAD_OFFSET_EN. Only the second matches the offset's name exactly.
        ''' </summary>
        Public MCFG_DOWNLOAD_OFFSET As RegisterClass
        Public MCFG_ABS_DOWNLOAD_OFFSET_EN As RegisterClass
        Public MCFG_DOWNLOAD_OFFSET_EN As RegisterClass
        ''' <summary>
        ''' The forced-high and forced-low fields are eight named members per set, one for each
        ''' channel from CH1 to CH8. Code that walks the channels must list each name.
        ''' </summary>
        Public CH1_PWM_FORCE_HI_BIF As RegisterClass
        Public CH2_PWM_FORCE_HI_BIF As RegisterClass
        Public CH3_PWM_FORCE_HI_BIF As RegisterClass
        Public CH4_PWM_FORCE_HI_BIF As RegisterClass
        Public CH5_PWM_FORCE_HI_BIF As RegisterClass
        Public CH6_PWM_FORCE_HI_BIF As RegisterClass
        Public CH7_PWM_FORCE_HI_BIF As RegisterClass
        Public CH8_PWM_FORCE_HI_BIF As RegisterClass
        ''' <summary>
        ''' Each LO member sits eight members after the HI member of the same channel. CH3's LO
        ''' member, for example, is the eleventh of the sixteen.
        ''' </summary>
        Public CH1_PWM_FORCE_LO_BIF As RegisterClass
        Public CH2_PWM_FORCE_LO_BIF As RegisterClass
        Public CH3_PWM_FORCE_LO_BIF As RegisterClass
        Public CH4_PWM_FORCE_LO_BIF As RegisterClass
        Public CH5_PWM_FORCE_LO_BIF As RegisterClass
        Public CH6_PWM_FORCE_LO_BIF As RegisterClass
        Public CH7_PWM_FORCE_LO_BIF As RegisterClass
        Public CH8_PWM_FORCE_LO_BIF As RegisterClass
        Public TS_TEST_PIP_AVG_LEN As RegisterClass
        Public PAD_GP0_CTRL_OVERRIDE As RegisterClass
        Public PAD_GP1_CTRL_OVERRIDE As RegisterClass
        Public IS_TEST_COMP_EXPECTED As RegisterClass
        Public IADC_SRC_SEL As RegisterClass
        Public LPD_HILO_MARK_SEL As RegisterClass
        Public ATE_SLAVE_ADDR_OVERRIDE As RegisterClass
        Public ATE_SLAVE_ADDR As RegisterClass
        Public TMUX_BLK_ANA As RegisterClass
        Public TMUXA_BLK As RegisterClass
        Public TMUXA_SUBBLK As RegisterClass
        Public IS_TEST_GAIN_LIMIT As RegisterClass
        Public IS_TEST_OFFS_LIMIT As RegisterClass
        Public IS_TEST_OFFS_AVG_LEN As RegisterClass
        Public VS_TEST_OFFS_EXPECTED As RegisterClass
        Public VS_TEST_GAIN_EXPECTED As RegisterClass
        Public VS_TEST_DNL_MASK As RegisterClass
        Public TS_TEST_TSADC_DNL_MASK As RegisterClass
        ''' <summary>
        ''' The LO_CLK members follow two parallel patterns, plain and 20MHZ. MEAS_EN, TRIM_EN,
        ''' ERR_AVG, ERR_AVG_VALID, TRIM_COMPLETE, TRIM_ERR and TRIM_COARSE_OVR appear in both. Only
        ''' the plain set has an ERR_LIMIT and FINE trim members.
        ''' </summary>
        Public LO_CLK_TRIM_ERR_LIMIT As RegisterClass
        Public LO_CLK_MEAS_EN As RegisterClass
        Public LO_CLK_TRIM_EN As RegisterClass
        Public LO_CLK_20MHZ_MEAS_EN As RegisterClass
        Public LO_CLK_20MHZ_TRIM_EN As RegisterClass
        Public IS_AUTO_CAL_EN As RegisterClass
        Public PAD_FAULT1_CTRL_OVERRIDE As RegisterClass
        Public PAD_IMON_CTRL_OVERRIDE As RegisterClass
        Public IS_TEST_ISEN_SRC_SEL_OLD As RegisterClass
        Public MDAC_MASK As RegisterClass
        Public IIN_10X_OFFS_LIMIT As RegisterClass
        Public IIN_ADC_OFFS_LIMIT As RegisterClass
        Public IIN_ADC_RMUX_LIMIT As RegisterClass
        Public TS_TEST_PI_IIN_ROFF As RegisterClass
        Public TS_TEST_PI_OFFS_SEL As RegisterClass
        Public LP3_PSYSC_DBC_CLR As RegisterClass
        Public LP3_PSYSC_DBC_SET As RegisterClass
        Public SPARE_EXTRA_CTRL0 As RegisterClass
        ''' <summary>
        ''' The three LP3_PSYS level pairs are declared in the order CR, W2, W1, each with _L before
        ''' _H. The counters LP3_PSYS_WARN1_CNT and LP3_PSYS_WARN2_CNT are declared 1 then 2, the
        ''' reverse of the W levels.
        ''' </summary>
        Public LP3_PSYS_CR_LVL_L As RegisterClass
        Public LP3_PSYS_CR_LVL_H As RegisterClass
        Public LP3_PSYS_W2_LVL_L As RegisterClass
        Public LP3_PSYS_W2_LVL_H As RegisterClass
        Public LP3_PSYS_W1_LVL_L As RegisterClass
        Public LP3_PSYS_W1_LVL_H As RegisterClass
        Public LP3_PIN_ALERT_ADD As RegisterClass
        Public IOUT_ALERT_THRESH As RegisterClass
        Public IMAX_EVENT_EN As RegisterClass
        Public IOUT_ALERT_MASK As RegisterClass
        Public IOUT_AVG_WINDOW As RegisterClass
        Public RESET_PASSWORD As RegisterClass
        Public LPD_MULT_VR_CONF As RegisterClass
        Public IS_TEST_ISEN_SRC_SEL_EN As RegisterClass
        Public IS_TEST_ISEN_SRC_SEL As RegisterClass
        ''' <summary>
        ''' The CTRL spares put 0 first and then 3, 2, 1, as the CFG spares also put 0 before 3, 2,
        ''' 1.
        ''' </summary>
        Public SPARE_EXTRA_CTRL3 As RegisterClass
        Public SPARE_EXTRA_CTRL2 As RegisterClass
        Public SPARE_EXTRA_CTRL1 As RegisterClass
        ''' <summary>
        ''' These ATE gain fields are grouped by gain index, CH1 to CH8 for GAIN1 and then for
        ''' GAIN2. The channel 9 gains are declared separately further down.
        ''' </summary>
        Public CH1_IADC_ATE_GAIN1 As RegisterClass
        Public CH2_IADC_ATE_GAIN1 As RegisterClass
        Public CH3_IADC_ATE_GAIN1 As RegisterClass
        Public CH4_IADC_ATE_GAIN1 As RegisterClass
        Public CH5_IADC_ATE_GAIN1 As RegisterClass
        Public CH6_IADC_ATE_GAIN1 As RegisterClass
        Public CH7_IADC_ATE_GAIN1 As RegisterClass
        Public CH8_IADC_ATE_GAIN1 As RegisterClass
        ''' <summary>
        ''' Because the gains are grouped by index, CHn_IADC_ATE_GAIN2 sits eight members after
        ''' CHn_IADC_ATE_GAIN1. Because the offsets are interleaved, OFFSET2 sits one member after
        ''' OFFSET1. A single index formula for gains and offsets would pair the wrong members.
        ''' </summary>
        Public CH1_IADC_ATE_GAIN2 As RegisterClass
        Public CH2_IADC_ATE_GAIN2 As RegisterClass
        Public CH3_IADC_ATE_GAIN2 As RegisterClass
        Public CH4_IADC_ATE_GAIN2 As RegisterClass
        Public CH5_IADC_ATE_GAIN2 As RegisterClass
        Public CH6_IADC_ATE_GAIN2 As RegisterClass
        Public CH7_IADC_ATE_GAIN2 As RegisterClass
        Public CH8_IADC_ATE_GAIN2 As RegisterClass
        Public XV_GAIN_SCALE As RegisterClass
        Public SVID_RESET_EN As RegisterClass
        Public LO_CLK_TRIM_COARSE_200MHZ As RegisterClass
        ''' <summary>
        ''' ATSEN declares its PTAT ATE gain and then its offset here. BTSEN's offset comes next,
        ''' but its gain appears only later at BTSEN_PTAT_ATE_GAIN, so the two sensors' members are
        ''' not in matching order.
        ''' </summary>
        Public ATSEN_PTAT_ATE_GAIN As RegisterClass
        Public ATSEN_PTAT_ATE_OFFSET As RegisterClass
        Public BTSEN_PTAT_ATE_OFFSET As RegisterClass
        ''' <summary>
        ''' The VS0 and VS1 trim members come in pairs with VS0 first: ADC gain trims here, then ADC
        ''' offset trims and OS_TRIM_BIF members later. Other gain members are interleaved between
        ''' them.
        ''' </summary>
        Public VS0_VS_ADC_GAIN_TRIM As RegisterClass
        Public VS1_VS_ADC_GAIN_TRIM As RegisterClass
        ''' <summary>
        ''' The offsets for PI_IIN, PI_VIN and VIN_IIN_XV are declared together here. Their gains
        ''' are declared later one by one: the PI_IIN and PI_VIN gains sit between VS0 and VS1 trim
        ''' members, and the VIN_IIN_XV gain comes after VS1_OS_TRIM_BIF.
        ''' </summary>
        Public PI_IIN_ATE_OFFSET As RegisterClass
        Public PI_VIN_ATE_OFFSET As RegisterClass
        Public VIN_IIN_XV_ATE_OFFSET As RegisterClass
        Public BOND_OPTION_TRIM As RegisterClass
        Public LO_PTAT_TRIM As RegisterClass
        Public VREF_TRIM As RegisterClass
        ''' <summary>
        ''' LP0_IS_CM_REFRESH and LP1_IS_CM_REFRESH are a per-loop pair placed among trim members,
        ''' outside the LP groups and outside any region. Scanning the LP blocks does not find them.
        ''' </summary>
        Public LP0_IS_CM_REFRESH As RegisterClass
        Public LP1_IS_CM_REFRESH As RegisterClass
        Public SVI2_ENABLE_TRIM As RegisterClass
        Public LO_CLK_TRIM_FINE As RegisterClass
        Public SP_REG_LO_TRIM As RegisterClass
        Public SP_REGA_TRIM As RegisterClass
        Public BG_NOTCH_EN As RegisterClass
        Public BTSEN_PTAT_ATE_GAIN As RegisterClass
        Public VS0_VS_ADC_OFFSET_TRIM As RegisterClass
        Public PI_IIN_ATE_GAIN As RegisterClass
        Public VS1_VS_ADC_OFFSET_TRIM As RegisterClass
        Public VS0_OS_TRIM_BIF As RegisterClass
        Public PI_VIN_ATE_GAIN As RegisterClass
        Public VS1_OS_TRIM_BIF As RegisterClass
        Public VIN_IIN_XV_ATE_GAIN As RegisterClass
        Public SP_REG_VDD_LR_TRIM As RegisterClass
        Public BG_VPTAT_TRIM As RegisterClass
        Public SP_REG_VDD_SCR_TRIM As RegisterClass
        Public LO_CLK_TRIM_COARSE_20MHZ As RegisterClass
        ''' <summary>
        ''' BRIVERIA_MODE_NOT_USED and BRIVERIA_MODE, declared among the GAMER members, are two
        ''' distinct members.
        ''' </summary>
        Public BRIVERIA_MODE_NOT_USED As RegisterClass
        Public XV_SADDR_BASE_TRIM As RegisterClass
        ''' <summary>
        ''' MFR_DATE and IC_SERIAL are declared high half first, unlike PM_LP_OVERRIDE and
        ''' MFR_MODEL. Declaration order cannot be used to put the halves back together.
        ''' </summary>
        Public MFR_DATE_31_16 As RegisterClass
        Public MFR_DATE_15_0 As RegisterClass
        Public IC_SERIAL_31_16 As RegisterClass
        Public IC_SERIAL_15_0 As RegisterClass
        ''' <summary>
        ''' VERSION_OPTION, IC_VERSION, SW_REV, PMBUS_REVISION and PROD_REV are separate
        ''' identification members placed in different parts of the class.
        ''' </summary>
        Public VERSION_OPTION As RegisterClass
        ''' <summary>
        ''' The ATE offset fields are interleaved per channel, OFFSET1 then OFFSET2, unlike the gain
        ''' fields, which are grouped by index.
        ''' </summary>
        Public CH1_IADC_ATE_OFFSET1 As RegisterClass
        Public CH1_IADC_ATE_OFFSET2 As RegisterClass
        Public CH2_IADC_ATE_OFFSET1 As RegisterClass
        Public CH2_IADC_ATE_OFFSET2 As RegisterClass
        Public CH3_IADC_ATE_OFFSET1 As RegisterClass
        Public CH3_IADC_ATE_OFFSET2 As RegisterClass
        Public CH4_IADC_ATE_OFFSET1 As RegisterClass
        Public CH4_IADC_ATE_OFFSET2 As RegisterClass
        Public CH5_IADC_ATE_OFFSET1 As RegisterClass
        Public CH5_IADC_ATE_OFFSET2 As RegisterClass
        Public CH6_IADC_ATE_OFFSET1 As RegisterClass
        Public CH6_IADC_ATE_OFFSET2 As RegisterClass
        Public CH7_IADC_ATE_OFFSET1 As RegisterClass
        Public CH7_IADC_ATE_OFFSET2 As RegisterClass
        Public CH8_IADC_ATE_OFFSET1 As RegisterClass
        Public CH8_IADC_ATE_OFFSET2 As RegisterClass
        Public SW_REV As RegisterClass
        Public TS_TSIDAC_TRIM As RegisterClass
        Public TS_PI_RES_SEL As RegisterClass
        Public SP_VDD_LR_EN_N As RegisterClass
        Public SP_VDD_SCR_EN_N As RegisterClass
        Public SP_LR_V1P2_MODE_N As RegisterClass
        Public TIMESTAMP As RegisterClass
        ''' <summary>
        ''' Of the TRIM spares, only 6, 5 and 0 exist; there are no SPARE_EXTRA_TRIM1 to 4.
        ''' </summary>
        Public SPARE_EXTRA_TRIM6 As RegisterClass
        Public SPARE_EXTRA_TRIM5 As RegisterClass
        ''' <summary>
        ''' The channel 9 ATE gain and offset fields sit here, apart from channels 1 to 8.
        ''' </summary>
        Public CH9_IADC_ATE_GAIN1 As RegisterClass
        Public CH9_IADC_ATE_GAIN2 As RegisterClass
        Public CH9_IADC_ATE_OFFSET1 As RegisterClass
        Public CH9_IADC_ATE_OFFSET2 As RegisterClass
        Public PMB_PAGE_EN As RegisterClass
        Public PMBUS_REVISION As RegisterClass
        Public CONFIG_NUM As RegisterClass
        Public SPARE_EXTRA_TRIM0 As RegisterClass
        ''' <summary>
        ''' OTP_DA_ADDR, OTP_DA_DATA and OTP_DA_INSTR are three members. DA_CTRL0_S to DA_CTRL5_S
        ''' and the OTP_DA send bytes are declared further down.
        ''' </summary>
        Public OTP_DA_ADDR As RegisterClass
        Public OTP_DA_DATA As RegisterClass
        Public OTP_DA_INSTR As RegisterClass
        Public BUCKET2_UPLOAD As RegisterClass
        Public BUCKET2_DOWNLOAD As RegisterClass
        ''' <summary>
        ''' The I2C value members come in MR, MRA, MRB triples for READ, READ_1, READ_2, ST and CA,
        ''' fifteen members in all. SOAK_MAXCNT, TRP_ST_CNTTC, TPP1_CNTTC and TPP2_CNTTC sit between
        ''' the READ_2 and ST triples.
        ''' </summary>
        Public I2C_MR_READ_VALUE As RegisterClass
        Public I2C_MRA_READ_VALUE As RegisterClass
        Public I2C_MRB_READ_VALUE As RegisterClass
        Public I2C_MR_READ_1_VALUE As RegisterClass
        Public I2C_MRA_READ_1_VALUE As RegisterClass
        Public I2C_MRB_READ_1_VALUE As RegisterClass
        Public I2C_MR_READ_2_VALUE As RegisterClass
        Public I2C_MRA_READ_2_VALUE As RegisterClass
        Public I2C_MRB_READ_2_VALUE As RegisterClass
        Public I2C_SOAK_MAXCNT_VALUE As RegisterClass
        Public I2C_TRP_ST_CNTTC_VALUE As RegisterClass
        Public I2C_TPP1_CNTTC_VALUE As RegisterClass
        Public I2C_TPP2_CNTTC_VALUE As RegisterClass
        Public I2C_MR_ST_VALUE As RegisterClass
        Public I2C_MRA_ST_VALUE As RegisterClass
        Public I2C_MRB_ST_VALUE As RegisterClass
        Public I2C_MR_CA_VALUE As RegisterClass
        Public I2C_MRA_CA_VALUE As RegisterClass
        Public I2C_MRB_CA_VALUE As RegisterClass
        ''' <summary>
        ''' The OTP send bytes run OTP_DA, I2C_DA_CTRL and OTP_DA_BIST_RESET, then OTP_SEND_BYTE_3
        ''' to _7. There is no OTP_SEND_BYTE_0 to _2.
        ''' </summary>
        Public OTP_DA_SEND_BYTE As RegisterClass
        Public I2C_DA_CTRL_SEND_BYTE As RegisterClass
        Public OTP_DA_BIST_RESET_SEND_BYTE As RegisterClass
        Public OTP_SEND_BYTE_3 As RegisterClass
        Public OTP_SEND_BYTE_4 As RegisterClass
        Public OTP_SEND_BYTE_5 As RegisterClass
        Public OTP_SEND_BYTE_6 As RegisterClass
        Public OTP_SEND_BYTE_7 As RegisterClass
        Public RBM_DATA_S As RegisterClass
        ''' <summary>
        ''' B0, B1 and B2 come in triples, B0 first, for MTP, MTP_REM, NUM_WR, WR_START_ADDR and
        ''' RD_START_ADDR. B0_WR_START_ADDR, B1_WR_START_ADDR, B0_RD_START_ADDR and B1_RD_START_ADDR
        ''' near the end lack the _S suffix, have no B2 member, and are separate from these.
        ''' </summary>
        Public B0_MTP_S As RegisterClass
        Public B1_MTP_S As RegisterClass
        Public B2_MTP_S As RegisterClass
        Public B0_MTP_REM_S As RegisterClass
        Public B1_MTP_REM_S As RegisterClass
        Public B2_MTP_REM_S As RegisterClass
        Public B0_NUM_WR_S As RegisterClass
        Public B1_NUM_WR_S As RegisterClass
        Public B2_NUM_WR_S As RegisterClass
        Public B0_WR_START_ADDR_S As RegisterClass
        Public B1_WR_START_ADDR_S As RegisterClass
        Public B2_WR_START_ADDR_S As RegisterClass
        Public B0_RD_START_ADDR_S As RegisterClass
        Public B1_RD_START_ADDR_S As RegisterClass
        Public B2_RD_START_ADDR_S As RegisterClass
        ''' <summary>
        ''' B2 has four tag fields (_0 to _3), while B0 and B1 have three each.
        ''' </summary>
        Public B0_TAG_S_0 As RegisterClass
        Public B0_TAG_S_1 As RegisterClass
        Public B0_TAG_S_2 As RegisterClass
        Public B1_TAG_S_0 As RegisterClass
        Public B1_TAG_S_1 As RegisterClass
        Public B1_TAG_S_2 As RegisterClass
        Public B2_TAG_S_0 As RegisterClass
        Public B2_TAG_S_1 As RegisterClass
        Public B2_TAG_S_2 As RegisterClass
        Public B2_TAG_S_3 As RegisterClass
        ''' <summary>
        ''' The size fields are declared in the order B2, B1, B0.
        ''' </summary>
        Public B2_SIZE_S As RegisterClass
        Public B1_SIZE_S As RegisterClass
        Public B0_SIZE_S As RegisterClass
        Public OTP_FLIP_EVEN_S As RegisterClass
        Public OTP_FLIP_ODD_S As RegisterClass
        Public OTP_SIZE_EN_S As RegisterClass
        Public ST_TAG_S As RegisterClass
        Public CA_TAG_S As RegisterClass
        ''' <summary>
        ''' Several members here end in _O, such as I2C_DA_BUSY_O, IO_BUSY_O, APB_BUSY_O and
        ''' OTP_IRQ_O, and the BIST busy flags end in _T. The suffix is part of the member name and
        ''' has to be matched exactly.
        ''' </summary>
        Public I2C_DA_BUSY_O As RegisterClass
        Public IO_BUSY_O As RegisterClass
        Public PCH_STATUS_S As RegisterClass
        Public COMP_STATUS_S As RegisterClass
        ''' <summary>
        ''' OTP_D_S_0 to _7 are eight separate members followed by OTP_D_MR_S. The OTP_Q_S,
        ''' OTP_Q_RR_S and OTP_Q_SR_S sets below follow the same eight-member pattern.
        ''' </summary>
        Public OTP_D_S_0 As RegisterClass
        Public OTP_D_S_1 As RegisterClass
        Public OTP_D_S_2 As RegisterClass
        Public OTP_D_S_3 As RegisterClass
        Public OTP_D_S_4 As RegisterClass
        Public OTP_D_S_5 As RegisterClass
        Public OTP_D_S_6 As RegisterClass
        Public OTP_D_S_7 As RegisterClass
        Public OTP_D_MR_S As RegisterClass
        Public OTP_A_S As RegisterClass
        Public OTP_Q_S_0 As RegisterClass
        Public OTP_Q_S_1 As RegisterClass
        Public OTP_Q_S_2 As RegisterClass
        Public OTP_Q_S_3 As RegisterClass
        Public OTP_Q_S_4 As RegisterClass
        Public OTP_Q_S_5 As RegisterClass
        Public OTP_Q_S_6 As RegisterClass
        Public OTP_Q_S_7 As RegisterClass
        ''' <summary>
        ''' OTP_Q has MR, MRA and MRB members, while OTP_D has only OTP_D_MR_S.
        ''' </summary>
        Public OTP_Q_MR_S As RegisterClass
        Public OTP_Q_MRA_S As RegisterClass
        Public OTP_Q_MRB_S As RegisterClass
        Public OTP_Q_RR_S_0 As RegisterClass
        Public OTP_Q_RR_S_1 As RegisterClass
        Public OTP_Q_RR_S_2 As RegisterClass
        Public OTP_Q_RR_S_3 As RegisterClass
        Public OTP_Q_RR_S_4 As RegisterClass
        Public OTP_Q_RR_S_5 As RegisterClass
        Public OTP_Q_RR_S_6 As RegisterClass
        Public OTP_Q_RR_S_7 As RegisterClass
        Public OTP_Q_SR_S_0 As RegisterClass
        Public OTP_Q_SR_S_1 As RegisterClass
        Public OTP_Q_SR_S_2 As RegisterClass
        Public OTP_Q_SR_S_3 As RegisterClass
        Public OTP_Q_SR_S_4 As RegisterClass
        Public OTP_Q_SR_S_5 As RegisterClass
        Public OTP_Q_SR_S_6 As RegisterClass
        Public OTP_Q_SR_S_7 As RegisterClass
        ''' <summary>
        ''' There are six DA_CTRL members, 0 to 5. Their index comes before the _S suffix, unlike
        ''' the OTP sets, whose index follows it.
        ''' </summary>
        Public DA_CTRL0_S As RegisterClass
        Public DA_CTRL1_S As RegisterClass
        Public DA_CTRL2_S As RegisterClass
        Public DA_CTRL3_S As RegisterClass
        Public DA_CTRL4_S As RegisterClass
        Public DA_CTRL5_S As RegisterClass
        ''' <summary>
        ''' Eight APB members come as _0 and _1 pairs with _0 first: SR, ADDR, DATAW, DATAR, INSTR,
        ''' FAULTS_MASK, FAULTS_LATCHED and WOC. APB_REQ_S, APB_OTP_PWR_DOWN_S and APB_OVERWRITE_S
        ''' after them are single members.
        ''' </summary>
        Public APB_SR_S_0 As RegisterClass
        Public APB_SR_S_1 As RegisterClass
        Public APB_ADDR_S_0 As RegisterClass
        Public APB_ADDR_S_1 As RegisterClass
        Public APB_DATAW_S_0 As RegisterClass
        Public APB_DATAW_S_1 As RegisterClass
        Public APB_DATAR_S_0 As RegisterClass
        Public APB_DATAR_S_1 As RegisterClass
        Public APB_INSTR_S_0 As RegisterClass
        Public APB_INSTR_S_1 As RegisterClass
        Public APB_FAULTS_MASK_S_0 As RegisterClass
        Public APB_FAULTS_MASK_S_1 As RegisterClass
        Public APB_FAULTS_LATCHED_S_0 As RegisterClass
        Public APB_FAULTS_LATCHED_S_1 As RegisterClass
        Public APB_WOC_S_0 As RegisterClass
        Public APB_WOC_S_1 As RegisterClass
        Public APB_REQ_S As RegisterClass
        Public APB_OTP_PWR_DOWN_S As RegisterClass
        Public APB_OVERWRITE_S As RegisterClass
        Public APB_BUSY_O As RegisterClass
        Public OTP_IRQ_O As RegisterClass
        ''' <summary>
        ''' BIST_SM_STATE_S, BIST_STATE_S and BIST_STATE_FAIL_S are three members, and MSM_STATE_S
        ''' and MSM_STATE_FAIL_S are two. The FAIL members sit further down next to
        ''' BIST_ADDR_FAIL_S.
        ''' </summary>
        Public BIST_SM_STATE_S As RegisterClass
        Public BIST_STATE_S As RegisterClass
        Public MSM_STATE_S As RegisterClass
        Public APB_STATE_S As RegisterClass
        Public PROG_PROGWORD_STATE_S As RegisterClass
        Public PROG_READWORD_STATE_S As RegisterClass
        Public PROG_SETMODE_STATE_S As RegisterClass
        Public PROG_STATE_S As RegisterClass
        Public READWORD_STATE_S As RegisterClass
        Public PROGWORD_STATE_S As RegisterClass
        Public COMP_STATE_S As RegisterClass
        Public PCH_STATE_S As RegisterClass
        Public BOOT_STATE_S As RegisterClass
        Public PROG_SOAK_CNT_S As RegisterClass
        ''' <summary>
        ''' PROGWORD_WORD_PULSE_CNT_S and PROG_PROGWORD_WORD_PULSE_CNT_S, declared later, are two
        ''' members that differ only by the PROG_ prefix.
        ''' </summary>
        Public PROGWORD_WORD_PULSE_CNT_S As RegisterClass
        Public DA_STATE_S As RegisterClass
        Public WRITEWORD_STATE_S As RegisterClass
        Public IO_STATE_S As RegisterClass
        ''' <summary>
        ''' The fail codes are declared 2, 1, 0, highest index first.
        ''' </summary>
        Public BIST_FAILCODE2_S As RegisterClass
        Public BIST_FAILCODE1_S As RegisterClass
        Public BIST_FAILCODE0_S As RegisterClass
        ''' <summary>
        ''' The _T busy flags are BIST, ST, CA, MAIN, BOOT and RDNT, followed by BIST_ACTIVE_T. They
        ''' are separate from ST_TAG_S and CA_TAG_S above, which share two of those stems.
        ''' </summary>
        Public BIST_BUSY_T As RegisterClass
        Public BIST_ST_BUSY_T As RegisterClass
        Public BIST_CA_BUSY_T As RegisterClass
        Public BIST_MAIN_BUSY_T As RegisterClass
        Public BIST_BOOT_BUSY_T As RegisterClass
        Public BIST_RDNT_BUSY_T As RegisterClass
        Public BIST_ACTIVE_T As RegisterClass
        Public PROG_PROGWORD_WORD_PULSE_CNT_S As RegisterClass
        Public OUT_SEL_S As RegisterClass
        Public MSM_STATE_FAIL_S As RegisterClass
        Public BIST_STATE_FAIL_S As RegisterClass
        Public BIST_ADDR_FAIL_S As RegisterClass
        Public MCFG_INDEX_PTR As RegisterClass
        Public MCFG_INDEX_EN As RegisterClass
        Public BFD_SLAVE_ADDR_S As RegisterClass
        ''' <summary>
        ''' This group of 80 LP0 status and telemetry fields is mirrored name for name by the LP1
        ''' group starting at LP1_FH_FAULT_0.
        ''' </summary>
        Public LP0_FH_FAULT_0 As RegisterClass
        Public LP0_FH_FAULT_1 As RegisterClass
        Public LP0_FH_FAULT_2 As RegisterClass
        Public LP0_FH_FAULT_3 As RegisterClass
        Public LP0_FH_FAULT_4 As RegisterClass
        Public LP0_FH_FAULT_5 As RegisterClass
        Public LP0_FH_FAULT_INT_0 As RegisterClass
        Public LP0_FH_FAULT_INT_1 As RegisterClass
        Public LP0_FH_FAULT_INT_2 As RegisterClass
        Public LP0_DUTY_AVG As RegisterClass
        Public LP0_HI_MARK As RegisterClass
        Public LP0_LO_MARK As RegisterClass
        ''' <summary>
        ''' IOUT, VOUT and POUT each have FSW and SLOW members, FSW first. IOUT also has BLKAVG, and
        ''' IPH has only SLOW.
        ''' </summary>
        Public LP0_IOUT_FSW As RegisterClass
        Public LP0_IOUT_SLOW As RegisterClass
        Public LP0_IOUT_BLKAVG As RegisterClass
        Public LP0_IPH_SLOW As RegisterClass
        Public LP0_VOUT_FSW As RegisterClass
        Public LP0_VOUT_SLOW As RegisterClass
        Public LP0_SV_TEMP As RegisterClass
        Public LP0_TEMP_ZONE As RegisterClass
        ''' <summary>
        ''' LP0_STAT1, LP0_STAT2 and LP0_LSTRD_STAT2 have LP3 twins, declared together right after
        ''' LP3_VIN_LPF.
        ''' </summary>
        Public LP0_STAT1 As RegisterClass
        Public LP0_STAT2 As RegisterClass
        Public LP0_LSTRD_STAT2 As RegisterClass
        ''' <summary>
        ''' LP0_SV_TEMP and LP0_SV_OUTP_VOLT are declared apart from the run of five SV_INP_ and
        ''' SV_OUTP_ members further down. LP3_SV_INP_POWER is the only LP3 member of that family.
        ''' </summary>
        Public LP0_SV_OUTP_VOLT As RegisterClass
        Public LP0_DLY_WINDOW_ON As RegisterClass
        Public LP0_PREEMPT_ON As RegisterClass
        Public LP0_SET_VID_FASTSLOW As RegisterClass
        ''' <summary>
        ''' Because WP0_WRITTEN comes after the PS members, WPn_WRITTEN for n from 1 to 4 sits n-1
        ''' members after this one. WP0_WRITTEN sits twelve members on.
        ''' </summary>
        Public LP0_WP1_WRITTEN As RegisterClass
        Public LP0_WP2_WRITTEN As RegisterClass
        Public LP0_WP3_WRITTEN As RegisterClass
        Public LP0_WP4_WRITTEN As RegisterClass
        Public LP0_PIN_ALERT_ON_COMPARE As RegisterClass
        Public LP0_PIN_ALERT_OFF_COMPARE As RegisterClass
        Public LP0_SETPS0_1 As RegisterClass
        Public LP0_PS0 As RegisterClass
        Public LP0_PS1 As RegisterClass
        Public LP0_PS2 As RegisterClass
        Public LP0_PS3 As RegisterClass
        Public LP0_PS4 As RegisterClass
        ''' <summary>
        ''' LP0_WP0_WRITTEN is declared after the WP1 to WP4 flags, not before them.
        ''' </summary>
        Public LP0_WP0_WRITTEN As RegisterClass
        Public LP0_XV_SVADDR As RegisterClass
        Public LP0_PS3_ANALOG_RDY As RegisterClass
        Public LP0_PS4_ANALOG_RDY As RegisterClass
        Public LP0_DVID_SR_SLOW As RegisterClass
        Public LP0_TEMP As RegisterClass
        ''' <summary>
        ''' LP0_VAUX_INST and LP0_VAUX_ON are per-loop status members, while the VAUX configuration
        ''' members carry no loop prefix.
        ''' </summary>
        Public LP0_VAUX_INST As RegisterClass
        Public LP0_VAUX_ON As RegisterClass
        Public LP0_POUT_FSW As RegisterClass
        Public LP0_POUT_SLOW As RegisterClass
        Public LP0_SV_INP_CURR As RegisterClass
        Public LP0_SV_INP_VOLT As RegisterClass
        Public LP0_SV_INP_POWER As RegisterClass
        Public LP0_SV_OUTP_POWER As RegisterClass
        Public LP0_SV_OUTP_CURR As RegisterClass
        Public LP0_VOUT_MAX_ACT As RegisterClass
        Public LP0_ICC_MAX_ACT As RegisterClass
        Public LP0_DVID_SR_FAST_ACT As RegisterClass
        Public LP0_SV_TEMP_RDBK As RegisterClass
        Public LP0_SV_IOUT_RDBK As RegisterClass
        Public LP0_MANUAL_MODE As RegisterClass
        Public LP0_SUM_OFFSET As RegisterClass
        Public LP0_VID_I2C_SEL_INT As RegisterClass
        Public LP0_SR_MODE_SEL As RegisterClass
        Public LP0_VID_SEL As RegisterClass
        Public LP0_OFFSET_SEL As RegisterClass
        ''' <summary>
        ''' These nine STATUS_ members are followed by the three HILO members, LP0_HC_ACTIVE and two
        ''' status spares numbered 1 then 0.
        ''' </summary>
        Public LP0_STATUS_BYTE As RegisterClass
        Public LP0_STATUS_CML As RegisterClass
        Public LP0_STATUS_INPUT As RegisterClass
        Public LP0_STATUS_IOUT As RegisterClass
        Public LP0_STATUS_MFR_SPECIFIC As RegisterClass
        Public LP0_STATUS_OTHER As RegisterClass
        Public LP0_STATUS_TEMPERATURE As RegisterClass
        Public LP0_STATUS_VOUT As RegisterClass
        Public LP0_STATUS_WORD As RegisterClass
        Public LP0_VOUT_MIN_HILO As RegisterClass
        Public LP0_VOUT_MAX_HILO As RegisterClass
        Public LP0_VOUT_AT_IOUT_MAX_HILO As RegisterClass
        ''' <summary>
        ''' LP0_HC_ACTIVE here and LP0_HC_SUPPORT in the first group are the two HC members of this
        ''' loop.
        ''' </summary>
        Public LP0_HC_ACTIVE As RegisterClass
        Public LP0_STATUS_SPARE1 As RegisterClass
        Public LP0_STATUS_SPARE0 As RegisterClass
        ''' <summary>
        ''' This group mirrors the 80 LP0 status fields above in the same order.
        ''' </summary>
        Public LP1_FH_FAULT_0 As RegisterClass
        Public LP1_FH_FAULT_1 As RegisterClass
        Public LP1_FH_FAULT_2 As RegisterClass
        Public LP1_FH_FAULT_3 As RegisterClass
        Public LP1_FH_FAULT_4 As RegisterClass
        Public LP1_FH_FAULT_5 As RegisterClass
        Public LP1_FH_FAULT_INT_0 As RegisterClass
        Public LP1_FH_FAULT_INT_1 As RegisterClass
        Public LP1_FH_FAULT_INT_2 As RegisterClass
        Public LP1_DUTY_AVG As RegisterClass
        Public LP1_HI_MARK As RegisterClass
        Public LP1_LO_MARK As RegisterClass
        Public LP1_IOUT_FSW As RegisterClass
        Public LP1_IOUT_SLOW As RegisterClass
        Public LP1_IOUT_BLKAVG As RegisterClass
        Public LP1_IPH_SLOW As RegisterClass
        Public LP1_VOUT_FSW As RegisterClass
        Public LP1_VOUT_SLOW As RegisterClass
        Public LP1_SV_TEMP As RegisterClass
        Public LP1_TEMP_ZONE As RegisterClass
        Public LP1_STAT1 As RegisterClass
        Public LP1_STAT2 As RegisterClass
        Public LP1_LSTRD_STAT2 As RegisterClass
        Public LP1_SV_OUTP_VOLT As RegisterClass
        Public LP1_DLY_WINDOW_ON As RegisterClass
        Public LP1_PREEMPT_ON As RegisterClass
        Public LP1_SET_VID_FASTSLOW As RegisterClass
        Public LP1_WP1_WRITTEN As RegisterClass
        Public LP1_WP2_WRITTEN As RegisterClass
        Public LP1_WP3_WRITTEN As RegisterClass
        Public LP1_WP4_WRITTEN As RegisterClass
        Public LP1_PIN_ALERT_ON_COMPARE As RegisterClass
        Public LP1_PIN_ALERT_OFF_COMPARE As RegisterClass
        Public LP1_SETPS0_1 As RegisterClass
        Public LP1_PS0 As RegisterClass
        Public LP1_PS1 As RegisterClass
        Public LP1_PS2 As RegisterClass
        Public LP1_PS3 As RegisterClass
        Public LP1_PS4 As RegisterClass
        ''' <summary>
        ''' As in LP0, WP0_WRITTEN comes after the PS members. It is the 40th member of both status
        ''' groups.
        ''' </summary>
        Public LP1_WP0_WRITTEN As RegisterClass
        Public LP1_XV_SVADDR As RegisterClass
        Public LP1_PS3_ANALOG_RDY As RegisterClass
        Public LP1_PS4_ANALOG_RDY As RegisterClass
        Public LP1_DVID_SR_SLOW As RegisterClass
        Public LP1_TEMP As RegisterClass
        Public LP1_VAUX_INST As RegisterClass
        Public LP1_VAUX_ON As RegisterClass
        Public LP1_POUT_FSW As RegisterClass
        Public LP1_POUT_SLOW As RegisterClass
        Public LP1_SV_INP_CURR As RegisterClass
        Public LP1_SV_INP_VOLT As RegisterClass
        Public LP1_SV_INP_POWER As RegisterClass
        Public LP1_SV_OUTP_POWER As RegisterClass
        Public LP1_SV_OUTP_CURR As RegisterClass
        Public LP1_VOUT_MAX_ACT As RegisterClass
        Public LP1_ICC_MAX_ACT As RegisterClass
        Public LP1_DVID_SR_FAST_ACT As RegisterClass
        Public LP1_SV_TEMP_RDBK As RegisterClass
        Public LP1_SV_IOUT_RDBK As RegisterClass
        Public LP1_MANUAL_MODE As RegisterClass
        Public LP1_SUM_OFFSET As RegisterClass
        Public LP1_VID_I2C_SEL_INT As RegisterClass
        Public LP1_SR_MODE_SEL As RegisterClass
        Public LP1_VID_SEL As RegisterClass
        Public LP1_OFFSET_SEL As RegisterClass
        Public LP1_STATUS_BYTE As RegisterClass
        Public LP1_STATUS_CML As RegisterClass
        Public LP1_STATUS_INPUT As RegisterClass
        Public LP1_STATUS_IOUT As RegisterClass
        Public LP1_STATUS_MFR_SPECIFIC As RegisterClass
        Public LP1_STATUS_OTHER As RegisterClass
        Public LP1_STATUS_TEMPERATURE As RegisterClass
        Public LP1_STATUS_VOUT As RegisterClass
        Public LP1_STATUS_WORD As RegisterClass
        Public LP1_VOUT_MIN_HILO As RegisterClass
        Public LP1_VOUT_MAX_HILO As RegisterClass
        Public LP1_VOUT_AT_IOUT_MAX_HILO As RegisterClass
        Public LP1_HC_ACTIVE As RegisterClass
        Public LP1_STATUS_SPARE1 As RegisterClass
        Public LP1_STATUS_SPARE0 As RegisterClass
        ''' <summary>
        ''' Each channel's average field is followed by its own valid flag. Channel 9's pair is
        ''' declared separately at IADC_CH9_AVG.
        ''' </summary>
        Public IADC_CH1_AVG As RegisterClass
        ''' <summary>
        ''' The valid flags are named IADC_AVG_VALIDn, not IADC_CHn_AVG_VALID, so the channel number
        ''' moves to the end of the name.
        ''' </summary>
        Public IADC_AVG_VALID1 As RegisterClass
        Public IADC_CH2_AVG As RegisterClass
        Public IADC_AVG_VALID2 As RegisterClass
        Public IADC_CH3_AVG As RegisterClass
        Public IADC_AVG_VALID3 As RegisterClass
        Public IADC_CH4_AVG As RegisterClass
        Public IADC_AVG_VALID4 As RegisterClass
        Public IADC_CH5_AVG As RegisterClass
        Public IADC_AVG_VALID5 As RegisterClass
        Public IADC_CH6_AVG As RegisterClass
        Public IADC_AVG_VALID6 As RegisterClass
        Public IADC_CH7_AVG As RegisterClass
        Public IADC_AVG_VALID7 As RegisterClass
        Public IADC_CH8_AVG As RegisterClass
        Public IADC_AVG_VALID8 As RegisterClass
        ''' <summary>
        ''' Each channel has a result field and an error field. The single COMPLETE flag for each
        ''' test sits after channel 1's pair, and the channel 9 results are declared separately
        ''' further down.
        ''' </summary>
        Public IS1_TEST_COMP As RegisterClass
        Public IS1_TEST_COMP_ERR As RegisterClass
        ''' <summary>
        ''' Because the COMPLETE flag follows channel 1's pair, each IS test block has seventeen
        ''' members: the CH1 pair, COMPLETE, then the CH2 to CH8 pairs. The DNL block's CH1 result
        ''' therefore starts seventeen members after the COMP block's.
        ''' </summary>
        Public IS_TEST_COMP_COMPLETE As RegisterClass
        Public IS2_TEST_COMP As RegisterClass
        Public IS2_TEST_COMP_ERR As RegisterClass
        Public IS3_TEST_COMP As RegisterClass
        Public IS3_TEST_COMP_ERR As RegisterClass
        Public IS4_TEST_COMP As RegisterClass
        Public IS4_TEST_COMP_ERR As RegisterClass
        Public IS5_TEST_COMP As RegisterClass
        Public IS5_TEST_COMP_ERR As RegisterClass
        Public IS6_TEST_COMP As RegisterClass
        Public IS6_TEST_COMP_ERR As RegisterClass
        Public IS7_TEST_COMP As RegisterClass
        Public IS7_TEST_COMP_ERR As RegisterClass
        Public IS8_TEST_COMP As RegisterClass
        Public IS8_TEST_COMP_ERR As RegisterClass
        Public IS1_TEST_DNL As RegisterClass
        Public IS1_TEST_DNL_ERR As RegisterClass
        Public IS_TEST_DNL_COMPLETE As RegisterClass
        Public IS2_TEST_DNL As RegisterClass
        Public IS2_TEST_DNL_ERR As RegisterClass
        Public IS3_TEST_DNL As RegisterClass
        Public IS3_TEST_DNL_ERR As RegisterClass
        Public IS4_TEST_DNL As RegisterClass
        Public IS4_TEST_DNL_ERR As RegisterClass
        Public IS5_TEST_DNL As RegisterClass
        Public IS5_TEST_DNL_ERR As RegisterClass
        Public IS6_TEST_DNL As RegisterClass
        Public IS6_TEST_DNL_ERR As RegisterClass
        Public IS7_TEST_DNL As RegisterClass
        Public IS7_TEST_DNL_ERR As RegisterClass
        Public IS8_TEST_DNL As RegisterClass
        Public IS8_TEST_DNL_ERR As RegisterClass
        ''' <summary>
        ''' The gain block names its result GAIN_COMP, while the COMP, DNL and OFFS blocks use the
        ''' bare stem. Its error member is GAIN_ERR, not GAIN_COMP_ERR.
        ''' </summary>
        Public IS1_TEST_GAIN_COMP As RegisterClass
        Public IS1_TEST_GAIN_ERR As RegisterClass
        Public IS_TEST_GAIN_COMPLETE As RegisterClass
        Public IS2_TEST_GAIN_COMP As RegisterClass
        Public IS2_TEST_GAIN_ERR As RegisterClass
        Public IS3_TEST_GAIN_COMP As RegisterClass
        Public IS3_TEST_GAIN_ERR As RegisterClass
        Public IS4_TEST_GAIN_COMP As RegisterClass
        Public IS4_TEST_GAIN_ERR As RegisterClass
        Public IS5_TEST_GAIN_COMP As RegisterClass
        Public IS5_TEST_GAIN_ERR As RegisterClass
        Public IS6_TEST_GAIN_COMP As RegisterClass
        Public IS6_TEST_GAIN_ERR As RegisterClass
        Public IS7_TEST_GAIN_COMP As RegisterClass
        Public IS7_TEST_GAIN_ERR As RegisterClass
        Public IS8_TEST_GAIN_COMP As RegisterClass
        Public IS8_TEST_GAIN_ERR As RegisterClass
        Public IS1_TEST_OFFS As RegisterClass
        Public IS1_TEST_OFFS_ERR As RegisterClass
        Public IS_TEST_OFFS_COMPLETE As RegisterClass
        Public IS2_TEST_OFFS As RegisterClass
        Public IS2_TEST_OFFS_ERR As RegisterClass
        Public IS3_TEST_OFFS As RegisterClass
        Public IS3_TEST_OFFS_ERR As RegisterClass
        Public IS4_TEST_OFFS As RegisterClass
        Public IS4_TEST_OFFS_ERR As RegisterClass
        Public IS5_TEST_OFFS As RegisterClass
        Public IS5_TEST_OFFS_ERR As RegisterClass
        Public IS6_TEST_OFFS As RegisterClass
        Public IS6_TEST_OFFS_ERR As RegisterClass
        Public IS7_TEST_OFFS As RegisterClass
        Public IS7_TEST_OFFS_ERR As RegisterClass
        Public IS8_TEST_OFFS As RegisterClass
        Public IS8_TEST_OFFS_ERR As RegisterClass
        ''' <summary>
        ''' TADC_AVG and TADC_AVG_VALID form a single pair. The TS_TEST blocks after them use
        ''' result, ERR, COMPLETE triples with no channel split.
        ''' </summary>
        Public TADC_AVG As RegisterClass
        Public TADC_AVG_VALID As RegisterClass
        Public TS_TEST_TSADC_GAIN_COMP As RegisterClass
        Public TS_TEST_TSADC_GAIN_ERR As RegisterClass
        Public TS_TEST_TSADC_GAIN_COMPLETE As RegisterClass
        Public TS_TEST_TSADC_DNL As RegisterClass
        Public TS_TEST_TSADC_DNL_ERR As RegisterClass
        Public TS_TEST_TSADC_DNL_COMPLETE As RegisterClass
        Public TS_TEST_TSADC_OFFS As RegisterClass
        Public TS_TEST_TSADC_OFFS_ERR As RegisterClass
        Public TS_TEST_TSADC_OFFS_COMPLETE As RegisterClass
        Public TS_TEST_TSIDAC_DNL As RegisterClass
        Public TS_TEST_TSIDAC_DNL_ERR As RegisterClass
        Public TS_TEST_TSIDAC_DNL_COMPLETE As RegisterClass
        ''' <summary>
        ''' The VS_TEST_*_COMPLETE flags are shared by VS0 and VS1 but are declared only within the
        ''' VS0 sequence.
        ''' </summary>
        Public VADC_CH0_AVG As RegisterClass
        Public VADC_CH1_AVG As RegisterClass
        Public VS0_OS_TRIM_AVG As RegisterClass
        Public VS0_OS_TRIM_TM As RegisterClass
        Public ADC_AVG_VALID_VS0 As RegisterClass
        Public VS0_TEST_DNL As RegisterClass
        Public VS0_TEST_DNL_ERR As RegisterClass
        Public VS_TEST_DNL_COMPLETE As RegisterClass
        Public VS0_TEST_GAIN_COMP As RegisterClass
        Public VS0_TEST_GAIN_ERR As RegisterClass
        Public VS_TEST_GAIN_COMPLETE As RegisterClass
        Public VS0_TEST_OFFS As RegisterClass
        Public VS0_TEST_OFFS_ERR As RegisterClass
        Public VS_TEST_OFFS_COMPLETE As RegisterClass
        Public VS1_OS_TRIM_AVG As RegisterClass
        Public VS1_OS_TRIM_TM As RegisterClass
        Public ADC_AVG_VALID_VS1 As RegisterClass
        Public VS1_TEST_DNL As RegisterClass
        Public VS1_TEST_DNL_ERR As RegisterClass
        Public VS1_TEST_GAIN_COMP As RegisterClass
        Public VS1_TEST_GAIN_ERR As RegisterClass
        Public VS1_TEST_OFFS As RegisterClass
        Public VS1_TEST_OFFS_ERR As RegisterClass
        ''' <summary>
        ''' Five ADC_COMP members, for ATSEN, BTSEN, XV, IIN and VIN, run together here.
        ''' </summary>
        Public ATSEN_ADC_COMP As RegisterClass
        Public BTSEN_ADC_COMP As RegisterClass
        Public XV_ADC_COMP As RegisterClass
        Public IIN_ADC_COMP As RegisterClass
        Public VIN_ADC_COMP As RegisterClass
        Public LO_CLK_20MHZ_ERR_AVG_VALID As RegisterClass
        Public LO_CLK_20MHZ_TRIM_COARSE_OVR As RegisterClass
        Public LO_CLK_20MHZ_TRIM_COMPLETE As RegisterClass
        Public STATE_AT_SHUT As RegisterClass
        Public LO_CLK_20MHZ_ERR_AVG As RegisterClass
        Public TEST_TBUS As RegisterClass
        Public I2C_FORCE_MR_EN As RegisterClass
        Public CSM_UPLOADING As RegisterClass
        Public CSM_DOWNLOADING As RegisterClass
        Public CONFIG_BYPASS As RegisterClass
        ''' <summary>
        ''' The four BUSY flags run TRIM upload, CONFIG_0 upload, TRIM download, CONFIG_0 download.
        ''' The CRC members further down put CONFIG_0 first.
        ''' </summary>
        Public TRIM_UPLOAD_BUSY As RegisterClass
        Public CONFIG_0_UPLOAD_BUSY As RegisterClass
        Public TRIM_DOWNLOAD_BUSY As RegisterClass
        Public CONFIG_0_DOWNLOAD_BUSY As RegisterClass
        Public ST_RESET As RegisterClass
        Public ST_CONFIG As RegisterClass
        Public TMUXA_STAT As RegisterClass
        Public TMUXB_STAT As RegisterClass
        Public TELEM_LPD_HI_MARK As RegisterClass
        Public TELEM_LPD_LO_MARK As RegisterClass
        ''' <summary>
        ''' Each CRC is held in two fields, _0 and _1. DOWNLOAD_TRIM_CRC below follows the same
        ''' pattern.
        ''' </summary>
        Public DOWNLOAD_CONFIG_0_CRC_0 As RegisterClass
        Public DOWNLOAD_CONFIG_0_CRC_1 As RegisterClass
        Public LP3_XV_SVADDR As RegisterClass
        Public I2C_SADDR As RegisterClass
        Public MCFG_STATUS As RegisterClass
        Public DOWNLOAD_TRIM_CRC_0 As RegisterClass
        Public DOWNLOAD_TRIM_CRC_1 As RegisterClass
        Public LP3_IIN_LPF As RegisterClass
        Public LP3_IIN_BLKAVG As RegisterClass
        ''' <summary>
        ''' Only B0 and B1 have OTP1 CRC error members; no B2 member exists.
        ''' </summary>
        Public OTP1_B0_CRC_ERROR As RegisterClass
        Public OTP1_B1_CRC_ERROR As RegisterClass
        Public XV_SADDR As RegisterClass
        Public XV_SADDR_BASE_MUXED As RegisterClass
        Public LP3_VIN_LPF As RegisterClass
        Public LP3_STAT1 As RegisterClass
        Public LP3_STAT2 As RegisterClass
        Public LP3_LSTRD_STAT2 As RegisterClass
        Public LO_CLK_TRIM_COARSE_20MHZ_BIST As RegisterClass
        Public LO_CLK_20MHZ_TRIM_ERR As RegisterClass
        ''' <summary>
        ''' This member and LP3_PIN_BLKAVG, declared further down, are two separate fields. Visual
        ''' Basic ignores case in names, so a new member must differ from every existing name by
        ''' more than letter case.
        ''' </summary>
        Public LP3_PIN_BLKAVG_DUPLICATE As RegisterClass
        Public LP3_PIN_ALERT_ON_COMPARE As RegisterClass
        Public LP3_PIN_ALERT_OFF_COMPARE As RegisterClass
        Public LP3_PIN_SLOW As RegisterClass
        Public LO_CLK_ERR_AVG As RegisterClass
        Public LO_CLK_ERR_AVG_VALID As RegisterClass
        Public LO_CLK_TRIM_COARSE_OVR As RegisterClass
        Public LO_CLK_TRIM_FINE_OVR As RegisterClass
        Public LO_CLK_TRIM_COMPLETE As RegisterClass
        Public LO_CLK_TRIM_COARSE_200MHZ_BIST As RegisterClass
        Public LO_CLK_TRIM_FINE_BIST As RegisterClass
        Public LO_CLK_TRIM_ERR As RegisterClass
        Public LP3_SV_INP_POWER As RegisterClass
        ''' <summary>
        ''' The B1 read-address members here, B1_RD_START_ADDR_INT, B1_TEST_RD_ADDR_ABS,
        ''' B1_RD_ADDR_ABS and B1_RD_START_ADDR, are interleaved with MCFG members. They are
        ''' separate from B1_RD_START_ADDR_S in the OTP area.
        ''' </summary>
        Public MCFG_BLOCK1_JUMP As RegisterClass
        Public B1_RD_START_ADDR_INT As RegisterClass
        Public MCFG_BLOCK1_OFFSET As RegisterClass
        Public B1_TEST_RD_ADDR_ABS As RegisterClass
        Public MCFG_RD_OFFSET_TEST As RegisterClass
        Public B1_RD_ADDR_ABS As RegisterClass
        Public B1_RD_START_ADDR As RegisterClass
        Public BIF_EXTRA_RD As RegisterClass
        ''' <summary>
        ''' Channel 9's average, valid flag and test results are declared here, away from channels 1
        ''' to 8.
        ''' </summary>
        Public IADC_CH9_AVG As RegisterClass
        Public IADC_AVG_VALID9 As RegisterClass
        ''' <summary>
        ''' No channel 9 COMPLETE member exists. Channel 9's four test pairs run COMP, DNL,
        ''' GAIN_COMP, OFFS, the same order as the channel 1 to 8 blocks.
        ''' </summary>
        Public IS9_TEST_COMP As RegisterClass
        Public IS9_TEST_COMP_ERR As RegisterClass
        Public IS9_TEST_DNL As RegisterClass
        Public IS9_TEST_DNL_ERR As RegisterClass
        Public IS9_TEST_GAIN_COMP As RegisterClass
        Public IS9_TEST_GAIN_ERR As RegisterClass
        Public IS9_TEST_OFFS As RegisterClass
        Public IS9_TEST_OFFS_ERR As RegisterClass
        ''' <summary>
        ''' The PI_ADC_AVG_VALID_n and PI_AUTO_MEAS_COMPLETE_n members, for n from 0 to 3, are
        ''' interleaved with PI test members. For each index, the VALID member is declared before
        ''' its COMPLETE member.
        ''' </summary>
        Public PI_ADC_AVG As RegisterClass
        Public PI_ADC_AVG_VALID_0 As RegisterClass
        ''' <summary>
        ''' Three PI test values have an _OVR twin declared before them: IIN_10X_OFFS,
        ''' TS_TEST_ADC_OFFS and TS_TEST_ADC_RMUX. PI_ADC_RMUX has no _OVR twin.
        ''' </summary>
        Public PI_IIN_10X_OFFS_OVR As RegisterClass
        Public PI_TS_TEST_ADC_OFFS_OVR As RegisterClass
        Public PI_TS_TEST_ADC_RMUX_OVR As RegisterClass
        Public PI_AUTO_MEAS_COMPLETE_0 As RegisterClass
        Public PI_IIN_10X_OFFS As RegisterClass
        Public PI_ADC_AVG_VALID_1 As RegisterClass
        Public PI_AUTO_MEAS_COMPLETE_1 As RegisterClass
        Public GBL_STATUS_SPARE1 As RegisterClass
        Public PI_ADC_RANGE_ERR As RegisterClass
        Public PI_ADC_AVG_VALID_2 As RegisterClass
        Public PI_TS_TEST_ADC_OFFS As RegisterClass
        Public PI_AUTO_MEAS_COMPLETE_2 As RegisterClass
        Public PI_ADC_RMUX As RegisterClass
        Public PI_ADC_AVG_VALID_3 As RegisterClass
        Public PI_TS_TEST_ADC_RMUX As RegisterClass
        Public PI_AUTO_MEAS_COMPLETE_3 As RegisterClass
        Public B0_WR_START_ADDR As RegisterClass
        Public DRIVER_ID As RegisterClass
        Public B1_WR_START_ADDR As RegisterClass
        Public B0_RD_START_ADDR As RegisterClass
        Public LP3_PIN_BLKAVG As RegisterClass
        Public LP3_PSYS_WARN1_CNT As RegisterClass
        Public LP3_PSYS_WARN2_CNT As RegisterClass
        Public PIN_PSYS As RegisterClass
        Public VIN_VSYS As RegisterClass
        Public TMS_EN As RegisterClass
        Public PWM_VID_OFFSET As RegisterClass
        Public CLEAR_FAULT As RegisterClass
        Public PWM_VID_SR_MODE As RegisterClass
        Public PWM_VID_PWR_STATE As RegisterClass
        Public PWM_VID_SETTING As RegisterClass
        ''' <summary>
        ''' This member and the eight PG70_STATUS members after it carry two-character suffixes 07
        ''' through 0F in ascending order. Only the first is named READ_WRITE.
        ''' </summary>
        Public PG70_READ_WRITE_07_ADDR As RegisterClass
        Public PG70_STATUS_08_ADDR As RegisterClass
        Public PG70_STATUS_09_ADDR As RegisterClass
        Public PG70_STATUS_0A_ADDR As RegisterClass
        Public PG70_STATUS_0B_ADDR As RegisterClass
        Public PG70_STATUS_0C_ADDR As RegisterClass
        Public PG70_STATUS_0D_ADDR As RegisterClass
        Public PG70_STATUS_0E_ADDR As RegisterClass
        Public PG70_STATUS_0F_ADDR As RegisterClass
        ''' <summary>
        ''' LP0_TRAVELER and LP1_TRAVELER are an adjacent per-loop pair outside any LP group.
        ''' </summary>
        Public LP0_TRAVELER As RegisterClass
        Public LP1_TRAVELER As RegisterClass

        ''' <summary>
        ''' In this group the LP0 and LP1 members are interleaved, not split into two runs as
        ''' elsewhere.
        ''' </summary>
        Public LP0_GAMER_PIN_EN As RegisterClass
        Public LP0_GAMER_PS_EN As RegisterClass
        Public LP1_GAMER_PIN_EN As RegisterClass
        Public LP1_GAMER_PS_EN As RegisterClass
        ''' <summary>
        ''' BRIVERIA_MODE sits inside the GAMER run, between the enable members and the VID and
        ''' OFFSET members, and carries no loop prefix.
        ''' </summary>
        Public BRIVERIA_MODE As RegisterClass
        Public LP0_GAMER_VID As RegisterClass
        Public LP0_GAMER_OFFSET As RegisterClass
        Public LP1_GAMER_VID As RegisterClass
        Public LP1_GAMER_OFFSET As RegisterClass
        ''' <summary>
        ''' The GAMER members form three blocks, each with LP0 before LP1: PIN_EN and PS_EN, then
        ''' VID and OFFSET, then MODE, VID_LATCH and OFFSET_LATCH. An LP1 member sits two places
        ''' after its LP0 twin in the first two blocks and three places after it in the last.
        ''' </summary>
        Public LP0_GAMER_MODE As RegisterClass
        Public LP0_GAMER_VID_LATCH As RegisterClass
        Public LP0_GAMER_OFFSET_LATCH As RegisterClass
        Public LP1_GAMER_MODE As RegisterClass
        Public LP1_GAMER_VID_LATCH As RegisterClass
        Public LP1_GAMER_OFFSET_LATCH As RegisterClass

        ''' <summary>
        ''' The three GIG_PWM_FAN members are the last declarations in the class and carry no loop
        ''' prefix.
        ''' </summary>
        Public GIG_PWM_FAN_SEL As RegisterClass
        Public GIG_PWM_FAN_SS_EN As RegisterClass
        Public GIG_PWM_FAN_IMAX As RegisterClass
    End Class

End Module
